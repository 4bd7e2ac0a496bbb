' Loads rate records from the database and appends them to module-level arrays that feed the rates
' grids. With intIndicator -1 it reads category-1 rows of the SiteLocation table into RateArray
' and Rates. With -2 it reads LTL rows of the Rates table into the same arrays and copies the
' other category-1 rows that carry Notes into DistanceArray and DistanceRates. Each appended rate
' record is matched against the site rows by zip, zip range, city and state, state, site name,
' wildcard or region, and each matching site position still at 0 in sLSZipLocID receives that
' record's slot number. New slots start after those already filled and stop at intmaxrates;
' GetRateArraySize and GetDistanceArraySize report the final counts, while ZoneRates supplies zip
' ranges and ReadSiteCategory the category codes that steer the filters.
Imports System.IO.Path
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Partial Module GeneralFunctions

    ''' <summary>
    ''' Works in one of two modes chosen by intIndicator and both reads and writes module-level
    ''' arrays, so RateArray entries from earlier calls stay in place and new ones are appended
    ''' after them. smatchcaseon makes the text matches case-sensitive; when it is off, lower-cased
    ''' comparisons are also used. gDirectShip, gGreenfield and gGreenfieldRates widen which site
    ''' categories can be linked in the second linking pass. mRatesMatch is raised step by step to
    ''' the highest match level reached, and the value 999 turns the whole routine off.
    ''' </summary>
    Private Sub SetRates(mUserID As Integer, GetIndex As Integer, Quantity As String, FromSiteName As String, FromRegion As String, ToSiteName As String, ToRegion As String, FromCityState As String, ToCityState As String, _
                         ToState As String, FromZipCode As String, ToZipCode As String, ByRef RatebyLane As String, ByRef FixedbyLane As String, ByRef ShipWtbyLane As String, ByRef _
                         SvcbyLane As String, ByRef MinimumCharge As String, ByRef ModeType As String, ByRef TrueDistance As Long, intIndicator As Integer, mRatesMatch As Integer, _
                         gDirectShip As Boolean, gGreenfield As Boolean, gGreenfieldRates As Boolean, smatchcaseon As Boolean)
        '-------------------------------------------------------------------------------------------------
        '--- Create Rate Array for Rates Forms (Garlanex)
        '-------------------------------------------------------------------------------------------------
        '--- Created Rate Array to store Site Name, City, State, Address, New Site Name and Region
        '--- matching items from frmSiteLocations.
        '--- Rate Array used to populate the Point-to-Point Rates grid on frmRates.
        '--- RateArray(0,..) = SiteName
        '--- RateArray(1,..) = City
        '--- RateArray(2,..) = Address
        '--- RateArray(3,..) = New Site Name
        '--- Populate the above array vars with what is populated in the Rates table with the look
        '--- up of SlsZipLocID.  If the value is the SiteLocation table was set to All , Default or
        '--- * then we insert the default values form the point-to-point rates rates (*).
        '--- Rate Array used to populate the Distance Rates grid on frmRates.
        '--- DistanceArray(0,..) = SiteName
        '--- DistanceArray(1,..) = City
        '--- DistanceArray(2,..) = State
        '--- DistanceArray(3,..) = Zipcode
        '--- DistanceArray(4,..) = Region
        '--- This function will populate both the Point-to-Point Rates and Distance Rates grids.
        '--- New to this routine is that it handles the Zip Code hierarchy.  If the SiteLocation
        '--- record has a zipcode value but the rate record does then we will find all the Zipcode
        '--- in the SiteLocation table and point them the the first zipcode in the rate array.
        '--- See DEV-48 in the JIRA system for more information.
        '-------------------------------------------------------------------------------------------------
        Dim xRow, GetSiteLocationIndex As Integer, xRowDefault As Integer
        ' RowNumDefault ends as the 1-based position of the last site row whose category is above
        ' 1 and not 24 to 27, and RowNumActual as the position of the last category-1 row without
        ' DEFAULTS; the loops below stop at these positions instead of scanning the whole table.
        Dim RowNumDefault, RowNumActual As Integer, intX As Integer, intY As Integer
        Dim FromZipCodeSL, ToZipCodeSL As String
        ' Starts as a count of rate records found in the table, then is turned into the upper
        ' bound used to size RateArray and Rates.
        Dim intExistingRates As Integer
        ' Counts non-LTL rate records in the distance path, then becomes the upper bound for
        ' DistanceArray and DistanceRates.
        Dim intExistingDistance As Integer
        ' Number of slots appended during this call; the slot being written is startRateArray +
        ' intCount.
        Dim intCount As Integer
        ' Category code of the row being examined, as decoded by ReadSiteCategory.
        Dim existingRCode As Integer
        ' Scratch value used to peel single digits off LSZipLocID.
        Dim X As Integer
        ' Match key carried from the candidate loop into the second linking pass; it holds
        ' whatever text the last matching test produced, such as a zip, a "City State" pair, a
        ' state, a site name or a region.
        Dim xCity As String

        intExistingRates = 0
        intExistingDistance = 0
        ' Both sizes are cleared on every call, so a call with an intIndicator other than -1 or
        ' -2, or with mRatesMatch 999, leaves them at 0.
        GetRateArraySize = 0
        GetDistanceArraySize = 0
        xCity = ""
        ' intIndicator -1 selects the point-to-point path and -2 the distance path; mRatesMatch
        ' 999 skips both.
        If intIndicator = -1 And mRatesMatch <> 999 Then

            ' Point-to-Point Rates
            Dim SiteLocationTableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            Dim dtTableSiteLocation As New Database1DataSet.SiteLocationDataTable
            ' Fill loads the whole SiteLocation table into memory; the loops below count rows in
            ' enumeration order, and that 1-based count is the index used in sLSZipLocID.
            SiteLocationTableAdapter.Fill(dtTableSiteLocation)
            Dim rowcount_Site As Integer = dtTableSiteLocation.Count
            ' The upper bound equals the row count, so positions 1 to n fit and index 0 goes
            ' unused. Preserve keeps links made by earlier calls for rows that are not cleared
            ' below.
            ReDim Preserve sLSZipLocID(rowcount_Site)
            Dim intSiteName As Integer = 0
            ' First scan: finds where candidate sites and rate records end, counts the rate
            ' records, and clears the link of each candidate site so it can be matched afresh.
            For Each row As Database1DataSet.SiteLocationRow In dtTableSiteLocation.Rows
                intSiteName = intSiteName + 1
                existingRCode = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                ' Categories above 1, except 24 to 27, are candidate sites that rate records can
                ' be linked to; category-1 rows are the rate records themselves.
                If existingRCode > 1 Then
                    If ReadSiteCategory(row.SiteCategories, "SiteCategories") <> 24 And ReadSiteCategory(row.SiteCategories, "SiteCategories") <> 25 And ReadSiteCategory(row.SiteCategories, "SiteCategories") <> 26 And ReadSiteCategory(row.SiteCategories, "SiteCategories") <> 27 Then
                        ' Clearing matters because every link written below is guarded by a test
                        ' that the entry is still 0.
                        sLSZipLocID(intSiteName) = 0
                        RowNumDefault = intSiteName
                    End If
                ElseIf ReadSiteCategory(row.SiteCategories, "SiteCategories") = 1 AndAlso Not row.NewSiteName.Contains("DEFAULTS") Then
                    ' Positions only grow, so this ends as the position of the last rate record;
                    ' the append loop stops there.
                    RowNumActual = intSiteName
                    intExistingRates += 1
                End If
            Next

            ' - 15/1/2025 - Used to resolve the conflict between multiple rates coming from other locations but not from main location
            startRateArray = intmaxrates
            ' Finds the first empty SiteName slot in RateArray. Example: slots 1 and 2 hold names
            ' and slot 3 is empty, so startRateArray becomes 2 and new records go to slot 3
            ' onward. If every slot up to intmaxrates is filled it stays intmaxrates and nothing
            ' is appended.
            For intX = 1 To intmaxrates
                If String.IsNullOrEmpty(RateArray(0, intX)) Then
                    startRateArray = intX - 1
                    Exit For
                End If
            Next intX
            ' Upper bound for the arrays: with startRateArray 2 and 3 rate records it becomes 6,
            ' covering slots 3 to 5 with one to spare.
            intExistingRates = startRateArray + intExistingRates + 1

            ' ReDim Preserve may change only the last dimension, which is why both arrays are laid
            ' out as (column, slot).
            ReDim Preserve RateArray(3, intExistingRates)
            ReDim Preserve Rates(33, intExistingRates)

            ' Appends only when a free slot exists; otherwise GetRateArraySize below simply equals
            ' startRateArray.
            If startRateArray < intmaxrates Then
                xRow = 0
                Dim intCtrMatched As Integer = 0
                xCity = ""
                intCount = 0
                Dim intXRowLoc As Integer = 0
                ' Second scan over the same rows: each usable rate record is matched to candidate
                ' sites and, if anything matched, copied into the next free slot.
                For Each row As Database1DataSet.SiteLocationRow In dtTableSiteLocation.Rows
                    intXRowLoc = intXRowLoc + 1
                    ' Rows after the last rate record cannot be used rate records, so the scan
                    ' ends there.
                    If intXRowLoc > RowNumActual Then Exit For
                    ' Only category-1 records without DEFAULTS in NewSiteName are rate records;
                    ' DEFAULTS rows are passed over.
                    If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 1 And Not row.NewSiteName.Contains("DEFAULTS") Then
                        ' A rate record is used only if at least one of these fields carries a
                        ' value; blanks and zero placeholders such as 0 or 00000 do not count.
                        If (Not String.IsNullOrWhiteSpace(row._Region) And row._Region.Trim <> "0") _
                        Or (row.AddSiteName1.Trim.Length > 1 And row.AddSiteName1.Trim <> "0") _
                        Or (row.City.Trim.Length > 1 And row.City.Trim <> "0") _
                        Or (row.State.Trim.Length > 1 And row.State.Trim <> "0") _
                        Or (row.ZipCode.Trim.Length > 1 And row.ZipCode.Trim <> "00000" And row.ZipCode.Trim <> "000") _
                        Or (row.Address.Trim.Length > 1) Then
                            xRow = xRow + 1
                            ' zipMatch records whether any candidate site matched this rate
                            ' record: 0 none, 1 a specific match, 2 an ALL or * record. It is set
                            ' once per record, not per candidate, so once set it stays set for the
                            ' rest of the candidate loop.
                            Dim zipMatch As Integer = 0
                            ' Holds the text of the latest successful test and, like zipMatch,
                            ' carries over from one candidate to the next.
                            Dim currentSiteName As String = ""
                            ' The zip range bounds stay empty unless ZoneRates fills them below.
                            Dim strZipStartHS As String = ""
                            Dim strZipEndHS As String = ""
                            Dim strFromZipChar As String = ""
                            Dim strToZipChar As String = ""

                            ' The digit tests below join their parts with And, which evaluates
                            ' both sides, so an empty SiteName or ZipCode would make the (0) index
                            ' fail; writing "0" into the loaded row keeps at least one character.
                            If row.SiteName = "" Then row.SiteName = "0"
                            If row.ZipCode = "" Then row.ZipCode = "0"

                            ' A record is treated as a zip range when SiteName or ZipCode is
                            ' digit-leading text containing a dash, or when ZipCode is 10 or more
                            ' characters long.
                            If (row.SiteName.Trim.Contains("-") And (row.SiteName.Substring(0)(0) >= "0" And row.SiteName.Substring(0)(0) <= "9")) _
                            Or (row.ZipCode.Trim.Contains("-") And (row.ZipCode.Substring(0)(0) >= "0" And row.ZipCode.Substring(0)(0) <= "9")) _
                            Or (row.ZipCode.Trim.Length >= 10) Then
                                ' ZoneRates returns an array whose elements 1 to 4 are read as the
                                ' range start, the range end and the two parts later joined as
                                ' "from-to" in the label.
                                strGet = ZoneRates(row.SiteName, row.ZipCode, strZipStartHS, strZipEndHS, strFromZipChar, strToZipChar)
                                strZipStartHS = strGet(1)
                                strZipEndHS = strGet(2)
                                strFromZipChar = strGet(3)
                                strToZipChar = strGet(4)
                            End If

                            ' Reuses intSiteName as the 1-based position of the candidate site.
                            intSiteName = 0
                            ' Candidate loop: compares this record with each site row up to
                            ' RowNumDefault.
                            For Each row1 As Database1DataSet.SiteLocationRow In dtTableSiteLocation.Rows
                                intSiteName = intSiteName + 1
                                ' Both are cleared per candidate, so intCtrMatched shows whether
                                ' this candidate itself matched, while zipMatch remembers any
                                ' match for the whole record.
                                intCtrMatched = 0
                                xCity = ""
                                If intSiteName > RowNumDefault Then Exit For
                                existingRCode = ReadSiteCategory(row1.SiteCategories, "SiteCategories")
                                If existingRCode > 1 Then
                                    ' Categories 24 to 27 are never linked to a rate record.
                                    If existingRCode <> 24 And existingRCode <> 25 And existingRCode <> 26 And existingRCode <> 27 Then
                                        ' - 13/1/2025 - If the rates uses zip code then we need to adjust
                                        If row1.ZipCode.Trim = row.SiteName.Trim Then
                                            zipMatch = 1
                                            intCtrMatched = 1
                                            currentSiteName = row1.ZipCode.Trim
                                        End If
                                        ' The range test compares text, not numbers: with bounds
                                        ' 10000 and 10999, the code 10001 lies inside, but so does
                                        ' a shorter code such as 1005. When no range was set, both
                                        ' bounds are empty and only a candidate with a blank zip
                                        ' passes.
                                        If row1.ZipCode.Trim >= strZipStartHS And row1.ZipCode.Trim <= strZipEndHS Then
                                            zipMatch = 1
                                            intCtrMatched = 1
                                            currentSiteName = row1.ZipCode.Trim
                                        End If
                                        ' Test if there is a Site Match including field SiteName
                                        If row1.City.Trim & " " & row1.State.Trim = row.SiteName.Trim Then
                                            zipMatch = 1
                                            intCtrMatched = 1
                                            currentSiteName = row1.City.Trim & " " & row1.State.Trim
                                        End If
                                        ' This test and the next give the same result, so together
                                        ' a candidate matches when its state equals the record's
                                        ' SiteName whatever its city holds.
                                        If row1.State.Trim = row.SiteName.Trim And row1.City.Trim = "" Then
                                            zipMatch = 1
                                            intCtrMatched = 1
                                            currentSiteName = row1.State.Trim
                                        End If
                                        If row1.State.Trim = row.SiteName.Trim And row1.City.Trim <> "" Then
                                            zipMatch = 1
                                            intCtrMatched = 1
                                            currentSiteName = row1.State.Trim
                                        End If
                                        ' A trailing * acts as a prefix wildcard: a record named
                                        ' DAL* matches candidates named DALLAS or DALTON.
                                        If row1.SiteName.Trim = row.SiteName.Trim Or (row1.SiteName.Trim.StartsWith(row.SiteName.Trim.TrimEnd("*"c)) And row.SiteName.Contains("*")) Then
                                            zipMatch = 1
                                            intCtrMatched = 1
                                            currentSiteName = row1.SiteName.Trim
                                        End If
                                        ' With case-sensitive matching off, the same tests are
                                        ' repeated on lower-cased text, but only if none of the
                                        ' exact tests matched this candidate.
                                        If Not smatchcaseon Then
                                            If intCtrMatched = 0 Then
                                                If row1.City.Trim.ToLower & " " & row1.State.Trim.ToLower = row.SiteName.Trim.ToLower Then
                                                    zipMatch = 1
                                                    intCtrMatched = 1
                                                    currentSiteName = row1.City.Trim.ToLower & " " & row1.State.Trim.ToLower
                                                End If
                                                If row1.State.Trim.ToLower = row.SiteName.Trim.ToLower And row1.City.Trim.ToLower = "" Then
                                                    zipMatch = 1
                                                    intCtrMatched = 1
                                                    currentSiteName = row1.State.Trim.ToLower
                                                End If
                                                If row1.State.Trim.ToLower = row.SiteName.Trim.ToLower And row1.City.Trim.ToLower <> "" Then
                                                    zipMatch = 1
                                                    intCtrMatched = 1
                                                    currentSiteName = row1.State.Trim.ToLower
                                                End If
                                                If row1.SiteName.Trim.ToLower = row.SiteName.Trim.ToLower Or (row1.SiteName.Trim.ToLower.StartsWith(row.SiteName.Trim.ToLower.TrimEnd("*"c)) And row.SiteName.ToLower.Contains("*")) Then
                                                    zipMatch = 1
                                                    intCtrMatched = 1
                                                    currentSiteName = row1.SiteName.Trim.ToLower
                                                End If
                                            End If
                                        End If
                                        ' ALL in any case, or *, in SiteName matches every
                                        ' candidate in the block; zipMatch 2 marks this kind of
                                        ' record.
                                        If row.SiteName.Trim.ToLower = "all" Or row.SiteName.Trim = "*" Then
                                            zipMatch = 2
                                            intCtrMatched = 1
                                            currentSiteName = "ALL"
                                        End If

                                        ' Test for a region match only for non LTL rates
                                        If ((row._Region.Trim = "" Or row._Region.Trim = "0") And (row.ZipCode.Trim = "" Or row.ZipCode = "00000" Or row.ZipCode = "000" Or row.ZipCode = "0") _
                                        And (row.City.Trim = "" Or row.City.Trim = "0") And (row.State.Trim = "" Or row.State.Trim = "0") _
                                        And row.Address.Trim <> "" And row.Notes.Trim <> "" And sLSZipLocID(intSiteName) = 0) Then
                                            ' A record with no region, zip, city or state but with
                                            ' both Address and Notes set matches every candidate
                                            ' that is still unlinked.
                                            zipMatch = 1
                                            intCtrMatched = 1
                                        End If
                                        ' Region matching is skipped for an LTL record once
                                        ' anything has matched it, because zipMatch is not cleared
                                        ' between candidates.
                                        If Not row.NewSiteName.Trim.Contains("LTL") Or (zipMatch = 0 And row.NewSiteName.Trim.Contains("LTL")) Then
                                            If smatchcaseon Then
                                                If row1._Region.Trim = row.SiteName.Trim Then
                                                    zipMatch = 1
                                                    intCtrMatched = 1
                                                    currentSiteName = row1._Region.Trim
                                                End If
                                            Else
                                                If row1._Region.Trim.ToLower = row.SiteName.Trim.ToLower Then
                                                    zipMatch = 1
                                                    intCtrMatched = 1
                                                    currentSiteName = row1._Region.Trim
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                                ' Links this candidate to the slot the record is about to take.
                                ' Example: with startRateArray 2 and intCount 0 the candidate gets
                                ' 3, and the increment below makes 3 the slot written. A link that
                                ' is already non-zero is kept, so the first record to match a site
                                ' wins.
                                If zipMatch >= 1 And intCtrMatched >= 1 And sLSZipLocID(intSiteName) = 0 Then sLSZipLocID(intSiteName) = startRateArray + intCount + 1
                                ' intCtrMatched is only 0 or 1 inside this loop, so xCity is
                                ' refreshed from currentSiteName whenever zipMatch is 1.
                                If zipMatch = 1 Or (zipMatch >= 1 And intCtrMatched = 2) Then xCity = currentSiteName
                            Next
                            ' The record gets a slot only if some candidate matched and room is
                            ' left below intmaxrates.
                            If zipMatch <> 0 And (startRateArray + intCount) < intmaxrates Then
                                intCount = intCount + 1
                                ' Turns intCtrMatched into 2 for an ALL record before the second
                                ' pass.
                                If zipMatch = 2 Then intCtrMatched = 2
                                GetSiteLocationIndex = 0
                                ' Second linking pass: sites at or past position intSiteName,
                                ' where the candidate loop stopped, are linked when they share the
                                ' xCity key, fall in the zip range or the record is a blanket one.
                                For Each row1 As Database1DataSet.SiteLocationRow In dtTableSiteLocation.Rows
                                    GetSiteLocationIndex = GetSiteLocationIndex + 1
                                    existingRCode = ReadSiteCategory(row1.SiteCategories, "SiteCategories")
                                    ' Only categories 2 to 17, 32 and above when gGreenfield and
                                    ' gGreenfieldRates are both set, or 33 when gGreenfieldRates
                                    ' is set, take part.
                                    If GetSiteLocationIndex >= intSiteName And existingRCode > 1 AndAlso (existingRCode <= 17 Or (existingRCode = 3 AndAlso gDirectShip) _
                                    Or (existingRCode >= 32 AndAlso gGreenfield AndAlso gGreenfieldRates) Or (existingRCode = 33 AndAlso gGreenfieldRates)) Then
                                        If smatchcaseon Then
                                            ' Any one shared field is enough: xCity is compared
                                            ' with the site's name, zip, region, "City State" pair
                                            ' and state, or the site's zip falls inside the
                                            ' record's range.
                                            If xCity.Trim = row1.SiteName.Trim Or xCity.Trim = row1.ZipCode.Trim Or xCity.Trim = row1._Region Or xCity.Trim = row1.City.Trim & " " & row1.State.Trim _
                                        Or xCity.Trim = row1.State.Trim Or (row1.ZipCode.Trim >= strZipStartHS And row1.ZipCode.Trim <= strZipEndHS) Then
                                                If sLSZipLocID(GetSiteLocationIndex) = 0 Then
                                                    sLSZipLocID(GetSiteLocationIndex) = startRateArray + intCount
                                                End If
                                            End If
                                        Else
                                            ' Same tests on lower-cased text, except the zip,
                                            ' which is compared as it stands.
                                            If xCity.Trim.ToLower = row1.SiteName.Trim.ToLower Or xCity.Trim = row1.ZipCode.Trim Or xCity.Trim.ToLower = row1._Region.ToLower.Trim Or xCity.Trim.ToLower = row1.City.Trim.ToLower & " " & row1.State.Trim.ToLower _
                                                Or xCity.Trim.ToLower = row1.State.Trim.ToLower Or (row1.ZipCode.Trim >= strZipStartHS And row1.ZipCode.Trim <= strZipEndHS) Then
                                                ' Links use startRateArray + intCount here because
                                                ' intCount has already been advanced to this
                                                ' record's slot.
                                                If sLSZipLocID(GetSiteLocationIndex) = 0 Then
                                                    sLSZipLocID(GetSiteLocationIndex) = startRateArray + intCount
                                                End If
                                            End If
                                        End If
                                        ' A blanket key links every site that passes the category
                                        ' filter and is still unlinked.
                                        If xCity.Trim.ToLower = "all" Or xCity.Trim = "*" Then
                                            If sLSZipLocID(GetSiteLocationIndex) = 0 Then
                                                sLSZipLocID(GetSiteLocationIndex) = startRateArray + intCount
                                            End If
                                        End If
                                    End If
                                Next
                                ' The arrays were sized from the record count; this grows them if
                                ' a slot still lands beyond that bound.
                                If (startRateArray + intCount) > intExistingRates Then
                                    ReDim Preserve RateArray(3, (startRateArray + intCount))
                                    ReDim Preserve Rates(33, (startRateArray + intCount))
                                End If
                                ' Column 0 keeps the record's SiteName; column 1 gets a display
                                ' label chosen by the tests that follow.
                                RateArray(0, (startRateArray + intCount)) = row.SiteName
                                ' The label tests run in order and each may overwrite the previous
                                ' one, so the last applicable test wins; a record with city, state
                                ' and zip ends up labelled by its zip.
                                If Not String.IsNullOrWhiteSpace(row.City) And row.City.Trim <> "0" And (String.IsNullOrWhiteSpace(row.State) Or row.State.Trim = "0") Then
                                    RateArray(1, (startRateArray + intCount)) = row.City.Trim
                                    ' Each test raises mRatesMatch to its level but never lowers
                                    ' it, so the value ends as the highest level reached: city
                                    ' only or an added site name 8, blanket region 7, city and
                                    ' state or zip 6, state alone, region with address, or an
                                    ' addressed record that already has a label 5, region alone 4.
                                    If mRatesMatch < 8 Then mRatesMatch = 8
                                End If
                                ' An added site name replaces a city-only label at the same level
                                ' 8.
                                If Not String.IsNullOrWhiteSpace(row.AddSiteName1) And row.AddSiteName1.Trim <> "0" Then
                                    RateArray(1, (startRateArray + intCount)) = row.AddSiteName1.Trim
                                    If mRatesMatch < 8 Then mRatesMatch = 8
                                End If
                                ' Test if region match only
                                If (row._Region.Trim = "*" Or row._Region.Trim.ToLower = "all") And (row.Address.Trim = "0" Or String.IsNullOrWhiteSpace(row.Address)) Then
                                    ' A blanket region without an address is labelled by the
                                    ' region text itself, ALL or *.
                                    RateArray(1, (startRateArray + intCount)) = row._Region.Trim
                                    If mRatesMatch < 7 Then mRatesMatch = 7
                                End If
                                ' Test if Region Match only
                                If Not String.IsNullOrWhiteSpace(row._Region) And row._Region.Trim <> "0" And Not row.NewSiteName.Trim.Contains("LTL") And
                                (String.IsNullOrWhiteSpace(row.ZipCode) Or row.ZipCode.Trim = "00000" Or row.ZipCode.Trim = "000" Or row.ZipCode = "0") Then
                                    ' A region record without an address gets level 4; with an
                                    ' address it gets 5.
                                    If row.Address.Trim = "0" Or String.IsNullOrWhiteSpace(row.Address) Then
                                        RateArray(1, (startRateArray + intCount)) = row._Region.Trim
                                        If mRatesMatch < 4 Then mRatesMatch = 4
                                    ElseIf row.Address.Trim <> "0" Or Not String.IsNullOrWhiteSpace(row.Address) Then
                                        RateArray(1, (startRateArray + intCount)) = row._Region.Trim
                                        If mRatesMatch < 5 Then mRatesMatch = 5
                                    End If
                                End If
                                ' Any non-blank state is accepted, including "0", which then shows
                                ' in the label as "City 0".
                                If row.City.Trim.Length > 1 And row.City.Trim <> "0" And (Not String.IsNullOrWhiteSpace(row.State) Or row.State.Trim = "0") Then
                                    RateArray(1, (startRateArray + intCount)) = row.City.Trim & " " & row.State.Trim
                                    If mRatesMatch < 6 Then mRatesMatch = 6
                                End If
                                ' This test and the next share one condition, so a state-only
                                ' record is labelled by its state at level at least 5.
                                If row.State.Trim.Length > 1 And row.State <> "0" And (String.IsNullOrWhiteSpace(row.City) Or row.City.Trim = "0" Or row.City = "") Then
                                    RateArray(1, (startRateArray + intCount)) = row.State.Trim
                                    If mRatesMatch < 5 Then mRatesMatch = 5
                                End If
                                If row.State.Trim.Length > 1 And row.State.Trim <> "0" And (String.IsNullOrWhiteSpace(row.City) Or row.City.Trim = "0" Or row.City = "") Then
                                    RateArray(1, (startRateArray + intCount)) = row.State.Trim
                                    If mRatesMatch < 4 Then mRatesMatch = 4
                                End If
                                ' Zip codes of 2 to 10 characters, other than the zero
                                ' placeholders, become the label.
                                If row.ZipCode.Trim.Length > 1 And row.ZipCode.Trim.Length <= 10 And row.ZipCode.Trim <> "00000" And row.ZipCode.Trim <> "000" _
                                And row.ZipCode <> "0" Then
                                    If mRatesMatch < 6 Then mRatesMatch = 6
                                    If row.ZipCode.Trim.Length < 10 Then
                                        RateArray(1, (startRateArray + intCount)) = row.ZipCode.Trim
                                    ElseIf row.ZipCode.Trim.Length = 10 Then
                                        ' A 10-character zip range is shown as the two parts from
                                        ' ZoneRates joined by a dash, or as written when ZoneRates
                                        ' gave no parts.
                                        If strFromZipChar.Trim = "" And strToZipChar.Trim = "" Then
                                            RateArray(1, (startRateArray + intCount)) = row.ZipCode.Trim
                                        Else
                                            RateArray(1, (startRateArray + intCount)) = strFromZipChar.Trim & "-" & strToZipChar.Trim
                                        End If
                                    End If
                                End If
                                ' For LTL records the region field holds a number, stored in Rates
                                ' column 0; CDec raises an exception if the text is not numeric.
                                If Not String.IsNullOrWhiteSpace(row._Region) And row._Region.Trim <> "0" And row.NewSiteName.Trim.Contains("LTL") Then
                                    If String.IsNullOrEmpty(row._Region.Trim) Then
                                        Rates(0, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(0, (startRateArray + intCount)) = CDec(row._Region)
                                    End If
                                End If
                                ' Rates holds one column per value: 28 latitude, 1 longitude, 2 to
                                ' 6 the Trans fields, 7 to 11 the Quantity fields, 12 to 16 the
                                ' Prdt fields, 17 to 21 NewSiteName1 to 5, 22 Notes and 29 to 33
                                ' SiteName1 to 5. Empty text becomes 0; any other text must be
                                ' numeric for CDec.
                                If String.IsNullOrEmpty(row.Latitude.Trim) Then
                                    Rates(28, startRateArray + intCount) = 0
                                Else
                                    Rates(28, startRateArray + intCount) = CDec(row.Latitude)
                                End If
                                ' Longitude sits in column 1, next to the LTL region in column 0.
                                If String.IsNullOrEmpty(row.Longitude.Trim) Then
                                    Rates(1, (startRateArray + intCount)) = 0
                                Else
                                    Rates(1, (startRateArray + intCount)) = CDec(row.Longitude)
                                End If
                                ' Trans1 to Trans5 go to columns 2 to 6.
                                If String.IsNullOrEmpty(row.Trans1) Then
                                    Rates(2, (startRateArray + intCount)) = 0
                                Else
                                    Rates(2, (startRateArray + intCount)) = CDec(row.Trans1)
                                End If
                                If String.IsNullOrEmpty(row.Trans2) Then
                                    Rates(3, (startRateArray + intCount)) = 0
                                Else
                                    Rates(3, (startRateArray + intCount)) = CDec(row.Trans2)
                                End If
                                If String.IsNullOrEmpty(row.Trans3) Then
                                    Rates(4, (startRateArray + intCount)) = 0
                                Else
                                    Rates(4, (startRateArray + intCount)) = CDec(row.Trans3)
                                End If
                                If String.IsNullOrEmpty(row.Trans4) Then
                                    Rates(5, startRateArray + intCount) = 0
                                Else
                                    Rates(5, startRateArray + intCount) = CDec(row.Trans4)
                                End If
                                If String.IsNullOrEmpty(row.Trans5) Then
                                    Rates(6, startRateArray + intCount) = 0
                                Else
                                    Rates(6, startRateArray + intCount) = CDec(row.Trans5)
                                End If
                                ' Quantity1 to Quantity5 go to columns 7 to 11.
                                If String.IsNullOrEmpty(row.Quantity1) Then
                                    Rates(7, startRateArray + intCount) = 0
                                Else
                                    Rates(7, startRateArray + intCount) = CDec(row.Quantity1)
                                End If
                                If String.IsNullOrEmpty(row.Quantity2) Then
                                    Rates(8, startRateArray + intCount) = 0
                                Else
                                    Rates(8, startRateArray + intCount) = CDec(row.Quantity2)
                                End If
                                If String.IsNullOrEmpty(row.Quantity3) Then
                                    Rates(9, startRateArray + intCount) = 0
                                Else
                                    Rates(9, startRateArray + intCount) = CDec(row.Quantity3)
                                End If
                                If String.IsNullOrEmpty(row.Quantity4) Then
                                    Rates(10, startRateArray + intCount) = 0
                                Else
                                    Rates(10, startRateArray + intCount) = CDec(row.Quantity4)
                                End If
                                If String.IsNullOrEmpty(row.Quantity5) Then
                                    Rates(11, startRateArray + intCount) = 0
                                Else
                                    Rates(11, startRateArray + intCount) = CDec(row.Quantity5)
                                End If
                                ' Prdt1 to Prdt5 go to columns 12 to 16.
                                If String.IsNullOrEmpty(row.Prdt1) Then
                                    Rates(12, startRateArray + intCount) = 0
                                Else
                                    Rates(12, startRateArray + intCount) = CDec(row.Prdt1)
                                End If
                                If String.IsNullOrEmpty(row.Prdt2) Then
                                    Rates(13, startRateArray + intCount) = 0
                                Else
                                    Rates(13, startRateArray + intCount) = CDec(row.Prdt2)
                                End If
                                If String.IsNullOrEmpty(row.Prdt3) Then
                                    Rates(14, (startRateArray + intCount)) = 0
                                Else
                                    Rates(14, (startRateArray + intCount)) = CDec(row.Prdt3)
                                End If
                                If String.IsNullOrEmpty(row.Prdt4) Then
                                    Rates(15, (startRateArray + intCount)) = 0
                                Else
                                    Rates(15, (startRateArray + intCount)) = CDec(row.Prdt4)
                                End If
                                If String.IsNullOrEmpty(row.Prdt5) Then
                                    Rates(16, startRateArray + intCount) = 0
                                Else
                                    Rates(16, startRateArray + intCount) = CDec(row.Prdt5)
                                End If
                                ' NewSiteName1 to 5 hold numbers here and fill columns 17 to 21.
                                If String.IsNullOrEmpty(row.NewSiteName1) Then
                                    Rates(17, (startRateArray + intCount)) = 0
                                Else
                                    Rates(17, (startRateArray + intCount)) = CDec(row.NewSiteName1)
                                End If
                                If String.IsNullOrEmpty(row.NewSiteName2) Then
                                    Rates(18, startRateArray + intCount) = 0
                                Else
                                    Rates(18, startRateArray + intCount) = CDec(row.NewSiteName2)
                                End If
                                If String.IsNullOrEmpty(row.NewSiteName3) Then
                                    Rates(19, startRateArray + intCount) = 0
                                Else
                                    Rates(19, (startRateArray + intCount)) = CDec(row.NewSiteName3)
                                End If
                                If String.IsNullOrEmpty(row.NewSiteName4) Then
                                    Rates(20, (startRateArray + intCount)) = 0
                                Else
                                    Rates(20, (startRateArray + intCount)) = CDec(row.NewSiteName4)
                                End If
                                If String.IsNullOrEmpty(row.NewSiteName5) Then
                                    Rates(21, (startRateArray + intCount)) = 0
                                Else
                                    Rates(21, (startRateArray + intCount)) = CDec(row.NewSiteName5)
                                End If
                                ' SiteName1 to 5 fill columns 29 to 33, after the LSZipLocID flags
                                ' and latitude.
                                If String.IsNullOrEmpty(row.SiteName1) Then
                                    Rates(29, (startRateArray + intCount)) = 0
                                Else
                                    Rates(29, (startRateArray + intCount)) = CDec(row.SiteName1)
                                End If
                                If String.IsNullOrEmpty(row.SiteName2) Then
                                    Rates(30, (startRateArray + intCount)) = 0
                                Else
                                    Rates(30, (startRateArray + intCount)) = CDec(row.SiteName2)
                                End If
                                If String.IsNullOrEmpty(row.SiteName3) Then
                                    Rates(31, (startRateArray + intCount)) = 0
                                Else
                                    Rates(31, (startRateArray + intCount)) = CDec(row.SiteName3)
                                End If
                                If String.IsNullOrEmpty(row.SiteName4) Then
                                    Rates(32, (startRateArray + intCount)) = 0
                                Else
                                    Rates(32, (startRateArray + intCount)) = CDec(row.SiteName4)
                                End If
                                If String.IsNullOrEmpty(row.SiteName5) Then
                                    Rates(33, startRateArray + intCount) = 0
                                Else
                                    Rates(33, (startRateArray + intCount)) = CDec(row.SiteName5)
                                End If
                                ' Notes is also tested for whitespace-only text, which becomes 0
                                ' as well.
                                If String.IsNullOrEmpty(row.Notes) Then
                                    Rates(22, (startRateArray + intCount)) = 0
                                Else
                                    If row.Notes.Trim = "" Then
                                        Rates(22, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(22, (startRateArray + intCount)) = CDec(row.Notes)
                                    End If
                                End If
                                ' LSZipLocID packs five flags, one per decimal digit from
                                ' ten-thousands to ones, into Rates columns 23 to 27, each stored
                                ' as 1, 2 or else 0. CInt rounds rather than truncates, but with
                                ' every digit 0 to 2 the fraction stays below 0.5, so rounding
                                ' yields the digit. Example: 12121 gives 1, 2, 1, 2, 1.
                                If CInt(row.LSZipLocID / 10000) = 1 Then
                                    Rates(23, (startRateArray + intCount)) = 1
                                ElseIf CInt(row.LSZipLocID / 10000) = 2 Then
                                    Rates(23, (startRateArray + intCount)) = 2
                                Else
                                    Rates(23, (startRateArray + intCount)) = 0
                                End If
                                ' Removes the ten-thousands digit: 12121 leaves 2121, whose
                                ' thousands digit 2 goes to column 24.
                                X = row.LSZipLocID - (CInt(row.LSZipLocID / 10000) * 10000)
                                If CInt(X / 1000) = 1 Then
                                    Rates(24, (startRateArray + intCount)) = 1
                                ElseIf CInt(X / 1000) = 2 Then
                                    Rates(24, (startRateArray + intCount)) = 2
                                Else
                                    Rates(24, (startRateArray + intCount)) = 0
                                End If
                                ' Strips two leading digits: 12121 leaves 121, whose hundreds
                                ' digit 1 goes to column 25.
                                X = row.LSZipLocID - (CInt(row.LSZipLocID / 10000) * 10000)
                                X = X - (CInt(X / 1000) * 1000)
                                If CInt(X / 100) = 1 Then
                                    Rates(25, (startRateArray + intCount)) = 1
                                ElseIf CInt(X / 100) = 2 Then
                                    Rates(25, (startRateArray + intCount)) = 2
                                Else
                                    Rates(25, (startRateArray + intCount)) = 0
                                End If
                                ' 12121 leaves 21, whose tens digit 2 goes to column 26.
                                X = row.LSZipLocID - (CInt(row.LSZipLocID / 10000) * 10000)
                                X = X - (CInt(X / 1000) * 1000)
                                X = X - (CInt(X / 100) * 100)
                                If CInt(X / 10) = 1 Then
                                    Rates(26, (startRateArray + intCount)) = 1
                                ElseIf CInt(X / 10) = 2 Then
                                    Rates(26, (startRateArray + intCount)) = 2
                                Else
                                    Rates(26, (startRateArray + intCount)) = 0
                                End If
                                ' 12121 leaves the ones digit 1 for column 27.
                                X = row.LSZipLocID - (CInt(row.LSZipLocID / 10000) * 10000)
                                X = X - (CInt(X / 1000) * 1000)
                                X = X - (CInt(X / 100) * 100)
                                X = X - (CInt(X / 10) * 10)
                                If X = 1 Then
                                    Rates(27, (startRateArray + intCount)) = 1
                                ElseIf X = 2 Then
                                    Rates(27, (startRateArray + intCount)) = 2
                                Else
                                    Rates(27, (startRateArray + intCount)) = 0
                                End If
                                ' Column 2 holds the address and column 3 the record type name,
                                ' with "Road" when NewSiteName is empty.
                                RateArray(2, (startRateArray + intCount)) = row.Address
                                If String.IsNullOrEmpty(row.NewSiteName) Then
                                    RateArray(3, (startRateArray + intCount)) = "Road"
                                Else
                                    RateArray(3, (startRateArray + intCount)) = row.NewSiteName
                                End If
                                ' A non-LTL record with a real address is a mileage rate: it gets
                                ' the label Mileage when no location test gave one, otherwise
                                ' level 5.
                                If Not row.NewSiteName.Trim.Contains("LTL") AndAlso
                                Not String.IsNullOrEmpty(row.Address.Trim) _
                                AndAlso Not String.IsNullOrEmpty(row.Address.Trim) AndAlso row.Address.Trim <> "0" Then
                                    ' An entry never assigned holds Nothing, which the VB =
                                    ' operator treats as equal to "", so unlabelled slots also
                                    ' take this branch.
                                    If RateArray(1, (startRateArray + intCount)) = "" Then
                                        RateArray(1, (startRateArray + intCount)) = "Mileage"
                                    Else
                                        If mRatesMatch < 5 Then mRatesMatch = 5
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Stops reading records once the last slot up to intmaxrates is used.
                    If (startRateArray + intCount) >= intmaxrates Then Exit For
                Next
            End If
            ' Reports the filled size, e.g. 2 earlier entries plus 3 new records gives 5.
            GetRateArraySize = startRateArray + intCount
            ' Releases the adapter and drops the in-memory table.
            If SiteLocationTableAdapter IsNot Nothing Then
                SiteLocationTableAdapter.Dispose()
                SiteLocationTableAdapter.Connection.Close()
                SiteLocationTableAdapter = Nothing
                dtTableSiteLocation = Nothing
            End If
        ElseIf intIndicator = -2 And mRatesMatch <> 999 Then
            ' Distance Rates

            Dim RatesTableAdapter As New Database1DataSetTableAdapters.RatesTableAdapter
            Dim dtTableRates As New Database1DataSet.RatesDataTable
            ' Distance path: the Rates table supplies the records and the SiteLocation table the
            ' candidate sites.
            RatesTableAdapter.Fill(dtTableRates)
            Dim SiteLocationTableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            Dim dtTableSiteLocation As New Database1DataSet.SiteLocationDataTable
            SiteLocationTableAdapter.Fill(dtTableSiteLocation)
            Dim intSiteName As Integer = 0
            ' Finds the last candidate site as in the point-to-point path. Links are not cleared
            ' here, and sLSZipLocID is resized only in the -1 path, so it must already cover every
            ' site position.
            For Each row As Database1DataSet.SiteLocationRow In dtTableSiteLocation.Rows
                intSiteName = intSiteName + 1
                existingRCode = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                If existingRCode > 1 Then
                    If existingRCode <> 24 AndAlso existingRCode <> 25 AndAlso existingRCode <> 26 AndAlso existingRCode <> 27 Then RowNumDefault = intSiteName
                End If
            Next
            Dim xRowLoc As Integer = 0
            For Each row As Database1DataSet.RatesRow In dtTableRates.Rows
                xRowLoc = xRowLoc + 1
                existingRCode = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 1 Then
                    ' Splits category-1, non-DEFAULTS records by whether NewSiteName contains ltl
                    ' in any case: LTL ones take rate slots and the others become distance rows.
                    ' Several tests further down look for LTL in upper case only.
                    If Not row.NewSiteName.Contains("DEFAULTS") And row.NewSiteName.ToLower.Contains("ltl") Then intExistingRates += 1
                    If Not row.NewSiteName.Contains("DEFAULTS") And Not row.NewSiteName.ToLower.Contains("ltl") Then intExistingDistance += 1
                End If
            Next

            ' - 15/1/2025 - Used to resolve the conflict between multiple rates coming from other locations but not from main location
            startRateArray = intmaxrates
            ' Same first-free-slot search as in the point-to-point path, giving the number of
            ' RateArray entries already in use.
            For intX = 1 To intmaxrates
                If String.IsNullOrEmpty(RateArray(0, intX)) Then
                    startRateArray = intX - 1
                    Exit For
                End If
            Next intX
            ' Upper bound as before: existing entries plus LTL records plus one.
            intExistingRates = startRateArray + intExistingRates + 1
            ReDim Preserve RateArray(3, intExistingRates)
            ReDim Preserve Rates(33, intExistingRates)
            ' GetDistanceArraySize was zeroed at the start of this call, so startDistanceArray is
            ' 0 and distance rows are written from index 1.
            startDistanceArray = GetDistanceArraySize
            ' Counts every non-LTL record, including ones skipped below for lacking Notes, so the
            ' distance arrays can end with unused entries; GetDistanceArraySize gives the filled
            ' count.
            intExistingDistance = startDistanceArray + intExistingDistance
            ReDim Preserve DistanceArray(4, intExistingDistance)
            ReDim Preserve DistanceRates(2, intExistingDistance)
            ' Number of distance rows written so far; row n goes to index startDistanceArray + n.
            Dim RatesDefaultCount As Integer = 0
            ' Work is done if a rate slot is free or at least one distance record was counted.
            If startRateArray < intmaxrates Or intExistingDistance > startDistanceArray Then
                xRow = 0
                Dim intCtrMatched As Integer = 0
                intCount = 0
                Dim intXRowLoc As Integer = 0
                For Each row As Database1DataSet.RatesRow In dtTableRates.Rows
                    intXRowLoc = intXRowLoc + 1
                    ' LTL records take rate slots while room remains; this test reads
                    ' SiteCategories directly instead of through ReadSiteCategory.
                    If row.SiteCategories = 1 And Not row.NewSiteName.Contains("DEFAULTS") And row.NewSiteName.ToLower.Contains("ltl") AndAlso (startRateArray + intCount) < intmaxrates Then
                        ' Same presence test as the point-to-point path, with Classification in
                        ' place of the address and added-site-name fields.
                        If (Not String.IsNullOrWhiteSpace(row._Region) And row._Region.Trim <> "0") _
                        Or (row.City.Trim.Length > 1 And row.City.Trim <> "0") _
                        Or (row.State.Trim.Length > 1 And row.State.Trim <> "0") _
                        Or (row.ZipCode.Trim.Length > 1 And row.ZipCode.Trim <> "00000" And row.ZipCode.Trim <> "000") _
                        Or (row.Classification.Trim.Length > 1) Then
                            xRow = xRow + 1
                            Dim zipMatch As Integer = 0
                            Dim currentSiteName As String = ""
                            Dim strZipStartHS As String = ""
                            Dim strZipEndHS As String = ""
                            Dim strFromZipChar As String = ""
                            Dim strToZipChar As String = ""

                            ' AndAlso stops at a value without a dash before the (0) index is
                            ' reached, so no "0" substitution is needed here.
                            If (row.SiteName.Trim.Contains("-") AndAlso (row.SiteName.Substring(0)(0) >= "0" And row.SiteName.Substring(0)(0) <= "9")) _
                            Or (row.ZipCode.Trim.Contains("-") AndAlso (row.ZipCode.Substring(0)(0) >= "0" And row.ZipCode.Substring(0)(0) <= "9")) _
                            Or (row.ZipCode.Trim.Length >= 10) Then
                                strGet = ZoneRates(row.SiteName, row.ZipCode, strZipStartHS, strZipEndHS, strFromZipChar, strToZipChar)
                                strZipStartHS = strGet(1)
                                strZipEndHS = strGet(2)
                                strFromZipChar = strGet(3)
                                strToZipChar = strGet(4)
                            End If

                            intSiteName = 0
                            ' Unlike the point-to-point path, each specifically matching candidate
                            ' makes the record take a new slot of its own, so a record matching
                            ' three sites is written into three consecutive slots.
                            For Each row1 As Database1DataSet.SiteLocationRow In dtTableSiteLocation.Rows
                                intSiteName = intSiteName + 1
                                ' zipMatch is cleared per candidate here, so each candidate is
                                ' judged on its own.
                                zipMatch = 0
                                If intSiteName > RowNumDefault Then Exit For
                                If ReadSiteCategory(row1.SiteCategories, "SiteCategories") > 1 And
                                (ReadSiteCategory(row1.SiteCategories, "SiteCategories") <> 24 And
                                ReadSiteCategory(row1.SiteCategories, "SiteCategories") <> 25 And
                                ReadSiteCategory(row1.SiteCategories, "SiteCategories") <> 26 And
                                ReadSiteCategory(row1.SiteCategories, "SiteCategories") <> 27) Then
                                    ' - 13/1/2025 - If the rates uses zip code then we need to adjust
                                    If row1.ZipCode.Trim = row.SiteName.Trim Then
                                        zipMatch = 1
                                        intCtrMatched = 1
                                        currentSiteName = row1.ZipCode.Trim
                                    End If
                                    If row1.ZipCode.Trim >= strZipStartHS And row1.ZipCode.Trim <= strZipEndHS Then
                                        zipMatch = 1
                                        intCtrMatched = 1
                                        currentSiteName = row1.ZipCode.Trim
                                    End If
                                    ' Test if there is a Site Match including field SiteName
                                    If row1.City.Trim & " " & row1.State.Trim = row.SiteName.Trim Then
                                        zipMatch = 1
                                        intCtrMatched = 1
                                        currentSiteName = row1.City.Trim & " " & row1.State.Trim
                                    End If
                                    ' A city of "0" counts as blank for these state tests.
                                    If row1.State.Trim = row.SiteName.Trim And (row1.City.Trim = "" Or row1.City.Trim = "0") Then
                                        zipMatch = 1
                                        intCtrMatched = 1
                                        currentSiteName = row1.State.Trim
                                    End If
                                    If row1.State.Trim = row.SiteName.Trim And (row1.City.Trim <> "" And row1.City.Trim <> "0") Then
                                        zipMatch = 1
                                        intCtrMatched = 1
                                        currentSiteName = row1.State.Trim
                                    End If
                                    If row1.SiteName.Trim = row.SiteName.Trim Or (row1.SiteName.Trim.StartsWith(row.SiteName.Trim.TrimEnd("*"c)) And row.SiteName.Contains("*")) Then
                                        zipMatch = 1
                                        intCtrMatched = 1
                                        currentSiteName = row1.SiteName.Trim
                                    End If
                                    ' No match text is stored for ALL or *, so currentSiteName
                                    ' keeps its previous value.
                                    If row.SiteName.Trim.ToLower = "all" Or row.SiteName.Trim = "*" Then
                                        zipMatch = 2
                                        intCtrMatched = 1
                                    End If
                                    ' Test for a region match only for non LTL rates
                                    If ((row._Region.Trim = "" Or row._Region.Trim = "0") And (row.ZipCode.Trim = "" Or row.ZipCode.Trim = "00000" Or row.ZipCode.Trim = "000") _
                    And (row.City.Trim = "" Or row.City.Trim = "0") And (row.State.Trim = "" Or row.State.Trim = "0") _
                    And row.Classification.Trim <> "" And row.Notes.Trim <> "" And sLSZipLocID(intSiteName) = 0) Then
                                        ' A record with no location fields but with Classification
                                        ' and Notes matches each still-unlinked candidate.
                                        zipMatch = 1
                                        intCtrMatched = 1
                                    End If
                                    If Not smatchcaseon And intCtrMatched = 0 Then
                                        If row1.City.Trim.ToLower & " " & row1.State.Trim.ToLower = row.SiteName.Trim.ToLower Then
                                            zipMatch = 1
                                            intCtrMatched = 1
                                            currentSiteName = row1.City.Trim.ToLower & " " & row1.State.Trim.ToLower
                                        End If
                                        If row1.State.Trim.ToLower = row.SiteName.Trim.ToLower And (row1.City.Trim.ToLower = "" Or row1.City.Trim.ToLower = "0") Then
                                            zipMatch = 1
                                            intCtrMatched = 1
                                            currentSiteName = row1.State.Trim.ToLower
                                        End If
                                        If row1.State.Trim.ToLower = row.SiteName.Trim.ToLower And (row1.City.Trim.ToLower <> "" And row1.City.Trim.ToLower <> "0") Then
                                            zipMatch = 1
                                            intCtrMatched = 1
                                            currentSiteName = row1.State.Trim.ToLower
                                        End If
                                        If row1.SiteName.Trim.ToLower = row.SiteName.Trim.ToLower Or (row1.SiteName.Trim.ToLower.StartsWith(row.SiteName.ToLower.Trim.TrimEnd("*"c)) And row.SiteName.ToLower.Contains("*")) Then
                                            zipMatch = 1
                                            intCtrMatched = 1
                                            currentSiteName = row1.SiteName.Trim.ToLower
                                        End If
                                    End If
                                    ' For LTL records a region match is tried only when nothing
                                    ' else matched this candidate.
                                    If Not row.NewSiteName.Trim.Contains("LTL") Or (zipMatch = 0 And row.NewSiteName.Trim.Contains("LTL")) Then
                                        If smatchcaseon Then
                                            If row1._Region.Trim = row.SiteName.Trim Then
                                                zipMatch = 1
                                                intCtrMatched = 1
                                                currentSiteName = row1._Region.Trim
                                            End If
                                        Else
                                            If row1._Region.Trim.ToLower = row.SiteName.Trim.ToLower Then
                                                zipMatch = 1
                                                intCtrMatched = 1
                                                currentSiteName = row1._Region.Trim
                                            End If
                                        End If
                                    End If
                                End If
                                ' Links the candidate to the slot about to be taken, unless it
                                ' already has one; with startRateArray 4 and intCount 1 the link
                                ' is 6.
                                If zipMatch >= 1 And sLSZipLocID(intSiteName) = 0 Then sLSZipLocID(intSiteName) = startRateArray + intCount + 1
                                ' A specific match with room left appends a slot at once, inside
                                ' the candidate loop.
                                If (zipMatch = 1 Or (zipMatch >= 1 And intCtrMatched = 2)) AndAlso (zipMatch <> 0 And (startRateArray + intCount) < intmaxrates) Then
                                    intCount = intCount + 1
                                    If zipMatch = 2 Then intCtrMatched = 2
                                    ' The match text of this candidate becomes the key for the
                                    ' second linking pass.
                                    xCity = currentSiteName
                                    GetSiteLocationIndex = 0
                                    ' Second pass over sites at or past the current candidate
                                    ' position, with the same category filter as the
                                    ' point-to-point path.
                                    For Each row2 As Database1DataSet.SiteLocationRow In dtTableSiteLocation.Rows
                                        GetSiteLocationIndex = GetSiteLocationIndex + 1
                                        existingRCode = ReadSiteCategory(row2.SiteCategories, "SiteCategories")
                                        If GetSiteLocationIndex >= intSiteName And existingRCode > 1 AndAlso (existingRCode <= 17 Or (existingRCode = 3 AndAlso gDirectShip) _
                                        Or (existingRCode >= 32 AndAlso gGreenfield AndAlso gGreenfieldRates) Or (existingRCode = 33 AndAlso gGreenfieldRates)) Then
                                            If smatchcaseon Then
                                                If xCity.Trim = row2.SiteName.Trim Or xCity.Trim = row2.ZipCode.Trim Or xCity.Trim = row2._Region Or xCity.Trim = row2.City.Trim & " " & row2.State.Trim _
                        Or xCity.Trim = row2.State.Trim Or (row2.ZipCode.Trim >= strZipStartHS And row2.ZipCode.Trim <= strZipEndHS) Then
                                                    If sLSZipLocID(GetSiteLocationIndex) = 0 Then
                                                        sLSZipLocID(GetSiteLocationIndex) = startRateArray + intCount
                                                    End If
                                                End If
                                            Else
                                                ' Lower-cased comparison that includes the zip; the
                                                ' region is compared untrimmed.
                                                If xCity.Trim.ToLower = row2.SiteName.Trim.ToLower Or xCity.Trim.ToLower = row2.ZipCode.Trim.ToLower Or xCity.Trim.ToLower = row2._Region.ToLower _
                        Or xCity.Trim.ToLower = row2.City.Trim.ToLower & " " & row2.State.Trim.ToLower Or xCity.Trim.ToLower = row2.State.Trim.ToLower Or (row2.ZipCode.Trim >= strZipStartHS And row2.ZipCode.Trim <= strZipEndHS) Then
                                                    If sLSZipLocID(GetSiteLocationIndex) = 0 Then
                                                        sLSZipLocID(GetSiteLocationIndex) = startRateArray + intCount
                                                    End If
                                                End If
                                            End If
                                            ' Blanket keys are recognised only in the spellings
                                            ' ALL, All and *.
                                            If xCity.Trim = "ALL" Or xCity.Trim = "All" Or xCity.Trim = "*" Then
                                                If sLSZipLocID(GetSiteLocationIndex) = 0 Then
                                                    sLSZipLocID(GetSiteLocationIndex) = startRateArray + intCount
                                                End If
                                            End If
                                        End If
                                    Next
                                    ' Grows the arrays when several candidates push the slot past
                                    ' the bound counted earlier.
                                    If (startRateArray + intCount) > intExistingRates Then
                                        ReDim Preserve RateArray(3, (startRateArray + intCount))
                                        ReDim Preserve Rates(33, (startRateArray + intCount))
                                    End If
                                    ' Label tests run in order and the last applicable one wins,
                                    ' as in the point-to-point path.
                                    RateArray(0, (startRateArray + intCount)) = row.SiteName
                                    If Not String.IsNullOrWhiteSpace(row.City) And row.City.Trim <> "0" And (String.IsNullOrWhiteSpace(row.State) Or row.State.Trim = "0") Then
                                        RateArray(1, (startRateArray + intCount)) = row.City.Trim
                                        If mRatesMatch < 8 Then mRatesMatch = 8
                                    End If
                                    ' A region of * or ALL labels the record with no further
                                    ' condition, at level 7.
                                    If row._Region.Trim = "*" Or row._Region.Trim.ToLower = "all" Then
                                        RateArray(1, (startRateArray + intCount)) = row._Region.Trim
                                        If mRatesMatch < 7 Then mRatesMatch = 7
                                    End If
                                    ' A region alone labels the record only when zip, city and
                                    ' state are all empty and the region is not a blanket value.
                                    If Not String.IsNullOrWhiteSpace(row._Region) And row._Region.Trim <> "0" And Not row.NewSiteName.Trim.Contains("LTL") And _
                                    (String.IsNullOrWhiteSpace(row.ZipCode) Or row.ZipCode.Trim = "00000" Or row.ZipCode.Trim = "000" Or row.ZipCode = "0") And _
                                    (row._Region.Trim <> "ALL" And row._Region.Trim <> "All" And row._Region.Trim <> "*") And _
                                    (String.IsNullOrWhiteSpace(row.City) Or row.City.Trim = "0") And _
                                    (String.IsNullOrWhiteSpace(row.State) Or row.State.Trim = "0") Then
                                        RateArray(1, (startRateArray + intCount)) = row._Region.Trim
                                        If mRatesMatch < 4 Then mRatesMatch = 4
                                    End If
                                    ' State.Trim.Length > 0 already covers "0", so any non-empty
                                    ' state gives a "City State" label.
                                    If row.City.Trim.Length > 1 And row.City.Trim <> "0" And ((row.State.Trim.Length > 0) Or row.State.Trim = "0") Then
                                        RateArray(1, (startRateArray + intCount)) = row.City.Trim & " " & row.State.Trim
                                        If mRatesMatch < 6 Then mRatesMatch = 6
                                    End If
                                    ' A state without a city is labelled by the state at level 5.
                                    If row.State.Trim.Length > 1 And row.State.Trim <> "0" And (String.IsNullOrWhiteSpace(row.City) Or row.City.Trim = "0") Then
                                        RateArray(1, (startRateArray + intCount)) = row.State.Trim
                                        If mRatesMatch < 5 Then mRatesMatch = 5
                                    End If
                                    ' Zip labels work as in the point-to-point path, including the
                                    ' from-to form for 10-character ranges.
                                    If row.ZipCode.Trim.Length > 1 And row.ZipCode.Trim.Length <= 10 And row.ZipCode.Trim <> "00000" And row.ZipCode.Trim <> "000" _
                                    And row.ZipCode <> "0" Then
                                        If mRatesMatch < 6 Then mRatesMatch = 6
                                        If row.ZipCode.Trim.Length < 10 Then
                                            RateArray(1, (startRateArray + intCount)) = row.ZipCode.Trim
                                        ElseIf row.ZipCode.Trim.Length = 10 Then
                                            If strFromZipChar.Trim = "" And strToZipChar.Trim = "" Then
                                                RateArray(1, (startRateArray + intCount)) = row.ZipCode.Trim
                                            Else
                                                RateArray(1, (startRateArray + intCount)) = strFromZipChar.Trim & "-" & strToZipChar.Trim
                                            End If
                                        End If
                                    End If
                                    ' LTL records carry a numeric region in Rates column 0.
                                    If Not String.IsNullOrWhiteSpace(row._Region) And row._Region.Trim <> "0" And row.NewSiteName.Trim.Contains("LTL") Then
                                        If String.IsNullOrEmpty(row._Region.Trim) Then
                                            Rates(0, startRateArray + intCount) = 0
                                        Else
                                            Rates(0, startRateArray + intCount) = CDec(row._Region)
                                        End If
                                    End If
                                    ' In this path column 28 holds FTLRate and column 1 MinCharge;
                                    ' columns 2 to 6 take Cpm1 to 5, 7 to 11 WeightGrp1 to 5, 12
                                    ' to 16 SvcDays1 to 5, 17 to 21 LTLRate1 to 5 and 22 Notes.
                                    ' Columns 29 to 33 are not written by this path.
                                    If String.IsNullOrEmpty(row.FTLRate) Then
                                        Rates(28, startRateArray + intCount) = 0
                                    Else
                                        Rates(28, startRateArray + intCount) = CDec(row.FTLRate)
                                    End If
                                    If String.IsNullOrEmpty(row.MinCharge) Then
                                        Rates(1, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(1, (startRateArray + intCount)) = CDec(row.MinCharge)
                                    End If
                                    ' Cpm1 to Cpm5 go to columns 2 to 6.
                                    If String.IsNullOrEmpty(row.Cpm1) Then
                                        Rates(2, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(2, (startRateArray + intCount)) = CDec(row.Cpm1)
                                    End If
                                    If String.IsNullOrEmpty(row.Cpm2) Then
                                        Rates(3, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(3, (startRateArray + intCount)) = CDec(row.Cpm2)
                                    End If
                                    If String.IsNullOrEmpty(row.Cpm3) Then
                                        Rates(4, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(4, (startRateArray + intCount)) = CDec(row.Cpm3)
                                    End If
                                    If String.IsNullOrEmpty(row.Cpm4) Then
                                        Rates(5, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(5, (startRateArray + intCount)) = CDec(row.Cpm4)
                                    End If
                                    If String.IsNullOrEmpty(row.Cpm5) Then
                                        Rates(6, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(6, (startRateArray + intCount)) = CDec(row.Cpm5)
                                    End If
                                    ' WeightGrp1 to 5 go to columns 7 to 11.
                                    If String.IsNullOrEmpty(row.WeightGrp1) Then
                                        Rates(7, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(7, (startRateArray + intCount)) = CDec(row.WeightGrp1)
                                    End If
                                    If String.IsNullOrEmpty(row.WeightGrp2) Then
                                        Rates(8, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(8, (startRateArray + intCount)) = CDec(row.WeightGrp2)
                                    End If
                                    If String.IsNullOrEmpty(row.WeightGrp3) Then
                                        Rates(9, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(9, (startRateArray + intCount)) = CDec(row.WeightGrp3)
                                    End If
                                    If String.IsNullOrEmpty(row.WeightGrp4) Then
                                        Rates(10, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(10, (startRateArray + intCount)) = CDec(row.WeightGrp4)
                                    End If
                                    If String.IsNullOrEmpty(row.WeightGrp5) Then
                                        Rates(11, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(11, (startRateArray + intCount)) = CDec(row.WeightGrp5)
                                    End If
                                    ' SvcDays1 to 5 go to columns 12 to 16.
                                    If String.IsNullOrEmpty(row.SvcDays1) Then
                                        Rates(12, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(12, (startRateArray + intCount)) = CDec(row.SvcDays1)
                                    End If
                                    If String.IsNullOrEmpty(row.SvcDays2) Then
                                        Rates(13, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(13, (startRateArray + intCount)) = CDec(row.SvcDays2)
                                    End If
                                    If String.IsNullOrEmpty(row.SvcDays3) Then
                                        Rates(14, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(14, (startRateArray + intCount)) = CDec(row.SvcDays3)
                                    End If
                                    If String.IsNullOrEmpty(row.SvcDays4) Then
                                        Rates(15, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(15, (startRateArray + intCount)) = CDec(row.SvcDays4)
                                    End If
                                    If String.IsNullOrEmpty(row.SvcDays5) Then
                                        Rates(16, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(16, (startRateArray + intCount)) = CDec(row.SvcDays5)
                                    End If
                                    ' LTLRate1 to 5 go to columns 17 to 21.
                                    If String.IsNullOrEmpty(row.LTLRate1) Then
                                        Rates(17, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(17, (startRateArray + intCount)) = CDec(row.LTLRate1)
                                    End If
                                    If String.IsNullOrEmpty(row.LTLRate2) Then
                                        Rates(18, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(18, (startRateArray + intCount)) = CDec(row.LTLRate2)
                                    End If
                                    If String.IsNullOrEmpty(row.LTLRate3) Then
                                        Rates(19, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(19, (startRateArray + intCount)) = CDec(row.LTLRate3)
                                    End If
                                    If String.IsNullOrEmpty(row.LTLRate4) Then
                                        Rates(20, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(20, (startRateArray + intCount)) = CDec(row.LTLRate4)
                                    End If
                                    If String.IsNullOrEmpty(row.LTLRate5) Then
                                        Rates(21, (startRateArray + intCount)) = 0
                                    Else
                                        Rates(21, (startRateArray + intCount)) = CDec(row.LTLRate5)
                                    End If
                                    ' Blank or whitespace-only Notes become 0; other text must be
                                    ' numeric.
                                    If String.IsNullOrEmpty(row.Notes) Then
                                        Rates(22, (startRateArray + intCount)) = 0
                                    Else
                                        If row.Notes.Trim = "" Then
                                            Rates(22, (startRateArray + intCount)) = 0
                                        Else
                                            Rates(22, (startRateArray + intCount)) = CDec(row.Notes)
                                        End If
                                    End If
                                    ' Same five-digit flag decode into columns 23 to 27 as the
                                    ' point-to-point path; 21012 gives 2, 1, 0, 1, 2.
                                    If CInt(row.LSZipLocID / 10000) = 1 Then
                                        Rates(23, (startRateArray + intCount)) = 1
                                    ElseIf CInt(row.LSZipLocID / 10000) = 2 Then
                                        Rates(23, (startRateArray + intCount)) = 2
                                    Else
                                        Rates(23, (startRateArray + intCount)) = 0
                                    End If
                                    X = row.LSZipLocID - (CInt(row.LSZipLocID / 10000) * 10000)
                                    If CInt(X / 1000) = 1 Then
                                        Rates(24, (startRateArray + intCount)) = 1
                                    ElseIf CInt(X / 1000) = 2 Then
                                        Rates(24, (startRateArray + intCount)) = 2
                                    Else
                                        Rates(24, (startRateArray + intCount)) = 0
                                    End If
                                    X = row.LSZipLocID - (CInt(row.LSZipLocID / 10000) * 10000)
                                    X = X - (CInt(X / 1000) * 1000)
                                    If CInt(X / 100) = 1 Then
                                        Rates(25, (startRateArray + intCount)) = 1
                                    ElseIf CInt(X / 100) = 2 Then
                                        Rates(25, (startRateArray + intCount)) = 2
                                    Else
                                        Rates(25, (startRateArray + intCount)) = 0
                                    End If
                                    X = row.LSZipLocID - (CInt(row.LSZipLocID / 10000) * 10000)
                                    X = X - (CInt(X / 1000) * 1000)
                                    X = X - (CInt(X / 100) * 100)
                                    If CInt(X / 10) = 1 Then
                                        Rates(26, (startRateArray + intCount)) = 1
                                    ElseIf CInt(X / 10) = 2 Then
                                        Rates(26, (startRateArray + intCount)) = 2
                                    Else
                                        Rates(26, (startRateArray + intCount)) = 0
                                    End If
                                    X = row.LSZipLocID - (CInt(row.LSZipLocID / 10000) * 10000)
                                    X = X - (CInt(X / 1000) * 1000)
                                    X = X - (CInt(X / 100) * 100)
                                    X = X - (CInt(X / 10) * 10)
                                    If X = 1 Then
                                        Rates(27, (startRateArray + intCount)) = 1
                                    ElseIf X = 2 Then
                                        Rates(27, (startRateArray + intCount)) = 2
                                    Else
                                        Rates(27, (startRateArray + intCount)) = 0
                                    End If
                                    ' Column 2 takes Classification here, where the point-to-point
                                    ' path stores the address.
                                    RateArray(2, (startRateArray + intCount)) = row.Classification
                                    If String.IsNullOrEmpty(row.NewSiteName) Then
                                        RateArray(3, (startRateArray + intCount)) = "Road"
                                    Else
                                        RateArray(3, (startRateArray + intCount)) = row.NewSiteName
                                    End If
                                    ' A non-LTL record with a Classification becomes a Mileage
                                    ' entry when no label was set, otherwise it raises the level
                                    ' to 5.
                                    If Not row.NewSiteName.Trim.Contains("LTL") AndAlso
                                    Not String.IsNullOrEmpty(row.Classification.Trim) _
                                    AndAlso Not String.IsNullOrEmpty(row.Classification.Trim) AndAlso row.Classification.Trim <> "0" Then
                                        If RateArray(1, (startRateArray + intCount)) = "" Then
                                            RateArray(1, (startRateArray + intCount)) = "Mileage"
                                        Else
                                            If mRatesMatch < 5 Then mRatesMatch = 5
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    ElseIf row.SiteCategories = 1 And Not row.NewSiteName.Contains("DEFAULTS") And Not row.NewSiteName.ToLower.Contains("ltl") _
                    AndAlso Not String.IsNullOrWhiteSpace(row.Notes) Then
                        ' Non-LTL records with Notes become distance rows instead of rate slots;
                        ' these rows are not bounded by intmaxrates.
                        xRow = xRow + 1
                        RatesDefaultCount += 1
                        ' Grows both distance arrays when more rows arrive than were counted.
                        If (startDistanceArray + RatesDefaultCount) > intExistingDistance Then
                            ReDim Preserve DistanceArray(4, (startDistanceArray + RatesDefaultCount))
                            ReDim Preserve DistanceRates(2, (startDistanceArray + RatesDefaultCount))
                        End If
                        ' DistanceArray columns 0 to 4 take site name, city, state, zip and
                        ' region, with blank fields stored as "".
                        If Not String.IsNullOrWhiteSpace(row.SiteName) Then
                            DistanceArray(0, (startDistanceArray + RatesDefaultCount)) = row.SiteName
                        Else
                            DistanceArray(0, (startDistanceArray + RatesDefaultCount)) = ""
                        End If
                        If Not String.IsNullOrWhiteSpace(row.City) Then
                            DistanceArray(1, (startDistanceArray + RatesDefaultCount)) = row.City
                        Else
                            DistanceArray(1, (startDistanceArray + RatesDefaultCount)) = ""
                        End If
                        If Not String.IsNullOrWhiteSpace(row.State) Then
                            DistanceArray(2, (startDistanceArray + RatesDefaultCount)) = row.State
                        Else
                            DistanceArray(2, (startDistanceArray + RatesDefaultCount)) = ""
                        End If
                        If Not String.IsNullOrWhiteSpace(row.ZipCode) Then
                            DistanceArray(3, (startDistanceArray + RatesDefaultCount)) = row.ZipCode
                        Else
                            DistanceArray(3, (startDistanceArray + RatesDefaultCount)) = ""
                        End If
                        If Not String.IsNullOrWhiteSpace(row._Region) Then
                            DistanceArray(4, (startDistanceArray + RatesDefaultCount)) = row._Region
                        Else
                            DistanceArray(4, (startDistanceArray + RatesDefaultCount)) = ""
                        End If
                        ' DistanceRates column 0 is Notes when numeric, otherwise 0.
                        If IsNumeric(row.Notes) Then
                            DistanceRates(0, (startDistanceArray + RatesDefaultCount)) = CDec(row.Notes)
                        Else
                            DistanceRates(0, (startDistanceArray + RatesDefaultCount)) = 0
                        End If
                        ' Distance By Group
                        If Not String.IsNullOrWhiteSpace(row.NewSiteName) Then
                            ' Column 1 takes NewSiteName when numeric, otherwise 0; when
                            ' NewSiteName is blank the entry is left as it was.
                            If IsNumeric(row.NewSiteName) Then
                                ' Added 05292024
                                DistanceRates(1, (startDistanceArray + RatesDefaultCount)) = CDec(row.NewSiteName)
                            Else
                                DistanceRates(1, (startDistanceArray + RatesDefaultCount)) = 0
                            End If
                        End If
                    End If
                    ' Once the rate slots are full, the loop stops early only when no distance
                    ' rows were counted.
                    If (startRateArray + intCount) >= intmaxrates AndAlso intExistingDistance = startDistanceArray Then Exit For
                Next

                ' These sizes are set only when there was room for new rates or distance rows were
                ' counted. Otherwise both keep the 0 set on entry.
                GetRateArraySize = startRateArray + intCount
                ' With startDistanceArray 0 and 4 rows written this becomes 4.
                GetDistanceArraySize = startDistanceArray + RatesDefaultCount

                ' Releases the SiteLocation adapter and drops its table.
                If SiteLocationTableAdapter IsNot Nothing Then
                    SiteLocationTableAdapter.Dispose()
                    SiteLocationTableAdapter.Connection.Close()
                    SiteLocationTableAdapter = Nothing
                    dtTableSiteLocation = Nothing
                End If

                ' Same release for the Rates adapter and table.
                If RatesTableAdapter IsNot Nothing Then
                    RatesTableAdapter.Dispose()
                    RatesTableAdapter.Connection.Close()
                    RatesTableAdapter = Nothing
                    dtTableRates = Nothing
                End If
            End If

        End If

    End Sub

End Module
