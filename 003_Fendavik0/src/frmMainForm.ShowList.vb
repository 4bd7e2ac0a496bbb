Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmMainForm ' Logix_MainForm
    Inherits System.Windows.Forms.Form

#Region "Subs - btnShowList_Click"
    ''' <summary>
    ''' Refreshes the site listing or runs the selected optimization. It also shows the memory
    ''' status, reads the defaults row and site counts from the local database, enforces the demo
    ''' limits, and reports the cost, service level and warnings. It may delete database rows in
    ''' demo modes.
    ''' </summary>
    Private Sub btnShowList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowList.Click

        ' 1. Method: 		Show Routine
        ' 2. Description: 	Aggregates and maps customer demand bases on Zip 3 Codes.

        Dim strCostMinimized As String
        ' strOptCost carries the cost slot number typed in txtOptCost. It is converted to intTmp
        ' just before the listing or optimization branch, and in the optimization branch it picks
        ' the element of mTransVr, mIMRate and mWhsVr that is read and written.
        Dim strOptCost As String
        Dim strFileLocationName As String
        ' intTmp has three jobs in turn: the cost slot index, a row counter in the demo limit
        ' passes, and the loop index for the solution history. Each job overwrites the last, so
        ' the cost slot must be used before the history loop near the end of the optimization
        ' branch.
        Dim intTmp As Integer
        ' intShowData starts at 2, and 2 is the flag that lets the optimization branch build a
        ' SiteList. Later it holds MessageBox results (Yes 6, No 7, Cancel 2) and then a history
        ' slot number, so its meaning depends on where it is read.
        Dim intShowData As Integer
        ' intCandidateSites counts rows that may be opened as sites in an optimization run. It is
        ' filled only by the site-count checks, and a positive total is written into
        ' txtNumberSites for the run.
        Dim intCandidateSites As Integer
        ' intModelerZip3 counts every site row read except the DEFAULTS record. It feeds the
        ' overall demo item limit, and the per-kind limit passes lower it as they delete rows.
        Dim intModelerZip3 As Integer
        ' intDevelopmentZip3 counts customer and demand rows (categories 32 and 33). It drives the
        ' demo customer limit and the high-customer tips.
        Dim intDevelopmentZip3 As Integer
        ' intEnterprisePorts counts distribution-centre rows (categories 16 and 17). Outside demo
        ' mode it also becomes the TrackBar3 maximum when it is non-zero.
        Dim intEnterprisePorts As Integer
        ' intDevelopmentRates counts category 0 or 1 rows other than the DEFAULTS record, and it
        ' is checked against the demo freight-rate limit.
        Dim intDevelopmentRates As Integer
        Dim intCategory As Integer
        ' intSelectedCustomers counts category 33 rows. Any such row switches the model to
        ' selected sites only.
        Dim intSelectedCustomers As Integer
        Dim intProduct As Integer
        ' tintTmp holds the solution value as a Long while it is placed into the SolutionValue
        ' history. A value of 0 is never stored.
        Dim tintTmp As Long

        ' strPctOmittedDemand is the article printed before the confidence percentage in the
        ' result message. The two trailing spaces are part of the message text.
        Dim strPctOmittedDemand As String = "a  "
        ' strNumberSites keeps the user's own txtNumberSites entry while the box holds a counted
        ' site total during the run, and it is written back afterwards.
        Dim strNumberSites As String = ""
        ' strZipLocDB is a snapshot of mZipLocDB. It is used to undo any change made to that field
        ' while the SiteList is built and added to the panel.
        Dim strZipLocDB As String = ""
        ' boolMaxSites becomes True when any demo limit pass deleted rows. That triggers a refresh
        ' of the listing through the Show toolbar button.
        Dim boolMaxSites As Boolean = False
        ' strProLogix is either "Pro" or empty and is placed in front of "Logix " in the window
        ' title, so the premium title reads "ProLogix".
        Dim strProLogix As String

        ' intFrequency starts at 1, so a DEFAULTS record without a recognised frequency code still
        ' gives at least one shipment per period.
        Dim intFrequency As Integer = 1

        ' Display Capacity link warning when clicked on
        If Not pnlNavigation.Visible Then
            ' NavigationOn is cleared before the panel is shown. At the end of the handler,
            ' btnHideNavigation is clicked while the flag is still False, so a panel that was
            ' hidden on entry is hidden again unless something sets the flag in between.
            NavigationOn = False
            showNavigation()
        End If

        ' default to display customer and sub-market totals for inbound or outbound.
        intShowData = 2
        ' These counters start at zero on every click because only the row loops below fill them.
        ' Counts left from an earlier click would trip the demo limits and the tips.
        intCandidateSites = 0
        intDevelopmentZip3 = 0
        intEnterprisePorts = 0
        intDevelopmentRates = 0
        intModelerZip3 = 0
        intSelectedCustomers = 0
        ' ClearAllRoutes is reset on every click, so a clear-routes request does not carry over
        ' into this listing or run.
        ClearAllRoutes = False

        ' The display-parameters panel is hidden at the start. Only the Cancel path of the
        ' site-count prompt opens it again, on its first tab.
        pnlDisplayParameters.Visible = False

        ' Check Memory Status on MainForm
        If tsCurrentSolution.Text.Contains("Msg") Then
            ' A message from the previous click is cleared rather than replaced, and a "Settings"
            ' text is left alone. Anything else, including an earlier Alert, is replaced by the
            ' help prompt. The memory check below can then overwrite that prompt with a new Alert.
            tsCurrentSolution.Text = ""
        Else
            If tsCurrentSolution.Text.Contains("Settings") Then
            Else
                ' Prompt for Help
                tsCurrentSolutionText("Msg", "                                                  Msg:  Click or Hover Over Help above to display all your options and icons.")
            End If
        End If

        ' My.Computer.Info reports free physical memory at the moment it is read. It is read again
        ' further down for the avMemory values, so each reading reflects its own moment.
        Dim computerInfo As Microsoft.VisualBasic.Devices.ComputerInfo = My.Computer.Info

        ' Bring forward subMarket statistics
        cbxDiagnostics.BringToFront()
        ' These indicators are brought to the front so the memory box and the diagnostics controls
        ' stay above whatever control is docked into pnlMain.
        lblTaskMonitor.BringToFront()
        cbxMemory.BringToFront()
        lblAvailableMemory.BringToFront()

        ' Bytes are divided by 1048576 to get MiB, and the label divides by 1000 again. For
        ' example, 8 GiB free gives 8192, shown as "8.2 Gb". Below 1 the "##.#" format drops the
        ' leading zero, so the label reads ".9".
        Dim Memory As Double = computerInfo.AvailablePhysicalMemory / 1048576 '1,000,000
        lblAvailableMemory.Text = "Memory (" & (Memory / 1000).ToString("##.#") & " Gb)"

        ' Below 1000 MiB is critical (red), 1000 to under 1100 is low (yellow), and anything more
        ' is green.
        If Memory < 1000 Then
            cbxMemory.BackColor = Color.Red
            ' Item 6 of cbxDisplayOptions switches on every system sound played by this handler.
            If cbxDisplayOptions.GetItemChecked(6) Then
                ' A sound plays only when display option 6 is checked. The same test guards every
                ' exclamation and beep in this handler.
                My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
            End If
            ' White text keeps the Alert readable on the status strip. tsCurrentSolutionText is
            ' given the message kind ("Alert" or "Msg") and the padded text.
            tsCurrentSolution.ForeColor = Color.White
            ' Only the full version (mDemo = 0) mentions Ctrl+S, and the demo text offers Ctrl+W
            ' alone.
            If mDemo = 0 Then
                tsCurrentSolutionText("Alert", "                                                  Alert:  Available Memory is at a critical level.  Be sure to save your work by pressing Ctrl+W or Ctrl+S.")
            Else
                tsCurrentSolutionText("Alert", "                                                Alert:  Available Memory is at a critical level.  Be sure to save your work by pressing Ctrl+W.")
            End If
        ElseIf Memory >= 1000 And Memory < 1100 Then
            ' The yellow band runs from exactly 1000 MiB up to, but not including, 1100 MiB. For
            ' example, 1050 MiB free gives a yellow box and the "low" Alert.
            cbxMemory.BackColor = Color.Yellow
            If cbxDisplayOptions.GetItemChecked(6) Then
                My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
            End If
            tsCurrentSolution.ForeColor = Color.White
            If mDemo = 0 Then
                tsCurrentSolutionText("Alert", "                                                  Alert:  Available Memory is low.  Close unnecessary applications and be sure to save your work by pressing Ctrl+W or Ctrl+S.")
            Else
                tsCurrentSolutionText("Alert", "                                                  Alert:  Available Memory is low.  Close unnecessary applications and be sure to save your work by pressing Ctrl+W.")
            End If
        Else
            ' Above the yellow band no Alert is written. The help prompt or the cleared text from
            ' the step above then stays on the status strip.
            cbxMemory.BackColor = Color.LightGreen
        End If

        ' SearchBox is reset to a fixed width of 182 pixels on every click, whatever width another
        ' view left it at.
        SearchBox.Width = 182  ' Set at 182 for Logix

        ' The group becomes the digits of the checked product boxes, for example "13" for products
        ' 1 and 3, and stays empty when none are checked.
        mCurrentDisplayGroup = ""

        ' Gather Product categories on MainForm
        If cbx1.Checked Then
            ' The first box assigns instead of appending, which is harmless because the group was
            ' just emptied. Every checked box also reveals the Clear All Customers label, so the
            ' label appears only when at least one product box is checked.
            mCurrentDisplayGroup = "1"
            lblClearAllCustomers.Visible = True
        End If
        If cbx2.Checked Then
            mCurrentDisplayGroup += "2"
            lblClearAllCustomers.Visible = True
        End If
        If cbx3.Checked Then
            mCurrentDisplayGroup += "3"
            lblClearAllCustomers.Visible = True
        End If
        If cbx4.Checked Then
            mCurrentDisplayGroup += "4"
            lblClearAllCustomers.Visible = True
        End If
        If cbx5.Checked Then
            mCurrentDisplayGroup += "5"
            lblClearAllCustomers.Visible = True
        End If

        'Test to see if demo has changed the database
        If ImportExternalRatesData Then
            ' When external rate data is marked as imported, the Rates table is reloaded to
            ' confirm that rows still exist. An empty table turns the import flag off and unchecks
            ' the freight rate master data box, so later steps stop relying on imported rates.
            Dim tatRates As New Database1DataSetTableAdapters.RatesTableAdapter
            Dim dtRates = New Database1DataSet.RatesDataTable
            tatRates.Fill(dtRates)

            If dtRates.Count = 0 Then
                ImportExternalRatesData = False
                cbxFreightRateMasterData.Checked = False
            End If
        End If

        ' Set heat map to shape id
        If RadTearShape.Checked Then
            ' The tear and box shapes use different file names. The install folders are tried in
            ' order 32-bit, 64-bit, then FilePath, and the first file found is used. If none is
            ' found, the current image is kept.
            strfile = "markers\yellow-marker.png"

            ' The same three-folder lookup is repeated for the box shape below, and only the
            ' marker file name differs. LoadMarkerImage is called only for a file that exists.
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                LoadMarkerImage(FilePath_32bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                LoadMarkerImage(FilePath_64bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                LoadMarkerImage(FilePath & FilePathFolder & "Data\" & strfile)
            End If

            ' Either shape sets the caption to "Heat Map". When neither shape radio is checked,
            ' the caption and the customer marker image are left as they were.
            radHeatMap.Text = "Heat Map"
        ElseIf RadBoxShape.Checked Then
            ' The box shape uses an underscore in its file name where the tear shape uses a
            ' hyphen, so the two shapes load different files.
            strfile = "markers\yellow_marker.png"

            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                LoadMarkerImage(FilePath_32bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                LoadMarkerImage(FilePath_64bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                LoadMarkerImage(FilePath & FilePathFolder & "Data\" & strfile)
            End If

            radHeatMap.Text = "Heat Map"
        End If

        ' Item 3 of cbxMapDisplay switches shape markers on.
        If cbxMapDisplay.GetItemChecked(3) Then
            ' boolShapesON is passed to SiteList.ShapeDisplay in both the listing branch and the
            ' optimization branch.
            boolShapesON = True
        Else
            boolShapesON = False
        End If

        ' Build Site List on MainForm
        If intShowData = 2 Then

            Dim avMemory As Double = My.Computer.Info.AvailablePhysicalMemory / 1048576 / 1000

            ' The start-page pictures, links and labels are hidden so that the SiteList docked
            ' into pnlMain is not covered. Each control is switched off only if it is currently
            ' visible.
            If txtProject.Visible Then
                txtProject.Visible = False
            End If
            If pnlModeler.Visible Then
                pnlModeler.Visible = False
                ' The modeler panel and its browser are hidden together, so the browser cannot
                ' stay visible after its panel has been hidden.
                WebBrowserSCM.Visible = False
            End If
            If PBShow.Visible Then
                PBShow.Visible = False
            End If
            If PictureBox2.Visible Then
                PictureBox2.Visible = False
            End If
            If PBDetails.Visible Then
                PBDetails.Visible = False
            End If
            If PBAddSites.Visible Then
                PBAddSites.Visible = False
            End If

            If lblManagingYourData.Visible Then
                lblManagingYourData.Visible = False
            End If
            If lblGettingStarted.Visible Then
                lblGettingStarted.Visible = False
            End If
            If lblOptimizingYourSupplyChain.Visible Then
                lblOptimizingYourSupplyChain.Visible = False
            End If
            If lblTryAnotherSolution.Visible Then
                lblTryAnotherSolution.Visible = False
            End If
            If RadTASMMD.Visible Then
                RadTASMMD.Visible = False
            End If
            If RadTASOMSC.Visible Then
                RadTASOMSC.Visible = False
            End If
            ' addsiteClicked is cleared so that an earlier Add Sites action does not carry over
            ' into this listing or run.
            If addsiteClicked Then
                addsiteClicked = False
            End If

            If RadOptimizeNext.Visible Then
                RadOptimizeNext.Visible = False
            End If

            If PBNew.Visible Then
                PBNew.Visible = False
            End If

            If llblOptimize.Visible Then
                llblOptimize.Visible = False
            End If
            If llblShow.Visible Then
                llblShow.Visible = False
            End If
            If llblCurrentProject.Visible Then
                llblCurrentProject.Visible = False
            End If
            If PBCharts.Visible Then
                PBCharts.Visible = False
            End If

            If PBMaps.Visible Then
                PBMaps.Visible = False
            End If
            If PBGreenfield.Visible Then
                PBGreenfield.Visible = False
            End If
            If PBProximity.Visible Then
                PBProximity.Visible = False
            End If
            If PBAnalytics.Visible Then
                PBAnalytics.Visible = False
            End If

            If llblDemo.Visible Then llblDemo.Visible = False
            If llblNew.Visible Then llblNew.Visible = False
            If llblRecentProject.Visible Then llblRecentProject.Visible = False
            If pbDemo.Visible Then pbDemo.Visible = False
            If pbCurrentProject.Visible Then pbCurrentProject.Visible = False
            If pbRecentProject.Visible Then pbRecentProject.Visible = False

            Dim avMemoryMain As Double = My.Computer.Info.AvailablePhysicalMemory / 1048576 / 1000

            ' Check to see if BOTH DCs and Customers are On and turn the DC/CSTMR marker button On or Off
            If cbxXdock.Checked = True And cbxWhses.Checked = False And HubandSpokeOn = True And Not (mCurrentSolution = 8 And OptRoutingOn = False) Then
                ' A routing solution is chosen here only when cross-docks are checked, warehouses
                ' are not, hub-and-spoke is on, and the model is not already solution 8 with
                ' routing off. Insert-stops optimization takes priority and sets
                ' mCurrentSolutionID to 7 with routing on.
                If mInsertStopsOptimizationOn Then
                    mCurrentSolutionID = 7
                    OptRoutingOn = True
                ElseIf mCurrentSolutionID = 7 And OptRoutingOn = True Then
                    ' do nothing
                Else
                    ' The radios are tested in order. Network optimization gives solution 8 with
                    ' routing off, simulation gives 1, and route optimization gives 8 with routing
                    ' on. A plain listing (solution 0 while the button reads "Show") is left
                    ' alone, and any other case falls back to 8 without routing.
                    If radNetworkOptimization.Checked Then
                        mCurrentSolution = 8
                        OptRoutingOn = False
                    ElseIf radSimulation.Checked Then
                        mCurrentSolution = 1
                    ElseIf RadRouteOpt.Checked Then
                        mCurrentSolution = 8
                        OptRoutingOn = True
                    ElseIf mCurrentSolution = 0 And btnShowList.Text = "Show" Then
                        ' do nothing
                    Else
                        mCurrentSolution = 8
                        OptRoutingOn = False
                    End If

                End If

            End If

            ' Data management, or a hidden navigation panel outside Optimize mode, forces the
            ' plain listing (solution 0) unless solution 111 is active. Optimize mode with a
            ' non-zero solution keeps that solution.
            If (radDataMgmt.Checked Or (Not pnlNavigation.Visible And btnShowList.Text <> "Optimize")) And Not (mCurrentSolution = 111) Then
                mCurrentSolution = 0
                btnShowList.Text = "Show"
            Else
                ' The caption set here is tested later. "Optimize" enables the site-count checks
                ' in the optimization branch, and "Show" always pairs with solution 0, which
                ' builds the plain listing.
                If radOptimize.Checked And mCurrentSolution <> 0 Then
                    btnShowList.Text = "Optimize"
                    If cbxDiagnostics.Checked Then
                        ' With diagnostics checked, the task monitor is opened before the
                        ' optimization starts.
                        Task_Monitor_Click()
                    End If
                Else
                    ' Outside Optimize mode, or with no solution chosen, the caption and the
                    ' solution are reset together so they cannot disagree.
                    btnShowList.Text = "Show"
                    mCurrentSolution = 0
                End If
            End If

            ' Details are passed to the list only while the add-sites button is visible.
            If btnAddSites.Visible Then
                mShowDetails = True
            Else
                mShowDetails = False
            End If

            ' A blank optimization cost defaults to "1", which becomes the cost slot index below.
            If Not String.IsNullOrWhiteSpace(txtOptCost.Text) Then
                strOptCost = txtOptCost.Text
            Else
                strOptCost = "1"
            End If

            ' control use based upon login version
            If Not Logix_ExtendedToolStripMenuItem.Enabled Then
                ' A value of 0 blocks routing solutions 7 and 8 in the transportation option check
                ' further down.
                mLogix_ExtendedOn = 0
            Else
                ' A value of 2 is kept as it is. Only the off state 0 is raised to 1 when the menu
                ' item is enabled.
                If mLogix_ExtendedOn <> 2 Then mLogix_ExtendedOn = 1
            End If

            If Not PremiumToolStripMenuItem.Enabled Then
                ' With premium disabled, the module code, the premium flag and the title prefix
                ' are all cleared.
                mPremiumVersion = False
                mProLogix = 0
                strProLogix = ""
            Else

                ' Each premium caption maps to a module code from 1 to 4. Only the full premium
                ' caption sets code 9 and mPremiumVersion. An unrecognised caption leaves
                ' mProLogix unchanged but still marks the title prefix.
                If PremiumToolStripMenuItem.Text = "Logix(+) Enhanced Modeling" Then
                    mProLogix = 1 ' ESM Enhanced Supply Chain Modeling
                    mPremiumVersion = False
                End If
                If PremiumToolStripMenuItem.Text = "Logix(+) Enhanced Service" Then
                    mProLogix = 2 ' EST Enhanced Service Triangle- Parcel Network Settings (Parcel Triangle)
                    mPremiumVersion = False
                End If
                If PremiumToolStripMenuItem.Text = "Logix(+) Enhanced Analytics" Then
                    mProLogix = 3 ' EVA Enhanced Value Added Analytics
                    mPremiumVersion = False
                End If
                If PremiumToolStripMenuItem.Text = "Logix(+) Enhanced Sourcing" Then
                    mProLogix = 4 ' EDS Enhanced Demand Sensing and Shaping
                    mPremiumVersion = False
                End If
                If PremiumToolStripMenuItem.Text = "Premium Version" Then
                    mProLogix = 9 '  PREMIUM: EMP Enhanced Macro Planning - All modules included
                    mPremiumVersion = True
                End If
                ' Any enabled premium caption gets the "Pro" title prefix, including a caption
                ' that matched none of the five tests above.
                strProLogix = "Pro"

            End If

            ' PROLOGIX TRIANGLES - Selecting a Triangle is the same as turning on a Premium Module
            If PremiumToolStripMenuItem.Text = "ProLogix Real Estate and eCommerce" Then
                ' These triangle captions are tested even when the premium item is disabled, so
                ' they can set a module code after the reset above. For example, "ProLogix Parcel
                ' and Express Carriers" gives code 2 unless code 9 is already set.
                If Not (mProLogix = 9) Then mProLogix = 3 ' EVA Enhanced Value Added Analytics
            End If
            If PremiumToolStripMenuItem.Text = "ProLogix Parcel and Express Carriers" Then
                If Not (mProLogix = 9) Then mProLogix = 2 ' EST Enhanced Service Triangle- Parcel Network Settings (Parcel Triangle)
            End If
            If PremiumToolStripMenuItem.Text = "ProLogix Food Beverage and 3PLs" Then
                If Not (mProLogix = 9) Then mProLogix = 1 ' ESM Enhanced Supply Chain Modeling
            End If
            If PremiumToolStripMenuItem.Text = "ProLogix Manufacturing and Suppliers" Then
                If Not (mProLogix = 9) Then mProLogix = 4 ' EDS Enhanced Demand Sensing and Shaping
            End If

            ' The toolbar caption picks the data folder. "ProLogix v8.2" and "Classic Logix" use
            ' "8.0/", and any other caption uses "9.0/". FilePathFolder is part of every path
            ' built from FilePath_32bit, FilePath_64bit and FilePath.
            If ToolbarToolStripMenuItem.Text = "ProLogix v8.2" Then
                FilePathFolder = "8.0/"
                FileFolder = "8.0"
                ' The design centre button is clicked only while its panel is hidden, so repeated
                ' clicks on Show do not toggle the panel off.
                If Not pnlLogixDesign_Show.Visible Then tsbLogixDesignCenter.PerformClick()
            ElseIf ToolbarToolStripMenuItem.Text = "Classic Logix" Then
                FilePathFolder = "8.0/"
                FileFolder = "8.0"
                If Not pnlLogixDesign_Show.Visible Then tsbLogixDesignCenter.PerformClick()
            Else
                ' In this branch the design centre button is clicked before the folder is switched
                ' to "9.0/", while the other two branches set the folder first.
                If Not pnlLogixDesign_Show.Visible Then tsbLogixDesignCenter.PerformClick()
                FilePathFolder = "9.0/"
                FileFolder = "9.0"
            End If

            ' Load Network/TransOpt settings based upon login version
            If RegisteredUserToolStripMenuItem.Text = "TransOpt Only" Then
                ' The caption selects the transport setting. "Network Design" turns it off,
                ' "Registered User" leaves it unchanged, and every other caption turns it on. The
                ' caption is reset to "Registered User" after this block, so later clicks keep the
                ' value chosen here until the caption is set again.
                TransportationOptimizationON = True

                If Not pbxLogixDesignCenter.Visible Then
                    ' Every branch calls Restore_Menu, but only while the design centre picture is
                    ' hidden.
                    Restore_Menu()
                End If

            ElseIf RegisteredUserToolStripMenuItem.Text = "Network Design" Then
                TransportationOptimizationON = False

                If Not pbxLogixDesignCenter.Visible Then
                    Restore_Menu()
                End If

            ElseIf RegisteredUserToolStripMenuItem.Text = "Logix SC/TO" Then
                TransportationOptimizationON = True

                If Not pbxLogixDesignCenter.Visible Then
                    Restore_Menu()
                End If

            ElseIf RegisteredUserToolStripMenuItem.Text = "Registered User" Then
                If Not pbxLogixDesignCenter.Visible Then
                    Restore_Menu()
                End If

            Else
                TransportationOptimizationON = True

                If Not pbxLogixDesignCenter.Visible Then
                    Restore_Menu()
                End If

            End If

            ' show logix version login in menu title
            RegisteredUserToolStripMenuItem.Text = "Registered User"

            ' changes title bar text and text box project name to file name if title bar says new file name
            If ImportDataLocationDialog.FileName.Contains("\") Then
                ' LastIndexOf returns an index, which is held here as a string and converted back
                ' by Substring. For "C:\P\Plan.per" it gives "\Plan.per", and the ".per" ending is
                ' then removed. A name with no backslash is kept whole.
                strFileLocationName = ImportDataLocationDialog.FileName.LastIndexOf("\")
            Else
                ' "0" is used as the start index, so Substring returns the whole file name when it
                ' contains no backslash.
                strFileLocationName = "0"
            End If
            ' strFileLocationName holds an index as text at this point, and VB converts it to an
            ' Integer for Substring. An empty dialog file name gives "0" and so an empty result,
            ' which the title code below treats as a new project.
            strFileLocationName = ImportDataLocationDialog.FileName.Substring(strFileLocationName)
            ' Only a trailing ".per" is removed. A file with another extension keeps it in the
            ' title and the project name.
            If strFileLocationName.EndsWith(".per") Then strFileLocationName = strFileLocationName.Remove(strFileLocationName.Length - 4)

            ' The placeholder "EnterFileName" and new projects skip the file name. The title then
            ' falls back to the project title box or a generic label.
            If strFileLocationName <> "EnterFileName" And Not NewProject Then
                ' An empty name, which comes from an empty dialog file name, is shown as "New
                ' Project".
                If strFileLocationName <> "" Then
                    ' With the "Pro" prefix the title starts "ProLogix ", and without it the title
                    ' starts "Logix ". The file name follows after " - Viewing ", keeping its
                    ' leading backslash.
                    Me.Text = (strProLogix & "Logix " & LogixVersion & " - Viewing " & strFileLocationName)
                    ' The file name becomes the project name only when the login form left the
                    ' project name blank or at the "Project Name" placeholder. A name typed at
                    ' login takes precedence.
                    If Login.txtProjectName.Text = "" Or Login.txtProjectName.Text = "Project Name" Then
                        If Len(strFileLocationName) > 1 Then
                            ' The leading backslash left by the Substring above is dropped before
                            ' the name is used as the project name.
                            If strFileLocationName.Substring(0)(0) = "\" Then
                                strProjectName = strFileLocationName.Substring(1)
                            Else
                                strProjectName = strFileLocationName
                            End If
                        Else
                            ' A one-character name is used as it is, even when that character is
                            ' the lone backslash.
                            strProjectName = strFileLocationName
                        End If

                    Else
                        strProjectName = Login.txtProjectName.Text
                    End If


                Else
                    Me.Text = (strProLogix & "Logix " & LogixVersion & " - Viewing \ New Project")
                End If
            Else
                If Not NewProject Then
                    ' Without a usable file name, the title uses tbxProjectTitle when it has text
                    ' and "Recent Project" otherwise. New projects always read "New Project".
                    If Not String.IsNullOrEmpty(tbxProjectTitle.Text) Then
                        Me.Text = (strProLogix & "Logix " & LogixVersion & " - Viewing \ " & tbxProjectTitle.Text)
                    Else
                        Me.Text = (strProLogix & "Logix " & LogixVersion & " - Viewing \ Recent Project")
                    End If

                Else
                    Me.Text = (strProLogix & "Logix " & LogixVersion & " - Viewing \ New Project")

                End If
            End If

            ' distance/capacity/out of route miles
            If (mCurrentSolution = 2 And Not mShowDistance) Then mCurrentSolution = 12
            ' Solutions 2 and 12, and 1 and 11, are pairs chosen by mShowDistance. Distance on
            ' uses 2 or 1, and distance off uses 12 or 11. The two lines of each pair have
            ' opposite conditions, so the second never undoes the first. For example, 2 with
            ' distance off becomes 12 and stays 12.
            If (mCurrentSolution = 12 And mShowDistance) Then mCurrentSolution = 2

            ' service level solution
            If (mCurrentSolution = 1 And Not mShowDistance) Then mCurrentSolution = 11
            If (mCurrentSolution = 11 And mShowDistance) Then mCurrentSolution = 1

            ' if no routing then override navigation settings -- ONLY ENTERPRISE HAS ROUTING
            If (mCurrentSolution = 7 Or (mCurrentSolution = 8 And (Not HubandSpokeOn Or Routing))) And mLogix_ExtendedOn = 0 Then
                ' Solution 7 always needs the extended option. Solution 8 needs it only when
                ' hub-and-spoke is off or Routing is set. Without it the solution is reset to 0,
                ' so this click builds the plain listing instead of running the optimization.
                MessageBox.Show("THIS FEATURE REQUIRES THE TRANSPORTATION OPTIMIZATION OPTION." & vbNewLine & vbNewLine & _
                                "CONTACT TELVAREN SOLUTIONS FOR DETAILS")
                mCurrentSolution = 0
            End If

            ' And binds tighter than Or here, so the test reads ((solution 7 or 8) and Routing) or
            ' (routing toolbar enabled and supply chain toolbar disabled). Only those cases get
            ' the "Manifest Report" caption.
            If (mCurrentSolution = 7 Or mCurrentSolution = 8) And Routing Or (TSBRouting.Enabled = True And TSBSupplyChainOptimization.Enabled = False) Then
                ManifestReportToolStripMenuItem.Text = "Manifest Report"
            Else
                ManifestReportToolStripMenuItem.Text = "Capacity Utilization Report"
            End If

            ' REMOVE OLD DATA SET Towns from MEMORY
            mName = SearchBox.Text

            ' The previous list is removed from pnlMain and disposed before any replacement is
            ' built. If that fails, the user is warned and the handler carries on.
            Try

                If pnlMain.Controls.Contains(objSiteList) Then
                    pnlMain.Controls.Remove(objSiteList)
                    objSiteList.Dispose()
                    objSiteList = Nothing
                End If

            Catch ex As Exception
                MessageBox.Show("Memory is at a critical level.  Save your work using ctrl-W or ctrl-S and restart Logix.")
            End Try

            ' defVehCap packs two choices. The tens digit is the overload rule (20 unlimited, 10
            ' no overloads, 0 otherwise) and the units digit is the vehicle size from 0 to 4. For
            ' example, no overloads with the 28000/1600 size gives 13.
            defVehCap = 0
            ' Default Vehicle Capacity
            If radUnlVehCap.Checked Then
                defVehCap = 20
            ElseIf radDoNotAllowOverloads.Checked Then
                defVehCap = 10
            End If
            If rad42000_2400.Checked Then
                ' Only one size radio adds to the units digit. With none checked the value is just
                ' the overload rule, so unlimited capacity alone gives 20.
                defVehCap = defVehCap + 1
            ElseIf rad38500_2200.Checked Then
                defVehCap = defVehCap + 2
            ElseIf rad28000_1600.Checked Then
                defVehCap = defVehCap + 3
            ElseIf rad20000_1200.Checked Then
                defVehCap = defVehCap + 4
            ElseIf radDefVehicles.Checked Then
                defVehCap = defVehCap + 0
            End If

            ' A non-numeric zoom uses 4, and a non-numeric stop limit uses 9999.
            If IsNumeric(txtZoom.Text) Then
                ' CInt rounds halves to the nearest even number, so a zoom of "4.5" becomes 4 and
                ' "5.5" becomes 6.
                mZoom = CInt(txtZoom.Text)
            Else
                mZoom = 4
            End If

            If IsNumeric(tbxMaxStopsRT.Text) Then
                ' The stop limit read here is passed to the optimization list as MaxStopsRte.
                mMaxStopsRT = CInt(tbxMaxStopsRT.Text)
            Else
                mMaxStopsRT = 9999
            End If

            ' set transportation rates for outbound
            intTmp = CInt(strOptCost.Trim.Substring(0))


            ' Naviagate to the ShowList directive
            If mCurrentSolution = 0 Then
                ' mZipLocDB is saved before the SiteList is created and written back after, so any
                ' change made to it during construction is undone.
                strZipLocDB = mZipLocDB
                ' Continuous-move optimization is switched off whenever a plain listing is built.
                ' The optimization branch passes the flag as it stands at that time.
                ContinuousMoveOptimizationON = False
                objSiteList = New SiteList
                mZipLocDB = strZipLocDB

                ' Each listing setting is copied from the form's fields onto the new list before
                ' the list is added to pnlMain. The optimization branch builds its own list with a
                ' larger set of settings.
                objSiteList.InstallFolder = strInstallFolder
                objSiteList.sFileFolder = mFileFolder
                objSiteList.UserID = mCurrentUserID
                objSiteList.RegionID = mCurrentDisplayRegion
                objSiteList.RegionDefault = mDefaultRegion
                objSiteList.ProductID = mCurrentDisplayProduct
                objSiteList.ProductGrp = mCurrentDisplayGroup
                objSiteList.SolutionID = mCurrentSolution
                objSiteList.ShowDetailsButtonClicked = mShowDetails
                objSiteList.MapKey = MapKey
                objSiteList.LogixExtendedDetail = mLogix_ExtendedDetail
                objSiteList.ShowDistanceClicked = mShowDistance
                objSiteList.ShowTimeClicked = mShowTime
                objSiteList.ShowStemClicked = mStemDistance
                objSiteList.ShowRates = ShowRatesOn
                objSiteList.DeliveryTime = mDeliveryTime
                objSiteList.ShowLoadsClicked = mshowLoads
                objSiteList.DisplayDetail = DisplayDetailOn
                objSiteList.DisplayOutbound = DisplayOutboundOn
                objSiteList.DisplayInbound = DisplayInboundOn
                objSiteList.MapDisplay_Outbound = mMapDisplay_Outbound
                ' mName was taken from SearchBox earlier in this handler, so the listing is
                ' filtered by the search text present at the time of the click.
                objSiteList.SearchName = mName
                objSiteList.Unit1Label = mUnit1Label
                objSiteList.Unit2Label = mUnit2Label
                objSiteList.Unit3Label = mUnit3Label
                objSiteList.AllSitesOn = mShowCustomersWithNoDemand
                objSiteList.ShowVehicles = ShowVehiclesOn
                objSiteList.ShowRates = ShowRatesOn
                objSiteList.LogixExtended = mLogix_ExtendedOn
                objSiteList.PremiumVersion = mPremiumVersion
                objSiteList.ProLogixVersion = mProLogix
                objSiteList.RouteDisplay = mRouteDisplayON
                objSiteList.SiteDisplay = DisplaySizeON
                objSiteList.FixedShipDate = mFixedShipDateON
                objSiteList.PupDeliveryAllowance = mPupDeliveryAllowance
                objSiteList.DateFormat = USDateFormat

                objSiteList.PopUpMapDisplay = mPopUpMaps
                objSiteList.MapPaletteColor = MapPalette

                objSiteList.ItemMasterDataFile = strItemMasterDataFile
                objSiteList.CityStateFillON = mCityStateFillON

                objSiteList.FacilityMasterDataFile = strFacilityMasterDataFile
                objSiteList.ShapeDisplay = boolShapesON
                objSiteList.MapZoom = mZoom
                ' mleastcostmatch is passed as the rate match level in both branches.
                objSiteList.RateMatchLevel = mleastcostmatch ' 0
                objSiteList.RefreshListingON = mRefreshListingON

                ' A blank boundary field is passed on as "9999", meaning no value.
                If Not String.IsNullOrWhiteSpace(txtBoundedAreaLat.Text) Then
                    mBoundaryLat = txtBoundedAreaLat.Text
                Else
                    mBoundaryLat = "9999"
                End If
                If Not String.IsNullOrWhiteSpace(txtBoundedAreaLong.Text) Then
                    mBoundaryLong = txtBoundedAreaLong.Text
                Else
                    mBoundaryLong = "9999"
                End If
                If Not String.IsNullOrWhiteSpace(txtBoundedAreaRadius.Text) Then
                    mBoundaryRadius = txtBoundedAreaRadius.Text
                Else
                    mBoundaryRadius = "9999"
                End If

                'Sets the value througout the program
                If txtSrvRadius.Text.Length > 0 Then
                    ' strCostMinimized is a scratch string. It is reused below for the radius
                    ' text, the rate boxes, the slider value and the omitted-demand count, and it
                    ' carries no meaning from one use to the next.
                    strCostMinimized = txtSrvRadius.Text
                    If IsNumeric(strCostMinimized) Then
                        ' A plain number is taken as the radius directly, so "250" gives 250.
                        mSrvMiles = Convert.ToDecimal(strCostMinimized.ToString)
                    Else
                        If strCostMinimized.Contains(":") Then
                            If IsNumeric(strCostMinimized.Trim.Remove(strCostMinimized.Trim.IndexOf(":"c))) And IsNumeric(strCostMinimized.Trim.Substring(strCostMinimized.Trim.IndexOf(":") + 1)) Then
                                ' "10:30" becomes 10 * 60 + 30 = 630 minutes. Both sides of the
                                ' colon must be numeric, otherwise the radius is left unbounded at
                                ' 9999999.
                                mSrvMiles = CInt(strCostMinimized.Trim.Remove(strCostMinimized.Trim.IndexOf(":"c))) * 60 + CInt(strCostMinimized.Trim.Substring(strCostMinimized.Trim.IndexOf(":") + 1))

                                ' A zero total such as "0:00" leaves the radius unbounded at
                                ' 9999999.
                                If mSrvMiles > 0 Then

                                    'Convert number of hours to miles
                                    If MilesPerDay <> 0 AndAlso MilesPerDay / (mSrvMiles / 60) <= 55 Then
                                        mMaxDriveHours = mSrvMiles / 60
                                        mSrvMiles = MilesPerDay
                                    Else
                                        If mMaxDriveHours <> 0 And MilesPerDay <> 0 Then
                                            ' Otherwise the minutes are scaled by the mileage per
                                            ' stored drive hour. With MilesPerDay 500 and
                                            ' mMaxDriveHours 10 left from an earlier "10:00",
                                            ' "2:00" gives 120 * 500 / 10 / 60 = 100. With no
                                            ' stored drive hours the radius is unbounded.
                                            mSrvMiles = Convert.ToInt32(mSrvMiles * MilesPerDay / mMaxDriveHours * 1 / 60)
                                        Else
                                            mSrvMiles = 9999999
                                        End If
                                    End If
                                Else
                                    mSrvMiles = 9999999
                                End If
                            Else
                                mSrvMiles = 9999999
                            End If
                        Else
                            mSrvMiles = 9999999
                        End If
                    End If
                Else
                    mSrvMiles = 9999999
                End If
                ' The list receives the radius worked out here. The second computation after the
                ' DEFAULTS row is read updates mSrvMiles only, and the list keeps this value.
                objSiteList.SrvRadius = mSrvMiles
                objSiteList.BoundaryLat = mBoundaryLat
                objSiteList.BoundaryLong = mBoundaryLong
                objSiteList.BoundaryRadius = mBoundaryRadius
                objSiteList.BoundaryAreaNone = mradBoundaryNone
                objSiteList.BoundaryAreaOn = mradBoundaryOn
                objSiteList.ProLogix_AI_0 = mProLogix_AI_0

                'Determine Greenfield Min Distance
                If radGMD_2.Checked Then
                    ' The distance is taken from the caption of the checked radio. If none is
                    ' checked, minGreenfieldDistance keeps its previous value.
                    minGreenfieldDistance = radGMD_2.Text
                ElseIf radGMD_5.Checked Then
                    minGreenfieldDistance = radGMD_5.Text
                ElseIf radGMD_10.Checked Then
                    minGreenfieldDistance = radGMD_10.Text
                ElseIf radGMD_25.Checked Then
                    minGreenfieldDistance = radGMD_25.Text
                ElseIf radGMD_50.Checked Then
                    minGreenfieldDistance = radGMD_50.Text
                ElseIf radGMD_100.Checked Then
                    minGreenfieldDistance = radGMD_100.Text
                ElseIf radGMD_250.Checked Then
                    minGreenfieldDistance = radGMD_250.Text
                ElseIf radGMD_500.Checked Then
                    minGreenfieldDistance = radGMD_500.Text
                End If

                objSiteList.GreenfieldDistance = minGreenfieldDistance

                ' REMOVE OLD site details object from screen
                If Not objSiteDetails Is Nothing Then
                    ' Each old panel object is disposed, removed from pnlMain and released, so
                    ' that only the new list is left docked there.
                    objSiteDetails.Dispose()
                    pnlMain.Controls.Remove(objSiteDetails)
                    objSiteDetails = Nothing
                End If

                ' REMOVE OLD LS Browser object from screen
                If Not objLSWebBrowser Is Nothing Then
                    objLSWebBrowser.Dispose()
                    pnlMain.Controls.Remove(objLSWebBrowser)
                    objLSWebBrowser = Nothing
                End If

                ' This saves mZipLocDB again so that any change made while the list is added to
                ' the panel is undone at the restore below.
                strZipLocDB = mZipLocDB
                ' REMOVE OLD Whatif Analysis object from screen
                If Not objWhatifAnalysis Is Nothing Then
                    objWhatifAnalysis.Dispose()
                    pnlMain.Controls.Remove(objWhatifAnalysis)
                    objWhatifAnalysis = Nothing
                End If

                ' DISPLAY NEW DATA SET Towns with new variables
                Try
                    pnlMain.Controls.Add(objSiteList)
                    ' Dock Fill makes the list take the whole of pnlMain.
                    objSiteList.Dock = DockStyle.Fill

                Catch ex As Exception
                    ' If adding the list fails, a fresh SiteList replaces it. mPremiumVersion and
                    ' mProLogix are saved before its construction and restored after it, so any
                    ' change made while it is built is undone. Only ProLogixVersion is copied onto
                    ' the replacement.
                    Dim mTransOptOnly As Boolean = mPremiumVersion
                    Dim mTransOptMetrics As Integer = mProLogix
                    If Not objSiteList Is Nothing Then
                        objSiteList.Dispose()
                        objSiteList = Nothing
                    End If
                    objSiteList = New SiteList
                    mPremiumVersion = mTransOptOnly
                    mProLogix = mTransOptMetrics
                    objSiteList.ProLogixVersion = mProLogix

                    pnlMain.Controls.Add(objSiteList)
                    objSiteList.Dock = DockStyle.Fill

                    ' The replacement list is still shown, and the user is told to save and
                    ' restart.
                    MessageBox.Show("Data problem causing an error ... check or save your work and restart Logix.")

                End Try

                mZipLocDB = strZipLocDB

                ' Site details are removed a second time after the list has been added, so no
                ' details panel is left over the new list.
                If Not objSiteDetails Is Nothing Then
                    objSiteDetails.Dispose()
                    pnlMain.Controls.Remove(objSiteDetails)
                    objSiteDetails = Nothing
                End If
                ' Counters and default factors are cleared so that only the rows read below
                ' determine them.
                mMaxPrdts = 0
                ' The demand counters and the default size and count factors for products 1 to 5
                ' are cleared here. If no DEFAULTS row exists, they stay at 0.
                intRegionSuppliers = 0
                intRegionDCs = 0
                IntRegionPorts = 0
                mDefaultSizeFactor(1) = 0
                mDefaultSizeFactor(2) = 0
                mDefaultSizeFactor(3) = 0
                mDefaultSizeFactor(4) = 0
                mDefaultSizeFactor(5) = 0
                mDefaultCountFactor(1) = 0
                mDefaultCountFactor(2) = 0
                mDefaultCountFactor(3) = 0
                mDefaultCountFactor(4) = 0
                mDefaultCountFactor(5) = 0

                ' Pick up demo turns directly from default tab
                If mDemo = 1 Or mDemo = 3 Then

                    ' The whole SiteLocation table is loaded into dtRoutes. The limit passes below
                    ' edit this same table and write it back through tatRoutes.
                    Dim tatRoutes = New Database1DataSetTableAdapters.SiteLocationTableAdapter
                    Dim dtRoutes = New Database1DataSet.SiteLocationDataTable
                    tatRoutes.Fill(dtRoutes)

                    For Each Row1 As Database1DataSet.SiteLocationRow In dtRoutes.Rows
                        Dim sCategory As Integer
                        ' ReadSiteCategory turns the SiteCategories field into the number tested
                        ' below, for example 32 or 33 for customers and 16 or 17 for distribution
                        ' centres.
                        sCategory = ReadSiteCategory(Row1.SiteCategories, "SiteCategories")

                        ' The defaults record is the category 1 row whose name contains
                        ' "DEFAULTS". If several exist, the last one in table order sets
                        ' DefaultRecordID and the defaults.
                        If sCategory = 1 And Row1.NewSiteName.Contains("DEFAULTS") Then
                            ' DefaultRecordID is set to this row's ID, so other code can find the
                            ' DEFAULTS record.
                            DefaultRecordID = Row1.ID

                            ' The DEFAULTS State field carries settings by position and is used
                            ' only when it is at least 20 characters. Characters 15 to 17 are a
                            ' three-digit MilesPerDay, so "550" there gives 550, and 600 is used
                            ' otherwise. Character 0 equal to "1" selects miles, and anything else
                            ' selects kilometres.
                            If Row1.State.Length >= 20 Then
                                If IsNumeric(Row1.State(15) & Row1.State(16) & Row1.State(17)) Then
                                    ' The three characters are joined into text such as "550",
                                    ' which VB converts when it is assigned to MilesPerDay.
                                    MilesPerDay = Row1.State(15) & Row1.State(16) & Row1.State(17)
                                Else
                                    MilesPerDay = 600
                                End If
                                If Row1.State(0) = "1" Then
                                    lblMiKm.Text = "Mi"
                                Else
                                    lblMiKm.Text = "Km"
                                End If
                            Else
                                MilesPerDay = 600
                                lblMiKm.Text = "Mi"
                            End If

                            ' In the demo branch, a non-numeric size or count factor falls back to
                            ' 0. The non-demo branch below falls back to "1" instead.
                            If IsNumeric(Row1.Prdt1) Then
                                mDefaultSizeFactor(1) = Row1.Prdt1
                            Else
                                mDefaultSizeFactor(1) = 0
                            End If

                            If IsNumeric(Row1.Prdt2) Then
                                mDefaultSizeFactor(2) = Row1.Prdt2
                            Else
                                mDefaultSizeFactor(2) = 0
                            End If

                            If IsNumeric(Row1.Prdt3) Then
                                mDefaultSizeFactor(3) = Row1.Prdt3
                            Else
                                mDefaultSizeFactor(3) = 0
                            End If

                            If IsNumeric(Row1.Prdt4) Then
                                mDefaultSizeFactor(4) = Row1.Prdt4
                            Else
                                mDefaultSizeFactor(4) = 0
                            End If

                            If IsNumeric(Row1.Prdt5) Then
                                mDefaultSizeFactor(5) = Row1.Prdt5
                            Else
                                mDefaultSizeFactor(5) = 0
                            End If

                            If IsNumeric(Row1.AddSiteName1) Then
                                mDefaultCountFactor(1) = Row1.AddSiteName1
                            Else
                                mDefaultCountFactor(1) = 0
                            End If

                            If IsNumeric(Row1.AddSiteName2) Then
                                mDefaultCountFactor(2) = Row1.AddSiteName2
                            Else
                                mDefaultCountFactor(2) = 0
                            End If

                            If IsNumeric(Row1.AddSiteName3) Then
                                mDefaultCountFactor(3) = Row1.AddSiteName3
                            Else
                                mDefaultCountFactor(3) = 0
                            End If

                            If IsNumeric(Row1.AddSiteName4) Then
                                mDefaultCountFactor(4) = Row1.AddSiteName4
                            Else
                                mDefaultCountFactor(4) = 0
                            End If

                            If IsNumeric(Row1.AddSiteName5) Then
                                mDefaultCountFactor(5) = Row1.AddSiteName5
                            Else
                                mDefaultCountFactor(5) = 0
                            End If


                            ' Get Turns and convert back to per year
                            If Row1.ZipCode.Trim.Length <= 4 Then
                                ' Product 1 turns come from the fifth ZipCode character. A code of
                                ' 4 or fewer characters, or a digit in that position, gives 1. A
                                ' letter there is converted with ReverseInventory, and a result of
                                ' 999 falls back to 1.
                                lblTurns1.Text = "1"
                            ElseIf Row1.ZipCode.Substring(0)(4) >= "0" And Row1.ZipCode.Substring(0)(4) <= "9" Then
                                lblTurns1.Text = "1"
                            Else
                                lblTurns1.Text = ReverseInventory(Row1.ZipCode.Substring(0)(4)).ToString
                                If lblTurns1.Text = "999" Then
                                    lblTurns1.Text = "1"
                                End If
                            End If

                            ' FREQUENCY - DEMO ONLY - picks up from first position and displays
                            If Row1.Longitude.Length > 0 Then
                                ' Only the first Longitude character is the frequency code. Code 1
                                ' gives 260 per year, 2 gives 130 per six months, 3 gives 65 per
                                ' quarter, 4 gives 20 per month, 5 gives 5 per week, and 6 or 7
                                ' give 1. Any other character leaves intFrequency and the label
                                ' unchanged.
                                If Row1.Longitude.Substring(0)(0) = "1" Then
                                    intFrequency = 260
                                    lblShipmentsPerPeriod.Text = "Shipments/yr"
                                End If
                                If Row1.Longitude.Substring(0)(0) = "2" Then
                                    intFrequency = 130
                                    lblShipmentsPerPeriod.Text = "Shipments/6m"
                                End If
                                If Row1.Longitude.Substring(0)(0) = "3" Then
                                    intFrequency = 65
                                    lblShipmentsPerPeriod.Text = "Shipments/qtr"
                                End If
                                If Row1.Longitude.Substring(0)(0) = "4" Then
                                    intFrequency = 20
                                    lblShipmentsPerPeriod.Text = "Shipments/mo"
                                End If
                                If Row1.Longitude.Substring(0)(0) = "5" Then
                                    intFrequency = 5
                                    lblShipmentsPerPeriod.Text = "Shipments/wk"
                                End If
                                If Row1.Longitude.Substring(0)(0) = "6" Then
                                    intFrequency = 1
                                    lblShipmentsPerPeriod.Text = "Shipments/day"
                                End If
                                If Row1.Longitude.Substring(0)(0) = "7" Then
                                    intFrequency = 1
                                    lblShipmentsPerPeriod.Text = "Shipments/prd"
                                End If
                            Else
                                intFrequency = 1
                            End If

                            ' The period frequency is scaled from a five-day week to
                            ' intFreqPerWeek and never drops below 1. For example, code 4 gives
                            ' 20, and with 3 days a week that becomes CInt(20 * 3 / 5) = 12.
                            intFrequency = Math.Max(CInt(intFrequency * intFreqPerWeek / 5), 1)
                            ' The scaled frequency is shown as text in txtShipmentsPerPeriod.
                            txtShipmentsPerPeriod.Text = intFrequency

                            'Assign Item Inventory Turns
                            If Row1.Longitude.Length >= 6 Then
                                ' When Longitude has at least six characters, characters 1 to 5
                                ' give the turns for products 1 to 5 through ReverseInventory.
                                ' This replaces the ZipCode-based value for product 1.
                                lblTurns1.Text = ReverseInventory(Row1.Longitude.Substring(0)(1)).ToString
                                lblTurns2.Text = ReverseInventory(Row1.Longitude.Substring(0)(2)).ToString
                                lblTurns3.Text = ReverseInventory(Row1.Longitude.Substring(0)(3)).ToString
                                lblTurns4.Text = ReverseInventory(Row1.Longitude.Substring(0)(4)).ToString
                                lblTurns5.Text = ReverseInventory(Row1.Longitude.Substring(0)(5)).ToString

                            Else
                                ' Without per-product codes, all five products take the turns
                                ' found for product 1.
                                lblTurns1.Text = lblTurns1.Text
                                lblTurns2.Text = lblTurns1.Text
                                lblTurns3.Text = lblTurns1.Text
                                lblTurns4.Text = lblTurns1.Text
                                lblTurns5.Text = lblTurns1.Text
                            End If
                        Else
                            ' Categories 32 and 33 are counted as customers, and 33 is also
                            ' counted in intSelectedCustomers. mMaxPrdts ends as the highest product slot,
                            ' from 1 to 5, with a positive quantity on any customer row.
                            If sCategory = 32 Then
                                intDevelopmentZip3 += 1
                                ' Each quantity is trimmed and converted with CDec. mMaxPrdts only
                                ' rises, so a row with quantities only in slots 1 and 3 lifts it
                                ' to 3, and a later row with only slot 1 leaves it at 3.
                                If CDec(Row1.Quantity1.Trim) > 0 And mMaxPrdts < 1 Then mMaxPrdts = 1
                                If CDec(Row1.Quantity2.Trim) > 0 And mMaxPrdts < 2 Then mMaxPrdts = 2
                                If CDec(Row1.Quantity3.Trim) > 0 And mMaxPrdts < 3 Then mMaxPrdts = 3
                                If CDec(Row1.Quantity4.Trim) > 0 And mMaxPrdts < 4 Then mMaxPrdts = 4
                                If CDec(Row1.Quantity5.Trim) > 0 And mMaxPrdts < 5 Then mMaxPrdts = 5
                            ElseIf sCategory = 33 Then
                                intDevelopmentZip3 += 1
                                If CDec(Row1.Quantity1.Trim) > 0 And mMaxPrdts < 1 Then mMaxPrdts = 1
                                If CDec(Row1.Quantity2.Trim) > 0 And mMaxPrdts < 2 Then mMaxPrdts = 2
                                If CDec(Row1.Quantity3.Trim) > 0 And mMaxPrdts < 3 Then mMaxPrdts = 3
                                If CDec(Row1.Quantity4.Trim) > 0 And mMaxPrdts < 4 Then mMaxPrdts = 4
                                If CDec(Row1.Quantity5.Trim) > 0 And mMaxPrdts < 5 Then mMaxPrdts = 5
                                ' Only category 33 rows reach this counter. Category 32 rows are
                                ' counted as customers but not as selected.
                                intSelectedCustomers += 1
                            ElseIf sCategory = 16 Or sCategory = 17 Then
                                ' Distribution-centre rows are counted here, but unlike the full
                                ' branch their regions are not counted.
                                intEnterprisePorts += 1
                            ElseIf sCategory <= 1 And Not Row1.NewSiteName.Contains("DEFAULTS") Then
                                ' Rate rows are category 0 or 1 rows other than the DEFAULTS
                                ' record.
                                intDevelopmentRates += 1
                            End If

                            ' Every row except the DEFAULTS record adds one to the total, whatever
                            ' its category, including suppliers and ports.
                            intModelerZip3 += 1
                        End If
                    Next

                    ' When the distribution-centre count exceeds the demo limit, the user is told
                    ' and the extra rows are deleted. boolMaxSites records that the listing must
                    ' be refreshed.
                    If intEnterprisePorts > intmaxDemoDCs Then
                        boolMaxSites = True
                        MessageBox.Show("The Demo and Basic Versions limit the number of Distribution Centers to " & intmaxDemoDCs.ToString, "Upgrade to Logix or ProLogix")
                        intTmp = 0
                        ' The first intmaxDemoDCs distribution-centre rows in table order are
                        ' kept, and every later one is deleted and saved back to the database.
                        ' intModelerZip3 is lowered for each deletion so the overall item limit
                        ' below sees the reduced count.
                        For Each row1 As Database1DataSet.SiteLocationRow In dtRoutes.Rows
                            ' The category is read again for each row because the counting loop
                            ' above kept no per-row record.
                            intCategory = ReadSiteCategory(row1.SiteCategories, "SiteCategories")

                            If intCategory = 16 Or intCategory = 17 Then
                                ' intTmp counts only distribution-centre rows, so the first
                                ' intmaxDemoDCs of them in table order survive.
                                intTmp = intTmp + 1
                                If intTmp > intmaxDemoDCs Then
                                    ' Rows loaded by Fill are only marked as deleted here. They
                                    ' are removed from the database when Update writes the table.
                                    row1.Delete()
                                    intModelerZip3 -= 1
                                End If
                            End If
                        Next
                        ' TableAdapter.Update accepts the changes on success, which takes the
                        ' deleted rows out of dtRoutes. Each later limit pass therefore counts and
                        ' walks only the rows that survived, and the Update must run before the
                        ' next pass.
                        tatRoutes.Update(dtRoutes)
                    End If

                    ' The customer limit uses the same kind of pass, and the first
                    ' intmaxDemoCustomers rows of category 32 or 33 stay. For example, with a
                    ' limit of 50 and 60 customer rows, rows 51 to 60 are deleted and
                    ' intModelerZip3 drops by 10.
                    If intDevelopmentZip3 > intmaxDemoCustomers Then
                        boolMaxSites = True
                        MessageBox.Show("The Demo and Basic Versions limit the number of Customers and Demand Sites to " & intmaxDemoCustomers.ToString, "Upgrade to Logix or ProLogix")
                        intTmp = 0
                        For Each row1 As Database1DataSet.SiteLocationRow In dtRoutes.Rows
                            intCategory = ReadSiteCategory(row1.SiteCategories, "SiteCategories")

                            If intCategory = 32 Or intCategory = 33 Then
                                intTmp = intTmp + 1
                                If intTmp > intmaxDemoCustomers Then
                                    row1.Delete()
                                    intModelerZip3 -= 1
                                End If
                            End If
                        Next
                        ' The customer deletions are written before the rate pass walks the table.
                        tatRoutes.Update(dtRoutes)
                    End If
                    ' Rate rows over intMaxDemoRates are removed the same way, keeping the first
                    ' ones in table order. The DEFAULTS record is excluded from both the count and
                    ' the deletions.
                    If intDevelopmentRates > intMaxDemoRates Then
                        boolMaxSites = True
                        MessageBox.Show("The Demo and Basic Versions limit the number of Freight Rates to " & intMaxDemoRates.ToString, "Upgrade to Logix or ProLogix")
                        intTmp = 0
                        For Each row1 As Database1DataSet.SiteLocationRow In dtRoutes.Rows
                            intCategory = ReadSiteCategory(row1.SiteCategories, "SiteCategories")

                            If intCategory <= 1 And Not row1.NewSiteName.Contains("DEFAULTS") Then
                                intTmp = intTmp + 1
                                If intTmp > intMaxDemoRates Then
                                    row1.Delete()
                                    intModelerZip3 -= 1
                                End If
                            End If
                        Next
                        tatRoutes.Update(dtRoutes)
                    End If
                    ' The overall limit counts every row except the DEFAULTS record, so it can
                    ' still trim rows that stayed within the per-kind limits above. Rows are kept
                    ' in table order.
                    If intModelerZip3 > intmaxDemoSites Then
                        boolMaxSites = True
                        MessageBox.Show("The Demo and Basic Versions limits the number of Data items to " & intmaxDemoSites.ToString, "Upgrade to Logix or ProLogix")
                        intTmp = 0
                        ' This pass does not lower intModelerZip3, since nothing after it reads
                        ' that count.
                        For Each row2 As Database1DataSet.SiteLocationRow In dtRoutes.Rows
                            intCategory = ReadSiteCategory(row2.SiteCategories, "SiteCategories")

                            ' The DEFAULTS record is never counted or deleted, so the settings row
                            ' survives every limit.
                            If Not (intCategory = 1 And row2.NewSiteName.Contains("DEFAULTS")) Then
                                intTmp = intTmp + 1
                                If intTmp > intmaxDemoSites Then
                                    row2.Delete()
                                End If
                            End If
                        Next
                        tatRoutes.Update(dtRoutes)
                        ' The listing is rebuilt through the Show toolbar button once the trimmed
                        ' table has been written.
                        TSBShow.PerformClick()

                    End If

                    ' The display is refreshed whenever any limit removed rows, so the listing
                    ' matches what is left in the database.
                    If boolMaxSites Then
                        TSBShow.PerformClick()
                    End If
                Else
                    ' The full branch reads the same table and deletes nothing. Besides reading
                    ' the defaults, it counts regions for suppliers, distribution centres and
                    ' ports, reveals the product checkboxes, and reads the mileage factor and the
                    ' inventory button state.
                    Dim tatRoutes = New Database1DataSetTableAdapters.SiteLocationTableAdapter
                    Dim dtRoutes = New Database1DataSet.SiteLocationDataTable
                    tatRoutes.Fill(dtRoutes)

                    For Each Row1 As Database1DataSet.SiteLocationRow In dtRoutes.Rows
                        Dim sCategory As Integer
                        sCategory = ReadSiteCategory(Row1.SiteCategories, "SiteCategories")
                        'Assign Item Inventory Turns and sizes from demand records
                        If sCategory = 1 And Row1.NewSiteName.Contains("DEFAULTS") Then
                            DefaultRecordID = Row1.ID

                            ' As in the demo branch, the positional State settings are read only
                            ' from a field of at least 20 characters. Shorter fields fall back to
                            ' 600 and miles and leave mMileagefactor as it was.
                            If Row1.State.Length >= 20 Then

                                If IsNumeric(Row1.State(15) & Row1.State(16) & Row1.State(17)) Then
                                    MilesPerDay = Row1.State(15) & Row1.State(16) & Row1.State(17)
                                Else
                                    MilesPerDay = 600
                                End If
                                If Row1.State(0) = "1" Then
                                    lblMiKm.Text = "Mi"
                                Else
                                    lblMiKm.Text = "Km"
                                End If
                                ' Characters 18 and 19 form the decimal part of the mileage
                                ' factor, so "15" there gives "1.15". This is read only outside
                                ' the demo branch.
                                mMileagefactor = "1." & Row1.State(18) & Row1.State(19)
                            Else
                                MilesPerDay = 600
                                lblMiKm.Text = "Mi"
                            End If

                            ' FREQUENCY - DEMO ONLY - picks up from first position and displays
                            If Row1.Longitude.Length > 0 Then
                                If Row1.Longitude.Substring(0)(0) = "1" Then
                                    intFrequency = 260
                                    lblShipmentsPerPeriod.Text = "Shipments/yr"
                                End If
                                If Row1.Longitude.Substring(0)(0) = "2" Then
                                    intFrequency = 130
                                    lblShipmentsPerPeriod.Text = "Shipments/6m"
                                End If
                                If Row1.Longitude.Substring(0)(0) = "3" Then
                                    intFrequency = 65
                                    lblShipmentsPerPeriod.Text = "Shipments/qtr"
                                End If
                                If Row1.Longitude.Substring(0)(0) = "4" Then
                                    intFrequency = 20
                                    lblShipmentsPerPeriod.Text = "Shipments/mo"
                                End If
                                If Row1.Longitude.Substring(0)(0) = "5" Then
                                    intFrequency = 5
                                    lblShipmentsPerPeriod.Text = "Shipments/wk"
                                End If
                                If Row1.Longitude.Substring(0)(0) = "6" Then
                                    intFrequency = 1
                                    lblShipmentsPerPeriod.Text = "Shipments/day"
                                End If
                                If Row1.Longitude.Substring(0)(0) = "7" Then
                                    intFrequency = 1
                                    lblShipmentsPerPeriod.Text = "Shipments/prd"
                                End If
                            Else
                                intFrequency = 1
                            End If

                            ' The scaling is the same as in the demo branch. Code 1 with 5 days a
                            ' week stays 260, and with 4 days it becomes CInt(260 * 4 / 5) = 208.
                            intFrequency = Math.Max(CInt(intFrequency * intFreqPerWeek / 5), 1)
                            txtShipmentsPerPeriod.Text = intFrequency

                            ' sets 6 product cases for first sizepallet default to 1
                            If IsNumeric(Row1.Prdt1) Then
                                mDefaultSizeFactor(1) = Row1.Prdt1
                            Else
                                mDefaultSizeFactor(1) = "1"
                            End If

                            If IsNumeric(Row1.Prdt2) Then
                                mDefaultSizeFactor(2) = Row1.Prdt2
                            Else
                                mDefaultSizeFactor(2) = "1"
                            End If

                            If IsNumeric(Row1.Prdt3) Then
                                mDefaultSizeFactor(3) = Row1.Prdt3
                            Else
                                mDefaultSizeFactor(3) = "1"
                            End If

                            If IsNumeric(Row1.Prdt4) Then
                                mDefaultSizeFactor(4) = Row1.Prdt4
                            Else
                                mDefaultSizeFactor(4) = "1"
                            End If

                            If IsNumeric(Row1.Prdt5) Then
                                mDefaultSizeFactor(5) = Row1.Prdt5
                            Else
                                mDefaultSizeFactor(5) = "1"
                            End If


                            ' sets 6 product cases for first countpallet default
                            If IsNumeric(Row1.AddSiteName1) Then
                                ' Count factors follow the same rule as the size factors, with 1
                                ' as the fallback for a non-numeric field.
                                mDefaultCountFactor(1) = Row1.AddSiteName1
                            Else
                                mDefaultCountFactor(1) = "1"
                            End If

                            If IsNumeric(Row1.AddSiteName2) Then
                                mDefaultCountFactor(2) = Row1.AddSiteName2
                            Else
                                mDefaultCountFactor(2) = "1"
                            End If

                            If IsNumeric(Row1.AddSiteName3) Then
                                mDefaultCountFactor(3) = Row1.AddSiteName3
                            Else
                                mDefaultCountFactor(3) = "1"
                            End If

                            If IsNumeric(Row1.AddSiteName4) Then
                                mDefaultCountFactor(4) = Row1.AddSiteName4
                            Else
                                mDefaultCountFactor(4) = "1"
                            End If

                            If IsNumeric(Row1.AddSiteName5) Then
                                mDefaultCountFactor(5) = Row1.AddSiteName5
                            Else
                                mDefaultCountFactor(5) = "1"
                            End If

                            ' Get Turns and convert back to per year
                            If Row1.ZipCode.Trim.Length <= 4 Then
                                lblTurns1.Text = "1"
                            ElseIf Row1.ZipCode.Substring(0)(4) >= "0" And Row1.ZipCode.Substring(0)(4) <= "9" Then
                                lblTurns1.Text = "1"
                            Else
                                lblTurns1.Text = ReverseInventory(Row1.ZipCode.Substring(0)(4)).ToString
                                If lblTurns1.Text = "999" Then
                                    lblTurns1.Text = "1"
                                End If
                            End If

                            ' The length check ensures the ZipCode has a first character before it
                            ' is read.
                            If Row1.ZipCode.Length > 1 Then
                                ' A leading "3" in the DEFAULTS ZipCode shows the inventory button
                                ' as neutral, and any other value highlights it.
                                If Row1.ZipCode.Substring(0)(0) = "3" Then
                                    btnOptInventory.BackColor = Color.WhiteSmoke
                                Else
                                    btnOptInventory.BackColor = Background_Color_Lime_or_Cyan
                                End If
                            End If

                            'Assign Item Inventory Turns
                            If Row1.Longitude.Length >= 6 Then
                                lblTurns1.Text = ReverseInventory(Row1.Longitude.Substring(0)(1)).ToString
                                lblTurns2.Text = ReverseInventory(Row1.Longitude.Substring(0)(2)).ToString
                                lblTurns3.Text = ReverseInventory(Row1.Longitude.Substring(0)(3)).ToString
                                lblTurns4.Text = ReverseInventory(Row1.Longitude.Substring(0)(4)).ToString
                                lblTurns5.Text = ReverseInventory(Row1.Longitude.Substring(0)(5)).ToString

                            Else
                                lblTurns1.Text = lblTurns1.Text
                                lblTurns2.Text = lblTurns1.Text
                                lblTurns3.Text = lblTurns1.Text
                                lblTurns4.Text = lblTurns1.Text
                                lblTurns5.Text = lblTurns1.Text
                            End If
                        Else
                            ' The product-category checkboxes are revealed the first time a
                            ' customer row carries a product category from 1 to 5. The not-Visible
                            ' test stops this from repeating for each row.
                            If ((sCategory = 32 Or sCategory = 33) And Not cbx1.Visible) Then
                                intProduct = ReadSiteCategory(Row1.SiteCategories, "ProductCategory")
                                ' Only product categories 1 to 5 reveal the boxes. Other values
                                ' leave them hidden, so the next customer row is tested again.
                                If intProduct = 1 Or intProduct = 2 Or intProduct = 3 Or intProduct = 4 Or intProduct = 5 Then
                                    cbx1.Visible = True
                                    cbx2.Visible = True
                                    cbx3.Visible = True
                                    cbx4.Visible = True
                                    cbx5.Visible = True
                                End If
                            End If

                            If sCategory = 32 Then
                                intDevelopmentZip3 += 1
                                If CDec(Row1.Quantity1.Trim) > 0 And mMaxPrdts < 1 Then mMaxPrdts = 1
                                If CDec(Row1.Quantity2.Trim) > 0 And mMaxPrdts < 2 Then mMaxPrdts = 2
                                If CDec(Row1.Quantity3.Trim) > 0 And mMaxPrdts < 3 Then mMaxPrdts = 3
                                If CDec(Row1.Quantity4.Trim) > 0 And mMaxPrdts < 4 Then mMaxPrdts = 4
                                If CDec(Row1.Quantity5.Trim) > 0 And mMaxPrdts < 5 Then mMaxPrdts = 5
                            ElseIf sCategory = 33 Then
                                intDevelopmentZip3 += 1
                                If CDec(Row1.Quantity1.Trim) > 0 And mMaxPrdts < 1 Then mMaxPrdts = 1
                                If CDec(Row1.Quantity2.Trim) > 0 And mMaxPrdts < 2 Then mMaxPrdts = 2
                                If CDec(Row1.Quantity3.Trim) > 0 And mMaxPrdts < 3 Then mMaxPrdts = 3
                                If CDec(Row1.Quantity4.Trim) > 0 And mMaxPrdts < 4 Then mMaxPrdts = 4
                                If CDec(Row1.Quantity5.Trim) > 0 And mMaxPrdts < 5 Then mMaxPrdts = 5
                                intSelectedCustomers += 1
                            ElseIf sCategory = 16 Or sCategory = 17 Then
                                intEnterprisePorts += 1
                                ' A region counts as assigned only when it is not blank, "0", "*"
                                ' or "all" in any case. These counts decide whether the
                                ' supplier/DC link warning appears.
                                If Row1._Region <> "" And Row1._Region <> "0" And Row1._Region <> "*" And Row1._Region.ToLower <> "all" Then intRegionDCs += 1
                            ElseIf sCategory = 2 Or sCategory = 3 Then
                                ' Supplier rows (categories 2 and 3) and port rows (8 and 9) are
                                ' counted only when they have an assigned region. They do not add
                                ' to the customer, distribution-centre or rate counts.
                                If Row1._Region <> "" And Row1._Region <> "0" And Row1._Region <> "*" And Row1._Region.ToLower <> "all" Then intRegionSuppliers += 1
                            ElseIf sCategory = 8 Or sCategory = 9 Then
                                If Row1._Region <> "" And Row1._Region <> "0" And Row1._Region <> "*" And Row1._Region.ToLower <> "all" Then IntRegionPorts += 1
                            ElseIf sCategory <= 1 And Not Row1.NewSiteName.Contains("DEFAULTS") Then
                                ' Rate rows are counted in the full branch too, although no limit
                                ' is applied here.
                                intDevelopmentRates += 1
                            End If

                            ' The total row count is kept outside demo mode as well, but only the
                            ' demo branch compares it with a limit.
                            intModelerZip3 += 1
                        End If
                    Next
                    ' The DC slider is bounded by the DC count, and a count of zero leaves the old
                    ' maximum in place.
                    If intEnterprisePorts <> 0 Then TrackBar3.Maximum = intEnterprisePorts
                End If

                ' The radius is worked out again here because the DEFAULTS row just read may have
                ' changed MilesPerDay, and the h:mm conversion depends on it.
                If txtSrvRadius.Text.Length > 0 Then
                    strCostMinimized = txtSrvRadius.Text
                    If IsNumeric(strCostMinimized) Then
                        ' A plain number is used directly, as in the first computation.
                        mSrvMiles = Convert.ToDecimal(strCostMinimized.ToString)
                    Else
                        If strCostMinimized.Contains(":") Then
                            If IsNumeric(strCostMinimized.Trim.Remove(strCostMinimized.Trim.IndexOf(":"c))) And IsNumeric(strCostMinimized.Trim.Substring(strCostMinimized.Trim.IndexOf(":") + 1)) Then
                                mSrvMiles = CInt(strCostMinimized.Trim.Remove(strCostMinimized.Trim.IndexOf(":"c))) * 60 + CInt(strCostMinimized.Trim.Substring(strCostMinimized.Trim.IndexOf(":") + 1))

                                If mSrvMiles > 0 Then

                                    'Convert number of hours to miles
                                    If MilesPerDay <> 0 AndAlso MilesPerDay / (mSrvMiles / 60) <= 55 Then
                                        mMaxDriveHours = mSrvMiles / 60
                                        mSrvMiles = MilesPerDay
                                    Else
                                        If mMaxDriveHours <> 0 And MilesPerDay <> 0 Then
                                            mSrvMiles = Convert.ToInt32(mSrvMiles * MilesPerDay / mMaxDriveHours * 1 / 60)
                                        Else
                                            mSrvMiles = 9999999
                                        End If
                                    End If
                                Else
                                    mSrvMiles = 9999999
                                End If
                            Else
                                mSrvMiles = 9999999
                            End If
                        Else
                            mSrvMiles = 9999999
                        End If
                    End If
                Else
                    mSrvMiles = 9999999
                End If

                ' The link alert needs suppliers with regions plus DCs or ports with regions, and
                ' it is shown only while links are on. With no such suppliers, the link button and
                ' label are reset.
                If intRegionSuppliers > 0 And (intRegionDCs > 0 Or IntRegionPorts > 0) Then
                    If boolSupplierRegionLinks Then
                        ' The link button is highlighted and the sourcing label reads "Supply/DC"
                        ' only while boolSupplierRegionLinks is on. With links off, nothing is
                        ' changed in this case.
                        btnSupplierRegionLink.BackColor = Background_Color_Lime_or_Cyan
                        lblSourcing.Visible = True
                        lblSourcing.Text = "Supply/DC"
                        tsCurrentSolutionText("Alert", "                                                  Alert:  Supplier/DC Region Links are ON.  If Links are NOT used to match Suppliers/Ports/DCs, go to Parameters/Network/Network Optimization Options to turn OFF.")
                        If cbxDisplayOptions.GetItemChecked(6) Then
                            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                        End If
                        ' While the link alert is shown, the solution group, the project list and
                        ' the distribution model group are hidden.
                        grpSolution.Visible = False
                        lbxProjects.Visible = False
                        grpDistModel.Visible = False
                    End If
                Else
                    ' This reset depends only on the region counts. It happens whenever the
                    ' supplier and distribution-centre or port pairing is missing, whatever the
                    ' link setting.
                    btnSupplierRegionLink.BackColor = Color.WhiteSmoke
                    lblSourcing.Text = ""
                End If

                ' Any category 33 row switches modelling to selected sites only. Otherwise the
                ' label spells the A to E selections by position, for example A and C checked
                ' gives "A_C__".
                If intSelectedCustomers > 0 Then

                    If cbxA.Checked Or cbxB.Checked Or cbxC.Checked Or cbxD.Checked Or cbxE.Checked Then
                        ' The asterisk shows that some A to E boxes are also checked alongside the
                        ' selected sites.
                        lblSelected.Text = "Selected *"
                    Else
                        lblSelected.Text = "Selected"
                    End If
                    ' This flag is passed to the optimization list as ModelOnlySelectedSites.
                    mModelOnlySelectedSites = True

                Else
                    If cbxA.Checked Or cbxB.Checked Or cbxC.Checked Or cbxD.Checked Or cbxE.Checked Then
                        lblSelected.Text = ""
                        If cbxA.Checked Then
                            lblSelected.Text = "A"
                        Else
                            lblSelected.Text = "_"
                        End If
                        If cbxB.Checked Then
                            lblSelected.Text += "B"
                        Else
                            lblSelected.Text += "_"
                        End If
                        If cbxC.Checked Then
                            lblSelected.Text += "C"
                        Else
                            lblSelected.Text += "_"
                        End If

                        If cbxD.Checked Then
                            lblSelected.Text += "D"
                        Else
                            lblSelected.Text += "_"
                        End If
                        If cbxE.Checked Then
                            lblSelected.Text += "E"
                        Else
                            lblSelected.Text += "_"
                        End If
                        mModelOnlySelectedSites = False

                    Else
                        ' With no selected sites and no A to E boxes checked, the label reads "All
                        ' Sites".
                        lblSelected.Text = "All Sites"
                        mModelOnlySelectedSites = False
                    End If
                End If

                ' LatLong flags sites without valid coordinates. The geocode hint appears only
                ' when there is no solution value.
                If objSiteList.LatLong Then
                    ' A list with invalid coordinates turns the zip box red and checks it. The
                    ' geocode message is written only when the list reports a solution value of 0.
                    cbxZip.BackColor = Color.Red
                    cbxZip.Checked = True
                    If objSiteList.SolutionValue = 0 Then tsCurrentSolutionText("Msg", "                                                  MSG ... Sites marked 'L/L' do NOT have a valid LAT/LONG. Select appropriate Geocode Data Base and press 'GEOCODE ALL' or edit individual records.")
                Else

                    ' At most one tip appears per click. mTips(0) blocks the second tip in the
                    ' same pass and is then cleared. mTips(1) and mTips(2) stop each tip from
                    ' appearing again.
                    If intDevelopmentZip3 > 2000 And mTips(1) = 0 And mTips(0) = 0 Then
                        tsCurrentSolutionText("Msg", "                                                  TIP ... Nunber of Customers is HIGH.  Click  'CUSTOMERS AND MARKETS' to Minimize Customer listing in the Show Data Report for faster data display.")
                        mTips(1) = 1
                        mTips(0) = 1
                    End If

                    If intDevelopmentZip3 + intEnterprisePorts > 2000 And mSiteInformation >= 1 And mTips(2) = 0 And mTips(0) = 0 Then
                        tsCurrentSolutionText("Msg", "                                                  TIP ... Number of Data Entries is HIGH.  Turn OFF  'SITE INFORMATION'  in PARAMETERS/DISPLAY MAPS for faster map processing.")
                        mTips(2) = 1
                        mTips(0) = 1
                    End If

                    mTips(0) = 0

                    ' lblZip acts as a three-way state. "Zip_5" checks the box in green, "!Zip3"
                    ' leaves the box as it is, and any other text unchecks it in silver.
                    If lblZip.Text = "Zip_5" Then
                        cbxZip.Checked = True
                        cbxZip.BackColor = Background_Color_Green_or_Cyan
                    ElseIf lblZip.Text <> "!Zip3" Then
                        cbxZip.BackColor = Color.Silver
                        cbxZip.Checked = False
                    End If
                End If

                ' The inbound label is shown exactly when the model options group is visible.
                lblOptInbound.Visible = gbxModelOptions.Visible

                ' intstopdata 1 or 2 is a one-time request to open the network or transport design
                ' view. It is set to 10 afterwards so the request is not repeated.
                If intstopdata = 2 Then  ' Transportation Predesition
                    ' Both paths end the same way. The radio is enabled, made visible and checked,
                    ' then the menu item is clicked and the label is updated.
                    If radDesignCenter_2.Visible Then
                        radDesignCenter_2.Enabled = True
                        radDesignCenter_2.Checked = True
                        TransportationOptimizationToolStripMenuItem.PerformClick()
                        lblLogixDesignCenter.Text = " Transport ...       "
                    Else
                        radDesignCenter_2.Enabled = True
                        radDesignCenter_2.Visible = True
                        radDesignCenter_2.Checked = True
                        TransportationOptimizationToolStripMenuItem.PerformClick()
                        lblLogixDesignCenter.Text = " Transport ...       "
                    End If
                    ' Any value other than 1 or 2, including the 10 written here, leaves the
                    ' design view alone on later clicks.
                    intstopdata = 10
                ElseIf intstopdata = 1 Then
                    If radDesignCenter_1.Visible Then
                        radDesignCenter_1.Enabled = True
                        radDesignCenter_1.Checked = True
                        NetworkDesignToolStripMenuItem.PerformClick()
                        lblLogixDesignCenter.Text = " Network ...         "
                    Else
                        radDesignCenter_1.Enabled = True
                        radDesignCenter_1.Visible = True
                        radDesignCenter_1.Checked = True
                        NetworkDesignToolStripMenuItem.PerformClick()
                        lblLogixDesignCenter.Text = " Network ...         "
                    End If
                    intstopdata = 10

                End If

            Else 'mCurrentSolutionID <> 0. Navigates to mCurrentSolution

                ' The optimization branch loads the table only to count candidate sites. The
                ' adapter is disposed at the end of the branch.
                Dim tatRoutes = New Database1DataSetTableAdapters.SiteLocationTableAdapter
                Dim dtRoutes = New Database1DataSet.SiteLocationDataTable
                tatRoutes.Fill(dtRoutes)

                ' The per-site arrays are resized to an upper bound of maxsites, keeping their
                ' existing values, before they are handed to the SiteList.
                ReDim Preserve mWhsCost1(maxsites)
                ReDim Preserve mWhsCost2(maxsites)
                ReDim Preserve mWhsCost3(maxsites)
                ReDim Preserve mWhsCost4(maxsites)
                ReDim Preserve mWhsCost5(maxsites)

                ReDim Preserve mRouteSeq1(maxsites)
                ReDim Preserve mRouteSeq2(maxsites)
                ReDim Preserve mRouteSeq3(maxsites)
                ReDim Preserve mRouteSeq4(maxsites)
                ReDim Preserve mRouteSeq5(maxsites)
                ReDim Preserve mRouteSeq6(maxsites)

                ReDim Preserve mTransCost1(maxsites)
                ReDim Preserve mTransCost2(maxsites)
                ReDim Preserve mTransCost3(maxsites)
                ReDim Preserve mTransCost4(maxsites)
                ReDim Preserve mTransCost5(maxsites)
                ReDim Preserve mTransCost6(maxsites)
                ReDim Preserve mTransCost7(maxsites)

                ReDim Preserve mnewSiteName0(maxsites)
                ReDim Preserve mnewSiteName1(maxsites)
                ReDim Preserve mnewSiteName2(maxsites)
                ReDim Preserve mnewSiteName3(maxsites)
                ReDim Preserve mnewSiteName4(maxsites)
                ReDim Preserve mnewSiteName5(maxsites)

                ' intMaxSites is set to maxsites so that later code uses the same upper bound as
                ' the arrays just resized.
                intMaxSites = maxsites

                ' The site-count checks run only in Optimize mode. They apply when the count is
                ' blank or 0, or for routing solution 8, and never for solutions 0, 1, 11 or 7.
                If (txtNumberSites.Text.Trim = "" Or txtNumberSites.Text = "0" Or
                    txtNumberSites.Text <> "" And txtNumberSites.Text <> "0" And mCurrentSolution = 8 And Routing) And
                   btnShowList.Text = "Optimize" And
                   (Not (mCurrentSolution = 1) And Not (mCurrentSolution = 11) And Not (mCurrentSolution = 7) And mCurrentSolution <> 0) Then

                    ' Solutions 4, 7 and 8 count candidate sites directly from the table. Other
                    ' solutions ask the user how to proceed, unless they are one of the exempt
                    ' solutions listed in the ElseIf.
                    If mCurrentSolution = 4 Or mCurrentSolution = 7 Or mCurrentSolution = 8 Then
                        ' The display region becomes the region filter only when it names a real
                        ' region. For "*", "All", "" or " ", mRegionID keeps the value it already
                        ' had.
                        If mCurrentDisplayRegion <> "*" And _
                           mCurrentDisplayRegion <> "All" And _
                           mCurrentDisplayRegion <> "" And _
                           mCurrentDisplayRegion <> " " Then _
                            mRegionID = mCurrentDisplayRegion

                        'Check for at least 1 site to optimize.
                        For Each row1 As Database1DataSet.SiteLocationRow In dtRoutes.Rows
                            ' Candidates are rows of category 17, or category 3 when direct
                            ' shipping is on. Category 5 rows also count when hub-and-spoke is on,
                            ' and category 33 rows count for solution 4. At least one candidate is
                            ' needed or the run is cancelled back to Show.
                            If ReadSiteCategory(row1.SiteCategories, "SiteCategories") = 17 Or
                              (ReadSiteCategory(row1.SiteCategories, "SiteCategories") = 3 And DirectshipOn) Then
                                ' If no region filter was ever assigned, it becomes "" and every
                                ' qualifying row counts.
                                If (IsNothing(mRegionID)) Then
                                    mRegionID = ""
                                    intCandidateSites += 1
                                ElseIf (row1._Region = mRegionID And mRegionID <> "" And mRegionID <> " " And mRegionID <> "All" And mRegionID <> "*") Or
                                       ((mRegionID = "" Or mRegionID = " " Or mRegionID = "ALL" Or mRegionID = "*") Or
                                        row1._Region.Trim.TrimEnd("*"c).StartsWith(mRegionID.Trim.TrimEnd("*"c))) Then
                                    ' A region ending in "*" is matched as a prefix. With
                                    ' mRegionID "NE*", a row region of "NE-2" counts because
                                    ' "NE-2" starts with "NE" after the asterisks are trimmed.
                                    intCandidateSites += 1
                                End If
                            End If

                            ' Category 5 rows count whenever the hub-and-spoke solution is on,
                            ' without any region test.
                            If ReadSiteCategory(row1.SiteCategories, "SiteCategories") = 5 And mHubandSpokeSolution Then
                                intCandidateSites += 1
                            End If

                            If mCurrentSolution = 4 And ReadSiteCategory(row1.SiteCategories, "SiteCategories") = 33 Then
                                intCandidateSites += 1
                            End If
                        Next

                        ' txtNumberSites temporarily holds the counted candidate sites for the
                        ' run. The user's own entry is kept in strNumberSites and written back
                        ' after the solution is read.
                        If intCandidateSites > 0 Then
                            strNumberSites = txtNumberSites.Text
                            ' The count is written as text, so 12 qualifying rows put "12" in the
                            ' box for the duration of the run.
                            txtNumberSites.Text = intCandidateSites
                            ' A value of 2 lets the optimization below go ahead.
                            intShowData = 2
                        Else
                            ' With no candidates, the run is abandoned. The button goes back to
                            ' "Show", the listing is rebuilt through the toolbar, the cursor moves
                            ' to the site count, and a value of 7 stops the optimization below.
                            MessageBox.Show("Select one Or more 'Sites' or enter 'Number of Sites' for optimization.", "Number of Selected Sites is equal to zero.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            btnShowList.Text = "Show"
                            ' PerformClick raises the toolbar Click at once, so the listing is
                            ' rebuilt while this handler is still running. The handler then skips
                            ' the optimization because intShowData ends at 7.
                            TSBShow.PerformClick()
                            txtNumberSites.Focus()
                            intShowData = 7

                        End If
                    ElseIf Not (mCurrentSolution = 9 Or
                                mCurrentSolution = 10 Or
                                mCurrentSolution = 5 Or
                                mCurrentSolution = 15 Or
                                mCurrentSolution = 23 Or
                                mCurrentSolution = 25) Then

                        ' CHECK for WhatIF Analysis

                        If Not objWhatifAnalysis Is Nothing Then
                            ' When a what-if analysis is open, the prompt is skipped and the run
                            ' is treated as "No", which uses the selected sites only.
                            intShowData = 7
                        Else
                            ' The dialog result is stored in intShowData as a DialogResult value:
                            ' Yes = 6, No = 7, Cancel = 2. Yes later sets the site count to "*".
                            ' No counts the selected sites. Cancel sends the user back to enter a
                            ' number. A value of 2 must be turned into 7 on that path, because 2
                            ' is also the "build the list" flag checked below.
                            intShowData = MessageBox.Show("  Yes          Optimize both 'Location' and 'Number' of sites" & vbNewLine &
                                                          "  No           Use 'Selected Sites' only and continue" & vbNewLine &
                                                          "  Cancel    Enter 'Number of Sites'",
                                                             "'WARNING: Number of Sites' is zero or blank ...", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        End If


                        ' The "No" path counts distribution-centre rows and direct-ship supplier
                        ' rows, plus category 33 rows for solution 4. It applies no region filter
                        ' and does not count the category 5 rows used in the first count.
                        If intShowData = 7 Then
                            For Each row1 As Database1DataSet.SiteLocationRow In dtRoutes.Rows
                                If ReadSiteCategory(row1.SiteCategories, "SiteCategories") = 17 Or
                              (ReadSiteCategory(row1.SiteCategories, "SiteCategories") = 3 And DirectshipOn) Then
                                    intCandidateSites += 1
                                End If
                                If mCurrentSolution = 4 And ReadSiteCategory(row1.SiteCategories, "SiteCategories") = 33 Then
                                    intCandidateSites += 1
                                End If
                            Next
                            ' The outcome is the same as in the first count. A positive total is
                            ' written into the box for the run, and zero cancels back to the
                            ' listing.
                            If intCandidateSites > 0 Then
                                strNumberSites = txtNumberSites.Text
                                txtNumberSites.Text = intCandidateSites
                                intShowData = 2
                            Else
                                MessageBox.Show("Select one or more 'Sites' or enter 'Number of Sites' for optimization.",
                                                "WARNING: Number of Selected Sites is equal to zero.",
                                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                btnShowList.Text = "Show"
                                TSBShow.PerformClick()
                                txtNumberSites.Focus()
                                intShowData = 7
                            End If
                        ElseIf intShowData = 6 Then
                            txtNumberSites.Text = "*"
                            intShowData = 2
                        ElseIf intShowData = 2 Then ' Yes to optimize sites deleted. Naviagate to Location / Number of Sites
                            ' Cancel returns to the listing. When the design centre label is
                            ' visible, the display parameters panel opens on its first tab.
                            ' Otherwise the site count box receives focus.
                            If lblLogixDesignCenter.Visible Then
                                btnShowList.Text = "Show"
                                TSBShow.PerformClick()
                                pnlDisplayParameters.Visible = True
                                DisplayParameters.SelectTab(0)
                                intShowData = 7
                            Else
                                btnShowList.Text = "Show"
                                TSBShow.PerformClick()
                                txtNumberSites.Focus()
                                intShowData = 7
                            End If
                        End If
                    End If
                Else
                    ' When the checks do not apply, the current entry is kept, so the restore
                    ' after the run writes the same text back.
                    strNumberSites = txtNumberSites.Text
                End If


                ' The optimization runs only when the checks above left intShowData at 2. A value
                ' of 7 means the run was cancelled back to the listing.
                If intShowData = 2 Then
                    ' A new list is built from scratch for the run. The old one was removed from
                    ' pnlMain and disposed near the start of this handler, and unlike the listing
                    ' branch mZipLocDB is not saved around this construction.
                    objSiteList = New SiteList
                    objSiteList.InstallFolder = strInstallFolder
                    objSiteList.sFileFolder = mFileFolder

                    objSiteList.UserID = mCurrentUserID
                    objSiteList.RegionID = mCurrentDisplayRegion
                    objSiteList.RegionDefault = mDefaultRegion
                    objSiteList.ProductID = mCurrentDisplayProduct
                    objSiteList.ProductGrp = mCurrentDisplayGroup
                    objSiteList.SolutionID = mCurrentSolution
                    ' The list receives the previous test cost, and after the run mCurrentTestCost
                    ' is read back from it.
                    objSiteList.CurrentTestCostValue = mCurrentTestCost
                    ' mNumberSites is also read after the run to decide whether the site count box
                    ' keeps its text.
                    objSiteList.NumberSites = mNumberSites
                    objSiteList.ShowDetailsButtonClicked = mShowDetails
                    objSiteList.SourcingButtonClicked = mSourcingSolution
                    objSiteList.DeselectedButtonClicked = mDeselected
                    objSiteList.Confidence = mConfidenceLevel
                    objSiteList.Analytics = mAnalytics
                    objSiteList.Greenfield = GreenfieldOn

                    objSiteList.MapKey = MapKey
                    ' mSiteInformation drives both the pop-up window display and the site
                    ' information setting of the list.
                    objSiteList.PopUpWindowDisplay = mSiteInformation
                    objSiteList.SiteInformation = mSiteInformation
                    objSiteList.PopUpMapDisplay = mPopUpMaps
                    objSiteList.GreenfieldRates = GreenfieldRatesOn
                    objSiteList.LogixExtended = mLogix_ExtendedOn
                    objSiteList.PremiumVersion = mPremiumVersion
                    objSiteList.ProLogixVersion = mProLogix
                    objSiteList.RLS = RLSOn
                    objSiteList.sGetExternalRates = GetDistanceMasterDataON
                    objSiteList.sGetItemMaster = GetItemMasterON
                    objSiteList.RatesMatch = mRatesMatch
                    objSiteList.maxMatchUserSetting = mMaxMatch

                    objSiteList.RateOptimization = mRateOptimization
                    objSiteList.OptInbound = OptInboundOn
                    objSiteList.OptimizeOutboundANDInboundSimultaneously = OptimizeOutboundANDInboundSimultaneouslyON

                    objSiteList.LogixExtendedDetail = mLogix_ExtendedDetail
                    objSiteList.ModelOnlySelectedSites = mModelOnlySelectedSites
                    objSiteList.UseSelectedSitesAsCandidateDCs = mUseSelectedSitesAsCandidateDCs

                    objSiteList.ShowRates = ShowRatesOn
                    objSiteList.OutofRouteMileage = mOutofRouteMileage
                    objSiteList.TimeWindowAllowance = mTimeWindowAllowance
                    objSiteList.PupDeliveryAllowance = mPupDeliveryAllowance

                    objSiteList.MaxLayoverDays = mMaxLayoverDays
                    objSiteList.MaxMilesStops = mMaxMilesStops
                    objSiteList.MaxHoursRte = mMaxHoursRte
                    objSiteList.MaxStopsRte = mMaxStopsRT

                    objSiteList.MaxWaitTime = mMaxWaitTime
                    objSiteList.OffDutyHrs = mOffDutyHrs
                    objSiteList.RestBreakAfterHrs = mRestBreakAfterHrs
                    objSiteList.RestBreakMn = mRestBreakMn
                    objSiteList.MaxWorkHours = mMaxWorkHours
                    ' The list receives mMaxDriveHours as it stands here. The radius computation
                    ' further down may change that field afterwards.
                    objSiteList.MaxDriveHours = mMaxDriveHours
                    objSiteList.ProximityLimit = mProximityLimit
                    objSiteList.strMinTime = mMinTimeBtwnStops
                    objSiteList.MaxWaitTimeperRoute = mMaxWaitTimeperRoute
                    objSiteList.ShowVehicles = ShowVehiclesOn
                    objSiteList.Proximity = ProximityOn
                    objSiteList.InbProximity = InbProximityOn
                    objSiteList.DirectShip = DirectshipOn
                    objSiteList.ShowConnections = ConnectionsOn

                    objSiteList.RndTrip = mRndTrip
                    objSiteList.FleetOn = mTLFleet
                    objSiteList.MatchCaseOn = mMatchCase

                    objSiteList.ProductCost = mProductCostOn
                    objSiteList.TotalNetwork = mTotalNetwork
                    objSiteList.UpdateRouteData = mUpdateRouteDataOn
                    objSiteList.OptimizeDepots = mOptimizeDepotAssignmentsOn
                    objSiteList.MixPickupsandDeliveries = mMixPickupsandDeliveriesOn
                    objSiteList.DriverVehicleSchedule = mDriverVehicleScheduleOn
                    objSiteList.RouteDisplay = mRouteDisplayON
                    objSiteList.DateFormat = USDateFormat

                    objSiteList.InsertStopsOptimization = mInsertStopsOptimizationOn
                    objSiteList.InsertStopsOnExistingRtes = mInsertStopsOnExistingRtesOnly

                    objSiteList.CapLimits = CapLimitsOn
                    ' defVehCap carries the packed overload rule and vehicle size built earlier in
                    ' this handler.
                    objSiteList.VehCap = defVehCap
                    objSiteList.FreqPerWeek = intFreqPerWeek

                    objSiteList.CapLimitOverload = CapLimitOverload
                    objSiteList.Opt100Pt = intOpt100Pt

                    objSiteList.ItemMasterDataFile = strItemMasterDataFile
                    objSiteList.Diagnostics = DiagnosticsOn
                    objSiteList.TaskMonitor = TaskMonitorOn
                    objSiteList.time = mtimecheck
                    objSiteList.DiagnosticSiteName = mcheckSiteName

                    objSiteList.Unit1Label = mUnit1Label
                    objSiteList.Unit2Label = mUnit2Label
                    objSiteList.Unit3Label = mUnit3Label
                    objSiteList.AllSitesOn = mShowCustomersWithNoDemand
                    objSiteList.TargetSvcLvl = mTargetSvcLvl
                    objSiteList.OneWayAdjustment = mOneWayAdjustment
                    objSiteList.RushHourFactor = mRushHourFactor
                    objSiteList.ShowAllDCsOn = mHideDCwithNoDemand

                    objSiteList.OptRouting = OptRoutingOn
                    objSiteList.PresortbOn = Presort
                    objSiteList.OptRoutingEdit = OptRoutingEdit
                    objSiteList.OptimizeSplitLoads = OptSplitLoads
                    objSiteList.ShowDistanceClicked = mShowDistance
                    objSiteList.IgnoreTmViolations = mIgnoreTmViolationsON
                    objSiteList.VehicleTypeRestrictions = mVehicleTypeRestrictionsON
                    objSiteList.CommodityRestrictions = mCommodityTypeRestrictionsON
                    objSiteList.FixedShipDate = mFixedShipDateON
                    objSiteList.ShowTimeClicked = mShowTime
                    objSiteList.ShowStemClicked = mStemDistance
                    objSiteList.DeliveryTime = mDeliveryTime
                    objSiteList.ShowLoadsClicked = mshowLoads
                    objSiteList.DisplayDetail = DisplayDetailOn
                    objSiteList.DisplayOutbound = DisplayOutboundOn
                    objSiteList.DisplayInbound = DisplayInboundOn
                    objSiteList.MapDisplay_Outbound = mMapDisplay_Outbound

                    objSiteList.HubandSpokeButtonClicked = HubandSpokeOn
                    objSiteList.CrossDockForcedClicked = mCrossDockForced
                    objSiteList.InboundForcedClicked = mInboundForced
                    objSiteList.SrvRadiusConstraintClicked = SrvRadiusConstraint
                    objSiteList.LoadFactor = mCurrentLoadFactor

                    objSiteList.SearchName = mName
                    ' The name arrays were resized to maxsites above, so the list receives arrays
                    ' with that upper bound.
                    objSiteList.newsitename0 = mnewSiteName0
                    objSiteList.newsitename1 = mnewSiteName1
                    objSiteList.newsitename2 = mnewSiteName2
                    objSiteList.newsitename3 = mnewSiteName3
                    objSiteList.newSiteName4 = mnewSiteName4
                    objSiteList.newSiteName5 = mnewSiteName5

                    objSiteList.RefreshListingON = mRefreshListingON
                    objSiteList.SiteDisplay = DisplaySizeON

                    objSiteList.MapPaletteColor = MapPalette
                    objSiteList.CityStateFillON = mCityStateFillON
                    objSiteList.FacilityMasterDataFile = strFacilityMasterDataFile
                    objSiteList.ShapeDisplay = boolShapesON
                    objSiteList.ContinuousMoveOptimization = ContinuousMoveOptimizationON
                    objSiteList.RateMatchLevel = mleastcostmatch
                    objSiteList.ProLogix_AI_0 = mProLogix_AI_0
                    objSiteList.RoutingRefresh = mRoutingRefresh
                    objSiteList.SupplierRegionLink = boolSupplierRegionLinks

                    ' A rate typed in the box is pushed into the list. A blank box is filled from
                    ' the list's own rate instead.
                    strCostMinimized = txtOptTransCost.Text
                    ' The rate slot is intTmp from txtOptCost, so "3" selects element 3. A typed
                    ' rate is converted with Convert.ToDecimal and stored in both the form array
                    ' and the list.
                    If Not String.IsNullOrWhiteSpace(strCostMinimized) Then
                        mTransVr(intTmp) = Convert.ToDecimal(strCostMinimized)
                        objSiteList.OutTransRate(intTmp) = mTransVr(intTmp)
                    Else
                        ' Show in txtCost_TextChanged procedure
                        mTransVr(intTmp) = objSiteList.OutTransRate(intTmp)
                        ' The box is filled with the list's own rate, so the user sees the value
                        ' that the run will use.
                        txtOptTransCost.Text = mTransVr(intTmp).ToString
                    End If

                    strCostMinimized = txtOptPrdtCost.Text
                    If Not String.IsNullOrWhiteSpace(strCostMinimized) Then
                        ' The inbound rate box follows the same rule as the outbound box, using
                        ' the same slot.
                        mIMRate(intTmp) = Convert.ToDecimal(strCostMinimized)
                        objSiteList.InTransRate(intTmp) = mIMRate(intTmp)
                    Else
                        ' Show in txtCost_TextChanged procedure
                        mIMRate(intTmp) = objSiteList.InTransRate(intTmp)
                        txtOptPrdtCost.Text = mIMRate(intTmp).ToString
                    End If

                    ' A blank fixed warehouse cost is taken as 0.
                    strCostMinimized = txtOptWhsFx.Text
                    If Not String.IsNullOrWhiteSpace(strCostMinimized) Then
                        mWhsFx = Convert.ToDecimal(strCostMinimized)
                    Else
                        strCostMinimized = "0"
                        mWhsFx = Convert.ToDecimal(strCostMinimized)
                    End If

                    strCostMinimized = txtOptWhsVr.Text
                    If Not String.IsNullOrWhiteSpace(strCostMinimized) Then
                        ' The variable warehouse rate uses the same slot and the same fill-back
                        ' rule.
                        mWhsVr(intTmp) = Convert.ToDecimal(strCostMinimized)
                        objSiteList.WhsVarRate(intTmp) = mWhsVr(intTmp)
                    Else
                        ' Show in txtCost_TextChanged procedure
                        mWhsVr(intTmp) = objSiteList.WhsVarRate(intTmp)
                        txtOptWhsVr.Text = mWhsVr(intTmp).ToString
                    End If

                    ' Element 0 of each ship-unit array is a flag. Both start at 0 and are set to
                    ' 1 only when report option 0 is checked in count mode, separately for inbound
                    ' and outbound.
                    mShipUnit0(0) = 0
                    mShipUnit1(0) = 0

                    If cbxReportDisplay.GetItemChecked(0) And radCount.Checked Then
                        If cbxShowInbound.Checked Then
                            mShipUnit0(0) = 1
                        End If
                        If cbxShowOutbound.Checked Then
                            mShipUnit1(0) = 1
                        End If
                    End If
                    objSiteList.ShipUnit0 = mShipUnit0
                    objSiteList.ShipUnit1 = mShipUnit1

                    'Sets the value througout the program
                    If txtSrvRadius.Text.Length > 0 Then
                        ' The radius is computed a third time for the run. It uses MilesPerDay
                        ' from the last DEFAULTS read and any mMaxDriveHours already stored, so
                        ' the same h:mm text can give a different radius after the drive hours
                        ' change.
                        strCostMinimized = txtSrvRadius.Text
                        If IsNumeric(strCostMinimized) Then
                            mSrvMiles = Convert.ToDecimal(strCostMinimized.ToString)
                        Else
                            If strCostMinimized.Contains(":") Then
                                If IsNumeric(strCostMinimized.Trim.Remove(strCostMinimized.Trim.IndexOf(":"c))) And IsNumeric(strCostMinimized.Trim.Substring(strCostMinimized.Trim.IndexOf(":") + 1)) Then
                                    mSrvMiles = CInt(strCostMinimized.Trim.Remove(strCostMinimized.Trim.IndexOf(":"c))) * 60 + CInt(strCostMinimized.Trim.Substring(strCostMinimized.Trim.IndexOf(":") + 1))

                                    If mSrvMiles > 0 Then

                                        'Convert number of hours to miles
                                        If MilesPerDay <> 0 AndAlso MilesPerDay / (mSrvMiles / 60) <= 55 Then
                                            mMaxDriveHours = mSrvMiles / 60
                                            mSrvMiles = MilesPerDay
                                        Else
                                            If mMaxDriveHours <> 0 And MilesPerDay <> 0 Then
                                                mSrvMiles = Convert.ToInt32(mSrvMiles * MilesPerDay / mMaxDriveHours * 1 / 60)
                                            Else
                                                mSrvMiles = 9999999
                                            End If
                                        End If
                                    Else
                                        mSrvMiles = 9999999
                                    End If
                                Else
                                    mSrvMiles = 9999999
                                End If
                            Else
                                mSrvMiles = 9999999
                            End If
                        End If
                    Else
                        mSrvMiles = 9999999
                    End If

                    If IsNumeric(txtZoom.Text) Then
                        mZoom = CInt(txtZoom.Text)
                    Else
                        mZoom = 4
                    End If

                    ' The boundary fields use the same "9999" fallback as the listing branch.
                    If Not String.IsNullOrWhiteSpace(txtBoundedAreaLat.Text) Then
                        mBoundaryLat = txtBoundedAreaLat.Text
                    Else
                        mBoundaryLat = "9999"
                    End If
                    If Not String.IsNullOrWhiteSpace(txtBoundedAreaLong.Text) Then
                        mBoundaryLong = txtBoundedAreaLong.Text
                    Else
                        mBoundaryLong = "9999"
                    End If
                    If Not String.IsNullOrWhiteSpace(txtBoundedAreaRadius.Text) Then
                        mBoundaryRadius = txtBoundedAreaRadius.Text
                    Else
                        mBoundaryRadius = "9999"
                    End If

                    ' A confidence below the slider minimum resets the slider and uses 80.
                    strCostMinimized = TrackBar1.Value
                    ' The slider value is converted to text and checked against the slider
                    ' minimum. A value of 95 at or above the minimum gives a confidence of 95.
                    If Not String.IsNullOrWhiteSpace(strCostMinimized) And CInt(strCostMinimized.Trim) >= TrackBar1.Minimum Then
                        mConfidenceLevel = CInt(strCostMinimized)
                    Else
                        TrackBar1.Value = TrackBar1.Minimum
                        strCostMinimized = "80"
                        mConfidenceLevel = CInt(strCostMinimized)
                    End If
                    ' The fixed warehouse cost, radius, boundary and zoom are pushed onto the list
                    ' only now, after they have been worked out again for this run.
                    objSiteList.WhsFixedRate = mWhsFx
                    objSiteList.SrvRadius = mSrvMiles
                    objSiteList.BoundaryLat = mBoundaryLat
                    objSiteList.BoundaryLong = mBoundaryLong
                    objSiteList.BoundaryRadius = mBoundaryRadius
                    objSiteList.BoundaryAreaNone = mradBoundaryNone
                    objSiteList.BoundaryAreaOn = mradBoundaryOn
                    objSiteList.MapZoom = mZoom

                    ' REMOVE OLD site details object from screen
                    If Not objSiteDetails Is Nothing Then
                        objSiteDetails.Dispose()
                        pnlMain.Controls.Remove(objSiteDetails)
                        objSiteDetails = Nothing
                    End If

                    ' REMOVE OLD LS Browser object from screen
                    If Not objLSWebBrowser Is Nothing Then
                        objLSWebBrowser.Dispose()
                        pnlMain.Controls.Remove(objLSWebBrowser)
                        objLSWebBrowser = Nothing
                    End If

                    ' REMOVE OLD WhatIF Analysis object from screen
                    If Not objWhatifAnalysis Is Nothing Then
                        objWhatifAnalysis.Dispose()
                        pnlMain.Controls.Remove(objWhatifAnalysis)
                        objWhatifAnalysis = Nothing
                    End If

                    ' Greenfield or pre-sort runs sort first for most solutions. Routing solutions
                    ' 7 and 8 always sort.
                    If (Greenfield Or radPreSortA.Checked Or radPreSortB.Checked) And
                    mCurrentSolution <> 0 And
                    mCurrentSolution <> 10 And
                    mCurrentSolution <> 23 And
                    mCurrentSolution <> 25 And
                    Not (mCurrentSolution = 7 And OptRoutingOn) And
                    Not (mCurrentSolution = 8 And OptRoutingOn) Then
                        ' Any sort runs before the list is added to pnlMain.
                        PreOpt_Sort_Routine(0)

                    ElseIf mCurrentSolution = 7 Or mCurrentSolution = 8 Then
                        PreOpt_Sort_Routine(0)

                    End If

                    ' The iteration count and greenfield distance are set last.
                    ' ModelOnlySelectedSites is assigned again with the same value it was given
                    ' above.
                    objSiteList.NumberofIterations = optIterations
                    objSiteList.GreenfieldDistance = minGreenfieldDistance
                    objSiteList.ModelOnlySelectedSites = mModelOnlySelectedSites

                    ' The results are read from the list right after it is added to pnlMain, so
                    ' the code below expects the run to have finished by the time Add returns.
                    pnlMain.Controls.Add(objSiteList)
                    objSiteList.Dock = DockStyle.Fill

                    If mCurrentSolution = 7 Or mCurrentSolution = 8 Or (TSBRouting.Enabled = True And TSBSupplyChainOptimization.Enabled = False) Then
                        ' When the list reports that split loads are not optimized, the
                        ' split-or-consolidate box is unchecked.
                        If Not objSiteList.OptimizeSplitLoads Then cbxSplitORConsolidateLoads.Checked = False
                    End If

                    ' The rates, costs and task counts are read back from the list so the text
                    ' boxes show the values the run actually used.
                    mCurrentSolutionValue = objSiteList.SolutionValue
                    lblIterations.Text = objSiteList.Opt_nTasks
                    mOpt_nTasks = objSiteList.Opt_nTasks
                    mTransVr(intTmp) = objSiteList.OutTransRate(intTmp)
                    ' Rates are shown with "#,###.###", so 1234.5 reads "1,234.5".
                    txtOptTransCost.Text = (objSiteList.OutTransRate(intTmp).ToString("#,###.###"))

                    mIMRate(intTmp) = objSiteList.InTransRate(intTmp)
                    txtOptPrdtCost.Text = (objSiteList.InTransRate(intTmp).ToString("#,###.###"))
                    mWhsVr(intTmp) = objSiteList.WhsVarRate(intTmp)
                    txtOptWhsVr.Text = (objSiteList.WhsVarRate(intTmp).ToString("#,###.###"))
                    mWhsFx = objSiteList.WhsFixedRate
                    ' The fixed cost is shown without decimals, so 1500000 reads "1,500,000".
                    txtOptWhsFx.Text = objSiteList.WhsFixedRate.ToString("###,###,###")


                    ' With proximity or greenfield on, the confidence is lowered by one point, for
                    ' example 95 becomes 94. Above 100 is capped at 99 here and at 100 otherwise,
                    ' and exactly 100 is shown as 99.9 in both cases.
                    Dim confidenceLevelAdjusted As Double
                    If ProximityOn = True Or GreenfieldOn = True Then
                        If mConfidenceLevel > 100 Then
                            confidenceLevelAdjusted = 99
                        ElseIf mConfidenceLevel = 100 Then
                            confidenceLevelAdjusted = 99.9
                        Else
                            ' For example, 95 becomes 94, which gives 1 - 6/400 = 0.985 for the
                            ' lower bound of the range.
                            confidenceLevelAdjusted = (mConfidenceLevel - 1)
                        End If
                    Else
                        If mConfidenceLevel > 100 Then
                            confidenceLevelAdjusted = 100
                        ElseIf mConfidenceLevel = 100 Then
                            confidenceLevelAdjusted = 99.9
                        Else
                            ' Without proximity or greenfield, a confidence of 100 or below is
                            ' used as it is, except that exactly 100 is shown as 99.9.
                            confidenceLevelAdjusted = mConfidenceLevel
                        End If
                    End If

                    ' tDistribution runs before the fleet label and the range are worked out.
                    tDistribution()
                    ' The fleet label changes only for mTLFleet 1, 2 or 3. Any other value leaves
                    ' the label as it was.
                    If mTLFleet = 1 Then
                        lblFTorLTL.Text = "FT  ON"
                    ElseIf mTLFleet = 2 Then
                        lblFTorLTL.Text = "LTL ON"
                    ElseIf mTLFleet = 3 Then
                        lblFTorLTL.Text = "LTL/FT"
                    End If

                    ' use t-value for optimization cost difference below
                    Dim tlevelDec As Decimal = 0
                    ' Lower bound of the reported optimum range. For example, a confidence of 95
                    ' gives 1 - 5/400 = 0.9875, so a solution of 2,000,000 is shown as the range
                    ' 1,975,000 to 2,000,000. At 99.9 the factor is 0.99975.
                    tlevelDec = 1D - CDec((100 - confidenceLevelAdjusted) / 400)
                    Dim strPctOmittedDemandCalc As Int64 = 0
                    ' Convert.ToInt64 rounds to a whole number, with halves going to the even
                    ' neighbour, so the lower bound is a whole-dollar figure.
                    strPctOmittedDemandCalc = Convert.ToInt64(CDec(objSiteList.SolutionValue) * tlevelDec)

                    mCurrentTestCost = objSiteList.CurrentTestCostValue

                    ' OPT INVENTORY Order Qty
                    If mCurrentSolution = 7 And OptRoutingOn Then
                        ' For routing solution 7, the load factor box shows the load factor that
                        ' the list returns.
                        tbxOptLoadFactor.Text = objSiteList.LoadFactor
                    End If

                    ' Picks the article for the message text, so that 80 to 89 read "an 85%" and
                    ' other levels read "a 95%".
                    If confidenceLevelAdjusted >= 80 And confidenceLevelAdjusted < 90 Then
                        strPctOmittedDemand = "an  "
                    Else
                        strPctOmittedDemand = "a  "
                    End If

                    ' These three solution values are sentinels, not costs. 10000000000098 means
                    ' layover days were exceeded, and the other two mean the optimization stopped.
                    ' Any of them skips the result display and marks the solution "Infeasible"
                    ' instead.
                    If Not (objSiteList.SolutionValue = 10000000000000) _
                    And Not (objSiteList.SolutionValue = 9999999999999) _
                    And Not (objSiteList.SolutionValue = 10000000000098) Then
                        ' Messages never replace an Alert already on the status strip. Simulation
                        ' results show only the cost, and with cbxOptOn the range is always quoted
                        ' at 99.9%.
                        If mCurrentSolution = 1 Or mCurrentSolution = 11 Then
                            If Not (tsCurrentSolution.Text.Contains("Alert")) Then tsCurrentSolutionText("Msg", "                                                  Msg: Current Solution is $" & formatValue(CStr(CLng(objSiteList.SolutionValue)), 13))
                        ElseIf cbxOptOn.Checked Then
                            If Not (tsCurrentSolution.Text.Contains("Alert")) Then tsCurrentSolutionText("Msg", "                                                  Msg: Current Solution is $" & formatValue(CStr(CLng(objSiteList.SolutionValue)), 13) & "    ....   (Optimum Solution Range is $" & formatValue(CStr(strPctOmittedDemandCalc), 13) & " to $" & formatValue(CStr(CLng(objSiteList.SolutionValue)), 13) & "  at " & strPctOmittedDemand.ToString & "99.9% confidence level)")
                        Else
                            If Not (tsCurrentSolution.Text.Contains("Alert")) Then tsCurrentSolutionText("Msg", "                                                  Msg: Current Solution is $" & formatValue(CStr(CLng(objSiteList.SolutionValue)), 13) & "    ....   (Optimum Solution Range is $" & formatValue(CStr(strPctOmittedDemandCalc), 13) & " to $" & formatValue(CStr(CLng(objSiteList.SolutionValue)), 13) & "  at " & strPctOmittedDemand.ToString & confidenceLevelAdjusted.ToString & "% confidence level)")
                        End If

                        ' The solution is shown as "$###,###", so 1975000 reads "$1,975,000".
                        tbxCurrentSolution.Text = objSiteList.SolutionValue.ToString("$###,###")
                        ' Solutions 1, 11 and 15 use service-level mode 1, and all others use mode
                        ' 2.
                        If mCurrentSolution = 1 Or mCurrentSolution = 11 Or mCurrentSolution = 15 Then
                            SvcLevel(1)
                        Else
                            SvcLevel(2)
                        End If

                        ' The optimized service level is copied only when Label53 holds a real
                        ' value rather than one of the placeholders "..........", "#", "" or "0".
                        If Not IsNothing(objSiteList.Label53.Text) Then
                            If objSiteList.Label53.Text <> ".........." And
                               objSiteList.Label53.Text <> "#" And
                               objSiteList.Label53.Text <> "" And
                               objSiteList.Label53.Text <> "0" Then
                                lblModelresultsOptServiceLevel.Text = objSiteList.Label53.Text
                                tbxCurrentServiceLevel.Text = lblModelresultsOptServiceLevel.Text
                                If tbxCurrentServiceLevel.Text <> "Service" Then
                                    tbxCurrentServiceLevel.Visible = True
                                Else
                                    tbxCurrentServiceLevel.Visible = False
                                End If

                            End If
                        End If

                        If Not IsNothing(lblModelresultsOptServiceLevel.Text) Then
                            If lblModelresultsOptServiceLevel.Text <> ".........." And
                               lblModelresultsOptServiceLevel.Text <> "#" And
                               lblModelresultsOptServiceLevel.Text <> "" And
                               lblModelresultsOptServiceLevel.Text <> "0" Then
                                ' The service level is appended to the modeler text only once, and
                                ' only to optimization or simulation results that do not already
                                ' mention it.
                                If (txtModeler.Text.Contains("OPTIMIZATION RESULTS:") Or
                                    txtModeler.Text.Contains("SIMULATION RESULTS:")) And
                                    Not (txtModeler.Text.Contains("Service Level")) Then

                                    txtModeler.Text += "Service Level: " & lblModelresultsOptServiceLevel.Text
                                End If
                                tbxCurrentServiceLevel.Text = lblModelresultsOptServiceLevel.Text
                                If tbxCurrentServiceLevel.Text <> "Service" Then
                                    tbxCurrentServiceLevel.Visible = True
                                Else
                                    tbxCurrentServiceLevel.Visible = False
                                End If
                            End If
                        End If

                        ' Each result box is shown only while its text differs from its own
                        ' caption placeholder ("Solution", "Service", "Savings" or "Sites").
                        If tbxCurrentSolution.Text <> "Solution" Then
                            tbxCurrentSolution.Visible = True
                        Else
                            tbxCurrentSolution.Visible = False
                        End If

                        ' current Service Level Text
                        If tbxCurrentServiceLevel.Text <> "Service" _
                          And tbxCurrentServiceLevel.Text <> "#" _
                          And tbxCurrentServiceLevel.Text <> "" _
                          And tbxCurrentServiceLevel.Text <> "0" Then
                            tbxCurrentServiceLevel.Visible = True
                        Else
                            tbxCurrentServiceLevel.Visible = False
                        End If

                        If tbxCurrentSavings.Text <> "Savings" Then
                            tbxCurrentSavings.Visible = True
                        Else
                            tbxCurrentSavings.Visible = False
                        End If

                        If tbxSites.Text <> "Sites" Then
                            tbxSites.Visible = True
                        Else
                            tbxSites.Visible = False
                        End If

                        ' The simulated service level is read for solutions 5 and 15. It is also
                        ' read for solution 8 when route editing and the routing refresh are both
                        ' on.
                        If mCurrentSolution = 5 Or mCurrentSolution = 15 Or _
                          (mCurrentSolution = 8 And RoutingEdit = True And mRoutingRefresh = True) Then
                            If Not IsNothing(objSiteList.Label126.Text) Then
                                ' Label126 text longer than 33 characters carries its value from
                                ' index 33 on. "0", "#" and "  _" all display as "  _".
                                If objSiteList.Label126.Text.Length > 33 Then

                                    lblModelResultsSimServiceLevel.Text = objSiteList.Label126.Text
                                    If lblModelResultsSimServiceLevel.Text.Substring(33) = "0" Or
                                       lblModelResultsSimServiceLevel.Text.Substring(33) = "#" Or
                                       lblModelResultsSimServiceLevel.Text.Substring(33) = "  _" Then
                                        lblModelResultsSimServiceLevel.Text = "  _"
                                    Else
                                        ' Only the part from index 33 on is kept, so the label
                                        ' shows the value without its leading caption.
                                        lblModelResultsSimServiceLevel.Text = lblModelResultsSimServiceLevel.Text.Substring(33)
                                    End If

                                Else
                                    lblModelResultsSimServiceLevel.Text = objSiteList.Label126.Text
                                    If lblModelResultsSimServiceLevel.Text = "0" Or
                                       lblModelResultsSimServiceLevel.Text = "#" Or
                                       lblModelResultsSimServiceLevel.Text = "  _" Then
                                        lblModelResultsSimServiceLevel.Text = "  _"
                                    Else
                                        lblModelResultsSimServiceLevel.Text = lblModelResultsSimServiceLevel.Text
                                    End If
                                End If
                            End If

                        End If

                        ' The result labels and group boxes are revealed only for a feasible
                        ' solution.
                        lblCurrentSolution.Visible = True
                        lblCurrentServiceLevel.Visible = True
                        lblSites.Visible = True
                        GroupBox2.Visible = True
                        GroupBox12.Visible = True
                        GroupBox15.Visible = True
                        lblCurrentSavings.Visible = True

                    Else
                        ' The layover code has its own Alert, and the other two codes share the
                        ' termination Alert.
                        If objSiteList.SolutionValue = 10000000000098 Then
                            tsCurrentSolutionText("Alert", "                                                  Alert: Layover Days Exceed Maximum for one or more stops. Solution is Infeasible. Turn ON and View Fleet Stats|Diagnostics.")
                        Else
                            tsCurrentSolutionText("Alert", "                                                  Alert: Optimization Terminated. Turn ON and View Diagnostics for possible problem(s). Fix the problem and try again.")
                        End If

                        ' The solution box reads "Infeasible", and the savings text and result
                        ' text are cleared.
                        tbxCurrentSolution.Text = "Infeasible"
                        tbxCurrentSolution.Visible = True
                        tbxCurrentSavings.Text = ""
                        lblOptResults.Text = ""
                        If cbxDisplayOptions.GetItemChecked(6) Then
                            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                        End If
                    End If

                    ' This restores the entry saved before the run. "0" shows as blank. Any value
                    ' is kept only while mNumberSites is between 1 and 1998, and otherwise the box
                    ' is cleared.
                    txtNumberSites.Text = strNumberSites ' leaves existing value
                    ' "0" is shown as blank.
                    If txtNumberSites.Text = "0" Then
                        ' A count of "0" restored from strNumberSites is shown as blank.
                        txtNumberSites.Text = ""
                    ElseIf mNumberSites > 0 And mNumberSites < 1999 Then
                        If mNumberSites = 1999 Then
                            txtNumberSites.Text = "*"
                        End If
                    Else
                        txtNumberSites.Text = ""

                    End If
                    tintTmp = 0
                    ' check to store current solution in array -- for OVERALL DISPLAY
                    If mCurrentSolution = 1 Or mCurrentSolution = 11 Then
                        ' Simulation results (solutions 1 and 11) go into slot 0. Other results go
                        ' into the first empty slot from 1 to 10, and a zero value is not stored.
                        ' When all ten slots are full, the values shift down one place and the new
                        ' value goes into slot 10, so the oldest value in slot 1 is lost.
                        SolutionValue(0) = CLng(objSiteList.SolutionValue)
                    Else
                        tintTmp = CLng(objSiteList.SolutionValue)
                        ' intShowData is reused as the slot number, and 0 means no empty slot has
                        ' been found yet.
                        intShowData = 0
                        If tintTmp <> 0 Then
                            ' intTmp, which held the cost slot, is reused here as the loop index.
                            ' The rate arrays were already read back above.
                            For intTmp = 1 To 10
                                If SolutionValue(intTmp) = 0 Then
                                    intShowData = intTmp
                                    Exit For
                                End If
                            Next
                            If intShowData > 0 And intShowData <= 10 Then
                                If tintTmp <> 0 Then SolutionValue(intShowData) = tintTmp
                            Else
                                For intTmp = 1 To 9
                                    SolutionValue(intTmp) = SolutionValue(intTmp + 1)
                                Next
                                SolutionValue(10) = tintTmp
                            End If
                        End If
                    End If

                    ' Check for Omitted Demand and  PROMPT TO SELECT LIST
                    If SrvRadiusConstraint = 4 Then ' This option always displays Omitted Demand Labels.
                        If Not objSiteList Is Nothing Then
                            ' Label129 uses the same layout as Label126, with the omitted-demand
                            ' count from index 33 on.
                            If objSiteList.Label129.Text.Length > 33 Then
                                ' strCostMinimized holds the omitted-demand count for the dialog
                                ' title. If objSiteList is Nothing, it keeps whatever text was
                                ' last stored in it.
                                strCostMinimized = objSiteList.Label129.Text.Substring(33)
                            Else
                                strCostMinimized = objSiteList.Label129.Text
                            End If
                        End If
                        intShowData = 0

                        ' New Msg to show Select DCs in Omitted list is ON
                        If mSelectDCsintheCurrentSolution = True Then
                            tsCurrentSolutionText("Msg", "                                                  Msg: Select DCs in the Current Solution is turned ON")
                        Else
                            tsCurrentSolutionText("Msg", "                                                  Msg: Select DCs in the Current Solution is turned OFF")
                        End If

                        ' The answer decides what is selected. Yes (6) selects non-omitted demand
                        ' through mode 3, No (7) selects omitted demand through mode 2, and Cancel
                        ' (2) is changed to 3 and selects nothing.
                        intShowData = MessageBox.Show(" Yes - 'Select' All Non-Omitted Demand in the Current Solution" & vbNewLine &
                                                      " No - 'Select' All Omitted Demand from the Current Solution" & vbNewLine &
                                                      " Cancel - Do Nothing",
                                                      strCostMinimized & " DEMAND POINTS 'OMITTED' IN THE CURRENT SOLUTION ... ",
                                                      MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)

                        If intShowData = 6 Then
                            SelectAllCustomersandDCsinCurrentSolution(3)

                        ElseIf intShowData = 7 Then
                            SelectAllCustomersandDCsinCurrentSolution(2)
                        ElseIf intShowData = 2 Then
                            intShowData = 3
                        End If

                    End If

                    ' With the option on, the distribution centres in the solution are selected
                    ' through mode 0 after the omitted-demand step, and the status message repeats
                    ' the setting.
                    If mSelectDCsintheCurrentSolution Then
                        tsCurrentSolutionText("Msg", "                                                  Msg: Select DCs in the Current Solution is turned ON")
                        SelectAllCustomersandDCsinCurrentSolution(0)
                    End If

                    ' Only the first matching capacity state is reported: missing size data, then
                    ' a DC capacity violation, then limits on without a violation.
                    If objSiteList.scapViolationON Then
                        If cbxDisplayOptions.GetItemChecked(6) Then
                            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                        End If
                        tsCurrentSolutionText("Msg", "                                                  Msg:  'CAPACITY LIMITS' IS ON AND NO 'SIZE' DATA HAS BEEN ENTERED ... Enter 'SIZE' for each Customer/Demand record or Enter 'Size/Q' Conversion Factor in the Default Record.")
                    ElseIf objSiteList.ShowCapacityViolation Then
                        If cbxDisplayOptions.GetItemChecked(6) Then
                            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                        End If
                        ' A capacity violation turns the quantity box red and checks it.
                        cbxQty.BackColor = Color.Red
                        cbxQty.Checked = True
                        tsCurrentSolutionText("Msg", "                                                  Msg:  DC CAPACITY VIOLATION ... Insufficient capacity to meet demand for one or more product categories. Capacity Overload Factor is set at " & CapLimitOverload.ToString & "%.")
                    ElseIf CapLimitsOn Then
                        ' When capacity limits are on and there is no violation, the box turns
                        ' yellow and its check state is left unchanged.
                        cbxQty.BackColor = Color.Yellow
                    Else
                        ' With capacity limits off, the box is checked and shown in the standard
                        ' green or cyan.
                        cbxQty.Checked = True
                        cbxQty.BackColor = Background_Color_Green_or_Cyan
                    End If

                    'Zip 3
                    If objSiteList.LatLong Then
                        ' The zip indicator follows the same rules as in the listing branch, with
                        ' its own wording for the coordinates message.
                        cbxZip.BackColor = Color.Red
                        cbxZip.Checked = True
                        If objSiteList.SolutionValue = 0 Then
                            tsCurrentSolutionText("Msg", "                                                  Msg:  Sites marked with L/L do not have valid LATITUDE/LONGITUDE settings ... press > EDIT/GEOCODE or edit individual site records.")
                        End If
                    Else
                        ' Need to set 3 way toggle that blacks out Zip3 if not equal to 3
                        If lblZip.Text = "Zip_5" Then
                            cbxZip.Checked = True
                            cbxZip.BackColor = Background_Color_Green_or_Cyan
                        ElseIf lblZip.Text <> "!Zip3" Then
                            cbxZip.BackColor = Color.Silver
                            cbxZip.Checked = False
                        End If
                    End If

                    ' CHECK/UNCHECK SOURCING BUTTONS if N/A
                    If mCurrentSolution = 1 Or _
                       mCurrentSolution = 5 Then
                        ' Automatically turn on produce
                        If lblOptInbound.Text = "SourceOpt" Then
                            ' For solutions 1 and 5, sourcing optimization is switched off when
                            ' its label reads "SourceOpt", and its checkbox and button are reset
                            ' to their neutral colours.
                            OptInboundOn = False
                            lblOptInbound.Text = ""
                            cbxInbound.Checked = False
                            cbxInbound.BackColor = Color.Silver
                            btnSourcingOptimization.BackColor = Color.WhiteSmoke
                        End If
                    End If

                    ' Split-load sites keep their split quantities, so the original demand must be
                    ' reloaded before a new run.
                    If objSiteList.SplitLoad = True Then
                        tsCurrentSolutionText("Msg", "                                                  Msg:  Load quantities for Sites marked with " & Chr(154) & "/ have been automatically split.  ReLoad the original demand file to run a new optimization.")

                    End If

                    ' Hub and spoke solution does not place lines from supply to whse to customer ever
                    If HubandSpokeOn Then
                        ' With hub-and-spoke on, the confidence group, the slider, the optimum
                        ' checkbox and their labels are shown.
                        grpConfidenceLevel.Visible = True
                        cbxOptOn.Visible = True
                        TrackBar1.Visible = True
                        lblConfidenceLevel.Visible = True
                        Label3.Visible = True
                    End If

                End If

                ' Releases the adapter and closes its SQL Server Compact connection before leaving
                ' the optimization branch.
                If Not tatRoutes Is Nothing Then
                    tatRoutes.Dispose()
                    tatRoutes.Connection.Close()
                    tatRoutes = Nothing
                    dtRoutes = Nothing
                End If

            End If


        End If
        ' END MODELER DISPLAY

        ' END SUB TO DISPLAY SITES
        If Not NavigationOn Then
            ' The hide button is clicked while NavigationOn is still False, which undoes the
            ' showNavigation call made at the start of this handler.
            btnHideNavigation.PerformClick()
        End If
        ' The side panel and Panel17 are hidden at the end of every click, whichever branch ran.
        MainForm_SidePanel.Visible = False
        Panel17.Visible = False
        ' mCurrentSolutionID is cleared on every run, so the routing choice of 7 made above lasts
        ' for this click only.
        mCurrentSolutionID = 0

    End Sub

    ''' <summary>
    ''' LoadMarkerImage replaces the customer marker picture with a copy of the image in the file.
    ''' Image.FromFile keeps the file open for as long as the image exists, so the image is copied
    ''' into a new Bitmap and then disposed, which releases the file.
    ''' </summary>
    Private Sub LoadMarkerImage(ByVal path As String)
        ' The old image is kept in a variable so that it can be disposed after the picture box has
        ' switched to the new one.
        Dim oldImage As Image = pbCustomers.Image
        Using loaded As Image = Image.FromFile(path)
            pbCustomers.Image = New Bitmap(loaded)
        End Using
        ' The old image is disposed only after the picture box holds the new bitmap, so the box
        ' never refers to a disposed image.
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

#End Region

End Class
