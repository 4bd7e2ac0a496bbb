' Imports master data by running existing menu commands and buttons, clears region codes on stored
' site records, and opens the what-if analysis panel seeded from the current site list selection.
' Most features are gated by the text of PremiumToolStripMenuItem, which stands in for the active
' edition. The import and refresh paths reuse hidden controls by briefly making them visible,
' because PerformClick raises Click only on an enabled, visible item. The what-if click handler
' must call WhatIfAnalysis before showing the panel, since that routine reads the site list
' selection and then removes the site list from pnlMain.
Imports System.Math
Imports System.Data.SqlServerCe
Imports System.Drawing.Color

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    'PROPERTIES
    'Public Property Analytics As Integer ' duplicate: the full property is declared with the other form properties
    ''' <summary>
    ''' This imports one master data source, chosen by the ticked checkbox and allowed by the
    ''' edition shown in the menu text.
    ''' </summary>
    Private Sub Import_MasterDataTable(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportMasterDataTable.Click
        ' Count is handed to importList in the facility branch and read back afterwards; it starts
        ' at 0 so an import that finds nothing leaves the label at "Not Found".
        Dim Count As Integer = 0
        ' Every failure inside any branch ends in the same generic message box, so the label may
        ' still read "Processing ..." after an error.
        Try

            ' Each branch requires exactly one of the five source checkboxes to be ticked and the
            ' other four clear; any other mix, including none or two ticked, falls through to the
            ' prompt at the end.
            If cbxItemMaster.Checked = True And cbxPCMilerMasterDistanceFile.Checked = False And cbxGoogleDriverDirections.Checked = False And cbxFacilityMasterFile.Checked = False And cbxFreightRateMasterData.Checked = False Then
                'Use menu options to import item master data
                If mPremiumVersion = True Or mProLogix = 9 Or PremiumToolStripMenuItem.Text = "ProLogix Manufacturing and Suppliers" Then

                    lblDataAvailable.Text = "Processing ..."

                    ' The item is enabled first because PerformClick does nothing on a disabled
                    ' menu item.
                    ImportItemMasterToolStripMenuItem.Enabled = True
                    ' ToolStripItem.PerformClick fires only when the item is available, so a
                    ' hidden item is shown for the call and hidden again to restore the menu.
                    If ImportItemMasterToolStripMenuItem.Visible = True Then
                        ImportItemMasterToolStripMenuItem.PerformClick()
                    Else
                        ImportItemMasterToolStripMenuItem.Visible = True
                        ImportItemMasterToolStripMenuItem.PerformClick()
                        ImportItemMasterToolStripMenuItem.Visible = False
                    End If

                    lblDataAvailable.Text = "Completed ..."

                    ' Clears the selection of entry index 3 in the display options list, then
                    ' marks the rate display with "Item*" and the green-or-cyan background so the
                    ' UI shows item data is loaded.
                    cbxDisplayOptions.SetSelected(3, False)
                    lblRates.Text = "Item*"
                    cbxRatesDistances.Checked = True
                    cbxRatesDistances.BackColor = Background_Color_Green_or_Cyan
                    cbxItemMaster.Text = "Item Master ON"
                Else
                    MessageBox.Show("ProLogix for 'Manufacturing and Suppliers' or Full ProLogix Required for Item Master Data.")
                End If
            ElseIf cbxItemMaster.Checked = False And cbxPCMilerMasterDistanceFile.Checked = True And cbxGoogleDriverDirections.Checked = False And cbxFacilityMasterFile.Checked = False And cbxFreightRateMasterData.Checked = False Then
                'Use menu options to import distance data
                If PremiumToolStripMenuItem.Text = "Premium Version" Or PremiumToolStripMenuItem.Text = "ProLogix All Features" Or PremiumToolStripMenuItem.Text = "ProLogix Food Beverage and 3PLs" Or PremiumToolStripMenuItem.Text = "ProLogix Parcel and Express Carriers" Or PremiumToolStripMenuItem.Text = "ProLogix Transport Marketplace" Or PremiumToolStripMenuItem.Text = "ProLogix 3PLs and Logistics" Or PremiumToolStripMenuItem.Text = "ProLogix Private Fleet and Delivery" Then

                    lblDataAvailable.Text = "Processing ..."
                    ' Same enable-then-show pattern as the item import: the hidden menu item must
                    ' be enabled and visible for PerformClick to reach its handler.
                    UploadDistanceMasterDataToolStripMenuItem.Enabled = True

                    If UploadDistanceMasterDataToolStripMenuItem.Visible = True Then
                        UploadDistanceMasterDataToolStripMenuItem.PerformClick()
                    Else
                        UploadDistanceMasterDataToolStripMenuItem.Visible = True
                        UploadDistanceMasterDataToolStripMenuItem.PerformClick()
                        UploadDistanceMasterDataToolStripMenuItem.Visible = False
                    End If

                    ' "Ext*" marks the rates label as using external master data; the freight rate
                    ' branch sets the same marker.
                    lblRates.Text = "Ext*"

                    lblDataAvailable.Text = "Completed ..."
                    cbxPCMilerMasterDistanceFile.Text = "PCMiler/Master Distance Data ON"
                Else
                    MessageBox.Show("Distance Master Data not available. Requires appropriate ProLogix license. Contact Telvaren Solutions.")

                End If


            ElseIf cbxItemMaster.Checked = False And cbxPCMilerMasterDistanceFile.Checked = False And cbxGoogleDriverDirections.Checked = False And cbxFacilityMasterFile.Checked = False And cbxFreightRateMasterData.Checked = True Then
                'Use menu options to import freight rate data
                If PremiumToolStripMenuItem.Text = "Premium Version" Or PremiumToolStripMenuItem.Text = "ProLogix All Features" Or PremiumToolStripMenuItem.Text = "ProLogix Food Beverage and 3PLs" Or PremiumToolStripMenuItem.Text = "ProLogix Parcel and Express Carriers" Or PremiumToolStripMenuItem.Text = "ProLogix Transport Marketplace" Or PremiumToolStripMenuItem.Text = "ProLogix 3PLs and Logistics" Or PremiumToolStripMenuItem.Text = "ProLogix Private Fleet and Delivery" Then

                    lblDataAvailable.Text = "Processing ..."
                    ' Freight rates reuse the external-link upload menu item, toggled visible only
                    ' for the duration of the click.
                    UploadFreightRateMasterDataExtLinkToolStripMenuItem.Enabled = True

                    If UploadFreightRateMasterDataExtLinkToolStripMenuItem.Visible = True Then
                        UploadFreightRateMasterDataExtLinkToolStripMenuItem.PerformClick()
                    Else
                        UploadFreightRateMasterDataExtLinkToolStripMenuItem.Visible = True
                        UploadFreightRateMasterDataExtLinkToolStripMenuItem.PerformClick()
                        UploadFreightRateMasterDataExtLinkToolStripMenuItem.Visible = False
                    End If

                    lblRates.Text = "Ext*"

                    lblDataAvailable.Text = "Completed ..."
                    cbxFreightRateMasterData.Text = "Freight Rate Master Data ON"
                Else
                    MessageBox.Show("Freight Rate Master Data not available. Requires appropriate ProLogix license. Contact Telvaren Solutions.")
                End If

            ElseIf cbxItemMaster.Checked = False And cbxPCMilerMasterDistanceFile.Checked = False And cbxGoogleDriverDirections.Checked = False And cbxFacilityMasterFile.Checked = True And cbxFreightRateMasterData.Checked = False Then

                ' Facility import accepts a narrower set of editions than distances or freight
                ' rates, and shows no message when the edition does not match.
                If PremiumToolStripMenuItem.Text = "Premium Version" Or PremiumToolStripMenuItem.Text = "ProLogix All Features" Or PremiumToolStripMenuItem.Text = "ProLogix Real Estate and eCommerce" Then
                    lblDataAvailable.Text = "Processing ..."
                    ' intCategory selects which site category importList loads: 18 when
                    ' ImportExtendedData is set, otherwise 16.
                    If ImportExtendedData Then
                        intCategory = 18
                    Else
                        intCategory = 16
                    End If
                    ' importList is called directly instead of through a menu click, which is why
                    ' Count can be checked right after it.
                    importList(Count)

                    If Count = 0 Then
                        lblDataAvailable.Text = "Not Found"
                    Else
                        lblDataAvailable.Text = "Completed ..."
                    End If
                End If

            ElseIf cbxItemMaster.Checked = False And cbxPCMilerMasterDistanceFile.Checked = False And cbxGoogleDriverDirections.Checked = True And cbxFacilityMasterFile.Checked = False And cbxFreightRateMasterData.Checked = False Then

                'Google Maps Data Check ---
                If PremiumToolStripMenuItem.Text = "Premium Version" Or PremiumToolStripMenuItem.Text = "ProLogix All Features" Or PremiumToolStripMenuItem.Text = "ProLogix Food Beverage and 3PLs" Or PremiumToolStripMenuItem.Text = "ProLogix Parcel and Express Carriers" Or PremiumToolStripMenuItem.Text = "ProLogix Transport Marketplace" Or PremiumToolStripMenuItem.Text = "ProLogix 3PLs and Logistics" Or PremiumToolStripMenuItem.Text = "ProLogix Private Fleet and Delivery" Then
                    lblDataAvailable.Text = "Importing Data ..."
                    ' btnReadDistance is clicked without a visibility toggle, so this branch
                    ' depends on the button already being visible and enabled.
                    btnReadDistance.PerformClick()

                    lblDataAvailable.Text = "Completed ..."
                Else
                    MessageBox.Show("Requires appropriate ProLogix license. Contact Telvaren Solutions.", "Google Driver Directions and Distance Data not available.")
                End If
            Else
                ' Reached when zero or more than one source checkbox is ticked.
                MessageBox.Show("Select Item, Distance, Facility, Freight Rate OR Google Maps Master File")

            End If

        Catch ex As Exception
            MessageBox.Show("Processing Error. Contact Telvaren Solutions.", "Data Master File Error.")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the region code on SiteLocation rows and writes the changes back through the table
    ''' adapter. With sites selected in the site list only those rows change; with no selection the
    ''' user chooses all or customer-only via a Yes/No/Cancel prompt. Nothing happens when the site
    ''' list panel is not shown. Rows in categories 32 or 33 also get NewSiteName "0", and rows are
    ''' kept rather than deleted.
    ''' </summary>
    Private Sub EraseRegionCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EraseRegionCodeToolStripMenuItem.Click
        ' The whole SiteLocation table is loaded so the changed rows can be saved with a single
        ' Update call.
        Dim SiteLocationTableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDataTable As New Database1DataSet.SiteLocationDataTable
        Dim AnswerI As DialogResult
        Dim iCount As Integer = 0
        Dim strCategory As Integer
        'Fill table
        SiteLocationTableAdapter.Fill(SiteLocationDataTable)

        If pnlMain.Controls.Contains(objSiteList) Then
            If objSiteList.lstSites.SelectedItems.Count > 0 Then
                ' Each table row is compared against each selected site by ID, so the work grows
                ' with rows times selected sites; a row matched by several selected entries is
                ' counted each time.
                For Each item As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows
                    For Each s As Sites In objSiteList.lstSites.SelectedItems
                        If item.ID = s.ID Then
                            item._Region = ""
                            ' Despite its prefix, strCategory holds the integer category read from
                            ' the row's SiteCategories value.
                            strCategory = ReadSiteCategory(item.SiteCategories, "SiteCategories")
                            If strCategory = 32 Or strCategory = 33 Then item.NewSiteName = "0"
                            iCount += 1
                        End If
                    Next
                Next
                ' The count is reported before Update runs, so it reflects rows changed in memory,
                ' not rows confirmed written.
                MessageBox.Show("Updated " + iCount.ToString + " sites.")
                'Rows are not deleted - In this case we merely updating the name in case we need the site again in the future
                SiteLocationTableAdapter.Update(SiteLocationDataTable)

                'REFRESH LIST
                If btnShowList.Text = "Show" Then
                    ' The list is refreshed only when the button reads "Show", using the same
                    ' show-click-hide toggle so a hidden button still fires.
                    If btnShowList.Visible = False Then
                        btnShowList.Visible = True
                        btnShowList.PerformClick()
                        btnShowList.Visible = False
                    Else
                        btnShowList.PerformClick()
                    End If
                End If

            Else    'Must iterate all rows
                ' The default button is the third one (Cancel), so pressing Enter erases nothing.
                AnswerI = MessageBox.Show("Yes - Erase ALL Region Codes?" + vbCrLf + "N0 - Erase only Customer Region Codes?Cancel", "Warning ...", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button3)

                If AnswerI = Windows.Forms.DialogResult.Yes Or AnswerI = Windows.Forms.DialogResult.No Then
                    For Each item As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows
                        strCategory = ReadSiteCategory(item.SiteCategories, "SiteCategories")
                        ' No limits erasing to categories 32 and 33, which the prompt calls
                        ' customer region codes; those rows also get NewSiteName "0".
                        If AnswerI = Windows.Forms.DialogResult.No And (strCategory = 32 Or strCategory = 33) Then
                            item._Region = ""
                            item.NewSiteName = "0"
                            iCount += 1
                        End If
                        If AnswerI = Windows.Forms.DialogResult.Yes Then
                            ' Yes covers categories 2 through 17 plus 32 and 33. For example a row
                            ' in category 10 loses its region but keeps its name, a row in 33
                            ' loses both, and a row in 20 is left unchanged.
                            If (strCategory >= 2 And strCategory <= 17) Or (strCategory = 32 Or strCategory = 33) Then
                                item._Region = ""
                                If strCategory = 32 Or strCategory = 33 Then item.NewSiteName = "0"
                                iCount += 1
                            End If
                        End If
                    Next
                    ' Reached only for Yes or No; Cancel skips the save and the list refresh.
                    MessageBox.Show("Updated " + iCount.ToString + " sites.")
                    'Rows are not deleted - In this case we merely updating the name in case we need the site again in the future
                    SiteLocationTableAdapter.Update(SiteLocationDataTable)
                    'REFRESH LIST
                    If btnShowList.Text = "Show" Then
                        If btnShowList.Visible = False Then
                            btnShowList.Visible = True
                            btnShowList.PerformClick()
                            btnShowList.Visible = False
                        Else
                            btnShowList.PerformClick()
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles both the menu item and the toolbar button, sets up the what-if control, clears other
    ''' overlay panels, and docks the what-if panel into pnlMain on its fourth tab.
    ''' </summary>
    Private Sub WhatIfAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatifAnalysisToolStripMenuItem.Click, TSBWhatIfAnalysis.Click
        ' Must run first: it creates objWhatifAnalysis and reads the site list selection before
        ' removing the list, and it does nothing if the panel is already in pnlMain.
        Call WhatIfAnalysis()
        ' Site details and the web browser are removed and released so only the what-if panel
        ' occupies the main area.
        If pnlMain.Controls.Contains(objSiteDetails) Then
            pnlMain.Controls.Remove(objSiteDetails)
            objSiteDetails = Nothing
        End If
        If objLSWebBrowser IsNot Nothing Then
            pnlMain.Controls.Remove(objLSWebBrowser)
            objLSWebBrowser = Nothing
        End If
        'CREATE WHAT-IF PANEL
        If objWhatifAnalysis IsNot Nothing Then
            ' AddMode is set before the control is added to pnlMain.
            objWhatifAnalysis.AddMode = True
            pnlMain.Controls.Add(objWhatifAnalysis)
            objWhatifAnalysis.Dock = DockStyle.Fill
            ' In front of the start page, whose top item is lblGettingStarted, and behind the overlay panels.
            pnlMain.Controls.SetChildIndex(objWhatifAnalysis, pnlMain.Controls.GetChildIndex(lblGettingStarted))
            ' SelectTab(3) opens the fourth tab of MiscellaneousAnalyses, since tab indexes start
            ' at 0.
            objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(3)

        End If
    End Sub
    ''' <summary>
    ''' Builds a fresh what-if control only when one is not already in pnlMain, passes it the model
    ''' settings, hides the start page controls, disables analysis options for editions without the
    ''' required features, and derives a start and finish site ID from the current site list
    ''' selection.
    ''' </summary>
    Private Sub WhatIfAnalysis()
        'VERIFY WHAT-IF ANALYSIS TABLE IS FILLED
        '---------------------------------------
        If pnlMain.Controls.Contains(objWhatifAnalysis) = False Then
            ' Resets the list button and the current solution IDs so a later list display starts
            ' from a clean state.
            btnShowList.Text = "Show"
            mCurrentSolutionID = 0
            mCurrentSolution = 0

            objWhatifAnalysis = New WhatifAnalysis
            objWhatifAnalysis.strFile = mZipLocDB
            objWhatifAnalysis.setInstallFolder = strInstallFolder
            objWhatifAnalysis.setPopUpWindow = mSiteInformation

            ' The model results, confidence level and service radius are copied in before the
            ' control is shown, so they reflect values at the moment of opening.
            objWhatifAnalysis.ModelResults = SolutionValue

            objWhatifAnalysis.ConfidenceInterval = mConfidenceLevel ' Setup Confidence Interval to run analysis at
            objWhatifAnalysis.SrvMiles = txtSrvRadius.Text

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

            radGeocodeDB_Other.Text = "CANADA" 'Used in whai-if analysis to extract all other facilities in other countries
            'If new what-if analysis yes then uncheck what-if analysis buttons
            If PremiumToolStripMenuItem.Text.Contains("Premium Version") = False And PremiumToolStripMenuItem.Text.Contains("Predictive Analytics") = False Then
                ' Unless the edition text contains either of the two phrases, the EOQ option and
                ' all fifteen demand variance options (five each in the L, H and M groups) are
                ' disabled.
                objWhatifAnalysis.radEOQ.Enabled = False

                objWhatifAnalysis.radL_DemandVarianceA.Enabled = False
                objWhatifAnalysis.radL_DemandVarianceB.Enabled = False
                objWhatifAnalysis.radL_DemandVarianceC.Enabled = False
                objWhatifAnalysis.radL_DemandVarianceD.Enabled = False
                objWhatifAnalysis.radL_DemandVarianceE.Enabled = False

                objWhatifAnalysis.radH_DemandVarianceA.Enabled = False
                objWhatifAnalysis.radH_DemandVarianceB.Enabled = False
                objWhatifAnalysis.radH_DemandVarianceC.Enabled = False
                objWhatifAnalysis.radH_DemandVarianceD.Enabled = False
                objWhatifAnalysis.radH_DemandVarianceE.Enabled = False

                objWhatifAnalysis.radM_DemandVarianceA.Enabled = False
                objWhatifAnalysis.radM_DemandVarianceB.Enabled = False
                objWhatifAnalysis.radM_DemandVarianceC.Enabled = False
                objWhatifAnalysis.radM_DemandVarianceD.Enabled = False
                objWhatifAnalysis.radM_DemandVarianceE.Enabled = False
            End If

            'DETERMINE CATEGORY TO SELECT START, FINISH AND LOAD TO WHAT-IF GRID
            '-------------------------------------------------------------------
            Dim iCategory As Integer
            Dim iStart As Integer
            Dim iFinish As Integer
            ' iCategory stays 0 when the site list is absent or nothing is selected; in that case
            ' no start or finish is sent to the what-if control.
            If pnlMain.Controls.Contains(objSiteList) Then
                'GET CATEGORY
                If objSiteList.lstSites.SelectedItems.Count > 0 Then
                    For Each s As Sites In objSiteList.lstSites.SelectedItems
                        ' Only the first selected site sets the category; Exit For stops after it.
                        iCategory = ReadSiteCategory(s.SiteCategories, "SiteCategories")
                        Exit For
                    Next
                End If

                'CONVERT SOURCE CATEGORY TO COMPARABLE TARGET EG CUSTOMER TO PROSPECT
                If iCategory = 3 Then
                    ' Odd categories from 3 to 29, and 33, map down to the even category just
                    ' below, so each pair is treated as one group; even values and 31 pass through
                    ' unchanged.
                    iCategory = 2
                ElseIf iCategory = 5 Then
                    iCategory = 4
                ElseIf iCategory = 7 Then
                    iCategory = 6
                ElseIf iCategory = 9 Then
                    iCategory = 8
                ElseIf iCategory = 11 Then
                    iCategory = 10
                ElseIf iCategory = 13 Then
                    iCategory = 12
                ElseIf iCategory = 15 Then
                    iCategory = 14
                ElseIf iCategory = 17 Then
                    iCategory = 16
                ElseIf iCategory = 19 Then
                    iCategory = 18
                ElseIf iCategory = 21 Then
                    iCategory = 20
                ElseIf iCategory = 23 Then
                    iCategory = 22
                ElseIf iCategory = 25 Then
                    iCategory = 24
                ElseIf iCategory = 27 Then
                    iCategory = 26
                ElseIf iCategory = 29 Then
                    iCategory = 28
                ElseIf iCategory = 33 Then
                    iCategory = 32
                End If
                '--------------------------

                Dim iStart2 As Integer
                Dim iFinish2 As Integer
                Dim i As Integer
                If pnlMain.Controls.Contains(objSiteList) Then
                    If objSiteList.lstSites.SelectedItems.Count > 0 Then
                        ' 0 marks "no start found yet", and later sites only move the finish ID.
                        iStart2 = 0
                        For Each s As Sites In objSiteList.lstSites.SelectedItems
                            i = ReadSiteCategory(s.SiteCategories, "SiteCategories")

                            ' A site matches when its category is the even base value or the odd
                            ' value above it. For example, selected IDs 12 (category 5), 40
                            ' (category 3) and 57 (category 4) give iCategory 4, so 12 starts the
                            ' range, 40 is skipped and 57 becomes the finish.
                            If i = iCategory Or i = iCategory + 1 Then
                                If iStart2 <> 0 Then
                                    iFinish2 = s.ID
                                End If

                                If iStart2 = 0 Then
                                    iStart2 = s.ID
                                    iFinish2 = s.ID
                                End If
                                ' With a single selected site, start and finish are the same ID.
                                If objSiteList.lstSites.SelectedItems.Count = 1 Then
                                    iFinish2 = iStart2
                                    Exit For
                                End If
                            End If
                        Next
                        iStart = iStart2
                        iFinish = iFinish2

                        objWhatifAnalysis.SelectedItems_Start = iStart
                        objWhatifAnalysis.SelectedItems_Finish = iFinish
                    End If
                    ' The site list is removed and released even when nothing was selected, which
                    ' is why the click handler must call this routine before showing the what-if
                    ' panel.
                    pnlMain.Controls.Remove(objSiteList)
                    objSiteList = Nothing
                End If
            End If
        End If
    End Sub

End Class
