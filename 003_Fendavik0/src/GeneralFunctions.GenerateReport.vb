' Builds a fixed-width text report of the sites in the SiteLocation table and returns it as one
' string, with each heading line optionally prefixed by a $HDG or $HD2 marker. The function first
' loads the table and resets module-level rate arrays. It then copies several arguments into
' module fields and calls SetRates, GetParameters and SelectedSites before any report text is
' built. Two passes over the rows then collect facility names into a local array. After that,
' Analytics 3 lists sites by category section with five product columns and totals, and other
' modes print a totals line and a solution-parameters block. Option Strict Off lets the many
' string-to-number assignments convert implicitly.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.FileIO

Partial Module GeneralFunctions

    ''' <summary>
    ''' Returns the report text. Analytics picks the layout: 2 prints only the title and column
    ''' heading, 3 prints the category listing with totals, and any other value prints the totals
    ''' and parameters block; adding 1000 drops the heading markers. gShowLoadsOn picks the
    ''' listing's column source: 0 for capacity, 1 for quantity sold, 2 for transactions. mRegionID
    ''' and mProductID filter by region and by product letters A to E. BoundaryNoneOn and
    ''' BoundaryRadiusOn, with the Boundary strings, decide whether a site passes the radius test.
    ''' The gnewSiteName arrays are indexed by 1-based row position.
    ''' </summary>
    Public Function GenerateReport(ByVal gnumbersites As Integer, ByVal UserID As Integer, ByVal intPrdts As Integer, ByVal Analytics As Integer, ByVal mRegionID As String, ByVal mcurrentSolutionID As Integer, ByVal WhsFx As Decimal, ByVal intSCPosition As Integer, ByVal gLoadFactor As String, ByVal mGreenfield As Boolean, ByVal mGreenfieldRates As Boolean, ByVal gRatesMatch As Integer, ByVal mOptInbound As Boolean, ByVal mProximity As Boolean, ByVal mShowRatesOn As Boolean, ByVal mShowVehiclesOn As Boolean, ByVal mhubandspokeclicked As Boolean, ByVal mCrossDockForced As Boolean, ByVal mInboundForced As Boolean, ByVal mSourcingClicked As Boolean, ByVal mProductID As String, ByVal mProductCostOn As Boolean, ByVal mLogix_Extended As Integer, ByVal gOpt100Pt As Integer, ByVal gwhsCost1() As Double, ByVal gwhscost2() As Double, ByVal gwhscost3() As Double, ByVal gwhscost4() As Double, ByVal gwhscost5() As Double, ByVal gTransCost1() As Double, ByVal gTranscost2() As Double, ByVal gTranscost3() As Double, ByVal gTranscost4() As Double, ByVal gTranscost5() As Double, ByVal gTranscost6() As Double, ByVal gTranscost7() As Double, ByVal gnewSiteName0() As String, ByVal gnewSiteName1() As String, ByVal gnewSiteName2() As String, ByVal gnewSiteName3() As String, ByVal gnewSiteName4() As String, ByVal gnewSiteName5() As String, ByVal gShowLoadsOn As Integer, ByVal BoundaryRadius As String, ByVal BoundaryLat As String, ByVal BoundaryLong As String, ByVal BoundaryRadiusOn As Boolean, ByVal BoundaryNoneOn As Boolean, ByVal DisplayDetail As Boolean, ByVal DisplayOutbound As Boolean, ByVal DisplayInbound As Boolean, ByVal TotalVeh As Integer, ByVal TotalRtes As Integer, ByVal intVehperDC() As Integer, ByVal gDirectShip As Boolean, ByVal gInbProximity As Boolean, ByVal gMatchCaseON As Boolean, ByVal gTLFleet As Integer, ByVal gGetExternalRates As Boolean, ByVal strTmBtwnStops As String, ByVal mVehCap As Integer) As String
        ' The table is filled once, and every pass below walks its rows in the same order. That
        ' shared order is what lets the running counter indx1 line up with the per-row entries of
        ' the gnewSiteName arrays.
        Dim SiteLocationTableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDataTable As New Database1DataSet.SiteLocationDataTable
        Dim lastRow As Database1DataSet.SiteLocationRow
        SiteLocationTableAdapter.Fill(SiteLocationDataTable)
        ' NumTotalSites is the loaded row count; it sizes the per-row arrays below and bounds
        ' arrFacility.
        Dim NumTotalSites As Integer = SiteLocationDataTable.Count
        Dim minQ As Decimal = New Decimal(600)
        Dim maxQ As Decimal = New Decimal(300)
        Dim strSiteName As String
        Dim strMileDist As String
        ' The result starts as Nothing. VB string concatenation treats Nothing as an empty string,
        ' so the first append at the title yields plain text.
        GenerateReport = Nothing
        Dim gwhsCost6(gnumbersites) As Double
        Dim gwhsCost7(5) As Double
        Dim gTrnsCost8(5) As Double
        Dim gTrnsCost9(5) As Double
        Dim i As Integer
        Dim intAGOCategory As Integer
        Dim intAGOCategory1 As Integer
        Dim intCategory As Integer
        Dim strCategory As String
        Dim strCategoryOrder As String
        Dim strCategoryName As String
        Dim a As Integer
        Dim strQty As String
        Dim strQty6 As String
        Dim strQty5 As String
        Dim strQty4 As String
        Dim strQty3 As String
        Dim strQty2 As String
        Dim strQty1 As String
        Dim strHDG As String
        Dim strHD2 As String
        Dim numFixedWhse As Double
        Dim TotalProdSold(5) As Double
        Dim TotalFixedCostDollars(5) As Double
        Dim grandTotalFACD As Long
        Dim grandTotalFACD1 As Long
        Dim grandTotalFreq As Long
        Dim TotalFixedCostDollars2(5) As Double
        Dim grandTotalFACD2 As Double
        Dim grandTotalVolumeSold As Double
        Dim TotalFixedWhses As Double
        Dim TotalFixedWhses1 As Long
        Dim TotalFixedWhses2 As Long
        Dim PrdtSC_CapacityWhse(10) As Integer
        Dim ReportDefaults(6) As Integer
        Dim strCustomerCategoryOrder As String
        Dim strCategoryOutput As String
        Dim intCategoryApplies As Integer
        Dim NumCategory As Integer
        Dim strCustomerApplies As String
        Dim strCustName As String
        Dim strCustCity As String
        Dim strNewSiteName As String
        Dim strProdQuant1 As String
        Dim strProdQuant2 As String
        Dim strProdQuant3 As String
        Dim strProdQuant4 As String
        Dim strProdQuant5 As String
        Dim intShowSite As Integer
        Dim intMaxPrdt As Integer
        Dim NumShowSites As Integer
        Dim arrFacility(gnumbersites) As String
        Erase gwhsCost6
        Erase gwhsCost7
        Erase gTrnsCost8
        Erase gTrnsCost9
        ' sLSZipLocID is resized to the row count, keeping its existing entries.
        ReDim Preserve sLSZipLocID(NumTotalSites)
        ' With Preserve, only the last bound of a multi-dimensional array may change. So if
        ' RateArray or Rates already exist, they must have first bounds 3 and 33, or these
        ' statements throw. The second bound follows intmaxrates.
        ReDim Preserve RateArray(3, intmaxrates)
        ReDim Preserve Rates(33, intmaxrates)
        ' The site-name arrays arrive ByVal, so these resizes build new arrays seen only inside
        ' this call. Sizing them to the row count keeps indx1, which runs from 1 to NumTotalSites,
        ' in range. Entries beyond the caller's length are padded with Nothing.
        ReDim Preserve gnewSiteName0(NumTotalSites)
        ReDim Preserve gnewSiteName1(NumTotalSites)
        ReDim Preserve gnewSiteName2(NumTotalSites)
        ReDim Preserve gnewSiteName3(NumTotalSites)
        ReDim Preserve gnewSiteName4(NumTotalSites)
        ReDim Preserve gnewSiteName5(NumTotalSites)
        ' These module-level fields are set from this call's arguments before the SetRates and
        ' GetParameters calls run, so anything those calls read from them sees the current
        ' report's settings. gInvRate is set from a fixed string.
        gInvRate = "3222"
        mLoadFactor = gLoadFactor
        TLFleet = gTLFleet
        gTmBtwnStops = strTmBtwnStops
        gGreenfieldRates = mGreenfieldRates
        VehCap = mVehCap
        ' Clears every rate column from 0 to intmaxrates. Rows 0 to 3 of RateArray become empty
        ' strings and rows 0 to 28 of Rates become Nothing, so entries kept by the Preserve
        ' resizes are not reused. Rows 29 to 33 of Rates are not touched by this loop.
        For intInvRateSetToZero = 0 To intmaxrates
            For intInvRateArraySetToZero = 0 To 28
                If intInvRateArraySetToZero <= 3 Then RateArray(intInvRateArraySetToZero, intInvRateSetToZero) = ""
                Rates(intInvRateArraySetToZero, intInvRateSetToZero) = Nothing
            Next
        Next

        ' Counts matching rows in the loop that follows. It is reset to zero before the second
        ' name pass, where it serves as the next write position in arrFacility.
        Dim NumTotalApplySites As Integer
        ' Counts non-customer sites, meaning categories 2 to 31 except the 24 to 27 group.
        For Each row As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows
            ' And does not short-circuit, so ReadSiteCategory is called for each of the first five
            ' comparisons on every row. Only the AndAlso before the last test skips that call when
            ' the earlier tests fail.
            If ReadSiteCategory(row.SiteCategories, "SiteCategories") > 1 And ReadSiteCategory(row.SiteCategories, "SiteCategories") <> 24 And ReadSiteCategory(row.SiteCategories, "SiteCategories") <> 25 _
            And ReadSiteCategory(row.SiteCategories, "SiteCategories") <> 26 And ReadSiteCategory(row.SiteCategories, "SiteCategories") <> 27 _
            AndAlso ReadSiteCategory(row.SiteCategories, "SiteCategories") < 32 Then NumTotalApplySites = NumTotalApplySites + 1
        Next
        ' Preserve resizes arrFacility to the larger of gnumbersites and the loaded row count. The
        ' slot-marking loop and the first-pass name search below index it from 1 to gnumbersites,
        ' and the second pass may fill one slot per loaded row.
        ReDim Preserve arrFacility(Max(NumTotalSites, gnumbersites))
        ' Solution 3 is handled as solution 2 with optDistance set, so the parameters block later
        ' prints both the Supply Chain Network and the Service Optimization lines. Every other ID
        ' clears optDistance, which is module-level and would otherwise keep its value from an
        ' earlier call.
        If mcurrentSolutionID = 3 Then
            mcurrentSolutionID = 2
            optDistance = True
        Else
            optDistance = False
        End If
        ' The two SetRates calls differ only in the argument before gRatesMatch: -1 for the first
        ' and -2 for the external pass. The second call runs only when gGetExternalRates is True.
        ' gGetExternalRatesON is assigned only in that case, so on a False call it keeps its prior
        ' value.
        SetRates(UserID, 0, "0", "", "", "", "", "", "", "", "", "", "0", "0", "1", "0", "0", "Nothing", 0, -1, gRatesMatch, gDirectShip, mGreenfield, mGreenfieldRates, gMatchCaseON)
        If gGetExternalRates = True Then
            gGetExternalRatesON = gGetExternalRates
            SetRates(UserID, 0, "0", "", "", "", "", "", "", "", "", "", "0", "0", "1", "0", "0", "Nothing", 0, -2, gRatesMatch, gDirectShip, mGreenfield, mGreenfieldRates, gMatchCaseON)
        End If
        ' GetParameters receives the module-level rate fields. The capacity listing later
        ' multiplies quantities by mWhsCbSF(1) to mWhsCbSF(5), so those entries are read only
        ' after this call.
        GetParameters(UserID, mInTransRate, mOutTransRate, mTransWtUnit, mPrdtRate, mWhsFixedRateBreak, mWhsFixedRate1, mWhsFixedRate2, mWhsCbSF)
        ' SelectedSites runs before the intNumberUserSelectedSites test, which decides whether the
        ' solution is switched to 4.
        SelectedSites()
        ' Reading Trim on a Nothing string throws NullReferenceException. Catching it turns a
        ' missing region filter into an empty string, which every region test treats as match-all.
        Try
            Dim intRegionLength As Integer = mRegionID.Trim.Length
        Catch ex As NullReferenceException
            mRegionID = ""
        End Try
        ' Same normalization for the product filter; an empty product filter admits all five
        ' products.
        Try
            Dim intProductLength As Integer = mProductID.Trim.Length
        Catch ex As NullReferenceException
            mProductID = ""
        End Try
        ' Any user-selected site switches the solution to 4, overriding the 3-to-2 mapping.
        ' optDistance stays True in that case, so the parameters block prints both Service
        ' Optimization and Selected Sites.
        If intNumberUserSelectedSites > 0 Then mcurrentSolutionID = 4
        ' Totals and counters start at zero on each call. The Analytics 3 totals are built only by
        ' the listing loop.
        grandTotalFACD = 0
        grandTotalFACD1 = 0
        grandTotalVolumeSold = 0
        grandTotalFreq = 0
        grandTotalFACD2 = 0
        NumShowSites = 0
        intMaxPrdt = 1
        ' Reset so the second name pass starts writing arrFacility at slot 1.
        NumTotalApplySites = 0
        ' A value above 1000 is a flag: 1000 is subtracted and both heading markers are dropped,
        ' so 1003 gives the Analytics 3 layout with plain headings. Otherwise the title gets $HDG
        ' and the column heading gets $HD2.
        If Analytics > 1000 Then
            Analytics = Analytics - 1000
            strHDG = ""
            strHD2 = ""
        Else
            strHDG = "$HDG"
            strHD2 = "$HD2"
        End If
        ' ReportDefaults is a fresh local array, so these zero tests always pass and set the four
        ' defaults. A category 1 DEFAULTS row met in the first pass may then replace them.
        If ReportDefaults(1) = 0 Then ReportDefaults(1) = 6000  'initialize for a site named DEFAULTS
        If ReportDefaults(2) = 0 Then ReportDefaults(2) = 450   'initialize for a site named DEFAULTS
        If ReportDefaults(3) = 0 Then ReportDefaults(3) = 800  'initialize for a site named DEFAULTS
        If ReportDefaults(4) = 0 Then ReportDefaults(4) = 600   'initialize for a site named DEFAULTS

        strProdQuant1 = "" : strProdQuant2 = "" : strProdQuant3 = "" : strProdQuant4 = "" : strProdQuant5 = ""

        ' Index 0 of each totals array holds the sum over all products, and indexes 1 to 5 hold
        ' products A to E. The Analytics 3 totals row prints all six in that order.
        TotalProdSold(0) = 0
        TotalProdSold(1) = 0
        TotalProdSold(2) = 0
        TotalProdSold(3) = 0
        TotalProdSold(4) = 0
        TotalProdSold(5) = 0

        TotalFixedCostDollars(0) = 0
        TotalFixedCostDollars(1) = 0
        TotalFixedCostDollars(2) = 0
        TotalFixedCostDollars(3) = 0
        TotalFixedCostDollars(4) = 0
        TotalFixedCostDollars(5) = 0

        ' The string 0 marks a free facility slot. Only slots 1 to gnumbersites are marked, which
        ' is exactly the range the first-pass search scans. With gnumbersites 0 nothing is marked
        ' and no name can be stored.
        For intxf = 1 To gnumbersites
            arrFacility(intxf) = "0"
        Next intxf
        GenerateReport = GenerateReport + strHDG + "   Logix - Supply Chain Modeling and Optimization" & vbCrLf
        GenerateReport = GenerateReport & "   " & vbCrLf
        ' Without markers (strHDG empty), the Analytics 3 heading uses wider spacing and is
        ' followed by a blank line. With markers it is a single narrower line.
        If Analytics = 2 Then
            GenerateReport = GenerateReport + strHD2 + "Site Name                 Prdt/Region   Quantity        KPI      Factor" & vbCrLf
        ElseIf Analytics = 3 And strHDG = "" Then
            GenerateReport = GenerateReport + strHD2 + "Site Name           Region                  A           B           C           D           E" & vbCrLf & vbCrLf
        ElseIf Analytics = 3 And strHDG <> "" Then
            GenerateReport = GenerateReport + strHD2 + "Site Name           Region           A          B         C         D          E" & vbCrLf
        Else
            ' For the other layouts, the column labels depend on both DisplayDetail and
            ' gShowLoadsOn. With detail on, 1 shows Prdt/Region and Quantity, 2 shows Size, and
            ' anything else shows Count. With detail off, 2 shows Count and anything else shows
            ' Size.
            If DisplayDetail = True Then
                If gShowLoadsOn = 1 Then
                    GenerateReport = GenerateReport + strHD2 + "Site Name              Prdt/Region  Quantity     Trans$   Whs/Prdt$     Total$" & vbCrLf
                ElseIf gShowLoadsOn = 2 Then
                    GenerateReport = GenerateReport + strHD2 + "Site Name       Capacity      Size  Quantity     Trans$   Whs/Prdt$     Total$" & vbCrLf
                Else
                    GenerateReport = GenerateReport + strHD2 + "Site Name       Capacity     Count  Quantity     Trans$   Whs/Prdt$     Total$" & vbCrLf
                End If
            Else
                If gShowLoadsOn = 2 Then
                    GenerateReport = GenerateReport + strHD2 + "Site Name       Capacity     Count  Quantity     Trans$   Whs/Prdt$     Total$" & vbCrLf
                Else
                    GenerateReport = GenerateReport + strHD2 + "Site Name       Capacity      Size  Quantity     Trans$   Whs/Prdt$     Total$" & vbCrLf
                End If
            End If
        End If

        Dim intPrdt As Integer
        intPrdt = 0

        Dim indx1 As Integer
        indx1 = 0

        ' First pass. It sets the category presence flags from every row. For customer rows that
        ' pass the region, boundary and product filters, it collects the distinct new-site names
        ' into arrFacility and counts shown sites.
        For Each row As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows
            ' indx1 is the 1-based position of the current row; it selects the matching entry of
            ' each gnewSiteName array.
            indx1 = indx1 + 1
            ' intShowSite ensures a row adds at most one to NumShowSites, even when several
            ' products qualify.
            intShowSite = 0

            ' A category 1 row whose new-site name contains DEFAULTS carries the four default
            ' figures packed into its State text.
            If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 1 And row.NewSiteName.Contains("DEFAULTS") Then
                If row.State.Trim.Length > 17 Then
                    ' Each default is built by concatenating single characters of the trimmed
                    ' State and converting the digits to Integer; character 0 is skipped. For
                    ' State D12000030009000500 (18 characters), the values are 12000, 300, 900 and
                    ' 500. A non-digit in these positions makes the conversion throw. A State of
                    ' 17 characters or fewer leaves the defaults as they were.
                    ReportDefaults(1) = row.State.Trim.Substring(0)(1) & row.State.Trim.Substring(0)(2) & row.State.Trim.Substring(0)(3) & row.State.Trim.Substring(0)(4) & row.State.Trim.Substring(0)(5)
                    ReportDefaults(2) = row.State.Trim.Substring(0)(6) & row.State.Trim.Substring(0)(7) & row.State.Trim.Substring(0)(8) & row.State.Trim.Substring(0)(9)
                    ReportDefaults(3) = row.State.Trim.Substring(0)(10) & row.State.Trim.Substring(0)(11) & row.State.Trim.Substring(0)(12) & row.State.Trim.Substring(0)(13)
                    ReportDefaults(4) = row.State.Trim.Substring(0)(14) & row.State.Trim.Substring(0)(15) & row.State.Trim.Substring(0)(16) & row.State.Trim.Substring(0)(17)
                End If
                ' A packed field of all zeros converts to 0, which is replaced again by the
                ' built-in default.
                If ReportDefaults(1) = 0 Then ReportDefaults(1) = 6000 'need to initialize for cross docks/basic dc defaults after doing qualify
                If ReportDefaults(2) = 0 Then ReportDefaults(2) = 450
                If ReportDefaults(3) = 0 Then ReportDefaults(3) = 800
                If ReportDefaults(4) = 0 Then ReportDefaults(4) = 600
            End If

            ' Each PrdtSC_CapacityWhse flag records that at least one row of a category pair
            ' exists. The Analytics 3 listing uses it to decide whether a section's heading and
            ' trailing blank line are printed. No flag is set when Analytics is 4.
            If Analytics <> 4 Then
                If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 1 And row.NewSiteName.Contains("DEFAULTS") Then PrdtSC_CapacityWhse(0) = 1 'parameters
                If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 1 And Not row.NewSiteName.Contains("DEFAULTS") Then PrdtSC_CapacityWhse(1) = 1 'freight rates
                If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 24 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 25 Then PrdtSC_CapacityWhse(2) = 1 'vehicles
                ' Suppliers are categories 2 and 3. In solution 8 with hub-and-spoke on, category
                ' 17 rows also count as suppliers, besides setting the distribution-centre flag.
                ' intPrdt counts every supplier row.
                If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 2 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 3 Or (mcurrentSolutionID = 8 And mhubandspokeclicked = True And ReadSiteCategory(row.SiteCategories, "SiteCategories") = 17) Then
                    PrdtSC_CapacityWhse(3) = 1 'suppliers
                    intPrdt = intPrdt + 1
                End If
                ' Each flag index equals the section number of the Analytics 3 loop that tests it.
                ' For example, flag 7 for categories 4 and 5 matches section 7, whose base
                ' category is 4, even though the indexes are not in category order.
                If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 4 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 5 Then PrdtSC_CapacityWhse(7) = 1 'crossdocks
                If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 14 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 15 Then PrdtSC_CapacityWhse(4) = 1 'Whses
                If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 8 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 9 Then PrdtSC_CapacityWhse(5) = 1 'ports
                If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 16 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 17 Then PrdtSC_CapacityWhse(6) = 1 'dc
                If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 32 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 33 Then PrdtSC_CapacityWhse(8) = 1 'customers
                If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 11 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 12 Then PrdtSC_CapacityWhse(9) = 1 'intermodals
            End If

            ' Region filter for the first pass. The closing AndAlso lets only customer categories
            ' (32 and up) continue. A row matches if its region, trailing asterisks removed,
            ' starts with the filter without its trailing asterisks. It also matches if the filter
            ' starts with an asterisk and the region contains the rest, if any nonblank
            ' NewSiteName1 to 5 starts with the filter, or if the filter is empty or a lone
            ' asterisk. Filter NE* matches region NE01; filter *01 matches WEST01.
            If ((row._Region.Trim.TrimEnd("*").StartsWith(mRegionID.Trim.TrimEnd("*"))) Or (mRegionID.Trim.StartsWith("*") And row._Region.Trim.Contains(mRegionID.Trim.TrimStart("*"))) _
            Or (mRegionID.Trim.StartsWith("*") And row._Region.Trim.Contains(mRegionID.Trim.TrimStart("*"))) Or row.NewSiteName1.Trim <> "" And row.NewSiteName1.Trim.StartsWith(mRegionID.Trim.TrimEnd("*")) _
            Or row.NewSiteName2.Trim <> "" And row.NewSiteName2.Trim.StartsWith(mRegionID.Trim.TrimEnd("*")) Or row.NewSiteName3.Trim <> "" And row.NewSiteName3.Trim.StartsWith(mRegionID.Trim.TrimEnd("*")) _
            Or row.NewSiteName4.Trim <> "" And row.NewSiteName4.Trim.StartsWith(mRegionID.Trim.TrimEnd("*")) Or row.NewSiteName5.Trim <> "" And row.NewSiteName5.Trim.StartsWith(mRegionID.Trim.TrimEnd("*")) _
            Or mRegionID.Trim.Length = 0 Or mRegionID.Trim = "*") AndAlso ReadSiteCategory(row.SiteCategories, "SiteCategories") >= 32 Then
                Dim testSiteLocation As Integer
                testSiteLocation = 0
                ' The radius test runs only when BoundaryRadiusOn is set. A site passes if
                ' BoundaryNoneOn is True or testBoundaryArea returns 1. With both flags False, no
                ' site passes.
                If BoundaryRadiusOn = True Then testSiteLocation = testBoundaryArea(1, row.Latitude, row.Longitude, BoundaryLat, BoundaryLong, BoundaryRadius)
                If BoundaryNoneOn = True Or (BoundaryRadiusOn = True And testSiteLocation = 1) Then
                    ' CDec parses the quantity text, so a blank or non-numeric Quantity1 throws
                    ' here. A product counts when its quantity is positive and the product filter
                    ' is empty or contains its letter, A for product 1.
                    If CDec(row.Quantity1.Trim()) > 0 Then
                        strNewSiteName = ""
                        If mProductID.Trim.Contains("A") Or mProductID.Trim = "" Then
                            If intMaxPrdt < 1 Then
                                intMaxPrdt = 1
                            End If
                            If intShowSite = 0 Then
                                NumShowSites = NumShowSites + 1
                                intShowSite = 1
                            End If
                            ' The product A new-site name for this row is kept only when
                            ' checkSitename returns something other than 0 or an empty string.
                            ' checkSitename is called twice for the test and once more for the
                            ' value.
                            If checkSitename(gnewSiteName1(indx1)) <> "0" And checkSitename(gnewSiteName1(indx1)) <> "" Then
                                strNewSiteName = checkSitename(gnewSiteName1(indx1))
                            End If
                        End If
                        ' Adds the name to arrFacility at most once. The search remembers the
                        ' first free slot and stops at an existing match. Names are always written
                        ' into the first free slot, so filled slots form an unbroken run from slot
                        ' 1. A duplicate is therefore met before any free slot, and nothing is
                        ' written for it.
                        If strNewSiteName.Trim <> "" And strNewSiteName.Trim <> "0" Then
                            Dim intFacility As Integer
                            intFacility = 0
                            For xfx = 1 To gnumbersites
                                If strNewSiteName.Trim = arrFacility(xfx).Trim Then
                                    Exit For
                                ElseIf (intFacility = 0) And (arrFacility(xfx) = "0") Then
                                    intFacility = xfx
                                End If
                            Next xfx
                            ' When all gnumbersites slots already hold other names, intFacility
                            ' stays 0 and the new name is dropped.
                            If intFacility <> 0 Then arrFacility(intFacility) = strNewSiteName.Trim
                        End If
                    End If
                    ' Product B repeats the product A steps with Quantity2, letter B and
                    ' gnewSiteName2, raising intMaxPrdt to at least 2.
                    If CDec(row.Quantity2.Trim()) > 0 Then
                        strNewSiteName = ""
                        If mProductID.Trim.Contains("B") Or mProductID.Trim = "" Then
                            If intMaxPrdt < 2 Then
                                intMaxPrdt = 2
                            End If
                            If intShowSite = 0 Then
                                NumShowSites = NumShowSites + 1
                                intShowSite = 1
                            End If
                            If checkSitename(gnewSiteName2(indx1)) <> "0" And checkSitename(gnewSiteName2(indx1)) <> "" Then
                                strNewSiteName = checkSitename(gnewSiteName2(indx1))
                            End If
                        End If
                        If strNewSiteName.Trim <> "" And strNewSiteName.Trim <> "0" Then
                            Dim intFacility As Integer
                            intFacility = 0
                            For xfx = 1 To gnumbersites
                                If strNewSiteName.Trim = arrFacility(xfx).Trim Then
                                    Exit For
                                ElseIf (intFacility = 0) And (arrFacility(xfx) = "0") Then
                                    intFacility = xfx
                                End If
                            Next xfx
                            If intFacility <> 0 Then arrFacility(intFacility) = strNewSiteName.Trim
                        End If
                    End If
                    ' Product C repeats the same steps with Quantity3, letter C and gnewSiteName3,
                    ' raising intMaxPrdt to at least 3.
                    If CDec(row.Quantity3.Trim()) > 0 Then
                        strNewSiteName = ""
                        If mProductID.Trim.Contains("C") Or mProductID.Trim = "" Then
                            If intMaxPrdt < 3 Then
                                intMaxPrdt = 3
                            End If
                            If intShowSite = 0 Then
                                NumShowSites = NumShowSites + 1
                                intShowSite = 1
                            End If
                            If checkSitename(gnewSiteName3(indx1)) <> "0" And checkSitename(gnewSiteName3(indx1)) <> "" Then
                                strNewSiteName = checkSitename(gnewSiteName3(indx1))
                            End If
                        End If
                        If strNewSiteName.Trim <> "" And strNewSiteName.Trim <> "0" Then
                            Dim intFacility As Integer
                            intFacility = 0
                            For xfx = 1 To gnumbersites
                                If strNewSiteName.Trim = arrFacility(xfx).Trim Then
                                    Exit For
                                ElseIf (intFacility = 0) And (arrFacility(xfx) = "0") Then
                                    intFacility = xfx
                                End If
                            Next xfx
                            If intFacility <> 0 Then arrFacility(intFacility) = strNewSiteName.Trim
                        End If
                    End If
                    ' Product D repeats the same steps with Quantity4, letter D and gnewSiteName4,
                    ' raising intMaxPrdt to at least 4.
                    If CDec(row.Quantity4.Trim()) > 0 Then
                        strNewSiteName = ""
                        If mProductID.Trim.Contains("D") Or mProductID.Trim = "" Then
                            If intMaxPrdt < 4 Then
                                intMaxPrdt = 4
                            End If
                            If intShowSite = 0 Then
                                NumShowSites = NumShowSites + 1
                                intShowSite = 1
                            End If
                            If checkSitename(gnewSiteName4(indx1)) <> "0" And checkSitename(gnewSiteName4(indx1)) <> "" Then
                                strNewSiteName = checkSitename(gnewSiteName4(indx1))
                            End If
                        End If
                        If strNewSiteName.Trim <> "" And strNewSiteName.Trim <> "0" Then
                            Dim intFacility As Integer
                            intFacility = 0
                            For xfx = 1 To gnumbersites
                                If strNewSiteName.Trim = arrFacility(xfx).Trim Then
                                    Exit For
                                ElseIf (intFacility = 0) And (arrFacility(xfx) = "0") Then
                                    intFacility = xfx
                                End If
                            Next xfx
                            If intFacility <> 0 Then arrFacility(intFacility) = strNewSiteName.Trim
                        End If
                    End If
                    ' Product E repeats the same steps with Quantity5, letter E and gnewSiteName5,
                    ' raising intMaxPrdt to 5.
                    If CDec(row.Quantity5.Trim()) > 0 Then
                        strNewSiteName = ""
                        If mProductID.Trim.Contains("E") Or mProductID.Trim = "" Then
                            If intMaxPrdt < 5 Then
                                intMaxPrdt = 5
                            End If
                            If intShowSite = 0 Then
                                NumShowSites = NumShowSites + 1
                                intShowSite = 1
                            End If
                            If checkSitename(gnewSiteName5(indx1)) <> "0" And checkSitename(gnewSiteName5(indx1)) <> "" Then
                                strNewSiteName = checkSitename(gnewSiteName5(indx1))
                            End If
                        End If
                        If strNewSiteName.Trim <> "" And strNewSiteName.Trim <> "0" Then
                            Dim intFacility As Integer
                            intFacility = 0
                            For xfx = 1 To gnumbersites
                                If strNewSiteName.Trim = arrFacility(xfx).Trim Then
                                    Exit For
                                ElseIf (intFacility = 0) And (arrFacility(xfx) = "0") Then
                                    intFacility = xfx
                                End If
                            Next xfx
                            If intFacility <> 0 Then arrFacility(intFacility) = strNewSiteName.Trim
                        End If
                    End If
                End If
            End If
        Next

        ' Second pass. It rebuilds arrFacility from slot 1 using the rows named in gnewSiteName0,
        ' overwriting the names the first pass stored there. Each row whose stored name equals its
        ' own key takes the next slot.
        NumTotalApplySites = 0
        indx1 = 0
        For Each row As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows
            indx1 = indx1 + 1
            ' Skips categories below 2, categories 24 to 27, and rows with no gnewSiteName0 entry.
            ' The last group includes the Nothing padding added when the array was resized.
            If ReadSiteCategory(row.SiteCategories, "SiteCategories") > 1 And ReadSiteCategory(row.SiteCategories, "SiteCategories") <> 24 And ReadSiteCategory(row.SiteCategories, "SiteCategories") <> 25 _
            And ReadSiteCategory(row.SiteCategories, "SiteCategories") <> 26 And ReadSiteCategory(row.SiteCategories, "SiteCategories") <> 27 _
            AndAlso Not String.IsNullOrEmpty(gnewSiteName0(indx1)) Then
                ' Below category 32, a row is keyed by its trimmed site name.
                If ReadSiteCategory(row.SiteCategories, "SiteCategories") < 32 Then
                    'customer or dealer
                    If gnewSiteName0(indx1).Trim = row.SiteName.Trim() Then
                        NumTotalApplySites = NumTotalApplySites + 1
                        arrFacility(NumTotalApplySites) = row.SiteName.Trim
                    End If
                Else
                    ' Customer rows are keyed by city, state and row position, so row 7 with city
                    ' Springfield and state IL has the key Springfield IL #7. A stored name built
                    ' for another row position never matches this row.
                    If gnewSiteName0(indx1).Trim = (row.City.Trim & " " & row.State.Trim & " #" & indx1) Then
                        NumTotalApplySites = NumTotalApplySites + 1
                        arrFacility(NumTotalApplySites) = row.City.Trim & " " & row.State.Trim & " #" & indx1
                    End If
                End If
            End If
        Next

        ' Category listing. It prints ten sections in a fixed order, and each section rescans
        ' every row to print those whose category falls in the section's pair.
        If Analytics = 3 Then
            For intCategory = 0 To 9
                If intCategory = 0 Then
                    intAGOCategory = 0 ' needed as parameters are site category 1
                    If PrdtSC_CapacityWhse(0) = 1 Then
                        GenerateReport = GenerateReport + "~ PARAMETERS ~                                                - Ship Units - " & vbCrLf
                    End If
                End If
                If intCategory = 1 Then
                    intAGOCategory = 0 ' needed as freight is site category 0
                    If PrdtSC_CapacityWhse(1) = 1 Then
                        GenerateReport = GenerateReport + "~ FREIGHT RATES ~" & vbCrLf
                    End If
                End If
                ' Each section sets intAGOCategory to the lower code of its category pair and
                ' prints its heading only if the first pass set that section's flag. For
                ' intCategory 4 the base is 14, so categories 14 and 15 are listed under the
                ' warehouse heading.
                If intCategory = 2 Then
                    intAGOCategory = 24
                    If PrdtSC_CapacityWhse(2) = 1 Then GenerateReport = GenerateReport + "~ VEHICLES & FLEET SPECS ~                                 - Vehicle Capacity -" & vbCrLf
                End If
                If intCategory = 3 Then
                    intAGOCategory = 2
                    If PrdtSC_CapacityWhse(3) = 1 Then GenerateReport = GenerateReport + "~ SUPPLIERS & PLANTS ~                                    - Product Throughput -" & vbCrLf
                End If
                If intCategory = 4 Then
                    intAGOCategory = 14
                    If PrdtSC_CapacityWhse(4) = 1 Then GenerateReport = GenerateReport + "~ WHSES & POOLING CENTERS ~                                 - Size Capacity -" & vbCrLf
                End If
                If intCategory = 5 Then
                    intAGOCategory = 8
                    If PrdtSC_CapacityWhse(5) = 1 Then GenerateReport = GenerateReport + "~ PORTS & IN-TRANSIT ~                                        - Ship Unit -" & vbCrLf
                End If
                If intCategory = 6 Then
                    intAGOCategory = 16
                    If PrdtSC_CapacityWhse(6) = 1 Then GenerateReport = GenerateReport + "~ DISTRIBUTION CENTERS ~                                    - Size Capacity -" & vbCrLf
                End If
                If intCategory = 7 Then
                    intAGOCategory = 4
                    If PrdtSC_CapacityWhse(7) = 1 Then GenerateReport = GenerateReport + "~ CROSS DOCKS ~                                             - Size Capacity -" & vbCrLf
                End If
                If intCategory = 8 Then
                    intAGOCategory = 32
                    If PrdtSC_CapacityWhse(8) = 1 Then GenerateReport = GenerateReport + "~ CUSTOMERS AND MARKETS ~                                  - Demand Quantity -" & vbCrLf
                End If
                If intCategory = 9 Then
                    intAGOCategory = 11
                    If PrdtSC_CapacityWhse(9) = 1 Then GenerateReport = GenerateReport + "~ INTERMODAL AND IN-TRANSIT ~                                 - Ship Unit -" & vbCrLf
                End If
                ' indx1 is reset so it again counts row positions from 1 within this section's
                ' scan.
                indx1 = 0
                For Each row As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows
                    indx1 = indx1 + 1
                    ' intShowSite is reset per row; a row is printed only when at least one
                    ' product column sets it.
                    intShowSite = 0
                    ' The category is read once per row here and reused by every test in this
                    ' scan.
                    intAGOCategory1 = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                    ' Wider region filter than the first pass. Besides the prefix and asterisk
                    ' matches, rows whose own region is blank, an asterisk or all (in any case)
                    ' always match. The new-site name columns are not consulted here.
                    If (row._Region.Trim.TrimEnd("*").StartsWith(mRegionID.Trim.TrimEnd("*"))) Or (mRegionID.Trim.StartsWith("*") And row._Region.Trim.Contains(mRegionID.Trim.TrimStart("*"))) _
                    Or (mRegionID.Trim.StartsWith("*") And row._Region.Trim.Contains(mRegionID.Trim.TrimStart("*"))) Or mRegionID.Trim = "*" Or mRegionID.Trim = "" _
                    Or (row._Region.Trim = "" Or row._Region.Trim = "*" Or row._Region.Trim.ToLower = "all") Then
                        ' Categories below 2 and categories 24 to 27 are left out of every
                        ' section.
                        If intAGOCategory1 > 1 And intAGOCategory1 <> 24 And intAGOCategory1 <> 25 And intAGOCategory1 <> 26 And intAGOCategory1 <> 27 Then
                            Dim testSiteLocation As Integer
                            testSiteLocation = 0
                            If BoundaryRadiusOn = True Then testSiteLocation = testBoundaryArea(1, row.Latitude, row.Longitude, BoundaryLat, BoundaryLong, BoundaryRadius)
                            ' Rows inside the boundary, or all rows when BoundaryNoneOn is True,
                            ' take this branch, which also adds customer values to the totals.
                            ' Rows that fail the test take the Else branch, which prints the same
                            ' columns but adds nothing to the totals.
                            If BoundaryNoneOn = True Or (BoundaryRadiusOn = True And testSiteLocation = 1) Then
                                ' A row belongs to the current section when its category is the
                                ' base or the base plus one. In the distribution-centre section,
                                ' for example, that is category 16 or 17.
                                If (intAGOCategory1 >= intAGOCategory) And (intAGOCategory1 <= (intAGOCategory + 1)) Then
                                    If intAGOCategory1 = 0 Or intAGOCategory1 = 1 Then
                                        intShowSite = 1
                                        If row.NewSiteName.Contains("DEFAULTS") Then
                                            row.SiteName = "DEFAULTS"
                                        Else
                                            intAGOCategory = 2
                                            If row.City.Trim.Substring(0).Length > 1 Then
                                                If row.City.Trim.Length < 20 Then
                                                    row._Region = row.City.Trim.Substring(0)
                                                Else
                                                    Dim strTestRegion As String
                                                    strTestRegion = ""
                                                    For lenx = 0 To 19
                                                        strTestRegion = strTestRegion & CStr(row.City.Substring(0)(lenx))
                                                    Next
                                                    row._Region = strTestRegion
                                                End If
                                            End If
                                            If row.ZipCode.Trim.Substring(0).Length > 1 Then
                                                row._Region = row.ZipCode.Trim.Substring(0)
                                                If (row._Region.Trim.Length = 10) And Not (row._Region.Contains("-")) Then
                                                    row._Region = row._Region.Insert(5, "-")
                                                    row._Region = row._Region.Insert(8, "..")
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' And binds tighter than Or, so this reads as (intCategory 0
                                    ' and base 0) or intCategory above 1. Rows in section 1 are
                                    ' never printed by this branch.
                                    If intCategory = 0 And intAGOCategory = 0 Or intCategory > 1 Then
                                        strSiteName = ""
                                        strCustName = ""
                                        strProdQuant1 = ""
                                        strProdQuant2 = ""
                                        strProdQuant3 = ""
                                        strProdQuant4 = ""
                                        strProdQuant5 = ""
                                        ' The name column is 22 characters wide. A trimmed name
                                        ' under 21 characters is followed by 22 minus its length
                                        ' spaces, so Depot gets 17 spaces and an empty name gets
                                        ' 22. A longer name is cut to its first 20 characters plus
                                        ' two spaces.
                                        If row.SiteName.Trim.Length < 21 Then
                                            For iCount = row.SiteName.Trim.Length - 1 To 20
                                                strSiteName = strSiteName & " "
                                            Next
                                            strCustName = row.SiteName.Trim()
                                        Else
                                            strSiteName = "  "
                                            For iCount = 0 To 19
                                                strCustName = strCustName & CStr(row.SiteName.Substring(0)(iCount))
                                            Next
                                        End If

                                        strQty1 = ""
                                        strCustomerApplies = ""
                                        ' The region column is 11 characters wide, built the same
                                        ' way. A trimmed region of up to 9 characters is followed
                                        ' by 11 minus its length spaces, so NE is followed by 9
                                        ' spaces. A longer one is cut to its first 10 characters
                                        ' plus one space.
                                        If (row._Region.Trim.Length <= 9) Then
                                            For iCount = row._Region.Trim.Length - 1 To 9
                                                strQty1 = strQty1 & " "
                                            Next
                                            strCustomerApplies = row._Region.Substring(0).Trim.ToString
                                        Else
                                            strCustomerApplies = CStr(row._Region.Substring(0)(0)) & _
                                            CStr(row._Region.Substring(0)(1)) & _
                                            CStr(row._Region.Substring(0)(2)) & _
                                            CStr(row._Region.Substring(0)(3)) & _
                                            CStr(row._Region.Substring(0)(4)) & _
                                            CStr(row._Region.Substring(0)(5)) & _
                                            CStr(row._Region.Substring(0)(6)) & _
                                            CStr(row._Region.Substring(0)(7)) & _
                                            CStr(row._Region.Substring(0)(8)) & _
                                            CStr(row._Region.Substring(0)(9))
                                            strQty1 = " "
                                        End If
                                        ' Quantity mode. Each product shows its raw quantity text
                                        ' when it is positive and the product filter admits it.
                                        ' Unlike the other two modes, an asterisk filter admits
                                        ' nothing here. Only customer rows add to TotalProdSold.
                                        If gShowLoadsOn = 1 Then 'volume sold is shown
                                            If CDec(row.Quantity1.Trim()) > 0 And (mProductID.Trim = "" Or mProductID.Trim.Contains("A")) Then
                                                strProdQuant1 = row.Quantity1
                                                intShowSite = 1
                                                If intAGOCategory1 >= 32 Then
                                                    ' CLng rounds the running total to a whole number
                                                    ' after every addition, with banker's rounding.
                                                    ' Adding 2.5 twice therefore gives 2 and then 4, not
                                                    ' 5.
                                                    TotalProdSold(1) = CLng(TotalProdSold(1) + CDec(row.Quantity1.Trim()))
                                                    TotalProdSold(0) = CLng(TotalProdSold(0) + CDec(row.Quantity1.Trim()))
                                                End If
                                            Else
                                                strProdQuant1 = "   "
                                            End If
                                            ' Products B to E follow the same steps, each with its
                                            ' own quantity, letter and TotalProdSold slot.
                                            If CDec(row.Quantity2.Trim()) > 0 And (mProductID.Trim = "" Or mProductID.Trim.Contains("B")) Then
                                                strProdQuant2 = row.Quantity2
                                                intShowSite = 1
                                                If intAGOCategory1 >= 32 Then
                                                    TotalProdSold(2) = CLng(TotalProdSold(2) + CDec(row.Quantity2.Trim()))
                                                    TotalProdSold(0) = CLng(TotalProdSold(0) + CDec(row.Quantity2.Trim()))
                                                End If
                                            Else
                                                strProdQuant2 = "   "
                                            End If
                                            If CDec(row.Quantity3.Trim()) > 0 And (mProductID.Trim = "" Or mProductID.Trim.Contains("C")) Then
                                                strProdQuant3 = row.Quantity3
                                                intShowSite = 1
                                                If intAGOCategory1 >= 32 Then
                                                    TotalProdSold(3) = CLng(TotalProdSold(3) + CDec(row.Quantity3.Trim()))
                                                    TotalProdSold(0) = CLng(TotalProdSold(0) + CDec(row.Quantity3.Trim()))
                                                End If
                                            Else
                                                strProdQuant3 = "   "
                                            End If
                                            If CDec(row.Quantity4.Trim()) > 0 And (mProductID.Trim = "" Or mProductID.Trim.Contains("D")) Then
                                                strProdQuant4 = row.Quantity4
                                                intShowSite = 1
                                                If intAGOCategory1 >= 32 Then
                                                    TotalProdSold(4) = CLng(TotalProdSold(4) + CDec(row.Quantity4.Trim()))
                                                    TotalProdSold(0) = CLng(TotalProdSold(0) + CDec(row.Quantity4.Trim()))
                                                End If
                                            Else
                                                strProdQuant4 = "   "
                                            End If
                                            If CDec(row.Quantity5.Trim()) > 0 And (mProductID.Trim = "" Or mProductID.Trim.Contains("E")) Then
                                                strProdQuant5 = row.Quantity5
                                                intShowSite = 1
                                                If intAGOCategory1 >= 32 Then
                                                    TotalProdSold(5) = CLng(TotalProdSold(5) + CDec(row.Quantity5.Trim()))
                                                    TotalProdSold(0) = CLng(TotalProdSold(0) + CDec(row.Quantity5.Trim()))
                                                End If
                                            Else
                                                strProdQuant5 = "   "
                                            End If
                                        ElseIf gShowLoadsOn = 0 Then 'capacity is shown
                                            If (mProductID.Trim = "*" Or mProductID.Trim = "" Or mProductID.Trim.Contains("A")) Then
                                                If CDec(row.Prdt1.Trim()) > 0 Then
                                                    If Not intAGOCategory1 < 32 Then
                                                        strProdQuant1 = row.Prdt1
                                                    Else
                                                        strProdQuant1 = "*"
                                                    End If
                                                    If intAGOCategory1 >= 32 Then
                                                        TotalFixedCostDollars(1) = CLng(TotalFixedCostDollars(1) + CDec(row.Prdt1.Trim()))
                                                        ' Index 0 adds the Prdt value already rounded by
                                                        ' CLng, while index 1 rounds its running sum. The
                                                        ' grand total and the per-product totals therefore
                                                        ' round at different points when Prdt values have
                                                        ' fractions.
                                                        TotalFixedCostDollars(0) = TotalFixedCostDollars(0) + CLng(row.Prdt1.Trim())
                                                    End If
                                                    intShowSite = 1
                                                Else
                                                    ' CLng parses the quantity text here. A fractional
                                                    ' quantity such as 0.4 rounds to 0 and is treated as
                                                    ' empty.
                                                    If CLng(row.Quantity1.Trim()) > 0 Then
                                                        intShowSite = 1
                                                        If intAGOCategory1 >= 32 Then
                                                            ' Size is quantity times mWhsCbSF(1), rounded by
                                                            ' CInt. A quantity of 120 with a factor of 2.5 shows
                                                            ' 300, and the same product is added to both totals.
                                                            strProdQuant1 = CInt(CDec(row.Quantity1) * mWhsCbSF(1))
                                                        Else
                                                            strProdQuant1 = "*"
                                                        End If
                                                        If intAGOCategory1 >= 32 Then
                                                            TotalFixedCostDollars(1) = CLng(TotalFixedCostDollars(1) + CDec(row.Quantity1) * mWhsCbSF(1))
                                                            TotalFixedCostDollars(0) = CLng(TotalFixedCostDollars(0) + CDec(row.Quantity1) * mWhsCbSF(1))
                                                        End If
                                                    Else
                                                        strProdQuant1 = "   "
                                                    End If
                                                End If
                                            Else
                                                strProdQuant1 = "   "
                                            End If
                                            ' Products B to E repeat the capacity steps with Prdt2
                                            ' to Prdt5, Quantity2 to Quantity5 and mWhsCbSF(2) to
                                            ' mWhsCbSF(5).
                                            If (mProductID.Trim = "*" Or mProductID.Trim = "" Or mProductID.Trim.Contains("B")) Then
                                                If CDec(row.Prdt2.Trim()) > 0 Then
                                                    If Not intAGOCategory1 < 32 Then
                                                        strProdQuant2 = row.Prdt2
                                                    Else
                                                        strProdQuant2 = "*"
                                                    End If
                                                    If intAGOCategory1 >= 32 Then
                                                        TotalFixedCostDollars(2) = CLng(TotalFixedCostDollars(2) + CDec(row.Prdt2.Trim()))
                                                        TotalFixedCostDollars(0) = TotalFixedCostDollars(0) + CLng(row.Prdt2.Trim())
                                                    End If
                                                    intShowSite = 1
                                                Else
                                                    If CLng(row.Quantity2.Trim()) > 0 Then
                                                        intShowSite = 1
                                                        If intAGOCategory1 >= 32 Then
                                                            strProdQuant2 = CInt(CDec(row.Quantity2) * mWhsCbSF(2))
                                                        Else
                                                            strProdQuant2 = "*"
                                                        End If
                                                        If intAGOCategory1 >= 32 Then
                                                            TotalFixedCostDollars(2) = CLng(TotalFixedCostDollars(2) + CDec(row.Quantity2) * mWhsCbSF(2))
                                                            TotalFixedCostDollars(0) = CLng(TotalFixedCostDollars(0) + CDec(row.Quantity2) * mWhsCbSF(2))
                                                        End If
                                                    Else
                                                        strProdQuant2 = "   "
                                                    End If
                                                End If
                                            Else
                                                strProdQuant2 = "   "
                                            End If
                                            If (mProductID.Trim = "*" Or mProductID.Trim = "" Or mProductID.Trim.Contains("C")) Then
                                                If CDec(row.Prdt3.Trim()) > 0 Then
                                                    If Not intAGOCategory1 < 32 Then
                                                        strProdQuant3 = row.Prdt3
                                                    Else
                                                        strProdQuant3 = "*"
                                                    End If
                                                    If intAGOCategory1 >= 32 Then
                                                        TotalFixedCostDollars(3) = CLng(TotalFixedCostDollars(3) + CDec(row.Prdt3.Trim()))
                                                        TotalFixedCostDollars(0) = TotalFixedCostDollars(0) + CLng(row.Prdt3.Trim())
                                                    End If
                                                    intShowSite = 1
                                                Else
                                                    If CLng(row.Quantity3.Trim()) > 0 Then
                                                        intShowSite = 1
                                                        If intAGOCategory1 >= 32 Then
                                                            strProdQuant3 = CInt(CDec(row.Quantity3) * mWhsCbSF(3))
                                                        Else
                                                            strProdQuant3 = "*"
                                                        End If
                                                        If intAGOCategory1 >= 32 Then
                                                            TotalFixedCostDollars(3) = CLng(TotalFixedCostDollars(3) + CDec(row.Quantity3) * mWhsCbSF(3))
                                                            TotalFixedCostDollars(0) = CLng(TotalFixedCostDollars(0) + CDec(row.Quantity3) * mWhsCbSF(3))
                                                        End If
                                                    Else
                                                        strProdQuant3 = "   "
                                                    End If
                                                End If
                                            Else
                                                strProdQuant3 = "   "
                                            End If
                                            If (mProductID.Trim = "*" Or mProductID.Trim = "" Or mProductID.Trim.Contains("D")) Then
                                                If CDec(row.Prdt4.Trim()) > 0 Then
                                                    If Not intAGOCategory1 < 32 Then
                                                        strProdQuant4 = row.Prdt4
                                                    Else
                                                        strProdQuant4 = "*"
                                                    End If
                                                    If intAGOCategory1 >= 32 Then
                                                        TotalFixedCostDollars(4) = CLng(TotalFixedCostDollars(4) + CDec(row.Prdt4.Trim()))
                                                        TotalFixedCostDollars(0) = TotalFixedCostDollars(0) + CLng(row.Prdt4.Trim())
                                                    End If
                                                    intShowSite = 1
                                                Else
                                                    If CLng(row.Quantity4.Trim()) > 0 Then
                                                        intShowSite = 1
                                                        If intAGOCategory1 >= 32 Then
                                                            strProdQuant4 = CInt(CDec(row.Quantity4) * mWhsCbSF(4))
                                                        Else
                                                            strProdQuant4 = "*"
                                                        End If
                                                        If intAGOCategory1 >= 32 Then
                                                            TotalFixedCostDollars(4) = CLng(TotalFixedCostDollars(4) + CDec(row.Quantity4) * mWhsCbSF(4))
                                                            TotalFixedCostDollars(0) = CLng(TotalFixedCostDollars(0) + CDec(row.Quantity4) * mWhsCbSF(4))
                                                        End If
                                                    Else
                                                        strProdQuant4 = "   "
                                                    End If
                                                End If
                                            Else
                                                strProdQuant4 = "   "
                                            End If
                                            If (mProductID.Trim = "*" Or mProductID.Trim = "" Or mProductID.Trim.Contains("E")) Then
                                                If CDec(row.Prdt5.Trim()) > 0 Then
                                                    If Not intAGOCategory1 < 32 Then
                                                        strProdQuant5 = row.Prdt5
                                                    Else
                                                        strProdQuant5 = "*"
                                                    End If
                                                    If intAGOCategory1 >= 32 Then
                                                        TotalFixedCostDollars(5) = CLng(TotalFixedCostDollars(5) + CDec(row.Prdt5.Trim()))
                                                        TotalFixedCostDollars(0) = TotalFixedCostDollars(0) + CLng(row.Prdt5.Trim())
                                                    End If
                                                    intShowSite = 1
                                                Else
                                                    If CLng(row.Quantity5.Trim()) > 0 Then
                                                        intShowSite = 1
                                                        If intAGOCategory1 >= 32 Then
                                                            strProdQuant5 = CInt(CDec(row.Quantity5) * mWhsCbSF(5))
                                                        Else
                                                            strProdQuant5 = "*"
                                                        End If
                                                        If intAGOCategory1 >= 32 Then
                                                            TotalFixedCostDollars(5) = CLng(TotalFixedCostDollars(5) + CDec(row.Quantity5) * mWhsCbSF(5))
                                                            TotalFixedCostDollars(0) = CLng(TotalFixedCostDollars(0) + CDec(row.Quantity5) * mWhsCbSF(5))
                                                        End If
                                                    Else
                                                        strProdQuant5 = "   "
                                                    End If
                                                End If
                                            Else
                                                strProdQuant5 = "   "
                                            End If
                                        ElseIf gShowLoadsOn = 2 Then 'transactions is shown
                                            If (mProductID.Trim = "*" Or mProductID.Trim = "" Or mProductID.Trim.Contains("A")) Then
                                                If CDec(row.Trans1.Trim()) > 0 Then
                                                    If intAGOCategory1 >= 32 Then
                                                        strProdQuant1 = row.Trans1
                                                    ElseIf intAGOCategory1 < 32 Then
                                                        strProdQuant1 = "*"
                                                    End If
                                                    If intAGOCategory1 >= 32 Then
                                                        ' For customer rows strProdQuant1 holds the Trans1
                                                        ' text at this point, so the total adds the
                                                        ' transaction count itself.
                                                        TotalFixedCostDollars(1) = CLng(TotalFixedCostDollars(1) + CDec(strProdQuant1))
                                                        TotalFixedCostDollars(0) = TotalFixedCostDollars(0) + CLng(strProdQuant1)
                                                    End If
                                                    intShowSite = 1
                                                Else
                                                    ' The fallback runs for every category, not only
                                                    ' customers, and adds nothing to the totals.
                                                    If mDefaultCountFactor(1) > 0 Then
                                                        strProdQuant1 = CInt(CDec(row.Quantity1) * mDefaultCountFactor(1))
                                                        ' The value is already whole after CInt, so both
                                                        ' paths give that same number. Quantity 40 times
                                                        ' factor 0.1 gives 4, which is not above 10; 4 times
                                                        ' 10 is 40, and 40 divided by 10 returns 4.
                                                        If CDbl(strProdQuant1) > 10 Then
                                                            strProdQuant1 = CLng(strProdQuant1)
                                                        Else
                                                            strProdQuant1 = CLng(CLng(CDbl(strProdQuant1) * 10) / 10)
                                                        End If
                                                    Else
                                                        strProdQuant1 = "   "
                                                    End If
                                                    ' The row is marked for printing even when the
                                                    ' fallback leaves the column blank. So in this mode,
                                                    ' every row whose product filter admits at least one
                                                    ' product is printed.
                                                    intShowSite = 1
                                                End If
                                            Else
                                                strProdQuant1 = "   "
                                            End If
                                            ' Products B to E repeat the transaction steps with
                                            ' Trans2 to Trans5 and mDefaultCountFactor(2) to
                                            ' mDefaultCountFactor(5).
                                            If (mProductID.Trim = "*" Or mProductID.Trim = "" Or mProductID.Trim.Contains("B")) Then
                                                If CDec(row.Trans2.Trim()) > 0 Then
                                                    If intAGOCategory1 >= 32 Then
                                                        strProdQuant2 = row.Trans2
                                                    ElseIf intAGOCategory1 < 32 Then
                                                        strProdQuant2 = "*"
                                                    End If
                                                    If intAGOCategory1 >= 32 Then
                                                        TotalFixedCostDollars(2) = CLng(TotalFixedCostDollars(2) + CDec(strProdQuant2))
                                                        TotalFixedCostDollars(0) = TotalFixedCostDollars(0) + CLng(strProdQuant2)
                                                    End If
                                                    intShowSite = 1
                                                Else
                                                    If mDefaultCountFactor(2) > 0 Then
                                                        strProdQuant2 = CInt(CDec(row.Quantity2) * mDefaultCountFactor(2))
                                                        If CDbl(strProdQuant2) > 10 Then
                                                            strProdQuant2 = CLng(strProdQuant2)
                                                        Else
                                                            strProdQuant2 = CLng(CLng(CDbl(strProdQuant2) * 10) / 10)
                                                        End If
                                                    Else
                                                        strProdQuant2 = "   "
                                                    End If
                                                    intShowSite = 1
                                                End If
                                            Else
                                                strProdQuant2 = "   "
                                            End If
                                            If (mProductID.Trim = "*" Or mProductID.Trim = "" Or mProductID.Trim.Contains("C")) Then
                                                If CDec(row.Trans3.Trim()) > 0 Then
                                                    If intAGOCategory1 >= 32 Then
                                                        strProdQuant3 = row.Trans3
                                                    ElseIf intAGOCategory1 < 32 Then
                                                        strProdQuant3 = "*"
                                                    End If
                                                    If intAGOCategory1 >= 32 Then
                                                        TotalFixedCostDollars(3) = CLng(TotalFixedCostDollars(3) + CDec(strProdQuant3))
                                                        TotalFixedCostDollars(0) = TotalFixedCostDollars(0) + CLng(strProdQuant3)
                                                    End If
                                                    intShowSite = 1
                                                Else
                                                    If mDefaultCountFactor(3) > 0 Then
                                                        strProdQuant3 = CInt(CDec(row.Quantity3) * mDefaultCountFactor(3))
                                                        If CDbl(strProdQuant3) > 10 Then
                                                            strProdQuant3 = CLng(strProdQuant3)
                                                        Else
                                                            strProdQuant3 = CLng(CLng(CDbl(strProdQuant3) * 10) / 10)
                                                        End If
                                                    Else
                                                        strProdQuant3 = "   "
                                                    End If
                                                    intShowSite = 1
                                                End If
                                            Else
                                                strProdQuant3 = "   "
                                            End If
                                            If (mProductID.Trim = "*" Or mProductID.Trim = "" Or mProductID.Trim.Contains("D")) Then
                                                If CDec(row.Trans4.Trim()) > 0 Then
                                                    If intAGOCategory1 >= 32 Then
                                                        strProdQuant4 = row.Trans4
                                                    ElseIf intAGOCategory1 < 32 Then
                                                        strProdQuant4 = "*"
                                                    End If
                                                    If intAGOCategory1 >= 32 Then
                                                        TotalFixedCostDollars(4) = CLng(TotalFixedCostDollars(4) + CDec(strProdQuant4))
                                                        TotalFixedCostDollars(0) = TotalFixedCostDollars(0) + CLng(strProdQuant4)
                                                    End If
                                                    intShowSite = 1
                                                Else
                                                    If mDefaultCountFactor(4) > 0 Then
                                                        strProdQuant4 = CInt(CDec(row.Quantity4) * mDefaultCountFactor(4))
                                                        If CDbl(strProdQuant4) > 10 Then
                                                            strProdQuant4 = CLng(strProdQuant4)
                                                        Else
                                                            strProdQuant4 = CLng(CLng(CDbl(strProdQuant4) * 10) / 10)
                                                        End If
                                                    Else
                                                        strProdQuant4 = "   "
                                                    End If
                                                    intShowSite = 1
                                                End If
                                            Else
                                                strProdQuant4 = "   "
                                            End If
                                            If (mProductID.Trim = "*" Or mProductID.Trim = "" Or mProductID.Trim.Contains("E")) Then
                                                If CDec(row.Trans5.Trim()) > 0 Then
                                                    If intAGOCategory1 >= 32 Then
                                                        strProdQuant5 = row.Trans5
                                                    ElseIf intAGOCategory1 < 32 Then
                                                        strProdQuant5 = "*"
                                                    End If
                                                    If intAGOCategory1 >= 32 Then
                                                        TotalFixedCostDollars(5) = CLng(TotalFixedCostDollars(5) + CDec(strProdQuant5))
                                                        TotalFixedCostDollars(0) = TotalFixedCostDollars(0) + CLng(strProdQuant5)
                                                    End If
                                                    intShowSite = 1
                                                Else
                                                    If mDefaultCountFactor(5) > 0 Then
                                                        strProdQuant5 = CInt(CDec(row.Quantity5) * mDefaultCountFactor(5))
                                                        If CDbl(strProdQuant5) > 10 Then
                                                            strProdQuant5 = CLng(strProdQuant5)
                                                        Else
                                                            strProdQuant5 = CLng(CLng(CDbl(strProdQuant5) * 10) / 10)
                                                        End If
                                                    Else
                                                        strProdQuant5 = "   "
                                                    End If
                                                    intShowSite = 1
                                                End If
                                            Else
                                                strProdQuant5 = "   "
                                            End If
                                        End If

                                        ' With DisplayDetail off, category 32 rows are hidden, but
                                        ' their values were already added to the totals; category
                                        ' 33 rows still print. A row with no product column that
                                        ' set intShowSite is never printed.
                                        If (DisplayDetail = False And intAGOCategory1 <> 32 Or DisplayDetail = True) AndAlso intShowSite = 1 Then

                                            ' Each printed line is the 22-character name column,
                                            ' then the 11-character region column, then five
                                            ' product columns, each passed to formatValue with
                                            ' width 11.
                                            GenerateReport = GenerateReport & strCustName & strSiteName & strCustomerApplies & strQty1 & formatValue(strProdQuant1.ToString, 11) _
                                        & formatValue(strProdQuant2.ToString, 11) & _
                                        formatValue(strProdQuant3.ToString, 11) & formatValue(strProdQuant4.ToString, 11) & _
                                        formatValue(strProdQuant5.ToString, 11) & vbCrLf
                                        End If

                                    End If
                                End If
                            Else
                                ' Rows outside the boundary use the same section test and column
                                ' layout as the branch above, but their values are never added to
                                ' the totals.
                                If (intAGOCategory1 >= intAGOCategory) And (intAGOCategory1 <= (intAGOCategory + 1)) Then
                                    If intAGOCategory1 = 0 Or intAGOCategory1 = 1 Then
                                        intShowSite = 1
                                        If row.NewSiteName.Contains("DEFAULTS") Then
                                            row.SiteName = "DEFAULTS"
                                        Else
                                            If row.City.Trim.Substring(0).Length > 1 Then
                                                If (row.City.Trim.Length <= 20) Then
                                                    row._Region = row.City.Trim.Substring(0)
                                                Else
                                                    Dim strTestRegion As String
                                                    strTestRegion = ""
                                                    For lenx = 0 To 19
                                                        strTestRegion = strTestRegion & CStr(row.City.Substring(0)(lenx))
                                                    Next
                                                    row._Region = strTestRegion
                                                End If
                                            End If
                                            If row.ZipCode.Trim.Substring(0).Length > 1 Then row._Region = row.ZipCode.Trim.Substring(0)
                                            If (row._Region.Trim.Length = 10) And Not (row._Region.Contains("-")) Then
                                                row._Region = row._Region.Insert(5, "-")
                                                row._Region = row._Region.Insert(8, "..")
                                            End If 'zip5+4
                                        End If
                                    End If
                                    ' For sections 2 to 9, every row that reached this point is
                                    ' formatted.
                                    If (intCategory = 0 And intAGOCategory = 0 And row.NewSiteName.Contains("DEFAULTS")) Or (intCategory = 1 And ReadSiteCategory(row.SiteCategories, "SiteCategories") <= 1 And Not row.NewSiteName.Contains("DEFAULTS")) Or intCategory > 1 Then
                                        strSiteName = ""
                                        strCustName = ""
                                        strProdQuant1 = ""
                                        strProdQuant2 = ""
                                        strProdQuant3 = ""
                                        strProdQuant4 = ""
                                        strProdQuant5 = ""
                                        ' Builds the same 22-character name column and
                                        ' 11-character region column as the branch above.
                                        If row.SiteName.Trim.Length < 21 Then
                                            For iCount = row.SiteName.Trim.Length - 1 To 20
                                                strSiteName = strSiteName & " "
                                            Next
                                            strCustName = row.SiteName.Trim()
                                        Else
                                            For iCount = 0 To 19
                                                strCustName = strCustName & CStr(row.SiteName.Substring(0)(iCount))
                                            Next
                                            strSiteName = "  "
                                        End If

                                        strQty1 = ""
                                        strCustomerApplies = ""
                                        If (row._Region.Trim.Length <= 9) Then
                                            For iCount = row._Region.Trim.Length - 1 To 9
                                                strQty1 = strQty1 & " "
                                            Next
                                            strCustomerApplies = row._Region.Substring(0).Trim.ToString
                                        Else
                                            strCustomerApplies = CStr(row._Region.Substring(0)(0)) & _
                                            CStr(row._Region.Substring(0)(1)) & _
                                            CStr(row._Region.Substring(0)(2)) & _
                                            CStr(row._Region.Substring(0)(3)) & _
                                            CStr(row._Region.Substring(0)(4)) & _
                                            CStr(row._Region.Substring(0)(5)) & _
                                            CStr(row._Region.Substring(0)(6)) & _
                                            CStr(row._Region.Substring(0)(7)) & _
                                            CStr(row._Region.Substring(0)(8)) & _
                                            CStr(row._Region.Substring(0)(9))
                                            strQty1 = " "
                                        End If

                                        ' Quantity mode without totals. CLng parses the text, so a
                                        ' quantity of 0.5 or less counts as zero and leaves the
                                        ' column blank.
                                        If gShowLoadsOn = 1 Then 'volume sold is shown
                                            If CLng(row.Quantity1.Trim()) > 0 And (mProductID.Trim = "" Or mProductID.Trim.Contains("A")) Then
                                                strProdQuant1 = row.Quantity1
                                                intShowSite = 1
                                            Else
                                                strProdQuant1 = "   "
                                            End If
                                            If CLng(row.Quantity2.Trim()) > 0 And (mProductID.Trim = "" Or mProductID.Trim.Contains("B")) Then
                                                strProdQuant2 = row.Quantity2
                                                intShowSite = 1
                                            Else
                                                strProdQuant2 = "   "
                                            End If
                                            If CLng(row.Quantity3.Trim()) > 0 And (mProductID.Trim = "" Or mProductID.Trim.Contains("C")) Then
                                                strProdQuant3 = row.Quantity3
                                                intShowSite = 1
                                            Else
                                                strProdQuant3 = "   "
                                            End If
                                            If CLng(row.Quantity4.Trim()) > 0 And (mProductID.Trim = "" Or mProductID.Trim.Contains("D")) Then
                                                strProdQuant4 = row.Quantity4
                                                intShowSite = 1
                                            Else
                                                strProdQuant4 = "   "
                                            End If
                                            If CLng(row.Quantity5.Trim()) > 0 And (mProductID.Trim = "" Or mProductID.Trim.Contains("E")) Then
                                                strProdQuant5 = row.Quantity5
                                                intShowSite = 1
                                            Else
                                                strProdQuant5 = "   "
                                            End If
                                        ElseIf gShowLoadsOn = 0 Then 'capacity is shown
                                            If (mProductID.Trim = "*" Or mProductID.Trim = "" Or mProductID.Trim.Contains("A")) Then
                                                If CInt(row.Prdt1.Trim()) > 0 Then
                                                    If intAGOCategory1 >= 32 Then
                                                        strProdQuant1 = row.Prdt1
                                                    Else
                                                        strProdQuant1 = "*"
                                                    End If
                                                    intShowSite = 1
                                                Else
                                                    If CInt(row.Quantity1.Trim()) > 0 Then
                                                        intShowSite = 1
                                                        If intAGOCategory1 >= 32 Then
                                                            strProdQuant1 = CInt(CDec(row.Quantity1) * mWhsCbSF(1))
                                                        Else
                                                            strProdQuant1 = "*"
                                                        End If
                                                    Else
                                                        strProdQuant1 = "   "
                                                    End If
                                                End If
                                            Else
                                                strProdQuant1 = "   "
                                            End If
                                            If (mProductID.Trim = "*" Or mProductID.Trim = "" Or mProductID.Trim.Contains("B")) Then
                                                If CInt(row.Prdt2.Trim()) > 0 Then
                                                    If intAGOCategory1 >= 32 Then
                                                        strProdQuant2 = row.Prdt2
                                                    Else
                                                        strProdQuant2 = "*"
                                                    End If
                                                    intShowSite = 1
                                                Else
                                                    If CInt(row.Quantity2.Trim()) > 0 Then
                                                        intShowSite = 1
                                                        If intAGOCategory1 >= 32 Then
                                                            strProdQuant2 = CInt(CDec(row.Quantity2) * mWhsCbSF(2))
                                                        Else
                                                            strProdQuant2 = "*"
                                                        End If
                                                    Else
                                                        strProdQuant2 = "   "
                                                    End If
                                                End If
                                            Else
                                                strProdQuant2 = "   "
                                            End If
                                            If (mProductID.Trim = "*" Or mProductID.Trim = "" Or mProductID.Trim.Contains("C")) Then
                                                If CInt(row.Prdt3.Trim()) > 0 Then
                                                    If intAGOCategory1 >= 32 Then
                                                        strProdQuant3 = row.Prdt3
                                                    Else
                                                        strProdQuant3 = "*"
                                                    End If
                                                    intShowSite = 1
                                                Else
                                                    If CInt(row.Quantity3.Trim()) > 0 Then
                                                        intShowSite = 1
                                                        If intAGOCategory1 >= 32 Then
                                                            strProdQuant3 = CInt(CDec(row.Quantity3) * mWhsCbSF(3))
                                                        Else
                                                            strProdQuant3 = "*"
                                                        End If
                                                    Else
                                                        strProdQuant3 = "   "
                                                    End If
                                                End If
                                            Else
                                                strProdQuant3 = "   "
                                            End If
                                            If (mProductID.Trim = "*" Or mProductID.Trim = "" Or mProductID.Trim.Contains("D")) Then
                                                If CInt(row.Prdt4.Trim()) > 0 Then
                                                    If intAGOCategory1 >= 32 Then
                                                        strProdQuant4 = row.Prdt4
                                                    Else
                                                        strProdQuant4 = "*"
                                                    End If
                                                    intShowSite = 1
                                                Else
                                                    If CInt(row.Quantity4.Trim()) > 0 Then
                                                        intShowSite = 1
                                                        If intAGOCategory1 >= 32 Then
                                                            strProdQuant4 = CInt(CDec(row.Quantity4) * mWhsCbSF(4))
                                                        Else
                                                            strProdQuant4 = "*"
                                                        End If
                                                    Else
                                                        strProdQuant4 = "   "
                                                    End If
                                                End If
                                            Else
                                                strProdQuant4 = "   "
                                            End If
                                            If (mProductID.Trim = "*" Or mProductID.Trim = "" Or mProductID.Trim.Contains("E")) Then
                                                If CInt(row.Prdt5.Trim()) > 0 Then
                                                    If intAGOCategory1 >= 32 Then
                                                        strProdQuant5 = row.Prdt5
                                                    Else
                                                        strProdQuant5 = "*"
                                                    End If
                                                    intShowSite = 1
                                                Else
                                                    If CInt(row.Quantity5.Trim()) > 0 Then
                                                        intShowSite = 1
                                                        If intAGOCategory1 >= 32 Then
                                                            strProdQuant5 = CInt(CDec(row.Quantity5) * mWhsCbSF(5))
                                                        Else
                                                            strProdQuant5 = "*"
                                                        End If
                                                    Else
                                                        strProdQuant5 = "   "
                                                    End If
                                                End If
                                            Else
                                                strProdQuant5 = "   "
                                            End If
                                        ElseIf gShowLoadsOn = 2 Then 'transactions is shown
                                            If CLng(row.Trans1.Trim()) > 0 And (mProductID.Trim = "" Or mProductID.Trim.Contains("A")) Then
                                                strProdQuant1 = row.Trans1
                                                intShowSite = 1
                                            Else
                                                strProdQuant1 = "   "
                                            End If
                                            If CLng(row.Trans2.Trim()) > 0 And (mProductID.Trim = "" Or mProductID.Trim.Contains("B")) Then
                                                strProdQuant2 = row.Trans2
                                                intShowSite = 1
                                            Else
                                                strProdQuant2 = "   "
                                            End If
                                            If CLng(row.Trans3.Trim()) > 0 And (mProductID.Trim = "" Or mProductID.Trim.Contains("C")) Then
                                                strProdQuant3 = row.Trans3
                                                intShowSite = 1
                                            Else
                                                strProdQuant3 = "   "
                                            End If
                                            If CLng(row.Trans4.Trim()) > 0 And (mProductID.Trim = "" Or mProductID.Trim.Contains("D")) Then
                                                strProdQuant4 = row.Trans4
                                                intShowSite = 1
                                            Else
                                                strProdQuant4 = "   "
                                            End If
                                            If CLng(row.Trans5.Trim()) > 0 And (mProductID.Trim = "" Or mProductID.Trim.Contains("E")) Then
                                                strProdQuant5 = row.Trans5
                                                intShowSite = 1
                                            Else
                                                strProdQuant5 = "   "
                                            End If
                                        End If

                                        ' This compares the raw SiteCategories column with 32, not
                                        ' the category code that ReadSiteCategory returned.
                                        If (DisplayDetail = False And row.SiteCategories <> 32) Or DisplayDetail = True Then
                                            If intAGOCategory1 <= 1 And Not row.NewSiteName.Contains("DEFAULTS") Then
                                                If mShowRatesOn = True Then
                                                    If intShowSite = 1 Then
                                                        GenerateReport = GenerateReport & strCustName & strSiteName & strCustomerApplies & strQty1 & _
                                                                "                                                       " & vbCrLf
                                                    End If
                                                End If
                                            Else
                                                If Not ((intAGOCategory1 = 24 Or intAGOCategory1 = 25) And mShowVehiclesOn = False) Then
                                                    If intShowSite = 1 Then GenerateReport = GenerateReport & strCustName & strSiteName & strCustomerApplies & strQty1 _
                                                        & formatValue(strProdQuant1.ToString, 11) & _
                                        formatValue(strProdQuant2.ToString, 11) & formatValue(strProdQuant3.ToString, 11) & _
                                        formatValue(strProdQuant4.ToString, 11) & formatValue(strProdQuant5.ToString, 11) & vbCrLf
                                                End If
                                            End If
                                        End If

                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
                ' Each section whose flag is set ends with a blank line, matching the heading
                ' printed at its start.
                If intCategory = 0 And PrdtSC_CapacityWhse(0) = 1 Then GenerateReport = GenerateReport & "    " & vbCrLf
                If intCategory = 1 And PrdtSC_CapacityWhse(1) = 1 Then GenerateReport = GenerateReport & "    " & vbCrLf
                If intCategory = 2 And PrdtSC_CapacityWhse(2) = 1 Then GenerateReport = GenerateReport & "    " & vbCrLf
                If intCategory = 3 And PrdtSC_CapacityWhse(3) = 1 Then GenerateReport = GenerateReport & "    " & vbCrLf
                If intCategory = 4 And PrdtSC_CapacityWhse(4) = 1 Then GenerateReport = GenerateReport & "    " & vbCrLf
                If intCategory = 5 And PrdtSC_CapacityWhse(5) = 1 Then GenerateReport = GenerateReport & "    " & vbCrLf
                If intCategory = 6 And PrdtSC_CapacityWhse(6) = 1 Then GenerateReport = GenerateReport & "    " & vbCrLf
                If intCategory = 7 And PrdtSC_CapacityWhse(7) = 1 Then GenerateReport = GenerateReport & "    " & vbCrLf
                If intCategory = 8 And PrdtSC_CapacityWhse(8) = 1 Then GenerateReport = GenerateReport & "    " & vbCrLf
                If intCategory = 9 And PrdtSC_CapacityWhse(9) = 1 Then GenerateReport = GenerateReport & "    " & vbCrLf
            Next
        End If
        ' Analytics 2 adds nothing after the headings.
        If Analytics = 2 Then
            strQty1 = ""
        ElseIf Analytics = 3 Then
            ' Analytics 3 ends with one totals row. In quantity mode it holds the quantity sums;
            ' otherwise it holds the size or transaction sums. Each row gives the all-product
            ' total first, then products A to E.
            If gShowLoadsOn = 1 Then
                GenerateReport = GenerateReport + "SUMMARY TOTALS:      " _
                & formatValue(CStr(TotalProdSold(0)), 11) & formatValue(CStr(TotalProdSold(1)), 11) & _
                                formatValue(CStr(TotalProdSold(2)), 11) & formatValue(CStr(TotalProdSold(3)), 11) & _
                                formatValue(CStr(TotalProdSold(4)), 11) & formatValue(CStr(TotalProdSold(5)), 11) & vbCrLf
            Else
                ' TotalFixedCostDollars collects capacity sizes or transaction counts, depending
                ' on which mode filled it during the listing.
                GenerateReport = GenerateReport + "TOTALS: (Size)    " _
                & formatValue(CStr(TotalFixedCostDollars(0)), 11) & formatValue(CStr(TotalFixedCostDollars(1)), 11) & _
                                formatValue(CStr(TotalFixedCostDollars(2)), 11) & formatValue(CStr(TotalFixedCostDollars(3)), 11) & _
                                formatValue(CStr(TotalFixedCostDollars(4)), 11) & formatValue(CStr(TotalFixedCostDollars(5)), 11) & vbCrLf
            End If

        Else
            ' Pads the vehicle and route counts so that their digits plus padding take 8
            ' characters. 12 vehicles and 345 routes have 5 digits, so 3 spaces follow 12/345.
            ' Counts with more than 8 digits together get no padding.
            Dim intPad As Integer
            intPad = 0
            Dim strPad As String
            strPad = ""
            If TotalVeh.ToString.Length + TotalRtes.ToString.Length <= 8 Then intPad = (8 - (TotalVeh.ToString.Length + TotalRtes.ToString.Length))
            For i = 1 To intPad
                strPad = strPad & " "
            Next i
            Dim strTotalFreq As String
            ' A frequency above 999999999 is printed as the word unlimited instead of a number.
            If grandTotalFreq > 999999999 Then
                strTotalFreq = "   unlimited"
            Else
                strTotalFreq = formatValue(CStr(grandTotalFreq), 11)
            End If
            ' Solutions 7 and 8 in quantity mode print vehicle and route counts followed by the
            ' quantity, cost and combined columns. Every other case prints the size line, led by
            ' the frequency.
            If mcurrentSolutionID = 7 Or mcurrentSolutionID = 8 Then
                If gShowLoadsOn = 1 Then
                    ' The first cost column is grandTotalFACD plus grandTotalFACD2 rounded by
                    ' CLng. The second is grandTotalFACD1, and the last adds all three.
                    GenerateReport = GenerateReport + "SUMMARY TOTALS:  Veh/Rtes ... " & TotalVeh.ToString & "/" & TotalRtes.ToString & strPad _
                    & formatValue(CStr(grandTotalVolumeSold), 11) & formatValue(CStr(grandTotalFACD + CLng(grandTotalFACD2)), 12) & _
                                    formatValue(CStr(grandTotalFACD1), 12) & formatValue(CStr(grandTotalFACD + CLng(grandTotalFACD2) + grandTotalFACD1), 12) & vbCrLf
                Else
                    ' The size line shows TotalFixedCostDollars(0) and grandTotalVolumeSold
                    ' rounded to whole numbers, then the same three cost columns as the quantity
                    ' line.
                    GenerateReport = GenerateReport + "TOTAL (Size)" & strTotalFreq _
                    & formatValue(CStr(CLng(TotalFixedCostDollars(0))), 11) & formatValue(CStr(CLng(grandTotalVolumeSold)), 11) & _
                                    formatValue(CStr(grandTotalFACD + CLng(grandTotalFACD2)), 12) & formatValue(CStr(grandTotalFACD1), 12) & _
                                    formatValue(CStr(grandTotalFACD + CLng(grandTotalFACD2) + grandTotalFACD1), 12) & vbCrLf
                End If
            Else
                GenerateReport = GenerateReport + "TOTAL (Size)" & strTotalFreq _
                & formatValue(CStr(CLng(TotalFixedCostDollars(0))), 11) & formatValue(CStr(CLng(grandTotalVolumeSold)), 11) & _
                                formatValue(CStr(grandTotalFACD + CLng(grandTotalFACD2)), 12) & formatValue(CStr(grandTotalFACD1), 12) & _
                                formatValue(CStr(grandTotalFACD + CLng(grandTotalFACD2) + grandTotalFACD1), 12) & vbCrLf
            End If
            GenerateReport = GenerateReport & "    " & vbCrLf
            ' The parameters block reports the site count, model, service radius, options and
            ' filters this report was built with.
            GenerateReport = GenerateReport + strHD2 + "Solution Parameters:" & vbCrLf
            GenerateReport = GenerateReport + "  Number of Sites: " & gnumbersites.ToString & vbCrLf
            ' The model labels are independent tests, so more than one can print. Solution 3 shows
            ' both Supply Chain Network and Service Optimization. An ID not listed prints no model
            ' line.
            If mcurrentSolutionID = 1 Or mcurrentSolutionID = 11 Then GenerateReport = GenerateReport + "  Distribution Model: Simulation" & vbCrLf
            If mcurrentSolutionID = 2 Or mcurrentSolutionID = 12 Then GenerateReport = GenerateReport + "  Distribution Model: Supply Chain Network" & vbCrLf
            If optDistance = True Then GenerateReport = GenerateReport + "  Distribution Model: Service Optimization" & vbCrLf
            If mcurrentSolutionID = 4 Then GenerateReport = GenerateReport + "  Distribution Model: Selected Sites" & vbCrLf
            If mcurrentSolutionID = 5 Or mcurrentSolutionID = 15 Then GenerateReport = GenerateReport + "  Distribution Model: Simulation" & vbCrLf
            If mcurrentSolutionID = 7 Then GenerateReport = GenerateReport + "  Distribution Model: Fleet Size/Simulation" & vbCrLf
            If mcurrentSolutionID = 8 And mhubandspokeclicked = True Then GenerateReport = GenerateReport + "  Distribution Model: Cross Dock" & vbCrLf
            If mcurrentSolutionID = 8 And mhubandspokeclicked = False Then GenerateReport = GenerateReport + "  Distribution Model: Fleet Optimization" & vbCrLf
            ' An empty or Nothing SvcStd prints NONE.
            If String.IsNullOrEmpty(SvcStd) Then
                GenerateReport = GenerateReport + "  Service Radius: NONE" & vbCrLf
            Else
                ' The unit comes from the main form's lblMiKm label text, so the report depends on
                ' that form's current state. Any text other than Km is reported as miles.
                If frmMainForm.lblMiKm.Text = "Km" Then
                    GenerateReport = GenerateReport + "  Service Radius: " & SvcStd.ToString & " Km   " & vbCrLf
                Else
                    GenerateReport = GenerateReport + "  Service Radius: " & SvcStd.ToString & " miles" & vbCrLf
                End If
            End If
            GenerateReport = GenerateReport & "    " & vbCrLf
            GenerateReport = GenerateReport + "  Options:" & vbCrLf
            ' Each option prints ON or OFF from its flag.
            If mhubandspokeclicked = True Then GenerateReport = GenerateReport + "    Cross Dock: ON" & vbCrLf Else GenerateReport = GenerateReport + "    Cross Dock: OFF" & vbCrLf
            If mProximity = True Then GenerateReport = GenerateReport + "    Proximity: ON" & vbCrLf Else GenerateReport = GenerateReport + "    Proximity: OFF" & vbCrLf
            If mGreenfield = True Then GenerateReport = GenerateReport + "    Greenfield: ON" & vbCrLf Else GenerateReport = GenerateReport + "    Greenfield: OFF" & vbCrLf
            ' Boundary is reported ON whenever BoundaryNoneOn is False, even if BoundaryRadiusOn
            ' is also False.
            If BoundaryNoneOn = False Then GenerateReport = GenerateReport + "    Boundary: ON" & vbCrLf Else GenerateReport = GenerateReport + "    Boundary: OFF" & vbCrLf
            If mOptInbound = True Then GenerateReport = GenerateReport + "    Opt Inbound: ON" & vbCrLf Else GenerateReport = GenerateReport + "    Opt Inbound: OFF" & vbCrLf

            GenerateReport = GenerateReport & "    " & vbCrLf
            GenerateReport = GenerateReport + "  Filters:" & vbCrLf
            ' The filters print after null normalization, so a missing region or product shows as
            ' empty. The product line ends the report with no trailing line break.
            GenerateReport = GenerateReport + "    Region: " & mRegionID & vbCrLf
            GenerateReport = GenerateReport + "    Product: " & mProductID
        End If
        ' Disposes the adapter, closes its connection and drops both local references. The adapter
        ' was created with New at the top, so the Nothing test passes on every normal exit. An
        ' exception thrown earlier in the function leaves before reaching this cleanup.
        If SiteLocationTableAdapter IsNot Nothing Then
            SiteLocationTableAdapter.Dispose()
            SiteLocationTableAdapter.Connection.Close()
            SiteLocationTableAdapter = Nothing
            SiteLocationDataTable = Nothing
        End If
    End Function

End Module
