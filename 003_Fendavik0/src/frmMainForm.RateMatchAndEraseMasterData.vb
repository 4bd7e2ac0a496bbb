' Handles the freight-rate matching modes, the master-data erase commands, locking customers to
' their DCs, and several option toggles on the main form. The database handlers fill a fresh
' table-adapter table and edit its rows in memory. The edits are SiteCategories codes, NewSiteName
' flags, LSZipLocID offsets, or deleting every Rates row. Each handler then writes the changes
' back with Update. The chosen modes are kept in shared form fields such as mMaxMatch,
' mCrossDockForced, mInboundForced and mProductCostOn, and shown through indicator labels and
' checkbox colors. Several handlers reuse others through PerformClick, showing a hidden button
' only for the call.
Imports System.IO.IsolatedStorage
Imports System.IO
Imports System.Data.SqlServerCe
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.DataVisualization.Charting
Imports VS = Microsoft.VisualBasic.PowerPacks

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    'set a module level string property for storing the file name selected in the forms setup wizard
    'for loading the item and faclities master data.


    'the following form level property adjDistributionModelResults_Y value was added to move the Model Confidence Level risk measures output below the results line.
    'i.e. in the event a user changes screen resolutions.

    'the following Color variables are being used to remember the background color of the facilities Sourcing and product pricing button


    Private Sub CloseMatchTool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radCloseMatch.Click

        ' Marks site rows for close freight-rate matching. Each row in the current display region
        ' whose category reads 0 becomes 1, rows already at 1 are counted but left alone, and rows
        ' whose NewSiteName contains "DEFAULTS" are skipped.
        Dim SiteLocationAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter()
        Dim SiteLocationTable As New Database1DataSet.SiteLocationDataTable()
        Dim lngCnt As Integer = 0
        Dim X As Integer

        SiteLocationAdapter.Fill(SiteLocationTable)

        For Each r As Database1DataSet.SiteLocationRow In SiteLocationTable.Rows

            ' ReadSiteCategory turns the stored SiteCategories value into the integer code tested
            ' below; only codes 0 and 1 take part in rate matching here.
            X = ReadSiteCategory(r.SiteCategories, "SiteCategories")

            If ((X = 0 Or X = 1) And Not r.NewSiteName.Contains("DEFAULTS")) Then
                ' Region filter on mCurrentDisplayRegion: a trailing "*" makes it a prefix match,
                ' a leading "*" a substring match, an exact trimmed match always passes, and "*"
                ' or blank selects every region. Example: "NE*" matches region "NE01" because both
                ' sides lose trailing "*" before StartsWith, and "*EAST" matches "NORTHEAST"
                ' through Contains.
                If ((mCurrentDisplayRegion.Contains("*")) And (r._Region.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)))) _
                      Or (r._Region.Trim = mCurrentDisplayRegion.Trim) Or (mCurrentDisplayRegion.Trim.StartsWith("*") And r._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"c))) _
                      Or (mCurrentDisplayRegion.Trim = "*") Or (mCurrentDisplayRegion.Trim = "") Then

                    ' lngCnt counts every row in scope, including rows already at 1; this handler
                    ' neither shows nor returns it.
                    lngCnt += 1
                    If X = 0 Then
                        r.SiteCategories = X + 1
                    End If

                End If
            End If

        Next

        ' Update sends commands only for rows whose category changed; untouched rows stay
        ' Unchanged and produce no database command.
        SiteLocationAdapter.Update(SiteLocationTable)

        tsCurrentSolutionText("Alert", "                                                  Alert:  Freight rate matching is turned on.")

        ' mMaxMatch is the shared setting the three rate modes switch between: 6 here, 8 for exact
        ' match and 999 for no rates. The "<", "=" and "0" suffixes on lblRates show the same
        ' choice to the user.
        mMaxMatch = 6
        cbxRatesDistances.Checked = True
        cbxRatesDistances.BackColor = Color.Yellow
        lblRates.Visible = True
        'added the '<' character for 'less that' to be consistent with the global setting '<' in Module1.Vb file.
        lblRates.Text = "Rates<"


        If Not (SiteLocationAdapter Is Nothing) Then
            SiteLocationAdapter.Dispose()
            SiteLocationAdapter.Connection.Close()
            SiteLocationAdapter = Nothing
            SiteLocationTable = Nothing
        End If


    End Sub

    Private Sub ExactMatchOnly_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radExactMatchOnly.Click
        ' Reverse of close matching: rows at category 1 whose address data looks incomplete or
        ' non-standard drop back to 0 and leave rate matching. Rows already at 0 are only counted.
        Dim SiteLocationAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter()
        Dim SiteLocationTable As New Database1DataSet.SiteLocationDataTable()
        Dim lngCnt As Integer = 0
        Dim X As Integer

        SiteLocationAdapter.Fill(SiteLocationTable)

        For Each r As Database1DataSet.SiteLocationRow In SiteLocationTable.Rows

            X = ReadSiteCategory(r.SiteCategories, "SiteCategories")

            If ((X = 0 Or X = 1) And Not r.NewSiteName.Contains("DEFAULTS")) Then
                ' A row with any of City, State, ZipCode, region or SiteName null or empty is
                ' skipped entirely and keeps its category; this also keeps the Trim calls below
                ' off null strings.
                If Not (String.IsNullOrEmpty(r.City) Or String.IsNullOrEmpty(r.State) Or String.IsNullOrEmpty(r.ZipCode) _
                                    Or String.IsNullOrEmpty(r._Region) Or String.IsNullOrEmpty(r.SiteName)) Then
                    ' Because And binds tighter than Or, a row is demoted in any of these cases:
                    ' the zip is blank or a placeholder ("00000", "000") while the city or state
                    ' is blank or "0"; the zip has a hyphen or is 10 or more characters; the
                    ' region is exactly "Mileage"; or the site name contains a hyphen. Example:
                    ' zip "12345-6789" qualifies by both its hyphen and its length.
                    If ((r.City.Trim <> "") Or (r.City.Trim = "0")) And ((r.State.Trim = "") Or (r.State.Trim = "0")) And ((r.ZipCode.Trim = "") Or (r.ZipCode.Trim = "00000") Or (r.ZipCode.Trim = "000")) _
                             Or ((r.City.Trim = "") Or (r.City.Trim = "0")) And ((r.State.Trim <> "") And (r.State.Trim <> "0")) And ((r.ZipCode.Trim = "") Or (r.ZipCode.Trim = "00000") Or (r.ZipCode.Trim = "000")) _
                             Or (((r.City.Trim = "") Or (r.City.Trim = "0")) And ((r.State.Trim = "") Or (r.State.Trim = "0")) And ((r.ZipCode.Trim = "") Or (r.ZipCode.Trim = "00000") Or (r.ZipCode.Trim = "000"))) _
                             Or (r.ZipCode.Trim.Contains("-")) Or (r.ZipCode.Trim.Length >= 10) Or (r._Region.Trim = "Mileage") Or (r.SiteName.Trim.Contains("-")) Then

                        lngCnt += 1
                        If X = 1 Then
                            r.SiteCategories = X - 1
                        End If

                    End If
                End If
            End If

        Next

        SiteLocationAdapter.Update(SiteLocationTable)

        ' The alert warns that rates may now be inactive, because the loop above can switch
        ' categories from 1 to 0.
        tsCurrentSolutionText("Alert", "                                                  Alert:  Exact Match freight rate matching is turned on. Some freight rates may have been deselected and are no longer active.")


        mMaxMatch = 8
        cbxRatesDistances.Checked = True
        cbxRatesDistances.BackColor = Color.Yellow
        lblRates.Visible = True
        'added the '=' character for 'equals' to be consistent with the global setting '=' in Module1.Vb file.
        lblRates.Text = "Rates="

        If Not (SiteLocationAdapter Is Nothing) Then
            SiteLocationAdapter.Dispose()
            SiteLocationAdapter.Connection.Close()
            SiteLocationAdapter = Nothing
            SiteLocationTable = Nothing
        End If


    End Sub

    Private Sub NoRates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radNoRates.Click

        ' Only the shared match setting and the indicators change. No site rows are touched, so
        ' categories written by the other two modes stay in the database unchanged; the red color
        ' sets this mode apart.
        mMaxMatch = 999
        cbxRatesDistances.Checked = True
        cbxRatesDistances.BackColor = Color.Red
        lblRates.Visible = True
        lblRates.Text = "Rates0"
        tsCurrentSolutionText("Alert", "                                                  Alert:  'No Rates' is turned on. Freight rate matching is no longer active.")

    End Sub

    Private Sub EraseExternalRatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EraseExternalRatesToolStripMenuItem.Click

        ' Removes every stored rate row and then returns the form to its data-management state
        ' with empty rate indicators.
        Dim RatesAdapter As New Database1DataSetTableAdapters.RatesTableAdapter
        Dim RatesTable As New Database1DataSet.RatesDataTable
        Dim r As Database1DataSet.RatesRow

        RatesAdapter.Fill(RatesTable)

        ' Delete only marks each loaded row as Deleted, so the collection stays intact during the
        ' loop; the Update call that follows sends the deletes to the database.
        For Each r In RatesTable.Rows
            r.Delete()
        Next
        RatesAdapter.Update(RatesTable)

        ' The form is reset to the network-optimization view, with mCurrentSolutionID set to 111
        ' and addsiteClicked cleared. The title changes only when NewProject is False: the
        ' ProLogix title when mPremiumVersion is set or mProLogix is positive, otherwise the Logix
        ' one.
        mCurrentSolutionID = 111
        grpParameters.Visible = True
        gbxModelOptions.Visible = True
        grpConfidenceLevel.Visible = True
        addsiteClicked = False
        radNetworkOptimization.Checked = True

        If NewProject = False Then
            If mPremiumVersion = True Or mProLogix > 0 Then
                Me.Text = "ProLogix - Data Management"
            Else
                Me.Text = "Logix - Data Management"
            End If
        End If

        ' The distance lookup flag is turned off and the indicators show zero rates ("Ext/0",
        ' silver), matching the now empty table.
        GetDistanceMasterDataON = False
        lblDataAvailable.Text = "(0" & " available)"
        lblRates.Text = "Ext/0"
        cbxRatesDistances.BackColor = Color.Silver
        lstbxMasterData.Items.Clear()

        If Not (RatesAdapter Is Nothing) Then
            RatesAdapter.Dispose()
            RatesAdapter.Connection.Close()
            RatesAdapter = Nothing
            RatesTable = Nothing
        End If


    End Sub
    ''' <summary>
    ''' Clears the item master data selection without touching the database. When a file name is
    ''' recorded, it unchecks cbxItemMaster, forgets the name and turns off GetItemMasterON. Both
    ''' branches reset the display to a zero count, "Items/0", silver and an empty list.
    ''' </summary>
    Private Sub EraseItemMasterData()


        If strItemMasterDataFile <> "" Then

            cbxItemMaster.Checked = False
            strItemMasterDataFile = ""


            lblDataAvailable.Text = "(0" & " available)"
            lblRates.Text = "Items/0"
            cbxRatesDistances.BackColor = Color.Silver
            lstbxMasterData.Items.Clear()
            GetItemMasterON = False


        Else

            lblDataAvailable.Text = "(0" & " available)"
            lblRates.Text = "Items/0"
            cbxRatesDistances.BackColor = Color.Silver
            lstbxMasterData.Items.Clear()


        End If



    End Sub
    ''' <summary>
    ''' Same pattern for facilities: the file name and the cbxFacilityMasterFile check are cleared
    ''' only when a name exists. Either way, the count label and list are reset, while lblRates and
    ''' the rates checkbox color are left as they were.
    ''' </summary>
    Private Sub EraseFacilityMasterData()

        If strFacilityMasterDataFile <> "" Then

            cbxFacilityMasterFile.Checked = False
            strFacilityMasterDataFile = ""

            lblDataAvailable.Text = "(0" & " available)"
            lstbxMasterData.Items.Clear()


        Else

            lblDataAvailable.Text = "(0" & " available)"
            lstbxMasterData.Items.Clear()


        End If

    End Sub
    ''' <summary>
    ''' Clears the same Rates table and resets the same form state as
    ''' EraseExternalRatesToolStripMenuItem_Click. Erasing Google directions therefore removes every
    ''' stored rate row, whatever its source.
    ''' </summary>
    Private Sub EraseGoogleDriverDirections()
        Dim RatesAdapter As New Database1DataSetTableAdapters.RatesTableAdapter
        Dim RatesTable As New Database1DataSet.RatesDataTable
        Dim R As Database1DataSet.RatesRow

        RatesAdapter.Fill(RatesTable)

        For Each R In RatesTable.Rows
            R.Delete()
        Next
        RatesAdapter.Update(RatesTable)

        mCurrentSolutionID = 111

        grpParameters.Visible = True
        gbxModelOptions.Visible = True
        grpConfidenceLevel.Visible = True
        addsiteClicked = False
        radNetworkOptimization.Checked = True

        If NewProject = False Then
            If mPremiumVersion = True Or mProLogix > 0 Then
                Me.Text = "ProLogix - Data Management"
            Else
                Me.Text = "Logix - Data Management"
            End If
        End If

        GetDistanceMasterDataON = False
        lblDataAvailable.Text = "(0" & " available)"
        lblRates.Text = "Ext/0"
        cbxRatesDistances.BackColor = Color.Silver

        lstbxMasterData.Items.Clear()

        If Not (RatesAdapter Is Nothing) Then
            RatesAdapter.Dispose()
            RatesAdapter.Connection.Close()
            RatesAdapter = Nothing
            RatesTable = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Erases one kind of master data: each branch needs exactly one checkbox checked and the other
    ''' four unchecked. Both the distance and freight-rate choices go through the external-rates
    ''' menu handler via PerformClick, and none or several checked boxes only shows the prompt.
    ''' </summary>
    Private Sub EraseMasterData_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEraseMasterData.Click

        'Yes - Contains information for distance lookup matching to locations in erase only the distance master data file
        If cbxPCMilerMasterDistanceFile.Checked = True And cbxItemMaster.Checked = False And cbxFacilityMasterFile.Checked = False And cbxGoogleDriverDirections.Checked = False _
            And cbxFreightRateMasterData.Checked = False Then
            EraseExternalRatesToolStripMenuItem.PerformClick()

            'Yes - Contains information for a specific product in erase only the item master data file
        ElseIf cbxItemMaster.Checked = True And cbxPCMilerMasterDistanceFile.Checked = False And cbxFacilityMasterFile.Checked = False And cbxGoogleDriverDirections.Checked = False _
            And cbxFreightRateMasterData.Checked = False Then
            EraseItemMasterData()

            'No - Purpose is not for adding a list of facilities to erase only the facility master data file
        ElseIf cbxItemMaster.Checked = False And cbxPCMilerMasterDistanceFile.Checked = False And cbxFacilityMasterFile.Checked = True And cbxGoogleDriverDirections.Checked = False _
            And cbxFreightRateMasterData.Checked = False Then
            EraseFacilityMasterData()

            'No - Purpose is not for computing distances with google maps to erase only the distance master data file
        ElseIf cbxItemMaster.Checked = False And cbxPCMilerMasterDistanceFile.Checked = False And cbxFacilityMasterFile.Checked = False And cbxGoogleDriverDirections.Checked = True _
            And cbxFreightRateMasterData.Checked = False Then
            EraseGoogleDriverDirections()

            'No - Purpose is not for adding freight rates to erase only the Freight Rates Master Data file.
        ElseIf cbxItemMaster.Checked = False And cbxPCMilerMasterDistanceFile.Checked = False And cbxFacilityMasterFile.Checked = False And cbxGoogleDriverDirections.Checked = False _
            And cbxFreightRateMasterData.Checked = True Then
            EraseExternalRatesToolStripMenuItem.PerformClick()

        Else
            MessageBox.Show("Select Item, Distance, Facility, Freight Rate OR Google Maps Master File")
            Return
        End If


    End Sub

    ''' <summary>
    ''' Locks or unlocks customers according to LockCustomers_Checked. For category 32/33 rows,
    ''' locking sets NewSiteName to "1" and unlocking sets it to "0". For categories 2/3 and 16/17,
    ''' locking adds 100 to an LSZipLocID of 100 or less, and unlocking subtracts 100 from one above
    ''' 100. Example: 42 locks to 142 and unlocks back to 42, and locking 142 again changes nothing.
    ''' </summary>
    Private Sub LockCustomers()

        Dim intLastChoice As Integer
        Dim intPointChosenB4 As Integer
        Dim _SiteCategories As Integer

        Dim SiteLocationAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter()
        Dim SiteLocationTable As New Database1DataSet.SiteLocationDataTable()

        ' This second adapter and table serve the paths that work from the site list selection;
        ' the first pair serves the no-selection path. Only the first pair is disposed at the end.
        Dim SiteLocationAdapter2nd As New Database1DataSetTableAdapters.SiteLocationTableAdapter()
        Dim SiteLocationTable2nd As New Database1DataSet.SiteLocationDataTable()

        SiteLocationAdapter2nd.Fill(SiteLocationTable2nd)

        Dim lngCnt As Integer = 0
        Dim lngPnt As Integer = 0
        Dim lngPnt2 As Integer
        Dim strLocked As String = ""
        Dim blnOutBoundLockOnFound As Boolean = False

        SiteLocationAdapter.Fill(SiteLocationTable)

        If LockCustomers_Checked Then
            tsCurrentSolutionText("Msg", "                                                  Msg   >  >  >    " & "Lock All Selected Customers to their Specified DCs (i.e., matching Region Codes)")
            ' strLocked doubles as a word stem: "L" or "UnL" followed by "ock" spells "Lock" or
            ' "UnLock" in the dialogs below.
            strLocked = "L"
        Else
            tsCurrentSolutionText("Msg", "                                                  Msg   >  >  >    " & "UnLock All Selected Customers from their Specified DCs (i.e., matching Region Codes)")
            strLocked = "UnL"
        End If

        ' Updates happen only while the site list control is on the main panel; otherwise the
        ' closing message reports 0 records.
        If pnlMain.Controls.Contains(objSiteList) Then
            If objSiteList.lstSites.SelectedItems.Count > 0 Then
                If (objSiteList.lstSites.SelectedItems.Count = 1 Or objSiteList.lstSites.SelectedItems.Count > 2) Then
                    intLastChoice = MessageBox.Show(strLocked & "ock these site(s)?", strLocked & "ock Site Notification", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2)
                    ' The Yes/No answers are remapped onto the meanings of the three-button
                    ' dialog: No (7) becomes Cancel (2) and Yes (6) becomes No (7). Answering Yes
                    ' here therefore handles only the marked sites, and answering No does nothing.
                    If intLastChoice = 7 Then intLastChoice = 2
                    If intLastChoice = Windows.Forms.DialogResult.Yes Then intLastChoice = 7
                Else
                    'if the count = 2 then it is a double click item selection or ctrl+A selection.
                    intLastChoice = MessageBox.Show("Yes - " & strLocked & "ock all sites in this range?  No - " & strLocked & "ock only marked sites?  Cancel?", strLocked & "ock Site Notification", MessageBoxButtons.YesNoCancel, MessageBoxIcon.None, MessageBoxDefaultButton.Button3)
                End If
                ' Marked-sites path: each table row is compared by ID with every selected Sites
                ' item, and matching rows get the lock rule. The table is then saved, and the list
                ' is removed and rebuilt through btnShowList.
                If intLastChoice = Windows.Forms.DialogResult.No Then
                    For Each a As Database1DataSet.SiteLocationRow In SiteLocationTable2nd.Rows

                        For Each sIt As Sites In objSiteList.lstSites.SelectedItems
                            If a.ID = sIt.ID Then
                                _SiteCategories = ReadSiteCategory(a.SiteCategories, "SiteCategories")
                                If _SiteCategories = 32 Or _SiteCategories = 33 Then
                                    If strLocked = "L" Then
                                        a.NewSiteName = "1"
                                        lngCnt += 1
                                    Else
                                        a.NewSiteName = "0"
                                        lngCnt += 1
                                    End If
                                ElseIf _SiteCategories = 16 Or _SiteCategories = 17 Then
                                    If strLocked = "L" Then
                                        If a.LSZipLocID <= 100 Then
                                            a.LSZipLocID = a.LSZipLocID + 100
                                            lngCnt += 1
                                        End If
                                    Else
                                        If a.LSZipLocID > 100 Then
                                            a.LSZipLocID = a.LSZipLocID - 100
                                            lngCnt += 1
                                        End If
                                    End If
                                ElseIf _SiteCategories = 2 Or _SiteCategories = 3 Then
                                    If strLocked = "L" Then
                                        If a.LSZipLocID <= 100 Then
                                            a.LSZipLocID = a.LSZipLocID + 100
                                            lngCnt += 1
                                        End If
                                    Else
                                        If a.LSZipLocID > 100 Then
                                            a.LSZipLocID = a.LSZipLocID - 100
                                            lngCnt += 1
                                        End If
                                    End If
                                End If
                            End If
                        Next

                    Next
                    SiteLocationAdapter2nd.Update(SiteLocationTable2nd)
                    If pnlMain.Controls.Contains(objSiteList) Then
                        pnlMain.Controls.Remove(objSiteList)
                        objSiteList = Nothing
                        ' Button.PerformClick raises Click only when the button can be selected,
                        ' so a hidden btnShowList is shown just for the call and hidden again.
                        If btnShowList.Visible = False Then
                            btnShowList.Visible = True
                            btnShowList.PerformClick()
                            btnShowList.Visible = False
                        Else
                            btnShowList.PerformClick()
                        End If
                    End If
                ElseIf intLastChoice = Windows.Forms.DialogResult.Yes Then
                    ' Range path, reached from the two-item dialog. The first selected item's ID
                    ' becomes lngPnt and each later item overwrites lngPnt2, so the range runs
                    ' between the first and last selected IDs. Example: selecting IDs 12 and 7
                    ' gives lngPnt 12 and lngPnt2 7, which the descending branch below handles.
                    For Each sIt As Sites In objSiteList.lstSites.SelectedItems
                        If lngPnt <> 0 Then lngPnt2 = sIt.ID
                        If lngPnt = 0 Then
                            lngPnt = sIt.ID
                            _SiteCategories = ReadSiteCategory(sIt.SiteCategories, "SiteCategories")
                        End If
                        If objSiteList.lstSites.SelectedItems.Count = 1 Then
                            lngPnt2 = lngPnt
                            Exit For
                        End If
                    Next
                    ' Rows are walked in table order, and each row whose ID lies between the two
                    ' ends, inclusive, gets the lock rule. The loop stops at the first row whose
                    ' ID passes the upper end, which cuts the work when rows arrive in ascending
                    ' ID order. Example: ends 5 and 9 update IDs 5 through 9 and stop at ID 10.
                    For Each a As Database1DataSet.SiteLocationRow In SiteLocationTable2nd.Rows
                        intPointChosenB4 = a.ID
                        _SiteCategories = ReadSiteCategory(a.SiteCategories, "SiteCategories")
                        If lngPnt <= lngPnt2 Then
                            If a.ID >= lngPnt And a.ID <= lngPnt2 Then
                                If _SiteCategories = 32 Or _SiteCategories = 33 Then   'zero or 32/33 means do not select this customer for optimization.
                                    If strLocked = "L" Then
                                        a.NewSiteName = "1"
                                        lngCnt += 1
                                    Else
                                        a.NewSiteName = "0"
                                        lngCnt += 1
                                    End If
                                ElseIf _SiteCategories = 16 Or _SiteCategories = 17 Then
                                    If strLocked = "L" Then
                                        If a.LSZipLocID <= 100 Then
                                            a.LSZipLocID = a.LSZipLocID + 100
                                            lngCnt += 1
                                        End If
                                    Else
                                        If a.LSZipLocID > 100 Then
                                            a.LSZipLocID = a.LSZipLocID - 100
                                            lngCnt += 1
                                        End If
                                    End If
                                ElseIf _SiteCategories = 2 Or _SiteCategories = 3 Then
                                    If strLocked = "L" Then
                                        If a.LSZipLocID <= 100 Then
                                            a.LSZipLocID = a.LSZipLocID + 100
                                            lngCnt += 1
                                        End If
                                    Else
                                        If a.LSZipLocID > 100 Then
                                            a.LSZipLocID = a.LSZipLocID - 100
                                            lngCnt += 1
                                        End If
                                    End If
                                End If
                            End If
                            If intPointChosenB4 > lngPnt2 Then Exit For
                        Else
                            If a.ID <= lngPnt And a.ID >= lngPnt2 Then
                                If _SiteCategories = 32 Or _SiteCategories = 33 Then   'zero or 32/33 means do not select this customer for optimization.
                                    If strLocked = "L" Then
                                        a.NewSiteName = "1"
                                        lngCnt += 1
                                    Else
                                        a.NewSiteName = "0"
                                        lngCnt += 1
                                    End If
                                ElseIf _SiteCategories = 16 Or _SiteCategories = 17 Then
                                    If strLocked = "L" Then
                                        If a.LSZipLocID <= 100 Then
                                            a.LSZipLocID = a.LSZipLocID + 100
                                            lngCnt += 1
                                        End If
                                    Else
                                        If a.LSZipLocID > 100 Then
                                            a.LSZipLocID = a.LSZipLocID - 100
                                            lngCnt += 1
                                        End If
                                    End If
                                ElseIf _SiteCategories = 2 Or _SiteCategories = 3 Then
                                    If strLocked = "L" Then
                                        If a.LSZipLocID <= 100 Then
                                            a.LSZipLocID = a.LSZipLocID + 100
                                            lngCnt += 1
                                        End If
                                    Else
                                        If a.LSZipLocID > 100 Then
                                            a.LSZipLocID = a.LSZipLocID - 100
                                            lngCnt += 1
                                        End If
                                    End If
                                End If

                            End If
                            If intPointChosenB4 > lngPnt Then Exit For
                        End If
                    Next
                    SiteLocationAdapter2nd.Update(SiteLocationTable2nd)
                End If

                ' Whatever the answer, Cancel included, the form returns to the data-management
                ' view and the site list is rebuilt to show the saved state.
                radDataMgmt.Checked = True
                If pnlMain.Controls.Contains(objSiteList) Then
                    pnlMain.Controls.Remove(objSiteList)
                    objSiteList = Nothing
                    If btnShowList.Visible = False Then
                        btnShowList.Visible = True
                        btnShowList.PerformClick()
                        btnShowList.Visible = False
                    Else
                        btnShowList.PerformClick()
                    End If
                End If

            Else  'else part of: If objSiteList.lstSites.SelectedItems.Count > 0 Then

                ' No selection: this first scan only records whether any site has category 33.
                For Each r As Database1DataSet.SiteLocationRow In SiteLocationTable.Rows
                    If ReadSiteCategory(r.SiteCategories, "SiteCategories") = 33 Then
                        blnOutBoundLockOnFound = True
                        Exit For
                    End If

                Next

                For Each r As Database1DataSet.SiteLocationRow In SiteLocationTable.Rows
                    ' And binds tighter than Or, so category 33 rows always qualify, while
                    ' category 32 rows qualify only when the first scan found no 33. The search
                    ' text in mName narrows the rows further: blank or the "Search (Ctrl+F)"
                    ' placeholder matches every site, and other text must appear in SiteName,
                    ' ignoring case.
                    If blnOutBoundLockOnFound = False And ReadSiteCategory(r.SiteCategories, "SiteCategories") = 32 Or ReadSiteCategory(r.SiteCategories, "SiteCategories") = 33 Then
                        If String.IsNullOrEmpty(mName) Then mName = ""
                        If (mName = "") Or (mName = "Search (Ctrl+F)") Or (mName <> "" And r.SiteName.Trim.ToLower.Contains(mName.Trim.ToLower)) Then
                            lngCnt += 1
                            If LockCustomers_Checked Then
                                r.NewSiteName = "1"
                            Else
                                r.NewSiteName = "0"
                            End If
                        End If
                    End If
                Next
                SiteLocationAdapter.Update(SiteLocationTable)

            End If
        End If

        ' lngCnt includes 32/33 rows whose flag already held the new value, but not LSZipLocID
        ' rows already on the target side of 100.
        MessageBox.Show("Updated " & lngCnt.ToString & " records.")

        ' For the no-selection path, this is the only refresh of the list after saving.
        If pnlMain.Controls.Contains(objSiteList) Then
            If btnShowList.Visible = False Then
                btnShowList.Visible = True
                btnShowList.PerformClick()
                btnShowList.Visible = False
            Else
                btnShowList.PerformClick()
            End If
        End If

        If Not (SiteLocationAdapter Is Nothing) Then
            SiteLocationAdapter.Dispose()
            SiteLocationAdapter.Connection.Close()
            SiteLocationAdapter = Nothing
            SiteLocationTable = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Toggles forced cross-docking: the menu check and mCrossDockForced flip together. On release,
    ''' the checkbox takes the green/cyan color when mHubandSpokeSolution is set, otherwise silver.
    ''' </summary>
    Private Sub XDockForcedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XDockForcedToolStripMenuItem.Click

        'after this point clicking this checkmenuite causes uncheck and turns off the hub configuration
        'the next problem is this calling the tsCurrentSolutionText sub. The name lay me servers or facilities
        'have not been done yet. Thus it calls USA routes linked list instead of hub and spoke configuration list.
        'this will have to be dealt with in Toolstrip logic. This may require a separate routing sub after this 
        'event is triggered.
        If mCrossDockForced = False Then
            XDockForcedToolStripMenuItem.Checked = True
            mCrossDockForced = True
            cbxCrossDock.BackColor = Color.Yellow
        Else
            XDockForcedToolStripMenuItem.Checked = False
            mCrossDockForced = False

            'restore the background color to its original Silver/gray color
            If mHubandSpokeSolution Then
                cbxCrossDock.BackColor = Background_Color_Green_or_Cyan
            Else
                cbxCrossDock.BackColor = Color.Silver
            End If

        End If


    End Sub

    ''' <summary>
    ''' Toggles forced inbound: forcing also sets OptInboundOn and turns both controls yellow.
    ''' Releasing restores the inbound checkbox and sourcing button from OptInboundOn. If forcing
    ''' was turned on here and OptInboundOn has not changed since, inbound stays checked with the
    ''' green/cyan colors.
    ''' </summary>
    Private Sub InboundForcedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InboundForcedToolStripMenuItem.Click

        'after this point clicking this checkmenuite causes uncheck and turns off the hub configuration
        'the next problem is this calling the tsCurrentSolutionText sub. The name lay me servers or facilities
        'have not been done yet. Thus it calls USA routes linked list instead of hub and spoke configuration list.
        'this will have to be dealt with in Toolstrip logic. This may require a separate routing sub after this 
        'event is triggered.
        If mInboundForced = False Then
            InboundForcedToolStripMenuItem.Checked = True
            mInboundForced = True
            cbxInbound.BackColor = Color.Yellow
            btnSourcingOptimization.BackColor = Color.Yellow
            OptInboundOn = True
        Else
            InboundForcedToolStripMenuItem.Checked = False
            mInboundForced = False
            If OptInboundOn = True Then
                cbxInbound.Checked = True
                cbxInbound.BackColor = Background_Color_Green_or_Cyan
                btnSourcingOptimization.BackColor = Background_Color_Lime_or_Cyan

            Else
                cbxInbound.Checked = False
                cbxInbound.BackColor = Color.Silver
                btnSourcingOptimization.BackColor = Color.WhiteSmoke

            End If


        End If

    End Sub

    ''' <summary>
    ''' One handler serves the pricing button, the sourcing checkbox and its label, so clicking any
    ''' of them flips mProductCostOn. cbxSourcing stays checked in both states; yellow versus
    ''' green/cyan and the "Pricing Off"/"Pricing On" label tell them apart.
    ''' </summary>
    Private Sub SupplierProductPricing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProductPricing.Click, cbxSourcing.Click, lblSourcing.Click

        If mProductCostOn Then 'if true then turn off the product pricing
            mProductCostOn = False
            Me.cbxSourcing.Checked = True
            Me.cbxSourcing.BackColor = Color.Yellow ' changed this to highlight the user must run a sourcing optimization after turning off the supplier product pricing settings
            Me.btnProductPricing.BackColor = Color.WhiteSmoke

            lblSourcing.Visible = True
            lblSourcing.Text = "Pricing Off"
            tsCurrentSolutionText("Msg", "                                                  Msg:  Supplier Product Pricing is NOT included in any supply chain analysis or in the supply chain cost computations .")

        Else  'else turn on the product pricing
            mProductCostOn = True
            cbxSourcing.Checked = True
            cbxSourcing.BackColor = Background_Color_Green_or_Cyan
            btnProductPricing.BackColor = Background_Color_Lime_or_Cyan
            lblSourcing.Visible = True
            lblSourcing.Text = "Pricing On"
            tsCurrentSolutionText("Msg", "                                                  Msg:  Supplier Product Pricing is included in ALL supply chain analyses and in the supply chain cost computations .")
        End If

    End Sub

    ''' <summary>
    ''' Continuous moves start only when TransportationOptimizationON is set. The follow-up steps
    ''' also need a region in mDefaultRegion and run in this order: place the results group, trigger
    ''' routing through the hidden TSBRouting button, refresh the map with DispatchRoutes, then call
    ''' ContinuousMovePutBack.
    ''' </summary>
    Private Sub ContinuousMoveTransportOptimization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContinuousMoveOptimizationToolStripMenuItem.Click

        'We need to zero out the intValue1 is in order to force a Pre-Opt from inside the Transportation Optimization sub routine
        intValue1 = 0
        ' intValue2 is cleared together with intValue1, and both are passed to
        ' ContinuousMovePutBack with the region and index.
        intValue2 = 0

        If TransportationOptimizationON = True Then
            ContinuousMoveOptimizationON = True
            ContinuousMovesUpdateToolStripMenuItem.PerformClick()
        Else
            MessageBox.Show("Transportation Optimization is Not an Enabled Feature")

        End If

        If TransportationOptimizationON = True And Not mDefaultRegion = "" Then
            Call locgrpdistmodel_location(1, adjDistributionModelResults_Y) ' moved the model results y location down to the bottom.
            grpDistModel.Visible = False
            ' TSBRouting is shown only around its PerformClick call and hidden again, and the
            ' results group is hidden meanwhile and brought back to the front afterwards.
            TSBRouting.Visible = True
            TSBRouting.PerformClick()
            TSBRouting.Visible = False
            grpDistModel.Visible = True
            grpDistModel.BringToFront()
            pnlResults.Visible = True
            pnlResults.BringToFront()
        End If


        'the next line of code forces the boundary lines to be displayed on the map region.
        If TransportationOptimizationON = True And Not mDefaultRegion = "" Then
            DispatchRoutesToolStripMenuItem1.PerformClick() 'this is to refresh the maps for viewing in the panel region.
        End If

        If TransportationOptimizationON = True And Not mDefaultRegion = "" Then
            ContinuousMovePutBack(mDefaultRegion, intValue1, intValue2, index)
        End If

        ' mDefaultRegion and the region text box are cleared on every call, so a repeat call runs
        ' the map and put-back steps only after a new region has been set.
        mDefaultRegion = ""
        txtDisplayRegion.Text = ""
    End Sub




End Class
