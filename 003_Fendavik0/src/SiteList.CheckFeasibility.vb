' Checks, before a custom-quantities model is built, whether each eligible demand site can be
' reached by a serving site within the allowed service radius, and sets vehicle capacity figures
' for one product, either on the fleet defaults or on one position's arrays. checkFeasibility
' fills the SiteLocation table once and runs a nested scan over it. The outer pass picks demand
' sites by category, product group, stocked product, region and bounded area. The inner pass looks
' for a serving site of a qualifying category that passes the same kind of region, area and
' product tests and lies in range. Both routines read and write class-level state shared with the
' rest of SiteList, such as the filter strings, option flags, Fleet, iFleet, decVeh, CWVehCap and
' CWNotes.
Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    'Check for proper feasibility to build custom quantities model (1 DC per  & viable by product checks
    Private Function checkFeasibility() As Integer
        ' Returns -1 when at least one eligible demand site has no serving site in range, and 1
        ' otherwise, including when the table is empty or no site passes the filters. Both loops
        ' walk the same in-memory rows, so a site can be tested as its own server when its
        ' category qualifies for both roles.
        Dim SiteLocationTableAdapter1 As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDataTable1 As New Database1DataSet.SiteLocationDataTable
        SiteLocationTableAdapter1.Fill(SiteLocationDataTable1)
        ' Build product test flags
        Dim PrdtA As Boolean
        Dim PrdtB As Boolean
        Dim PrdtC As Boolean
        Dim PrdtD As Boolean
        Dim PrdtE As Boolean
        ' Each flag is true when the letter appears anywhere in mProductID, so "AC" selects A and
        ' C, which map to Quantity1 and Quantity3 below; a blank mProductID is treated later as no
        ' product filter.
        If mProductID.Contains("A") Then
            PrdtA = True
        Else
            PrdtA = False
        End If
        If mProductID.Contains("B") Then
            PrdtB = True
        Else
            PrdtB = False
        End If
        If mProductID.Contains("C") Then
            PrdtC = True
        Else
            PrdtC = False
        End If
        If mProductID.Contains("D") Then
            PrdtD = True
        Else
            PrdtD = False
        End If
        If mProductID.Contains("E") Then
            PrdtE = True
        Else
            PrdtE = False
        End If
        Dim PrdtGrp1 As Boolean
        Dim PrdtGrp2 As Boolean
        Dim PrdtGrp3 As Boolean
        Dim PrdtGrp4 As Boolean
        Dim PrdtGrp5 As Boolean
        ' Same substring test on mProductGrp: "13" sets groups 1 and 3, which are later matched
        ' against the row's ProductCategory value.
        If mProductGrp.Contains("1") Then
            PrdtGrp1 = True
        Else
            PrdtGrp1 = False
        End If
        If mProductGrp.Contains("2") Then
            PrdtGrp2 = True
        Else
            PrdtGrp2 = False
        End If
        If mProductGrp.Contains("3") Then
            PrdtGrp3 = True
        Else
            PrdtGrp3 = False
        End If
        If mProductGrp.Contains("4") Then
            PrdtGrp4 = True
        Else
            PrdtGrp4 = False
        End If
        If mProductGrp.Contains("5") Then
            PrdtGrp5 = True
        Else
            PrdtGrp5 = False
        End If
        ' Build DC flags
        Dim ViolateFlag As Integer
        ' ViolateCnt becomes 1 at the first unreached demand site and decides the return value;
        ' CurPrLogixVersion is set to 1 when the violation header is due, so the footer after the
        ' loop is written only then.
        Dim ViolateCnt As Integer = 0
        Dim CateFlag As Integer
        Dim PrLogixVersion As Integer
        Dim ShipSiteCateFlag As Integer
        Dim CurrentRadius As Integer
        Dim TestRad As Integer
        Dim MinRad As Integer
        Dim MinSrv As Integer
        Dim CurPrLogixVersion As Integer = 0
        Dim SiteCounter As Integer = 0
        Dim CurrentSiteCounter As Integer
        Dim SiteRegion As String = ""
        Dim MinDistance As Decimal
        ' Despite its name, CurrentSelectedSiteDistance counts the serving sites of a qualifying
        ' category met in the inner loop and is compared with intNumberDCs.
        Dim CurrentSelectedSiteDistance As Integer
        For Each ShipToSiteRow As Database1DataSet.SiteLocationRow In SiteLocationDataTable1.Rows
            ' SiteCounter and CurrentSiteCounter are 1-based row positions, passed to Distance
            ' together with both sites' details.
            SiteCounter += 1
            ShipSiteCateFlag = ReadSiteCategory(ShipToSiteRow.SiteCategories, "SiteCategories")
            PrLogixVersion = ReadSiteCategory(ShipToSiteRow.SiteCategories, "ProductCategory")
            ' A demand site needs a category code of at least 32, or at least 33 when
            ' ModelOnlySelectedSitesOn is set, so code 32 drops out in that mode. Its
            ' ProductCategory must be 0, or mProductGrp must be blank, or the value 1 to 5 must be
            ' a selected group; with mProductGrp "13", the values 0, 1 and 3 pass and 2 fails.
            If (((ShipSiteCateFlag >= 32) And (ModelOnlySelectedSitesOn = False)) Or ((ShipSiteCateFlag >= 33) And (ModelOnlySelectedSitesOn = True))) And (((mProductGrp.Trim = "") Or PrLogixVersion = 0) Or ((PrdtGrp1 = True) And (PrLogixVersion = 1)) Or ((PrdtGrp2 = True) And (PrLogixVersion = 2)) Or ((PrdtGrp3 = True) And (PrLogixVersion = 3)) Or ((PrdtGrp4 = True) And (PrLogixVersion = 4)) Or ((PrdtGrp5 = True) And (PrLogixVersion = 5))) Then
                If (ShipSiteCateFlag = 32) Or (ShipSiteCateFlag >= 33) Then
                    ' A non-empty mRegionDefault replaces the row's own region, both for the
                    ' matching below and for the listed output.
                    If mRegionDefault <> "" Then
                        SiteRegion = mRegionDefault
                    Else
                        SiteRegion = ShipToSiteRow._Region
                    End If

                Else
                    SiteRegion = ShipToSiteRow._Region
                End If
                ' TestRad is reset for each site so that a 1 left over from an earlier site cannot
                ' pass the area check; a result of 1 from testBoundaryArea is what lets the site
                ' through.
                TestRad = 0
                If radBoundedAreaOn = True Then
                    TestRad = testBoundaryArea(1, ShipToSiteRow.Latitude, ShipToSiteRow.Longitude, BoundedAreaLat, BoundedAreaLong, BoundedAreaRadius)
                End If
                ' The demand site must stock a selected product (any product when mProductID is
                ' blank), match the region and pass the area check. Region matching accepts a
                ' trailing-wildcard prefix ("NE*" matches "NEast"), an exact match, a
                ' leading-wildcard substring ("*East" matches "NorthEast"), a non-blank SiteName1
                ' to SiteName5 that starts with mRegionID minus its trailing asterisks, a blank or
                ' "*" on either side, or a site region of "all" in any case. The area check passes
                ' when radBoundedAreaNone is set, when both area options are off, or when the area
                ' is on and TestRad is 1.
                If (((mProductID.Trim = "")) Or ((PrdtA = True) And CDec(ShipToSiteRow.Quantity1) > 0) Or ((PrdtB = True) And CDec(ShipToSiteRow.Quantity2) > 0) Or ((PrdtC = True) And CDec(ShipToSiteRow.Quantity3) > 0) Or ((PrdtD = True) And CDec(ShipToSiteRow.Quantity4) > 0) Or ((PrdtE = True) And CDec(ShipToSiteRow.Quantity5) > 0)) AndAlso ((((mRegionID.Contains("*")) And ((SiteRegion.Trim.TrimEnd("*").StartsWith(mRegionID.Trim.TrimEnd("*"))))) Or ((SiteRegion.Trim = mRegionID.Trim)) Or ((mRegionID.Trim.StartsWith("*")) And (SiteRegion.Trim.Contains(mRegionID.Trim.TrimStart("*")))) Or (((ShipToSiteRow.SiteName1.Trim <> "") And (ShipToSiteRow.SiteName1.Trim.TrimEnd("*").StartsWith(mRegionID.Trim.TrimEnd("*")))) Or ((ShipToSiteRow.SiteName2.Trim <> "") And (ShipToSiteRow.SiteName2.Trim.TrimEnd("*").StartsWith(mRegionID.Trim.TrimEnd("*")))) Or ((ShipToSiteRow.SiteName3.Trim <> "") And (ShipToSiteRow.SiteName3.Trim.TrimEnd("*").StartsWith(mRegionID.Trim.TrimEnd("*")))) Or ((ShipToSiteRow.SiteName4.Trim <> "") And (ShipToSiteRow.SiteName4.Trim.TrimEnd("*").StartsWith(mRegionID.Trim.TrimEnd("*")))) Or ((ShipToSiteRow.SiteName5.Trim <> "") And (ShipToSiteRow.SiteName5.Trim.TrimEnd("*").StartsWith(mRegionID.Trim.TrimEnd("*"))))) Or mRegionID.Trim = "*" Or mRegionID.Trim = "" Or SiteRegion.Trim = "" Or SiteRegion.Trim = "*" Or (SiteRegion.Trim.ToLower = "all")) And ((radBoundedAreaNone = True) Or ((radBoundedAreaNone = False) And (radBoundedAreaOn = False)) Or ((radBoundedAreaOn = True) And (TestRad = 1)))) Then
                    ' ViolateFlag becomes 1 once a server in range is found. MinDistance starts at
                    ' 99999 so the first computed distance replaces it; it stays 99999 in the
                    ' listing if no server got as far as a distance.
                    ViolateFlag = 0
                    MinDistance = 99999
                    CurrentSelectedSiteDistance = 0
                    CurrentSiteCounter = 0
                    For Each SiteLocationRow1 As Database1DataSet.SiteLocationRow In SiteLocationDataTable1.Rows
                        CurrentSiteCounter += 1
                        CateFlag = ReadSiteCategory(SiteLocationRow1.SiteCategories, "SiteCategories")
                        ' VB's And binds tighter than Or, so this reads: code 4 with
                        ' XDocksSelected off, or code 5, but only when mHubandSpokeClicked is set;
                        ' or code 16 or 17; or code 3 with ShipDirect; or, with mGreenfield set,
                        ' codes 32 and up when sGreenfield is off and codes above 32 when it is
                        ' on.
                        If ((CateFlag = 4) And (XDocksSelected = False) Or CateFlag = 5) And (mHubandSpokeClicked = True) Or (CateFlag = 16) Or (CateFlag = 17) Or (CateFlag = 3 And ShipDirect = True) Or ((CateFlag >= 32) And (mGreenfield = True) And (sGreenfield = False)) Or (((CateFlag > 32) And (mGreenfield = True) And (sGreenfield = True))) Then
                            TestRad = 0
                            ' Counted before the region, area and product tests, so a server that
                            ' is filtered out still uses up one of the intNumberDCs slots.
                            CurrentSelectedSiteDistance += 1
                            If radBoundedAreaOn = True Then
                                TestRad = testBoundaryArea(1, SiteLocationRow1.Latitude, SiteLocationRow1.Longitude, BoundedAreaLat, BoundedAreaLong, BoundedAreaRadius)
                            End If
                            ' Same region and area rules as for the demand site, applied to this
                            ' row's own region; the SiteName prefix match and mRegionDefault are
                            ' not used here.
                            If (((mRegionID.Contains("*")) And ((SiteLocationRow1._Region.Trim.TrimEnd("*").StartsWith(mRegionID.Trim.TrimEnd("*")))) Or ((SiteLocationRow1._Region.Trim = mRegionID.Trim)) Or ((mRegionID.Trim.StartsWith("*")) And (SiteLocationRow1._Region.Trim.Contains(mRegionID.Trim.TrimStart("*")))) Or mRegionID.Trim = "*" Or mRegionID.Trim = "" Or SiteLocationRow1._Region.Trim = "" Or SiteLocationRow1._Region.Trim = "*" Or SiteLocationRow1._Region.Trim.ToLower = "all") And ((radBoundedAreaNone = True) Or ((radBoundedAreaNone = False) And (radBoundedAreaOn = False)) Or ((radBoundedAreaOn = True) And (TestRad = 1)))) Then
                                ' The server must hold a positive quantity in at least one
                                ' selected product, or in any product when mProductID is blank.
                                If (((mProductID.Trim = "") Or PrdtA = True) And CDec(SiteLocationRow1.Quantity1) > 0) Or (((mProductID.Trim = "") Or PrdtB = True) And CDec(SiteLocationRow1.Quantity2) > 0) Or (((mProductID.Trim = "") Or PrdtC = True) And CDec(SiteLocationRow1.Quantity3) > 0) Or (((mProductID.Trim = "") Or PrdtD = True) And CDec(SiteLocationRow1.Quantity4) > 0) Or (((mProductID.Trim = "") Or PrdtE = True) And CDec(SiteLocationRow1.Quantity5) > 0) Then
                                    ' CurrentDistance is a class-level field. MinDistance keeps
                                    ' the nearest server that reached this point, even one that
                                    ' then proves out of range.
                                    CurrentDistance = Distance(0, 0, SiteLocationRow1.Latitude, SiteLocationRow1.Longitude, ShipToSiteRow.Latitude, ShipToSiteRow.Longitude, SiteLocationRow1.SiteName, SiteLocationRow1.City, SiteLocationRow1.State, SiteLocationRow1.ZipCode, ShipToSiteRow.City, ShipToSiteRow.State, ShipToSiteRow.ZipCode, ShipToSiteRow.SiteName, CurrentSiteCounter, SiteCounter)
                                    If CurrentDistance < MinDistance Then
                                        MinDistance = CurrentDistance
                                    End If
                                    ' Product-specific radii apply only for PremiumVersion or
                                    ' mProLogixVersion 2 or 9; otherwise MinRad is the 9999999
                                    ' sentinel and SrvRadius is the limit.
                                    If PremiumVersion = True Or (mProLogixVersion = 2) Or (mProLogixVersion = 9) Then
                                        ' MinSrv and CurrentRadius are read after each call as the
                                        ' values for that product entry. MinRad ends as the
                                        ' smallest positive MinSrv among products selected and
                                        ' stocked here, or 9999999 if there is none: with A and B
                                        ' selected, both stocked, and MinSrv 300 for A and 150 for
                                        ' B, MinRad is 150.
                                        RadiusofService(SiteLocationRow1.SiteName1, MinSrv, CurrentRadius)
                                        If (MinSrv > 0) And ((mProductID.Trim = "") Or mProductID.Contains("A")) And (CDec(SiteLocationRow1.Quantity1) > 0) Then
                                            MinRad = MinSrv
                                        Else
                                            MinRad = 9999999
                                        End If
                                        RadiusofService(SiteLocationRow1.SiteName2, MinSrv, CurrentRadius)
                                        If (MinSrv > 0) And ((mProductID.Trim = "") Or mProductID.Contains("B")) And (CDec(SiteLocationRow1.Quantity2) > 0) Then
                                            If MinSrv < MinRad Then
                                                MinRad = MinSrv
                                            End If
                                        End If
                                        RadiusofService(SiteLocationRow1.SiteName3, MinSrv, CurrentRadius)
                                        If (MinSrv > 0) And ((mProductID.Trim = "") Or mProductID.Contains("C")) And (CDec(SiteLocationRow1.Quantity3) > 0) Then
                                            If MinSrv < MinRad Then
                                                MinRad = MinSrv
                                            End If
                                        End If
                                        RadiusofService(SiteLocationRow1.SiteName4, MinSrv, CurrentRadius)
                                        If (MinSrv > 0) And ((mProductID.Trim = "") Or mProductID.Contains("D")) And (CDec(SiteLocationRow1.Quantity4) > 0) Then
                                            If MinSrv < MinRad Then
                                                MinRad = MinSrv
                                            End If
                                        End If
                                        RadiusofService(SiteLocationRow1.SiteName5, MinSrv, CurrentRadius)
                                        If (MinSrv > 0) And ((mProductID.Trim = "") Or mProductID.Contains("E")) And (CDec(SiteLocationRow1.Quantity5) > 0) Then
                                            If MinSrv < MinRad Then
                                                MinRad = MinSrv
                                            End If
                                        End If
                                    Else
                                        MinRad = 9999999
                                    End If
                                    ' In range means within SrvRadius when MinRad is the sentinel,
                                    ' or within MinRad otherwise, and, when CurrentRadius is
                                    ' positive, at least CurrentRadius away. CurrentRadius is
                                    ' whatever it held after the last RadiusofService call.
                                    ' Example: SrvRadius 200, sentinel MinRad and CurrentRadius 0
                                    ' give a flag for distance 180 but not for 250.
                                    If (((CurrentDistance <= SrvRadius) And (MinRad = 9999999)) Or ((CurrentDistance <= MinRad) And (MinRad <> 9999999))) And ((CurrentRadius > 0) And (CurrentDistance >= CurrentRadius) Or (CurrentRadius = 0)) Then
                                        ViolateFlag = 1
                                    End If
                                    ' The first server in range settles this demand site, so the
                                    ' scan stops.
                                    If ViolateFlag = 1 Then
                                        Exit For
                                    End If
                                    ' Without greenfield, this test runs only after a server
                                    ' passes every filter. With intNumberDCs 2, the server counted
                                    ' third is still tested for range, and then the loop exits.
                                    If (CurrentSelectedSiteDistance > intNumberDCs) And (mGreenfield = False) Then
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' No server was in range, so this demand site is listed as a violation.
                    If ViolateFlag = 0 Then
                        ' The header lines are written only before the first violation.
                        If ViolateCnt = 0 Then
                            CurPrLogixVersion = 1

                            If mDisplayDetail = True And DisplayOn = True And mSrvRadiusConstraint = 3 Then
                                txtSiteList.Text = "*                " + "Site Name" + "                                         " + "Prdt/Region" + "               " + "Distance" + " " + "Violation"
                                DisplaySolution(Selected, Pad, "  ", "  ", ShipSiteCateFlag, ShipToSiteRow.ID, "  ", "   ", "   ", "      ", "    ", " ", "   ")
                                DisplaySolution(Selected, Pad, " " + "Distance Violations (Pre-Opt)", "  ", ShipSiteCateFlag, ShipToSiteRow.ID, "  ", "   ", "   ", "      ", "    ", " ", "   ")
                                DisplaySolution(Selected, Pad, "  ", "  ", ShipSiteCateFlag, ShipToSiteRow.ID, "  ", "   ", "   ", "      ", "    ", " ", "   ")
                            End If
                        End If
                        ' Records that a violation occurred, which makes the function return -1.
                        ViolateCnt = 1
                        ' Each unreached site is listed with its region and its nearest-server
                        ' distance; the "d" text sits in the position of the header's Violation
                        ' column.
                        If mDisplayDetail = True And DisplayOn = True And mSrvRadiusConstraint = 3 Then
                            DisplaySolution(Selected, Pad, ((ShipToSiteRow.SiteName.Trim)), (SiteRegion.Trim), (ShipSiteCateFlag), (ShipToSiteRow.ID), (MinDistance.ToString.Trim), "   ", "   ", "      ", "    ", "    d   ", "   ")
                        End If
                    End If
                End If
            End If
        Next
        ' The footer appears only if the header was written, which needs at least one violation
        ' and mSrvRadiusConstraint 3.
        If (CurPrLogixVersion = 1) And (mSrvRadiusConstraint = 3) Then
            If mDisplayDetail = True And DisplayOn = True Then
                DisplaySolution(Selected, Pad, "  ", "  ", (1), (1), "  ", "   ", "   ", "      ", "    ", "   ", "   ")
            End If
            If mDisplayDetail = True And DisplayOn = True Then
                DisplaySolution(Selected, Pad, "----  End Violations --------------", "  ", (1), (1), "  ", "   ", "   ", "      ", "    ", "   ", "   ")
            End If
            If mDisplayDetail = True And DisplayOn = True Then
                DisplaySolution(Selected, Pad, "  ", "  ", (1), (1), "  ", "   ", "   ", "      ", "    ", "   ", "   ")
            End If
        End If
        If ViolateCnt = 1 Then
            checkFeasibility = -1
        Else
            checkFeasibility = 1
        End If
    End Function
    ' Set vehicle capacity based on DC
    Private Sub VehicleCapacity(ByVal CurrentPosition As Integer, ByVal vPrdt As Integer, ByVal vCap As Integer)
        ' A CurrentPosition of -999 writes the product's fleet defaults (decVeh, Fleet, iFleet)
        ' and also sets Fleet row 8 to intFreqPerWeek; any other value writes that position's
        ' column of CWVehCap and CWNotes instead. A vCap of 0, 10 or 20 uses mDefaultShipUnit; the
        ' codes 11 to 14 pair with 21 to 24 to fixed figures; any other code changes nothing
        ' beyond Fleet row 8.
        If CurrentPosition = -999 Then
            Fleet(8, vPrdt) = intFreqPerWeek
        End If
        If vCap <> 0 And vCap <> 10 And vCap <> 20 Then
            ' On the fleet side, each fixed code also sets Fleet row 10 to "Road" and iFleet row 5
            ' to 9999.
            If vCap = 21 Or vCap = 11 Then
                If CurrentPosition = -999 Then
                    decVeh(vPrdt) = 42000
                    Fleet(1, vPrdt) = "42000"
                    iFleet(1, vPrdt) = 2400
                    Fleet(10, vPrdt) = "Road"
                    iFleet(5, vPrdt) = 9999
                Else
                    ' In the per-position arrays, row vPrdt gets the first figure and both row
                    ' vPrdt + 5 and row 0 get the second, so the last product set for a position
                    ' decides row 0.
                    CWVehCap(vPrdt, CurrentPosition) = 42000
                    CWVehCap(vPrdt + 5, CurrentPosition) = 2400
                    CWVehCap(0, CurrentPosition) = 2400
                    CWNotes(vPrdt, CurrentPosition) = "Road"
                End If
            End If
            If vCap = 22 Or vCap = 12 Then
                If CurrentPosition = -999 Then
                    decVeh(vPrdt) = 38500
                    Fleet(1, vPrdt) = "38500"
                    iFleet(1, vPrdt) = 2200
                    Fleet(10, vPrdt) = "Road"
                    iFleet(5, vPrdt) = 9999
                Else
                    CWVehCap(vPrdt, CurrentPosition) = 38500
                    CWVehCap(vPrdt + 5, CurrentPosition) = 2200
                    CWVehCap(0, CurrentPosition) = 2200
                    CWNotes(vPrdt, CurrentPosition) = "Road"
                End If
            End If
            If vCap = 23 Or vCap = 13 Then
                If CurrentPosition = -999 Then
                    decVeh(vPrdt) = 28000
                    Fleet(1, vPrdt) = "28000"
                    iFleet(1, vPrdt) = 1600
                    Fleet(10, vPrdt) = "Road"
                    iFleet(5, vPrdt) = 9999
                Else
                    CWVehCap(vPrdt, CurrentPosition) = 28000
                    CWVehCap(vPrdt + 5, CurrentPosition) = 1600
                    CWVehCap(0, CurrentPosition) = 1600
                    CWNotes(vPrdt, CurrentPosition) = "Road"
                End If
            End If

            If vCap = 24 Or vCap = 14 Then
                If CurrentPosition = -999 Then
                    decVeh(vPrdt) = 20000
                    Fleet(1, vPrdt) = "20000"
                    iFleet(1, vPrdt) = 1200
                    Fleet(10, vPrdt) = "Road"
                    iFleet(5, vPrdt) = 9999
                Else
                    CWVehCap(vPrdt, CurrentPosition) = 20000
                    CWVehCap(vPrdt + 5, CurrentPosition) = 1200
                    CWVehCap(0, CurrentPosition) = 1200
                    CWNotes(vPrdt, CurrentPosition) = "Road"
                End If
            End If

        Else
            ' Default case: the first figure comes from mDefaultShipUnit for the product, while
            ' Fleet row 1 is fixed text "35000" and iFleet row 1 is 999999.
            If CurrentPosition = -999 Then
                decVeh(vPrdt) = mDefaultShipUnit(vPrdt)
                Fleet(1, vPrdt) = "35000"
                iFleet(1, vPrdt) = 999999
                Fleet(10, vPrdt) = "Road"
                iFleet(5, vPrdt) = 9999
            Else
                CWVehCap(vPrdt, CurrentPosition) = mDefaultShipUnit(vPrdt)
                ' Row vPrdt + 5 is set to Nothing here, while row 0 gets 999999 as on the fleet
                ' side.
                CWVehCap(vPrdt + 5, CurrentPosition) = Nothing
                CWVehCap(0, CurrentPosition) = 999999
                CWNotes(vPrdt, CurrentPosition) = "Road"
            End If
        End If
    End Sub

End Class
