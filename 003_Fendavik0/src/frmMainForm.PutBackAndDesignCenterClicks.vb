' Resets selected sites in the local database to a delivery state, picks a confidence factor, and
' switches the main form's panels, toolbars and design-center views. The put-back routine loads
' the SiteLocation table, edits matching rows in memory and writes them all back with one adapter
' Update per mode. Most click handlers hand work to other buttons through PerformClick or to
' shared form routines such as DesignCenter_Show_Settings. Their effect therefore depends on those
' targets and on form fields like lblShow_DesignCenter. Several handlers save a control's state
' before calling such routines and restore it afterwards, so the order of those steps matters.
Imports System.Drawing.Drawing2D
Imports System.Data.SqlServerCe
Imports System.Math
Imports System.Double
Imports System.Drawing.Text
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region "Function"
    ''' <summary>
    ''' Chooses rows by intResult. Mode 1 takes every row whose category reads as 33. Mode 2 takes
    ''' categories 32 or 33, but only while the site list is on pnlMain with nothing selected in it.
    ''' Mode 3 takes categories 32 or 33 whose ID lies in the inclusive range between intStart and
    ''' intFinish, in either order. Any other intResult, or a failed mode 2 check, edits and saves
    ''' nothing. Every chosen row also needs a non-empty mDefaultRegion field, a _Region different
    ''' from cDefaultRegion, and no "Dispatched" in NewSiteName2.
    ''' </summary>
    Private Sub ContinuousMovePutBack(ByVal cDefaultRegion As String, ByVal intStart As Integer, ByVal intFinish As Integer, ByVal intResult As Integer) 'put back all Customers moved to delivery
        Dim daGeocode As New Database1DataSetTableAdapters.SiteLocationTableAdapter()
        Dim dtGeocode As New Database1DataSet.SiteLocationDataTable
        Dim daSiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter()
        Dim dtSiteLocation As New Database1DataSet.SiteLocationDataTable
        Dim intCat, intPrevID As Integer

        Dim rowGeocodeDB As Database1DataSet.SiteLocationRow
        Dim revGeocodeDB As Database1DataSet.SiteLocationRow

        ' The whole table is loaded once, and edits stay in memory until the Update call for the
        ' mode. An exception partway through a loop, for example a quantity CDec cannot convert,
        ' therefore saves none of the earlier edits.
        daSiteLocation.Fill(dtSiteLocation)

        If intResult = 1 Then
            For Each rowGeocodeDB In dtSiteLocation.Rows
                Debug.Print(rowGeocodeDB.ID)


                ' ReadSiteCategory turns the row's SiteCategories value into the integer compared
                ' below; the second argument names the enum used to read it.
                intCat = ReadSiteCategory(rowGeocodeDB.SiteCategories, "SiteCategories") 'last field name is enum name
                ' The mDefaultRegion field is used here only as an on/off check; the actual region
                ' comparison on the next line is against the cDefaultRegion argument.
                If (intCat = 33) AndAlso mDefaultRegion <> "" Then
                    If rowGeocodeDB._Region <> cDefaultRegion And (Not rowGeocodeDB.NewSiteName2.Contains("Dispatched")) Then 'pick all that have products (deliveries or sales)
                        rowGeocodeDB.NewSiteName2 = "Delivery"
                        rowGeocodeDB.Address = "Delivery"
                        ' Each product flag Prdt1..Prdt5 is set to "1" only where its quantity is
                        ' positive; flags for zero or negative quantities keep whatever they held.
                        If CDec(rowGeocodeDB.Quantity1) > 0 Then rowGeocodeDB.Prdt1 = "1"
                        If CDec(rowGeocodeDB.Quantity2) > 0 Then rowGeocodeDB.Prdt2 = "1"
                        If CDec(rowGeocodeDB.Quantity3) > 0 Then rowGeocodeDB.Prdt3 = "1"
                        If CDec(rowGeocodeDB.Quantity4) > 0 Then rowGeocodeDB.Prdt4 = "1"
                        If CDec(rowGeocodeDB.Quantity5) > 0 Then rowGeocodeDB.Prdt5 = "1"

                        rowGeocodeDB.AddSiteName1 = ""
                        rowGeocodeDB.AddSiteName2 = ""
                        rowGeocodeDB.AddSiteName4 = ""
                        ' Replaces just the first character with "1", so "0ABC" becomes "1ABC".
                        ' Values of length 0 or 1 are left unchanged, which also keeps
                        ' Substring(1) from running on an empty string.
                        If rowGeocodeDB.NewSiteName5.Length > 1 Then rowGeocodeDB.NewSiteName5 = "1" + rowGeocodeDB.NewSiteName5.Substring(1)
                    End If

                End If

            Next
            ' One Update writes back every row changed in the loop. Exit Sub keeps the method from
            ' falling through to the mode 3 block.
            daSiteLocation.Update(dtSiteLocation)
            Exit Sub

        ElseIf intResult = 2 Then
            If pnlMain.Controls.Contains(objSiteList) Then
                ' Continuous mode runs only when the site list is shown with no sites selected.
                ' Otherwise the method ends without touching the database, because the intResult =
                ' 3 test below fails.
                If objSiteList.lstSites.SelectedItems.Count = 0 Then 'selected items and continuous don't mix
                    ' Same row edits as mode 1, except that category 32 rows qualify as well as
                    ' 33.
                    For Each revGeocodeDB In dtSiteLocation.Rows

                        intCat = ReadSiteCategory(revGeocodeDB.SiteCategories, "SiteCategories") 'last field name is enum name
                        If intCat = 32 Or intCat = 33 Then
                            If mDefaultRegion <> "" Then
                                If revGeocodeDB._Region <> cDefaultRegion And (Not revGeocodeDB.NewSiteName2.Contains("Dispatched")) Then 'pick all that have products (deliveries or sales)
                                    revGeocodeDB.NewSiteName2 = "Delivery"
                                    revGeocodeDB.Address = "Delivery"
                                    If CDec(revGeocodeDB.Quantity1) > 0 Then revGeocodeDB.Prdt1 = "1"
                                    If CDec(revGeocodeDB.Quantity2) > 0 Then revGeocodeDB.Prdt2 = "1"
                                    If CDec(revGeocodeDB.Quantity3) > 0 Then revGeocodeDB.Prdt3 = "1"
                                    If CDec(revGeocodeDB.Quantity4) > 0 Then revGeocodeDB.Prdt4 = "1"
                                    If CDec(revGeocodeDB.Quantity5) > 0 Then revGeocodeDB.Prdt5 = "1"
                                    revGeocodeDB.AddSiteName1 = ""
                                    revGeocodeDB.AddSiteName2 = ""
                                    revGeocodeDB.AddSiteName4 = ""
                                    If revGeocodeDB.NewSiteName5.Length > 1 Then revGeocodeDB.NewSiteName5 = "1" + revGeocodeDB.NewSiteName5.Substring(1)
                                End If
                            End If

                        End If

                    Next
                    daSiteLocation.Update(dtSiteLocation)
                    Exit Sub
                End If
            End If
        End If

        ' Reached with rows still unsaved only for intResult = 3; modes 1 and 2 leave through Exit
        ' Sub when they run.
        If intResult = 3 Then

            For Each rowGeocodeDB In dtSiteLocation.Rows
                intPrevID = rowGeocodeDB.ID
                intCat = ReadSiteCategory(rowGeocodeDB.SiteCategories, "SiteCategories") 'last field name is enum name

                ' Bounds may come in either order. With intStart = 4 and intFinish = 10, IDs 4
                ' through 10 are taken. With intStart = 10 and intFinish = 4, the reversed branch
                ' takes the same IDs 4 through 10. Equal bounds take just that one ID.
                If intStart <= intFinish Then
                    If rowGeocodeDB.ID >= intStart And rowGeocodeDB.ID <= intFinish Then

                        If intCat = 32 Or intCat = 33 Then
                            If mDefaultRegion <> "" Then
                                If rowGeocodeDB._Region <> cDefaultRegion And (Not rowGeocodeDB.NewSiteName2.Contains("Dispatched")) Then 'pick all that have products (deliveries or sales)
                                    rowGeocodeDB.NewSiteName2 = "Delivery"
                                    rowGeocodeDB.Address = "Delivery"
                                    If CDec(rowGeocodeDB.Quantity1) > 0 Then rowGeocodeDB.Prdt1 = "1"
                                    If CDec(rowGeocodeDB.Quantity2) > 0 Then rowGeocodeDB.Prdt2 = "1"
                                    If CDec(rowGeocodeDB.Quantity3) > 0 Then rowGeocodeDB.Prdt3 = "1"
                                    If CDec(rowGeocodeDB.Quantity4) > 0 Then rowGeocodeDB.Prdt4 = "1"
                                    If CDec(rowGeocodeDB.Quantity5) > 0 Then rowGeocodeDB.Prdt5 = "1"
                                    rowGeocodeDB.AddSiteName1 = ""
                                    rowGeocodeDB.AddSiteName2 = ""
                                    rowGeocodeDB.AddSiteName4 = ""
                                    If rowGeocodeDB.NewSiteName5.Length > 1 Then rowGeocodeDB.NewSiteName5 = "1" + rowGeocodeDB.NewSiteName5.Substring(1)
                                End If
                            End If
                        End If

                    End If
                Else 'reversed
                    If rowGeocodeDB.ID <= intStart And rowGeocodeDB.ID >= intFinish Then
                        If intCat = 32 Or intCat = 33 Then
                            If mDefaultRegion <> "" Then
                                If rowGeocodeDB._Region <> cDefaultRegion And (Not rowGeocodeDB.NewSiteName2.Contains("Dispatched")) Then 'pick all that have products (deliveries or sales)
                                    rowGeocodeDB.NewSiteName2 = "Delivery"
                                    rowGeocodeDB.Address = "Delivery"
                                    If CDec(rowGeocodeDB.Quantity1) > 0 Then rowGeocodeDB.Prdt1 = "1"
                                    If CDec(rowGeocodeDB.Quantity2) > 0 Then rowGeocodeDB.Prdt2 = "1"
                                    If CDec(rowGeocodeDB.Quantity3) > 0 Then rowGeocodeDB.Prdt3 = "1"
                                    If CDec(rowGeocodeDB.Quantity4) > 0 Then rowGeocodeDB.Prdt4 = "1"
                                    If CDec(rowGeocodeDB.Quantity5) > 0 Then rowGeocodeDB.Prdt5 = "1"
                                    rowGeocodeDB.AddSiteName1 = ""
                                    rowGeocodeDB.AddSiteName2 = ""
                                    rowGeocodeDB.AddSiteName4 = ""
                                    If rowGeocodeDB.NewSiteName5.Length > 1 Then rowGeocodeDB.NewSiteName5 = "1" + rowGeocodeDB.NewSiteName5.Substring(1)
                                End If

                            End If
                        End If

                    End If
                End If


            Next
            ' Saved once, after the whole table has been scanned.
            daSiteLocation.Update(dtSiteLocation)

        End If
    End Sub
    ''' <summary>
    ''' Returns a multiplier chosen from bands of mConfidenceLevel and the intOpt100Pt option; the
    ''' caller receives 0 when no band matches.
    ''' </summary>
    Private Function tDistribution() As Decimal
        Dim tDist_factor As Decimal = 0 ' value as decimal
        ' An mConfidenceLevel above 100, or intOpt100Pt at 100, returns 3.291 whatever else is
        ' set.
        If mConfidenceLevel > 100 Or intOpt100Pt = 100 Then
            tDist_factor = 3.291
        ElseIf intOpt100Pt = 99 Then
            If mConfidenceLevel > 100 Then
                tDist_factor = 3.09
            ElseIf (mConfidenceLevel > 99) And (mConfidenceLevel <= 100) Then
                tDist_factor = 2.807
            ElseIf (mConfidenceLevel > 95) And (mConfidenceLevel <= 99) Then
                tDist_factor = 2.576
            ElseIf (mConfidenceLevel > 93) And (mConfidenceLevel <= 95) Then
                tDist_factor = 2.326
            ElseIf (mConfidenceLevel > 90) And (mConfidenceLevel <= 93) Then
                tDist_factor = 1.96
            ElseIf (mConfidenceLevel > 85) And (mConfidenceLevel <= 90) Then
                tDist_factor = 1.645
            ElseIf (mConfidenceLevel > 80) And (mConfidenceLevel <= 85) Then
                tDist_factor = 1.282
            ElseIf (mConfidenceLevel = 80) Then
                tDist_factor = 1.036
            End If
        End If
        Return tDist_factor

    End Function
