Imports Fendavik._0.Database1DataSet
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks
Partial Module GeneralFunctions

    ''' <summary>
    ''' Loads the whole SiteLocation table and edits the row whose ID equals UpdatedSite.ID. Along
    ''' the way it may resolve coordinates from a port name or through
    ''' SiteLocations.SiteLocationMatch, then checks field lengths and writes the table back through
    ''' the adapter. It returns False only when a length check fails. It returns True when no row
    ''' has the ID, when the user refuses the state/country match prompt (nothing is saved then),
    ''' and after a save.
    ''' </summary>
    Public Function UpdateSite(ByVal strInstallFolder As String, ByVal UserID As Integer, ByVal UpdatedSite As Sites, ByRef intZipMatch As Integer) As Boolean
        'december 2010 version

        Dim SiteAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        ' The entire table is filled, so the Select below searches the in-memory copy. Update
        ' later sends the rows edited here back through the same adapter.
        Dim SiteTable As New Database1DataSet.SiteLocationDataTable
        ' 0 means every check passed. Any other value is the code of the last failing check and
        ' chooses the message shown at the end.
        Dim TransactionSuccess As Integer = 0
        SiteAdapter.Fill(SiteTable)

        ' intZipMatch is an output. In this method it ends as 1 after a state/country-level match
        ' the user accepted, -1 after one the user refused, or 99 when it was still 0 and both
        ' saved coordinates differ from the no-coordinate markers.
        intZipMatch = 0


        ' The filter is built from the numeric ID. If no row has it, drS is empty, every edit and
        ' check is skipped, and the method falls through to cleanup and returns True.
        Dim drS() As Database1DataSet.SiteLocationRow = CType(SiteTable.Select("ID = " & UpdatedSite.ID.ToString), Database1DataSet.SiteLocationRow())
        If drS.Length > 0 Then
            With drS(0)
                ' BeginEdit holds the row's edits as a pending version until EndEdit, so the many
                ' assignments and "0" resets below are committed together.
                .BeginEdit()
                ' Location fields are copied onto the row first so the port lookup and geocoding
                ' tests below can read them from the row.
                .LSZipLocID = UpdatedSite.LSZipLocID
                .SiteName = UpdatedSite.SiteName
                .City = UpdatedSite.City
                .State = UpdatedSite.State
                .ZipCode = UpdatedSite.Zip
                ._Region = UpdatedSite.Region
                .NewSiteName = UpdatedSite.NewSiteName
                .Latitude = UpdatedSite.Latitude
                .Longitude = UpdatedSite.Longitude
                .Country = UpdatedSite.Country

                Dim txtLatitude, txtLongitude As String
                ' "000000" and "0000000" are the no-coordinate markers used throughout this file.
                ' PortofEntry_LatLong only overwrites these ByRef variables on a match, so
                ' comparing against the markers afterwards shows whether a port was found.
                txtLatitude = "000000"
                txtLongitude = "0000000"
                ' A blank zip becomes "00000" before the row's ZipCode is handed to
                ' SiteLocationMatch.
                If String.IsNullOrWhiteSpace(.ZipCode) Then .ZipCode = "00000"

                ' The Then branch is empty on purpose: the port lookup is skipped when the row's
                ' Country is empty or "0", or when Cost is empty or "0". VB's Or evaluates every
                ' operand here.
                If .Country = "" Or .Country = "0" Or (UpdatedSite.Cost = "" Or UpdatedSite.Cost = "0") Then
                Else

                    If Not String.IsNullOrWhiteSpace(UpdatedSite.Cost) Then  'if it's intended to hold a cost value code we need to add port of entry latitudes and longitudes here
                        ' Only categories 2 and 3 treat Cost as a port of entry. The category here
                        ' comes from UpdatedSite, while the category tests below read the row's
                        ' stored value until SiteCategories is copied over further down.
                        If CInt(ReadSiteCategory(UpdatedSite.SiteCategories, "SiteCategories")) = 2 Or CInt(ReadSiteCategory(UpdatedSite.SiteCategories, "SiteCategories")) = 3 Then
                            .Address = UpdatedSite.Cost
                            ' Text that is numeric or contains ":" is left as it is and not looked
                            ' up as a port name.
                            Dim CheckLatLong As Boolean = (IsNumeric(.Address) Or (.Address).Contains(":"))
                            If CheckLatLong = False Then
                                ' Example: an Address of "Port of Rotterdam" contains "Rotterdam",
                                ' so txtLatitude becomes "51.885" and txtLongitude becomes
                                ' "4.2866".
                                PortofEntry_LatLong(.Address, txtLatitude, txtLongitude)
                                If txtLatitude <> "000000" Then
                                    ' UpdatedSite takes the found value as well as the row,
                                    ' because the row's Latitude is later reloaded from
                                    ' UpdatedSite. Setting the row too makes the geocoding test
                                    ' below see a real coordinate.
                                    UpdatedSite.Latitude = txtLatitude
                                    .Latitude = txtLatitude
                                End If
                                If txtLongitude <> "0000000" Then
                                    UpdatedSite.Longitude = txtLongitude
                                    .Longitude = txtLongitude
                                End If
                            End If
                        End If
                    End If
                End If

                ' .SiteCategories is still the row's stored value at this point. Category 1 rows
                ' whose NewSiteName contains "DEFAULTS" get a 60-character SiteName limit (code
                ' 11); all other rows get the module's maxSitenameLength (code 10).
                If CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) = 1 And .NewSiteName.Contains("DEFAULTS") Then
                    If .SiteName.Length > 60 Then
                        TransactionSuccess = 11
                        .SiteName = "0"
                    End If
                Else
                    If .SiteName.Length > maxSitenameLength Then
                        TransactionSuccess = 10
                        .SiteName = "0"
                    End If
                End If

                If UpdatedSite.Notes = "Transit" Then .Notes = "Transit"
                If UpdatedSite.Notes = "Intermodal" Then .Notes = "Intermodal"
                ' Geocoding runs when either coordinate is blank, "0", "TBD" or its marker, and
                ' the stored category is above 1 and not 24 through 27. Example: category 5 with
                ' Latitude "TBD" goes to SiteLocationMatch, while category 25 with the same value
                ' does not, and neither does category 1.
                If (String.IsNullOrWhiteSpace(.Latitude) Or String.IsNullOrWhiteSpace(.Longitude) Or .Latitude.Trim = "0" Or .Longitude.Trim = "0" Or .Latitude.Trim = "TBD" Or .Longitude.Trim = "TBD" Or .Latitude.Trim = "000000" Or .Longitude.Trim = "0000000") And CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) > 1 And Not CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) = 24 And Not CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) = 25 And Not CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) = 26 And Not CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) = 27 Then

                    ' CityStateFill is a module-level flag. It is set from whether item index 4 of
                    ' the main form's display options list is selected, and it is passed into
                    ' SiteLocationMatch.
                    If frmMainForm.cbxDisplayOptions.GetSelected(4) Then
                        CityStateFill = True
                    Else
                        CityStateFill = False
                    End If
                    ' The coordinates passed are UpdatedSite's, and those are what the row
                    ' receives further down. Whatever this call leaves in UpdatedSite.Latitude and
                    ' Longitude is therefore what gets saved, and intZipMatch carries its match
                    ' result to the prompt below.
                    SiteLocations.SiteLocationMatch(strInstallFolder, .ZipCode, .City, .State, ._Region, .Country, UpdatedSite.Latitude, UpdatedSite.Longitude, intZipMatch, CityStateFill)
                Else
                    If Not CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) = 24 And Not CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) = 25 And Not CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) = 26 And Not CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) = 27 Then .Latitude = "000000" : .Longitude = "0000000"
                End If
                ' The row's City, State and Country fill in blanks on UpdatedSite. The match
                ' prompt and the save that follows a Yes both read UpdatedSite's City and State.
                If .City.Trim.Length > 0 And String.IsNullOrWhiteSpace(UpdatedSite.City) Then UpdatedSite.City = .City.Trim
                If .State.Trim.Length > 0 And String.IsNullOrWhiteSpace(UpdatedSite.State) Then UpdatedSite.State = .State.Trim
                If .Country.Trim.Length > 0 And String.IsNullOrWhiteSpace(UpdatedSite.Country) Then UpdatedSite.Country = .Country.Trim

                ' From here on, UpdatedSite is the source for every remaining field. Address is
                ' set to Cost for all categories, and SiteCategories is replaced, so the checks
                ' below use the incoming category.
                .Latitude = UpdatedSite.Latitude
                .Longitude = UpdatedSite.Longitude
                .Address = UpdatedSite.Cost
                .SiteCategories = UpdatedSite.SiteCategories
                .Notes = UpdatedSite.Notes
                .NewSiteName = UpdatedSite.NewSiteName

                ' Five numbered slots each carry a quantity, Trans, Prdt and NewSiteName. They are
                ' copied before being checked, so an oversize value is replaced with "0" on the
                ' row rather than refused beforehand.
                .Quantity1 = UpdatedSite.Quantity1
                .Trans1 = UpdatedSite.Trans1
                .Prdt1 = UpdatedSite.Prdt1
                .NewSiteName1 = UpdatedSite.NewSiteName1

                .Quantity2 = UpdatedSite.Quantity2
                .Trans2 = UpdatedSite.Trans2
                .Prdt2 = UpdatedSite.Prdt2
                .NewSiteName2 = UpdatedSite.NewSiteName2

                .Quantity3 = UpdatedSite.Quantity3
                .Trans3 = UpdatedSite.Trans3
                .Prdt3 = UpdatedSite.Prdt3
                .NewSiteName3 = UpdatedSite.NewSiteName3

                .Quantity4 = UpdatedSite.Quantity4
                .Trans4 = UpdatedSite.Trans4
                .Prdt4 = UpdatedSite.Prdt4
                .NewSiteName4 = UpdatedSite.NewSiteName4

                .Quantity5 = UpdatedSite.Quantity5
                .Trans5 = UpdatedSite.Trans5
                .Prdt5 = UpdatedSite.Prdt5
                .NewSiteName5 = UpdatedSite.NewSiteName5

                .SiteName1 = UpdatedSite.SiteName1
                .SiteName2 = UpdatedSite.SiteName2
                .SiteName3 = UpdatedSite.SiteName3
                .SiteName4 = UpdatedSite.SiteName4
                .SiteName5 = UpdatedSite.SiteName5

                .AddSiteName1 = UpdatedSite.AddSiteName1
                .AddSiteName2 = UpdatedSite.AddSiteName2
                .AddSiteName3 = UpdatedSite.AddSiteName3
                .AddSiteName4 = UpdatedSite.AddSiteName4
                .AddSiteName5 = UpdatedSite.AddSiteName5

                'begin error checking

                If .Quantity1.Length > 10 Then
                    ' Every failing check stores its code and resets the field to "0" (Region to
                    ' an empty string). Later failures overwrite the code, so only the last one's
                    ' message appears. Example: an 11-character Quantity2 sets code 1, then a
                    ' 25-character Region sets 5, and the user sees only the Region message.
                    TransactionSuccess = 1
                    .Quantity1 = "0"
                End If
                If .Quantity2.Length > 10 Then
                    TransactionSuccess = 1
                    .Quantity2 = "0"
                End If
                If .Quantity3.Length > 10 Then
                    TransactionSuccess = 1
                    .Quantity3 = "0"
                End If
                If .Quantity4.Length > 10 Then
                    TransactionSuccess = 1
                    .Quantity4 = "0"
                End If
                If .Quantity5.Length > 10 Then
                    TransactionSuccess = 1
                    .Quantity5 = "0"
                End If

                ' Trans fields share the 10-character limit and report code 2. Codes 1 to 4 all
                ' show the same message.
                If .Trans1.Length > 10 Then
                    TransactionSuccess = 2
                    .Trans1 = "0"
                End If
                If .Trans2.Length > 10 Then
                    TransactionSuccess = 2
                    .Trans2 = "0"
                End If
                If .Trans3.Length > 10 Then
                    TransactionSuccess = 2
                    .Trans3 = "0"
                End If
                If .Trans4.Length > 10 Then
                    TransactionSuccess = 2
                    .Trans4 = "0"
                End If
                If .Trans5.Length > 10 Then
                    TransactionSuccess = 2
                    .Trans5 = "0"
                End If

                ' For categories below 32, all five NewSiteName fields are capped at 10 characters
                ' (code 3).
                If .NewSiteName1.Length > 10 And CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) < 32 Then
                    TransactionSuccess = 3
                    .NewSiteName1 = "0"
                End If
                If .NewSiteName2.Length > 10 And CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) < 32 Then
                    TransactionSuccess = 3
                    .NewSiteName2 = "0"
                End If
                If .NewSiteName3.Length > 10 And CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) < 32 Then
                    TransactionSuccess = 3
                    .NewSiteName3 = "0"
                End If
                If .NewSiteName4.Length > 10 And CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) < 32 Then
                    TransactionSuccess = 3
                    .NewSiteName4 = "0"
                End If
                If .NewSiteName5.Length > 10 And CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) < 32 Then
                    TransactionSuccess = 3
                    .NewSiteName5 = "0"
                End If

                ' For categories 32 and above, NewSiteName2 to NewSiteName5 are capped at 30
                ' characters (code 6). NewSiteName1 is instead checked by the separator rule
                ' below.
                If .NewSiteName2.Length > 30 And CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) >= 32 Then
                    TransactionSuccess = 6
                    .NewSiteName2 = "0"
                End If
                If .NewSiteName3.Length > 30 And CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) >= 32 Then
                    TransactionSuccess = 6
                    .NewSiteName3 = "0"
                End If
                If .NewSiteName4.Length > 30 And CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) >= 32 Then
                    TransactionSuccess = 6
                    .NewSiteName4 = "0"
                End If
                If .NewSiteName5.Length > 30 And CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) >= 32 Then
                    TransactionSuccess = 6
                    .NewSiteName5 = "0"
                End If

                If .Prdt1.Length > 10 Then
                    TransactionSuccess = 4
                    .Prdt1 = "0"
                End If
                If .Prdt2.Length > 10 Then
                    TransactionSuccess = 4
                    .Prdt2 = "0"
                End If
                If .Prdt3.Length > 10 Then
                    TransactionSuccess = 4
                    .Prdt3 = "0"
                End If
                If .Prdt4.Length > 10 Then
                    TransactionSuccess = 4
                    .Prdt4 = "0"
                End If
                If .Prdt5.Length > 10 Then
                    TransactionSuccess = 4
                    .Prdt5 = "0"
                End If

                ' Region over 20 characters is cleared rather than set to "0", and reports code 5.
                If ._Region.Length > 20 Then
                    TransactionSuccess = 5
                    ._Region = ""
                End If

                ' NewSiteName1 containing Chr(133) or "//" may run to 32 characters (code 8);
                ' otherwise the limit is 20 (code 7). For categories below 32, any value over 10
                ' was already reset to "0" above, so these limits only matter for 32 and above.
                ' Example: category 40 with a 25-character value and no separator sets code 7.
                If .NewSiteName1.Contains(Chr(133)) Or .NewSiteName1.Contains("//") Then
                    If .NewSiteName1.Length > 32 Then
                        TransactionSuccess = 8
                        .NewSiteName1 = "0"
                    End If
                Else
                    If .NewSiteName1.Length > 20 Then
                        TransactionSuccess = 7
                        .NewSiteName1 = "0"
                    End If
                End If
                ' This runs after the port lookup and SiteLocationMatch have filled the
                ' coordinates. A coordinate string over 10 characters fails with code 12 when the
                ' category is 1 or more.
                If .Latitude.Length > 10 And CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) >= 1 Then
                    TransactionSuccess = 12
                    .Latitude = "0"
                End If
                If .Longitude.Length > 10 And CInt(ReadSiteCategory(.SiteCategories, "SiteCategories")) >= 1 Then
                    TransactionSuccess = 12
                    .Longitude = "0"
                End If

                ' EndEdit commits the pending edits so the adapter's Update sees the row as
                ' modified.
                .EndEdit()
            End With
            If TransactionSuccess = 0 Then
                ' When the match was only at state/country level, the user must confirm. No resets
                ' the row's coordinates to the markers, sets intZipMatch to -1 and skips Update,
                ' so the database keeps its old row even though the method returns True.
                If intZipMatch = 1 Then
                    If MessageBox.Show("Match at State/Country Level  ...  " & UpdatedSite.City.Trim & " " & UpdatedSite.State & " ?", "No Match Found", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                        drS(0).Latitude = "000000"
                        drS(0).Longitude = "0000000"
                        intZipMatch = -1
                    Else
                        ' On Yes, City and State come from UpdatedSite, which may have been filled
                        ' in from the row above, and then the whole table is saved.
                        drS(0).City = UpdatedSite.City
                        drS(0).State = UpdatedSite.State
                        SiteAdapter.Update(SiteTable)
                    End If
                Else
                    ' 99 marks a save where both coordinates are real and intZipMatch was still 0.
                    If drS(0).Latitude <> "000000" And drS(0).Longitude <> "0000000" And intZipMatch = 0 Then intZipMatch = 99
                    SiteAdapter.Update(SiteTable)
                End If
            Else
                ' No save happens on this path. The user gets one message chosen by the last
                ' failing code, and the method returns False.
                If TransactionSuccess > 0 And TransactionSuccess < 5 Then
                    MessageBox.Show("Entry is too large.  Limit is 9999999999.  Please reenter.")
                End If
                If TransactionSuccess = 5 Then MessageBox.Show("Region code length is limited to 20 characters. Please reenter")
                If TransactionSuccess = 6 Then MessageBox.Show("Mode/SKU code is limited to 30 characters. Please reenter")
                If TransactionSuccess = 7 Then MessageBox.Show("Mode or Order Number is limited to 20 characters. Please reenter")
                If TransactionSuccess = 8 Then MessageBox.Show("PO and Order Number limited to 30 total characters. Please reenter")
                If TransactionSuccess = 9 Then MessageBox.Show("PO + Order Number + Stop Comments limited to 240 total characters. Please reenter")
                If TransactionSuccess = 10 Then MessageBox.Show("Sitename is limited to " & maxSitenameLength.ToString & " total characters. Please reenter")
                If TransactionSuccess = 11 Then MessageBox.Show("Product names are limited to a total of 60 characters. Please reenter")
                If TransactionSuccess = 12 Then MessageBox.Show("Too many characters. Limit is 10 characters. Please reenter")
                UpdateSite = False
                Exit Function

            End If
        End If
        ' Cleanup runs on every path that reaches the True return: no matching ID, a refused
        ' match, and a completed save.
        If Not SiteAdapter Is Nothing Then
            SiteAdapter.Dispose()
            SiteAdapter.Connection.Close()
            SiteAdapter = Nothing
            SiteTable = Nothing
        End If

        UpdateSite = True

    End Function

    ''' <summary>
    ''' Looks a port name up in a fixed table and, on the first row whose name appears inside
    ''' PortofEntry, writes that row's latitude and longitude into the ByRef arguments. With no
    ''' match, the arguments keep whatever the caller passed in.
    ''' </summary>
    Friend Sub PortofEntry_LatLong(ByVal PortofEntry As String, ByRef txtLatitude As String, ByRef txtLongitude As String)

        '20 augustus 2010 - PortofEntry_LatLong
        Dim intCountryPOE As Integer
        ' Rows 1 to 104 hold the name, latitude and longitude in columns 0, 1 and 2; the search
        ' loop never reads row 0.
        Dim strPOE(105, 2) As String

        ' This repeats the caller's guard: numeric text, text containing ":", empty text and "0"
        ' return at once with the outputs untouched.
        If IsNumeric(PortofEntry) Or (PortofEntry).Contains(":") Or PortofEntry = "" Or PortofEntry = "0" Then Exit Sub
        strPOE(1, 0) = "Algerciras Bay" : strPOE(1, 1) = "36.1329" : strPOE(1, 2) = "-5.4539" 'Algerciras Bay,36.1329,-5.4539
        strPOE(2, 0) = "Ambarli" : strPOE(2, 1) = "40.9741" : strPOE(2, 2) = "28.7156" 'Ambarli,40.9741,28.7156
        strPOE(3, 0) = "Antwerp" : strPOE(3, 1) = "51.1879" : strPOE(3, 2) = "4.4518" 'Antwerp,51.1879,4.4518
        strPOE(4, 0) = "Balboa" : strPOE(4, 1) = "8.9577" : strPOE(4, 2) = "-79.57" 'Balboa,8.9577,-79.57
        strPOE(5, 0) = "Bremen-Bremerhaven" : strPOE(5, 1) = "53.5032" : strPOE(5, 2) = "8.5718" 'Bremen-Bremerhaven,53.5032,8.5718
        strPOE(6, 0) = "Busan" : strPOE(6, 1) = "35.1794" : strPOE(6, 2) = "129.0756" 'Busan,35.1794,129.0756
        strPOE(7, 0) = "Colombo" : strPOE(7, 1) = "6.9485" : strPOE(7, 2) = "79.8492" 'Colombo,6.9485,79.8492
        strPOE(8, 0) = "Colon" : strPOE(8, 1) = "9.3408" : strPOE(8, 2) = "-82.2509" 'Colon,9.3408,-82.2509
        strPOE(9, 0) = "Dalian" : strPOE(9, 1) = "38.9333" : strPOE(9, 2) = "121.6501" 'Dalian,38.9333,121.6501
        strPOE(10, 0) = "Durban" : strPOE(10, 1) = "-29.9674" : strPOE(10, 2) = "30.9473" 'Durban,-29.9674,30.9473
        strPOE(11, 0) = "Felixstowe" : strPOE(11, 1) = "51.968" : strPOE(11, 2) = "1.324" 'Felixstowe,51.968,1.324
        strPOE(12, 0) = "Gioia Tauro" : strPOE(12, 1) = "38.4262" : strPOE(12, 2) = "15.8988" 'Gioia Tauro,38.4262,15.8988
        strPOE(13, 0) = "Guangzhou" : strPOE(13, 1) = "23.134" : strPOE(13, 2) = "113.329" 'Guangzhou,23.134,113.329
        strPOE(14, 0) = "Hamburg" : strPOE(14, 1) = "53.5461" : strPOE(14, 2) = "9.9661" 'Hamburg,53.5461,9.9661
        strPOE(15, 0) = "Hanshin" : strPOE(15, 1) = "34.7316" : strPOE(15, 2) = "135.156" 'Hanshin,34.7316,135.156
        strPOE(16, 0) = "Ho Chi Minh" : strPOE(16, 1) = "10.8205" : strPOE(16, 2) = "106.6608" 'Ho Chi Minh,10.8205,106.6608
        strPOE(17, 0) = "Hong Kong" : strPOE(17, 1) = "22.3436" : strPOE(17, 2) = "114.2829" 'Hong Kong,22.3436,114.2829
        strPOE(18, 0) = "Jawaharlal Nehru" : strPOE(18, 1) = "18.95" : strPOE(18, 2) = "72.94" 'Jawaharlal Nehru,18.95,72.94
        strPOE(19, 0) = "Jebel Ali" : strPOE(19, 1) = "25.0112" : strPOE(19, 2) = "55.0612" 'Jebel Ali,25.0112,55.0612
        strPOE(20, 0) = "Jeddah" : strPOE(20, 1) = "21.4667" : strPOE(20, 2) = "39.1667" 'Jeddah,21.4667,39.1667
        strPOE(21, 0) = "Kaohsiung" : strPOE(21, 1) = "22.6133" : strPOE(21, 2) = "120.2761" 'Kaohsiung,22.6133,120.2761
        strPOE(22, 0) = "Keihin" : strPOE(22, 1) = "35.5698" : strPOE(22, 2) = "139.7674" 'Keihin,35.5698,139.7674
        strPOE(23, 0) = "Laem Chabang" : strPOE(23, 1) = "13.0708" : strPOE(23, 2) = "100.9111" 'Laem Chabang,13.0708,100.9111
        strPOE(24, 0) = "Lianyungung" : strPOE(24, 1) = "34.7345" : strPOE(24, 2) = "119.3626" 'Lianyungung,34.7345,119.3626
        strPOE(25, 0) = "Long Beach" : strPOE(25, 1) = "33.7562" : strPOE(25, 2) = "-118.2175" 'Long Beach,33.7562,-118.2175
        strPOE(26, 0) = "Los Angeles" : strPOE(26, 1) = "33.7291" : strPOE(26, 2) = "-118.262" 'Los Angeles,33.7291,-118.262
        strPOE(27, 0) = "Manila" : strPOE(27, 1) = "14.5833" : strPOE(27, 2) = "121.0001" 'Manila,14.5833,121.0001
        strPOE(28, 0) = "Melbourne" : strPOE(28, 1) = "-37.8369" : strPOE(28, 2) = "144.9445" 'Melbourne,-37.8369,144.9445
        strPOE(29, 0) = "Metro Vancouver" : strPOE(29, 1) = "49.2965" : strPOE(29, 2) = "-123.0883" 'Metro Vancouver,49.2965,-123.0883
        strPOE(30, 0) = "Nagoya" : strPOE(30, 1) = "34.859" : strPOE(30, 2) = "136.8146" 'Nagoya,34.859,136.8146
        strPOE(31, 0) = "New York-New Jersey" : strPOE(31, 1) = "40.668" : strPOE(31, 2) = "-74.0455"
        strPOE(32, 0) = "Ningbo-Zhoushan" : strPOE(32, 1) = "30.0019" : strPOE(32, 2) = "122.0861" 'Ningbo-Zhoushan,30.0019,122.0861
        strPOE(33, 0) = "Kelang" : strPOE(33, 1) = "3.042" : strPOE(33, 2) = "101.45" 'Northport,3.042,101.45
        strPOE(34, 0) = "Said" : strPOE(34, 1) = "31.2652" : strPOE(34, 2) = "32.301" 'Port Said,31.2652,32.301
        strPOE(35, 0) = "Qingdao" : strPOE(35, 1) = "36.0736" : strPOE(35, 2) = "120.3185" 'Qingdao,36.0736,120.3185
        strPOE(36, 0) = "Rotterdam" : strPOE(36, 1) = "51.885" : strPOE(36, 2) = "4.2866" 'Rotterdam,51.885,4.2866
        strPOE(37, 0) = "Salalah" : strPOE(37, 1) = "16.948" : strPOE(37, 2) = "54.0088" 'Salalah,16.948,54.0088
        strPOE(38, 0) = "Santos" : strPOE(38, 1) = "-24.7526" : strPOE(38, 2) = "-47.5729" 'Santos,-24.7526,-47.5729
        strPOE(39, 0) = "Savannah" : strPOE(39, 1) = "32.1256" : strPOE(39, 2) = "-81.1501" 'Savannah,32.1256,-81.1501
        strPOE(40, 0) = "Shanghai" : strPOE(40, 1) = "30.6266" : strPOE(40, 2) = "122.0634" 'Shanghai,30.6266,122.0634
        strPOE(41, 0) = "Sharjah" : strPOE(41, 1) = "25.2449" : strPOE(41, 2) = "55.3394" 'Sharjah,25.2449,55.3394
        strPOE(42, 0) = "Shenzhen" : strPOE(42, 1) = "22.4769" : strPOE(42, 2) = "113.9121" 'Shenzhen,22.4769,113.9121
        strPOE(43, 0) = "Singapore" : strPOE(43, 1) = "1.2736" : strPOE(43, 2) = "103.801" 'Singapore,1.2736,103.801
        strPOE(44, 0) = "Tanjung Pelepas" : strPOE(44, 1) = "1.3667" : strPOE(44, 2) = "103.551" 'Tanjung Pelepa,1.3667,103.551
        strPOE(45, 0) = "Tanjung Perak" : strPOE(45, 1) = "-7.3754" : strPOE(45, 2) = "112.7948" 'Tanjung Perak,-7.3754,112.7948
        strPOE(46, 0) = "Tanjung Priok" : strPOE(46, 1) = "-6.104" : strPOE(46, 2) = "106.8865" 'Tanjung Priok,-6.104,106.8865
        strPOE(47, 0) = "Tianjin" : strPOE(47, 1) = "38.9821" : strPOE(47, 2) = "117.7462" 'Tianjin,38.9821,117.7462
        strPOE(48, 0) = "Valencia" : strPOE(48, 1) = "38.3347" : strPOE(48, 2) = "-0.4845" 'Valencia,38.3347,-0.4845
        strPOE(49, 0) = "Xiamen" : strPOE(49, 1) = "24.3656" : strPOE(49, 2) = "118.2067" 'Xiamen,24.3656,118.2067
        strPOE(50, 0) = "Yingkou" : strPOE(50, 1) = "40.2774" : strPOE(50, 2) = "122.1275" 'Yingkou,40.2774,122.1275
        strPOE(51, 0) = "Georgia Port Authority" : strPOE(51, 1) = "32.0833" : strPOE(51, 2) = "-81.1" 'Georgia Port Authority,32.0833,-81.1
        strPOE(52, 0) = "Port Authority of Long Beach" : strPOE(52, 1) = "33.7669" : strPOE(52, 2) = "-118.1883"
        strPOE(53, 0) = "New York And New Jersey" : strPOE(53, 1) = "40.74" : strPOE(53, 2) = "-73.99" 'ny/nj
        strPOE(54, 0) = "Baltimore" : strPOE(54, 1) = "39.3251" : strPOE(54, 2) = "-76.5106" 'Baltimore,39.3251,-76.5106
        strPOE(55, 0) = "GPA" : strPOE(55, 1) = "32.0833" : strPOE(55, 2) = "-81.1" 'GPA,32.0833,-81.1
        strPOE(56, 0) = "Everglades" : strPOE(56, 1) = "25.7622" : strPOE(56, 2) = "-80.1284" 'Miami,25.7622,-80.1284
        strPOE(57, 0) = "Virginia" : strPOE(57, 1) = "36.9786" : strPOE(57, 2) = "-76.4283" 'Norfolk,36.9786,-76.4283
        strPOE(58, 0) = "Charleston" : strPOE(58, 1) = "32.7786" : strPOE(58, 2) = "-79.9371" 'Southport,32.7786,-79.9371
        strPOE(59, 0) = "Boston" : strPOE(59, 1) = "42.3443" : strPOE(59, 2) = "-71.105"
        strPOE(60, 0) = "San Francisco" : strPOE(60, 1) = "37.7963" : strPOE(60, 2) = "-122.3947" 'San Francico,37.7963,-122.3947
        strPOE(61, 0) = "Hueneme" : strPOE(61, 1) = "34.1492" : strPOE(61, 2) = "-119.2087" 'Oxnard,34.1492,-119.2087
        strPOE(62, 0) = "Seattle" : strPOE(62, 1) = "47.6064" : strPOE(62, 2) = "-122.33" 'Seattle,47.6064,-122.33
        strPOE(63, 0) = "Tacoma" : strPOE(63, 1) = "47.2489" : strPOE(63, 2) = "-122.437"
        strPOE(64, 0) = "Oakland" : strPOE(64, 1) = "37.7957" : strPOE(64, 2) = "-122.2792" 'Oakland,37.7957,-122.2792
        strPOE(65, 0) = "Houston" : strPOE(65, 1) = "29.3031" : strPOE(65, 2) = "-94.7926" 'Galveston, 29.3031, -94.7926
        strPOE(66, 0) = "New York" : strPOE(66, 1) = "40.668" : strPOE(66, 2) = "-74.0455"
        strPOE(67, 0) = "New Jersey" : strPOE(67, 1) = "40.668" : strPOE(67, 2) = "-74.0455"
        strPOE(68, 0) = "Miami" : strPOE(68, 1) = "25.7781" : strPOE(68, 2) = "-80.1791"
        strPOE(69, 0) = "New Orleans" : strPOE(69, 1) = "29.9371" : strPOE(69, 2) = "-90.0614"
        strPOE(70, 0) = "Taiwan" : strPOE(70, 1) = "25.1569" : strPOE(70, 2) = "121.3513" 'Keelung,25.1569,121.3513
        strPOE(71, 0) = "Taipei" : strPOE(71, 1) = "25.1569" : strPOE(71, 2) = "121.3513" 'Keelung,25.1569,121.3513
        strPOE(72, 0) = "Sydney" : strPOE(72, 1) = "-33.8462" : strPOE(72, 2) = "151.2489" 'botany, 33.8462, 151.2489
        strPOE(73, 0) = "Botany" : strPOE(73, 1) = "-33.8462" : strPOE(73, 2) = "151.2489" 'botany, 33.8462, 151.2489
        strPOE(74, 0) = "Adelaide" : strPOE(74, 1) = "-34.8443" : strPOE(74, 2) = "138.5054" ' Port Adelaide, 34.8443, 138.5054
        strPOE(75, 0) = "Tokyo" : strPOE(75, 1) = "35.6168" : strPOE(75, 2) = "139.7958" ' Tokyo, 35.6168, 139.7958
        strPOE(76, 0) = "Kobe" : strPOE(76, 1) = "34.6775" : strPOE(76, 2) = "135.2269" 'Kobe,34.6775,135.2269
        strPOE(77, 0) = "Osaka" : strPOE(77, 1) = "34.63" : strPOE(77, 2) = "135.39"
        strPOE(78, 0) = "Yokohama" : strPOE(78, 1) = "35.4498" : strPOE(78, 2) = "139.6649" 'yokohama, 35.4498, 139.6b49
        strPOE(79, 0) = "Bangkok" : strPOE(79, 1) = "13.7037" : strPOE(79, 2) = "100.5754"
        strPOE(80, 0) = "Galveston" : strPOE(80, 1) = "29.3031" : strPOE(80, 2) = "-94.7926" ' Galveston, 29.3031, -94.7926
        strPOE(81, 0) = "Qinzhou" : strPOE(81, 1) = "21.7273" : strPOE(81, 2) = "108.5888" ' Qinzhou, 21.7273, 108.5888
        strPOE(82, 0) = "Marsaxlokk" : strPOE(82, 1) = "35.8408" : strPOE(82, 2) = "14.5458"
        strPOE(83, 0) = "Mundra" : strPOE(83, 1) = "22.8935" : strPOE(83, 2) = "69.7213" ' Mundra, 22.8935, 69.7213
        strPOE(84, 0) = "Rizhao" : strPOE(84, 1) = "35.3854" : strPOE(84, 2) = "119.5585" ' Rizhao, 35.3854, 119.5586
        strPOE(85, 0) = "Foshan" : strPOE(85, 1) = "22.9406" : strPOE(85, 2) = "113.2579" ' Foshan, 22.9406, 113.2579
        strPOE(86, 0) = "Dongguan" : strPOE(86, 1) = "22.95" : strPOE(86, 2) = "113.55" ' DongGuan
        strPOE(87, 0) = "Guangxi Beibu" : strPOE(87, 1) = "21.7017" : strPOE(87, 2) = "108.6131" 'Guangxi Beibu, 21.7017, 108.6131
        strPOE(88, 0) = "Cai Mep" : strPOE(88, 1) = "10.5637" : strPOE(88, 2) = "107.0593" 'Cai Mep, 10.5637, 107.0592 
        strPOE(89, 0) = "Yingkao" : strPOE(89, 1) = "40.2808" : strPOE(89, 2) = "122.1244" 'Yingkao, 40.2808, 122.1244 
        strPOE(90, 0) = "Nanjing" : strPOE(90, 1) = "32.23076" : strPOE(90, 2) = "118.79913" 'Nanjing, 32.23076, 118.79913 
        strPOE(91, 0) = "Piraeus" : strPOE(91, 1) = "37.9406" : strPOE(91, 2) = "23.6333" 'Piraeus , 37.9406, 23.6333
        strPOE(92, 0) = "Klang" : strPOE(92, 1) = "2.9999" : strPOE(92, 2) = "101.3928" 'Klang, 2.9999, 101.3928
        strPOE(93, 0) = "Suzhou" : strPOE(93, 1) = "31.2876" : strPOE(93, 2) = "120.6424" 'Suzhou, 31.2876, 120.6424
        strPOE(94, 0) = "Suez" : strPOE(94, 1) = "29.9737" : strPOE(94, 2) = "32.5507" ' Suez, 29.9737, 32.5507
        strPOE(95, 0) = "Fouzhou" : strPOE(95, 1) = "26.09" : strPOE(95, 2) = "119.53" ' Foozhou, 26.09, 119.53
        strPOE(96, 0) = "Taicang" : strPOE(96, 1) = "31.6206" : strPOE(96, 2) = "121.1520" 'Taicang, 31.6206, 121.1520
        strPOE(97, 0) = "Hai Phong" : strPOE(97, 1) = "20.8645" : strPOE(97, 2) = "106.6850" 'Hai Phong, 20.8645, 106.6850
        strPOE(98, 0) = "Nhava Sheva" : strPOE(98, 1) = "18.95" : strPOE(98, 2) = "72.94" 'Nhava Sheva, 18.95, 72.94
        strPOE(99, 0) = "Mumbai" : strPOE(99, 1) = "18.9499" : strPOE(99, 2) = "72.9512" 'Mumbai, 18.9499, 72.9512
        strPOE(100, 0) = "Cochin" : strPOE(100, 1) = "9.9546" : strPOE(100, 2) = "76.2678" 'Cochin, 9.9546, 76.2677
        strPOE(101, 0) = "Chennai" : strPOE(101, 1) = "13.0815" : strPOE(101, 2) = "80.2921" 'Chennai, 13.0815, 80.2921
        strPOE(102, 0) = "Tanger Med" : strPOE(102, 1) = "35.875" : strPOE(102, 2) = "-5.5207" ' "Tanger Med, 35.875, -5.5207"
        strPOE(103, 0) = "Barcelona" : strPOE(103, 1) = "41.3874" : strPOE(103, 2) = "2.1686" 'Barcelona, 41.3873, 2.1685
        strPOE(104, 0) = "Vancouver" : strPOE(104, 1) = "49.2827" : strPOE(104, 2) = "-123.1207" 'vancouver, 49.2827, -123.12077

        ' Contains does a case-sensitive ordinal search and the loop stops at the first hit, so
        ' row order settles overlapping names. Example: "Port Authority of Long Beach" contains
        ' "Long Beach" (row 25), so it gets 33.7562 and -118.2175 and never row 52's values. Plain
        ' "Vancouver" does not contain "Metro Vancouver" (row 29), so it reaches row 104.
        For intCountryPOE = 1 To 104 'determine if we need to change lat/long
            If PortofEntry.Contains(strPOE(intCountryPOE, 0)) Then
                txtLatitude = strPOE(intCountryPOE, 1)
                txtLongitude = strPOE(intCountryPOE, 2)
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns True when either of two checks passes. The first compares two characters taken from
    ''' the password with UsernameConvert1 and UsernameConvert2 of the user name; the second lets
    ''' UserExists2 look up the name and password in the LSUser table.
    ''' </summary>
    Public Function UserExists(ByVal UserName As String, ByVal Password As String, ByVal RememberMe As Boolean, ByVal CompanyName As String, ByVal ProjectName As String) As Boolean

        Dim UserName2, Password2 As String
        UserName2 = ""
        Password2 = ""
        ' Only a trimmed password longer than 10 characters is long enough to have a character at
        ' index 10.
        If Password.Trim.Length > 10 Then

            ' Substring(0) returns the whole string and (2) indexes its characters, so UserName2
            ' gets the third character and Password2 the eleventh. Example: "ABCDEFGHIJKL" gives
            ' "C" and "K".
            UserName2 = Password.Trim.Substring(0)(2)
            Password2 = Password.Trim.Substring(0)(10)
        End If
        Dim UserFullName As String = My.User.Name
        If Not CompanyName = "" Then
            If Not ProjectName = "Logix8.163572" Then
            End If
        End If
        ' Both taken characters must equal the converted user name values. If either differs, the
        ' table lookup below decides the result.
        If UserName2 = UsernameConvert1(UserName) And Password2 = UsernameConvert2(UserName) Then UserExists = True : Exit Function
        If UserExists2(UserName, Password) Then UserExists = True : Exit Function

        UserExists = False
    End Function
    ''' <summary>
    ''' Loads the entire LSUser table and filters its default view to rows whose Name equals
    ''' UserName. It returns True as soon as one of those rows has a Password value equal to
    ''' Password under VB's = comparison.
    ''' </summary>
    Public Function UserExists2(ByVal UserName As String, ByVal Password As String) As Boolean

        Dim UserAdapter As New Database1DataSetTableAdapters.LSUserTableAdapter
        Dim UserTable As New Database1DataSet.LSUserDataTable
        UserAdapter.Fill(UserTable)
        Dim View1 As System.Data.DataView = UserTable.DefaultView
        ' Single quotes are doubled because RowFilter wraps the name in quotes. For example, a
        ' name such as ab'c becomes 'ab''c' inside the filter expression.
        View1.RowFilter = "Name = '" & Replace(UserName, "'", "''") & "'"
        For Each UserRow As System.Data.DataRowView In View1
            ' Every row with that Name is tried in view order. If none has a matching password,
            ' the loop ends and the function returns False.
            If CStr(UserRow("Password")) = Password Then UserExists2 = True : Exit Function
        Next
        UserExists2 = False
    End Function

End Module
