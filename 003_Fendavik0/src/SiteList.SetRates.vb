' Builds the in-memory rate tables used by SiteList by pairing rate records with site records, in
' one of two modes chosen by intIndicator while a solution is selected. In mode -1 the rate rows
' come from the SiteLocation table itself; in mode -2 they come from the Rates table, which also
' supplies SKU entries and distance entries. Both modes run one pass per priority level from 8
' down to 1. A matched rate row becomes an entry in RateArray and Rates only when its own field
' pattern fits the level of that pass. Each site keeps the first entry index written to it in
' sLSZipLocID and the highest level seen in sLSRateLevel, and the totals left in GetRateArraySize
' and GetDistanceArraySize decide where the next call appends.
Partial Public Class SiteList
    Inherits UserControl

    '**************************************************************
    'GETTING RATES
    '**************************************************************

    Private Function SetRates(ByVal GetIndex As Integer, ByVal Quantity As String, ByVal FromSiteName As String, ByVal FromRegion As String, ByVal ToSiteName As String, ByVal ToRegion As String, ByVal FromCityState As String, ByVal ToCityState As String, ByVal FromState As String, ByVal ToState As String, ByVal FromZipCode As String, ByVal ToZipCode As String, ByVal RatebyLane As String, ByVal FixedbyLane As String, ByVal ShipWtbyLane As String, ByVal SvcbyLane As String, ByVal MinimumCharge As String, ByVal ModeType As String, ByVal TrueDistance As Long, ByVal intIndicator As Integer) As String()
        ' 1-based position of the last site row whose category code is above 1 and outside 24 to
        ' 27. Every inner site scan stops after this row, so sites placed later in the table are
        ' never compared or assigned.
        Dim intNLtlIndex As Integer
        ' 1-based position of the last category-1 row whose NewSiteName lacks "DEFAULTS". In mode
        ' -1 the scan over rate rows stops after this position.
        Dim intLtlIndex As Integer
        ' Product category stored in Rates column 35. It is not reset between entries, so an entry
        ' whose SiteCategories is 1 or less stores the value read for an earlier entry in this
        ' call, or 0 if none has been read yet.
        Dim intProdCategory As Integer
        ' Site text that satisfied the most recent passing match test for the current rate row. A
        ' later passing test overwrites it. It is then copied into strWork to find every other
        ' site that should share the new entry.
        Dim strMatch As String
        Dim strWork As String
        ' Returned array. Indices 1 to 7 carry the lane arguments back to the caller; index 0 and
        ' indices 8 to 10 are never written here.
        Dim sVariable(10) As String
        ' maxMatch gates every raise of sRatesMatch below. When sMaxMatch is anything other than
        ' 4, sRatesMatch keeps the value it had before the call, and lastMaxRate stays 0.
        If sMaxMatch = 4 Then maxMatch = True Else maxMatch = False

        ' Both are reset on every call. lastMaxRate is set again only when an entry raises
        ' sRatesMatch to 8, 7 or 5 in mode -1, or to 8 or 7 in mode -2, so it records the slot of
        ' that raising entry.
        lastMaxRate = 0
        firstMaxRate = 0
        Dim strSpacer As String
        Dim strDistType As String
        ' strIName, strSpacer and strDistType only build the text of diagnostic lines. strSpacer
        ' also feeds back into the next diagnostic filter through dSiteName.Contains, so its value
        ' from one entry affects which later lines print.
        Dim strIName As String = ""
        strSpacer = ""
        strDistType = ""
        ' intRatesMatch becomes 1 when any match test passes, then is replaced by the pass level
        ' if the rate row's pattern fits that level. intFound is 1 for a specific match and 2 for
        ' a wildcard or catch-all match. Unlike intRatesMatch, intFound is cleared once per rate
        ' row, not once per site.
        Dim intWork, intRatesMatch, intFound, intSets, intProdCat As Integer
        ' intZipCnt first counts rate rows and then becomes the rate-array capacity handed to
        ' ReDim_Preserve. intNonLtlZips does the same for distance entries in mode -2.
        Dim intZipCnt As Integer = 0
        Dim intNonLtlZips As Integer = 0
        ' intSetLength counts entries added in this call, so StartRateArray + intSetLength is
        ' always the newest slot. intArray2Index (mode -1 only) records that the current rate row
        ' already owns a slot in this pass. intR is the 1-based position in the assignment scan,
        ' and intDStart counts distance entries.
        Dim intArray2Index, SaveSiteLocationRowDefaultCount, intSetCount, intSetLength, intDStart, SaveSiteLocationRowMaxCount, intR, intAdr As Integer
        Dim strZipStart, strZipEnd, strLastName, strLastClass As String
        Dim sCityState, sState, sZipCode As String
        Dim sRegion As String = ""
        Dim strTransit As String
        ' Clears the target-stop autocomplete list on every call, including calls where neither
        ' mode runs.
        tbxTargetStop.AutoCompleteCustomSource.Clear()
        Dim strWork1, strWork2 As String
        ' Mode -1: rate rows and site rows share the SiteLocation table. They are told apart by
        ' the category code from ReadSiteCategory: 1 marks a row that is matched and copied as a
        ' rate, and above 1 marks a site. Nothing is loaded while mCurrentSolutionID is 0.
        If intIndicator = -1 And mCurrentSolutionID <> 0 Then
            'Create instance of data set for Rates
            Dim objSiteLocationAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            Dim objSiteLocationDataTable As New Database1DataSet.SiteLocationDataTable
            ' The whole table is read once and then walked several times. Each walk counts
            ' positions from 1, so sLSZipLocID and sLSRateLevel are indexed by table order and
            ' every walk must advance its counter before any Exit For or skip test.
            objSiteLocationAdapter.Fill(objSiteLocationDataTable)
            Dim intSiteLocationRows As Integer = objSiteLocationDataTable.Count
            ' Called with selector 2 and the row count before the first scan writes sLSZipLocID by
            ' row position.
            ReDim_Preserve(2, intSiteLocationRows)

            SaveSiteLocationRowMaxCount = 0
            ' First scan. It records the last row of each kind so later scans can stop early, and
            ' it counts non-DEFAULTS category-1 rows for sizing. It also clears the slot
            ' assignment of each site row outside categories 24 to 27, so this call can assign
            ' those sites afresh. Rows in categories 24 to 27 keep whatever slot they already had.
            For Each SiteLocationDetailRow As Database1DataSet.SiteLocationRow In objSiteLocationDataTable.Rows
                SaveSiteLocationRowMaxCount = SaveSiteLocationRowMaxCount + 1
                intAdr = ReadSiteCategory(SiteLocationDetailRow.SiteCategories, "SiteCategories")
                If intAdr > 1 Then
                    If intAdr <> 24 And intAdr <> 25 And intAdr <> 26 And intAdr <> 27 Then
                        sLSZipLocID(SaveSiteLocationRowMaxCount) = 0
                        intNLtlIndex = SaveSiteLocationRowMaxCount
                    End If
                ElseIf intAdr = 1 Then
                    ' DEFAULTS rows are left out of the count here and out of the qualifying test
                    ' later, so they neither size the arrays nor produce entries.
                    If SiteLocationDetailRow.NewSiteName.Contains("DEFAULTS") = False Then
                        intLtlIndex = SaveSiteLocationRowMaxCount
                        intZipCnt = intZipCnt + 1
                    End If
                End If
            Next SiteLocationDetailRow

            ' StartRateArray becomes the number of leading filled entries: the scan stops at the
            ' first index whose RateArray(0, i) is Nothing or empty. With entries 1 to 3 filled
            ' and index 4 empty it is 3, so this call appends from slot 4. With all intmaxRates
            ' slots filled it stays intmaxRates, and every pass below is skipped.
            StartRateArray = intmaxRates
            For intSets = 1 To intmaxRates
                If String.IsNullOrEmpty(RateArray(0, intSets)) Then
                    StartRateArray = intSets - 1
                    Exit For
                End If
            Next
            ' Capacity is existing entries plus rate rows plus 1. For example, StartRateArray 3
            ' and 10 rate rows give 14. A rate row can add an entry in more than one pass, so this
            ' can be exceeded; the slot code grows the arrays again when that happens.
            intZipCnt = StartRateArray + intZipCnt + 1
            ReDim_Preserve(4, intZipCnt)

            ' intSetLength is not reset between passes, so entries from all eight passes sit one
            ' after another starting at StartRateArray + 1.
            intSetLength = 0
            ' Passes run from level 8 down to 1. A site's slot is written only while it is still
            ' 0, so sites claimed by a higher-level pass keep that entry through the lower passes.
            intProdCat = 8
            Do
                ' This guard only compares the starting count with intmaxRates. Entries added
                ' during the passes are limited separately by intmaxStops.
                If StartRateArray < intmaxRates Then
                    ' Per-pass counters. strWork and intRatesMatch are reset again for each site
                    ' inside the pass, so these values matter only for the first site compared.
                    intSetCount = 0
                    intRatesMatch = 0
                    strWork = ""
                    SaveSiteLocationRowDefaultCount = 0
                    For Each SiteLocationDetailRow As Database1DataSet.SiteLocationRow In objSiteLocationDataTable.Rows
                        SaveSiteLocationRowDefaultCount = SaveSiteLocationRowDefaultCount + 1
                        ' Rows after the last non-DEFAULTS category-1 row cannot qualify, so the
                        ' scan ends there.
                        If SaveSiteLocationRowDefaultCount > intLtlIndex Then Exit For
                        ' A rate row qualifies when it is category 1, not a DEFAULTS row, and
                        ' carries at least one usable locator. A locator is a Region that is
                        ' neither blank nor "0"; a Country, AddSiteName1, City, State or Address
                        ' longer than one character and not "0"; a ZipCode longer than one
                        ' character other than "00000" or "000"; or both an Address and Notes. The
                        ' parenthesised group makes the category and name tests apply to every
                        ' alternative.
                        If ReadSiteCategory(SiteLocationDetailRow.SiteCategories, "SiteCategories") = 1 And SiteLocationDetailRow.NewSiteName.Contains("DEFAULTS") = False AndAlso ((String.IsNullOrWhiteSpace(SiteLocationDetailRow._Region) = False And SiteLocationDetailRow._Region.Trim <> "0") Or (SiteLocationDetailRow.Country.Trim.Length > 1 And SiteLocationDetailRow.Country.Trim <> "0") Or (SiteLocationDetailRow.AddSiteName1.Trim.Length > 1 And SiteLocationDetailRow.AddSiteName1.Trim <> "0") Or (SiteLocationDetailRow.City.Trim.Length > 1 And SiteLocationDetailRow.City.Trim <> "0") Or (SiteLocationDetailRow.State.Trim.Length > 1 And SiteLocationDetailRow.State.Trim <> "0") Or (SiteLocationDetailRow.ZipCode.Trim.Length > 1 And SiteLocationDetailRow.ZipCode.Trim <> "00000" And SiteLocationDetailRow.ZipCode.Trim <> "000") Or (SiteLocationDetailRow.Address.Trim.Length > 1 And SiteLocationDetailRow.Address.Trim <> "0") Or
                            (SiteLocationDetailRow.Address.Trim.Length >= 1 And SiteLocationDetailRow.Notes.Trim.Length >= 1)) Then
                            ' Per-rate-row state is reset here and not per site. intFound,
                            ' strMatch, the zip range and intArray2Index therefore carry across
                            ' every site compared with this row in the current pass.
                            intSetCount = intSetCount + 1
                            intFound = 0
                            strMatch = ""
                            intArray2Index = 0
                            strZipStart = ""
                            strZipEnd = ""
                            strLastName = ""
                            strLastClass = ""
                            ' Blank SiteName, ZipCode and Country are written back into the
                            ' in-memory row as "0". This keeps the first-character reads below
                            ' from indexing an empty string. Those fields then compare as "0" in
                            ' this pass and in every later pass of the call.
                            If SiteLocationDetailRow.SiteName = "" Then SiteLocationDetailRow.SiteName = "0"
                            If SiteLocationDetailRow.ZipCode = "" Then SiteLocationDetailRow.ZipCode = "0"
                            If SiteLocationDetailRow.Country = "" Then SiteLocationDetailRow.Country = "0"
                            ' And binds tighter than Or, so the test reads: SiteName has a dash
                            ' and starts with a digit, or ZipCode has a dash and starts with a
                            ' digit, or the trimmed ZipCode is 10 or more characters. Otherwise
                            ' strZipStart and strZipEnd stay empty, and the range test below then
                            ' passes only for a site whose trimmed ZipCode is also empty.
                            If SiteLocationDetailRow.SiteName.Trim.Contains("-") And (SiteLocationDetailRow.SiteName.Substring(0)(0) >= "0" And SiteLocationDetailRow.SiteName.Substring(0)(0) <= "9") Or SiteLocationDetailRow.ZipCode.Trim.Contains("-") And (SiteLocationDetailRow.ZipCode.Substring(0)(0) >= "0" And SiteLocationDetailRow.ZipCode.Substring(0)(0) <= "9") Or SiteLocationDetailRow.ZipCode.Trim.Length >= 10 Then
                                ' ZoneRates returns an array read at indices 1 to 4: the lower and
                                ' upper bounds of a zip range, then a name and a class. The name
                                ' and class later label entries whose ZipCode is exactly 10
                                ' characters. strGet is declared outside this method, so each call
                                ' overwrites it.
                                strGet = ZoneRates(SiteLocationDetailRow.SiteName, SiteLocationDetailRow.ZipCode, strZipStart, strZipEnd, strLastName, strLastClass)
                                strZipStart = strGet(1)
                                strZipEnd = strGet(2)
                                strLastName = strGet(3)
                                strLastClass = strGet(4)
                            End If

                            ' Inner scan over site rows. SaveSiteLocationRowMaxCount is reused as
                            ' the site's 1-based position, which indexes sLSZipLocID, sLSRateLevel
                            ' and the assignment scan's starting point.
                            SaveSiteLocationRowMaxCount = 0
                            For Each iSiteLocationDetailRow As Database1DataSet.SiteLocationRow In objSiteLocationDataTable.Rows
                                SaveSiteLocationRowMaxCount = SaveSiteLocationRowMaxCount + 1
                                ' Only intRatesMatch and strWork are cleared per site. intFound
                                ' stays at 2 once a wildcard match occurs, and the entry check
                                ' below reads it for every later site of this rate row.
                                intRatesMatch = 0
                                strWork = ""
                                ' Sites after the last site row found by the first scan are never
                                ' compared.
                                If SaveSiteLocationRowMaxCount > intNLtlIndex Then Exit For
                                intAdr = ReadSiteCategory(iSiteLocationDetailRow.SiteCategories, "SiteCategories")
                                ' Site filter. intAdr > 1 applies to all three alternatives, and
                                ' And binds before Or within each. (a) Solution not 2, 4 or 12,
                                ' with category up to 17, 32+ when both greenfield flags are set,
                                ' 3 with ShipDirect, 32+ for solutions 7 and 8, or 33+ with
                                ' mGreenfieldRates. (b) Solution 2, 4, 8 or 12 with the same
                                ' ranges minus ShipDirect, excluding 4 and 16, while
                                ' mCurrentNumberSites ≤ intNumberUserSelectedDCs. (c) The same
                                ' with 4 and 16 allowed when mCurrentNumberSites is larger. For
                                ' example, solution 2 with category 4 passes at 5 current and 3
                                ' selected, but not at 3 current.
                                If intAdr > 1 And (mCurrentSolutionID <> 2 And mCurrentSolutionID <> 4 And mCurrentSolutionID <> 12 And (intAdr <= 17 Or (intAdr >= 32 And mGreenfield And mGreenfieldRates) Or (intAdr = 3 And ShipDirect) Or (intAdr >= 32 And (mCurrentSolutionID = 7 Or mCurrentSolutionID = 8)) Or (intAdr >= 33 And mGreenfieldRates)) Or (mCurrentSolutionID = 2 Or mCurrentSolutionID = 4 Or mCurrentSolutionID = 8 Or mCurrentSolutionID = 12) And (intAdr <= 17 Or (intAdr >= 32 And mGreenfield And mGreenfieldRates) Or (intAdr >= 33 And mGreenfieldRates)) And intAdr <> 16 And intAdr <> 4 And mCurrentNumberSites <= intNumberUserSelectedDCs Or (mCurrentSolutionID = 2 Or mCurrentSolutionID = 4 Or mCurrentSolutionID = 8 Or mCurrentSolutionID = 12) And (intAdr <= 17 Or (intAdr >= 32 And mGreenfield And mGreenfieldRates) Or (intAdr >= 33 And mGreenfieldRates)) And mCurrentNumberSites > intNumberUserSelectedDCs) Then
                                    ' Exact tests run one after another, and each passing test
                                    ' overwrites strMatch, so the last passing test decides the
                                    ' text carried forward. The rate row's SiteName is compared
                                    ' with the site's ZipCode, its zip against the ZoneRates
                                    ' range, its "City State" text, and its State when the site
                                    ' has no City.
                                    If iSiteLocationDetailRow.ZipCode.Trim = SiteLocationDetailRow.SiteName.Trim Then intFound = 1 : intRatesMatch = 1 : strMatch = iSiteLocationDetailRow.ZipCode.Trim
                                    If iSiteLocationDetailRow.ZipCode.Trim >= strZipStart And iSiteLocationDetailRow.ZipCode.Trim <= strZipEnd Then intFound = 1 : intRatesMatch = 1 : strMatch = iSiteLocationDetailRow.ZipCode.Trim
                                    If (iSiteLocationDetailRow.City.Trim & " " & iSiteLocationDetailRow.State.Trim) = SiteLocationDetailRow.SiteName.Trim Then intFound = 1 : intRatesMatch = 1 : strMatch = iSiteLocationDetailRow.City.Trim & " " & iSiteLocationDetailRow.State.Trim
                                    If iSiteLocationDetailRow.State.Trim = SiteLocationDetailRow.SiteName.Trim And (iSiteLocationDetailRow.City.Trim = "" Or iSiteLocationDetailRow.City.Trim = "0") Then intFound = 1 : intRatesMatch = 1 : strMatch = iSiteLocationDetailRow.State.Trim
                                    ' The exact name test comes next, then two wildcard forms. Any
                                    ' '*' makes the text before the trailing asterisks a prefix,
                                    ' so "Ware*" matches "Warehouse 2". A leading '*' makes the
                                    ' rest a substring, so "*house" matches "Warehouse 2". A bare
                                    ' "*" is excluded from both forms.
                                    If iSiteLocationDetailRow.SiteName.Trim = SiteLocationDetailRow.SiteName.Trim Then intFound = 1 : intRatesMatch = 1 : strMatch = iSiteLocationDetailRow.SiteName.Trim
                                    If SiteLocationDetailRow.SiteName.Contains("*") And SiteLocationDetailRow.SiteName.Trim <> "*" Then If iSiteLocationDetailRow.SiteName.Trim.StartsWith(SiteLocationDetailRow.SiteName.Trim.TrimEnd("*"c)) Then intFound = 1 : intRatesMatch = 1 : strMatch = iSiteLocationDetailRow.SiteName.Trim
                                    If SiteLocationDetailRow.SiteName(0) = "*" And SiteLocationDetailRow.SiteName.Trim <> "*" Then If iSiteLocationDetailRow.SiteName.Trim.Contains(SiteLocationDetailRow.SiteName.Substring(1)) Then intFound = 1 : intRatesMatch = 1 : strMatch = iSiteLocationDetailRow.SiteName.Trim
                                    ' "all" in any case, or a lone "*", matches every site that
                                    ' passed the filter and sets intFound to 2. strMatch is set to
                                    ' this site's own name, so the assignment scan looks for sites
                                    ' with the same name.
                                    If SiteLocationDetailRow.SiteName.Trim.ToLower = "all" Or SiteLocationDetailRow.SiteName.Trim = "*" Then intFound = 2 : intRatesMatch = 1 : strMatch = iSiteLocationDetailRow.SiteName.Trim
                                    ' Case-insensitive fallback. It is tried only when
                                    ' sMatchCaseOn is off and no exact test above passed. sZipCode
                                    ' holds the site's SiteName in lower case, not its zip.
                                    If sMatchCaseOn = False And intRatesMatch = 0 Then
                                        sCityState = iSiteLocationDetailRow.City.Trim.ToLower
                                        sState = iSiteLocationDetailRow.State.Trim.ToLower
                                        sZipCode = iSiteLocationDetailRow.SiteName.Trim.ToLower
                                        sRegion = iSiteLocationDetailRow._Region.Trim.ToLower
                                        If sCityState & " " & sState = SiteLocationDetailRow.SiteName.Trim.ToLower Then intFound = 1 : intRatesMatch = 1 : strMatch = sCityState & " " & sState
                                        If sState = SiteLocationDetailRow.SiteName.Trim.ToLower And (sCityState = "" Or sCityState = "0") Then intFound = 1 : intRatesMatch = 1 : strMatch = sState
                                        ' Unlike the exact tests, the fallback matches on State
                                        ' whether or not the site has a City. For example, rate
                                        ' name "tx" matches a site with City "Austin" and State
                                        ' "TX" here, but not in the exact State test.
                                        If sState = SiteLocationDetailRow.SiteName.Trim.ToLower And (sCityState <> "" And sCityState <> "0") Then intFound = 1 : intRatesMatch = 1 : strMatch = sState
                                        ' The fallback keeps the prefix wildcard but, unlike the
                                        ' exact tests, compares it against the lower-cased site
                                        ' name.
                                        If sZipCode = SiteLocationDetailRow.SiteName.Trim.ToLower Then intFound = 1 : intRatesMatch = 1 : strMatch = sZipCode
                                        If SiteLocationDetailRow.SiteName(0) = "*" And SiteLocationDetailRow.SiteName <> "*" Then If sZipCode.Contains(SiteLocationDetailRow.SiteName.Substring(1).ToLower) Then intFound = 1 : intRatesMatch = 1 : strMatch = sZipCode
                                        If SiteLocationDetailRow.SiteName.ToLower.Contains("*") And SiteLocationDetailRow.SiteName.Trim <> "*" Then If sZipCode.StartsWith(SiteLocationDetailRow.SiteName.Trim.ToLower.TrimEnd("*"c)) Then intFound = 1 : intRatesMatch = 1 : strMatch = sZipCode
                                        ' Setting strMatch to "ALL" sends the assignment scan
                                        ' below into its catch-all branch, which assigns every
                                        ' remaining filtered site that has no slot yet.
                                        If SiteLocationDetailRow.SiteName.Trim.ToLower = "all" Or SiteLocationDetailRow.SiteName.Trim = "*" Then intFound = 2 : intRatesMatch = 1 : strMatch = "ALL"
                                    End If
                                    If IsNothing(sRegion) Then sRegion = ""
                                    ' A rate row with no Region, ZipCode, City or State, but with
                                    ' an Address and Notes other than "0", is a catch-all
                                    ' (intFound 2). It applies to any site whose sLSZipLocID is
                                    ' still 0. strMatch is left as it was.
                                    If (SiteLocationDetailRow._Region.Trim = "" Or SiteLocationDetailRow._Region.Trim = "0") And (SiteLocationDetailRow.ZipCode.Trim = "" Or SiteLocationDetailRow.ZipCode = "00000" Or SiteLocationDetailRow.ZipCode = "000" Or SiteLocationDetailRow.ZipCode = "0") And (SiteLocationDetailRow.City.Trim = "" Or SiteLocationDetailRow.City.Trim = "0") And (SiteLocationDetailRow.State.Trim = "" Or SiteLocationDetailRow.State.Trim = "0") And SiteLocationDetailRow.Address.Trim <> "" And SiteLocationDetailRow.Notes.Trim <> "" And SiteLocationDetailRow.Notes.Trim <> "0" And sLSZipLocID(SaveSiteLocationRowMaxCount) = 0 Then intFound = 2 : intRatesMatch = 1
                                    ' Region tests run even when an earlier test already matched,
                                    ' so a Region match can overwrite strMatch. They are exact
                                    ' when sMatchCaseOn is set and case-insensitive otherwise,
                                    ' with the same trailing-'*' prefix form.
                                    If sMatchCaseOn = True Then
                                        If iSiteLocationDetailRow._Region.Trim = SiteLocationDetailRow.SiteName.Trim Then intFound = 1 : intRatesMatch = 1 : strMatch = iSiteLocationDetailRow._Region.Trim
                                        If SiteLocationDetailRow.SiteName.Contains("*") Then If iSiteLocationDetailRow._Region.StartsWith(SiteLocationDetailRow.SiteName.Trim.TrimEnd("*"c)) And SiteLocationDetailRow.SiteName.Trim <> "*" Then intFound = 1 : intRatesMatch = 1 : strMatch = iSiteLocationDetailRow._Region
                                    Else
                                        If iSiteLocationDetailRow._Region.Trim.ToLower = SiteLocationDetailRow.SiteName.Trim.ToLower Then intFound = 1 : intRatesMatch = 1 : strMatch = iSiteLocationDetailRow._Region.Trim
                                        If SiteLocationDetailRow.SiteName.Contains("*") Then If iSiteLocationDetailRow._Region.Trim.ToLower.StartsWith(SiteLocationDetailRow.SiteName.Trim.ToLower.TrimEnd("*"c)) And SiteLocationDetailRow.SiteName.Trim <> "*" Then intFound = 1 : intRatesMatch = 1 : strMatch = iSiteLocationDetailRow._Region
                                    End If

                                    ' A match alone adds nothing: the rate row's own field pattern
                                    ' must also fit the level of the current pass. Each fitting
                                    ' test sets intRatesMatch to that level and raises this site's
                                    ' sLSRateLevel to it if lower. The array therefore ends with
                                    ' the highest level any matching rate row reached for the
                                    ' site.
                                    If intRatesMatch = 1 Then
                                        intRatesMatch = 0
                                        ' Level 8: the rate row names a City other than "0", "*"
                                        ' or "all" with no State, or it has an AddSiteName1 that
                                        ' is neither blank nor "0".
                                        If intProdCat = 8 Then
                                            If String.IsNullOrWhiteSpace(SiteLocationDetailRow.City) = False And SiteLocationDetailRow.City.Trim <> "0" And SiteLocationDetailRow.City.Trim <> "*" And SiteLocationDetailRow.City.ToLower.Trim <> "all" And (String.IsNullOrWhiteSpace(SiteLocationDetailRow.State) Or SiteLocationDetailRow.State.Trim = "" Or SiteLocationDetailRow.State.Trim = "0") And intProdCat = 8 Then
                                                If sLSRateLevel(SaveSiteLocationRowMaxCount) < 8 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 8
                                                intRatesMatch = intProdCat
                                            End If
                                            If String.IsNullOrWhiteSpace(SiteLocationDetailRow.AddSiteName1) = False And SiteLocationDetailRow.AddSiteName1.Trim <> "0" And intProdCat = 8 Then
                                                If sLSRateLevel(SaveSiteLocationRowMaxCount) < 8 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 8
                                                intRatesMatch = intProdCat
                                            End If
                                        End If
                                        ' Level 7 applies to rows whose NewSiteName lacks "LTL"
                                        ' (case-sensitive). It needs a Region or City of "*" or
                                        ' "all" together with an Address that is blank or "0".
                                        If intProdCat = 7 AndAlso SiteLocationDetailRow.NewSiteName.Trim().Contains("LTL") = False Then
                                            If (SiteLocationDetailRow._Region.Trim = "*" Or SiteLocationDetailRow._Region.Trim.ToLower = "all") And (SiteLocationDetailRow.Address.Trim = "0" Or String.IsNullOrWhiteSpace(SiteLocationDetailRow.Address)) And intProdCat = 7 Then
                                                If sLSRateLevel(SaveSiteLocationRowMaxCount) < 7 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 7
                                                intRatesMatch = intProdCat
                                            End If
                                            If (SiteLocationDetailRow.City.Trim = "*" Or SiteLocationDetailRow.City.Trim.ToLower = "all") And (SiteLocationDetailRow.Address.Trim = "0" Or String.IsNullOrWhiteSpace(SiteLocationDetailRow.Address)) And intProdCat = 7 Then
                                                If sLSRateLevel(SaveSiteLocationRowMaxCount) < 7 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 7
                                                intRatesMatch = intProdCat
                                            End If
                                        End If

                                        ' Level 6: a City longer than one character that is not a
                                        ' wildcard, together with a State. Alternatively, a
                                        ' ZipCode of 2 to 10 characters other than "00000" and
                                        ' "000".
                                        If intProdCat = 6 Then
                                            If SiteLocationDetailRow.City.Trim.Length > 1 And SiteLocationDetailRow.City.Trim <> "0" And SiteLocationDetailRow.City.Trim <> "*" And SiteLocationDetailRow.City.Trim.ToLower <> "all" And (String.IsNullOrWhiteSpace(SiteLocationDetailRow.State) = False And SiteLocationDetailRow.State.Trim <> "" And SiteLocationDetailRow.State.Trim <> "0") And intProdCat = 6 Then
                                                If sLSRateLevel(SaveSiteLocationRowMaxCount) < 6 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 6
                                                intRatesMatch = intProdCat
                                            End If
                                            ' For LTL rows the ZipCode must also not be "all" or
                                            ' "*". A non-LTL row with ZipCode "all" still fits
                                            ' level 6 because "all" is three characters long.
                                            If SiteLocationDetailRow.ZipCode.Trim.Length > 1 And SiteLocationDetailRow.ZipCode.Trim.Length <= 10 And SiteLocationDetailRow.ZipCode.Trim <> "00000" And SiteLocationDetailRow.ZipCode.Trim <> "000" And intProdCat = 6 Then
                                                If SiteLocationDetailRow.NewSiteName.Trim().Contains("LTL") Then
                                                    If SiteLocationDetailRow.ZipCode.Trim.ToLower <> "all" And SiteLocationDetailRow.ZipCode.Trim <> "*" Then
                                                        If sLSRateLevel(SaveSiteLocationRowMaxCount) < 6 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 6
                                                        intRatesMatch = intProdCat
                                                    End If
                                                Else
                                                    If sLSRateLevel(SaveSiteLocationRowMaxCount) < 6 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 6
                                                    intRatesMatch = intProdCat
                                                End If
                                            End If
                                        End If

                                        ' Level 5: a State longer than one character with no City.
                                        ' Alternatively, an Address other than "0" combined with
                                        ' either a Region on a non-LTL row or no Region at all
                                        ' ("0" counts as none).
                                        If intProdCat = 5 Then
                                            If SiteLocationDetailRow.State.Trim.Length > 1 And SiteLocationDetailRow.State.Trim <> "0" And (String.IsNullOrWhiteSpace(SiteLocationDetailRow.City) Or SiteLocationDetailRow.City.Trim = "0" Or SiteLocationDetailRow.City = "") And intProdCat = 5 Then
                                                If sLSRateLevel(SaveSiteLocationRowMaxCount) < 5 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 5
                                                intRatesMatch = intProdCat
                                            End If
                                            If SiteLocationDetailRow.Address.Trim <> "0" And SiteLocationDetailRow.Address.Trim.Length >= 1 Then
                                                If String.IsNullOrWhiteSpace(SiteLocationDetailRow._Region) = False And SiteLocationDetailRow.NewSiteName.Trim().Contains("LTL") = False And intProdCat = 5 Then
                                                    If sLSRateLevel(SaveSiteLocationRowMaxCount) < 5 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 5
                                                    intRatesMatch = intProdCat
                                                ElseIf (String.IsNullOrWhiteSpace(SiteLocationDetailRow._Region) Or SiteLocationDetailRow._Region.Trim = "0" Or SiteLocationDetailRow._Region.Trim = "") And intProdCat = 5 Then
                                                    If sLSRateLevel(SaveSiteLocationRowMaxCount) < 5 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 5
                                                    intRatesMatch = intProdCat
                                                End If
                                            End If
                                        End If

                                        ' Level 4 applies to non-LTL rows only. The first test
                                        ' wants a specific Region (not "all" or "*") with Address,
                                        ' ZipCode, City and State all blank or zero. The second
                                        ' accepts any non-blank Region, wildcards included,
                                        ' provided the Address is blank or "0".
                                        If intProdCat = 4 Then
                                            If String.IsNullOrWhiteSpace(SiteLocationDetailRow._Region) = False And SiteLocationDetailRow.NewSiteName.Trim().Contains("LTL") = False And (SiteLocationDetailRow.Address.Trim() = "0" Or String.IsNullOrWhiteSpace(SiteLocationDetailRow.Address)) And (String.IsNullOrWhiteSpace(SiteLocationDetailRow.ZipCode) Or SiteLocationDetailRow.ZipCode.Trim = "00000" Or SiteLocationDetailRow.ZipCode.Trim = "000" Or SiteLocationDetailRow.ZipCode.Trim = "0") And (SiteLocationDetailRow._Region.Trim.ToLower <> "all" And SiteLocationDetailRow._Region.Trim <> "*") And (String.IsNullOrWhiteSpace(SiteLocationDetailRow.City) Or SiteLocationDetailRow.City.Trim = "0") And (String.IsNullOrWhiteSpace(SiteLocationDetailRow.State) Or SiteLocationDetailRow.State.Trim = "0") And intProdCat = 4 Then
                                                If sLSRateLevel(SaveSiteLocationRowMaxCount) < 4 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 4
                                                intRatesMatch = intProdCat
                                            End If
                                            If (SiteLocationDetailRow.Address.Trim = "0" Or String.IsNullOrWhiteSpace(SiteLocationDetailRow.Address)) AndAlso (String.IsNullOrWhiteSpace(SiteLocationDetailRow._Region) = False And SiteLocationDetailRow.NewSiteName.Trim().Contains("LTL") = False And intProdCat = 4) Then
                                                If sLSRateLevel(SaveSiteLocationRowMaxCount) < 4 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 4
                                                intRatesMatch = intProdCat
                                            End If
                                        End If

                                        'Set last level of priorities as LTL sales prospects (City by State, All by City)
                                        If intProdCat = 1 Then
                                            ' For LTL rows, a Region, ZipCode or City of "*" or
                                            ' "all" fits level 1. So does a Country made of two
                                            ' numbers joined by a dash, such as "10-20". Non-LTL
                                            ' rows fit when they have a City and no Address.
                                            If SiteLocationDetailRow.NewSiteName.Trim().Contains("LTL") Then
                                                If (SiteLocationDetailRow._Region.Trim = "*" Or SiteLocationDetailRow._Region.Trim.ToLower = "all") And intProdCat = 1 Then
                                                    If sLSRateLevel(SaveSiteLocationRowMaxCount) < 1 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 1
                                                    intRatesMatch = intProdCat
                                                End If
                                                If (SiteLocationDetailRow.ZipCode.Trim = "*" Or SiteLocationDetailRow.ZipCode.Trim.ToLower = "all") And intProdCat = 1 Then
                                                    If sLSRateLevel(SaveSiteLocationRowMaxCount) < 1 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 1
                                                    intRatesMatch = intProdCat
                                                End If
                                                If (SiteLocationDetailRow.City.Trim = "*" Or SiteLocationDetailRow.City.Trim.ToLower = "all") And intProdCat = 1 Then
                                                    If sLSRateLevel(SaveSiteLocationRowMaxCount) < 1 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 1
                                                    intRatesMatch = intProdCat
                                                End If
                                                ' The dash test comes before AndAlso, so the split
                                                ' into left and right numbers only runs on a Country
                                                ' that contains a dash.
                                                If SiteLocationDetailRow.Country.Trim <> "" And SiteLocationDetailRow.Country.Trim <> "*" And SiteLocationDetailRow.Country.Trim <> "0" And SiteLocationDetailRow.Country.Contains("-") And intProdCat = 1 AndAlso (IsNumeric(SiteLocationDetailRow.Country.Remove(SiteLocationDetailRow.Country.IndexOf("-"))) And IsNumeric(SiteLocationDetailRow.Country.Substring(SiteLocationDetailRow.Country.IndexOf("-") + 1))) Then
                                                    If sLSRateLevel(SaveSiteLocationRowMaxCount) < 1 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 1
                                                    intRatesMatch = intProdCat
                                                End If
                                            ElseIf String.IsNullOrWhiteSpace(SiteLocationDetailRow.City) = False And (SiteLocationDetailRow.Address.Trim = "0" Or String.IsNullOrWhiteSpace(SiteLocationDetailRow.Address)) And intProdCat = 1 Then
                                                If sLSRateLevel(SaveSiteLocationRowMaxCount) < 1 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 1
                                                intRatesMatch = intProdCat
                                            End If
                                        End If
                                    End If
                                End If
                                ' The outer test also lets sites in under a wildcard (intFound 2)
                                ' so that strWork is set. The inner test adds an entry only when
                                ' the level fitted at this site and the slot count is below
                                ' intmaxStops. No test sets intRatesMatch in the passes for levels
                                ' 3 and 2, so those passes add nothing in this mode.
                                If intRatesMatch = intProdCat Or intFound = 2 Then
                                    strWork = strMatch
                                    If intFound <> 0 And StartRateArray + intSetLength < intmaxStops And intRatesMatch = intProdCat Then
                                        ' intArray2Index limits each rate row to one slot per
                                        ' pass. It is cleared for every rate row and set after the
                                        ' first entry. Further matching sites rewrite that same
                                        ' slot with the same row's data and only add site
                                        ' assignments. A row that fits several levels gets one
                                        ' slot in each of those passes.
                                        If intArray2Index = 0 Then
                                            intSetLength = intSetLength + 1
                                        End If
                                        ' Assignment scan. It gives the current slot to this site
                                        ' and to later sites (earlier sites were handled when they
                                        ' were current) whose fields equal strWork.
                                        intR = 0
                                        For Each tSiteLocationDetailRow As Database1DataSet.SiteLocationRow In objSiteLocationDataTable.Rows
                                            intR = intR + 1
                                            intAdr = ReadSiteCategory(tSiteLocationDetailRow.SiteCategories, "SiteCategories")
                                            ' This filter is looser than the matching filter. It
                                            ' checks only the category ranges and ShipDirect and
                                            ' greenfield flags, with no solution or site-count
                                            ' conditions.
                                            If intR >= SaveSiteLocationRowMaxCount And intAdr > 1 And (intAdr <= 17 Or (intAdr = 3 And ShipDirect) Or (intAdr >= 32 And mGreenfield And mGreenfieldRates) Or (intAdr >= 33 And mGreenfieldRates)) Then
                                                ' Compared fields are Country, SiteName, ZipCode,
                                                ' Region, "City State", State, and the ZoneRates zip
                                                ' range. The Region comparison trims only strWork.
                                                If sMatchCaseOn And (strWork.Trim = tSiteLocationDetailRow.Country.Trim Or strWork.Trim = tSiteLocationDetailRow.SiteName.Trim Or strWork.Trim = tSiteLocationDetailRow.ZipCode.Trim Or strWork.Trim = tSiteLocationDetailRow._Region Or strWork.Trim = tSiteLocationDetailRow.City.Trim & " " & tSiteLocationDetailRow.State.Trim Or strWork.Trim = tSiteLocationDetailRow.State.Trim Or (tSiteLocationDetailRow.ZipCode.Trim >= strZipStart And tSiteLocationDetailRow.ZipCode.Trim <= strZipEnd)) Then
                                                    ' A site keeps the first slot it receives. Because
                                                    ' passes run from 8 down, a site matched at several
                                                    ' levels stays with its highest-level entry.
                                                    If sLSZipLocID(intR) = 0 Then
                                                        sLSZipLocID(intR) = StartRateArray + intSetLength
                                                    End If
                                                    ' An assignment is printed only when mDiagnostics is
                                                    ' on and dSiteName either equals this rate row's
                                                    ' name or contains the spacer text left by the
                                                    ' previous diagnostic line.
                                                    If mDiagnostics And dSiteName <> "" Then
                                                        If (dSiteName.Contains(strSpacer.Trim) And strSpacer <> "" Or dSiteName = SiteLocationDetailRow.SiteName.Trim) And dSiteName <> "" Then
                                                            ' The rate name is cut to 35 characters or padded to
                                                            ' 35 so the columns of the diagnostic list line up.
                                                            If SiteLocationDetailRow.SiteName.Trim.Length > 35 Then
                                                                strSpacer = SiteLocationDetailRow.SiteName.Trim.Remove(35)
                                                            Else
                                                                strSpacer = SiteLocationDetailRow.SiteName.Trim.PadRight(35)
                                                            End If
                                                            If String.IsNullOrEmpty(SiteLocationDetailRow.NewSiteName) Then
                                                                strIName = "Road"
                                                            Else
                                                                strIName = SiteLocationDetailRow.NewSiteName.Trim
                                                            End If
                                                            lbxDiagnostics.Items.Add("Set ... ".PadRight(10) + strSpacer.Trim.PadRight(30) + "   " + strDistType.Trim.PadRight(30) + "   " + strIName.PadLeft(8) + "   " + sRatesMatch.ToString + "   " + sLSZipLocID(intR).ToString.PadLeft(5) + "  " + intR.ToString)
                                                        End If
                                                    End If
                                                ElseIf Not sMatchCaseOn And (strWork.ToLower.Trim = tSiteLocationDetailRow.Country.ToLower.Trim Or strWork.ToLower.Trim = tSiteLocationDetailRow.SiteName.ToLower.Trim Or strWork.Trim = tSiteLocationDetailRow.ZipCode.Trim Or strWork.ToLower.Trim = tSiteLocationDetailRow._Region.ToLower.Trim Or strWork.ToLower.Trim = tSiteLocationDetailRow.City.ToLower.Trim & " " & tSiteLocationDetailRow.State.ToLower.Trim Or strWork.ToLower.Trim = tSiteLocationDetailRow.State.ToLower.Trim Or (tSiteLocationDetailRow.ZipCode.Trim >= strZipStart And tSiteLocationDetailRow.ZipCode.Trim <= strZipEnd)) Then
                                                    If sLSZipLocID(intR) = 0 Then
                                                        sLSZipLocID(intR) = StartRateArray + intSetLength
                                                    End If
                                                    If mDiagnostics And dSiteName <> "" Then
                                                        If (dSiteName.Contains(strSpacer.Trim) And strSpacer <> "" Or dSiteName = SiteLocationDetailRow.SiteName.Trim) And dSiteName <> "" Then
                                                            If SiteLocationDetailRow.SiteName.Trim.Length > 35 Then
                                                                strSpacer = SiteLocationDetailRow.SiteName.Trim.Remove(35)
                                                            Else
                                                                strSpacer = SiteLocationDetailRow.SiteName.Trim.PadRight(35)
                                                            End If
                                                            If String.IsNullOrEmpty(SiteLocationDetailRow.NewSiteName) Then
                                                                strIName = "Road"
                                                            Else
                                                                strIName = SiteLocationDetailRow.NewSiteName.Trim
                                                            End If
                                                            lbxDiagnostics.Items.Add("Set ... ".PadRight(10) + strSpacer.Trim.PadRight(30) + "   " + strDistType.Trim.PadRight(30) + "   " + strIName.PadLeft(8) + "   " + sRatesMatch.ToString + "   " + sLSZipLocID(intR).ToString.PadLeft(5) + "  " + intR.ToString)
                                                        End If
                                                    End If
                                                ElseIf strWork.Trim.ToLower = "all" Or strWork.Trim = "*" Then
                                                    If sLSZipLocID(intR) = 0 Then sLSZipLocID(intR) = StartRateArray + intSetLength
                                                    If mDiagnostics And dSiteName <> "" Then
                                                        If (dSiteName.Contains(strSpacer.Trim) And strSpacer <> "" Or dSiteName = SiteLocationDetailRow.SiteName.Trim) And dSiteName <> "" Then
                                                            If SiteLocationDetailRow.SiteName.Trim.Length > 35 Then
                                                                strSpacer = SiteLocationDetailRow.SiteName.Trim.Remove(35)
                                                            Else
                                                                strSpacer = SiteLocationDetailRow.SiteName.Trim.PadRight(35)
                                                            End If
                                                            If String.IsNullOrEmpty(SiteLocationDetailRow.NewSiteName) Then
                                                                strIName = "Road"
                                                            Else
                                                                strIName = SiteLocationDetailRow.NewSiteName.Trim
                                                            End If
                                                            lbxDiagnostics.Items.Add("Set ... ".PadRight(10) + strSpacer.Trim.PadRight(30) + "   " + strDistType.Trim.PadRight(30) + "   " + strIName.PadLeft(8) + "   " + sRatesMatch.ToString + "   " + sLSZipLocID(intR).ToString.PadLeft(5) + "  " + intR.ToString)
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next tSiteLocationDetailRow
                                        ' ReDim_Preserve with selector 4 grows the rate arrays
                                        ' once a slot passes the capacity computed before the
                                        ' passes.
                                        If StartRateArray + intSetLength > intZipCnt Then
                                            ReDim_Preserve(4, StartRateArray + intSetLength)
                                        End If
                                        ' RateArray layout in this mode: column 0 is the rate
                                        ' SiteName, 1 a label for the row's locator, 2 the
                                        ' Address, 3 NewSiteName or "Road", 4 the Country. Column
                                        ' 1 starts empty and the tests below overwrite it in
                                        ' order, so the last test that applies sets the label.
                                        RateArray(0, StartRateArray + intSetLength) = SiteLocationDetailRow.SiteName
                                        RateArray(4, StartRateArray + intSetLength) = SiteLocationDetailRow.Country
                                        RateArray(1, StartRateArray + intSetLength) = ""
                                        ' A City with no State labels the entry and raises
                                        ' sRatesMatch to 8. In a single-line If, every
                                        ' colon-joined statement belongs to Then, so lastMaxRate
                                        ' moves only when sRatesMatch is actually raised.
                                        If String.IsNullOrWhiteSpace(SiteLocationDetailRow.City) = False And SiteLocationDetailRow.City.Trim <> "0" And SiteLocationDetailRow.City.Trim <> "*" And SiteLocationDetailRow.City.Trim.ToLower <> "all" And (String.IsNullOrWhiteSpace(SiteLocationDetailRow.State) Or SiteLocationDetailRow.State.Trim = "" Or SiteLocationDetailRow.State.Trim = "0") Then
                                            RateArray(1, StartRateArray + intSetLength) = SiteLocationDetailRow.City.Trim : If sRatesMatch < 8 And maxMatch Then sRatesMatch = 8 : lastMaxRate = StartRateArray + intSetLength
                                        End If
                                        ' AddSiteName1 overrides a City-only label and also counts
                                        ' as level 8.
                                        If String.IsNullOrWhiteSpace(SiteLocationDetailRow.AddSiteName1) = False And SiteLocationDetailRow.AddSiteName1.Trim <> "0" Then
                                            RateArray(1, StartRateArray + intSetLength) = SiteLocationDetailRow.AddSiteName1.Trim : If sRatesMatch < 8 And maxMatch Then sRatesMatch = 8 : lastMaxRate = StartRateArray + intSetLength
                                        End If
                                        ' On a non-LTL row with no Address, a wildcard Region or
                                        ' City becomes the label and raises sRatesMatch to 7.
                                        If SiteLocationDetailRow.NewSiteName.Trim().Contains("LTL") = False Then
                                            If (SiteLocationDetailRow._Region.Trim = "*" Or SiteLocationDetailRow._Region.Trim.ToLower = "all") And (SiteLocationDetailRow.Address.Trim = "" Or SiteLocationDetailRow.Address.Trim = "0" Or String.IsNullOrWhiteSpace(SiteLocationDetailRow.Address)) Then
                                                RateArray(1, StartRateArray + intSetLength) = SiteLocationDetailRow._Region.Trim : If sRatesMatch < 7 And maxMatch Then sRatesMatch = 7 : lastMaxRate = StartRateArray + intSetLength
                                            End If
                                            If (SiteLocationDetailRow.City.Trim = "*" Or SiteLocationDetailRow.City.Trim.ToLower = "all") And (SiteLocationDetailRow.Address.Trim = "" Or SiteLocationDetailRow.Address.Trim = "0" Or String.IsNullOrWhiteSpace(SiteLocationDetailRow.Address)) Then
                                                RateArray(1, StartRateArray + intSetLength) = SiteLocationDetailRow.City.Trim : If sRatesMatch < 7 And maxMatch Then sRatesMatch = 7 : lastMaxRate = StartRateArray + intSetLength
                                            End If
                                        End If

                                        ' A City with a State gives the "City State" label; a
                                        ' valid ZipCode then overrides it. For example, City
                                        ' "Reno", State "NV" and ZipCode "89501" first give "Reno
                                        ' NV", then "89501".
                                        If SiteLocationDetailRow.City.Trim.Length > 1 And SiteLocationDetailRow.City.Trim <> "0" And SiteLocationDetailRow.City.Trim <> "*" And SiteLocationDetailRow.City.Trim.ToLower <> "all" And String.IsNullOrWhiteSpace(SiteLocationDetailRow.State) = False And SiteLocationDetailRow.State.Trim <> "0" Then
                                            RateArray(1, StartRateArray + intSetLength) = SiteLocationDetailRow.City.Trim & " " & SiteLocationDetailRow.State.Trim : If sRatesMatch < 6 And maxMatch Then sRatesMatch = 6
                                        End If

                                        ' A ZipCode of 2 to 10 characters raises sRatesMatch to 6
                                        ' but does not move lastMaxRate.
                                        If SiteLocationDetailRow.ZipCode.Trim.Length > 1 And SiteLocationDetailRow.ZipCode.Trim.Length <= 10 And SiteLocationDetailRow.ZipCode.Trim <> "00000" And SiteLocationDetailRow.ZipCode.Trim <> "000" And SiteLocationDetailRow.ZipCode.Trim <> "0" Then
                                            If sRatesMatch < 6 And maxMatch Then sRatesMatch = 6
                                            ' A zip shorter than 10 characters becomes the label.
                                            ' One of exactly 10 characters stays as is unless
                                            ' ZoneRates supplied a name or class, in which case
                                            ' the label is name and class joined by '-'.
                                            If SiteLocationDetailRow.ZipCode.Trim.Length < 10 Then
                                                RateArray(1, StartRateArray + intSetLength) = SiteLocationDetailRow.ZipCode.Trim
                                            ElseIf SiteLocationDetailRow.ZipCode.Trim.Length = 10 Then
                                                If strLastName.Trim = "" And strLastClass.Trim = "" Then
                                                    RateArray(1, StartRateArray + intSetLength) = SiteLocationDetailRow.ZipCode.Trim
                                                Else
                                                    RateArray(1, StartRateArray + intSetLength) = strLastName.Trim & "-" & strLastClass.Trim
                                                End If
                                            End If
                                        End If
                                        ' A non-LTL row with an Address but no Region clears the
                                        ' label and raises sRatesMatch to 5. The Mileage step
                                        ' further down refills an empty label.
                                        If SiteLocationDetailRow.NewSiteName.Trim().Contains("LTL") = False And (SiteLocationDetailRow._Region.Trim = "" Or String.IsNullOrEmpty(SiteLocationDetailRow._Region)) And (SiteLocationDetailRow.Address.Trim <> "0" And String.IsNullOrWhiteSpace(SiteLocationDetailRow.Address) = False) Then
                                            RateArray(1, StartRateArray + intSetLength) = "" : If sRatesMatch < 5 And maxMatch Then sRatesMatch = 5 : lastMaxRate = StartRateArray + intSetLength
                                        End If
                                        ' A State with no City gives the State label at level 5.
                                        If SiteLocationDetailRow.State.Trim.Length > 1 And SiteLocationDetailRow.State.Trim <> "0" And (String.IsNullOrWhiteSpace(SiteLocationDetailRow.City) Or SiteLocationDetailRow.City = "" Or SiteLocationDetailRow.City.Trim = "0") Then
                                            RateArray(1, StartRateArray + intSetLength) = SiteLocationDetailRow.State.Trim : If sRatesMatch < 5 And maxMatch Then sRatesMatch = 5
                                        End If
                                        ' On a non-LTL row with no ZipCode, a Region other than
                                        ' "0" becomes the label. sRatesMatch rises to 4 when there
                                        ' is no Address and to 5 when there is one.
                                        If String.IsNullOrWhiteSpace(SiteLocationDetailRow._Region) = False And SiteLocationDetailRow._Region.Trim <> "0" And SiteLocationDetailRow.NewSiteName.Trim().Contains("LTL") = False And (String.IsNullOrWhiteSpace(SiteLocationDetailRow.ZipCode) Or SiteLocationDetailRow.ZipCode.Trim = "00000" Or SiteLocationDetailRow.ZipCode.Trim = "000" Or SiteLocationDetailRow.ZipCode.Trim = "0") Then
                                            If SiteLocationDetailRow.Address.Trim = "0" Or String.IsNullOrWhiteSpace(SiteLocationDetailRow.Address) Then
                                                RateArray(1, StartRateArray + intSetLength) = SiteLocationDetailRow._Region.Trim : If sRatesMatch < 4 And maxMatch Then sRatesMatch = 4
                                            ElseIf SiteLocationDetailRow.Address.Trim <> "0" Or String.IsNullOrWhiteSpace(SiteLocationDetailRow.Address) = False Then
                                                RateArray(1, StartRateArray + intSetLength) = SiteLocationDetailRow._Region.Trim : If sRatesMatch < 5 And maxMatch Then sRatesMatch = 5
                                            End If
                                        End If
                                        ' LTL rows: a wildcard Region or City becomes the label at
                                        ' level 1. The City label is the same whether or not an
                                        ' Address is present.
                                        If SiteLocationDetailRow.NewSiteName.Trim().Contains("LTL") Then
                                            If (SiteLocationDetailRow._Region.Trim = "*" Or SiteLocationDetailRow._Region.Trim.ToLower = "all") And (SiteLocationDetailRow.Address.Trim = "0" Or String.IsNullOrWhiteSpace(SiteLocationDetailRow.Address)) Then
                                                RateArray(1, StartRateArray + intSetLength) = SiteLocationDetailRow._Region.Trim : If sRatesMatch < 1 And maxMatch Then sRatesMatch = 1
                                            End If
                                            If SiteLocationDetailRow.City.Trim = "*" Or SiteLocationDetailRow.City.Trim.ToLower = "all" Then
                                                If SiteLocationDetailRow.Address.Trim = "0" Or String.IsNullOrWhiteSpace(SiteLocationDetailRow.Address) Then
                                                    RateArray(1, StartRateArray + intSetLength) = SiteLocationDetailRow.City.Trim : If sRatesMatch < 1 And maxMatch Then sRatesMatch = 1
                                                Else
                                                    RateArray(1, StartRateArray + intSetLength) = SiteLocationDetailRow.City.Trim : If sRatesMatch < 1 And maxMatch Then sRatesMatch = 1
                                                End If
                                            End If
                                            ' A numeric Region on an LTL row is stored as
                                            ' Rates(0). A blank or non-numeric Region stores 0.0.
                                            If String.IsNullOrEmpty(SiteLocationDetailRow._Region.Trim) Then Rates(0, StartRateArray + intSetLength) = 0.0 Else If IsNumeric(SiteLocationDetailRow._Region) Then Rates(0, StartRateArray + intSetLength) = SiteLocationDetailRow._Region Else Rates(0, StartRateArray + intSetLength) = 0.0
                                        End If
                                        ' Rates layout in this mode: 28 Latitude, 1 Longitude, 2–6
                                        ' Trans1–5, 7–11 Quantity1–5, 12–16 Prdt1–5, 17–21
                                        ' NewSiteName1–5, 22 Notes, 23–27 LSZipLocID flags, 29–33
                                        ' SiteName1–5, 34 AddSiteName4, 35 product category. Empty
                                        ' text stores 0.0; other text is assigned as is.
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Latitude.Trim) Then Rates(28, StartRateArray + intSetLength) = 0.0 Else Rates(28, StartRateArray + intSetLength) = SiteLocationDetailRow.Latitude
                                        ' A Longitude containing '-' is read as a pair "a-b". Each
                                        ' side is multiplied by 100 when it has a decimal point,
                                        ' or gets "00" appended otherwise. The two are joined
                                        ' around "888" and stored negated. For example, "12-15"
                                        ' gives "1200" & "888" & "1500", stored as -12008881500.
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Longitude.Trim) Then
                                            Rates(1, StartRateArray + intSetLength) = 0.0
                                        ElseIf SiteLocationDetailRow.Longitude.Contains("-") Then
                                            strWork1 = SiteLocationDetailRow.Longitude.Remove(SiteLocationDetailRow.Longitude.IndexOf("-"))
                                            ' strWork1 and strWork2 are strings, so the product is
                                            ' converted back to text before the concatenation
                                            ' below.
                                            If strWork1.Contains(".") Then strWork1 = CDec(strWork1) * 100 Else strWork1 = strWork1 + "00"
                                            strWork2 = SiteLocationDetailRow.Longitude.Substring(SiteLocationDetailRow.Longitude.IndexOf("-") + 1)
                                            If strWork2.Contains(".") Then strWork2 = CDec(strWork2) * 100 Else strWork2 = strWork2 + "00"
                                            Rates(1, StartRateArray + intSetLength) = -CDec(strWork1 + "888" + strWork2)
                                        Else
                                            ' A Longitude without a dash is converted directly
                                            ' with CDec.
                                            Rates(1, StartRateArray + intSetLength) = CDec(SiteLocationDetailRow.Longitude)
                                        End If
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Trans1) Then Rates(2, StartRateArray + intSetLength) = 0.0 Else Rates(2, StartRateArray + intSetLength) = SiteLocationDetailRow.Trans1
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Trans2) Then Rates(3, StartRateArray + intSetLength) = 0.0 Else Rates(3, StartRateArray + intSetLength) = SiteLocationDetailRow.Trans2
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Trans3) Then Rates(4, StartRateArray + intSetLength) = 0.0 Else Rates(4, StartRateArray + intSetLength) = SiteLocationDetailRow.Trans3
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Trans4) Then Rates(5, StartRateArray + intSetLength) = 0.0 Else Rates(5, StartRateArray + intSetLength) = SiteLocationDetailRow.Trans4
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Trans5) Then Rates(6, StartRateArray + intSetLength) = 0.0 Else Rates(6, StartRateArray + intSetLength) = SiteLocationDetailRow.Trans5
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Quantity1) Then Rates(7, StartRateArray + intSetLength) = 0.0 Else Rates(7, StartRateArray + intSetLength) = SiteLocationDetailRow.Quantity1
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Quantity2) Then Rates(8, StartRateArray + intSetLength) = 0.0 Else Rates(8, StartRateArray + intSetLength) = SiteLocationDetailRow.Quantity2
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Quantity3) Then Rates(9, StartRateArray + intSetLength) = 0.0 Else Rates(9, StartRateArray + intSetLength) = SiteLocationDetailRow.Quantity3
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Quantity4) Then Rates(10, StartRateArray + intSetLength) = 0.0 Else Rates(10, StartRateArray + intSetLength) = SiteLocationDetailRow.Quantity4
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Quantity5) Then Rates(11, StartRateArray + intSetLength) = 0.0 Else Rates(11, StartRateArray + intSetLength) = SiteLocationDetailRow.Quantity5
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Prdt1) Then Rates(12, StartRateArray + intSetLength) = 0.0 Else Rates(12, StartRateArray + intSetLength) = SiteLocationDetailRow.Prdt1
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Prdt2) Then Rates(13, StartRateArray + intSetLength) = 0.0 Else Rates(13, StartRateArray + intSetLength) = SiteLocationDetailRow.Prdt2
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Prdt3) Then Rates(14, StartRateArray + intSetLength) = 0.0 Else Rates(14, StartRateArray + intSetLength) = SiteLocationDetailRow.Prdt3
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Prdt4) Then Rates(15, StartRateArray + intSetLength) = 0.0 Else Rates(15, StartRateArray + intSetLength) = SiteLocationDetailRow.Prdt4
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Prdt5) Then Rates(16, StartRateArray + intSetLength) = 0.0 Else Rates(16, StartRateArray + intSetLength) = SiteLocationDetailRow.Prdt5
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.NewSiteName1) Then Rates(17, StartRateArray + intSetLength) = 0.0 Else Rates(17, StartRateArray + intSetLength) = SiteLocationDetailRow.NewSiteName1
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.NewSiteName2) Then Rates(18, StartRateArray + intSetLength) = 0.0 Else Rates(18, StartRateArray + intSetLength) = SiteLocationDetailRow.NewSiteName2
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.NewSiteName3) Then Rates(19, StartRateArray + intSetLength) = 0.0 Else Rates(19, StartRateArray + intSetLength) = SiteLocationDetailRow.NewSiteName3
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.NewSiteName4) Then Rates(20, StartRateArray + intSetLength) = 0.0 Else Rates(20, StartRateArray + intSetLength) = SiteLocationDetailRow.NewSiteName4
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.NewSiteName5) Then Rates(21, StartRateArray + intSetLength) = 0.0 Else Rates(21, StartRateArray + intSetLength) = SiteLocationDetailRow.NewSiteName5
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.SiteName1) Then Rates(29, StartRateArray + intSetLength) = 0.0 Else Rates(29, StartRateArray + intSetLength) = SiteLocationDetailRow.SiteName1
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.SiteName2) Then Rates(30, StartRateArray + intSetLength) = 0.0 Else Rates(30, StartRateArray + intSetLength) = SiteLocationDetailRow.SiteName2
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.SiteName3) Then Rates(31, StartRateArray + intSetLength) = 0.0 Else Rates(31, StartRateArray + intSetLength) = SiteLocationDetailRow.SiteName3
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.SiteName4) Then Rates(32, StartRateArray + intSetLength) = 0.0 Else Rates(32, StartRateArray + intSetLength) = SiteLocationDetailRow.SiteName4
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.SiteName5) Then Rates(33, StartRateArray + intSetLength) = 0.0 Else Rates(33, StartRateArray + intSetLength) = SiteLocationDetailRow.SiteName5
                                        ' Notes that are empty or only whitespace store 0.0 in
                                        ' column 22. Any other Notes text is stored as given.
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.Notes) Then
                                            Rates(22, StartRateArray + intSetLength) = 0.0
                                        ElseIf SiteLocationDetailRow.Notes.Trim = "" Then
                                            Rates(22, StartRateArray + intSetLength) = 0.0
                                        Else
                                            Rates(22, StartRateArray + intSetLength) = SiteLocationDetailRow.Notes
                                        End If
                                        ' AddSiteName4 goes to column 34 only when numeric. A
                                        ' non-numeric value is replaced by "0" in the in-memory
                                        ' row, and column 34 keeps whatever that slot already
                                        ' held.
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.AddSiteName4) Then
                                            Rates(34, StartRateArray + intSetLength) = 0.0
                                        ElseIf SiteLocationDetailRow.AddSiteName4.Trim = "" Then
                                            Rates(34, StartRateArray + intSetLength) = 0.0
                                        ElseIf IsNumeric(SiteLocationDetailRow.AddSiteName4) Then
                                            Rates(34, StartRateArray + intSetLength) = SiteLocationDetailRow.AddSiteName4
                                        Else
                                            SiteLocationDetailRow.AddSiteName4 = "0"
                                        End If
                                        ' The product category is decoded from SiteCategories only
                                        ' when the raw value exceeds 1.
                                        If SiteLocationDetailRow.SiteCategories > 1 Then
                                            intProdCategory = 0
                                            intProdCategory = ReadSiteCategory(SiteLocationDetailRow.SiteCategories, "ProductCategory")
                                            Rates(35, StartRateArray + intSetLength) = intProdCategory
                                        Else
                                            Rates(35, StartRateArray + intSetLength) = intProdCategory
                                        End If

                                        ' Columns 23 to 27 take the ten-thousands, thousands,
                                        ' hundreds, tens and units digits of LSZipLocID, each kept
                                        ' only when it is 1 or 2 (otherwise 0). Each step strips
                                        ' higher digits by subtracting CInt of the quotient times
                                        ' the power of ten. CInt rounds to nearest, so the steps
                                        ' equal true digit extraction when every digit is 0, 1 or
                                        ' 2.
                                        If CInt(SiteLocationDetailRow.LSZipLocID / 10000) = 1 Then Rates(23, StartRateArray + intSetLength) = 1 Else If CInt(SiteLocationDetailRow.LSZipLocID / 10000) = 2 Then Rates(23, StartRateArray + intSetLength) = 2 Else Rates(23, StartRateArray + intSetLength) = 0.0
                                        ' Worked example: LSZipLocID 12121 gives 1 for column 23,
                                        ' leaves 2121 (column 24 gets 2), then 121 (column 25 gets
                                        ' 1), then 21 (column 26 gets 2), then 1 (column 27 gets
                                        ' 1).
                                        intWork = SiteLocationDetailRow.LSZipLocID - CInt(SiteLocationDetailRow.LSZipLocID / 10000) * 10000
                                        If CInt(intWork / 1000) = 1 Then Rates(24, StartRateArray + intSetLength) = 1 Else If CInt(intWork / 1000) = 2 Then Rates(24, StartRateArray + intSetLength) = 2 Else Rates(24, StartRateArray + intSetLength) = 0.0
                                        intWork = SiteLocationDetailRow.LSZipLocID - CInt(SiteLocationDetailRow.LSZipLocID / 10000) * 10000
                                        intWork = intWork - CInt(intWork / 1000) * 1000
                                        If CInt(intWork / 100) = 1 Then Rates(25, StartRateArray + intSetLength) = 1 Else If CInt(intWork / 100) = 2 Then Rates(25, StartRateArray + intSetLength) = 2 Else Rates(25, StartRateArray + intSetLength) = 0.0
                                        intWork = SiteLocationDetailRow.LSZipLocID - CInt(SiteLocationDetailRow.LSZipLocID / 10000) * 10000
                                        intWork = intWork - CInt(intWork / 1000) * 1000
                                        intWork = intWork - CInt(intWork / 100) * 100
                                        If CInt(intWork / 10) = 1 Then Rates(26, StartRateArray + intSetLength) = 1 Else If CInt(intWork / 10) = 2 Then Rates(26, StartRateArray + intSetLength) = 2 Else Rates(26, StartRateArray + intSetLength) = 0.0
                                        intWork = SiteLocationDetailRow.LSZipLocID - CInt(SiteLocationDetailRow.LSZipLocID / 10000) * 10000
                                        intWork = intWork - CInt(intWork / 1000) * 1000
                                        intWork = intWork - CInt(intWork / 100) * 100
                                        intWork = intWork - CInt(intWork / 10) * 10
                                        If intWork = 1 Then Rates(27, StartRateArray + intSetLength) = 1 Else If intWork = 2 Then Rates(27, StartRateArray + intSetLength) = 2 Else Rates(27, StartRateArray + intSetLength) = 0.0

                                        ' Column 2 holds the Address in this mode; mode -2 puts
                                        ' Classification there instead.
                                        RateArray(2, StartRateArray + intSetLength) = SiteLocationDetailRow.Address
                                        If String.IsNullOrEmpty(SiteLocationDetailRow.NewSiteName) Then
                                            RateArray(3, StartRateArray + intSetLength) = "Road"
                                        Else
                                            RateArray(3, StartRateArray + intSetLength) = SiteLocationDetailRow.NewSiteName.Trim
                                        End If

                                        ' On a non-LTL row with an Address, an entry without a
                                        ' label is labelled "Mileage". An entry that already has a
                                        ' label instead raises sRatesMatch to 5, without moving
                                        ' lastMaxRate.
                                        If (SiteLocationDetailRow.NewSiteName.Trim().Contains("LTL")) = False AndAlso String.IsNullOrEmpty(SiteLocationDetailRow.Address.Trim) = False AndAlso SiteLocationDetailRow.Address.Trim <> "0" Then
                                            If RateArray(1, StartRateArray + intSetLength) = "" Then
                                                RateArray(1, StartRateArray + intSetLength) = "Mileage"
                                            ElseIf sRatesMatch < 5 And maxMatch Then
                                                sRatesMatch = 5
                                            End If
                                        End If
                                        ' Builds the diagnostic columns: the rate name cut or
                                        ' padded to 35 characters and the label to 25. strSpacer
                                        ' keeps this value for the next assignment filter.
                                        If SiteLocationDetailRow.SiteName.Trim.Length > 35 Then
                                            strSpacer = SiteLocationDetailRow.SiteName.Trim.Remove(35)
                                        Else
                                            strSpacer = SiteLocationDetailRow.SiteName.Trim.PadRight(35)
                                        End If
                                        ' Column 1 was set to "" at the start of the entry, so
                                        ' Length is always available here.
                                        If RateArray(1, StartRateArray + intSetLength).Length > 25 Then
                                            strDistType = RateArray(1, StartRateArray + intSetLength).Remove(25)
                                        Else
                                            strDistType = RateArray(1, StartRateArray + intSetLength).PadRight(25)
                                        End If
                                        strTransit = Rates(22, StartRateArray + intSetLength).ToString
                                        strIName = RateArray(3, StartRateArray + intSetLength)
                                        If IsNothing(strIName) Then strIName = "Road"
                                        ' The entry is listed when dSiteName contains "All", is
                                        ' "rate" or "rates" in any case, or equals this rate row's
                                        ' name. And binds before Or, so the checks against empty
                                        ' and "*" apply only to the name comparison.
                                        If mDiagnostics And dSiteName <> "" Then
                                            If dSiteName.Contains("All") Or dSiteName.ToLower = "rate" Or dSiteName.ToLower = "rates" Or dSiteName = strSpacer.Trim And dSiteName <> "" And dSiteName <> "*" Then
                                                lbxDiagnostics.Items.Add(("Set [" & (StartRateArray + intSetLength) & "] ").PadRight(10) + strSpacer.Trim.PadRight(30) + "   " + strDistType.Trim.PadRight(30) + "   " + RateArray(3, StartRateArray + intSetLength).PadLeft(8) + "   " + intProdCat.ToString.PadRight(4))
                                            End If
                                        End If
                                        ' Marks that this rate row owns its slot for the rest of
                                        ' this pass.
                                        intArray2Index = 1
                                    End If
                                End If
                            Next iSiteLocationDetailRow
                        End If

                        ' Checked after every rate row, qualifying or not. Exit For ends only the
                        ' current pass. Each later pass meets the same limit at its first row, so
                        ' the message can appear once more in each remaining pass.
                        If StartRateArray + intSetLength >= intmaxStops Then
                            MessageBox.Show("Rate records equal or exceed maximum number of allowable records")
                            Exit For
                        End If
                    Next SiteLocationDetailRow
                End If
                ' Levels 8, 7, 6, 5, 4 and 1 have tests. The loop ends after the level-1 pass.
                intProdCat = intProdCat - 1
            Loop While intProdCat >= 1
            ' GetRateArraySize becomes the total entry count. Mode -2 starts from it, so a -1 call
            ' followed by a -2 call appends after the entries from mode -1.
            GetRateArraySize = StartRateArray + intSetLength
            TotalRateRecords = GetRateArraySize

            ' Releases the adapter and drops both references once the passes no longer need the
            ' tables.
            If objSiteLocationAdapter IsNot Nothing Then
                objSiteLocationAdapter.Dispose()
                objSiteLocationAdapter.Connection.Close()
                objSiteLocationAdapter = Nothing
                objSiteLocationDataTable = Nothing
            End If

        ElseIf intIndicator = -2 And mCurrentSolutionID <> 0 Then

            ' Mode -2: category-1 Rates rows are matched against SiteLocation sites. Rows with
            ' "ltl" in NewSiteName are matched as rates, rows named exactly "SKU" are copied
            ' without matching, and the remaining non-DEFAULTS rows with Notes become distance
            ' entries.
            Dim objRatesAdapter As New Database1DataSetTableAdapters.RatesTableAdapter
            Dim objRatesDataTable As New Database1DataSet.RatesDataTable
            ' Both tables are read in full before any pass. The sites give the positions used by
            ' sLSZipLocID and sLSRateLevel, and the Rates rows give the records to match.
            objRatesAdapter.Fill(objRatesDataTable)
            Dim objSiteLocationAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            Dim objSiteLocationDataTable As New Database1DataSet.SiteLocationDataTable
            objSiteLocationAdapter.Fill(objSiteLocationDataTable)
            Dim intSiteLocationRows As Integer = objSiteLocationDataTable.Count
            ' Called with selector 5 and the site row count before any scan indexes the per-site
            ' arrays by position.
            ReDim_Preserve(5, intSiteLocationRows)

            ' Finds the last site row outside categories 24 to 27, as in mode -1. Unlike mode -1,
            ' this scan does not clear sLSZipLocID.
            SaveSiteLocationRowMaxCount = 0
            For Each SiteLocationDetailRow As Database1DataSet.SiteLocationRow In objSiteLocationDataTable.Rows
                SaveSiteLocationRowMaxCount = SaveSiteLocationRowMaxCount + 1
                intAdr = ReadSiteCategory(SiteLocationDetailRow.SiteCategories, "SiteCategories")
                If intAdr > 1 Then
                    If intAdr <> 24 And intAdr <> 25 And intAdr <> 26 And intAdr <> 27 Then
                        intNLtlIndex = SaveSiteLocationRowMaxCount
                    End If
                End If
            Next
            ' When the Rates table is empty, sGetExternalRatesOn is switched off; the passes then
            ' add no entries.
            If objRatesDataTable.Count = 0 Then
                sGetExternalRatesOn = False
            End If
            'now determine largest array
            SaveSiteLocationRowDefaultCount = 0
            ' Counts category-1 rows without "DEFAULTS". Rows naming "ltl" in any case are LTL
            ' rates and, with SKU rows, size the rate table; the rest size the distance table.
            For Each RatesDetailRow As Database1DataSet.RatesRow In objRatesDataTable.Rows
                SaveSiteLocationRowDefaultCount = SaveSiteLocationRowDefaultCount + 1
                intAdr = ReadSiteCategory(RatesDetailRow.SiteCategories, "SiteCategories")
                If ReadSiteCategory(RatesDetailRow.SiteCategories, "SiteCategories") = 1 Then
                    If RatesDetailRow.NewSiteName.Contains("DEFAULTS") = False And (RatesDetailRow.NewSiteName.ToLower.Contains("ltl") Or RatesDetailRow.NewSiteName.Trim = "SKU") Then intZipCnt = intZipCnt + 1
                    If RatesDetailRow.NewSiteName.Trim.Contains("DEFAULTS") = False And RatesDetailRow.NewSiteName.ToLower.Contains("ltl") = False Then intNonLtlZips = intNonLtlZips + 1
                End If
            Next
            'This variables determines the index to the starting point
            StartRateArray = GetRateArraySize
            ' Capacity is the current entry count plus the LTL and SKU rows, with no extra 1 as in
            ' mode -1. For example, GetRateArraySize 14 and 6 such rows give 20.
            intZipCnt = StartRateArray + intZipCnt
            ReDim_Preserve(4, intZipCnt)

            ' Distance entries append after GetDistanceArraySize. ReDim_Preserve with selector 6
            ' makes room for the non-LTL rows counted above.
            StartDistanceArray = GetDistanceArraySize
            intNonLtlZips = StartDistanceArray + intNonLtlZips
            ReDim_Preserve(6, intNonLtlZips)
            ' intSetLength and intDStart count from 0 and are not reset between passes.
            intSetLength = 0
            intDStart = 0
            intProdCat = 8
            ' Same descending pass structure as mode -1. SKU and distance rows are handled only in
            ' the level-8 pass, so each is copied once.
            Do
                ' Only the starting count is checked against intmaxRates here; new entries are
                ' gated by the limits inside the loop.
                If StartRateArray < intmaxRates Then
                    intSetCount = 0
                    intRatesMatch = 0
                    strWork = ""
                    SaveSiteLocationRowDefaultCount = 0
                    ' Each Rates row takes one of three routes: matched against sites, copied as
                    ' SKU, or stored as a distance entry.
                    For Each RatesDetailRow As Database1DataSet.RatesRow In objRatesDataTable.Rows
                        SaveSiteLocationRowDefaultCount = SaveSiteLocationRowDefaultCount + 1
                        ' The "ltl" test here ignores case, while later LTL tests use
                        ' Contains("LTL") and are case-sensitive. A NewSiteName such as "Ltl
                        ' rates" therefore enters here but is treated as non-LTL by the level
                        ' tests.
                        If ReadSiteCategory(RatesDetailRow.SiteCategories, "SiteCategories") = 1 And RatesDetailRow.NewSiteName.Contains("DEFAULTS") = False And (RatesDetailRow.NewSiteName.ToLower.Contains("ltl") Or RatesDetailRow.NewSiteName.Trim = "SKU") Then
                            ' An exact "SKU" name takes the direct-copy branch further down
                            ' instead of site matching.
                            If RatesDetailRow.NewSiteName.Trim <> "SKU" Then

                                ' At least one locator is required: a non-blank Region, a City
                                ' longer than one character or exactly "*", or a State, ZipCode or
                                ' Classification longer than one character.
                                If String.IsNullOrWhiteSpace(RatesDetailRow._Region) = False Or RatesDetailRow.City.Trim.Length > 1 Or RatesDetailRow.City = "*" Or RatesDetailRow.State.Trim.Length > 1 Or RatesDetailRow.ZipCode.Trim.Length > 1 Or RatesDetailRow.Classification.Trim.Length > 1 Then
                                    intSetCount = intSetCount + 1
                                    intFound = 0
                                    strMatch = ""
                                    strZipStart = ""
                                    strZipEnd = ""
                                    strLastName = ""
                                    strLastClass = ""
                                    ' SiteName and ZipCode are read at their first character
                                    ' only when they contain '-'. When the test fails, the
                                    ' zip range and the name/class pair stay empty.
                                    If RatesDetailRow.SiteName.Trim.Contains("-") AndAlso (RatesDetailRow.SiteName.Substring(0)(0) >= "0" And RatesDetailRow.SiteName.Substring(0)(0) <= "9") Or RatesDetailRow.ZipCode.Trim.Contains("-") AndAlso (RatesDetailRow.ZipCode.Substring(0)(0) >= "0" And RatesDetailRow.ZipCode.Substring(0)(0) <= "9") Or RatesDetailRow.ZipCode.Trim.Length >= 10 Then
                                        strGet = ZoneRates(RatesDetailRow.SiteName, RatesDetailRow.ZipCode, strZipStart, strZipEnd, strLastName, strLastClass)
                                        strZipStart = strGet(1)
                                        strZipEnd = strGet(2)
                                        strLastName = strGet(3)
                                        strLastClass = strGet(4)
                                    End If
                                    ' Walks sites up to the last qualifying one, counting 1-based
                                    ' positions for sLSZipLocID, sLSRateLevel and the assignment
                                    ' start.
                                    SaveSiteLocationRowMaxCount = 0
                                    For Each SiteLocationDetailRow As Database1DataSet.SiteLocationRow In objSiteLocationDataTable.Rows
                                        SaveSiteLocationRowMaxCount = SaveSiteLocationRowMaxCount + 1
                                        intRatesMatch = 0
                                        strWork = ""
                                        If SaveSiteLocationRowMaxCount > intNLtlIndex Then Exit For
                                        intAdr = ReadSiteCategory(SiteLocationDetailRow.SiteCategories, "SiteCategories")
                                        ' Same three-way site filter as mode -1, with two
                                        ' differences: the first alternative also excludes
                                        ' solution 8, and category 3 with ShipDirect appears in
                                        ' all three alternatives.
                                        If intAdr > 1 And (mCurrentSolutionID <> 2 And mCurrentSolutionID <> 4 And mCurrentSolutionID <> 8 And mCurrentSolutionID <> 12 And (intAdr <= 17 Or (intAdr = 3 And ShipDirect) Or (intAdr >= 32 And mGreenfield And mGreenfieldRates) Or (intAdr >= 32 And (mCurrentSolutionID = 7 Or mCurrentSolutionID = 8)) Or (intAdr >= 33 And mGreenfieldRates)) Or (mCurrentSolutionID = 2 Or mCurrentSolutionID = 4 Or mCurrentSolutionID = 8 Or mCurrentSolutionID = 12) And (intAdr <= 17 Or (intAdr >= 32 And mGreenfield And mGreenfieldRates) Or (intAdr = 3 And ShipDirect) Or (intAdr >= 33 And mGreenfieldRates)) And intAdr <> 16 And intAdr <> 4 And mCurrentNumberSites <= intNumberUserSelectedDCs Or (mCurrentSolutionID = 2 Or mCurrentSolutionID = 4 Or mCurrentSolutionID = 8 Or mCurrentSolutionID = 12) And (intAdr <= 17 Or (intAdr = 3 And ShipDirect) Or (intAdr >= 32 And mGreenfield And mGreenfieldRates) Or (intAdr >= 33 And mGreenfieldRates)) And mCurrentNumberSites > intNumberUserSelectedDCs) Then
                                            ' Here the Rates row's SiteName is tested against the
                                            ' site's fields. There is no leading-'*' substring
                                            ' form in this mode, and the last passing test sets
                                            ' strMatch.
                                            If SiteLocationDetailRow.ZipCode.Trim = RatesDetailRow.SiteName.Trim Then intFound = 1 : intRatesMatch = 1 : strMatch = SiteLocationDetailRow.ZipCode.Trim
                                            If SiteLocationDetailRow.ZipCode.Trim >= strZipStart And SiteLocationDetailRow.ZipCode.Trim <= strZipEnd Then intFound = 1 : intRatesMatch = 1 : strMatch = SiteLocationDetailRow.ZipCode.Trim
                                            If SiteLocationDetailRow.City.Trim & " " & SiteLocationDetailRow.State.Trim = RatesDetailRow.SiteName.Trim Then intFound = 1 : intRatesMatch = 1 : strMatch = SiteLocationDetailRow.City.Trim & " " & SiteLocationDetailRow.State.Trim
                                            If SiteLocationDetailRow.State.Trim = RatesDetailRow.SiteName.Trim And (SiteLocationDetailRow.City.Trim = "" Or SiteLocationDetailRow.City.Trim = "0") Then intFound = 1 : intRatesMatch = 1 : strMatch = SiteLocationDetailRow.State.Trim
                                            ' In the exact tests of this mode, State also matches
                                            ' when the site has a City.
                                            If SiteLocationDetailRow.State.Trim = RatesDetailRow.SiteName.Trim And (SiteLocationDetailRow.City.Trim <> "" And SiteLocationDetailRow.City.Trim <> "0") Then intFound = 1 : intRatesMatch = 1 : strMatch = SiteLocationDetailRow.State.Trim
                                            If SiteLocationDetailRow.SiteName.Trim = RatesDetailRow.SiteName.Trim Then intFound = 1 : intRatesMatch = 1 : strMatch = SiteLocationDetailRow.SiteName.Trim
                                            ' Any '*' in the rate name makes the text before
                                            ' trailing asterisks a prefix of the site name; a bare
                                            ' "*" is excluded.
                                            If RatesDetailRow.SiteName.Contains("*") Then If SiteLocationDetailRow.SiteName.Trim.StartsWith(RatesDetailRow.SiteName.Trim.TrimEnd("*"c)) And RatesDetailRow.SiteName.Trim <> "*" Then intFound = 1 : intRatesMatch = 1 : strMatch = SiteLocationDetailRow.SiteName.Trim
                                            If RatesDetailRow.SiteName.Trim.ToLower = "all" Or RatesDetailRow.SiteName.Trim = "*" Then intFound = 2 : intRatesMatch = 1 : strMatch = SiteLocationDetailRow.SiteName.Trim
                                            ' Case-insensitive fallback, used only when
                                            ' sMatchCaseOn is off and nothing above matched.
                                            If sMatchCaseOn = False And intRatesMatch = 0 Then
                                                sCityState = SiteLocationDetailRow.City.Trim.ToLower
                                                sState = SiteLocationDetailRow.State.Trim.ToLower
                                                sZipCode = SiteLocationDetailRow.SiteName.Trim.ToLower
                                                sRegion = SiteLocationDetailRow._Region.Trim.ToLower
                                                If sCityState & " " & sState = RatesDetailRow.SiteName.Trim.ToLower Then intFound = 1 : intRatesMatch = 1 : strMatch = sCityState & " " & sState
                                                If sState = RatesDetailRow.SiteName.Trim.ToLower And (sCityState = "" Or sCityState = "0") Then intFound = 1 : intRatesMatch = 1 : strMatch = sState
                                                If sState = RatesDetailRow.SiteName.Trim.ToLower And (sCityState <> "" And sCityState <> "0") Then intFound = 1 : intRatesMatch = 1 : strMatch = sState
                                                If sZipCode = RatesDetailRow.SiteName.Trim.ToLower Then intFound = 1 : intRatesMatch = 1 : strMatch = sZipCode
                                                If RatesDetailRow.SiteName.ToLower.Contains("*") Then If sZipCode.StartsWith(RatesDetailRow.SiteName.Trim.ToLower.TrimEnd("*"c)) And RatesDetailRow.SiteName.Trim <> "*" Then intFound = 1 : intRatesMatch = 1 : strMatch = sZipCode
                                                ' "ALL" in strMatch later sends the assignment scan
                                                ' to its catch-all branch.
                                                If RatesDetailRow.SiteName.Trim.ToLower = "all" Or RatesDetailRow.SiteName.Trim = "*" Then intFound = 2 : intRatesMatch = 1 : strMatch = "ALL"
                                            End If
                                            ' Region tests always run for non-LTL rows. For LTL
                                            ' rows they run only while intFound is still 0, so
                                            ' once any earlier site matched, an LTL row's Region
                                            ' is no longer compared for the rest of its sites.
                                            If RatesDetailRow.NewSiteName.Trim.Contains("LTL") = False Or (intFound = 0 And RatesDetailRow.NewSiteName.Trim.Contains("LTL")) Then
                                                If sMatchCaseOn = True Then
                                                    If SiteLocationDetailRow._Region.Trim = RatesDetailRow.SiteName.Trim Then intFound = 1 : intRatesMatch = 1 : strMatch = SiteLocationDetailRow._Region.Trim
                                                    If RatesDetailRow.SiteName.Contains("*") Then If SiteLocationDetailRow._Region.StartsWith(RatesDetailRow.SiteName.Trim.TrimEnd("*"c)) And RatesDetailRow.SiteName.Trim <> "*" Then intFound = 1 : intRatesMatch = 1 : strMatch = SiteLocationDetailRow._Region
                                                Else
                                                    If SiteLocationDetailRow._Region.Trim.ToLower = RatesDetailRow.SiteName.Trim.ToLower Then intFound = 1 : intRatesMatch = 1 : strMatch = SiteLocationDetailRow._Region.Trim
                                                    If RatesDetailRow.SiteName.Contains("*") Then If SiteLocationDetailRow._Region.Trim.ToLower.StartsWith(RatesDetailRow.SiteName.Trim.ToLower.TrimEnd("*"c)) And RatesDetailRow.SiteName.Trim <> "*" Then intFound = 1 : intRatesMatch = 1 : strMatch = SiteLocationDetailRow._Region
                                                End If
                                            End If

                                            ' As in mode -1, a match becomes an entry only if the
                                            ' Rates row's pattern fits the current level, and the
                                            ' site's sLSRateLevel is raised to that level. Level 8
                                            ' here is a City other than "0", "*" or "all" with no
                                            ' State.
                                            If intRatesMatch = 1 Then
                                                intRatesMatch = 0

                                                If intProdCat = 8 AndAlso (String.IsNullOrWhiteSpace(RatesDetailRow.City) = False And RatesDetailRow.City.Trim <> "0" And RatesDetailRow.City.Trim <> "*" And RatesDetailRow.City.Trim.ToLower <> "all" And (String.IsNullOrWhiteSpace(RatesDetailRow.State) Or RatesDetailRow.State.Trim = "" Or RatesDetailRow.State.Trim = "0") And intProdCat = 8) Then
                                                    If sLSRateLevel(SaveSiteLocationRowMaxCount) < 8 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 8
                                                    intRatesMatch = intProdCat
                                                End If
                                                ' Level 7: non-LTL rows with a Region or City of "*"
                                                ' or "all". Unlike mode -1, no Address condition
                                                ' applies.
                                                If intProdCat = 7 Then
                                                    If RatesDetailRow.NewSiteName.Trim.Contains("LTL") = False And (RatesDetailRow._Region.Trim = "*" Or RatesDetailRow._Region.Trim.ToLower = "all") And intProdCat = 7 Then
                                                        If sLSRateLevel(SaveSiteLocationRowMaxCount) < 7 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 7
                                                        intRatesMatch = intProdCat
                                                    End If
                                                    If RatesDetailRow.NewSiteName.Trim.Contains("LTL") = False And (RatesDetailRow.City.Trim = "*" Or RatesDetailRow.City.Trim.ToLower = "all") And intProdCat = 7 Then
                                                        If sLSRateLevel(SaveSiteLocationRowMaxCount) < 7 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 7
                                                        intRatesMatch = intProdCat
                                                    End If
                                                End If
                                                ' Level 6: a City that is not a wildcard with a
                                                ' State, or a ZipCode of 2 to 10 characters other
                                                ' than "00000", "000" and "0".
                                                If intProdCat = 6 Then
                                                    If RatesDetailRow.City.Trim.Length > 1 And RatesDetailRow.City.Trim <> "0" And RatesDetailRow.City.Trim <> "*" And RatesDetailRow.City.Trim.ToLower <> "all" And (String.IsNullOrWhiteSpace(RatesDetailRow.State) = False And RatesDetailRow.State.Trim <> "0") And intProdCat = 6 Then
                                                        If sLSRateLevel(SaveSiteLocationRowMaxCount) < 6 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 6
                                                        intRatesMatch = intProdCat
                                                    End If
                                                    If RatesDetailRow.ZipCode.Trim.Length > 1 And RatesDetailRow.ZipCode.Trim.Length <= 10 And RatesDetailRow.ZipCode.Trim <> "00000" And RatesDetailRow.ZipCode.Trim <> "000" And RatesDetailRow.ZipCode.Trim <> "0" And intProdCat = 6 Then
                                                        If sLSRateLevel(SaveSiteLocationRowMaxCount) < 6 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 6
                                                        intRatesMatch = intProdCat
                                                    End If
                                                End If
                                                ' Level 5: a State longer than one character with no
                                                ' City.
                                                If intProdCat = 5 Then
                                                    If RatesDetailRow.State.Trim.Length > 1 And RatesDetailRow.State.Trim <> "0" And (String.IsNullOrWhiteSpace(RatesDetailRow.City) Or RatesDetailRow.City.Trim = "0" Or RatesDetailRow.City = "") And intProdCat = 5 Then
                                                        If sLSRateLevel(SaveSiteLocationRowMaxCount) < 5 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 5
                                                        intRatesMatch = intProdCat
                                                    End If
                                                End If
                                                ' Level 4 applies to non-LTL rows with a specific
                                                ' Region and no ZipCode, City or State. The first
                                                ' test requires a Region other than "0" and counts
                                                ' only blank, "00000" and "000" as no ZipCode. The
                                                ' second accepts Region "0" and also counts ZipCode
                                                ' "0" as none.
                                                If intProdCat = 4 Then
                                                    If (String.IsNullOrWhiteSpace(RatesDetailRow._Region) = False And RatesDetailRow._Region.Trim <> "0") And RatesDetailRow.NewSiteName.Trim().Contains("LTL") = False And (String.IsNullOrWhiteSpace(RatesDetailRow.ZipCode) Or RatesDetailRow.ZipCode.Trim = "00000" Or RatesDetailRow.ZipCode.Trim = "000") And (RatesDetailRow._Region.Trim.ToLower <> "all" And RatesDetailRow._Region.Trim <> "*") And (String.IsNullOrWhiteSpace(RatesDetailRow.City) Or RatesDetailRow.City.Trim = "0") And (String.IsNullOrWhiteSpace(RatesDetailRow.State) Or RatesDetailRow.State.Trim = "0") And intProdCat = 4 Then
                                                        If sLSRateLevel(SaveSiteLocationRowMaxCount) < 4 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 4
                                                        intRatesMatch = intProdCat
                                                    End If
                                                    If String.IsNullOrWhiteSpace(RatesDetailRow._Region) = False And RatesDetailRow.NewSiteName.Trim().Contains("LTL") = False And (String.IsNullOrWhiteSpace(RatesDetailRow.ZipCode) Or RatesDetailRow.ZipCode.Trim = "00000" Or RatesDetailRow.ZipCode.Trim = "000" Or RatesDetailRow.ZipCode.Trim = "0") And (RatesDetailRow._Region.Trim.ToLower <> "all" And RatesDetailRow._Region.Trim <> "*") And (String.IsNullOrWhiteSpace(RatesDetailRow.City) Or RatesDetailRow.City.Trim = "0") And (String.IsNullOrWhiteSpace(RatesDetailRow.State) Or RatesDetailRow.State.Trim = "0") And intProdCat = 4 Then
                                                        If sLSRateLevel(SaveSiteLocationRowMaxCount) < 4 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 4
                                                        intRatesMatch = intProdCat
                                                    End If
                                                End If
                                                'Set last level of priorities as LTL sales prospects (City by State, All by City)
                                                If intProdCat = 1 Then
                                                    ' Level 1 for LTL rows: a Region, ZipCode or City of
                                                    ' "*" or "all".
                                                    If RatesDetailRow.NewSiteName.Trim.Contains("LTL") Then
                                                        If RatesDetailRow._Region.Trim = "*" Or RatesDetailRow._Region.Trim.ToLower = "all" Then
                                                            If sLSRateLevel(SaveSiteLocationRowMaxCount) < 1 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 1
                                                            intRatesMatch = intProdCat
                                                        End If
                                                        If RatesDetailRow.ZipCode.Trim = "*" Or RatesDetailRow.ZipCode.Trim.ToLower = "all" Then
                                                            If sLSRateLevel(SaveSiteLocationRowMaxCount) < 1 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 1
                                                            intRatesMatch = intProdCat
                                                        End If
                                                        If RatesDetailRow.City.Trim = "*" Or RatesDetailRow.City.Trim.ToLower = "all" Then
                                                            If sLSRateLevel(SaveSiteLocationRowMaxCount) < 1 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 1
                                                            intRatesMatch = intProdCat
                                                        End If
                                                    End If
                                                    ' Also level 1 for any row: City "*", or a City of
                                                    ' "all" in any case. And binds before Or, so the
                                                    ' length test goes with the "all" test only.
                                                    If RatesDetailRow.City.Trim = "*" Or RatesDetailRow.City.Trim.Length > 1 And RatesDetailRow.City.Trim.ToLower = "all" Then
                                                        If sLSRateLevel(SaveSiteLocationRowMaxCount) < 1 Then sLSRateLevel(SaveSiteLocationRowMaxCount) = 1
                                                        intRatesMatch = intProdCat
                                                    End If
                                                End If

                                            End If

                                        End If
                                        ' intFound 2 stays set for the rest of this rate row's
                                        ' sites, and this check sits outside the category
                                        ' filter. A new entry is added only when the level
                                        ' matched at this site.
                                        If intRatesMatch = intProdCat Or intFound = 2 Then
                                            strWork = strMatch
                                            ' No per-row flag exists in this mode. Each site that
                                            ' matches and fits adds its own slot, so one Rates row
                                            ' can produce several entries within one pass.
                                            If intFound <> 0 And StartRateArray + intSetLength < intmaxStops And intRatesMatch = intProdCat Then
                                                intSetLength = intSetLength + 1
                                                intR = 0
                                                ' Assignment scan for the new slot. It covers this
                                                ' site and later filtered sites whose SiteName,
                                                ' ZipCode, Region, "City State" or State equals
                                                ' strWork, or whose zip is in the ZoneRates range.
                                                ' Country is not compared in this mode.
                                                For Each SiteLocationDetailRow1 As Database1DataSet.SiteLocationRow In objSiteLocationDataTable.Rows
                                                    intR = intR + 1
                                                    intAdr = ReadSiteCategory(SiteLocationDetailRow1.SiteCategories, "SiteCategories")
                                                    ' Same loose category filter as in mode -1. A site
                                                    ' keeps the first slot written to it, whichever mode
                                                    ' wrote it.
                                                    If intR >= SaveSiteLocationRowMaxCount And intAdr > 1 And (intAdr <= 17 Or (intAdr = 3 And ShipDirect) Or (intAdr >= 32 And mGreenfield And mGreenfieldRates) Or (intAdr >= 33 And mGreenfieldRates)) Then
                                                        If sMatchCaseOn And (strWork.Trim = SiteLocationDetailRow1.SiteName.Trim Or strWork.Trim = SiteLocationDetailRow1.ZipCode.Trim Or strWork.Trim = SiteLocationDetailRow1._Region Or strWork.Trim = SiteLocationDetailRow1.City.Trim & " " & SiteLocationDetailRow1.State.Trim Or strWork.Trim = SiteLocationDetailRow1.State.Trim Or (SiteLocationDetailRow1.ZipCode.Trim >= strZipStart And SiteLocationDetailRow1.ZipCode.Trim <= strZipEnd)) Then
                                                            If sLSZipLocID(intR) = 0 Then
                                                                sLSZipLocID(intR) = StartRateArray + intSetLength
                                                            End If
                                                            If mDiagnostics And dSiteName <> "" Then
                                                                ' The assignment diagnostics here print for the
                                                                ' Rates row's own name, for text containing the
                                                                ' previous spacer, and for every assignment when
                                                                ' dSiteName is "rate" or "rates".
                                                                If dSiteName.Contains(strSpacer) And strSpacer <> "" Or dSiteName = RatesDetailRow.SiteName And dSiteName <> "" And dSiteName <> "*" Or dSiteName.ToLower = "rate" Or dSiteName.ToLower = "rates" Then
                                                                    If RatesDetailRow.SiteName.Trim.Length > 35 Then
                                                                        strSpacer = RatesDetailRow.SiteName.Trim.Remove(35)
                                                                    Else
                                                                        strSpacer = RatesDetailRow.SiteName.Trim.PadRight(35)
                                                                    End If
                                                                    If String.IsNullOrEmpty(RatesDetailRow.NewSiteName) Then
                                                                        strIName = "Road"
                                                                    Else
                                                                        strIName = RatesDetailRow.NewSiteName.Trim
                                                                    End If
                                                                    lbxDiagnostics.Items.Add("Set ... " + strSpacer.Trim.PadRight(30) + "   " + strDistType.Trim.PadRight(30) + "   " + strMatch.PadRight(15) + "  " + intR.ToString)
                                                                End If
                                                            End If
                                                        ElseIf Not sMatchCaseOn And (strWork.Trim.ToLower = SiteLocationDetailRow1.SiteName.Trim.ToLower Or strWork.Trim.ToLower = SiteLocationDetailRow1.ZipCode.Trim.ToLower Or strWork.Trim.ToLower = SiteLocationDetailRow1._Region.ToLower Or strWork.Trim.ToLower = SiteLocationDetailRow1.City.Trim.ToLower & " " & SiteLocationDetailRow1.State.Trim.ToLower Or strWork.Trim.ToLower = SiteLocationDetailRow1.State.Trim.ToLower Or (SiteLocationDetailRow1.ZipCode.Trim >= strZipStart And SiteLocationDetailRow1.ZipCode.Trim <= strZipEnd)) Then
                                                            If sLSZipLocID(intR) = 0 Then
                                                                sLSZipLocID(intR) = StartRateArray + intSetLength
                                                            End If
                                                            If mDiagnostics And dSiteName <> "" Then
                                                                If dSiteName.Contains(strSpacer) And strSpacer <> "" Or dSiteName = RatesDetailRow.SiteName And dSiteName <> "" And dSiteName <> "*" Or dSiteName.ToLower = "rate" Or dSiteName.ToLower = "rates" Then
                                                                    If RatesDetailRow.SiteName.Trim.Length > 35 Then
                                                                        strSpacer = RatesDetailRow.SiteName.Trim.Remove(35)
                                                                    Else
                                                                        strSpacer = RatesDetailRow.SiteName.Trim.PadRight(35)
                                                                    End If
                                                                    If String.IsNullOrEmpty(RatesDetailRow.NewSiteName) Then
                                                                        strIName = "Road"
                                                                    Else
                                                                        strIName = RatesDetailRow.NewSiteName.Trim
                                                                    End If
                                                                    lbxDiagnostics.Items.Add("Set ... " + strSpacer.Trim.PadRight(30) + "   " + strDistType.Trim.PadRight(30) + "   " + strMatch.PadRight(15) + "  " + intR.ToString)
                                                                End If
                                                            End If
                                                        ElseIf strWork.Trim.ToLower = "all" Or strWork.Trim = "*" Then
                                                            If sLSZipLocID(intR) = 0 Then sLSZipLocID(intR) = StartRateArray + intSetLength
                                                            If mDiagnostics And dSiteName <> "" Then
                                                                If dSiteName.Contains(strSpacer) And strSpacer <> "" Or dSiteName = RatesDetailRow.SiteName And dSiteName <> "" And dSiteName <> "*" Or dSiteName.ToLower = "rate" Or dSiteName.ToLower = "rates" Then
                                                                    If RatesDetailRow.SiteName.Trim.Length > 35 Then
                                                                        strSpacer = RatesDetailRow.SiteName.Trim.Remove(35)
                                                                    Else
                                                                        strSpacer = RatesDetailRow.SiteName.Trim.PadRight(35)
                                                                    End If
                                                                    If String.IsNullOrEmpty(RatesDetailRow.NewSiteName) Then
                                                                        strIName = "Road"
                                                                    Else
                                                                        strIName = RatesDetailRow.NewSiteName.Trim
                                                                    End If
                                                                    lbxDiagnostics.Items.Add("Set ... " + strSpacer.Trim.PadRight(30) + "   " + strDistType.Trim.PadRight(30) + "   " + strMatch.PadRight(15) + "  " + intR.ToString)
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                                ' Grows the rate arrays when the slot passes the
                                                ' capacity computed before the passes.
                                                If StartRateArray + intSetLength > intZipCnt Then
                                                    ReDim_Preserve(4, StartRateArray + intSetLength)
                                                End If

                                                ' RateArray layout here: column 0 is SiteName, 1 the
                                                ' locator label, 2 Classification, 3 NewSiteName or
                                                ' "Road". Column 4 is not written. Later label tests
                                                ' overwrite earlier ones.
                                                RateArray(0, StartRateArray + intSetLength) = RatesDetailRow.SiteName
                                                RateArray(1, StartRateArray + intSetLength) = ""

                                                ' A City with no State gives the label at level 8
                                                ' and records the slot in lastMaxRate if sRatesMatch
                                                ' rises.
                                                If String.IsNullOrWhiteSpace(RatesDetailRow.City) = False And RatesDetailRow.City.Trim <> "0" And RatesDetailRow.City.Trim <> "*" And RatesDetailRow.City.Trim.ToLower <> "all" And (String.IsNullOrWhiteSpace(RatesDetailRow.State) Or RatesDetailRow.State.Trim = "" Or RatesDetailRow.State.Trim = "0") Then
                                                    RateArray(1, StartRateArray + intSetLength) = RatesDetailRow.City.Trim : If sRatesMatch < 8 And maxMatch Then sRatesMatch = 8 : lastMaxRate = StartRateArray + intSetLength
                                                End If

                                                If RatesDetailRow.NewSiteName.Trim.Contains("LTL") = False Then
                                                    ' On non-LTL rows, a wildcard Region or City is the
                                                    ' label at level 7. Here the Region test ignores
                                                    ' Address.
                                                    If RatesDetailRow._Region.Trim = "*" Or RatesDetailRow._Region.Trim.ToLower = "all" Then RateArray(1, StartRateArray + intSetLength) = RatesDetailRow._Region.Trim : If sRatesMatch < 7 And maxMatch Then sRatesMatch = 7 : lastMaxRate = StartRateArray + intSetLength
                                                    If RatesDetailRow.City.Trim = "*" Or RatesDetailRow.City.Trim.ToLower = "all" Then RateArray(1, StartRateArray + intSetLength) = RatesDetailRow.City.Trim : If sRatesMatch < 7 And maxMatch Then sRatesMatch = 7 : lastMaxRate = StartRateArray + intSetLength
                                                End If
                                                ' A City with a State gives the "City State" label.
                                                ' This test compares City with "all" without
                                                ' lowering the case.
                                                If RatesDetailRow.City.Trim.Length > 1 And RatesDetailRow.City.Trim <> "0" And RatesDetailRow.City.Trim <> "*" And RatesDetailRow.City.Trim <> "all" And (String.IsNullOrWhiteSpace(RatesDetailRow.State) = False And RatesDetailRow.State.Trim <> "0") Then
                                                    RateArray(1, StartRateArray + intSetLength) = RatesDetailRow.City.Trim & " " & RatesDetailRow.State.Trim : If sRatesMatch < 6 And maxMatch Then sRatesMatch = 6
                                                End If

                                                ' ZipCode label, with the same handling as mode -1
                                                ' for 10-character zips and the ZoneRates name and
                                                ' class.
                                                If RatesDetailRow.ZipCode.Trim.Length > 1 And RatesDetailRow.ZipCode.Trim.Length <= 10 And RatesDetailRow.ZipCode.Trim <> "00000" And RatesDetailRow.ZipCode.Trim <> "000" And RatesDetailRow.ZipCode.Trim <> "0" Then
                                                    If sRatesMatch < 6 And maxMatch Then sRatesMatch = 6
                                                    If RatesDetailRow.ZipCode.Trim.Length < 10 Then
                                                        RateArray(1, StartRateArray + intSetLength) = RatesDetailRow.ZipCode.Trim
                                                    ElseIf RatesDetailRow.ZipCode.Trim.Length = 10 Then
                                                        If strLastName.Trim = "" And strLastClass.Trim = "" Then
                                                            RateArray(1, StartRateArray + intSetLength) = RatesDetailRow.ZipCode.Trim
                                                        Else
                                                            RateArray(1, StartRateArray + intSetLength) = strLastName.Trim & "-" & strLastClass.Trim
                                                        End If
                                                    End If
                                                End If
                                                ' A State with no City gives the State label at
                                                ' level 5.
                                                If RatesDetailRow.State.Trim.Length > 1 And RatesDetailRow.State.Trim <> "0" And (String.IsNullOrWhiteSpace(RatesDetailRow.City) Or RatesDetailRow.City.Trim = "0") Then
                                                    RateArray(1, StartRateArray + intSetLength) = RatesDetailRow.State.Trim : If sRatesMatch < 5 And maxMatch Then sRatesMatch = 5
                                                End If
                                                ' Any non-LTL Region other than "0" overrides every
                                                ' label set above and raises sRatesMatch to 4. For
                                                ' example, City "Reno", State "NV" and Region "West"
                                                ' end labelled "West".
                                                If String.IsNullOrWhiteSpace(RatesDetailRow._Region) = False And RatesDetailRow._Region.Trim <> "0" And RatesDetailRow.NewSiteName.Trim().Contains("LTL") = False Then
                                                    RateArray(1, StartRateArray + intSetLength) = RatesDetailRow._Region.Trim : If sRatesMatch < 4 And maxMatch Then sRatesMatch = 4
                                                End If

                                                ' LTL rows: a wildcard Region or City becomes the
                                                ' label at level 1, and a numeric Region goes to
                                                ' Rates(0).
                                                If RatesDetailRow.NewSiteName.Trim.Contains("LTL") Then
                                                    If RatesDetailRow._Region.Trim = "*" Or RatesDetailRow._Region.Trim.ToLower = "all" Then RateArray(1, StartRateArray + intSetLength) = RatesDetailRow._Region.Trim : If sRatesMatch < 1 And maxMatch Then sRatesMatch = 1
                                                    If RatesDetailRow.City.Trim = "*" Or RatesDetailRow.City.Trim.ToLower = "all" Then RateArray(1, StartRateArray + intSetLength) = RatesDetailRow.City.Trim : If sRatesMatch < 1 And maxMatch Then sRatesMatch = 1
                                                    If String.IsNullOrEmpty(RatesDetailRow._Region.Trim) Then Rates(0, StartRateArray + intSetLength) = 0.0 Else If IsNumeric(RatesDetailRow._Region) Then Rates(0, StartRateArray + intSetLength) = RatesDetailRow._Region Else Rates(0, StartRateArray + intSetLength) = 0.0
                                                End If
                                                ' Rates layout here: 0 numeric Region (LTL rows), 1
                                                ' MinCharge, 2–6 Cpm1–5, 7–11 WeightGrp1–5, 12–16
                                                ' SvcDays1–5, 17–21 LTLRate1–5, 22 Notes, 23–27
                                                ' LSZipLocID flags, 28 FTLRate, 34 set to 0, 35
                                                ' product category. Empty values become 0.0.
                                                Rates(34, StartRateArray + intSetLength) = 0.0
                                                If String.IsNullOrEmpty(RatesDetailRow.FTLRate) Then Rates(28, StartRateArray + intSetLength) = 0.0 Else Rates(28, StartRateArray + intSetLength) = RatesDetailRow.FTLRate
                                                ' MinCharge uses the same "a-b" encoding as the mode
                                                ' -1 Longitude column. For example, "5-10" gives
                                                ' "500" & "888" & "1000", stored as -5008881000.
                                                If String.IsNullOrEmpty(RatesDetailRow.MinCharge.Trim) Then
                                                    Rates(1, StartRateArray + intSetLength) = 0.0
                                                ElseIf RatesDetailRow.MinCharge.Contains("-") Then
                                                    strWork1 = RatesDetailRow.MinCharge.Remove(RatesDetailRow.MinCharge.IndexOf("-"))
                                                    If strWork1.Contains(".") Then strWork1 = CDec(strWork1) * 100 Else strWork1 = strWork1 + "00"
                                                    strWork2 = RatesDetailRow.MinCharge.Substring(RatesDetailRow.MinCharge.IndexOf("-") + 1)
                                                    If strWork2.Contains(".") Then strWork2 = CDec(strWork2) * 100 Else strWork2 = strWork2 + "00"
                                                    Rates(1, StartRateArray + intSetLength) = -CDec(strWork1 + "888" + strWork2)
                                                Else
                                                    Rates(1, StartRateArray + intSetLength) = CDec(RatesDetailRow.MinCharge)
                                                End If
                                                ' Cost-per-mile values fill columns 2 to 6, the same
                                                ' columns Trans1 to Trans5 use in mode -1.
                                                If String.IsNullOrEmpty(RatesDetailRow.Cpm1) Then Rates(2, StartRateArray + intSetLength) = 0.0 Else Rates(2, StartRateArray + intSetLength) = RatesDetailRow.Cpm1
                                                If String.IsNullOrEmpty(RatesDetailRow.Cpm2) Then Rates(3, StartRateArray + intSetLength) = 0.0 Else Rates(3, StartRateArray + intSetLength) = RatesDetailRow.Cpm2
                                                If String.IsNullOrEmpty(RatesDetailRow.Cpm3) Then Rates(4, StartRateArray + intSetLength) = 0.0 Else Rates(4, StartRateArray + intSetLength) = RatesDetailRow.Cpm3
                                                If String.IsNullOrEmpty(RatesDetailRow.Cpm4) Then Rates(5, StartRateArray + intSetLength) = 0.0 Else Rates(5, StartRateArray + intSetLength) = RatesDetailRow.Cpm4
                                                If String.IsNullOrEmpty(RatesDetailRow.Cpm5) Then Rates(6, StartRateArray + intSetLength) = 0.0 Else Rates(6, StartRateArray + intSetLength) = RatesDetailRow.Cpm5
                                                ' Weight groups fill columns 7 to 11, the columns
                                                ' Quantity1 to Quantity5 use in mode -1.
                                                If String.IsNullOrEmpty(RatesDetailRow.WeightGrp1) Then Rates(7, StartRateArray + intSetLength) = 0.0 Else Rates(7, StartRateArray + intSetLength) = RatesDetailRow.WeightGrp1
                                                If String.IsNullOrEmpty(RatesDetailRow.WeightGrp2) Then Rates(8, StartRateArray + intSetLength) = 0.0 Else Rates(8, StartRateArray + intSetLength) = RatesDetailRow.WeightGrp2
                                                If String.IsNullOrEmpty(RatesDetailRow.WeightGrp3) Then Rates(9, StartRateArray + intSetLength) = 0.0 Else Rates(9, StartRateArray + intSetLength) = RatesDetailRow.WeightGrp3
                                                If String.IsNullOrEmpty(RatesDetailRow.WeightGrp4) Then Rates(10, StartRateArray + intSetLength) = 0.0 Else Rates(10, StartRateArray + intSetLength) = RatesDetailRow.WeightGrp4
                                                If String.IsNullOrEmpty(RatesDetailRow.WeightGrp5) Then Rates(11, StartRateArray + intSetLength) = 0.0 Else Rates(11, StartRateArray + intSetLength) = RatesDetailRow.WeightGrp5
                                                ' Service days fill columns 12 to 16.
                                                If String.IsNullOrEmpty(RatesDetailRow.SvcDays1) Then Rates(12, StartRateArray + intSetLength) = 0.0 Else Rates(12, StartRateArray + intSetLength) = RatesDetailRow.SvcDays1
                                                If String.IsNullOrEmpty(RatesDetailRow.SvcDays2) Then Rates(13, StartRateArray + intSetLength) = 0.0 Else Rates(13, StartRateArray + intSetLength) = RatesDetailRow.SvcDays2
                                                If String.IsNullOrEmpty(RatesDetailRow.SvcDays3) Then Rates(14, StartRateArray + intSetLength) = 0.0 Else Rates(14, StartRateArray + intSetLength) = RatesDetailRow.SvcDays3
                                                If String.IsNullOrEmpty(RatesDetailRow.SvcDays4) Then Rates(15, StartRateArray + intSetLength) = 0.0 Else Rates(15, StartRateArray + intSetLength) = RatesDetailRow.SvcDays4
                                                If String.IsNullOrEmpty(RatesDetailRow.SvcDays5) Then Rates(16, StartRateArray + intSetLength) = 0.0 Else Rates(16, StartRateArray + intSetLength) = RatesDetailRow.SvcDays5
                                                ' LTL rates fill columns 17 to 21.
                                                If String.IsNullOrEmpty(RatesDetailRow.LTLRate1) Then Rates(17, StartRateArray + intSetLength) = 0.0 Else Rates(17, StartRateArray + intSetLength) = RatesDetailRow.LTLRate1
                                                If String.IsNullOrEmpty(RatesDetailRow.LTLRate2) Then Rates(18, StartRateArray + intSetLength) = 0.0 Else Rates(18, StartRateArray + intSetLength) = RatesDetailRow.LTLRate2
                                                If String.IsNullOrEmpty(RatesDetailRow.LTLRate3) Then Rates(19, StartRateArray + intSetLength) = 0.0 Else Rates(19, StartRateArray + intSetLength) = RatesDetailRow.LTLRate3
                                                If String.IsNullOrEmpty(RatesDetailRow.LTLRate4) Then Rates(20, StartRateArray + intSetLength) = 0.0 Else Rates(20, StartRateArray + intSetLength) = RatesDetailRow.LTLRate4
                                                If String.IsNullOrEmpty(RatesDetailRow.LTLRate5) Then Rates(21, StartRateArray + intSetLength) = 0.0 Else Rates(21, StartRateArray + intSetLength) = RatesDetailRow.LTLRate5
                                                If String.IsNullOrEmpty(RatesDetailRow.Notes) Then
                                                    Rates(22, StartRateArray + intSetLength) = 0.0
                                                ElseIf RatesDetailRow.Notes.Trim = "" Then
                                                    Rates(22, StartRateArray + intSetLength) = 0.0
                                                Else
                                                    Rates(22, StartRateArray + intSetLength) = RatesDetailRow.Notes
                                                End If

                                                ' Same digit flags as mode -1. Here the product
                                                ' category is written between the hundreds flag and
                                                ' the tens flag; the order of these writes changes
                                                ' no values.
                                                If CInt(RatesDetailRow.LSZipLocID / 10000) = 1 Then Rates(23, StartRateArray + intSetLength) = 1 Else If CInt(RatesDetailRow.LSZipLocID / 10000) = 2 Then Rates(23, StartRateArray + intSetLength) = 2 Else Rates(23, StartRateArray + intSetLength) = 0.0
                                                intWork = RatesDetailRow.LSZipLocID - CInt(RatesDetailRow.LSZipLocID / 10000) * 10000
                                                If CInt(intWork / 1000) = 1 Then Rates(24, StartRateArray + intSetLength) = 1 Else If CInt(intWork / 1000) = 2 Then Rates(24, StartRateArray + intSetLength) = 2 Else Rates(24, StartRateArray + intSetLength) = 0.0
                                                intWork = RatesDetailRow.LSZipLocID - CInt(RatesDetailRow.LSZipLocID / 10000) * 10000
                                                intWork = intWork - CInt(intWork / 1000) * 1000
                                                If CInt(intWork / 100) = 1 Then Rates(25, StartRateArray + intSetLength) = 1 Else If CInt(intWork / 100) = 2 Then Rates(25, StartRateArray + intSetLength) = 2 Else Rates(25, StartRateArray + intSetLength) = 0.0
                                                ' When SiteCategories is 1 or less, the category
                                                ' read for an earlier entry in this call is stored,
                                                ' or 0 if none.
                                                If RatesDetailRow.SiteCategories > 1 Then
                                                    intProdCategory = 0
                                                    intProdCategory = ReadSiteCategory(RatesDetailRow.SiteCategories, "ProductCategory")
                                                    Rates(35, StartRateArray + intSetLength) = intProdCategory
                                                Else
                                                    Rates(35, StartRateArray + intSetLength) = intProdCategory
                                                End If
                                                intWork = RatesDetailRow.LSZipLocID - CInt(RatesDetailRow.LSZipLocID / 10000) * 10000
                                                intWork = intWork - CInt(intWork / 1000) * 1000
                                                intWork = intWork - CInt(intWork / 100) * 100
                                                If CInt(intWork / 10) = 1 Then Rates(26, StartRateArray + intSetLength) = 1 Else If CInt(intWork / 10) = 2 Then Rates(26, StartRateArray + intSetLength) = 2 Else Rates(26, StartRateArray + intSetLength) = 0.0
                                                intWork = RatesDetailRow.LSZipLocID - CInt(RatesDetailRow.LSZipLocID / 10000) * 10000
                                                intWork = intWork - CInt(intWork / 1000) * 1000
                                                intWork = intWork - CInt(intWork / 100) * 100
                                                intWork = intWork - CInt(intWork / 10) * 10
                                                If intWork = 1 Then Rates(27, StartRateArray + intSetLength) = 1 Else If intWork = 2 Then Rates(27, StartRateArray + intSetLength) = 2 Else Rates(27, StartRateArray + intSetLength) = 0.0
                                                ' Column 2 carries Classification in this mode, and
                                                ' the Mileage step tests it as mode -1 tests
                                                ' Address.
                                                RateArray(2, StartRateArray + intSetLength) = RatesDetailRow.Classification
                                                If String.IsNullOrEmpty(RatesDetailRow.NewSiteName) Then RateArray(3, StartRateArray + intSetLength) = "Road" Else RateArray(3, StartRateArray + intSetLength) = RatesDetailRow.NewSiteName.Trim
                                                ' On a non-LTL row with a Classification other than
                                                ' "0", an empty label becomes "Mileage". An existing
                                                ' label instead raises sRatesMatch to 5.
                                                If (RatesDetailRow.NewSiteName.Trim().Contains("LTL")) = False AndAlso String.IsNullOrEmpty(RatesDetailRow.Classification.Trim) = False AndAlso RatesDetailRow.Classification.Trim <> "0" Then
                                                    If RateArray(1, StartRateArray + intSetLength) = "" Then
                                                        RateArray(1, StartRateArray + intSetLength) = "Mileage"
                                                    ElseIf sRatesMatch < 5 And maxMatch Then
                                                        sRatesMatch = 5
                                                    End If
                                                End If
                                                ' Diagnostic columns: the rate name cut or padded to
                                                ' 35 characters and the label to 25.
                                                If RatesDetailRow.SiteName.Trim.Length > 35 Then
                                                    strSpacer = RatesDetailRow.SiteName.Trim.Remove(35)
                                                Else
                                                    strSpacer = RatesDetailRow.SiteName.Trim.PadRight(35)
                                                End If
                                                If RateArray(1, StartRateArray + intSetLength).Length > 25 Then
                                                    strDistType = RateArray(1, StartRateArray + intSetLength).Remove(25)
                                                Else
                                                    strDistType = RateArray(1, StartRateArray + intSetLength).PadRight(25)
                                                End If
                                                strTransit = Rates(22, StartRateArray + intSetLength).ToString
                                                strIName = RateArray(3, StartRateArray + intSetLength)
                                                If IsNothing(strIName) Then strIName = "LTL/MI"
                                                ' Same listing rule as in mode -1; the line ends
                                                ' with the position of the last site scanned.
                                                If mDiagnostics And dSiteName <> "" Then
                                                    If dSiteName.Contains("All") Or dSiteName.ToLower = "rate" Or dSiteName.ToLower = "rates" Or dSiteName = strSpacer.Trim And dSiteName <> "" And dSiteName <> "*" Then
                                                        lbxDiagnostics.Items.Add("Set [" & (StartRateArray + intSetLength) & "] " + strSpacer.Trim.PadRight(30) + "   " + strDistType.Trim.PadRight(30) + "   " + RateArray(3, StartRateArray + intSetLength).PadLeft(8) + "  " + intR.ToString)
                                                    End If
                                                End If

                                            End If

                                        End If
                                    Next SiteLocationDetailRow

                                End If

                            ElseIf intProdCat = 8 AndAlso StartRateArray + intSetLength < intmaxStops Then
                                ' SKU rows take a slot once, in the level-8 pass, with no site
                                ' matching and no site assignment. Column 0 gets SiteName, 1
                                ' State, 2 City and 3 "SKU".
                                intSetLength = intSetLength + 1
                                RateArray(0, StartRateArray + intSetLength) = RatesDetailRow.SiteName
                                RateArray(1, StartRateArray + intSetLength) = RatesDetailRow.State
                                RateArray(2, StartRateArray + intSetLength) = RatesDetailRow.City
                                RateArray(3, StartRateArray + intSetLength) = "SKU"
                                ' SKU entries fill the weight, cost, service-day and LTL-rate
                                ' columns only. Columns 0, 1 and 22 onward keep whatever that slot
                                ' already held.
                                If String.IsNullOrEmpty(RatesDetailRow.WeightGrp1) Then Rates(7, StartRateArray + intSetLength) = 0.0 Else Rates(7, StartRateArray + intSetLength) = RatesDetailRow.WeightGrp1
                                If String.IsNullOrEmpty(RatesDetailRow.WeightGrp2) Then Rates(8, StartRateArray + intSetLength) = 0.0 Else Rates(8, StartRateArray + intSetLength) = RatesDetailRow.WeightGrp2
                                If String.IsNullOrEmpty(RatesDetailRow.WeightGrp3) Then Rates(9, StartRateArray + intSetLength) = 0.0 Else Rates(9, StartRateArray + intSetLength) = RatesDetailRow.WeightGrp3
                                If String.IsNullOrEmpty(RatesDetailRow.WeightGrp4) Then Rates(10, StartRateArray + intSetLength) = 0.0 Else Rates(10, StartRateArray + intSetLength) = RatesDetailRow.WeightGrp4
                                If String.IsNullOrEmpty(RatesDetailRow.WeightGrp5) Then Rates(11, StartRateArray + intSetLength) = 0.0 Else Rates(11, StartRateArray + intSetLength) = RatesDetailRow.WeightGrp5
                                If String.IsNullOrEmpty(RatesDetailRow.Cpm1) Then Rates(2, StartRateArray + intSetLength) = 0.0 Else Rates(2, StartRateArray + intSetLength) = RatesDetailRow.Cpm1
                                If String.IsNullOrEmpty(RatesDetailRow.Cpm2) Then Rates(3, StartRateArray + intSetLength) = 0.0 Else Rates(3, StartRateArray + intSetLength) = RatesDetailRow.Cpm2
                                If String.IsNullOrEmpty(RatesDetailRow.Cpm3) Then Rates(4, StartRateArray + intSetLength) = 0.0 Else Rates(4, StartRateArray + intSetLength) = RatesDetailRow.Cpm3
                                If String.IsNullOrEmpty(RatesDetailRow.Cpm4) Then Rates(5, StartRateArray + intSetLength) = 0.0 Else Rates(5, StartRateArray + intSetLength) = RatesDetailRow.Cpm4
                                If String.IsNullOrEmpty(RatesDetailRow.Cpm5) Then Rates(6, StartRateArray + intSetLength) = 0.0 Else Rates(6, StartRateArray + intSetLength) = RatesDetailRow.Cpm5
                                If String.IsNullOrEmpty(RatesDetailRow.SvcDays1) Then Rates(12, StartRateArray + intSetLength) = 0.0 Else Rates(12, StartRateArray + intSetLength) = RatesDetailRow.SvcDays1
                                If String.IsNullOrEmpty(RatesDetailRow.SvcDays2) Then Rates(13, StartRateArray + intSetLength) = 0.0 Else Rates(13, StartRateArray + intSetLength) = RatesDetailRow.SvcDays2
                                If String.IsNullOrEmpty(RatesDetailRow.SvcDays3) Then Rates(14, StartRateArray + intSetLength) = 0.0 Else Rates(14, StartRateArray + intSetLength) = RatesDetailRow.SvcDays3
                                If String.IsNullOrEmpty(RatesDetailRow.SvcDays4) Then Rates(15, StartRateArray + intSetLength) = 0.0 Else Rates(15, StartRateArray + intSetLength) = RatesDetailRow.SvcDays4
                                If String.IsNullOrEmpty(RatesDetailRow.SvcDays5) Then Rates(16, StartRateArray + intSetLength) = 0.0 Else Rates(16, StartRateArray + intSetLength) = RatesDetailRow.SvcDays5
                                If String.IsNullOrEmpty(RatesDetailRow.LTLRate1) Then Rates(17, StartRateArray + intSetLength) = 0.0 Else Rates(17, StartRateArray + intSetLength) = RatesDetailRow.LTLRate1
                                If String.IsNullOrEmpty(RatesDetailRow.LTLRate2) Then Rates(18, StartRateArray + intSetLength) = 0.0 Else Rates(18, StartRateArray + intSetLength) = RatesDetailRow.LTLRate2
                                If String.IsNullOrEmpty(RatesDetailRow.LTLRate3) Then Rates(19, StartRateArray + intSetLength) = 0.0 Else Rates(19, StartRateArray + intSetLength) = RatesDetailRow.LTLRate3
                                If String.IsNullOrEmpty(RatesDetailRow.LTLRate4) Then Rates(20, StartRateArray + intSetLength) = 0.0 Else Rates(20, StartRateArray + intSetLength) = RatesDetailRow.LTLRate4
                                If String.IsNullOrEmpty(RatesDetailRow.LTLRate5) Then Rates(21, StartRateArray + intSetLength) = 0.0 Else Rates(21, StartRateArray + intSetLength) = RatesDetailRow.LTLRate5
                            End If
                        ElseIf intProdCat = 8 And (ReadSiteCategory(RatesDetailRow.SiteCategories, "SiteCategories") = 1 And RatesDetailRow.NewSiteName.Contains("DEFAULTS") = False And RatesDetailRow.NewSiteName.ToLower.Contains("ltl") = False) AndAlso String.IsNullOrWhiteSpace(RatesDetailRow.Notes) = False Then
                            'Distances array
                            intSetCount = intSetCount + 1
                            ' Distance entries are limited to the level-8 pass by the branch
                            ' condition, so each qualifying row is stored once per call.
                            intDStart = intDStart + 1     'Need this to array taking rates and distances
                            ' Grows the distance arrays with selector 6 when the count passes the
                            ' capacity computed before the passes.
                            If StartDistanceArray + intDStart > intNonLtlZips Then
                                ReDim_Preserve(6, StartDistanceArray + intDStart)
                            End If
                            ' DistanceArray columns 0 to 4 take SiteName, City, State, ZipCode and
                            ' Region, with blanks stored as "".
                            If String.IsNullOrWhiteSpace(RatesDetailRow.SiteName) = False Then DistanceArray(0, StartDistanceArray + intDStart) = RatesDetailRow.SiteName Else DistanceArray(0, StartDistanceArray + intDStart) = ""
                            If String.IsNullOrWhiteSpace(RatesDetailRow.City) = False Then DistanceArray(1, StartDistanceArray + intDStart) = RatesDetailRow.City Else DistanceArray(1, StartDistanceArray + intDStart) = ""
                            If String.IsNullOrWhiteSpace(RatesDetailRow.State) = False Then DistanceArray(2, StartDistanceArray + intDStart) = RatesDetailRow.State Else DistanceArray(2, StartDistanceArray + intDStart) = ""
                            If String.IsNullOrWhiteSpace(RatesDetailRow.ZipCode) = False Then DistanceArray(3, StartDistanceArray + intDStart) = RatesDetailRow.ZipCode Else DistanceArray(3, StartDistanceArray + intDStart) = ""
                            If String.IsNullOrWhiteSpace(RatesDetailRow._Region) = False Then DistanceArray(4, StartDistanceArray + intDStart) = RatesDetailRow._Region Else DistanceArray(4, StartDistanceArray + intDStart) = ""
                            ' DistanceRates column 0 takes Notes when numeric, else 0.0. Column 1
                            ' takes NewSiteName when numeric; a blank NewSiteName leaves column 1
                            ' untouched.
                            If IsNumeric(RatesDetailRow.Notes) Then DistanceRates(0, StartDistanceArray + intDStart) = RatesDetailRow.Notes Else DistanceRates(0, StartDistanceArray + intDStart) = 0.0
                            If String.IsNullOrWhiteSpace(RatesDetailRow.NewSiteName) = False Then
                                If IsNumeric(RatesDetailRow.NewSiteName) Then DistanceRates(1, StartDistanceArray + intDStart) = RatesDetailRow.NewSiteName Else DistanceRates(1, StartDistanceArray + intDStart) = 0.0
                            End If
                            ' A numeric WeightGrp1 goes to DistanceRates column 2. A blank one
                            ' leaves the column untouched, and a non-numeric one stores 0.0.
                            If String.IsNullOrWhiteSpace(RatesDetailRow.WeightGrp1) = False Then
                                If IsNumeric(RatesDetailRow.WeightGrp1) Then
                                    DistanceRates(2, StartDistanceArray + intDStart) = RatesDetailRow.WeightGrp1
                                    ' nDepot is 5 when CInt of WeightGrp1 is 5 and 0 otherwise.
                                    ' CInt rounds, so "4.6" also gives 5. The last distance row
                                    ' with a numeric WeightGrp1 decides the final value.
                                    If CInt(RatesDetailRow.WeightGrp1) = 5 Then nDepot = 5 Else nDepot = 0
                                Else
                                    DistanceRates(2, StartDistanceArray + intDStart) = 0.0
                                End If
                            End If
                        End If
                        ' The limit here is intmaxRates, while entries above are gated by
                        ' intmaxStops. The message and Exit For end only the current pass.
                        If StartRateArray + intSetLength >= intmaxRates Then
                            MessageBox.Show("Rate records equal or exceed maximum number of records")
                            Exit For
                        End If

                    Next RatesDetailRow
                End If
                ' Passes 3 and 2 have no level tests, so they add no entries.
                intProdCat = intProdCat - 1
            Loop While intProdCat >= 1
            ' Saves the rate and distance totals so the next call appends after them.
            GetRateArraySize = StartRateArray + intSetLength
            GetDistanceArraySize = StartDistanceArray + intDStart
            TotalRateRecords = GetRateArraySize

            ' Releases both adapters and drops the table references after all passes.
            If objSiteLocationAdapter IsNot Nothing Then
                objSiteLocationAdapter.Dispose()
                objSiteLocationAdapter.Connection.Close()
                objSiteLocationAdapter = Nothing
                objSiteLocationDataTable = Nothing
            End If
            If objRatesAdapter IsNot Nothing Then
                objRatesAdapter.Dispose()
                objRatesAdapter.Connection.Close()
                objRatesAdapter = Nothing
                objRatesDataTable = Nothing
            End If
        End If
        ' The lane arguments come back at indices 1 to 7 in parameter order. TrueDistance is
        ' stored as its string form. The array is returned whether or not either mode ran.
        sVariable(1) = RatebyLane
        sVariable(2) = FixedbyLane
        sVariable(3) = ShipWtbyLane
        sVariable(4) = SvcbyLane
        sVariable(5) = MinimumCharge
        sVariable(6) = ModeType
        sVariable(7) = TrueDistance
        Return sVariable

    End Function

End Class
