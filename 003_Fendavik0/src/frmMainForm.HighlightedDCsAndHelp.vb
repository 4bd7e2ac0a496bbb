' Marks and unmarks rows of the SiteLocation table by rewriting their SiteCategories value, and
' handles several help and tool menu clicks. The two selection routines pair each table row, by
' its position counted from 1, with the same index in the parallel arrays mnewSiteName1 to
' mnewSiteName5 copied from objSiteList. A row counts as linked to a site when any of those arrays
' holds that site's search text at the row's index. Each routine fills a fresh table adapter,
' edits rows in memory, writes them back with Update and then disposes the adapter. The other
' handlers show version text, reveal the search box, open the text guide in Notepad, launch the
' task monitor, run the simulation with RLSOn raised, and switch on rate matching after moving
' category 0 rows to 1.
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks.Vs
Imports System.Threading
Imports System.Data.SqlServerCe
Imports System.Math
Imports System.Text.Encoding
Imports System.Text.RegularExpressions
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Diagnostics
Partial Public Class frmMainForm
    Inherits Form

    ''' <summary>
    ''' Selects (True) or unselects (False) the rows linked to the DC chosen in objSiteList. Only
    ''' rows whose category is 32 or 33 and that pass the display region and boundary filters are
    ''' considered. Selecting moves 32 to 33 and unselecting moves 33 to 32. mValue counts every
    ''' linked row that passes the filters, including rows already in the target state, so selecting
    ''' twice reports the same count both times.
    ''' </summary>
    Private Sub SelectCustomersforHighlightedDCsOnly(mhighlightedDC As Boolean)
        Dim SiteLocationTableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDataTable As New Database1DataSet.SiteLocationDataTable
        Dim SiteLocationRow As Database1DataSet.SiteLocationRow
        Dim mValue As Integer = 0
        Dim SearchValue As String
        Dim numbercurrentDCs As Integer
        Dim SiteCategoryValue As Integer
        Dim boundarycheck As Integer
        Dim RegionCheck As Integer = 0

        ' The name arrays are refreshed only when the site list is on the panel. Otherwise the
        ' message is posted, but the routine still runs with whatever the arrays held from an
        ' earlier call, and it still reads objSiteList.SelectedDC below.
        If pnlMain.Controls.Contains(objSiteList) Then
            mnewSiteName0 = objSiteList.newsitename0
            mnewSiteName1 = objSiteList.newsitename1
            mnewSiteName2 = objSiteList.newsitename2
            mnewSiteName3 = objSiteList.newsitename3
            mnewSiteName4 = objSiteList.newSiteName4
            mnewSiteName5 = objSiteList.newSiteName5
        Else
            tsCurrentSolutionText("Msg", "                                                  Msg   >  >  >    Optimize Network before you press 'Select' All DCs in the Current Solution")
        End If

        ' Every row is loaded, not only the filtered ones, because the loop index must stay in
        ' step with the array indexes.
        SiteLocationTableAdapter.Fill(SiteLocationDataTable)

        If mhighlightedDC Then
            tsCurrentSolutionText("Msg", "                                                     Msg:  Select All Customers for the Highlighted DC")
        Else
            tsCurrentSolutionText("Msg", "                                                     Msg:  UnSelect All Customers for the Highlighted DC")
        End If

        ' The placeholder text stands in for an empty selection, so the name comparisons below
        ' have a non-empty string to test against.
        If String.IsNullOrEmpty(objSiteList.SelectedDC) Then
            SearchValue = "not a match"
        Else
            SearchValue = objSiteList.SelectedDC
        End If

        numbercurrentDCs = 0

        ' The counter is raised before it is used, so the first row reads element 1 of each array
        ' and row k reads element k. The counter advances for every row, including rows skipped by
        ' the filters.
        For Each SiteLocationRow In SiteLocationDataTable.Rows

            numbercurrentDCs += 1

            SiteCategoryValue = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories")
            ' ReadSiteCategory's result for SiteCategories is tested here, while the write-back
            ' below sets SiteCategories directly from that result plus or minus 1.
            If SiteCategoryValue = 32 Or SiteCategoryValue = 33 Then

                ' Both flags are reset for each row, so a match or boundary hit from an earlier
                ' row cannot carry over.
                boundarycheck = 0
                RegionCheck = 0

                ' With the boundary option off, boundarycheck stays 0. That is harmless because
                ' the filter below then relies on mradBoundaryNone instead.
                If mradBoundaryOn Then
                    boundarycheck = testBoundaryArea(0, SiteLocationRow.Latitude, SiteLocationRow.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)
                End If

                ' The region test passes on an exact match, on "*" or an empty display region, on
                ' a prefix when the display region contains "*", or on a substring when it starts
                ' with "*". For example, "NE*" matches a row region "NE12" because "NE12" starts
                ' with "NE", and "*12" matches "NE12" because it contains "12". VB's And and Or
                ' evaluate every term.
                If ((mCurrentDisplayRegion.Contains("*") And SiteLocationRow._Region.Trim.TrimEnd("*").StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"))) Or SiteLocationRow._Region.Trim = mCurrentDisplayRegion.Trim Or (mCurrentDisplayRegion.Trim.StartsWith("*") And SiteLocationRow._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"))) Or mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "") And (mradBoundaryNone Or (mradBoundaryOn And boundarycheck = 1)) Then

                    ' A SelectedDC of only spaces gets past the earlier IsNullOrEmpty check but
                    ' trims to empty here, so it is replaced before the comparisons.
                    If String.IsNullOrEmpty(SearchValue.Trim) Then
                        SearchValue = "not a match"
                    End If

                    ' Each array is checked in turn and a later match overwrites RegionCheck. Only
                    ' whether it ends above 0 matters. For example, if mnewSiteName2(5) is "Austin
                    ' TX 78701 #12" and that is the search text, row 5 gets RegionCheck 2.
                    If Not String.IsNullOrEmpty(mnewSiteName1(numbercurrentDCs)) AndAlso mnewSiteName1(numbercurrentDCs).Trim = SearchValue.Trim Then RegionCheck = 1
                    If Not String.IsNullOrEmpty(mnewSiteName2(numbercurrentDCs)) AndAlso mnewSiteName2(numbercurrentDCs).Trim = SearchValue.Trim Then RegionCheck = 2
                    If Not String.IsNullOrEmpty(mnewSiteName3(numbercurrentDCs)) AndAlso mnewSiteName3(numbercurrentDCs).Trim = SearchValue.Trim Then RegionCheck = 3
                    If Not String.IsNullOrEmpty(mnewSiteName4(numbercurrentDCs)) AndAlso mnewSiteName4(numbercurrentDCs).Trim = SearchValue.Trim Then RegionCheck = 4
                    If Not String.IsNullOrEmpty(mnewSiteName5(numbercurrentDCs)) AndAlso mnewSiteName5(numbercurrentDCs).Trim = SearchValue.Trim Then RegionCheck = 5

                    If RegionCheck > 0 Then

                        If mhighlightedDC Then
                            If SiteCategoryValue = 32 Then SiteLocationRow.SiteCategories = SiteCategoryValue + 1 'select customer
                            mValue += 1
                        Else
                            If (SiteCategoryValue = 33) Then SiteLocationRow.SiteCategories = SiteCategoryValue - 1 'unselect customer
                            mValue += 1
                        End If

                    End If
                End If
            End If
        Next

        ' Update writes back only the rows whose SiteCategories changed in memory.
        SiteLocationTableAdapter.Update(SiteLocationDataTable)

        ' The reported text is the trimmed search value, so an empty selection shows the
        ' placeholder.
        MessageBox.Show("Updated " & mValue.ToString & " records matching " & SearchValue.Trim & ".")

        ' The table and adapter are released after each run because a new pair is created on every
        ' call.
        If SiteLocationTableAdapter IsNot Nothing Then
            SiteLocationTableAdapter.Dispose()
            SiteLocationTableAdapter.Connection.Close()
            SiteLocationTableAdapter = Nothing
            SiteLocationDataTable = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Applies one of four modes to the current solution. In mode 0, DC rows (16/17) linked to
    ''' highlighted rows become 17, and each 32/33 row with a linked highlighted row is passed to
    ''' AddDepot; the total is returned through value. Mode 1 sets linked DCs to 17 and linked
    ''' highlighted rows to 33. Mode 2 toggles highlighted rows through a temporary 34, and mode 3
    ''' moves only linked 32 rows to 33. Only modes 1 to 3 show a count.
    ''' </summary>
    Private Sub SelectAllCustomersandDCsinCurrentSolution(ByRef value As Integer)
        Dim SiteLocationTableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDataTable As New Database1DataSet.SiteLocationDataTable
        Dim SearchValue As String
        Dim numbercurrentDCs As Integer
        Dim SiteCategoryValue As Integer
        Dim SiteCategoryValueOriginal As Integer
        Dim contin As Boolean = False
        Dim mValue As Integer = 0
        Dim RegionCheck As Integer
        Dim selectFound As Boolean = False
        Dim numbercurrentDCs0 As Integer

        ' Without the site list on the panel nothing is filled or changed, and only the message at
        ' the end of the method is posted.
        If pnlMain.Controls.Contains(objSiteList) Then
            mnewSiteName0 = objSiteList.newsitename0
            mnewSiteName1 = objSiteList.newsitename1
            mnewSiteName2 = objSiteList.newsitename2
            mnewSiteName3 = objSiteList.newsitename3
            mnewSiteName4 = objSiteList.newSiteName4
            mnewSiteName5 = objSiteList.newSiteName5

            ' numbercurrentDCs0 serves here as a 0-based loop variable and is reset to a 1-based
            ' row counter later. contin turns True if any element of mnewSiteName0 is non-empty,
            ' since VB's <> vbNullString treats Nothing and "" alike.
            For numbercurrentDCs0 = 0 To mnewSiteName0.Length - 1
                If mnewSiteName0(numbercurrentDCs0) <> vbNullString Then
                    contin = True
                End If
            Next

            SiteLocationTableAdapter.Fill(SiteLocationDataTable)
            If contin Then

                numbercurrentDCs = 0

                ' Modes 0 and 1 clear every earlier DC selection first, so only DCs linked in this
                ' run end up at 17.
                If value = 1 Or value = 0 Then 'reset all DCs in the current solution to site category 16

                    For Each SiteLocationRow As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows
                        numbercurrentDCs += 1
                        SiteCategoryValueOriginal = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") 'original Site Category

                        If SiteCategoryValueOriginal = 17 Then
                            SiteLocationRow.SiteCategories = SiteLocationRow.SiteCategories - 1
                        End If

                    Next

                    ' The reset is saved before the later passes run, and those passes then read
                    ' the already lowered in-memory values.
                    SiteLocationTableAdapter.Update(SiteLocationDataTable)
                End If

                numbercurrentDCs = 0

                ' Every 32 is moved to 34 for now, and selectFound records whether any customer was
                ' already 33. The later passes use this to choose the result. If selectFound is
                ' False, linked customers return to 32 and the rest become 33. If it is True, all
                ' 34 rows return to 32, linked 33 rows return to 32, and unlinked 33 rows stay and
                ' are counted.
                If value = 2 Then  'obtain all DCs with Site Categories 32 & 33 - remember that it changes each time you 'select all DCs in Current solution'

                    For Each SiteLocationRow As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows
                        numbercurrentDCs += 1
                        SiteCategoryValueOriginal = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") 'selected (highlighted) DC

                        If SiteCategoryValueOriginal = 32 Then
                            SiteLocationRow.SiteCategories = SiteLocationRow.SiteCategories + 2
                        End If

                        If SiteCategoryValueOriginal = 33 Then
                            selectFound = True
                        End If
                    Next

                    SiteLocationTableAdapter.Update(SiteLocationDataTable)
                End If

                numbercurrentDCs = 0
                ' Main pass. Each DC row (16 or 17) uses its SiteName as the search key, and every
                ' highlighted row (32, 33 or 34) is tested against that key at its own index.
                For Each SiteLocationRow As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows
                    numbercurrentDCs += 1
                    SiteCategoryValueOriginal = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") 'original Site Category

                    ' The category is read from the row as it stands now. In modes 0 and 1, rows
                    ' reset by the first pass therefore read 16 here.
                    If SiteCategoryValueOriginal = 16 Or SiteCategoryValueOriginal = 17 Then

                        If mSelectDCsintheCurrentSolution And SiteCategoryValueOriginal = 17 And value = 0 Then
                            SiteLocationRow.SiteCategories = SiteLocationRow.SiteCategories - 1
                        End If

                        SearchValue = SiteLocationRow.SiteName
                        ' contin is reused as a per-DC flag, so the DC-side change and its count
                        ' happen at most once per DC, however many highlighted rows link to it.
                        contin = False
                        numbercurrentDCs0 = 0

                        ' Nested pass over the whole table. The work grows with the square of the
                        ' row count, and numbercurrentDCs0 supplies the array index for the inner
                        ' row.
                        For Each SiteLocationRow0 As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows
                            numbercurrentDCs0 += 1
                            SiteCategoryValue = ReadSiteCategory(SiteLocationRow0.SiteCategories, "SiteCategories") 'selected (highlighted) DC
                            If SiteCategoryValue = 32 Or SiteCategoryValue = 33 Or SiteCategoryValue = 34 Then
                                RegionCheck = 0
                                If DiagnosticsOn = True Then
                                    If SiteLocationRow0.SiteName.Contains(mcheckSiteName) Then
                                        Dim bsn = SiteLocationRow0.SiteName
                                    End If
                                End If

                                ' On a match, an empty or "0" region on the highlighted row is
                                ' filled from txtSrvRadius. For example, "250" is copied in, while
                                ' an empty box or "99999" leaves the region unchanged. The same
                                ' fill is repeated for each of the five arrays.
                                If Not String.IsNullOrEmpty(mnewSiteName1(numbercurrentDCs0)) AndAlso mnewSiteName1(numbercurrentDCs0).Trim = SearchValue.Trim Then
                                    RegionCheck = 1

                                    If (SiteLocationRow0._Region = "" Or SiteLocationRow0._Region = "0") And txtSrvRadius.Text <> "" And txtSrvRadius.Text <> "99999" Then
                                        SiteLocationRow0._Region = txtSrvRadius.Text
                                    End If

                                End If

                                If Not String.IsNullOrEmpty(mnewSiteName2(numbercurrentDCs0)) AndAlso mnewSiteName2(numbercurrentDCs0).Trim = SearchValue.Trim Then
                                    RegionCheck = 2

                                    If (SiteLocationRow0._Region = "" Or SiteLocationRow0._Region = "0") And txtSrvRadius.Text <> "" And txtSrvRadius.Text <> "99999" Then
                                        SiteLocationRow0._Region = txtSrvRadius.Text
                                    End If

                                End If

                                If Not String.IsNullOrEmpty(mnewSiteName3(numbercurrentDCs0)) AndAlso mnewSiteName3(numbercurrentDCs0).Trim = SearchValue.Trim Then
                                    RegionCheck = 3

                                    If (SiteLocationRow0._Region = "" Or SiteLocationRow0._Region = "0") And txtSrvRadius.Text <> "" And txtSrvRadius.Text <> "99999" Then
                                        SiteLocationRow0._Region = txtSrvRadius.Text
                                    End If

                                End If

                                If Not String.IsNullOrEmpty(mnewSiteName4(numbercurrentDCs0)) AndAlso mnewSiteName4(numbercurrentDCs0).Trim = SearchValue.Trim Then
                                    RegionCheck = 4

                                    If (SiteLocationRow0._Region = "" Or SiteLocationRow0._Region = "0") And txtSrvRadius.Text <> "" And txtSrvRadius.Text <> "99999" Then
                                        SiteLocationRow0._Region = txtSrvRadius.Text
                                    End If

                                End If

                                If Not String.IsNullOrEmpty(mnewSiteName5(numbercurrentDCs0)) AndAlso mnewSiteName5(numbercurrentDCs0).Trim = SearchValue.Trim Then
                                    RegionCheck = 5

                                    If (SiteLocationRow0._Region = "" Or SiteLocationRow0._Region = "0") And txtSrvRadius.Text <> "" And txtSrvRadius.Text <> "99999" Then
                                        SiteLocationRow0._Region = txtSrvRadius.Text
                                    End If

                                End If

                                ' RegionCheck above 0 means this highlighted row is linked to the
                                ' current DC through at least one array.
                                If RegionCheck > 0 Then

                                    If contin = False Then
                                        If value = 1 Or value = 0 Then
                                            If SiteCategoryValueOriginal = 16 Then
                                                ' In modes 0 and 1 the linked DC moves from 16 to 17
                                                ' and is counted once.
                                                SiteLocationRow.SiteCategories = SiteLocationRow.SiteCategories + 1 ' change value of DC to 17
                                            ElseIf SiteCategoryValueOriginal = 17 Then
                                                SiteLocationRow.SiteCategories = SiteLocationRow.SiteCategories + 0 ' maintain value of DC to 17
                                            End If
                                            mValue += 1
                                        End If
                                        contin = True
                                    End If

                                    ' Modes 1 and 3 count every linked highlighted row on each DC
                                    ' it links to, including rows already at 33 or still at 34.
                                    If value = 1 Or value = 3 Then
                                        If SiteCategoryValue = 32 Then
                                            SiteLocationRow0.SiteCategories = SiteLocationRow0.SiteCategories + 1 'change value of selected (highlighted) customer SC from 32 to 33
                                        End If
                                        mValue += 1
                                    End If

                                    If value = 2 Then
                                        ' In mode 2 these two branches undo the temporary state
                                        ' for linked rows. Which one applies depends on
                                        ' selectFound from the earlier pass.
                                        If Not selectFound And SiteCategoryValue = 34 Then
                                            SiteLocationRow0.SiteCategories = SiteLocationRow0.SiteCategories - 2 'change value of selected (highlighted) customer SC from 34 to 32
                                        End If
                                        If selectFound And SiteCategoryValue = 33 Then
                                            SiteLocationRow0.SiteCategories = SiteLocationRow0.SiteCategories - 1 'change value of selected (highlighted) customer SC from 33 to 32
                                        End If
                                    End If

                                End If
                            End If
                        Next

                    End If
                Next

                ' Depot pass for mode 0. Each highlighted row builds its own search key and is
                ' matched against the same arrays at the inner row's index.
                If value = 0 Then

                    numbercurrentDCs = 0
                    For Each SiteLocationRow As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows

                        numbercurrentDCs += 1
                        SiteCategoryValueOriginal = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories")

                        If SiteCategoryValueOriginal = 32 Or SiteCategoryValueOriginal = 33 Then  'selected (highlighted)
                            ' The key has the form city, state, zip and position. For example, row
                            ' 7 with City "Reno", State "NV" and ZipCode "89501" gives "Reno NV
                            ' 89501 #7". ZipCode is not trimmed, so stored padding becomes part of
                            ' the key.
                            SearchValue = SiteLocationRow.City.Trim & " " & SiteLocationRow.State.Trim & " " & SiteLocationRow.ZipCode & " #" & numbercurrentDCs.ToString
                            ' As in the main pass, contin makes AddDepot run at most once for each
                            ' highlighted row, on its first linked match.
                            contin = False

                            numbercurrentDCs0 = 0
                            For Each SiteLocationRow0 As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows 'selected (highlighted) customers

                                numbercurrentDCs0 += 1
                                SiteCategoryValue = ReadSiteCategory(SiteLocationRow0.SiteCategories, "SiteCategories")

                                If SiteCategoryValue = 32 Or SiteCategoryValue = 33 Or SiteCategoryValue = 34 Then 'optimal

                                    RegionCheck = 0
                                    If DiagnosticsOn = True Then
                                        If SiteLocationRow0.SiteName.Contains(mcheckSiteName) Then
                                            Dim bsn = SiteLocationRow0.SiteName
                                        End If
                                    End If

                                    If Not String.IsNullOrEmpty(mnewSiteName1(numbercurrentDCs0)) AndAlso mnewSiteName1(numbercurrentDCs0).Trim = SearchValue.Trim Then
                                        RegionCheck = 1
                                        If (SiteLocationRow0._Region = "" Or SiteLocationRow0._Region = "0") And txtSrvRadius.Text <> "" And txtSrvRadius.Text <> "99999" Then
                                            SiteLocationRow0._Region = txtSrvRadius.Text
                                        End If
                                    End If

                                    If Not String.IsNullOrEmpty(mnewSiteName2(numbercurrentDCs0)) AndAlso mnewSiteName2(numbercurrentDCs0).Trim = SearchValue.Trim Then
                                        RegionCheck = 2
                                        If (SiteLocationRow0._Region = "" Or SiteLocationRow0._Region = "0") And txtSrvRadius.Text <> "" And txtSrvRadius.Text <> "99999" Then
                                            SiteLocationRow0._Region = txtSrvRadius.Text
                                        End If
                                    End If

                                    If Not String.IsNullOrEmpty(mnewSiteName3(numbercurrentDCs0)) AndAlso mnewSiteName3(numbercurrentDCs0).Trim = SearchValue.Trim Then
                                        RegionCheck = 3
                                        If (SiteLocationRow0._Region = "" Or SiteLocationRow0._Region = "0") And txtSrvRadius.Text <> "" And txtSrvRadius.Text <> "99999" Then
                                            SiteLocationRow0._Region = txtSrvRadius.Text
                                        End If
                                    End If

                                    If Not String.IsNullOrEmpty(mnewSiteName4(numbercurrentDCs0)) AndAlso mnewSiteName4(numbercurrentDCs0).Trim = SearchValue.Trim Then
                                        RegionCheck = 4
                                        If (SiteLocationRow0._Region = "" Or SiteLocationRow0._Region = "0") And txtSrvRadius.Text <> "" And txtSrvRadius.Text <> "99999" Then
                                            SiteLocationRow0._Region = txtSrvRadius.Text
                                        End If
                                    End If

                                    If Not String.IsNullOrEmpty(mnewSiteName5(numbercurrentDCs0)) AndAlso mnewSiteName5(numbercurrentDCs0).Trim = SearchValue.Trim Then
                                        RegionCheck = 5
                                        If (SiteLocationRow0._Region = "" Or SiteLocationRow0._Region = "0") And txtSrvRadius.Text <> "" And txtSrvRadius.Text <> "99999" Then
                                            SiteLocationRow0._Region = txtSrvRadius.Text
                                        End If
                                    End If

                                    If RegionCheck > 0 Then
                                        If contin = False Then
                                            If value = 0 Then
                                                If SiteCategoryValueOriginal = 32 Or SiteCategoryValueOriginal = 33 Then
                                                    AddDepot(SiteLocationRow.ID)
                                                End If
                                                ' This count adds to the DCs counted in the main
                                                ' pass, so in mode 0 the value returned covers both
                                                ' passes.
                                                mValue += 1
                                            End If
                                            contin = True
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Next
                End If

                ' Final mode 2 pass. It settles every row still at the temporary 34 and counts the
                ' result.
                If value = 2 Then
                    For Each SiteLocationRow As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows

                        numbercurrentDCs += 1
                        SiteCategoryValueOriginal = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") ' check for marked optimal DCs to revert back to original site category
                        ' in this case optimal DC = 34
                        If selectFound Then
                            ' With selectFound set, the temporary 34 returns to the 32 it had
                            ' before. Without it, 34 becomes 33.
                            If SiteCategoryValueOriginal = 34 Then
                                SiteLocationRow.SiteCategories = SiteLocationRow.SiteCategories - 2
                            ElseIf SiteCategoryValueOriginal = 33 Then
                                ' Rows left at 33 are linked rows that stayed selected. For
                                ' example, three 32 rows with selectFound False and one row linked
                                ' end as 32, 33 and 33, and the message reports 2.
                                mValue += 1
                            End If
                        Else
                            If SiteCategoryValueOriginal = 34 Then
                                SiteLocationRow.SiteCategories = SiteLocationRow.SiteCategories - 1
                                mValue += 1
                            End If
                        End If
                    Next
                End If

                ' All in-memory changes from the main, depot and final passes are written back in
                ' this one Update.
                SiteLocationTableAdapter.Update(SiteLocationDataTable)
            Else
                tsCurrentSolutionText("Msg", "                                                  Msg   >  >  >    Optimize Network before you press Select Optimal DCs")
            End If

            ' Modes 1 to 3 report only a non-zero count. Mode 0 shows nothing and instead hands
            ' mValue back through the ByRef parameter.
            If mValue > 0 And value <> 0 Then
                MessageBox.Show("Updated " & mValue.ToString & " records.")
            ElseIf value = 0 Then
                value = mValue
            End If

        Else
            tsCurrentSolutionText("Msg", "                                                  Msg   >  >  >    Optimize Network before you press Select Optimal DCs")
        End If

        ' The adapter is released on every path through the method, including when the site list
        ' was absent.
        If SiteLocationTableAdapter IsNot Nothing Then
            SiteLocationTableAdapter.Dispose()
            SiteLocationTableAdapter.Connection.Close()
            SiteLocationTableAdapter = Nothing
            SiteLocationDataTable = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Chooses the version text from mDemo, mPremiumVersion and mProLogix and posts it to the
    ''' status strip. The blocks are not exclusive. With mDemo 3, the basic text is followed by one
    ''' or both of the lower messages, and mPremiumVersion True with mProLogix 0 runs both lower
    ''' blocks in turn.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim Msg As String

        If mDemo = 1 Then
            Msg = "                                                  Logix " & LogixVersion & " Demo Version (c) Copyright 2024 Contoso Software Inc.                                                  Latest Update: " & LatestUpdate
            tsCurrentSolutionText("Msg", Msg)
        End If

        If mDemo = 3 Then
            Msg = "                                                  Logix " & LogixVersion & " Basic Version (c) Copyright 2024 Contoso Software Inc.                                                  Latest Update: " & LatestUpdate
            tsCurrentSolutionText("Msg", Msg)
        End If

        ' This block runs when either flag shows the standard tier. The next block runs when
        ' either shows the premium tier, so both can fire.
        If Not mPremiumVersion Or mProLogix = 0 Then
            If mDemo = 0 Or mDemo = 3 Then
                Msg = "                                                  Logix " & LogixVersion & " (c) Copyright 2024 Contoso Software Inc.                                                  Latest Update: " & LatestUpdate
                tsCurrentSolutionText("Msg", Msg)
            End If
        End If

        If mPremiumVersion Or mProLogix > 0 Then
            If mDemo = 0 Or mDemo = 3 Then
                Msg = "                                                  ProLogix " & LogixVersion & " (c) Copyright 2024 Contoso Software Inc.                                                  Latest Update: " & LatestUpdate
                tsCurrentSolutionText("Msg", Msg)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The search box is placed at a fixed point and width on the form, then made visible before
    ''' Focus, since a hidden control cannot take focus.
    ''' </summary>
    Private Sub SearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SearchToolStripMenuItem.Click
        Dim searchPOINT As New Point(446, 3)

        SearchBox.Location = searchPOINT
        SearchBox.Width = 182
        SearchBox.Visible = True
        tsCurrentSolutionText("Msg", "                                                  Msg:  " & "ENTER  partial or complete Sitename, City or State in the Search Box and press the [Search] or [Show Listing] icon.")
        SearchBox.Focus()
    End Sub

    ''' <summary>
    ''' Opens the quick start text file in Notepad, looking for it in three install folders in
    ''' order. If none of them has the file, M stays the bare file name and Notepad resolves it
    ''' against its working folder.
    ''' </summary>
    Private Sub ContentsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContentsToolStripMenuItem.Click
        Try
            Dim start As New ProcessStartInfo
            Dim M As String
            M = "Quick Start Guide_txt.txt"
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & M) Then
                M = FilePath_32bit & FilePathFolder & "Data\" & M
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & M) Then
                M = FilePath_64bit & FilePathFolder & "Data\" & M
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & M) Then
                M = FilePath & FilePathFolder & "Data\" & M
            End If

            start.WindowStyle = ProcessWindowStyle.Normal
            start.ErrorDialog = False
            start.FileName = "Notepad.exe"

            start.Arguments = M
            ' With shell execution off, FileName is started as a program and the guide path goes
            ' in Arguments.
            start.UseShellExecute = False
            Process.Start(start)
        Catch ex As Exception
            tsCurrentSolutionText("Msg", "                                                  Msg:  " & "DOWNLOAD the complete  QUICK START GUIDE and USER GUIDE AND DOCUMENTATION  from www.contoso-software.example.")
        End Try

        ' The download hint is posted after every attempt, whether Notepad started or the catch
        ' block already posted it.
        tsCurrentSolutionText("Msg", "                                                  Msg:  " & "DOWNLOAD the complete  QUICK START GUIDE and USER GUIDE AND DOCUMENTATION  from www.contoso-software.example.")
    End Sub

    ''' <summary>
    ''' Launches the task monitor only while TaskMonitorOn is already True. It looks first for an
    ''' executable in four folders and then for a shortcut in three. Because M is reassigned only on
    ''' a hit, the shortcut search still builds its paths from the bare name.
    ''' </summary>
    Private Sub Task_Monitor_Click()
        Dim M As String
        Dim UseAppPath As Boolean = False
        Dim start As New ProcessStartInfo
        M = "Task Monitor"

        If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & M & ".exe") Then
            M = FilePath_32bit & FilePathFolder & M & ".exe"
            UseAppPath = True
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & M & ".exe") Then
            M = FilePath_64bit & FilePathFolder & M & ".exe"
            UseAppPath = True
        ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & M & ".exe") Then
            M = FilePath & FilePathFolder & M & ".exe"
            UseAppPath = True
        ElseIf My.Computer.FileSystem.FileExists(strInstallFolder & M & ".exe") Then
            M = strInstallFolder & M & ".exe"
            UseAppPath = True
        Else
            UseAppPath = False
        End If

        If Not UseAppPath Then
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & M & ".lnk") Then
                M = FilePath_32bit & FilePathFolder & M & ".lnk"
                UseAppPath = True
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & M & ".lnk") Then
                M = FilePath_64bit & FilePathFolder & M & ".lnk"
                UseAppPath = True
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & M & ".lnk") Then
                M = FilePath & FilePathFolder & M & ".lnk"
                UseAppPath = True
            Else
                UseAppPath = False
            End If
        End If

        ' When the flag is False it is set False again and only the OFF message is posted. When
        ' the flag is True but no file was found, nothing is launched and no message is shown.
        If TaskMonitorOn Then
            If UseAppPath Then
                TaskMonitorOn = True
                ' The status file the monitor reads is written before the launch. Its fields are
                ' separated by Chr(133) and it is overwritten rather than appended to.
                My.Computer.FileSystem.WriteAllText("c:\LSTemp\LS_taskmonitor.txt", "1" & Chr(133) & "9999" & Chr(133) & "Task Monitor launched ... " & Chr(133), False)
                start.WindowStyle = ProcessWindowStyle.Normal
                start.ErrorDialog = False
                start.FileName = M
                ' A .lnk shortcut must be opened through the shell, while an .exe path is started
                ' directly.
                start.UseShellExecute = M.EndsWith(".lnk")
                Process.Start(start)
                tsCurrentSolutionText("Msg", "                                                  Msg:  " & "TASK MONITOR is currently ON.")
            End If
            Exit Sub
        Else
            TaskMonitorOn = False
            tsCurrentSolutionText("Msg", "                                                  Msg:  " & "TASK MONITOR is currently OFF.")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Both menu items share this handler. PerformClick raises the simulation button's Click
    ''' synchronously, so that handler sees RLSOn True, and the flag is cleared once it returns.
    ''' </summary>
    Private Sub ReverseLocationSelectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RLS_Analysis.Click, RLS_Solve.Click
        RLSOn = True
        TSBSimulation.PerformClick()
        RLSOn = False
    End Sub


    ''' <summary>
    ''' Both radio buttons share this handler. Before rate matching is switched on, every category 0
    ''' row in the display region moves to 1, while rows whose NewSiteName contains "DEFAULTS" are
    ''' left alone. The region test is the same as in SelectCustomersforHighlightedDCsOnly.
    ''' </summary>
    Private Sub ClosestMatch_Click(sender As Object, e As EventArgs) Handles radClosestMatch.Click, radLeastCostMatch.Click
        Dim SiteLocationTableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDataTable As New Database1DataSet.SiteLocationDataTable
        Dim numbercurrentDCs As Integer = 0
        SiteLocationTableAdapter.Fill(SiteLocationDataTable)
        Dim SiteCategoryValue As Integer

        For Each SiteLocationRow As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows
            SiteCategoryValue = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories")

            If (SiteCategoryValue = 0 Or SiteCategoryValue = 1) And Not SiteLocationRow.NewSiteName.Contains("DEFAULTS") Then 'only deal with available DCs or customers

                If (mCurrentDisplayRegion.Contains("*") And SiteLocationRow._Region.Trim.TrimEnd("*").StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"))) Or SiteLocationRow._Region.Trim = mCurrentDisplayRegion.Trim Or (mCurrentDisplayRegion.Trim.StartsWith("*") And SiteLocationRow._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"))) Or mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "" Then

                    numbercurrentDCs += 1
                    ' Rows already at 1 pass the filter but are left unchanged, so only 0 rows are
                    ' written back by Update.
                    If SiteCategoryValue = 0 Then SiteLocationRow.SiteCategories = SiteCategoryValue + 1

                End If

            End If

        Next

        SiteLocationTableAdapter.Update(SiteLocationDataTable)
        tsCurrentSolutionText("Alert", "                                                  " & "Alert:  Freight rate matching is turned on.")

        ' mMaxMatch is fixed at 4 whichever of the two buttons was clicked, and the rates checkbox
        ' is checked and recoloured so the on state shows.
        mMaxMatch = 4
        cbxRatesDistances.Checked = True
        cbxRatesDistances.BackColor = Background_Color_Green_or_Cyan

        lblRates.Visible = True
        lblRates.Text = "Rates>"

        ' As in the selection routines, the per-call adapter and table are released once the
        ' update has been written.
        If SiteLocationTableAdapter IsNot Nothing Then
            SiteLocationTableAdapter.Dispose()
            SiteLocationTableAdapter.Connection.Close()
            SiteLocationTableAdapter = Nothing
            SiteLocationDataTable = Nothing
        End If
    End Sub

End Class
