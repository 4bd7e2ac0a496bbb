''' <summary>
''' Looks up coordinates for a site by scanning an XML table of postal codes, cities, states and
''' countries, and returns the match through ByRef arguments. SiteLocationMatch picks the file from
''' mZipLocDB and finds its folder. It pads the entered postal code, derives other spellings of the
''' city, and gets a two- or three-letter country form through CountryLookUp. It then runs one of
''' two row-by-row searches, which try an exact code, then city, state and country tests, then
''' state-only and code-prefix fallbacks, and record the level reached in intPosition. Some matches
''' are committed on the row where they are found; others are remembered and applied later in the
''' scan or after it, and a miss ends in a message box. The shared flags mZipLoc5 and mDemo choose
''' the search, and clearing mZipLoc5 when its file is missing carries over into later calls.
''' </summary>
Module SiteLocations
    ''' <summary>
    ''' Looks up latitude and longitude for a site. The result is True on every path, and the
    ''' outcome is reported through intPosition:
    ''' </summary>
    Function SiteLocationMatch(ByVal strInstallLocation As String, ByRef ZipCode As String, ByRef City As String, ByRef State As String, ByRef Region As String, ByRef Country As String, _
         ByRef LatitudeMatch As String, ByRef LongitudeMatch As String, ByRef intPosition As Integer, ByVal CityStateFill As Boolean) As Boolean
        ' On return intPosition holds the level reached. It is 3 for an exact code in the first
        ' search, and 5 for one in the second (1 in AUS files when the city does not also match).
        ' It is 2 for a city match or a first-search prefix match, 3 for a second-search prefix
        ' match, and 1 for a state-only match. It is 6 when exact matches repeat, and -1, -2 or -3
        ' after the no-match dialog.
        Dim strInstallPath As String
        Dim zComulative1 As Integer
        Dim zMatchCounter As Integer
        Dim zCounterT As Integer
        Dim zTempSite As String
        Dim zTempZip As String
        Dim zFirstMatchCity As String
        Dim zFirstMatchState As String
        ' ZipCodeNum is shared by the entry padding and by the row padding in the second search,
        ' so it carries the last numeric value parsed.
        Dim ZipCodeNum As New Integer
        Dim z As String
        Dim sTempCity As String
        Dim sTempName As String
        Dim TempZip As String
        Dim TempZip1 As String
        Dim zTemp As String
        Dim zTemp3 As String
        Dim zTemp3CT As String
        Dim zTemp3CT2 As String
        Dim zTemp3CT3 As String
        Dim zTemp3x1 As String
        Dim zTemp3x2 As String
        Dim zTemp3x3 As String
        Dim zTempZip1 As String
        Dim zTempCity1 As String
        Dim zTempState1 As String
        Dim z1 As String
        Dim z2 As String
        Dim z3 As String
        Dim z8 As String
        Dim zz1 As String
        Dim zz2 As String
        Dim zz3 As String
        Dim TempX As String
        Dim TempY As String
        Dim zResult As DialogResult
        Dim iSpaceCounter As Integer
        Dim ZipLoc As String
        Dim zflag As Boolean
        Dim zflag2 As Boolean
        Dim SST As Boolean
        Dim TempCity As String
        Dim TempState As String
        Dim TempCountry As String
        Dim TempSiteName As String
        Dim TempRegion As String
        Dim TempLatitude As String
        Dim TempLongitude As String
        Dim TempCountryCode As String
        Dim TempSiteCountry As String
        Dim TempAltCountry As String
        ' strInstallPath ends up as the folder where the file was found. When no folder held it,
        ' it is the caller's location or this default. The ZipLoc3.xml substitute below is built
        ' on it.
        strInstallPath = "C:\Program Files (x86)\Logix9.0\"
        ' -1 means nothing has matched yet. The state-only branches test for exactly -1, so they
        ' take only the first such row.
        intPosition = -1
        ' zflag first records whether the caller's folder held the file. Inside each search it is
        ' reset on every row and marks a match committed on that row.
        zflag = False


        ' ''Select Database Based on Persons Postal System.
        ' ''Create if For each Database Type
        If mZipLocDB = "OCEANIA_Geocodes.xml" Then
            ZipLoc = "OCEANIA_Geocodes.xml"
        ElseIf mZipLocDB = "AUS_Postal Code_Geocodes.xml" Then
            ZipLoc = "AUS_Postal Code_Geocodes.xml"
        ElseIf mZipLocDB = "SydneyAUS_Geocodes.xml" Then
            ZipLoc = "SydneyAUS_Geocodes.xml"
        ElseIf mZipLocDB = "CHINA Major Cities Geocodes.xml" Then
            ZipLoc = "CHINA Major Cities Geocodes.xml"
        ElseIf mZipLocDB = "EUROPE_Geocodes.xml" Then
            ZipLoc = "EUROPE_Geocodes.xml"
        ElseIf mZipLocDB = "ASIA_Geocodes.xml" Then
            ZipLoc = "ASIA_Geocodes.xml"
        ElseIf mZipLocDB = "AFRICA Geocodes.xml" Then
            ZipLoc = "AFRICA Geocodes.xml"
        ElseIf mZipLocDB = "SOUTH AMERICA_Geocodes.xml" Then
            ZipLoc = "SOUTH AMERICA_Geocodes.xml"
        ElseIf mZipLocDB = "NORTH AMERICA_Geocodes.xml" Then
            ZipLoc = "NORTH AMERICA_Geocodes.xml"
        ElseIf mZipLocDB = "Canada Geocode Database.xml" Then
            ZipLoc = "Canada Geocode Database.xml"
        ElseIf mZipLocDB = "Mexico Geocode Database plus Major Cities.xml" Then
            ZipLoc = "Mexico Geocode Database plus Major Cities.xml"
        ElseIf mZipLocDB = "France Geocode Database.xml" Then
            ZipLoc = "France Geocode Database.xml"
        ElseIf mZipLocDB = "Germany Geocode Database.xml" Then
            ZipLoc = "Germany Geocode Database.xml"
        ElseIf mZipLocDB = "Italy Geocode Database.xml" Then
            ZipLoc = "Italy Geocode Database.xml"
        ElseIf mZipLocDB = "Spain Geocode Database.xml" Then
            ZipLoc = "Spain Geocode Database.xml"
        ElseIf mZipLocDB = "Romania Geocode Database.xml" Then
            ZipLoc = "Romania Geocode Database.xml"
        ElseIf mZipLocDB = "Japan Geocode Database.xml" Then
            ZipLoc = "Japan Geocode Database.xml"
        ElseIf mZipLocDB = "ZipLoc3.xml" Then
            ZipLoc = "ZipLoc3.xml"
        Else
            ZipLoc = "ZipLoc5.xml"
        End If


        ' "Install Folder/" is treated as no location given. Any other value is used as a folder
        ' prefix and must end with a separator, since "Data\" is appended directly.
        If strInstallLocation <> "Install Folder/" Then

            strInstallPath = strInstallLocation
            ' Once the file is found, ZipLoc becomes the full path. The file name stays at its
            ' end, so the later Contains tests on it still hold.
            If My.Computer.FileSystem.FileExists(strInstallPath & "Data\" & ZipLoc) Then
                ZipLoc = strInstallPath & "Data\" & ZipLoc
                zflag = True
            Else
                zflag = False
            End If


        End If

        ' Falls back to the Logix9.0 folder, then the Logix8.0 folder. If neither holds the file,
        ' ZipLoc stays a bare file name and is resolved against the current directory.
        If zflag = False Then
            If My.Computer.FileSystem.FileExists("C:\Program Files (x86)\Logix9.0\Data\" & ZipLoc) Then
                strInstallPath = "C:\Program Files (x86)\Logix9.0\"
                ZipLoc = strInstallPath & "Data\" & ZipLoc
            ElseIf My.Computer.FileSystem.FileExists("C:\Program Files (x86)\Logix8.0\Data\" & ZipLoc) Then
                strInstallPath = "C:\Program Files (x86)\Logix8.0\"
                ZipLoc = strInstallPath & "Data\" & ZipLoc
            End If
        End If

        ' This check uses the resolved path. Turning mZipLoc5 off also sends the search to the
        ' first branch below, unless the file is an AUS, EUROPE or CHINA one.
        If mZipLoc5 Then 'Check that 5 char zip is there
            If My.Computer.FileSystem.FileExists(ZipLoc) = False Then
                ' mZipLoc5 is not local, so clearing it lasts beyond this call. Later calls skip
                ' this existence check and treat the five-digit setting as off when choosing a
                ' search.
                MessageBox.Show("5-Digit Zip Database not found. Switching to 3-Digit Zip Database.")
                mZipLoc5 = False
                If ZipLoc.Contains("ZipLoc5.xml") Then
                    ' Only the default five-digit file is swapped; a missing regional file keeps
                    ' its resolved name.
                    ZipLoc = strInstallPath & "Data\ZipLoc3.xml"
                End If
            End If
        End If

        ' These buffers must start empty, because the searches decide whether a row was remembered
        ' by testing the length of zTempSite and zTemp3CT.
        z8 = ""
        TempX = ""
        TempY = ""
        zTempSite = ""
        zTemp = ""
        zTemp3 = ""
        zTemp3CT = ""
        zFirstMatchCity = ""
        zTemp3CT2 = ""
        zFirstMatchState = ""
        zTemp3CT3 = ""
        zTempCity1 = ""
        zTempState1 = ""
        zTempZip1 = ""
        TempCountry = ""
        sTempName = ""
        ' Restores the leading zeros a numeric cell loses, e.g. "501" becomes "00501" and "2134"
        ' becomes "02134". Codes of one or two digits are left alone.
        If ZipLoc.Contains("ZipLoc5.xml") Then
            ' A non-numeric code skips the padding, and a value above 9999 is left alone. The
            ' zeros are added to the untrimmed ZipCode, so surrounding spaces stay until the Trim
            ' below.
            If IsNumeric(ZipCode) Then
                ZipCodeNum = CInt(ZipCode)
                If ZipCodeNum <= 9999 Then
                    If ZipCode.Trim.Length = 4 Then
                        ZipCode = "0" & ZipCode
                    End If
                    If ZipCode.Trim.Length = 3 Then
                        ZipCode = "00" & ZipCode
                    End If
                    zTempZip = ZipCode
                End If
            End If
        End If
        ' For the three-digit file, "7" becomes "007" and "12" becomes "012". A four-digit code
        ' gets one zero and becomes five characters.
        If ZipLoc.Contains("ZipLoc3.xml") Then
            ' Lengths are tested from four down, so each value is padded at most once.
            If ZipCode.Trim.Length = 4 Then
                ZipCode = "0" & ZipCode
            End If
            If ZipCode.Trim.Length = 2 Then
                ZipCode = "0" & ZipCode
            End If
            If ZipCode.Trim.Length = 1 Then
                ZipCode = "00" & ZipCode
            End If
            zTempZip = ZipCode
        End If

        ' zTempZip keeps the trimmed, padded code as entered. The loops overwrite ZipCode, so
        ' exact comparisons rely on zTempZip.
        zTempZip = ZipCode.Trim
        TempCity = City.Trim
        TempState = State.Trim

        TempCountry = Country.Trim
        SST = False 'Second Stage ZipCode Selection (3 to 5 zip)
        ' sTempCity and sTempName are the other spellings that the city branches also try.
        ' sTempCity defaults to City untrimmed and in its original case. sTempName stays empty
        ' unless a saint form is found, and the branches check that it is non-empty before
        ' comparing it.
        sTempCity = City
        sTempName = ""
        ' "St Louis" gives sTempName "saint louis", while sTempCity stays the lower-case entered
        ' name.
        If City.Trim.Length > 3 Then
            ' Lengths come from the trimmed city, but characters are read from City as given. So
            ' the "st " prefix is recognised only when it starts at the very first character.
            If (City(0) & City(1) & City(2)).ToLower = "st " Then
                sTempCity = City.Trim.ToLower
                sTempName = "saint "
                For iSpaceCounter = 3 To City.Trim.Length - 1
                    sTempName = sTempName & City(iSpaceCounter)
                Next
                sTempName = sTempName.ToLower
            End If
        End If


        ' "Saint Louis" gives sTempCity "st louis", so a row stored in the short form still
        ' matches.
        If City.Trim.Length > 6 Then
            ' Both halves of the Or test the same five letters. Any city longer than six
            ' characters that starts with them qualifies, and index 5 is skipped whatever it
            ' holds, e.g. "Saintes" gives sTempCity "st s".
            If ((City(0) & City(1) & City(2) & City(3) & City(4)).ToLower = "saint") Or ((City(0) & City(1) & City(2) & City(3) & City(4)).ToLower = "saint") Then
                sTempCity = "st "
                For iSpaceCounter = 6 To City.Trim.Length - 1
                    sTempCity = sTempCity & City(iSpaceCounter)
                Next
                sTempCity = sTempCity.ToLower
                sTempName = "saint"
                For iSpaceCounter = 6 To City.Trim.Length - 1
                    sTempName = sTempName & City(iSpaceCounter)
                Next
                sTempName = sTempName.ToLower
            End If
        End If

        ' "St. Louis" gives sTempCity "st louis". These blocks run in order, and a later match
        ' overwrites an earlier one.
        If City.Trim.Length > 4 Then
            If (City(0) & City(1) & City(2)).ToLower = "st." Then
                sTempCity = "st "
                For iSpaceCounter = 4 To City.Trim.Length - 1
                    sTempCity = sTempCity & City(iSpaceCounter)
                Next
                sTempCity = sTempCity.ToLower
                sTempName = "saint "
                For iSpaceCounter = 4 To City.Trim.Length - 1
                    sTempName = sTempName & City(iSpaceCounter)
                Next
                sTempName = sTempName.ToLower
            End If
        End If


        ' Only the length of this value matters, since every path of the next If replaces
        ' TempCountry.
        If Not String.IsNullOrEmpty(Country) Then
            TempCountry = Country.Trim
        Else
            TempCountry = ""
        End If


        ' CountryLookUp swaps between two- and three-letter codes and returns lower case, e.g.
        ' "USA" gives "us" and "US" gives "usa". This lets a row match on either form. Any other
        ' length clears TempCountry.
        If TempCountry.Length = 3 Then
            ' Country is passed untrimmed, so " USA" has a trimmed length of 3 yet finds no entry
            ' and leaves TempCountry empty.
            TempCountry = CountryLookUp(Country, 3)

        ElseIf TempCountry.Length = 2 Then
            TempCountry = CountryLookUp(Country, 2)
        Else
            TempCountry = ""
        End If
        ' And binds tighter than Or here. Demo mode (mDemo = 1) always takes this branch.
        ' Otherwise the branch is taken only when the 5-digit database is off and the file name
        ' holds none of AUS, EUROPE or CHINA. Outside demo mode those three files always go to the
        ' second branch.
        If mDemo = 1 Or mZipLoc5 = False And ZipLoc.Contains("AUS") = False And ZipLoc.Contains("EUROPE") = False And ZipLoc.Contains("CHINA") = False Then

            ' The typed table supplies the ZipCode, City, State, _Region and SiteName columns and
            ' the one-letter columns read below. It is filled afresh from the file on each call.
            Dim GarlaNexDataTable As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable

            ' Nothing here handles exceptions, so a file that cannot be found, or cannot be read
            ' as this table's XML, raises an exception to the caller.
            GarlaNexDataTable.ReadXml(ZipLoc)

            ' zComulative1 becomes 1 once a match has been committed or written out. From then on
            ' ZipCode is no longer cut on each row, and the end-of-row check can end the scan.
            ' zMatchCounter counts the rows on which a committed match set zflag.
            zMatchCounter = 0
            zComulative1 = 0
            zCounterT = 0
            For Each Row As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In GarlaNexDataTable
                zCounterT = zCounterT + 1


                z = Row.ZipCode
                zflag = False
                zflag2 = False

                ' z8 is the row's first three characters, or "000" for a shorter code. "000" also
                ' triggers the write-out step below.
                If Row.ZipCode.Length >= 3 Then
                    ' Substring(0) returns the whole string, so each of these lines takes a single
                    ' character by index. Together they give the trimmed code's first three
                    ' characters.
                    z1 = z.ToString.Trim.Substring(0)(0)
                    z2 = z.ToString.Trim.Substring(0)(1)
                    z3 = z.ToString.Trim.Substring(0)(2)
                    z8 = z1 & z2 & z3
                Else
                    z8 = "000"
                End If

                ' On every row before a match is committed, ZipCode is cut to its first three
                ' characters, or set to "000" when shorter, so from here on it is a prefix and not
                ' the entered code. Example:
                ' "02134" becomes "021". ZipCode is ByRef, so the caller sees the cut value unless
                ' a later step writes it again.
                If zComulative1 = 1 Then
                ElseIf ZipCode.ToString.Trim.Length >= 3 Then
                    zz1 = ZipCode.ToString.Trim.Substring(0)(0)
                    zz2 = ZipCode.ToString.Trim.Substring(0)(1)
                    zz3 = ZipCode.ToString.Trim.Substring(0)(2)
                    ZipCode = zz1 & zz2 & zz3
                Else
                    ZipCode = "000"
                End If

                If City.Trim.ToLower = Row.City.Trim.ToLower And City.Trim <> "" Then
                    If State.Trim <> "" Then
                    End If

                End If
                ' All-zero codes stand for no code and never count as an exact match.
                If zTempZip.Trim = z.Trim And z.Trim <> "00000" And zTempZip.Trim <> "000" And zTempZip.Trim <> "00000" Then
                    LatitudeMatch = Row.A.ToString.Trim
                    LongitudeMatch = Row.C.ToString.Trim
                    ' ZipCode was cut to a prefix at the top of this row; this puts the full entry
                    ' back.
                    ZipCode = zTempZip

                    ' Only values shorter than 35 characters (city) or 20 (state) are copied;
                    ' longer ones leave the field as entered. The fill only happens when
                    ' CityStateFill is set and the field is blank or "0".
                    If (City.Trim = "" Or City.Trim = "0") And CityStateFill And Row.City.Trim.Length < 35 Then
                        City = Row.City.Trim
                    End If
                    If (State.Trim = "" Or State.Trim = "0") And CityStateFill And Row.State.Trim.Length < 20 Then
                        State = Row.State.Trim
                    End If



                    ' Because zComulative1 is now 1, the cut at the top of the loop skips later
                    ' rows, so the restored code is not cut again.
                    intPosition = 3
                    zComulative1 = 1
                    zflag = True
                ElseIf (City.Trim = "" Or City.Trim = "0") And (State.Trim = "" Or State.Trim = "0") And (Country.Trim.ToLower = Row.B.ToString.Trim.ToLower Or Country.Trim.ToLower = Row.D.Trim.ToLower Or Country.Trim.ToLower = Row.E.Trim.ToLower Or Country.Trim.ToLower = Row._Region.Trim.ToLower Or (TempCountry <> "" And (TempCountry = Row.B.Trim.ToLower Or TempCountry = Row.D.Trim.ToLower Or TempCountry = Row.E.Trim.ToLower))) Then 'Lat/Long Only Option
                    TempX = Row.A.ToString.Trim
                    TempY = Row.C.ToString.Trim
                    zTempSite = Row.ZipCode.Trim
                    ' City and State are overwritten here whatever CityStateFill says. Later rows
                    ' are then compared with this row's city and state, so this branch can fire
                    ' again only while both stay blank or "0".
                    If (Row.City.Trim.Length < 35) Then
                        zFirstMatchCity = Row.City.Trim
                        City = Row.City.Trim
                    End If
                    If (Row.State.Trim.Length < 20) Then
                        zFirstMatchState = Row.State.Trim
                        State = Row.State.Trim
                    End If
                    TempCity = Row.City.Trim
                    intPosition = 2
                    ' Coordinates are committed here only when no usable code was entered.
                    ' Otherwise the row is only remembered in TempX, TempY and zTempSite, and is
                    ' written out later by the block that compares z8 with zTempZip.
                    If zTempZip = "" Or zTempZip = "0" Or zTempZip = "000" Or zTempZip = "00000" Or zTempZip = "000000" Then
                        LatitudeMatch = TempX.Trim
                        LongitudeMatch = TempY.Trim
                        ' Both zTempSite and ZipCode take z, the row's code without trimming.
                        zTempSite = z
                        ZipCode = z
                        zComulative1 = 1
                        zflag = True


                    End If
                ElseIf (City.Trim.ToLower = Row.City.Trim.ToLower And City.Trim <> "") And (State.Trim.ToLower = Row.State.Trim.ToLower And State.Trim <> "" And State.Trim <> "0" Or (Row.State.Trim = "0" Or Row.State.Trim = "")) And (Country.Trim.ToLower = Row.B.Trim.ToLower Or Country.Trim.ToLower = Row.D.Trim.ToLower Or Country.Trim.ToLower = Row.E.Trim.ToLower Or Country.Trim.ToLower = Row._Region.Trim.ToLower Or (Country.Trim = "" Or Country.Trim = "0")) Then
                    TempX = Row.A.ToString.Trim
                    TempY = Row.C.ToString.Trim
                    zTempSite = Row.ZipCode.Trim
                    If (Row.City.Trim.Length < 35) Then
                        zFirstMatchCity = Row.City.Trim
                        City = Row.City.Trim
                    End If
                    If (Row.State.Trim.Length < 20) Then
                        zFirstMatchState = Row.State.Trim
                        State = Row.State.Trim
                    End If


                    TempCity = Row.City.Trim
                    intPosition = 2
                    If zTempZip = "" Or zTempZip = "0" Or zTempZip = "000" Or zTempZip = "00000" Or zTempZip = "000000" Then
                        LatitudeMatch = TempX.Trim
                        LongitudeMatch = TempY.Trim
                        zTempSite = z
                        ZipCode = z
                        zComulative1 = 1
                        zflag = True
                    End If
                ElseIf (City.Trim.ToLower = Row.City.Trim.ToLower And City.Trim <> "" Or sTempName.ToLower = Row.City.ToLower And sTempName <> "") And (State.Trim.ToLower = Row.State.Trim.ToLower And State.Trim <> "" And State.Trim <> "0") Or (sTempCity.Trim.ToLower = Row.City.ToString.Trim.ToLower And sTempCity.Trim <> "") And (State.Trim.ToLower = Row.State.Trim.ToLower And (State.Trim <> "" And State.Trim <> ")")) And (Country.Trim.ToLower = Row.B.Trim.ToLower Or Country.Trim.ToLower = Row.D.Trim.ToLower Or Country.Trim.ToLower = Row.E.Trim.ToLower Or Country.Trim.ToLower = Row._Region.Trim.ToLower Or (Country.Trim = "" Or Country.Trim = "0")) Or (City.Trim.ToLower = Row.City.Trim.ToLower And City.Trim <> "" Or sTempName.ToLower = Row.City.ToLower And sTempName <> "") And (State.Trim = "" Or State.Trim = "0") Or (sTempCity.Trim.ToLower = Row.City.ToString.Trim.ToLower And sTempCity.Trim <> "") And (State.Trim = "" Or State.Trim = "0") And (Country.Trim.ToLower = Row.B.Trim.ToLower Or Country.Trim.ToLower = Row.D.Trim.ToLower Or Country.Trim.ToLower = Row.E.Trim.ToLower Or Country.Trim.ToLower = Row._Region.Trim.ToLower Or (TempCountry <> "" And (TempCountry = Row.B.Trim.ToLower Or TempCountry = Row.D.Trim.ToLower Or TempCountry = Row.E.Trim.ToLower))) Then
                    TempX = Row.A.ToString.Trim
                    TempY = Row.C.ToString.Trim
                    zTempSite = Row.ZipCode.Trim
                    If (Row.City.Trim.Length < 35) Then
                        zFirstMatchCity = Row.City.Trim
                        City = Row.City.Trim
                    End If
                    If (Row.State.Trim.Length < 20) Then
                        zFirstMatchState = Row.State.Trim
                        State = Row.State.Trim
                    End If
                    TempCity = Row.City.Trim

                    intPosition = 2
                    If zTempZip = "" Or zTempZip = "0" Or zTempZip = "000" Or zTempZip = "00000" Or zTempZip = "000000" Then
                        LatitudeMatch = TempX.Trim
                        LongitudeMatch = TempY.Trim
                        zTempSite = z
                        ZipCode = z
                        zComulative1 = 1
                        zflag = True
                    End If
                ElseIf State.Trim.ToLower = Row.State.Trim.ToLower And (State.Trim <> "" And State.Trim <> "0") And intPosition = -1 And Row.City.Trim = Row.City.Trim.ToUpper Then
                    TempX = Row.A.ToString.Trim
                    TempY = Row.C.ToString.Trim
                    zTempSite = Row.ZipCode.Trim
                    zFirstMatchCity = Row.City.Trim
                    zFirstMatchState = Row.State.Trim
                    intPosition = 1
                    zflag2 = True
                ElseIf State.Trim.ToLower = Row.City.Trim.ToLower And (State.Trim <> "" And State.Trim <> "0") And intPosition = -1 And Row.City.Trim = Row.City.Trim.ToUpper Then
                    TempX = Row.A.ToString.Trim
                    TempY = Row.C.ToString.Trim
                    zTempSite = Row.ZipCode.Trim
                    zFirstMatchCity = Row.City.Trim
                    zFirstMatchState = Row.State.Trim
                    intPosition = 1
                    zflag2 = True
                ElseIf z.ToString.Trim.Length >= 3 And zTemp3CT.Trim.Length = 0 And z.Trim <> "000" Then

                    If ZipCode.ToString.Trim.Length >= 3 Then
                        zTemp3x1 = ZipCode.ToString.Trim.Substring(0)(0)
                        zTemp3x2 = ZipCode.ToString.Trim.Substring(0)(1)
                        zTemp3x3 = ZipCode.ToString.Trim.Substring(0)(2)
                        ' While no match is committed, ZipCode is already the three-character
                        ' prefix from the top of the loop. So this tests whether the row's code
                        ' starts the same way as the entry; e.g. entry "02134" matches a row
                        ' "02199", and zTemp3CT stores "021".
                        If (zTemp3x1 & zTemp3x2 & zTemp3x3) = z8.Trim Then
                            zTemp = Row.A.ToString.Trim
                            zTemp3 = Row.C.ToString.Trim
                            zTemp3CT = ZipCode.ToString.Trim
                            If (Row.City.Trim.Length < 35) Then
                                zTemp3CT2 = Row.City.Trim
                            End If
                            If (Row.State.Trim.Length < 20) Then
                                zTemp3CT3 = Row.State.Trim
                            End If
                            intPosition = 2

                        End If
                    Else
                        ZipCode = "00000"
                        LatitudeMatch = "000000"
                        LongitudeMatch = "0000000"
                    End If
                End If

                ' The state-only row is stored here and applied after the loop.
                If intPosition = 1 And zflag2 = True Then

                    ' A row with a blank code leaves zTempSite empty and records nothing.
                    ' Otherwise the coordinates are set at once, while the code, city and state
                    ' wait in zTempZip1, zTempCity1 and zTempState1 for the step after the loop.
                    If Len(zTempSite.Trim) <> 0 Then
                        LatitudeMatch = TempX.Trim
                        LongitudeMatch = TempY.Trim
                        If zTempZip = "" Or zTempZip = "0" Or zTempZip = "000" Or zTempZip = "00000" Or zTempZip = "000000" Then
                            ' In three-digit mode the site code is widened with "00", e.g. "021"
                            ' becomes "02100".
                            If mZipLoc5 = False And Len(ZipCode.Trim) = 3 Then
                                zTempZip1 = zTempSite.Trim & "00"
                            Else
                                zTempZip1 = zTempSite.Trim
                            End If
                        Else
                            ' Since ZipCode was cut to three characters at the top of the loop,
                            ' the length-3 test holds on most rows. In three-digit mode the result
                            ' is the entry itself when it is longer than three characters, and
                            ' otherwise the row's code widened with "00". In five-digit mode it is
                            ' the row's code.
                            If mZipLoc5 = False And Len(zTempZip) > 3 Then
                                zTempZip1 = zTempZip
                            ElseIf mZipLoc5 = False And Len(ZipCode.Trim) = 3 Then
                                zTempZip1 = zTempSite.Trim & "00"
                            Else
                                zTempZip1 = zTempSite.Trim
                            End If

                        End If
                        zTempCity1 = zFirstMatchCity
                        zTempState1 = zFirstMatchState
                    End If

                ElseIf z8.Trim > zTempZip.Trim And zTempZip <> "" And zTempZip <> "0" And zTempZip <> "000" And zTempZip <> "00000" And zTempZip <> "000000" Or z8.Trim = "000" Then
                    If Len(zTempSite.Trim) <> 0 Then
                        LatitudeMatch = TempX.Trim
                        LongitudeMatch = TempY.Trim
                        ' ZipCode is replaced here whatever CityStateFill says. City and State are
                        ' filled only with CityStateFill, and only when blank or "0". The code is
                        ' chosen the same way as zTempZip1 in the state-only step above.
                        If zTempZip = "" Or zTempZip = "0" Or zTempZip = "000" Or zTempZip = "00000" Or zTempZip = "000000" Then
                            If mZipLoc5 = False And Len(ZipCode.Trim) = 3 Then
                                ZipCode = zTempSite.Trim & "00"
                            Else
                                ZipCode = zTempSite.Trim
                            End If
                        Else
                            If mZipLoc5 = False And Len(zTempZip) > 3 Then
                                ZipCode = zTempZip
                            ElseIf mZipLoc5 = False And Len(ZipCode.Trim) = 3 Then
                                ZipCode = zTempSite.Trim & "00"
                            Else
                                ZipCode = zTempSite.Trim
                            End If

                        End If

                        If (City.Trim = "" Or City.Trim = "0") And CityStateFill Then
                            City = zFirstMatchCity
                        End If
                        If (State.Trim = "" Or State.Trim = "0") And CityStateFill Then
                            State = zFirstMatchState
                        End If
                        ' With either write-out, zComulative1 is set but zflag is not, so the
                        ' end-of-row check ends the scan on this same row. If nothing was
                        ' remembered, neither write-out runs and the scan goes on.
                        zComulative1 = 1

                    End If
                    ' A prefix match is applied after any remembered city or state match, so its
                    ' coordinates win when both are set.
                    If Len(zTemp3CT.Trim) <> 0 Then
                        LatitudeMatch = zTemp.Trim
                        LongitudeMatch = zTemp3.Trim

                        If zTempZip = "" Or zTempZip = "0" Or zTempZip = "000" Or zTempZip = "00000" Or zTempZip = "000000" Then

                            If mZipLoc5 = False And Len(ZipCode.Trim) = 3 Then
                                ZipCode = zTempSite.Trim & "00"
                            Else
                                ZipCode = zTempSite.Trim
                            End If
                        Else

                            If mZipLoc5 = False And Len(zTempZip) > 3 Then
                                ZipCode = zTempZip
                            ElseIf mZipLoc5 = False And Len(ZipCode.Trim) = 3 Then
                                ZipCode = zTempSite.Trim & "00"
                            Else
                                ZipCode = zTempSite.Trim
                            End If

                        End If

                        If (City.Trim = "" Or City.Trim = "0") And CityStateFill Then
                            City = zTemp3CT2
                        End If
                        If (State.Trim = "" Or State.Trim = "0") And CityStateFill Then
                            State = zTemp3CT3
                        End If
                        zComulative1 = 1

                    End If

                End If
                ' zflag is reset on every row, but zComulative1 stays at 1 once set. So after an
                ' exact match, the very next row that is not also an exact match ends the scan.
                ' Rows A, A count two matches and set SST, while rows A, B, A stop after the first
                ' A. Repeated codes are only counted when they sit next to each other.
                If zComulative1 = 1 And zflag = True Then
                    zMatchCounter = zMatchCounter + 1
                End If
                If zComulative1 = 1 And zMatchCounter > 1 And zflag = True Then
                    SST = True
                Else
                    If zComulative1 = 1 And zMatchCounter = 1 And zflag = True Then

                    ElseIf zComulative1 = 1 And zflag = False Then
                        Exit For
                    End If

                End If
            Next
            ' With CityStateFill set, the state-only match replaces City, State and ZipCode even
            ' if the caller supplied them. Without it, all three are left as they are.
            If intPosition = 1 Then
                If CityStateFill Then
                    City = zTempCity1
                End If
                If CityStateFill Then
                    State = zTempState1
                End If
                If CityStateFill Then
                    ZipCode = zTempZip1
                End If

            End If

            ' SST means more than one exact match, so the caller gets 6 instead of the match
            ' level.
            If SST = True Then
                intPosition = 6
                SiteLocationMatch = True

                Exit Function
            ElseIf intPosition >= 1 Then

                ' Any level of 1 or more returns as it stands. The coordinates are those last
                ' written by a commit, write-out or state-only step, if any.
                SiteLocationMatch = True
                Exit Function

            ElseIf intPosition < 1 Then
                ' A usable entry is left as the scan last set it. After a miss that is the
                ' three-character prefix cut at the top of the loop, e.g. "02134" comes back as
                ' "021".
                If zTempZip = "" Or zTempZip = "0" Or zTempZip = "000" Or zTempZip = "00000" Then
                    ZipCode = "00000"
                End If

                ' These all-zero strings are the no-match coordinates this function returns.
                LatitudeMatch = "000000"
                LongitudeMatch = "0000000"

                ' Every answer still returns True, and intPosition carries the choice. -3 also
                ' covers closing the box.
                zResult = MessageBox.Show("Save data anyway (Yes) or ReEnter data and try again (No)?", _
                                           "No Match ... Check ZipCode or City and State", _
                                          System.Windows.Forms.MessageBoxButtons.YesNoCancel, System.Windows.Forms.MessageBoxIcon.Warning, _
                                          System.Windows.Forms.MessageBoxDefaultButton.Button1)
                ' Yes leaves intPosition at -1, the value it already held on a miss, and No gives
                ' -2.
                If zResult = DialogResult.Yes Then
                    intPosition = -1
                ElseIf zResult = DialogResult.No Then
                    intPosition = -2
                Else

                    intPosition = -3
                End If

                'Save Anyway Yes
                SiteLocationMatch = True
                Exit Function

            End If
        Else
            ' The whole file is read on each call.
            Dim GarlaNexDataTable2 As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable

            ' Which search runs depends only on mDemo, mZipLoc5 and the file name; both searches
            ' read the same resolved file.
            GarlaNexDataTable2.ReadXml(ZipLoc)

            ' Repeats the five-digit padding from above, checking three digits before four. A code
            ' padded there already has five characters and is unchanged.
            If ZipLoc.Contains("ZipLoc5.xml") Then
                If IsNumeric(ZipCode) Then
                    ZipCodeNum = CInt(ZipCode)

                    If ZipCodeNum <= 9999 Then


                        If ZipCode.Trim.Length = 3 Then
                            ZipCode = "00" & ZipCode.Trim
                        End If
                        If ZipCode.Trim.Length = 4 Then
                            ZipCode = "0" & ZipCode.Trim
                        End If
                        zTempZip = ZipCode.Trim
                    End If
                End If
            End If

            ' Unlike the first search, ZipCode is not cut at the top of each row; it is cut only
            ' inside the prefix branch below.
            zComulative1 = 0
            zCounterT = 0
            For Each Row As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In GarlaNexDataTable2
                zCounterT = zCounterT + 1


                zflag = False
                zflag2 = False


                With Row
                    'Be Sure To Kick Out the Header!
                    If .SiteName.Trim.ToLower = "sitename" Then
                    ' The scan stops at the first row with a blank SiteName, so rows after it are
                    ' never read.
                    ElseIf .SiteName.Trim = "" Then
                        Exit For
                    End If

                    TempZip1 = .ZipCode
                    ' ZipCodeNum keeps its previous value when the row code is not numeric. It is
                    ' read below only after the same IsNumeric test passes on TempZip1.
                    If IsNumeric(TempZip1) Then
                        ZipCodeNum = CInt(TempZip1)
                    End If

                    ' Short row codes are replaced with "00000" in the in-memory row. The
                    ' exact-match test below reads z(0) and z(1) inside an And, which evaluates
                    ' both sides, so every row code must have at least two characters by then.
                    If TempZip1.Trim.Length < 3 Then
                        .ZipCode = "00000"
                    End If
                    ' Row codes get the same leading-zero repair as the entry, e.g. row "2134"
                    ' becomes "02134" and "501" becomes "00501", so the exact test compares like
                    ' with like. The edits change only the in-memory table, which this function
                    ' does not write back.
                    If ZipLoc.Contains("ZipLoc5.xml") Then
                        If IsNumeric(TempZip1) Then ' This will adjust for when Excel drops the leading 0000 in 4 character zipcode

                            If ZipCodeNum <= 9999 Then


                                If .ZipCode.Trim.Length = 4 Then
                                    .ZipCode = "0" & .ZipCode
                                End If
                                If .ZipCode.Trim.Length = 3 Then

                                    .ZipCode = "00" & .ZipCode
                                End If
                            End If
                        End If
                    End If
                    'Added back in  for Continuous Size Circles
                    .SiteCategory = 99999


                    ' Working on local copies lets the USA substitution below change
                    ' TempCountryCode without touching the row.
                    TempSiteName = .SiteName
                    TempCity = .City
                    TempState = .State
                    TempRegion = ._Region
                    TempZip = .ZipCode
                    TempLatitude = .A
                    TempCountryCode = .B
                    TempLongitude = .C
                    TempSiteCountry = .D
                    TempAltCountry = .E
                End With
                ' A row with a blank country code but a US site country is treated as "USA" for
                ' the comparisons below.
                If (TempCountryCode = "" Or TempCountryCode = "0") And (TempSiteCountry.ToLower = "us" Or TempSiteCountry.ToLower = "united states") Then
                    TempCountryCode = "USA"
                End If
                z = TempZip
                If z.Trim.Length >= 3 Then
                    z1 = z.ToString.Trim.Substring(0)(0)
                    z2 = z.ToString.Trim.Substring(0)(1)
                    z3 = z.ToString.Trim.Substring(0)(2)
                    z8 = z1 & z2 & z3
                Else
                    ' Unlike the first search, a short row code gives "00000" here.
                    z8 = "00000"
                End If

                ' Also matches a three-character entered code against a row code with two leading
                ' zeros, e.g. entered "501" against row "00501". "99999" and the all-zero values
                ' count as no code and never match.
                If (zTempZip.Trim = z.Trim Or (zTempZip.Trim.Length = 3 And z.Substring(0)(0) = "0" And z.Substring(0)(1) = "0" And zTempZip.Trim = z.Substring(2).Trim)) And (zTempZip.Trim <> "99999" And zTempZip.Trim <> "00000" And zTempZip.Trim <> "000" And zTempZip.Trim <> "0" And zTempZip.Trim <> "") Then
                    LatitudeMatch = TempLatitude.ToString.Trim
                    LongitudeMatch = TempLongitude.ToString.Trim
                    ' ZipCode takes the trimmed entry, not the row code. In a file where the entry
                    ' was not padded, "501" matched against row "00501" comes back as "501".
                    ZipCode = zTempZip
                    If (City.Trim = "" Or City.Trim = "0") And CityStateFill Then
                        If TempCity.Trim.Length < 35 Then
                            City = TempCity.Trim
                        End If
                    End If
                    If (State.Trim = "" Or State.Trim = "0") And CityStateFill Then
                        If TempState.Trim.Length < 20 Then
                            State = TempState.Trim
                        End If
                    End If
                    ' In AUS files, an exact code plus a matching city returns at once with 2.
                    ' Here the entered State may match the row's state, region or any of its
                    ' country columns. A code match without the city gives 1, while other files
                    ' give 5.
                    If ZipLoc.ToLower.Contains("aus") Then

                        If (City.Trim.ToLower = TempCity.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower) And State.Trim.ToLower = TempState.Trim.ToLower Or _
                            (sTempCity.Trim.ToLower = TempCity.Trim.ToLower Or sTempCity.Trim.ToLower = TempSiteName.Trim.ToLower) And State.Trim.ToLower = TempState.Trim.ToLower Or _
                            (City.Trim.ToLower = TempCity.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower) And State.Trim.ToLower = TempRegion.Trim.ToLower Or _
                            (City.Trim.ToLower = TempCity.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower) And State.Trim.ToLower = TempCountryCode.Trim.ToLower Or _
                            (City.Trim.ToLower = TempCity.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower) And State.Trim.ToLower = TempSiteCountry.Trim.ToLower Or _
                            (City.Trim.ToLower = TempCity.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower) And State.Trim.ToLower = TempAltCountry.Trim.ToLower Then
                            intPosition = 2
                            SiteLocationMatch = True
                            Exit Function
                        End If
                        ' These take the values just written, and the step for intPosition 1 after
                        ' the loop writes them back when CityStateFill is set.
                        zTempZip1 = ZipCode
                        zTempCity1 = City
                        zTempState1 = State
                        intPosition = 1
                    Else
                        intPosition = 5
                    End If

                    zComulative1 = 1
                    zflag = True


                ElseIf ((zTempZip.Trim.Length = 7) And (ZipLoc.ToLower.Contains("north america") Or ZipLoc.ToLower.Contains("canada"))) Then      'Canadian Exact Zip Code with Space
                    ' The entry's first three characters must equal the whole trimmed row code,
                    ' and its fourth must be a space. So "A1B 2C3" matches a row whose code is
                    ' "A1B", and ZipCode keeps the full seven-character entry.
                    If zTempZip.Substring(0)(0) & zTempZip.Substring(0)(1) & zTempZip.Substring(0)(2) = z.Trim And (zTempZip.Substring(0)(3) = " ") Then
                        LatitudeMatch = TempLatitude.ToString.Trim
                        LongitudeMatch = TempLongitude.ToString.Trim
                        ZipCode = zTempZip
                        If (City.Trim = "" Or City.Trim = "0") And CityStateFill Then
                            If TempCity.Trim.Length < 35 Then
                                City = TempCity.Trim
                            End If
                        End If
                        If (State.Trim = "" Or State.Trim = "0") And CityStateFill Then
                            If TempState.Trim.Length < 20 Then
                                State = TempState.Trim
                            End If
                        End If
                        intPosition = 5
                        zComulative1 = 1
                        zflag = True
                    End If
                ElseIf ((City.Trim.ToLower = TempCity.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower Or ((sTempName.ToLower = TempCity.ToLower Or sTempName.ToLower = TempSiteName.ToLower) And sTempName <> "")) And State.Trim.ToLower = TempState.Trim.ToLower And (Country.Trim.ToLower = TempCountryCode.Trim.ToLower Or Country.Trim.ToLower = TempSiteCountry.Trim.ToLower Or Country.Trim.ToLower = TempAltCountry.Trim.ToLower Or TempCountry <> "" And (TempCountry = TempCountryCode.Trim.ToLower Or TempCountry = TempSiteCountry.Trim.ToLower Or TempCountry = TempAltCountry.Trim.ToLower) Or (Country.Trim = "" Or Country.Trim = "0")) Or _
                    (sTempCity.Trim.ToLower = TempCity.Trim.ToLower Or sTempCity.Trim.ToLower = TempSiteName.Trim.ToLower Or ((sTempName.ToLower = TempCity.ToLower Or sTempName.ToLower = TempSiteName.ToLower) And sTempName <> "")) And State.Trim.ToLower = TempState.Trim.ToLower And (Country.Trim.ToLower = TempCountryCode.Trim.ToLower Or Country.Trim.ToLower = TempSiteCountry.Trim.ToLower Or Country.Trim.ToLower = TempAltCountry.Trim.ToLower Or TempCountry <> "" And (TempCountry = TempCountryCode.Trim.ToLower Or TempCountry = TempSiteCountry.Trim.ToLower Or TempCountry = TempAltCountry.Trim.ToLower) Or (Country.Trim = "" Or Country.Trim = "0")) Or _
                    (City.Trim.ToLower = TempCity.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower Or ((sTempName.ToLower = TempCity.ToLower Or sTempName.ToLower = TempSiteName.ToLower) And sTempName <> "")) And (State.Trim.ToLower = TempState.Trim.ToLower Or Region.Trim.ToLower = TempRegion.Trim.ToLower Or State.Trim.ToLower = TempRegion.Trim.ToLower Or Region.Trim.ToLower = TempState.Trim.ToLower) And (Country.Trim.ToLower = TempCountryCode.Trim.ToLower Or Country.Trim.ToLower = TempSiteCountry.Trim.ToLower Or Country.Trim.ToLower = TempAltCountry.Trim.ToLower Or TempCountry <> "" And (TempCountry = TempCountryCode.Trim.ToLower Or TempCountry = TempSiteCountry.Trim.ToLower Or TempCountry = TempAltCountry.Trim.ToLower) Or (Country.Trim = "" Or Country.Trim = "0")) Or _
                    (City.Trim.ToLower = TempCity.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower Or ((sTempName.ToLower = TempCity.ToLower Or sTempName.ToLower = TempSiteName.ToLower) And sTempName <> "")) And ((State.Trim.ToLower = "" Or State.Trim.ToLower = "0") And (Region.Trim.ToLower = "" Or Region.Trim.ToLower = "0")) And (Country.Trim.ToLower = TempCountryCode.Trim.ToLower Or Country.Trim.ToLower = TempSiteCountry.Trim.ToLower Or Country.Trim.ToLower = TempAltCountry.Trim.ToLower Or TempCountry <> "" And (TempCountry = TempCountryCode.Trim.ToLower Or TempCountry = TempSiteCountry.Trim.ToLower Or TempCountry = TempAltCountry.Trim.ToLower) Or (Country.Trim = "" Or Country.Trim = "0"))) And intPosition < 2 Then

                    TempX = TempLatitude.ToString.Trim
                    TempY = TempLongitude.ToString.Trim
                    zTempSite = TempZip.Trim
                    If (TempCity.Trim.Length < 35) Then
                        zFirstMatchCity = TempCity.Trim
                    End If
                    If (TempState.Trim.Length < 20) Then
                        zFirstMatchState = TempState.Trim
                    End If
                    TempCity = TempCity.Trim


                    ' In AUS files the first city match returns at once with its coordinates,
                    ' skipping the end-of-row count and every step after the loop.
                    If ZipLoc.ToLower.Contains("aus") Then
                        LatitudeMatch = TempLatitude.ToString.Trim
                        LongitudeMatch = TempLongitude.ToString.Trim
                        intPosition = 2
                        SiteLocationMatch = True
                        Exit Function
                    End If
                    ' In other files the scan goes on, and a later exact code match on another row
                    ' still overrides this level.
                    intPosition = 2


                    If zTempZip = "" Or zTempZip = "0" Or zTempZip = "000" Or zTempZip = "00000" Or zTempZip = "000000" Then
                        LatitudeMatch = TempX.Trim
                        LongitudeMatch = TempY.Trim
                        zTempSite = z
                        ZipCode = z
                        zComulative1 = 1
                        zflag = True

                    End If
                ElseIf ((City.Trim.ToLower = TempCity.ToString.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower Or ((sTempName.ToLower = TempCity.ToLower Or sTempName.ToLower = TempSiteName.ToLower) And sTempName <> "")) And State.Trim.ToLower = TempState.Trim.ToLower And (Country.Trim = "" Or Country.Trim = "0") Or _
                    (sTempCity.Trim.ToLower = TempCity.ToString.Trim.ToLower Or sTempCity.Trim.ToLower = TempSiteName.Trim.ToLower Or ((sTempName.ToLower = TempCity.ToLower Or sTempName.ToLower = TempSiteName.ToLower) And sTempName <> "")) And State.Trim.ToLower = TempState.Trim.ToLower And (Country.Trim = "" Or Country.Trim = "0") Or _
                    (City.Trim.ToLower = TempCity.ToString.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower Or ((sTempName.ToLower = TempCity.ToLower Or sTempName.ToLower = TempSiteName.ToLower) And sTempName <> "")) And State.Trim.ToLower = TempRegion.Trim.ToLower And (Country.Trim = "" Or Country.Trim = "0") Or _
                    (City.Trim.ToLower = TempCity.ToString.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower Or ((sTempName.ToLower = TempCity.ToLower Or sTempName.ToLower = TempSiteName.ToLower) And sTempName <> "")) And State.Trim.ToLower = TempCountryCode.Trim.ToLower And (Country.Trim = "" Or Country.Trim = "0") Or _
                    (City.Trim.ToLower = TempCity.ToString.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower Or ((sTempName.ToLower = TempCity.ToLower Or sTempName.ToLower = TempSiteName.ToLower) And sTempName <> "")) And State.Trim.ToLower = TempSiteCountry.Trim.ToLower And (Country.Trim = "" Or Country.Trim = "0") Or _
                    (City.Trim.ToLower = TempCity.ToString.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower Or ((sTempName.ToLower = TempCity.ToLower Or sTempName.ToLower = TempSiteName.ToLower) And sTempName <> "")) And State.Trim.ToLower = TempAltCountry.Trim.ToLower And (Country.Trim = "" Or Country.Trim = "0")) And intPosition < 2 Then

                    TempX = TempLatitude.ToString.Trim
                    TempY = TempLongitude.ToString.Trim
                    zTempSite = TempZip.Trim
                    If (TempCity.Trim.Length < 35) Then
                        zFirstMatchCity = TempCity.Trim
                    End If
                    If (TempState.Trim.Length < 20) Then
                        zFirstMatchState = TempState.Trim
                    End If
                    TempCity = TempCity.Trim


                    If ZipLoc.ToLower.Contains("aus") Then
                        LatitudeMatch = TempLatitude.ToString.Trim
                        LongitudeMatch = TempLongitude.ToString.Trim
                        intPosition = 2
                        SiteLocationMatch = True
                        Exit Function
                    End If
                    intPosition = 2


                    If zTempZip = "" Or zTempZip = "0" Or zTempZip = "000" Or zTempZip = "00000" Or zTempZip = "000000" Then
                        LatitudeMatch = TempX.Trim
                        LongitudeMatch = TempY.Trim
                        zTempSite = z
                        ZipCode = z
                        zComulative1 = 1
                        zflag = True

                    End If
                ElseIf ((City.Trim.ToLower = TempCity.ToString.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower Or ((sTempName.ToLower = TempCity.ToLower Or sTempName.ToLower = TempSiteName.ToLower) And sTempName <> "")) And State.Trim.ToLower = TempSiteCountry.Trim.ToLower) Or _
                    (City.Trim.ToLower = TempCity.ToString.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower) And (State.Trim.ToLower = TempAltCountry.Trim.ToLower Or State.Trim.ToLower = TempState.Trim.ToLower) Or _
                    (City.Trim = "" Or (City.Trim.ToLower = TempCity.ToString.Trim.ToLower Or City.Trim.ToLower = TempSiteName.Trim.ToLower Or ((sTempName.ToLower = TempCity.ToLower Or sTempName.ToLower = TempSiteName.ToLower) And sTempName <> "")) And (State.Trim = "" Or State.Trim = "0")) _
                    And (Country.Trim.ToLower = TempCountryCode.Trim.ToLower Or Country.Trim.ToLower = TempSiteCountry.Trim.ToLower Or Country.Trim.ToLower = TempAltCountry.Trim.ToLower Or Country.Trim.ToLower = TempState.Trim.ToLower Or TempCountry <> "" And (TempCountry = TempCountryCode.Trim.ToLower Or TempCountry = TempSiteCountry.Trim.ToLower Or TempCountry = TempAltCountry.Trim.ToLower)) And intPosition < 2 Then

                    TempX = TempLatitude.ToString.Trim
                    TempY = TempLongitude.ToString.Trim
                    zTempSite = TempZip.Trim
                    If (TempCity.Trim.Length < 35) Then
                        zFirstMatchCity = TempCity.Trim
                    End If
                    If (TempState.Trim.Length < 20) Then
                        zFirstMatchState = TempState.Trim
                    End If
                    TempCity = TempCity.Trim


                    intPosition = 2


                    ' Unlike the other commits, "99999" also counts as no entered code here.
                    If zTempZip = "" Or zTempZip = "0" Or zTempZip = "000" Or zTempZip = "00000" Or zTempZip = "000000" Or zTempZip = "99999" Then
                        LatitudeMatch = TempX.Trim
                        LongitudeMatch = TempY.Trim
                        zTempSite = z
                        ZipCode = z
                        zComulative1 = 1
                        zflag = True

                    End If
                ElseIf State.Trim.ToLower = TempState.Trim.ToLower And (State.Trim <> "" And State.Trim <> "0") And intPosition = -1 And (TempCity.Trim.ToLower = TempCity.Trim.ToLower Or ((sTempName.ToLower = TempCity.ToLower Or sTempName.ToLower = TempSiteName.ToLower) And sTempName <> "")) Then
                    TempX = TempLatitude.ToString.Trim
                    TempY = TempLongitude.ToString.Trim
                    zTempSite = TempZip.Trim
                    zFirstMatchCity = TempCity.Trim
                    zFirstMatchState = TempState.Trim
                    intPosition = 1
                    zflag2 = True
                ElseIf State.Trim.ToLower = TempCity.Trim.ToLower And (State.Trim <> "" And State.Trim <> "0") And intPosition = -1 And (TempCity.Trim.ToLower = TempCity.Trim.ToLower Or ((sTempName.ToLower = TempCity.ToLower Or sTempName.ToLower = TempSiteName.ToLower) And sTempName <> "")) Then
                    TempX = TempLatitude.ToString.Trim
                    TempY = TempLongitude.ToString.Trim
                    zTempSite = TempZip.Trim
                    zFirstMatchCity = TempCity.Trim
                    zFirstMatchState = TempState.Trim
                    intPosition = 1
                    zflag2 = True
                ElseIf ZipLoc.Contains("ZipLoc5.xml") AndAlso z.ToString.Trim.Length >= 3 And zTemp3CT.Trim.Length = 0 And z.Trim <> "00000" Then

                    If ZipCode.ToString.Trim.Length >= 3 Then
                        zz1 = ZipCode.ToString.Trim.Substring(0)(0)
                        zz2 = ZipCode.ToString.Trim.Substring(0)(1)
                        zz3 = ZipCode.ToString.Trim.Substring(0)(2)
                        ZipCode = zz1 & zz2 & zz3
                        If ZipCode.ToString.Trim.Length >= 3 And (ZipCode.Trim <> "00000" And ZipCode.Trim <> "000") Then
                            If ZipCode.ToString.Trim.Substring(0)(0) & ZipCode.ToString.Trim.Substring(0)(1) & ZipCode.ToString.Trim.Substring(0)(2) = z8.Trim Then
                                zTemp = TempLatitude.ToString.Trim
                                zTemp3 = TempLongitude.ToString.Trim
                                zTemp3CT = z.ToString.Trim
                                If TempCity.Trim.Length < 35 Then
                                    zTemp3CT2 = TempCity.Trim
                                End If
                                If TempState.Trim.Length < 20 Then
                                    zTemp3CT3 = TempState.Trim
                                End If
                                intPosition = 3
                            End If
                        End If
                    Else
                        ZipCode = "00000"
                        If zTempZip = "" Or zTempZip = "0" Or zTempZip = "000" Or zTempZip = "00000" Then
                            ZipCode = "00000"

                        End If
                        LatitudeMatch = "000000"
                        LongitudeMatch = "0000000"
                    End If
                End If
                ' Unlike the first search, the stored code is the row's code as it is, with no
                ' "00" widening.
                If intPosition = 1 And zflag2 = True Then
                    If Len(zTempSite.Trim) <> 0 Then
                        LatitudeMatch = TempX.Trim
                        LongitudeMatch = TempY.Trim
                        zTempZip1 = zTempSite.Trim
                        zTempCity1 = zFirstMatchCity
                        zTempState1 = zFirstMatchState
                    End If
                End If
                ' The same write-out as in the first search, but only for the 5-digit file and
                ' compared against ZipCode instead of zTempZip.
                If ZipLoc.Contains("ZipLoc5.xml") Then
                    ' Before the prefix branch runs, ZipCode holds the full entry; afterwards it
                    ' holds the prefix. So with "902", a row prefix "902" is equal and does not
                    ' fire, while "903" does. There is no z8 = "000" trigger here.
                    If z8.Trim > ZipCode.Trim And ZipCode.Trim <> "" And ZipCode.Trim <> "000" And ZipCode.Trim <> "00000" And ZipCode.Trim <> "000000" Then
                        If zTempSite.Trim.Length > 0 Then
                            LatitudeMatch = TempX.Trim
                            LongitudeMatch = TempY.Trim
                            If zTempZip = "" Or zTempZip = "0" Or zTempZip = "000" Or zTempZip = "00000" Or zTempZip = "000000" Then
                                ZipCode = zTempSite.Trim
                            Else
                                ZipCode = zTempZip
                            End If

                            If (City.Trim = "" Or City.Trim = "0") And CityStateFill Then
                                City = zFirstMatchCity
                            End If
                            If (State.Trim = "" Or State.Trim = "0") And CityStateFill Then
                                State = zFirstMatchState
                            End If
                            ' As in the first search, zComulative1 is set without zflag, so the
                            ' end-of-row check ends the scan on this row.
                            zComulative1 = 1

                        End If
                        If zTemp3CT.Trim.Length > 0 Then
                            LatitudeMatch = zTemp.Trim
                            LongitudeMatch = zTemp3.Trim

                            If zTempZip = "" Or zTempZip = "0" Or zTempZip = "000" Or zTempZip = "00000" Or zTempZip = "000000" Then
                                ' With no usable entry, the full remembered row code from zTemp3CT
                                ' is used; a typed code is kept as typed.
                                ZipCode = zTemp3CT.Trim
                            Else
                                ZipCode = zTempZip
                            End If

                            If (City.Trim = "" Or City.Trim = "0") And CityStateFill Then
                                City = zTemp3CT2
                            End If
                            If (State.Trim = "" Or State.Trim = "0") And CityStateFill Then
                                State = zTemp3CT3
                            End If
                            zComulative1 = 1

                        End If
                    End If
                End If

                ' The same exit rule as the first search: after an exact match, the first
                ' non-matching row ends the scan.
                If zComulative1 = 1 And zflag = True Then
                    zMatchCounter = zMatchCounter + 1
                End If

                If zComulative1 = 1 And zMatchCounter > 1 And zflag = True Then
                    SST = True
                Else
                    If zComulative1 = 1 And zMatchCounter = 1 And zflag = True Then

                    ElseIf zComulative1 = 1 And zflag = False Then
                        Exit For
                    End If

                End If
            Next
            ' A city match from the second search is applied here. The coordinates come from that
            ' row and ZipCode becomes the row's code, replacing any entered code.
            If intPosition = 2 Then
                If TempX <> "" And TempY <> "" Then
                    LatitudeMatch = TempX
                    LongitudeMatch = TempY
                    ZipCode = zTempSite
                    zComulative1 = 1
                    zflag = True
                End If
            End If
            If intPosition = 1 Then
                If CityStateFill Then
                    City = zTempCity1
                End If
                If CityStateFill Then
                    State = zTempState1
                End If
                If CityStateFill Then
                    ZipCode = zTempZip1
                End If

            End If

            If SST = True Then
                intPosition = 6
                SiteLocationMatch = True

                Exit Function
            ElseIf intPosition >= 1 Then

                SiteLocationMatch = True
                Exit Function

            ElseIf intPosition < 1 Then
                ' As in the first search, a usable entry keeps its latest value. That is the
                ' three-character prefix, or "00000" for an entry shorter than three characters,
                ' if the prefix branch ran, and the full entry otherwise.
                If zTempZip = "" Or zTempZip = "0" Or zTempZip = "000" Or zTempZip = "00000" Then
                    ZipCode = "00000"
                End If

                LatitudeMatch = "000000"
                LongitudeMatch = "0000000"

                ' The same dialog as in the first search, with a different icon; the answers map
                ' to the same values.
                zResult = MessageBox.Show("Save data anyway (Yes) or ReEnter data and try again (No)?", _
                                           "No Match ... Check ZipCode or City and State", _
                                          System.Windows.Forms.MessageBoxButtons.YesNoCancel, System.Windows.Forms.MessageBoxIcon.Exclamation, _
                                          System.Windows.Forms.MessageBoxDefaultButton.Button1)
                If zResult = DialogResult.Yes Then
                    intPosition = -1
                ElseIf zResult = DialogResult.No Then
                    intPosition = -2
                Else

                    intPosition = -3
                End If

                'Save Anyway Yes
                SiteLocationMatch = True
                Exit Function

            End If

        End If



    End Function
    ''' <summary>
    ''' The lookup is case-sensitive, so only upper-case input is recognised. Three-letter codes map
    ''' to two-letter ones and back, always in lower case. Unknown codes, and a value other than 2
    ''' or 3, give "".
    ''' </summary>
    Friend Function CountryLookUp(ByVal CountryCode As String, ByVal value As Integer) As String
        ' The two tables are inverses. Each of the 13 three-letter keys gives a two-letter code
        ' that the second table maps back to the same three letters in lower case, e.g. "GER"
        ' gives "de" and "DE" gives "ger". The lower-case output matches the lower-cased row
        ' columns that SiteLocationMatch compares it with.
        If (value = 3) Then  'See if 3 char county
            If CountryCode = "JPN" Then
                CountryLookUp = "jp"
            ElseIf CountryCode = "USA" Then
                CountryLookUp = "us"
            ElseIf CountryCode = "CAN" Then
                CountryLookUp = "ca"
            ElseIf CountryCode = "GBR" Then
                CountryLookUp = "gb"
            ElseIf CountryCode = "SPA" Then
                CountryLookUp = "es"
            ElseIf CountryCode = "MEX" Then
                CountryLookUp = "mx"
            ElseIf CountryCode = "ITA" Then
                CountryLookUp = "it"
            ElseIf CountryCode = "GER" Then
                CountryLookUp = "de"
            ElseIf CountryCode = "FRA" Then
                CountryLookUp = "fr"
            ElseIf CountryCode = "CHN" Then
                CountryLookUp = "cn"
            ElseIf CountryCode = "AUS" Then
                CountryLookUp = "au"
            ElseIf CountryCode = "ROM" Then
                CountryLookUp = "ro"
            ElseIf CountryCode = "PRI" Then
                CountryLookUp = "pr"
            Else
                ' A match assigns the function name and falls through to End Function; only misses
                ' use Return.
                Return ""
            End If
        ElseIf (value = 2) Then
            If CountryCode = "JP" Then
                CountryLookUp = "jpn"
            ElseIf CountryCode = "US" Then
                CountryLookUp = "usa"
            ElseIf CountryCode = "CA" Then
                CountryLookUp = "can"
            ElseIf CountryCode = "GB" Then
                CountryLookUp = "gbr"
            ElseIf CountryCode = "ES" Then
                CountryLookUp = "spa"
            ElseIf CountryCode = "MX" Then
                CountryLookUp = "mex"
            ElseIf CountryCode = "IT" Then
                CountryLookUp = "ita"
            ElseIf CountryCode = "DE" Then
                CountryLookUp = "ger"
            ElseIf CountryCode = "FR" Then
                CountryLookUp = "fra"
            ElseIf CountryCode = "CN" Then
                CountryLookUp = "chn"
            ElseIf CountryCode = "AU" Then
                CountryLookUp = "aus"
            ElseIf CountryCode = "RO" Then
                CountryLookUp = "rom"
            ElseIf CountryCode = "PR" Then
                CountryLookUp = "pri"
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function
End Module
