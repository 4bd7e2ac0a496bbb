' Handles the Dispatch Routes menu command on the main form. It reads every SiteLocation row and
' asks the user whether to dispatch all stops or only the highlighted ones. It marks each
' qualifying row by rewriting NewSiteName2 to a Dispatched-DX, PX, BX or XX label. When
' mUpdateRouteDataOn is set, it also sends each named site to UpdateDispatchedRouteData with one
' shared timestamp and the default region. It then saves the table and rebuilds the site list.
' IsHighlightedSite supplies the per-row selection test, and parsString pulls the number stored
' for one key out of a comma-separated demand string.
Imports System.Data.Odbc
Imports System.Data.DataTable
Imports System.Drawing.Printing
Imports System.Data.SqlServerCe
Imports System.Windows.Forms.DataVisualization.Charting
Imports Fendavik._0.Database1DataSet

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region " Member Variables "

#End Region

    ''' <summary>
    ''' Everything except the final diagnostics message and the adapter cleanup runs only while
    ''' objSiteList is on pnlMain. The method reads the shared fields mCurrentSolution,
    ''' mDefaultRegion, mUpdateRouteDataOn and DiagnosticsOn, and it replaces objSiteList when it
    ''' rebuilds the list.
    ''' </summary>
    Private Sub MapPointRUNToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DispatchRoutesToolStripMenuItem1.Click

        ' This adapter and table are filled and later released in the cleanup block. All dispatch
        ' work is done on the second adapter's table.
        Dim daSiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim tblSiteLocation As New Database1DataSet.SiteLocationDataTable
        Dim rowSiteLocation As Database1DataSet.SiteLocationRow
        Dim i As Integer, eqFlag As Integer, fqFlag As Integer
        Dim SiteCategory As Integer, RowSiteCategory As Integer
        Dim StartID As Integer, EndID As Integer, DisplayMsg As String
        Dim tempDispatchedString As String, NumberSites As Integer
        Dim ansStep1 As DialogResult, selectedSite As Sites
        Dim DispatchedRegionFlag As Boolean, RegionAndDiagnosticsString As String = "", DefRegion As String = ""

        ' This second copy of SiteLocation is the one that is scanned, edited and written back
        ' through daDispatchedLocations.Update.
        Dim daDispatchedLocations As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim tblDispatchedLocations As New Database1DataSet.SiteLocationDataTable
        daDispatchedLocations.Fill(tblDispatchedLocations)
        ' The time is read once, so every UpdateDispatchedRouteData call in a single run gets the
        ' same month, day, year, hour, minute and second.
        Dim NowString As DateTime = Now

        NumberSites = 0
        Dim titleTag As String
        Dim regionString As String = ""
        Dim rowDispatchedLocations As Database1DataSet.SiteLocationRow
        Dim PercentDone As Double
        Dim locationIndex As Integer, DispatchStopCategoryCount As Integer

        daSiteLocation.Fill(tblSiteLocation)
        If Me.pnlMain.Controls.Contains(objSiteList) Then

            ' A preliminary lookup runs only when exactly one stop is highlighted and
            ' mCurrentSolution is 0. In every other case SiteCategory stays 0, so the category 17
            ' test in the next loop cannot match.
            If objSiteList.lstSites.SelectedItems.Count = 1 And mCurrentSolution = 0 Then
                SiteCategory = 0
                For Each selectedSite In objSiteList.lstSites.SelectedItems
                    ' StartID = 0 means "not yet set", so a stop whose ID is 0 would look unset
                    ' here.
                    If StartID <> 0 Then EndID = selectedSite.ID
                    If StartID = 0 Then
                        StartID = selectedSite.ID
                        SiteCategory = ReadSiteCategory(selectedSite.SiteCategories, "SiteCategories")
                        If objSiteList.lstSites.SelectedItems.Count = 1 Then EndID = StartID : Exit For
                    End If
                Next
            End If

            ' This pre-scan looks for category 17 rows and counts category 33 rows. NumberSites is
            ' set back to 0 before the dispatch loops, so its count here is not reported.
            For Each rowSiteLocation In tblDispatchedLocations.Rows

                ' Example: stop 12 is highlighted and has category 17. When row 12 is reached, its
                ' region is stored, NumberSites becomes 1 and the flag is set. The flag suppresses
                ' every later prompt, because the only prompts without the flag test need
                ' mCurrentSolution 7 or 8.
                If SiteCategory = 17 And Not DispatchedRegionFlag Then ' Sales Locations
                    If rowSiteLocation.ID >= StartID And rowSiteLocation.ID <= EndID Then
                        RegionAndDiagnosticsString = rowSiteLocation._Region
                        NumberSites = 1
                        DispatchedRegionFlag = True
                    End If
                End If

                RowSiteCategory = ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories")
                ' Until the flag is set, every category 17 row overwrites the stored region and
                ' adds one to NumberSites. The last such row before the flag is set wins.
                If RowSiteCategory = 17 And Not DispatchedRegionFlag Then ' Sales Locations
                    RegionAndDiagnosticsString = rowSiteLocation._Region
                    NumberSites += 1
                ElseIf RowSiteCategory = 33 Then ' Locations Removed
                    DispatchStopCategoryCount += 1
                End If

            Next

            ' A missing default region is treated as empty, so the Length test below cannot throw.
            If IsNothing(mDefaultRegion) Then mDefaultRegion = ""
            ' A prefix is stripped only when the value starts with ">" or "?". For example,
            ' ">North" gives DefRegion "North". Any other value, including a single character,
            ' leaves DefRegion empty.
            If mDefaultRegion.Length > 1 Then
                If mDefaultRegion.StartsWith(">") Or mDefaultRegion.StartsWith("?") Then DefRegion = mDefaultRegion.Substring(1)
            Else
                DefRegion = ""
            End If

            titleTag = "STEP TWO      Dispatch Routes/Stops ... Transport Optimization"

            ' The first two prompts differ only in the words "highlighted" and "selected". If none
            ' of the four branches matches, ansStep1 keeps its default of None. With None, no
            ' dispatch branch runs, but the list is still rebuilt below.
            If objSiteList.lstSites.SelectedItems.Count >= 1 And Not DispatchedRegionFlag And mCurrentSolution = 0 Then
                ansStep1 = MessageBox.Show(" Yes - Dispatch routes for ALL stops? " & vbCrLf & " No - Dispatch only 'highlighted' stop(s)? " & vbCrLf & " Cancel?", titleTag, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
            ElseIf objSiteList.lstSites.SelectedItems.Count = 0 And Not DispatchedRegionFlag Then
                ansStep1 = MessageBox.Show(" Yes - Dispatch routes for ALL stops? " & vbCrLf & " No - Dispatch only 'selected' stops? " & vbCrLf & " Cancel?", titleTag, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
            ElseIf objSiteList.lstSites.SelectedItems.Count = 1 And (mCurrentSolution = 7 Or mCurrentSolution = 8) Then
                ansStep1 = MessageBox.Show("Yes - Dispatch routes for ALL stops? " & vbCrLf & " No - Dispatch only 'highlighted' stop(s)? " & vbCrLf & " Cancel?", titleTag, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
            ElseIf objSiteList.lstSites.SelectedItems.Count > 1 And (mCurrentSolution = 7 Or mCurrentSolution = 8) Then
                ' More than one highlighted stop under mCurrentSolution 7 or 8 is refused. Forcing
                ' Cancel skips dispatch, skips the list rebuild and makes the diagnostics message
                ' report 0.
                MessageBox.Show("Dispatch a single stop only OR go to Show Listing to Dispatch multiple routes.", titleTag, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) : ansStep1 = Windows.Forms.DialogResult.Cancel
            End If

            ' These counters are cleared so that only rows changed by the chosen dispatch branch
            ' are counted.
            PercentDone = 0
            NumberSites = 0
            locationIndex = 0

            ' "Yes" is acted on only when nothing is highlighted. A "Yes" given while stops are
            ' highlighted matches none of the three branches, so no row changes.
            If ansStep1 = Windows.Forms.DialogResult.Yes And objSiteList.lstSites.SelectedItems.Count = 0 Then
                For Each rowDispatchedLocations In tblDispatchedLocations.Rows
                    ' Run if Dispatch for all Routes was called
                    SiteCategory = ReadSiteCategory(rowDispatchedLocations.SiteCategories, "SiteCategories")
                    ' Only categories 32 and 33 are dispatched in this branch. The "No" branch
                    ' with nothing highlighted takes only category 33.
                    If SiteCategory = 32 Or SiteCategory = 33 Then ' PXDX or Removed Dispatched
                        ' A row qualifies only if at least one of SiteName1 to SiteName5 holds
                        ' something other than "" or "0". Rows that fail this test are neither
                        ' renamed nor counted.
                        If Not ((rowDispatchedLocations.SiteName1 = "" Or rowDispatchedLocations.SiteName1 = "0") And (rowDispatchedLocations.SiteName2 = "" Or rowDispatchedLocations.SiteName2 = "0") And (rowDispatchedLocations.SiteName3 = "" Or rowDispatchedLocations.SiteName3 = "0") And (rowDispatchedLocations.SiteName4 = "" Or rowDispatchedLocations.SiteName4 = "0") And (rowDispatchedLocations.SiteName5 = "" Or rowDispatchedLocations.SiteName5 = "0")) Then
                            ' The four tests run in order on the current value, with case ignored
                            ' and plain substring matching. Each replacement label contains none
                            ' of the later keywords, so the first matching group wins. For
                            ' example, "Delivery transfer" becomes Dispatched-DX and then fails
                            ' the transfer test. Loose matches are possible: "street" contains
                            ' "tr" and becomes Dispatched-XX. A row that already reads
                            ' Dispatched-* matches none of the keywords and is left unchanged.
                            If rowDispatchedLocations.NewSiteName2.ToLower.Contains("delivery") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("del") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("dl") Then
                                rowDispatchedLocations.NewSiteName2 = "Dispatched-DX"
                            End If
                            If rowDispatchedLocations.NewSiteName2.ToLower.Contains("pickup") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("pkup") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("pu") Then
                                rowDispatchedLocations.NewSiteName2 = "Dispatched-PX"
                            End If
                            If rowDispatchedLocations.NewSiteName2.ToLower.Contains("backhaul") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("bkhl") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("bh") Then
                                rowDispatchedLocations.NewSiteName2 = "Dispatched-BX"
                            End If
                            If rowDispatchedLocations.NewSiteName2.ToLower.Contains("transfer") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("trns") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("tr") Then
                                rowDispatchedLocations.NewSiteName2 = "Dispatched-XX"
                            End If


                            ' Each non-empty, non-"0" SiteName is sent once with the default
                            ' region and the shared timestamp. The row's region is overwritten
                            ' only when DefRegion is not empty.
                            If mUpdateRouteDataOn Then
                                regionString = DefRegion
                                If rowDispatchedLocations.SiteName1 <> "" And rowDispatchedLocations.SiteName1 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName1, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                If rowDispatchedLocations.SiteName2 <> "" And rowDispatchedLocations.SiteName2 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName2, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                If rowDispatchedLocations.SiteName3 <> "" And rowDispatchedLocations.SiteName3 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName3, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                If rowDispatchedLocations.SiteName4 <> "" And rowDispatchedLocations.SiteName4 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName4, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                If rowDispatchedLocations.SiteName5 <> "" And rowDispatchedLocations.SiteName5 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName5, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                If regionString <> "" Then rowDispatchedLocations._Region = regionString ' Most recent Dispatched Region
                            End If ' mUpdateRouteData
                            ' The row is counted whether or not route data was sent, so the
                            ' diagnostics total is the number of rows that passed the SiteName
                            ' test.
                            NumberSites += 1
                        End If

                    End If

                Next rowDispatchedLocations

                ' This single Update writes all renamed labels and regions back in one call after
                ' the loop.
                daDispatchedLocations.Update(tblDispatchedLocations)

            ElseIf ansStep1 = Windows.Forms.DialogResult.No And objSiteList.lstSites.SelectedItems.Count = 0 Then

                For Each rowDispatchedLocations In tblDispatchedLocations.Rows
                    SiteCategory = ReadSiteCategory(rowDispatchedLocations.SiteCategories, "SiteCategories")
                    ' With "No" and nothing highlighted, only category 33 rows are processed.
                    ' Category 32 rows are skipped.
                    If SiteCategory = 33 Then ' Removed Dispatched
                        If Not ((rowDispatchedLocations.SiteName1 = "" Or rowDispatchedLocations.SiteName1 = "0") And (rowDispatchedLocations.SiteName2 = "" Or rowDispatchedLocations.SiteName2 = "0") And (rowDispatchedLocations.SiteName3 = "" Or rowDispatchedLocations.SiteName3 = "0") And (rowDispatchedLocations.SiteName4 = "" Or rowDispatchedLocations.SiteName4 = "0") And (rowDispatchedLocations.SiteName5 = "" Or rowDispatchedLocations.SiteName5 = "0")) Then
                            If rowDispatchedLocations.NewSiteName2.ToLower.Contains("delivery") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("del") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("dl") Then
                                rowDispatchedLocations.NewSiteName2 = "Dispatched-DX"
                            End If
                            If rowDispatchedLocations.NewSiteName2.ToLower.Contains("pickup") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("pkup") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("pu") Then
                                rowDispatchedLocations.NewSiteName2 = "Dispatched-PX"
                            End If
                            If rowDispatchedLocations.NewSiteName2.ToLower.Contains("backhaul") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("bkhl") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("bh") Then
                                rowDispatchedLocations.NewSiteName2 = "Dispatched-BX"
                            End If
                            If rowDispatchedLocations.NewSiteName2.ToLower.Contains("transfer") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("trns") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("tr") Then
                                rowDispatchedLocations.NewSiteName2 = "Dispatched-XX"
                            End If

                            If mUpdateRouteDataOn Then
                                regionString = DefRegion
                                If rowDispatchedLocations.SiteName1 <> "" And rowDispatchedLocations.SiteName1 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName1, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                If rowDispatchedLocations.SiteName2 <> "" And rowDispatchedLocations.SiteName2 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName2, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                If rowDispatchedLocations.SiteName3 <> "" And rowDispatchedLocations.SiteName3 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName3, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                If rowDispatchedLocations.SiteName4 <> "" And rowDispatchedLocations.SiteName4 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName4, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                If rowDispatchedLocations.SiteName5 <> "" And rowDispatchedLocations.SiteName5 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName5, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)

                                ' The row is processed the same way as in the "Yes" branch. Only
                                ' the category filter differs.
                                If regionString <> "" Then rowDispatchedLocations._Region = regionString
                            End If
                            NumberSites += 1
                        End If
                    End If
                Next rowDispatchedLocations
                daDispatchedLocations.Update(tblDispatchedLocations)

            ElseIf ansStep1 = Windows.Forms.DialogResult.No And objSiteList.lstSites.SelectedItems.Count >= 1 Then

                ' StartID and EndID are taken from the selection again. StartID is the first
                ' highlighted ID, and each later item overwrites EndID, so EndID ends as the last
                ' one. If the preliminary lookup already set StartID, this loop only reassigns
                ' EndID to the same single ID.
                SiteCategory = 0
                For Each selectedSite In objSiteList.lstSites.SelectedItems
                    If StartID <> 0 Then EndID = selectedSite.ID
                    If StartID = 0 Then
                        StartID = selectedSite.ID
                        SiteCategory = ReadSiteCategory(selectedSite.SiteCategories, "SiteCategories")
                        If objSiteList.lstSites.SelectedItems.Count = 1 Then EndID = StartID : Exit For
                    End If
                Next

                ' Only rows whose ID matches a highlighted stop are processed. Highlighting IDs 5
                ' and 9 takes those two rows only, not rows 6 to 8.
                For Each rowDispatchedLocations In tblDispatchedLocations.Rows

                    ' SiteCategory is read per row, replacing the value taken from the selection,
                    ' so the filter uses each row's own category.
                    locationIndex = rowDispatchedLocations.ID
                    SiteCategory = ReadSiteCategory(rowDispatchedLocations.SiteCategories, "SiteCategories")
                    ' Both arms of this test have identical bodies, so the order of StartID and
                    ' EndID does not change which rows are processed.
                    If StartID <= EndID Then
                        If IsHighlightedSite(rowDispatchedLocations.ID) Then
                            ' The filter and processing inside match the "Yes" branch, but only
                            ' for rows whose ID is highlighted.
                            If SiteCategory = 32 Or SiteCategory = 33 Then ' PXDX or Removed Dispatched
                                If Not ((rowDispatchedLocations.SiteName1 = "" Or rowDispatchedLocations.SiteName1 = "0") And (rowDispatchedLocations.SiteName2 = "" Or rowDispatchedLocations.SiteName2 = "0") And (rowDispatchedLocations.SiteName3 = "" Or rowDispatchedLocations.SiteName3 = "0") And (rowDispatchedLocations.SiteName4 = "" Or rowDispatchedLocations.SiteName4 = "0") And (rowDispatchedLocations.SiteName5 = "" Or rowDispatchedLocations.SiteName5 = "0")) Then
                                    If rowDispatchedLocations.NewSiteName2.ToLower.Contains("delivery") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("del") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("dl") Then
                                        rowDispatchedLocations.NewSiteName2 = "Dispatched-DX"
                                    End If
                                    If rowDispatchedLocations.NewSiteName2.ToLower.Contains("pickup") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("pkup") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("pu") Then
                                        rowDispatchedLocations.NewSiteName2 = "Dispatched-PX"
                                    End If
                                    If rowDispatchedLocations.NewSiteName2.ToLower.Contains("backhaul") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("bkhl") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("bh") Then
                                        rowDispatchedLocations.NewSiteName2 = "Dispatched-BX"
                                    End If
                                    If rowDispatchedLocations.NewSiteName2.ToLower.Contains("transfer") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("trns") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("tr") Then
                                        rowDispatchedLocations.NewSiteName2 = "Dispatched-XX"
                                    End If


                                    If mUpdateRouteDataOn Then
                                        regionString = DefRegion
                                        If rowDispatchedLocations.SiteName1 <> "" And rowDispatchedLocations.SiteName1 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName1, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                        If rowDispatchedLocations.SiteName2 <> "" And rowDispatchedLocations.SiteName2 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName2, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                        If rowDispatchedLocations.SiteName3 <> "" And rowDispatchedLocations.SiteName3 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName3, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                        If rowDispatchedLocations.SiteName4 <> "" And rowDispatchedLocations.SiteName4 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName4, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                        If rowDispatchedLocations.SiteName5 <> "" And rowDispatchedLocations.SiteName5 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName5, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                        If regionString <> "" Then rowDispatchedLocations._Region = regionString ' Most recent Dispatched Region
                                    End If ' mUpdateRouteData
                                    NumberSites += 1
                                End If ' Not all Site fields are empty or 0
                            End If ' Site Category = PXDX or Removed Dispatched
                        End If ' location ID is a highlighted stop.
                    Else ' End is less then start
                        ' The selection order can put the larger ID first, for example StartID 9
                        ' and EndID 5. The same highlighted-stop test applies.
                        If IsHighlightedSite(rowDispatchedLocations.ID) Then
                            ' This repeats the ascending arm's filter, renaming and route-data
                            ' update unchanged.
                            If SiteCategory = 32 Or SiteCategory = 33 Then ' PXDX or Removed Dispatched
                                If Not ((rowDispatchedLocations.SiteName1 = "" Or rowDispatchedLocations.SiteName1 = "0") And (rowDispatchedLocations.SiteName2 = "" Or rowDispatchedLocations.SiteName2 = "0") And (rowDispatchedLocations.SiteName3 = "" Or rowDispatchedLocations.SiteName3 = "0") And (rowDispatchedLocations.SiteName4 = "" Or rowDispatchedLocations.SiteName4 = "0") And (rowDispatchedLocations.SiteName5 = "" Or rowDispatchedLocations.SiteName5 = "0")) Then
                                    If rowDispatchedLocations.NewSiteName2.ToLower.Contains("delivery") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("del") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("dl") Then
                                        rowDispatchedLocations.NewSiteName2 = "Dispatched-DX"
                                    End If
                                    If rowDispatchedLocations.NewSiteName2.ToLower.Contains("pickup") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("pkup") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("pu") Then
                                        rowDispatchedLocations.NewSiteName2 = "Dispatched-PX"
                                    End If
                                    If rowDispatchedLocations.NewSiteName2.ToLower.Contains("backhaul") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("bkhl") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("bh") Then
                                        rowDispatchedLocations.NewSiteName2 = "Dispatched-BX"
                                    End If
                                    If rowDispatchedLocations.NewSiteName2.ToLower.Contains("transfer") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("trns") Or rowDispatchedLocations.NewSiteName2.ToLower.Contains("tr") Then
                                        rowDispatchedLocations.NewSiteName2 = "Dispatched-XX"
                                    End If

                                    If mUpdateRouteDataOn Then
                                        regionString = DefRegion
                                        If rowDispatchedLocations.SiteName1 <> "" And rowDispatchedLocations.SiteName1 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName1, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                        If rowDispatchedLocations.SiteName2 <> "" And rowDispatchedLocations.SiteName2 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName2, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                        If rowDispatchedLocations.SiteName3 <> "" And rowDispatchedLocations.SiteName3 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName3, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                        If rowDispatchedLocations.SiteName4 <> "" And rowDispatchedLocations.SiteName4 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName4, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                        If rowDispatchedLocations.SiteName5 <> "" And rowDispatchedLocations.SiteName5 <> "0" Then UpdateDispatchedRouteData(regionString, rowDispatchedLocations.SiteName5, NowString.Month, NowString.Day, NowString.Year, NowString.Hour, NowString.Minute, NowString.Second)
                                        If regionString <> "" Then rowDispatchedLocations._Region = regionString ' Most recent Dispatched Region
                                    End If ' mUpdateRouteData
                                    NumberSites += 1
                                End If ' Not all Site fields are empty or 0
                            End If ' Site Category = PXDX or Removed Dispatched
                        End If ' location ID is a highlighted stop.
                    End If
                Next rowDispatchedLocations
                ' All changes from the highlighted-stops loop are saved in one call.
                daDispatchedLocations.Update(tblDispatchedLocations)
            End If
            ' The list is rebuilt only under mCurrentSolution 0, after any answer except Cancel,
            ' including the None left when no prompt was shown.
            If mCurrentSolution = 0 And ansStep1 <> Windows.Forms.DialogResult.Cancel Then
                radDataMgmt.Checked = True
                If Me.pnlMain.Controls.Contains(objSiteList) Then
                    ' The old list control is removed and its reference cleared. The button click
                    ' then runs whatever handler builds the listing.
                    Me.pnlMain.Controls.Remove(objSiteList) : objSiteList = Nothing
                    ' A hidden button is made visible just for the click, because PerformClick
                    ' does not raise Click on a button that cannot be selected. It is hidden again
                    ' afterwards.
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

        ' After a Cancel this always reports 0. Otherwise it reports NumberSites, which is also 0
        ' when the site list was not shown or no branch ran.
        If DiagnosticsOn Then
            If ansStep1 <> Windows.Forms.DialogResult.Cancel Then
                MessageBox.Show("Updated " & NumberSites.ToString & " records.")
            Else
                MessageBox.Show("Updated 0 records.")
            End If

        End If

        ' Only the first adapter is released here. It is disposed, its connection is closed, and
        ' both the adapter and its table are dropped.
        If Not daSiteLocation Is Nothing Then
            daSiteLocation.Dispose()
            daSiteLocation.Connection.Close()
            daSiteLocation = Nothing : tblSiteLocation = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Returns True when siteID matches a highlighted stop in the site list.
    ''' </summary>
    Private Function IsHighlightedSite(ByVal siteID As Integer) As Boolean
        Dim selectedSite As Sites
        ' This is a linear scan of the selection. It is called once per table row, so one dispatch
        ' costs rows × highlighted stops comparisons.
        For Each selectedSite In objSiteList.lstSites.SelectedItems
            If selectedSite.ID = siteID Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' This reads entries of the form key(value) or key[value] separated by commas and returns the
    ''' value whose key text equals counter. For example, with "1(25),2[30]" and counter 2, the
    ''' second entry matches at "[", Link becomes True and the result is 30. The result is 0 for
    ''' empty input, a missing key or a non-numeric value, and -1 when the matching entry has no
    ''' closing bracket.
    ''' </summary>
    Private Function parsString(ByVal counter As Integer, ByVal strDemand As String, ByRef Link As Boolean) As Long
        Dim i As Integer
        Dim strTemp As String = ""
        Dim loc As Integer = 0
        ' Link is cleared first, so it is True only when the matched opener is "[". It stays True
        ' even if the value that follows turns out to be invalid.
        Link = False
        If String.IsNullOrEmpty(strDemand) Then
            Return 0
        ElseIf strDemand.Length = 0 Or strDemand.Length = 1 Then
            Return 0
        Else
            For i = 0 To strDemand.Length - 1
                ' A comma starts a new key. An opener whose key does not match does not clear
                ' strTemp, so the rest of that entry keeps being appended until the next comma. In
                ' the "1(25),2[30]" example, strTemp grows to "125)" before the comma resets it.
                If strDemand.Substring(0)(i) = "," Then
                    strTemp = ""
                ElseIf strDemand.Substring(0)(i) = "(" Then
                    ' Keys are compared as exact text, so " 2" with a leading space does not match
                    ' counter 2.
                    If strTemp = CStr(counter) Then
                        loc = i
                        Exit For
                    End If
                ElseIf strDemand.Substring(0)(i) = "[" Then ' Link to create Pickup site.
                    If strTemp = CStr(counter) Then
                        Link = True
                        loc = i
                        Exit For
                    End If
                Else
                    strTemp = strTemp & (strDemand.Substring(0)(i))
                End If
            Next i

            ' loc = 0 means no match was found. A match can never sit at position 0, because
            ' strTemp would be empty there and the text of an integer never is.
            If loc = 0 Then
                Return 0
            Else
                strTemp = ""
                ' The value is read from just after the matched opener. Either ")" or "]" closes
                ' it, whichever opener was used, so "2(30]" also returns 30.
                For i = (loc + 1) To (strDemand.Length - 1)
                    If strDemand.Substring(0)(i) = ")" Then
                        ' Text that IsNumeric rejects, such as "2()", gives 0, which cannot be
                        ' told apart from a missing key.
                        If IsNumeric(strTemp) Then Return CLng(strTemp) Else Return 0
                    ElseIf strDemand.Substring(0)(i) = "]" Then ' link to create Pickup site.
                        If IsNumeric(strTemp) Then Return CLng(strTemp) Else Return 0
                    Else
                        strTemp = strTemp & (strDemand.Substring(0)(i))
                    End If
                Next i
                ' The -1 result is reached only when a key matched but no closing bracket followed
                ' before the end of the string.
                Return -1
            End If
        End If
    End Function 'parsString

End Class