#End Region


#Region "ToolStrip"
    ''' <summary>
    ''' Puts the form into a reduced toolbar mode: closes the site list, shows an information
    ''' picture, and disables or hides the fleet, routing, optimization and file toolbar items.
    ''' </summary>
    Private Sub DemoOnlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DemoOnlyToolStripMenuItem.Click

        Dim strImageSource As String
        Dim p1 As New Point(446, 3)
        ' Removing the site list and clearing the reference makes later
        ' pnlMain.Controls.Contains(objSiteList) tests see it as closed. Any error here is ignored
        ' so the rest of the setup still runs.
        Try
            If pnlMain.Controls.Contains(objSiteList) Then

                pnlMain.Controls.Remove(objSiteList)
                objSiteList = Nothing
            End If

        Catch ex As Exception


        End Try
        PictureBox2.Visible = True
        strImageSource = "About Logix Demo Vs Standard and ProLogix Versions.jpg"

        ' Looks for the picture in the 32-bit folder, then the 64-bit folder. It then falls back
        ' to a logo in the 64-bit folder before trying the base FilePath, and the first file found
        ' wins. If none exists, PictureBox2 keeps its current image.
        If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strImageSource) Then
            PictureBox2.Image = System.Drawing.Bitmap.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strImageSource)

        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strImageSource) Then
            PictureBox2.Image = System.Drawing.Bitmap.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strImageSource)

        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\LSLogo3.jpg") Then
            PictureBox2.Image = System.Drawing.Bitmap.FromFile(FilePath_64bit & FilePathFolder & "Data\LSLogo3.jpg")

        ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strImageSource) Then
            PictureBox2.Image = System.Drawing.Bitmap.FromFile(FilePath & FilePathFolder & "Data\" & strImageSource)
        End If

        RadFleet.Enabled = False
        radFleetDeploy.Enabled = False
        RadRouteOpt.Enabled = False
        TSBFleetDeploy.Visible = False
        TSBFleetSimulation.Visible = False
        TSBRouting.Visible = False
        tsbInsertRouter.Visible = False
        tsbDriverSchedule.Visible = False
        FleetSimulationToolStripMenuItem.Enabled = False
        FleetOptimizationSolutionToolStripMenuItem.Enabled = False
        RouteOptimizationToolStripMenuItem.Enabled = False
        RouteInsertionToolStripMenuItem.Enabled = False
        FleetOptimizationToolStripMenuItem.Enabled = False
        TSBCrossDock.Visible = False
        TSBOptInb.Visible = False
        TSBRateOptimization.Visible = False
        TSBCopySites.Visible = False

        ' The search box moves to a fixed spot at (446, 3) on its container.
        SearchBox.Location = p1
        SearchBox.Visible = True
        TSBGreenfield.Visible = False
        tsbDistributionOptimization.Visible = False

        TSBSelected.Visible = False
        TSBService.Visible = False

        TSBNew.Visible = False

        TSBOpen.Visible = False
        TSBSave.Visible = False
        tsbSaveWork.Visible = False

        ' Opens the design panel through its toolbar button only when it is hidden, so a repeated
        ' call does not click it again.
        If pnlLogixDesign.Visible = False Then
            Me.tsbLogixDesignCenter.PerformClick()
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Sizes and places pnlModeler and the embedded WebBrowserSCM from the form width and pnlMain
    ''' height, scaled up when DisplaySizeON is set.
    ''' </summary>
    Private Sub lblModeler_click(sender As Object, e As EventArgs) Handles lblModeler.Click

        Dim intModelerWidth, intModelerHeight, intGridMarginLeftRight, intGridMarginTop, intFloatBorder As Integer
        Dim dWidthFactor, dHeightFactor As Decimal
        Dim PnlModelerPoint, PnlWebBrowserSCMPoint As Point
        Dim sizeSCMModelerSize, sizeWebBrowsersize As Size
        If DisplaySizeON Then
            dWidthFactor = 1.33
            dHeightFactor = 1.23
        Else
            dWidthFactor = 1
            dHeightFactor = 1
        End If

        ' intFloatBorder only shifts the panel's X position and plays no part in its size.
        If NavigationOn = False Then
            intFloatBorder = 92
        Else
            intFloatBorder = -40
        End If

        ' Example with DisplaySizeON off, NavigationOn off, form width 1600 and pnlMain height
        ' 900: the base width is 1600 − 935 = 665. That gives a panel size of (757, 595), a
        ' browser size of (757, 570) and a panel X of 665 + 92 + 92 = 849. With DisplaySizeON on,
        ' the panel width becomes CInt(757 × 1.33) = 1007.
        intModelerWidth = Me.Width - 875 - 60
        intModelerHeight = Me.pnlMain.Size.Height - 300 - 5
        intGridMarginLeftRight = 4 ' changed for title to left
        intGridMarginTop = 24

        WebBrowserSCM.Visible = True
        sizeSCMModelerSize = New Size(CInt((intModelerWidth + 92) * dWidthFactor), CInt(intModelerHeight * dHeightFactor))
        ' Before scaling, the browser is 25 pixels shorter than the panel; it sits at (4, 24)
        ' inside it, leaving room at the top.
        sizeWebBrowsersize = New Size(CInt((intModelerWidth + 92) * dWidthFactor), CInt((intModelerHeight - 25) * dHeightFactor))
        PnlWebBrowserSCMPoint = New Point(intGridMarginLeftRight, intGridMarginTop)

        PnlModelerPoint = New Point(CInt((intModelerWidth + intFloatBorder + 92) * dWidthFactor), 0)

        pnlModeler.Location = PnlModelerPoint
        pnlModeler.Size = sizeSCMModelerSize
        WebBrowserSCM.Size = sizeWebBrowsersize
        WebBrowserSCM.Location = PnlWebBrowserSCMPoint
    End Sub
    ''' <summary>
    ''' Switches the form to data-management view: hides the solution-related groups, clears the
    ''' other mode radio buttons, checks radDataMgmt and refreshes the display.
    ''' </summary>
    Private Sub pbxManageMyData_Info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManageMyData_info.Click
        llblDataMgmtNext.Visible = False
        btnManageMyData_info.Visible = True

        grpSolution.Visible = True
        grpDistModel.Visible = False
        PictureBox2.Visible = False
        grpConfidenceLevel.Visible = False
        pnlDisplayParameters.Visible = False
        ' mCurrentSolution is reset to 0 here and may be raised to 1 below.
        mCurrentSolution = 0

        pnlDataMgmt.Visible = True
        grpParameters.Visible = True
        gbxModelOptions.Visible = True
        txtDisplayRegion.Visible = True
        txtDisplayProduct.Visible = True
        RadOptimizeNext.Checked = False
        If radSimulation.Checked Then radSimulation.Checked = False
        If radNetworkOptimization.Checked Then radNetworkOptimization.Checked = False
        If radService.Checked Then radService.Checked = False
        If radDemoProjects.Checked Then radDemoProjects.Checked = False
        ' radDataMgmt is read before the lines below check it. mCurrentSolution therefore becomes
        ' 1 only when data-management mode was already active and the display region is "*".
        ' Moving this after the Checked = True line would change that result.
        If (mCurrentDisplayRegion.Trim = "*") And (radDataMgmt.Checked = True) Then mCurrentSolution = 1 ' all regions  but checked means its the current solution
        btnShowList.Text = "Show"
        radDataMgmt.Checked = True
        TSBShow.CheckState = CheckState.Checked
        TSBOptInb.CheckState = CheckState.Unchecked
        ' UpdateDisplay runs with the Show toolbar state checked and inbound optimization
        ' unchecked; radTryAnotherSolution is checked only after the refresh.
        UpdateDisplay()
        radTryAnotherSolution.Checked = True
    End Sub
    Private Sub WizardToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WizardToolStripButton.Click

        Import_LogixDataImportWizard.PerformClick()
    End Sub
    ''' <summary>
    ''' Acts on the design-center view named in lblShow_DesignCenter; an unrecognised value takes
    ''' the last branch, which shows the general settings.
    ''' </summary>
    Private Sub pnlLogixDesign_Show_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlLogixDesign_Show.Click

        If lblShow_DesignCenter = "Customers" Then
            Me.Import_LogixDataImportWizard.PerformClick()
        ElseIf lblShow_DesignCenter = "Settings" Then ' show modeler and LogixAI parameters
            Menu_Items()
            DesignCenter_Show_Settings(True)
            grpSolution.Visible = False
            lbxProjects.Visible = False

        ElseIf lblShow_DesignCenter = "GeocodeDB" Then
            pnlModeler.Visible = False
            pnlDisplayParameters.Visible = False
            txtProject.Visible = False
            lblOptimizingYourSupplyChain.Visible = False
            lblGettingStarted.Visible = False

            PBGreenfield.Visible = False
            PBProximity.Visible = False
            PBMaps.Visible = False
            PBAnalytics.Visible = False
            PBCharts.Visible = False
            llblOptimize.Visible = False
            txtModeler.Text = ""
            lblSuppliers.Visible = True
            lblPorts.Visible = True
            lblWhses.Visible = True
            lblDCs.Visible = True
            lblIntermodals.Visible = True
            lblVehicles.Visible = True
            lblCustomers.Visible = True
            lblCrossDocks.Visible = True
            cbxSuppliers.Checked = False
            cbxPorts.Checked = False

            cbxWhses.Checked = False
            cbxDCs.Checked = False
            cbxPorts.Checked = False

            cbxVehicles.Checked = False
            cbxCustomers.Checked = False

            cbxXdock.Checked = False
            cbxIntermodal.Checked = False

            ModelerToolStripMenuItem_Click()

            Dim intZero As Integer = 0
            ' btnMapSCM_Display(0) runs both before and after DesignCenter_Show_Settings, so the
            ' map view is set again after that routine's Show action.
            btnMapSCM_Display(intZero)
            DesignCenter_Show_Settings(True)
            grpSolution.Visible = False
            lbxProjects.Visible = False

            grpDistModel.Visible = False
            btnmapsleft.Visible = True

            btnMapsRight.Visible = False
            intZero = 0
            btnMapSCM_Display(intZero)
            lblSCMHint.Visible = True
            RadInbXDock.Visible = False
            RadOutbXDock.Visible = False
            txtModeler.Visible = True
            btnPrevDemo.Visible = True
            btnNextDemo.Visible = True


        ElseIf lblShow_DesignCenter = "Sourcing" Then
            ' Each click flips the flag and the button colour between two states and posts the
            ' matching status message; nothing else on the form changes here.
            If mUseSelectedSitesAsCandidateDCs Then
                mUseSelectedSitesAsCandidateDCs = False
                btnSelectedSitesAreStartingPoints.BackColor = Color.WhiteSmoke
                tsCurrentSolutionText("Msg", "                                                  Msg: 'Selected' DCs will be included in the model . . . . . NEXT  select one of the Network Distribution Models and Optimize.")
            Else
                mUseSelectedSitesAsCandidateDCs = True
                btnSelectedSitesAreStartingPoints.BackColor = Background_Color_Lime_or_Cyan
                tsCurrentSolutionText("Msg", "                                                  Msg: 'Selected' DCs will be used as Starting Points in the model . . . . . NEXT  select one of the Network Distribution Models and Optimize.")
            End If

        Else
            Menu_Items()

            TrackBar3.Focus()
            DesignCenter_Show_Settings(True)
            grpSolution.Visible = False
            lbxProjects.Visible = False

            grpDistModel.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' SelectDCsON is True only while pnlLogixDesign_SelectDCs runs from a double-click, and is
    ''' reset to False as soon as it returns.
    ''' </summary>
    Private Sub pnlLogixDesign_Whatif_DoubleClick(sender As Object, e As EventArgs) Handles pnlLogixDesign_LogixAI.DoubleClick ' now select DCs

        SelectDCsON = True
        Me.pnlLogixDesign_SelectDCs()
        SelectDCsON = False
    End Sub
    ''' <summary>
    ''' Dispatches on lblShow_DesignCenter like the Show handler. The Sourcing, Service and
    ''' GeocodeDB branches toggle cross-docking, open the what-if analysis control, or set up
    ''' supplier entry. Any other value goes to DC selection.
    ''' </summary>
    Private Sub pnlLogixDesign_Whatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlLogixDesign_LogixAI.Click, btnLogixDesign_NotUsed.Click ' now turned on Customerson and cross dock
        Dim bValue As Boolean = True

        If lblShow_DesignCenter = "Customers" Then

            Me.radDataMgmt.PerformClick()
            ' addsiteType is a form field, so the value 2 stays set after AddTypes returns.
            addsiteType = 2 'belongs to CustomerOn flag add sales for Marketing
            AddTypes(addsiteType)
        ElseIf lblShow_DesignCenter = "Sourcing" Then
            ' Cross-dock toggling needs the supply-chain toolbar button to be enabled and the
            ' premium menu item to carry one of three exact captions; otherwise only a message box
            ' appears.
            If TSBSupplyChainOptimization.Enabled = True And (PremiumToolStripMenuItem.Text = "ProLogix Manufacturing and Suppliers" Or PremiumToolStripMenuItem.Text = "ProLogix All Features" Or PremiumToolStripMenuItem.Text = "Premium Version") Then
                If TSBCrossDock.Visible Then
                    TSBCrossDock.PerformClick()
                Else
                    TSBCrossDock.Visible = True
                    TSBCrossDock.PerformClick()
                    TSBCrossDock.Visible = False
                End If

                ' HubandSpokeOn is read after the click, so the chosen picture reflects the state
                ' the cross-dock handler has just set.
                If HubandSpokeOn Then ' flag still on
                    strfile = "cross dock ON.png"
                Else
                    strfile = "cross dock OFF.png"
                End If
                ' The old background image is kept so it can be disposed once replaced. If no
                ' picture file is found, the panel keeps that image and it is not disposed.
                Dim imgPrevious As Image = pnlLogixDesign_LogixAI.BackgroundImage
                If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                    pnlLogixDesign_LogixAI.BackgroundImage = System.Drawing.Bitmap.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                    pnlLogixDesign_LogixAI.BackgroundImage = System.Drawing.Bitmap.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                    pnlLogixDesign_LogixAI.BackgroundImage = System.Drawing.Bitmap.FromFile(FilePath & FilePathFolder & "Data\" & strfile)
                End If
                If imgPrevious IsNot Nothing AndAlso imgPrevious IsNot pnlLogixDesign_LogixAI.BackgroundImage Then imgPrevious.Dispose()
            Else
                System.Windows.Forms.MessageBox.Show("Please call Telvaren Solutions to upgrade your system.", "Sourcing Optimization required to access this feature.")
            End If


        ElseIf lblShow_DesignCenter = "Service" Then

            ' Both branches run the same sequence, except that a new WhatifAnalysis is created
            ' first when none exists. The toolbar button is hidden only in the branch that reuses
            ' an existing control.
            If Not (objWhatifAnalysis Is Nothing) Then
                WhatIfAnalysis()

                ' objSiteDetails and objLSWebBrowser are taken off pnlMain and released before the
                ' analysis control is added and docked to fill the panel.
                If pnlMain.Controls.Contains(objSiteDetails) Then ' avoid 'Insertat' out of range error

                    pnlMain.Controls.Remove(objSiteDetails)
                    objSiteDetails = Nothing
                End If

                If Not (objLSWebBrowser Is Nothing) Then
                    pnlMain.Controls.Remove(objLSWebBrowser)
                    objLSWebBrowser = Nothing
                End If

                If Not (objWhatifAnalysis Is Nothing) Then
                    objWhatifAnalysis.AddMode = True 'from toolstrip
                    pnlMain.Controls.Add(objWhatifAnalysis)

                    objWhatifAnalysis.Dock = DockStyle.Fill
                End If
                ' Project titles containing "Demo" or "How" open tab 0 with all DCs shown, and so
                ' does any non-European region. Any checked European region radio opens tab 4 and
                ' loads European DCs instead.
                If tbxProjectTitle.Text.Contains("Demo") Or tbxProjectTitle.Text.Contains("How") Then

                    objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(0)
                    objWhatifAnalysis.btnShowAllDCs.PerformClick()
                ElseIf radGeocodeDB_Europe.Checked Or radGeocodeDB_France.Checked Or radGeocodeDB_Germany.Checked Or radGeocodeDB_Italy.Checked Or radGeocodeDB_Spain.Checked Or radGeocodeDB_Romania.Checked Then

                    objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(4)
                    objWhatifAnalysis.LoadEuropeanDCs.PerformClick()
                Else 'all customers

                    objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(0)
                    objWhatifAnalysis.btnShowAllDCs.PerformClick()

                End If
                TSBWhatIfAnalysis.Visible = False
            Else
                objWhatifAnalysis = New WhatifAnalysis
                WhatIfAnalysis() 'added to see if in LogixAI with select Show in this new version to include WhatifAnalysis

                If pnlMain.Controls.Contains(objSiteDetails) Then ' avoid 'Insertat' out of range error

                    pnlMain.Controls.Remove(objSiteDetails)
                    objSiteDetails = Nothing
                End If
                If Not (objLSWebBrowser Is Nothing) Then
                    pnlMain.Controls.Remove(objLSWebBrowser)
                    objLSWebBrowser = Nothing
                End If
                If Not (objWhatifAnalysis Is Nothing) Then
                    objWhatifAnalysis.AddMode = True 'from toolstrip
                    pnlMain.Controls.Add(objWhatifAnalysis)
                    objWhatifAnalysis.Dock = DockStyle.Fill
                End If
                If tbxProjectTitle.Text.Contains("Demo") Or tbxProjectTitle.Text.Contains("How") Then
                    objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(0)
                    objWhatifAnalysis.btnShowAllDCs.PerformClick()
                ElseIf radGeocodeDB_Europe.Checked Or radGeocodeDB_France.Checked Or radGeocodeDB_Germany.Checked Or radGeocodeDB_Italy.Checked Or radGeocodeDB_Spain.Checked Or radGeocodeDB_Romania.Checked Then

                    objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(4)
                    objWhatifAnalysis.LoadEuropeanDCs.PerformClick()

                Else 'all customers

                    objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(0)
                    objWhatifAnalysis.btnShowAllDCs.PerformClick()
                End If
            End If

        ElseIf lblShow_DesignCenter = "GeocodeDB" Then

            ' Records whether the first display object is selected so the selection can be
            ' restored after the display routines run. The restore step only re-selects it; it
            ' never deselects it.
            If cbxDisplayObjects.GetSelected(0) Then bValue = True Else bValue = False
            pnlModeler.Visible = False
            pnlDisplayParameters.Visible = False
            txtProject.Visible = False
            lblOptimizingYourSupplyChain.Visible = False
            lblGettingStarted.Visible = False

            PBGreenfield.Visible = False
            PBProximity.Visible = False
            PBMaps.Visible = False
            PBAnalytics.Visible = False
            PBCharts.Visible = False
            llblOptimize.Visible = False
            ' Unlike the Show handler, only the supplier label is shown and only the supplier box
            ' is checked, which sets the map up for supplier entry.
            lblSuppliers.Visible = True
            lblPorts.Visible = False
            lblWhses.Visible = False
            lblDCs.Visible = False
            lblIntermodals.Visible = False
            lblVehicles.Visible = False
            lblCustomers.Visible = False
            lblCrossDocks.Visible = False
            cbxSuppliers.Checked = True
            cbxPorts.Checked = False

            cbxWhses.Checked = False
            cbxDCs.Checked = False
            cbxPorts.Checked = False

            cbxVehicles.Checked = False
            cbxCustomers.Checked = False

            cbxXdock.Checked = False
            cbxIntermodal.Checked = False

            Dim intZero As Integer = 0
            btnMapSCM_Display(intZero)
            DesignCenter_Show_Settings(True)
            grpSolution.Visible = False
            lbxProjects.Visible = False

            grpDistModel.Visible = False
            btnmapsleft.Visible = True

            btnMapsRight.Visible = False
            intZero = 0
            btnMapSCM_Display(intZero)
            lblSCMHint.Visible = True
            RadInbXDock.Visible = False
            RadOutbXDock.Visible = False
            txtModeler.Visible = True
            btnPrevDemo.Visible = True
            btnNextDemo.Visible = True

            If bValue = True Then cbxDisplayObjects.SetSelected(0, True)
            ' The help text is written into the modeler box only after the map and settings are in
            ' place.
            txtModeler.Text = "HOW TO ADD SUPPLIERS" & vbNewLine &
     "  o Enter Suppliers including Source %, Ship Unit, Mode ..." & vbNewLine &
     "  o Enter Max Quantity to Optimize Inbound or '999999999'" & vbNewLine &
     "  o Enter any Ports or Intermodal Facilities (optional)" & vbNewLine &
     "  o Select 'Inbound Optimization' option to Optimize Sourcing" & vbNewLine &
     "      otherwise, Logix will use Source % to calculate sourcing." & vbNewLine &
     "  o Run Network Optimization."
        Else
            ' Same selection-preserving pattern, applied around DC selection for every other view.
            If cbxDisplayObjects.GetSelected(0) Then bValue = True Else bValue = False

            pnlLogixDesign_SelectDCs()
            If bValue = True Then cbxDisplayObjects.SetSelected(0, True)
        End If


    End Sub
    ''' <summary>
    ''' Fixes the parameter group's size, optionally runs the Show toolbar action, then brings the
    ''' results panel back.
    ''' </summary>
    Private Sub DesignCenter_Show_Settings(boolShowData As Boolean)
        Dim sizeDistribution As Size
        sizeDistribution = New Size(128, 370)
        grpParameters.Size = sizeDistribution

        ' pnlResults is hidden during the Show click, and its earlier visibility is kept to decide
        ' below whether to show it again.
        Dim boolResultsVisible As Boolean = pnlResults.Visible
        pnlResults.Visible = False
        If boolShowData Then
            TSBShow.Visible = True
            ' As with the cross-dock button, TSBShow is made visible only for the PerformClick so
            ' the click is actually raised.
            TSBShow.PerformClick()
            TSBShow.Visible = False

        End If

        ' Results return to the front titled "Model Results" when they were visible before, or
        ' when grpDistModel is hidden. If results were hidden and grpDistModel was already
        ' visible, pnlResults stays hidden.
        If boolResultsVisible Then
            grpDistModel.Visible = True
            pnlResults.Visible = True
            grpDistModel.Text = "Model Results"
            pnlResults.BringToFront()
        ElseIf grpDistModel.Visible = False Then
            grpDistModel.Visible = True
            pnlResults.Visible = True
            grpDistModel.Text = "Model Results"
            pnlResults.BringToFront()
        End If
        pbxModelOptions.Visible = True
    End Sub


End Class
