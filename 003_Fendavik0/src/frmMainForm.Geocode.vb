' Geocodes sites on the main form, either by re-saving the one site picked in the site list or by
' filling in missing coordinates for every eligible site in a batch. A reference XML file is first
' chosen from the geocode radio buttons and resolved against the install folders, and its bare
' name is kept in GeneralFunctions.mZipLocDB. In the batch pass, each site that needs coordinates
' is normalised first: its zip is padded, saint aliases are built and country codes are looked up.
' The site is then compared row by row against either that XML file or the ZipLoc table, and
' candidate matches are held in local variables until the shared label after the scan applies
' them. Edited rows are written back through the SiteLocation table adapter. Totals, duplicate
' warnings and zip conversions are reported through message boxes, the status strip text and the
' geocode error list box.
Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles both the menu item and the toolbar button. The file choice always happens, but site
    ''' work is done only when objSiteList is on pnlMain. When sites are selected, only the
    ''' single-site path runs and the method returns before the batch pass.
    ''' </summary>
    Private Sub ToolStripGeocode(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuGeocode.Click, TSBGeocode.Click

        ' Filled by AddSite or UpdateSite and read afterwards to choose the status text. The
        ' values 5, 3, 2 and -1 select the 5-digit, 3-digit, city/state and no-match texts. Any
        ' other value, including the default 0, gives the plain success text.
        Dim intZipErrType As Integer
        ' Holds the answer to the country-centroid prompt across all sites of one batch. It starts
        ' as DialogResult.None, so the first qualifying site always shows the prompt.
        Dim boxAnswer As DialogResult
        Dim drSite As Database1DataSet.SiteLocationRow
        Dim drZip5 As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row
        Dim drZip3 As Database1DataSet.ZipLocRow
        ' Set per site. A value of 1 means the site is looked up. A value of 2 means it already
        ' held the zero placeholders and is counted as not geocoded unless it is raised to 1. A
        ' value of 0 means the site is left alone.
        Dim intGeocodeNeeded As Integer
        ' Set to 1 once coordinates have been written for the current site. Together with
        ' ZipMatched, it drives duplicate counting and the early exit from a scan. If it is still
        ' 0 for a site marked 1, that site is counted as not geocoded.
        Dim intGeocodeLoccount As Integer
        ' Match state for the current site: 0 means nothing found yet, 1 a stored 3-digit prefix
        ' fallback, 2 a stored or applied city, state or country match, 3 an exact ZipLoc-table
        ' zip match and 5 an exact XML zip match. City and country branches run only while the
        ' state is 2 or less, and the XML 3-digit capture only at 0. The label block acts only on
        ' 1 or 2.
        Dim intGeocodeLoccountErrors As Integer
        ' Counts the matching rows within the current site's scan. A count above 1 logs a
        ' duplicate listing.
        Dim intDupCount As Integer
        Dim Row As Integer
        ' Set to 1 when the current XML row matched in any way, so that the same row is not also
        ' kept as a 3-digit fallback.
        Dim intPositionID As Integer
        Dim strCity As String
        Dim strState As String
        Dim strRegion As String
        Dim strCountry As String
        ' True only for the row that wrote coordinates. It is reset at the start of each XML row
        ' and each table row, so it describes the current row and not the site.
        Dim ZipMatched As Boolean
        Dim AnyDupListings As Boolean
        ' Set when the resolved file path names a regional or country file. It forces the XML scan
        ' even when the ZipLoc table has rows.
        Dim SuppressGeocodeParms As Boolean
        Dim strZipCode As String
        Dim strZArchZipCodeA As String
        ' The site's trimmed zip after any padding or ZIP+4 trimming. Both scans use it as the
        ' match key, and it also decides whether a site counts as having no real zip.
        Dim strAZipLocZipCode As String
        Dim strAZipLocCity As String
        Dim strAZipLocState As String
        Dim strzipcodeDB As String
        Dim strAZipLocCountry As String
        Dim strCountryCalc As String
        ' Alternate lower-case city spelling for names beginning with "St ", "St." or "Saint", so
        ' that a reference row can match either the short or the long form.
        Dim strSaintSecondVariable As String
        Dim TotalGeocodeRecs As Integer
        Dim TotalGeocoded As Integer
        Dim TotalNotGeocoded As Integer
        ' The strZArch values hold the latest city, state or country candidate found for the site.
        ' They are applied either by the early stop in the scan or by the label block after it.
        Dim strZArchLat As String
        Dim strZArchLong As String
        Dim strZArchZipCode As String
        Dim strArchCityTemp As String
        Dim strArchStateTemp As String
        ' The strFoundTemp3Digit values hold the first row whose zip shares its first three
        ' characters with the site zip. While strFoundTemp3DigitZipCode is empty, no fallback has
        ' been stored and another may still be captured.
        Dim strFoundTemp3DigitZipLat As String
        Dim strFoundTemp3DigitZipLong As String
        Dim strFoundTemp3DigitZipCode As String
        Dim FoundTemp3DigitCity As String
        Dim FoundTemp3DigitState As String
        ' Lower-cased comparison fields of the current XML row. The scan compares the row's
        ' Region, B, D and E values against the site's country or state.
        Dim strZArchRegion As String
        Dim strZArchCity As String
        Dim strZArchState As String
        Dim strZArchCountry As String
        Dim strCityDB As String
        Dim strStateDB As String
        Dim strZipSiteName As String

        ' Candidate install roots, tried in order when resolving the data file. strInstallFolder1
        ' is the form's own install folder and is tried last, without FilePathFolder.
        Dim strInstallFolderWow64 As String = "C:\Program Files (x86)\Lanlerix"
        Dim strInstallFolderNonWow64 As String = "C:\Program Files\Lanlerix"
        Dim strInstallFolder1 As String = strInstallFolder
        ' Starts at -1, but it is reset to 0 for every site before any test reads it.
        intGeocodeLoccountErrors = -1
        strAZipLocCity = ""
        strAZipLocState = ""
        strCountryCalc = ""
        strAZipLocCountry = ""
        strSaintSecondVariable = ""
        AnyDupListings = False

        ' The first checked button in this chain picks the reference file. If none of the listed
        ' buttons is checked, ZipLoc5.xml is used. mZipLocDB receives the bare file name here,
        ' before any folder is prefixed.
        If radGeocodeDB_OceaniaAus.Checked = True Then
            strFileName = "OCEANIA_Geocodes.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocodeDB_AusPostalCode.Checked = True Then
            strFileName = "AUS_Postal Code_Geocodes.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocodeDB_SydneyAUS.Checked = True Then
            strFileName = "SydneyAUS_Geocodes.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocodeDB_China.Checked = True Then
            strFileName = "CHINA Major Cities Geocodes.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocodeDB_Europe.Checked = True Then
            strFileName = "EUROPE_Geocodes.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocode_DB_ASIA.Checked = True Then
            strFileName = "ASIA_Geocodes.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocode_DB_Africa.Checked = True Then
            strFileName = "AFRICA Geocodes.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocode_DB_SAmerica.Checked = True Then
            strFileName = "SOUTH AMERICA_Geocodes.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocodeDB_Other.Checked = True Then
            strFileName = "Canada Geocode Database.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocode_DB_NAmerica.Checked = True Then
            strFileName = "NORTH AMERICA_Geocodes.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocodeDB_Mexico.Checked = True Then
            strFileName = "Mexico Geocode Database plus Major Cities.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocodeDB_France.Checked = True Then
            strFileName = "France Geocode Database.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocodeDB_Germany.Checked = True Then
            strFileName = "Germany Geocode Database.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocodeDB_Italy.Checked = True Then
            strFileName = "Italy Geocode Database.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocodeDB_Spain.Checked = True Then
            strFileName = "Spain Geocode Database.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocodeDB_Romania.Checked = True Then
            strFileName = "Romania Geocode Database.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocodeDB_Japan.Checked = True Then
            strFileName = "Japan Geocode Database.xml"
            GeneralFunctions.mZipLocDB = strFileName
        ElseIf radGeocodeDB_Zip3.Checked = True Then
            strFileName = "ZipLoc3.xml"
            GeneralFunctions.mZipLocDB = strFileName
        Else
            strFileName = "ZipLoc5.xml"
            GeneralFunctions.mZipLocDB = strFileName
        End If

        ' Resolves the file to the first of the three Data folders that holds it. If none has it,
        ' strFileName stays a bare relative name for the later existence check and for ReadXml.
        If My.Computer.FileSystem.FileExists(strInstallFolderNonWow64 + FilePathFolder + "Data\" + strFileName) = True Then
            strFileName = strInstallFolderNonWow64 + FilePathFolder + "Data\" + strFileName
        ElseIf My.Computer.FileSystem.FileExists(strInstallFolderWow64 + FilePathFolder + "Data\" + strFileName) = True Then
            strFileName = strInstallFolderWow64 + FilePathFolder + "Data\" + strFileName
        ElseIf My.Computer.FileSystem.FileExists(strInstallFolder1 + "Data\" + strFileName) = True Then
            strFileName = strInstallFolder1 + "Data\" + strFileName
        End If

        ' The flag is cleared, and a missing ZipLoc5.xml gives way to ZipLoc3.xml, resolved in
        ' the same folder order. With the flag off, the ZipLoc table scan runs unless the table
        ' is empty or a regional or country file was chosen.
        If GeneralFunctions.mZipLoc5 = True Then
            ' Only the chosen file's existence is tested. For a missing file other than
            ' ZipLoc5.xml, the name is kept unchanged after the flag is cleared.
            If Not (My.Computer.FileSystem.FileExists(strFileName)) Then
                MessageBox.Show("5-Digit Zip Database not found. Switching to 3-Digit Zip Database.")
                GeneralFunctions.mZipLoc5 = False
                If strFileName.Contains("ZipLoc5.xml") Then
                    strFileName = "ZipLoc3.xml"
                    GeneralFunctions.mZipLocDB = strFileName
                    If My.Computer.FileSystem.FileExists(strInstallFolderNonWow64 + FilePathFolder + "Data\" + strFileName) = True Then
                        strFileName = strInstallFolderNonWow64 + FilePathFolder + "Data\" + strFileName
                    ElseIf My.Computer.FileSystem.FileExists(strInstallFolderWow64 + FilePathFolder + "Data\" + strFileName) = True Then
                        strFileName = strInstallFolderWow64 + FilePathFolder + "Data\" + strFileName
                    ElseIf My.Computer.FileSystem.FileExists(strInstallFolder1 + "Data\" + strFileName) = True Then
                        strFileName = strInstallFolder1 + "Data\" + strFileName
                    End If
                End If
            End If

        End If

        ' The single-site and batch paths both need the site list to be on the main panel.
        ' Otherwise, the click ends after the file choice.
        If pnlMain.Controls.Contains(objSiteList) Then
            ' When any site is selected, one site is re-saved through GeneralFunctions and the
            ' batch pass is skipped.
            If objSiteList.lstSites.SelectedItems.Count > 0 Then
                ' we need the Site Details form with Data in it for Site ID.
                Dim strTableAdapterSite As New Database1DataSetTableAdapters.SiteLocationTableAdapter
                Dim strSiteTable As New Database1DataSet.SiteLocationDataTable
                ' Loads every SiteLocation row so that the selection can be matched by ID in table
                ' order.
                strTableAdapterSite.Fill(strSiteTable)

                ' Walks the table rows in order and, for each row, the selected list items. The
                ' first table row whose ID equals any selected site wins, so only one site is
                ' processed when several are selected. intCount breaks the outer loop once that
                ' match is found.
                For Each drSiteDetail As Database1DataSet.SiteLocationRow In strSiteTable.Rows
                    Dim intCount As Integer = 0
                    For Each objSite As Sites In objSiteList.lstSites.SelectedItems
                        If drSiteDetail.ID = objSite.ID Then
                            intCount = 1
                            objSiteDetails = New SiteDetails
                            ' The site is reloaded by ID through GetSite rather than taken from
                            ' the list item. AddMode is set False, so the update branch below is
                            ' taken for it.
                            Dim siteRecToGeo As Sites = GeneralFunctions.GetSite(objSite.ID)
                            objSiteDetails.Sites = siteRecToGeo
                            objSiteDetails.AddMode = False
                            Exit For
                        End If
                    Next

                    If intCount = 1 Then
                        Exit For
                    End If
                Next


                ' objSiteDetails is a form field. If no table row matched the selection, it keeps
                ' whatever it held before this click, and that object is what gets saved.
                If Not objSiteDetails Is Nothing Then
                    ' The add branch is reached only by such a carried-over object that is still
                    ' in add mode. A freshly matched site always goes to the update branch.
                    If objSiteDetails.AddMode = True Then
                        ' intZipErrType is read right after this call to decide which success text
                        ' the status strip shows.
                        If GeneralFunctions.AddSite(strInstallFolder, mCurrentUserID, objSiteDetails.Sites, True, intZipErrType) = True Then
                            ' After a successful add, the adapter writes any pending changes in
                            ' the filled site table.
                            strTableAdapterSite.Update(strSiteTable)

                            If intZipErrType = 5 Then
                                tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS ADDED SUCCESSFULLY ... 5-digit Zip Match. Enter next Site or Press CLOSE to continue.")
                            ElseIf intZipErrType = 3 Then
                                tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS ADDED SUCCESSFULLY ... 3-digit Zip Match. Enter next Site or Press CLOSE to continue.")
                            ElseIf intZipErrType = 2 Then
                                tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS ADDED SUCCESSFULLY ... City/State Match. Enter next Site or Press CLOSE to continue.")
                            ElseIf intZipErrType = -1 Then
                                tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS ADDED ... No Lat/Long Match. Enter next Site or Press CLOSE to continue.")
                            Else
                                tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS ADDED SUCCESSFULLY. Enter next Site or Press CLOSE to continue.")
                            End If

                        Else
                            MessageBox.Show("Site was not added successfully.")
                        End If

                    Else
                        ' Uses the same message selection as the add path, except that -1 has no
                        ' text of its own here and falls to the plain success text.
                        If GeneralFunctions.UpdateSite(strInstallFolder, mCurrentUserID, objSiteDetails.Sites, intZipErrType) = True Then
                            strTableAdapterSite.Update(strSiteTable)

                            If intZipErrType = 5 Then
                                tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS UPDATED SUCCESSFULLY ... 5-digit Zip Match. Press CLOSE to continue.")
                            ElseIf intZipErrType = 3 Then
                                tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS UPDATED SUCCESSFULLY ... 3-digit Zip Match. Press CLOSE to continue.")
                            ElseIf intZipErrType = 2 Then
                                tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS UPDATED SUCCESSFULLY ... City/State Match. Press CLOSE to continue.")
                            Else
                                tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS UPDATED SUCCESSFULLY. Press CLOSE to continue.")

                            End If

                        Else
                            MessageBox.Show("Site was not updated successfully.")

                        End If
                    End If

                End If

                ' Releases the single-site adapter. The method then ends, so the batch pass never
                ' runs in the same click.
                If Not strTableAdapterSite Is Nothing Then
                    strTableAdapterSite.Dispose()
                    strTableAdapterSite.Connection.Close()
                    strTableAdapterSite = Nothing
                    strSiteTable = Nothing
                End If

                Exit Sub
            End If

            Dim SiteTableAdapterSelect As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            Dim SiteLocTable As New Database1DataSet.SiteLocationDataTable
            ' Batch path. All sites are loaded, and this table is edited row by row and saved once
            ' at the end.
            SiteTableAdapterSelect.Fill(SiteLocTable)

            ' The bar spans all rows but advances only for sites that pass the category filter. It
            ' can therefore stop short of its maximum before it is hidden.
            Dim CountAllZipRecs As Integer = SiteLocTable.Count

            GeoCodeProgressBar.Minimum = 0
            GeoCodeProgressBar.Maximum = CountAllZipRecs
            GeoCodeProgressBar.Value = 0
            GeoCodeProgressBar.Visible = True

            Dim ZiplocTableAdapterselect As New Database1DataSetTableAdapters.ZipLocTableAdapter
            Dim ZipLocTable As New Database1DataSet.ZipLocDataTable
            ' The ZipLoc table is read once. Its row count, together with the flags, decides which
            ' of the two scans each site uses.
            ZiplocTableAdapterselect.Fill(ZipLocTable)
            Dim intCountrycentroidRes As Integer = ZipLocTable.Count

            ' These totals cover only the current batch and feed the final message.
            TotalGeocodeRecs = 0
            TotalGeocoded = 0
            TotalNotGeocoded = 0
            SuppressGeocodeParms = False

            ' Every reference file, whether regional or zip-based, is read into this same Sheet1
            ' table shape. The scan below relies on its ZipCode, City, State, SiteName, Region and
            ' single-letter columns.
            Dim strGarlaNexExcelData As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable()

            strGarlaNexExcelData.ReadXml(strFileName)


            If strFileName.Contains("ZipLoc5.xml") Then
                ' Adds a heading to the error list so that the zip conversions and duplicates that
                ' follow are grouped under the file type. Regional and country files get no
                ' heading.
                lbxGeocodeErrors.Items.Add(vbCrLf + "5-Digit Geocoding Errors " + vbCrLf + vbCrLf)
            ElseIf strFileName.Contains("ZipLoc3.xml") Then
                lbxGeocodeErrors.Items.Add(vbCrLf + "3-Digit Geocoding Errors " + vbCrLf + vbCrLf)
            End If

            ' These are case-sensitive tokens matched against the resolved path, so folder
            ' names count too. A hit sends every site through the XML-file scan even when the
            ' ZipLoc table has rows. Of the names chosen above, only the ZipLoc files
            ' contain none of these tokens.
            If strFileName.Contains("AUS") Or strFileName.Contains("CHINA") Or strFileName.Contains("EUROPE") Or strFileName.Contains("ASIA") Or strFileName.Contains("AFRICA") Or strFileName.Contains("OCEANIA") Or strFileName.Contains("OTHER") Or strFileName.Contains("SYD") Or strFileName.Contains("AMERICA") Or strFileName.Contains("Geocode Database") Then
                SuppressGeocodeParms = True
            End If

            ' One pass per site. drSite is the row inside SiteLocTable, so edits made here are
            ' saved by the final Update.
            For Each drSite In SiteLocTable.Rows

                ' Clears all per-site match state. Without this, a stored fallback, candidate or
                ' saint alias from the previous site would be applied to this one.
                intGeocodeNeeded = 0
                intGeocodeLoccount = 0
                intDupCount = 0
                intGeocodeLoccountErrors = 0
                strZArchZipCodeA = ""
                strZArchLat = ""
                strZArchLong = ""
                strZArchZipCode = ""
                strFoundTemp3DigitZipLat = ""
                strFoundTemp3DigitZipLong = ""
                strFoundTemp3DigitZipCode = ""
                strArchCityTemp = ""
                FoundTemp3DigitCity = ""
                strArchStateTemp = ""
                FoundTemp3DigitState = ""
                strSaintSecondVariable = ""

                ' Only sites whose ReadSiteCategory value is above 1 and not 24 to 27 are counted
                ' and geocoded. All other sites are left untouched and count toward no total.
                If ReadSiteCategory(drSite.SiteCategories, "SiteCategories") > 1 _
                    And Not ReadSiteCategory(drSite.SiteCategories, "SiteCategories") = 24 _
                    And Not ReadSiteCategory(drSite.SiteCategories, "SiteCategories") = 25 _
                    And Not ReadSiteCategory(drSite.SiteCategories, "SiteCategories") = 26 _
                    And Not ReadSiteCategory(drSite.SiteCategories, "SiteCategories") = 27 Then

                    ' TotalGeocodeRecs counts every eligible site, whether or not it needs
                    ' coordinates. It is the total shown in the final message.
                    TotalGeocodeRecs = TotalGeocodeRecs + 1
                    GeoCodeProgressBar.Value += 1

                    ' A site already holding the placeholder pair "00000"/"000000" is marked 2. It
                    ' is reported as not geocoded and is looked up again only if the 3-digit
                    ' default option raises it to 1 below.
                    If drSite.Latitude.Trim() = "00000" And drSite.Longitude.Trim() = "000000" Then
                        intGeocodeNeeded = 2
                    End If

                    ' Blank coordinates, or the values "0", "TBD", "000000" and "0000000", are
                    ' replaced by the placeholder pair and marked for lookup. For example, a
                    ' Latitude of "TBD" turns the pair into "00000"/"000000" and sets
                    ' intGeocodeNeeded to 1.
                    If String.IsNullOrWhiteSpace(drSite.Latitude) Or String.IsNullOrWhiteSpace(drSite.Longitude) Then
                        drSite.Latitude = "00000"
                        drSite.Longitude = "000000"
                        intGeocodeNeeded = 1
                    ElseIf String.IsNullOrWhiteSpace(drSite.Latitude) Or String.IsNullOrWhiteSpace(drSite.Longitude) Or drSite.Latitude.Trim() = "0" Or drSite.Longitude.Trim() = "0" Or drSite.Latitude.Trim() = "TBD" Or drSite.Longitude.Trim() = "TBD" _
                    Or drSite.Latitude.Trim() = "000000" Or drSite.Longitude.Trim() = "0000000" Then
                        drSite.Latitude = "00000"
                        drSite.Longitude = "000000"
                        intGeocodeNeeded = 1
                    End If

                    ' With m3DigitZipDefault on, every site that holds the placeholder pair is
                    ' looked up, including sites marked 2 above.
                    If drSite.Latitude.Trim() = "00000" And drSite.Longitude.Trim() = "000000" And m3DigitZipDefault = True Then
                        intGeocodeNeeded = 1
                    End If

                    If intGeocodeNeeded = 1 Then
                        ' drSiteTemp refers to the same row object as drSite, so every change made
                        ' through it lands in SiteLocTable.
                        Dim drSiteTemp As Database1DataSet.SiteLocationRow = drSite

                        ' Lower-cased copies are used for all comparisons. The strAZipLoc copies
                        ' keep the original case for messages and for the zip key.
                        strCity = drSiteTemp.City.Trim().ToLower()
                        strState = drSiteTemp.State.Trim().ToLower()
                        strRegion = drSiteTemp._Region.Trim().ToLower()
                        strCountry = drSiteTemp.Country.Trim().ToLower()
                        strAZipLocCountry = drSiteTemp.Country.Trim()
                        strAZipLocZipCode = drSiteTemp.ZipCode.Trim()
                        strAZipLocCity = drSiteTemp.City.Trim()
                        strAZipLocState = drSiteTemp.State.Trim()
                        strzipcodeDB = ""

                        If strFileName.Contains("ZipLoc5.xml") Then

                            ' For the 5-digit file, numeric zips up to 9999 are left-padded to
                            ' five digits, and each change is listed. For example, "2134" becomes
                            ' "02134" and "501" becomes "00501".
                            If IsNumeric(drSiteTemp.ZipCode) Then
                                If CInt(drSiteTemp.ZipCode) <= 9999 Then

                                    If drSiteTemp.ZipCode.Trim.Length = 4 Then
                                        lbxGeocodeErrors.Items.Add(drSiteTemp.ZipCode + " converted to 0" + drSiteTemp.ZipCode + vbCrLf)
                                        tsCurrentSolutionText("Msg", "                                                  Msg:  GEOCODING ERROR ... REFER TO GEOCODE ERROR LISTING FOR MORE INFORMATION.")
                                        ' The padded zip is written to the site row itself, so it
                                        ' is saved even if no reference row matches.
                                        drSiteTemp.ZipCode = "0" + drSiteTemp.ZipCode
                                    End If

                                    If drSiteTemp.ZipCode.Trim.Length = 3 Then
                                        lbxGeocodeErrors.Items.Add(drSiteTemp.ZipCode + " converted to 00" + drSiteTemp.ZipCode + vbCrLf)
                                        tsCurrentSolutionText("Msg", "                                                  Msg:  GEOCODING ERROR ... REFER TO GEOCODE ERROR LISTING FOR MORE INFORMATION.")
                                        drSiteTemp.ZipCode = "00" + drSiteTemp.ZipCode
                                    End If

                                    ' The match key is refreshed only inside the up-to-9999 case,
                                    ' so larger numeric zips keep their trimmed form.
                                    strAZipLocZipCode = drSiteTemp.ZipCode
                                End If

                            Else
                                ' A non-numeric zip of ten or more characters with a hyphen at
                                ' index 5, such as "02134-1234", is cut to its first five
                                ' characters. The cut value is kept, on the site as well, only if
                                ' it is numeric.
                                If strAZipLocZipCode.Length >= 10 Then
                                    If strAZipLocZipCode.Substring(0)(5) = "-" Then
                                        strzipcodeDB = strAZipLocZipCode.Remove(5)
                                        If IsNumeric(strzipcodeDB) = True Then
                                            strAZipLocZipCode = strzipcodeDB
                                            drSiteTemp.ZipCode = strAZipLocZipCode

                                        End If

                                    End If
                                End If
                            End If

                        End If

                        ' For the 3-digit file, short zips are left-padded: "12" becomes "012",
                        ' "7" becomes "007" and "1234" becomes "01234". Three-character zips are
                        ' left as they are.
                        If strFileName.Contains("ZipLoc3.xml") Then
                            If drSiteTemp.ZipCode.Trim.Length = 4 Then
                                lbxGeocodeErrors.Items.Add(drSiteTemp.ZipCode + " converted to 0" + drSiteTemp.ZipCode + vbCrLf)
                                tsCurrentSolutionText("Msg", "                                                  Msg:  GEOCODING ERROR ... REFER TO GEOCODE ERROR LISTING FOR MORE INFORMATION.")
                                drSiteTemp.ZipCode = "0" + drSiteTemp.ZipCode
                            End If

                            If drSiteTemp.ZipCode.Trim.Length = 2 Then
                                lbxGeocodeErrors.Items.Add(drSiteTemp.ZipCode + " converted to 0" + drSiteTemp.ZipCode + vbCrLf)
                                tsCurrentSolutionText("Msg", "                                                  Msg:  GEOCODING ERROR ... REFER TO GEOCODE ERROR LISTING FOR MORE INFORMATION.")
                                drSiteTemp.ZipCode = "0" + drSiteTemp.ZipCode
                            End If


                            If drSiteTemp.ZipCode.Trim.Length = 1 Then
                                ' A lone "0" becomes "000" and is still listed, but it does not
                                ' set the status error text.
                                If drSiteTemp.ZipCode.Trim <> "0" Then tsCurrentSolutionText("Msg", "                                                  Msg:  GEOCODING ERROR ... REFER TO GEOCODE ERROR LISTING FOR MORE INFORMATION.")
                                lbxGeocodeErrors.Items.Add(drSiteTemp.ZipCode + " converted to 00" + drSiteTemp.ZipCode + vbCrLf)
                                drSiteTemp.ZipCode = "00" + drSiteTemp.ZipCode
                            End If

                            strAZipLocZipCode = drSiteTemp.ZipCode
                        End If

                        ' For example, "St Paul" keeps strCity "st paul" and gets the alias "saint
                        ' paul".
                        If drSiteTemp.City.Trim.Length > 3 Then

                            If (drSiteTemp.City(0) + drSiteTemp.City(1) + drSiteTemp.City(2)).ToLower() = "st " Then

                                strCity = drSiteTemp.City.Trim().ToLower()
                                strSaintSecondVariable = "saint "
                                For i As Integer = 3 To drSiteTemp.City.Trim.Length - 1
                                    strSaintSecondVariable = strSaintSecondVariable + drSiteTemp.City(i)
                                Next
                                strSaintSecondVariable = strSaintSecondVariable.ToLower()
                            End If
                        End If

                        ' A city of more than six characters starting with "Saint" is shortened to
                        ' "st " plus the characters from index 6 on, so "Saint Louis" gives
                        ' strCity "st louis". The alias is "saint" followed directly by those same
                        ' characters.
                        If drSiteTemp.City.Trim.Length > 6 Then

                            If ((drSiteTemp.City(0)) + (drSiteTemp.City(1)) + (drSiteTemp.City(2)) + (drSiteTemp.City(3)) + (drSiteTemp.City(4))).ToLower() = "saint" _
                                Or ((drSiteTemp.City(0)) + (drSiteTemp.City(1)) + (drSiteTemp.City(2)) + (drSiteTemp.City(3)) + (drSiteTemp.City(4))).ToLower() = "saint" Then
                                strCity = "st "
                                For i As Integer = 6 To drSiteTemp.City.Trim.Length - 1
                                    strCity = strCity + drSiteTemp.City(i)
                                Next
                                strCity = strCity.ToLower()
                                strSaintSecondVariable = "saint"
                                For i As Integer = 6 To drSiteTemp.City.Trim.Length - 1
                                    strSaintSecondVariable = strSaintSecondVariable + drSiteTemp.City(i)
                                Next
                                strSaintSecondVariable = strSaintSecondVariable.ToLower()

                            End If
                        End If

                        ' For example, "St. Cloud" gives strCity "st cloud" and the alias "saint
                        ' cloud". The character at index 3 is dropped in both.
                        If drSiteTemp.City.Trim.Length > 4 Then

                            If (drSiteTemp.City(0) + drSiteTemp.City(1) + drSiteTemp.City(2)).ToLower() = "st." Then

                                strCity = "st "
                                For i As Integer = 4 To drSiteTemp.City.Trim.Length - 1
                                    strCity = strCity + drSiteTemp.City(i)
                                Next
                                strCity = strCity.ToLower()
                                strSaintSecondVariable = "saint "
                                For i As Integer = 4 To drSiteTemp.City.Trim.Length - 1
                                    strSaintSecondVariable = strSaintSecondVariable + drSiteTemp.City(i)
                                Next
                                strSaintSecondVariable = strSaintSecondVariable.ToLower()
                            End If
                        End If

                        ' A two- or three-character country is expanded through CountryLookUp so
                        ' that it can be compared with the reference row's country fields. Longer
                        ' names are compared only as typed, through strCountry.
                        If Not String.IsNullOrEmpty(drSiteTemp.Country) Then
                            strCountryCalc = drSiteTemp.Country.Trim
                        Else
                            strCountryCalc = ""
                        End If

                        If strCountryCalc.Length = 3 Then
                            ' For any other length, strCountryCalc stays empty, and every test
                            ' that requires strCountryCalc to be non-empty drops out.
                            strCountryCalc = CountryLookUp(drSiteTemp.Country, 3)
                        ElseIf strCountryCalc.Length = 2 Then
                            strCountryCalc = CountryLookUp(drSiteTemp.Country, 2)
                        Else
                            strCountryCalc = ""

                        End If

                        ' Exactly one of the two scans runs per site. This one scans the XML
                        ' file when the 5-digit flag is set, the ZipLoc table is empty, or a
                        ' regional or country file was chosen; the GoTo after it skips the
                        ' table scan.
                        If GeneralFunctions.mZipLoc5 = True Or intCountrycentroidRes = 0 Or SuppressGeocodeParms = True Then
                            ' The duplicate count restarts for this site's scan of the XML rows.
                            intDupCount = 0
                            Row = 0
                            ' Rows are visited in file order, and both the early stop and the
                            ' last-candidate-wins behaviour below depend on that order.
                            For Each drZip5 In strGarlaNexExcelData
                                Row += 1

                                strZipCode = drZip5.ZipCode.Trim()
                                strZArchRegion = drZip5._Region.Trim.ToLower
                                strZArchCity = drZip5.B.Trim.ToLower
                                strZArchState = drZip5.D.Trim.ToLower
                                strZArchCountry = drZip5.E.Trim.ToLower
                                strCityDB = drZip5.City.Trim.ToLower
                                strStateDB = drZip5.State.Trim.ToLower
                                strZipSiteName = drZip5.SiteName.Trim.ToLower
                                ZipMatched = False
                                intPositionID = 0

                                ' XML zips get the same 5-digit padding as site zips, so a file
                                ' value "501" matches a site zip "00501".
                                If strFileName.Contains("ZipLoc5.xml") Then

                                    If IsNumeric(strZipCode) Then
                                        If CInt(strZipCode) <= 9999 Then
                                            If strZipCode.Trim.Length = 3 Then strZipCode = "00" + strZipCode.Trim()
                                            If strZipCode.Trim.Length = 4 Then strZipCode = "0" + strZipCode.Trim()
                                        End If

                                    End If
                                End If


                                ' Short or empty file zips are padded so that a three-character
                                ' prefix always exists. An empty value becomes "00000", "7"
                                ' becomes "007" and "12" becomes "012".
                                If strZipCode.Trim.Length < 1 Then
                                    strZipCode = "00000"
                                ElseIf strZipCode.Trim.Length < 2 Then
                                    strZipCode = "00" + strZipCode
                                ElseIf strZipCode.Trim.Length < 3 Then
                                    strZipCode = "0" + strZipCode
                                End If

                                ' strZArchZipCodeA is this row's three-character prefix. It is
                                ' used by the 3-digit capture and by the 5-digit early stop.
                                If strZipCode.Trim.Length >= 3 Then
                                    strZArchZipCodeA = strZipCode.Trim()(0) + strZipCode.Trim()(1) + strZipCode.Trim()(2)
                                Else
                                    strZArchZipCodeA = "00000"
                                End If

                                'FIRST CHECK FOR EXACT ZIP MATCHES
                                If (strAZipLocZipCode.Trim() = strZipCode.Trim() _
                                    Or strAZipLocZipCode.Trim().Length = 3 And strZipCode.Substring(0)(0) = "0" And strZipCode.Substring(0)(1) = "0" And strAZipLocZipCode.Trim() = strZipCode.Substring(2).Trim()) _
                                    And (strAZipLocZipCode.Trim() <> "00000" And strAZipLocZipCode.Trim() <> "000" And strAZipLocZipCode.Trim() <> "0" And strAZipLocZipCode.Trim() <> "") _
                                    And (Not IsNumeric(strAZipLocZipCode) Or strCountry = "" Or (strCountry = strZArchCity Or strCountry = strZArchState Or strCountry = strZArchCountry Or strCountry = strZArchRegion) Or strCountryCalc <> "" And (strCountryCalc = strZArchCity Or strCountryCalc = strZArchState Or strCountryCalc = strZArchCountry)) Then

                                    ' Reached when the zips are equal, or when a three-character
                                    ' site zip equals the row zip without its two leading zeros
                                    ' (site "501", row "00501"). The site zip must not be a
                                    ' placeholder, and the country must agree: a non-numeric site
                                    ' zip, a blank country, or a country or looked-up name equal
                                    ' to one of the row's country fields passes. The row's A and C
                                    ' values then become the site's Latitude and Longitude.
                                    drSiteTemp.Latitude = drZip5.A.ToString.Trim()
                                    drSiteTemp.Longitude = drZip5.C.ToString.Trim()

                                    ' A blank or "0" city and state are filled from the row, but
                                    ' only while display option 4 is checked.
                                    If (drSiteTemp.City.Trim() = "" Or drSiteTemp.City.Trim() = "0") And cbxDisplayOptions.GetItemChecked(4) = True And drSiteTemp.City.Trim.Length < 35 Then drSiteTemp.City = drZip5.City.Trim()
                                    If (drSiteTemp.State.Trim() = "" Or drSiteTemp.State.Trim() = "0") And cbxDisplayOptions.GetItemChecked(4) = True And drSiteTemp.State.Trim.Length < 20 Then drSiteTemp.State = drZip5.State.Trim()

                                    TotalGeocoded = TotalGeocoded + 1
                                    intGeocodeLoccount = 1
                                    ZipMatched = True
                                    intPositionID = 1

                                    ' For paths containing "aus" in any case, a matching city or
                                    ' site name with an agreeing state field ends the scan at once
                                    ' with state 2. strZArchLat is still empty at that point, so
                                    ' the label block keeps these coordinates. Without that
                                    ' agreement the state becomes 1 and the scan goes on.
                                    If strFileName.ToLower.Contains("aus") Then
                                        If (strCity = strCityDB Or strCity = strZipSiteName) And strState = strStateDB _
                                            Or (strCity = strCityDB Or strCity = strZipSiteName) And strState = strZArchRegion _
                                            Or (strCity = strCityDB Or strCity = strZipSiteName) And strState = strZArchCity _
                                            Or (strCity = strCityDB Or strCity = strZipSiteName) And strState = strZArchState _
                                            Or (strCity = strCityDB Or strCity = strZipSiteName) And strState = strZArchCountry Then
                                            intGeocodeLoccountErrors = 2
                                            GoTo Next_Iteration_Restore_Ready
                                        Else
                                            intGeocodeLoccountErrors = 1
                                        End If
                                    Else
                                        ' Other files record state 5. This blocks the city,
                                        ' country and 3-digit branches for the rest of this site's
                                        ' scan.
                                        intGeocodeLoccountErrors = 5

                                    End If

                                ElseIf strAZipLocZipCode.Trim.Length = 7 And (strFileName.ToLower.Contains("north america") Or strFileName.ToLower.Contains("canada")) Then
                                    If strAZipLocZipCode.Substring(0)(0) + strAZipLocZipCode.Substring(0)(1) + strAZipLocZipCode.Substring(0)(2) = strZipCode.Trim And strAZipLocZipCode.Substring(0)(3) = " " Then
                                        drSiteTemp.Latitude = drZip5.A.ToString.Trim()
                                        drSiteTemp.Longitude = drZip5.C.ToString.Trim()

                                        If (drSiteTemp.City.Trim() = "" Or drSiteTemp.City.Trim() = "0") And cbxDisplayOptions.GetItemChecked(4) = True And drSiteTemp.City.Trim.Length < 35 Then drSiteTemp.City = drZip5.City.Trim()
                                        If (drSiteTemp.State.Trim() = "" Or drSiteTemp.State.Trim() = "0") And cbxDisplayOptions.GetItemChecked(4) = True And drSiteTemp.State.Trim.Length < 20 Then drSiteTemp.State = drZip5.State.Trim()

                                        TotalGeocoded = TotalGeocoded + 1
                                        intGeocodeLoccount = 1
                                        intPositionID = 1
                                        ZipMatched = True
                                        intGeocodeLoccountErrors = 5

                                    End If

                                ElseIf strCity <> "0" And strCity <> "" Then
                                    If strCity = strCityDB Or strCity = strZipSiteName Or strSaintSecondVariable = strCityDB And strSaintSecondVariable <> "" Then

                                        If ((strState = strStateDB And (strCountry = strZArchRegion Or strCountry = strZArchCity Or strCountry = strZArchState Or strCountry = strZArchCountry Or strCountryCalc <> "" And (strCountryCalc = strZArchCity Or strCountryCalc = strZArchState Or strCountryCalc = strZArchCountry) Or (strCountry = "" Or strCountry = "0"))) _
                                            Or (strState <> "" And strState <> "0" And (strState = strZArchRegion Or strState = strZArchCity Or strState = strZArchState Or strState = strZArchCountry)) _
                                            Or (strCountry = strZArchCity And strCountry <> "" And strCountry <> "0" Or strCountry = strZArchState Or strCountry = strZArchCountry Or strCountryCalc <> "" And (strCountryCalc = strZArchCity Or strCountryCalc = strZArchState Or strCountryCalc = strZArchCountry)) _
                                            Or (strState = "" And strRegion = "" And (strCountry = strZArchCity And strCountry <> "" And strCountry <> "0" Or strCountry = strZArchState Or strCountry = strZArchCountry Or strCountryCalc <> "" And (strCountryCalc = strZArchCity Or strCountryCalc = strZArchState Or strCountryCalc = strZArchCountry)))) _
                                            And intGeocodeLoccountErrors <= 2 Then

                                            ' The row is stored as the site's candidate, and each
                                            ' later qualifying row replaces it. Without an earlier
                                            ' exit, the last qualifying row in file order is the
                                            ' one that gets applied.
                                            strZArchLat = drZip5.A.Trim()
                                            strZArchLong = drZip5.C.Trim()
                                            strZArchZipCode = drZip5.ZipCode.Trim()
                                            intPositionID = 1

                                            If drZip5.City.Trim.Length < 35 Then strArchCityTemp = drZip5.City.Trim()
                                            If drZip5.State.Trim.Length < 20 Then strArchStateTemp = drZip5.State.Trim()

                                            ' For "aus" paths, the city match is written
                                            ' immediately and the scan stops.
                                            If strFileName.ToLower.Contains("aus") Then
                                                drSiteTemp.Latitude = strZArchLat.Trim()
                                                drSiteTemp.Longitude = strZArchLong.Trim()
                                                intGeocodeLoccountErrors = 2
                                                GoTo Next_Iteration_Restore_Ready
                                            End If

                                            intGeocodeLoccountErrors = 2
                                            ' Only a site with no real zip takes the coordinates
                                            ' and the row's zip here. A site with its own zip
                                            ' keeps the candidate stored, to be applied by the
                                            ' 5-digit early stop or by the label block.
                                            If strAZipLocZipCode = "" Or strAZipLocZipCode = "0" Or strAZipLocZipCode = "000" Or strAZipLocZipCode = "00000" Or strAZipLocZipCode = "000000" Then
                                                drSiteTemp.Latitude = strZArchLat.Trim()
                                                drSiteTemp.Longitude = strZArchLong.Trim()
                                                strZArchZipCode = strZipCode
                                                drSiteTemp.ZipCode = strZipCode
                                                If strZipCode.Trim() = "" Or strZipCode.Trim() = "000" Or strZipCode.Trim() = "00000" Or strZipCode.Trim() = "99999" Or strZipCode.Trim() = "0" Or strZipCode.Trim() = "" Then
                                                    intGeocodeLoccount = 1
                                                End If

                                                intGeocodeLoccount = 1
                                                ZipMatched = True

                                            End If

                                        ElseIf (strState = strStateDB Or strState = strZArchRegion And strState <> "" And strState <> "0" Or strState = strZArchCity And strState <> "" And strState <> "0" Or strState = strZArchState And strState <> "" And strState <> "0" Or strState = strZArchCountry And strState <> "" And strState <> "0") And (strCountry = "" Or strCountry = "0") _
                                            And intGeocodeLoccountErrors <= 2 Then

                                            strZArchLat = drZip5.A.ToString.Trim()
                                            strZArchLong = drZip5.C.ToString.Trim()
                                            strZArchZipCode = drZip5.ZipCode.Trim()
                                            intPositionID = 1

                                            If drZip5.City.Trim.Length < 35 Then strArchCityTemp = drZip5.City.Trim()
                                            If drZip5.State.Trim.Length < 20 Then strArchStateTemp = drZip5.State.Trim()

                                            If strFileName.ToLower.Contains("aus") Then
                                                drSiteTemp.Latitude = strZArchLat.Trim()
                                                drSiteTemp.Longitude = strZArchLong.Trim()
                                                intGeocodeLoccountErrors = 2
                                                GoTo Next_Iteration_Restore_Ready
                                            End If

                                            intGeocodeLoccountErrors = 2
                                            If strAZipLocZipCode = "" Or strAZipLocZipCode = "0" Or strAZipLocZipCode = "000" Or strAZipLocZipCode = "00000" Or strAZipLocZipCode = "000000" Then
                                                drSiteTemp.Latitude = strZArchLat.Trim()
                                                drSiteTemp.Longitude = strZArchLong.Trim()
                                                strZArchZipCode = strZipCode
                                                drSiteTemp.ZipCode = strZipCode
                                                If strZipCode.Trim() = "" Or strZipCode.Trim() = "000" Or strZipCode.Trim() = "00000" Or strZipCode.Trim() = "99999" Or strZipCode.Trim() = "0" Or strZipCode.Trim() = "" Then
                                                    intGeocodeLoccount = 1
                                                End If

                                                intGeocodeLoccount = 1
                                                ZipMatched = True

                                            End If

                                        End If
                                    End If

                                ElseIf (strCity = "" Or strCity = "0") And (strState = "" Or strState = "0" Or strState = strStateDB) Then
                                    ' With no city, and with a state that is blank or equal to the
                                    ' row's State, a country matching one of the row's country
                                    ' fields stores the row as a country-level candidate.
                                    If strCountry <> "" And strCountry <> "0" And intGeocodeLoccountErrors <= 2 Then
                                        If strCountry = strZArchCity Or strCountry = strZArchState Or strCountry = strZArchCountry Or strCountry = strZArchRegion Or strCountryCalc <> "" And (strCountryCalc = strZArchCity Or strCountryCalc = strZArchState Or strCountryCalc = strZArchCountry) Then

                                            strZArchLat = drZip5.A.Trim()
                                            strZArchLong = drZip5.C.Trim()
                                            strZArchZipCode = drZip5.ZipCode.Trim()
                                            intPositionID = 1

                                            If drZip5.City.Trim.Length < 35 Then strArchCityTemp = drZip5.City.Trim()
                                            If drZip5.State.Trim.Length < 20 Then strArchStateTemp = drZip5.State.Trim()

                                            If strFileName.ToLower.Contains("aus") Then
                                                drSiteTemp.Latitude = strZArchLat.Trim()
                                                drSiteTemp.Longitude = strZArchLong.Trim()
                                                intGeocodeLoccountErrors = 2
                                                GoTo Next_Iteration_Restore_Ready
                                            End If

                                            intGeocodeLoccountErrors = 2
                                            If strAZipLocZipCode = "" Or strAZipLocZipCode = "0" Or strAZipLocZipCode = "000" Or strAZipLocZipCode = "00000" Or strAZipLocZipCode = "000000" Then
                                                drSiteTemp.Latitude = strZArchLat.Trim()
                                                drSiteTemp.Longitude = strZArchLong.Trim()
                                                strZArchZipCode = strZipCode
                                                drSiteTemp.ZipCode = strZipCode
                                                If strZipCode.Trim() = "" Or strZipCode.Trim() = "000" Or strZipCode.Trim() = "00000" Or strZipCode.Trim() = "99999" Or strZipCode.Trim() = "0" Or strZipCode.Trim() = "" Then
                                                    intGeocodeLoccount = 1
                                                End If

                                                intGeocodeLoccount = 1
                                                ZipMatched = True

                                            End If

                                        End If
                                    End If
                                End If

                                ' The first row sharing the site zip's first three characters is
                                ' kept as a fallback. This happens only while the row matched
                                ' nothing, no match state has been recorded and m3DigitZipDefault
                                ' is on. File zips that are placeholders or contain "zip" are
                                ' skipped. For example, site "02134" and row "02101" share "021".
                                If intPositionID = 0 And intGeocodeLoccountErrors = 0 Then
                                    If strZipCode.Trim.Length >= 3 And strFoundTemp3DigitZipCode.Trim.Length = 0 And drSiteTemp.ZipCode.Trim.Length >= 3 And strZipCode.Trim() <> "000" And strZipCode.Trim() <> "00000" And Not strZipCode.ToLower.Contains("zip") Then
                                        If drSiteTemp.ZipCode(0) + drSiteTemp.ZipCode(1) + drSiteTemp.ZipCode(2) = strZArchZipCodeA And m3DigitZipDefault = True Then

                                            strFoundTemp3DigitZipLat = drZip5.A.Trim()
                                            strFoundTemp3DigitZipLong = drZip5.C.Trim()
                                            strFoundTemp3DigitZipCode = strZipCode.Trim()

                                            If drZip5.City.Trim.Length < 35 Then FoundTemp3DigitCity = drZip5.City.Trim()
                                            If drZip5.State.Trim.Length < 20 Then FoundTemp3DigitState = drZip5.State.Trim()

                                            intGeocodeLoccountErrors = 1

                                        End If
                                    End If
                                End If

                                If strFileName.Contains("ZipLoc5.xml") Then

                                    ' In the 5-digit file, once a row's prefix sorts after the
                                    ' site zip as a string, the stored candidate is applied and
                                    ' the scan ends. For example, with site "02134" and row
                                    ' "02201", "022" is greater than "02134" because its third
                                    ' character, 2, sorts after 1.
                                    If strZArchZipCodeA.Trim() > drSiteTemp.ZipCode.Trim And Not strZArchZipCodeA.Trim.ToLower.Contains("zip") Then

                                        If strZArchZipCode.Trim.Length > 0 Then
                                            drSiteTemp.Latitude = strZArchLat.Trim()
                                            drSiteTemp.Longitude = strZArchLong.Trim()

                                            ' Zip written back to the site. A blank or placeholder
                                            ' zip takes the stored zip. With mZipLoc5 off, a
                                            ' three-character site zip takes the stored zip plus
                                            ' "00" (stored "021" gives "02100"). With mZipLoc5
                                            ' off, a longer original zip is kept.
                                            If strAZipLocZipCode = "" Or strAZipLocZipCode = "0" Or strAZipLocZipCode = "000" Or strAZipLocZipCode = "00000" Or strAZipLocZipCode = "000000" Then
                                                If GeneralFunctions.mZipLoc5 = False And Len(drSiteTemp.ZipCode) = 3 Then
                                                    drSiteTemp.ZipCode = strZArchZipCode.Trim() + "00"
                                                Else
                                                    drSiteTemp.ZipCode = strZArchZipCode.Trim()
                                                End If

                                            ElseIf GeneralFunctions.mZipLoc5 = False And Len(strAZipLocZipCode) > 3 Then
                                                drSiteTemp.ZipCode = strAZipLocZipCode
                                            Else
                                                If GeneralFunctions.mZipLoc5 = False And Len(drSiteTemp.ZipCode) = 3 Then
                                                    drSiteTemp.ZipCode = strZArchZipCode.Trim() + "00"
                                                Else
                                                    drSiteTemp.ZipCode = strZArchZipCode.Trim()
                                                End If
                                            End If

                                            If (drSiteTemp.City.Trim() = "" Or drSiteTemp.City.Trim() = "0") And cbxDisplayOptions.GetItemChecked(4) = True Then drSiteTemp.City = strArchCityTemp
                                            If (drSiteTemp.State.Trim() = "" Or drSiteTemp.State.Trim() = "0") And cbxDisplayOptions.GetItemChecked(4) = True Then drSiteTemp.State = strArchStateTemp
                                            ' State 2 sends the site through the label block too.
                                            ' There the stored coordinates are written again, the
                                            ' zip is set to strZArchZipCode and the site is
                                            ' counted a second time.
                                            TotalGeocoded = TotalGeocoded + 1
                                            intGeocodeLoccount = 1
                                            GoTo Next_Iteration_Restore_Ready

                                        ElseIf strFoundTemp3DigitZipCode.Trim.Length > 0 Then
                                            drSiteTemp.Latitude = strFoundTemp3DigitZipLat.Trim()
                                            drSiteTemp.Longitude = strFoundTemp3DigitZipLong.Trim()

                                            If strAZipLocZipCode = "" Or strAZipLocZipCode = "0" Or strAZipLocZipCode = "000" Or strAZipLocZipCode = "00000" Or strAZipLocZipCode = "000000" Then
                                                If GeneralFunctions.mZipLoc5 = False And Len(drSiteTemp.ZipCode) = 3 Then
                                                    drSiteTemp.ZipCode = strFoundTemp3DigitZipCode.Trim() + "00"
                                                Else
                                                    drSiteTemp.ZipCode = strFoundTemp3DigitZipCode.Trim()
                                                End If
                                            ElseIf GeneralFunctions.mZipLoc5 = False And Len(strAZipLocZipCode) > 3 Then
                                                drSiteTemp.ZipCode = strAZipLocZipCode

                                            Else
                                                If GeneralFunctions.mZipLoc5 = False And Len(drSiteTemp.ZipCode) = 3 Then
                                                    drSiteTemp.ZipCode = strFoundTemp3DigitZipCode.Trim() + "00"
                                                Else
                                                    drSiteTemp.ZipCode = strFoundTemp3DigitZipCode.Trim()
                                                End If
                                            End If

                                            If cbxDisplayOptions.GetItemChecked(4) = True Then
                                                If drSiteTemp.City.Trim() = "" Or drSiteTemp.City.Trim() = "0" Then drSiteTemp.City = FoundTemp3DigitCity

                                                If drSiteTemp.State.Trim() = "" Or drSiteTemp.State.Trim() = "0" Then drSiteTemp.State = FoundTemp3DigitState

                                            End If
                                            TotalGeocoded = TotalGeocoded + 1
                                            intGeocodeLoccount = 1
                                            GoTo Next_Iteration_Restore_Ready

                                        End If

                                    End If

                                End If

                                ' Counts matched rows. The next non-matching row ends the scan, so
                                ' only a run of adjacent matching rows can raise the count above
                                ' 1.
                                If intGeocodeLoccount = 1 And ZipMatched = True Then
                                    intDupCount = intDupCount + 1
                                End If

                                ' A second adjacent match logs the site's original city and state
                                ' and turns on the duplicate alert shown at the end. Each match in
                                ' the run has already rewritten the coordinates.
                                If intGeocodeLoccount = 1 And intDupCount > 1 And ZipMatched = True Then
                                    'multiple matches, no zip match. Stayed with first match in database.
                                    lbxGeocodeErrors.Items.Add("Duplicate Listings ... " + strAZipLocCity.Trim + " " + strAZipLocState.Trim + vbCrLf)
                                    AnyDupListings = True

                                ElseIf intGeocodeLoccount = 1 And intDupCount = 1 And ZipMatched = True Then

                                    If intGeocodeLoccountErrors = 2 Then
                                        TotalGeocoded = TotalGeocoded + 1
                                    End If

                                ElseIf intGeocodeLoccount = 1 And ZipMatched = False Then
                                    GoTo Next_Iteration_Restore_Ready

                                End If
                            Next


                            ' Reaching the end of the file goes straight to the label, so the
                            ' table scan below never runs for this site.
                            GoTo Next_Iteration_Restore_Ready

                        End If

                        ' Table scan. It runs only when mZipLoc5 is off, the ZipLoc table has rows
                        ' and no regional or country file was chosen. LongitudeDirectionLoc is the
                        ' field compared against the site's country.
                        Row = 0
                        For Each drZip3 In ZipLocTable.Rows
                            Row += 1

                            strZipCode = drZip3.ZipCodeLoc.Trim()
                            ZipMatched = False

                            If GeneralFunctions.mZipLoc5 = True And strFileName.Contains("ZipLoc5.xml") Then
                                If strZipCode.Trim().Length = 3 Then strZipCode = "00" + strZipCode.Trim().Substring(0)
                                If strZipCode.Trim().Length = 4 Then strZipCode = "0" + strZipCode.Trim().Substring(0)
                            End If

                            ' The row's prefix is taken from the first three characters of
                            ' ZipCodeLoc.
                            strZArchZipCodeA = strZipCode.ToString.Trim()(0) + strZipCode.ToString.Trim()(1) + strZipCode.ToString.Trim()(2)

                            ' Exact zip equality, with "000" and "00000" excluded on both sides
                            ' and no country test. It records state 3, which the label block
                            ' ignores, so these coordinates stand.
                            If strAZipLocZipCode.Trim() = strZipCode.Trim() _
                                And strZipCode.Trim() <> "000" _
                                And strZipCode.Trim() <> "00000" _
                                And strAZipLocZipCode.Trim() <> "000" _
                                And strAZipLocZipCode.Trim() <> "00000" Then

                                drSiteTemp.Latitude = drZip3.LatitudeLoc.ToString.Trim()
                                drSiteTemp.Longitude = drZip3.LongitudeLoc.ToString.Trim()

                                If (drSiteTemp.City.Trim() = "" Or drSiteTemp.City.Trim() = "0") And cbxDisplayOptions.GetItemChecked(4) = True And drSiteTemp.City.Trim.Length < 35 Then drSiteTemp.City = drZip3.CityLoc.Trim()
                                If (drSiteTemp.State.Trim() = "" Or drSiteTemp.State.Trim() = "0") And cbxDisplayOptions.GetItemChecked(4) = True And drSiteTemp.State.Trim.Length < 20 Then drSiteTemp.State = drZip3.StateLoc.Trim()

                                TotalGeocoded = TotalGeocoded + 1
                                intGeocodeLoccount = 1
                                ZipMatched = True
                                intGeocodeLoccountErrors = 3

                            ElseIf strCity = drZip3.CityLoc.ToString.ToLower And strState = drZip3.StateLoc.ToLower Or strCity = drZip3.CityLoc.ToLower And strState = drZip3.StateLoc.ToLower Or strSaintSecondVariable = drZip3.CityLoc.ToLower And strSaintSecondVariable <> "" And strState = drZip3.StateLoc.ToLower Then
                                If (strCountry = drZip3.LongitudeDirectionLoc.ToLower Or (strCountry = "" Or strCountry.Trim = "0") Or (strCity = "" Or strCity = "0") And (strState.Trim = "" Or strState.Trim = "0" Or strState = drZip3.StateLoc.ToLower) And (strCountry = drZip3.LongitudeDirectionLoc.ToLower And strCountry <> "" And strCountry <> "0")) _
                                 And intGeocodeLoccountErrors <= 2 Then
                                    strZArchLat = drZip3.LatitudeLoc.Trim()
                                    strZArchLong = drZip3.LongitudeLoc.Trim()
                                    strZArchZipCode = drZip3.ZipCodeLoc.Trim()

                                    If drZip3.CityLoc.Trim.Length < 35 Then strArchCityTemp = drZip3.CityLoc.Trim()
                                    If drZip3.StateLoc.Trim.Length < 20 Then strArchStateTemp = drZip3.StateLoc.Trim()

                                    intGeocodeLoccountErrors = 2
                                    If strAZipLocZipCode = "" Or strAZipLocZipCode = "0" Or strAZipLocZipCode = "000" Or strAZipLocZipCode = "00000" Or strAZipLocZipCode = "000000" Or strAZipLocZipCode = "99999" Then
                                        drSiteTemp.Latitude = strZArchLat.Trim()
                                        drSiteTemp.Longitude = strZArchLong.Trim()
                                        strZArchZipCode = strZipCode
                                        drSiteTemp.ZipCode = strZipCode

                                        intGeocodeLoccount = 1
                                        ZipMatched = True
                                    End If
                                End If

                            ElseIf strZipCode.Trim.Length >= 3 And strFoundTemp3DigitZipCode.Trim.Length = 0 And drSiteTemp.ZipCode.Trim.Length >= 3 And Not strZipCode.ToLower.Contains("zip") And strZipCode.Trim() <> "000" And strZipCode.Trim() <> "00000" Then
                                If drSiteTemp.ZipCode.ToString.Trim.Substring(0)(0) + drSiteTemp.ZipCode.ToString.Trim.Substring(0)(1) + drSiteTemp.ZipCode.ToString.Trim.Substring(0)(2) = strZArchZipCodeA.Trim And m3DigitZipDefault = True Then

                                    strFoundTemp3DigitZipLat = drZip3.LatitudeLoc.ToString.Trim()
                                    strFoundTemp3DigitZipLong = drZip3.LongitudeLoc.ToString.Trim()

                                    strFoundTemp3DigitZipCode = strZipCode.ToString.Trim()

                                    If drZip3.CityLoc.Trim.Length < 35 Then FoundTemp3DigitCity = drZip3.CityLoc.Trim()
                                    If drZip3.StateLoc.Trim.Length < 20 Then FoundTemp3DigitState = drZip3.StateLoc.Trim()

                                    intGeocodeLoccountErrors = 1

                                End If
                            End If

                            ' The same prefix-ordering early stop as in the 5-digit XML scan, but
                            ' here it applies to any file that reaches the table scan, and it
                            ' measures the trimmed site zip when choosing the padded form.
                            If strZArchZipCodeA.Trim() > drSiteTemp.ZipCode.Trim And Not strZArchZipCodeA.Trim.ToLower.Contains("zip") Then

                                If strZArchZipCode.Trim.Length > 0 Then
                                    drSiteTemp.Latitude = strZArchLat.Trim()
                                    drSiteTemp.Longitude = strZArchLong.Trim()

                                    If strAZipLocZipCode = "" Or strAZipLocZipCode = "0" Or strAZipLocZipCode = "000" Or strAZipLocZipCode = "00000" Or strAZipLocZipCode = "000000" Then
                                        If GeneralFunctions.mZipLoc5 = False And Len(drSiteTemp.ZipCode.Trim) = 3 Then
                                            drSiteTemp.ZipCode = strZArchZipCode.Trim() + "00"
                                        Else
                                            drSiteTemp.ZipCode = strZArchZipCode.Trim()
                                        End If

                                    ElseIf GeneralFunctions.mZipLoc5 = False And Len(strAZipLocZipCode) > 3 Then
                                        drSiteTemp.ZipCode = strAZipLocZipCode

                                    Else
                                        If GeneralFunctions.mZipLoc5 = False And Len(drSiteTemp.ZipCode.Trim) = 3 Then
                                            drSiteTemp.ZipCode = strZArchZipCode.Trim() + "00"
                                        Else
                                            drSiteTemp.ZipCode = strZArchZipCode.Trim()
                                        End If
                                    End If

                                    If (drSiteTemp.City.Trim() = "" Or drSiteTemp.City.Trim() = "0") And cbxDisplayOptions.GetItemChecked(4) = True Then drSiteTemp.City = strArchCityTemp
                                    If (drSiteTemp.State.Trim() = "" Or drSiteTemp.State.Trim() = "0") And cbxDisplayOptions.GetItemChecked(4) = True Then drSiteTemp.State = strArchStateTemp
                                    TotalGeocoded = TotalGeocoded + 1
                                    intGeocodeLoccount = 1
                                    ZipMatched = True
                                    GoTo Next_Iteration_Restore_Ready
                                End If

                                ' The fallback is applied when no candidate was stored. State 1
                                ' then sends the site through the label block as well.
                                If strFoundTemp3DigitZipCode.Trim.Length > 0 Then
                                    drSiteTemp.Latitude = strFoundTemp3DigitZipLat.Trim()
                                    drSiteTemp.Longitude = strFoundTemp3DigitZipLong.Trim()

                                    If strAZipLocZipCode = "" Or strAZipLocZipCode = "0" Or strAZipLocZipCode = "000" Or strAZipLocZipCode = "00000" Or strAZipLocZipCode = "000000" Then
                                        If GeneralFunctions.mZipLoc5 = False And Len(drSiteTemp.ZipCode.Trim) = 3 Then
                                            drSiteTemp.ZipCode = strFoundTemp3DigitZipCode.Trim() + "00"
                                        Else
                                            drSiteTemp.ZipCode = strFoundTemp3DigitZipCode.Trim()
                                        End If
                                    ElseIf GeneralFunctions.mZipLoc5 = False And Len(strAZipLocZipCode) > 3 Then
                                        drSiteTemp.ZipCode = strAZipLocZipCode

                                    Else
                                        If GeneralFunctions.mZipLoc5 = False And Len(drSiteTemp.ZipCode.Trim) = 3 Then
                                            drSiteTemp.ZipCode = strFoundTemp3DigitZipCode.Trim() + "00"
                                        Else
                                            drSiteTemp.ZipCode = strFoundTemp3DigitZipCode.Trim()
                                        End If
                                    End If

                                    If (drSiteTemp.City.Trim() = "" Or drSiteTemp.City.Trim() = "0") And cbxDisplayOptions.GetItemChecked(4) = True Then drSiteTemp.City = FoundTemp3DigitCity
                                    If (drSiteTemp.State.Trim() = "" Or drSiteTemp.State.Trim() = "0") And cbxDisplayOptions.GetItemChecked(4) = True Then drSiteTemp.State = FoundTemp3DigitState

                                    TotalGeocoded = TotalGeocoded + 1
                                    intGeocodeLoccount = 1

                                    GoTo Next_Iteration_Restore_Ready

                                End If
                            End If

                            ' Each matched row raises the duplicate counter, and it also raises
                            ' TotalGeocoded when the state is 2.
                            If intGeocodeLoccount = 1 And ZipMatched = True Then
                                If intGeocodeLoccountErrors = 2 Then
                                    TotalGeocoded = TotalGeocoded + 1
                                End If
                                intDupCount = intDupCount + 1
                            End If

                            ' Adjacent duplicates are logged as in the XML scan, and they add yet
                            ' another count when the state is 2.
                            If intGeocodeLoccount = 1 And intDupCount > 1 And ZipMatched = True Then
                                'multiple matches, no zip match. Stayed with first match in database.
                                lbxGeocodeErrors.Items.Add("Duplicate Listings ... " + strAZipLocCity.Trim + " " + strAZipLocState.Trim + vbCrLf)
                                AnyDupListings = True
                                If intGeocodeLoccountErrors = 2 Then
                                    TotalGeocoded = TotalGeocoded + 1
                                End If

                            ElseIf intGeocodeLoccount = 1 And intDupCount = 1 And ZipMatched = True Then


                            ElseIf intGeocodeLoccount = 1 And ZipMatched = False Then
                                GoTo Next_Iteration_Restore_Ready
                            End If

                        Next

Next_Iteration_Restore_Ready:
                        ' Only a stored 3-digit fallback (1) or a stored or applied city, state or
                        ' country match (2) is acted on here. Exact zip matches (3 and 5) and
                        ' sites with no match pass straight through.
                        If intGeocodeLoccountErrors = 1 Or intGeocodeLoccountErrors = 2 Then

                            If strFileName.Contains("ZipLoc3.xml") Then

                                ' For the 3-digit file, a site whose country is set but is not
                                ' "usa", "us" or "united states" lets the user decide whether the
                                ' stored match is used. An earlier Yes or Cancel is reused
                                ' silently for every later such site in this batch, while No asks
                                ' again each time.
                                If intGeocodeLoccountErrors <= 2 And (strCountry <> "usa" And strCountry <> "us" And strCountry <> "united states" And strCountry <> "" And strCountry <> "0") Then
                                    Select Case boxAnswer
                                        Case Windows.Forms.DialogResult.Cancel
                                            GoTo LABELDONO
                                        Case Windows.Forms.DialogResult.Yes
                                            ' A remembered Yes applies the stored candidate, zip
                                            ' included, without showing the prompt.
                                            If strZArchLat <> "" And strZArchLong <> "" Then
                                                drSiteTemp.Latitude = strZArchLat
                                                drSiteTemp.Longitude = strZArchLong
                                                drSiteTemp.ZipCode = strZArchZipCode
                                                TotalGeocoded = TotalGeocoded + 1
                                                ZipMatched = True
                                                intGeocodeLoccount = 1
                                            End If
                                            GoTo LABELDONO
                                    End Select


                                    ' The caption names the site's original country and zip.
                                    boxAnswer = MessageBox.Show("   Yes - Use Country Centroid for ALL sites" + vbCrLf + "   No - Use Country Centroid for Only THIS Site" + vbCrLf + "   Cancel - Do Not Save Country Centroid for ANY Site.", "Geocode for this Location Not Found:  " + strAZipLocCountry + "  " + strAZipLocZipCode + "?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

                                    ' Yes and No apply the stored coordinates and zip in the same
                                    ' way for this site. They differ only in whether the next such
                                    ' site is asked.
                                    If boxAnswer = Windows.Forms.DialogResult.Yes Then
                                        If strZArchLat <> "" And strZArchLong <> "" Then
                                            drSiteTemp.Latitude = strZArchLat
                                            drSiteTemp.Longitude = strZArchLong
                                            drSiteTemp.ZipCode = strZArchZipCode
                                            TotalGeocoded = TotalGeocoded + 1
                                            ZipMatched = True
                                            intGeocodeLoccount = 1
                                        End If
                                    ElseIf boxAnswer = Windows.Forms.DialogResult.No Then
                                        If strZArchLat <> "" And strZArchLong <> "" Then
                                            drSiteTemp.Latitude = strZArchLat
                                            drSiteTemp.Longitude = strZArchLong
                                            drSiteTemp.ZipCode = strZArchZipCode
                                            TotalGeocoded = TotalGeocoded + 1
                                            ZipMatched = True
                                            intGeocodeLoccount = 1
                                        End If
                                    ElseIf boxAnswer = Windows.Forms.DialogResult.Cancel Then
                                        ' Cancel skips this site, and through the remembered
                                        ' answer it also skips every later qualifying site.
                                        GoTo LABELDONO
                                    End If
                                Else

                                    ' Sites with a US or blank country take the stored candidate.
                                    ' If a 3-digit fallback also exists, it then replaces the
                                    ' coordinates without touching the zip, and TotalGeocoded
                                    ' rises twice.
                                    If strZArchLat <> "" And strZArchLong <> "" Then
                                        drSiteTemp.Latitude = strZArchLat
                                        drSiteTemp.Longitude = strZArchLong
                                        drSiteTemp.ZipCode = strZArchZipCode
                                        TotalGeocoded = TotalGeocoded + 1
                                        ZipMatched = True
                                        intGeocodeLoccount = 1
                                    End If
                                    If strFoundTemp3DigitZipLat <> "" And strFoundTemp3DigitZipLong <> "" Then
                                        drSiteTemp.Latitude = strFoundTemp3DigitZipLat
                                        drSiteTemp.Longitude = strFoundTemp3DigitZipLong
                                        TotalGeocoded = TotalGeocoded + 1
                                        ZipMatched = True
                                        intGeocodeLoccount = 1
                                    End If
                                End If

                            ElseIf strZArchLat <> "" And strZArchLong <> "" Then
                                drSiteTemp.Latitude = strZArchLat
                                drSiteTemp.Longitude = strZArchLong
                                drSiteTemp.ZipCode = strZArchZipCode

                                TotalGeocoded = TotalGeocoded + 1
                                ZipMatched = True
                                intGeocodeLoccount = 1
                            End If
                        End If


LABELDONO:
                        ' Drops only this reference. The row stays in SiteLocTable with its edits.
                        drSiteTemp = Nothing
                    End If

                    ' Not-geocoded counting. A site is counted for blank coordinates, for a
                    ' "0"/"0" pair, for a site marked 1 with nothing written, or for any site
                    ' still marked 2. And binds tighter than Or, so a site still marked 2 is
                    ' always counted. One site can be counted by more than one of these lines.
                    If String.IsNullOrEmpty(drSite.Latitude) Or String.IsNullOrEmpty(drSite.Longitude) Then TotalNotGeocoded = TotalNotGeocoded + 1

                    If Not String.IsNullOrEmpty(drSite.Latitude) And Not String.IsNullOrEmpty(drSite.Longitude) AndAlso drSite.Latitude.Trim() = "0" And drSite.Longitude.Trim() = "0" Then TotalNotGeocoded = TotalNotGeocoded + 1

                    If intGeocodeLoccount = 0 And intGeocodeNeeded = 1 Or intGeocodeNeeded = 2 Then TotalNotGeocoded = TotalNotGeocoded + 1

                End If
            Next

            ' A single Update writes every edited row: coordinates, placeholder pairs and padded
            ' or trimmed zips.
            SiteTableAdapterSelect.Update(SiteLocTable)

            ' Switches to the data management view and hides the progress bar.
            radDataMgmt.Checked = True
            GeoCodeProgressBar.Visible = False
            If TotalNotGeocoded > 0 Then
                ' TotalGeocoded is raised at several points for the same site, so it counts
                ' match events rather than sites. It is capped here and again in the branch
                ' below.
                If TotalGeocoded > TotalGeocodeRecs - TotalNotGeocoded Then TotalGeocoded = TotalGeocodeRecs - TotalNotGeocoded

                ' The warning text depends on mZipLoc5 as it stands after the run, including after
                ' a switch to the 3-digit file.
                tsCurrentSolution.ForeColor = System.Drawing.Color.White
                If GeneralFunctions.mZipLoc5 = False Then
                    tsCurrentSolutionText("Msg", "                                                  Msg:  > > >   SEVERAL SITES HAVE NOT BEEN GEOCODED.    > > >  REENTER and Save Data and/or Import 5-Digit ZipCode Data from the Data Menu and try again.")
                Else
                    tsCurrentSolutionText("Msg", "                                                  Msg:  > > >   SEVERAL SITES HAVE NOT BEEN GEOCODED.    > > >  REENTER and Save Data and/or Enter Latitude/Longitude data manually.")
                End If
                tsCurrentSolution.ForeColor = System.Drawing.Color.White
                ' The totals shown are the eligible sites, the capped number geocoded and the
                ' number not geocoded. The last two need not add up to the first.
                MessageBox.Show("DONE . . . " + vbCrLf + vbCrLf + "Total Records " + TotalGeocodeRecs.ToString + " ... number geocoded " + TotalGeocoded.ToString + " ... number not geocoded " + TotalNotGeocoded.ToString(), "Geocoding Incomplete . . . ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Else
                ' Example of the cap: 10 eligible sites, 2 not geocoded and 11 counted match
                ' events give 8 geocoded.
                If TotalGeocoded > TotalGeocodeRecs - TotalNotGeocoded Then TotalGeocoded = TotalGeocodeRecs - TotalNotGeocoded
                MessageBox.Show("DONE . . . " + vbCrLf + vbCrLf + "Total Records " + TotalGeocodeRecs.ToString + " ... number geocoded " + TotalGeocoded.ToString + " ... number not geocoded " + TotalNotGeocoded.ToString(), "Geocoding Completed . . . ", MessageBoxButtons.OK)
                ' The duplicate alert is raised only when no site was left ungeocoded.
                If AnyDupListings = True Then
                    tsCurrentSolutionText("Alert", "                                                  Alert:  > > >   SEVERAL SITES MAY HAVE HAD A PROBLEM.    > > >  Go to Parameters/Geocoding to see list of possible geocoding errors.")
                End If
                ' A beep plays when display option 6 is checked.
                If cbxDisplayOptions.GetItemChecked(6) = True Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)

            End If

            ' TSBShow's click is performed to refresh the display. When the button is hidden, it
            ' is shown for the call and hidden again, so the toolbar ends as it started.
            If TSBShow.Visible = True Then
                TSBShow.PerformClick()
            Else
                TSBShow.Visible = True
                TSBShow.PerformClick()
                TSBShow.Visible = False
            End If


            ' The batch adapter is disposed and its connection closed once the table has been
            ' saved.
            If Not SiteTableAdapterSelect Is Nothing Then
                SiteTableAdapterSelect.Dispose()
                SiteTableAdapterSelect.Connection.Close()
                SiteTableAdapterSelect = Nothing
                SiteLocTable = Nothing
            End If
        End If
    End Sub

End Class
