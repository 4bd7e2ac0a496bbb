' Imports sites and users from XML files into the local database and returns the ID of the
' importing user. A user file is found next to the site file, and its rows are read into a working
' list of names and IDs. If the password is not empty, the row whose name matches the importer
' supplies that password, display name and settings to the caller. The file's users are saved to
' the LSUser table before the site rows, so every owner ID a site refers to is stored first. Each
' site row is then checked field by field, given to its matched owner and queued. A single adapter
' update then commits the queued rows, together with any earlier deletions.
Imports System.Data.SqlServerCe
Imports System.Math

Partial Module GeneralFunctions

    ''' <summary>
    ''' Besides the return value, the function sets LSPassword, LSDisplayname, LSRememberMe and
    ''' DB_Database for the caller; LSMergeData is only read. It returns the importing user's ID as
    ''' stored in the file, 9999 when the final save throws, or -1 when no user name in the file
    ''' matches. Because UserID is passed ByVal, the changes made to it below stay local.
    ''' </summary>
    Public Function ImportLSData(ByVal UserID As Integer, ByVal ImportDataLocation As String, ByVal LSUser As String, ByRef LSPassword As String, ByRef LSDisplayname As String, ByRef LSRememberMe As Integer, ByRef LSMergeData As Boolean, ByVal ErrorChecking As Boolean, ByRef DB_Database As String) As Integer
        Dim strUserName As String = GeneralFunctions.GetUserName(UserID)
        ' A caller with no positive ID is identified by the LSUser name passed in rather than by a
        ' name looked up from the local database.
        If UserID <= 0 Then strUserName = LSUser

        Dim strExportFile As String
        Dim intNewUserID, intCategoryID As Integer
        Dim strSiteNumber As String
        Dim dtmDateCreated As Date
        Dim lsUserDt As New Database1DataSet.LSUserDataTable
        ' An empty login name becomes three spaces, so the Trim comparison below matches only file
        ' rows whose name is also blank after trimming.
        If String.IsNullOrEmpty(LSUser) Then LSUser = "   "

        ' The user file has the same path as the site file, except that its last three characters
        ' are replaced. For example, "site.xml" becomes "site.pou", while a path containing "sysl"
        ' gets "dll" instead. A path shorter than three characters makes Remove throw.
        If ImportDataLocation.Contains("sysl") Then
            strExportFile = ImportDataLocation.Remove(ImportDataLocation.Length - 3, 3) & "dll"
        Else
            strExportFile = ImportDataLocation.Remove(ImportDataLocation.Length - 3, 3) & "pou"
        End If

        'Setup datatable to keep track of all the users in the users table and their ids
        Dim UserInfo As New Microsoft.VisualBasic.Collection
        ' Loads the user rows from that file; the rest of the function relies on this table for
        ' every name and ID match.
        lsUserDt.ReadXml(strExportFile)

        ' Records each file user's ID and name in UserInfo. The row whose trimmed name equals the
        ' login name replaces UserID and strUserName, so every later match uses the name exactly
        ' as the file spells it.
        For Each lsUserRow As Database1DataSet.LSUserRow In lsUserDt.Select
            Dim ld1 As New ImportDataUserInfo
            ld1.OriginalID = lsUserRow.ID
            ld1.Name = lsUserRow.Name
            If LSUser.Trim = lsUserRow.Name.Trim Then
                UserID = lsUserRow.ID
                strUserName = lsUserRow.Name
                LSRememberMe = lsUserRow.FailedLoginAttempts
            End If
            UserInfo.Add(ld1)
        Next

        Dim SiteLocationTA As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDT As New Database1DataSet.SiteLocationDataTable
        ' Loads the current site rows, so that deletions and new rows can be committed in one
        ' Update at the end.
        SiteLocationTA.Fill(SiteLocationDT)

        'Clear database before importing
        If LSMergeData = False Then
            For Each SiteLocationRow As Database1DataSet.SiteLocationRow In SiteLocationDT.Select
                SiteLocationRow.Delete()
            Next

            ' BeginLoadData suspends notifications, index maintenance and constraint checks on the
            ' table while the imported rows are added.
            SiteLocationDT.BeginLoadData()

        End If

        ' Finds the file row for the importing user and takes its credentials and settings from
        ' it.
        For Each lsUserRow As Database1DataSet.LSUserRow In lsUserDt.Select

            For Each ui As ImportDataUserInfo In UserInfo
                ' The empty branches exist so that Trim is never called on an empty or Nothing
                ' name; when either name is empty, nothing is taken from the row.
                If String.IsNullOrEmpty(strUserName) And String.IsNullOrEmpty(lsUserRow.Name) Then
                ElseIf String.IsNullOrEmpty(strUserName) = False And String.IsNullOrEmpty(lsUserRow.Name) Then

                ElseIf String.IsNullOrEmpty(strUserName) And String.IsNullOrEmpty(lsUserRow.Name) = False Then

                ElseIf strUserName.Trim = lsUserRow.Name.Trim Then
                    ' The test reads only strUserName and the row, not ui. When it holds, it
                    ' therefore holds on the first entry in UserInfo, which receives this ID
                    ' before Exit For.
                    ui.NewID = lsUserRow.ID

                    Try

                        ' A row with an empty password leaves LSPassword, LSDisplayname and
                        ' DB_Database as the caller passed them in.
                        If IsNothing(lsUserRow.Password) Then lsUserRow.Password = ""

                        If String.IsNullOrEmpty(lsUserRow.Password) Then
                        Else
                            LSPassword = lsUserRow.Password
                            LSDisplayname = lsUserRow.DisplayName
                            LSRememberMe = lsUserRow.FailedLoginAttempts
                            ' Reading a typed column that holds DBNull throws, and the Catch below
                            ' then sets the default database name.
                            Dim dtmDateLastLogin As Date = lsUserRow.DateLastLogin

                            If IsNothing(lsUserRow.DateCreated) Then
                            Else
                                dtmDateCreated = lsUserRow.DateCreated
                                ' DateCreated must equal one of these timestamps exactly to pick a
                                ' map database. Any other value falls through to the 3-digit
                                ' default.
                                If dtmDateCreated = #8/19/2014 6:36:00 PM# Then
                                    DB_Database = "USA ZipCodes Database"
                                ElseIf dtmDateCreated = #9/25/2014 7:06:00 PM# Then
                                    DB_Database = "ASIA Geocode Database"
                                ElseIf dtmDateCreated = #12/17/2013 8:29:00 PM# Then
                                    DB_Database = "AUS Major Cities Geocode Database"
                                ElseIf dtmDateCreated = #12/15/2014 7:05:00 AM# Then
                                    DB_Database = "AUS Postal Codes Geocode Database"
                                ElseIf dtmDateCreated = #2/9/2014 5:08:00 PM# Then
                                    DB_Database = "CHINA Major Cities Geocode Database"
                                ElseIf dtmDateCreated = #9/25/2014 4:00:00 PM# Then
                                    DB_Database = "EUROPE Geocode Database"
                                ElseIf dtmDateCreated = #11/19/2015 8:36:00 AM# Then
                                    DB_Database = "NORTH AMERICA Geocode Database"
                                ElseIf dtmDateCreated = #2/15/2014 5:27:00 PM# Then
                                    DB_Database = "OCEANIA AUS Geocode Database"
                                ElseIf dtmDateCreated = #9/25/2014 7:32:00 PM# Then
                                    DB_Database = "SOUTH AMERICA Geocode Database"
                                ElseIf dtmDateCreated = #1/14/2013 1:46:00 PM# Then
                                    DB_Database = "SYDNEY AUS Geocode Database"
                                ElseIf dtmDateCreated = #11/13/2015 4:07:00 PM# Then
                                    DB_Database = "MEXICO Geocode Database"
                                ElseIf dtmDateCreated = #11/24/2015 8:33:00 PM# Then
                                    DB_Database = "FRANCE Geocode Database"
                                ElseIf dtmDateCreated = #11/29/2015 11:58:00 AM# Then
                                    DB_Database = "GERMANY Geocode Database"
                                ElseIf dtmDateCreated = #11/30/2015 10:21:00 AM# Then
                                    DB_Database = "ITALY Geocode Database"
                                ElseIf dtmDateCreated = #11/30/2015 2:18:00 PM# Then
                                    DB_Database = "SPAIN Geocode Database"
                                ElseIf dtmDateCreated = #10/1/2018 12:13:00 PM# Then
                                    DB_Database = "ROMANIA Geocode Database"
                                ElseIf dtmDateCreated = #9/3/2021 11:18:00 AM# Then
                                    DB_Database = "JAPAN Geocode Database"
                                Else
                                    DB_Database = "USA 3-Digit Geocode Database"
                                End If

                            End If
                            ' A last-login time later than the current clock shows a message, and
                            ' End then stops the whole application at once; nothing after this
                            ' point runs.
                            If dtmDateLastLogin > Now Then
                                MessageBox.Show("Insufficient Cache Memory. Contact Telvaren Solutions for assistance.")
                                End
                            End If
                        End If
                    Catch ex As Exception
                        ' Any failure while reading this row's fields, such as a null date or
                        ' display name, selects the same default database that an unmatched
                        ' creation time selects.
                        DB_Database = "USA 3-Digit Geocode Database"
                    End Try
                    ' Only one UserInfo pass per file user is needed, because the outcome does not
                    ' depend on which entry is being visited.
                    Exit For

                End If
            Next
        Next

        ' The file's users join the LSUser table with their own IDs (the owners the sites below
        ' keep), unless that ID is stored already, so the next export writes them out again.
        Dim LSUserTA As New Fendavik._0.Database1DataSetTableAdapters.LSUserTableAdapter
        Dim LSUserStored As New Database1DataSet.LSUserDataTable
        LSUserTA.Fill(LSUserStored)
        For Each lsUserRow As Database1DataSet.LSUserRow In lsUserDt.Select
            ' The filter text has the form "ID = 5". ItemArray copies all column values into a new
            ' row in the Added state, so Update inserts that row. Users whose ID is already stored
            ' are left unchanged.
            If LSUserStored.Select("ID = " & lsUserRow.ID.ToString).Length = 0 Then LSUserStored.Rows.Add(lsUserRow.ItemArray)
        Next
        LSUserTA.Update(LSUserStored)
        LSUserTA.Dispose()

        Dim SiteLocationRead As New Database1DataSet.SiteLocationDataTable

        ' The site rows are read from the path the caller gave, not from the derived user file.
        SiteLocationRead.ReadXml(ImportDataLocation)

        Dim ID As Integer = 0

        Dim intResult1 As Integer = 0
        Dim intImportRecord As Integer = 0
        Dim intScreenRecords As Integer = 0
        For Each SiteLocationRow As Database1DataSet.SiteLocationRow In SiteLocationRead
            intImportRecord = intImportRecord + 1
            intScreenRecords = intScreenRecords + 1
            ' ID is reset for every site row, so a row that matches no user keeps 0 and is skipped
            ' further down.
            ID = 0
            With SiteLocationRow

                For Each ui As ImportDataUserInfo In UserInfo

                    ' The trimmed name is written back into the shared UserInfo entry, so the
                    ' final name search at the end also sees the trimmed form.
                    ui.Name = ui.Name.Trim
                    ' And binds tighter than Or, so a user matches on (own ID with mDemo 0) or
                    ' (row owner 9 with mDemo 1). A user named "jsample" matches every row. If
                    ' nothing matches, ID stays 0 for this row.
                    If .LSUserID = ui.OriginalID And mDemo = 0 Or .LSUserID = 9 And mDemo = 1 Or ui.Name.Trim = "jsample" Then
                        ui.NewID = ui.OriginalID
                        ID = ui.NewID
                        ' intResult1 counts matched site rows, and a count of zero triggers the
                        ' message after the loop.
                        intResult1 += 1
                        Exit For

                    End If
                Next

                ' When ID is 0, this array may be empty. It is indexed only in the branch where ID
                ' is not 0.
                Dim LSUserRowX = CType(lsUserDt.Select("ID = " & ID.ToString), Database1DataSet.LSUserRow())

                Try
                    ' Each text field goes through the same steps: replace null, with a Catch for
                    ' a read that throws, then pass through ValidateString with a number that
                    ' differs by field, such as 60 for the site name and 35 for the city.
                    If .IsSiteNameNull Then .SiteName = "Sitename is blank"
                Catch ex As Exception
                    .SiteName = ""
                End Try
                .SiteName = ValidateString(.SiteName, 60)

                Try
                    If .IsCityNull Then .City = ""
                Catch ex As Exception
                    .City = ""
                End Try
                .City = ValidateString(.City, 35)
                Try
                    If .IsStateNull Then .State = ""
                Catch ex As Exception
                    .State = ""
                End Try
                .State = ValidateString(.State, 20)
                ' The category number decides the special cases that follow. Categories 26 and 27
                ' may set the install folder, 1 can skip the zip code steps, and 32 and 33 trigger
                ' the transport field rework.
                intCategoryID = ReadSiteCategory(.SiteCategories, "SiteCategories")
                If (intCategoryID = 26 Or intCategoryID = 27) AndAlso Not .IsNewSiteNameNull Then
                    strdummy = .NewSiteName
                    ' Only an import whose path contains "sysl.der", and only while the Login
                    ' form's install folder box is still empty, copies the site's NewSiteName into
                    ' that box. The first matching row wins.
                    If ImportDataLocation.Contains("sysl.der") = True And .NewSiteName <> "" And Login.txtInstallFolder.Text = "" Then
                        Login.txtInstallFolder.Text = .NewSiteName
                    End If
                End If
                Try
                    If .IsNewSiteNameNull Then .NewSiteName = ""
                    ' A category 1 row whose NewSiteName contains "DEFAULTS" skips this block. The
                    ' block that follows still gives it "00000" if its zip code is missing or
                    ' blank.
                    If intCategoryID = 1 And .NewSiteName.Contains("DEFAULTS") Then
                    Else
                        If .IsZipCodeNull() Then .ZipCode = "00000"
                        If String.IsNullOrEmpty(.ZipCode) Or String.IsNullOrWhiteSpace(.ZipCode) Then
                            ' strSiteNumber is only a scratch variable; further down it also holds
                            ' a value during a swap.
                            strSiteNumber = "00000"
                            .ZipCode = "00000"
                        Else
                            strSiteNumber = .ZipCode
                        End If
                        If String.IsNullOrWhiteSpace(.ZipCode) Then .ZipCode = ""
                    End If
                Catch ex As Exception
                    .ZipCode = "00000"
                End Try
                ' The zip code is checked again outside the category test, so that every row,
                ' including the skipped DEFAULTS rows, reaches ValidateString with a value that is
                ' not null.
                Try
                    If SiteLocationRow.IsZipCodeNull Then SiteLocationRow.ZipCode = "00000"
                    If String.IsNullOrEmpty(SiteLocationRow.ZipCode) Or String.IsNullOrWhiteSpace(SiteLocationRow.ZipCode) Then
                        SiteLocationRow.ZipCode = "00000"
                    End If
                Catch ex As Exception
                    SiteLocationRow.ZipCode = "00000"
                End Try
                .ZipCode = ValidateString(.ZipCode, 10)

                Try
                    If .Is_RegionNull Then ._Region = ""
                Catch ex As Exception
                    ._Region = ""
                End Try
                ._Region = ValidateString(._Region, 20)
                Try
                    If .IsLatitudeNull Then .Latitude = ""
                Catch ex As Exception
                    .Latitude = ""
                End Try
                .Latitude = ValidateString(.Latitude, 10)
                Try
                    If .IsLongitudeNull Then .Longitude = ""
                Catch ex As Exception
                    .Longitude = ""
                End Try
                .Longitude = ValidateString(.Longitude, 10)
                Try
                    If .IsAddressNull Then .Address = ""
                    If String.IsNullOrEmpty(.Address) Or String.IsNullOrWhiteSpace(.Address) Then .Address = ""
                Catch ex As Exception
                    .Address = ""
                End Try
                .Address = ValidateString(.Address, 255)
                Try
                    If .IsNotesNull Then .Notes = ""
                    If String.IsNullOrEmpty(.Notes) Or String.IsNullOrWhiteSpace(.Notes) Then .Notes = ""
                Catch ex As Exception
                    .Notes = ""
                End Try
                .Notes = ValidateString(.Notes, 20)

                Try
                    ' NewSiteName uses "0" for both a null value and the "TBD" marker. The later
                    ' text fields use "" for null and "0" for "TBD".
                    If .IsNewSiteNameNull Then .NewSiteName = "0"
                    If .NewSiteName.ToString.Trim = "TBD" Then .NewSiteName = "0"
                Catch ex As Exception
                    .NewSiteName = "0"
                End Try
                .NewSiteName = ValidateString(.NewSiteName, 60)

                Try
                    ' A negative zip location ID is set to 0; zero and positive values pass
                    ' unchanged.
                    If .LSZipLocID < 0 Then .LSZipLocID = 0
                Catch ex As Exception
                    .LSZipLocID = 0
                End Try

                Try
                    ' Each quantity, transport and product field keeps its text only if IsNumeric
                    ' accepts it. For example, "12" stays "12" while "abc" becomes "0". The kept
                    ' value is the original text and is not reformatted.
                    If .IsQuantity1Null Then .Quantity1 = "0"
                    If IsNumeric(.Quantity1) Then .Quantity1 = .Quantity1 Else .Quantity1 = "0"
                Catch ex As Exception
                    .Quantity1 = "0"
                End Try
                .Quantity1 = ValidateString(.Quantity1, 10)

                Try
                    If .IsQuantity2Null Then .Quantity2 = "0"
                    If IsNumeric(.Quantity2) Then .Quantity2 = .Quantity2 Else .Quantity2 = "0"
                Catch ex As Exception
                    .Quantity2 = ""
                End Try
                .Quantity2 = ValidateString(.Quantity2, 10)

                Try
                    If .IsQuantity3Null Then .Quantity3 = "0"
                    If IsNumeric(.Quantity3) Then .Quantity3 = .Quantity3 Else .Quantity3 = "0"
                Catch ex As Exception
                    .Quantity3 = "0"
                End Try
                .Quantity3 = ValidateString(.Quantity3, 10)

                Try
                    If .IsQuantity4Null Then .Quantity4 = "0"
                    If IsNumeric(.Quantity4) Then .Quantity4 = .Quantity4 Else .Quantity4 = "0"
                Catch ex As Exception
                    .Quantity4 = "0"
                End Try
                .Quantity4 = ValidateString(.Quantity4, 10)
                Try
                    If .IsQuantity5Null Then .Quantity5 = "0"
                    If IsNumeric(.Quantity5) Then .Quantity5 = .Quantity5 Else .Quantity5 = "0"
                Catch ex As Exception
                    .Quantity5 = "0"
                End Try
                .Quantity5 = ValidateString(.Quantity5, 10)
                Try
                    If .IsTrans1Null Then .Trans1 = "0"
                    If IsNumeric(.Trans1) Then .Trans1 = .Trans1 Else .Trans1 = "0"
                Catch ex As Exception
                    .Trans1 = "0"
                End Try
                .Trans1 = ValidateString(.Trans1, 10)
                Try
                    If .IsTrans2Null Then .Trans2 = "0"
                    If IsNumeric(.Trans2) Then .Trans2 = .Trans2 Else .Trans2 = "0"
                Catch ex As Exception
                    .Trans2 = "0"
                End Try
                .Trans2 = ValidateString(.Trans2, 10)
                Try
                    If .IsTrans3Null Then .Trans3 = "0"
                    If IsNumeric(.Trans3) Then .Trans3 = .Trans3 Else .Trans3 = "0"
                Catch ex As Exception
                    .Trans3 = "0"
                End Try
                .Trans3 = ValidateString(.Trans3, 10)
                Try
                    If .IsTrans4Null Then .Trans4 = "0"
                    If IsNumeric(.Trans4) Then .Trans4 = .Trans4 Else .Trans4 = "0"
                Catch ex As Exception
                    .Trans4 = "0"
                End Try
                .Trans4 = ValidateString(.Trans4, 10)
                Try
                    If .IsTrans5Null Then .Trans5 = "0"
                    If IsNumeric(.Trans5) Then .Trans5 = .Trans5 Else .Trans5 = "0"
                Catch ex As Exception
                    .Trans5 = "0"
                End Try
                .Trans5 = ValidateString(.Trans5, 10)
                Try
                    If .IsPrdt1Null Then .Prdt1 = "0"
                    If IsNumeric(.Prdt1) Then .Prdt1 = .Prdt1 Else .Prdt1 = "0"
                Catch ex As Exception
                    .Prdt1 = "0"
                End Try
                .Prdt1 = ValidateString(.Prdt1, 10)
                Try
                    If .IsPrdt2Null Then .Prdt2 = "0"
                    If IsNumeric(.Prdt2) Then .Prdt2 = .Prdt2 Else .Prdt2 = "0"
                Catch ex As Exception
                    .Prdt2 = "0"
                End Try
                .Prdt2 = ValidateString(.Prdt2, 10)
                Try
                    If .IsPrdt3Null Then .Prdt3 = "0"
                    If IsNumeric(.Prdt3) Then .Prdt3 = .Prdt3 Else .Prdt3 = "0"
                Catch ex As Exception
                    .Prdt3 = "0"
                End Try
                .Prdt3 = ValidateString(.Prdt3, 10)
                Try
                    If .IsPrdt4Null Then .Prdt4 = "0"
                    If IsNumeric(.Prdt4) Then .Prdt4 = .Prdt4 Else .Prdt4 = "0"
                Catch ex As Exception
                    .Prdt4 = "0"
                End Try
                .Prdt4 = ValidateString(.Prdt4, 10)
                Try
                    If .IsPrdt5Null Then .Prdt5 = "0"
                    If IsNumeric(.Prdt5) Then .Prdt5 = .Prdt5 Else .Prdt5 = "0"
                Catch ex As Exception
                    .Prdt5 = "0"
                End Try
                .Prdt5 = ValidateString(.Prdt5, 10)

                Try
                    ' For the five NewSiteName fields, a null becomes "" while "TBD", even with
                    ' spaces around it, becomes "0".
                    If .IsNewSiteName1Null Then .NewSiteName1 = ""
                    If .NewSiteName1.ToString.Trim = "TBD" Then .NewSiteName1 = "0"
                Catch ex As Exception
                    .NewSiteName1 = ""
                End Try
                .NewSiteName1 = ValidateString(.NewSiteName1, 35)
                Try
                    If .IsNewSiteName2Null Then .NewSiteName2 = ""
                    If .NewSiteName2.ToString.Trim = "TBD" Then .NewSiteName2 = "0"
                Catch ex As Exception
                    .NewSiteName2 = ""
                End Try
                .NewSiteName2 = ValidateString(.NewSiteName2, 35)
                Try
                    If .IsNewSiteName3Null Then .NewSiteName3 = ""
                    If .NewSiteName3.ToString.Trim = "TBD" Then .NewSiteName3 = "0"
                Catch ex As Exception
                    .NewSiteName3 = ""
                End Try
                .NewSiteName3 = ValidateString(.NewSiteName3, 35)
                Try
                    If .IsNewSiteName4Null Then .NewSiteName4 = ""
                    If .NewSiteName4.ToString.Trim = "TBD" Then .NewSiteName4 = "0"
                Catch ex As Exception
                    .NewSiteName4 = ""
                End Try
                .NewSiteName4 = ValidateString(.NewSiteName4, 35)
                Try
                    If .IsNewSiteName5Null Then .NewSiteName5 = ""
                    If .NewSiteName5.ToString.Trim = "TBD" Then .NewSiteName5 = "0"
                Catch ex As Exception
                    .NewSiteName5 = ""
                End Try
                .NewSiteName5 = ValidateString(.NewSiteName5, 35)

                ' These columns are only filled in when null and are not passed through
                ' ValidateString. The reason is that reading a DBNull typed column in the
                ' AddSiteLocationRow call below would throw.
                If .IsSiteName1Null Then .SiteName1 = "0"
                If .IsSiteName2Null Then .SiteName2 = "0"
                If .IsSiteName3Null Then .SiteName3 = "0"
                If .IsSiteName4Null Then .SiteName4 = "0"
                If .IsSiteName5Null Then .SiteName5 = "0"

                If .IsAddSiteName1Null Then .AddSiteName1 = "0"
                If .IsAddSiteName2Null Then .AddSiteName2 = "0"
                If .IsAddSiteName3Null Then .AddSiteName3 = "0"
                If .IsAddSiteName4Null Then .AddSiteName4 = "0"
                If .IsAddSiteName5Null Then .AddSiteName5 = "0"

                If .IsCountryNull Then .Country = "0"

                'Fix Data in Trans Site so that pickup,deliver and xd are separated from trans name
                If intCategoryID = 32 Or intCategoryID = 33 Then

                    Try
                        ' When Notes holds a ':' and NewSiteName5 holds a '/', the two values
                        ' trade places, with strSiteNumber holding one of them during the swap.
                        If .Notes.Contains(":") And .NewSiteName5.Contains("/") Then
                            strSiteNumber = .NewSiteName5
                            .NewSiteName5 = .Notes
                            .Notes = strSiteNumber
                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        ' A keyword in NewSiteName2 chooses the fixed prefix written into an empty
                        ' or "0" NewSiteName5. The tests run in order, and the first one that
                        ' matches wins: for example, "Backhaul" contains none of the pickup
                        ' keywords, so it gets the "300:" prefix. Today's date, in the current
                        ' culture's text format, is appended after being padded on the left with
                        ' spaces to at least 10 characters.
                        If .NewSiteName2.ToLower.Contains("pickup") Or .NewSiteName2.ToLower.Contains("pkup") Or .NewSiteName2.ToLower.Contains("pk") Then
                            If .NewSiteName5 = "" Or .NewSiteName5 = "0" Then
                                .NewSiteName5 = "200:0023:59" & CStr(Today).PadLeft(10)
                            End If
                        ElseIf .NewSiteName2.ToLower.Contains("backhaul") Or .NewSiteName2.ToLower.Contains("bh") Or .NewSiteName2.ToLower.Contains("bk") Then
                            If .NewSiteName5 = "" Or .NewSiteName5 = "0" Then
                                .NewSiteName5 = "300:0023:59" & CStr(Today).PadLeft(10)
                            End If
                        ElseIf .NewSiteName2.ToLower.Contains("delivery") Or .NewSiteName2.ToLower.Contains("del") Or .NewSiteName2.ToLower.Contains("deliver") Then
                            If .NewSiteName5 = "" Or .NewSiteName5 = "0" Then
                                .NewSiteName5 = "100:0023:59" & CStr(Today).PadLeft(10)
                            End If
                        ElseIf .NewSiteName2.ToLower.Contains("transfer") Or .NewSiteName2.ToLower.Contains("xd") Then
                            If .NewSiteName5 = "" Or .NewSiteName5 = "0" Then
                                .NewSiteName5 = "400:0023:59" & CStr(Today).PadLeft(10)
                            End If
                        ElseIf .NewSiteName2.ToLower.Contains("dispatch") Or .NewSiteName2.ToLower.Contains("dis") Then
                            If .NewSiteName5 = "" Or .NewSiteName5 = "0" Then
                                .NewSiteName5 = "500:0023:59" & CStr(Today).PadLeft(10)
                            End If
                        ElseIf .NewSiteName2.ToLower.Contains("no route") Or .NewSiteName2.ToLower.Contains("do not route") Or .NewSiteName2.ToLower.Contains("none") Then
                            If .NewSiteName5 = "" Or .NewSiteName5 = "0" Then
                                .NewSiteName5 = "900:0023:59" & CStr(Today).PadLeft(10)
                            End If
                        ElseIf .NewSiteName2.ToLower.Contains("cpu") Then
                            If .NewSiteName5 = "" Or .NewSiteName5 = "0" Then
                                .NewSiteName5 = "000:0023:59" & CStr(Today).PadLeft(10)
                            End If
                        Else
                            ' For a NewSiteName2 that matches no keyword, NewSiteName5 keeps its
                            ' current value whether or not it names a transport mode.
                            If .NewSiteName5.ToLower().Contains("air") = False And .NewSiteName5.ToLower.Contains("sea") = False And .NewSiteName5.ToLower.Contains("lcl") = False And .NewSiteName5.ToLower.Contains("fcl") = False And .NewSiteName5.ToLower.Contains("road") = False And .NewSiteName5.ToLower.Contains("rnd") = False And .NewSiteName5.ToLower.Contains("ltl") = False And .NewSiteName5.ToLower.Contains("intermodal") = False And .NewSiteName5.ToLower.Contains("transit") = False Then
                                If .IsNewSiteName5Null Then
                                    .NewSiteName5 = "0"
                                Else
                                    .NewSiteName5 = .NewSiteName5
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        ' An exception anywhere in the keyword tests leaves NewSiteName5 as it is,
                        ' or sets it to "0" if it is null.
                        If .IsNewSiteName5Null Then
                            .NewSiteName5 = "0"
                        Else
                            .NewSiteName5 = .NewSiteName5
                        End If
                    End Try
                End If

                ' This message is shown once for each site row that has no owner, and that row is
                ' not imported.
                If ID = 0 Then
                    MessageBox.Show("Dataset password does not match the User Password")
                Else
                    ' The new row gets the matched file user as its parent, and most text fields
                    ' are trimmed. The SiteName, AddSiteName and Country fields are passed exactly
                    ' as read.
                    SiteLocationDT.AddSiteLocationRow(LSUserRowX(0), .LSZipLocID, .SiteName.Trim, .City.Trim, .State.Trim, .ZipCode.Trim, ._Region.Trim, .Latitude.Trim, .Longitude.Trim, .Address.Trim, .SiteCategories, .Notes.Trim, .NewSiteName.Trim, .Quantity1.Trim, .Trans1.Trim, .Prdt1.Trim, .Quantity2.Trim, .Trans2.Trim, .Prdt2.Trim, .Quantity3.Trim, .Trans3.Trim, .Prdt3.Trim, .Quantity4.Trim, .Trans4.Trim, .Prdt4.Trim, .Quantity5.Trim, .Trans5.Trim, .Prdt5.Trim, .NewSiteName1.Trim, .NewSiteName2.Trim, .NewSiteName3.Trim, .NewSiteName4.Trim, .NewSiteName5.Trim, .SiteName1, .SiteName2, .SiteName3, .SiteName4, .SiteName5, .AddSiteName1, .AddSiteName2, .AddSiteName3, .AddSiteName4, .AddSiteName5, .Country)
                End If

            End With
        Next
        ' If no site row found an owner, one more message is shown, in addition to the ones shown
        ' for each row.
        If intResult1 = 0 Then
            MessageBox.Show("Dataset password does not match the User Password")
        End If
        Try

            ' This commits the added rows and, in replace mode, the deletions made earlier.
            SiteLocationTA.Update(SiteLocationDT)
        Catch
            ' Setting ErrorChecking here has no effect on the caller, because it is passed ByVal;
            ' the 9999 return value is the failure signal.
            ErrorChecking = True
            intNewUserID = 9999
            Return intNewUserID
        End Try

        ' Returns the file ID of the importing user, found by name after the login-name match at
        ' the top may have replaced strUserName. The empty branches again avoid calling Trim on
        ' empty names.
        For Each ui As ImportDataUserInfo In UserInfo
            If String.IsNullOrEmpty(ui.Name) And String.IsNullOrEmpty(strUserName) Then
            ElseIf String.IsNullOrEmpty(ui.Name) = False And String.IsNullOrEmpty(strUserName) Then

            ElseIf String.IsNullOrEmpty(ui.Name) And String.IsNullOrEmpty(strUserName) = False Then

            ElseIf ui.Name.Trim = strUserName.Trim Then
                intNewUserID = ui.OriginalID
                Return intNewUserID
            End If
        Next

        ' -1 means the site data was saved, but no user in the file has the importer's name.
        intNewUserID = -1
        Return intNewUserID
    End Function

End Module
