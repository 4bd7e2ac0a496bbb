' Handles hover-based expanding and collapsing of the form's option groups, sends choices in the
' AI list to their handlers, and parses service-radius text into a numeric range. It also builds
' and opens a driving-distance request for the Google Distance Matrix web service. The request
' runs from btnGetDistance_Click to webHeader, then webTable (which calls webOrigins and then
' webDestinations), then webFooter. Each of these leaves its piece in a form-level string that the
' click handler joins. webOrigins and webDestinations also fill the strOrigin and strDestination
' arrays and set marker1 and marker2, which the click handler multiplies for its element limit, so
' they must run before that check. The joined URL is written into a redirect page, which is then
' opened either through RunMaps or by starting the page file.
Imports System.Data.SqlServerCe
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports System.Security


Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    '-----------------------------------
    'Maps
    '-----------------------------------

    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'
    '                                                      (################################################################################
    '                                                      )  AI - Expert System Selection through MouseOVER          #############################
    '                                                      (################################################################################
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'

    Private Sub cbxArtificialIntelligence_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles cbxArtificialIntelligence.MouseHover, grpAI_MachineLearningCenter.MouseHover
        'Size Application's Machine Learning System Panel Collpase Region
        cbxArtificialIntelligence.Size = New System.Drawing.Size(200, 139)
        ' Gives the AI list and its group their expanded heights (139 and 205, against the
        ' collapsed 49 and 84). The lines below put every other group back to the baseline sizes
        ' that Resize_Options also uses, so only this section is expanded after the hover.
        grpAI_MachineLearningCenter.Size = New System.Drawing.Size(210, 205)


        gbxMaps.Size = New System.Drawing.Size(413, 84)
        cbxMapDisplay.Size = New System.Drawing.Size(188, 52)

        gbxObjects.Size = New System.Drawing.Size(199, 84)
        cbxDisplayObjects.Size = New System.Drawing.Size(188, 49)

        ' cbxDisplayOptions gets the baseline height of 64 here; only its own hover handler raises
        ' it to 79.
        cbxReportDisplay.Size = New System.Drawing.Size(188, 94)
        cbxDisplayOptions.Size = New System.Drawing.Size(188, 64)
    End Sub

    ''' <summary>
    ''' A hover on any of these four controls restores the baseline layout, which collapses the AI
    ''' section if it was expanded.
    ''' </summary>
    Private Sub Options_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Options.MouseHover, gbxModelSettings.MouseHover, gbxPredictiveAnalytics.MouseHover, DisplayParameters.MouseHover
        Resize_Options()
    End Sub

    ''' <summary>
    ''' Same sizes as Resize_Options except that cbxDisplayOptions is 15 pixels taller (79 against
    ''' 64), so this hover shows more of that list while the AI section stays collapsed.
    ''' </summary>
    Private Sub cbxDisplayOptions_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles cbxDisplayOptions.MouseHover, gbxDisplayOptions.MouseHover
        gbxMaps.Size = New System.Drawing.Size(413, 84)
        cbxMapDisplay.Size = New System.Drawing.Size(188, 52)
        gbxObjects.Size = New System.Drawing.Size(199, 84)
        cbxDisplayObjects.Size = New System.Drawing.Size(188, 49)
        cbxReportDisplay.Size = New System.Drawing.Size(188, 94)
        cbxDisplayOptions.Size = New System.Drawing.Size(188, 79)

        cbxArtificialIntelligence.Size = New System.Drawing.Size(200, 49)
        grpAI_MachineLearningCenter.Size = New System.Drawing.Size(210, 84)
    End Sub
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'
    '                                                      (################################################################################
    '                                                      )  Changing Color - Panning - Zooming - Routes - Markers    ##############################
    '                                                      (################################################################################
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'

    Private Sub lblColorPalette_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblColorPalette.Click
        ' Sets the palette number to 1, shows "Default" on the label, and passes LightSteelBlue
        ' and Black to ModelParameters_Color.
        MapPalette = 1
        lblColorPalette.Text = "Default"
        ModelParameters_Color(Color.LightSteelBlue, Color.Black)
    End Sub

    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'
    '                                                      (################################################################################
    '                                                      )  AI TOOLS  - Mapping ...  Network - Rate - Service ... #######################################
    '                                                      (################################################################################
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'


    Private Sub cbxArtificialIntelligence_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxArtificialIntelligence.SelectedIndexChanged
        ' Only the first selected index from 0 to 8 is acted on, because the ElseIf chain stops at
        ' the first match, and its handler runs before any item is unchecked. The list needs at
        ' least nine items, or SetItemChecked on index 8 throws ArgumentOutOfRangeException.
        If cbxArtificialIntelligence.GetSelected(0) = True Then
            pbxNetworkDesign_Click()
            cbxArtificialIntelligence.SetItemChecked(1, False)
            cbxArtificialIntelligence.SetItemChecked(2, False)
            cbxArtificialIntelligence.SetItemChecked(3, False)
            cbxArtificialIntelligence.SetItemChecked(4, False)
            cbxArtificialIntelligence.SetItemChecked(5, False)
            cbxArtificialIntelligence.SetItemChecked(6, False)
            cbxArtificialIntelligence.SetItemChecked(7, False)
            cbxArtificialIntelligence.SetItemChecked(8, False)
        ElseIf cbxArtificialIntelligence.GetSelected(1) = True Then
            pbxServiceOptimization_Click()
            cbxArtificialIntelligence.SetItemChecked(0, False)
            cbxArtificialIntelligence.SetItemChecked(2, False)
            cbxArtificialIntelligence.SetItemChecked(3, False)
            cbxArtificialIntelligence.SetItemChecked(4, False)
            cbxArtificialIntelligence.SetItemChecked(5, False)
            cbxArtificialIntelligence.SetItemChecked(6, False)
            cbxArtificialIntelligence.SetItemChecked(7, False)
            cbxArtificialIntelligence.SetItemChecked(8, False)
        ElseIf cbxArtificialIntelligence.GetSelected(2) = True Then
            pbxMachineLearningANDMetricPerformance_Click()
            cbxArtificialIntelligence.SetItemChecked(0, False)
            cbxArtificialIntelligence.SetItemChecked(1, False)
            cbxArtificialIntelligence.SetItemChecked(3, False)
            cbxArtificialIntelligence.SetItemChecked(4, False)
            cbxArtificialIntelligence.SetItemChecked(5, False)
            cbxArtificialIntelligence.SetItemChecked(6, False)
            cbxArtificialIntelligence.SetItemChecked(7, False)
            cbxArtificialIntelligence.SetItemChecked(8, False)
        ElseIf cbxArtificialIntelligence.GetSelected(3) = True Then
            pbxTransportOptimization_Click()
            cbxArtificialIntelligence.SetItemChecked(0, False)
            cbxArtificialIntelligence.SetItemChecked(1, False)
            cbxArtificialIntelligence.SetItemChecked(2, False)
            cbxArtificialIntelligence.SetItemChecked(4, False)
            cbxArtificialIntelligence.SetItemChecked(5, False)
            cbxArtificialIntelligence.SetItemChecked(6, False)
            cbxArtificialIntelligence.SetItemChecked(7, False)
            cbxArtificialIntelligence.SetItemChecked(8, False)
        ElseIf cbxArtificialIntelligence.GetSelected(4) = True Then
            pbxNetworkVisualizationLab_Click()
            cbxArtificialIntelligence.SetItemChecked(0, False)
            cbxArtificialIntelligence.SetItemChecked(1, False)
            cbxArtificialIntelligence.SetItemChecked(2, False)
            cbxArtificialIntelligence.SetItemChecked(3, False)
            cbxArtificialIntelligence.SetItemChecked(5, False)
            cbxArtificialIntelligence.SetItemChecked(6, False)
            cbxArtificialIntelligence.SetItemChecked(7, False)
            cbxArtificialIntelligence.SetItemChecked(8, False)
        ElseIf cbxArtificialIntelligence.GetSelected(5) = True Then
            pbxRateOptimization_Click()
            cbxArtificialIntelligence.SetItemChecked(0, False)
            cbxArtificialIntelligence.SetItemChecked(1, False)
            cbxArtificialIntelligence.SetItemChecked(2, False)
            cbxArtificialIntelligence.SetItemChecked(3, False)
            cbxArtificialIntelligence.SetItemChecked(4, False)
            cbxArtificialIntelligence.SetItemChecked(6, False)
            cbxArtificialIntelligence.SetItemChecked(7, False)
            cbxArtificialIntelligence.SetItemChecked(8, False)
        ElseIf cbxArtificialIntelligence.GetSelected(6) = True Then
            pbxSourcingAndRiskManagement_Click()
            cbxArtificialIntelligence.SetItemChecked(0, False)
            cbxArtificialIntelligence.SetItemChecked(1, False)
            cbxArtificialIntelligence.SetItemChecked(2, False)
            cbxArtificialIntelligence.SetItemChecked(3, False)
            cbxArtificialIntelligence.SetItemChecked(4, False)
            cbxArtificialIntelligence.SetItemChecked(5, False)
            cbxArtificialIntelligence.SetItemChecked(7, False)
            cbxArtificialIntelligence.SetItemChecked(8, False)
        ElseIf cbxArtificialIntelligence.GetSelected(7) = True Then
            pbxPredictiveAnalyticsANDAI_Click()
            cbxArtificialIntelligence.SetItemChecked(0, False)
            cbxArtificialIntelligence.SetItemChecked(1, False)
            cbxArtificialIntelligence.SetItemChecked(2, False)
            cbxArtificialIntelligence.SetItemChecked(3, False)
            cbxArtificialIntelligence.SetItemChecked(4, False)
            cbxArtificialIntelligence.SetItemChecked(5, False)
            cbxArtificialIntelligence.SetItemChecked(6, False)
            cbxArtificialIntelligence.SetItemChecked(8, False)
        ElseIf cbxArtificialIntelligence.GetSelected(8) = True Then
            pbxFutureNetworkAssessment_Click()
            cbxArtificialIntelligence.SetItemChecked(0, False)
            cbxArtificialIntelligence.SetItemChecked(1, False)
            cbxArtificialIntelligence.SetItemChecked(2, False)
            cbxArtificialIntelligence.SetItemChecked(3, False)
            cbxArtificialIntelligence.SetItemChecked(4, False)
            cbxArtificialIntelligence.SetItemChecked(5, False)
            cbxArtificialIntelligence.SetItemChecked(6, False)
            cbxArtificialIntelligence.SetItemChecked(7, False)

        End If
        ' Whichever branch ran, and also when none of items 0 to 8 was selected, all nine check
        ' marks are cleared here, so the next choice starts from an unchecked list.
        cbxArtificialIntelligence.SetItemChecked(0, False)
        cbxArtificialIntelligence.SetItemChecked(1, False)
        cbxArtificialIntelligence.SetItemChecked(2, False)
        cbxArtificialIntelligence.SetItemChecked(3, False)
        cbxArtificialIntelligence.SetItemChecked(4, False)
        cbxArtificialIntelligence.SetItemChecked(5, False)
        cbxArtificialIntelligence.SetItemChecked(6, False)
        cbxArtificialIntelligence.SetItemChecked(7, False)
        cbxArtificialIntelligence.SetItemChecked(8, False)
        ' Collapses the AI list and group to the same 49 and 84 heights that Resize_Options uses,
        ' closing the section once a tool has been started.
        cbxArtificialIntelligence.Size = New System.Drawing.Size(200, 49)
        grpAI_MachineLearningCenter.Size = New System.Drawing.Size(210, 84)
    End Sub

    ''' <summary>
    ''' Baseline layout shared by the hover handlers: every group at its normal size and the AI
    ''' section collapsed. The same literal sizes appear in the other handlers, so changing a size
    ''' here needs the same change there to keep the groups in step.
    ''' </summary>
    Private Sub Resize_Options()
        'MouseHover Grouping of frmMainForm
        gbxMaps.Size = New System.Drawing.Size(413, 84)
        cbxMapDisplay.Size = New System.Drawing.Size(188, 52)
        gbxObjects.Size = New System.Drawing.Size(199, 84)
        cbxDisplayObjects.Size = New System.Drawing.Size(188, 49)
        cbxReportDisplay.Size = New System.Drawing.Size(188, 94)
        cbxDisplayOptions.Size = New System.Drawing.Size(188, 64)

        cbxArtificialIntelligence.Size = New System.Drawing.Size(200, 49)
        grpAI_MachineLearningCenter.Size = New System.Drawing.Size(210, 84)
    End Sub

#Region "          Messenger Component"

    ''' <summary>
    ''' Replaces the text of the tsCurrentSolution status item with tValue rather than appending to
    ''' it.
    ''' </summary>
    Private Sub tsCurrentSolutionText(ByVal sValue As String, ByVal tValue As String)
        tsCurrentSolution.Text = tValue
    End Sub

#End Region

    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'
    '                                                      (################################################################################
    '                                                      )  Obtaining an Entry of Origins / Destinations formatted        ################################
    '                                                      (################################################################################
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'

    Private Sub RadiusofService(ByVal svcradius As String, ByRef maxradius As Integer, ByRef minradius As Integer)
        ' The defaults mean no limit: 9999999 as the maximum and 0 as the minimum. Every path
        ' either keeps or sets both ByRef outputs, so the caller always receives a pair.
        maxradius = 9999999
        minradius = 0
        ' A plain number is read as a maximum only: "250" gives max 250 and min 0. A value that
        ' converts to 0, such as "0" or "0.4", keeps the defaults, so zero means unlimited rather
        ' than a zero radius. The String-to-Integer assignment rounds, so "12.5" gives 12 and
        ' "12.7" gives 13.
        If IsNumeric(svcradius) Then
            If CInt(svcradius) <> 0 Then
                maxradius = svcradius
                minradius = 0
            End If
        Else
            ' A range is written as "min - max" with a space on each side of the hyphen: "50 -
            ' 200" gives min 50 and max 200. Each side falls back to its own default when it is
            ' not numeric, so "x - 200" gives min 0 and max 200, and "50 - " gives min 50 and max
            ' 9999999.
            If svcradius.Contains(" - ") Then
                ' Process the radius service
                If svcradius.Length > svcradius.IndexOf(" - ") Then
                    ' The text after the first " - " becomes the maximum; the + 3 skips the three
                    ' characters of the separator.
                    If IsNumeric(svcradius.Substring(svcradius.IndexOf(" - ") + 3)) Then
                        maxradius = svcradius.Substring(svcradius.IndexOf(" - ") + 3)
                    Else
                        maxradius = 9999999
                    End If
                Else
                    maxradius = 9999999
                End If
                ' Remove cuts from the separator to the end, leaving the text before it as the
                ' minimum. The two values are not compared, so "300 - 100" comes back as min 300
                ' and max 100.
                If IsNumeric(svcradius.Remove(svcradius.IndexOf(" - "))) Then
                    minradius = svcradius.Remove(svcradius.IndexOf(" - "))
                Else
                    minradius = 0
                End If
            End If
            ' Text that is neither a number nor a range, such as "any", gets the no-limit
            ' defaults.
            If svcradius.Contains(" - ") = False Then
                maxradius = 9999999
                minradius = 0
            End If
        End If
    End Sub
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'
    '                                                      (################################################################################
    '                                                      )  Obtaining Origin / Destination Web Inquires                   ###############################
    '                                                      (################################################################################
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'


    Private Sub btnGetDistance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetDistance.Click
        Dim maxeleStr As Integer
        Dim CombinedWebInput As String
        ' The limit is 100 origin-destination pairs per request, compared below against marker1
        ' times marker2.
        maxeleStr = 100
        ' The earlier reply file is removed before the guard below runs, so it is removed even
        ' when the request is then refused.
        DeleteDistanceFile()
        ' Stops unless the premium flag is set and mProLogix is not 0; without both, the user sees
        ' the message and no request is built.
        If mPremiumVersion = False Or mProLogix = 0 Then
            MessageBox.Show("Premium version ProLogix Is required for this feature.", "Please contact Telvaren Solutions.")
            Exit Sub
        End If
        If mPremiumVersion = True Or mProLogix = 9 Then
            Call webHeader()
            Call webTable()
            Call webFooter()
            ' Order matters here: webTable sets marker1 and marker2, which the limit check just
            ' below reads. The result is the full request URL, for example
            ' ...distancematrix/json?units=metric&origins=Dallas,TX&destinations=Austin&mode=driving&key=
            ' followed by the key text.
            CombinedWebInput = webHeader_text & webTable_text & webFooter_text
            ' The limit counts pairs, not entries: 10 origins by 10 destinations is 100 and
            ' passes, while 11 by 10 is 110 and is refused, with the count shown in
            ' lstbxMasterData.
            If marker1 * marker2 > maxeleStr Then
                lstbxMasterData.Items.Add("" & vbCrLf)
                lstbxMasterData.Items.Add("You have entered too many combined Origins And Destinations ('elements').")
                lstbxMasterData.Items.Add("" & vbCrLf)
                lstbxMasterData.Items.Add("" & vbCrLf)
                lstbxMasterData.Items.Add("Your total is " & (marker1 * marker2).ToString & " 'elements'. Limit is " & maxeleStr.ToString & " 'elements' per request.")
                Exit Sub
            ElseIf CombinedWebInput.Length > 8192 Then
                lstbxMasterData.Items.Add("" & vbCrLf)
                lstbxMasterData.Items.Add("You have entered too many entries or your entries are too long.")
                lstbxMasterData.Items.Add("" & vbCrLf)
                lstbxMasterData.Items.Add("" & vbCrLf)
                lstbxMasterData.Items.Add("Your total is " & CombinedWebInput.Length.ToString & ". Limit is 8192 total characters per request.")
                Exit Sub
            End If

            ' The browser opens MapFile.html, which sends it on to the request. The reply, saved
            ' as json.json, is what Read Distance reads.
            Dim strRequest As String = System.Net.WebUtility.HtmlEncode(CombinedWebInput)
            ' The page redirects at once (refresh delay 0) to the request URL and also shows it as
            ' a link. HtmlEncode turns each & into &amp; so the attribute stays well formed, and
            ' the browser decodes it back to the plain URL. Passing False overwrites any earlier
            ' MapFile.html.
            My.Computer.FileSystem.WriteAllText(LSFileFolder & "MapFile.html", "<html><head><meta http-equiv=""refresh"" content=""0; url=" & strRequest & """></head><body><a href=""" & strRequest & """>" & strRequest & "</a></body></html>", False)
            Try
                ' mPopUpMaps decides how the page is opened: through RunMaps, or by starting the
                ' .html file itself so the system opens it with the program associated with that
                ' file type.
                If mPopUpMaps = True Then
                    RunMaps(LSFileFolder & "MapFile.html")
                ElseIf mPopUpMaps = False Then
                    ' ErrorDialog set to False means a failure to open the file raises an
                    ' exception, which the Catch below turns into a status message instead of a
                    ' system dialog.
                    Dim startInfo As New System.Diagnostics.ProcessStartInfo()
                    startInfo.WindowStyle = ProcessWindowStyle.Hidden
                    startInfo.ErrorDialog = False
                    startInfo.FileName = LSFileFolder & "MapFile.html"
                    startInfo.Arguments = ""
                    System.Diagnostics.Process.Start(startInfo)
                End If
            Catch ex As Exception
                ' A failure to open the page in either branch ends here; no request is made, and
                ' only the status strip reports it.
                tsCurrentSolutionText("Msg", "                                                  Msg:  Google Maps may not be available in your area or the Google Maps website may not be available at this time.")
            End Try
        End If
    End Sub
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'
    '                                                      (################################################################################
    '                                                      )  Leading Navigational Tool Strip ProLogix Distant Table        ###############################
    '                                                      (################################################################################
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'


    Private Sub btnGetDistance_Hover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetDistance.MouseHover
        ' The hover first tries to fill the lists: if either box is empty, GetOriginsDestinations
        ' is called, and the checks below then report whichever side is still empty. When both
        ' boxes are filled, no message box appears and only the hint text changes.
        If tbxOrigins.Text.Length = 0 Or tbxDestinations.Text.Length = 0 Then
            Call GetOriginsDestinations()
        End If
        If tbxOrigins.Text.Length = 0 And tbxDestinations.Text.Length > 0 Then
            MessageBox.Show("Please select at least one Origin (Distribution Center) from your data.", "ProLogix Distance Table ... ")
        ElseIf tbxOrigins.Text.Length > 0 And tbxDestinations.Text.Length = 0 Then
            MessageBox.Show("Please select at least one Destination (Customer) from your data.", "ProLogix Distance Table ... ")
        ElseIf tbxOrigins.Text.Length = 0 And tbxDestinations.Text.Length = 0 Then
            MessageBox.Show("Select at least one Origin (DC) and Destination (Customer) from your data.", "ProLogix Distance Table ... ")
        End If
        ' Label3 serves as a hint line for the three buttons; btnMouseLeave clears it again.
        Label3.Text = "Get Distance Table"
    End Sub

    ''' <summary>
    ''' Same fill-and-check steps as btnGetDistance_Hover, so hovering over either button can open a
    ''' message box; only the hint text differs.
    ''' </summary>
    Private Sub btnShowDistance_Hover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadDistance.MouseHover
        If tbxOrigins.Text.Length = 0 Or tbxDestinations.Text.Length = 0 Then
            Call GetOriginsDestinations()
        End If
        If tbxOrigins.Text.Length = 0 And tbxDestinations.Text.Length > 0 Then
            MessageBox.Show("Please select at least one Origin (Distribution Center) from your data.", "ProLogix Distance Table ... ")
        ElseIf tbxOrigins.Text.Length > 0 And tbxDestinations.Text.Length = 0 Then
            MessageBox.Show("Please select at least one Destination (Customer) from your data.", "ProLogix Distance Table ... ")
        ElseIf tbxOrigins.Text.Length = 0 And tbxDestinations.Text.Length = 0 Then
            MessageBox.Show("Select at least one Origin (DC) and Destination (Customer) from your data.", "ProLogix Distance Table ... ")
        End If
        Label3.Text = "Show Distance Table"
    End Sub

    Private Sub btnClear_Hover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.MouseHover
        Label3.Text = "Clear Distance Table"
    End Sub

    ''' <summary>
    ''' One handler for all three buttons empties the hint that each hover handler set.
    ''' </summary>
    Private Sub btnMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetDistance.MouseLeave, btnReadDistance.MouseLeave, btnClear.MouseLeave
        Label3.Text = ""
    End Sub
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'

    Private Sub DeleteDistanceFile()
        ' Runs at the start of btnGetDistance_Click, before a new request page is written, and
        ' deletes only when the file at LSFileFolder and LS_Filename exists.
        If My.Computer.FileSystem.FileExists(LSFileFolder & LS_Filename) Then
            My.Computer.FileSystem.DeleteFile("c:\LSTemp\json.json")
        End If
    End Sub
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'
    '                                                      (################################################################################
    '                                                      )  Conversion of Origin and Destination - Formatted From Data    ################################
    '                                                      (################################################################################
    '--------------------' --------------------' --------------------' --------------------' --------------------' --------------------' --------------------'

    Private Sub webOrigins()
        ' Turns tbxOrigins into two results: webOrigins_text, the URL form with entries joined by
        ' | and spaces written as +, and strOrigin(1) onward, holding each entry as typed minus
        ' its leading spaces. Example: "New York" CR LF "  Dallas, TX" gives webOrigins_text
        ' "New+York|Dallas,TX", strOrigin(1) "New York", strOrigin(2) "Dallas, TX", and marker1 2.
        webOrigins_text = ""
        Dim j As Integer
        Dim strOrigins As String
        Dim work As String = ""
        Dim workpx As String = ""
        Dim len As Integer
        Dim i As Integer
        strOrigins = tbxOrigins.Text
        i = 1
        ' Slots 0 to 100 are cleared on every call so that entries from a longer earlier list do
        ' not remain; slot 0 is never filled because i starts at 1.
        For j = 0 To 100
            strOrigin(j) = ""
        Next
        ' An empty box asks GetOriginsDestinations for data and returns with webOrigins_text empty
        ' and every slot cleared; the new data is only read on the next call.
        If strOrigins.Length = 0 Then
            Call GetOriginsDestinations()
            Return
        End If
        len = strOrigins.Length - 1
        ' Characters are handled one at a time as one-character strings. workpx holds what the
        ' previous character turned into, and that decides how the current one is treated.
        For j = 0 To len
            work = strOrigins.Substring(0)(j)
            ' CR ends an entry: | goes into the URL text and i moves on to the next slot. Because
            ' workpx is now |, the next branch swallows the LF that follows.
            If work = Chr(13) Then
                webOrigins_text = webOrigins_text & "|"
                workpx = "|"
                i = i + 1
            ElseIf strOrigin(i) = "" And (work = " " Or workpx = "|" Or workpx = ",") Then
                work = " "
                workpx = work
            ElseIf strOrigin(i) <> "" And workpx = "," Then
                work = " "
                strOrigin(i) = strOrigin(i) & work
                workpx = work
            ElseIf strOrigin(i) <> "" And work = " " Then
                strOrigin(i) = strOrigin(i) & work
                workpx = work
                webOrigins_text = webOrigins_text & "+"
            Else
                strOrigin(i) = strOrigin(i) & work
                workpx = work
                webOrigins_text = webOrigins_text & work
            End If
        Next
        ' marker1 counts the entries: "A", CR, LF, "B" gives i = 2 and marker1 = 2, and the same
        ' text ending in CR LF leaves the last slot empty and also gives marker1 = 2.
        marker1 = If(strOrigin(i) = "", i - 1, i)
    End Sub

    ''' <summary>
    ''' Chooses the units parameter from lblMiKm: exactly "Km" gives metric, and any other text,
    ''' including "km" or an empty label, gives imperial.
    ''' </summary>
    Private Sub webHeader()
        If lblMiKm.Text = "Km" Then
            webHeader_text = "https://maps.googleapis.com/maps/api/distancematrix/json?units=metric"
        Else
            webHeader_text = "https://maps.googleapis.com/maps/api/distancematrix/json?units=imperial"
        End If
    End Sub

    ''' <summary>
    ''' Fixed end of the request, driving mode and then the key parameter, joined after the origins
    ''' and destinations.
    ''' </summary>
    Private Sub webFooter()
        webFooter_text = ""
        webFooter_text = "&mode=driving"
        webFooter_text = webFooter_text & "&key=YOUR_API_KEY"
    End Sub

    ''' <summary>
    ''' Runs webOrigins before webDestinations, so both URL strings and both markers are current
    ''' before btnGetDistance_Click reads them. When either list comes back empty, webTable_text is
    ''' not assigned and keeps the value from the previous call.
    ''' </summary>
    Private Sub webTable()
        webOrigins()
        webDestinations()
        If webOrigins_text = "" Or webDestinations_text = "" Then
        Else
            webTable_text = "&origins=" & webOrigins_text & "&destinations=" & webDestinations_text
        End If
    End Sub

    ''' <summary>
    ''' Applies the same character rules as webOrigins, writing to webDestinations_text and the
    ''' strDestination slots. For example, "Austin" CR LF "San Antonio" gives "Austin|San+Antonio"
    ''' and marker2 2.
    ''' </summary>
    Private Sub webDestinations()
        webDestinations_text = ""
        Dim k As Integer
        Dim strDestinations As String
        Dim work As String = ""
        Dim workpx As String = ""
        Dim len As Integer
        Dim i As Integer
        strDestinations = tbxDestinations.Text
        i = 1
        For k = 0 To 100
            strDestination(k) = ""
        Next
        ' For an empty box, GetOriginsDestinations is called and the method returns with
        ' webDestinations_text empty, which makes webTable skip assigning webTable_text.
        If strDestinations.Length = 0 Then
            Call GetOriginsDestinations()
            Return
        End If
        len = strDestinations.Length - 1
        For k = 0 To len
            ' Each character, CR included, is tested in turn, and slot i collects the entry
            ' currently being read.
            work = strDestinations.Substring(0)(k)
            If work = Chr(13) Then
                webDestinations_text = webDestinations_text & "|"
                workpx = "|"
                i = i + 1
            ElseIf strDestination(i) = "" And (work = " " Or workpx = "|") Then
                work = " "
                workpx = work
            ElseIf strDestination(i) <> "" And workpx = "," Then
                work = " "
                strDestination(i) = strDestination(i) & work
                workpx = work
            ElseIf strDestination(i) <> "" And work = " " Then
                strDestination(i) = strDestination(i) & work
                workpx = work
                webDestinations_text = webDestinations_text & "+"
            Else
                strDestination(i) = strDestination(i) & work
                workpx = work
                webDestinations_text = webDestinations_text & work
            End If
        Next
        ' Counts entries the same way as marker1, and is likewise left unchanged on empty input.
        marker2 = If(strDestination(i) = "", i - 1, i)
    End Sub
End Class
