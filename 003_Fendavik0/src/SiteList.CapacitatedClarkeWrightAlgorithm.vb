' Runs one round of a savings-based route builder on shared matrices, with StepCW choosing which
' half runs. "Step 2" puts ordered stop pairs through distance, load, link, product, date and
' time-window tests and RoutingStep3Test, then returns the best pair in optIndex and rowIndex and
' its saving in optDistance. "Step 3" reads those values back and links the pair: it joins two
' routes, opens a route in an empty slot, or extends one route at an end, splitting an order when
' the limits require. Chains live in row 0 and column 0 of CWSavings, and route totals in CWRoutes
' and CWQuantity. Staged times pass from Step 2 to Step 3 in cwTime1 to cwTime4.
Imports Fendavik._0.NDC.Core
Imports Fendavik._0.Garlanex_MDIForm
Imports System.String
Imports System.Exception
Imports System.Math
Imports System.Random
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Convert
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' StepCW is "Step 2" or "Step 3". optIndex, rowIndex and optDistance are outputs of Step 2 and
    ''' inputs of Step 3, and optMaxSites may be raised in either. The Row* strings describe the
    ''' chosen pair (site name, quantity, product, count) and are read only in Step 3. optQuantity
    ''' is the route quantity limit and iCube the product limit. Numeric strings are converted with
    ''' CDbl, CDec or CInt where they are read, so blank or non-numeric text in layover,
    ''' OptTransFixedRate, LastStop, optQuantity or the Row* values throws InvalidCastException.
    ''' </summary>
    Private Sub CapacitatedClarkeWrightAlgorithm(ByVal StepCW As String, ByVal optPrdts As Integer, ByVal RowSitenamei As String, ByVal RowSitenamej As String,
        ByRef optIndex As Integer, _
     ByVal RowQuantityi As String, ByVal RowQuantityj As String, ByVal RowPrdti As String, ByVal RowPrdtj As String, ByVal RowCounti As String, ByVal RowCountj As String, _
     ByRef optRoute As Long, ByRef rowIndex As Integer, ByVal optQuantity As String, ByRef optDistance As Decimal, _
        ByVal optTarget As String, ByVal strSpeed As String, ByVal strStpTm As String, ByVal strHrsDay As String, ByVal cwFxStopTm As Integer, ByVal OptTransFixedRate As String, ByVal iCube As Double, _
        ByVal LastStop As String, ByVal SplitMin As Integer, ByRef optMaxSites As Integer, ByVal StopTest As Integer, ByVal SplitLimit As Integer, ByVal strDrvTm As String, _
        ByVal layover As String, ByVal maxStops As Boolean, ByVal StartTime As String, ByVal EndTime As String, ByVal CurrentOptDC As Integer, ByVal CurrentOptPosition As Integer, ByVal boolOpenTime As Boolean)

        ' si1 and sj1 hold the best pair and savxmax its saving. si and sj hold chain ends read
        ' from CWSavings. a, b and c1 are route slots found in Step 3. As ordinary locals they all
        ' start at zero on each call, so the Step 2 tie-break first compares against the pair (0,
        ' 0).
        Dim i, j, star, cstar, lstStop As Integer
        Dim ProductionDayHours, DriveHours, StemHours As Decimal
        Dim speed, stpTm As Decimal
        Dim sWorkHours, sDriveHours As Decimal
        Dim optLimitq As Double
        Dim optInt, optSplitMin, optSplitLimit, optTSplitLimit As Integer
        Dim savx, savxmax As Single
        Dim si, si1, sj, sj1, a, b, c1, k, route, ii As Integer
        Dim qty1, qty2, prdt1, prdt2, cnt1, cnt2 As Integer
        Dim LayoverFlag As Boolean
        Dim CommType1, CommType2, VehType1, VehType2, shipdate1, shipdate2 As String
        Dim mMiles, mMilesTrip, max_dist, MileCheck As Decimal
        Dim BackHaulTest, AltStartTime, TestResult As Integer
        Dim SplitQty, SplitPrdt, SplitQtyLimit, SplitPrdtLimit As Boolean


        ' Advances the progress bar by intProgress on each call. When the next step would reach or
        ' pass Maximum, the bar wraps back to 1 instead, so Value stays inside the bar's range
        ' however often the method runs.
        If tsProgress.Value < (tsProgress.Maximum - intProgress) Then tsProgress.Value += intProgress Else tsProgress.Value = 1

        ' These are the defaults used when the matching text parameters are blank or not positive:
        ' speed 1 and stop time 0, both of which go to RoutingStep3Test. The distance and saving
        ' trackers start at zero.
        DriveHours = 0
        speed = 1
        stpTm = 0
        CommType1 = ""
        CommType2 = ""
        VehType1 = ""
        VehType2 = ""
        shipdate1 = ""
        shipdate2 = ""
        BackHaulTest = 0
        route = 0
        AltStartTime = 0
        max_dist = 0
        mMiles = 0
        mMilesTrip = 0

        'MaxMileage assignment
        If mConfidenceLevel < 99 Then MileCheck = minGreenfieldDistance Else MileCheck = 999999

        'Just a check of the Capacity, SplitMIN, and SplitLimit values!!
        If iCube > 0 Then
            ' Normalises the product limit. A positive iCube is used as is. A negative one is
            ' divided by -100, so -2500 becomes 25. Zero means no limit and becomes 99999999.
            ' Every path leaves iCube positive.
            optLimitq = iCube
        ElseIf iCube < 0 Then
            iCube = iCube / (-100)
            optLimitq = iCube
        Else
            iCube = 99999999
            optLimitq = 99999999
        End If

        ' Puts SplitMin and SplitLimit on both scales. optSplitMin and optSplitLimit are compared
        ' with quantities, and optInt and optTSplitLimit with product amounts. The conversion
        ' factor is the ratio of optLimitq to optQuantity.
        If iCube > 0 Then
            optLimitq = iCube

            ' When both SplitMin and the quantity limit exceed the product limit, SplitMin is read
            ' as a quantity. Example: SplitMin 200, optLimitq 100 and optQuantity 1000 give
            ' optSplitMin 200 and optInt 200 / 1000 * 100 = 20. SplitLimit is scaled the same way.
            If SplitMin > optLimitq And CDbl(optQuantity) > 0 And CDbl(optQuantity) > optLimitq Then
                optSplitMin = SplitMin
                optInt = CInt(SplitMin / CDbl(optQuantity) * optLimitq)
                optSplitLimit = SplitLimit
                optTSplitLimit = CInt(SplitLimit / CDbl(optQuantity) * optLimitq)
            Else
                ' Otherwise SplitMin is read as a product amount and scaled up to a quantity.
                ' Example: SplitMin 50, optLimitq 100 and optQuantity 1000 give optInt 50 and
                ' optSplitMin 50 / 100 * 1000 = 500. CInt rounds halves to even.
                optInt = SplitMin

                optSplitMin = CInt(SplitMin / optLimitq * CDbl(optQuantity))

                optTSplitLimit = SplitLimit

                optSplitLimit = CInt(SplitLimit / optLimitq * CDbl(optQuantity))
            End If
        Else
            optLimitq = 99999999
            optSplitMin = SplitMin
            optSplitLimit = SplitLimit
        End If

        'Assign value to the variable
        If maxStops = True And Not String.IsNullOrWhiteSpace(strHrsDay) Then
            ' With maxStops on and a day length given, the production day comes straight from
            ' strHrsDay. A drive time of exactly "24" sets both hour caps to 24; otherwise
            ' sMaxWorkHours and sMaxDriveHours apply.
            ProductionDayHours = CDec(strHrsDay)
            If strDrvTm = "24" Then
                sWorkHours = CDec(strDrvTm)
                sDriveHours = CDec(strDrvTm)
            Else
                sWorkHours = sMaxWorkHours
                sDriveHours = sMaxDriveHours
            End If
        Else
            ' Without maxStops, positive text values override the work and drive hour caps. A
            ' blank or non-positive value leaves the cap at zero, its initial value. The AndAlso
            ' guards keep CDec from running on blank text.
            If Not String.IsNullOrWhiteSpace(strHrsDay) AndAlso CDec(strHrsDay.Trim) > 0 Then
                sWorkHours = CDec(strHrsDay.Trim())
            End If
            If IsNumeric(strDrvTm) AndAlso CDec(strDrvTm.Trim) > 0 Then
                sDriveHours = CDec(strDrvTm.Trim())
            End If

            ' ProductionDayHours takes the work-hour cap here, so it is zero when strHrsDay is
            ' blank or not positive.
            ProductionDayHours = sWorkHours
        End If
        ' Speed and stop time replace their defaults only when positive. sDriveHours, speed, stpTm
        ' and ProductionDayHours are all passed on to RoutingStep3Test in Step 2.
        If Not String.IsNullOrWhiteSpace(strSpeed) AndAlso CDec(strSpeed.Trim) > 0 Then speed = CDec(strSpeed.Trim())
        If Not String.IsNullOrWhiteSpace(strStpTm) AndAlso CDec(strStpTm.Trim) > 0 Then stpTm = CDec(strStpTm.Trim())

        ' Sets LayoverFlag from the fractional part of layover alone: 0.2, 0.3, 0.6 and 0.7 turn
        ' it on, and anything else turns it off. Example: "3.6" gives 3.6 - 3 = 0.6, so the flag
        ' is True, while "3.5" gives False. layover must be numeric text, because CDec runs here
        ' without a guard.
        If (CDec(layover) - Int(CDec(layover))) = 0.2 Or (CDec(layover) - Int(CDec(layover))) = 0.3 Or (CDec(layover) - Int(CDec(layover))) = 0.6 Or (CDec(layover) - Int(CDec(layover))) = 0.7 Then
            LayoverFlag = True
        Else
            LayoverFlag = False
        End If

        ' Layovers are turned off when MaxLayoverDays is zero, whatever the fraction says. The
        ' flag is later handed to RoutingStep3Test.
        If LayoverFlag And MaxLayoverDays = 0 Then LayoverFlag = False


        ' Step 2 returns from inside its case. Step 3 has an empty case and falls through to the
        ' merge code after the Select. Any other value returns at once.
        Select Case StepCW

            Case "Step 2"
                'Preserve the original value
                Dim originalValue As Boolean = False

                ' savxmax starts at the -99999 sentinel. An accepted pair always has a positive
                ' saving, so it replaces the sentinel; a sentinel still left at the end means no
                ' pair passed. originalValue turns True once a same-site pair (zero distance) is
                ' accepted.
                savxmax = -99999

                'Assign the default Start and Last Stops
                cstar = CInt(OptTransFixedRate)
                ' cstar, the first row scanned, comes from OptTransFixedRate. When lastCustomer is
                ' numeric it overrides LastStop. Stops cstar to lstStop form the first block of
                ' eligible rows.
                If IsNumeric(lastCustomer) AndAlso LastStop <> CStr(lastCustomer) Then LastStop = CStr(lastCustomer)

                'Find the stop value based on row Label
                lstStop = CInt(LastStop)

                ' Raises the caller's optMaxSites to lstStop when the second block (rows from
                ' startMaxSites up) starts at or before lstStop.
                If startMaxSites <= lstStop Then
                    optMaxSites = lstStop
                End If

                intRowPosition = 0

                ' Outer loop over candidate first stops i. star, the inner loop's upper bound, is
                ' reset to intMaxOrders for each i.
                For i = cstar To intMaxOrders

                    star = intMaxOrders

                    If CWDepot(optPrdts, i).Trim = "" Then
                        strdummy = optTarget
                    End If

                    ' i is eligible when CWSavings(i, 0) is zero, it lies in the first block or at
                    ' or after startMaxSites, and its depot for product optPrdts is optTarget. As
                    ' Step 3 writes links, CWSavings(x, 0) is nonzero for a chain head (where it
                    ' holds the chain's tail) and for interior stops. So i must be a tail or an
                    ' unlinked stop.
                    If CWSavings(i, 0) = 0 And ((i >= cstar And i <= lstStop) Or i >= startMaxSites) And CWDepot(optPrdts, i).Trim = optTarget.Trim Then

                        'if ignore Transportaion violations is not checked. then this will be the default.
                        If mIgnoreTmViolationsOn = False Then
                            ' Unless time violations are ignored, CWStopCheck(1, i) narrows the
                            ' inner scan to rows up to that value, provided it lies between cstar
                            ' and intMaxOrders; otherwise the full range is kept.
                            If CWStopCheck(1, i) >= cstar And CWStopCheck(1, i) <= intMaxOrders Then
                                star = CInt(CWStopCheck(1, i))
                            Else
                                star = intMaxOrders
                            End If
                        End If

                        ' Inner loop over candidate second stops j from cstar to star, so within
                        ' the range each pair is tried in both orders.
                        For j = cstar To star

                            ' j must pass the same block and depot tests as i.
                            If ((j >= cstar And j <= lstStop) Or j >= startMaxSites) And CWDepot(optPrdts, j).Trim = optTarget.Trim Then

                                'Lets not pump X to Pump X.
                                If i = j Or CWTime(0, i) = 9 Or CWTime(0, j) = 9 Or CWTime(0, i) = 5 Or CWTime(0, j) = 5 Or CWTime(0, i) = 6 Or CWTime(0, j) = 6 Or CWTime(0, i) = 7 Or CWTime(0, j) = 7 Or CWTime(0, i) = 8 Or CWTime(0, j) = 8 Then
                                    si = 999999
                                    sj = 999999
                                    savx = -1000000
                                Else

                                    si = CInt(CWSavings(0, i))
                                    sj = CInt(CWSavings(j, 0))

                                    ' With nDepot zero the matrix is triangular. The cell whose
                                    ' row is the smaller index holds the saving, and the mirrored
                                    ' cell holds the distance, which is read into max_dist.
                                    ' Example: for i = 2, j = 5 the saving is CWSavings(2, 5) and
                                    ' the distance CWSavings(5, 2); for i = 5, j = 2 the same two
                                    ' cells are used.
                                    If nDepot = 0 Then
                                        If i < j Then
                                            ' A negative saving marks a pair rejected in one
                                            ' direction. In the smaller-row-first direction, a
                                            ' value from -2000000 up to -1000000 is a saving
                                            ' marked with -2000000 by a failure in the reverse
                                            ' direction, so adding 2000000 recovers it. Anything
                                            ' else, including a cell marked -1000000 by a failure
                                            ' in this direction, yields -1000000 and is dropped.
                                            If CWSavings(i, j) >= 0 Then
                                                savx = CWSavings(i, j)
                                                max_dist = CDec(CWSavings(j, i))

                                            ElseIf CWSavings(i, j) >= -2000000 And CWSavings(i, j) < -1000000 Then
                                                savx = CWSavings(i, j) + 2000000
                                                max_dist = CDec(CWSavings(j, i))

                                            Else
                                                savx = -1000000
                                            End If
                                        Else
                                            ' In the larger-row-first direction the rule is
                                            ' mirrored. A value from -1000000 up to 0 came from a
                                            ' -1000000 mark in the other direction and is
                                            ' recovered by adding 1000000. Example: a saving of
                                            ' 350 in CWSavings(2, 5) rejected as 2 to 5 becomes
                                            ' -999650, so 2 to 5 is then dropped but 5 to 2 still
                                            ' sees 350. If 5 to 2 also fails, the cell becomes
                                            ' -2999650 and both directions are dropped.
                                            If CWSavings(j, i) >= 0 Then
                                                savx = CWSavings(j, i)
                                                max_dist = CDec(CWSavings(i, j))

                                            ElseIf CWSavings(j, i) >= -1000000 And CWSavings(j, i) < 0 Then
                                                savx = CWSavings(j, i) + 1000000
                                                max_dist = CDec(CWSavings(i, j))

                                            Else
                                                savx = -1000000
                                            End If
                                        End If
                                    Else
                                        ' With nDepot nonzero, the full square matrix holds
                                        ' directed savings and the distance comes from
                                        ' CWPathway(i, j). Only the -2000000 offset is decoded
                                        ' here.
                                        If CWSavings(i, j) >= 0 Then
                                            savx = CWSavings(i, j)
                                            max_dist = CDec(CWPathway(i, j))

                                        ElseIf CWSavings(i, j) >= -2000000 And CWSavings(i, j) < -1000000 Then
                                            savx = CWSavings(i, j) + 2000000
                                            max_dist = CDec(CWPathway(i, j))

                                        Else
                                            savx = -1000000
                                        End If
                                    End If
                                End If

                                ' A pair is accepted only if savx is positive and both stops have
                                ' a positive CWNotes(2, ·). Before any same-site pair is taken, a
                                ' zero-distance pair passes at any positive saving. Other pairs
                                ' need a saving above savxmax, or an exact tie on the reverse of
                                ' the current best (i = sj1, j = si1) where CWDistance of i does
                                ' not exceed that of j. Once originalValue is True, only
                                ' zero-distance pairs with a larger saving pass.
                                If savx > 0 And (CWNotes(2, i) > 0 And CWNotes(2, j) > 0) And ((max_dist = 0 And ((originalValue = True And savx > savxmax) Or originalValue = False)) Or (originalValue = False And (savx > savxmax Or (i = sj1 And j = si1 And savx = savxmax And CWDistance(optPrdts, i) <= CWDistance(optPrdts, j))))) Then

                                    ' For pairs at a real distance, mMiles is the shorter of the
                                    ' two stops' CWDistance values scaled by sOneWayAdjustment,
                                    ' and it loosens the direction test below. Example: distances
                                    ' 40 and 30 with an adjustment of 0.5 give mMiles 15.
                                    ' Same-site pairs get zero.
                                    If max_dist > 0 Then
                                        mMiles = Math.Min(CWDistance(optPrdts, i), CWDistance(optPrdts, j)) * CDec(sOneWayAdjustment)
                                        mMilesTrip = mMiles
                                    Else
                                        mMilesTrip = 0
                                        mMiles = 0
                                    End If


                                    ' There are three outcomes on max_dist. Within 0 to MileCheck,
                                    ' the pair goes on to the remaining tests. Below zero, it is
                                    ' only logged. Above MileCheck, the saving cell is marked
                                    ' rejected for this direction. MileCheck is
                                    ' minGreenfieldDistance when mConfidenceLevel is under 99, and
                                    ' 999999 otherwise.
                                    If max_dist <= MileCheck And max_dist >= 0 Then

                                        'STEM/SKIP TEST
                                        If sRndTrip = True Or (sRndTrip = False And (CWTime(0, j) = 1 Or CWTime(0, j) = 4) And CWDistance(optPrdts, i) <= CWDistance(optPrdts, j) + mMiles) Or (sRndTrip = False And (CWTime(0, j) = 10 Or CWTime(0, j) = 2 Or CWTime(0, j) = 3) And CWDistance(optPrdts, i) + mMilesTrip >= CWDistance(optPrdts, j)) Then

                                            ' Each stop's CWNotes(2, ·) amount must be positive
                                            ' and, unless the stop has type 10, below optQuantity.
                                            ' So a stop that alone fills the quantity limit does
                                            ' not pair here.
                                            If ((CDbl(CWNotes(2, i).Trim) < optQuantity) Or CWTime(0, i) = 10) And CDbl(CWNotes(2, i).Trim) > 0 And ((CDbl(CWNotes(2, j).Trim) < optQuantity) Or CWTime(0, j) = 10) And CDbl(CWNotes(2, j).Trim) > 0 Then

                                                'NON-COMMON CARRIER/VEHICLE/COMM/SHIP DATE TEST
                                                If ((CDbl(CWNotes(4, i).Trim) <= optLimitq) Or CWTime(0, i) = 10) And CDbl(CWNotes(4, i).Trim) >= 0 And ((CDbl(CWNotes(4, j).Trim) <= optLimitq) Or CWTime(0, j) = 10) And CDbl(CWNotes(4, j).Trim) >= 0 Then

                                                    'The distance test may affect a one-way subsequence
                                                    If i <> j And (CWSavings(0, i) <> j And CWSavings(j, 0) <> i Or (CWSavings(0, i) = CWSavings(j, 0) And CWSavings(0, i) = 0 And CWSavings(j, 0) = 0)) Then
                                                        'Round-Trip-Specific Filter Code
                                                        If (CWSavings(0, j) = 0 And CWSavings(j, 0) = 0 And CWSavings(0, i) = 0 And CWSavings(i, 0) = 0) Or ((CWSavings(i, 0) = 0 And CWSavings(0, i) <> 0 And CWSavings(0, j) = 0 And CWSavings(j, 0) = 0) Or (CWSavings(i, 0) = 0 And CWSavings(0, i) = 0 And CWSavings(0, j) = 0 And CWSavings(j, 0) <> 0)) _
                                                            Or (CWSavings(i, 0) = 0 And CWSavings(0, i) <> 0 _
                                                            And CWSavings(0, j) = 0 And CWSavings(j, 0) <> 0) Then

                                                            ' Product-slot test on the flag strings in
                                                            ' CWNotes(1, ·). Product 1 accepts "10000x" or a "1"
                                                            ' at character index 5, with a blank or matching
                                                            ' depot. Products 2 to 5 require the character at
                                                            ' index 6 minus optPrdts not to be "1", and both
                                                            ' depots for that product to equal optTarget.
                                                            ' Because And and Or evaluate every operand, each
                                                            ' CWNotes(1, ·) reaching this test needs at least
                                                            ' six characters whatever optPrdts is.
                                                            If optPrdts = 1 And CWNotes(1, i).Trim = "10000x" And CWNotes(1, j).Trim = "10000x" And CWDepot(1, i).Trim = optTarget.Trim And CWDepot(1, j).Trim = optTarget.Trim _
                                                                Or optPrdts = 1 And CWNotes(1, i).Substring(0).Chars(5) = "1" And (CWDepot(1, i).Trim = "" Or CWDepot(1, i).Trim = optTarget.Trim) And CWNotes(1, j).Trim = "10000x" And CWDepot(1, j).Trim = optTarget.Trim _
                                                                Or optPrdts = 1 And CWNotes(1, j).Substring(0).Chars(5) = "1" And (CWDepot(1, j).Trim = "" Or CWDepot(1, j).Trim = optTarget.Trim) And CWNotes(1, i).Trim = "10000x" And CWDepot(1, i).Trim = optTarget.Trim _
                                                                Or optPrdts = 1 And CWNotes(1, i).Substring(0).Chars(5) = "1" And (CWDepot(1, i).Trim = "" Or CWDepot(1, i).Trim = optTarget.Trim) And CWNotes(1, j).Substring(0).Chars(5) = "1" And (CWDepot(1, j).Trim = "" Or CWDepot(1, j).Trim = optTarget.Trim) _
                                                                Or optPrdts = 2 And CWNotes(1, i).Substring(0).Chars(4) <> "1" And CWNotes(1, j).Substring(0).Chars(4) <> "1" And CWDepot(2, i).Trim = optTarget.Trim And CWDepot(2, j).Trim = optTarget.Trim _
                                                                Or optPrdts = 3 And CWNotes(1, i).Substring(0).Chars(3) <> "1" And CWNotes(1, j).Substring(0).Chars(3) <> "1" And CWDepot(3, i).Trim = optTarget.Trim And CWDepot(3, j).Trim = optTarget.Trim _
                                                                Or optPrdts = 4 And CWNotes(1, i).Substring(0).Chars(2) <> "1" And CWNotes(1, j).Substring(0).Chars(2) <> "1" And CWDepot(4, i).Trim = optTarget.Trim And CWDepot(4, j).Trim = optTarget.Trim _
                                                                Or optPrdts = 5 And CWNotes(1, i).Substring(0).Chars(1) <> "1" And CWNotes(1, j).Substring(0).Chars(1) <> "1" And CWDepot(5, i).Trim = optTarget.Trim And CWDepot(5, j).Trim = optTarget.Trim Then

                                                                'NON-COMMON CARRIER/VEHICLE/COMM/SHIP DATE SECTION
                                                                CommType1 = StopCommType(i)
                                                                CommType2 = StopCommType(j)
                                                                VehType1 = StopVehType(i)
                                                                VehType2 = StopVehType(j)
                                                                shipdate1 = StopShipDate(i)
                                                                shipdate2 = StopShipDate(j)

                                                                ' Ship-date test. With sFixedShipDateON, both stops
                                                                ' must give the same day count from
                                                                ' DetermineNumberofDays; with it off, every pair
                                                                ' passes. The commodity and vehicle values read
                                                                ' above are handed to RoutingStep3Test.
                                                                If sFixedShipDateON = True And DetermineNumberofDays(shipdate1) = DetermineNumberofDays(shipdate2) Or sFixedShipDateON = False Then

                                                                    ' BackHaulTest is reset for each pair. Any nonzero
                                                                    ' value skips RoutingStep3Test, leaving the pair
                                                                    ' unrecorded and its cell unmarked.
                                                                    BackHaulTest = 0

                                                                    'In single stop to single stop routes.
                                                                    If CInt(CWSavings(0, i)) = 0 AndAlso CWTime(0, i) = 3 AndAlso (mCurrentSolutionID = 8 And mRouting = True) Then
                                                                        BackHaulTest = -3
                                                                    End If
                                                                    ' Without layovers, the two time windows must
                                                                    ' overlap once mPupDeliveryAllowance is added to
                                                                    ' each close. Example: i closes at 600, the
                                                                    ' allowance is 30 and j opens at 700; 630 < 700, so
                                                                    ' the pair is blocked.
                                                                    If MaxLayoverDays = 0 AndAlso (CWTime(4, i) + mPupDeliveryAllowance < CWTime(3, j) Or CWTime(4, j) + mPupDeliveryAllowance < CWTime(3, i)) Then
                                                                        BackHaulTest = -1
                                                                    End If

                                                                    If BackHaulTest = 0 Then

                                                                        ' RoutingStep3Test gives the final verdict on the
                                                                        ' pair from its loads, types, timing and hour
                                                                        ' limits. A result of 1 passes. -2 is a mileage
                                                                        ' failure that is only logged. Any other value marks
                                                                        ' the saving cell as rejected for this direction.
                                                                        TestResult = RoutingStep3Test(optPrdts, CWNotes(7, i), CWNotes(7, j), i, j, CWNotes(2, i).Trim, CWNotes(2, j).Trim, CWNotes(4, i).Trim, CWNotes(4, j).Trim, CommType1, CommType2, VehType1, VehType2, CInt(optQuantity.Trim()), speed, stpTm, ProductionDayHours, cwFxStopTm, iCube, SplitMin, StopTest, SplitLimit, sDriveHours, LayoverFlag, maxStops, StartTime, EndTime, CurrentOptDC, CurrentOptPosition, boolOpenTime)

                                                                        If TestResult = 1 Then

                                                                            ' Both pass branches record the pair as the new
                                                                            ' best. The same-site branch also sets
                                                                            ' originalValue, which from then on limits the scan
                                                                            ' to same-site pairs with larger savings.
                                                                            If max_dist = 0 Then
                                                                                If mDiagnostics = True AndAlso (dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName = "Pass" Or dSiteName.Contains("-")) Then
                                                                                    lbxDiagnostics.Items.Add("Pass ... " & savx.ToString("###,###.##") & "    Fr " & (i).ToString.PadLeft(2) & " To " & (j).ToString.PadLeft(2) & "  Same Site Pass  " & savx.ToString & " >= " & savxmax.ToString)
                                                                                    txtDiagnostics += "Pass ... " & savx.ToString("###,###.##") & "    Fr " & (i).ToString.PadLeft(2) & " To " & (j).ToString.PadLeft(2) & "  Same Site Pass  " & savx.ToString & " >= " & savxmax.ToString & vbCrLf
                                                                                End If
                                                                                originalValue = True
                                                                                savxmax = savx
                                                                                si1 = i
                                                                                sj1 = j

                                                                                ' Copies the row-0 time cells of CWTime, as they
                                                                                ' stand right after the passing test, into cwTime1
                                                                                ' to cwTime4. Each later passing pair overwrites
                                                                                ' them, so Step 3 receives the values belonging to
                                                                                ' the final best pair.
                                                                                cwTime1 = CWTime(1, 0)
                                                                                cwTime2 = CWTime(2, 0)
                                                                                cwtime3 = CWTime(3, 0)
                                                                                cwtime4 = CWTime(4, 0)

                                                                            Else
                                                                                If mDiagnostics = True AndAlso (dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName = "Pass" Or dSiteName.Contains("-")) Then
                                                                                    lbxDiagnostics.Items.Add("Pass ... " & savx.ToString("###,###.##") & "    Fr " & (i).ToString.PadLeft(2) & " To " & (j).ToString.PadLeft(2) & "  Savings Test Pass  " & savx.ToString & " >= " & savxmax.ToString)
                                                                                    txtDiagnostics += "Pass ... " & savx.ToString("###,###.##") & "    Fr " & (i).ToString.PadLeft(2) & " To " & (j).ToString.PadLeft(2) & "  Savings Test Pass  " & savx.ToString & " >= " & savxmax.ToString & vbCrLf
                                                                                End If

                                                                                ' A pass at a positive distance reaches this branch
                                                                                ' only through the acceptance test above, so it
                                                                                ' never displaces a same-site pair.
                                                                                savxmax = savx
                                                                                si1 = i
                                                                                sj1 = j

                                                                                cwTime1 = CWTime(1, 0)
                                                                                cwTime2 = CWTime(2, 0)
                                                                                cwtime3 = CWTime(3, 0)
                                                                                cwtime4 = CWTime(4, 0)
                                                                            End If

                                                                        ElseIf TestResult = -2 Then
                                                                            ' A mileage failure is logged when it would have
                                                                            ' beaten the best, but its cell is left unmarked, so
                                                                            ' the pair can be tried again in a later round.
                                                                            If mDiagnostics = True AndAlso (dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName = "Pass" Or dSiteName.Contains("-")) AndAlso savx > savxmax Then
                                                                                lbxDiagnostics.Items.Add("Fail ... " & savx.ToString("###,###.##") & "    Fr " & (i).ToString.PadLeft(2) & " To " & (j).ToString.PadLeft(2) & "  Out of Mileage Test  " & savx.ToString & " >= " & savxmax.ToString)
                                                                                txtDiagnostics += "Fail ... " & savx.ToString("###,###.##") & "    Fr " & (i).ToString.PadLeft(2) & " To " & (j).ToString.PadLeft(2) & "  Out of Mileage Test  " & savx.ToString & " >= " & savxmax.ToString & vbCrLf
                                                                            End If

                                                                        Else
                                                                            'Find out if Savings is equal to a pump over
                                                                            If nDepot = 0 Then
                                                                                ' Marks the saving cell rejected for this direction:
                                                                                ' -1000000 when the row index is the smaller,
                                                                                ' -2000000 when it is the larger. This matches the
                                                                                ' decoding in the scan above.
                                                                                If i < j Then
                                                                                    CWSavings(i, j) = -1000000 + CWSavings(i, j)
                                                                                Else
                                                                                    CWSavings(j, i) = -2000000 + CWSavings(j, i)
                                                                                End If
                                                                            Else
                                                                                ' With nDepot nonzero, the directed cell takes the
                                                                                ' -2000000 offset that the nDepot branch of the scan
                                                                                ' decodes.
                                                                                CWSavings(i, j) = -2000000 + CWSavings(i, j)
                                                                            End If

                                                                            If mDiagnostics = True AndAlso (dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName <> "Pass" Or dSiteName = "Fail") Then
                                                                                lbxDiagnostics.Items.Add("Fail ... " & savx.ToString("###,###.##") & "    Fr " & (i).ToString.PadLeft(2) & " To " & (j).ToString.PadLeft(2) & "  Routing Step3 Test")
                                                                            End If

                                                                        End If

                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If

                                    ElseIf max_dist < 0 Then
                                        ' A negative distance is only logged; its cell is not
                                        ' marked.
                                        dblDummy = CDbl(max_dist)
                                        If mDiagnostics = True AndAlso (dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName <> "Pass" Or dSiteName = "Fail") Then
                                            lbxDiagnostics.Items.Add("Fail ... " & savx.ToString("###,###.##") & "    Fr " & (i).ToString.PadLeft(2) & " To " & (j).ToString.PadLeft(2) & "  Distance Violation  " & max_dist.ToString & " <= " & MileCheck.ToString)
                                        End If

                                    Else
                                        'Find out if Savings is equal to a pump over
                                        If nDepot = 0 Then
                                            ' A distance beyond MileCheck marks the cell with the
                                            ' same directional offsets as a RoutingStep3Test
                                            ' failure.
                                            If i < j Then
                                                CWSavings(i, j) = -1000000 + CWSavings(i, j)
                                            Else
                                                CWSavings(j, i) = -2000000 + CWSavings(j, i)
                                            End If
                                        Else
                                            CWSavings(i, j) = -2000000 + CWSavings(i, j)
                                        End If

                                        If mDiagnostics = True AndAlso (dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName <> "Pass" Or dSiteName = "Fail") Then
                                            lbxDiagnostics.Items.Add("Fail ... " & savx.ToString("###,###.##") & "    Fr " & (i).ToString.PadLeft(2) & " To " & (j).ToString.PadLeft(2) & "  Distance Violation  " & max_dist.ToString & " <= " & MileCheck.ToString)
                                        End If

                                    End If

                                Else
                                    ' Pairs failing the saving or acceptance test are only logged.
                                    ' These logs, like the others here, are written only when
                                    ' mDiagnostics is on and dSiteName passes the listed text
                                    ' checks.
                                    If mDiagnostics = True AndAlso (dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName <> "Pass" Or dSiteName = "Fail") Then
                                        lbxDiagnostics.Items.Add("Fail ... " & savx.ToString("###,###.##") & "    Fr " & (i).ToString.PadLeft(2) & " To " & (j).ToString.PadLeft(2) & "  Savings Violation  " & savx.ToString & " <  " & savxmax.ToString)
                                    End If

                                End If
                            End If
                        Next j
                    End If
                Next i

                'Only assign back values if one is found
                If savxmax > -99999 Then
                    ' The pair is returned for Step 3 only when one was accepted. Otherwise
                    ' optIndex and rowIndex keep the caller's values.
                    optIndex = si1
                    rowIndex = sj1
                End If
                ' optDistance always receives savxmax, so -99999 tells the caller that no pair
                ' passed.
                optDistance = CDec(savxmax)
                Exit Sub

            ' Step 3 has no case body and continues into the merge code below.
            Case "Step 3"

            Case Else
                Exit Sub

        End Select

        ' Clears the row-0 time staging cells. The winning pair's copies survive in cwTime1 to
        ' cwTime4.
        CWTime(1, 0) = 0
        CWTime(2, 0) = 0
        CWTime(3, 0) = 0
        CWTime(4, 0) = 0

        'Runs the Clark Wright Algorithm on the Highest Value of Savings
        si1 = optIndex
        ' Reads back the pair chosen by Step 2: optIndex is the stop that comes first, and
        ' rowIndex the stop placed after it.
        sj1 = rowIndex
        ' CInt rounds the saving to a whole number. The result is used only in sentinel
        ' comparisons, so -99999 from Step 2 skips the merge.
        savxmax = CInt(optDistance)

        If savxmax > -99999 Then

            ' si is the head of the chain ending at si1, and sj the tail of the chain starting at
            ' sj1; each is 0 when its stop is unlinked. Example: with chain 3 to 7 stored as
            ' CWSavings(3, 0) = 7 and CWSavings(0, 7) = 3, joining si1 = 7 to an unlinked sj1 = 9
            ' gives si = 3 and sj = 0.
            si = CInt(CWSavings(0, si1))
            sj = CInt(CWSavings(sj1, 0))
            a = 0
            b = 0
            c1 = 0
            lstRoute = 0

            CommType1 = StopCommType(si1)
            CommType2 = StopCommType(sj1)
            VehType1 = StopVehType(si1)
            VehType2 = StopVehType(sj1)
            ' Scans the route slots from the top down, so each later hit overwrites an earlier
            ' one. c1 ends up as the lowest slot starting at sj1, b as the lowest slot ending at
            ' si1, and a as the lowest empty slot (start and end both 0). lstRoute, reset just
            ' above, takes the first occupied slot met, which is the highest.
            For k = intmaxRoutes To 1 Step -1
                If CWRoutes(1, k) = sj1 Then c1 = k    'This puts the route number of the ending stop in sj1
                If CWRoutes(2, k) = si1 Then b = k    'This puts the route number of the beginning stop in si1
                If CWRoutes(1, k) = 0 And CWRoutes(2, k) = 0 Then a = k          'This puts the first null route in a
                If lstRoute = 0 And (CWRoutes(1, k) <> 0 Or CWRoutes(2, k) <> 0) Then lstRoute = k          'This puts the last route in lstRoute
            Next k


            ' Three cases follow. If si1 ends route b and sj1 starts route c1, the two routes
            ' join. If neither is a route end, a new route opens in slot a. If exactly one is,
            ' that route grows at its head or tail.
            If c1 <> 0 And b <> 0 Then                                     '  If the stop starts a route  and ends a route...
                ' The joined route keeps the lower slot number. The higher slot's data is folded
                ' in and then erased.
                If c1 > b Then
                    route = b

                    ' StemHours is computed for each chain end with a speed from VariableSpeed for
                    ' that distance; each assignment replaces the previous one.
                    If si <> 0 Then
                        speed = VariableSpeed(CWDistance(optPrdts, si), optPrdts)
                        StemHours = CWDistance(optPrdts, si) / speed
                    Else
                        speed = VariableSpeed(CWDistance(optPrdts, si1), optPrdts)
                        StemHours = CWDistance(optPrdts, si1) / speed
                    End If
                    If sj <> 0 Then
                        speed = VariableSpeed(CWDistance(optPrdts, sj), optPrdts)
                        StemHours = CWDistance(optPrdts, sj) / speed
                    Else
                        speed = VariableSpeed(CWDistance(optPrdts, si1), optPrdts)
                        StemHours = CWDistance(optPrdts, si1) / speed
                    End If

                    ' DriveHours is the leg between si1 and sj1: distance divided by speed. When
                    ' nDepot is zero, the distance is read from the lower-triangle cell (larger
                    ' index as row); otherwise it comes from CWPathway. Example: 90 miles at 45
                    ' gives 2 hours, which is later added to the route as 120 minutes.
                    If nDepot = 0 Then
                        If si1 > sj1 Then
                            speed = VariableSpeed(CWSavings(si1, sj1), optPrdts)
                            DriveHours = CDec(CWSavings(si1, sj1) / CDbl(speed))
                            ' A short but nonzero leg that rounds to zero minutes is given
                            ' minTimebtwnStops minutes instead. Example: 0.2 miles at 30 is 0.4
                            ' minutes, CInt gives 0, and a setting of "3" makes DriveHours 0.05.
                            If CInt(DriveHours * 60) = 0 And CWSavings(si1, sj1) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then 'Add stop+drive time check
                                DriveHours = CDec(minTimebtwnStops) / 60
                            End If
                        Else
                            speed = VariableSpeed(CWSavings(sj1, si1), optPrdts)
                            DriveHours = CDec(CWSavings(sj1, si1) / CDbl(speed))
                            If CInt(DriveHours * 60) = 0 And CWSavings(sj1, si1) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then 'Add stop+drive time check
                                DriveHours = CDec(minTimebtwnStops) / 60
                            End If
                        End If
                    Else
                        speed = VariableSpeed(CWPathway(si1, sj1), optPrdts)
                        DriveHours = CDec(CWPathway(si1, sj1) / CDbl(speed))
                        If CInt(DriveHours * 60) = 0 And CWPathway(si1, sj1) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then 'Add stop+drive time check
                            DriveHours = CDec(minTimebtwnStops) / 60
                        End If
                    End If

                    'and update the inverse matrix
                    If sj <> 0 Then
                        ' Relinks the chain ends. CWSavings(si1, 0) takes the new tail and
                        ' CWSavings(0, sj1) the new head; then the new tail's head cell and the
                        ' new head's tail cell are set, so the outer ends point at each other.
                        ' Example: joining 7 (chain 3 to 7) to an unlinked 9 sets CWSavings(7, 0)
                        ' = 9, CWSavings(0, 9) = 3 and CWSavings(3, 0) = 9. Stop 7 now has both
                        ' cells nonzero, which keeps it out of later pairs.
                        CWSavings(si1, 0) = sj
                    Else
                        CWSavings(si1, 0) = sj1
                    End If

                    'Update the distance matrix
                    If si <> 0 Then
                        CWSavings(0, sj1) = si
                    Else
                        CWSavings(0, sj1) = si1
                    End If

                    ' Each of these writes is skipped when the value it would store is 0.
                    If CWSavings(0, sj1) <> 0 Then CWSavings(0, CWSavings(si1, 0)) = CWSavings(0, sj1)
                    If CWSavings(si1, 0) <> 0 Then CWSavings(CWSavings(0, sj1), 0) = CWSavings(si1, 0)

                    ' Row 0 of CWDepot records, as text, the stop that now follows si1.
                    CWDepot(0, si1) = CStr(sj1)
                    ' Route b absorbs c1's totals. Rows 3 and 6 hold the quantity and product of
                    ' type 1 stops, and rows 0 and 7 those of the other counted types, as the
                    ' no-split branch below fills them.
                    CWQuantity(3, b) = CWQuantity(3, b) + CWQuantity(3, c1)
                    CWQuantity(6, b) = CWQuantity(6, b) + CWQuantity(6, c1)
                    CWQuantity(0, b) = CWQuantity(0, b) + CWQuantity(0, c1)
                    CWQuantity(7, b) = CWQuantity(7, b) + CWQuantity(7, c1)
                    ' With mixed pickups and deliveries, rows 4 and 2 are recomputed and rows 5
                    ' and 1 absorb b's old values. CWQuantity(4, 0) and CWQuantity(2, 0) serve as
                    ' scratch and are zeroed afterwards. Example: (4, b) 10, (5, b) 20, (4, c1) 5
                    ' and (5, c1) 8 give (4, b) = 8 - 10 + 5 = 3 and (5, b) = 20 + 8 + 10 = 38.
                    If MixPickupsandDeliveriesOn = True Then
                        CWQuantity(4, 0) = CWQuantity(4, b)
                        CWQuantity(2, 0) = CWQuantity(2, b)
                        CWQuantity(4, b) = CWQuantity(5, c1) - CWQuantity(4, b) + CWQuantity(4, c1)
                        CWQuantity(2, b) = CWQuantity(1, c1) - CWQuantity(2, b) + CWQuantity(2, c1)
                        CWQuantity(5, b) = CWQuantity(5, b) + CWQuantity(5, c1) + CWQuantity(4, 0)
                        CWQuantity(1, b) = CWQuantity(1, b) + CWQuantity(1, c1) + CWQuantity(2, 0)
                        CWQuantity(4, 0) = 0
                        CWQuantity(2, 0) = 0
                    End If
                    ' Add the total number of stops each route has
                    CWRoutes(6, b) = CWRoutes(6, b) + CWRoutes(6, c1)

                    ' Route b's end becomes the tail of the joined chain, read as the tail stored
                    ' for the new head.
                    CWRoutes(2, b) = CWSavings(CWSavings(0, sj1), 0)
                    ' Add the arrival times with the drive time between the stops
                    CWRoutes(7, b) = CWRoutes(7, b) + CWRoutes(7, c1) + DriveHours * 60
                    'Unique value time windows -- Update the stop #1
                    CWRoutes(4, b) = CWRoutes(4, 0)
                    ' Column 0 of CWRoutes is a staging slot for the pending merge. Rows 4, 8 and
                    ' 3 are moved into the kept route and then cleared, so they do not carry into
                    ' the next merge.
                    CWRoutes(4, 0) = 0
                    'Unique value time windows -- Update the stop #2
                    CWRoutes(8, b) = CWRoutes(8, 0)
                    CWRoutes(8, 0) = 0
                    CWRoutes(3, b) = CWRoutes(3, 0)
                    CWRoutes(3, 0) = 0
                    ' A row-10 value of 9999 is replaced by the route's row-3 value; any other
                    ' row-10 value is kept.
                    If CWRoutes(10, b) = 9999 Then CWRoutes(10, b) = CWRoutes(3, b)    'Unique value time windows test

                    CWRoutes(5, b) = CWRoutes(5, b)
                    ' Row 5 of the staging slot is reset to 9999 rather than 0.
                    CWRoutes(5, 0) = 9999

                    ' Slack in row 9 keeps the smallest of b's, c1's and the staged value.
                    ' Example: b 40, c1 25 and staged 30 give 25; with staged 10 the result is 10.
                    ' The staged value is cleared either way.
                    If CWRoutes(9, b) >= CWRoutes(9, c1) Then     'Update slack time with lowest amount 
                        CWRoutes(9, b) = CWRoutes(9, c1)
                    End If

                    If CWRoutes(9, 0) < CWRoutes(9, b) Then
                        CWRoutes(9, b) = CWRoutes(9, 0)
                        CWRoutes(9, 0) = 0
                    Else
                        CWRoutes(9, 0) = 0
                    End If

                    'Commodity type
                    If RteCommType(c1).Contains("*") = False And RteCommType(b).Contains("*") Then
                        ' For the route commodity type, a value without "*" beats one with "*".
                        ' When both or neither have one, a non-empty c1 value wins.
                        RteCommType(b) = RteCommType(c1)
                    ElseIf RteCommType(c1).Contains("*") And RteCommType(b).Contains("*") = False Then
                        RteCommType(b) = RteCommType(b)
                    ElseIf RteCommType(c1) <> "" Then
                        RteCommType(b) = RteCommType(c1)
                    End If

                    'Vehicle type
                    If RteVehType(c1).Contains("*") = False And RteVehType(b).Contains("*") Then
                        ' Vehicle type follows the same rule as commodity type.
                        RteVehType(b) = RteVehType(c1)
                    ElseIf RteVehType(c1).Contains("*") And RteVehType(b).Contains("*") = False Then
                        RteVehType(b) = RteVehType(b)
                    ElseIf RteVehType(c1) <> "" Then
                        RteVehType(b) = RteVehType(c1)
                    End If

                    ' Zeroes the row-0 cell of CWRoutes indexed by c1's old end stop before the
                    ' slot is erased.
                    CWRoutes(0, CWRoutes(2, c1)) = 0

                    ' Delete the merged route
                    CWRoutes(9, c1) = 0
                    ' Erases route c1 entirely. With start and end both 0, the slot counts as
                    ' empty in the next scan for a free slot.
                    CWRoutes(1, c1) = 0
                    CWRoutes(2, c1) = 0
                    CWQuantity(3, c1) = 0
                    CWQuantity(4, c1) = 0
                    CWQuantity(5, c1) = 0
                    CWQuantity(1, c1) = 0
                    CWRoutes(6, c1) = 0
                    CWQuantity(6, c1) = 0
                    CWRoutes(7, c1) = 0
                    CWRoutes(4, c1) = 0
                    CWRoutes(8, c1) = 0
                    CWRoutes(3, c1) = 0
                    CWRoutes(5, c1) = 0
                    CWQuantity(2, c1) = 0
                    CWQuantity(0, c1) = 0
                    CWQuantity(7, c1) = 0

                    RteCommType(c1) = ""
                    RteVehType(c1) = ""

                    ' Pushes the winning pair's staged times onto the outer stops. cwTime1 and
                    ' cwTime2 adjust the open (row 3) and close (row 4) of the stop in
                    ' CWSavings(0, si1); cwtime3 and cwtime4 do the same for the stop in
                    ' CWSavings(sj1, 0). A staged value of 0 means nothing to apply.
                    If AltStartTime = 1 Then
                        If cwTime1 <> 0 And CWTime(4, CWSavings(0, si1)) >= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) AndAlso CWTime(3, CWSavings(0, si1)) <= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) Then
                            CWTime(3, CWSavings(0, si1)) = CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1))
                        End If
                        If cwTime2 <> 0 And CWTime(3, CWSavings(0, si1)) <= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) AndAlso CWTime(4, CWSavings(0, si1)) >= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) Then
                            CWTime(4, CWSavings(0, si1)) = CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2)
                        End If
                        If cwtime3 <> 0 And CWTime(4, CWSavings(sj1, 0)) >= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) AndAlso CWTime(3, CWSavings(sj1, 0)) <= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) Then
                            CWTime(3, CWSavings(sj1, 0)) = CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1))
                        End If
                        If cwtime4 <> 0 And CWTime(3, CWSavings(sj1, 0)) <= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) AndAlso CWTime(4, CWSavings(sj1, 0)) >= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) Then
                            CWTime(4, CWSavings(sj1, 0)) = CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4)
                        End If
                    Else
                        ' For the open time, the test reduces to whether si1 opens no later than
                        ' the outer stop h. If so, h opens at cwTime1 when that lies inside h's
                        ' window. Otherwise h's open shifts by cwTime1 minus si1's open, provided
                        ' the result stays inside the window. Example: si1 opens at 480, h's
                        ' window is 420 to 720 and cwTime1 is 500; 480 > 420, so h opens at 420 +
                        ' 20 = 440.
                        If cwTime1 <= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) Then
                            If cwTime1 <> 0 And CWTime(4, CWSavings(0, si1)) >= cwTime1 AndAlso CWTime(3, CWSavings(0, si1)) <= cwTime1 Then CWTime(3, CWSavings(0, si1)) = cwTime1
                        ElseIf cwTime1 <> 0 And CWTime(4, CWSavings(0, si1)) >= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) AndAlso CWTime(3, CWSavings(0, si1)) <= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) Then
                            CWTime(3, CWSavings(0, si1)) = CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1))
                        End If

                        ' The close time mirrors this. If si1 closes no earlier than h, h closes
                        ' at cwTime2 when that is inside its window. Otherwise h's close moves
                        ' down by si1's close minus cwTime2, provided it stays at or after h's
                        ' open.
                        If cwTime2 >= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) Then
                            If cwTime2 <> 0 And CWTime(3, CWSavings(0, si1)) <= cwTime2 AndAlso CWTime(4, CWSavings(0, si1)) >= cwTime2 Then CWTime(4, CWSavings(0, si1)) = cwTime2
                        ElseIf cwTime2 <> 0 And CWTime(3, CWSavings(0, si1)) <= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) AndAlso CWTime(4, CWSavings(0, si1)) >= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) Then
                            CWTime(4, CWSavings(0, si1)) = CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2)
                        End If

                        ' cwtime3 and cwtime4 apply the same rules to the tail stop stored in
                        ' CWSavings(sj1, 0), measured against sj1's own window.
                        If cwtime3 <= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) Then
                            If cwtime3 <> 0 And CWTime(4, CWSavings(sj1, 0)) >= cwtime3 AndAlso CWTime(3, CWSavings(sj1, 0)) <= cwtime3 Then CWTime(3, CWSavings(sj1, 0)) = cwtime3
                        ElseIf cwtime3 <> 0 And CWTime(4, CWSavings(sj1, 0)) >= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) AndAlso CWTime(3, CWSavings(sj1, 0)) <= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) Then
                            CWTime(3, CWSavings(sj1, 0)) = CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1))
                        End If
                        If cwtime4 >= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) Then
                            If cwtime4 <> 0 And CWTime(3, CWSavings(sj1, 0)) <= cwtime4 AndAlso CWTime(4, CWSavings(sj1, 0)) >= cwtime4 Then CWTime(4, CWSavings(sj1, 0)) = cwtime4
                        ElseIf cwtime4 <> 0 And CWTime(3, CWSavings(sj1, 0)) <= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) AndAlso CWTime(4, CWSavings(sj1, 0)) >= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) Then
                            CWTime(4, CWSavings(sj1, 0)) = CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4)
                        End If
                    End If

                    ' checkSlackTime rechecks both stops' windows after the change. A -1 result
                    ' only adds a diagnostic line; it does not undo the merge.
                    If checkSlackTime("After Optimization", si1, sj1, CWTime(3, si1), CWTime(4, si1), CWTime(3, sj1), CWTime(4, sj1), 0) = -1 Then lbxDiagnostics.Items.Add("Problem with " & si1.ToString & " to " & sj1.ToString)

                    ' The staged times are cleared so a later call cannot apply them again.
                    cwTime1 = 0
                    cwTime2 = 0
                    cwtime3 = 0
                    cwtime4 = 0

                Else
                    ' Mirror case: c1 is the lower slot, so b's totals are folded into c1 and b is
                    ' erased.
                    route = c1

                    If si <> 0 Then
                        speed = VariableSpeed(CWDistance(optPrdts, si), optPrdts)
                        StemHours = CWDistance(optPrdts, si) / speed
                    Else
                        speed = VariableSpeed(CWDistance(optPrdts, si1), optPrdts)
                        StemHours = CWDistance(optPrdts, si1) / speed
                    End If
                    If sj <> 0 Then
                        speed = VariableSpeed(CWDistance(optPrdts, sj), optPrdts)
                        StemHours = CWDistance(optPrdts, sj) / speed
                    Else
                        speed = VariableSpeed(CWDistance(optPrdts, sj1), optPrdts)
                        StemHours = CWDistance(optPrdts, sj1) / speed
                    End If

                    If nDepot = 0 Then
                        If si1 > sj1 Then
                            speed = VariableSpeed(CWSavings(si1, sj1), optPrdts)
                            DriveHours = CDec(CWSavings(si1, sj1) / CDbl(speed))
                            If CInt(DriveHours * 60) = 0 And CWSavings(si1, sj1) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then   'Add stop+drive time check
                                DriveHours = CDec(minTimebtwnStops) / 60
                            End If
                        Else
                            speed = VariableSpeed(CWSavings(sj1, si1), optPrdts)
                            DriveHours = CDec(CWSavings(sj1, si1) / CDbl(speed))
                            If CInt(DriveHours * 60) = 0 And CWSavings(sj1, si1) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then   'Add stop+drive time check
                                DriveHours = CDec(minTimebtwnStops) / 60
                            End If
                        End If
                    Else
                        speed = VariableSpeed(CWPathway(si1, sj1), optPrdts)
                        DriveHours = CDec(CWPathway(si1, sj1) / CDbl(speed))
                        If CInt(DriveHours * 60) = 0 And CWPathway(si1, sj1) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then  'Add stop+drive time check
                            DriveHours = CDec(minTimebtwnStops) / 60
                        End If
                    End If

                    ' Same link update as in the other join order.
                    If sj <> 0 Then
                        CWSavings(si1, 0) = sj
                    Else
                        CWSavings(si1, 0) = sj1
                    End If

                    'Update the distance matrix
                    If si <> 0 Then
                        CWSavings(0, sj1) = si
                    Else
                        CWSavings(0, sj1) = si1
                    End If

                    If CWSavings(0, sj1) <> 0 Then CWSavings(0, CWSavings(si1, 0)) = CWSavings(0, sj1)
                    If CWSavings(si1, 0) <> 0 Then CWSavings(CWSavings(0, sj1), 0) = CWSavings(si1, 0)

                    CWDepot(0, si1) = CStr(sj1)

                    ' c1 absorbs b's totals row by row. The mixed pickup update below uses the
                    ' same scratch cells as before.
                    CWQuantity(3, c1) = CWQuantity(3, c1) + CWQuantity(3, b)
                    CWQuantity(6, c1) = CWQuantity(6, c1) + CWQuantity(6, b)
                    CWQuantity(0, c1) = CWQuantity(0, c1) + CWQuantity(0, b)
                    CWQuantity(7, c1) = CWQuantity(7, c1) + CWQuantity(7, b)
                    If MixPickupsandDeliveriesOn = True Then
                        CWQuantity(4, 0) = CWQuantity(4, b)
                        CWQuantity(2, 0) = CWQuantity(2, b)
                        CWQuantity(4, c1) = CWQuantity(5, c1) - CWQuantity(4, b) + CWQuantity(4, c1)
                        CWQuantity(2, c1) = CWQuantity(1, c1) - CWQuantity(2, b) + CWQuantity(2, c1)
                        CWQuantity(5, c1) = CWQuantity(5, b) + CWQuantity(5, c1) + CWQuantity(4, 0)
                        CWQuantity(1, c1) = CWQuantity(1, b) + CWQuantity(1, c1) + CWQuantity(2, 0)
                        CWQuantity(4, 0) = 0
                        CWQuantity(2, 0) = 0
                    End If

                    ' Add each route's linestops so that the route knows how many stops it has
                    CWRoutes(6, c1) = CWRoutes(6, c1) + CWRoutes(6, b)

                    ' Route c1's start becomes the head of the joined chain, read as the head
                    ' stored for the new tail.
                    CWRoutes(1, c1) = CWSavings(0, CWSavings(si1, 0))
                    CWRoutes(7, c1) = CWRoutes(7, c1) + CWRoutes(7, b) + DriveHours * 60
                    'Unique value time windows -- Update the stop #1
                    CWRoutes(4, c1) = CWRoutes(4, 0)
                    CWRoutes(4, 0) = 0
                    'Unique value time windows -- Update the stop #2
                    CWRoutes(8, c1) = CWRoutes(8, 0)
                    CWRoutes(8, 0) = 0
                    CWRoutes(3, c1) = CWRoutes(3, b)
                    CWRoutes(3, 0) = 0
                    CWRoutes(10, c1) = CWRoutes(3, b)

                    CWRoutes(5, c1) = CWRoutes(5, b)
                    CWRoutes(5, 0) = 9999

                    If CWRoutes(9, c1) >= CWRoutes(9, b) Then     'Update slack time with lowest amount 
                        CWRoutes(9, c1) = CWRoutes(9, b)
                    End If

                    If CWRoutes(9, 0) < CWRoutes(9, c1) Then
                        CWRoutes(9, c1) = CWRoutes(9, 0)
                        CWRoutes(9, 0) = 0
                    Else
                        CWRoutes(9, 0) = 0
                    End If

                    'Commodity type
                    If RteCommType(c1).Contains("*") = False And RteCommType(b).Contains("*") Then
                        RteCommType(b) = RteCommType(c1)
                    ElseIf RteCommType(c1).Contains("*") And RteCommType(b).Contains("*") = False Then
                        RteCommType(b) = RteCommType(b)
                    ElseIf RteCommType(b) <> "" Then
                        RteCommType(c1) = RteCommType(b)
                    End If

                    'Vehicle type
                    If RteVehType(c1).Contains("*") = False And RteVehType(b).Contains("*") Then
                        RteVehType(b) = RteVehType(c1)
                    ElseIf RteVehType(c1).Contains("*") And RteVehType(b).Contains("*") = False Then
                        RteVehType(b) = RteVehType(b)
                    ElseIf RteVehType(b) <> "" Then
                        RteVehType(c1) = RteVehType(b)
                    End If

                    ' Zeroes the row-0 cell of CWRoutes for b's old end stop, then erases slot b.
                    CWRoutes(0, CWRoutes(2, b)) = 0

                    ' Delete the merged route
                    CWRoutes(9, b) = 0
                    CWRoutes(1, b) = 0
                    CWRoutes(2, b) = 0
                    CWQuantity(3, b) = 0
                    CWQuantity(4, b) = 0
                    CWQuantity(5, b) = 0
                    CWQuantity(6, b) = 0
                    CWRoutes(7, b) = 0
                    CWQuantity(2, b) = 0
                    CWRoutes(8, b) = 0
                    CWQuantity(1, b) = 0
                    CWRoutes(6, b) = 0
                    CWRoutes(4, b) = 0
                    CWRoutes(3, b) = 0
                    CWRoutes(5, b) = 0
                    CWQuantity(0, b) = 0
                    CWQuantity(7, b) = 0

                    RteCommType(b) = ""
                    RteVehType(b) = ""

                    ' The time adjustments after this merge repeat the join-case rules above on
                    ' the outer stops of the joined chain.
                    If AltStartTime = 1 Then
                        If cwTime1 <> 0 And CWTime(4, CWSavings(0, si1)) >= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) AndAlso CWTime(3, CWSavings(0, si1)) <= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) Then
                            CWTime(3, CWSavings(0, si1)) = CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1))
                        End If
                        If cwTime2 <> 0 And CWTime(3, CWSavings(0, si1)) <= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) AndAlso CWTime(4, CWSavings(0, si1)) >= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) Then
                            CWTime(4, CWSavings(0, si1)) = CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2)
                        End If
                        If cwtime3 <> 0 And CWTime(4, CWSavings(sj1, 0)) >= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) AndAlso CWTime(3, CWSavings(sj1, 0)) <= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) Then
                            CWTime(3, CWSavings(sj1, 0)) = CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1))
                        End If
                        If cwtime4 <> 0 And CWTime(3, CWSavings(sj1, 0)) <= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) AndAlso CWTime(4, CWSavings(sj1, 0)) >= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) Then
                            CWTime(4, CWSavings(sj1, 0)) = CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4)
                        End If
                    Else
                        If cwTime1 <= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) Then
                            If cwTime1 <> 0 And CWTime(4, CWSavings(0, si1)) >= cwTime1 AndAlso CWTime(3, CWSavings(0, si1)) <= cwTime1 Then CWTime(3, CWSavings(0, si1)) = cwTime1
                        ElseIf cwTime1 <> 0 And CWTime(4, CWSavings(0, si1)) >= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) AndAlso CWTime(3, CWSavings(0, si1)) <= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) Then
                            CWTime(3, CWSavings(0, si1)) = CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1))
                        End If

                        If cwTime2 >= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) Then
                            If cwTime2 <> 0 And CWTime(3, CWSavings(0, si1)) <= cwTime2 AndAlso CWTime(4, CWSavings(0, si1)) >= cwTime2 Then CWTime(4, CWSavings(0, si1)) = cwTime2
                        ElseIf cwTime2 <> 0 And CWTime(3, CWSavings(0, si1)) <= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) AndAlso CWTime(4, CWSavings(0, si1)) >= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) Then
                            CWTime(4, CWSavings(0, si1)) = CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2)
                        End If

                        If cwtime3 <= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) Then
                            If cwtime3 <> 0 And CWTime(4, CWSavings(sj1, 0)) >= cwtime3 AndAlso CWTime(3, CWSavings(sj1, 0)) <= cwtime3 Then CWTime(3, CWSavings(sj1, 0)) = cwtime3
                        ElseIf cwtime3 <> 0 And CWTime(4, CWSavings(sj1, 0)) >= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) AndAlso CWTime(3, CWSavings(sj1, 0)) <= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) Then
                            CWTime(3, CWSavings(sj1, 0)) = CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1))
                        End If
                        If cwtime4 >= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) Then
                            If cwtime4 <> 0 And CWTime(3, CWSavings(sj1, 0)) <= cwtime4 AndAlso CWTime(4, CWSavings(sj1, 0)) >= cwtime4 Then CWTime(4, CWSavings(sj1, 0)) = cwtime4
                        ElseIf cwtime4 <> 0 And CWTime(3, CWSavings(sj1, 0)) <= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) AndAlso CWTime(4, CWSavings(sj1, 0)) >= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) Then
                            CWTime(4, CWSavings(sj1, 0)) = CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4)
                        End If
                    End If

                    If checkSlackTime("After Optimization", si1, sj1, CWTime(3, si1), CWTime(4, si1), CWTime(3, sj1), CWTime(4, sj1), 0) = -1 Then lbxDiagnostics.Items.Add("Problem with " & si1.ToString & " to " & sj1.ToString)

                    cwTime1 = 0
                    cwTime2 = 0
                    cwtime3 = 0
                    cwtime4 = 0

                End If

            ElseIf c1 = 0 And b = 0 Then              '  If both stops do not start or end a route

                ' Neither stop ends a route, so the pair opens a new route in slot a. The speed
                ' and stem values are taken per stop, and DriveHours follows the same rule as in
                ' the join case.
                speed = VariableSpeed(CWDistance(optPrdts, si1), optPrdts)
                StemHours = CWDistance(optPrdts, si1) / speed
                speed = VariableSpeed(CWDistance(optPrdts, sj1), optPrdts)
                StemHours = CWDistance(optPrdts, sj1) / speed

                If nDepot = 0 Then
                    If si1 > sj1 Then
                        speed = VariableSpeed(CWSavings(si1, sj1), optPrdts)
                        DriveHours = CDec(CWSavings(si1, sj1) / CDbl(speed))
                        If CInt(DriveHours * 60) = 0 And CWSavings(si1, sj1) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                            DriveHours = CDec(minTimebtwnStops) / 60
                        End If
                    Else
                        speed = VariableSpeed(CWSavings(sj1, si1), optPrdts)
                        DriveHours = CDec(CWSavings(sj1, si1) / CDbl(speed))
                        If CInt(DriveHours * 60) = 0 And CWSavings(sj1, si1) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                            DriveHours = CDec(minTimebtwnStops) / 60
                        End If
                    End If
                Else
                    speed = VariableSpeed(CWPathway(si1, sj1), optPrdts)
                    DriveHours = CDec(CWPathway(si1, sj1) / CDbl(speed))
                    If CInt(DriveHours * 60) = 0 And CWPathway(si1, sj1) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                        DriveHours = CDec(minTimebtwnStops) / 60
                    End If
                End If

                ' Splits an order only when all of these hold: the two stops together exceed a
                ' limit that neither exceeds alone; SplitMin is set (positive and not 999999); the
                ' stop to be split meets optSplitMin or optInt; and both the room left and the
                ' overflow exceed the split limit. The three Or alternatives check quantity and
                ' product together, quantity alone, or product alone. Example: optQuantity 1000,
                ' optSplitMin 100, optSplitLimit 50 and quantities 700 and 600 give a room of 300
                ' and an overflow of 300, so a split applies.
                If a > 0 And (CDbl(RowQuantityi) + CDbl(RowQuantityj) > CDbl(optQuantity) And CDbl(RowQuantityi) < CDbl(optQuantity) And CDbl(RowQuantityj) < CDbl(optQuantity) _
                    And (SplitMin > 0 And SplitMin <> 999999) _
                    And (CDbl(RowQuantityi) >= optSplitMin And CDbl(RowQuantityi) < CDbl(optQuantity) And CDbl(optQuantity) - CDbl(RowQuantityi) > optSplitLimit And CDbl(RowQuantityi) + CDbl(RowQuantityj) - CDbl(optQuantity) > optSplitLimit _
                    Or CDbl(RowQuantityj) >= optSplitMin And CDbl(RowQuantityj) < CDbl(optQuantity) And CDbl(optQuantity) - CDbl(RowQuantityj) > optSplitLimit And CDbl(RowQuantityi) + CDbl(RowQuantityj) - CDbl(optQuantity) > optSplitLimit) _
                    And (CDbl(RowPrdti) + CDbl(RowPrdtj) > optLimitq And CDbl(RowPrdti) + CDbl(RowPrdtj) <> 0) _
                    And CDbl(RowPrdti) < optLimitq _
                    And CDbl(RowPrdtj) < optLimitq _
                    And (SplitMin > 0 And SplitMin <> 999999) _
                    And (CDbl(RowPrdti) >= optInt And CDbl(RowPrdti) < optLimitq Or CDbl(RowPrdtj) >= optInt And CDbl(RowPrdtj) < optLimitq)) _
                Or CDbl(RowQuantityi) + CDbl(RowQuantityj) > CDbl(optQuantity) And CDbl(RowQuantityi) < CDbl(optQuantity) And CDbl(RowQuantityj) < CDbl(optQuantity) _
                    And (SplitMin > 0 And SplitMin <> 999999) _
                    And (CDbl(RowQuantityi) >= optSplitMin And CDbl(RowQuantityi) < CDbl(optQuantity) And CDbl(optQuantity) - CDbl(RowQuantityi) > optSplitLimit And CDbl(RowQuantityi) + CDbl(RowQuantityj) - CDbl(optQuantity) > optSplitLimit _
                    Or CDbl(RowQuantityj) >= optSplitMin And CDbl(RowQuantityj) < CDbl(optQuantity) And CDbl(optQuantity) - CDbl(RowQuantityj) > optSplitLimit And CDbl(RowQuantityi) + CDbl(RowQuantityj) - CDbl(optQuantity) > optSplitLimit) _
                Or CDbl(RowPrdti) + CDbl(RowPrdtj) > optLimitq And CDbl(RowPrdti) + CDbl(RowPrdtj) <> 0 _
                    And CDbl(RowPrdti) < optLimitq _
                    And CDbl(RowPrdtj) < optLimitq _
                    And (SplitMin > 0 And SplitMin <> 999999) _
                    And (CDbl(RowPrdti) >= optInt And CDbl(RowPrdti) < optLimitq And optLimitq - CDbl(RowPrdti) > optTSplitLimit And CDbl(RowPrdti) + CDbl(RowPrdtj) - optLimitq > optTSplitLimit _
                    Or CDbl(RowPrdtj) >= optInt And CDbl(RowPrdtj) < optLimitq And optLimitq - CDbl(RowPrdti) > optTSplitLimit And CDbl(RowPrdti) + CDbl(RowPrdtj) - optLimitq > optTSplitLimit) Then


                    ' Splits stop i when it qualifies on quantity, and stop j otherwise. qty2 is
                    ' the part of i that fits beside all of j, with product and count in
                    ' proportion. Example: 700 and 600 against a limit of 1000 give qty2 400; with
                    ' 70 product on i, prdt2 is 40.
                    If CInt(RowQuantityi) >= optSplitMin And CInt(RowQuantityi) < CDbl(optQuantity) And CDbl(optQuantity) - CDbl(RowQuantityi) > optSplitLimit And CDbl(RowQuantityi) + CDbl(RowQuantityj) - CDbl(optQuantity) > optSplitLimit Then
                        qty2 = optQuantity - CInt(RowQuantityj)
                        prdt2 = ((CDec(qty2) * CDec(RowPrdti)) / CDec(RowQuantityi))
                        cnt2 = ((CDec(qty2) * CDec(RowCounti)) / CDec(RowQuantityi))

                        ' If the split part still breaks the product limit, it is cut to the
                        ' product room left by j and the quantity is recomputed from i's ratio.
                        ' Example: j has 60 product and optLimitq is 90, so prdt2 40 would give
                        ' 100; prdt2 becomes 30 and qty2 becomes 30 * 700 / 70 = 300.
                        If prdt2 + CInt(RowPrdtj) > optLimitq Then
                            prdt2 = optLimitq - CInt(RowPrdtj)
                            qty2 = CDec(prdt2) * CDec(RowQuantityi) / CDec(RowPrdti)
                        End If

                        ' qty1, prdt1 and cnt1 are the remainder of i that does not ride on this
                        ' route, for example 700 - 400 = 300. Because these are Integer variables,
                        ' the Decimal results are rounded, with halves going to even.
                        qty1 = CDbl(RowQuantityi) - qty2
                        prdt1 = ((CDec(qty1) * CDec(RowPrdti)) / CDec(RowQuantityi))
                        cnt1 = ((CDec(qty1) * CDec(RowCounti)) / CDec(RowQuantityi))
                        'Check Max Orders Per Stop
                        OrderSplitting3(optPrdts, si1, qty2, prdt2, cnt2, qty1, prdt1, cnt1, optMaxSites)
                        ' Both order-splitting routines receive the stop, the part kept (qty2,
                        ' prdt2, cnt2) and the remainder (qty1, prdt1, cnt1), along with
                        ' optMaxSites.
                        OrderSplitting4(si1, qty2, prdt2, cnt2, qty1, prdt1, cnt1, optMaxSites)

                        If sj <> 0 Then
                            CWSavings(si1, 0) = sj
                        Else
                            CWSavings(si1, 0) = sj1
                        End If
                        If si <> 0 Then
                            CWSavings(0, sj1) = si
                        Else
                            CWSavings(0, sj1) = si1
                        End If

                        If CWSavings(0, sj1) <> 0 Then CWSavings(0, CWSavings(si1, 0)) = CWSavings(0, sj1)
                        If CWSavings(si1, 0) <> 0 Then CWSavings(CWSavings(0, sj1), 0) = CWSavings(si1, 0)

                        CWDepot(0, si1) = CStr(sj1)

                        ' The new route's start and end are read from the links just written: the
                        ' head stored for the new tail and the tail stored for the new head.
                        CWRoutes(1, a) = CWSavings(0, CWSavings(si1, 0))
                        CWRoutes(2, a) = CWSavings(CWSavings(0, sj1), 0)

                        ' Route a's load is the kept part of i plus all of j, for example 400 +
                        ' 600 = 1000 in quantity and 40 + 60 = 100 in product.
                        CWQuantity(3, a) = qty2 + CDbl(RowQuantityj)
                        CWQuantity(6, a) = prdt2 + CDbl(RowPrdtj)

                        ' Route time starts as the single leg between the two stops, in minutes.
                        CWRoutes(7, a) = DriveHours * 60

                        'Unique value time windows -- Update the stop #1
                        CWRoutes(4, a) = CWRoutes(4, 0)
                        CWRoutes(4, 0) = 0
                        'Unique value time windows -- Update the stop #2
                        CWRoutes(8, a) = CWRoutes(8, 0)
                        CWRoutes(8, 0) = 0
                        CWRoutes(3, a) = CWRoutes(3, 0)
                        CWRoutes(3, 0) = 0
                        If CWRoutes(10, a) = 9999 Then CWRoutes(10, a) = CWRoutes(3, a)

                        CWRoutes(5, a) = CWRoutes(5, 0)

                        CWRoutes(9, a) = CWRoutes(9, 0)
                        CWRoutes(9, 0) = 0

                        ' Two stops with the same site name count as one stop on the route.
                        If RowSitenamei = RowSitenamej Then
                            CWRoutes(6, a) = 1
                        Else
                            CWRoutes(6, a) = 2
                        End If
                        route = a

                        'Commodity type
                        If CommType1 <> "" And Not (CommType1.Contains("*")) Then
                            ' The new route's commodity type prefers a non-empty value without
                            ' "*", checking stop i first. Failing that, it takes any non-empty
                            ' value, again i first. Vehicle type uses the same order.
                            RteCommType(a) = CommType1
                        ElseIf CommType2 <> "" And Not (CommType2.Contains("*")) Then
                            RteCommType(a) = CommType2
                        ElseIf CommType1 <> "" Then
                            RteCommType(a) = CommType1
                        ElseIf CommType2 <> "" Then
                            RteCommType(a) = CommType2
                        End If

                        'Vehicle type
                        If VehType1 <> "" And Not (VehType1.Contains("*")) Then
                            RteVehType(a) = VehType1
                        ElseIf VehType2 <> "" And Not (VehType2.Contains("*")) Then
                            RteVehType(a) = VehType2
                        ElseIf VehType1 <> "" Then
                            RteVehType(a) = VehType1
                        ElseIf VehType2 <> "" Then
                            RteVehType(a) = VehType2
                        End If

                        'Set the first stop arrival times based on the combined grouping of routes 
                        'end stop delivery arrival times.
                        If cwTime1 <> 0 Then CWTime(3, si1) = cwTime1 : cwTime1 = 0
                        ' Staged times are written straight onto si1 and sj1, and each is cleared
                        ' once used.
                        If cwTime2 <> 0 Then CWTime(4, si1) = cwTime2 : cwTime2 = 0
                        If cwtime3 <> 0 Then CWTime(3, sj1) = cwtime3 : cwtime3 = 0
                        If cwtime4 <> 0 Then CWTime(4, sj1) = cwtime4 : cwtime4 = 0
                        ' The slack check result only feeds the diagnostic list.
                        If checkSlackTime("After Optimization", si1, sj1, CWTime(3, si1), CWTime(4, si1), CWTime(3, sj1), CWTime(4, sj1), 0) = -1 Then lbxDiagnostics.Items.Add("Problem with " & si1.ToString & " to " & sj1.ToString)
                    Else
                        ' Mirror split of stop j: qty2 is the part of j that fits beside all of i.
                        ' Example: i at 600 and j at 700 against 1000 give qty2 400, leaving qty1
                        ' 300 of j off the route.
                        qty2 = optQuantity - CInt(RowQuantityi)
                        prdt2 = ((CDec(qty2) * CDec(RowPrdtj)) / CDec(RowQuantityj))
                        cnt2 = ((CDec(qty2) * CDec(RowCountj)) / CDec(RowQuantityj))

                        ' The same product cap as above, using i's product and j's ratio.
                        If prdt2 + CInt(RowPrdti) > optLimitq Then
                            prdt2 = optLimitq - CInt(RowPrdti)
                            qty2 = CDec(prdt2) * CDec(RowQuantityj) / CDec(RowPrdtj)
                        End If

                        qty1 = CDbl(RowQuantityj) - qty2
                        prdt1 = ((CDec(qty1) * CDec(RowPrdtj)) / CDec(RowQuantityj))
                        cnt1 = ((CDec(qty1) * CDec(RowCountj)) / CDec(RowQuantityj))
                        'Check Max Orders Per Stop
                        OrderSplitting3(optPrdts, sj1, qty2, prdt2, cnt2, qty1, prdt1, cnt1, optMaxSites)
                        OrderSplitting4(sj1, qty2, prdt2, cnt2, qty1, prdt1, cnt1, optMaxSites)

                        If sj <> 0 Then
                            CWSavings(si1, 0) = sj
                        Else
                            CWSavings(si1, 0) = sj1
                        End If
                        If si <> 0 Then
                            CWSavings(0, sj1) = si
                        Else
                            CWSavings(0, sj1) = si1
                        End If

                        If CWSavings(0, sj1) <> 0 Then CWSavings(0, CWSavings(si1, 0)) = CWSavings(0, sj1)
                        If CWSavings(si1, 0) <> 0 Then CWSavings(CWSavings(0, sj1), 0) = CWSavings(si1, 0)

                        CWDepot(0, si1) = CStr(sj1)

                        CWRoutes(1, a) = CWSavings(0, CWSavings(si1, 0))
                        CWRoutes(2, a) = CWSavings(CWSavings(0, sj1), 0)
                        CWQuantity(3, a) = CDbl(RowQuantityi) + qty2
                        CWQuantity(6, a) = CDbl(RowPrdti) + prdt2
                        CWRoutes(7, a) = DriveHours * 60

                        'Unique value time windows -- Update the stop #1
                        CWRoutes(4, a) = CWRoutes(4, 0)
                        CWRoutes(4, 0) = 0
                        'Unique value time windows -- Update the stop #2
                        CWRoutes(8, a) = CWRoutes(8, 0)
                        CWRoutes(8, 0) = 0
                        CWRoutes(3, a) = CWRoutes(3, 0)
                        CWRoutes(3, 0) = 0
                        If CWRoutes(10, a) = 9999 Then CWRoutes(10, a) = CWRoutes(3, a)

                        CWRoutes(5, a) = CWRoutes(5, 0)
                        CWRoutes(9, a) = CWRoutes(9, 0)
                        CWRoutes(9, 0) = 0
                        route = a

                        If RowSitenamei = RowSitenamej Then
                            CWRoutes(6, a) = 1
                        Else
                            CWRoutes(6, a) = 2
                        End If

                        'Commodity type
                        If CommType1 <> "" And Not (CommType1.Contains("*")) Then
                            RteCommType(a) = CommType1
                        ElseIf CommType2 <> "" And Not (CommType2.Contains("*")) Then
                            RteCommType(a) = CommType2
                        ElseIf CommType1 <> "" Then
                            RteCommType(a) = CommType1
                        ElseIf CommType2 <> "" Then
                            RteCommType(a) = CommType2
                        End If

                        'Vehicle type
                        If VehType1 <> "" And Not (VehType1.Contains("*")) Then
                            RteVehType(a) = VehType1
                        ElseIf VehType2 <> "" And Not (VehType2.Contains("*")) Then
                            RteVehType(a) = VehType2
                        ElseIf VehType1 <> "" Then
                            RteVehType(a) = VehType1
                        ElseIf VehType2 <> "" Then
                            RteVehType(a) = VehType2
                        End If

                        'Set the first stop arrival times based on the combined grouping of routes 
                        'end stop delivery arrival times.
                        If cwTime1 <> 0 Then CWTime(3, si1) = cwTime1 : cwTime1 = 0
                        If cwTime2 <> 0 Then CWTime(4, si1) = cwTime2 : cwTime2 = 0
                        If cwtime3 <> 0 Then CWTime(3, sj1) = cwtime3 : cwtime3 = 0
                        If cwtime4 <> 0 Then CWTime(4, sj1) = cwtime4 : cwtime4 = 0
                        If checkSlackTime("After Optimization", si1, sj1, CWTime(3, si1), CWTime(4, si1), CWTime(3, sj1), CWTime(4, sj1), 0) = -1 Then lbxDiagnostics.Items.Add("Problem with " & si1.ToString & " to " & sj1.ToString)

                    End If
                Else   'SECTION OF NO SPLITTING
                    ' No split: both stops join route a whole.
                    If sj <> 0 Then
                        CWSavings(si1, 0) = sj
                    Else
                        CWSavings(si1, 0) = sj1
                    End If
                    If si <> 0 Then
                        CWSavings(0, sj1) = si
                    Else
                        CWSavings(0, sj1) = si1
                    End If

                    If CWSavings(0, sj1) <> 0 Then CWSavings(0, CWSavings(si1, 0)) = CWSavings(0, sj1)
                    If CWSavings(si1, 0) <> 0 Then CWSavings(CWSavings(0, sj1), 0) = CWSavings(si1, 0)

                    CWDepot(0, si1) = CStr(sj1)

                    'The new stops are always added to route a, starting at si
                    CWRoutes(1, a) = CWSavings(0, CWSavings(si1, 0))
                    CWRoutes(2, a) = CWSavings(CWSavings(0, sj1), 0)

                    ' Type 1 stops add to rows 3 and 6 of the route. Other types above 1, except 5
                    ' to 9, add to rows 0 and 7. Any other type adds nothing.
                    If CWTime(0, si1) = 1 Then
                        CWQuantity(3, a) = CWQuantity(3, a) + CDbl(RowQuantityi)
                        CWQuantity(6, a) = CWQuantity(6, a) + CDbl(RowPrdti)
                    ElseIf CWTime(0, si1) > 1 And CWTime(0, si1) <> 5 And CWTime(0, si1) <> 6 And CWTime(0, si1) <> 7 And CWTime(0, si1) <> 8 And CWTime(0, si1) <> 9 Then
                        CWQuantity(0, a) = CWQuantity(0, a) + CDbl(RowQuantityi)
                        CWQuantity(7, a) = CWQuantity(7, a) + CDbl(RowPrdti)
                    End If

                    If CWTime(0, sj1) = 1 Then
                        CWQuantity(3, a) = CWQuantity(3, a) + CDbl(RowQuantityj)
                        CWQuantity(6, a) = CWQuantity(6, a) + CDbl(RowPrdtj)
                    ElseIf CWTime(0, sj1) > 1 And CWTime(0, sj1) <> 5 And CWTime(0, sj1) <> 6 And CWTime(0, sj1) <> 7 And CWTime(0, sj1) <> 8 And CWTime(0, sj1) <> 9 Then
                        CWQuantity(0, a) = CWQuantity(0, a) + CDbl(RowQuantityj)
                        CWQuantity(7, a) = CWQuantity(7, a) + CDbl(RowPrdtj)
                    End If


                    ' When mixed pickups and deliveries are allowed, PickupBackhaulViolation is
                    ' given the route slot and both stops' quantity and product texts.
                    If MixPickupsandDeliveriesOn = True Then
                        PickupBackhaulViolation(a, si1, sj1, RowQuantityi, RowQuantityj, RowPrdti, RowPrdtj)
                    End If

                    'Assign pickups and backhaul values to the route
                    If CWTime(0, si1) = 1 Then
                        ' Rows 5 and 1 of route a are then adjusted by the two stops' quantities
                        ' and products. The adjustment depends on their type codes and on which
                        ' link cell, as rewritten above, points back at a stop.
                        If CWTime(0, sj1) > 1 And CWTime(0, sj1) <> 5 And CWTime(0, sj1) <> 6 And CWTime(0, sj1) <> 7 And CWTime(0, sj1) <> 8 And CWTime(0, sj1) <> 9 Then
                            If CWSavings(si1, 0) = si1 Then
                                CWQuantity(5, a) = CWQuantity(5, a) + CDbl(RowQuantityj) - CDbl(RowQuantityi)
                                CWQuantity(1, a) = CWQuantity(1, a) + CDbl(RowPrdtj) - CDbl(RowPrdti)
                            ElseIf CWSavings(0, sj1) = sj1 Then
                                CWQuantity(5, a) = CWQuantity(5, a) - CDbl(RowQuantityj) + CDbl(RowQuantityi)
                                CWQuantity(1, a) = CWQuantity(1, a) - CDbl(RowPrdtj) + CDbl(RowPrdti)
                            ElseIf CWSavings(si1, 0) = 0 And CWSavings(sj1, 0) = 0 And CWSavings(0, si1) = 0 And CWSavings(0, sj1) = 0 Then
                                CWQuantity(5, a) = CWQuantity(5, a) + CDbl(RowQuantityj) + CDbl(RowQuantityi)
                                CWQuantity(1, a) = CWQuantity(1, a) + CDbl(RowPrdtj) + CDbl(RowPrdti)
                            End If
                        ElseIf CWTime(0, sj1) = 1 Then
                            If CWSavings(si1, 0) = si1 Then
                                CWQuantity(5, a) = CWQuantity(5, a) + CDbl(RowQuantityj) - CDbl(RowQuantityi)
                                CWQuantity(1, a) = CWQuantity(1, a) + CDbl(RowPrdtj) - CDbl(RowPrdti)
                            ElseIf CWSavings(0, sj1) = sj1 Then
                                CWQuantity(5, a) = CWQuantity(5, a) + CDbl(RowQuantityi) - CDbl(RowQuantityj)
                                CWQuantity(1, a) = CWQuantity(1, a) + CDbl(RowPrdti) - CDbl(RowPrdtj)
                            ElseIf CWSavings(si1, 0) = 0 And CWSavings(sj1, 0) = 0 And CWSavings(0, si1) = 0 And CWSavings(0, sj1) = 0 Then
                                CWQuantity(5, a) = CWQuantity(5, a) + CDbl(RowQuantityi) + CDbl(RowQuantityj)
                                CWQuantity(1, a) = CWQuantity(1, a) + CDbl(RowPrdti) + CDbl(RowPrdtj)
                            End If
                        End If
                    ElseIf CWTime(0, si1) > 1 And CWTime(0, si1) <> 5 And CWTime(0, si1) <> 6 And CWTime(0, si1) <> 7 And CWTime(0, si1) <> 7 And CWTime(0, si1) <> 9 Then
                        If CWTime(0, sj1) = 1 Then
                            If CWSavings(si1, 0) = si1 Then
                                CWQuantity(5, a) = CWQuantity(5, a) + CDbl(RowQuantityj) - CDbl(RowQuantityi)
                                CWQuantity(1, a) = CWQuantity(1, a) + CDbl(RowPrdtj) - CDbl(RowPrdti)
                            ElseIf CWSavings(0, sj1) = sj1 Then
                                CWQuantity(5, a) = CWQuantity(5, a) + CDbl(RowQuantityi) - CDbl(RowQuantityj)
                                CWQuantity(1, a) = CWQuantity(1, a) + CDbl(RowPrdti) - CDbl(RowPrdtj)
                            ElseIf CWSavings(si1, 0) = 0 And CWSavings(sj1, 0) = 0 And CWSavings(0, si1) = 0 And CWSavings(0, sj1) = 0 Then
                                CWQuantity(5, a) = CWQuantity(5, a) + CDbl(RowQuantityi) + CDbl(RowQuantityj)
                                CWQuantity(1, a) = CWQuantity(1, a) + CDbl(RowPrdti) + CDbl(RowPrdtj)
                            End If
                        ElseIf CWTime(0, sj1) > 1 And CWTime(0, sj1) <> 5 And CWTime(0, sj1) <> 6 And CWTime(0, sj1) <> 7 And CWTime(0, sj1) <> 8 And CWTime(0, sj1) <> 9 Then
                            If CWSavings(0, sj1) = sj1 Then
                                CWQuantity(5, a) = CWQuantity(5, a) + CDbl(RowQuantityi) - CDbl(RowQuantityj)
                                CWQuantity(1, a) = CWQuantity(1, a) + CDbl(RowPrdti) - CDbl(RowPrdtj)
                            ElseIf CWSavings(si1, 0) = si1 Then
                                CWQuantity(5, a) = CWQuantity(5, a) - CDbl(RowQuantityi) + CDbl(RowQuantityj)
                                CWQuantity(1, a) = CWQuantity(1, a) - CDbl(RowPrdti) + CDbl(RowPrdtj)
                            ElseIf CWSavings(si1, 0) = 0 And CWSavings(sj1, 0) = 0 And CWSavings(0, si1) = 0 And CWSavings(0, sj1) = 0 Then
                                CWQuantity(5, a) = CWQuantity(5, a) + CDbl(RowQuantityi) + CDbl(RowQuantityj)
                                CWQuantity(1, a) = CWQuantity(1, a) + CDbl(RowPrdti) + CDbl(RowPrdtj)
                            End If
                        End If
                    End If

                    ' Route time is set rather than added, since the route is new.
                    route = a

                    'Tm of Route
                    CWRoutes(7, a) = DriveHours * 60

                    'Unique value time windows -- Update the stop #1
                    CWRoutes(4, a) = CWRoutes(4, 0)
                    ' Staging values for rows 4, 8 and 3 move into route a and are cleared, as in
                    ' the join case.
                    CWRoutes(4, 0) = 0

                    'Unique value time windows -- Update the stop #2
                    CWRoutes(8, a) = CWRoutes(8, 0)
                    CWRoutes(8, 0) = 0

                    CWRoutes(3, a) = CWRoutes(3, 0)
                    CWRoutes(3, 0) = 0

                    ' Unique value time windows test
                    If CWRoutes(10, a) = 9999 Then CWRoutes(10, a) = CWRoutes(3, a)

                    CWRoutes(5, a) = CWRoutes(5, 0)
                    CWRoutes(9, a) = CWRoutes(9, 0)
                    CWRoutes(9, 0) = 0

                    If RowSitenamei = RowSitenamej Then
                        CWRoutes(6, a) = 1
                    Else
                        CWRoutes(6, a) = 2
                    End If

                    'Commodity type
                    If CommType1 <> "" And Not (CommType1.Contains("*")) Then
                        RteCommType(a) = CommType1
                    ElseIf CommType2 <> "" And Not (CommType2.Contains("*")) Then
                        RteCommType(a) = CommType2
                    ElseIf CommType1 <> "" Then
                        RteCommType(a) = CommType1
                    ElseIf CommType2 <> "" Then
                        RteCommType(a) = CommType2
                    End If

                    'Vehicle type
                    If VehType1 <> "" And Not (VehType1.Contains("*")) Then
                        RteVehType(a) = VehType1
                    ElseIf VehType2 <> "" And Not (VehType2.Contains("*")) Then
                        RteVehType(a) = VehType2
                    ElseIf VehType1 <> "" Then
                        RteVehType(a) = VehType1
                    ElseIf VehType2 <> "" Then
                        RteVehType(a) = VehType2
                    End If

                    'Set the first stop arrival times based on the combined grouping of routes 
                    'end stop delivery arrival times.
                    If cwTime1 <> 0 Then CWTime(3, si1) = cwTime1 : cwTime1 = 0
                    If cwTime2 <> 0 Then CWTime(4, si1) = cwTime2 : cwTime2 = 0
                    If cwtime3 <> 0 Then CWTime(3, sj1) = cwtime3 : cwtime3 = 0
                    If cwtime4 <> 0 Then CWTime(4, sj1) = cwtime4 : cwtime4 = 0

                    If checkSlackTime("After Optimization", si1, sj1, CWTime(3, si1), CWTime(4, si1), CWTime(3, sj1), CWTime(4, sj1), 0) = -1 Then lbxDiagnostics.Items.Add("Problem with " & si1.ToString & " to " & sj1.ToString)

                End If
                ' and just like that, two new stops were added to create a new route, route "a."

            Else

                ' si1 is added in front of route c1, whose first stop is sj1. This If and the one
                ' for route b below are independent; each tests its own slot.
                If CWRoutes(1, c1) = sj1 Then
                    'The starting stop is added to the beginning of route c1

                    speed = VariableSpeed(CWDistance(optPrdts, si1), optPrdts)
                    StemHours = CWDistance(optPrdts, si1) / speed
                    If sj <> 0 Then
                        speed = VariableSpeed(CWDistance(optPrdts, sj), optPrdts)
                        StemHours = CWDistance(optPrdts, sj) / speed
                    Else
                        speed = VariableSpeed(CWDistance(optPrdts, sj1), optPrdts)
                        StemHours = CWDistance(optPrdts, sj1) / speed
                    End If

                    ' Leg time between si1 and sj1, using the same triangle, pathway and
                    ' minimum-minute rules as in the join case.
                    If nDepot = 0 Then
                        If si1 > sj1 Then
                            speed = VariableSpeed(CWSavings(si1, sj1), optPrdts)
                            DriveHours = CDec(CWSavings(si1, sj1) / CDbl(speed))
                            If CInt(DriveHours * 60) = 0 And CWSavings(si1, sj1) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                                DriveHours = CDec(minTimebtwnStops) / 60
                            End If
                        Else
                            speed = VariableSpeed(CWSavings(sj1, si1), optPrdts)
                            DriveHours = CDec(CWSavings(sj1, si1) / CDbl(speed))
                            If CInt(DriveHours * 60) = 0 And CWSavings(sj1, si1) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                                DriveHours = CDec(minTimebtwnStops) / 60
                            End If
                        End If
                    Else
                        speed = VariableSpeed(CWPathway(si1, sj1), optPrdts)
                        DriveHours = CDec(CWPathway(si1, sj1) / CDbl(speed))
                        If CInt(DriveHours * 60) = 0 And CWPathway(si1, sj1) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                            DriveHours = CDec(minTimebtwnStops) / 60
                        End If
                    End If

                    ' Split test for prepending. The route's running totals in rows 3 and 6 take
                    ' the place of the partner stop's amounts, and only stop i can be split.
                    If CWQuantity(3, c1) + CDbl(RowQuantityi) > CDbl(optQuantity) And CWQuantity(3, c1) < CDbl(optQuantity) And (SplitMin > 0 And SplitMin <> 999999) _
                        And (CDbl(RowQuantityi) >= optSplitMin And CDbl(RowQuantityi) < CDbl(optQuantity) And CDbl(optQuantity) - CWQuantity(3, c1) > optSplitLimit And CWQuantity(3, c1) + CDbl(RowQuantityi) - CDbl(optQuantity) > optSplitLimit) _
                        And (CWQuantity(6, c1) + CDbl(RowPrdti) > optLimitq And CWQuantity(6, c1) + CDbl(RowPrdti) <> 0) _
                        And (CWQuantity(6, c1) + CDbl(RowPrdti) = 0 Or CWQuantity(6, c1) < optLimitq And (SplitMin > 0 And SplitMin <> 999999) _
                            And (CDbl(RowPrdti) >= optInt And CDbl(RowPrdti) < optLimitq And optLimitq - CWQuantity(6, c1) > optTSplitLimit And CWQuantity(6, c1) + CDbl(RowPrdti) - optLimitq > optTSplitLimit)) _
                    Or CWQuantity(3, c1) + CDbl(RowQuantityi) > CDbl(optQuantity) And CWQuantity(3, c1) < CDbl(optQuantity) And (SplitMin > 0 And SplitMin <> 999999) _
                        And CDbl(optQuantity) - CWQuantity(3, c1) > optSplitLimit And CWQuantity(3, c1) + CDbl(RowQuantityi) - CDbl(optQuantity) > optSplitLimit _
                        And (CDbl(RowQuantityi) >= optSplitMin And CDbl(RowQuantityi) < CDbl(optQuantity)) _
                    Or CWQuantity(6, c1) + CDbl(RowPrdti) > optLimitq And CWQuantity(6, c1) + CDbl(RowPrdti) <> 0 _
                        And (CWQuantity(6, c1) + CDbl(RowPrdti) = 0 Or CWQuantity(6, c1) < optLimitq And (SplitMin > 0 And SplitMin <> 999999) _
                            And (CDbl(RowPrdti) >= optInt And CDbl(RowPrdti) < optLimitq And optLimitq - CWQuantity(6, c1) > optTSplitLimit And CWQuantity(6, c1) + CDbl(RowPrdti) - optLimitq > optTSplitLimit)) Then

                        ' qty2 is the part of i that fills the route up to optQuantity. Example: a
                        ' route at 800 of 1000 and i at 500 give qty2 200 on the route and qty1
                        ' 300 left over. Product follows i's ratio and is capped by the product
                        ' room left on the route.
                        qty2 = CDbl(optQuantity) - CWQuantity(3, c1)
                        prdt2 = ((CDec(qty2) * CDec(RowPrdti)) / CDec(RowQuantityi))
                        If prdt2 + CWQuantity(6, c1) > optLimitq Then
                            prdt2 = optLimitq - CWQuantity(6, c1)
                            qty2 = CDec(prdt2) * CDec(RowQuantityi) / CDec(RowPrdti)
                        End If
                        qty1 = CDbl(RowQuantityi) - qty2
                        prdt1 = ((CDec(qty1) * CDec(RowPrdti)) / CDec(RowQuantityi))
                        OrderSplitting3(optPrdts, si1, qty2, prdt2, cnt2, qty1, prdt1, cnt1, optMaxSites)
                        OrderSplitting4(si1, qty2, prdt2, cnt2, qty1, prdt1, cnt1, optMaxSites)

                        If sj <> 0 Then
                            CWSavings(si1, 0) = sj
                        Else
                            CWSavings(si1, 0) = sj1
                        End If
                        If si <> 0 Then
                            CWSavings(0, sj1) = si
                        Else
                            CWSavings(0, sj1) = si1
                        End If

                        If CWSavings(0, sj1) <> 0 Then CWSavings(0, CWSavings(si1, 0)) = CWSavings(0, sj1)
                        If CWSavings(si1, 0) <> 0 Then CWSavings(CWSavings(0, sj1), 0) = CWSavings(si1, 0)

                        CWDepot(0, si1) = CStr(sj1)

                        ' Prepending a stop changes only the route's start; its end stays put.
                        CWRoutes(1, c1) = CWSavings(0, CWSavings(si1, 0))
                        ' The split part counts toward the route's load only when i has type 1.
                        If CWTime(0, si1) = 1 Then CWQuantity(3, c1) = CWQuantity(3, c1) + qty2
                        If CWTime(0, si1) = 1 Then CWQuantity(6, c1) = CWQuantity(6, c1) + prdt2

                        ' The leg's minutes are added to the route's running time.
                        CWRoutes(7, c1) = CWRoutes(7, c1) + DriveHours * 60
                        CWRoutes(4, c1) = CWRoutes(4, 0)
                        CWRoutes(4, 0) = 0
                        CWRoutes(8, c1) = CWRoutes(8, 0)
                        CWRoutes(8, 0) = 0
                        CWRoutes(3, c1) = CWRoutes(3, 0)
                        CWRoutes(3, 0) = 0
                        If CWRoutes(10, c1) = 9999 Then CWRoutes(10, c1) = CWRoutes(3, c1)
                        CWRoutes(5, c1) = CWRoutes(5, 0)
                        ' Slack takes the staged value when that is smaller, and the staging cell
                        ' is cleared either way.
                        If CWRoutes(9, 0) < CWRoutes(9, c1) Then
                            CWRoutes(9, c1) = CWRoutes(9, 0)
                            CWRoutes(9, 0) = 0
                        Else
                            CWRoutes(9, 0) = 0
                        End If

                        ' The stop count grows by one unless both stops share a site name.
                        If RowSitenamei = RowSitenamej Then
                            CWRoutes(6, c1) = CWRoutes(6, c1) + 0
                        Else
                            CWRoutes(6, c1) = CWRoutes(6, c1) + 1
                        End If
                        route = c1

                        'Commodity type
                        If CommType1 <> "" And Not (CommType1.Contains("*")) Then
                            ' When a route grows, a non-empty stop commodity type without "*"
                            ' wins, i first. When both stops carry "*" and the route's value has
                            ' none, the route keeps its own. Otherwise a non-empty stop value
                            ' replaces it, with j's applied last. Vehicle type follows the same
                            ' rule.
                            RteCommType(c1) = CommType1
                        ElseIf CommType2 <> "" And Not (CommType2.Contains("*")) Then
                            RteCommType(c1) = CommType2
                        ElseIf CommType1.Contains("*") And CommType2.Contains("*") And Not RteCommType(c1).Contains("*") Then
                            RteCommType(c1) = RteCommType(c1)
                        Else
                            If CommType1 <> "" Then RteCommType(c1) = CommType1
                            If CommType2 <> "" Then RteCommType(c1) = CommType2
                        End If

                        'Vehicle type
                        If VehType1 <> "" And Not (VehType1.Contains("*")) Then
                            RteVehType(c1) = VehType1
                        ElseIf VehType2 <> "" And Not (VehType2.Contains("*")) Then
                            RteVehType(c1) = VehType2
                        ElseIf VehType1.Contains("*") And VehType2.Contains("*") And Not RteVehType(c1).Contains("*") Then
                            RteVehType(c1) = RteVehType(c1)
                        Else
                            If VehType1 <> "" Then RteVehType(c1) = VehType1
                            If VehType2 <> "" Then RteVehType(c1) = VehType2
                        End If

                        ' Staged times for si1 are written directly. The stop in CWSavings(sj1, 0)
                        ' is adjusted with the shift rules used in the join case.
                        If cwTime1 <> 0 Then CWTime(3, si1) = cwTime1
                        If cwTime2 <> 0 Then CWTime(4, si1) = cwTime2

                        If AltStartTime = 1 Then
                            If cwtime3 <> 0 And CWTime(4, CWSavings(sj1, 0)) >= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) Then
                                CWTime(3, CWSavings(sj1, 0)) = CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1))
                            End If
                            If cwtime4 <> 0 And CWTime(3, CWSavings(sj1, 0)) <= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) AndAlso CWTime(4, CWSavings(sj1, 0)) >= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) Then
                                CWTime(4, CWSavings(sj1, 0)) = CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4)
                            End If
                        Else
                            If cwtime3 <= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) Then
                                If cwtime3 <> 0 And CWTime(4, CWSavings(sj1, 0)) >= cwtime3 AndAlso CWTime(3, CWSavings(sj1, 0)) <= cwtime3 Then CWTime(3, CWSavings(sj1, 0)) = cwtime3
                            ElseIf cwtime3 <> 0 And CWTime(4, CWSavings(sj1, 0)) >= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) AndAlso CWTime(3, CWSavings(sj1, 0)) <= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) Then
                                CWTime(3, CWSavings(sj1, 0)) = CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1))
                            End If
                            If cwtime4 >= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) Then
                                If cwtime4 <> 0 And CWTime(3, CWSavings(sj1, 0)) <= cwtime4 AndAlso CWTime(4, CWSavings(sj1, 0)) >= cwtime4 Then CWTime(4, CWSavings(sj1, 0)) = cwtime4
                            ElseIf cwtime4 <> 0 And CWTime(3, CWSavings(sj1, 0)) <= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) AndAlso CWTime(4, CWSavings(sj1, 0)) >= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) Then
                                CWTime(4, CWSavings(sj1, 0)) = CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4)
                            End If
                        End If

                        If checkSlackTime("After Optimization", si1, sj1, CWTime(3, si1), CWTime(4, si1), CWTime(3, sj1), CWTime(4, sj1), 0) = -1 Then lbxDiagnostics.Items.Add("Problem with " & si1.ToString & " to " & sj1.ToString)

                        ' sj1's own window takes cwtime3 and cwtime4 only after the slack check,
                        ' so the check sees its earlier values.
                        If cwtime3 <> 0 Then CWTime(3, sj1) = cwtime3
                        If cwtime4 <> 0 Then CWTime(4, sj1) = cwtime4

                        cwTime1 = 0
                        cwTime2 = 0
                        cwtime3 = 0
                        cwtime4 = 0
                    Else
                        ' Prepending without a split: the whole of stop i joins route c1.
                        If sj <> 0 Then
                            CWSavings(si1, 0) = sj
                        Else
                            CWSavings(si1, 0) = sj1
                        End If
                        If si <> 0 Then
                            CWSavings(0, sj1) = si
                        Else
                            CWSavings(0, sj1) = si1
                        End If

                        If CWSavings(0, sj1) <> 0 Then CWSavings(0, CWSavings(si1, 0)) = CWSavings(0, sj1)
                        If CWSavings(si1, 0) <> 0 Then CWSavings(CWSavings(0, sj1), 0) = CWSavings(si1, 0)

                        CWDepot(0, si1) = CStr(sj1)

                        CWRoutes(1, c1) = CWSavings(0, CWSavings(si1, 0))
                        ' The same type rules as in the new-route case decide which rows of c1
                        ' receive i's amounts.
                        If CWTime(0, si1) = 1 Then
                            CWQuantity(3, c1) = CWQuantity(3, c1) + CDbl(RowQuantityi)
                            CWQuantity(6, c1) = CWQuantity(6, c1) + CDbl(RowPrdti)
                        ElseIf CWTime(0, si1) > 1 And CWTime(0, si1) <> 5 And CWTime(0, si1) <> 6 And CWTime(0, si1) <> 7 And CWTime(0, si1) <> 8 And CWTime(0, si1) <> 9 Then
                            CWQuantity(0, c1) = CWQuantity(0, c1) + CDbl(RowQuantityi)
                            CWQuantity(7, c1) = CWQuantity(7, c1) + CDbl(RowPrdti)
                        End If

                        If MixPickupsandDeliveriesOn = True Then
                            ' PickupBackhaulViolation gets route c1 and the pair's texts when
                            ' mixed pickups and deliveries are allowed.
                            PickupBackhaulViolation(c1, si1, sj1, RowQuantityi, RowQuantityj, RowPrdti, RowPrdtj)
                        End If

                        CWRoutes(7, c1) = CWRoutes(7, c1) + DriveHours * 60
                        CWRoutes(4, c1) = CWRoutes(4, 0)
                        CWRoutes(4, 0) = 0
                        CWRoutes(8, c1) = CWRoutes(8, 0)
                        CWRoutes(8, 0) = 0
                        CWRoutes(3, c1) = CWRoutes(3, 0)
                        CWRoutes(3, 0) = 0
                        If CWRoutes(10, c1) = 9999 Then CWRoutes(10, c1) = CWRoutes(3, c1)
                        CWRoutes(5, c1) = CWRoutes(5, 0)
                        route = c1
                        If CWRoutes(9, 0) < CWRoutes(9, c1) Then
                            CWRoutes(9, c1) = CWRoutes(9, 0)
                            CWRoutes(9, 0) = 0
                        Else
                            CWRoutes(9, 0) = 0
                        End If

                        If RowSitenamei = RowSitenamej Then
                            CWRoutes(6, c1) = CWRoutes(6, c1) + 0
                        Else
                            CWRoutes(6, c1) = CWRoutes(6, c1) + 1
                        End If

                        'Commodity type
                        If CommType1 <> "" And Not (CommType1.Contains("*")) Then
                            RteCommType(c1) = CommType1
                        ElseIf CommType2 <> "" And Not (CommType2.Contains("*")) Then
                            RteCommType(c1) = CommType2
                        ElseIf CommType1.Contains("*") And CommType2.Contains("*") And Not RteCommType(c1).Contains("*") Then
                            RteCommType(c1) = RteCommType(c1)
                        Else
                            If CommType1 <> "" Then RteCommType(c1) = CommType1
                            If CommType2 <> "" Then RteCommType(c1) = CommType2
                        End If

                        'Vehicle type
                        If VehType1 <> "" And Not (VehType1.Contains("*")) Then
                            RteVehType(c1) = VehType1
                        ElseIf VehType2 <> "" And Not (VehType2.Contains("*")) Then
                            RteVehType(c1) = VehType2
                        ElseIf VehType1.Contains("*") And VehType2.Contains("*") And Not RteVehType(c1).Contains("*") Then
                            RteVehType(c1) = RteVehType(c1)
                        Else
                            If VehType1 <> "" Then RteVehType(c1) = VehType1
                            If VehType2 <> "" Then RteVehType(c1) = VehType2
                        End If

                        ' Staged times for si1 apply only when they keep its window ordered: the
                        ' open no later than the close, and the close no earlier than the open.
                        If cwTime1 <> 0 And CWTime(4, si1) >= cwTime1 Then CWTime(3, si1) = cwTime1
                        If cwTime2 <> 0 And CWTime(3, si1) <= cwTime2 Then CWTime(4, si1) = cwTime2

                        If AltStartTime = 1 Then
                            If cwtime3 <> 0 And CWTime(4, CWSavings(sj1, 0)) >= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) AndAlso CWTime(3, CWSavings(sj1, 0)) <= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) Then
                                CWTime(3, CWSavings(sj1, 0)) = CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1))
                            End If
                            If cwtime4 <> 0 And CWTime(3, CWSavings(sj1, 0)) <= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) AndAlso CWTime(4, CWSavings(sj1, 0)) >= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) Then
                                CWTime(4, CWSavings(sj1, 0)) = CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4)
                            End If
                        Else
                            If cwtime3 <= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) Then
                                If cwtime3 <> 0 And CWTime(4, CWSavings(sj1, 0)) >= cwtime3 AndAlso CWTime(3, CWSavings(sj1, 0)) <= cwtime3 Then CWTime(3, CWSavings(sj1, 0)) = cwtime3
                            ElseIf cwtime3 <> 0 And CWTime(4, CWSavings(sj1, 0)) >= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) AndAlso CWTime(3, CWSavings(sj1, 0)) <= CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1)) Then
                                CWTime(3, CWSavings(sj1, 0)) = CWTime(3, CWSavings(sj1, 0)) + (cwtime3 - CWTime(3, sj1))
                            End If
                            If cwtime4 >= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) Then
                                If cwtime4 <> 0 And CWTime(3, CWSavings(sj1, 0)) <= cwtime4 AndAlso CWTime(4, CWSavings(sj1, 0)) >= cwtime4 Then CWTime(4, CWSavings(sj1, 0)) = cwtime4
                            ElseIf cwtime4 <> 0 And CWTime(3, CWSavings(sj1, 0)) <= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) AndAlso CWTime(4, CWSavings(sj1, 0)) >= CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4) Then
                                CWTime(4, CWSavings(sj1, 0)) = CWTime(4, CWSavings(sj1, 0)) - (CWTime(4, sj1) - cwtime4)
                            End If
                        End If

                        If checkSlackTime("After Optimization", si1, sj1, CWTime(3, si1), CWTime(4, si1), CWTime(3, sj1), CWTime(4, sj1), 0) = -1 Then lbxDiagnostics.Items.Add("Problem with " & si1.ToString & " to " & sj1.ToString)

                        ' After the slack check, sj1 takes cwtime3 and cwtime4 under the same
                        ' ordering guard.
                        If cwtime3 <> 0 And CWTime(4, sj1) >= cwtime3 Then CWTime(3, sj1) = cwtime3
                        If cwtime4 <> 0 And CWTime(3, sj1) <= cwtime4 Then CWTime(4, sj1) = cwtime4

                        cwTime1 = 0
                        cwTime2 = 0
                        cwtime3 = 0
                        cwtime4 = 0
                    End If
                End If

                ' sj1 is added after route b, whose last stop is si1.
                If CWRoutes(2, b) = si1 Then
                    'The ending stop is added to the end of route b

                    If si <> 0 Then
                        speed = VariableSpeed(CWDistance(optPrdts, si), optPrdts)
                        StemHours = CWDistance(optPrdts, si) / speed
                    Else
                        speed = VariableSpeed(CWDistance(optPrdts, si1), optPrdts)
                        StemHours = CWDistance(optPrdts, si1) / speed
                    End If
                    ' The append case's leg and stem values follow the same rules as above.
                    speed = VariableSpeed(CWDistance(optPrdts, sj1), optPrdts)
                    StemHours = CWDistance(optPrdts, sj1) / speed

                    If nDepot = 0 Then
                        If si1 > sj1 Then
                            speed = VariableSpeed(CWSavings(si1, sj1), optPrdts)
                            DriveHours = CDec(CWSavings(si1, sj1) / CDbl(speed))
                            If CInt(DriveHours * 60) = 0 And CWSavings(si1, sj1) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                                DriveHours = CDec(minTimebtwnStops) / 60
                            End If
                        Else
                            speed = VariableSpeed(CWSavings(sj1, si1), optPrdts)
                            DriveHours = CDec(CWSavings(sj1, si1) / CDbl(speed))
                            If CInt(DriveHours * 60) = 0 And CWSavings(sj1, si1) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                                DriveHours = CDec(minTimebtwnStops) / 60
                            End If
                        End If
                    Else
                        speed = VariableSpeed(CWPathway(si1, sj1), optPrdts)
                        DriveHours = CDec(CWPathway(si1, sj1) / CDbl(speed))
                        If CInt(DriveHours * 60) = 0 And CWPathway(si1, sj1) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                            DriveHours = CDec(minTimebtwnStops) / 60
                        End If
                    End If

                    ' Quantity split test for appending, using route b's totals in place of the
                    ' partner stop.
                    If CWQuantity(3, b) + CDbl(RowQuantityj) > CDbl(optQuantity) And CWQuantity(3, b) < CDbl(optQuantity) And (SplitMin > 0 And SplitMin <> 999999) _
                        And (CDbl(RowQuantityj) >= optSplitMin And CDbl(RowQuantityj) < CDbl(optQuantity) And CDbl(optQuantity) - CWQuantity(3, b) > optSplitLimit And CWQuantity(3, b) + CDbl(RowQuantityj) - CDbl(optQuantity) > optSplitLimit) Then
                        SplitQty = True
                    Else
                        SplitQty = False
                    End If

                    ' Product split test against optLimitq, using the product-scale split values
                    ' optInt and optTSplitLimit.
                    If CWQuantity(6, b) + CDbl(RowPrdtj) > optLimitq And CWQuantity(6, b) + CDbl(RowPrdtj) <> 0 And CWQuantity(6, b) < optLimitq And (SplitMin > 0 And SplitMin <> 999999) _
                        And (CDbl(RowPrdtj) >= optInt And CDbl(RowPrdtj) < optLimitq And optLimitq - CWQuantity(6, b) > optTSplitLimit And CWQuantity(6, b) + CDbl(RowPrdtj) - optLimitq > optTSplitLimit) Then
                        SplitPrdt = True
                    Else
                        SplitPrdt = False
                    End If

                    If CWQuantity(3, b) + CDbl(RowQuantityj) > CDbl(optQuantity) And CWQuantity(3, b) < CDbl(optQuantity) And (SplitMin > 0 And SplitMin <> 999999) _
                        And CDbl(optQuantity) - CWQuantity(3, b) > optSplitLimit And CWQuantity(3, b) + CDbl(RowQuantityj) - CDbl(optQuantity) > optSplitLimit _
                        And (CDbl(RowQuantityj) >= optSplitMin And CDbl(RowQuantityj) < CDbl(optQuantity)) Then
                        SplitQtyLimit = True
                    Else
                        SplitQtyLimit = False
                    End If

                    If CWQuantity(6, b) + CDbl(RowPrdtj) > optLimitq And CWQuantity(6, b) + CDbl(RowPrdtj) <> 0 And CWQuantity(6, b) < optLimitq And (SplitMin > 0 And SplitMin <> 999999) _
                        And (CDbl(RowPrdtj) >= optInt And CDbl(RowPrdtj) < optLimitq And optLimitq - CWQuantity(6, b) > optTSplitLimit And CWQuantity(6, b) + CDbl(RowPrdtj) - optLimitq > optTSplitLimit) Then
                        SplitPrdtLimit = True
                    Else
                        SplitPrdtLimit = False
                    End If

                    ' SplitQtyLimit repeats SplitQty's terms and SplitPrdtLimit repeats
                    ' SplitPrdt's, so the split happens when either the quantity test or the
                    ' product test holds.
                    If SplitQty And SplitPrdt Or SplitQtyLimit Or SplitPrdtLimit Then
                        ' qty2 is the part of j that fills route b up to optQuantity, capped by
                        ' the product room left, and qty1 is the rest. Example: a route at 900 and
                        ' j at 300 against 1000 give qty2 100 and qty1 200.
                        qty2 = CDbl(optQuantity) - CWQuantity(3, b)
                        prdt2 = ((CDec(qty2) * CDec(RowPrdtj)) / CDec(RowQuantityj))
                        If prdt2 + CWQuantity(6, b) > optLimitq Then
                            prdt2 = optLimitq - CWQuantity(6, b)
                            qty2 = CDec(prdt2) * CDec(RowQuantityj) / CDec(RowPrdtj)
                        End If
                        qty1 = CDbl(RowQuantityj) - qty2
                        prdt1 = ((CDec(qty1) * CDec(RowPrdtj)) / CDec(RowQuantityj))
                        OrderSplitting3(optPrdts, sj1, qty2, prdt2, cnt2, qty1, prdt1, cnt1, optMaxSites)
                        OrderSplitting4(sj1, qty2, prdt2, cnt2, qty1, prdt1, cnt1, optMaxSites)

                        If sj <> 0 Then
                            CWSavings(si1, 0) = sj
                        Else
                            CWSavings(si1, 0) = sj1
                        End If
                        If si <> 0 Then
                            CWSavings(0, sj1) = si
                        Else
                            CWSavings(0, sj1) = si1
                        End If

                        If CWSavings(0, sj1) <> 0 Then CWSavings(0, CWSavings(si1, 0)) = CWSavings(0, sj1)
                        If CWSavings(si1, 0) <> 0 Then CWSavings(CWSavings(0, sj1), 0) = CWSavings(si1, 0)

                        CWDepot(0, si1) = CStr(sj1)

                        ' Appending a stop changes only the route's end.
                        CWRoutes(2, b) = CWSavings(CWSavings(0, sj1), 0)
                        If CWTime(0, sj1) = 1 Then CWQuantity(3, b) = CWQuantity(3, b) + qty2
                        If CWTime(0, sj1) = 1 Then CWQuantity(6, b) = CWQuantity(6, b) + prdt2

                        CWRoutes(7, b) = CWRoutes(7, b) + DriveHours * 60
                        CWRoutes(4, b) = CWRoutes(4, 0)
                        CWRoutes(4, 0) = 0
                        CWRoutes(8, b) = CWRoutes(8, 0)
                        CWRoutes(8, 0) = 0
                        CWRoutes(3, b) = CWRoutes(3, 0)
                        CWRoutes(3, 0) = 0
                        If CWRoutes(10, b) = 9999 Then CWRoutes(10, b) = CWRoutes(3, b)
                        CWRoutes(5, b) = CWRoutes(5, 0)
                        If CWRoutes(9, 0) < CWRoutes(9, b) Then
                            CWRoutes(9, b) = CWRoutes(9, 0)
                            CWRoutes(9, 0) = 0
                        Else
                            CWRoutes(9, 0) = 0
                        End If

                        If RowSitenamei = RowSitenamej Then
                            CWRoutes(6, b) = CWRoutes(6, b) + 0
                        Else
                            CWRoutes(6, b) = CWRoutes(6, b) + 1
                        End If
                        route = b

                        'Commodity type
                        If CommType1 <> "" And Not (CommType1.Contains("*")) Then
                            RteCommType(b) = CommType1
                        ElseIf CommType2 <> "" And Not (CommType2.Contains("*")) Then
                            RteCommType(b) = CommType2
                        ElseIf CommType1.Contains("*") And CommType2.Contains("*") And Not RteCommType(b).Contains("*") Then
                            RteCommType(b) = RteCommType(b)
                        Else
                            If CommType1 <> "" Then RteCommType(b) = CommType1
                            If CommType2 <> "" Then RteCommType(b) = CommType2
                        End If

                        'Vehicle type
                        If VehType1 <> "" And Not (VehType1.Contains("*")) Then
                            RteVehType(b) = VehType1
                        ElseIf VehType2 <> "" And Not (VehType2.Contains("*")) Then
                            RteVehType(b) = VehType2
                        ElseIf VehType1.Contains("*") And VehType2.Contains("*") And Not RteVehType(b).Contains("*") Then
                            RteVehType(b) = RteVehType(b)
                        Else
                            If VehType1 <> "" Then RteVehType(b) = VehType1
                            If VehType2 <> "" Then RteVehType(b) = VehType2
                        End If

                        If AltStartTime = 1 Then
                            If cwTime1 <> 0 And CWTime(4, CWSavings(0, si1)) >= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) AndAlso CWTime(3, CWSavings(0, si1)) <= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) Then
                                CWTime(3, CWSavings(0, si1)) = CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1))
                            End If
                            If cwTime2 <> 0 And CWTime(3, CWSavings(0, si1)) <= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) AndAlso CWTime(4, CWSavings(0, si1)) >= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) Then
                                CWTime(4, CWSavings(0, si1)) = CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2)
                            End If
                        Else
                            If cwTime1 <= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) Then
                                If cwTime1 <> 0 And CWTime(4, CWSavings(0, si1)) >= cwTime1 AndAlso CWTime(3, CWSavings(0, si1)) <= cwTime1 Then CWTime(3, CWSavings(0, si1)) = cwTime1
                            ElseIf cwTime1 <> 0 And CWTime(4, CWSavings(0, si1)) >= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) AndAlso CWTime(3, CWSavings(0, si1)) <= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) Then
                                CWTime(3, CWSavings(0, si1)) = CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1))
                            End If
                            If cwTime2 >= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) Then
                                If cwTime2 <> 0 And CWTime(3, CWSavings(0, si1)) <= cwTime2 AndAlso CWTime(4, CWSavings(0, si1)) >= cwTime2 Then CWTime(4, CWSavings(0, si1)) = cwTime2
                            ElseIf cwTime2 <> 0 And CWTime(3, CWSavings(0, si1)) <= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) AndAlso CWTime(4, CWSavings(0, si1)) >= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) Then
                                CWTime(4, CWSavings(0, si1)) = CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2)
                            End If
                        End If

                        ' sj1, the appended stop, takes the staged times directly under the
                        ' ordering guard. The stop in CWSavings(0, si1) gets cwTime1 and cwTime2
                        ' by the shift rules.
                        If cwtime3 <> 0 And CWTime(4, sj1) >= cwtime3 Then CWTime(3, sj1) = cwtime3
                        If cwtime4 <> 0 And CWTime(3, sj1) <= cwtime4 Then CWTime(4, sj1) = cwtime4

                        If checkSlackTime("After Optimization", si1, sj1, CWTime(3, si1), CWTime(4, si1), CWTime(3, sj1), CWTime(4, sj1), 0) = -1 Then lbxDiagnostics.Items.Add("Problem with " & si1.ToString & " to " & sj1.ToString)

                        cwTime1 = 0
                        cwTime2 = 0
                        cwtime3 = 0
                        cwtime4 = 0
                    Else
                        ' Appending without a split: all of stop j joins route b.
                        If sj <> 0 Then
                            CWSavings(si1, 0) = sj
                        Else
                            CWSavings(si1, 0) = sj1
                        End If
                        If si <> 0 Then
                            CWSavings(0, sj1) = si
                        Else
                            CWSavings(0, sj1) = si1
                        End If

                        If CWSavings(0, sj1) <> 0 Then CWSavings(0, CWSavings(si1, 0)) = CWSavings(0, sj1)
                        If CWSavings(si1, 0) <> 0 Then CWSavings(CWSavings(0, sj1), 0) = CWSavings(si1, 0)

                        CWDepot(0, si1) = CStr(sj1)

                        CWRoutes(2, b) = CWSavings(CWSavings(0, sj1), 0)
                        If CWTime(0, sj1) = 1 Then
                            CWQuantity(3, b) = CWQuantity(3, b) + CDbl(RowQuantityj)
                            CWQuantity(6, b) = CWQuantity(6, b) + CDbl(RowPrdtj)
                        ElseIf CWTime(0, sj1) > 1 And CWTime(0, sj1) <> 5 And CWTime(0, sj1) <> 6 And CWTime(0, sj1) <> 7 And CWTime(0, sj1) <> 8 And CWTime(0, sj1) <> 9 Then
                            CWQuantity(0, b) = CWQuantity(0, b) + CDbl(RowQuantityj)
                            CWQuantity(7, b) = CWQuantity(7, b) + CDbl(RowPrdtj)
                        End If

                        If MixPickupsandDeliveriesOn = True Then
                            PickupBackhaulViolation(b, si1, sj1, RowQuantityi, RowQuantityj, RowPrdti, RowPrdtj)
                        End If

                        CWRoutes(7, b) = CWRoutes(7, b) + DriveHours * 60
                        CWRoutes(4, b) = CWRoutes(4, 0)
                        CWRoutes(4, 0) = 0
                        CWRoutes(8, b) = CWRoutes(8, 0)
                        CWRoutes(8, 0) = 0
                        CWRoutes(3, b) = CWRoutes(3, 0)
                        CWRoutes(3, 0) = 0
                        If CWRoutes(10, b) = 9999 Then CWRoutes(10, b) = CWRoutes(3, b)
                        CWRoutes(5, b) = CWRoutes(5, 0)
                        route = b
                        If CWRoutes(9, 0) < CWRoutes(9, b) Then
                            CWRoutes(9, b) = CWRoutes(9, 0)
                            CWRoutes(9, 0) = 0
                        Else
                            CWRoutes(9, 0) = 0
                        End If

                        If RowSitenamei = RowSitenamej Then
                            CWRoutes(6, b) = CWRoutes(6, b) + 0
                        Else
                            CWRoutes(6, b) = CWRoutes(6, b) + 1
                        End If

                        'Commodity type
                        If CommType1 <> "" And Not (CommType1.Contains("*")) Then
                            RteCommType(b) = CommType1
                        ElseIf CommType2 <> "" And Not (CommType2.Contains("*")) Then
                            RteCommType(b) = CommType2
                        ElseIf CommType1.Contains("*") And CommType2.Contains("*") And Not RteCommType(b).Contains("*") Then
                            RteCommType(b) = RteCommType(b)
                        Else
                            If CommType1 <> "" Then RteCommType(b) = CommType1
                            If CommType2 <> "" Then RteCommType(b) = CommType2
                        End If

                        'Vehicle type
                        If VehType1 <> "" And Not (VehType1.Contains("*")) Then
                            RteVehType(b) = VehType1
                        ElseIf VehType2 <> "" And Not (VehType2.Contains("*")) Then
                            RteVehType(b) = VehType2
                        ElseIf VehType1.Contains("*") And VehType2.Contains("*") And Not RteVehType(b).Contains("*") Then
                            RteVehType(b) = RteVehType(b)
                        Else
                            If VehType1 <> "" Then RteVehType(b) = VehType1
                            If VehType2 <> "" Then RteVehType(b) = VehType2
                        End If

                        If AltStartTime = 1 Then
                            If cwTime1 <> 0 And CWTime(4, CWSavings(0, si1)) >= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) AndAlso CWTime(3, CWSavings(0, si1)) <= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) Then
                                CWTime(3, CWSavings(0, si1)) = CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1))
                            End If
                            If cwTime2 <> 0 And CWTime(3, CWSavings(0, si1)) <= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) AndAlso CWTime(4, CWSavings(0, si1)) >= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) Then
                                CWTime(4, CWSavings(0, si1)) = CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2)
                            End If
                        Else
                            If cwTime1 <= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) Then
                                If cwTime1 <> 0 And CWTime(4, CWSavings(0, si1)) >= cwTime1 AndAlso CWTime(3, CWSavings(0, si1)) <= cwTime1 Then CWTime(3, CWSavings(0, si1)) = cwTime1
                            ElseIf cwTime1 <> 0 And CWTime(4, CWSavings(0, si1)) >= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) AndAlso CWTime(3, CWSavings(0, si1)) <= CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1)) Then
                                CWTime(3, CWSavings(0, si1)) = CWTime(3, CWSavings(0, si1)) + (cwTime1 - CWTime(3, si1))
                            End If
                            If cwTime2 >= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) Then
                                If cwTime2 <> 0 And CWTime(3, CWSavings(0, si1)) <= cwTime2 AndAlso CWTime(4, CWSavings(0, si1)) >= cwTime2 Then CWTime(4, CWSavings(0, si1)) = cwTime2
                            ElseIf cwTime2 <> 0 And CWTime(3, CWSavings(0, si1)) <= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) AndAlso CWTime(4, CWSavings(0, si1)) >= CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2) Then
                                CWTime(4, CWSavings(0, si1)) = CWTime(4, CWSavings(0, si1)) - (CWTime(4, si1) - cwTime2)
                            End If
                        End If

                        If cwtime3 <> 0 And CWTime(4, sj1) >= cwtime3 Then CWTime(3, sj1) = cwtime3
                        If cwtime4 <> 0 And CWTime(3, sj1) <= cwtime4 Then CWTime(4, sj1) = cwtime4

                        If checkSlackTime("After Optimization", si1, sj1, CWTime(3, si1), CWTime(4, si1), CWTime(3, sj1), CWTime(4, sj1), 0) = -1 Then lbxDiagnostics.Items.Add("Problem with " & si1.ToString & " to " & sj1.ToString)

                        cwTime1 = 0
                        cwTime2 = 0
                        cwtime3 = 0
                        cwtime4 = 0
                    End If
                End If

            End If

            'Update variables
            If Logix_ExtendedTemp >= 1 AndAlso optDistance <> -99998 AndAlso mDiagnostics = True Then
                ' Writes a route trace after a merge when extended diagnostics are on and
                ' optDistance is not -99998. The start and end shown are read from the links just
                ' written.
                If dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName.Contains("Pass") Or dSiteName.Contains("-") Then
                    lbxDiagnostics.Items.Add("+")
                    lbxDiagnostics.Items.Add("+++ Route +++  " & route.ToString.PadRight(6) & "  From " & (RowSitenamei + " [" & si1.ToString.PadRight(6) & "]").PadRight(24) & "  to  " & (RowSitenamej + " [" & sj1.ToString.PadRight(6) & "]").PadRight(24) & "  Start: " & CWSavings(0, CWSavings(si1, 0)).ToString & "  End: " & CWSavings(CWSavings(0, sj1), 0).ToString & vbCrLf & vbCrLf)
                    lbxDiagnostics.Items.Add("    ")

                    txtDiagnostics += "+" & vbCrLf
                    txtDiagnostics += "+++ Route +++  " & route.ToString.PadRight(6) & "  From " & (RowSitenamei + " [" & si1.ToString.PadRight(6) & "]").PadRight(24) & "  to  " & (RowSitenamej + " [" & sj1.ToString.PadRight(6) & "]").PadRight(24) & "  Start: " & CWSavings(0, CWSavings(si1, 0)).ToString & "  End: " & CWSavings(CWSavings(0, sj1), 0).ToString & vbCrLf
                    txtDiagnostics += "    " & vbCrLf
                End If
                ' With a blank or placeholder site name, the trace adds a column header and the
                ' slack, start and end of slots 0 to 9; slot 0 is the staging slot.
                If dSiteName = "" Or dSiteName = "Enter Site Name" Then
                    lbxDiagnostics.Items.Add("Layover -           From - To     Start   <    Drv hrs   ArrTM   <    WaitTM  NewDpt   NewArr     SlackTM   <  ---- Time Windows ----    NonStem TM")
                    lbxDiagnostics.Items.Add("+")
                    'For diagnostic purposes
                    For ii = 0 To 9
                        lbxDiagnostics.Items.Add("Slacktime Route " & ii.ToString.PadRight(6) & ": " & CWRoutes(9, ii).ToString.PadRight(6) & " Start: " & CWRoutes(1, ii).ToString.PadRight(6) & " End: " & CWRoutes(2, ii).ToString.PadRight(6) & vbCrLf)
                    Next
                End If
            End If
        End If                'End of If optDistance = -99999

        ' Keeps optDistance at -99999 when no merge happened, matching what Step 2 reported.
        If savxmax = -99999 Then optDistance = CDec(savxmax)

    End Sub
End Class
