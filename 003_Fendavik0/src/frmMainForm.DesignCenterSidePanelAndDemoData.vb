' Drives the left design-centre side panel of the main form and a set of small handlers around it.
' radDesignCenter expands or collapses the panel, and DesignCenterLabels captions its twelve icon
' labels for the selected module. Hover handlers write hints through tsCurrentSolutionText. Click
' handlers either toggle form-level flags and colours or reach other features by clicking toolbar
' buttons programmatically. The Demo and Sample Data handlers fill lbxProjects with item names,
' and SampleDataImport loads a named sample sheet through the rate or site import routines.
Imports System.Data.SqlServerCe
Imports System.Threading
Imports System.Diagnostics
Imports System.Drawing
Imports System.Threading.Tasks
Imports System.ComponentModel.Design


Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Expands the side panel when boolValue is True and collapses it when False. Expanded, the
    ''' twelve icons sit in two columns at x 20 and 77, on rows y 44, 105, 168, 231, 292 and 353.
    ''' Each caption label sits yValue (44) pixels below its icon, so Label45 goes to (20, 88).
    ''' Collapsed, the five module buttons are hidden and everything shifts left by xValue plus a
    ''' small per-control offset.
    ''' </summary>
    Private Sub radDesignCenter(ByVal boolValue As Boolean)
        Dim xValue As Integer = 5
        Dim yValue As Integer = 44

        ' boolDesignCenter_6 is set to the opposite of boolValue and the arrow shows the way the
        ' next toggle will move. The flag therefore records which state a later call should
        ' request.
        If boolValue Then
            Dim icon_Size As New Size(42, 42)
            boolDesignCenter_6 = False
            lbl_radDesignCenter_6.Text = "<"

            btnDesignCenter_1.Visible = True
            btnDesignCenter_2.Visible = True
            btnDesignCenter_3.Visible = True
            btnDesignCenter_4.Visible = True
            btnDesignCenter_5.Visible = True


            ' Icon and label positions are written out in full in both branches, so moving a
            ' control means editing the matching line in each branch.
            pnlLogixDesign_Show.Location = New Point(20, 44)
            pnlLogixDesign_LogixAI.Location = New Point(77, 44)
            pnlLogixDesign_Simulation.Location = New Point(20, 105)
            pnlLogixDesign_Optimization.Location = New Point(77, 105)
            pnlLogixDesign_Analytics.Location = New Point(20, 168)
            pnlLogixDesign_Modeler.Location = New Point(77, 168)
            pnlLogixDesign_Proximity.Location = New Point(20, 231)
            pnlLogixDesign_Maps.Location = New Point(77, 231)
            pnlLogixDesign_ModelSummary.Location = New Point(20, 292)
            pnlLogixDesign_ModelDetail.Location = New Point(77, 292)
            pbxSettings.Location = New Point(20, 353)
            pbxOptions.Location = New Point(77, 353)


            Label45.Location = New Point(20, 44 + yValue)
            Label46.Location = New Point(77, 44 + yValue)
            Label47.Location = New Point(20, 105 + yValue)
            Label48.Location = New Point(77, 105 + yValue)
            Label49.Location = New Point(20, 168 + yValue)
            Label50.Location = New Point(77, 168 + yValue)
            Label51.Location = New Point(20, 231 + yValue)
            Label52.Location = New Point(77, 231 + yValue)
            Label53.Location = New Point(20, 292 + yValue)
            Label54.Location = New Point(77, 292 + yValue)
            Label55.Location = New Point(20, 353 + yValue)
            Label56.Location = New Point(77, 353 + yValue)

        Else

            Dim icon_Size As New Size(42, 42)
            boolDesignCenter_6 = True
            lbl_radDesignCenter_6.Text = ">"

            btnDesignCenter_1.Visible = False
            btnDesignCenter_2.Visible = False
            btnDesignCenter_3.Visible = False
            btnDesignCenter_4.Visible = False
            btnDesignCenter_5.Visible = False

            ' Left-column icons move by xValue + 2 and right-column icons by xValue. For example,
            ' pnlLogixDesign_Show goes from x 20 to 13 and pnlLogixDesign_LogixAI goes from 77 to
            ' 72.
            pnlLogixDesign_Show.Location = New Point(20 - xValue - 2, 44)
            pnlLogixDesign_LogixAI.Location = New Point(77 - xValue, 44)
            pnlLogixDesign_Simulation.Location = New Point(20 - xValue - 2, 105)
            pnlLogixDesign_Optimization.Location = New Point(77 - xValue, 105)
            pnlLogixDesign_Analytics.Location = New Point(20 - xValue - 2, 168)
            pnlLogixDesign_Modeler.Location = New Point(77 - xValue, 168)
            pnlLogixDesign_Proximity.Location = New Point(20 - xValue - 2, 231)
            pnlLogixDesign_Maps.Location = New Point(77 - xValue, 231)
            pnlLogixDesign_ModelSummary.Location = New Point(20 - xValue - 2, 292)
            pnlLogixDesign_ModelDetail.Location = New Point(77 - xValue, 292)
            pbxSettings.Location = New Point(20 - xValue - 2, 353)
            pbxOptions.Location = New Point(77 - xValue, 353)


            ' Label offsets vary by one or two pixels per row so the captions of different widths
            ' stay roughly centred under their icons. Label45 lands at x 10 and Label46 at x 70,
            ' while y stays 44 pixels below each icon.
            Label45.Location = New Point(20 - xValue - 5, 44 + yValue)
            Label46.Location = New Point(77 - xValue - 2, 44 + yValue)
            Label47.Location = New Point(20 - xValue - 7, 105 + yValue)
            Label48.Location = New Point(77 - xValue - 3, 105 + yValue)
            Label49.Location = New Point(20 - xValue - 6, 168 + yValue)
            Label50.Location = New Point(77 - xValue - 2, 168 + yValue)
            Label51.Location = New Point(20 - xValue - 6, 231 + yValue)
            Label52.Location = New Point(77 - xValue - 2, 231 + yValue)
            Label53.Location = New Point(20 - xValue - 6, 292 + yValue)
            Label54.Location = New Point(77 - xValue - 2, 292 + yValue)
            Label55.Location = New Point(20 - xValue - 7, 353 + yValue)
            Label56.Location = New Point(77 - xValue - 2, 353 + yValue)

        End If

    End Sub

    ''' <summary>
    ''' Sets the twelve captions for the module index intvalue and highlights that module's button.
    ''' All five buttons are first reset to LightGray, so exactly one turns White for 1 to 5. Index
    ''' 0 leaves all five gray and shows the data-entry captions. Any other value changes no caption
    ''' but still grays every button.
    ''' </summary>
    Private Sub DesignCenterLabels(ByVal intvalue As Integer)

        btnDesignCenter_1.ForeColor = Color.LightGray
        btnDesignCenter_2.ForeColor = Color.LightGray
        btnDesignCenter_3.ForeColor = Color.LightGray
        btnDesignCenter_4.ForeColor = Color.LightGray
        btnDesignCenter_5.ForeColor = Color.LightGray

        If intvalue = 0 Then

            Label45.Text = " Import"
            Label46.Text = "Suppliers"
            Label47.Text = "  Ports"
            Label48.Text = "Whse/RDCs"
            Label49.Text = "  DCs"
            Label50.Text = "CrossDocks"
            Label51.Text = "Intermodal"
            Label52.Text = "Vehicles"
            Label53.Text = "Customers"
            Label54.Text = " Rates"
            Label55.Text = "Inventory"
            Label56.Text = "Defaults"

        ElseIf intvalue = 1 Then

            Label45.Text = "Show Data"
            Label46.Text = "Logix AI"
            Label47.Text = "Simulation"
            Label48.Text = "Optimize"
            Label49.Text = "Analytics"
            Label50.Text = "Modeler"
            Label51.Text = "Proximity"
            Label52.Text = "Service"
            Label53.Text = "Summary"
            Label54.Text = "Detail"
            Label55.Text = "Parameters"
            Label56.Text = "Settings"

            btnDesignCenter_1.ForeColor = Color.White

        ElseIf intvalue = 2 Then

            Label45.Text = "Show Data"
            Label46.Text = "Opt Fleet"
            Label47.Text = "Sim Rtes"
            Label48.Text = "Opt Rtes"
            Label49.Text = "Flt Stats"
            Label50.Text = "Modeler"
            Label51.Text = "Insert Rte"
            Label52.Text = "Opt Rates"
            Label53.Text = "Summary"
            Label54.Text = "Detail"
            Label55.Text = "Parameters"
            Label56.Text = "Opt Tour"

            btnDesignCenter_2.ForeColor = Color.White

        ElseIf intvalue = 3 Then

            Label45.Text = "Start DCs"
            Label46.Text = "Cross Dock"
            Label47.Text = "Cap Limits"
            Label48.Text = "Greenfield"
            Label49.Text = "Drop Ship"
            Label50.Text = "Opt I/O"
            Label51.Text = "Proximity"
            Label52.Text = "Sourcing"
            Label53.Text = "Depot Opt"
            Label54.Text = "Splits"
            Label55.Text = "Parameters"
            Label56.Text = "Settings"

            btnDesignCenter_3.ForeColor = Color.White

        ElseIf intvalue = 4 Then

            Label45.Text = "Show All"
            Label46.Text = "Suppliers"
            Label47.Text = "DCs/Depots"
            Label48.Text = "Customers"
            Label49.Text = "Analytics"
            Label50.Text = "Charts"
            ' The seventh caption of module 4 follows the current text of the manifest menu item.
            ' It must therefore be refreshed by calling this method again after that menu text
            ' changes.
            If ManifestReportToolStripMenuItem.Text = "Capacity Utilization Report" Then
                Label51.Text = "DC_Cap%"
            Else
                Label51.Text = " Manifest"
            End If
            Label52.Text = "GeocodeDB"
            Label53.Text = "Summary"
            Label54.Text = "Detail"
            Label55.Text = "Summary"
            Label56.Text = "Detail"

            btnDesignCenter_4.ForeColor = Color.White

        ElseIf intvalue = 5 Then

            Label45.Text = "Show Data"
            Label46.Text = "Geocode"
            Label47.Text = " Select"
            Label48.Text = "DeSelect"
            Label49.Text = "Add Sites"
            Label50.Text = "Delete"
            Label51.Text = " Monitor"
            Label52.Text = "Settings"
            Label53.Text = "Copy Sites"
            Label54.Text = "WhatIf AI"
            Label55.Text = "Parameters"
            Label56.Text = "Demo/Data"

            btnDesignCenter_5.ForeColor = Color.White

        End If
    End Sub

    ''' <summary>
    ''' The hint reflects the state before the click, read from cbxDiagnostics. The leading spaces
    ''' in the message push the text to the right in the status area.
    ''' </summary>
    Private Sub btnTaskMonitor_Hover(ByVal sender As Object, ByVal e As EventArgs) Handles btnTaskMonitor.MouseHover
        If cbxDiagnostics.Checked Then
            tsCurrentSolutionText("Msg", "                                                  Msg:  TASK MONITOR is currently ON ... Click to turn Task Monitor OFF.")
        Else
            tsCurrentSolutionText("Msg", "                                                  Msg:  TASK MONITOR is currently OFF ... Click to turn Task Monitor ON.")
        End If
    End Sub
    ''' <summary>
    ''' Hovering enlarges the small options button from 6x6 to 18x18 and moves it up and left so it
    ''' is easier to click. btnSvcRadiusOptions_Leave restores the small size and position.
    ''' </summary>
    Private Sub btnSvcRadiusOptions_Hover(ByVal sender As Object, ByVal e As EventArgs) Handles btnSvcRadius_Options.MouseHover

        Dim icon_Size As New Size(18, 18)
        Dim icon_Location As New Point(105, 43)

        btnSvcRadius_Options.Location = icon_Location
        btnSvcRadius_Options.Size = icon_Size
        tsCurrentSolutionText("Msg", "                                               Msg:  SERVICE RADIUS OPTIONS ... Switch between INFO (Info Only / Least Cost) and SVC RADIUS (Strict Limits / Fewest Sites).")
    End Sub
    Private Sub btnSvcRadiusOptions_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles btnSvcRadius_Options.MouseLeave

        Dim icon_Size As New Size(6, 6)
        Dim icon_Location As New Point(117, 47)

        btnSvcRadius_Options.Location = icon_Location
        btnSvcRadius_Options.Size = icon_Size
    End Sub
    ''' <summary>
    ''' mRushHourFactor keeps the last accepted text and is used to undo bad input. A value from 0
    ''' to 99.99 is stored. Anything else, non-numeric text or a number out of range, puts the
    ''' previous value back and shows a message.
    ''' </summary>
    Private Sub tbxRushHourFactor_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbxRushHourFactor.TextChanged
        Dim tbxOLD As String = mRushHourFactor

        If IsNumeric(tbxRushHourFactor.Text) Then

            ' Both conditions are evaluated because And does not short-circuit. This is harmless
            ' here since IsNumeric has already passed.
            If (CDec(tbxRushHourFactor.Text) >= 0 And CDec(tbxRushHourFactor.Text) <= 99.99) Then
                mRushHourFactor = tbxRushHourFactor.Text
            ElseIf tbxRushHourFactor.Text <> "." Then
                ' Writing the old value back raises TextChanged again. That value passes the range
                ' test and is simply re-stored.
                tbxRushHourFactor.Text = tbxOLD
                MessageBox.Show("Enter a value between 0.00 and 99.99")
            End If
        Else
            If tbxRushHourFactor.Text <> "." Then
                tbxRushHourFactor.Text = tbxOLD
                MessageBox.Show("Enter a value between 0.00 and 99.99. Do not enter a % sign.")
            End If
        End If

    End Sub

    Private Sub tbxRushHourFactor_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles tbxRushHourFactor.MouseHover
        tsCurrentSolutionText("Msg", "                                                  Msg:  RUSH HOUR SLOWDOWN FACTOR ... Enter a percentage value between 0 and 99.99. DO NOT ENTER A PERCENTAGE SIGN. Rush hour is between 6am and 9am.")
    End Sub
    ''' <summary>
    ''' Inserts a "&lt;...&gt;" stamp built from the given date and time parts into updateRouteData,
    ''' which is passed ByRef so the caller sees the change. If the text already holds both "&lt;"
    ''' and "&gt;", it is left alone and uDefaultRegion is cleared instead. Text with no "-" is
    ''' returned unchanged.
    ''' </summary>
    Private Sub UpdateDispatchedRouteData(ByRef uDefaultRegion As String, ByRef updateRouteData As String, ByVal updateMonth As Integer, ByVal updateDay As Integer, ByVal updateYear As Integer, ByVal updateHour As Integer, ByVal updateMinute As Integer, ByVal updateSecond As Integer)
        Dim firstOccurrance As Integer
        Dim lastOccurrance As Integer
        Dim updateYear_2_digits As String

        ' The year is cut to its characters from index 2 on, so 2024 becomes "24". A one-digit
        ' year gives "00".
        If IsNumeric(updateYear) Then
            If CStr(updateYear).Length <= 1 Then
                updateYear_2_digits = "00"
            Else
                updateYear_2_digits = CStr(updateYear).Substring(2)
            End If
        Else
            updateYear_2_digits = "00"
        End If

        If updateRouteData.Contains("<") And updateRouteData.Contains(">") Then
            uDefaultRegion = ""
        Else

            If updateRouteData.Contains("-") Then
                firstOccurrance = updateRouteData.IndexOf("-")
                lastOccurrance = updateRouteData.LastIndexOf("-")
                ' With two or more hyphens, the stamp goes just before the first one. For example,
                ' "ABC-1-2" with 3/4/2024 5:06:07 becomes "ABC<3424567>-1-2". With one hyphen the
                ' stamp is prefixed, so "AB-1" becomes "<3424567>AB-1". Parts are not zero-padded.
                If firstOccurrance <> lastOccurrance Then
                    updateRouteData = updateRouteData.Remove(firstOccurrance) + "<" + CStr(updateMonth) + CStr(updateDay) + updateYear_2_digits + CStr(updateHour) + CStr(updateMinute) + CStr(updateSecond) + ">" + updateRouteData.Substring(firstOccurrance)
                Else
                    updateRouteData = "<" + CStr(updateMonth) + CStr(updateDay) + updateYear_2_digits + CStr(updateHour) + CStr(updateMinute) + CStr(updateSecond) + ">" + updateRouteData
                End If

            End If
        End If
    End Sub

    Private Sub cbxAudioAlert_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    ''' <summary>
    ''' Acts on display option item 2 (the one Label33_Click checks). It loads every SiteLocation
    ''' row and looks for a record whose category reads as 1 and whose NewSiteName contains
    ''' "DEFAULTS".
    ''' </summary>
    Private Sub cbxDefaultRecord_CheckedChanged()
        Dim objSiteLocationTableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim objSiteLocationDataTable As New Database1DataSet.SiteLocationDataTable
        Dim xrow As Database1DataSet.SiteLocationRow
        objSiteLocationTableAdapter.Fill(objSiteLocationDataTable)

        Dim DefaultsEncountered As Boolean = False
        If cbxDisplayOptions.GetItemChecked(2) Then
            For Each xrow In objSiteLocationDataTable.Rows
                If ReadSiteCategory(xrow.SiteCategories, "SiteCategories") = 1 And xrow.NewSiteName.Contains("DEFAULTS") Then
                    DefaultsEncountered = True
                    Exit For
                End If
            Next

            ' With no defaults record, the Defaults menu item is clicked and option 2 is
            ' deselected before leaving. If a record exists, the details view is opened instead.
            If DefaultsEncountered = False Then
                pnlDisplayParameters.Visible = False
                DefaultsToolStripMenuItem.PerformClick()
                cbxDisplayOptions.SetSelected(2, False)
                Exit Sub
            Else
                pnlDisplayParameters.Visible = False

                ' ToolStripItem.PerformClick raises Click only while the item is available. A
                ' hidden TSBDetails is therefore shown for the call and hidden again. The same
                ' pattern is used for the other hidden toolbar buttons in this file.
                If TSBDetails.Visible Then
                    TSBDetails.PerformClick()
                Else
                    TSBDetails.Visible = True
                    TSBDetails.PerformClick()
                    TSBDetails.Visible = False
                End If
            End If
        Else
            pnlDisplayParameters.Visible = False
            cbxDisplayOptions.SetSelected(2, False)
        End If
    End Sub
    ''' <summary>
    ''' Opens the WhatifAnalysis view on its tab at index 2, but only when mPremiumVersion is set or
    ''' mProLogix is 9 or 3. Otherwise it shows a message. The object is created once and reused on
    ''' later clicks. btnAdvancedOptions_Click repeats the same steps for two other controls.
    ''' </summary>
    Private Sub SpeedLimit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SpeedLimit.Click
        If mPremiumVersion Or mProLogix = 9 Or mProLogix = 3 Then
            If objWhatifAnalysis IsNot Nothing Then

                ' The WhatifAnalysis object is assigned before TSBWhatIfAnalysis is clicked. The
                ' tab is selected after that click.
                TSBWhatIfAnalysis.Visible = True
                TSBWhatIfAnalysis.PerformClick()
                objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(2)
                TSBWhatIfAnalysis.Visible = False
            Else
                objWhatifAnalysis = New WhatifAnalysis()

                TSBWhatIfAnalysis.Visible = True
                TSBWhatIfAnalysis.PerformClick()
                objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(2)
                TSBWhatIfAnalysis.Visible = False
            End If

        Else
            MessageBox.Show("Premium version ProLogix is required for this feature.", "Please contact Telvaren Solutions.")
            Exit Sub
        End If

    End Sub
    Private Sub SpeedLimit_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles SpeedLimit.MouseHover
        ' The hint wording follows the unit shown in lblMiKm, so it names kilometres when the
        ' label reads "Km" and miles otherwise.
        If lblMiKm.Text = "Km" Then
            tsCurrentSolutionText("Msg", "                                                  Msg:  VEHICLE SPEED ADJUSTMENT ... Click to adjust vehicle speed for Network Optimization using Max Km and Hours per Day.")
        Else
            tsCurrentSolutionText("Msg", "                                                  Msg:  VEHICLE SPEED ADJUSTMENT ... Click to adjust vehicle speed for Network Optimization using Max Miles and Hours per Day.")
        End If
    End Sub

    Private Sub btnAdvancedOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSvcLevel.Click, btnAdvancedOptions.Click
        If mPremiumVersion Or mProLogix = 9 Or mProLogix = 3 Then
            If objWhatifAnalysis IsNot Nothing Then

                TSBWhatIfAnalysis.Visible = True
                TSBWhatIfAnalysis.PerformClick()
                objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(2)
                TSBWhatIfAnalysis.Visible = False
            Else
                objWhatifAnalysis = New WhatifAnalysis()

                TSBWhatIfAnalysis.Visible = True
                TSBWhatIfAnalysis.PerformClick()
                objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(2)
                TSBWhatIfAnalysis.Visible = False
            End If

        Else
            MessageBox.Show("Premium version ProLogix Is required for this feature.", "Please contact Telvaren Solutions.")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' The button's back colour doubles as state alongside mSourcingSolution. If sourcing is off,
    ''' or the button is lime/cyan, it switches to the sourcing state (WhiteSmoke, blank boundary
    ''' label). Otherwise it switches to the outbound-only state (lime/cyan, "Out/Only").
    ''' cbxBoundary is checked in both cases; only its colour differs.
    ''' </summary>
    Private Sub btnOutboundNetworkOnly_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOutboundNetworkOnly.Click
        If mSourcingSolution = False Or btnOutboundNetworkOnly.BackColor = Background_Color_Lime_or_Cyan Then
            btnOutboundNetworkOnly.BackColor = Color.WhiteSmoke
            mSourcingSolution = True
            lblBoundary.Visible = True
            lblBoundary.Text = ""
            cbxBoundary.Checked = True
            cbxBoundary.BackColor = Color.Silver
        Else
            btnOutboundNetworkOnly.BackColor = Background_Color_Lime_or_Cyan
            mSourcingSolution = False
            lblBoundary.Visible = True
            lblBoundary.Text = "Out/Only"
            cbxBoundary.Checked = True
            cbxBoundary.BackColor = Background_Color_Green_or_Cyan
        End If

    End Sub
    ''' <summary>
    ''' Fills lstbxMasterData with a fixed reference table of freight rate matching levels, from 8
    ''' down to 0. The list is cleared first, so repeated hovers do not add duplicate lines.
    ''' </summary>
    Private Sub FreightRateHierarchy_Hover(ByVal sender As Object, ByVal e As EventArgs) Handles GroupBox8.MouseHover
        tsCurrentSolutionText("Msg", "                                                  Msg:  Freight Rate Hierarchy ... Highest level is automatically selected.")
        lstbxMasterData.Items.Clear()
        lstbxMasterData.Items.Add("FREIGHT RATE HIERARCHY ... FROM ORIGIN" + vbTab + "                   TO DESTINATION")
        lstbxMasterData.Items.Add("")
        lstbxMasterData.Items.Add("8 - Sitename, ZipCode, ZipCode (Range), State OR All       Sitename")
        lstbxMasterData.Items.Add("7 - Sitename, ZipCode, ZipCode (Range), State OR All       All OR ALL OR * - not for LTL/TL")
        lstbxMasterData.Items.Add("6 - Sitename, ZipCode, ZipCode (Range), State OR All       ZipCode, Zip (Range) or City State")
        lstbxMasterData.Items.Add("5 - Sitename, ZipCode, ZipCode (Range), State OR All       State")
        lstbxMasterData.Items.Add("5 - Sitename, ZipCode, ZipCode (Range), State OR All       Distance Zones by Region - not for LTL/TL")
        lstbxMasterData.Items.Add("4 - Sitename, ZipCode, ZipCode (Range), State OR All       Region")
        lstbxMasterData.Items.Add("3 - Sitename, ZipCode, ZipCode (Range), State OR All       Distance Zones - not for LTL/TL")
        lstbxMasterData.Items.Add("2 - City State                                             City State, ZipCode OR Zip (Range)")
        lstbxMasterData.Items.Add("2 - ZipCode OR ZipCode (Range)                             City State OR State")
        lstbxMasterData.Items.Add("1 - City State OR State                                    State OR All")
        lstbxMasterData.Items.Add("1 - Region                                                 Region OR All")
        lstbxMasterData.Items.Add("0 - Sitename, ZipCode, ZipCode (Range), State OR All       All OR ALL OR * - only for LTL/TL")
        lstbxMasterData.Items.Add("")
        lstbxMasterData.Items.Add("Note: an '*' following a Freight Rate Sitename or Region Origin indicates any Sitename or Region starting")
        lstbxMasterData.Items.Add("with the characters preceding the * are a match. For example, N* matches Northeast and Northwest.  An '*'")
        lstbxMasterData.Items.Add("preceding a Freight Rate Region Origin indicates any Region ending with the characters after the * are a")
        lstbxMasterData.Items.Add("match.  For example, *Island matches Regions Staten Island and Long Island.")
    End Sub
    ''' <summary>
    ''' Keeps mleastcostmatch equal to the radio button state after every change, whether checked or
    ''' cleared.
    ''' </summary>
    Private Sub radLeastCostMatch_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radLeastCostMatch.CheckedChanged
        If radLeastCostMatch.Checked Then
            mleastcostmatch = True
        Else
            mleastcostmatch = False
        End If
    End Sub
    ''' <summary>
    ''' Each of these inventory and turns labels selects and checks display option item 2. That
    ''' option is the one cbxDefaultRecord_CheckedChanged tests.
    ''' </summary>
    Private Sub Label33_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblInventory.Click, lblInventoryOptimization.Click, grpTurns.Click, lblTurns5.Click, lblTurns4.Click, lblTurns3.Click, lblTurns2.Click, lblTurns1.Click, Label62.Click
        cbxDisplayOptions.SetSelected(2, True)
        cbxDisplayOptions.SetItemChecked(2, True)
    End Sub
    ''' <summary>
    ''' Runs the TSBOptInb toolbar action, showing the button for the duration of the click if it is
    ''' hidden.
    ''' </summary>
    Private Sub btnSourcingOptimization_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSourcingOptimization.Click
        If TSBOptInb.Visible Then
            TSBOptInb.PerformClick()
        Else
            TSBOptInb.Visible = True
            TSBOptInb.PerformClick()
            TSBOptInb.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Flips lockDisplayON on each click; nothing else on the form changes here.
    ''' </summary>
    Private Sub btnlockDisplay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnlockDisplay.Click
        If lockDisplayON Then
            lockDisplayON = False
        Else
            lockDisplayON = True
        End If
    End Sub
    ''' <summary>
    ''' count starts at 0 and is read back after the call. Only a nonzero value left in it produces
    ''' the "Updated n records" message.
    ''' </summary>
    Private Sub DCsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DCsToolStripMenuItem.Click
        Dim count As Integer = 0
        SelectAllCustomersandDCsinCurrentSolution(count)
        If count <> 0 Then
            MessageBox.Show("Updated " + count.ToString + " records.")
        End If
    End Sub
    ''' <summary>
    ''' Passes 3 to SelectAllCustomersandDCsinCurrentSolution and ignores whatever the variable
    ''' holds afterwards. The handler below passes 1 in the same way.
    ''' </summary>
    Private Sub CustomersToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CustomersToolStripMenuItem1.Click
        Dim DCsOnlyFCs3CustomersOnly1AllSites0 As Integer = 3
        SelectAllCustomersandDCsinCurrentSolution(DCsOnlyFCs3CustomersOnly1AllSites0)
    End Sub
    Private Sub BothDCsAndCustomersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BothDCsAndCustomersToolStripMenuItem.Click
        Dim DCsOnly3CustomersOnly1BothFCs1AllSites0 As Integer = 1
        SelectAllCustomersandDCsinCurrentSolution(DCsOnly3CustomersOnly1BothFCs1AllSites0)
    End Sub
    ''' <summary>
    ''' mSelectDCsintheCurrentSolution and the lime/cyan colour are set only for the duration of the
    ''' selection call. Both are reset afterwards, whatever count comes back.
    ''' </summary>
    Private Sub btnSelectDCsintheCurrentSolution_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectDCsintheCurrentSolution.Click
        Dim count As Integer = 0
        btnSelectDCsintheCurrentSolution.BackColor = Background_Color_Lime_or_Cyan
        mSelectDCsintheCurrentSolution = True
        SelectAllCustomersandDCsinCurrentSolution(count)

        If count <> 0 Then
            MessageBox.Show("Updated " + count.ToString + " records.")
        End If
        btnSelectDCsintheCurrentSolution.BackColor = Color.WhiteSmoke
        mSelectDCsintheCurrentSolution = False
    End Sub

    ''' <summary>
    ''' Runs the TSBGeocode action, showing the button only for the click when it is hidden.
    ''' </summary>
    Private Sub GeocodeAllSitesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles GeocodeAllSitesToolStripMenuItem.Click
        If TSBGeocode.Visible Then
            TSBGeocode.PerformClick()
        Else
            TSBGeocode.Visible = True
            TSBGeocode.PerformClick()
            TSBGeocode.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Imports the Demo.per project for the current user and sets SelectDCsON. If the design panel
    ''' is open, the project list is hidden so it does not cover the panel.
    ''' </summary>
    Private Sub ViewTheDemoNetworkDesignToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewTheDemoNetworkDesignToolStripMenuItem.Click
        ProjectImport("Demo.per", mCurrentUserID)
        SelectDCsON = True
        If pnlLogixDesign.Visible Then
            grpSolution.Visible = False
            lbxProjects.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the demo network handler but for the routing project. SelectDCsON is set here
    ''' before the import rather than after it.
    ''' </summary>
    Private Sub ViewTheDemoTransportOptToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewTheDemoTransportOptToolStripMenuItem.Click
        SelectDCsON = True
        ProjectImport("Routing and Scheduling.per", mCurrentUserID)
        If pnlLogixDesign.Visible Then
            grpSolution.Visible = False
            lbxProjects.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the supply-chain modeler toolbar and selects display object 0. It then draws the
    ''' modeler display for ID 0 and places the distribution model group at row 1. Finally it brings
    ''' that group and the results panel to the front.
    ''' </summary>
    Private Sub ViewTheSupplierChainModelerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        TSBModeler.Visible = True
        tsSupplyChainModeler.Visible = True
        TSBModeler.Visible = False

        cbxDisplayObjects.SetSelected(0, True)
        btnmapsleft.Visible = True
        btnMapsRight.Visible = False
        Menu_Items()
        Dim selectID_0 As Integer = 0
        btnMapSCM_Display(selectID_0)
        Call locgrpdistmodel_location(1, adjDistributionModelResults_Y)
        grpDistModel.Visible = True
        grpDistModel.BringToFront()
        pnlResults.Visible = True
        pnlResults.BringToFront()
    End Sub
    ''' <summary>
    ''' Replaces whatever is in pnlMain with a fresh LSWebBrowser. Any previous browser and site
    ''' details control are disposed and dropped. The site list is only removed from the panel and
    ''' its reference is kept for reuse.
    ''' </summary>
    Private Sub ViewATrainingVideoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewATrainingVideoToolStripMenuItem.Click

        If objLSWebBrowser IsNot Nothing Then
            objLSWebBrowser.Dispose()
            pnlMain.Controls.Remove(objLSWebBrowser)
            objLSWebBrowser = Nothing
        End If

        If objSiteDetails IsNot Nothing Then
            objSiteDetails.Dispose()
            pnlMain.Controls.Remove(objSiteDetails)
            objSiteDetails = Nothing
        End If

        If objSiteList IsNot Nothing Then
            pnlMain.Controls.Remove(objSiteList)
        End If

        objLSWebBrowser = New LSWebBrowser()
        objLSWebBrowser.MyWebBrowser.Url = Nothing
        objLSWebBrowser.MyWebBrowser.Url = objLSWebBrowser.MyWebBrowser.Url
        ' Adding the browser control is wrapped so that a failure leaves a status message instead
        ' of an unhandled exception. Docking is applied after the attempt either way.
        Try
            pnlMain.Controls.Add(objLSWebBrowser)
        Catch ex As Exception
            tsCurrentSolutionText("Msg", "                                                  Msg:  Google Maps may not be available in your area or the Google Maps website may not be available at this time.")
        End Try
        objLSWebBrowser.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Switches the four rating captions between numeric bands and Low to High wording. It also
    ''' sets mProLogix_AI_0 to 2 for the service variant and 1 otherwise.
    ''' </summary>
    Private Sub radProLogix_AI_Service_CheckedChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles radProLogix_AI_Service.CheckedChanged
        If radProLogix_AI_Service.Checked Then
            radProLogix_AI_2.Text = "< 1           **   "
            radProLogix_AI_3.Text = "1-2           ***  "
            radProLogix_AI_4.Text = "2-3           **** "
            radProLogix_AI_5.Text = "> 3           *****"
            mProLogix_AI_0 = 2
        Else
            radProLogix_AI_2.Text = "Low          **"
            radProLogix_AI_3.Text = "Average  ***"
            radProLogix_AI_4.Text = "Medium   ****"
            radProLogix_AI_5.Text = "High          *****"
            mProLogix_AI_0 = 1
        End If
    End Sub

    ''' <summary>
    ''' Turns grpSolution into the "Projects and Demos" list at (2, 415) and hides the parameter and
    ''' model option controls. The list ends with a blank entry and "Sample Data", which names the
    ''' other list that SampleDataToolStripMenuItem_Click builds.
    ''' </summary>
    Private Sub DemoDataToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles radDemoProjects.Click, Upload_Demo_SampleData.Click, DemoDataToolStripMenuItem.Click, tsbDemo.Click, pbDemo.Click
        Dim loca As New Point(2, 415)
        ' The design centre side panel covers the navigation panel that holds the list.
        MainForm_SidePanel.Visible = False
        grpSolution.Location = loca
        grpSolution.BringToFront()
        grpSolution.Visible = True
        lbxProjects.Visible = True
        pbxModelOptions.Visible = False
        grpParameters.Visible = False
        grpSolution.Text = "&Projects and Demos"
        lbxProjects.Items.Clear()
        lbxProjects.Items.Add("Demo")
        lbxProjects.Items.Add("How to Add Customers")
        lbxProjects.Items.Add("How to Add DCs")
        lbxProjects.Items.Add("How to Add Suppliers")
        lbxProjects.Items.Add("How to Add Whses Pooling Ctrs")
        lbxProjects.Items.Add("How to Model Cross Docks")
        lbxProjects.Items.Add("How to Use Freight Rates")
        lbxProjects.Items.Add("How to Model Offshoring")
        lbxProjects.Items.Add("How to Model CO2")
        lbxProjects.Items.Add("How to Model Service Levels")
        lbxProjects.Items.Add("How to Routing/Transport")
        lbxProjects.Items.Add("Recent Projects")
        lbxProjects.Items.Add("")
        lbxProjects.Items.Add("Sample Data")
    End Sub

    ''' <summary>
    ''' Builds the "Sample Data" list in the same place and way. Its last entry, "Projects and
    ''' Demos", names the list the demo handler builds.
    ''' </summary>
    Private Sub SampleDataToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles radSampleData.Click, SampleDataToolStripMenuItem.Click

        Dim loca As New Point(2, 415)
        ' The design centre side panel covers the navigation panel that holds the list.
        MainForm_SidePanel.Visible = False
        grpSolution.Location = loca
        grpSolution.BringToFront()
        grpSolution.Visible = True
        lbxProjects.Visible = True
        pbxModelOptions.Visible = False
        grpParameters.Visible = False
        grpSolution.Text = "&Sample Data"
        lbxProjects.Items.Clear()
        lbxProjects.Items.Add("US Top DCs")
        lbxProjects.Items.Add("US Top Ports")
        lbxProjects.Items.Add("US Top Whse Ctrs")
        lbxProjects.Items.Add("US Top 250 Markets")
        lbxProjects.Items.Add("US Top 60 DCs")
        lbxProjects.Items.Add("US LTL TL Freight Rates")
        lbxProjects.Items.Add("US ZIP_3 Cities")
        lbxProjects.Items.Add("WORLD Major Cities")
        lbxProjects.Items.Add("WORLD Top Ports")
        lbxProjects.Items.Add("EUROPE Major Cities")
        lbxProjects.Items.Add("EUROPE Top 60 DCs")
        lbxProjects.Items.Add("MEXICO Major Cities")
        lbxProjects.Items.Add("CHINA Major Cities")
        lbxProjects.Items.Add("AUS_NZ Major Cities")
        lbxProjects.Items.Add("")
        lbxProjects.Items.Add("Projects and Demos")
    End Sub

    ''' <summary>
    ''' Loads a Sample Data list, an upload sheet named as the item in the Data folders that
    ''' ProjectImport searches ("US Top 60 DCs" is the top 60 list Top_DC_Data_Load reads). Freight
    ''' rates go to the Rates table as Rate Data LTL/TL does them; DC, port and warehouse lists are
    ''' added as those sites, and the city and market lists as customers, as the data imports do.
    ''' </summary>
    Private Sub SampleDataImport(ByVal strItem As String)
        ' The sheet name is the item name plus ".xml", except the top 60 DC list, which maps to
        ' its own file name. An empty result from DataFile is treated as "not found".
        Dim strList As String = strItem & ".xml"
        If strItem = "US Top 60 DCs" Then strList = "US_Top 60 Distribution Facilities_DC Format_v8.0.xml"
        Dim strFile As String = DataFile(strList)
        If strFile = "" Then
            tsCurrentSolutionText("Msg", Space(50) & "Msg:  Sample data " & strList & " not found.")
        ElseIf strItem.EndsWith("Rates") Then
            If ImportRatesData(mCurrentUserID, strFile, 2, cbxDisplayOptions.GetItemChecked(7)) = 1 Then
                Dim dtRates As New Database1DataSet.RatesDataTable
                Call New Database1DataSetTableAdapters.RatesTableAdapter().Fill(dtRates)
                lblDataAvailable.Text = "(" & dtRates.Count.ToString & " available)"
                tsCurrentSolutionText("Msg", Space(50) & "Msg:  Sample data ... " & strItem & ", " & dtRates.Count.ToString & " rate records.")
            End If
        Else
            ' The type code starts at 64 and later tests override earlier ones. "US Top 60 DCs"
            ' gets 96, "WORLD Top Ports" gets 84, "US Top Whse Ctrs" gets 80, and the city and
            ' market lists keep 64.
            Dim intType As Integer = 64
            If strItem.EndsWith("DCs") Then intType = 96
            If strItem.EndsWith("Ports") Then intType = 84
            If strItem.Contains("Whse") Then intType = 80
            ' ImportExcelData returning -1 is reported as an import error. Any other result
            ' refreshes the map and site display through the Show toolbar handler.
            If ImportExcelData(mCurrentUserID, strFile, intType, cbxDisplayOptions.GetItemChecked(7)) = -1 Then
                tsCurrentSolutionText("Alert", Space(50) & "Alert:  Data Import Error .... " & strFile & " was not imported.")
            Else
                ToolStripButtonShow_Click(TSBShow, EventArgs.Empty)
                tsCurrentSolutionText("Msg", Space(50) & "Msg:  Sample data ... " & strItem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The hint states how the shipments-per-period value is formed: delivery days per default
    ''' demand period times frequency per week.
    ''' </summary>
    Private Sub lblShipmentsPerPeriod_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles txtShipmentsPerPeriod.MouseHover, lblShipmentsPerPeriod.MouseHover
        tsCurrentSolutionText("Msg", "                                                  Msg:  Number of shipments per period used in LTL/TL average weight calculations = Delivery days per 'Default Demand Period' x 'Frequency per week'.")
    End Sub

    Private Sub cbxFreightRateMasterData_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles cbxFreightRateMasterData.MouseHover
        tsCurrentSolutionText("Msg", "                                                  Msg:  Import Freight Rates only works with LTL/TL formatted rate files.  Import LTL/MI, LTL/LD, LTL/LB or LTL/TL rates.")
    End Sub

    ''' <summary>
    ''' The checkbox caption gains " ON" while checked, so the current state can be read from the
    ''' text alone.
    ''' </summary>
    Private Sub cbxFreightRateMasterData_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxFreightRateMasterData.CheckedChanged
        If cbxFreightRateMasterData.Checked Then
            cbxFreightRateMasterData.Text = "Freight Rate Master Data ON"
        Else
            cbxFreightRateMasterData.Text = "Freight Rate Master Data"
        End If
    End Sub

    Private Sub pbxLogixDesignCenter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pbxLogixDesignCenter.Click
    End Sub

End Class
