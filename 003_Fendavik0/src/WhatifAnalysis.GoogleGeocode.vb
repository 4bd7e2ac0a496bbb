' Drives a two-step batch geocoding workflow against the Google Geocoding web service, for typed
' addresses and for the site list. The Geocode button builds one request URL from the address
' boxes, a TestN preset or up to intStopCount ungeocoded SiteLocation rows, writes it to
' c:/LSTemp/MapFile.html and passes that path to RunMaps. The Batch button then scans the saved
' c:/LSTemp/json.json token by token, lists each stop, writes matching coordinates back into
' SiteLocation and sends a report. The shared strCount array carries each site's Match/No Match
' state between the steps, and button colours show which step is next.
Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds a single URL holding every address to geocode and stores it as the only content of
    ''' MapFile.html. The user is then expected to save the response as json.json for the Batch
    ''' button, which turns green here to mark it as the next step.
    ''' </summary>
    Private Sub btnGoogleGeocode_Click(sender As System.Object, e As System.EventArgs) Handles btnGoogleGeocode.Click
        'Assemble & Execute Google call that returns JSON format of Geocode file

        Dim strGoogleGeocodeCall As String
        Dim strGoogleGeocodeCallReturn As String
        Dim strAddress As String
        Dim strStreetAddress0 As String
        Dim strKey As String
        Dim strBrowserCall As String
        ' Folder and file name must match the ones btnGeocodeList_Click passes to ReadGeocodeFile,
        ' because that is where the response is read back.
        Dim strJSONCOnversionFileName As String = "json.json"
        Dim strCurrentFileFolder As String = "c:/LSTemp/"

        ' Set before any check, so it stays True even when no addresses are found and the method
        ' exits early.
        GoogleGeocode = True

        'Ensure only 1 Geocache file exists
        If My.Computer.FileSystem.FileExists(strCurrentFileFolder & strJSONCOnversionFileName) Then
            ' Removing the previous response means the Batch step cannot parse stale results from
            ' an earlier request.
            My.Computer.FileSystem.DeleteFile(strCurrentFileFolder & strJSONCOnversionFileName)
        End If

        strGoogleGeocodeCall = "https://maps.googleapis.com/maps/api/geocode/json?"

        'Create Geocode address(s) string
        If txtGeocodeAddress.Text = "" Then
            ' An empty street box switches to batch mode: BuildGeocodeFile flags up to
            ' intStopCount ungeocoded sites and returns their address= segments, or an empty
            ' string when none remain.
            strStreetAddress0 = BuildGeocodeFile()
        ElseIf txtGeocodeAddress.Text = "Test1" Then
            ' Each TestN entry supplies a fixed list of N address= segments, each ending in a
            ' comma, for exercising the multi-stop parser without touching the site table.
            strStreetAddress0 = "address=1600+Amphitheatre+Parkway,+Mountain+View,+CA"
        ElseIf txtGeocodeAddress.Text = "Test2" Then
            strStreetAddress0 = "address=1600+Amphitheatre+Parkway,+Mountain+View,+CA,address=100+Sample+Road,+Springdale,+VA,"
        ElseIf txtGeocodeAddress.Text = "Test3" Then
            strStreetAddress0 = "address=1600+Amphitheatre+Parkway,+Mountain+View,+CA,address=100+Sample+Road,+Springdale,+VA,address=200+Example+Boulevard,+Fairview,+ND,"
        ElseIf txtGeocodeAddress.Text = "Test4" Then
            strStreetAddress0 = "address=1600+Amphitheatre+Parkway,+Mountain+View,+CA,address=100+Sample+Road,+Springdale,+VA,address=200+Example+Boulevard,+Fairview,+ND,address=300+Demo+Lane,+Riverton,+TN,"
        ElseIf txtGeocodeAddress.Text = "Test5" Then
            strStreetAddress0 = "address=1600+Amphitheatre+Parkway,+Mountain+View,+CA,address=100+Sample+Road,+Springdale,+VA,address=200+Example+Boulevard,+Fairview,+ND,address=300+Demo+Lane,+Riverton,+TN,address=400+Test+Way,+Lakeside,+MO,"
        ElseIf txtGeocodeAddress.Text = "Test6" Then
            strStreetAddress0 = "address=1600+Amphitheatre+Parkway,+Mountain+View,+CA,address=100+Sample+Road,+Springdale,+VA,address=200+Example+Boulevard,+Fairview,+ND,address=300+Demo+Lane,+Riverton,+TN,address=400+Test+Way,+Lakeside,+MO,address=500+Placeholder+Court,+Hillcrest,+IA,"
        ElseIf txtGeocodeAddress.Text = "Test7" Then
            strStreetAddress0 = "address=1600+Amphitheatre+Parkway,+Mountain+View,+CA,address=100+Sample+Road,+Springdale,+VA,address=200+Example+Boulevard,+Fairview,+ND,address=300+Demo+Lane,+Riverton,+TN,address=400+Test+Way,+Lakeside,+MO,address=500+Placeholder+Court,+Hillcrest,+IA,address=600+Mock+Terrace,+Brookfield,+WY,"
        Else
            ' Any other text is treated as one street address, with city and state taken from
            ' their boxes; street S, city C and state T give address=S,+C,+T, with spaces inside
            ' the boxes left as typed.
            strStreetAddress0 = "address=" & txtGeocodeAddress.Text & ",+" & txtGeocodeCity.Text & ",+" & txtGeocodeState.Text & ","
        End If

        'Note: space characters have to be replaced with + characters in addresses

        If strStreetAddress0 = "" Then
            MessageBox.Show("Correct Address(s) or Use Alternative Geocode Data Base.", "No more Geocode matches can be found.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        strKey = "&key=YOUR_GOOGLE_API_KEY"

        ' Endpoint, address segments and key parameter are joined with no separator; the endpoint
        ' already ends in ? so the first segment starts the query string.
        strGoogleGeocodeCallReturn = strGoogleGeocodeCall & strStreetAddress0 & strKey      'Geocode Data base

        strBrowserCall = "https://maps.googleapis.com/maps/api/geocode/json?address=1600+Amphitheatre+Parkway,+Mountain+View,+CA&key=YOUR_GOOGLE_API_KEY"

        strAddress = strGoogleGeocodeCallReturn         'Geocode Data base
        strBrowserCall = strAddress

        ' Copying a template and then deleting it leaves a fresh MapFile.html holding only the
        ' URL. Append mode adds nothing, because the file was just deleted. If no source file
        ' exists, the URL alone makes the new file.
        With My.Computer.FileSystem
            Dim strFileCreate As String = strCurrentFileFolder & "MapFile.html"

            If .FileExists(strFileCreate) Then
                .DeleteFile(strFileCreate)
                .WriteAllText(strFileCreate, strAddress, True)
            ' Template locations are probed in order, first the Program Files (x86) folder and
            ' then Program Files combined with FilePathFolder, then strInstallFolder; the first
            ' one found is used.
            ElseIf .FileExists("C:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/MapFile.html") Then
                .CopyFile("C:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/MapFile.html", strFileCreate)
                .DeleteFile(strFileCreate)
                .WriteAllText(strFileCreate, strAddress, True)
            ElseIf .FileExists("C:/Program Files/Lanlerix" & FilePathFolder & "Data/MapFile.html") Then
                .CopyFile("C:/Program Files/Lanlerix" & FilePathFolder & "Data/MapFile.html", strFileCreate)
                .DeleteFile(strFileCreate)
                .WriteAllText(strFileCreate, strAddress, True)
            ' The check names Mapfile.html and the copy names MapFile.html; Windows paths ignore
            ' case, so both refer to the same file.
            ElseIf .FileExists(strInstallFolder & "Data/Mapfile.html") Then
                .CopyFile(strInstallFolder & "Data/MapFile.html", strFileCreate)
                .DeleteFile(strFileCreate)
                .WriteAllText(strFileCreate, strAddress, True)
            Else
                .WriteAllText(strFileCreate, strAddress, True)
            End If

        End With

        ' RunMaps receives the path of the file holding the URL, not the URL itself.
        RunMaps(strCurrentFileFolder & "MapFile.html")  'Geocode Data Base

        ' Green marks Batch as the next step and black marks Geocode as done; btnGeocodeList_Click
        ' swaps the colours back after parsing.
        btnBatchGeocode.ForeColor = Color.Green
        btnGoogleGeocode.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Second step of the workflow: parses the saved response from the same c:/LSTemp folder.
    ''' ReadGeocodeFile writes the coordinates into the form's text boxes itself and also returns
    ''' them through the two ByRef strings.
    ''' </summary>
    Private Sub btnGeocodeList_Click(sender As System.Object, e As System.EventArgs) Handles btnBatchGeocode.Click
        'Uses the JSON file retrieved from Google and extracts the lat/long for each stop entered

        Dim strJSONCOnversionFileName As String = "json.json"
        Dim strCurrentFileFolder As String = "c:/LSTemp/"
        Dim txtGeocodeLat As String = ""
        Dim txtGeocodeLong As String = ""

        'Read stop count & delivery date from display of Geocoding File
        ReadGeocodeFile(strCurrentFileFolder, strJSONCOnversionFileName, txtGeocodeLat, txtGeocodeLong)

        ' Swapping the colours back marks Geocode as next, so each batch of sites takes one
        ' Geocode click and one Batch click.
        btnBatchGeocode.ForeColor = Color.Black
        btnGoogleGeocode.ForeColor = Color.Green

    End Sub

    ''' <summary>
    ''' Returns the concatenated address= segments for the next batch of sites that still lack
    ''' coordinates, at most intStopCount per call, and flags each one in strCount so it is not
    ''' requested again. Example with intStopCount = 5 and eight eligible unmapped rows: the first
    ''' five are returned and flagged, the serial counter reaches 6, and the last three are left
    ''' unflagged for the next call.
    ''' </summary>
    Private Function BuildGeocodeFile() As String
        'Read through the SiteLocation Table and compose a list of sites without geocodes
        'The list returned is in turn used by the Google Geocode function
        Dim TableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim Table As New Database1DataSet.SiteLocationDataTable
        Dim intDKSerNumber As Integer
        Dim i As Integer
        Dim intReturn As Integer
        Dim strStreetAddress As String
        Dim Row As Database1DataSet.SiteLocationRow
        Dim strCity As String
        Dim strState As String
        Dim strZipCode As String
        Dim strReturn As String = ""

        'Load unmapped Dealerships
        intDKSerNumber = 1
        TableAdapter.Fill(Table)
        ' i counts only category 32/33 rows in table order and is the row's index into strCount;
        ' UpdateGeocodeFile counts the same way, so both methods must filter identically for the
        ' indexes to line up.
        i = 0
        For Each Row In Table.Rows
            intReturn = ReadSiteCategory(Row.SiteCategories, "SiteCategories")

            'Dealer=32
            If ((intReturn = 32) Or (intReturn = 33)) Then
                i = i + 1

                'Indicates no Geocode match and therefore keep on file update list
                If ((Row.Latitude = "000000" Or Row.Latitude = "0000000") And strCount(i, 0) <> "No Match") Then
                    ' Past the batch limit the row is counted but neither flagged nor added,
                    ' leaving it for the next Geocode click.
                    If intDKSerNumber > intStopCount Then
                        intDKSerNumber += 1
                    Else
                        'When a Google match is made, the strCount variable is updated with an entry of "Match"
                        'When blank it tells the Google code to try to geocode that entry
                        'When "No Match", the Google code should not try to Geocode that entry
                        strCount(i, 0) = "No Match"
                        ' The flag is set before any response exists, so a site the service cannot
                        ' resolve stays No Match; UpdateGeocodeFile replaces it with Match only
                        ' for sites it finds.
                        intDKSerNumber += 1

                        ' When Address holds one of these movement keywords rather than a street,
                        ' AddSiteName4 supplies the street instead; UpdateGeocodeFile also tries
                        ' AddSiteName4 when matching results.
                        If Row.Address = "Delivery" Or Row.Address = "Pickup" Or Row.Address = "Backhaul" Or Row.Address = "Transfer" Or
                               Row.Address = "Dispatch" Or Row.Address = "CPU" Or Row.Address = "No Route" Or Row.Address = "None" Then
                            strStreetAddress = Row.AddSiteName4
                        Else
                            strStreetAddress = Row.Address
                        End If
                        strCity = Row.City
                        strState = Row.State
                        strZipCode = Row.ZipCode

                        ' Each site adds one segment ending in a comma: street A, city B, state C
                        ' and zip D give address=A,+B,+C,+D, and segments are joined with no other
                        ' separator.
                        strReturn = strReturn & "address=" & strStreetAddress & ",+" & strCity & ",+" & strState & ",+" & strZipCode & ","

                    End If

                End If

            End If
            ' Updated on every row, whether or not the row qualifies.
            Label19.Text = CStr(intDKSerNumber)

        Next Row

        ' Empty when no eligible row is left, which the caller reports as no more matches.
        Return strReturn

    End Function

    ''' <summary>
    ''' Both geocode buttons show the same step list on hover, including the save location that
    ''' ReadGeocodeFile reads.
    ''' </summary>
    Private Sub btnGoogleGeocode_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnGoogleGeocode.MouseHover, btnBatchGeocode.MouseHover
        lblGeocodingInstructions.Text = "Batch Geocoding (max 5 Sites at a time)" & vbCrLf & vbCrLf &
                "1   Enter Street Address at left or" & vbCrLf &
                "      Geocode ungeocoded sites in the" & vbCrLf &
                "      Customer/Stop File" & vbCrLf &
                "2   Click 'Geocode' below" & vbCrLf &
                "3   Click 'Save' C:/LSTemp/json.json" & vbCrLf &
                "4   'Close' Json file when prompted" & vbCrLf &
                "5   Click 'Batch' below" & vbCrLf &
                "6   Repeat Steps 2-5 until done."
    End Sub

    ''' <summary>
    ''' Scans the saved response as a sequence of double-quoted tokens rather than parsing it as
    ''' JSON, filling one slot per stop, index 1 to intStopCount, with address parts and
    ''' coordinates. Each stop is listed in lbxGeocodeData, then all arrays go to UpdateGeocodeFile
    ''' and the collected lines to Reports; a missing file yields only the No Matching Address line.
    ''' </summary>
    Private Sub ReadGeocodeFile(ByVal CurrentFileFolder As String, ByVal CurrentFileName As String, ByRef txtGeocodeLat As String, ByRef txtGeocodeLong As String)

        ' Scratch slots for the row being built: 0 short name, 7 long name, 1 to 6 the listed
        ' columns, 8 country.
        Dim GeoCodeText(9) As String            'Used to store city, state, country, etc

        Dim strLine As System.String
        Dim strRow As System.String
        Dim strFieldName As String
        ' Sized intStopCount, these arrays have indexes 0 to intStopCount; slot 0 is never filled
        ' because stops start at 1.
        Dim strLatitude(intStopCount) As String
        Dim strLongitude(intStopCount) As String
        Dim strShortAddress(intStopCount) As String
        Dim strLongAddress(intStopCount) As String
        Dim strCity(intStopCount) As String
        Dim strState(intStopCount) As String
        Dim strPostalCode(intStopCount) As String
        Dim strCountry(intStopCount) As String
        ' intAddressFlag turns on once address_components is seen, intLatLongFlag once a location
        ' value has been taken, and intNoMatchFlag ends the token scan for the current stop.
        Dim intAddressFlag As Integer
        Dim intLatLongFlag As Integer
        Dim intNoMatchFlag As Integer
        Dim intSiteNameLength As Integer
        Dim intClosingBracketPosition As Integer
        Dim intQuoteLength As Integer
        Dim TableAdapter As New Database1DataSetTableAdapters.RatesTableAdapter
        Dim Table As New Database1DataSet.RatesDataTable
        Dim intRowCount As Integer
        Dim intStopCounter As Integer
        Dim strGeocodeData As String
        Dim intIndex As Integer

        'Initialize Variables
        intNoMatchFlag = 0
        intLatLongFlag = 0
        intStopCounter = 0

        TableAdapter.Fill(Table)
        Table.BeginLoadData()
        intRowCount = Table.Count


        'Load the geocode file into a string
        CurrentFileName = CurrentFileFolder & CurrentFileName

        ' strFieldName always holds the previous token, so testing it asks which label the current
        ' token follows; it is not reset between stops.
        strFieldName = ""
        If My.Computer.FileSystem.FileExists(CurrentFileName) Then
            strGeocodeData = My.Computer.FileSystem.ReadAllText(CurrentFileName)    'Temporary load of altered JSON file
            GeoCodeText(0) = ""
            GeoCodeText(1) = ""
            GeoCodeText(2) = ""
            GeoCodeText(3) = ""
            GeoCodeText(4) = ""
            GeoCodeText(5) = ""
            GeoCodeText(6) = ""
            GeoCodeText(7) = ""
            GeoCodeText(8) = ""
            GeoCodeText(9) = ""
            ' Header widths 30/20/15/15/15/15 match the PadRight widths of each data row below,
            ' keeping the columns aligned.
            lbxGeocodeData.Items.Add("ADDRESS".PadRight(30) & "CITY".PadRight(20) & "STATE".PadRight(15) &
                    "POSTAL CODE".PadRight(15) & "LATITUDE".PadRight(15) & "LONGITUDE".PadRight(15) & vbCrLf)

            ' Each stop consumes the front of strGeocodeData, so stop n reads the text left after
            ' the token that ended stop n-1.
            For intStopCounter = 1 To intStopCount
                ' Flags and coordinates are reset for each stop; city, state, country and postal
                ' code start empty because the arrays are new on each call.
                intAddressFlag = 0
                intNoMatchFlag = 0
                intLatLongFlag = 0
                strLatitude(intStopCounter) = ""
                strLongitude(intStopCounter) = ""
                ' Counts tokens read for this stop, for the cap further down.
                intIndex = 1

                Do
                    If strGeocodeData = "" Then Exit Do 'When no more geocode data from Google exit loop
                    'Take a chunk of the temporary Geocode file from the beginning until closing quotation mark is found
                    intClosingBracketPosition = (strGeocodeData.IndexOf(""""c))
                    ' Token example: with data beginning with two spaces then "lat" : 4, the first
                    ' quote is at 2, the closing quote 3 characters later, the token is lat, and
                    ' cutting at 2+3+2 = 7 leaves the text just after the closing quote.
                    intSiteNameLength = (strGeocodeData.Substring(intClosingBracketPosition + 1).IndexOf(""""c))
                    intQuoteLength = intClosingBracketPosition - intSiteNameLength

                    ' A position of 0 also ends the stop here, with the no-match flag set.
                    If intClosingBracketPosition <= 0 Then          'See if there is a closing quote in the remainder of GeocodeTextFile, if not exit loop
                        intNoMatchFlag = 1
                        Exit Do
                    End If

                    'Extract data enclosed between quotation marks
                    strLine = strGeocodeData.Substring((intClosingBracketPosition + 1)).Remove(intSiteNameLength)
                    strGeocodeData = strGeocodeData.Substring((intClosingBracketPosition + intSiteNameLength) + 2)
                    ' Any token containing status ends the current stop; the value after it
                    ' becomes the first token read for the next stop.
                    If strLine.Contains("status") Then Exit Do  'The end of each stop set is marked by the inclusion of the word "status" before "closing bracket"

                    'Look for the first indication of a match, Lat is stored in strLatitude(intSite)
                    If (strLine.Contains("latitude") Or strLine = "lat") And intNoMatchFlag = 0 And intLatLongFlag = 1 Then
                        strGeocodeData = strGeocodeData.Substring(3)
                        strRow = strGeocodeData.Remove(10)
                        If strRow.Contains(",") Then strRow = strRow.Remove(strRow.IndexOf(","))
                        strLatitude(intStopCounter) = strRow
                        intNoMatchFlag = 0
                    End If

                    'Look for the second indication of a match, Long is stored in strLongitude(intSite) and intNoMatchFlag = 1 which signifies match is complete
                    If (strLine.Contains("longitude") Or strLine = "lng") And intNoMatchFlag = 0 And intLatLongFlag = 1 Then
                        strGeocodeData = strGeocodeData.Substring(3)
                        strRow = strGeocodeData.Remove(10)
                        If strRow.Contains(",") Then strRow = strRow.Remove(strRow.IndexOf(","))
                        strLongitude(intStopCounter) = strRow
                        intNoMatchFlag = 1
                    End If

                    ' Location capture below waits for this flag, so a location token seen before
                    ' address_components is ignored.
                    If strLine.Contains("address_components") Then intAddressFlag = 1

                    ' These store the value that follows a long_name or short_name label; the type
                    ' checks below use the names stored most recently, so a component's names must
                    ' precede its type tokens.
                    If strFieldName = "long_name" Then GeoCodeText(7) = strLine
                    If strFieldName = "short_name" Then GeoCodeText(0) = strLine

                    'Update Long Address
                    If strFieldName = "street_number" Then
                        strShortAddress(intStopCounter) = GeoCodeText(0)
                        strLongAddress(intStopCounter) = GeoCodeText(7)
                    End If

                    If strFieldName = "route" Then
                        strShortAddress(intStopCounter) = strShortAddress(intStopCounter) & " " & GeoCodeText(0)
                        strLongAddress(intStopCounter) = strLongAddress(intStopCounter) & " " & GeoCodeText(7)
                    End If

                    ' City, state, country and postal code keep only the first value seen for the
                    ' stop, so later components of the same type do not overwrite it.
                    If strFieldName = "locality" Then
                        If strCity(intStopCounter) = "" Then
                            strCity(intStopCounter) = GeoCodeText(0)
                        End If
                    End If

                    If strFieldName = "administrative_area_level_1" Then
                        If strState(intStopCounter) = "" Then
                            strState(intStopCounter) = GeoCodeText(0)
                        End If
                    End If

                    If strFieldName = "country" Then
                        If strCountry(intStopCounter) = "" Then
                            strCountry(intStopCounter) = GeoCodeText(0)
                        End If
                    End If

                    If strFieldName = "postal_code" Then
                        If strPostalCode(intStopCounter) = "" Then
                            strPostalCode(intStopCounter) = GeoCodeText(0)
                        End If
                    End If

                    'Obtain Lat Long if geolocation exists
                    If intAddressFlag = 1 And strLatitude(intStopCounter) = "" And strLongitude(intStopCounter) = "" Then
                        ' The current token is the one after location. Latitude uses the
                        ' skip-three, keep-ten rule; longitude starts eight characters past the
                        ' next quote, stepping over the quoted lng label, space, colon and space,
                        ' and is cut at the next comma.
                        If strFieldName = "location" Then
                            intLatLongFlag = 1
                            strGeocodeData = strGeocodeData.Substring(3)
                            strRow = strGeocodeData.Remove(10)
                            If strRow.Contains(",") Then strRow = strRow.Remove(strRow.IndexOf(","))
                            strLatitude(intStopCounter) = strRow

                            intClosingBracketPosition = (strGeocodeData.IndexOf(""""c))
                            strRow = strGeocodeData.Substring(intClosingBracketPosition + 8)
                            If strRow.Contains(",") Then strRow = strRow.Remove(strRow.IndexOf(","))
                            strLongitude(intStopCounter) = strRow
                        End If
                    End If

                    'Read each character in GeoCodeTextFile until "location" is reached and obtain the next lat/long on line
                    strFieldName = strLine

                    'Look for the "access_points" label and exit loop
                    If intAddressFlag = 1 And strLine = "access_points" Then Exit Do
                    ' The flag means either no quote was left or the longitude was just read;
                    ' access_points after address_components also ends the stop.
                    If intNoMatchFlag = 1 Then Exit Do


                    intIndex += 1
                    ' Hard cap of one million tokens per stop, so the scan ends even if no end
                    ' marker appears.
                    If intIndex > 1000000 Then Exit Do


                Loop
                'Compile data for each stop
                If (strLatitude(intStopCounter) <> "" And strLongitude(intStopCounter) <> "") Or intClosingBracketPosition >= 0 Then
                    ' Reached when both coordinates were found or a quote was still found; a
                    ' missing coordinate gives a NO_MATCH row only for stop 1, so a batch shows a
                    ' single no-match line.
                    If strLatitude(intStopCounter) = "" Or String.IsNullOrEmpty(strLongitude(intStopCounter)) Then

                        If intStopCounter = 1 Then
                            GeoCodeText(1) = "NO_MATCH"
                            GeoCodeText(2) = ""
                            GeoCodeText(3) = ""
                            GeoCodeText(4) = ""
                            GeoCodeText(5) = ""
                            GeoCodeText(6) = ""
                            GeoCodeText(7) = ""
                            GeoCodeText(8) = ""
                            lbxGeocodeData.Items.Add(GeoCodeText(1).PadRight(30) & GeoCodeText(2).PadRight(20) & GeoCodeText(3).PadRight(15) &
                                    GeoCodeText(4).PadRight(15) & GeoCodeText(5).PadRight(15) & GeoCodeText(6).PadRight(15) & vbCrLf)
                        End If
                    Else
                        ' Batch mode: each stop with a short address gets a list row, while a stop
                        ' without one clears the scratch slots and adds nothing.
                        If txtGeocodeAddress.Text = "" Then
                            If Not String.IsNullOrEmpty(strShortAddress(intStopCounter)) Then
                                GeoCodeText(1) = strShortAddress(intStopCounter)
                                ' Addresses over 28 characters are cut to 28 and marked with
                                ' Chr(164); a 35-character address becomes 29 characters and still
                                ' fits the 30-wide column.
                                If GeoCodeText(1).Length > 28 Then GeoCodeText(1) = GeoCodeText(1).Remove(28) & Chr(164)
                                If Not String.IsNullOrEmpty(strCity(intStopCounter)) Then GeoCodeText(2) = strCity(intStopCounter) Else GeoCodeText(2) = ""
                                If Not String.IsNullOrEmpty(strState(intStopCounter)) Then GeoCodeText(3) = strState(intStopCounter) Else GeoCodeText(3) = ""
                                If Not String.IsNullOrEmpty(strPostalCode(intStopCounter)) Then GeoCodeText(4) = strPostalCode(intStopCounter) Else GeoCodeText(4) = ""
                                If Not String.IsNullOrEmpty(strLatitude(intStopCounter)) Then GeoCodeText(5) = strLatitude(intStopCounter) Else GeoCodeText(5) = ""
                                If Not String.IsNullOrEmpty(strLongitude(intStopCounter)) Then GeoCodeText(6) = strLongitude(intStopCounter) Else GeoCodeText(6) = ""
                                If Not String.IsNullOrEmpty(strCountry(intStopCounter)) Then GeoCodeText(8) = strCountry(intStopCounter) Else GeoCodeText(8) = ""
                                lbxGeocodeData.Items.Add(GeoCodeText(1).PadRight(30) & GeoCodeText(2).PadRight(20) & GeoCodeText(3).PadRight(15) &
                                        GeoCodeText(4).PadRight(15) & GeoCodeText(5).PadRight(15) & GeoCodeText(6).PadRight(15) & vbCrLf)
                            Else
                                GeoCodeText(1) = ""
                                GeoCodeText(2) = ""
                                GeoCodeText(3) = ""
                                GeoCodeText(4) = ""
                                GeoCodeText(5) = ""
                                GeoCodeText(6) = ""
                                GeoCodeText(8) = ""
                            End If
                        Else
                            ' With a typed address the result also fills the text boxes; since the
                            ' address box is overwritten with the result, later stops in this call
                            ' also take this branch.
                            GeoCodeText(1) = strShortAddress(intStopCounter)
                            If Not String.IsNullOrEmpty(GeoCodeText(1)) Then
                                If GeoCodeText(1).Length > 28 Then GeoCodeText(1) = GeoCodeText(1).Remove(28) & Chr(164)
                                If Not String.IsNullOrEmpty(strCity(intStopCounter)) Then GeoCodeText(2) = strCity(intStopCounter) Else GeoCodeText(2) = ""
                                If Not String.IsNullOrEmpty(strState(intStopCounter)) Then GeoCodeText(3) = strState(intStopCounter) Else GeoCodeText(3) = ""
                                If Not String.IsNullOrEmpty(strPostalCode(intStopCounter)) Then GeoCodeText(4) = strPostalCode(intStopCounter) Else GeoCodeText(4) = ""
                                If Not String.IsNullOrEmpty(strLatitude(intStopCounter)) Then GeoCodeText(5) = strLatitude(intStopCounter) Else GeoCodeText(5) = ""
                                If Not String.IsNullOrEmpty(strLongitude(intStopCounter)) Then GeoCodeText(6) = strLongitude(intStopCounter) Else GeoCodeText(6) = ""
                                If Not String.IsNullOrEmpty(strCountry(intStopCounter)) Then GeoCodeText(8) = strCountry(intStopCounter) Else GeoCodeText(8) = ""
                                lbxGeocodeData.Items.Add(GeoCodeText(1).PadRight(30) & GeoCodeText(2).PadRight(20) & GeoCodeText(3).PadRight(15) &
                                        GeoCodeText(4).PadRight(15) & GeoCodeText(5).PadRight(15) & GeoCodeText(6).PadRight(15) & vbCrLf)

                                'Update data in display
                                txtGeocodeLat = GeoCodeText(5)  'Set Latitude
                                txtGeocodeLong = GeoCodeText(6) 'Set longitude
                                txtGeocodeLatitude.Text = txtGeocodeLat
                                txtGeocodeLongitude.Text = txtGeocodeLong
                                txtGeocodeAddress.Text = GeoCodeText(1)
                                txtGeocodeCity.Text = GeoCodeText(2)
                                txtGeocodeState.Text = GeoCodeText(3)
                                txtGeocodePostalCode.Text = GeoCodeText(4)
                            End If
                        End If

                    End If
                Else        'No more geocode matches
                    ' Reaching this branch means no coordinates and no quote left, so no later
                    ' stop can match and the stop loop ends.
                    If intClosingBracketPosition < 0 Then Exit For
                End If


                ' Each processed stop adds one line of seven fields joined by chrSeparator; this
                ' method only appends to strStreetAddressGeocodeFile, and a stop ended by Exit For
                ' adds no line.
                strStreetAddressGeocodeFile = strStreetAddressGeocodeFile & strShortAddress(intStopCounter) & chrSeparator & strCity(intStopCounter) &
                        chrSeparator & strState(intStopCounter) & chrSeparator & strPostalCode(intStopCounter) & chrSeparator & strCountry(intStopCounter) &
                        chrSeparator & strLatitude(intStopCounter) & chrSeparator & strLongitude(intStopCounter) & vbCrLf
            Next intStopCounter

            ' All stops are passed at once; UpdateGeocodeFile pairs them with site rows by address
            ' text, not by position.
            UpdateGeocodeFile(strShortAddress, strCity, strState, strPostalCode, strLatitude, strLongitude, strLongAddress, strCountry)
            Reports("GeocodeFile.txt", strStreetAddressGeocodeFile)

            'Update address data in text box
            If txtGeocodeAddress.Text = "" And GeoCodeText(1) <> "" Then
                txtGeocodeAddress.Text = GeoCodeText(1)
                txtGeocodeLat = GeoCodeText(5)  'Set Latitude
                txtGeocodeLong = GeoCodeText(6) 'Set longitude
                txtGeocodeLatitude.Text = txtGeocodeLat
                txtGeocodeLongitude.Text = txtGeocodeLong
                txtGeocodeAddress.Text = GeoCodeText(1)
                txtGeocodeCity.Text = GeoCodeText(2)
                txtGeocodeState.Text = GeoCodeText(3)
                txtGeocodePostalCode.Text = GeoCodeText(4)

            End If

        Else
            ' Only a missing file clears the list; when the file exists, rows are added below
            ' whatever the list already holds.
            lbxGeocodeData.Items.Clear()
            lbxGeocodeData.Items.Add("No Matching Address")
        End If

    End Sub

    ''' <summary>
    ''' Writes coordinates from the parsed stops into SiteLocation rows that are still ungeocoded,
    ''' choosing the stop by address text. Matched rows have strCount set to Match, and unmatched
    ''' rows keep the No Match set by BuildGeocodeFile.
    ''' </summary>
    Private Sub UpdateGeocodeFile(ByVal strAddress() As String, ByVal strCity() As String, ByVal strState() As String,
                                  ByVal strZip() As String, ByVal strLatitude() As String, ByVal strLongitude() As String,
                                  ByVal strLongAddress() As String, ByVal strCountry() As String)
        'Updates the SiteLocation Database
        Dim TableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim Table As New Database1DataSet.SiteLocationDataTable
        Dim Row As Database1DataSet.SiteLocationRow
        Dim i As Integer
        Dim intReturn As Integer
        Dim blUpdated As Boolean = False

        Dim intGeocodeIndex As Integer
        Dim blMatch As Boolean = False
        Dim strSearch As String = ""

        'Load unmapped Dealerships
        TableAdapter.Fill(Table)
        ' Counting category 32/33 rows the same way as BuildGeocodeFile makes strCount(i, 0) refer
        ' to the same site, which relies on Fill returning the rows in the same order.
        i = 0
        For Each Row In Table.Rows
            intReturn = ReadSiteCategory(Row.SiteCategories, "SiteCategories")


            'Dealer=32
            If ((intReturn = 32) Or (intReturn = 33)) Then
                i = i + 1

                ' Rows that already have coordinates are skipped, so coordinates written by an
                ' earlier batch are never replaced here.
                If Row.Latitude = "000000" Or Row.Latitude = "0000000" Then
                    blMatch = False

                    'First look for matches using strStreetAddress without removing the 'N', etc
                    For intGeocodeIndex = 1 To intStopCount
                        ' The first stop whose short or long address equals Address or
                        ' AddSiteName4 wins. And binds tighter than Or, so each field is tested
                        ' only when non-empty; VB compares Nothing equal to an empty string, and
                        ' stops without an address leave their slots Nothing.
                        If Row.Address <> "" And (Row.Address = strAddress(intGeocodeIndex) Or Row.Address = strLongAddress(intGeocodeIndex)) Or
                                Row.AddSiteName4 <> "" And (Row.AddSiteName4 = strAddress(intGeocodeIndex) Or Row.AddSiteName4 = strLongAddress(intGeocodeIndex)) Then
                            strCount(i, 0) = "Match"
                            Row.Latitude = strLatitude(intGeocodeIndex)
                            Row.Longitude = strLongitude(intGeocodeIndex)
                            blMatch = True
                            blUpdated = True
                            Exit For
                        End If
                    Next intGeocodeIndex

                    'Remove the 'N', etc at end of street address and re-look for any matches in strStreetAddress
                    If blMatch = False Then
                        ' Fallback uses AddSiteName4 only: the first directional word found, in
                        ' the order S, South, E, East, N, North, W, West, is removed and the two
                        ' sides are joined with one space. For 12 N Elm the match is at index 2,
                        ' Remove(2) leaves 12, the text from index 5 is Elm, giving 12 Elm.
                        strSearch = ""
                        If Not String.IsNullOrEmpty(Row.AddSiteName4) Then
                            If (Row.AddSiteName4.Contains(" S ")) Then
                                strSearch = Row.AddSiteName4.Remove(Row.AddSiteName4.IndexOf(" S "))
                                ' The length test skips the join when the directional word ends
                                ' the text, leaving only the part before it.
                                If Row.AddSiteName4.Length > Row.AddSiteName4.IndexOf(" S ") + 3 Then strSearch = strSearch & " " & Row.AddSiteName4.Substring(Row.AddSiteName4.IndexOf(" S ") + 3)
                            ElseIf (Row.AddSiteName4.Contains(" South ")) Then
                                strSearch = Row.AddSiteName4.Remove(Row.AddSiteName4.IndexOf(" South "))
                                If Row.AddSiteName4.Length > Row.AddSiteName4.IndexOf(" South ") + 7 Then strSearch = strSearch & " " & Row.AddSiteName4.Substring(Row.AddSiteName4.IndexOf(" South ") + 7)
                            ElseIf (Row.AddSiteName4.Contains(" E ")) Then
                                strSearch = Row.AddSiteName4.Remove(Row.AddSiteName4.IndexOf(" E "))
                                If Row.AddSiteName4.Length > Row.AddSiteName4.IndexOf(" E ") + 3 Then strSearch = strSearch & " " & Row.AddSiteName4.Substring(Row.AddSiteName4.IndexOf(" E ") + 3)
                            ElseIf (Row.AddSiteName4.Contains(" East ")) Then
                                strSearch = Row.AddSiteName4.Remove(Row.AddSiteName4.IndexOf(" East "))
                                If Row.AddSiteName4.Length > Row.AddSiteName4.IndexOf(" East ") + 6 Then strSearch = strSearch & " " & Row.AddSiteName4.Substring(Row.AddSiteName4.IndexOf(" East ") + 6)
                            ElseIf (Row.AddSiteName4.Contains(" N ")) Then
                                strSearch = Row.AddSiteName4.Remove(Row.AddSiteName4.IndexOf(" N "))
                                If Row.AddSiteName4.Length > Row.AddSiteName4.IndexOf(" N ") + 3 Then strSearch = strSearch & " " & Row.AddSiteName4.Substring(Row.AddSiteName4.IndexOf(" N ") + 3)
                            ElseIf (Row.AddSiteName4.Contains(" North ")) Then
                                strSearch = Row.AddSiteName4.Remove(Row.AddSiteName4.IndexOf(" North "))
                                If Row.AddSiteName4.Length > Row.AddSiteName4.IndexOf(" North ") + 7 Then strSearch = strSearch & " " & Row.AddSiteName4.Substring(Row.AddSiteName4.IndexOf(" North ") + 7)
                            ElseIf (Row.AddSiteName4.Contains(" W ")) Then
                                strSearch = Row.AddSiteName4.Remove(Row.AddSiteName4.IndexOf(" W "))
                                If Row.AddSiteName4.Length > Row.AddSiteName4.IndexOf(" W ") + 3 Then strSearch = strSearch & " " & Row.AddSiteName4.Substring(Row.AddSiteName4.IndexOf(" W ") + 3)
                            ElseIf (Row.AddSiteName4.Contains(" West ")) Then
                                strSearch = Row.AddSiteName4.Remove(Row.AddSiteName4.IndexOf(" West "))
                                If Row.AddSiteName4.Length > Row.AddSiteName4.IndexOf(" West ") + 6 Then strSearch = strSearch & " " & Row.AddSiteName4.Substring(Row.AddSiteName4.IndexOf(" West ") + 6)
                            End If

                        End If

                        'Obtain geocode data from Google matching shortened strStreetAddress
                        For intGeocodeIndex = 1 To intStopCount
                            ' strSearch stays empty when AddSiteName4 is empty or holds no
                            ' directional word, and this guard then prevents any match.
                            If strSearch <> "" And (strSearch = strAddress(intGeocodeIndex) Or strSearch = strLongAddress(intGeocodeIndex)) Then
                                strCount(i, 0) = "Match"
                                Row.Latitude = strLatitude(intGeocodeIndex)
                                Row.Longitude = strLongitude(intGeocodeIndex)
                                blMatch = True
                                blUpdated = True
                                Exit For
                            End If
                        Next intGeocodeIndex

                    End If

                End If

            End If

        Next Row

        ' One Update call saves every changed row and is skipped when no row matched.
        If blUpdated = True Then TableAdapter.Update(Table)

    End Sub

End Class
