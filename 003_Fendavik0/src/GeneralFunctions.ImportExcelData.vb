' Turns the rows of an XML spreadsheet export into new SiteLocation records in one pass. The
' existing SiteLocation and LSUser tables are filled first. The file is then read into the typed
' Sheet1 table with ReadXml, and each row is cleaned cell by cell, screened for heading text and
' passed to AddSiteLocationRow in a column order set by its type family and, for types 64 and 65,
' by the layout named in the latest header row. No row reaches the database until the single
' adapter Update after the loops. The module-level values mDemo, iViolations, the other violation
' counters, CurrentSitePosition and intdummy are read or rewritten here, and warnings about
' repaired entries appear in message boxes before the save.
Imports Fendavik._0.Database1DataSet
Imports Fendavik._0.Database1DataSetTableAdapters
Partial Module GeneralFunctions

    ''' <summary>
    ''' Reads the sheet at ImportDataLocation into the typed Sheet1 table, cleans each row according
    ''' to intType and appends rows to SiteLocation for UserID. Types 96, 84, 82, 72, 48, 80 and 88
    ''' form one family, 64 and 65 another, and 99 and 1 a third. Returns -1 when the file is
    ''' missing, the layout is rejected, an exception escapes or the save fails, and 1 otherwise.
    ''' </summary>
    Public Function ImportExcelData(ByVal UserID As Integer, ByVal ImportDataLocation As String,
        ByVal intType As Integer, ByVal ErrorChecking As Boolean) As Integer

        ' Layout key for the 64/65 loop. It starts as the plain layout and is replaced each time a
        ' header row is met, so it governs the rows after that header, not the header row itself.
        ' Outside that loop it is only read by the save test at the end.
        Dim strTable As String = "v30"
        ' Value passed as the E-column flag for 64/65 rows: it becomes "1" when E1 is exactly "1"
        ' and "0" otherwise. Being declared at function level, it keeps its last value on rows
        ' that do not set it.
        Dim strE As String = "0"
        ' Set to 1 the first time a category-32 row throws while its capacity cells are being
        ' defaulted. From then on every category-32 row in the same file has those cells forced to
        ' "0" without being read.
        Dim intCapacityError As Integer = 0
        ' Mode text or derived label used by the schedule layouts. Like strE, it lives at function
        ' level, so a row that does not assign it passes on the value left by an earlier row.
        Dim mode As String = ""
        ' Working copies of the Sheet1 cells A1 through G5, plus Distance, Mode and country. Each
        ' branch fills them from the cleaned row and may rewrite, move or swap them before they
        ' reach AddSiteLocationRow, so the row cells and these copies can differ by the time a row
        ' is added.
        Dim strA1, strA2, strA3, strA4, strA5, strB1, strB2, strB3, strB4, strB5 As String
        Dim strC1, strC2, strC3, strC4, strC5, strD1, strD2, strD3, strD4, strD5 As String
        Dim strE1, strE2, strE3, strE4, strE5, strF1, strF2, strF3, strF4, strF5 As String
        Dim strG1, strG2, strG3, strG4, strG5, strDistance, strMode, strCountry As String
        ' SiteCategories value of the current row. The 64/65 loop compares it with "32", "50",
        ' "60", "70" and "80" to choose defaults and layouts, and the 72/80 branch checks it for
        ' "70" or "80".
        Dim strType As String = ""

        ' Counts type-96 rows whose E5 capacity was blank or zero and had to be rebuilt. The count
        ' drives the warning after the first loop, so it is cleared on every call.
        iViolations = 0

        ' The file has to exist only in modes 0, 2 and 3. Every reading branch below also runs
        ' only in those modes, so in any other mode nothing is read and control goes straight to
        ' the save test.
        If mDemo = 0 Or mDemo = 2 Or mDemo = 3 Then
            If Not My.Computer.FileSystem.FileExists(ImportDataLocation) Then
                Return -1
            End If
        End If

        ' Existing SiteLocation rows are loaded so that new rows are appended to the same table.
        ' Update later inserts only the rows added in this call, because rows loaded by Fill are
        ' marked unchanged.
        Dim SiteLocationAdapter As New SiteLocationTableAdapter
        Dim SiteLocationDataTable As New Database1DataSet.SiteLocationDataTable
        SiteLocationAdapter.Fill(SiteLocationDataTable)
        ' BeginLoadData suspends notifications, index upkeep and constraint checks while the loops
        ' below add rows one at a time.
        SiteLocationDataTable.BeginLoadData()

        ' The whole user table is loaded and then filtered in memory. The matching row becomes the
        ' parent row of every SiteLocation row added below.
        Dim LSUserAdapter As New Database1DataSetTableAdapters.LSUserTableAdapter
        Dim LSUserDataTable As New Database1DataSet.LSUserDataTable
        LSUserAdapter.Fill(LSUserDataTable)

        ' SelectLSUserARow(0) is used for every insert. If no user has this ID, the array is
        ' empty, the first insert throws, and the outer handler returns -1 before anything is
        ' saved.
        Dim SelectLSUserARow() As Database1DataSet.LSUserRow = _
          LSUserDataTable.Select("ID = " & UserID.ToString)
        ' Result returned when no early exit happens. It changes to -1 only when the final Update
        ' fails.
        Dim intSaveResult As Integer = 1

        Try

            ' Mode code stored with each row. Types 96 and 72 derive it from mode text, the
            ' warehouse layout reads it from A5, and types 99 and 1 build it digit by digit.
            ' Everywhere else it is 0.
            Dim DAIntType As Integer
            ' Flag stored with each row: a base value for the type plus, where a level digit is
            ' present, that digit times 100. A base of 16 with a level of 3 gives 316.
            Dim ImportFlag As Short
            ' Scratch string reused for cleaned values, category text and, in the schedule
            ' layouts, the encoded activity code. A value left from one step should not be assumed
            ' by the next.
            Dim dummy As String

            ' First family. Every row gets the same cleaning and is then added by one of five
            ' mappings chosen by intType. The 72/80 branch can change intType while the loop runs.
            If intType = 96 Or intType = 84 Or intType = 82 Or intType = 72 Or intType = 48 _
           Or intType = 80 Or intType = 88 Then
                If mDemo = 0 Or mDemo = 2 Or mDemo = 3 Then
                    ' ReadXml fills the typed Sheet1 table from the file, and the loop then takes
                    ' the rows in file order.
                    Dim MyDataTable As New Database1DataSet1.Sheet1DataTable
                    MyDataTable.ReadXml(ImportDataLocation)
                    ' intdummy is shared module state; here it holds the number of rows read. The
                    ' type-88 branch later reuses it as a per-row code.
                    intdummy = MyDataTable.Count

                    Dim totcntr As Integer = 0
                    ' Copy of the type the file was opened as. It is needed because the 72/80
                    ' branch overwrites intType from row to row.
                    Dim intFileType As Integer = intType
                    ' CurrentSitePosition is shared module state counting every row seen, header
                    ' rows included. It restarts at 0 for each import.
                    CurrentSitePosition = 0
                    ' Each Sheet1 row is cleaned in place: the With block rewrites the row's own
                    ' cells, and the cleaned values are then copied into the str variables.
                    For Each DataRow As Database1DataSet1.Sheet1Row In MyDataTable

                        totcntr = totcntr + 1
                        CurrentSitePosition = CurrentSitePosition + 1

                        ' True when the site name looks like column heading text. Such a row is
                        ' cleaned but never added in this family.
                        Dim blnPossibleHeaderRow As Boolean = False

                        With DataRow
                            Try
                                ' A null name is given placeholder text. Unless ValidateString
                                ' blanks it, the row is therefore kept instead of ending the loop.
                                If DataRow.IsSitenameNull Then .Sitename = "Sitename is blank"
                                ' Names are validated with a limit of 60, cities with 35, states
                                ' and regions with 20 and zip codes with 10. A cell that throws
                                ' while being read or cleaned is set to a single space or "00000"
                                ' by its own handler, so one bad cell does not abort the row.
                                dummy = ValidateString(.Sitename, 60)
                                If String.IsNullOrWhiteSpace(dummy) Then .Sitename = " " _
                                Else .Sitename = dummy.Trim
                            Catch ex As Exception
                                .Sitename = " "
                            End Try

                            'satisfier for whether or not location is the main customer site to generate stats

                            If .Sitename.Trim.ToLower = "sitename" Or .Sitename.Trim = "" Or .Sitename.Trim.ToLower = "name" _
                              Or .Sitename.Trim.ToLower = "from" Or .Sitename.Trim.ToLower = "veh type" Then blnPossibleHeaderRow = True

                            ' Header words are compared after trimming and lowercasing, so "NAME"
                            ' and "Veh Type" both mark a header. The first row whose cleaned name
                            ' is blank stops the loop: that row and every row after it are
                            ' ignored, though rows already added are still saved.
                            If .Sitename.Trim = "" Then Exit For

                            Try
                                If DataRow.IsCityNull Then .City = " "
                                dummy = ValidateString(.City, 35)
                                If String.IsNullOrWhiteSpace(dummy) Then .City = " " _
                                Else .City = dummy.Trim
                            Catch ex As Exception
                                .City = " "
                            End Try

                            Try
                                If DataRow.IsStateNull Then .State = " "
                                dummy = ValidateString(.State, 20)
                                If String.IsNullOrWhiteSpace(dummy) Then .State = " " _
                                Else .State = dummy.Trim
                            Catch ex As Exception
                                .State = " "
                            End Try

                            Try
                                ' Only a validated zip that is blank is reset to "00000".
                                ' Otherwise the cell keeps its text as read, so a four-digit zip
                                ' such as "1234" passes through unchanged.
                                If DataRow.IsZipCodeNull Then .ZipCode = "00000"
                                dummy = ValidateString(.ZipCode, 10)
                                If dummy.Length < 5 AndAlso dummy.Trim.Length = 0 Then .ZipCode = "00000"
                            Catch ex As Exception
                                .ZipCode = "00000"
                            End Try

                            Try
                                ' A region of exactly "0" is stored as a single space. As with the
                                ' zip, the validated value is only tested, and the cell keeps its
                                ' own text.
                                If DataRow.Is_RegionNull Then ._Region = " "
                                dummy = ValidateString(._Region, 20)
                                If String.IsNullOrWhiteSpace(dummy) Then ._Region = " "
                                If ._Region = "0" Then ._Region = " "
                            Catch ex As Exception
                                ._Region = " "
                            End Try

                            ' set variables to populate destination/shipment site location for insert
                            ' Trap for poorly formed excel data which results in zero values in first column
                            dummy = .SiteCategories
                            ' strType keeps the category for the later 72/80 layout test. dummy
                            ' carries it through the F/G and country choices below before it is
                            ' reused for distance and mode.
                            strType = dummy
                            ' Empty A to E cells become "0", so later copies, sums and Short
                            ' conversions see a number instead of an empty string. Non-numeric
                            ' text such as "n/a" is left as it is.
                            If String.IsNullOrEmpty(.A1) Then .A1 = "0"
                            If String.IsNullOrEmpty(.A2) Then .A2 = "0"
                            If String.IsNullOrEmpty(.A3) Then .A3 = "0"
                            If String.IsNullOrEmpty(.A4) Then .A4 = "0"
                            If String.IsNullOrEmpty(.A5) Then .A5 = "0"
                            If String.IsNullOrEmpty(.B1) Then .B1 = "0"
                            If String.IsNullOrEmpty(.B2) Then .B2 = "0"
                            If String.IsNullOrEmpty(.B3) Then .B3 = "0"
                            If String.IsNullOrEmpty(.B4) Then .B4 = "0"
                            If String.IsNullOrEmpty(.B5) Then .B5 = "0"
                            If String.IsNullOrEmpty(.C1) Then .C1 = "0"
                            If String.IsNullOrEmpty(.C2) Then .C2 = "0"
                            If String.IsNullOrEmpty(.C3) Then .C3 = "0"
                            If String.IsNullOrEmpty(.C4) Then .C4 = "0"
                            If String.IsNullOrEmpty(.C5) Then .C5 = "0"
                            If String.IsNullOrEmpty(.D1) Then .D1 = "0"
                            If String.IsNullOrEmpty(.D2) Then .D2 = "0"
                            If String.IsNullOrEmpty(.D3) Then .D3 = "0"
                            If String.IsNullOrEmpty(.D4) Then .D4 = "0"
                            If String.IsNullOrEmpty(.D5) Then .D5 = "0"
                            If String.IsNullOrEmpty(.E1) Then .E1 = "0"
                            If String.IsNullOrEmpty(.E2) Then .E2 = "0"
                            If String.IsNullOrEmpty(.E3) Then .E3 = "0"
                            If String.IsNullOrEmpty(.E4) Then .E4 = "0"
                            If String.IsNullOrEmpty(.E5) Then .E5 = "0"

                            ' Only categories 60, 70 and 80 carry F and G values; for them, blanks
                            ' become "0". For every other category all ten cells are overwritten
                            ' with "0", whatever the file holds.
                            If dummy = "60" Or dummy = "70" Or dummy = "80" Then
                                If String.IsNullOrEmpty(.F1) Then .F1 = "0"
                                If String.IsNullOrEmpty(.F2) Then .F2 = "0"
                                If String.IsNullOrEmpty(.F3) Then .F3 = "0"
                                If String.IsNullOrEmpty(.F4) Then .F4 = "0"
                                If String.IsNullOrEmpty(.F5) Then .F5 = "0"
                                If String.IsNullOrEmpty(.G1) Then .G1 = "0"
                                If String.IsNullOrEmpty(.G2) Then .G2 = "0"
                                If String.IsNullOrEmpty(.G3) Then .G3 = "0"
                                If String.IsNullOrEmpty(.G4) Then .G4 = "0"
                                If String.IsNullOrEmpty(.G5) Then .G5 = "0"
                            Else
                                .F1 = "0"
                                .F2 = "0"
                                .F3 = "0"
                                .F4 = "0"
                                .F5 = "0"
                                .G1 = "0"
                                .G2 = "0"
                                .G3 = "0"
                                .G4 = "0"
                                .G5 = "0"
                            End If

                            ' Country comes from the Country column for categories 70 and 80 and
                            ' from G1 for category 60; any other category gets an empty country.
                            ' For category 60, G1 has already been defaulted to "0", so a blank G1
                            ' yields "0".
                            If dummy = "70" Or dummy = "80" Then
                                If String.IsNullOrEmpty(.Country) Then .Country = ""
                                strCountry = .Country
                            ElseIf dummy = "60" Then
                                If String.IsNullOrEmpty(.G1) Then .G1 = ""
                                strCountry = .G1
                            Else
                                strCountry = ""
                            End If

                            ' The cleaned cells are copied out once. Later rewrites of a row cell,
                            ' such as D5 or C5 below, do not reach these copies.
                            strA1 = .A1
                            strA2 = .A2
                            strA3 = .A3
                            strA4 = .A4
                            strA5 = .A5
                            strB1 = .B1
                            strB2 = .B2
                            strB3 = .B3
                            strB4 = .B4
                            strB5 = .B5
                            strC1 = .C1
                            strC2 = .C2
                            strC3 = .C3
                            strC4 = .C4
                            strC5 = .C5
                            strD1 = .D1
                            strD2 = .D2
                            strD3 = .D3
                            strD4 = .D4
                            strD5 = .D5
                            strE1 = .E1
                            strE2 = .E2
                            strE3 = .E3
                            strE4 = .E4
                            strE5 = .E5
                            strF1 = .F1
                            strF2 = .F2
                            strF3 = .F3
                            strF4 = .F4
                            strF5 = .F5
                            strG1 = .G1
                            strG2 = .G2
                            strG3 = .G3
                            strG4 = .G4
                            strG5 = .G5
                            strDistance = .Distance
                            strMode = .Mode

                            ' The base flag is reset on every row from intType. A change of
                            ' intType made in the 72/80 branch therefore takes effect from the
                            ' next row.
                            If intType = 96 Then ImportFlag = 16 ' 16 = enable all 5-levels/alpha (pallets, ft3, miles, cube, lbs)
                            If intType = 80 Then ImportFlag = 14 ' 14 = Volume Cars imports

                            ' Type 84 uses base 8, or 10 when D5 is "3" after trimming. Any other
                            ' D5, including "1" and "2", keeps 8, and the Try keeps an unreadable
                            ' D5 at 8.
                            If intType = 84 Then
                                ImportFlag = 8
                                Try
                                    If strD5.Trim = "1" Or strD5.Trim = "2" Then ImportFlag = 8
                                    If strD5.Trim = "3" Then ImportFlag = 10
                                Catch ex As Exception
                                    ImportFlag = 8
                                End Try
                            End If
                            If intType = 72 Then ImportFlag = 4 ' 4 = Whse Limited Data
                            ' Type 48 uses base 2; its level digit is added later from E5.
                            If intType = 48 Then ImportFlag = 2
                            If intType = 88 Then ImportFlag = 24 ' volume consolidation data
                            Try
                                ' Distance has to be numeric after validation: empty, non-numeric
                                ' or throwing input becomes the six-zero placeholder. Mode is
                                ' handled the same way below with a seven-zero placeholder, so a
                                ' Mode cell holding "Road" becomes "0000000" in this family.
                                If String.IsNullOrEmpty(strDistance) Then strDistance = "000000"
                                dummy = ValidateString(strDistance, 10)
                                If IsNumeric(dummy) Then
                                    If String.IsNullOrEmpty(dummy) Then strDistance = "000000" _
                                    Else strDistance = dummy
                                Else
                                    strDistance = "000000"
                                End If
                            Catch ex As Exception
                                strDistance = "000000"
                            End Try

                            Try
                                If String.IsNullOrEmpty(strMode) Then strMode = "0000000"
                                dummy = ValidateString(strMode, 10)
                                If IsNumeric(dummy) Then
                                    If String.IsNullOrEmpty(dummy) Then strMode = "0000000" _
                                    Else strMode = dummy
                                Else
                                    strMode = "0000000"
                                End If
                            Catch ex As Exception
                                strMode = "0000000"
                            End Try

                            ' Zeros written as "0" or "0.0000" are also mapped to the
                            ' placeholders, so these common zero forms are stored in one shape.
                            If strDistance.Trim = "" Or strDistance.Trim = "0" Or strDistance.Trim = "0.0000" Then strDistance = "000000"
                            If strMode.Trim = "" Or strMode.Trim = "0" Or strMode.Trim = "0.0000" Then strMode = "0000000"
                            ' Values longer than nine characters after trimming keep only their
                            ' first nine characters, so "1234567890.5" becomes "123456789". The
                            ' characters are taken from the untrimmed value, so leading spaces
                            ' count toward the nine.
                            If strDistance.Trim.Length > 9 Then strDistance = strDistance.Substring(0).Chars(0) & strDistance.Substring(0).Chars(1) & strDistance.Substring(0).Chars(2) & _
                              strDistance.Substring(0).Chars(3) & strDistance.Substring(0).Chars(4) & strDistance.Substring(0).Chars(5) & _
                              strDistance.Substring(0).Chars(6) & strDistance.Substring(0).Chars(7) & strDistance.Substring(0).Chars(8)
                            If strMode.Trim.Length > 9 Then strMode = strMode.Substring(0).Chars(0) & strMode.Substring(0).Chars(1) & strMode.Substring(0).Chars(2) & _
                              strMode.Substring(0).Chars(3) & strMode.Substring(0).Chars(4) & strMode.Substring(0).Chars(5) & _
                              strMode.Substring(0).Chars(6) & strMode.Substring(0).Chars(7) & strMode.Substring(0).Chars(8)

                            ' Header rows go no further in this family. Every other row is added
                            ' by exactly one of the branches below, chosen by intType.
                            If Not blnPossibleHeaderRow Then
                                If intType = 96 Then
                                    DAIntType = 0
                                    ' An empty C5 is read as level 0. A C5 of exactly "1" to "8"
                                    ' after trimming adds that digit times 100 to the base of 16,
                                    ' so "5" gives 516; anything else leaves 16.
                                    dummy = strC5
                                    If String.IsNullOrEmpty(dummy) Then strC5 = "0"

                                    If strC5.Trim = "1" Or strC5.Trim = "2" Or strC5.Trim = "3" Or strC5.Trim = "4" _
                                    Or strC5.Trim = "5" Or strC5.Trim = "6" Or strC5.Trim = "7" Or strC5.Trim = "8" Then
                                        ImportFlag = ImportFlag + CType(strC5, Short) * 100
                                    End If
                                    ' Mode text in D5 sets DAIntType through substring tests that
                                    ' all run, so the last matching test wins. "road transit" ends
                                    ' as 11 because the transit test follows the road test. Exact
                                    ' "ltl" and "ftl" also rewrite the row's D5 cell to "LTL/MI"
                                    ' or "LTL/TL".
                                    If DataRow.D5.ToLower.Contains("air") Then DAIntType = 1
                                    If DataRow.D5.ToLower.Contains("port") Then DAIntType = 2
                                    If DataRow.D5.ToLower.Contains("sea") Then DAIntType = 2
                                    If DataRow.D5.ToLower.Contains("lcl") Then DAIntType = 2
                                    If DataRow.D5.ToLower.Contains("fcl") Then DAIntType = 2
                                    If DataRow.D5.ToLower.Contains("rail") Then DAIntType = 3
                                    If DataRow.D5.ToLower.Contains("road") Then DAIntType = 4
                                    If DataRow.D5.ToLower.Contains("rnd trip") Then DAIntType = 5
                                    If DataRow.D5.ToLower.Contains("rndtrip") Then DAIntType = 5
                                    If DataRow.D5.ToLower.Contains("ltl/tl") Then DAIntType = 6
                                    If DataRow.D5.ToLower.Contains("ltl/mi") Then DAIntType = 8
                                    If DataRow.D5.ToLower.Contains("ltl/lb") Then DAIntType = 9
                                    If DataRow.D5.ToLower.Contains("ltl/ld") Then DAIntType = 10
                                    If DataRow.D5.ToLower.Contains("intermodal") Then DAIntType = 7
                                    If DataRow.D5.ToLower.Contains("transit") Then DAIntType = 11
                                    If DataRow.D5.ToLower = "ltl" Then .D5 = "LTL/MI" : DAIntType = 8
                                    If DataRow.D5.ToLower = "ftl" Then .D5 = "LTL/TL" : DAIntType = 6

                                    ' A blank or zero E5 counts as a violation and is rebuilt as
                                    ' the sum of whichever of A1 to E1 are numeric. With A1 10, B1
                                    ' 20, C1 "x", D1 5 and E1 0, it becomes "35". If A1 is not
                                    ' numeric, the sum starts from the existing "0".
                                    If strE5 = "" Or strE5 = "0" Then
                                        iViolations = iViolations + 1
                                        If IsNumeric(strA1) Then strE5 = CType(strA1, Decimal)
                                        If IsNumeric(strB1) Then strE5 = CType(strE5, Decimal) + CType(strB1, Decimal)
                                        If IsNumeric(strC1) Then strE5 = CType(strE5, Decimal) + CType(strC1, Decimal)
                                        If IsNumeric(strD1) Then strE5 = CType(strE5, Decimal) + CType(strD1, Decimal)
                                        If IsNumeric(strE1) Then strE5 = CType(strE5, Decimal) + CType(strE1, Decimal)

                                        ' A sum longer than ten characters is capped at
                                        ' "9999999999" when it exceeds that value, and is
                                        ' otherwise rounded to a whole number. "12345678901" is
                                        ' capped, while "123.45678901" becomes "123".
                                        If strE5.Length > 10 Then
                                            If CType(strE5, Decimal) > 9999999999D Then strE5 = "9999999999" _
                                            Else strE5 = CType(strE5, Long)
                                        End If
                                    End If

                                    ' Type-96 mapping: the DAIntType code and the rebuilt E5 fill
                                    ' the leading slots, and A5 and B5 take the two slots after
                                    ' the flag. Then come levels 1 to 3 of A to E, level 4 of A to
                                    ' E, F, G and country. C5 and D5 are used only as the level
                                    ' digit and the mode code.
                                    SiteLocationDataTable.AddSiteLocationRow(SelectLSUserARow(0), DAIntType,
                                      .Sitename, .City, .State, .ZipCode, ._Region, strDistance, strMode, strE5, ImportFlag,
                                      strA5, strB5, strA1, strA2, strA3,
                                      strB1, strB2, strB3, strC1, strC2, strC3,
                                      strD1, strD2, strD3, strE1, strE2, strE3,
                                      strA4, strB4, strC4, strD4, strE4,
                                      strF1, strF2, strF3, strF4, strF5, strG1, strG2, strG3, strG4, strG5, strCountry)

                                ElseIf intType = 48 Then
                                    ' The type-48 level comes from E5: "1" to "8" adds that digit
                                    ' times 100 to the base of 2, so "3" gives 302.
                                    If strE5.Trim = "1" Or strE5.Trim = "2" Or strE5.Trim = "3" Or strE5.Trim = "4" _
                                     Or strE5.Trim = "5" Or strE5.Trim = "6" Or strE5.Trim = "7" Or strE5.Trim = "8" Then
                                        ImportFlag = ImportFlag + CType(strE5, Short) * 100
                                    End If

                                    ' C5 is rewritten as a mode label padded to ten characters,
                                    ' followed by the trimmed D5. "Air freight" with D5 "12"
                                    ' becomes "Air       12". The first matching test wins, and
                                    ' text matching none is labelled Road. An empty D5 was already
                                    ' set to "0", so it still ends up as "Air       0".
                                    If strD5.Trim.Length > 0 = True Then
                                        If strC5.ToLower.Contains("air") Then
                                            strC5 = "Air       " & strD5.Trim
                                        ElseIf strC5.ToLower.Contains("port") Then
                                            strC5 = "Port      " & strD5.Trim
                                        ElseIf strC5.ToLower.Contains("sea") Then
                                            strC5 = "Sea       " & strD5.Trim
                                        ElseIf strC5.ToLower.Contains("lcl") Then
                                            strC5 = "LCL       " & strD5.Trim
                                        ElseIf strC5.ToLower.Contains("fcl") Then
                                            strC5 = "FCL       " & strD5.Trim
                                        ElseIf strC5.ToLower.Contains("rail") Then
                                            strC5 = "Rail      " & strD5.Trim
                                        ElseIf strC5.ToLower.Contains("road") Then
                                            strC5 = "Road      " & strD5.Trim
                                        ElseIf strC5.ToLower.Contains("rnd trip") Then
                                            strC5 = "Rnd Trip  " & strD5.Trim
                                        ElseIf strC5.ToLower.Contains("rndtrip") Then
                                            strC5 = "Rnd Trip  " & strD5.Trim
                                        ElseIf strC5.ToLower.Contains("ltl/tl") Then
                                            strC5 = "LTL/TL    " & strD5.Trim
                                        ElseIf strC5.ToLower.Contains("ltl/mi") Then
                                            strC5 = "LTL/MI    " & strD5.Trim
                                        ElseIf strC5.ToLower.Contains("ltl/lb") Then
                                            strC5 = "LTL/LB    " & strD5.Trim
                                        ElseIf strC5.ToLower.Contains("ltl/ld") Then
                                            strC5 = "LTL/LD    " & strD5.Trim
                                        ElseIf strC5.ToLower.Contains("intermodal") Then
                                            strC5 = "Intermodal" & strD5.Trim
                                        ElseIf strC5.ToLower.Contains("transit") Then
                                            strC5 = "Transit" & strD5.Trim
                                        ElseIf strC5 = "LTL" Then
                                            strC5 = "LTL/MI    " & strD5.Trim
                                        ElseIf strC5 = "FTL" Then
                                            strC5 = "LTL/TL    " & strD5.Trim
                                        ElseIf strC5.ToLower.Contains("veh type") Or strC5.ToLower.Contains("veh") Then
                                            strC5 = "Veh Type  " & strD5.Trim
                                        Else
                                            strC5 = "Road      " & strD5.Trim
                                        End If
                                    ElseIf strC5.ToLower.Contains("air") Then
                                        strC5 = "Air       0"
                                    ElseIf strC5.ToLower.Contains("port") Then
                                        strC5 = "Port      0"
                                    ElseIf strC5.ToLower.Contains("sea") Then
                                        strC5 = "Sea       0"
                                    ElseIf strC5.ToLower.Contains("lcl") Then
                                        strC5 = "LCL       0"
                                    ElseIf strC5.ToLower.Contains("fcl") Then
                                        strC5 = "FCL       0"
                                    ElseIf strC5.ToLower.Contains("rail") Then
                                        strC5 = "Rail      0"
                                    ElseIf strC5.ToLower.Contains("road") Then
                                        strC5 = "Road      0"
                                    ElseIf strC5.ToLower.Contains("rnd trip") Then
                                        strC5 = "Rnd Trip  0"
                                    ElseIf strC5.ToLower.Contains("rndtrip") Then
                                        strC5 = "Rnd Trip  0"
                                    ElseIf strC5.ToLower.Contains("ltl/tl") Then
                                        strC5 = "LTL/TL    0"
                                    ElseIf strC5.ToLower.Contains("ltl/mi") Then
                                        strC5 = "LTL/MI    0"
                                    ElseIf strC5.ToLower.Contains("ltl/lb") Then
                                        strC5 = "LTL/LB    0"
                                    ElseIf strC5.ToLower.Contains("ltl/ld") Then
                                        strC5 = "LTL/LD    0"
                                    ElseIf strC5.ToLower.Contains("intermodal") Then
                                        strC5 = "Intermodal0"
                                    ElseIf strC5.ToLower.Contains("transit") Then
                                        strC5 = "Transit0"
                                    ElseIf strC5 = "LTL" Then
                                        strC5 = "LTL/MI    " & strD5.Trim
                                    ElseIf strC5 = "FTL" Then
                                        strC5 = "LTL/TL    " & strD5.Trim
                                    ElseIf strC5.ToLower.Contains("veh type") Or strC5.ToLower.Contains("veh") Then
                                        strC5 = "Veh Type  0"
                                    Else
                                        strC5 = "Road      0"
                                    End If
                                    If IsNumeric(DataRow.Mode) AndAlso CType(DataRow.Mode, Decimal) > 999999999 Then DataRow.Mode = "999999999"
                                    ' Type-48 mapping: B5 takes the capacity slot that type 96
                                    ' fills from E5, and A5 and the rebuilt C5 label fill the two
                                    ' slots after the flag. DAIntType is always 0.
                                    SiteLocationDataTable.AddSiteLocationRow(SelectLSUserARow(0), 0,
                                      .Sitename, .City, .State, .ZipCode, ._Region, strDistance, strMode, strB5, ImportFlag,
                                      strA5, strC5, strA1, strA2, strA3,
                                      strB1, strB2, strB3, strC1, strC2, strC3,
                                      strD1, strD2, strD3, strE1, strE2, strE3,
                                      strA4, strB4, strC4, strD4, strE4,
                                      strF1, strF2, strF3, strF4, strF5, strG1, strG2, strG3, strG4, strG5, strCountry)

                                ElseIf intType = 84 Or intType = 82 Then

                                    ' E5 has to convert to Short. A value such as "2" adds 200 to
                                    ' the flag, while text that cannot convert throws to the outer
                                    ' handler, which returns -1 with nothing saved.
                                    ImportFlag = ImportFlag + CType(strE5, Short) * 100

                                    ' Types 84 and 82 put A5 in the capacity slot and D5 and C5 in
                                    ' the two slots after the flag, with DAIntType 0.
                                    SiteLocationDataTable.AddSiteLocationRow(SelectLSUserARow(0), 0,
                                      .Sitename, .City, .State, .ZipCode, ._Region, strDistance, strMode, strA5, ImportFlag,
                                      strD5, strC5, strA1, strA2, strA3,
                                      strB1, strB2, strB3, strC1, strC2, strC3,
                                      strD1, strD2, strD3, strE1, strE2, strE3,
                                      strA4, strB4, strC4, strD4, strE4,
                                      strF1, strF2, strF3, strF4, strF5, strG1, strG2, strG3, strG4, strG5, strCountry)

                                ElseIf intType = 88 Then

                                    ' intdummy is reset per row here, replacing the row count
                                    ' stored before the loop.
                                    intdummy = 0

                                    ' intdummy becomes a two-bit code. It gets 1 when D5 holds a
                                    ' nonzero value without a decimal point, in which case D5 also
                                    ' replaces A5. It gets 2 more when C5 is empty, "0" or
                                    ' contains "single". Any other C5 sets B5 to "24".
                                    If strD5 <> "0" And strD5 <> "" And String.IsNullOrEmpty(strD5) = False Then
                                        If strD5.Contains(".") = False Then
                                            intdummy = 1
                                            strA5 = strD5
                                        End If
                                    Else
                                        strD5 = "0" 'set D5 to zero
                                    End If

                                    If strC5 = "0" Or strC5 = "" Or strC5.ToLower.Contains("single") Then
                                        intdummy = intdummy + 2
                                    Else
                                        strB5 = "24"
                                    End If

                                    ' The code is appended to Mode after a dot: Mode "0000000", D5
                                    ' "3" and C5 "single" give "0000000.3".
                                    strMode = strMode & "." & intdummy.ToString

                                    ' As for types 84 and 82, E5 has to convert to Short, or the
                                    ' whole import fails with -1.
                                    ImportFlag = ImportFlag + CType(strE5, Short) * 100

                                    strdummy = DataRow.Sitename
                                    strdummy = DataRow.City
                                    strdummy = DataRow.State
                                    strdummy = DataRow.ZipCode
                                    strdummy = DataRow._Region

                                    ' Type-88 mapping differs from the others. For each letter,
                                    ' the level-1 value stays first, the F value of the same level
                                    ' takes the second slot and the letter's level 2 takes the
                                    ' third. A3 to E3 move into the slots the other branches give
                                    ' to F1 to F5. B5 is the capacity value and D5 follows A5.
                                    SiteLocationDataTable.AddSiteLocationRow(SelectLSUserARow(0), 0,
                                     .Sitename, .City, .State, .ZipCode, ._Region, strDistance, strMode, strB5, ImportFlag,
                                     strA5, strD5, strA1, strF1, strA2, strB1, strF2, strB2, strC1, strF3, strC2,
                                     strD1, strF4, strD2, strE1, strF5, strE2,
                                     strA4, strB4, strC4, strD4, strE4,
                                     strA3, strB3, strC3, strD3, strE3,
                                     strG1, strG2, strG3, strG4, strG5, strCountry)

                                ElseIf intType = 80 Or intType = 72 Then

                                    ' And binds tighter than Or, so a D5 containing "whse" takes
                                    ' the warehouse layout whether the file is type 72 or 80.
                                    ' Category 70 or 80 selects it only when the file was read as type 80.
                                    If strD5.ToLower.Contains("whse") Or (strType = "70" Or strType = "80") And intFileType = 80 Then

                                        ' intType is overwritten for the rest of the file, but the
                                        ' layout test above uses the type the file was read as.
                                        ' The ImportFlag chosen at the top of the loop follows
                                        ' the new type.
                                        intType = 80 : ImportFlag = 14
                                        ' The warehouse layout reads its mode code straight from
                                        ' A5 and its level from B5. A5 "4" with B5 "2" gives
                                        ' DAIntType 4 and flag 214. A non-numeric A5 or B5 throws
                                        ' and ends the import with -1.
                                        DAIntType = CType(strA5, Integer)
                                        ImportFlag = ImportFlag + CType(strB5, Short) * 100
                                        ' Here C5 follows A5, E5 is the capacity value, and F and
                                        ' G keep their usual order.
                                        SiteLocationDataTable.AddSiteLocationRow(SelectLSUserARow(0), DAIntType,
                                                                                 .Sitename, .City, .State, .ZipCode, ._Region, strDistance, strMode, strE5, ImportFlag,
                                                                                 strA5, strC5, strA1, strA2, strA3,
                                                                                 strB1, strB2, strB3, strC1, strC2, strC3,
                                                                                 strD1, strD2, strD3, strE1, strE2, strE3, strA4, strB4, strC4, strD4, strE4,
                                                                                 strF1, strF2, strF3, strF4, strF5, strG1, strG2, strG3, strG4, strG5, strCountry)
                                    Else
                                        ' The limited layout derives DAIntType from the row's C5
                                        ' with the same last-match-wins tests as type 96. Exact
                                        ' "LTL" and "FTL" are compared case-sensitively here and
                                        ' also rewrite the row's C5 cell.
                                        intType = 72 : ImportFlag = 4 : DAIntType = 0
                                        If .C5.ToLower.Contains("air") Then DAIntType = 1
                                        If .C5.ToLower.Contains("port") Then DAIntType = 2
                                        If .C5.ToLower.Contains("sea") Then DAIntType = 2
                                        If .C5.ToLower.Contains("lcl") Then DAIntType = 2
                                        If .C5.ToLower.Contains("fcl") Then DAIntType = 2
                                        If .C5.ToLower.Contains("rail") Then DAIntType = 3
                                        If .C5.ToLower.Contains("road") Then DAIntType = 4
                                        If .C5.ToLower.Contains("rnd trip") Then DAIntType = 5
                                        If .C5.ToLower.Contains("rndtrip") Then DAIntType = 5
                                        If .C5.ToLower.Contains("ltl/tl") Then DAIntType = 6
                                        If .C5.ToLower.Contains("ltl/mi") Then DAIntType = 8
                                        If .C5.ToLower.Contains("ltl/lb") Then DAIntType = 9
                                        If .C5.ToLower.Contains("ltl/ld") Then DAIntType = 10
                                        If .C5.ToLower.Contains("intermodal") Then DAIntType = 7
                                        If .C5.ToLower.Contains("transit") Then DAIntType = 11
                                        If .C5 = "LTL" Then .C5 = "LTL/MI" : DAIntType = 8
                                        If .C5 = "FTL" Then .C5 = "LTL/TL" : DAIntType = 6

                                        ' B5 supplies the level digit without a range check. "3"
                                        ' gives flag 304, and non-numeric text ends the import
                                        ' with -1.
                                        ImportFlag = ImportFlag + CType(strB5, Short) * 100
                                        ' Unlike the warehouse call, D5 follows A5, and the G
                                        ' values are passed before the F values.
                                        SiteLocationDataTable.AddSiteLocationRow(SelectLSUserARow(0), DAIntType,
                                                                                 .Sitename, .City, .State, .ZipCode, ._Region, strDistance, strMode, strE5, ImportFlag,
                                                                                 strA5, strD5, strA1, strA2, strA3,
                                                                                 strB1, strB2, strB3, strC1, strC2, strC3,
                                                                                 strD1, strD2, strD3, strE1, strE2, strE3, strA4, strB4, strC4, strD4, strE4,
                                                                                 strG1, strG2, strG3, strG4, strG5, strF1, strF2, strF3, strF4, strF5, strCountry)
                                    End If
                                End If

                            End If

                        End With
                    Next

                    ' Shown once after the loop when the type-96 branch rebuilt any E5 capacities;
                    ' the message gives how many.
                    If iViolations > 0 Then MessageBox.Show("'Total Capacity' entry for " & iViolations.ToString & " DC records set at 0. ... Data entries fixed = sum A-E or = 9999999999.", _
                      "Date Import Error  ... check data entries for accuracy.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                End If

            ElseIf intType = 64 Or intType = 65 Then

                If mDemo = 0 Or mDemo = 2 Or mDemo = 3 Then
                    ' These counters are cleared here and read after the loop to choose the
                    ' warning messages, so counts from an earlier import cannot carry into this
                    ' one.
                    mViolations = 0 : sViolations = 0 : nViolations = 0 : nullViolations = 0 ' reset counters

                    Dim MyDataTable As New Database1DataSet1.Sheet1DataTable
                    MyDataTable.ReadXml(ImportDataLocation)
                    intdummy = MyDataTable.Count
                    Dim totcntr As Integer = 0
                    CurrentSitePosition = 0 ' used for counting IntCtr for Site Data Entry Form events
                    For Each DataRow As Database1DataSet1.Sheet1Row In MyDataTable

                        totcntr = totcntr + 1
                        CurrentSitePosition = CurrentSitePosition + 1

                        Dim blnPossibleHeaderRow As Boolean = False
                        ' dummy and strCountry are cleared on every row, so a category-32 row that
                        ' converts cleanly stores an empty country.
                        dummy = ""
                        strCountry = ""
                        With DataRow
                            Try
                                If DataRow.IsSitenameNull Then .Sitename = "Sitename is blank"
                                dummy = ValidateString(.Sitename, 60)
                                If String.IsNullOrWhiteSpace(dummy) Then .Sitename = " " _
                                Else .Sitename = dummy.Trim
                            Catch ex As Exception
                                .Sitename = " "
                            End Try
                            'satisfier for whether or not location is the main customer site to generate stats
                            If .Sitename.Trim.ToLower = "sitename" Or .Sitename.Trim = "" Or .Sitename.Trim.ToLower = "name" _
                              Or .Sitename.Trim.ToLower = "from" Then blnPossibleHeaderRow = True
                            ' Unlike the first family, "veh type" is not a header word here. A
                            ' blank cleaned name still ends the loop for the rest of the file.
                            If .Sitename.Trim = "" Then Exit For
                            Try
                                If DataRow.IsCityNull Then .City = " "
                                dummy = ValidateString(.City, 35)
                                If String.IsNullOrWhiteSpace(dummy) Then .City = " " _
                                Else .City = dummy.Trim
                            Catch ex As Exception
                                .City = " "
                            End Try
                            Try
                                If DataRow.IsStateNull Then .State = " "
                                dummy = ValidateString(.State, 20)
                                If String.IsNullOrWhiteSpace(dummy) Then .State = " " _
                                Else .State = dummy.Trim
                            Catch ex As Exception
                                .State = " "
                            End Try
                            Try
                                If DataRow.IsZipCodeNull Then .ZipCode = "00000"
                                dummy = ValidateString(.ZipCode, 10)
                                ' As in the first family, only a blank zip is replaced with
                                ' "00000"; other text is kept as read.
                                If dummy.Trim.Length < 5 AndAlso dummy.Trim.Length = 0 Then .ZipCode = "00000"
                            Catch ex As Exception
                                .ZipCode = "00000"
                            End Try
                            Try
                                If DataRow.Is_RegionNull Then ._Region = " "
                                dummy = ValidateString(._Region, 20)
                                If dummy.Trim.Length = 0 Then ._Region = " "
                                If ._Region = "0" Then ._Region = " "
                            Catch ex As Exception
                                ._Region = " "
                            End Try
                            dummy = .SiteCategories
                            strType = dummy
                            ' Category-32 rows take a capacity-only form: blank A to E cells
                            ' become "0", and F and G are always zeroed. If that throws, every
                            ' cell except A1 is zeroed, the country becomes "0", and the failing
                            ' row is still imported in that zeroed form.
                            If strType = "32" And intCapacityError = 0 Then
                                Try
                                    ' set variables to populate destination/shipment site location for insert
                                    ' Trap for poorly formed excel data which results in zero values in first column
                                    If String.IsNullOrEmpty(.A1) Then .A1 = "0"
                                    If String.IsNullOrEmpty(.A2) Then .A2 = "0"
                                    If String.IsNullOrEmpty(.A3) Then .A3 = "0"
                                    If String.IsNullOrEmpty(.A4) Then .A4 = "0"
                                    If String.IsNullOrEmpty(.A5) Then .A5 = "0"
                                    If String.IsNullOrEmpty(.B1) Then .B1 = "0"
                                    If String.IsNullOrEmpty(.B2) Then .B2 = "0"
                                    If String.IsNullOrEmpty(.B3) Then .B3 = "0"
                                    If String.IsNullOrEmpty(.B4) Then .B4 = "0"
                                    If String.IsNullOrEmpty(.B5) Then .B5 = "0"
                                    If String.IsNullOrEmpty(.C1) Then .C1 = "0"
                                    If String.IsNullOrEmpty(.C2) Then .C2 = "0"
                                    If String.IsNullOrEmpty(.C3) Then .C3 = "0"
                                    If String.IsNullOrEmpty(.C4) Then .C4 = "0"
                                    If String.IsNullOrEmpty(.C5) Then .C5 = "0"
                                    If String.IsNullOrEmpty(.D1) Then .D1 = "0"
                                    If String.IsNullOrEmpty(.D2) Then .D2 = "0"
                                    If String.IsNullOrEmpty(.D3) Then .D3 = "0"
                                    If String.IsNullOrEmpty(.D4) Then .D4 = "0"
                                    If String.IsNullOrEmpty(.D5) Then .D5 = "0"
                                    If String.IsNullOrEmpty(.E1) Then .E1 = "0"
                                    If String.IsNullOrEmpty(.E2) Then .E2 = "0"
                                    If String.IsNullOrEmpty(.E3) Then .E3 = "0"
                                    If String.IsNullOrEmpty(.E4) Then .E4 = "0"
                                    If String.IsNullOrEmpty(.E5) Then .E5 = "0"
                                    .F1 = "0"
                                    .F2 = "0"
                                    .F3 = "0"
                                    .F4 = "0"
                                    .F5 = "0"
                                    .G1 = "0"
                                    .G2 = "0"
                                    .G3 = "0"
                                    .G4 = "0"
                                    .G5 = "0"
                                Catch ex As Exception
                                    intCapacityError = 1
                                    .A2 = "0"
                                    .A3 = "0"
                                    .A4 = "0"
                                    .A5 = "0"
                                    .B1 = "0"
                                    .B2 = "0"
                                    .B3 = "0"
                                    .B4 = "0"
                                    .B5 = "0"
                                    .C1 = "0"
                                    .C2 = "0"
                                    .C3 = "0"
                                    .C4 = "0"
                                    .C5 = "0"
                                    .D1 = "0"
                                    .D2 = "0"
                                    .D3 = "0"
                                    .D4 = "0"
                                    .D5 = "0"
                                    .E1 = "0"
                                    .E2 = "0"
                                    .E3 = "0"
                                    .E4 = "0"
                                    .E5 = "0"
                                    .F1 = "0"
                                    .F2 = "0"
                                    .F3 = "0"
                                    .F4 = "0"
                                    .F5 = "0"
                                    .G1 = "0"
                                    .G2 = "0"
                                    .G3 = "0"
                                    .G4 = "0"
                                    .G5 = "0"
                                    strCountry = "0"
                                End Try
                            ElseIf strType = "32" And intCapacityError = 1 Then
                                .A2 = "0"
                                .A3 = "0"
                                .A4 = "0"
                                .A5 = "0"
                                .B1 = "0"
                                .B2 = "0"
                                .B3 = "0"
                                .B4 = "0"
                                .B5 = "0"
                                .C1 = "0"
                                .C2 = "0"
                                .C3 = "0"
                                .C4 = "0"
                                .C5 = "0"
                                .D1 = "0"
                                .D2 = "0"
                                .D3 = "0"
                                .D4 = "0"
                                .D5 = "0"
                                .E1 = "0"
                                .E2 = "0"
                                .E3 = "0"
                                .E4 = "0"
                                .E5 = "0"
                                .F1 = "0"
                                .F2 = "0"
                                .F3 = "0"
                                .F4 = "0"
                                .F5 = "0"
                                .G1 = "0"
                                .G2 = "0"
                                .G3 = "0"
                                .G4 = "0"
                                .G5 = "0"
                                strCountry = "0"
                            Else ' not capacity data format load capacity data anyway if present
                                ' Other categories are defaulted as in the first family, except
                                ' that a missing country becomes "0" instead of an empty string.
                                If String.IsNullOrEmpty(.A1) Then .A1 = "0"
                                If String.IsNullOrEmpty(.A2) Then .A2 = "0"
                                If String.IsNullOrEmpty(.A3) Then .A3 = "0"
                                If String.IsNullOrEmpty(.A4) Then .A4 = "0"
                                If String.IsNullOrEmpty(.A5) Then .A5 = "0"
                                If String.IsNullOrEmpty(.B1) Then .B1 = "0"
                                If String.IsNullOrEmpty(.B2) Then .B2 = "0"
                                If String.IsNullOrEmpty(.B3) Then .B3 = "0"
                                If String.IsNullOrEmpty(.B4) Then .B4 = "0"
                                If String.IsNullOrEmpty(.B5) Then .B5 = "0"
                                If String.IsNullOrEmpty(.C1) Then .C1 = "0"
                                If String.IsNullOrEmpty(.C2) Then .C2 = "0"
                                If String.IsNullOrEmpty(.C3) Then .C3 = "0"
                                If String.IsNullOrEmpty(.C4) Then .C4 = "0"
                                If String.IsNullOrEmpty(.C5) Then .C5 = "0"
                                If String.IsNullOrEmpty(.D1) Then .D1 = "0"
                                If String.IsNullOrEmpty(.D2) Then .D2 = "0"
                                If String.IsNullOrEmpty(.D3) Then .D3 = "0"
                                If String.IsNullOrEmpty(.D4) Then .D4 = "0"
                                If String.IsNullOrEmpty(.D5) Then .D5 = "0"
                                If String.IsNullOrEmpty(.E1) Then .E1 = "0"
                                If String.IsNullOrEmpty(.E2) Then .E2 = "0"
                                If String.IsNullOrEmpty(.E3) Then .E3 = "0"
                                If String.IsNullOrEmpty(.E4) Then .E4 = "0"
                                If String.IsNullOrEmpty(.E5) Then .E5 = "0"

                                If dummy = "60" Or dummy = "70" Or dummy = "80" Then
                                    If String.IsNullOrEmpty(.F1) Then .F1 = "0"
                                    If String.IsNullOrEmpty(.F2) Then .F2 = "0"
                                    If String.IsNullOrEmpty(.F3) Then .F3 = "0"
                                    If String.IsNullOrEmpty(.F4) Then .F4 = "0"
                                    If String.IsNullOrEmpty(.F5) Then .F5 = "0"
                                    If String.IsNullOrEmpty(.G1) Then .G1 = "0"
                                    If String.IsNullOrEmpty(.G2) Then .G2 = "0"
                                    If String.IsNullOrEmpty(.G3) Then .G3 = "0"
                                    If String.IsNullOrEmpty(.G4) Then .G4 = "0"
                                    If String.IsNullOrEmpty(.G5) Then .G5 = "0"
                                Else
                                    .F1 = "0"
                                    .F2 = "0"
                                    .F3 = "0"
                                    .F4 = "0"
                                    .F5 = "0"
                                    .G1 = "0"
                                    .G2 = "0"
                                    .G3 = "0"
                                    .G4 = "0"
                                    .G5 = "0"
                                End If
                                If strType = "70" Or strType = "80" Then
                                    If String.IsNullOrEmpty(.Country) Then .Country = "0"
                                    strCountry = .Country
                                ElseIf strType = "60" Then
                                    If String.IsNullOrEmpty(.G1) Then .G1 = "0"
                                    strCountry = .G1
                                Else
                                    strCountry = "0"
                                End If
                            End If ' end section to read in capacity data
                            ' now trap for data validity ( numeric entry ) and populate site location

                            strA1 = .A1
                            strA2 = .A2
                            strA3 = .A3
                            strA4 = .A4
                            strA5 = .A5
                            strB1 = .B1
                            strB2 = .B2
                            strB3 = .B3
                            strB4 = .B4
                            strB5 = .B5
                            strC1 = .C1
                            strC2 = .C2
                            strC3 = .C3
                            strC4 = .C4
                            strC5 = .C5
                            strD1 = .D1
                            strD2 = .D2
                            strD3 = .D3
                            strD4 = .D4
                            strD5 = .D5
                            strE1 = .E1
                            strE2 = .E2
                            strE3 = .E3
                            strE4 = .E4
                            strE5 = .E5
                            strF1 = .F1
                            strF2 = .F2
                            strF3 = .F3
                            strF4 = .F4
                            strF5 = .F5
                            strG1 = .G1
                            strG2 = .G2
                            strG3 = .G3
                            strG4 = .G4
                            strG5 = .G5
                            strDistance = .Distance
                            strMode = .Mode
                            ' Every row in this family starts from base flag 32; the E2 level
                            ' digit is added further down.
                            ImportFlag = 32

                            ' Distance and mode follow the first family's rules: non-numeric
                            ' values become zero placeholders, and anything longer than nine
                            ' trimmed characters keeps its first nine.
                            Try
                                If String.IsNullOrEmpty(strDistance) Then strDistance = "000000"
                                dummy = ValidateString(strDistance, 10)
                                If IsNumeric(dummy) Then strDistance = dummy Else strDistance = "000000"
                            Catch ex As Exception
                                strDistance = "000000"
                            End Try
                            Try
                                If String.IsNullOrEmpty(strMode) Then strMode = "0000000"
                                dummy = ValidateString(strMode, 10)
                                If IsNumeric(dummy) Then strMode = dummy Else strMode = "0000000"
                            Catch ex As Exception
                                strMode = "0000000"
                            End Try

                            If strDistance.Trim = "" Or strDistance.Trim = "0" Or strDistance.Trim = "0.0000" Then strDistance = "000000"
                            If strMode.Trim = "" Or strMode.Trim = "0" Or strMode.Trim = "0.0000" Then strMode = "0000000"
                            If strDistance.Trim.Length > 9 Then strDistance = strDistance.Substring(0).Chars(0) & strDistance.Substring(0).Chars(1) & strDistance.Substring(0).Chars(2) & _
                              strDistance.Substring(0).Chars(3) & strDistance.Substring(0).Chars(4) & strDistance.Substring(0).Chars(5) & _
                              strDistance.Substring(0).Chars(6) & strDistance.Substring(0).Chars(7) & strDistance.Substring(0).Chars(8)
                            If strMode.Trim.Length > 9 Then strMode = strMode.Substring(0).Chars(0) & strMode.Substring(0).Chars(1) & strMode.Substring(0).Chars(2) & _
                              strMode.Substring(0).Chars(3) & strMode.Substring(0).Chars(4) & strMode.Substring(0).Chars(5) & _
                              strMode.Substring(0).Chars(6) & strMode.Substring(0).Chars(7) & strMode.Substring(0).Chars(8)

                            ' A and C values have to be numeric after trimming or they become "0",
                            ' and they are then passed through ValidateString with a limit of 10.
                            ' B values only need to be non-blank, so text survives, and they get
                            ' the same length validation.
                            Try
                                dummy = strA1
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then strA1 = dummy.Trim Else strA1 = "0"
                            Catch ex As Exception
                                strA1 = "0"
                            End Try
                            strA1 = ValidateString(strA1, 10)
                            Try
                                dummy = strA2
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then strA2 = dummy.Trim Else strA2 = "0"
                            Catch ex As Exception
                                strA2 = "0"
                            End Try
                            strA2 = ValidateString(strA2, 10)
                            Try
                                dummy = strA3
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then strA3 = dummy.Trim Else strA3 = "0"
                            Catch ex As Exception
                                strA3 = "0"
                            End Try
                            strA3 = ValidateString(strA3, 10)
                            Try
                                dummy = strA4
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then strA4 = dummy.Trim Else strA4 = "0"
                            Catch ex As Exception
                                strA4 = "0"
                            End Try
                            strA4 = ValidateString(strA4, 10)
                            Try
                                dummy = strA5
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then strA5 = dummy.Trim Else strA5 = "0"
                            Catch ex As Exception
                                strA5 = "0"
                            End Try
                            strA5 = ValidateString(strA5, 10)
                            Try
                                dummy = strB1
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If dummy.Trim.Length > 0 Then strB1 = dummy.Trim Else strB1 = "0"
                            Catch ex As Exception
                                strB1 = "0"
                            End Try
                            strB1 = ValidateString(strB1, 10)
                            Try
                                dummy = strB2
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If dummy.Trim.Length > 0 Then strB2 = dummy.Trim Else strB2 = "0"
                            Catch ex As Exception
                                strB2 = "0"
                            End Try
                            strB2 = ValidateString(strB2, 10)
                            Try
                                dummy = strB3
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If dummy.Trim.Length > 0 Then strB3 = dummy.Trim Else strB3 = "0"
                            Catch ex As Exception
                                strB3 = "0"
                            End Try
                            strB3 = ValidateString(strB3, 10)
                            Try
                                dummy = strB4
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If dummy.Trim.Length > 0 Then strB4 = dummy.Trim Else strB4 = "0"
                            Catch ex As Exception
                                strB4 = "0"
                            End Try
                            strB4 = ValidateString(strB4, 10)
                            Try
                                dummy = strB5
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If dummy.Trim.Length > 0 Then strB5 = dummy.Trim Else strB5 = "0"
                            Catch ex As Exception
                                strB5 = "0"
                            End Try
                            strB5 = ValidateString(strB5, 10)
                            Try
                                dummy = strC1
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then strC1 = dummy.Trim Else strC1 = "0"
                            Catch ex As Exception
                                strC1 = "0"
                            End Try
                            strC1 = ValidateString(strC1, 10)
                            Try
                                dummy = strC2
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then strC2 = dummy.Trim Else strC2 = "0"
                            Catch ex As Exception
                                strC2 = "0"
                            End Try
                            strC2 = ValidateString(strC2, 10)
                            Try
                                dummy = strC3
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then strC3 = dummy.Trim Else strC3 = "0"
                            Catch ex As Exception
                                strC3 = "0"
                            End Try
                            strC3 = ValidateString(strC3, 10)
                            Try
                                dummy = strC4
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then strC4 = dummy.Trim Else strC4 = "0"
                            Catch ex As Exception
                                strC4 = "0"
                            End Try
                            strC4 = ValidateString(strC4, 10)
                            Try
                                dummy = strC5
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then strC5 = dummy.Trim Else strC5 = "0"
                            Catch ex As Exception
                                strC5 = "0"
                            End Try
                            strC5 = ValidateString(strC5, 10)
                            ' D values are kept as trimmed text without length validation, because
                            ' the layouts below test them for mode names such as Road or Air.
                            Try
                                dummy = strD1
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If dummy.Trim.Length > 0 Then strD1 = dummy.Trim Else strD1 = "0"
                            Catch ex As Exception
                                strD1 = "0"
                            End Try
                            Try
                                dummy = strD2
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If dummy.Trim.Length > 0 Then strD2 = dummy.Trim Else strD2 = "0"
                            Catch ex As Exception
                                strD2 = "0"
                            End Try
                            Try
                                dummy = strD3
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If dummy.Trim.Length > 0 Then strD3 = dummy.Trim Else strD3 = "0"
                            Catch ex As Exception
                                strD3 = "0"
                            End Try
                            Try
                                dummy = strD4
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If dummy.Trim.Length > 0 Then strD4 = dummy.Trim Else strD4 = "0"
                            Catch ex As Exception
                                strD4 = "0"
                            End Try
                            Try
                                dummy = strD5
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If dummy.Trim.Length > 0 Then strD5 = dummy.Trim Else strD5 = "0"
                            Catch ex As Exception
                                strD5 = "0"
                            End Try

                            ' E values are normalized only on header rows or in the v31 layout,
                            ' where blanks become "0". On other rows they stay as copied and feed
                            ' the schedule encoding further down.
                            If blnPossibleHeaderRow Or strTable = "v31" Then
                                Try
                                    dummy = strE1
                                    If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                    If dummy.Trim.Length > 0 Then strE1 = dummy.Trim Else strE1 = "0"
                                Catch ex As Exception
                                    strE1 = "0"
                                End Try
                                ' strE records whether E1 is exactly "1"; any other value,
                                ' including "1.0", gives "0".
                                If strE1 = "1" Then strE = strE1 Else strE = "0"
                                Try
                                    dummy = strE2
                                    If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                    If dummy.Trim.Length > 0 Then strE2 = dummy.Trim Else strE2 = "0"
                                Catch ex As Exception
                                    strE2 = "0"
                                End Try
                                Try
                                    dummy = strE3
                                    If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                    If dummy.Trim.Length > 0 Then strE3 = dummy.Trim Else strE3 = "0"
                                Catch ex As Exception
                                    strE3 = "0"
                                End Try
                                Try
                                    dummy = strE4
                                    If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                    If dummy.Trim.Length > 0 Then strE4 = dummy.Trim Else strE4 = "0"
                                Catch ex As Exception
                                    strE4 = "0"
                                End Try
                                Try
                                    dummy = strE5
                                    If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                    If dummy.Trim.Length > 0 Then strE5 = dummy.Trim Else strE5 = "0"
                                Catch ex As Exception
                                    strE5 = "0"
                                End Try
                            Else
                                ' working with LTL data
                                If strE1 = "1" Then strE = strE1 Else strE = "0"
                                ' A D1 that is not blank, not "0" and names no mode becomes the
                                ' mode text, with "//" appended unless it already has one. "Main
                                ' DC" becomes "Main DC//", while "Road" is kept as it is. The
                                ' keyword tests are case-sensitive, so "road" counts as a non-mode
                                ' value.
                                If Not strD1.Trim = "" And Not strD1.Trim = "0" And Not .D1.Contains("Air") And Not strD1.Contains("Road") _
                                And Not strD1.Contains("Intermodal") And Not strD1.Contains("Transit") And Not strD1.Contains("Rnd Trip") _
                                And Not strD1.Contains("LTL") And Not strD1.Contains("Port") And Not strD1.Contains("Sea") And Not strD1.Contains("LCL") _
                                And Not strD1.Contains("FCL") And Not strD1.Contains("Rail") Then
                                    If Not strD1.Contains("//") Then mode = strD1 & "//" Else mode = strD1
                                Else
                                    mode = strD1
                                End If
                            End If ' end write capacity variables

                            ' The layout rules below use strTable as set by an earlier header row.
                            ' The header row itself is only used to choose the layout further
                            ' down, after these rules have run.
                            If Not blnPossibleHeaderRow And strTable = "v50c" Then ' cap
                                ' if rate table has Mode column, reset data to original rate table schema by resetting A1, B1, etc and C1, C2, etc 
                                ' relocate variables to appropriate rate table locations for normalization save
                                If Not strD1.Trim = "" And Not strD1.Trim = "0" And Not .D1.Contains("Air") And Not strD1.Contains("Road") _
                              And Not strD1.Contains("Intermodal") And Not strD1.Contains("Transit") And Not strD1.Contains("Rnd Trip") _
                              And Not strD1.Contains("LTL") And Not strD1.Contains("Port") And Not strD1.Contains("Sea") And Not strD1.Contains("LCL") _
                              And Not strD1.Contains("FCL") And Not strD1.Contains("Rail") Then
                                    ' In v50c, each D value that is not blank, not "0" and names
                                    ' no mode moves to the F cell of the same level, and the D
                                    ' value becomes "0". D2 "12.5" becomes F2 "12.5" with D2 "0".
                                    strF1 = strD1
                                    strD1 = "0"
                                End If
                                If Not strD2.Trim = "" And Not strD2.Trim = "0" And Not .D2.Contains("Air") And Not strD2.Contains("Road") _
                                And Not strD2.Contains("Intermodal") And Not strD2.Contains("Transit") And Not strD2.Contains("Rnd Trip") _
                                And Not strD2.Contains("LTL") And Not strD2.Contains("Port") And Not strD2.Contains("Sea") And Not strD2.Contains("LCL") _
                                And Not strD2.Contains("FCL") And Not strD2.Contains("Rail") Then
                                    strF2 = strD2
                                    strD2 = "0"
                                End If
                                If Not strD3.Trim = "" And Not strD3.Trim = "0" And Not .D3.Contains("Air") And Not strD3.Contains("Road") _
                                And Not strD3.Contains("Intermodal") And Not strD3.Contains("Transit") And Not strD3.Contains("Rnd Trip") _
                                And Not strD3.Contains("LTL") And Not strD3.Contains("Port") And Not strD3.Contains("Sea") And Not strD3.Contains("LCL") _
                                And Not strD3.Contains("FCL") And Not strD3.Contains("Rail") Then
                                    strF3 = strD3
                                    strD3 = "0"
                                End If
                                If Not strD4.Trim = "" And Not strD4.Trim = "0" And Not .D4.Contains("Air") And Not strD4.Contains("Road") _
                                And Not strD4.Contains("Intermodal") And Not strD4.Contains("Transit") And Not strD4.Contains("Rnd Trip") _
                                And Not strD4.Contains("LTL") And Not strD4.Contains("Port") And Not strD4.Contains("Sea") And Not strD4.Contains("LCL") _
                                And Not strD4.Contains("FCL") And Not strD4.Contains("Rail") Then
                                    strF4 = strD4
                                    strD4 = "0"
                                End If
                                If Not strD5.Trim = "" And Not strD5.Trim = "0" And Not .D5.Contains("Air") And Not strD5.Contains("Road") _
                                And Not strD5.Contains("Intermodal") And Not strD5.Contains("Transit") And Not strD5.Contains("Rnd Trip") _
                                And Not strD5.Contains("LTL") And Not strD5.Contains("Port") And Not strD5.Contains("Sea") And Not strD5.Contains("LCL") _
                                And Not strD5.Contains("FCL") And Not strD5.Contains("Rail") Then
                                    strF5 = strD5
                                    strD5 = "0"
                                End If
                            ElseIf Not blnPossibleHeaderRow And strTable = "v60c" Then
                                ' In v60c, each level whose A value is not "0" but whose D value
                                ' names no mode gets "Road" as its mode. A3 "40" with D3 "0" sets
                                ' D3 to "Road".
                                If Not strA1 = "0" And Not .D1.Contains("Air") And Not strD1.Contains("Road") _
                                And Not strD1.Contains("Intermodal") And Not strD1.Contains("Transit") And Not strD1.Contains("Rnd Trip") _
                                And Not strD1.Contains("LTL") And Not strD1.Contains("Port") And Not strD1.Contains("Sea") And Not strD1.Contains("LCL") _
                                And Not strD1.Contains("FCL") And Not strD1.Contains("Rail") Then
                                    strD1 = "Road"
                                End If
                                If Not strA2 = "0" And Not .D2.Contains("Air") And Not strD2.Contains("Road") _
                                And Not strD2.Contains("Intermodal") And Not strD2.Contains("Transit") And Not strD2.Contains("Rnd Trip") _
                                And Not strD2.Contains("LTL") And Not strD2.Contains("Port") And Not strD2.Contains("Sea") And Not strD2.Contains("LCL") _
                                And Not strD2.Contains("FCL") And Not strD2.Contains("Rail") Then
                                    strD2 = "Road"
                                End If
                                If Not strA3 = "0" And Not .D3.Contains("Air") And Not strD3.Contains("Road") _
                                And Not strD3.Contains("Intermodal") And Not strD3.Contains("Transit") And Not strD3.Contains("Rnd Trip") _
                                And Not strD3.Contains("LTL") And Not strD3.Contains("Port") And Not strD3.Contains("Sea") And Not strD3.Contains("LCL") _
                                And Not strD3.Contains("FCL") And Not strD3.Contains("Rail") Then
                                    strD3 = "Road"
                                End If
                                If Not strA4 = "0" And Not .D4.Contains("Air") And Not strD4.Contains("Road") _
                                And Not strD4.Contains("Intermodal") And Not strD4.Contains("Transit") And Not strD4.Contains("Rnd Trip") _
                                And Not strD4.Contains("LTL") And Not strD4.Contains("Port") And Not strD4.Contains("Sea") And Not strD4.Contains("LCL") _
                                And Not strD4.Contains("FCL") And Not strD4.Contains("Rail") Then
                                    strD4 = "Road"
                                End If
                                If Not strA5 = "0" And Not .D5.Contains("Air") And Not strD5.Contains("Road") _
                                And Not strD5.Contains("Intermodal") And Not strD5.Contains("Transit") And Not strD5.Contains("Rnd Trip") _
                                And Not strD5.Contains("LTL") And Not strD5.Contains("Port") And Not strD5.Contains("Sea") And Not strD5.Contains("LCL") _
                                And Not strD5.Contains("FCL") And Not strD5.Contains("Rail") Then
                                    strD5 = "Road"
                                End If
                            End If

                            ' In v50s, the B values move to the F cells and B is zeroed, before
                            ' the schedule encoding below reads D2, E3, E4 and E5.
                            If Not blnPossibleHeaderRow And strTable = "v50s" Then
                                strF1 = strB1 : strB1 = "0"
                                strF2 = strB2 : strB2 = "0"
                                strF3 = strB3 : strB3 = "0"
                                strF4 = strB4 : strB4 = "0"
                                strF5 = strB5 : strB5 = "0"
                            End If

                            ' A header row sets the layout for the rows after it, using its own
                            ' category and whether its E3 heading contains "time" or "tm" in any
                            ' case. Category 80, 70 or 60 with a time heading gives v80s, v70s or
                            ' v60s, and 60 otherwise gives v60c. 50 or 32 gives v50s with a time
                            ' heading and v50c without. An E1 heading of "Locked" gives v31, and
                            ' anything else falls back to v30. A file can hold several headers and
                            ' switch layouts partway through.
                            If blnPossibleHeaderRow Then
                                If strType = "80" And (strE3.ToLower.Contains("time") Or strE3.ToLower.Contains("tm")) Then
                                    strTable = "v80s"
                                ElseIf strType = "70" And (strE3.ToLower.Contains("time") Or strE3.ToLower.Contains("tm")) Then
                                    strTable = "v70s"
                                ElseIf strType = "60" And (strE3.ToLower.Contains("time") Or strE3.ToLower.Contains("tm")) Then
                                    strTable = "v60s"
                                ElseIf strType = "60" Then
                                    strTable = "v60c"
                                ElseIf strType = "32" And mDemo = 1 Then
                                    strTable = "v31"
                                ElseIf (strType = "50" Or strType = "32") And (strE3.ToLower.Contains("time") Or strE3.ToLower.Contains("tm")) Then
                                    strTable = "v50s"
                                ElseIf strType = "50" Or strType = "32" Then
                                    strTable = "v50c"
                                ElseIf strE1.Trim = "Locked" Then
                                    strTable = "v31"
                                Else
                                    strTable = "v30"
                                End If
                            Else
                                ' Data rows add a level from E2: "1" to "8" adds that digit times
                                ' 100, so E2 "5" gives 532. An empty E2 counts as 0.
                                dummy = strE2
                                If String.IsNullOrEmpty(dummy) Then strE2 = "0"
                                If strE2.Trim = "1" Or strE2.Trim = "2" Or strE2.Trim = "3" Or strE2.Trim = "4" _
                                  Or strE2.Trim = "5" Or strE2.Trim = "6" Or strE2.Trim = "7" Or strE2.Trim = "8" Then
                                    ImportFlag = ImportFlag + CType(strE2, Short) * 100
                                End If

                                ' Schedule layouts encode each row's activity in dummy as one
                                ' digit, the start time, the end time and the E5 value, padded to
                                ' 5, 5 and 9 characters. Missing values default to 00:00, 23:59
                                ' and today's date. Delivery, with E3 converting to "08:00", E4 to
                                ' "17:00" and a nine-character E5, gives a 20-character code that
                                ' starts "108:0017:00".
                                If strTable = "v50s" Or strTable = "v60s" Or strTable = "v70s" Or strTable = "v80s" Then
                                    dummy = "100:0023:59" & CStr(Today).PadLeft(9)
                                    If Not String.IsNullOrEmpty(strE3) And Not String.IsNullOrWhiteSpace(strE3) And strE3 <> "0" Then strE3 = ConvertTime(.E3) Else strE3 = "00:00"
                                    If Not String.IsNullOrEmpty(strE4) And Not String.IsNullOrWhiteSpace(strE4) And strE4 <> "0" Then strE4 = ConvertTime(strE4) Else strE4 = "23:59"
                                    If Not String.IsNullOrEmpty(strE5) And Not String.IsNullOrWhiteSpace(strE5) And strE5 <> "0" Then strE5 = strE5 Else strE5 = CStr(Today)
                                    ' Activity digits are delivery 1, pickup 2, backhaul 3,
                                    ' transfer 4, dispatch 5, no route 9 and customer pickup 0.
                                    ' Text matching none keeps "0". The tests run in order on
                                    ' lowercased text, so a value matching several is coded by the
                                    ' first, except that customer pickup skips the pickup test.
                                    ' Short forms such as "pk", "del", "dis" and "cp" match any
                                    ' text containing them.
                                    If (strD2.ToLower.Contains("pickup") Or strD2.ToLower.Contains("pkup") Or strD2.ToLower.Contains("pk")) And Not strD2.ToLower.Contains("customer pickup") Then
                                        ' Each matched activity sets mode to "Transit" when G2 is
                                        ' neither empty nor "0", and otherwise to the original D2
                                        ' text. It then replaces D2 with a fixed label such as
                                        ' "Pickup".
                                        dummy = "2" & strE3.Trim.PadLeft(5) & strE4.Trim.PadLeft(5) & strE5.Trim.PadLeft(9)
                                        If Not strG2 = "" And Not strG2 = "0" Then mode = "Transit" Else mode = strD2
                                        strD2 = "Pickup"
                                    ElseIf strD2.ToLower.Contains("backhaul") Or strD2.ToLower.Contains("bh") Or strD2.ToLower.Contains("bk") Then
                                        dummy = "3" & strE3.Trim.PadLeft(5) & strE4.Trim.PadLeft(5) & strE5.Trim.PadLeft(9)
                                        If Not strG2 = "" And Not strG2 = "0" Then mode = "Transit" Else mode = strD2
                                        strD2 = "Backhaul"
                                    ElseIf strD2.ToLower.Contains("delivery") Or strD2.ToLower.Contains("del") Or strD2.ToLower.Contains("deliver") Then
                                        dummy = "1" & strE3.Trim.PadLeft(5) & strE4.Trim.PadLeft(5) & strE5.Trim.PadLeft(9)
                                        If Not strG2 = "" And Not strG2 = "0" Then mode = "Transit" Else mode = strD2
                                        strD2 = "Delivery"
                                    ElseIf strD2.ToLower.Contains("transfer") Or strD2.ToLower.Contains("xd") Then
                                        dummy = "4" & strE3.Trim.PadLeft(5) & strE4.Trim.PadLeft(5) & strE5.Trim.PadLeft(9)
                                        If Not strG2 = "" And Not strG2 = "0" Then mode = "Transit" Else mode = strD2
                                        strD2 = "transfer"
                                    ElseIf strD2.ToLower.Contains("dispatch") Or strD2.ToLower.Contains("dis") Then
                                        dummy = "5" & strE3.Trim.PadLeft(5) & strE4.Trim.PadLeft(5) & strE5.Trim.PadLeft(9)
                                        If Not strG2 = "" And Not strG2 = "0" Then mode = "Transit" Else mode = strD2
                                        strD2 = "Dispatched"
                                    ElseIf strD2.ToLower.Contains("no route") Or strD2.ToLower.Contains("do not route") Or strD2.ToLower.Contains("none") Then
                                        dummy = "9" & strE3.Trim.PadLeft(5) & strE4.Trim.PadLeft(5) & strE5.Trim.PadLeft(9)
                                        If Not strG2 = "" And Not strG2 = "0" Then mode = "Transit" Else mode = strD2
                                        strD2 = "No Routes"
                                    ElseIf strD2.ToLower.Contains("cpu") Or strD2.ToLower.Contains("customer pickup") Or strD2.ToLower.Contains("cp") Then
                                        dummy = "0" & strE3.Trim.PadLeft(5) & strE4.Trim.PadLeft(5) & strE5.Trim.PadLeft(9)
                                        If Not strG2 = "" And Not strG2 = "0" Then mode = "Transit" Else mode = strD2
                                        strD2 = "CPU"
                                    Else
                                        ' Unmatched D2 text leaves the code as a bare "0" with no
                                        ' times or date. The G2 rule for mode still applies.
                                        dummy = "0"
                                        If Len(strD2) > 0 Then mode = strD2 Else mode = ""
                                        If Not strG2 = "" And Not strG2 = "0" Then mode = "Transit"
                                    End If
                                    ' A D5 that is empty or "0" takes the E5 value, which by now
                                    ' is today's date when E5 was blank.
                                    If String.IsNullOrEmpty(strD5) Or strD5 = "0" Then strD5 = strE5
                                    ' A code longer than 21 characters, for example when E5 has
                                    ' eleven or more characters, is replaced by the fallback code
                                    ' with the date padded to ten.
                                    If dummy.Length > 21 Then dummy = "100:0023:59" & CStr(Today).PadLeft(10)
                                End If
                            End If

                            ' In modes 2 and 3 the loop stops once more than intmaxdemosites + 1
                            ' rows have been read. With a limit of 25, rows 1 to 26 are processed,
                            ' and the 27th shows the message and ends the loop. Rows already added
                            ' are still saved.
                            If (mDemo = 3 Or mDemo = 2) And totcntr > intmaxdemosites + 1 Then
                                MessageBox.Show("Logix Basic and Trial Versions limit Data Import to " & intmaxdemosites.ToString & " Customers.")
                                Exit For
                            End If

                            ' Capacity layouts store the values interleaved by level (A1, B1, C1,
                            ' then A2, B2, C2 and so on), with D1 to D5 after C5. There is a "0"
                            ' in the slots on either side of the flag, and strE follows the second
                            ' "0".
                            If Not blnPossibleHeaderRow And (strTable = "v50c" Or strTable = "v60c" Or strTable = "v31" Or strTable = "v30") Then

                                SiteLocationDataTable.AddSiteLocationRow(SelectLSUserARow(0), 0,
                                                                     .Sitename, .City, .State, .ZipCode, ._Region, strDistance, strMode, "0", ImportFlag, "0", strE, strA1, strB1, strC1,
                                                                     strA2, strB2, strC2, strA3, strB3, strC3, strA4, strB4, strC4, strA5, strB5, strC5, strD1, strD2, strD3, strD4, strD5,
                                                                     strF1, strF2, strF3, strF4, strF5, strG1, strG2, strG3, strG4, strG5, strCountry)
                            ElseIf Not blnPossibleHeaderRow And strTable = "v50s" Then

                                ' Schedule layouts put mode in the slot before the flag and D5 and
                                ' strE after it. The activity code takes the slot the capacity
                                ' layouts give to D5. The four schedule calls differ only in the
                                ' layout name that selects them.
                                SiteLocationDataTable.AddSiteLocationRow(SelectLSUserARow(0), 0,
                                                                     .Sitename, .City, .State, .ZipCode, ._Region, strDistance, strMode, mode, ImportFlag, strD5, strE, strA1, strB1, strC1,
                                                                     strA2, strB2, strC2, strA3, strB3, strC3, strA4, strB4, strC4, strA5, strB5, strC5, strD1, strD2, strD3, strD4,
                                                                     dummy, strF1, strF2, strF3, strF4, strF5, strG1, strG2, strG3, strG4, strG5, strCountry)
                            ElseIf Not blnPossibleHeaderRow And strTable = "v60s" Then

                                SiteLocationDataTable.AddSiteLocationRow(SelectLSUserARow(0), 0,
                                                                     .Sitename, .City, .State, .ZipCode, ._Region, strDistance, strMode, mode, ImportFlag, strD5, strE, strA1, strB1, strC1,
                                                                     strA2, strB2, strC2, strA3, strB3, strC3, strA4, strB4, strC4, strA5, strB5, strC5, strD1, strD2, strD3, strD4,
                                                                     dummy, strF1, strF2, strF3, strF4, strF5, strG1, strG2, strG3, strG4, strG5, strCountry)
                            ElseIf Not blnPossibleHeaderRow And strTable = "v70s" Then

                                SiteLocationDataTable.AddSiteLocationRow(SelectLSUserARow(0), 0,
                                                                     .Sitename, .City, .State, .ZipCode, ._Region, strDistance, strMode, mode, ImportFlag, strD5, strE, strA1, strB1, strC1,
                                                                     strA2, strB2, strC2, strA3, strB3, strC3, strA4, strB4, strC4, strA5, strB5, strC5, strD1, strD2, strD3, strD4,
                                                                     dummy, strF1, strF2, strF3, strF4, strF5, strG1, strG2, strG3, strG4, strG5, strCountry)
                            ElseIf Not blnPossibleHeaderRow And strTable = "v80s" Then

                                SiteLocationDataTable.AddSiteLocationRow(SelectLSUserARow(0), 0,
                                                                     .Sitename, .City, .State, .ZipCode, ._Region, strDistance, strMode, mode, ImportFlag, strD5, strE, strA1, strB1, strC1,
                                                                     strA2, strB2, strC2, strA3, strB3, strC3, strA4, strB4, strC4, strA5, strB5, strC5, strD1, strD2, strD3, strD4,
                                                                     dummy, strF1, strF2, strF3, strF4, strF5, strG1, strG2, strG3, strG4, strG5, strCountry)
                            End If

                        End With
                    Next
                    ' When more entries were flagged than were fixed, the difference is reported
                    ' as entries set to 999999999: with 5 flagged and 3 fixed, the message reports
                    ' 2.
                    If mViolations > 0 Then
                        If mViolations > sViolations Then
                            MessageBox.Show(mViolations.ToString & " ... Quantity entries too large or greater than 10-digits." & vbCrLf & sViolations & " ... Data entries fixed with possible loss in precision" & vbCrLf _
                              & (mViolations - sViolations).ToString & " ... Entries requiring your attention set to '999999999'", "Date Import Error  ... check data entries for accuracy.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            MessageBox.Show(mViolations.ToString & " ... Quantity entries too large or greater than 10-digits." & vbCrLf & sViolations & " ... Data entries fixed with possible loss in precision", "Date Import Error  ... check data entries for accuracy.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If
                    ' Both error kinds together produce one combined message. The second test
                    ' comes down to error-value entries with no null entries, so null entries
                    ' alone produce no message.
                    If nViolations > 0 And nullViolations > 0 Then
                        MessageBox.Show(nViolations.ToString & " ... #VALUE! #NAME? #REF! data entry errors." & vbCrLf & nullViolations.ToString & " ... 'Null' data entry errors set" & vbCrLf _
                          & (nViolations + nullViolations).ToString & " ... to '0' may require your attention.", "Date Import Error  ... check data entries for accuracy.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ElseIf Not (nViolations = 0 And nullViolations > 0) AndAlso (nViolations > 0 And nullViolations = 0) Then
                        MessageBox.Show(nViolations.ToString & " ... #VALUE! #NAME? #REF! data entry errors.", "Date Import Error  ... check data entries for accuracy.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                End If

            ElseIf (intType = 99 Or intType = 1) Then
                ' Type 1 data loading - facility location and capacity only

                If mDemo = 0 Or mDemo = 2 Or mDemo = 3 Then
                    ' intType reads 64 from here to the end of the call. This branch runs its own
                    ' loop with its own cleaning and column mapping.
                    intType = 64
                    Dim MyDataTable As New Database1DataSet1.Sheet1DataTable
                    MyDataTable.ReadXml(ImportDataLocation)
                    intdummy = MyDataTable.Count

                    Dim totcntr As Integer = 0

                    CurrentSitePosition = 0 ' used for counting IntCtr for Site Data Entry Form events
                    For Each DataRow As Database1DataSet1.Sheet1Row In MyDataTable
                        totcntr = totcntr + 1
                        CurrentSitePosition = CurrentSitePosition + 1

                        Dim blnPossibleHeaderRow As Boolean = False
                        ' Mode digits for the five levels. Variables declared inside a loop keep
                        ' their value between passes, and every path below assigns all five before
                        ' they are combined.
                        Dim v, w, x, y, z As Integer
                        ' Zip parts, used when a long hyphenated zip is rejoined.
                        Dim strZip As String = ""
                        Dim strZipX As String = ""
                        Dim intZipPos As Integer = 0
                        With DataRow
                            Try
                                If DataRow.IsSitenameNull Then .Sitename = "Sitename is blank"
                                dummy = ValidateString(.Sitename, 60)
                                If String.IsNullOrWhiteSpace(dummy) Then .Sitename = " " _
                                Else .Sitename = dummy.Trim
                            Catch ex As Exception
                                .Sitename = " "
                            End Try
                            'satisfier for whether or not location is the main customer site to generate stats
                            If .Sitename.Trim = "SiteName" Or .Sitename.Trim = "Sitename" Or .Sitename.Trim = "" _
                              Or .Sitename.Trim.ToLower = "from" Then blnPossibleHeaderRow = True
                            ' Header words here are case-sensitive except "from": "SiteName" and
                            ' "Sitename" mark a header, but "SITENAME" does not. A blank name ends
                            ' the loop, as in the other families.
                            If .Sitename.Trim = "" Then Exit For
                            Try
                                If DataRow.IsCityNull Then .City = " "
                                dummy = ValidateString(.City, 35)
                                If String.IsNullOrWhiteSpace(dummy) Then .City = " " _
                                Else .City = dummy.Trim
                            Catch ex As Exception
                                .City = " "
                            End Try
                            Try
                                If DataRow.IsStateNull Then .State = " "
                                dummy = ValidateString(.State, 20)
                                If String.IsNullOrWhiteSpace(dummy) Then .State = " " _
                                Else .State = dummy.Trim
                            Catch ex As Exception
                                .State = " "
                            End Try
                            Try
                                If DataRow.IsZipCodeNull Then .ZipCode = "00000"
                                ' Zip and region in this family are not passed through
                                ' ValidateString; only blank values are replaced.
                                dummy = .ZipCode
                                If dummy.Trim.Length < 5 AndAlso dummy.Trim.Length = 0 Then .ZipCode = "00000"
                            Catch ex As Exception
                                .ZipCode = "00000"
                            End Try
                            dummy = .SiteCategories
                            strType = dummy
                            ' Country is cleaned only for categories 70 and 80, where a blank
                            ' value or "0" becomes a single space.
                            If strType = "70" Or strType = "80" Then
                                Try
                                    If String.IsNullOrEmpty(.Country) Then .Country = " "
                                    dummy = .Country
                                    If String.IsNullOrWhiteSpace(dummy) Then .Country = " "
                                    If .Country = "0" Then .Country = " "
                                Catch ex As Exception
                                    .Country = " "
                                End Try
                            End If
                            Try
                                If DataRow.Is_RegionNull Then ._Region = " "
                                dummy = ._Region
                                If String.IsNullOrWhiteSpace(dummy) Then ._Region = " "
                                If ._Region = "0" Then ._Region = " "
                            Catch ex As Exception
                                ._Region = " "
                            End Try

                            ' set variables to populate destination/shipment site location for insert
                            ' Trap for poorly formed excel data which results in zero values in first column
                            Try
                                ' Distance and Mode are validated to 10 characters but need not be
                                ' numeric, because Mode may hold the mode names tested further
                                ' down. Empty results become "0".
                                If DataRow.IsDistanceNull Then .Distance = "0"
                                dummy = ValidateString(.Distance, 10)
                                If String.IsNullOrEmpty(dummy) Then .Distance = "0" Else .Distance = dummy
                            Catch ex As Exception
                                .Distance = "0"
                            End Try
                            Try
                                If DataRow.IsModeNull Then .Mode = "0"
                                dummy = ValidateString(.Mode, 10)
                                If String.IsNullOrEmpty(dummy) Then .Mode = "0" Else .Mode = dummy
                            Catch ex As Exception
                                .Mode = "0"
                            End Try
                            ' A to D values have to be numeric after validation or they become
                            ' "0", with two exceptions. A5 keeps any text when Mode contains
                            ' "Mode" or "LTL" (case-sensitive), and C5 may be a range of two
                            ' numbers joined by a hyphen.
                            Try
                                dummy = ValidateString(.A1, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .A1 = dummy Else .A1 = "0"
                            Catch ex As Exception
                                .A1 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.A2, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .A2 = dummy Else .A2 = "0"
                            Catch ex As Exception
                                .A2 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.A3, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .A3 = dummy Else .A3 = "0"
                            Catch ex As Exception
                                .A3 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.A4, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .A4 = dummy Else .A4 = "0"
                            Catch ex As Exception
                                .A4 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.A5, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If .Mode.Contains("Mode") Or .Mode.Contains("LTL") Then
                                    .A5 = dummy
                                ElseIf IsNumeric(dummy) Then
                                    .A5 = dummy
                                Else
                                    .A5 = "0"
                                End If
                            Catch ex As Exception
                                .A5 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.B1, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .B1 = dummy Else .B1 = "0"
                            Catch ex As Exception
                                .B1 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.B2, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .B2 = dummy Else .B2 = "0"
                            Catch ex As Exception
                                .B2 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.B3, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .B3 = dummy Else .B3 = "0"
                            Catch ex As Exception
                                .B3 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.B4, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .B4 = dummy Else .B4 = "0"
                            Catch ex As Exception
                                .B4 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.B5, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .B5 = dummy Else .B5 = "0"
                            Catch ex As Exception
                                .B5 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.C1, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .C1 = dummy Else .C1 = "0"
                            Catch ex As Exception
                                .C1 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.C2, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .C2 = dummy Else .C2 = "0"
                            Catch ex As Exception
                                .C2 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.C3, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .C3 = dummy Else .C3 = "0"
                            Catch ex As Exception
                                .C3 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.C4, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .C4 = dummy Else .C4 = "0"
                            Catch ex As Exception
                                .C4 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.C5, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                ' A hyphenated C5 is kept only when the parts before and after the
                                ' first hyphen are both numeric: "10-20" is kept, while "10-" and
                                ' "10-x" become "0".
                                If dummy.Contains("-") Then
                                    If dummy.Length > dummy.IndexOf("-") Then
                                        If IsNumeric(dummy.Substring(dummy.IndexOf("-") + 1)) And IsNumeric(dummy.Remove(dummy.IndexOf("-"))) Then .C5 = dummy Else .C5 = "0"
                                    Else
                                        .C5 = "0"
                                    End If
                                Else
                                    If IsNumeric(dummy) Then .C5 = dummy Else .C5 = "0"
                                End If
                            Catch ex As Exception
                                .C5 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.D1, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .D1 = dummy Else .D1 = "0"
                            Catch ex As Exception
                                .D1 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.D2, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .D2 = dummy Else .D2 = "0"
                            Catch ex As Exception
                                .D2 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.D3, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .D3 = dummy Else .D3 = "0"
                            Catch ex As Exception
                                .D3 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.D4, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .D4 = dummy Else .D4 = "0"
                            Catch ex As Exception
                                .D4 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.D5, 10)
                                If String.IsNullOrEmpty(dummy) Then dummy = "0"
                                If IsNumeric(dummy) Then .D5 = dummy Else .D5 = "0"
                            Catch ex As Exception
                                .D5 = "0"
                            End Try
                            ' E values are only checked for blank. A blank result sets "0";
                            ' anything else leaves the cell's original text in place.
                            Try
                                dummy = ValidateString(.E1, 10)
                                If String.IsNullOrEmpty(dummy) Then .E1 = "0"
                                If dummy.Trim.Length = 0 Then .E1 = "0"
                            Catch ex As Exception
                                .E1 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.E2, 10)
                                If String.IsNullOrEmpty(dummy) Then .E2 = "0"
                                If dummy.Trim.Length = 0 Then .E2 = "0"
                            Catch ex As Exception
                                .E2 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.E3, 10)
                                If String.IsNullOrEmpty(dummy) Then .E3 = "0"
                                If dummy.Trim.Length = 0 Then .E3 = "0"
                            Catch ex As Exception
                                .E3 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.E4, 10)
                                If String.IsNullOrEmpty(dummy) Then .E4 = "0"
                                If dummy.Trim.Length = 0 Then .E4 = "0"
                            Catch ex As Exception
                                .E4 = "0"
                            End Try
                            Try
                                dummy = ValidateString(.E5, 10)
                                If String.IsNullOrEmpty(dummy) Then .E5 = "0"
                                If dummy.Trim.Length = 0 Then .E5 = "0"
                            Catch ex As Exception
                                .E5 = "0"
                            End Try
                            ' Category-60 rows get "0" for blank F and G cells; other categories
                            ' keep those cells as read.
                            If strType = "60" Then
                                strdummy = .F1
                                If String.IsNullOrEmpty(.F1) Then .F1 = "0"
                                strdummy = .F2
                                If String.IsNullOrEmpty(.F2) Then .F2 = "0"
                                strdummy = .F3
                                If String.IsNullOrEmpty(.F3) Then .F3 = "0"
                                strdummy = .F4
                                If String.IsNullOrEmpty(.F4) Then .F4 = "0"
                                strdummy = .F5
                                If String.IsNullOrEmpty(.F5) Then .F5 = "0"
                                strdummy = .G1
                                If String.IsNullOrEmpty(.G1) Then .G1 = "0"
                                strdummy = .G2
                                If String.IsNullOrEmpty(.G2) Then .G2 = "0"
                                strdummy = .G3
                                If String.IsNullOrEmpty(.G3) Then .G3 = "0"
                                strdummy = .G4
                                If String.IsNullOrEmpty(.G4) Then .G4 = "0"
                                strdummy = .G5
                                If String.IsNullOrEmpty(.G5) Then .G5 = "0"
                            End If
                            ' Country is kept only for categories 70 and 80; every other category
                            ' stores "0".
                            If strType = "70" Or strType = "80" Then
                                If String.IsNullOrEmpty(.Country) Then .Country = "0"
                            Else
                                .Country = "0"
                            End If

                            ' Mode is normalized by the first matching keyword in this order, so
                            ' "air road" becomes "Air". Any other text containing "ltl" becomes
                            ' "LTL/MI".
                            If .Mode.ToLower.Contains("air") Then
                                .Mode = "Air"
                            ElseIf .Mode.ToLower.Contains("port") Then
                                .Mode = "Port"
                            ElseIf .Mode.ToLower.Contains("sea") Then
                                .Mode = "Sea"
                            ElseIf .Mode.ToLower.Contains("lcl") Then
                                .Mode = "LCL"
                            ElseIf .Mode.ToLower.Contains("fcl") Then
                                .Mode = "FCL"
                            ElseIf .Mode.ToLower.Contains("rail") Then
                                .Mode = "Rail"
                            ElseIf .Mode.ToLower.Contains("road") Then
                                .Mode = "Road"
                            ElseIf .Mode.ToLower.Contains("rnd trip") Then
                                .Mode = "Rnd Trip"
                            ElseIf .Mode.ToLower.Contains("rndtrip") Then
                                .Mode = "Rnd Trip"
                            ElseIf .Mode.ToLower.Contains("intermodal") Then
                                .Mode = "Intermodal"
                            ElseIf .Mode.ToLower.Contains("transit") Then
                                .Mode = "Transit"
                            ElseIf .Mode.ToLower.Contains("ltl/tl") Then
                                .Mode = "LTL/TL"
                            ElseIf .Mode.ToLower.Contains("ltl/mi") Then
                                .Mode = "LTL/MI"
                            ElseIf .Mode.ToLower.Contains("ltl/lb") Then
                                .Mode = "LTL/LB"
                            ElseIf .Mode.ToLower.Contains("ltl/ld") Then
                                .Mode = "LTL/LD"
                            ElseIf .Mode.ToLower.Contains("ltl") Then
                                .Mode = "LTL/MI"
                            ElseIf .Mode = "LTL" Then
                                .Mode = "LTL/MI"
                            ElseIf .Mode = "FTL" Then
                                .Mode = "LTL/TL"
                            ElseIf .Mode.ToLower.Contains("mileage") Then
                                .Mode = "Mileage"
                            ElseIf .Mode.ToLower.Contains("sku") Then
                                .Mode = "SKU"
                            Else
                                ' A non-empty Mode that matches no keyword is handled by kind. A
                                ' nonzero number stays in Mode and sets City to "Mileage", which
                                ' sends the row to the mileage mapping below. Anything else,
                                ' including "0", becomes "Road".
                                If Not String.IsNullOrEmpty(.Mode.Trim) Then
                                    If IsNumeric(.Mode) And Not .Mode = "0" Then _
                                    .City = "Mileage" Else .Mode = "Road"
                                End If
                            End If

                            ' Outside LTL, each level digit comes from A5 to E5, and only "1" or
                            ' "2" count; anything else gives 0. LTL rows take the digits from F1
                            ' to F5 as whole numbers instead, and they default a blank region and
                            ' blank G cells to "0".
                            If Not .Mode.Trim.Contains("LTL") Then
                                If .A5.Trim = "1" Then v = 1 Else If .A5.Trim = "2" Then v = 2 Else v = 0
                                If .B5.Trim = "1" Then w = 1 Else If .B5.Trim = "2" Then w = 2 Else w = 0
                                If .C5.Trim = "1" Then x = 1 Else If .C5.Trim = "2" Then x = 2 Else x = 0
                                If .D5.Trim = "1" Then y = 1 Else If .D5.Trim = "2" Then y = 2 Else y = 0
                                If .E5.Trim = "1" Then z = 1 Else If .E5.Trim = "2" Then z = 2 Else z = 0
                            Else
                                If String.IsNullOrWhiteSpace(._Region) Then ._Region = "0"

                                If IsNumeric(.F1) Then v = CType(.F1, Integer) Else v = 0
                                If IsNumeric(.F2) Then w = CType(.F2, Integer) Else w = 0
                                If IsNumeric(.F3) Then x = CType(.F3, Integer) Else x = 0
                                If IsNumeric(.F4) Then y = CType(.F4, Integer) Else y = 0
                                If IsNumeric(.F5) Then z = CType(.F5, Integer) Else z = 0

                                If String.IsNullOrEmpty(.G1) Then .G1 = "0" Else dummy = .G1
                                If String.IsNullOrEmpty(.G2) Then .G2 = "0" Else dummy = .G2
                                If String.IsNullOrEmpty(.G3) Then .G3 = "0" Else dummy = .G3
                                If String.IsNullOrEmpty(.G4) Then .G4 = "0" Else dummy = .G4
                                If String.IsNullOrEmpty(.G5) Then .G5 = "0" Else dummy = .G5
                            End If

                            If Not blnPossibleHeaderRow Then

                                ' The five digits are packed in decimal, with A5 or F1 as the
                                ' highest. A5 "1", B5 "2" and the rest 0 give 12000, and LTL F
                                ' values 3, 0, 1, 0, 2 give 30102. An F value above 9 carries into
                                ' the next digit, so F1 "12" alone gives 120000.
                                DAIntType = 10000 * v + 1000 * w + 100 * x + 10 * y + z
                                ' A zip longer than ten characters that contains a hyphen is
                                ' rejoined without its last hyphen, then cut to its first five
                                ' characters if still too long: "123456 - 78901" becomes
                                ' "12345678901" and then "12345". A ten-character zip such as
                                ' "12345-6789" is left as it is.
                                If .ZipCode.Trim.Length > 10 And .ZipCode.Trim.Contains("-") Then
                                    intZipPos = .ZipCode.Substring(0).LastIndexOfAny("-")
                                    strZip = .ZipCode.Substring(0).Remove(intZipPos, .ZipCode.Substring(0).Length - intZipPos).Trim
                                    strZipX = .ZipCode.Substring(intZipPos + 1).Trim
                                    .ZipCode = strZip + strZipX
                                    If .ZipCode.Trim.Length > 10 Then .ZipCode = .ZipCode.Substring(0).Chars(0) & .ZipCode.Substring(0).Chars(1) & _
                               .ZipCode.Substring(0).Chars(2) & .ZipCode.Substring(0).Chars(3) & _
                               .ZipCode.Substring(0).Chars(4)
                                End If
                                ' LTL rows use their own mapping. B5 and C5 take the distance and
                                ' mode slots, A5 the value slot, and Distance and Mode follow the
                                ' literal flag 1. The A to E values go in a different interleaving
                                ' from the other two calls, and G1 to G5 and D5 fill the tail with
                                ' "0" fillers.
                                If .Mode.Trim.Contains("LTL") Then
                                    SiteLocationDataTable.AddSiteLocationRow(SelectLSUserARow(0), DAIntType,
                                    DataRow.Sitename, DataRow.City, DataRow.State, DataRow.ZipCode, DataRow._Region,
                                    DataRow.B5, DataRow.C5, DataRow.A5, 1, DataRow.Distance, DataRow.Mode, DataRow.A1, DataRow.C3, DataRow.A2, DataRow.A3,
                                    DataRow.D1, DataRow.A4, DataRow.B1, DataRow.D3, DataRow.B2, DataRow.B3,
                                    DataRow.E1, DataRow.B4, DataRow.C1, DataRow.E3, DataRow.C2, DataRow.C4,
                                    DataRow.D2, DataRow.D4, DataRow.E2, DataRow.E4, DataRow.G1, DataRow.G2,
                                    DataRow.G3, DataRow.G4, DataRow.G5, "0", "0", "0", DataRow.D5, "0", DataRow.Country)
                                ' Tiered and mileage rows blank the city, put "0" in the distance
                                ' and mode slots, pass Mode in the slot after them and put the
                                ' literal "Road" after Distance. Like the general call below, they
                                ' pass each letter's values in the order 1, 3, 2, then every level
                                ' 4, F, G and country, with flag 1.
                                ElseIf .City.Trim = "Tiered" Or .City.Trim = "Mileage" Then
                                    SiteLocationDataTable.AddSiteLocationRow(SelectLSUserARow(0), DAIntType,
                                    .Sitename, " ", .State, .ZipCode, ._Region,
                                    "0", "0", .Mode, 1, .Distance, "Road", .A1, .A3, .A2,
                                    .B1, .B3, .B2, .C1, .C3, .C2,
                                    .D1, .D3, .D2, .E1, .E3, .E2,
                                    .A4, .B4, .C4, .D4, .E4,
                                    .F1, .F2, .F3, .F4, .F5, .G1, .G2, .G3, .G4, .G5, .Country)
                                Else : SiteLocationDataTable.AddSiteLocationRow(SelectLSUserARow(0), DAIntType,
                                   .Sitename, .City, .State, .ZipCode, ._Region,
                                    "0", "0", "0", 1, .Distance, .Mode, .A1, .A3, .A2,
                                    .B1, .B3, .B2, .C1, .C3, .C2,
                                    .D1, .D3, .D2, .E1, .E3, .E2,
                                    .A4, .B4, .C4, .D4, .E4,
                                    .F1, .F2, .F3, .F4, .F5, .G1, .G2, .G3, .G4, .G5, .Country)
                                End If
                            End If

                        End With
                    Next
                End If
            End If 'end file processing of import data.

            ' And binds tighter than Or, so the save runs in modes 0, 2 and 3, and in mode 1 only
            ' when strTable contains "v3". strTable changes only inside the 64/65 loop, which mode
            ' 1 never enters, so in mode 1 it still holds "v30" and the save runs.
            If mDemo = 0 Or mDemo = 2 Or mDemo = 3 Or mDemo = 1 And strTable.Contains("v3") Then
                Try
                    ' Update inserts every added row in one call. If it fails, the message is
                    ' shown and the function returns -1.
                    SiteLocationAdapter.Update(SiteLocationDataTable)
                Catch ex As Exception
                    ' The added rows stay in the in-memory table. After the message, the adapter
                    ' is released and -1 is returned.
                    MessageBox.Show("Validate your data including maximum and illegal characters. Try again.", "Data Processing Error")
                    intSaveResult = -1
                End Try

            Else
                ' Any other mode value shows this message, releases the adapter and returns -1
                ' without saving.
                MessageBox.Show("Logix Demo Version only supports Logix3.1 Data Import format. Try again.")

                If Not SiteLocationAdapter Is Nothing Then
                    SiteLocationAdapter.Dispose()
                    SiteLocationAdapter.Connection.Close()
                    SiteLocationAdapter = Nothing
                    SiteLocationDataTable = Nothing
                End If
                Return -1
            End If
            ' On the normal path the adapter is released after the save, and intSaveResult then
            ' reports whether Update succeeded.
            If Not SiteLocationAdapter Is Nothing Then
                SiteLocationAdapter.Dispose()
                SiteLocationAdapter.Connection.Close()
                SiteLocationAdapter = Nothing
                SiteLocationDataTable = Nothing
            End If

        Catch ex As Exception
            ' Any exception not caught by a per-cell handler, such as a failed Short conversion of
            ' a level value or a missing user row, lands here and returns -1. When it comes from
            ' the loops, nothing has been written, because Update has not yet run.
            MessageBox.Show("Validate your data including data type and format.", "Data Processing Error")

            Return -1
        End Try
        ' Returns 1, or -1 when the Update failed.
        Return intSaveResult

    End Function

End Module
