' Handlers on the main form that write a region code into site location records and that turn
' route, fleet and hours-of-service inputs into form-level fields. The region copy loads the
' SiteLocation table through typed table adapters, picks rows by the sites selected in the site
' list, by an ID range with a category pair, or by category and the search name, writes the
' region, saves with the adapter's Update, and then rebuilds the list by clicking btnShowList. The
' parameter handlers parse text on each change into fields such as mMaxWaitTime and mTLFleet that
' other code on the form reads. The sort menu items all pass a column key to DataSort.
Imports System.Data.SqlServerCe
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports Fendavik._0.Log1
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region " Copy Region - Selected Sites Only 04/17/12 "

    ''' <summary>
    ''' Copies the region in CopyRegionCodeName to site rows and reports how many rows it changed.
    ''' With exactly two sites selected the user may pick Yes for every site between their IDs or No
    ''' for only the selected sites. With one or more than two selected, only the selected-sites
    ''' path is offered. With none selected it works on all customers by category. The result is
    ''' always announced, so "Updated 0 records." also appears when the list is not shown or the
    ''' user cancels.
    ''' </summary>
    Private Sub btnCopyRegionCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyRegionToSelectedSitesOnlyToolStripMenuItem.Click
        ' Makes sure the "Enter a Region Code" prompt appears at most once per loop instead of
        ' once per row.
        Dim mErrorCntr As Boolean = False

        ' Two adapter and table pairs load the same table: dt/objData serves the no-selection
        ' path, and dta0/objData0 serves both selection paths. Each pair is saved only through its
        ' own adapter.
        Dim dt As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim objData As New Database1DataSet.SiteLocationDataTable
        Dim dta0 As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim objData0 As New Database1DataSet.SiteLocationDataTable
        dta0.Fill(objData0)

        Dim mSiteNameLow As Integer
        Dim mSiteNameHigh As Integer
        Dim mCategory0 As Integer
        Dim mRecordsUpdated As Integer = 0

        Dim mMessage As String, mMsg As Integer
        mMessage = ""

        dt.Fill(objData)

        If pnlMain.Controls.Contains(objSiteList) Then
            If objSiteList.lstSites.SelectedItems.Count > 0 Then      'There are multiple Sites selected
                ' A range needs two endpoints, so the three-button dialog appears only for exactly
                ' two selections.
                If objSiteList.lstSites.SelectedItems.Count = 1 Or objSiteList.lstSites.SelectedItems.Count > 2 Then
                    mMsg = MessageBox.Show("Copy 'Region' for all these site(s)?", mMessage & "Region Copy Notification", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2)
                    ' Remaps the Yes/No answer onto the codes used below: No becomes Cancel so
                    ' nothing is done, and Yes becomes No so it takes the selected-sites path.
                    If mMsg = vbNo Then mMsg = vbCancel
                    If mMsg = vbYes Then mMsg = vbNo
                Else
                    mMsg = MessageBox.Show("Yes - Copy 'Region' for all sites in this range?  No - Copy 'Region' for only 'Selected' sites?  Cancel?", mMessage & "Copy Region Notification", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button3)
                End If
                If mMsg = vbNo Then
                    mErrorCntr = False
                    ' Checks every table row against every selected site by ID, so the work is
                    ' rows times selections.
                    For Each xrow As Database1DataSet.SiteLocationRow In objData0.Rows
                        For Each objSite As Sites In objSiteList.lstSites.SelectedItems
                            If xrow.ID = objSite.ID Then
                                mCategory0 = ReadSiteCategory(xrow.SiteCategories, "SiteCategories")
                                ' Any text other than the placeholder is written, including an
                                ' empty string. An empty string clears the region, and for
                                ' category 32 or 33 it also sets NewSiteName to "0".
                                If CopyRegionCodeName.Text <> "-- Enter Region Code --" Then
                                    xrow._Region = CopyRegionCodeName.Text
                                    If (mCategory0 = 32 Or mCategory0 = 33) And CopyRegionCodeName.Text = "" Then xrow.NewSiteName = "0"
                                    mRecordsUpdated += 1
                                ElseIf (CopyRegionCodeName.Text = "" Or CopyRegionCodeName.Text = "-- Enter Region Code --") And Not String.IsNullOrEmpty(mCurrentDisplayRegion) And Not String.IsNullOrWhiteSpace(mCurrentDisplayRegion) And mCurrentDisplayRegion <> "" Then
                                    xrow._Region = mCurrentDisplayRegion.Trim
                                    mRecordsUpdated += 1
                                Else
                                    If Not mErrorCntr Then MessageBox.Show("Enter a Region Code")
                                    mErrorCntr = True
                                End If
                            End If
                        Next
                    Next
                    ' Saves all row changes in one batch; nothing is written until this call.
                    dta0.Update(objData0)
                    If pnlMain.Controls.Contains(objSiteList) Then
                        ' Drops the list control and clicks btnShowList to build a fresh one from
                        ' the saved data. PerformClick raises Click only when the button can be
                        ' selected, so a hidden button is made visible for the click and then
                        ' hidden again.
                        pnlMain.Controls.Remove(objSiteList)
                        objSiteList = Nothing
                        If Not btnShowList.Visible Then
                            btnShowList.Visible = True
                            btnShowList.PerformClick()
                            btnShowList.Visible = False
                        Else
                            btnShowList.PerformClick()
                        End If

                    End If
                ElseIf mMsg = vbYes Then
                    ' The first selected item fixes the low ID and the category; each later item
                    ' overwrites the high ID. With selections 40 then 25, low is 40 and high is
                    ' 25.
                    mCategory0 = 0
                    For Each objRecord As Sites In objSiteList.lstSites.SelectedItems
                        'Find Range of Site Names
                        If mSiteNameLow <> 0 Then mSiteNameHigh = objRecord.ID
                        If mSiteNameLow = 0 Then
                            mSiteNameLow = objRecord.ID
                            mCategory0 = ReadSiteCategory(objRecord.SiteCategories, "SiteCategories")
                        End If
                        If objSiteList.lstSites.SelectedItems.Count = 1 Then
                            mSiteNameHigh = mSiteNameLow
                            Exit For
                        End If
                    Next
                    ' Rounds an odd category down to even so that both members of a pair match.
                    ' For example, 33 becomes 32, and rows in category 32 or 33 are then updated.
                    If mCategory0 > 0 And mCategory0 Mod 2 <> 0 Then
                        mCategory0 -= 1
                    End If
                    mErrorCntr = False
                    For Each xrow As Database1DataSet.SiteLocationRow In objData0.Rows
                        Dim mNewID As Integer = xrow.ID
                        Dim mCategory As Integer = ReadSiteCategory(xrow.SiteCategories, "SiteCategories")
                        ' When the first selection has the lower ID, rows whose ID is from low to
                        ' high and whose category is in the pair are updated.
                        If mSiteNameLow <= mSiteNameHigh Then     'Going down
                            If xrow.ID >= mSiteNameLow And xrow.ID <= mSiteNameHigh AndAlso (mCategory = mCategory0 Or mCategory = mCategory0 + 1) Then
                                If CopyRegionCodeName.Text <> "-- Enter Region Code --" Then
                                    xrow._Region = CopyRegionCodeName.Text
                                    If (mCategory = 32 Or mCategory = 33) And CopyRegionCodeName.Text = "" Then xrow.NewSiteName = "0"
                                    mRecordsUpdated += 1
                                ElseIf Not String.IsNullOrEmpty(mCurrentDisplayRegion) And Not String.IsNullOrWhiteSpace(mCurrentDisplayRegion) And mCurrentDisplayRegion <> "" Then
                                    xrow._Region = mCurrentDisplayRegion.Trim
                                    mRecordsUpdated += 1
                                Else
                                    If Not mErrorCntr Then MessageBox.Show("Enter a Region Code.")
                                    mErrorCntr = True
                                End If
                            End If
                            ' Stops at the first row past the high ID. This gives the full range
                            ' only if rows come in ascending ID order.
                            If mNewID > mSiteNameHigh Then Exit For
                        Else
                            ' When the first selection has the higher ID the bounds swap roles.
                            ' With low 40 and high 25, rows with IDs 25 to 40 qualify, and the
                            ' loop stops at the first row above 40.
                            If xrow.ID <= mSiteNameLow And xrow.ID >= mSiteNameHigh AndAlso (mCategory = mCategory0 Or mCategory = mCategory0 + 1) Then

                                If CopyRegionCodeName.Text <> "-- Enter Region Code --" Then
                                    xrow._Region = CopyRegionCodeName.Text
                                    If (mCategory = 32 Or mCategory = 33) And CopyRegionCodeName.Text = "" Then xrow.NewSiteName = "0"
                                    mRecordsUpdated += 1
                                ElseIf Not String.IsNullOrEmpty(mCurrentDisplayRegion) And Not String.IsNullOrWhiteSpace(mCurrentDisplayRegion) And mCurrentDisplayRegion <> "" Then
                                    xrow._Region = mCurrentDisplayRegion.Trim
                                    mRecordsUpdated += 1
                                Else
                                    If Not mErrorCntr Then MessageBox.Show("Enter a Region Code.")
                                    mErrorCntr = True
                                End If
                            End If

                            If mNewID > mSiteNameLow Then Exit For
                        End If
                    Next
                    dta0.Update(objData0)
                End If
                ' Runs after every outcome of the dialogs, Cancel included.
                radDataMgmt.Checked = True

                ' Refreshes the list for the range and Cancel outcomes. After the selected-sites
                ' path objSiteList is already Nothing, so Contains is false and the list is not
                ' rebuilt twice.
                If pnlMain.Controls.Contains(objSiteList) Then
                    pnlMain.Controls.Remove(objSiteList)
                    objSiteList = Nothing
                    If Not btnShowList.Visible Then
                        btnShowList.Visible = True
                        btnShowList.PerformClick()
                        btnShowList.Visible = False
                    Else
                        btnShowList.PerformClick()
                    End If
                End If
            Else    'Off Optimize Population
                ' No sites are selected. Yes limits the copy to category 33 rows and No takes rows
                ' in category 32 or 33; Cancel changes nothing.
                mMsg = MessageBox.Show("Yes - Copy 'Region' for all Customers marked as 'Selected'?" & vbCrLf & " No - Copy 'Region' for all Customers?" & vbCrLf & "  Cancel", mMessage & "Region Copy Notification", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If mMsg = vbYes Or mMsg = vbNo Then
                    For Each row As Database1DataSet.SiteLocationRow In objData.Rows
                        mCategory0 = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                        If (mMsg = vbYes And mCategory0 = 33) Or (mMsg = vbNo And (mCategory0 = 32 Or mCategory0 = 33)) Then
                            ' An empty or unset search name, or the search box's placeholder text,
                            ' matches every row. Any other name matches rows whose SiteName
                            ' contains it, ignoring case and outer spaces.
                            If String.IsNullOrEmpty(mName) Then mName = ""
                            If (mName = "" Or mName = "Search (Ctrl+F)" Or (mName <> "" And row.SiteName.Trim.ToLower.Contains(mName.Trim.ToLower))) Then
                                If CopyRegionCodeName.Text <> "-- Enter Region Code --" Then
                                    row._Region = CopyRegionCodeName.Text
                                    If (mCategory0 = 32 Or mCategory0 = 33) And CopyRegionCodeName.Text = "" Then row.NewSiteName = "0"
                                    mRecordsUpdated += 1
                                ElseIf Not String.IsNullOrEmpty(mCurrentDisplayRegion) And Not String.IsNullOrWhiteSpace(mCurrentDisplayRegion) And mCurrentDisplayRegion <> "" Then
                                    row._Region = mCurrentDisplayRegion.Trim
                                    mRecordsUpdated += 1
                                Else
                                    If Not mErrorCntr Then MessageBox.Show("Enter a Region Code.")
                                    mErrorCntr = True
                                End If
                            End If
                        End If
                    Next
                    ' Saves this path's changes through dt, the adapter that filled objData.
                    dt.Update(objData)
                    radDataMgmt.Checked = True

                    If pnlMain.Controls.Contains(objSiteList) Then
                        pnlMain.Controls.Remove(objSiteList)
                        objSiteList = Nothing
                        If Not btnShowList.Visible Then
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

        MessageBox.Show("Updated " & mRecordsUpdated.ToString & " records.")

        ' Releases dt and clears the references to it and its table. dta0 is not touched here.
        If Not dt Is Nothing Then
            dt.Dispose()
            dt.Connection.Close()
            dt = Nothing
            objData = Nothing
        End If

    End Sub
#End Region
    ''' <summary>
    ''' Clears the placeholder on the first click so that typed text replaces it. After this, an
    ''' empty box means "clear the region" rather than "use the current display region".
    ''' </summary>
    Private Sub CopyRegionCodeName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyRegionCodeName.Click
        CopyRegionCodeName.Text = ""
    End Sub
    Private Sub lblDisplayProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDisplayProduct.Click
        txtDisplayProduct.Text = ""
        txtDisplayProduct.Focus()
    End Sub
    ''' <summary>
    ''' Shows or hides the five group checkboxes together, using cbx1's visibility as the state for
    ''' all of them.
    ''' </summary>
    Private Sub lblDisplayGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDisplayGroup.Click   ' 11/4/13
        If cbx1.Visible Then
            cbx1.Visible = False
            cbx2.Visible = False
            cbx3.Visible = False
            cbx4.Visible = False
            cbx5.Visible = False
        Else
            cbx1.Visible = True
            cbx2.Visible = True
            cbx3.Visible = True
            cbx4.Visible = True
            cbx5.Visible = True
        End If
    End Sub
    Private Sub cbxSplitORConsolidateLoads_mousehover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxSplitORConsolidateLoads.MouseHover
        ' Uses the status text to remind the user that this option takes effect only after a fleet
        ' optimization run.
        tsCurrentSolutionText("Msg", "                                                  Msg   >  >  >    You must run Fleet Optimization 'Opt Fleet' in order for this option to take effect.")
    End Sub

#Region " Mouse Hover Functions "

    Private Sub lblDisplayRegion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDisplayRegion.Click
        txtDisplayRegion.Text = ""
        txtDisplayRegion.Focus()
    End Sub
    Private Sub lblNoSites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNoSites.Click
        txtNumberSites.Text = ""
        txtNumberSites.Focus()
    End Sub
    ''' <summary>
    ''' Keeps the radius text if it is a number or a pair of numbers around a colon, and otherwise
    ''' clears it; either way the box gets focus. For example, "12:30" is kept and "12:x" is
    ''' cleared.
    ''' </summary>
    Private Sub lblMaxSrvRadius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMaxSrvRadius.Click
        If IsNumeric(txtSrvRadius.Text) Then
            txtSrvRadius.Focus()
        ElseIf txtSrvRadius.Text.Contains(":") Then
            ' Remove drops everything from the first colon onward, leaving the part before it, and
            ' Substring takes the part after it. Both parts must pass IsNumeric.
            If IsNumeric(txtSrvRadius.Text.Trim.Remove(txtSrvRadius.Text.Trim.IndexOf(":"c))) And IsNumeric(txtSrvRadius.Text.Trim.Substring(txtSrvRadius.Text.Trim.IndexOf(":") + 1)) Then
                txtSrvRadius.Focus()
            Else
                txtSrvRadius.Text = ""
                txtSrvRadius.Focus()
            End If
        Else
            txtSrvRadius.Text = ""
            txtSrvRadius.Focus()
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Flips mHighlightedDC before the dialog, so it changes even when the user cancels. The dialog
    ''' offered depends on whether the site list has a highlighted DC.
    ''' </summary>
    Private Sub btnHighlightedDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectDCsCustomersInTheCurrentSolutionToolStripMenuItem.Click
        Dim mMsgText As String
        Dim result As Integer

        If mHighlightedDC Then
            mHighlightedDC = False
        Else
            mHighlightedDC = True
        End If

        If String.IsNullOrEmpty(objSiteList.SelectedDC) Then
            mMsgText = "not a match"
        Else
            mMsgText = objSiteList.SelectedDC
        End If

        If mMsgText = "not a match" Then
            ' Without a highlighted DC, Yes selects customers and DCs in the current solution
            ' (argument 1) and No selects DCs only (argument 0).
            result = MessageBox.Show("Yes - 'Select' Customers and DCs" & vbCrLf & "No - 'Select' DCs only" & vbCrLf & "Cancel", "Selection Options for the Current Solution?", MessageBoxButtons.YesNoCancel)
            Dim x As Integer
            If result = vbYes Then
                x = 1
                SelectAllCustomersandDCsinCurrentSolution(x)
            ElseIf result = vbNo Then
                x = 0
                SelectAllCustomersandDCsinCurrentSolution(x)
            End If
        Else
            ' With a highlighted DC, Yes selects that DC's customers and No unselects them.
            result = MessageBox.Show("Yes - Select Customers for Highlighted DC only" & vbCrLf & "No - UnSelect Customers for Highlighted DC" & vbCrLf & "Cancel - Exit", "Selection Options for the Current Solution?", MessageBoxButtons.YesNoCancel)
            If result = vbYes Then
                SelectCustomersforHighlightedDCsOnly(True)
            ElseIf result = vbNo Then
                SelectCustomersforHighlightedDCsOnly(False)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Closes the display parameters panel, copies the iterations and project title into their
    ''' labels, and redraws the listing by clicking btnShowList when refresh is on.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        If DisplayItemsOpen = True Then
            llblCurrentProject.Visible = True
            llblDemo.Visible = True
            llblNew.Visible = True
            llblRecentProject.Visible = True
            RadOptimizeNext.Visible = True
        End If
        lblIterations.Text = txtOptIterations.Text
        pnlDisplayParameters.Visible = False

        lblCountDescription.Visible = False
        ' The project title is copied to the login form only when it is not empty, so an empty box
        ' keeps the previous name.
        If tbxProjectTitle.Text <> "" Then Login.txtProjectName.Text = tbxProjectTitle.Text
        If mRefreshListingON = True Then
            ' re-display Data using new display parameters
            If btnShowList.Text <> "Optimize" Then
                If Not btnShowList.Visible Then   'Show button is invisible
                    btnShowList.Visible = True
                    btnShowList.PerformClick()
                    btnShowList.Visible = False
                Else
                    btnShowList.PerformClick()
                End If

            Else
                ' only used if using Refresh Listing ON and the optimize button is on screen.
            End If
        Else
            MessageBox.Show("Refresh Listing is OFF")
        End If
    End Sub

    ''' <summary>
    ''' Hides the modeler panel while the modeler is rerun, with SCM_Apply set to True for the
    ''' length of the run so the called code can tell it comes from Apply.
    ''' </summary>
    Private Sub btnSCModelerApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSCModelerApply.Click
        pnlModeler.Visible = False
        ModelerVisible = False

        txtModeler.Text = ""
        SCM_Apply = True
        ' Resets the show button text, the list's select button and the current solution to 0
        ' before the modeler menu code runs.
        btnShowList.Text = "Show"
        objSiteList.btnSelect.Visible = False
        mCurrentSolution = 0

        ModelerToolStripMenuItem_Click()

        Dim mShowError As Boolean
        ' SCModeler_Show runs only if mShowError is still False after SCModelerCount.
        SCModelerCount(mShowError)
        If mShowError = False Then SCModeler_Show()
        SCM_Apply = False

        pnlModeler.Visible = True
        ModelerVisible = True
    End Sub

    ''' <summary>
    ''' Maps the checked radio to mTLFleet 1, 2 or 3 and updates the two labels. The handler reads
    ''' the radios' state, not the sender, so it gives the same result when both the unchecked and
    ''' the checked radio raise CheckedChanged. Leaving lbl_ORM also runs it, which restores the
    ''' instructions for the current choice.
    ''' </summary>
    Private Sub Fleet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFTLFleet.CheckedChanged, radLTLFleet.CheckedChanged, radFT_LTLFleet.CheckedChanged, lbl_ORM.MouseLeave

        If radFTLFleet.Checked = True Then
            mTLFleet = 1 ' NonProrated: (Shipment weight is adjusted up to full truckload quantities). Use this algorithm when shipment's average quantity shipped is equal or greater than 1 truckload. Use when using User-Defined Routes w/Fixed Stops. Use with Network Flow Optimization, Fleet Optimization and Route Optimization.  Not recommended for Modeler when created routes are appended to The Current Solution
            lblFTorLTL.Text = "FT  ON"
            lbl_RoutingInstructions.Text = "NonProrated (FT) - Shipment weight is adjusted up to full truckload quantities." & vbCrLf & vbCrLf & "Use this algorithm when ship unit Is full truckload Or Using a Private Fleet To compute cost per mile per full truckload."
        ElseIf radLTLFleet.Checked = True Then
            mTLFleet = 2 'Prorated: (Shipment weight is prorated in relation to the user-entered shipping unit. The quantity shipped is less than the user-entered shipping unit.) Use this algorithm when user wants to pro-rate the full truckload cost for each customer location.
            lblFTorLTL.Text = "LTL On"
            lbl_RoutingInstructions.Text = "Prorated (LTL/TL) - Shipment weight is prorated in relation to the user-entered ship unit when using this algorithm." & vbCrLf & vbCrLf & "Use this algorithm when prorating the cost for each shipment in relation to a full truckload Or ship unit."
        ElseIf radFT_LTLFleet.Checked = True Then
            mTLFleet = 3 'Consolidation: (Consolidates cost for component items that makeup the full truckload. Sets minimum drop weights for each customer during optimization.) Set 'Adjusted Load Factor' Percentage to the average load utilization acheived due to load consolidation.
            lblFTorLTL.Text = "LTL/FT"
            lbl_RoutingInstructions.Text = "Consolidated (LTL/FT) - Set 'Adjusted Load Factor' Percentage to the average load utilization acheived due to load consolidation." & vbCrLf & vbCrLf & "Use this algorithm and user-entered LTL/TL rates to compute adjusted weight break factors and transport cost using Fixed Transport Rates" & vbCrLf & " per Stop OR without LTL/TL rates if the Fixed Rate is per Route."
        End If
    End Sub

    Private Sub gbxRouteParameters_mousehover(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbxRouteParameters.MouseHover
        ' Shows a summary of all three algorithms while the pointer is over the group box.
        lbl_RoutingInstructions.Text = "  Prorated (LTL/TL)             Shipment is prorated to the user-entered ship unit. Use with LTL/TL, Fleet or Network Optimization." & vbCrLf & _
                                       "  NonProrated (FT)             Shipment is adjusted up to full truckload. Use with Route Optimization and Route Simulation." & vbCrLf & _
                                       "  Consolidated (LTL/FT)   Uses LTL/TL rates to compute weight breaks with Fixed Transport Rates per Stop OR per Route."
    End Sub
    ''' <summary>
    ''' Parses the text on every keystroke. Empty text keeps the last value, and text that CInt
    ''' cannot convert or that overflows Int32 goes to the catch. CInt rounds half to even, so "2.5"
    ''' stores 2 and "3.5" stores 4. The other hour and minute handlers below follow the same
    ''' pattern.
    ''' </summary>
    Private Sub tbxMaxWaitTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxMaxWaitTime.TextChanged
        Try
            If tbxMaxWaitTime.Text.Length > 0 Then
                mMaxWaitTime = CInt(tbxMaxWaitTime.Text)
            End If
        Catch ex As Exception
            MessageBox.Show("Maximum Wait Time must be between 0 and 99999 minutes")
        End Try
    End Sub
    Private Sub tbxOffDutyHrs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxOffDutyHrs.TextChanged
        Try
            If tbxOffDutyHrs.Text.Length > 0 Then
                mOffDutyHrs = CInt(tbxOffDutyHrs.Text)
            End If
        Catch ex As Exception
            ' Only a failed conversion shows this message; a number outside 0 to 24 is stored as
            ' it is.
            MessageBox.Show("HOS Req Off Duty Hours must be between 0 and 24 hours")
        End Try
    End Sub
    Private Sub tbxRestBreakMn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxRestBreakMn.TextChanged
        Try
            If tbxRestBreakMn.Text.Length > 0 Then
                mRestBreakMn = CInt(tbxRestBreakMn.Text)
            End If
        Catch ex As Exception
            MessageBox.Show("HOS Req Rest Break must be between 0 and 60 hours")
        End Try
    End Sub
    Private Sub tbxMaxWorkHours_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxMaxWorkHours.TextChanged
        Try
            If tbxMaxWorkHours.Text.Length > 0 Then
                mMaxWorkHours = CInt(tbxMaxWorkHours.Text)
            End If
        Catch ex As Exception
            MessageBox.Show("HOS Max Work Hours must be between 0 and 60 hours")
        End Try
    End Sub
    Private Sub tbxMaxDriveHours_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxMaxDriveHours.TextChanged
        Try
            If tbxMaxDriveHours.Text.Length > 0 Then
                mMaxDriveHours = CInt(tbxMaxDriveHours.Text)
            End If
        Catch ex As Exception
            MessageBox.Show("HOS Max Drive Hours must be between 0 and 60 hours")
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the handlers above, clearing this box resets the value to 0.
    ''' </summary>
    Private Sub tbxRestBreakAfterHrs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxRestBreakAfterHrs.TextChanged
        Try
            If tbxRestBreakAfterHrs.Text.Length > 0 Then
                mRestBreakAfterHrs = CInt(tbxRestBreakAfterHrs.Text)
            Else
                mRestBreakAfterHrs = 0
            End If
        Catch ex As Exception
            MessageBox.Show("HOS Req Rest Break After must be between 0 and 24 hours")
        End Try
    End Sub
    Private Sub MinTimeBtwnStops_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinTimeBtwnStops.TextChanged
        Try
            If txtMinTimeBtwnStops.Text.Length > 0 Then
                ' Stores the text only when it converts to 0 through 99. Other numbers are ignored
                ' without a message, and non-numeric text shows the message.
                If CInt(txtMinTimeBtwnStops.Text) >= 0 And CInt(txtMinTimeBtwnStops.Text) <= 99 Then
                    mMinTimeBtwnStops = txtMinTimeBtwnStops.Text
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Minimum Time Between Stops must be between 0 and 99 minutes")
        End Try
    End Sub
    ''' <summary>
    ''' Also handles MouseHover, so hovering repeats the status message for the current text.
    ''' </summary>
    Private Sub tbxMaxLayoverDays_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxMaxLayoverDays.TextChanged, tbxMaxLayoverDays.MouseHover
        Try
            If tbxMaxLayoverDays.Text.Length = 0 Then
                ' The value -1 means layovers are allowed and layover cost calculation is off,
                ' while 0 means layovers are not allowed.
                mMaxLayoverDays = -1   'Turn Layover Calculations OFF.  Layovers are allowed
                tsCurrentSolutionText("Msg", "                                                  Msg:  Layovers are allowed but Layover Cost Calculation is Turned OFF.  Enter a Zero if Layovers are not allowed.")
            ElseIf tbxMaxLayoverDays.Text.Length > 0 Then
                ' Only the exact text "0" gets the not-allowed message. "00" gets the exceed
                ' message but still stores 0.
                If tbxMaxLayoverDays.Text = "0" Then
                    tsCurrentSolutionText("Msg", "                                                  Msg:  Layovers are not allowed. This may result in an Infeasible Solution.  Enter a Blank to Turn OFF Layover Calculations.")
                Else
                    tsCurrentSolutionText("Msg", "                                                  Msg:  If Any Layovers Exceed " & tbxMaxLayoverDays.Text & " this may result in an Infeasible Solution.")
                End If
                mMaxLayoverDays = CInt(tbxMaxLayoverDays.Text)
            End If
        Catch ex As Exception
            MessageBox.Show("Maximum Layover Days must be between 0 and 99999 Days OR " & vbCrLf & vbCrLf & "Blank to Turn Layover Cost Calculations OFF.", "Error Message")
        End Try
    End Sub
    Private Sub tbxMaxWaitTimeperRoute_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxMaxWaitTimeperRoute.TextChanged
        Try
            If tbxMaxWaitTimeperRoute.Text.Length > 0 Then
                mMaxWaitTimeperRoute = CInt(tbxMaxWaitTimeperRoute.Text)
            End If
        Catch ex As Exception
            MessageBox.Show("Maximum Wait Time per Route must be between 0 and 99999 Days")
        End Try
    End Sub
    Private Sub SiteNameToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SiteNameToolStripMenuItem1.Click

        ' Each sort item passes a fixed key to DataSort, and that key must match what DataSort
        ' expects. Some keys differ from the menu text, for example the vehicle/carrier item
        ' passes "VehicleType".
        DataSort("SiteName")

    End Sub
    Private Sub RegionToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegionToolStripMenuItem1.Click
        DataSort("Region")

    End Sub
    Private Sub CityToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CityToolStripMenuItem.Click
        DataSort("City")

    End Sub
    Private Sub StateToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StateToolStripMenuItem.Click
        DataSort("State")

    End Sub
    Private Sub DueDateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DueDateToolStripMenuItem.Click

        DataSort("Due Date")

    End Sub
    Private Sub ShipDateEarliestDateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShipDateEarliestDateToolStripMenuItem.Click
        DataSort("Ship Date")

    End Sub
    Private Sub LatitudeNSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LatitudeNSToolStripMenuItem.Click

        DataSort("Latitude")

    End Sub
    Private Sub LongitudeEWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LongitudeEWToolStripMenuItem.Click
        DataSort("Longitude")

    End Sub
    Private Sub StopTypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopTypeToolStripMenuItem.Click
        DataSort("StopType")

    End Sub
    Private Sub CommodityTypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommodityTypeToolStripMenuItem.Click
        DataSort("CommodityType")

    End Sub
    Private Sub VehicleCarrierToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VehicleCarrierToolStripMenuItem.Click
        DataSort("VehicleType")

    End Sub
    Private Sub OrderPONumberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderPONumberToolStripMenuItem.Click
        DataSort("Order Number")

    End Sub
    Private Sub QuantityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuantityToolStripMenuItem.Click
        DataSort("Quantity")

    End Sub
    Private Sub SizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SizeToolStripMenuItem.Click
        DataSort("Size")

    End Sub
    Private Sub GroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupToolStripMenuItem.Click
        DataSort("Group")

    End Sub
    Private Sub CountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountToolStripMenuItem.Click
        DataSort("Count")

    End Sub
    ''' <summary>
    ''' Opens the import template workbook from whichever of the two install folders has it, trying
    ''' the first path before the second.
    ''' </summary>
    Private Sub ExcelDataImportTemplatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelDataImportTemplatesToolStripMenuItem.Click

        Try
            Dim strFilepath_32bit As String = FilePath_64bit & FilePathFolder & "Lanlerix Excel Import Template.xlsx"
            Dim strfilepath_64bit As String = FilePath_32bit & FilePathFolder & "Lanlerix Excel Import Template.xlsx"
            Dim mFilePath As String
            If My.Computer.FileSystem.FileExists(strFilepath_32bit) Then
                mFilePath = strFilepath_32bit
            ElseIf My.Computer.FileSystem.FileExists(strfilepath_64bit) Then
                mFilePath = strfilepath_64bit
            Else
                MessageBox.Show("Unable to Find 'Lanlerix Excel Import Template.xlsx'")
                Exit Sub
            End If
            ' Starts the file by name, so the system opens it with the program registered for that
            ' file type. ErrorDialog is False, so a failure raises an exception that the catch
            ' reports.
            Dim xInfo As ProcessStartInfo = New ProcessStartInfo
            xInfo.WindowStyle = ProcessWindowStyle.Hidden
            xInfo.ErrorDialog = False
            xInfo.FileName = mFilePath
            xInfo.Arguments = ""
            Process.Start(xInfo)
        Catch ex As Exception
            ' Tells the user where to open the template by hand when starting it fails, with the
            ' exception text as the caption.
            MessageBox.Show("Open Lanlerix Excel Import Template.xlsx from " & vbCrLf & "C:/Program Files (x86)/Lanlerix" & FileFolder & " or C:/Program Files/Lanlerix" & FileFolder, ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

End Class
