' Imports a rates spreadsheet saved as XML into the application's Rates table, adding at most one
' Rates row per row of the file. ImportRatesData loads the stored Rates rows through a table
' adapter, reads the file into a typed temporary table, then walks its rows in order. For each row
' it defaults, numeric-checks and right-pads every field, turns clock times in Mode into
' zero-padded decimal hours, maps other Mode text to a fixed set of labels, and packs five small
' flags into a decimal rate code. Heading rows are recognised by their SiteName text and not
' added, and a blank site name ends the loop. New row ids count on from the module-level
' startRatePosition, and all added rows are written back with one Update call.
Imports System.Data.SqlClient
Imports System.Math

Partial Module GeneralFunctions


    ''' <summary>
    ''' Returns -1 when the file is missing or the running version does not allow import, 0 when the
    ''' file cannot be read as the expected XML, and 1 after the rows are saved. intType is stored
    ''' on every row this call adds, as its SiteCategory.
    ''' </summary>
    Function ImportRatesData(ByVal UserID As Integer, ByVal ImportDataLocation As String, ByVal intType As Integer, ByVal ErrorChecking As Boolean) As Integer


        'intType is for Invoice = 1, Cost = 2, Income = 3 or Quote = 4 


        Dim frmMain As frmMainForm = frmMainForm 'the Main Form must be open before Rates can be added
        Dim maxDriveHours As String = frmMain.tbxMaxDriveHours.Text
        Dim addSiteName As String
        ' The five icnt flags live outside the row loop, so each row's rate code uses whatever
        ' values the flag block last set; a time-of-day row jumps past that block and so carries
        ' the previous row's flags.
        Dim icnt1, icnt2, icnt3, icnt4, icnt5 As Integer
        Dim mBL As Decimal
        Dim intrate As Integer
        ' Set once a heading row whose Mode is "Time" has been seen and never reset, so it changes
        ' how every later row with an unrecognised Mode is treated.
        Dim blnFoundHeaderRow As Boolean

        ' Lower-cased copy of the padded Mode, taken before time conversion or relabelling, so the
        ' mode keyword match and the LTL tests further down see the file's own text.
        Dim strLocationModeSearchKey As String = ""

        icnt1 = 0
        icnt2 = 0
        icnt3 = 0
        icnt4 = 0
        icnt5 = 0
        blnFoundHeaderRow = 0

        ' The missing-file check runs only for these three version types; for any other mDemo
        ' value the code goes straight on to read the file.
        If mDemo = DemoTypes.demo40daysdata Or mDemo = DemoTypes.demo40daysfull Or mDemo = DemoTypes.RealVersion Then
            If My.Computer.FileSystem.FileExists(ImportDataLocation) = False Then
                ImportRatesData = -1
                Exit Function
            End If
        End If

        Dim tableAdapter As New Database1DataSetTableAdapters.RatesTableAdapter 'the second part of the names used in the database connection are found when viewing the properties of the database
        Dim data1 As New Database1DataSet.RatesDataTable
        ' Loads every stored Rates row so new rows can be appended to the same table and saved
        ' with one Update.
        tableAdapter.Fill(data1) 'this fills the rates table
        ' BeginLoadData turns off notifications, index maintenance and constraint checks while the
        ' rows are added.
        data1.BeginLoadData()
        ' startRatePosition is module-level state, seeded here from the number of stored rows and
        ' used as the base for the ids of new rows.
        startRatePosition = data1.Count

        'read the import file data into a temporary table
        Dim temp1 As New GarlaNex_Excel_Data_RatesDataSet.Sheet1DataTable 'It's important for the names to be the same, if the tables are renamed this must be done and so forth.
        Try
            ' ReadXml fills the typed Sheet1 table, so the file's element names must match that
            ' table's columns; any failure ends the import with result 0 before any row is added.
            temp1.ReadXml(ImportDataLocation) 'the ReadXml reads xml data from the file into a DataTable.
        Catch ex As Exception
            MessageBox.Show("File " & ImportDataLocation & " is not in the proper format.")
            ImportRatesData = 0
            Exit Function
        End Try

        Dim rowcount As Integer = 0

        ' Rows are handled strictly in file order, because the heading flag and the stop on a
        ' blank site name depend on what came before.
        For Each row In temp1
            ' rowcount counts every row reached, heading rows included, so it both forms the new
            ' ids and advances startRatePosition after the loop.
            rowcount = rowcount + 1
            ' Per-row flag: a heading row is still cleaned up below but is not added to Rates.
            Dim blnFoundHeadingRow As Boolean = False
            Dim zip1, zip2 As String
            Dim pos1 As Integer
            zip1 = ""
            zip2 = ""
            pos1 = 0
            With row
                Try
                    ' An empty SiteName becomes the text "Sitename is blank" and is imported. A
                    ' whitespace-only SiteName becomes a single space, as does one whose read
                    ' throws, and that row then ends the import a few lines on.
                    If String.IsNullOrEmpty(.SiteName) Then
                        .SiteName = "Sitename is blank"
                    End If
                    If String.IsNullOrWhiteSpace(.SiteName) Then
                        .SiteName = " "
                    End If
                Catch ex As Exception
                    .SiteName = " "
                End Try

                ' SiteName values that match known column captions, or are blank, mark the row as
                ' a heading; the match is exact after trimming, so "SITENAME" is not caught.
                If .SiteName.Trim = "SiteName" Or .SiteName.Trim = "" Or .SiteName.Trim = "Sitename" Or .SiteName.Trim = "FROM" Or .SiteName.Trim = "From" _
                                                                       Or .SiteName.Trim = "Item Name" Or .SiteName.Trim = "Item" Or .SiteName.Trim = "Item Description" Then
                    blnFoundHeadingRow = True
                End If
                Try
                    ' A heading row with Mode "Time" switches on the sticky flag; a failure
                    ' reading Mode is ignored and leaves the flag as it was.
                    If blnFoundHeadingRow = True And .Mode.Trim = "Time" Then
                        blnFoundHeaderRow = True
                    End If
                Catch ex As Exception
                End Try

                ' Leaves the row loop entirely, not just this row: every later row in the file is
                ' ignored, though this row has already been counted in rowcount.
                If .SiteName.Trim = "" Then GoTo exitfor2
                ' Each text field is right-padded to a fixed width: 60 here, then 35, 20, 10, 20,
                ' 10 and 10, and 10 or 35 for the rate columns. PadRight never shortens, so longer
                ' values keep their full length.
                .SiteName = .SiteName.PadRight(60)
                addSiteName = .SiteName

                Try
                    ' City and State fall back to an empty string when missing, blank or
                    ' unreadable, before padding.
                    If String.IsNullOrEmpty(.City) Then
                        .City = ""
                    End If
                    If .City.Trim.Length = 0 Then
                        .City = ""
                    End If
                Catch ex As Exception
                    .City = ""
                End Try
                .City = .City.PadRight(35)
                addSiteName = .City

                Try
                    If String.IsNullOrEmpty(.State) Then
                        .State = ""
                    End If
                    If .State.Trim.Length = 0 Then
                        .State = ""
                    End If
                Catch ex As Exception
                    .State = ""
                End Try
                .State = .State.PadRight(20)
                addSiteName = .State

                Try
                    ' A missing or all-blank ZipCode becomes "00000"; a short but non-blank value
                    ' such as "123" is kept as it is and only padded.
                    addSiteName = .ZipCode '-- Zipcode error checking
                    If String.IsNullOrEmpty(addSiteName) Then
                        .ZipCode = "00000"
                    End If
                    If addSiteName.Length < 5 Then
                        If addSiteName.Trim.Length = 0 Then
                            .ZipCode = "00000"
                        End If
                    End If

                Catch ex As Exception
                    .ZipCode = "00000"
                End Try
                .ZipCode = .ZipCode.PadRight(10)
                addSiteName = .ZipCode

                Try
                    If String.IsNullOrEmpty(._Region) Then
                        ._Region = ""
                    End If
                    If ._Region.Trim.Length = 0 Then
                        ._Region = ""
                    End If
                    ' A region of "0" is treated like no region here. After the row is processed
                    ' any blank region is stored as "0" again, so a file value of "0", "" or "   "
                    ' ends up as "0" padded to 20.
                    If ._Region = "0" Then
                        ._Region = ""
                    End If
                Catch ex As Exception
                    ._Region = ""
                End Try
                ._Region = ._Region.PadRight(20)
                addSiteName = ._Region

                ' Every row added by one call gets the same SiteCategory, whatever the file holds.
                .SiteCategory = intType

                Try
                    ' Distance is only defaulted when empty; unlike the rate cells it is not
                    ' checked for being numeric.
                    If String.IsNullOrEmpty(.Distance) Then
                        .Distance = "0"
                    End If
                Catch ex As Exception
                    .Distance = "0"
                End Try
                .Distance = .Distance.PadRight(10)
                addSiteName = .Distance

                Try
                    If String.IsNullOrEmpty(.Mode) Then
                        .Mode = "0"
                    End If
                Catch ex As Exception
                    .Mode = "0"
                End Try
                .Mode = .Mode.PadRight(10)
                strLocationModeSearchKey = .Mode.ToLower
                addSiteName = .Mode

                Try
                    ' Every rate cell except A5 follows this same rule: empty, non-numeric or
                    ' unreadable becomes "0". The comparisons with "0" and the CDec calls in the
                    ' LTL block rely on this.
                    If String.IsNullOrEmpty(.A1) Then
                        .A1 = "0"
                    End If
                    If Not IsNumeric(.A1) Then
                        .A1 = "0"
                    End If
                Catch ex As Exception
                    .A1 = "0"
                End Try
                .A1 = .A1.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.A2) Then
                        .A2 = "0"
                    End If
                    If Not IsNumeric(.A2) Then
                        .A2 = "0"
                    End If
                Catch ex As Exception
                    .A2 = "0"
                End Try
                .A2 = .A2.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.A3) Then
                        .A3 = "0"
                    End If
                    If Not IsNumeric(.A3) Then
                        .A3 = "0"
                    End If
                Catch ex As Exception
                    .A3 = "0"
                End Try
                .A3 = .A3.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.A4) Then
                        .A4 = "0"
                    End If
                    If Not IsNumeric(.A4) Then
                        .A4 = "0"
                    End If
                Catch ex As Exception
                    .A4 = "0"
                End Try
                .A4 = .A4.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.A5) Then
                        .A5 = "0"
                    End If
                    ' A5 is the exception. On rows whose padded Mode contains "Mode" or "LTL"
                    ' (case-sensitive), its text is kept even when not numeric, so heading
                    ' captions and LTL values pass through; otherwise non-numeric text becomes
                    ' "0".
                    If .Mode.Contains("Mode") Or .Mode.Contains("LTL") Then
                        .A5 = row.A5
                    ElseIf IsNumeric(row.A5) Then
                        .A5 = row.A5
                    Else
                        .A5 = "0"
                    End If
                Catch ex As Exception
                    .A5 = "0"
                End Try
                .A5 = .A5.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.B1) Then
                        .B1 = "0"
                    End If
                    If Not IsNumeric(.B1) Then
                        .B1 = "0"
                    End If
                Catch ex As Exception
                    .B1 = "0"
                End Try
                .B1 = .B1.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.B2) Then
                        .B2 = "0"
                    End If
                    If Not IsNumeric(.B2) Then
                        .B2 = "0"
                    End If
                Catch ex As Exception
                    .B2 = "0"
                End Try
                .B2 = .B2.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.B3) Then
                        .B3 = "0"
                    End If
                    If Not IsNumeric(.B3) Then
                        .B3 = "0"
                    End If
                Catch ex As Exception
                    .B3 = "0"
                End Try
                .B3 = .B3.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.B4) Then
                        .B4 = "0"
                    End If
                    If Not IsNumeric(.B4) Then
                        .B4 = "0"
                    End If
                Catch ex As Exception
                    .B4 = "0"
                End Try
                .B4 = .B4.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.B5) Then
                        .B5 = "0"
                    End If
                    If Not IsNumeric(.B5) Then
                        .B5 = "0"
                    End If
                Catch ex As Exception
                    .B5 = "0"
                End Try
                .B5 = .B5.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.C1) Then
                        .C1 = "0"
                    End If
                    If Not IsNumeric(.C1) Then
                        .C1 = "0"
                    End If
                Catch ex As Exception
                    .C1 = "0"
                End Try
                .C1 = .C1.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.C2) Then
                        .C2 = "0"
                    End If
                    If Not IsNumeric(.C2) Then
                        .C2 = "0"
                    End If
                Catch ex As Exception
                    .C2 = "0"
                End Try
                .C2 = .C2.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.C3) Then
                        .C3 = "0"
                    End If
                    If Not IsNumeric(.C3) Then
                        .C3 = "0"
                    End If
                Catch ex As Exception
                    .C3 = "0"
                End Try
                .C3 = .C3.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.C4) Then
                        .C4 = "0"
                    End If
                    If Not IsNumeric(.C4) Then
                        .C4 = "0"
                    End If
                Catch ex As Exception
                    .C4 = "0"
                End Try
                .C4 = .C4.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.C5) Then
                        .C5 = "0"
                    End If
                    If Not IsNumeric(.C5) Then
                        .C5 = "0"
                    End If
                Catch ex As Exception
                    .C5 = "0"
                End Try
                .C5 = .C5.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.D1) Then
                        .D1 = "0"
                    End If
                    If Not IsNumeric(.D1) Then
                        .D1 = "0"
                    End If
                Catch ex As Exception
                    .D1 = "0"
                End Try
                .D1 = .D1.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.D2) Then
                        .D2 = "0"
                    End If
                    If Not IsNumeric(.D2) Then
                        .D2 = "0"
                    End If
                Catch ex As Exception
                    .D2 = "0"
                End Try
                .D2 = .D2.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.D3) Then
                        .D3 = "0"
                    End If
                    If Not IsNumeric(.D3) Then
                        .D3 = "0"
                    End If
                Catch ex As Exception
                    .D3 = "0"
                End Try
                .D3 = .D3.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.D4) Then
                        .D4 = "0"
                    End If
                    If Not IsNumeric(.D4) Then
                        .D4 = "0"
                    End If
                Catch ex As Exception
                    .D4 = "0"
                End Try
                .D4 = .D4.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.D5) Then
                        .D5 = "0"
                    End If
                    If Not IsNumeric(.D5) Then
                        .D5 = "0"
                    End If
                Catch ex As Exception
                    .D5 = "0"
                End Try
                .D5 = .D5.PadRight(10)

                Try
                    If String.IsNullOrEmpty(.E1) Then
                        .E1 = "0"
                    End If
                    If Not IsNumeric(.E1) Then
                        .E1 = "0"
                    End If
                Catch ex As Exception
                    .E1 = "0"
                End Try
                ' The E columns are padded to 35 rather than 10.
                .E1 = .E1.PadRight(35)

                Try
                    If String.IsNullOrEmpty(.E2) Then
                        .E2 = "0"
                    End If
                    If Not IsNumeric(.E2) Then
                        .E2 = "0"
                    End If
                Catch ex As Exception
                    .E2 = "0"
                End Try
                .E2 = .E2.PadRight(35)

                Try
                    If String.IsNullOrEmpty(.E3) Then
                        .E3 = "0"
                    End If
                    If Not IsNumeric(.E3) Then
                        .E3 = "0"
                    End If
                Catch ex As Exception
                    .E3 = "0"
                End Try
                .E3 = .E3.PadRight(35)

                Try
                    If String.IsNullOrEmpty(.E4) Then
                        .E4 = "0"
                    End If
                    If Not IsNumeric(.E4) Then
                        .E4 = "0"
                    End If
                Catch ex As Exception
                    .E4 = "0"
                End Try
                .E4 = .E4.PadRight(35)

                Try
                    If String.IsNullOrEmpty(.E5) Then
                        .E5 = "0"
                    End If
                    If Not IsNumeric(.E5) Then
                        .E5 = "0"
                    End If
                Catch ex As Exception
                    .E5 = "0"
                End Try
                .E5 = .E5.PadRight(35)

                addSiteName = ""
                'do time conversion
                If .Mode.Contains(":") Then

                    ' A Mode containing a colon is a clock time. Only the trimmed forms hh:mm:ss,
                    ' h:mm:ss, hh:mm and h:mm are converted, by adding hours, minutes/60 and
                    ' seconds/3600; other colon forms keep the padded text.
                    Try
                        strdummy = .Mode
                        If .Mode.Contains(":") Then
                            If .Mode.Trim.Length = 8 Then
                                If .Mode(2) = ":" And .Mode(5) = ":" Then
                                    ' Example: "02:30:00" gives 0/3600 + 30/60 + 2 = 2.5.
                                    ' Character positions count from the start of the untrimmed
                                    ' value, so a leading space shifts them and the separator test
                                    ' fails.
                                    mBL = CDec(.Mode(6) & .Mode(7)) / 3600 'add seconds to decimal value
                                    mBL = CDec(.Mode(3) & .Mode(4)) / 60 + mBL 'add min to decimal value
                                    mBL = CDec(.Mode(0) & .Mode(1)) + mBL 'add hours as integer
                                    ' With the "##.###" format a whole hour has no decimal point
                                    ' ("2"), zero gives an empty string, and fractions lose the
                                    ' leading zero, so 0.5 becomes ".5".
                                    .Mode = mBL.ToString("##.###")
                                    strdummy = .Mode
                                End If
                            ElseIf .Mode.Trim.Length = 7 Then
                                If .Mode(1) = ":" And .Mode(4) = ":" Then
                                    mBL = CDec(.Mode(5) & .Mode(6)) / 3600   'add seconds to decimal value
                                    mBL = CDec(.Mode(2) & .Mode(3)) / 60 + mBL    'add min to decimal value
                                    strdummy = .Mode(0)
                                    mBL = CDec(strdummy) + mBL    'add hours as integer
                                    .Mode = mBL.ToString("##.###")
                                    strdummy = .Mode
                                End If
                            ElseIf .Mode.Trim.Length = 5 Then
                                If .Mode(2) = ":" Then
                                    mBL = CDec(.Mode(3) & .Mode(4)) / 60    'add min to decimal value
                                    mBL = CDec(.Mode(0) & .Mode(1)) + mBL   'add hours as integer 
                                    .Mode = mBL.ToString("##.###")
                                    strdummy = .Mode
                                End If
                            ElseIf .Mode.Trim.Length = 4 Then
                                If .Mode(1) = ":" Then
                                    mBL = CDec(.Mode(2) & .Mode(3)) / 60   'add min to decimal value
                                    strdummy = .Mode(0)
                                    mBL = CDec(strdummy) + mBL   'add hours as integer
                                    .Mode = mBL.ToString("##.###")
                                    strdummy = .Mode
                                End If
                            End If
                            'set Mode to default time value if in improper format 
                            If .Mode = "" Then
                                ' The result is left-padded with zeros to ten characters. An empty
                                ' result becomes "0000000000", ".5" becomes "00000000.5" and "2.5"
                                ' becomes "00000002.5". Each test raises the length straight to
                                ' ten, so the later tests in the chain do nothing, and values
                                ' already ten or longer are unchanged.
                                .Mode = "0000000000"
                            End If
                            If .Mode.Length = 1 Then
                                .Mode = "000000000" & .Mode
                            End If
                            If .Mode.Length = 2 Then
                                .Mode = "00000000" & .Mode
                            End If
                            If .Mode.Length = 3 Then
                                .Mode = "0000000" & .Mode
                            End If
                            If .Mode.Length = 4 Then
                                .Mode = "000000" & .Mode
                            End If
                            If .Mode.Length = 5 Then
                                .Mode = "00000" & .Mode
                            End If
                            If .Mode.Length = 6 Then
                                .Mode = "0000" & .Mode
                            End If
                            If .Mode.Length = 7 Then
                                .Mode = "000" & .Mode
                            End If
                            If .Mode.Length = 8 Then
                                .Mode = "00" & .Mode
                            End If
                            If .Mode.Length = 9 Then
                                .Mode = "0" & .Mode
                            End If
                            If .Mode.Length = 10 Then
                                .Mode = .Mode
                            End If

                        End If


                    Catch ex As Exception
                        ' If a digit position holds a non-digit, CDec throws and a non-numeric
                        ' Mode is replaced by ten zeros.
                        If Not IsNumeric(.Mode) Then
                            .Mode = "0000000000"
                            strdummy = .Mode
                        End If
                    End Try
                    ' Time rows skip the mode relabelling and the flag block and go straight to
                    ' the region default and the insert.
                    GoTo exitincase

                End If
                'is costing data
                If strLocationModeSearchKey.Contains("air") Then
                    ' Mode is relabelled by the first keyword found, in this order, so the order
                    ' matters. "Seaport" lower-cases to "seaport", matches "port" before "sea" and
                    ' becomes "Port". "ltl/tl" is tested before "ltl/mi", "ltl/lb" and "ltl/ld".
                    .Mode = "Air"
                ElseIf strLocationModeSearchKey.Contains("port") Then
                    .Mode = "Port"
                ElseIf strLocationModeSearchKey.Contains("sea") Then
                    .Mode = "Sea"
                ElseIf strLocationModeSearchKey.Contains("lcl") Then
                    .Mode = "LCL"
                ElseIf strLocationModeSearchKey.Contains("fcl") Then
                    .Mode = "FCL"
                ElseIf strLocationModeSearchKey.Contains("rail") Then
                    .Mode = "Rail"
                ElseIf strLocationModeSearchKey.Contains("road") Then
                    .Mode = "Road"
                ElseIf strLocationModeSearchKey.Contains("rnd trip") Then
                    .Mode = "Rnd Trip"
                ElseIf strLocationModeSearchKey.Contains("rndtrip") Then
                    .Mode = "Rnd Trip"
                ElseIf strLocationModeSearchKey.Contains("intermodal") Then
                    .Mode = "Intermodal"
                ElseIf strLocationModeSearchKey.Contains("transit") Then
                    .Mode = "Transit"
                ElseIf strLocationModeSearchKey.Contains("ltl/tl") Then
                    .Mode = "LTL/TL"
                ElseIf strLocationModeSearchKey.Contains("ltl/mi") Then
                    .Mode = "LTL/MI"
                ElseIf strLocationModeSearchKey.Contains("ltl/lb") Then
                    .Mode = "LTL/LB"
                ElseIf strLocationModeSearchKey.Contains("ltl/ld") Then
                    .Mode = "LTL/LD"
                ElseIf strLocationModeSearchKey.Contains("mileage") Then
                    .Mode = "Mileage"
                ElseIf strLocationModeSearchKey.Contains("sku") Then
                    .Mode = "SKU"
                ElseIf Not String.IsNullOrEmpty(.Mode.Trim) And blnFoundHeaderRow = False Then
                    addSiteName = .Mode
                    If IsNumeric(.Mode) Then
                        If Not .Mode.Trim = "0" Then
                            .City = "Mileage"
                        Else
                            .Mode = "Road"
                        End If
                    Else
                        .Mode = "Road"
                    End If
                End If


                ' Tested on the original Mode text. Rows without "ltl" take each flag from the
                ' fifth cell of its column, A5 to E5: 1 or 2 as written, 0 for anything else.
                If Not strLocationModeSearchKey.Contains("ltl") Then
                    If .A5.Trim = "1" Then
                        icnt1 = 1
                    ElseIf .A5.Trim = "2" Then
                        icnt1 = 2
                    Else
                        icnt1 = 0
                    End If
                    If .B5.Trim = "1" Then
                        icnt2 = 1
                    ElseIf .B5.Trim = "2" Then
                        icnt2 = 2
                    Else
                        icnt2 = 0
                    End If
                    If .C5.Trim = "1" Then
                        icnt3 = 1
                    ElseIf .C5.Trim = "2" Then
                        icnt3 = 2
                    Else
                        icnt3 = 0
                    End If
                    If .D5.Trim = "1" Then
                        icnt4 = 1
                    ElseIf .D5.Trim = "2" Then
                        icnt4 = 2
                    Else
                        icnt4 = 0
                    End If
                    If .E5.Trim = "1" Then
                        icnt5 = 1
                    ElseIf .E5.Trim = "2" Then
                        icnt5 = 2
                    Else
                        icnt5 = 0
                    End If
                Else
                    ' LTL rows: when A1, A3, B1, B3 and C1 are all "0", a flag is 1 wherever C3,
                    ' D1, D3, E1 or E3 is non-zero. The test is on trimmed text, so "0.0" counts
                    ' as non-zero.
                    If row.A1.Trim = "0" And row.A3.Trim = "0" And row.B1.Trim = "0" And row.B3.Trim = "0" And row.C1.Trim = "0" Then
                        If row.C3.Trim <> "0" Then
                            icnt1 = 1
                        Else
                            icnt1 = 0
                        End If
                        If row.D1.Trim <> "0" Then
                            icnt2 = 1
                        Else
                            icnt2 = 0
                        End If
                        If row.D3.Trim <> "0" Then
                            icnt3 = 1
                        Else
                            icnt3 = 0
                        End If
                        If row.E1.Trim <> "0" Then
                            icnt4 = 1
                        Else
                            icnt4 = 0
                        End If
                        If row.E3.Trim <> "0" Then
                            icnt5 = 1
                        Else
                            icnt5 = 0
                        End If
                    Else
                        ' Otherwise icnt1 is 1 only when D1 is "0", C2, C3 and C4 are non-zero,
                        ' and C4 exceeds both C2 and A2. For example C2=5, C4=8, A2=6 gives 1,
                        ' while A2=9 gives 0. icnt2 and icnt3 repeat the test one step along: D2
                        ' against C4, then D4 against D2.
                        If row.D1.Trim = "0" And Not row.C3.Trim = "0" And Not row.C4.Trim = "0" And Not row.C2.Trim = "0" Then
                            If CDec(row.C4) > CDec(row.C2) And CDec(row.C4) > CDec(row.A2) Then
                                icnt1 = 1
                            Else
                                icnt1 = 0
                            End If
                        Else
                            icnt1 = 0
                        End If

                        If row.D3.Trim = "0" And Not row.D1.Trim = "0" And Not row.D2.Trim = "0" And Not row.C4.Trim = "0" Then
                            If CDec(row.D2) > CDec(row.C4) And CDec(row.D2) > CDec(row.A2) Then
                                icnt2 = 1
                            Else
                                icnt2 = 0
                            End If
                        Else
                            icnt2 = 0
                        End If

                        If row.E1.Trim = "0" And Not row.D3.Trim = "0" And Not row.D4.Trim = "0" And Not row.D2.Trim = "0" Then
                            If CDec(row.D4) > CDec(row.D2) And CDec(row.D4) > CDec(row.A2) Then
                                icnt3 = 1
                            Else
                                icnt3 = 0
                            End If
                        Else
                            icnt3 = 0
                        End If

                        ' The last two flags take D5 and E5 through an implicit string-to-Integer
                        ' conversion, so here they are not limited to 0, 1 or 2.
                        icnt4 = row.D5
                        icnt5 = row.E5
                    End If
                End If
' Reached directly by time rows; everything below runs for every row that did not end the loop.
exitincase:
                If String.IsNullOrWhiteSpace(._Region) Then
                    ._Region = "0".PadRight(20)
                End If
                ' Heading rows stop here, so no Rates row is written for them, though they still
                ' used up an id number.
                If Not blnFoundHeadingRow Then
                    ' One flag per decimal digit: icnt1 to icnt5 of 1, 0, 2, 0, 1 give 10201. The
                    ' digits stay separate only while each flag is below 10.
                    intrate = 10000 * icnt1 + 1000 * icnt2 + 100 * icnt3 + 10 * icnt4 + icnt5
                    ' A ZipCode over ten characters with a hyphen loses its last hyphen and the
                    ' spaces beside it, so "12345 - 67890" becomes "1234567890". If the joined
                    ' value is still over ten characters only its first five are kept, so "123456
                    ' - 7890123" becomes "12345".
                    If .ZipCode.Trim.Length > 10 And .ZipCode.Trim.Contains("-") Then
                        pos1 = .ZipCode.Substring(0).LastIndexOfAny("-")
                        zip1 = .ZipCode.Substring(0).Remove(pos1, .ZipCode.Substring(0).Length - pos1).Trim
                        zip2 = .ZipCode.Substring(pos1 + 1).Trim
                        .ZipCode = zip1 & zip2
                        If .ZipCode.Trim.Length > 10 Then
                            .ZipCode = .ZipCode.Substring(0).Chars(0) & .ZipCode.Substring(0).Chars(1) & .ZipCode.Substring(0).Chars(2) & .ZipCode.Substring(0).Chars(3) & .ZipCode.Substring(0).Chars(4)
                        End If
                    End If

                    ' The three AddRatesRow calls pass the same kind of values in different
                    ' positions, so each argument list must stay in step with the Rates column
                    ' order. LTL rows (Mode now contains "LTL") send B5, C5 and A5 to the three
                    ' slots after the region, and lay out the rate cells in their own order, with
                    ' C3 right after A1.
                    If .Mode.Trim.Contains("LTL") Then
                        data1.AddRatesRow(startRatePosition + rowcount, intrate, row.SiteName, row.City, row.State, row.ZipCode, row._Region, row.B5, row.C5, row.A5, 1, row.Distance, row.Mode, _
                         row.A1, row.C3, row.A2, row.A3, row.D1, row.A4, row.B1, row.D3, row.B2, row.B3, row.E1, row.B4, row.C1, row.E3, _
                         row.C2, row.C4, row.D2, row.D4, row.E2, row.E4)
                    ' Rows marked "Tiered" or "Mileage" in City store a blank City, put the kept
                    ' numeric Mode into the third of those slots, and store the mode as "Road".
                    ElseIf .City.Trim = "Tiered" Or .City.Trim = "Mileage" Then
                        data1.AddRatesRow(startRatePosition + rowcount, intrate, .SiteName, " ", .State, .ZipCode, ._Region, "0", "0", .Mode, 1, .Distance, "Road", _
                         .A1, .A3, .A2, .B1, .B3, .B2, .C1, .C3, .C2, .D1, .D3, .D2, .E1, .E3, _
                         .E2, .A4, .B4, .C4, .D4, .E4)
                    Else
                        ' All other rows store "0" in those three slots. The first argument,
                        ' startRatePosition + rowcount, is the new id: with 50 stored rows and a
                        ' file of one heading and three data rows, the ids are 52, 53 and 54.
                        data1.AddRatesRow(startRatePosition + rowcount, intrate, .SiteName, .City, .State, .ZipCode, ._Region, "0", "0", "0", 1, .Distance, .Mode, _
                         .A1, .A3, .A2, .B1, .B3, .B2, .C1, .C3, .C2, .D1, .D3, .D2, .E1, .E3, _
                         .E2, .A4, .B4, .C4, .D4, .E4)
                    End If
                End If
            End With
        Next
exitfor2:
        ' Moves the base past every row read, heading rows included, which gives 54 in that
        ' example; the next call reseeds it from the stored row count.
        startRatePosition = startRatePosition + rowcount

        Try
            ' Writes all added rows to the database. A failed Update is tried once more, and a
            ' second failure is not caught here.
            tableAdapter.Update(data1)
        Catch ex As Exception
            tableAdapter.Update(data1)
        End Try

        'if it works, then let the user know that the data is ready to use.
        If mDemo = DemoTypes.demo40daysdata Or mDemo = DemoTypes.demo40daysfull Or mDemo = DemoTypes.RealVersion Then
            MessageBox.Show("Import Completed . . . ")
        Else
            ' For any other version type the user is told import is not allowed, and the call
            ' returns -1 after releasing the adapter.
            MessageBox.Show("Logix Demo Version does not permit Data Import")
            If tableAdapter IsNot Nothing Then
                tableAdapter.Dispose()
                tableAdapter.Connection.Close()
                tableAdapter = Nothing
                data1 = Nothing
            End If
            ImportRatesData = -1
            Exit Function
        End If

        ' Releases the adapter and its connection and drops the local references before the
        ' success result is set.
        If tableAdapter IsNot Nothing Then
            tableAdapter.Dispose()
            tableAdapter.Connection.Close()
            tableAdapter = Nothing
            data1 = Nothing
        End If

        ImportRatesData = 1

    End Function


End Module
