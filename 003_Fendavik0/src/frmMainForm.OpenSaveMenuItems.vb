' Opens and saves .per project files from the main form's toolbar and menus. The open handler
' clears the start page and asks for a file. It passes the file to ImportLSData, reacts to the
' numeric result, builds the window title and project name from the chosen path, and picks the
' geocode database that matches the strategy string; then it clicks the show button. The save
' handler checks site-count limits, proposes a file name parsed back out of the window title, and
' then calls ModelParameters and ExportLSData. The menu handlers set up the title and NewProject,
' or repeat the limit checks, then click the toolbar buttons, so the window title and the
' fileOpened and NewProject fields carry state between the handlers.
Imports System.IO
Partial Public Class frmMainForm
    Inherits Form
#Region " Menu Items "

    ' True once the open handler's dialog was confirmed; False after it was cancelled.
    Private fileOpened As Boolean

    ''' <summary>
    ''' Shared by the toolbar button and the recent-project picture box, and run through
    ''' PerformClick by the Open menu handler, which reads fileOpened right afterwards. Any
    ''' exception in the body is caught at the end and shown only as a generic import error, so a
    ''' failure part way through can leave the start page partly hidden and the geocode settings
    ''' unchanged.
    ''' </summary>
    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBOpen.Click, pbRecentProject.Click

        ' Passed to ImportLSData and later compared against the geocode database names; while it
        ' is still empty none of those names match.
        Dim solutionstrategy As String = ""

        Dim allow As Integer

        Dim AutoSaveBuffer As Boolean = False

        ' Reset on every call so that a cancelled dialog reports False to
        ' OpenToolStripMenuItem_Click rather than the result of an earlier open.
        fileOpened = False

        Try

            ' Hides the start-page pictures, labels and link labels before data is loaded; each
            ' test only skips setting a property that already holds the target value.
            If PBShow.Visible = True Then PBShow.Visible = False
            If PBDetails.Visible = True Then PBDetails.Visible = False
            If PBAddSites.Visible = True Then PBAddSites.Visible = False

            If lblManagingYourData.Visible = True Then lblManagingYourData.Visible = False
            If lblGettingStarted.Visible = True Then lblGettingStarted.Visible = False
            If lblOptimizingYourSupplyChain.Visible = True Then lblOptimizingYourSupplyChain.Visible = False
            If lblTryAnotherSolution.Visible = True Then lblTryAnotherSolution.Visible = False

            If RadTASMMD.Visible = True Then RadTASMMD.Visible = False
            If RadTASOMSC.Visible = True Then RadTASOMSC.Visible = False
            ' The routing flags are cleared every time, while OptSplitLoads below is cleared only
            ' when the split-or-consolidate box is unchecked and is otherwise left as it was.
            If OptRoutingOn Then OptRoutingOn = False
            If OptRoutingEdit Then OptRoutingEdit = False
            lblProductNames.Text = " "

            lblProductNames.Text = " "

            radNetworkOptimization.Checked = True

            solutionstrategy = ""

            If Me.cbxSplitORConsolidateLoads.Checked = False Then OptSplitLoads = False
            If Me.txtProject.Visible = True Then Me.txtProject.Visible = False
            If Me.PBNew.Visible = True Then Me.PBNew.Visible = False

            If Me.llblOptimize.Visible = True Then Me.llblOptimize.Visible = False
            If Me.llblShow.Visible = True Then Me.llblShow.Visible = False
            If Me.llblCurrentProject.Visible = True Then Me.llblCurrentProject.Visible = False
            If Me.PBMaps.Visible = True Then Me.PBMaps.Visible = False
            If Me.PBAnalytics.Visible = True Then Me.PBAnalytics.Visible = False
            If Me.PBCharts.Visible = True Then Me.PBCharts.Visible = False
            If Me.llblDemo.Visible = True Then Me.llblDemo.Visible = False
            If Me.llblNew.Visible = True Then Me.llblNew.Visible = False
            If Me.llblRecentProject.Visible = True Then Me.llblRecentProject.Visible = False

            If Me.pbDemo.Visible = True Then Me.pbDemo.Visible = False
            If Me.pbCurrentProject.Visible = True Then Me.pbCurrentProject.Visible = False
            If Me.pbRecentProject.Visible = True Then Me.pbRecentProject.Visible = False
            If Me.RadOptimizeNext.Visible = True Then Me.RadOptimizeNext.Visible = False
            If Me.llblDataMgmtNext.Visible = True Then Me.llblDataMgmtNext.Visible = False
            If Me.PictureBox2.Visible = True Then Me.PictureBox2.Visible = False

            Dim strFileName As String

            ' Runs only in data-management mode when no site-details view is already in the panel.
            ' A fresh SiteDetails with an empty Sites object is set up in add mode, and the site
            ' list, web browser and what-if views are removed from the panel and their references
            ' released.
            If Me.radDataMgmt.Checked AndAlso Not pnlMain.Controls.Contains(objSiteDetails) Then
                objSiteDetails = New SiteDetails
                Dim newSites As New Sites
                objSiteDetails.Sites = newSites
                objSiteDetails.txtA.Text = " "
                objSiteDetails.txtB.Text = " "
                objSiteDetails.txtC.Text = " "
                objSiteDetails.txtD.Text = " "
                objSiteDetails.txtE.Text = " "
                ' The title changes only if the new Sites object already carries a name; otherwise
                ' the current title stays. Premium, or any positive mProLogix, selects the
                ' "ProLogix" prefix, the same rule used for every title in this file.
                If mPremiumVersion Or mProLogix > 0 Then
                    If Not String.IsNullOrEmpty(objSiteDetails.Sites.SiteName) Then
                        Me.Text = "ProLogix " & LogixVersion & " - Viewing " & objSiteDetails.Sites.SiteName
                    End If
                Else
                    If Not String.IsNullOrEmpty(objSiteDetails.Sites.SiteName) Then
                        Me.Text = "Logix " & LogixVersion & " - Viewing " & objSiteDetails.Sites.SiteName
                    End If
                End If
                objSiteDetails.AddMode = True
                If pnlMain.Controls.Contains(objSiteList) Then
                    pnlMain.Controls.Remove(objSiteList)
                    objSiteList = Nothing
                End If
                If objLSWebBrowser IsNot Nothing Then
                    pnlMain.Controls.Remove(objLSWebBrowser)
                    objLSWebBrowser = Nothing
                End If
                If objWhatifAnalysis IsNot Nothing Then
                    pnlMain.Controls.Remove(objWhatifAnalysis)
                    objWhatifAnalysis = Nothing
                End If

            End If


            With ImportDataLocationDialog

                .Filter = "LS files (*.per)|*.per|All Files (*.*)|*.*"

                ' Everything inside this block runs only when the user confirms. On cancel
                ' fileOpened stays False, and the code after the block works with the dialog's
                ' previous FileName.
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    fileOpened = True

                    ' The result is a code: -1 and 9999 are handled as special cases below, and
                    ' any other value becomes the current user id. CurrentFilename is recorded
                    ' whatever the code.
                    allow = ImportLSData(mCurrentUserID, .FileName, lblUserName.Text, "   ", "   ", 0, MergeData, AutoSaveON, solutionstrategy)

                    CurrentFilename = .FileName
                    ' On -1 the orig counters are zeroed and the user id is left unchanged.
                    If allow = -1 Then
                        origA = 0
                        origB = 0
                        origC = 0
                        origD = 0
                        origE = 0
                    ElseIf allow = 9999 Then
                        ' MessageBox.Show returns a DialogResult, stored here as an Integer and
                        ' compared against DialogResult members. Retry takes effect only if the
                        ' export dialog is also confirmed; then display option 7 is checked and
                        ' the status bar reports that error checking is on. Abort and Ignore only
                        ' post status text, and Ignore also shows a message box.
                        Dim MsgBoxResults As Integer = MessageBox.Show("Retry - Error Checking turned ON, Abort - correct data issues or Ignore.", "Problem with Logix Data Import.", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        If MsgBoxResults = DialogResult.Retry Then
                            If ExportDataLocationDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                Me.cbxDisplayOptions.SetItemChecked(7, True)
                                tsCurrentSolutionText("Warning", "                                                  Warning:  Data Import Error .... Error Checking turned ON .... Retry data import. This may take longer to read and check each data record. ")
                            End If
                        ElseIf MsgBoxResults = DialogResult.Abort Then
                            tsCurrentSolutionText("Alert", "                                                  Alert:  Data Import Error .... Correct data issues and Retry data import.  ")
                        Else
                            tsCurrentSolutionText("Warning", "                                                  Warning:  Data Import Error .... 'Ignore' may result in loss of data.")
                            MessageBox.Show("Warning:  Data Import Error .... 'Ignore' may result in loss of data.")
                        End If
                        ' Display option 6 decides whether a system beep goes with the import
                        ' problem.
                        If cbxDisplayOptions.GetItemChecked(6) Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                    Else
                        ' A normal result becomes the current user id, and the adjustment flags,
                        ' status text and DC selection mode are reset for the newly loaded
                        ' project.
                        mCurrentUserID = allow
                        NewProject = False
                        adjA = False
                        adjB = False
                        adjC = False
                        adjD = False
                        adjE = False
                        tsCurrentSolution.Text = ""
                        SelectDCsON = False

                    End If

                    ' Runs after every confirmed dialog, including the -1 and 9999 outcomes, so
                    ' model parameters are read back whatever the import returned.
                    ModelParameters("Read")

                End If

            End With
            ' The name is cut from the last backslash onward, keeping that backslash, and ".per"
            ' is removed. With implicit conversion the index is held as text and converted back by
            ' Substring. Example: "C:\Plans\east.per" gives index 8, Substring(8) gives
            ' "\east.per", and the result is "\east". A name with no backslash is kept whole from
            ' index 0.
            Dim strFileName_Trimmed As String
            If ImportDataLocationDialog.FileName.Contains("\") Then
                strFileName_Trimmed = ImportDataLocationDialog.FileName.LastIndexOf("\")
            Else
                strFileName_Trimmed = "0"
            End If

            strFileName_Trimmed = ImportDataLocationDialog.FileName.Substring(strFileName_Trimmed)
            ' The ".per" test is case-sensitive, so an upper-case extension stays in the name.
            If strFileName_Trimmed.EndsWith(".per") Then
                strFileName_Trimmed = strFileName_Trimmed.Remove(strFileName_Trimmed.Length - 4)
            End If
            ' "EnterFileName" is the placeholder the Save handler puts in its dialog. When it
            ' comes back here, the title falls back to the project title, or to "Recent Project"
            ' when that is empty. After a cancelled dialog the title, the project title and
            ' NewProject are not touched here.
            If fileOpened And strFileName_Trimmed <> "EnterFileName" Then
                If mPremiumVersion Or mProLogix > 0 Then
                    Me.Text = "ProLogix " & LogixVersion & " - Viewing " & strFileName_Trimmed
                Else
                    Me.Text = "Logix " & LogixVersion & " - Viewing " & strFileName_Trimmed
                End If
                ' The login's project name wins unless it is empty or still reads "Project Name".
                ' Otherwise a name longer than one character loses its leading backslash and is
                ' copied to the project title and the login box, so "\east" becomes "east". A name
                ' of one character or less is used as it stands, and the login box is left
                ' unchanged.
                If Login.txtProjectName.Text = "" Or Login.txtProjectName.Text = "Project Name" Then
                    If Len(strFileName_Trimmed) > 1 Then
                        ' Substring(0)(0) is simply the first character.
                        If Not strFileName_Trimmed.Substring(0)(0) = "\" Then
                            strProjectName = strFileName_Trimmed
                            tbxProjectTitle.Text = strProjectName
                            Login.txtProjectName.Text = strProjectName
                        Else
                            strProjectName = strFileName_Trimmed.Substring(1)
                            tbxProjectTitle.Text = strProjectName
                            Login.txtProjectName.Text = strProjectName
                        End If
                    Else
                        strProjectName = strFileName_Trimmed
                        tbxProjectTitle.Text = strProjectName
                    End If
                Else
                    strProjectName = Login.txtProjectName.Text
                End If
                ' Any confirmed open with a real file name marks the project as not new, even when
                ' ImportLSData returned -1 or 9999.
                NewProject = False
            ElseIf fileOpened Then
                If mPremiumVersion Or mProLogix > 0 Then
                    If Not String.IsNullOrEmpty(tbxProjectTitle.Text) Then
                        Me.Text = "ProLogix " & LogixVersion & " - Viewing \ " & tbxProjectTitle.Text
                    Else
                        Me.Text = "ProLogix " & LogixVersion & " - Viewing \ " & "Recent Project"
                    End If
                Else
                    If Not String.IsNullOrEmpty(tbxProjectTitle.Text) Then
                        Me.Text = "Logix " & LogixVersion & " - Viewing \ " & tbxProjectTitle.Text
                    Else
                        Me.Text = "Logix " & LogixVersion & " - Viewing \ " & "Recent Project"
                    End If
                End If
            End If

            ' Demo modes 1 and 3 always use the USA 3-digit database, whatever the strategy.
            ' Otherwise the strategy must match one of these names exactly to set the radio
            ' button, zip label and geocode XML file; an unmatched or empty string leaves all
            ' three as they were.
            If GeneralFunctions.mDemo = 1 Or GeneralFunctions.mDemo = 3 Then
                solutionstrategy = "USA 3-Digit Geocode Database"
                lblZip.Text = "Zip_3"
                radGeocodeDB_Zip3.Checked = True
                GeneralFunctions.mZipLocDB = "ZipLoc3.xml"
            ElseIf solutionstrategy = "OCEANIA AUS Geocode Database" Then
                radGeocodeDB_OceaniaAus.Checked = True
                lblZip.Text = "OCN"
                GeneralFunctions.mZipLocDB = "OCEANIA_Geocodes.xml"
                GeneralFunctions.mZipLoc5 = True
            ElseIf solutionstrategy = "AUS Postal Codes Geocode Database" Then
                lblZip.Text = "AUS"
                radGeocodeDB_AusPostalCode.Checked = True
                GeneralFunctions.mZipLocDB = "AUS_Postal Code_Geocodes.xml"
                GeneralFunctions.mZipLoc5 = True
            ElseIf solutionstrategy = "SYDNEY AUS Geocode Database" Then
                lblZip.Text = "SYD"
                radGeocodeDB_SydneyAUS.Checked = True
                GeneralFunctions.mZipLocDB = "SydneyAUS_Geocodes.xml"
                GeneralFunctions.mZipLoc5 = True
            ElseIf solutionstrategy = "CHINA Major Cities Geocode Database" Then
                lblZip.Text = "CHN"
                radGeocodeDB_China.Checked = True
                GeneralFunctions.mZipLocDB = "CHINA Major Cities Geocodes.xml"
                GeneralFunctions.mZipLoc5 = True
            ElseIf solutionstrategy = "EUROPE Geocode Database" Then
                lblZip.Text = "EUR"
                radGeocodeDB_Europe.Checked = True
                GeneralFunctions.mZipLocDB = "EUROPE_Geocodes.xml"
                GeneralFunctions.mZipLoc5 = True
            ElseIf solutionstrategy = "NORTH AMERICA Geocode Database" Then
                lblZip.Text = "NAM"
                radGeocode_DB_NAmerica.Checked = True
                GeneralFunctions.mZipLocDB = "NORTH AMERICA_Geocodes.xml"
                GeneralFunctions.mZipLoc5 = True
            ElseIf solutionstrategy = "SOUTH AMERICA Geocode Database" Then
                lblZip.Text = "SAM"
                radGeocode_DB_SAmerica.Checked = True
                GeneralFunctions.mZipLocDB = "SOUTH AMERICA_Geocodes.xml"
                GeneralFunctions.mZipLoc5 = True
            ElseIf solutionstrategy = "ASIA Geocode Database" Then
                lblZip.Text = "ASIA"
                radGeocode_DB_ASIA.Checked = True
                GeneralFunctions.mZipLocDB = "ASIA_Geocodes.xml"
                GeneralFunctions.mZipLoc5 = True
            ElseIf solutionstrategy = "AFRICA_Geocode Database" Then
                lblZip.Text = "AFR"
                radGeocode_DB_Africa.Checked = True
                GeneralFunctions.mZipLocDB = "AFRICA_Geocodes.xml"
                GeneralFunctions.mZipLoc5 = True
            ElseIf solutionstrategy = "Canada_Geocodes Database" Then
                lblZip.Text = "CAN"
                radGeocodeDB_Other.Checked = True
                GeneralFunctions.mZipLocDB = "Canada Geocode Database.xml"
                GeneralFunctions.mZipLoc5 = True
            ElseIf solutionstrategy = "USA ZipCodes Database" Then
                lblZip.Text = "Zip_5"
                radGeocodeDB_Zip5.Checked = True
                GeneralFunctions.mZipLocDB = "ZipLoc5.xml"
            ElseIf solutionstrategy = "Mexico_Geocodes Database" Then
                lblZip.Text = "MEX"
                radGeocodeDB_Mexico.Checked = True
                GeneralFunctions.mZipLocDB = "Mexico Geocode Database plus Major Cities.xml"
            ElseIf solutionstrategy = "France_Geocodes Database" Then
                lblZip.Text = "FRA"
                radGeocodeDB_France.Checked = True
                GeneralFunctions.mZipLocDB = "France Geocode Database.xml"
            ElseIf solutionstrategy = "Germany_Geocodes Database" Then
                lblZip.Text = "GER"
                radGeocodeDB_Germany.Checked = True
                GeneralFunctions.mZipLocDB = "Germany Geocode Database.xml"
            ElseIf solutionstrategy = "Italy_Geocodes Database" Then
                lblZip.Text = "ITA"
                radGeocodeDB_Italy.Checked = True
                GeneralFunctions.mZipLocDB = "Italy Geocode Database.xml"
            ElseIf solutionstrategy = "Spain_Geocodes Database" Then
                lblZip.Text = "SPA"
                radGeocodeDB_Spain.Checked = True
                GeneralFunctions.mZipLocDB = "Spain Geocode Database.xml"
            ElseIf solutionstrategy = "Romania_Geocodes Database" Then
                lblZip.Text = "ROM"
                radGeocodeDB_Romania.Checked = True
                GeneralFunctions.mZipLocDB = "Romania Geocode Database.xml"
            ElseIf solutionstrategy = "Japan Geocodes Database" Then
                lblZip.Text = "JPN"
                radGeocodeDB_Japan.Checked = True
                GeneralFunctions.mZipLocDB = "Japan Geocode Database.xml"
            ElseIf solutionstrategy = "USA 3-Digit Geocode Database" Then
                lblZip.Text = "Zip_3"
                radGeocodeDB_Zip3.Checked = True
                GeneralFunctions.mZipLocDB = "ZipLoc3.xml"


            End If
            ' TSBShow is made visible only for the call, because PerformClick does nothing for a
            ' toolstrip item that is not available, and its earlier visibility is then restored.
            ' The show handler therefore runs after every open, even a cancelled one.
            Dim tmpbln As Boolean = Me.TSBShow.Visible
            Me.TSBShow.Visible = True
            Me.TSBShow.PerformClick()
            Me.TSBShow.Visible = tmpbln


        Catch ex As Exception
            ' The exception detail is discarded; only a retry prompt is shown.
            MessageBox.Show("Please try again", "Data import error ... ")
        End Try

    End Sub


    ''' <summary>
    ''' The title and NewProject are set before the open handler runs. If its dialog is cancelled,
    ''' both are given back as they were.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Dim oldTitle As String = Me.Text
        Dim oldNewProject As Boolean = NewProject
        If mPremiumVersion Or mProLogix > 0 Then
            Me.Text = "ProLogix " & LogixVersion & " - Viewing \ " & "New Project"
        Else
            Me.Text = "Logix " & LogixVersion & " - Viewing \ " & "New Project"
        End If
        NewProject = True
        ' The open handler runs to completion inside PerformClick, so fileOpened is already set
        ' when the next line reads it.
        TSBOpen.PerformClick()
        If Not fileOpened Then
            Me.Text = oldTitle
            NewProject = oldNewProject
        End If
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBSave.Click

        Dim strFileName As String
        Dim strIndex As Integer
        Dim intCountSites As Integer

        ' Sites are counted only in demo modes 1 and 3, from a fresh read of the SiteLocation
        ' table. A row is skipped only when ReadSiteCategory returns 1 and its new site name
        ' contains "DEFAULTS"; outside those modes the count stays zero.
        If GeneralFunctions.mDemo = 1 Or GeneralFunctions.mDemo = 3 Then
            Dim objSiteLocationTA As New Database1DataSetTableAdapters.SiteLocationTableAdapter()
            Dim objSiteLocationDT As New Database1DataSet.SiteLocationDataTable()
            objSiteLocationTA.Fill(objSiteLocationDT)

            For Each sitelocationrow As Database1DataSet.SiteLocationRow In objSiteLocationDT.Rows
                Dim isDefault As Integer = ReadSiteCategory(sitelocationrow.SiteCategories, "SiteCategories")
                Dim boolContains As String = sitelocationrow.NewSiteName
                If Not (isDefault = 1 And boolContains.Contains("DEFAULTS")) Then
                    intCountSites += 1
                End If
            Next

        End If

        If (GeneralFunctions.mDemo = 1 Or GeneralFunctions.mDemo = 3) And intCountSites > intmaxDemoSites Then
            MessageBox.Show("The Demo and Basic Versions limit the number of supply chain entities to " & intmaxDemoSites.ToString(), "Upgrade to Logix or ProLogix")
            Exit Sub
        End If

        ' The condition is False only when mPremiumVersion is True and mProLogix is 4; premium
        ' with mProLogix 2, for example, is still True through mProLogix <> 4. Because the count
        ' is only taken in demo modes, this check cannot stop a save elsewhere while maxsites is
        ' not negative.
        If (Not mPremiumVersion Or mProLogix = 0 Or mProLogix <> 4) And intCountSites > maxsites Then
            MessageBox.Show("Logix limits the number of supply chain entities to " & maxsites.ToString(), "Upgrade to ProLogix")
            Exit Sub
        End If

        With ExportDataLocationDialog

            ' The suggested name is parsed out of the window title. The four placeholder titles,
            ' "\ Recent Project" and "\ New Project" with either prefix, fall through to
            ' "EnterFileName" instead.
            .FileName = ""

            If Not (Me.Text.Trim = "Logix " & LogixVersion & " - Viewing \ " & "Recent Project" Or Me.Text.Trim = "Logix " & LogixVersion & " - Viewing \ " & "New Project" _
                      Or Me.Text.Trim = "ProLogix " & LogixVersion & " - Viewing \ " & "Recent Project" Or Me.Text.Trim = "ProLogix " & LogixVersion & " - Viewing \ " & "New Project") Then
                ' A title such as "Logix <version> - Viewing \east" suggests "east", the text
                ' after the last backslash. LastIndexOf runs on the trimmed title but Substring on
                ' the untrimmed one; the two agree when the title has no leading spaces.
                If Me.Text.Trim.Contains("\") Then
                    strIndex = Me.Text.Trim.LastIndexOf("\")
                    If Me.Text.Trim.Length > strIndex Then
                        .FileName = Me.Text.Substring(strIndex + 1)
                    Else
                        .FileName = "EnterFileName"
                    End If
                Else
                    ' Without a backslash the name is taken from a fixed offset: 25 for the
                    ' ProLogix prefix and 22 for Logix. The offsets are three apart, just as
                    ' "ProLogix " is three characters longer than "Logix ". Titles too short for
                    ' the offset fall back to "EnterFileName".
                    If mPremiumVersion Or mProLogix > 0 Then
                        If Me.Text.Trim.Length > 26 Then
                            .FileName = Me.Text.Substring(25)
                        Else
                            .FileName = "EnterFileName"
                        End If
                    Else
                        If Me.Text.Trim.Length > 23 Then
                            .FileName = Me.Text.Substring(22)
                        Else
                            .FileName = "EnterFileName"
                        End If
                    End If
                End If
            Else
                .FileName = "EnterFileName"
            End If


            .Filter = "LS files (*.per)|*.per|All Files (*.*)|*.*"

            .FilterIndex = 1

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Model parameters are saved before ExportLSData writes the file, and ExportLSData
                ' is given the geocode database name chosen at open time.
                ModelParameters("Save")
                If ExportLSData(mCurrentUserID, lblUserName.Text, lblPassword.Text, .FileName, GeneralFunctions.mZipLocDB) = False Then
                    MessageBox.Show("Export Failed ... Try Again?")
                Else

                    ' The same trimming as on open: the saved path "C:\Out\west.per" becomes
                    ' "\west". That becomes the end of the title and is also written back as the
                    ' open dialog's file name.
                    If .FileName.Contains("\") Then
                        strIndex = .FileName.LastIndexOf("\")
                    Else
                        strIndex = 0
                    End If

                    strFileName = ExportDataLocationDialog.FileName.Substring(strIndex)
                    If strFileName.EndsWith(".per") Then
                        strFileName = strFileName.Remove(strFileName.Length - 4)
                    End If
                    If strFileName <> "EnterFileName" Then
                        If mPremiumVersion Or mProLogix > 0 Then
                            Me.Text = "ProLogix " & LogixVersion & " - Viewing " & strFileName
                        Else
                            Me.Text = "Logix " & LogixVersion & " - Viewing " & strFileName
                        End If
                        NewProject = False
                        ImportDataLocationDialog.FileName = strFileName
                        ' The same project-name rule as on open, except that here the leading
                        ' backslash is kept and the project title and login boxes are not updated.
                        If Login.txtProjectName.Text = "" Or Login.txtProjectName.Text = "Project Name" Then
                            strProjectName = strFileName
                        Else
                            strProjectName = Login.txtProjectName.Text
                        End If
                    Else
                        ' When the placeholder name comes back, NewProject decides the title. A
                        ' new project keeps the "New Project" placeholder; otherwise the title
                        ' shows the project title, or "Recent Project" when that is empty.
                        If Not NewProject Then
                            If mPremiumVersion Or mProLogix > 0 Then
                                If Not String.IsNullOrEmpty(tbxProjectTitle.Text) Then
                                    Me.Text = "ProLogix " & LogixVersion & " - Viewing \ " & tbxProjectTitle.Text
                                Else
                                    Me.Text = "ProLogix " & LogixVersion & " - Viewing \ " & "Recent Project"
                                End If
                            Else
                                If Not String.IsNullOrEmpty(tbxProjectTitle.Text) Then
                                    Me.Text = "Logix " & LogixVersion & " - Viewing \ " & tbxProjectTitle.Text
                                Else
                                    Me.Text = "Logix " & LogixVersion & " - Viewing \ " & "Recent Project"
                                End If
                            End If
                        Else
                            If mPremiumVersion Or mProLogix > 0 Then
                                Me.Text = "ProLogix " & LogixVersion & " - Viewing \ " & "New Project"
                            Else
                                Me.Text = "Logix " & LogixVersion & " - Viewing \ " & "New Project"
                            End If
                        End If
                    End If

                    ' Substring(1) drops the first character, normally the leading backslash, so
                    ' "\west" is shown as "west".
                    tsCurrentSolutionText("Msg", "                                                  Msg: SAVED FILE:   >  >  >    " & strFileName.Substring(1) & "  <  <  <  ")
                End If

            End If
        End With
    End Sub

    ''' <summary>
    ''' Handles both save menu items. The same site count and limits are checked here before the
    ''' click and again inside the toolbar handler; these messages speak of data items rather than
    ''' supply chain entities.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click, SaveProjectToolStripMenuItem.Click
        Dim intCountSites As Integer

        If GeneralFunctions.mDemo = 1 Or GeneralFunctions.mDemo = 3 Then
            Dim objSiteLocationTA As New Database1DataSetTableAdapters.SiteLocationTableAdapter()
            Dim objSiteLocationDT As New Database1DataSet.SiteLocationDataTable()
            objSiteLocationTA.Fill(objSiteLocationDT)

            For Each sitelocationrow As Database1DataSet.SiteLocationRow In objSiteLocationDT.Rows
                Dim isDefault As Integer = ReadSiteCategory(sitelocationrow.SiteCategories, "SiteCategories")
                Dim boolContains As String = sitelocationrow.NewSiteName
                If Not (isDefault = 1 And boolContains.Contains("DEFAULTS")) Then
                    intCountSites += 1
                End If
            Next
        End If

        If (GeneralFunctions.mDemo = 1 Or GeneralFunctions.mDemo = 3) And intCountSites > intmaxDemoSites Then
            MessageBox.Show("The Demo and Basic Versions limit the number of data items to " & intmaxDemoSites.ToString(), "Upgrade to Logix or ProLogix")
            Exit Sub
        End If

        If (Not mPremiumVersion Or mProLogix = 0 Or mProLogix <> 4) And intCountSites > maxsites Then
            MessageBox.Show("Logix limits the number of data items to " & maxsites.ToString(), "Upgrade to ProLogix")
            Exit Sub
        End If


            ' The save itself is handed to the toolbar button's handler through PerformClick.
            TSBSave.PerformClick()
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click

        Dim intCountSites As Integer

        If GeneralFunctions.mDemo = 1 Or GeneralFunctions.mDemo = 3 Then
            Dim objSiteLocationTA As New Database1DataSetTableAdapters.SiteLocationTableAdapter()
            Dim objSiteLocationDT As New Database1DataSet.SiteLocationDataTable()
            objSiteLocationTA.Fill(objSiteLocationDT)

            For Each sitelocationrow As Database1DataSet.SiteLocationRow In objSiteLocationDT.Rows
                Dim isDefault As Integer = ReadSiteCategory(sitelocationrow.SiteCategories, "SiteCategories")
                Dim boolContains As String = sitelocationrow.NewSiteName
                If Not (isDefault = 1 And boolContains.Contains("DEFAULTS")) Then
                    intCountSites += 1
                End If
            Next
        End If

        If (GeneralFunctions.mDemo = 1 Or GeneralFunctions.mDemo = 3) And intCountSites > intmaxDemoSites Then
            MessageBox.Show("The Demo and Basic Versions limit the number of data items to " & intmaxDemoSites.ToString(), "Upgrade to Logix or ProLogix")
            Exit Sub
        End If

        If (Not mPremiumVersion Or mProLogix = 0 Or mProLogix <> 4) And intCountSites > maxsites Then
            MessageBox.Show("Logix limits the number of data items to " & maxsites.ToString(), "Upgrade to ProLogix")
            Exit Sub
        End If

        ' Save As differs from Save only by forcing the "New Project" placeholder title before the
        ' click, which makes the toolbar handler suggest "EnterFileName" instead of the current
        ' name. NewProject is not changed, so if that placeholder is saved back, the title falls
        ' back to the project title or "Recent Project" unless the project was already new.
        If mPremiumVersion Or mProLogix > 0 Then
            Me.Text = "ProLogix " & LogixVersion & " - Viewing \ " & "New Project"
        Else
            Me.Text = "Logix " & LogixVersion & " - Viewing \ " & "New Project"
        End If

            TSBSave.PerformClick()
    End Sub
#End Region

End Class
