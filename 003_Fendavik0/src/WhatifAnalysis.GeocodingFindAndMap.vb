' Looks up a place from the geocoding search boxes and shows it on a Google Maps page.
' GeocodingFind searches the ZipLoc database table, or an XML sheet when that table is empty. It
' fills the detail text boxes with the first match at or after the shared intNext position, and it
' lists every match from that position onward in lbxGeocodeData through WriteGeocodeList. Repeated
' calls step forward through the matches, and the Previous button steps back. wbGeocodingMap reads
' the latitude and longitude boxes, joins WebHeaderInsert1, a marker script and the footer
' functions into one HTML page, writes it to disk and opens it; Reports writes report text into
' the same output folder.
Imports System.IO
Imports System.Math
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports System.IO.Directory
Imports System.IO.Path
Imports System.Xml
Imports System.Xml.Serialization
Imports Microsoft.VisualBasic.FileIO


Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Sets the ByRef test flag to True when it shows a row in the detail boxes and leaves it
    ''' unchanged otherwise. The search values come from the shared tempGeocoding fields, and the
    ''' current position comes from the shared intNext.
    ''' </summary>
    Private Sub GeocodingFind(ByRef test As Boolean)

        Dim zipCount As Integer

        ' The ZipLoc table is refilled from the database on every call, so any rows imported since
        ' the last search are seen.
        Dim zTableAdapter As Database1DataSetTableAdapters.ZipLocTableAdapter = New Database1DataSetTableAdapters.ZipLocTableAdapter
        Dim zDBTable As New Database1DataSet.ZipLocDataTable
        zTableAdapter.Fill(zDBTable)

        ' Rewrites the shared strFileName to the full path of the first install folder whose Data
        ' subfolder holds it. If no candidate exists, the name stays as it was and the later
        ' FileExists check tests it unchanged.
        If My.Computer.FileSystem.FileExists(FilePath_32bit & "Data\" & strFileName) Then
            strFileName = FilePath_32bit & "Data\" & strFileName
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & "Data\" & strFileName) Then
            strFileName = FilePath_64bit & "Data\" & strFileName
        ElseIf My.Computer.FileSystem.FileExists(FilePath_Folder & "Data\" & strFileName) Then
            strFileName = FilePath_Folder & "Data\" & strFileName
        End If


        ' The position advances before the search, so a repeated call starts one row past the last
        ' shown match. For example, a match shown at row 4 leaves intNext = 4, so the next call
        ' searches from row 5.
        intNext += 1
        Dim intFirstMatchFlag As Integer = 0

        lbxGeocodeData.Items.Clear()
        ' The header line is always the first list entry, even when nothing matches.
        WriteGeocodeList("City", "State", "P.Code", "Region", "Population", "Country")

        ' The ZipLoc table, filled above, is searched whenever it holds rows (imported zip codes). The
        ' XML file is read only when the table is empty and the resolved file exists.
        If zDBTable.Count > 0 Then

            ' Out-of-range positions wrap to the first row. After a match on the last of 10 rows,
            ' intNext becomes 11 at the step above and resets to 1 here, so the search restarts
            ' from the top.
            If intNext > zDBTable.Count Or intNext < 1 Then
                intNext = 1
            End If


            ' zipCount is the 1-based position of the current row and is compared with intNext.
            zipCount = 0
            For Each ZRow As Database1DataSet.ZipLocRow In zDBTable.Rows
                zipCount += 1

                ' A criteria search needs a non-blank city, postal code or country. State is not
                ' tested in this branch, so a search by state alone falls through to the browse
                ' branch below.
                If (Not String.IsNullOrEmpty(tempGeocodingCity) And Not String.IsNullOrWhiteSpace(tempGeocodingCity) _
                    Or Not String.IsNullOrWhiteSpace(tempGeocodingPostalCode) And Not String.IsNullOrEmpty(tempGeocodingPostalCode) _
                    Or Not String.IsNullOrWhiteSpace(tempGeocodingCountry) And Not String.IsNullOrEmpty(tempGeocodingCountry)) Then

                    ' A row matches on any one alternative: city with no state and no country (or
                    ' country "0"); postal code other than the placeholders 000, 00000 and 99999;
                    ' country alone, compared with LongitudeDirectionLoc; city plus country with a
                    ' matching or empty state; or city plus state with no country. Only rows at or
                    ' after intNext count. The city-plus-country alternative compares the row's
                    ' city without lower-casing it.
                    If (ZRow.CityLoc.Trim.ToLower = tempGeocodingCity.ToLower And tempGeocodingState = "" And (tempGeocodingCountry = "" _
                                                               Or tempGeocodingCountry.Trim = "0") _
                        Or ZRow.ZipCodeLoc.Trim = tempGeocodingPostalCode And tempGeocodingPostalCode <> "000" And tempGeocodingPostalCode <> "00000" And tempGeocodingPostalCode <> "99999" _
                        Or ZRow.CityLoc.Trim = tempGeocodingCountry And ZRow.LongitudeDirectionLoc.Trim = tempGeocodingCountry And tempGeocodingCity = "" And tempGeocodingPostalCode = "" And tempGeocodingState = "" _
                        Or ZRow.LongitudeDirectionLoc.Trim = tempGeocodingCountry And tempGeocodingCity = "" And tempGeocodingPostalCode = "" And tempGeocodingState = "" _
                        Or ZRow.CityLoc.Trim = tempGeocodingCity.ToLower And ZRow.LongitudeDirectionLoc.Trim = tempGeocodingCountry And (ZRow.StateLoc.Trim.ToLower = tempGeocodingState.ToLower _
                                                                         Or tempGeocodingState = "") _
                        Or ZRow.CityLoc.Trim.ToLower = tempGeocodingCity.ToLower And ZRow.StateLoc.Trim.ToLower = tempGeocodingState.ToLower _
                        And (tempGeocodingCountry = "" _
                             Or tempGeocodingCountry.Trim = "0")) And _
                        zipCount >= intNext Then


                        ' The first qualifying row fills the detail boxes and becomes the new
                        ' intNext, which is how the next call continues past it. Later matches are
                        ' only added to the list.
                        If intFirstMatchFlag = 0 Then
                            txtGeocodeCity.Text = ZRow.CityLoc.Trim
                            txtGeocodeState.Text = ZRow.StateLoc.Trim
                            txtGeocodePostalCode.Text = ZRow.ZipCodeLoc.Trim
                            txtGeocodeCountry.Text = ZRow.LongitudeDirectionLoc.Trim
                            txtGeocodeLatitude.Text = ZRow.LatitudeLoc.Trim
                            txtGeocodeLongitude.Text = ZRow.LongitudeLoc.Trim
                            intNext = zipCount
                            test = True

                            intFirstMatchFlag = 1

                            WriteGeocodeList(ZRow.CityLoc.Trim, ZRow.StateLoc.Trim, ZRow.ZipCodeLoc.Trim, ZRow.LongitudeDirectionLoc.Trim, "", "")

                        Else
                            WriteGeocodeList(ZRow.CityLoc.Trim, ZRow.StateLoc.Trim, ZRow.ZipCodeLoc.Trim, ZRow.LongitudeDirectionLoc.Trim, "", "")
                        End If

                    End If

                    ' A trailing asterisk gives a prefix search. Remove drops the last character,
                    ' so "Spring*" matches cities starting with "Spring", such as "Springfield".
                    ' This comparison is case-sensitive.
                    If Len(tempGeocodingCity) > 0 Then
                        If ZRow.CityLoc.Trim.StartsWith(tempGeocodingCity.Remove((Len(tempGeocodingCity) - 1))) And tempGeocodingCity.Contains("*") And zipCount >= intNext Then


                            If intFirstMatchFlag = 0 Then
                                txtGeocodeCity.Text = ZRow.CityLoc.Trim
                                txtGeocodeState.Text = ZRow.StateLoc.Trim
                                txtGeocodePostalCode.Text = ZRow.ZipCodeLoc.Trim
                                txtGeocodeCountry.Text = ZRow.LongitudeDirectionLoc.Trim
                                txtGeocodeLatitude.Text = ZRow.LatitudeLoc.Trim
                                txtGeocodeLongitude.Text = ZRow.LongitudeLoc.Trim
                                intNext = zipCount
                                test = True

                                intFirstMatchFlag = 1

                                WriteGeocodeList(ZRow.CityLoc.Trim, ZRow.StateLoc.Trim, ZRow.ZipCodeLoc.Trim, ZRow.LongitudeDirectionLoc.Trim, "", "")
                            Else
                                WriteGeocodeList(ZRow.CityLoc.Trim, ZRow.StateLoc.Trim, ZRow.ZipCodeLoc.Trim, ZRow.LongitudeDirectionLoc.Trim, "", "")
                            End If

                        End If
                    End If

                ElseIf zipCount = intNext Then

                    ' Reached only when city, postal code and country are all blank, which is
                    ' browse mode. The single row at position intNext is shown, and intNext
                    ' already equals zipCount, so it is not reassigned.
                    If intFirstMatchFlag = 0 Then

                        txtGeocodeCity.Text = ZRow.CityLoc.Trim
                        txtGeocodeState.Text = ZRow.StateLoc.Trim
                        txtGeocodePostalCode.Text = ZRow.ZipCodeLoc.Trim
                        txtGeocodeCountry.Text = ZRow.LongitudeDirectionLoc.Trim
                        txtGeocodeLatitude.Text = ZRow.LatitudeLoc.Trim
                        txtGeocodeLongitude.Text = ZRow.LongitudeLoc.Trim
                        test = True

                        intFirstMatchFlag = 1

                        WriteGeocodeList(ZRow.CityLoc.Trim, ZRow.StateLoc.Trim, ZRow.ZipCodeLoc.Trim, ZRow.LongitudeDirectionLoc.Trim, "", "")


                    Else
                        WriteGeocodeList(ZRow.CityLoc.Trim, ZRow.StateLoc.Trim, ZRow.ZipCodeLoc.Trim, ZRow.LongitudeDirectionLoc.Trim, "", "")

                    End If

                End If
            Next
        ElseIf My.Computer.FileSystem.FileExists(strFileName) Then

            ' The variable holds a data table, not an adapter. ReadXml loads the whole file on
            ' every call, and its rows are then walked with the same position logic as the ZipLoc
            ' branch.
            Dim GeocodingTableAdapter As GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable = New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
            GeocodingTableAdapter.ReadXml(strFileName)

            If intNext > GeocodingTableAdapter.Count Or intNext < 1 Then
                intNext = 1
            End If


            zipCount = 0
            For Each GRow As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In GeocodingTableAdapter
                zipCount += 1

                ' Unlike the ZipLoc branch, a non-blank state alone is enough here to start a
                ' criteria search.
                If (Not String.IsNullOrEmpty(tempGeocodingCity) And Not String.IsNullOrWhiteSpace(tempGeocodingCity) _
                    Or Not String.IsNullOrWhiteSpace(tempGeocodingState) And Not String.IsNullOrEmpty(tempGeocodingState) _
                    Or Not String.IsNullOrWhiteSpace(tempGeocodingPostalCode) And Not String.IsNullOrEmpty(tempGeocodingPostalCode) _
                    Or Not String.IsNullOrWhiteSpace(tempGeocodingCountry) And Not String.IsNullOrEmpty(tempGeocodingCountry)) Then

                    ' The alternatives compare City or SiteName against state, region or the B, D
                    ' and E columns. Other alternatives match postal code alone, or state alone
                    ' with no city or postal code, or country alone with no city or state. Row
                    ' fields are trimmed and lower-cased. Several clauses also require B, D or E
                    ' to be neither "" nor "0", so empty cells cannot match an empty search value
                    ' there.
                    If (GRow.City.Trim.ToLower = tempGeocodingCity.ToLower And tempGeocodingState = "" And (tempGeocodingCountry = "" _
                                                               Or tempGeocodingCountry.Trim = "0") _
                       Or GRow.SiteName.Trim.ToLower = tempGeocodingCity.ToLower And tempGeocodingState = "" And (GRow.B.Trim.ToLower = tempGeocodingCountry _
                                                                            Or GRow.D.Trim.ToLower = tempGeocodingCountry Or GRow.E.Trim.ToLower = tempGeocodingCountry) _
                       Or GRow.ZipCode.Trim = tempGeocodingPostalCode And GRow.ZipCode <> "" And GRow.ZipCode <> "0" And tempGeocodingPostalCode <> "000" And tempGeocodingPostalCode <> "00000" And tempGeocodingPostalCode <> "99999" _
                       Or GRow.City.Trim.ToLower = tempGeocodingCity.ToLower And GRow.State.Trim.ToLower = tempGeocodingState.ToLower _
                       Or GRow.City.Trim.ToLower = tempGeocodingCity.ToLower And GRow.E.Trim.ToLower = tempGeocodingState.ToLower _
                       Or GRow.City.Trim.ToLower = tempGeocodingCity.ToLower And GRow._Region.Trim.ToLower = tempGeocodingRegion.ToLower _
                       Or GRow.City.Trim.ToLower = tempGeocodingCity.ToLower And GRow._Region.Trim.ToLower = tempGeocodingState.ToLower _
                       Or GRow.State.Trim.ToLower = tempGeocodingState.ToLower And tempGeocodingCity = "" And tempGeocodingPostalCode = "" _
                       Or GRow.SiteName.Trim.ToLower = tempGeocodingCity.ToLower And GRow.State.Trim.ToLower = tempGeocodingState.ToLower _
                       Or GRow.SiteName.Trim.ToLower = tempGeocodingCity.ToLower And (GRow.E.Trim.ToLower = tempGeocodingState.ToLower And GRow.E <> "" And GRow.E <> "0" _
                            Or GRow.B.Trim.ToLower = tempGeocodingCountry.ToLower And GRow.B <> "" And GRow.B <> "0" _
                            Or GRow.D.Trim.ToLower = tempGeocodingCountry.ToLower And GRow.D <> "" And GRow.D <> "0" _
                            Or GRow.E.Trim.ToLower = tempGeocodingCountry.ToLower And GRow.E <> "" And GRow.E <> "0") _
                       Or tempGeocodingCity = "" And tempGeocodingState = "" And (GRow.E.Trim.ToLower = tempGeocodingState.ToLower And GRow.E <> "" And GRow.E <> "0" _
                            Or GRow.B.Trim.ToLower = tempGeocodingCountry.ToLower And GRow.B <> "" And GRow.B <> "0" _
                            Or GRow.D.Trim.ToLower = tempGeocodingCountry.ToLower And GRow.D <> "" And GRow.D <> "0" _
                            Or GRow.E.Trim.ToLower = tempGeocodingCountry.ToLower And GRow.E <> "" And GRow.E <> "0") _
                       Or GRow.SiteName.Trim.ToLower = tempGeocodingCity.ToLower And GRow._Region.Trim.ToLower = tempGeocodingRegion.ToLower _
                       Or GRow.SiteName.Trim.ToLower = tempGeocodingCity.ToLower And GRow._Region.Trim.ToLower = tempGeocodingState.ToLower) And _
                        zipCount >= intNext Then

                        ' Column A goes to the latitude box, C to the longitude box and E to the
                        ' country box. In the list row, B falls under the Population heading and E
                        ' under Country.
                        If intFirstMatchFlag = 0 Then

                            txtGeocodeCity.Text = GRow.City.Trim
                            txtGeocodeState.Text = GRow.State.Trim
                            txtGeocodePostalCode.Text = GRow.ZipCode.Trim
                            txtGeocodeRegion.Text = GRow._Region.Trim
                            txtGeocodeCountry.Text = GRow.E.Trim
                            txtGeocodeLatitude.Text = GRow.A.Trim
                            txtGeocodeLongitude.Text = GRow.C.Trim
                            intNext = zipCount
                            test = True

                            WriteGeocodeList(GRow.City.Trim, GRow.State.Trim, GRow.ZipCode.Trim, GRow._Region.Trim, GRow.B.Trim, GRow.E.Trim)
                            intFirstMatchFlag = 1

                        Else
                            WriteGeocodeList(GRow.City.Trim, GRow.State.Trim, GRow.ZipCode.Trim, GRow._Region.Trim, GRow.B.Trim, GRow.E.Trim)

                        End If

                    End If

                    If Len(tempGeocodingCity) > 0 Then
                        ' Prefix search as in the ZipLoc branch, but case-insensitive and tried
                        ' against both City and SiteName.
                        If (GRow.City.ToLower.Trim.StartsWith(tempGeocodingCity.ToLower.Remove((Len(tempGeocodingCity) - 1))) And tempGeocodingCity.Contains("*") _
                            Or GRow.SiteName.ToLower.Trim.StartsWith(tempGeocodingCity.ToLower.Remove((Len(tempGeocodingCity) - 1))) And tempGeocodingCity.Contains("*")) And zipCount >= intNext Then


                            If intFirstMatchFlag = 0 Then

                                txtGeocodeCity.Text = GRow.City.Trim
                                txtGeocodeState.Text = GRow.State.Trim
                                txtGeocodePostalCode.Text = GRow.ZipCode.Trim
                                txtGeocodeRegion.Text = GRow._Region.Trim
                                txtGeocodeLatitude.Text = GRow.A.Trim
                                txtGeocodeLongitude.Text = GRow.C.Trim
                                txtGeocodeCountry.Text = GRow.E.Trim
                                intNext = zipCount
                                test = True
                                intFirstMatchFlag = 1

                                WriteGeocodeList(GRow.City.Trim, GRow.State.Trim, GRow.ZipCode.Trim, GRow._Region.Trim, GRow.B.Trim, GRow.E.Trim)
                            Else
                                WriteGeocodeList(GRow.City.Trim, GRow.State.Trim, GRow.ZipCode.Trim, GRow._Region.Trim, GRow.B.Trim, GRow.E.Trim)
                            End If

                        End If

                    End If

                ElseIf zipCount = intNext Then

                    ' Browse mode for the XML sheet, reached when all four search fields are
                    ' blank. It shows the row at position intNext.
                    If intFirstMatchFlag = 0 Then

                        txtGeocodeCity.Text = GRow.City.Trim
                        txtGeocodeState.Text = GRow.State.Trim
                        txtGeocodePostalCode.Text = GRow.ZipCode.Trim
                        txtGeocodeRegion.Text = GRow._Region.Trim
                        txtGeocodeLatitude.Text = GRow.A.Trim
                        txtGeocodeLongitude.Text = GRow.C.Trim
                        txtGeocodeCountry.Text = GRow.E.Trim
                        test = True
                        intFirstMatchFlag = 1
                        WriteGeocodeList(GRow.City.Trim, GRow.State.Trim, GRow.ZipCode.Trim, GRow._Region.Trim, GRow.B.Trim, GRow.E.Trim)
                    Else
                        WriteGeocodeList(GRow.City.Trim, GRow.State.Trim, GRow.ZipCode.Trim, GRow._Region.Trim, GRow.B.Trim, GRow.E.Trim)
                    End If

                End If

            Next
        Else
            ' Neither source is available, so the list keeps only its header and test stays
            ' unchanged.
            MessageBox.Show("Zip Database not found.")

        End If


        ' Runs after either branch, so the ZipLoc adapter is released even when the XML file was
        ' the one searched.
        If Not zTableAdapter Is Nothing Then
            zTableAdapter.Dispose()
            zTableAdapter.Connection.Close()
            zTableAdapter = Nothing
            zDBTable = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Writes txtReport to LS_GeocodeFile in LSFileFolder. WriteAllText is called with append set
    ''' to True, so an existing output file is deleted first to leave only the new report. When no
    ''' output file exists but a template is found in one of the two Program Files install folders,
    ''' the template is copied in and the report is appended after its contents; with neither, the
    ''' report alone becomes the file.
    ''' </summary>
    Friend Sub Reports(ByVal LS_GeocodeFile As String, ByVal txtReport As String)

        With My.Computer.FileSystem

            If .FileExists(LSFileFolder & LS_GeocodeFile) Then
                .DeleteFile(LSFileFolder & LS_GeocodeFile)
                .WriteAllText(LSFileFolder & LS_GeocodeFile, txtReport, True)
            ElseIf .FileExists("C:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/" & LS_GeocodeFile) Then
                If .FileExists(LSFileFolder & LS_GeocodeFile) Then
                    .DeleteFile(LSFileFolder & LS_GeocodeFile)
                End If
                .CopyFile("C:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/" & LS_GeocodeFile, LSFileFolder & LS_GeocodeFile)
                .WriteAllText(LSFileFolder & LS_GeocodeFile, txtReport, True)
            ElseIf .FileExists("C:/Program Files/Lanlerix" & FilePathFolder & "Data/" & LS_GeocodeFile) Then
                If .FileExists(LSFileFolder & LS_GeocodeFile) Then
                    .DeleteFile(LSFileFolder & LS_GeocodeFile)
                End If
                .CopyFile("C:/Program Files/Lanlerix" & FilePathFolder & "Data/" & LS_GeocodeFile, LSFileFolder & LS_GeocodeFile)
                .WriteAllText(LSFileFolder & LS_GeocodeFile, txtReport, True)
            Else
                .WriteAllText(LSFileFolder & LS_GeocodeFile, txtReport, True)
            End If

        End With

    End Sub

    ''' <summary>
    ''' Builds and opens a one-marker map page for the coordinates in the latitude and longitude
    ''' boxes. Nothing happens when either box is empty or still contains its placeholder word.
    ''' </summary>
    Private Sub wbGeocodingMap()

        Dim mGridMapData As String
        Dim LS_RIFile As String
        Dim iconColor As String = "icon2"
        Dim iconSize As String = "20"
        Dim folder As String


        If txtGeocodeLatitude.Text <> "" And Not (txtGeocodeLatitude.Text.Contains("Latitude")) _
            And txtGeocodeLongitude.Text <> "" And Not txtGeocodeLongitude.Text.Contains("Longitude") Then

            ' The marker icon is taken from the first folder that holds icon2.png: the x86 install
            ' folder, then the Program Files install folder, then strInstallFolder.
            If My.Computer.FileSystem.FileExists("c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/Markers/" & iconColor & ".png") Then
                folder = "c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/Markers/"

            ElseIf My.Computer.FileSystem.FileExists("c:/Program Files/Lanlerix" & FilePathFolder & "Data/Markers/" & iconColor & ".png") Then
                folder = "c:/Program Files/Lanlerix" & FilePathFolder & "Data/Markers/"

            ElseIf My.Computer.FileSystem.FileExists(strInstallFolder & "Data/Markers/" & iconColor & ".png") Then
                folder = strInstallFolder & "Data/Markers/"

            Else
                ' With no local icon, the marker points at the remote marker image set, and the
                ' colour is switched so the yellow variant is requested.
                folder = "http://labs.google.com/ridefinder/images/mm_20_"
                iconColor = "yellow"

            End If


            'Add the Geocode location to the map
            mGridMapData = "// Add Geocode location on the map" & vbCr & Chr(10) & _
            " var image = new google.maps.MarkerImage(""" & folder & iconColor & ".png"", null, null, null, new google.maps.Size(" & iconSize & "," & iconSize & "));" & vbCr & Chr(10)

            ' Coordinates are inserted into the script exactly as typed, so they must be plain
            ' numbers. For example, 40.7 and -74.0 give new google.maps.LatLng(40.7,-74.0), and
            ' the same values centre the map through WebHeaderInsert1.
            mGridMapData = mGridMapData & "var Customer = new google.maps.Marker({" & vbCr & Chr(10) _
                & "position: new google.maps.LatLng(" & txtGeocodeLatitude.Text & "," & txtGeocodeLongitude.Text & ")," & vbCr & Chr(10) _
                & "map: map," & vbCr & Chr(10) _
                & "icon: image" & vbCr & Chr(10) _
                & "});" & vbCr & Chr(10) & vbCr & Chr(10)

            '_Map Building
            mGridMapData = WebHeaderInsert1(txtGeocodeLatitude.Text, txtGeocodeLongitude.Text) _
                & mGridMapData & WebFooterInsert1() _
                & WebFooterInsert3()

            Try
                '// save the file
                Const bDefault = True
                ' The page goes to MapFile.html in LSFileFolder. WriteAllText appends here too,
                ' which is why an existing copy is deleted before writing.
                LS_RIFile = LSFileFolder & "MapFile.html"
                With My.Computer.FileSystem
                    If .FileExists(LS_RIFile) Then
                        .DeleteFile(LS_RIFile)
                        .WriteAllText(LS_RIFile, mGridMapData, bDefault)
                    ' The copied template is deleted at once, so each path ends with a file
                    ' holding only the generated page. If no file or template exists, the page
                    ' alone makes the new file.
                    ElseIf .FileExists("C:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/MapFile.html") Then
                        .CopyFile("C:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/MapFile.html", LS_RIFile)
                        .DeleteFile(LS_RIFile)
                        .WriteAllText(LS_RIFile, mGridMapData, bDefault)
                    ElseIf .FileExists("C:/Program Files/Lanlerix" & FilePathFolder & "Data/MapFile.html") Then
                        .CopyFile("C:/Program Files/Lanlerix" & FilePathFolder & "Data/MapFile.html", LS_RIFile)
                        .DeleteFile(LS_RIFile)
                        .WriteAllText(LS_RIFile, mGridMapData, bDefault)
                    ElseIf .FileExists(strInstallFolder & "Data/MapFile.html") Then
                        .CopyFile(strInstallFolder & "Data/MapFile.html", LS_RIFile)
                        .DeleteFile(LS_RIFile)
                        .WriteAllText(LS_RIFile, mGridMapData, bDefault)
                    Else
                        .WriteAllText(LS_RIFile, mGridMapData, bDefault)
                    End If
                End With


                ' Process.Start on a file path opens it with its default handler, normally the
                ' browser. The window style is hidden and no error dialog is shown if the launch
                ' fails.
                Dim pInfo As System.Diagnostics.ProcessStartInfo =
                    New System.Diagnostics.ProcessStartInfo()

                ' strFileName is shared with GeocodingFind and is put back after the launch.
                Dim LSRIStore As String
                LSRIStore = strFileName


                ' The file that is opened comes from this fixed path in strFile, which is set on
                ' every call.
                strFile = "C:/LSTemp/MapFile.html"

                pInfo.WindowStyle = ProcessWindowStyle.Hidden
                pInfo.ErrorDialog = False
                pInfo.FileName = strFile
                pInfo.Arguments = ""
                System.Diagnostics.Process.Start(pInfo)

                strFileName = LSRIStore


            Catch ex As Exception

                ' Any failure while writing the page or starting the process ends up here. The
                ' user sees a retry prompt instead of an exception.
                lblGeocodingNotFound.Text = "Try Again ..."
                txtMessage.Text = "                                                  Msg:  Google Maps may not be available in your area or the Google Maps website may not be available at this time."

            End Try

        End If

    End Sub

    ''' <summary>
    ''' GeocodingFind adds 1 before it searches, so subtracting 2 here moves back one row overall.
    ''' From intNext = 5 the search shows row 4, and from intNext = 1 the value becomes 0 and wraps
    ''' to row 1. Clearing every search field forces browse mode, so exactly that row is shown.
    ''' </summary>
    Private Sub btnGeocodingPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeocodingPrevious.Click

        Dim test As Boolean = False
        intNext = intNext - 2
        tempGeocodingCity = ""
        tempGeocodingState = ""
        tempGeocodingPostalCode = ""
        tempGeocodingRegion = ""
        lblGeocodingNotFound.Text = ""
        tempGeocodingCountry = ""
        GeocodingFind(test)

    End Sub

    ''' <summary>
    ''' Returns the page from the doctype through the start of initialize(), leaving that function
    ''' open. Marker script, then WebFooterInsert1, then WebFooterInsert3 must follow in that order
    ''' to close it. The map opens at zoom 9, centred on the given coordinates.
    ''' </summary>
    Private Function WebHeaderInsert1(ByVal GeoLat As String, ByVal GeoLong As String) As String
        Dim mapDefault As String = "9"
        Dim httpDefault As String = "https"

        ' When the selected zip database is this one XML file, the maps script is loaded over
        ' http; every other database uses https.
        If GeneralFunctions.mZipLocDB = "CHINA Major Cities Geocodes.xml" Then
            httpDefault = "http"
        End If

        Return "<!DOCTYPE html>" & vbCrLf _
            & "<html>" & vbCrLf _
            & "<head>" & vbCrLf _
            & "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge""/>" & vbCrLf _
            & "<title>Google Maps</title>" & vbCrLf _
            & "<meta name=""viewport"" content=""initial-scale=1.0, user-scalable=no"">" & vbCrLf _
            & "<meta charset=""utf-8"">" & vbCrLf _
            & "<style>" & vbCrLf _
            & " html, body, #map-canvas {" & vbCrLf _
            & "   height: 100%;" & vbCrLf _
            & "   margin: 0px;" & vbCrLf _
            & "   padding: 0px" & vbCrLf _
            & "}" & vbCrLf _
            & "</style>" & vbCrLf _
            & "<script src=""" & httpDefault & "://maps.googleapis.com/maps/api/js?v=weekly&key=YOUR_API_KEY&sensor=false""></script>" & vbCrLf _
            & "<script>" & vbCrLf _
            & "var map;" & vbCrLf _
            & " " & vbCrLf _
            & "function initialize() {" & vbCrLf _
            & "  var mapOptions = {" & vbCrLf _
            & "    zoom: " & mapDefault & "," & vbCrLf _
            & "    scaleControl: true," & vbCrLf _
            & "    center: new google.maps.LatLng(" & GeoLat & "," & GeoLong & ")" & vbCrLf _
            & "    };" & vbCrLf _
            & "  map = new google.maps.Map(document.getElementById(""map-canvas"")," & vbCrLf _
            & "    mapOptions);" & vbCrLf & vbCrLf

    End Function

    ''' <summary>
    ''' Closes initialize() and the script block, and registers initialize to run on the window load
    ''' event, so the map is built only after the map-canvas div exists.
    ''' </summary>
    Private Function WebFooterInsert1() As String

        Return "" _
            & "  " & vbCrLf _
            & "   }" & vbCrLf _
            & "google.maps.event.addDomListener(window, 'load', initialize);" & vbCrLf _
            & "  </script>" & vbCrLf & vbCrLf

    End Function

    ''' <summary>
    ''' Closes the head and adds the full-page map-canvas div that initialize() looks up by id.
    ''' </summary>
    Private Function WebFooterInsert3() As String

        Return " </head>" & vbCrLf _
            & " <body>" & vbCrLf _
            & "  <div id=""map-canvas""></div>" & vbCrLf _
            & " </body>" & vbCrLf _
            & "</html>" & vbCrLf

    End Function
    ''' <summary>
    ''' Pads each value to a fixed width (30, 20, then 15 for the rest) so the list entries line up
    ''' in columns. For example, "Boston" takes 30 characters. Longer values are not cut, so they
    ''' push the following columns to the right.
    ''' </summary>
    Private Sub WriteGeocodeList(ByVal txtDisplay1 As String, ByVal txtDisplay2 As String, ByVal txtDisplay3 As String, ByVal txtDisplay4 As String, ByVal txtDisplay5 As String, ByVal txtDisplay6 As String)

        lbxGeocodeData.Items.Add(txtDisplay1.PadRight(30) & txtDisplay2.PadRight(20) & txtDisplay3.PadRight(15) & txtDisplay4.PadRight(15) & txtDisplay5.PadRight(15) & txtDisplay6.PadRight(15) & Chr(13) & Chr(10))

    End Sub

    ''' <summary>
    ''' Returns the same closing markup as WebFooterInsert3.
    ''' </summary>
    Private Function WebFooterInsert2() As String

        Return " </head>" & vbCrLf _
            & " <body>" & vbCrLf _
            & "  <div id=""map-canvas""></div>" & vbCrLf _
            & " </body>" & vbCrLf _
            & "</html>" & vbCrLf

    End Function
    ''' <summary>
    ''' Makes the WBGeocoding control visible before building the map page.
    ''' </summary>
    Private Sub btnGeocodingPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeocodingPlot.Click
        WBGeocoding.Visible = True
        wbGeocodingMap()
    End Sub

    ''' <summary>
    ''' Path of the page that wbGeocodingMap opens.
    ''' </summary>
    Public Property strFile As String

End Class
