Partial Module GeneralFunctions

    ''' <summary>
    ''' The twin of UpdateSite for a new site: adds NewSite as a SiteLocation row of user UserID
    ''' and, when Geocode is set and the site has no coordinates, looks them up as UpdateSite does.
    ''' intZipMatch gets SiteLocationMatch's level (5 five-digit, 3 three-digit, 2 city/state,
    ''' 1 state, -1 no match saved anyway), or 99 when the site already had coordinates. A no-match
    ''' answered with "ReEnter" (-2) or Cancel (-3) adds nothing. On success NewSite.ID is the
    ''' new row's ID.
    ''' </summary>
    Public Function AddSite(ByVal strInstallFolder As String, ByVal UserID As Integer, ByVal NewSite As Sites, ByVal Geocode As Boolean, ByRef intZipMatch As Integer) As Boolean

        ' The adapter and table are local, and the row only reaches the database through the
        ' Update call near the end, so every early return leaves the database untouched.
        Dim SiteAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteTable As New Database1DataSet.SiteLocationDataTable
        Dim TransactionSuccess As Integer = 0

        ' Reset here so a site that skips the lookup ends with 0, unless the coordinate check
        ' after EndEdit turns it into 99.
        intZipMatch = 0

        ' NewSiteLocationRow gives a detached row with the table's columns, and it joins the table
        ' only at AddSiteLocationRow.
        Dim dr As Database1DataSet.SiteLocationRow = SiteTable.NewSiteLocationRow
        ' intCategory decides the port-of-entry lookup, the site-name limit, whether geocoding
        ' runs and the NewSiteName limits below.
        Dim intCategory As Integer = ReadSiteCategory(NewSite.SiteCategories, "SiteCategories")
        With dr
            .BeginEdit()
            .Item("LSUserID") = UserID
            .LSZipLocID = NewSite.LSZipLocID
            .SiteName = SiteText(NewSite.SiteName, "")
            .City = SiteText(NewSite.City, "")
            .State = SiteText(NewSite.State, "")
            .ZipCode = SiteText(NewSite.Zip, "")
            ._Region = SiteText(NewSite.Region, "")
            .Country = SiteText(NewSite.Country, "0")
            .Address = SiteText(NewSite.Cost, "")
            .SiteCategories = NewSite.SiteCategories
            .Notes = SiteText(NewSite.Notes, "")
            .NewSiteName = SiteText(NewSite.NewSiteName, "")
            ' NewSite's own coordinates are normalised too, because the missing-coordinate test
            ' before the lookup reads them rather than the row.
            NewSite.Latitude = SiteText(NewSite.Latitude, "")
            NewSite.Longitude = SiteText(NewSite.Longitude, "")

            Dim txtLatitude, txtLongitude As String
            ' These placeholders mean no coordinates. PortofEntry_LatLong replaces them only on a
            ' hit, and the tests below and after EndEdit compare against exactly these strings.
            txtLatitude = "000000"
            txtLongitude = "0000000"
            ' A blank zip is stored as "00000", and that same value goes to the lookup and back
            ' into NewSite.Zip.
            If String.IsNullOrWhiteSpace(.ZipCode) Then .ZipCode = "00000"

            ' A supplier whose Address names a port of entry takes the port's coordinates.
            If .Country = "" Or .Country = "0" Or (.Address = "" Or .Address = "0") Then
            ElseIf intCategory = 2 Or intCategory = 3 Then
                ' Numeric addresses and ones containing a colon are not treated as port names, so
                ' only other text reaches the port lookup.
                If Not (IsNumeric(.Address) Or .Address.Contains(":")) Then
                    PortofEntry_LatLong(.Address, txtLatitude, txtLongitude)
                    If txtLatitude <> "000000" Then NewSite.Latitude = txtLatitude
                    If txtLongitude <> "0000000" Then NewSite.Longitude = txtLongitude
                End If
            End If

            ' Category 1 rows whose NewSiteName contains "DEFAULTS" allow names up to 60
            ' characters, and every other row uses maxSitenameLength. Either overflow stores "0"
            ' and sets a code that makes the function return False after EndEdit.
            If intCategory = 1 And .NewSiteName.Contains("DEFAULTS") Then
                If .SiteName.Length > 60 Then
                    TransactionSuccess = 11
                    .SiteName = "0"
                End If
            ElseIf .SiteName.Length > maxSitenameLength Then
                TransactionSuccess = 10
                .SiteName = "0"
            End If

            Dim Lat As String = NewSite.Latitude.Trim
            Dim Lng As String = NewSite.Longitude.Trim
            ' The lookup needs all four: the Geocode flag, a latitude or longitude missing in any
            ' of the listed forms, a category above 1 and one outside 24 to 27. Example: category
            ' 32 with Lat "TBD" is looked up, and category 25 never is.
            If Geocode And (Lat = "" Or Lng = "" Or Lat = "0" Or Lng = "0" Or Lat = "TBD" Or Lng = "TBD" Or Lat = "000000" Or Lng = "0000000") And intCategory > 1 And Not (intCategory >= 24 And intCategory <= 27) Then
                ' Item 4 of the display options list sets CityStateFill, which is handed to
                ' SiteLocationMatch.
                If frmMainForm.cbxDisplayOptions.GetSelected(4) Then
                    CityStateFill = True
                Else
                    CityStateFill = False
                End If
                ' The lookup's results are read back below from NewSite.Latitude,
                ' NewSite.Longitude and intZipMatch.
                SiteLocations.SiteLocationMatch(strInstallFolder, .ZipCode, .City, .State, ._Region, .Country, NewSite.Latitude, NewSite.Longitude, intZipMatch, CityStateFill)
            End If
            ' Fills only blank NewSite fields from the row, so the caller's object and the saved
            ' row agree on city, state and country.
            If .City.Trim.Length > 0 And String.IsNullOrWhiteSpace(NewSite.City) Then NewSite.City = .City.Trim
            If .State.Trim.Length > 0 And String.IsNullOrWhiteSpace(NewSite.State) Then NewSite.State = .State.Trim
            If .Country.Trim.Length > 0 And String.IsNullOrWhiteSpace(NewSite.Country) Then NewSite.Country = .Country.Trim
            NewSite.Zip = .ZipCode

            ' Copied after the lookup, so the row stores the found, port or original coordinates,
            ' or the placeholders when nothing was found.
            .Latitude = NewSite.Latitude
            .Longitude = NewSite.Longitude

            ' The five numbered slot groups are stored as text, and the length loop below reads
            ' them back by column name.
            .Quantity1 = SiteText(NewSite.Quantity1, "0")
            .Trans1 = SiteText(NewSite.Trans1, "0")
            .Prdt1 = SiteText(NewSite.Prdt1, "0")
            .NewSiteName1 = SiteText(NewSite.NewSiteName1, "")
            .Quantity2 = SiteText(NewSite.Quantity2, "0")
            .Trans2 = SiteText(NewSite.Trans2, "0")
            .Prdt2 = SiteText(NewSite.Prdt2, "0")
            .NewSiteName2 = SiteText(NewSite.NewSiteName2, "")
            .Quantity3 = SiteText(NewSite.Quantity3, "0")
            .Trans3 = SiteText(NewSite.Trans3, "0")
            .Prdt3 = SiteText(NewSite.Prdt3, "0")
            .NewSiteName3 = SiteText(NewSite.NewSiteName3, "")
            .Quantity4 = SiteText(NewSite.Quantity4, "0")
            .Trans4 = SiteText(NewSite.Trans4, "0")
            .Prdt4 = SiteText(NewSite.Prdt4, "0")
            .NewSiteName4 = SiteText(NewSite.NewSiteName4, "")
            .Quantity5 = SiteText(NewSite.Quantity5, "0")
            .Trans5 = SiteText(NewSite.Trans5, "0")
            .Prdt5 = SiteText(NewSite.Prdt5, "0")
            .NewSiteName5 = SiteText(NewSite.NewSiteName5, "")
            .SiteName1 = SiteText(NewSite.SiteName1, "0")
            .SiteName2 = SiteText(NewSite.SiteName2, "0")
            .SiteName3 = SiteText(NewSite.SiteName3, "0")
            .SiteName4 = SiteText(NewSite.SiteName4, "0")
            .SiteName5 = SiteText(NewSite.SiteName5, "0")
            .AddSiteName1 = SiteText(NewSite.AddSiteName1, "0")
            .AddSiteName2 = SiteText(NewSite.AddSiteName2, "0")
            .AddSiteName3 = SiteText(NewSite.AddSiteName3, "0")
            .AddSiteName4 = SiteText(NewSite.AddSiteName4, "0")
            .AddSiteName5 = SiteText(NewSite.AddSiteName5, "0")

            ' The same limits as UpdateSite.
            For Each col As String In New String() {"Quantity", "Trans", "NewSiteName", "Prdt"}
                ' Columns are addressed by name, such as "Quantity3". An over-long value becomes
                ' "0" and sets a code, and a later overflow overwrites the code, so the last one
                ' picks the message. Example: a 12-character NewSiteName2 on a category 16 site
                ' sets 3.
                For i As Integer = 1 To 5
                    Dim v As String = CStr(.Item(col & i.ToString))
                    If col = "NewSiteName" Then
                        If v.Length > 10 And intCategory < 32 Then TransactionSuccess = 3 : .Item(col & i.ToString) = "0"
                        ' Category 32 and above allow 30 characters in slots 2 to 5, while slot 1
                        ' is checked only by the NewSiteName1 rule below.
                        If v.Length > 30 And intCategory >= 32 And i > 1 Then TransactionSuccess = 6 : .Item(col & i.ToString) = "0"
                    ElseIf v.Length > 10 Then
                        If col = "Quantity" Then TransactionSuccess = 1
                        If col = "Trans" Then TransactionSuccess = 2
                        If col = "Prdt" Then TransactionSuccess = 4
                        .Item(col & i.ToString) = "0"
                    End If
                Next
            Next
            If ._Region.Length > 20 Then
                TransactionSuccess = 5
                ._Region = ""
            End If
            ' A NewSiteName1 containing Chr(133) or "//" may have 32 characters, and any other may
            ' have 20.
            If .NewSiteName1.Contains(Chr(133)) Or .NewSiteName1.Contains("//") Then
                If .NewSiteName1.Length > 32 Then
                    TransactionSuccess = 8
                    .NewSiteName1 = "0"
                End If
            ElseIf .NewSiteName1.Length > 20 Then
                TransactionSuccess = 7
                .NewSiteName1 = "0"
            End If
            ' Over-long coordinates are stored as "0", and category 0 rows skip this check.
            If .Latitude.Length > 10 And intCategory >= 1 Then
                TransactionSuccess = 12
                .Latitude = "0"
            End If
            If .Longitude.Length > 10 And intCategory >= 1 Then
                TransactionSuccess = 12
                .Longitude = "0"
            End If
            .EndEdit()
        End With

        ' A nonzero code shows at most one message and returns before the row is added, so nothing
        ' is saved.
        If TransactionSuccess > 0 Then
            If TransactionSuccess > 0 And TransactionSuccess < 5 Then
                MessageBox.Show("Entry is too large.  Limit is 9999999999.  Please reenter.")
            End If
            If TransactionSuccess = 5 Then MessageBox.Show("Region code length is limited to 20 characters. Please reenter")
            If TransactionSuccess = 6 Then MessageBox.Show("Mode/SKU code is limited to 30 characters. Please reenter")
            If TransactionSuccess = 7 Then MessageBox.Show("Mode or Order Number is limited to 20 characters. Please reenter")
            If TransactionSuccess = 8 Then MessageBox.Show("PO and Order Number limited to 30 total characters. Please reenter")
            If TransactionSuccess = 10 Then MessageBox.Show("Sitename is limited to " & maxSitenameLength.ToString & " total characters. Please reenter")
            If TransactionSuccess = 11 Then MessageBox.Show("Product names are limited to a total of 60 characters. Please reenter")
            If TransactionSuccess = 12 Then MessageBox.Show("Too many characters. Limit is 10 characters. Please reenter")
            Return False
        End If

        ' "ReEnter data and try again" and Cancel at the no-match question leave the site unsaved.
        If intZipMatch = -2 Or intZipMatch = -3 Then Return False

        ' Level 1 asks whether a state/country match is acceptable. No stores the placeholders and
        ' reports -1, and Yes keeps the coordinates and writes NewSite's city and state into the
        ' row.
        If intZipMatch = 1 Then
            If MessageBox.Show("Match at State/Country Level  ...  " & NewSite.City.Trim & " " & NewSite.State & " ?", "No Match Found", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                dr.Latitude = "000000"
                dr.Longitude = "0000000"
                intZipMatch = -1
            Else
                dr.City = NewSite.City
                dr.State = NewSite.State
            End If
        ElseIf dr.Latitude <> "000000" And dr.Longitude <> "0000000" And intZipMatch = 0 Then
            intZipMatch = 99
        End If

        SiteTable.AddSiteLocationRow(dr)
        SiteAdapter.Update(SiteTable)
        ' The adapter gives the inserted row the ID the database made.
        NewSite.ID = dr.ID

        If Not SiteAdapter Is Nothing Then
            SiteAdapter.Dispose()
            SiteAdapter.Connection.Close()
            SiteAdapter = Nothing
            SiteTable = Nothing
        End If

        Return True

    End Function

    ' Nothing and blank values get the column's default, as the import path gives them.
    Private Function SiteText(ByVal value As String, ByVal blank As String) As String
        If String.IsNullOrWhiteSpace(value) Then Return blank
        ' Values come back trimmed, so the length limits above measure the trimmed text.
        Return value.Trim
    End Function

End Module
