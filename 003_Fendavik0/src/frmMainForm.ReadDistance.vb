' Imports a distance-and-time JSON file into the Rates table and handles several form toggles that
' share the master-data list box and the rates indicator controls. The import reads the file into
' txtReport and consumes it one quoted token at a time. Header tokens fill the origin and
' destination lists, and the "rows" tokens supply distance, duration, status and seconds for each
' origin/destination pair in order. Pairs whose addresses match the strOrigin/strDestination
' entries, or that are taken as-is while lblDataAvailable reads "Importing Data ...", are listed
' and, if their status is not a failure, added as new Rates rows before one Update writes them.
' GetOriginsDestinations fills the origin and destination text boxes from SiteLocation rows by
' category, and the remaining handlers switch rate optimization and item master display states on
' or off.
Imports System.Data.SqlServerCe

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    'Variables re: functionality toggles

    'Rate Optimization

#Region "SetUpLocalComponemts"
#End Region

#Region "HighLevelSites"


    ''' <summary>
    ''' Parsing works in two passes over the same shrinking string. The header pass stops just after
    ''' the "rows" token, and the row pass then expects, for each origin in header order, one
    ''' element per destination in header order. Because tokens are consumed strictly in sequence,
    ''' anything that shifts the token count inside an element (an extra quoted field or a missing
    ''' one) misaligns every later pair. The license check and the file dialog both come before any
    ''' parsing.
    ''' </summary>
    Private Sub btnReadDistance_Click(sender As Object, e As EventArgs) _
        Handles btnReadDistance.Click

        Dim starta, enda, ramp As Integer
        ' Slots used: 1 origin text, 2 destination text, 3 distance text, 4 duration text, 5
        ' status, 6 duration in seconds as text. Slot 0 is not used.
        Dim pairFields(9) As String

        ' Filled from index 1 upward, with index 0 unused. The first empty or Nothing entry ends
        ' the list in the pair loops below, because VB string comparison treats Nothing as an
        ' empty string.
        Dim origin(100) As String
        Dim destination(100) As String

        Dim i As Integer
        Dim fieldindex As Integer
        Dim originindex As Integer
        Dim destinationindex As Integer

        ' Both counters stay at 0 until their header key ("origin_addresses" or
        ' "destination_addresses") is seen. They then hold the next free slot, so after three
        ' origins iarraycount is 4.
        Dim iarraycount As Integer
        Dim jarraycount As Integer
        Dim includeline As Integer
        Dim minimuminclude As Integer

        Dim timeminutes As String
        Dim timehours As String
        Dim recordcount As Integer
        Dim recordcountmax As Integer
        Dim Newsite As Integer

        Dim commaplace As Integer
        Dim xchar As String

        starta = 0
        destinationindex = 0
        originindex = 0

        'Calculate Record Count
        Dim RatesTableAdapter As New Database1DataSetTableAdapters.RatesTableAdapter
        Dim RatesDataTable As New Database1DataSet.RatesDataTable

        ' Fill loads the existing rows so that the count below and the new rows added later refer
        ' to the same table instance that Update writes back.
        RatesTableAdapter.Fill(RatesDataTable)
        ' BeginLoadData suspends notifications, index maintenance and constraint checks while the
        ' many AddRatesRow calls run.
        RatesDataTable.BeginLoadData()

        ' The existing row count is the base for new row IDs: with 40 rows loaded, the first
        ' imported site gets ID 41.
        RecordCountMax = RatesDataTable.Count

        'Begin Load Routine
        marker1 = 0
        marker2 = 0

        'Initialize

        timehours = "0"
        timeminutes = "0"

        recordcount = 0
        Newsite = 0

        Dim objSite As New Sites

        ' The feature runs only when mPremiumVersion is True and mProLogix equals 9. Any other
        ' combination shows the message and does nothing else.
        If mPremiumVersion = False Or mProLogix <> 9 Then
            MessageBox.Show("Premium version ProLogix is required for this feature.", "Please contact Telvaren Solutions.")
        Else

            ' Called before the dialog opens, so it runs even when the user then cancels.
            webTable()

            With ImportDataLocationDialog
                .Filter = "LS files (*.json)|*.json|All Files (*.*)|*.*"
                ' If the dialog is cancelled, nothing is imported.
                If (.ShowDialog() = DialogResult.OK) Then
                    CurrentFilename = .FileName
                Else
                    Exit Sub
                End If

                ' strFileName keeps the name from the last backslash on. For "C:\data\run.json",
                ' LastIndexOf gives 7 and Substring(7) gives "\run.json". Without a backslash,
                ' Substring(0) keeps the whole name.
                If (ImportDataLocationDialog.FileName.Contains("\")) Then
                    strFileName = ImportDataLocationDialog.FileName.LastIndexOf("\")
                Else
                    strFileName = "0"
                End If
                strFileName = ImportDataLocationDialog.FileName.Substring(strFileName)

            End With

            If My.Computer.FileSystem.FileExists(CurrentFilename) Then

                'examine file for rows
                txtReport = My.Computer.FileSystem.ReadAllText(CurrentFilename)
                ' txtOriginal keeps the full file text, because txtReport is cut down as each
                ' token is consumed.
                txtOriginal = txtReport

                ' The header pass reads at most 100 quoted tokens. It ends early at "rows", or
                ' when no quote remains.
                For i = 1 To 100

                    ' marker1 is the opening quote in the remaining text. marker2 is the closing
                    ' quote's offset counted from just after marker1, so the token is the marker2
                    ' characters in between.
                    marker1 = txtReport.IndexOf(Chr(34))

                    marker2 = txtReport.Substring(marker1 + 1).IndexOf(Chr(34))

                    ' IndexOf returns -1 when no quote is left, and that ends the pass. A quote at
                    ' position 0 is also treated as the end.
                    If marker1 > 0 Then
                        txtString = txtReport.Substring(marker1 + 1).Remove(marker2)
                        ' The remaining text drops everything through the closing quote: marker1 +
                        ' 1 for the opening quote, plus marker2 characters, plus 1 for the closing
                        ' quote.
                        txtReport = txtReport.Substring(marker1 + marker2 + 2)
                    Else
                        starta = 1 'from beginning to end of Row
                        Exit For
                    End If

                    'exit if start of rows
                    If txtString = "rows" Then
                        Exit For

                    End If

                    ' Destinations are stored only while jarraycount has been set and no
                    ' "origin_addresses" key has been seen yet. This means the destination list
                    ' must come before the origin list in the file. Each address is cut to its
                    ' first 25 characters.
                    If jarraycount > 0 And jarraycount <= 100 And iarraycount = 0 Then 'limit to 100 for now

                        If txtString.Contains("origin_addresses") = False Then 'cut off trailing data
                            If txtString.Length > 25 Then
                                destination(jarraycount) = txtString.Remove(25)
                            Else
                                destination(jarraycount) = txtString
                            End If

                            jarraycount = jarraycount + 1
                        End If

                    End If

                    ' Origins are stored after "origin_addresses" until "rows" ends the pass, and
                    ' are also cut to 25 characters. starta = 0 here means the origin list is
                    ' open.
                    If iarraycount > 0 And iarraycount <= 100 And starta = 0 Then ' limit to 100 for now
                        If txtString.Length > 25 Then
                            origin(iarraycount) = txtString.Remove(25)
                        Else
                            origin(iarraycount) = txtString
                        End If
                        iarraycount = iarraycount + 1
                    End If

                    ' These key checks come after the storing steps, so the key token itself is
                    ' never stored as an address.
                    If txtString.Contains("destination_addresses") Then
                        jarraycount = 1
                        starta = 1
                    End If

                    If txtString.Contains("origin_addresses") Then
                        iarraycount = 1
                        starta = 0
                    End If

                Next i

                'test for minimum data exists
                If iarraycount > 0 And jarraycount > 0 And (origin(1) <> "" And destination(1) <> "") Then

                    ' Column widths 30/30/15/20/15 are reused by every row written below so the
                    ' columns line up.
                    lstbxMasterData.Items.Add("ORIGIN".PadRight(30) +
                                              "DESTINATION".PadRight(30) +
                                              "DISTANCE".PadRight(15) +
                                              "TIME".PadRight(20) +
                                              "STATUS".PadRight(15) +
                                              vbNewLine)

                    ramp = 0

                    ' The nested loops walk the elements in row-major order: every destination for
                    ' origin 1, then every destination for origin 2, and so on. This matches how
                    ' the element tokens appear in the file.
                    For originindex = 1 To 100
                        If origin(originindex) = "" Or origin(originindex) = Nothing Then
                            Exit For
                        End If
                        pairFields(1) = origin(originindex)

                        For destinationindex = 1 To 100
                            If destination(destinationindex) = "" Or destination(destinationindex) = Nothing Then
                                Exit For
                            End If
                            pairFields(2) = destination(destinationindex)
                            pairFields(3) = ""
                            pairFields(4) = ""
                            pairFields(5) = ""
                            pairFields(6) = ""

                            'reset

                            ramp = 0

                            'set length of inner loop
                            If destinationindex = 1 Then
                                enda = 11
                            End If

                            If destinationindex > 1 Then
                                enda = 10
                            End If

                            ' ramp counts tokens from the anchor onward: "elements" for a row's
                            ' first element, or "distance" for the others. The anchor token itself
                            ' gets ramp 1. For a first element the tokens are elements(1)
                            ' distance(2) text(3) distance-text(4) value(5) duration(6) text(7)
                            ' duration-text(8) value(9) status(10) status-value(11). Unquoted
                            ' numbers are not tokens.
                            For fieldindex = 1 To enda
                                If ramp > 0 Then
                                    ramp = ramp + 1
                                End If

                                marker1 = txtReport.IndexOf(Chr(34))
                                marker2 = txtReport.Substring(marker1 + 1).IndexOf(Chr(34))


                                If marker1 > 0 Then
                                    txtString = txtReport.Substring(marker1 + 1).Remove(marker2)
                                    If txtString.Contains("elements") Then
                                        ramp = 1
                                    End If
                                    ' "distance" re-anchors only for later elements. In a first
                                    ' element the same token arrives at ramp 2 and must not reset
                                    ' the count.
                                    If txtString.Contains("distance") And destinationindex > 1 Then
                                        ramp = 1
                                    End If
                                Else
                                    starta = 1 'from beginning to end of Row
                                    Exit For
                                End If

                                ' An element with only a status has no distance key. Its status
                                ' value appears at ramp 3 after "elements" in a first element, or
                                ' at ramp 0 in later elements, which is why both values are
                                ' tested.
                                If ramp = 0 Or ramp = 3 Then
                                    If txtString = "ZERO_RESULTS" Or txtString = "INVALID_REQUEST" Or txtString = "NOT_FOUND" Then

                                        pairFields(5) = txtString

                                        'select end of record
                                        txtReport = txtReport.Substring(marker1 + marker2 + 2)
                                        Exit For
                                    End If
                                End If

                                If destinationindex = 1 Then
                                    If ramp = 9 Then
                                        ' The seconds value is taken from nine characters past the
                                        ' opening quote of the "value" key. That skips the
                                        ' 7-character quoted key and the two characters after it,
                                        ' and reads up to the next "}" in the remaining text.
                                        pairFields(6) = txtReport.Substring(marker1 + 9).Remove(txtReport.IndexOf("}") - (marker1 + 9))
                                    End If
                                    If ramp = 4 Then
                                        pairFields(3) = txtString
                                    End If
                                    If ramp = 8 Then
                                        pairFields(4) = txtString
                                    End If

                                    If ramp = 11 Then
                                        pairFields(5) = txtString
                                    End If
                                End If

                                ' Later elements lack the "elements" token, so each field sits one
                                ' ramp step earlier than in the first-element mapping.
                                If destinationindex > 1 Then
                                    If ramp = 8 Then
                                        pairFields(6) = txtReport.Substring(marker1 + 9).Remove(txtReport.IndexOf("}") - (marker1 + 9))
                                    End If
                                    If ramp = 3 Then
                                        pairFields(3) = txtString
                                    End If
                                    If ramp = 7 Then
                                        pairFields(4) = txtString
                                    End If
                                    If ramp = 10 Then
                                        pairFields(5) = txtString
                                    End If


                                End If


                                txtReport = txtReport.Substring(marker1 + marker2 + 2)
                            Next fieldindex

                            ' starta = 1 here means the tokens ran out during the element, and the
                            ' destination loop stops.
                            If starta = 1 Then
                                Exit For

                            End If



                            ' In import mode every origin is accepted and shortened to "city, XX".
                            ' For "Dallas, TX 75201, USA" the comma is at 6, so the result is
                            ' "Dallas" + ", " + the characters at 8 and 9, giving "Dallas, TX".
                            ' The address must be longer than commaplace + 4 to be shortened.
                            If lblDataAvailable.Text = "Importing Data ..." Then
                                includeline = 1
                                If (pairFields(1).Contains(",")) Then
                                    commaplace = pairFields(1).IndexOf(",")
                                    xchar = pairFields(1).Remove(commaplace)
                                    If pairFields(1).Length > commaplace + 4 Then
                                        pairFields(1) = xchar + ", " + pairFields(1)(commaplace + 2) + pairFields(1)(commaplace + 3)
                                    End If
                                End If
                            Else

                            'Origins
                            includeline = 0
                            ' Otherwise an origin is accepted only if it contains a non-empty
                            ' strOrigin entry. The first such entry (lowest index) replaces the
                            ' address text.
                            For i = 1 To 100
                                If (strOrigin(i) <> Nothing) Then
                                    If pairFields(1).Contains(strOrigin(i)) Then
                                        includeline = 1
                                        pairFields(1) = strOrigin(i)
                                        Exit For
                                    End If
                                End If
                            Next i
                            End If

                            If lblDataAvailable.Text = "Importing Data ..." Then
                                minimuminclude = 1
                                If (pairFields(2).Contains(",")) Then
                                    commaplace = pairFields(2).IndexOf(",")
                                    xchar = pairFields(2).Remove(commaplace)
                                    If pairFields(2).Length > commaplace + 4 Then
                                        pairFields(2) = xchar + ", " + pairFields(2)(commaplace + 2) + pairFields(2)(commaplace + 3)
                                    End If
                                End If
                            Else

                            'Destinations
                            minimuminclude = 0
                                ' The same first-match rule against strDestination decides whether
                                ' the destination is accepted.
                                For i = 1 To 100
                                    If (strDestination(i) <> Nothing) Then
                                        If pairFields(2).Contains(strDestination(i)) Then
                                            minimuminclude = 1
                                            pairFields(2) = strDestination(i)
                                            Exit For
                                        End If
                                    End If

                                Next i
                            End If

                            ' If either side fails to match, the row is listed with the strOrigin
                            ' and strDestination entries at the same loop indexes, zero distance
                            ' and time, and NO_MATCH. No Rates row is added for it.
                            If includeline = 0 Or minimuminclude = 0 Then
                                pairFields(1) = strOrigin(originindex)
                                pairFields(2) = strDestination(destinationindex)
                                pairFields(3) = "0"
                                pairFields(4) = "0"
                                pairFields(5) = "NO_MATCH"

                                'alternate records
                                lstbxMasterData.Items.Add(pairFields(
                                    1).PadRight(30) +
                                                      pairFields(2).PadRight(30) +
                                                      pairFields(3).PadRight(15) +
                                                      pairFields(4).PadRight(20) +
                                                      pairFields(5).PadRight(15) +
                                                      vbNewLine)
                            Else


                                'GetTime
                                If IsNumeric(pairFields(6)) Then
                                    ' CLng rounds to nearest (banker's rounding), so subtracting
                                    ' just under one half makes it round down for positive values.
                                    ' Example: 5400 s gives 1.5 - 0.4999999999 = 1.0000000001, so
                                    ' 1 hour and (1.5 - 1) * 60 = 30 minutes. 7200 s gives 2
                                    ' hours, and 0 s gives 0. Minutes are rounded and 60 carries
                                    ' into the hours, so 3599 s gives 1 hour 0 minutes.
                                    timehours = CStr(CLng(CDec(pairFields(6)) / 3600 - 0.4999999999))
                                    timeminutes = CStr(CLng((CDec(pairFields(6)) / 3600 - CLng(timehours)) * 60))
                                    If timeminutes = "60" Then
                                        timehours = CStr(CLng(timehours) + 1)
                                        timeminutes = "0"
                                    End If

                                Else
                                    ' A missing or non-numeric seconds value shows as 0 hours 0
                                    ' minutes.
                                    timehours = "0"
                                    timeminutes = "0"

                                End If

                                ' When item 1 or item 2 of the report options is checked, the time
                                ' column shows the hours and minutes computed from seconds.
                                ' Otherwise it shows the duration text as read from the file.
                                If cbxReportDisplay.GetItemChecked(1) = True Or cbxReportDisplay.GetItemChecked(2) = True Then

                                    'Write the results to listbox
                                    lstbxMasterData.Items.Add(pairFields(
                                        1).PadRight(30) +
                                                              pairFields(2).PadRight(30) +
                                                              pairFields(3).PadRight(15) +
                                                              (timehours + " Hrs  " + timeminutes + " Mns").PadRight(20) +
                                                              pairFields(5).PadRight(15) +
                                                              vbNewLine)
                                Else

                                    'Write the results to listbox
                                    lstbxMasterData.Items.Add(pairFields(
                                        1).PadRight(30) +
                                                              pairFields(2).PadRight(30) +
                                                              pairFields(3).PadRight(15) +
                                                              pairFields(4).PadRight(20) +
                                                              pairFields(5).PadRight(15) +
                                                              vbNewLine)
                                End If
                            End If
                            ' Counts every listed pair, including NO_MATCH and failed-status
                            ' pairs.
                            recordcount = recordcount + 1

                            ' Only pairs whose status is not NO_MATCH or one of the three failure
                            ' statuses become new Rates rows. Newsite numbers those rows 1, 2, 3
                            ' and so on.
                            If pairFields(5) <> "NO_MATCH" And pairFields(
                                5) <> "ZERO_RESULTS" And pairFields(
                                5) <> "INVALID_REQUEST" And pairFields(
                                5) <> "NOT_FOUND" Then
                                Newsite = Newsite + 1

                                'set new variables ---------------Start Record
                                With objSite

                                    ' An empty origin becomes "Sitename is blank". An origin of
                                    ' only whitespace becomes a single space.
                                    Try
                                        .SiteName = pairFields(1)
                                        If String.IsNullOrEmpty(.SiteName) Then
                                            .SiteName = "Sitename is blank"
                                        End If
                                        If String.IsNullOrWhiteSpace(.SiteName) Then
                                            .SiteName = " "
                                        End If
                                    Catch ex As Exception
                                        .SiteName = " "

                                    End Try

                                    ' Each text field is padded to a fixed width (60, 35, 20, 10,
                                    ' 20, 10, 10) before it is stored.
                                    .SiteName = .SiteName.PadRight(60)


                                    ' City is the destination text before its first comma, so
                                    ' "Dallas, TX" gives "Dallas". Without a comma, the whole
                                    ' destination is used.
                                    Try
                                        If pairFields(
                                            2).Contains(",") Then
                                            .City = pairFields(2).Remove(pairFields(2).IndexOf(",")) 'truncate to comma
                                        Else
                                            .City = pairFields(2)
                                        End If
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

                                    ' State is everything two characters past the first comma,
                                    ' skipping the comma and the space after it. "Dallas, TX"
                                    ' gives "TX". If nothing follows the comma and space, State is
                                    ' empty.
                                    Try
                                        If pairFields(
                                            2).Contains(",") Then
                                            commaplace = pairFields(2).IndexOf(",")
                                            If pairFields(2).Length > commaplace + 2 Then
                                                .State = pairFields(2).Substring(commaplace + 2) 'truncate from + 2
                                            Else
                                                .State = ""
                                            End If
                                        Else
                                            .State = ""
                                        End If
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

                                    ' Zip and Region are fixed placeholder values for imported
                                    ' rows.
                                    .Zip = "00000".PadRight(10) 'already padded

                                    .Region = "".PadRight(20)

                                    'Get Miles
                                    Try
                                        ' The distance number is cut off at the first unit letter.
                                        ' "1,234 km" gives "1,234 " and "12.5 mi" gives "12.5 ",
                                        ' with separators and trailing space kept. Text with none
                                        ' of the listed unit spellings, or any exception, gives
                                        ' "0".
                                        If pairFields(3).Contains("Km") Then
                                            .Notes = pairFields(3).Remove(pairFields(3).IndexOf("K"))
                                        Else
                                            If pairFields(3).Contains("Mi") Then
                                                .Notes = pairFields(
                                                    3).Remove(pairFields(
                                                              3).IndexOf("M"))
                                            Else
                                                If pairFields(3).Contains("ki") Or pairFields(3).Contains("km") Then
                                                    .Notes = pairFields(
                                                        3).Remove(pairFields(
                                                                  3).IndexOf("k"))
                                                Else
                                                    If pairFields(3).Contains("mi") Then
                                                        .Notes = pairFields(
                                                            3).Remove(pairFields(
                                                                      3).IndexOf("m"))
                                                    Else
                                                        .Notes = "0"
                                                    End If
                                                End If
                                            End If
                                        End If

                                        'If SiteMiles is blank then
                                        If String.IsNullOrEmpty(.Notes) Then
                                            .Notes = "0" 'SiteMiles
                                        End If

                                    Catch ex As Exception
                                        .Notes = "0"
                                    End Try

                                    .Notes = .Notes.PadRight(10)

                                    'Time not stored in Sites Table (see Rates NewSitename)
                                    Try

                                        ' The time is stored as hours:minutes with two-digit
                                        ' minutes. 1 hour 5 minutes gives "1:05", and 2 hours 0
                                        ' minutes gives "2:00".
                                        If IsNumeric(timehours) And IsNumeric(timeminutes) Then
                                            'set formats
                                            If timehours = "" Then
                                                timehours = "0"
                                            End If
                                            If CInt(timeminutes) < 10 Then
                                                If CInt(timeminutes) > 0 Then
                                                    timeminutes = "0" + timeminutes
                                                Else
                                                    timeminutes = "00"
                                                End If
                                            End If

                                            .NewSiteName = timehours + ":" + timeminutes
                                        End If

                                        If String.IsNullOrEmpty(.NewSiteName) Then
                                            .NewSiteName = "0"
                                        End If

                                    Catch ex As Exception
                                        .NewSiteName = "00:00"
                                    End Try

                                    .NewSiteName = .NewSiteName.PadRight(10)

                                    'insert database
                                    commaplace = 0 'default for rates
                                    ' The new ID continues after the pre-import row count, for
                                    ' example 40 + 3 for the third imported site. The second
                                    ' argument is always 0 here.
                                    RatesDataTable.AddRatesRow(RecordCountMax + Newsite,
                                                                  commaplace,
                                                                  .SiteName,
                                                                  .City,
                                                                  .State,
                                                                  .Zip,
                                                                  .Region,
                                                                  "000000",
                                                                  "0000000",
                                                                  "0",
                                                                  1,
                                                                  .Notes,
                                                                  .NewSiteName,
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0),
                                                                  CStr(0), CStr(0))

                                End With 'end of new record

                            End If

                        Next destinationindex

                    Next originindex

                    'advance to next table
                    Try
                        ' The index advances only after Update succeeds.
                        RatesTableAdapter.Update(RatesDataTable) 'write the table to disk
                        intDistanceTableIndex += 1 'advance to new table

                    Catch ex As Exception
                        ' Any failure during Update replaces the listed results with this message
                        ' and the error text, and the import stops.
                        lstbxMasterData.Items.Clear()
                        lstbxMasterData.Items.Add("Duplicate Data Base is being loaded")
                        lstbxMasterData.Items.Add(ex.Message)
                        Exit Sub
                    End Try

                    ' These flags are set only after Update succeeded.
                    ImportExternalRatesData = True
                    intCategory = 1
                    GetDistanceMasterDataON = True


                Else
                    ' Reached when the header pass found no usable origin or destination. The list
                    ' is cleared and no rows are written.
                    lstbxMasterData.Items.Clear()
                    lstbxMasterData.Items.Add("No matching Origin / Destination pairs")
                    Exit Sub

                End If
            End If

        End If 'license
    End Sub


    ''' <summary>
    ''' Empties the origin and destination text boxes and the result list, and resets MapKey to 0.
    ''' </summary>
    Private Sub Clear_Click(sender As Object, e As EventArgs) _
        Handles btnClear.Click
        tbxOrigins.Clear()
        tbxDestinations.Clear()
        lstbxMasterData.Items.Clear()
        MapKey = 0
    End Sub

    ''' <summary>
    ''' The selected sites in objSiteList decide which SiteLocation rows become destinations. The
    ''' first selected site's ID and category anchor the choice, and the last selected site's ID
    ''' closes an inclusive ID range. Origins are always the rows in category 17. With no selection,
    ''' destinations are the rows in category 33.
    ''' </summary>
    Private Sub GetOriginsDestinations()

        Dim ii, mm As Integer

        ' Two separately filled copies of the SiteLocation table are used: the second for the
        ' range pass, this one for the origin and fallback pass.
        Dim SiteLocationTableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDataTable As New Database1DataSet.SiteLocationDataTable
        Dim SiteLocationRow As Database1DataSet.SiteLocationRow

        SiteLocationTableAdapter.Fill(SiteLocationDataTable)

        tbxOrigins.Text = ""
        tbxDestinations.Text = ""

        Dim site As Integer = 0
        Dim siteb As Integer = 0

        Dim tmpID As Integer

        Dim tmpsite As Integer

        Dim SiteLocationTableAdapter1 As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDataTable1 As New Database1DataSet.SiteLocationDataTable
        Dim SiteLocationRow1 As Database1DataSet.SiteLocationRow

        SiteLocationTableAdapter1.Fill(SiteLocationDataTable1)

        'Find the Distribution Center

        For Each itm As Sites In objSiteList.lstSites.SelectedItems

            ' While enumerating the selection, the first item sets site and its category, and each
            ' later item overwrites siteb. For IDs 5, 9, 7 in that order, site is 5 and siteb is
            ' 7.
            If site <> 0 Then
                siteb = itm.ID
            End If

            If site = 0 Then
                site = itm.ID
                tmpsite = ReadSiteCategory(itm.SiteCategories, "SiteCategories")
            End If
            'find only the first record

            'special case for selecting only one item
            If objSiteList.lstSites.SelectedItems.Count = 1 Then
                ' With exactly one selected item the range is that single ID, and the jump skips
                ' the rest of the loop.
                siteb = site
                GoTo Proceed
            End If

        Next

Proceed:

        ' Both ends must be non-zero. This also means an item with ID 0 cannot anchor a range.
        If site <> 0 And siteb <> 0 Then

            For Each SiteLocationRow1 In SiteLocationDataTable1.Rows

                tmpID = SiteLocationRow1.ID
                ' The range is inclusive in either direction, so site 7 with siteb 5 covers IDs 5
                ' through 7 as well. Only rows whose category matches the first selected site are
                ' added.
                If siteb >= site Then
                    If SiteLocationRow1.ID >= site And SiteLocationRow1.ID <= siteb Then
                        If (ReadSiteCategory(SiteLocationRow1.SiteCategories, "SiteCategories")) = tmpsite Then 'match site category
                            tbxDestinations.Text = tbxDestinations.Text + SiteLocationRow1.City.Trim + ", " + SiteLocationRow1.State.Trim + vbNewLine
                            mm = mm + 1
                        End If
                    End If
                Else
                    If SiteLocationRow1.ID <= site And SiteLocationRow1.ID >= siteb Then
                        If (ReadSiteCategory(SiteLocationRow1.SiteCategories, "SiteCategories")) = tmpsite Then
                            tbxDestinations.Text = tbxDestinations.Text + SiteLocationRow1.City.Trim + ", " + SiteLocationRow1.State.Trim + vbNewLine
                            mm = mm + 1
                        End If
                    End If
                End If
            Next

        End If

        ' Origins are added on every call, whatever the selection.
        For Each SiteLocationRow In SiteLocationDataTable.Rows

            If (ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories")) = 17 Then
                tbxOrigins.Text = tbxOrigins.Text + SiteLocationRow.City.Trim + ", " + SiteLocationRow.State.Trim + vbNewLine
                ii = ii + 1
            End If

            ' The category-33 destinations are used only when no range was built, so they never
            ' mix with range-selected destinations.
            If site = 0 And siteb = 0 Then

                If (ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories")) = 33 Then
                    tbxDestinations.Text = tbxDestinations.Text + SiteLocationRow.City.Trim + ", " + SiteLocationRow.State.Trim + vbNewLine
                    mm = mm + 1
                End If
            End If

        Next SiteLocationRow

    End Sub


    ''' <summary>
    ''' One handler serves all five radio buttons. It reads every button's Checked state rather than
    ''' the sender, so whichever button raises the event, the text follows the button that is
    ''' checked: button 1 clears SearchBox, and buttons 2 to 5 give that many asterisks.
    ''' </summary>
    Private Sub radProLogix_AI_CheckedChanged(sender As Object, e As EventArgs) Handles radProLogix_AI_1.CheckedChanged, radProLogix_AI_2.CheckedChanged, radProLogix_AI_3.CheckedChanged, radProLogix_AI_4.CheckedChanged, radProLogix_AI_5.CheckedChanged

        If radProLogix_AI_1.Checked = True Then
            SearchBox.Text = "" 'reset
        End If

        If radProLogix_AI_2.Checked = True Then
            SearchBox.Text = "**"
        End If

        If radProLogix_AI_3.Checked = True Then
            SearchBox.Text = "***"
        End If

        If radProLogix_AI_4.Checked = True Then
            SearchBox.Text = "****"
        End If

        If radProLogix_AI_5.Checked = True Then
            SearchBox.Text = "*****"
        End If

    End Sub


#End Region

#Region "Rate Optimization"

    ''' <summary>
    ''' Each click flips mRateOptimization and updates both the label and the menu item text to
    ''' match. The rates checkbox is shown and checked in both states.
    ''' </summary>
    Private Sub btnRateOptimization_clicked(sender As Object, e As EventArgs) _
        Handles btnRateOptimization.Click

        If mRateOptimization = False Then
            lblRateOptimization.Text = "Rate Optimization ON"
            RateOptimizationToolStripMenuItem.Text = "Rate Optimization ON"
            mRateOptimization = True
            lblRates.Text = "Rates+"
            cbxRatesDistances.Visible = True
            cbxRatesDistances.Checked = True
            cbxRatesDistances.BackColor = Color.Orange
            btnRateOptimization.BackColor = Background_Color_Lime_or_Cyan
            tsCurrentSolutionText("Msg", "                                                  Msg: Rate Optimization is turned ON  . . . . . Select a Distribution Model  (i.e., Supply Chain Network Optimization or Transport/Route Optimization) and Optimize. ")

        Else
            lblRateOptimization.Text = "Rate Optimization OFF"
            RateOptimizationToolStripMenuItem.Text = "Rate Optimization OFF"
            mRateOptimization = False
            cbxRatesDistances.Visible = True
            cbxRatesDistances.Checked = True
            btnRateOptimization.BackColor = Color.WhiteSmoke
            ' When switching off, the rates label and color follow mMaxMatch: 999 gives
            ' Rates0/red, 4 or 5 gives Rates>, 6 or 7 gives Rates</yellow, and 8 gives Rates= with
            ' the color unchanged. Any other value leaves the label as it was, such as "Rates+".
            If mMaxMatch = 999 Then
                lblRates.Text = "Rates0"
                cbxRatesDistances.BackColor = Color.Red
            End If
            If mMaxMatch = 4 Or mMaxMatch = 5 Then
                lblRates.Text = "Rates>"
                cbxRatesDistances.BackColor = Background_Color_Green_or_Cyan
            End If
            If mMaxMatch = 6 Or mMaxMatch = 7 Then
                lblRates.Text = "Rates<"
                cbxRatesDistances.BackColor = Color.Yellow
            End If
            If mMaxMatch = 8 Then
                lblRates.Text = "Rates="
            End If
            tsCurrentSolutionText("Msg", "                                                  Msg: Rate Optimization is turned OFF")

        End If

    End Sub

#End Region

#Region "Item Master Details"

    ''' <summary>
    ''' Unchecking resets the item master state and the rates indicators. Checking reads the item
    ''' master XML file and turns the feature on only if the file exists and has at least one row.
    ''' </summary>
    Private Sub cbxItemMaster_CheckedChanged(sender As Object, e As EventArgs) _
        Handles cbxItemMaster.CheckedChanged


        If cbxItemMaster.Checked = False Then
            GetItemMasterON = False
            lstbxMasterData.Items.Clear()
            cbxRatesDistances.BackColor = Color.Silver
            cbxRatesDistances.Checked = False
            lblRates.Text = "Rt$/Dst"

            lblDataAvailable.Text = "..."
            cbxItemMaster.Text = "Item Master OFF"
        Else
            If My.Computer.FileSystem.FileExists(strItemMasterDataFile) Then

                Dim Sheet1DataTable1 As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
                Sheet1DataTable1.ReadXml(strItemMasterDataFile)

                ' With rows present, GetItemMasterON is set and the available count is shown, for
                ' example "(12 available)".
                If Sheet1DataTable1.Count > 0 Then
                    GetItemMasterON = True
                    lstbxMasterData.Items.Clear()
                    lstbxMasterData.Items.Add("Press 'List' to view.")
                    lblDataAvailable.Text = "(" + Sheet1DataTable1.Count.ToString _
                            + " available)"

                    lblRates.Text = "Item*"
                    cbxRatesDistances.Checked = True
                    cbxRatesDistances.BackColor = Background_Color_Green_or_Cyan
                    cbxItemMaster.Text = "Item Master ON"
                Else
                    ' An existing but empty file shows "(0 available)" and a yellow indicator.
                    ' GetItemMasterON is left unchanged and the checkbox stays checked.
                    lblDataAvailable.Text = "(" + Sheet1DataTable1.Count.ToString _
                            + " available)"

                    lblRates.Text = "Item/0"
                    cbxRatesDistances.BackColor = Color.Yellow
                    cbxItemMaster.Text = "Item Master"

                End If

            Else
                ' If the file is missing, only the checkbox text changes, and the checkbox stays
                ' checked.
                cbxItemMaster.Text = "Item Master"
            End If
        End If
    End Sub

#End Region

#Region "TBDMenuItems"

    Private Sub TBDToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

#End Region

End Class
