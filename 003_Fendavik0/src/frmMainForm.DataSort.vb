' Rewrites the SiteLocation table into a new row order and handles a few form toggles. DataSort
' loads the table twice. One copy is read as the source. The other is overwritten row by row in
' the chosen order and written back through its adapter, while the form field mLSZipLocID records
' which source positions have been placed. Rows are grouped by category pairs in ascending order
' and ordered within each pair by the sort key, optionally narrowed to a range selected in the
' site list. The remaining handlers flip the task monitor checkbox and store the Greenfield
' distance chosen by radio button before passing it to GreenfieldDistanceChecked.
Imports System.Data.DataSet
Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports System.Text.RegularExpressions

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SortKey names the column to order by. "DC_Only" and "Greenfield" are presets that sort by
    ''' longitude over a narrower category range and skip the final TSBShow refresh. The sort is a
    ''' repeated selection: for each destination position it scans every source row, picks the best
    ''' unplaced one and copies it in, so the work grows with the square of the row count. The
    ''' result is the rewritten table in the database, with mLSZipLocID left populated on the form.
    ''' </summary>
    Private Sub DataSort(ByVal SortKey As String)

        '-- Sorts Master Map Listbox

        Dim SiteTable As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        ' SiteData is the source and its rows are never edited, so every later search still sees
        ' the original values even after the destination copy has been overwritten.
        Dim SiteData As New Database1DataSet.SiteLocationDataTable
        ' Fill loads the whole table; every position used below is a 1-based index into this row
        ' order.
        SiteTable.Fill(SiteData)

        ' A second adapter and table over the same data serve as the destination. Each of its
        ' rows, taken in table order, has its contents replaced by the next chosen source row. ID
        ' is not among the copied fields, so each destination row keeps its own ID while its
        ' contents move.
        Dim SortingSiteData As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SortSiteData As New Database1DataSet.SiteLocationDataTable
        SortingSiteData.Fill(SortSiteData)

        Dim NumberOfSiteLocationRows As Integer = SiteData.Count
        ' The array has NumberOfSiteLocationRows + 1 slots so it can be indexed directly by the
        ' 1-based source position Lp, leaving slot 0 unused. A zero slot means the source row is
        ' still unplaced. A nonzero slot, holding its own position, means it has already been
        ' copied.
        mLSZipLocID = New Integer(NumberOfSiteLocationRows) {}

        Dim Lp As Integer
        ' Setting every slot to Nothing, which is 0 for Integer, starts every source row as
        ' unplaced; an empty table skips the loop.
        If NumberOfSiteLocationRows > 0 Then
            For LoopCounter = 1 To NumberOfSiteLocationRows
                mLSZipLocID(LoopCounter) = Nothing
            Next
        End If

        Dim MoveTopRowData As Boolean = False
        Dim TopRowData As String
        Dim CurrentRowData As String = ""
        Dim CurrentTopRow As Integer
        Dim SiteCategoriesSearchKeys As String = ""
        ' FindingLoopCounter is the next destination position to fill. It is not reset between
        ' category passes, so each pass continues writing where the previous pass stopped.
        Dim FindingLoopCounter As Integer = 1
        Dim OutOfRange As Boolean
        Dim Lp2 As Integer
        ' STopRow and NCycles bound the category loop. With the defaults 0 and 32 it runs 17
        ' passes (0, 2, ... 32), each covering two category values.
        Dim STopRow As Integer = 0
        Dim NCycles As Integer = 32

        ' TopRowP holds the smallest integer seen so far for ascending numeric text. TempP holds
        ' the summed quantity, size or count of the row being examined.
        Dim TopRowP As Integer
        Dim TempP As Decimal

        ' Both presets sort by Longitude. DC_Only runs a single pass for categories 16 and 17.
        ' Greenfield runs passes 16 through 32, covering categories 16 to 33. Either way
        ' SiteCategoriesSearchKeys becomes non-empty, which later suppresses the TSBShow refresh.
        If SortKey = "DC_Only" Then
            SiteCategoriesSearchKeys = "DC_Only"
            SortKey = "Longitude"
            STopRow = 16
            NCycles = 16
        ElseIf SortKey = "Greenfield" Then
            SiteCategoriesSearchKeys = "Greenfield"
            SortKey = "Longitude"
            STopRow = 16
            NCycles = 32
        End If

        ' When diagnostics are on and mcheckSiteName is "sort", the unsorted source rows are
        ' listed in lstbxMasterData with position, name and category. This listing can be compared
        ' with the final listing further down.
        If DiagnosticsOn = True Then
            If mcheckSiteName.ToLower = "sort" Then
                lstbxMasterData.Items.Add(vbCrLf)
                Lp2 = 0
                lstbxMasterData.Items.Add(vbCrLf & "Begin PreSort" & vbCrLf)
                For Each CurrentRow As Database1DataSet.SiteLocationRow In SiteData.Rows

                    Lp2 += 1
                    lstbxMasterData.Items.Add((Lp2.ToString & " ... CurrentRow.SiteName = " & CurrentRow.SiteName).PadRight(60) & _
                                              "  Category = " & CurrentRow.SiteCategories.ToString)
                Next
                lstbxMasterData.Items.Add(vbCrLf & "End PreSort" & vbCrLf)
            End If
        End If

        Dim LBSiteTopRow As Integer
        Dim LBSiteEndRow As Integer
        Dim lpCategory As Integer
        Dim TopRowCategory As Integer

        ' A selection in the site list narrows the sort. With two or more items selected, the
        ' first item's ID becomes LBSiteTopRow and its category becomes TopRowCategory. Each later
        ' item overwrites LBSiteEndRow, so the end is the last selected ID. With a single item,
        ' only LBSiteTopRow is set, LBSiteEndRow stays 0, and the whole table is sorted.
        If pnlMain.Controls.Contains(objSiteList) Then
            If Not objSiteList.lstSites.SelectedItems.Count = 0 Then

                If objSiteList.lstSites.SelectedItems.Count >= 2 Then
                    For Each item As Sites In objSiteList.lstSites.SelectedItems
                        If Not LBSiteTopRow = 0 Then
                            LBSiteEndRow = item.ID
                        End If
                        If LBSiteTopRow = 0 Then
                            LBSiteTopRow = item.ID
                            TopRowCategory = ReadSiteCategory(item.SiteCategories, "SiteCategories")
                        End If
                        If objSiteList.lstSites.SelectedItems.Count = 1 Then
                            LBSiteEndRow = LBSiteTopRow
                            GoTo ExitForEach
                        End If
                    Next
                Else
                    ' Only the first selected item is read; the GoTo leaves the loop once it is
                    ' recorded.
                    For Each item As Sites In objSiteList.lstSites.SelectedItems
                        If LBSiteTopRow = 0 Then
                            LBSiteTopRow = item.ID
                            TopRowCategory = ReadSiteCategory(item.SiteCategories, "SiteCategories")
                            GoTo ExitForEach
                        End If
                    Next
                End If
            End If
        End If
ExitForEach:

        ' Each pass places the rows of categories lpCategory and lpCategory + 1, so the output is
        ' grouped by category pairs. For example, with the defaults, the pass with lpCategory = 4
        ' places categories 4 and 5 right after all rows of categories 0 to 3 that were placed.
        For lpCategory = STopRow To NCycles Step 2

            Lp2 = 0
            ' Walks the destination rows in order. Only the row whose position equals
            ' FindingLoopCounter is filled. A successful fill increments FindingLoopCounter, so
            ' the next row then matches as well, and consecutive destination rows are filled until
            ' no candidate remains in this pair.
            For Each CurrentRow As Database1DataSet.SiteLocationRow In SortSiteData.Rows

                ' Lp2 restarts at 1 each pass but FindingLoopCounter does not, so destination rows
                ' filled in earlier passes are passed over untouched.
                Lp2 += 1
                '-- When Lp2 is equal to the FindingLoopCounter, CurrentTopRow looks for the row that becomes the
                '-- next Top Row in this loop.
                If Lp2 = FindingLoopCounter Then
                    '-- This first time through it " Looks " at the 1st record and makes this the Temporary TopRow.
                    CurrentTopRow = 0
                    ' These values are sentinels for one search. TopRowData starts high so that
                    ' any smaller text wins for ascending text keys. TopRowP starts high for
                    ' ascending integers. TopRowDecimal starts low so that any larger value wins
                    ' for the descending numeric keys. CurrentTopRow = 0 means no candidate has
                    ' been found yet.
                    TopRowData = "zzzzzzzz"
                    TopRowP = 999999999
                    Dim TopRowDecimal As Decimal = -999999999
                    Lp = 0
                    ' Scans every source row by 1-based position Lp for the best unplaced row of
                    ' the current category pair; afterwards CurrentTopRow holds its position or 0.
                    For Each CurrentRow2 As Database1DataSet.SiteLocationRow In SiteData.Rows

                        Lp += 1
                        ' OutOfRange True marks the row as a candidate for key-based selection.
                        ' Rows left False can still be placed through the fallback at the end of
                        ' this scan.
                        OutOfRange = False
                        ' The integer returned by ReadSiteCategory is used both for the range test
                        ' against TopRowCategory and for matching the current pass's category
                        ' pair.
                        Dim CurrentCategory As Integer = ReadSiteCategory(CurrentRow2.SiteCategories, "SiteCategories")

                        ' No end row means no range selection, so every row is a candidate.
                        If LBSiteEndRow = 0 Then
                            '-- Program will sort all rows
                            OutOfRange = True

                        ElseIf LBSiteEndRow <> 0 Then
                            ' A row is a candidate when its ID lies between the two selected IDs
                            ' and its category equals that of the first selected item. When the
                            ' last selected ID is smaller than the first, the bounds are swapped
                            ' in the Else branch.
                            If LBSiteEndRow >= LBSiteTopRow Then
                                '-- Program will sort only the selected rows from LBSiteTopRow to LBSiteEndRow 
                                If CurrentRow2.ID >= LBSiteTopRow And _
                                    CurrentRow2.ID <= LBSiteEndRow And _
                                    CurrentCategory = TopRowCategory Then
                                    OutOfRange = True
                                End If
                                ' This test compares the position Lp, not the ID, with
                                ' LBSiteEndRow. Once the position passes that value, the source
                                ' scan stops, so later rows are not examined in this search.
                                If Lp <= LBSiteEndRow Then
                                    GoTo NextIf
                                Else
                                    Exit For
                                End If

                            Else
                                '-- Program will sort only the selected rows from LBSiteEndRow to LBSiteTopRow 
                                If CurrentRow2.ID <= LBSiteTopRow And _
                                    CurrentRow2.ID >= LBSiteEndRow And _
                                    CurrentCategory = TopRowCategory Then
                                    OutOfRange = True
                                End If
                            End If
                        End If
' Rows outside the current category pair are ignored here; they can only be placed during the pass
' for their own pair.
NextIf:
                        '-- Program will sort only the ship type defined by lpCategory
                        If CurrentCategory = lpCategory Or _
                            CurrentCategory = lpCategory + 1 Then
                            If OutOfRange Then
                                ' Chooses the text to compare for the key. Several keys read
                                ' generic columns: for example, StopType reads NewSiteName2 and
                                ' Order Number reads NewSiteName1. Keys not listed leave
                                ' CurrentRowData with the value from an earlier row.
                                If SortKey = "SiteName" Then
                                    CurrentRowData = CurrentRow2.SiteName
                                ElseIf SortKey = "City" Then
                                    CurrentRowData = CurrentRow2.City
                                ElseIf SortKey = "State" Then
                                    CurrentRowData = CurrentRow2.State
                                ElseIf SortKey = "Region" Then
                                    CurrentRowData = CurrentRow2._Region
                                ElseIf SortKey = "Group" Then
                                    CurrentRowData = CurrentRow2.SiteCategories
                                ElseIf SortKey = "Latitude" Then
                                    CurrentRowData = CurrentRow2.Latitude
                                ElseIf SortKey = "Longitude" Then
                                    CurrentRowData = CurrentRow2.Longitude
                                ElseIf SortKey = "StopType" Then
                                    CurrentRowData = CurrentRow2.NewSiteName2
                                ElseIf SortKey = "CommodityType" Then
                                    CurrentRowData = CurrentRow2.NewSiteName4
                                ElseIf SortKey = "VehicleType" Then
                                    CurrentRowData = CurrentRow2.NewSiteName3
                                ElseIf SortKey = "Order Number" Then
                                    CurrentRowData = CurrentRow2.NewSiteName1
                                ElseIf SortKey = "Quantity" Then
                                    ' TempP adds up the quantity fields chosen by the letters A to
                                    ' E in mCurrentDisplayProduct, or all five when it is blank;
                                    ' non-numeric fields are skipped. For example, with "AC",
                                    ' Quantity1 = 5 and Quantity3 = 7 give TempP = 12. Contains is
                                    ' case-sensitive, so a lowercase "a" selects nothing. Setting
                                    ' TempP = Nothing resets it to 0, so the sum starts clean even
                                    ' when A is not chosen.
                                    TempP = Nothing
                                    CurrentRowData = CurrentRow2.Quantity1
                                    If mCurrentDisplayProduct.Trim.Contains("A") Or mCurrentDisplayProduct.Trim = "" Then
                                        If IsNumeric(CurrentRow2.Quantity1) Then
                                            TempP = CurrentRow2.Quantity1
                                        End If
                                    End If
                                    If mCurrentDisplayProduct.Trim.Contains("B") Or mCurrentDisplayProduct.Trim = "" Then
                                        If IsNumeric(CurrentRow2.Quantity2) Then
                                            TempP += CDec(CurrentRow2.Quantity2)
                                        End If
                                    End If
                                    If mCurrentDisplayProduct.Trim.Contains("C") Or mCurrentDisplayProduct.Trim = "" Then
                                        If IsNumeric(CurrentRow2.Quantity3) Then
                                            TempP += CDec(CurrentRow2.Quantity3)
                                        End If
                                    End If
                                    If mCurrentDisplayProduct.Trim.Contains("D") Or mCurrentDisplayProduct.Trim = "" Then
                                        If IsNumeric(CurrentRow2.Quantity4) Then
                                            TempP += CDec(CurrentRow2.Quantity4)
                                        End If
                                    End If
                                    If mCurrentDisplayProduct.Trim.Contains("E") Or mCurrentDisplayProduct.Trim = "" Then
                                        If IsNumeric(CurrentRow2.Quantity5) Then
                                            TempP += CDec(CurrentRow2.Quantity5)
                                        End If
                                    End If
                                ElseIf SortKey = "Size" Then
                                    ' Uses the same letter-driven summing as Quantity, over the
                                    ' Prdt columns.
                                    TempP = Nothing
                                    CurrentRowData = CurrentRow2.Prdt1
                                    If mCurrentDisplayProduct.Trim.Contains("A") Or mCurrentDisplayProduct.Trim = "" Then
                                        If IsNumeric(CurrentRow2.Prdt1) Then
                                            TempP = CurrentRow2.Prdt1
                                        End If
                                    End If
                                    If mCurrentDisplayProduct.Trim.Contains("B") Or mCurrentDisplayProduct.Trim = "" Then
                                        If IsNumeric(CurrentRow2.Prdt2) Then
                                            TempP += CDec(CurrentRow2.Prdt2)
                                        End If
                                    End If
                                    If mCurrentDisplayProduct.Trim.Contains("C") Or mCurrentDisplayProduct.Trim = "" Then
                                        If IsNumeric(CurrentRow2.Prdt3) Then
                                            TempP += CDec(CurrentRow2.Prdt3)
                                        End If
                                    End If
                                    If mCurrentDisplayProduct.Trim.Contains("D") Or mCurrentDisplayProduct.Trim = "" Then
                                        If IsNumeric(CurrentRow2.Prdt4) Then
                                            TempP += CDec(CurrentRow2.Prdt4)
                                        End If
                                    End If
                                    If mCurrentDisplayProduct.Trim.Contains("E") Or mCurrentDisplayProduct.Trim = "" Then
                                        If IsNumeric(CurrentRow2.Prdt5) Then
                                            TempP += CDec(CurrentRow2.Prdt5)
                                        End If
                                    End If
                                ElseIf SortKey = "Count" And (lpCategory = 32 Or lpCategory = 33) Then
                                    TempP = Nothing
                                    CurrentRowData = CurrentRow2.Trans1
                                    If mCurrentDisplayProduct.Trim.Contains("A") Or mCurrentDisplayProduct.Trim = "" Then
                                        If IsNumeric(CurrentRow2.Trans1) Then
                                            TempP = CurrentRow2.Trans1
                                        End If
                                    End If
                                    If mCurrentDisplayProduct.Trim.Contains("B") Or mCurrentDisplayProduct.Trim = "" Then
                                        If IsNumeric(CurrentRow2.Trans2) Then
                                            TempP += CDec(CurrentRow2.Trans2)
                                        End If
                                    End If
                                    If mCurrentDisplayProduct.Trim.Contains("C") Or mCurrentDisplayProduct.Trim = "" Then
                                        If IsNumeric(CurrentRow2.Trans3) Then
                                            TempP += CDec(CurrentRow2.Trans3)
                                        End If
                                    End If
                                    If mCurrentDisplayProduct.Trim.Contains("D") Or mCurrentDisplayProduct.Trim = "" Then
                                        If IsNumeric(CurrentRow2.Trans4) Then
                                            TempP += CDec(CurrentRow2.Trans4)
                                        End If
                                    End If
                                    If mCurrentDisplayProduct.Trim.Contains("E") Or mCurrentDisplayProduct.Trim = "" Then
                                        If IsNumeric(CurrentRow2.Trans5) Then
                                            TempP += CDec(CurrentRow2.Trans5)
                                        End If
                                    End If
                                End If
                                ' MoveTopRowData says whether the value takes part numerically:
                                ' never when blank, for latitude and longitude only when numeric,
                                ' always for the summed keys, and for other keys when the text is
                                ' numeric.
                                MoveTopRowData = False
                                If String.IsNullOrWhiteSpace(CurrentRowData) Then
                                    MoveTopRowData = False
                                ElseIf SortKey = "Longitude" Or SortKey = "Latitude" Then
                                    If IsNumeric(CurrentRowData) Then
                                        MoveTopRowData = True
                                    Else
                                        MoveTopRowData = False
                                    End If
                                ElseIf SortKey = "Quantity" Or SortKey = "Size" Or SortKey = "Count" Then
                                    MoveTopRowData = True
                                ElseIf IsNumeric(CurrentRowData) Then
                                    MoveTopRowData = True
                                End If

                                ' For categories 24 and 25, the text and coordinate keys are not
                                ' compared. The first unplaced candidate in table order is taken
                                ' at once, so those rows keep their existing order. SiteName and
                                ' the summed keys are still sorted normally.
                                If (CurrentCategory = 24 Or CurrentCategory = 25) And (SortKey <> "SiteName" And _
                                                                                       SortKey <> "Quantity" And _
                                                                                       SortKey <> "Size" And _
                                                                                       SortKey <> "Count") Then
                                    ' Already placed rows are skipped and the scan moves on to the
                                    ' next source row.
                                    If mLSZipLocID(Lp) <> Nothing Then
                                        '-- Row has already been moved.
                                    Else
                                        CurrentTopRow = Lp
                                        GoTo ReturnFromIf
                                    End If
                                Else
                                    '-- Current Sort is numeric
                                    If (SortKey = "Longitude" Or SortKey = "Latitude") And MoveTopRowData = True Then
                                        Try
                                            If CDec(CurrentRowData) > TopRowDecimal And mLSZipLocID(Lp) = Nothing Then
                                                TopRowDecimal = CDec(CurrentRowData)
                                                CurrentTopRow = Lp
                                            End If
                                        Catch ex As Exception
                                            If CurrentRowData.Trim > TopRowData And
                                                        mLSZipLocID(Lp) = Nothing Then
                                                TopRowData = CurrentRowData
                                                CurrentTopRow = Lp
                                            End If
                                        End Try
                                    ElseIf (SortKey = "Quantity" Or SortKey = "Size" Or SortKey = "Count") And MoveTopRowData = True Then
                                        '-- Current Sort is numeric
                                        Try
                                            ' The summed keys also sort descending, largest total
                                            ' first. A row with no numeric fields totals 0 and
                                            ' still takes part.
                                            If TempP > TopRowDecimal And
                                                        mLSZipLocID(Lp) = Nothing Then
                                                TopRowDecimal = TempP
                                                CurrentTopRow = Lp
                                            End If
                                        Catch ex As Exception
                                            If CurrentRowData.Trim > TopRowData And
                                                        mLSZipLocID(Lp) = Nothing Then
                                                TopRowData = CurrentRowData
                                                CurrentTopRow = Lp
                                            End If
                                        End Try
                                    ElseIf SortKey = "Ship Date" Then
                                        ' Ship Date reads Notes and sorts ascending by date.
                                        ' TopRowData starts as non-date text, so the first
                                        ' unplaced row becomes the candidate without any
                                        ' comparison. After that, an earlier or equal date
                                        ' replaces it, so among equal dates the later row in the
                                        ' table wins. An unplaced row whose Notes is not a date
                                        ' also replaces the candidate.
                                        CurrentRowData = CurrentRow2.Notes
                                        If IsDate(CurrentRowData) And IsDate(TopRowData) Then
                                            If CDate(CurrentRowData) <= CDate(TopRowData) And
                                                        mLSZipLocID(Lp) = Nothing Then
                                                TopRowData = CurrentRowData
                                                CurrentTopRow = Lp
                                            End If
                                        ElseIf mLSZipLocID(Lp) = Nothing Then
                                            TopRowData = CurrentRowData
                                            CurrentTopRow = Lp
                                        End If
                                    ElseIf SortKey = "Due Date" Then
                                        Try
                                            ' Due Date is compared only in the pass for categories
                                            ' 32 and 33. It also requires NewSiteName5 to be 19 to
                                            ' 21 characters long and NewSiteName2 to contain one
                                            ' of the listed words. Every other case takes the
                                            ' first unplaced candidate immediately and ends the
                                            ' search, keeping table order.
                                            If lpCategory = 32 Or lpCategory = 33 Then
                                                If (CurrentRow2.NewSiteName5.Length = 19 Or CurrentRow2.NewSiteName5.Length = 20 Or CurrentRow2.NewSiteName5.Length = 21) And
                                                    (CurrentRow2.NewSiteName2.ToLower.Contains("cpu") Or CurrentRow2.NewSiteName2.ToLower.Contains("del") Or
                                                    CurrentRow2.NewSiteName2.ToLower.Contains("pickup") Or CurrentRow2.NewSiteName2.ToLower.Contains("backhaul") Or
                                                    CurrentRow2.NewSiteName2.ToLower.Contains("transfer") Or CurrentRow2.NewSiteName2.ToLower.Contains("dispatch") Or CurrentRow2.NewSiteName2.ToLower.Contains("no route")) Then
                                                    ' Replaces the text sentinel with a far-future date
                                                    ' so that the first valid due date wins the
                                                    ' comparison.
                                                    If TopRowData = "zzzzzzzz" Then
                                                        TopRowData = "1/1/2999"
                                                    End If
                                                    ' Substring(11) keeps the text from the twelfth
                                                    ' character on. For example, a 19-character value
                                                    ' leaves 8 characters to parse as the date.
                                                    CurrentRowData = CurrentRow2.NewSiteName5.Substring(11)
                                                    If IsDate(CurrentRowData) And IsDate(TopRowData) Then
                                                        If CDate(CurrentRowData) <= CDate(TopRowData) And
                                                                    mLSZipLocID(Lp) = Nothing Then
                                                            TopRowData = CurrentRowData
                                                            CurrentTopRow = Lp
                                                        End If
                                                    Else
                                                        ' When the extracted text or the current best is not
                                                        ' a date, this unplaced row is taken at once and the
                                                        ' search ends.
                                                        CurrentRowData = CurrentRow2.NewSiteName5
                                                        If mLSZipLocID(Lp) = Nothing Then
                                                            CurrentTopRow = Lp
                                                            GoTo ReturnFromIf
                                                        End If
                                                    End If
                                                Else
                                                    CurrentRowData = CurrentRow2.NewSiteName5
                                                    If mLSZipLocID(Lp) = Nothing Then
                                                        CurrentTopRow = Lp
                                                        GoTo ReturnFromIf
                                                    End If
                                                End If
                                            Else
                                                CurrentRowData = CurrentRow2.NewSiteName5
                                                If mLSZipLocID(Lp) = Nothing Then
                                                    CurrentTopRow = Lp
                                                    GoTo ReturnFromIf
                                                End If
                                            End If
                                        Catch ex As Exception
                                            ' Any exception while reading or converting the due
                                            ' date also takes the unplaced row immediately.
                                            CurrentRowData = CurrentRow2.NewSiteName5
                                            If mLSZipLocID(Lp) = Nothing Then
                                                CurrentTopRow = Lp
                                                GoTo ReturnFromIf
                                            End If
                                        End Try

                                    Else
                                        ' The remaining keys sort ascending. Numeric text is
                                        ' compared as integers against TopRowP, so "9" comes
                                        ' before "10". If CInt throws, the trimmed text is
                                        ' compared against TopRowData instead. Non-numeric text
                                        ' uses that text comparison directly, so a value not below
                                        ' the starting sentinel is never chosen by it.
                                        If MoveTopRowData = True Then
                                            Try
                                                If CInt(CurrentRowData) < TopRowP And
                                                            mLSZipLocID(Lp) = Nothing Then
                                                    TopRowP = CurrentRowData
                                                    CurrentTopRow = Lp
                                                End If
                                            Catch ex As Exception
                                                If CurrentRowData.Trim < TopRowData And
                                                            mLSZipLocID(Lp) = Nothing Then
                                                    TopRowData = CurrentRowData
                                                    CurrentTopRow = Lp
                                                End If
                                            End Try
                                        Else
                                            '-- ignore erroneous sort data
                                            If CurrentRowData.Trim < TopRowData And
                                                mLSZipLocID(Lp) = Nothing Then
                                                TopRowData = CurrentRowData
                                                CurrentTopRow = Lp
                                            End If
                                        End If
                                    End If
                                End If
                            ElseIf CurrentTopRow = 0 And _
                                   mLSZipLocID(Lp) = Nothing Then
                                ' A row of the current pair that is not a candidate is used only
                                ' while nothing has been chosen. A later candidate still compares
                                ' against the untouched sentinels and replaces it. Once all
                                ' candidates are placed, such rows are therefore placed in table
                                ' order.
                                CurrentTopRow = Lp
                            End If
                        End If

                    Next

ReturnFromIf:
                    ' No unplaced row is left in this pair, so the jump ends the pass. The
                    ' remaining destination rows are left for the next category pair.
                    If CurrentTopRow = 0 Then
                        GoTo ReturnHere

                    Else

                        Lp = 0
                        ' Finds the chosen source row by position and copies every listed field
                        ' except ID into the destination row at position Lp2, trimming the text
                        ' columns.
                        For Each CurrentRow2 As Database1DataSet.SiteLocationRow In SiteData.Rows

                            Lp += 1
                            If Lp = CurrentTopRow Then
                                With CurrentRow2
                                    CurrentRow.LSZipLocID = .Item("LSZipLocID")
                                    CurrentRow.SiteName = .Item("SiteName").ToString.Trim
                                    CurrentRow.City = .Item("City").ToString.Trim
                                    CurrentRow.State = .Item("State").ToString.Trim
                                    CurrentRow.ZipCode = .Item("ZipCode").ToString.Trim
                                    CurrentRow._Region = .Item("Region").ToString.Trim
                                    CurrentRow.Latitude = .Item("Latitude").ToString.Trim
                                    CurrentRow.Longitude = .Item("Longitude").ToString.Trim
                                    CurrentRow.Address = .Item("Address").ToString.Trim
                                    CurrentRow.SiteCategories = .Item("SiteCategories")
                                    CurrentRow.Notes = .Item("Notes").ToString.Trim

                                    CurrentRow.NewSiteName = .Item("NewSiteName").ToString.Trim
                                    CurrentRow.Quantity1 = .Item("Quantity1").ToString.Trim
                                    CurrentRow.Trans1 = .Item("Trans1").ToString.Trim
                                    CurrentRow.Prdt1 = .Item("Prdt1").ToString.Trim
                                    CurrentRow.NewSiteName1 = .Item("NewSiteName1").ToString.Trim
                                    CurrentRow.Quantity2 = .Item("Quantity2").ToString.Trim
                                    CurrentRow.Trans2 = .Item("Trans2").ToString.Trim
                                    CurrentRow.Prdt2 = .Item("Prdt2").ToString.Trim
                                    CurrentRow.NewSiteName2 = .Item("NewSiteName2").ToString.Trim
                                    CurrentRow.Quantity3 = .Item("Quantity3").ToString.Trim
                                    CurrentRow.Trans3 = .Item("Trans3").ToString.Trim
                                    CurrentRow.Prdt3 = .Item("Prdt3").ToString.Trim
                                    CurrentRow.NewSiteName3 = .Item("NewSiteName3").ToString.Trim
                                    CurrentRow.Quantity4 = .Item("Quantity4").ToString.Trim
                                    CurrentRow.Trans4 = .Item("Trans4").ToString.Trim
                                    CurrentRow.Prdt4 = .Item("Prdt4").ToString.Trim
                                    CurrentRow.NewSiteName4 = .Item("NewSiteName4").ToString.Trim
                                    CurrentRow.Quantity5 = .Item("Quantity5").ToString.Trim
                                    CurrentRow.Trans5 = .Item("Trans5").ToString.Trim
                                    CurrentRow.Prdt5 = .Item("Prdt5").ToString.Trim
                                    CurrentRow.NewSiteName5 = .Item("NewSiteName5").ToString.Trim
                                    CurrentRow.SiteName1 = .Item("SiteName1").ToString.Trim
                                    CurrentRow.SiteName2 = .Item("SiteName2").ToString.Trim
                                    CurrentRow.SiteName3 = .Item("SiteName3").ToString.Trim
                                    CurrentRow.SiteName4 = .Item("SiteName4").ToString.Trim
                                    CurrentRow.SiteName5 = .Item("SiteName5").ToString.Trim
                                    CurrentRow.AddSiteName1 = .Item("AddSiteName1").ToString.Trim
                                    CurrentRow.AddSiteName2 = .Item("AddSiteName2").ToString.Trim
                                    CurrentRow.AddSiteName3 = .Item("AddSiteName3").ToString.Trim
                                    CurrentRow.AddSiteName4 = .Item("AddSiteName4").ToString.Trim
                                    CurrentRow.AddSiteName5 = .Item("AddSiteName5").ToString.Trim
                                    CurrentRow.Country = .Item("Country").ToString.Trim
                                End With
                                ' Marks the source row as placed so later searches skip it, then
                                ' advances to the next destination position.
                                mLSZipLocID(CurrentTopRow) = CurrentTopRow
                                FindingLoopCounter += 1
                                Exit For
                            End If
                        Next
                    End If
                End If

            Next

' This label is reached both when the destination scan finishes and by the jump taken when a pass
' finds no candidate.
ReturnHere:
        Next
        '-- Update the table adapters and their associated data tables.
        SortingSiteData.Update(SortSiteData)
        '-- Get the updated data from the data table.
        SortingSiteData.Fill(SortSiteData)

        ' Lists the destination table after the write-back and refill, mirroring the pre-sort
        ' listing so the two can be compared.
        If DiagnosticsOn = True Then

            If mcheckSiteName.ToLower = "sort" Then
                lstbxMasterData.Items.Add(vbCrLf)
                Lp2 = 0
                lstbxMasterData.Items.Add(vbCrLf & "Start Final PreSort" & vbCrLf)
                For Each FinalCurrentRow As Database1DataSet.SiteLocationRow In SortSiteData.Rows
                    Lp2 += 1
                    lstbxMasterData.Items.Add((Lp2.ToString & " ... CurrentRow.SiteName = " & FinalCurrentRow.SiteName).PadRight(60) & _
                                              "  Category = " & FinalCurrentRow.SiteCategories.ToString)
                Next
                lstbxMasterData.Items.Add(vbCrLf & "End Final PreSort" & vbCrLf)
            End If
        End If

        '-- Now clean up the SiteTable objects
        If SiteCategoriesSearchKeys = "" Then Call TSBShow.PerformClick()
        ' The TSBShow refresh just above runs only for plain key sorts, not for the DC_Only or
        ' Greenfield presets. Both adapters are then disposed, their connections closed, and the
        ' table references dropped.
        If Not SiteTable Is Nothing Then
            SiteTable.Dispose()
            SiteTable.Connection.Close()
            SiteTable = Nothing
            SiteData = Nothing
        End If
        If Not SortingSiteData Is Nothing Then
            SortingSiteData.Dispose()
            SortingSiteData.Connection.Close()
            SortingSiteData = Nothing
            SortSiteData = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Keeps TaskMonitorOn, the status message and lblTaskMonitor in step with the checkbox. It
    ''' also runs when the checkbox is changed in code, as the task monitor click handler does.
    ''' </summary>
    Private Sub cbxDiagnostics_CheckedChanged(sender As Object, e As EventArgs) Handles cbxDiagnostics.CheckedChanged

        If cbxDiagnostics.Checked = False Then
            TaskMonitorOn = False
            tsCurrentSolutionText("Msg", "                                                     Msg:  Task Monitor OFF")
            lblTaskMonitor.Text = "Monitor OFF"
        Else
            TaskMonitorOn = True
            tsCurrentSolutionText("Msg", "                                                     Msg:  Task Monitor ON")
            lblTaskMonitor.Text = "Monitor ON"
        End If

    End Sub

    ''' <summary>
    ''' Toggling the checkbox raises CheckedChanged, which updates TaskMonitorOn and the label; this
    ''' handler then replaces that status message with a longer one. The button is moved to a fixed
    ''' position and size on every click, including clicks on the menu item.
    ''' </summary>
    Private Sub TaskMonitorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TaskMonitorToolStripMenuItem.Click, btnTaskMonitor.Click

        Dim btnLocation As New System.Drawing.Point(96, 87)
        Dim btnSize As New System.Drawing.Size(26, 24)
        btnTaskMonitor.Location = btnLocation
        btnTaskMonitor.Size = btnSize
        If cbxDiagnostics.Checked = True Then
            cbxDiagnostics.Checked = False
        Else
            cbxDiagnostics.Checked = True
        End If
        If cbxDiagnostics.Checked = True Then
            tsCurrentSolutionText("Msg", "                                                  " &
                                  "Msg:  TASK MONITOR is currently ON ... Click TASK MONITOR Icon to turn Task Monitor OFF.")
        Else
            tsCurrentSolutionText("Msg", "                                                  " &
                                  "Msg:  TASK MONITOR is currently OFF ... Click TASK MONITOR Icon to turn Task Monitor ON.")
        End If

    End Sub

    ''' <summary>
    ''' Each of the four Greenfield radio buttons stores its distance in minGreenfieldDistance and
    ''' passes the same value to GreenfieldDistanceChecked. The handlers differ only in the value:
    ''' 0, 2, 5 or 10.
    ''' </summary>
    Private Sub GreenfieldDistance0_Click(sender As Object, e As EventArgs) Handles radGMD_0.Click

        minGreenfieldDistance = 0
        GreenfieldDistanceChecked(minGreenfieldDistance)

    End Sub

    Private Sub GreenfieldDistance2_Click(sender As Object, e As EventArgs) Handles radGMD_2.Click
        minGreenfieldDistance = 2
        GreenfieldDistanceChecked(minGreenfieldDistance)

    End Sub

    Private Sub GreenfieldDistance5_Click(sender As Object, e As EventArgs) Handles radGMD_5.Click
        minGreenfieldDistance = 5
        GreenfieldDistanceChecked(minGreenfieldDistance)

    End Sub

    Private Sub GreenfieldDistance10_Click(sender As Object, e As EventArgs) Handles radGMD_10.Click

        minGreenfieldDistance = 10
        GreenfieldDistanceChecked(minGreenfieldDistance)

    End Sub

End Class
