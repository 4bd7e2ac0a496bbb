' Finds a better position for one existing site by trying offsets from its current coordinates and
' pricing all the demand assigned to it at each trial point. The site's row is located first, and
' its name, coordinates and per-product fields are captured. Pass one prices each matching
' customer demand with the site left in place and builds a demand-weighted centroid. Pass two
' prices the same demand with the site moved to that centroid. If the centroid costs more, or when
' the caller forces it, a search tests 32 points along four lines through the site. Every pricing
' goes through GetCost, which leaves its result in the shared CurrentCost. The winning offset
' comes back through newXOpt and newYOpt.
Partial Module GeneralFunctions
#Region "Optimizaton oct 2013"


    ''' <summary>
    ''' testSite is a 1-based row number in SiteLocation table order. Every per-row array is indexed
    ''' by that same number, so each array needs at least one more element than the table has rows.
    ''' tNewSiteName1 to tnewSiteName5 name, for each row, the site that product 1 to 5 is assigned
    ''' to. Only demand whose assigned site equals the chosen site's name is priced. The ttranscost
    ''' arrays are read only at the chosen site's index. Results come back through newXOpt and
    ''' newYOpt; the return value is 1 on every path that does not throw.
    ''' </summary>
    Public Function testOptimum2(ByVal UserID As Integer, ByVal mproductID As String, ByVal test As Integer, ByVal testmaxPrdts As Integer, ByVal testSite As Integer, _
                                 ByRef newYOpt As Decimal, ByRef newXOpt As Decimal, ByVal tNewSiteName1() As String, ByVal tnewSiteName2() As String, ByVal tnewSiteName3() As String, ByVal tnewSiteName4() As String, ByVal tnewSiteName5() As String, _
                                 ByVal sLSZipLocID() As Integer, ByVal mrouting As Boolean, ByVal strLoadFactor As String, ByVal sOpt100Pt As Integer, ByVal ttranscost1() As Double, ByVal ttranscost2() As Double, ByVal ttranscost3() As Double, ByVal ttranscost4() As Double, ByVal ttranscost5() As Double) As Integer

        Dim MySiteLocationTableAdapter1 As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim Site_Data1 As New Database1DataSet.SiteLocationDataTable
        ' Each customer coordinate is multiplied by its weight and rounded to Long before it is
        ' added to the centroid sums, so small weights can lose fractions.
        Dim xNodeXRND, yNodeYRND As Long
        Dim NewSiteName As String = ""
        Dim Latitude1, Longitude1 As String
        ' Slot 0 of each array is a working copy that is handed to GetCost, and slots 1 to 5 hold
        ' the site's per-product values. Every slot starts as "0", so a site that is not named
        ' (category 32 or above) passes "0" to GetCost.
        Dim sallSvcCode(5), sStopType(5), sallNewSiteName(5) As String
        Dim stdNotes As String
        Dim stdZipCodeLoc As Integer
        Dim tqty, tProduct, tTrans As String

        ' Cost of all matched demand for one search candidate; it is reset before each candidate's
        ' pass over the customers.
        Dim TotCurrentCost As Double

        Dim lr1 As Long
        Dim Xincr As Integer
        Dim Yincr As Integer
        ' Cost of serving the matched demand from the site's own position (offsets 0, 0); it is
        ' the baseline that every later candidate has to beat.
        Dim TotalCostDn As Double

        ' Offset of the chosen point from the site, in the same degrees-times-60 units as the
        ' coordinates. It starts as the centroid offset, may be reset to zero, and is replaced by
        ' any cheaper search candidate.
        Dim lXInc As Long
        Dim lYInc As Long
        Dim totalWt As Double

        Dim tx As Decimal
        Dim ty As Decimal

        Dim tymin As Decimal
        Dim txmin As Decimal

        ' Holds the centroid pass total until the comparison. After that it is reset to
        ' TotalCostDn and becomes the best cost found so far during the search.
        Dim TotalCostRnd As Double
        ' Keeps the centroid pass total after TotalCostRnd is reused, so the search condition can
        ' still see it.
        Dim lngtotalCostRnd As Double

        Dim J As Integer
        Dim n As Integer

        Dim idxIncr As Integer
        Dim tTransClass As String

        Dim ttxpt As Decimal
        Dim ttypt As Decimal

        Dim recno As Integer
        Dim cstRecno As Integer

        'parameters for Rates calculations
        Dim BaseCode As String
        Dim BaseItem As String
        Dim DestCode As String
        Dim OrigCode As String
        Dim SvcCode As String
        Dim SvcItem As String
        Dim LaneId As Long
        Dim ModeCode As String
        Dim tnotes As String

        ' True only when sOpt100Pt is exactly 100; it forces the neighbourhood search even when
        ' the centroid was cheaper.
        Dim b100pt As Boolean = False

        ' The table is filled once and then walked several times. Row order decides the 1-based
        ' numbers that are matched against testSite and used to index the caller's arrays, so all
        ' passes must walk the same filled table.
        MySiteLocationTableAdapter1.Fill(Site_Data1)

        ModeCode = "0"
        BaseCode = "0"
        BaseItem = "1"
        DestCode = "0"
        OrigCode = "0"
        SvcItem = "Nothing"
        LaneId = 0

        ' GetRates and then GetParameters run once, before any GetCost call, so whatever they load
        ' is in place for every pricing pass below. mTransWtUnit, one of the arguments to
        ' GetParameters, is read later when the site's transport ratio is scaled.
        GetRates(UserID, 0, "", "", "", "", "", "", "", "", "", "", "", ModeCode, BaseCode, BaseItem, DestCode, OrigCode, SvcItem, LaneId, -1, gRatesMatch, gMatchCaseOn)

        GetParameters(UserID, mInTransRate, mOutTransRate, mTransWtUnit, mPrdtRate, mWhsFixedRateBreak, mWhsFixedRate1, mWhsFixedRate2, mWhsCbSF)

        ' The outputs are zeroed first. If no row matches testSite, or no demand is assigned to
        ' the site, the final step still writes them as 0 * 1.15 = 0.
        newXOpt = 0
        newYOpt = 0
        Latitude1 = ""
        Longitude1 = ""

        Dim decTotalWt As Decimal


        Dim NewSiteRegion As String
        Dim NewSiteCity As String
        Dim NewSiteState As String
        Dim NewSiteZip As String

        Dim NewSiteAllSvcCode As String
        NewSiteRegion = ""
        NewSiteCity = ""
        NewSiteState = ""
        NewSiteZip = ""
        stdNotes = "0"

        ' mLoadFactor is module-level state. It is set here so it holds the caller's value before
        ' any GetCost call in this function.
        mLoadFactor = strLoadFactor
        ' Any sOpt100Pt value other than exactly 100 leaves the search to the cost comparison
        ' alone.
        If sOpt100Pt = 100 Then
            b100pt = True
        Else
            b100pt = False
        End If

        Dim ttranscost As Long
        Dim RTripTransCost1 As Long
        Dim talltranscost5 As Decimal
        Dim testTranscost1 As Decimal
        Dim testTranscost2 As Decimal
        Dim sRegionCity As String

        Dim index1 As Integer
        Dim lastdnX As Integer
        Dim lastdnY As Integer

        sallSvcCode(0) = "0"
        sallSvcCode(1) = "0"
        sallSvcCode(2) = "0"
        sallSvcCode(3) = "0"
        sallSvcCode(4) = "0"
        sallSvcCode(5) = "0"
        sStopType(0) = "0"
        sStopType(1) = "0"
        sStopType(2) = "0"
        sStopType(3) = "0"
        sStopType(4) = "0"
        sStopType(5) = "0"
        sallNewSiteName(0) = "0"
        sallNewSiteName(1) = "0"
        sallNewSiteName(2) = "0"
        sallNewSiteName(3) = "0"
        sallNewSiteName(4) = "0"
        sallNewSiteName(5) = "0"

        ' This default of 32 stays in place when no row number equals testSite. Because it is not
        ' below 32, pass two and the search then clear the slot-0 values and stdNotes before each
        ' GetCost call.
        index1 = 32


        '*** Get standard node data

        recno = 0
        ' recno counts rows from 1. When the loop exits early, recno keeps the chosen site's
        ' number, and that number is passed to every later GetCost call.
        For Each StdSiteRow As Database1DataSet.SiteLocationRow In Site_Data1.Rows  'loop for standard node
            recno += 1
            If recno = testSite Then

                ' The name built here is the key that customer assignments are compared against. A
                ' row with category below 32 uses its SiteName. Any other row gets a composite
                ' name: for example City "Springfield", State "IL", ZipCode "62701" at row 7 gives
                ' "Springfield IL 62701 #7". The assignment arrays must hold exactly this text for
                ' demand to match.
                If ReadSiteCategory(StdSiteRow.SiteCategories, "SiteCategories") < 32 Then
                    NewSiteName = StdSiteRow.SiteName
                Else
                    NewSiteName = StdSiteRow.City.Trim & " " & StdSiteRow.State.Trim & " " & StdSiteRow.ZipCode & " #" & recno.ToString

                End If

                ' The coordinates are kept as trimmed strings here and converted to numbers only
                ' after the loop. A blank value leaves the site point at 0.
                Latitude1 = StdSiteRow.Latitude.Trim
                Longitude1 = StdSiteRow.Longitude.Trim

                ' The zip location comes from the caller's array at the site's row number. It is
                ' passed to GetCost twice, in both zip location positions.
                stdZipCodeLoc = sLSZipLocID(recno)

                NewSiteRegion = StdSiteRow._Region

                sRegionCity = StdSiteRow.City.Trim.Substring(0) & " " & StdSiteRow.State.Trim.Substring(0)

                NewSiteCity = StdSiteRow.City.Trim
                NewSiteState = StdSiteRow.State.Trim
                NewSiteZip = StdSiteRow.ZipCode

                ' CLng rounds to the nearest integer, with halves going to even. A ttranscost3
                ' value below 0.5 becomes 0, and then none of the three divisions below run and
                ' their targets keep their earlier values.
                ttranscost = CLng(ttranscost3(recno))
                RTripTransCost1 = CLng(ttranscost4(recno))

                If ttranscost <> 0 Then
                    ' The ratio is ttranscost5 per unit of ttranscost3, divided by 1000. For
                    ' example 50000 / 10 / 1000 = 5.
                    talltranscost5 = CDec(ttranscost5(recno) / ttranscost / 1000)
                End If
                ' When the first weight unit from GetParameters is positive it multiplies the
                ' ratio; for example 5 * 2 = 10. Otherwise the ratio is left unchanged.
                If mTransWtUnit(1) > 0 Then
                    talltranscost5 = talltranscost5 * mTransWtUnit(1)
                Else
                    talltranscost5 = talltranscost5 * 1
                End If
                If ttranscost <> 0 Then
                    ' ttranscost1 and ttranscost2 are each taken per unit of ttranscost3, under
                    ' the same guard against a zero divisor.
                    testTranscost1 = CDec(ttranscost1(recno) / ttranscost)
                End If

                If ttranscost <> 0 Then
                    testTranscost2 = CDec(ttranscost2(recno) / ttranscost)
                End If


                ' index1 keeps the site's category. It is passed to every GetCost call, and from
                ' pass two on it decides whether the slot-0 values are cleared.
                index1 = ReadSiteCategory(StdSiteRow.SiteCategories, "SiteCategories")
                ' Only a site with category below 32 copies its per-product fields and notes. For
                ' any other site the slots and stdNotes keep the initial "0".
                If ReadSiteCategory(StdSiteRow.SiteCategories, "SiteCategories") < 32 Then

                    ' Slot 0 is seeded from product 1, the same as slot 1. It is overwritten with
                    ' the active product's slot before each GetCost call.
                    sallSvcCode(0) = StdSiteRow.Prdt1.Trim.Substring(0)
                    sallSvcCode(1) = StdSiteRow.Prdt1.Trim.Substring(0)
                    sallSvcCode(2) = StdSiteRow.Prdt2.Trim.Substring(0)
                    sallSvcCode(3) = StdSiteRow.Prdt3.Trim.Substring(0)
                    sallSvcCode(4) = StdSiteRow.Prdt4.Trim.Substring(0)
                    sallSvcCode(5) = StdSiteRow.Prdt5.Trim.Substring(0)

                    sStopType(0) = StdSiteRow.Trans1.Trim.Substring(0)
                    sStopType(1) = StdSiteRow.Trans1.Trim.Substring(0)
                    sStopType(2) = StdSiteRow.Trans2.Trim.Substring(0)
                    sStopType(3) = StdSiteRow.Trans3.Trim.Substring(0)
                    sStopType(4) = StdSiteRow.Trans4.Trim.Substring(0)
                    sStopType(5) = StdSiteRow.Trans5.Trim.Substring(0)

                    sallNewSiteName(0) = StdSiteRow.NewSiteName1.Trim.Substring(0)
                    sallNewSiteName(1) = StdSiteRow.NewSiteName1.Trim.Substring(0)
                    sallNewSiteName(2) = StdSiteRow.NewSiteName2.Trim.Substring(0)
                    sallNewSiteName(3) = StdSiteRow.NewSiteName3.Trim.Substring(0)
                    sallNewSiteName(4) = StdSiteRow.NewSiteName4.Trim.Substring(0)
                    sallNewSiteName(5) = StdSiteRow.NewSiteName5.Trim.Substring(0)

                    stdNotes = StdSiteRow.Notes

                End If

                ' The search stops at the first row whose number equals testSite, so recno and
                ' every value captured above belong to that row.
                Exit For

            End If
        Next  'end loop for standard node


        'find optimum treating node as truck terminal
        TotalCostDn = 0
        ' Accumulators for pass one. txmin and tymin first collect weighted coordinate sums and
        ' only later hold the centroid.
        TotalCostRnd = 0
        totalWt = 0
        txmin = 0
        tymin = 0

        ' Longitude and latitude are multiplied by 60, the same scale applied to customer
        ' coordinates, so the offsets computed later share that scale.
        Dim lonx As String = Longitude1.Trim.Substring(0)
        If Not String.IsNullOrWhiteSpace(lonx) Then ttxpt = CDec(lonx) * 60

        Dim laty As String = Latitude1.Trim.Substring(0)
        If Not String.IsNullOrWhiteSpace(laty) Then ttypt = CDec(laty) * 60


        cstRecno = 0
        ' Pass one walks every customer row. It prices each product assigned to the chosen site
        ' with the site unmoved, and gathers weights and weighted coordinates for the centroid.
        For Each CstSiteRow As Database1DataSet.SiteLocationRow In Site_Data1.Rows  'For each Customer Node

            ' cstRecno uses the same 1-based numbering as the caller's arrays, so
            ' tNewSiteName1(cstRecno) describes this row.
            cstRecno += 1
            NewSiteAllSvcCode = "nothing"
            tqty = "0"
            tProduct = "0"
            tTrans = "0"

            'X_loop starts
            For n = 1 To testmaxPrdts     'For each product category
                ' The assignment is reset for each product, so a match for one product never
                ' carries over to the next.
                NewSiteAllSvcCode = "nothing"

                ' A blank mproductID selects every product up to testmaxPrdts. Otherwise the
                ' letters A to E enable products 1 to 5; for example "AC" prices only n = 1 and n
                ' = 3. A letter whose product is above testmaxPrdts is never reached.
                If mproductID.Trim = "" Or (n = 1 And mproductID.Trim.Contains("A")) Or (n = 2 And mproductID.Trim.Contains("B")) _
                     Or (n = 3 And mproductID.Trim.Contains("C")) Or (n = 4 And mproductID.Trim.Contains("D")) Or (n = 5 And mproductID.Trim.Contains("E")) Then

                    If n = 0 And Not tNewSiteName1(cstRecno).Trim = "" And Not tNewSiteName1(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tNewSiteName1(cstRecno).Trim
                    ' An assignment that is blank or "0" leaves the value "nothing". That value
                    ' cannot equal a site name built from real data, so such demand is skipped.
                    If n = 1 And Not tNewSiteName1(cstRecno).Trim = "" And Not tNewSiteName1(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tNewSiteName1(cstRecno).Trim
                    If n = 2 And Not tnewSiteName2(cstRecno).Trim = "" And Not tnewSiteName2(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tnewSiteName2(cstRecno).Trim
                    If n = 3 And Not tnewSiteName3(cstRecno).Trim = "" And Not tnewSiteName3(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tnewSiteName3(cstRecno).Trim
                    If n = 4 And Not tnewSiteName4(cstRecno).Trim = "" And Not tnewSiteName4(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tnewSiteName4(cstRecno).Trim
                    If n = 5 And Not tnewSiteName5(cstRecno).Trim = "" And Not tnewSiteName5(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tnewSiteName5(cstRecno).Trim

                    ' Only demand assigned to exactly this site's name, after trimming, is priced
                    ' and weighted. If no site row was found, NewSiteName is "" and nothing
                    ' matches.
                    If NewSiteAllSvcCode.Trim = NewSiteName.Trim Then

                        ' The transport class defaults to "Road" and is replaced only by customer
                        ' text that contains one of the listed mode words.
                        tTransClass = "Road"

                        If n = 0 Then
                            tqty = CstSiteRow.Notes
                            sStopType(0) = sStopType(1)
                            sallSvcCode(0) = sallSvcCode(1)
                            sallNewSiteName(0) = sallNewSiteName(1)
                        End If

                        ' For the active product, the customer's quantity, product and transport
                        ' fields are picked. The site's matching slot is copied into slot 0, which
                        ' is the only slot handed to GetCost.
                        If n = 1 Then
                            tqty = CstSiteRow.Quantity1
                            tProduct = CstSiteRow.Prdt1
                            tTrans = CstSiteRow.Trans1
                            sStopType(0) = sStopType(1)
                            sallSvcCode(0) = sallSvcCode(1)
                            sallNewSiteName(0) = sallNewSiteName(1)

                        End If

                        If n = 2 Then
                            tqty = CstSiteRow.Quantity2
                            tProduct = CstSiteRow.Prdt2
                            tTrans = CstSiteRow.Trans2
                            sStopType(0) = sStopType(2)
                            sallSvcCode(0) = sallSvcCode(2)
                            sallNewSiteName(0) = sallNewSiteName(2)

                        End If

                        If n = 3 Then
                            tqty = CstSiteRow.Quantity3
                            tProduct = CstSiteRow.Prdt3
                            tTrans = CstSiteRow.Trans3
                            sStopType(0) = sStopType(3)
                            sallSvcCode(0) = sallSvcCode(3)
                            sallNewSiteName(0) = sallNewSiteName(3)

                        End If

                        If n = 4 Then
                            tqty = CstSiteRow.Quantity4
                            tProduct = CstSiteRow.Prdt4
                            tTrans = CstSiteRow.Trans4
                            sStopType(0) = sStopType(4)
                            sallSvcCode(0) = sallSvcCode(4)
                            sallNewSiteName(0) = sallNewSiteName(4)

                        End If

                        If n = 5 Then
                            tqty = CstSiteRow.Quantity5
                            tProduct = CstSiteRow.Prdt5
                            tTrans = CstSiteRow.Trans5
                            sStopType(0) = sStopType(5)
                            sallSvcCode(0) = sallSvcCode(5)
                            sallNewSiteName(0) = sallNewSiteName(5)

                        End If


                        ' String.Contains is a case-sensitive substring test, so for example
                        ' "road" does not match, while any text that contains "Rail" does.
                        If n = 1 And Not CstSiteRow.NewSiteName1.Trim = "0" And Not CstSiteRow.NewSiteName1.Trim = "" And (CstSiteRow.NewSiteName1.Trim.Contains("Air") Or CstSiteRow.NewSiteName1.Trim.Contains("Road") _
                                                        Or CstSiteRow.NewSiteName1.Trim.Contains("Intermodal") Or CstSiteRow.NewSiteName1.Trim.Contains("Transit") Or CstSiteRow.NewSiteName1.Trim.Contains("Rnd Trip") _
                                                        Or CstSiteRow.NewSiteName1.Trim.Contains("LTL") Or CstSiteRow.NewSiteName1.Trim.Contains("Port") Or CstSiteRow.NewSiteName1.Trim.Contains("Sea") Or CstSiteRow.NewSiteName1.Trim.Contains("LCL") Or CstSiteRow.NewSiteName1.Trim.Contains("FCL") _
                                                        Or CstSiteRow.NewSiteName1.Trim.Contains("Rail")) Then
                            tTransClass = CstSiteRow.NewSiteName1
                        End If


                        If n = 2 And Not CstSiteRow.NewSiteName2.Trim = "0" And Not CstSiteRow.NewSiteName2.Trim = "" And (CstSiteRow.NewSiteName2.Trim.Contains("Air") Or CstSiteRow.NewSiteName2.Trim.Contains("Road") _
                                                         Or CstSiteRow.NewSiteName2.Trim.Contains("Intermodal") Or CstSiteRow.NewSiteName2.Trim.Contains("Transit") Or CstSiteRow.NewSiteName2.Trim.Contains("Rnd Trip") _
                                                         Or CstSiteRow.NewSiteName2.Trim.Contains("LTL") Or CstSiteRow.NewSiteName2.Trim.Contains("Port") Or CstSiteRow.NewSiteName2.Trim.Contains("Sea") Or CstSiteRow.NewSiteName2.Trim.Contains("LCL") Or CstSiteRow.NewSiteName2.Trim.Contains("FCL") _
                                                         Or CstSiteRow.NewSiteName2.Trim.Contains("Rail")) Then
                            tTransClass = CstSiteRow.NewSiteName2
                        End If

                        If n = 3 And Not CstSiteRow.NewSiteName3.Trim = "0" And Not CstSiteRow.NewSiteName3.Trim = "" And (CstSiteRow.NewSiteName3.Trim.Contains("Air") Or CstSiteRow.NewSiteName3.Trim.Contains("Road") _
                                                         Or CstSiteRow.NewSiteName3.Trim.Contains("Intermodal") Or CstSiteRow.NewSiteName3.Trim.Contains("Transit") Or CstSiteRow.NewSiteName3.Trim.Contains("Rnd Trip") _
                                                         Or CstSiteRow.NewSiteName3.Trim.Contains("LTL") Or CstSiteRow.NewSiteName3.Trim.Contains("Port") Or CstSiteRow.NewSiteName3.Trim.Contains("Sea") Or CstSiteRow.NewSiteName3.Trim.Contains("LCL") Or CstSiteRow.NewSiteName3.Trim.Contains("FCL") _
                                                         Or CstSiteRow.NewSiteName3.Trim.Contains("Rail")) Then
                            tTransClass = CstSiteRow.NewSiteName3
                        End If

                        If n = 4 And Not CstSiteRow.NewSiteName4.Trim = "0" And Not CstSiteRow.NewSiteName4.Trim = "" And (CstSiteRow.NewSiteName4.Trim.Contains("Air") Or CstSiteRow.NewSiteName4.Trim.Contains("Road") _
                                                        Or CstSiteRow.NewSiteName4.Trim.Contains("Intermodal") Or CstSiteRow.NewSiteName4.Trim.Contains("Transit") Or CstSiteRow.NewSiteName4.Trim.Contains("Rnd Trip") _
                                                        Or CstSiteRow.NewSiteName4.Trim.Contains("LTL") Or CstSiteRow.NewSiteName4.Trim.Contains("Port") Or CstSiteRow.NewSiteName4.Trim.Contains("Sea") Or CstSiteRow.NewSiteName4.Trim.Contains("LCL") Or CstSiteRow.NewSiteName4.Trim.Contains("FCL") _
                                                        Or CstSiteRow.NewSiteName4.Trim.Contains("Rail")) Then
                            tTransClass = CstSiteRow.NewSiteName4
                        End If

                        If n = 5 And Not CstSiteRow.NewSiteName5.Trim = "0" And Not CstSiteRow.NewSiteName5.Trim = "" And (CstSiteRow.NewSiteName5.Trim.Contains("Air") Or CstSiteRow.NewSiteName5.Trim.Contains("Road") _
                                                        Or CstSiteRow.NewSiteName5.Trim.Contains("Intermodal") Or CstSiteRow.NewSiteName5.Trim.Contains("Transit") Or CstSiteRow.NewSiteName5.Trim.Contains("Rnd Trip") _
                                                        Or CstSiteRow.NewSiteName5.Trim.Contains("LTL") Or CstSiteRow.NewSiteName5.Trim.Contains("Port") Or CstSiteRow.NewSiteName5.Trim.Contains("Sea") Or CstSiteRow.NewSiteName5.Trim.Contains("LCL") Or CstSiteRow.NewSiteName5.Trim.Contains("FCL") _
                                                        Or CstSiteRow.NewSiteName5.Trim.Contains("Rail")) Then
                            tTransClass = CstSiteRow.NewSiteName5
                        End If

                        If Not tTransClass.Trim.Contains("Air") And Not tTransClass.Trim.Contains("Road") _
                            And Not tTransClass.Trim.Contains("Intermodal") And Not tTransClass.Trim.Contains("Transit") And Not tTransClass.Trim.Contains("Rnd Trip") _
                                And Not tTransClass.Trim.Contains("LTL") And Not tTransClass.Trim.Contains("Port") And Not tTransClass.Trim.Contains("Sea") And Not tTransClass.Trim.Contains("LCL") And Not tTransClass.Trim.Contains("FCL") _
                                        And Not tTransClass.Trim.Contains("Rail") Then
                            If CstSiteRow.Address.Trim.Contains("Air") Or CstSiteRow.Address.Trim.Contains("Road") _
                                Or CstSiteRow.Address.Trim.Contains("Intermodal") Or CstSiteRow.Address.Trim.Contains("Transit") Or CstSiteRow.Address.Trim.Contains("Rnd Trip") _
                                    Or CstSiteRow.Address.Trim.Contains("LTL") Or CstSiteRow.Address.Trim.Contains("Port") Or CstSiteRow.Address.Trim.Contains("Sea") Or CstSiteRow.Address.Trim.Contains("LCL") Or CstSiteRow.Address.Trim.Contains("FCL") _
                                        Or CstSiteRow.Address.Trim.Contains("Rail") Then
                                tTransClass = CstSiteRow.Address.Trim
                            Else
                                tTransClass = "Road"
                            End If
                        End If

                        'X node Coordinates

                        lonx = CstSiteRow.Longitude.Substring(0)
                        ' Customer coordinates use the same times-60 scale as the site. A blank
                        ' value skips the assignment, so tx or ty keeps the value set for the
                        ' previous matched demand.
                        If Not String.IsNullOrWhiteSpace(lonx) Then tx = CDec(lonx) * 60

                        laty = CstSiteRow.Latitude.Substring(0)
                        If Not String.IsNullOrWhiteSpace(laty) Then ty = CDec(laty) * 60


                        'Find demand of each Customer Node
                        Dim tweight1 As Double = 0
                        ' CInt rounds the quantity text to a whole number, with halves going to
                        ' even, so "2.5" gives 2. Text that is not numeric makes the conversion
                        ' throw.
                        If Not String.IsNullOrWhiteSpace(tqty) Then tweight1 = CInt(tqty.Trim.Substring(0))

                        SvcCode = "Nothing"
                        SvcStd = "0"
                        tnotes = "0"

                        ' Pass one prices from the site itself, with offsets 0 and 0. The cost
                        ' comes back in CurrentCost, which is read on the next line. recno is the
                        ' site's row here, not the customer's. The transport argument is 0, as in
                        ' the other passes.
                        GetCost(UserID, n, recno, sRndTrip, SvcCode, tTransClass, NewSiteAllSvcCode, NewSiteCity, NewSiteState, NewSiteRegion, NewSiteZip, Latitude1, Longitude1, CstSiteRow.SiteName, CstSiteRow.City, CstSiteRow.State, CstSiteRow._Region, CstSiteRow.ZipCode, CstSiteRow.Latitude, CstSiteRow.Longitude, sStopType(0), sallNewSiteName(0), sallSvcCode(0), tnotes, index1, 0, 0, tqty, tProduct, gdemandCycle, stdNotes, stdZipCodeLoc, stdZipCodeLoc, 0, 0)

                        ' CLng rounds the running total after every addition, so each demand's
                        ' cost effectively counts to the nearest whole unit.
                        TotalCostDn = CLng(TotalCostDn + CurrentCost)

                        ' Sum of demand weights. It is the divisor for the centroid and the guard
                        ' against an empty result.
                        totalWt = totalWt + tweight1

                        ' Weighted coordinate for one demand. For example ty = 2520 with weight
                        ' 300 gives 756000.
                        yNodeYRND = CLng(ty * tweight1)

                        xNodeXRND = CLng(tx * tweight1)


                        ' The weighted sums over all matched demand; dividing them by totalWt
                        ' later gives the centroid.
                        txmin = txmin + xNodeXRND
                        tymin = tymin + yNodeYRND


                    End If

                End If

            Next
            'X_loop ends

        Next   'For each Customer Node ends


        ' With no matched weight the division is skipped, so the offsets stay 0 and pass two
        ' prices the site at its own position.
        If totalWt > 0 Then

            decTotalWt = CDec(totalWt)
            ' Centroid example: weights 100 and 300 at x = -5280 and -5240 give (-528000 -
            ' 1572000) / 400 = -5250.
            txmin = txmin / decTotalWt
            tymin = tymin / decTotalWt

            ' These centroid values are interim only. The last step of the function overwrites
            ' both outputs with the scaled offsets.
            newXOpt = CInt(txmin)
            newYOpt = CInt(tymin)

            ' Offset from the site to the centroid. For example, a site longitude of -87.6 gives
            ' ttxpt = -5256, and -5250 - (-5256) = 6.
            lXInc = CInt(txmin - ttxpt)
            lastdnX = CInt(lXInc)
            lYInc = CInt(tymin - ttypt)
            lastdnY = CInt(lYInc)

        End If

        ' Pass two prices the same matched demand with the site shifted by the centroid offsets.
        ' The selection logic has to stay identical to pass one so that the two totals compare the
        ' same demand.
        TotalCostRnd = 0
        cstRecno = 0
        For Each CstSiteRow As Database1DataSet.SiteLocationRow In Site_Data1.Rows  'For each Customer Node

            cstRecno += 1
            NewSiteAllSvcCode = "nothing"
            tqty = "0"
            tProduct = "0"


            'X_loop starts
            For n = 1 To testmaxPrdts     'For each product category
                NewSiteAllSvcCode = "nothing"

                If mproductID.Trim = "" Or (n = 1 And mproductID.Trim.Contains("A")) Or (n = 2 And mproductID.Trim.Contains("B")) _
                     Or (n = 3 And mproductID.Trim.Contains("C")) Or (n = 4 And mproductID.Trim.Contains("D")) Or (n = 5 And mproductID.Trim.Contains("E")) Then

                    If n = 0 And Not tNewSiteName1(cstRecno).Trim = "" And Not tNewSiteName1(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tNewSiteName1(cstRecno).Trim
                    If n = 1 And Not tNewSiteName1(cstRecno).Trim = "" And Not tNewSiteName1(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tNewSiteName1(cstRecno).Trim
                    If n = 2 And Not tnewSiteName2(cstRecno).Trim = "" And Not tnewSiteName2(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tnewSiteName2(cstRecno).Trim
                    If n = 3 And Not tnewSiteName3(cstRecno).Trim = "" And Not tnewSiteName3(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tnewSiteName3(cstRecno).Trim
                    If n = 4 And Not tnewSiteName4(cstRecno).Trim = "" And Not tnewSiteName4(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tnewSiteName4(cstRecno).Trim
                    If n = 5 And Not tnewSiteName5(cstRecno).Trim = "" And Not tnewSiteName5(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tnewSiteName5(cstRecno).Trim

                    If NewSiteAllSvcCode.Trim = NewSiteName.Trim Then

                        tTransClass = "Road"

                        If n = 0 Then
                            tqty = CstSiteRow.Notes
                            sStopType(0) = sStopType(1)
                            sallSvcCode(0) = sallSvcCode(1)
                            sallNewSiteName(0) = sallNewSiteName(1)

                        End If

                        If n = 1 Then
                            tqty = CstSiteRow.Quantity1
                            tProduct = CstSiteRow.Prdt1
                            tTrans = CstSiteRow.Trans1
                            sStopType(0) = sStopType(1)
                            sallSvcCode(0) = sallSvcCode(1)
                            sallNewSiteName(0) = sallNewSiteName(1)

                        End If

                        If n = 2 Then
                            tqty = CstSiteRow.Quantity2
                            tProduct = CstSiteRow.Prdt2
                            tTrans = CstSiteRow.Trans2
                            sStopType(0) = sStopType(2)
                            sallSvcCode(0) = sallSvcCode(2)
                            sallNewSiteName(0) = sallNewSiteName(2)

                        End If

                        If n = 3 Then
                            tqty = CstSiteRow.Quantity3
                            tProduct = CstSiteRow.Prdt3
                            tTrans = CstSiteRow.Trans3
                            sStopType(0) = sStopType(3)
                            sallSvcCode(0) = sallSvcCode(3)
                            sallNewSiteName(0) = sallNewSiteName(3)

                        End If

                        If n = 4 Then
                            tqty = CstSiteRow.Quantity4
                            tProduct = CstSiteRow.Prdt4
                            tTrans = CstSiteRow.Trans4
                            sStopType(0) = sStopType(4)
                            sallSvcCode(0) = sallSvcCode(4)
                            sallNewSiteName(0) = sallNewSiteName(4)

                        End If

                        If n = 5 Then
                            tqty = CstSiteRow.Quantity5
                            tProduct = CstSiteRow.Prdt5
                            tTrans = CstSiteRow.Trans5
                            sStopType(0) = sStopType(5)
                            sallSvcCode(0) = sallSvcCode(5)
                            sallNewSiteName(0) = sallNewSiteName(5)

                        End If


                        If n = 1 And Not CstSiteRow.NewSiteName1.Trim = "0" And Not CstSiteRow.NewSiteName1.Trim = "" And (CstSiteRow.NewSiteName1.Trim.Contains("Air") Or CstSiteRow.NewSiteName1.Trim.Contains("Road") _
                                                        Or CstSiteRow.NewSiteName1.Trim.Contains("Intermodal") Or CstSiteRow.NewSiteName1.Trim.Contains("Transit") Or CstSiteRow.NewSiteName1.Trim.Contains("Rnd Trip") _
                                                        Or CstSiteRow.NewSiteName1.Trim.Contains("LTL") Or CstSiteRow.NewSiteName1.Trim.Contains("Port") Or CstSiteRow.NewSiteName1.Trim.Contains("Sea") Or CstSiteRow.NewSiteName1.Trim.Contains("LCL") Or CstSiteRow.NewSiteName1.Trim.Contains("FCL") _
                                                        Or CstSiteRow.NewSiteName1.Trim.Contains("Rail")) Then
                            tTransClass = CstSiteRow.NewSiteName1
                        End If


                        If n = 2 And Not CstSiteRow.NewSiteName2.Trim = "0" And Not CstSiteRow.NewSiteName2.Trim = "" And (CstSiteRow.NewSiteName2.Trim.Contains("Air") Or CstSiteRow.NewSiteName2.Trim.Contains("Road") _
                                         Or CstSiteRow.NewSiteName2.Trim.Contains("Intermodal") Or CstSiteRow.NewSiteName2.Trim.Contains("Transit") Or CstSiteRow.NewSiteName2.Trim.Contains("Rnd Trip") _
                                         Or CstSiteRow.NewSiteName2.Trim.Contains("LTL") Or CstSiteRow.NewSiteName2.Trim.Contains("Port") Or CstSiteRow.NewSiteName2.Trim.Contains("Sea") Or CstSiteRow.NewSiteName2.Trim.Contains("LCL") Or CstSiteRow.NewSiteName2.Trim.Contains("FCL") _
                                         Or CstSiteRow.NewSiteName2.Trim.Contains("Rail")) Then
                            tTransClass = CstSiteRow.NewSiteName2
                        End If

                        If n = 3 And Not CstSiteRow.NewSiteName3.Trim = "0" And Not CstSiteRow.NewSiteName3.Trim = "" And (CstSiteRow.NewSiteName3.Trim.Contains("Air") Or CstSiteRow.NewSiteName3.Trim.Contains("Road") _
                                         Or CstSiteRow.NewSiteName3.Trim.Contains("Intermodal") Or CstSiteRow.NewSiteName3.Trim.Contains("Transit") Or CstSiteRow.NewSiteName3.Trim.Contains("Rnd Trip") _
                                         Or CstSiteRow.NewSiteName3.Trim.Contains("LTL") Or CstSiteRow.NewSiteName3.Trim.Contains("Port") Or CstSiteRow.NewSiteName3.Trim.Contains("Sea") Or CstSiteRow.NewSiteName3.Trim.Contains("LCL") Or CstSiteRow.NewSiteName3.Trim.Contains("FCL") _
                                         Or CstSiteRow.NewSiteName3.Trim.Contains("Rail")) Then
                            tTransClass = CstSiteRow.NewSiteName3
                        End If

                        If n = 4 And Not CstSiteRow.NewSiteName4.Trim = "0" And Not CstSiteRow.NewSiteName4.Trim = "" And (CstSiteRow.NewSiteName4.Trim.Contains("Air") Or CstSiteRow.NewSiteName4.Trim.Contains("Road") _
                                         Or CstSiteRow.NewSiteName4.Trim.Contains("Intermodal") Or CstSiteRow.NewSiteName4.Trim.Contains("Transit") Or CstSiteRow.NewSiteName4.Trim.Contains("Rnd Trip") _
                                         Or CstSiteRow.NewSiteName4.Trim.Contains("LTL") Or CstSiteRow.NewSiteName4.Trim.Contains("Port") Or CstSiteRow.NewSiteName4.Trim.Contains("Sea") Or CstSiteRow.NewSiteName4.Trim.Contains("LCL") Or CstSiteRow.NewSiteName4.Trim.Contains("FCL") _
                                         Or CstSiteRow.NewSiteName4.Trim.Contains("Rail")) Then
                            tTransClass = CstSiteRow.NewSiteName4
                        End If

                        If n = 5 And Not CstSiteRow.NewSiteName5.Trim = "0" And Not CstSiteRow.NewSiteName5.Trim = "" And (CstSiteRow.NewSiteName5.Trim.Contains("Air") Or CstSiteRow.NewSiteName5.Trim.Contains("Road") _
                                         Or CstSiteRow.NewSiteName5.Trim.Contains("Intermodal") Or CstSiteRow.NewSiteName5.Trim.Contains("Transit") Or CstSiteRow.NewSiteName5.Trim.Contains("Rnd Trip") _
                                         Or CstSiteRow.NewSiteName5.Trim.Contains("LTL") Or CstSiteRow.NewSiteName5.Trim.Contains("Port") Or CstSiteRow.NewSiteName5.Trim.Contains("Sea") Or CstSiteRow.NewSiteName5.Trim.Contains("LCL") Or CstSiteRow.NewSiteName5.Trim.Contains("FCL") _
                                         Or CstSiteRow.NewSiteName5.Trim.Contains("Rail")) Then
                            tTransClass = CstSiteRow.NewSiteName5
                        End If

                        If Not tTransClass.Trim.Contains("Air") And Not tTransClass.Trim.Contains("Road") _
                            And Not tTransClass.Trim.Contains("Intermodal") And Not tTransClass.Trim.Contains("Transit") And Not tTransClass.Trim.Contains("Rnd Trip") _
                                And Not tTransClass.Trim.Contains("LTL") And Not tTransClass.Trim.Contains("Port") And Not tTransClass.Trim.Contains("Sea") And Not tTransClass.Trim.Contains("LCL") And Not tTransClass.Trim.Contains("FCL") _
                                        And Not tTransClass.Trim.Contains("Rail") Then
                            If CstSiteRow.Address.Trim.Contains("Air") Or CstSiteRow.Address.Trim.Contains("Road") _
                                Or CstSiteRow.Address.Trim.Contains("Intermodal") Or CstSiteRow.Address.Trim.Contains("Transit") Or CstSiteRow.Address.Trim.Contains("Rnd Trip") _
                                    Or CstSiteRow.Address.Trim.Contains("LTL") Or CstSiteRow.Address.Trim.Contains("Port") Or CstSiteRow.Address.Trim.Contains("Sea") Or CstSiteRow.Address.Trim.Contains("LCL") Or CstSiteRow.Address.Trim.Contains("FCL") _
                                        Or CstSiteRow.Address.Trim.Contains("Rail") Then
                                tTransClass = CstSiteRow.Address.Trim
                            Else
                                tTransClass = "Road"
                            End If
                        End If


                        ' For a site with category 32 or above, slot 0 and stdNotes are forced
                        ' back to "0" before pricing. stdNotes then stays "0" for the rest of the
                        ' call.
                        If index1 >= 32 Then
                            sStopType(0) = "0"
                            sallSvcCode(0) = "0"
                            sallNewSiteName(0) = "0"
                            stdNotes = "0"
                        End If

                        'Find demand of each Customer Node

                        SvcCode = "Nothing"
                        SvcStd = "0"
                        tnotes = "0"

                        ' The last two arguments carry the centroid offsets, so this total
                        ' reflects the site moved to the centroid.
                        GetCost(UserID, n, recno, sRndTrip, SvcCode, tTransClass, NewSiteAllSvcCode, NewSiteCity, NewSiteState, NewSiteRegion, NewSiteZip, Latitude1, Longitude1, CstSiteRow.SiteName, CstSiteRow.City, CstSiteRow.State, CstSiteRow._Region, CstSiteRow.ZipCode, CstSiteRow.Latitude, CstSiteRow.Longitude, sStopType(0), sallNewSiteName(0), sallSvcCode(0), tnotes, index1, 0, 0, tqty, tProduct, gdemandCycle, stdNotes, stdZipCodeLoc, stdZipCodeLoc, lXInc, lYInc)

                        ' Running total for the centroid position, rounded after each addition in
                        ' the same way as pass one.
                        TotalCostRnd = CLng(TotalCostRnd + CurrentCost)

                    End If
                End If

            Next
            'X_loop ends

        Next   'For each Customer Node ends


        ' A centroid total above the unmoved total, or below zero, is rejected. In that case the
        ' offsets return to zero after the search radius has been taken from them.
        If TotalCostRnd > TotalCostDn Or TotalCostRnd < 0 Then
            'no Optimum
            lngtotalCostRnd = TotalCostRnd

            ' In both branches the search baseline is the unmoved cost, so a search candidate has
            ' to beat the site's own position rather than the centroid.
            TotalCostRnd = TotalCostDn
            ' The search radius is the length of the centroid offset; for example offsets 6 and 8
            ' give a radius of 10. A radius of 0 makes every candidate offset 0.
            lr1 = CLng(Math.Sqrt(lXInc * lXInc + lYInc * lYInc))

            ' These zero offsets are the result if the search does not run or finds nothing
            ' cheaper.
            lXInc = 0
            lYInc = 0
        Else
            ' The accepted centroid offsets stay in lXInc and lYInc unless a search candidate
            ' replaces them.
            lngtotalCostRnd = TotalCostRnd

            TotalCostRnd = TotalCostDn
            lr1 = CLng(Math.Sqrt(lXInc * lXInc + lYInc * lYInc))
        End If

        'Here we conduct the loop to do the move around the region assuming that the
        'standard user can only reach this area.
        If b100pt Or (lngtotalCostRnd > TotalCostDn Or lngtotalCostRnd < 0) Then
            ' The four values of J give four lines through the site: the x axis, the y axis and
            ' the two diagonals.
            For J = 1 To 4

                ' Steps -4 to 4 in quarters of the radius cover both directions along each line,
                ' giving 8 candidates per line and 32 in all.
                For idxIncr = -4 To 4

                    ' Step 0 is skipped because it is the unmoved point, which TotalCostDn already
                    ' prices.
                    If idxIncr <> 0 Then
                        If J = 1 Then
                            ' The step uses CInt, which rounds halves to even. For radius 10 and
                            ' step 1, CInt(2.5) = 2, so Xincr = -2; step 4 gives -10.
                            Xincr = -1 * CInt(lr1 * idxIncr / 4)
                            Yincr = 0
                        ElseIf J = 2 Then
                            Yincr = CInt(lr1 * idxIncr / 4)
                            Xincr = 0
                        ElseIf J = 3 Then
                            Xincr = -1 * CInt(lr1 * idxIncr / 4)
                            Yincr = CInt(lr1 * idxIncr / 4)
                        ElseIf J = 4 Then
                            Yincr = -1 * CInt(lr1 * idxIncr / 4)
                            Xincr = -1 * CInt(lr1 * idxIncr / 4)
                        End If
                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        'Here we find the minimum cost associated with the Revised Optimum Point for the new site.
                        TotCurrentCost = 0
                        ' Each candidate repeats the full pass over every customer row and
                        ' product, using the same matching rules as the two passes above.
                        cstRecno = 0

                        For Each CstSiteRow As Database1DataSet.SiteLocationRow In Site_Data1.Rows  'For each Customer Node

                            cstRecno += 1
                            NewSiteAllSvcCode = "nothing"
                            tqty = "0"
                            tProduct = "0"
                            tTrans = "0"

                            'X_loop starts
                            For n = 1 To testmaxPrdts     'For each product category
                                NewSiteAllSvcCode = "nothing"

                                If mproductID.Trim = "" Or (n = 1 And mproductID.Trim.Contains("A")) Or (n = 2 And mproductID.Trim.Contains("B")) _
                                     Or (n = 3 And mproductID.Trim.Contains("C")) Or (n = 4 And mproductID.Trim.Contains("D")) Or (n = 5 And mproductID.Trim.Contains("E")) Then

                                    If n = 0 And Not tNewSiteName1(cstRecno).Trim = "" And Not tNewSiteName1(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tNewSiteName1(cstRecno).Trim
                                    If n = 1 And Not tNewSiteName1(cstRecno).Trim = "" And Not tNewSiteName1(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tNewSiteName1(cstRecno).Trim
                                    If n = 2 And Not tnewSiteName2(cstRecno).Trim = "" And Not tnewSiteName2(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tnewSiteName2(cstRecno).Trim
                                    If n = 3 And Not tnewSiteName3(cstRecno).Trim = "" And Not tnewSiteName3(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tnewSiteName3(cstRecno).Trim
                                    If n = 4 And Not tnewSiteName4(cstRecno).Trim = "" And Not tnewSiteName4(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tnewSiteName4(cstRecno).Trim
                                    If n = 5 And Not tnewSiteName5(cstRecno).Trim = "" And Not tnewSiteName5(cstRecno).Trim = "0" Then NewSiteAllSvcCode = tnewSiteName5(cstRecno).Trim

                                    If NewSiteAllSvcCode.Trim = NewSiteName.Trim Then

                                        tTransClass = "Road"

                                        If n = 0 Then
                                            tqty = CstSiteRow.Notes
                                            sStopType(0) = sStopType(1)
                                            sallSvcCode(0) = sallSvcCode(1)
                                            sallNewSiteName(0) = sallNewSiteName(1)

                                        End If

                                        If n = 1 Then
                                            tqty = CstSiteRow.Quantity1
                                            tProduct = CstSiteRow.Prdt1
                                            tTrans = CstSiteRow.Trans1
                                            sStopType(0) = sStopType(1)
                                            sallSvcCode(0) = sallSvcCode(1)
                                            sallNewSiteName(0) = sallNewSiteName(1)

                                        End If

                                        If n = 2 Then
                                            tqty = CstSiteRow.Quantity2
                                            tProduct = CstSiteRow.Prdt2
                                            tTrans = CstSiteRow.Trans2
                                            sStopType(0) = sStopType(2)
                                            sallSvcCode(0) = sallSvcCode(2)
                                            sallNewSiteName(0) = sallNewSiteName(2)

                                        End If

                                        If n = 3 Then
                                            tqty = CstSiteRow.Quantity3
                                            tProduct = CstSiteRow.Prdt3
                                            tTrans = CstSiteRow.Trans3
                                            sStopType(0) = sStopType(3)
                                            sallSvcCode(0) = sallSvcCode(3)
                                            sallNewSiteName(0) = sallNewSiteName(3)


                                        End If

                                        If n = 4 Then
                                            tqty = CstSiteRow.Quantity4
                                            tProduct = CstSiteRow.Prdt4
                                            tTrans = CstSiteRow.Trans4
                                            sStopType(0) = sStopType(4)
                                            sallSvcCode(0) = sallSvcCode(4)
                                            sallNewSiteName(0) = sallNewSiteName(4)


                                        End If

                                        If n = 5 Then
                                            tqty = CstSiteRow.Quantity5
                                            tProduct = CstSiteRow.Prdt5
                                            tTrans = CstSiteRow.Trans5
                                            sStopType(0) = sStopType(5)
                                            sallSvcCode(0) = sallSvcCode(5)
                                            sallNewSiteName(0) = sallNewSiteName(5)

                                        End If


                                        If n = 1 And Not CstSiteRow.NewSiteName1.Trim = "0" And Not CstSiteRow.NewSiteName1.Trim = "" And (CstSiteRow.NewSiteName1.Trim.Contains("Air") Or CstSiteRow.NewSiteName1.Trim.Contains("Road") _
                                                        Or CstSiteRow.NewSiteName1.Trim.Contains("Intermodal") Or CstSiteRow.NewSiteName1.Trim.Contains("Transit") Or CstSiteRow.NewSiteName1.Trim.Contains("Rnd Trip") _
                                                        Or CstSiteRow.NewSiteName1.Trim.Contains("LTL") Or CstSiteRow.NewSiteName1.Trim.Contains("Port") Or CstSiteRow.NewSiteName1.Trim.Contains("Sea") Or CstSiteRow.NewSiteName1.Trim.Contains("LCL") Or CstSiteRow.NewSiteName1.Trim.Contains("FCL") _
                                                        Or CstSiteRow.NewSiteName1.Trim.Contains("Rail")) Then
                                            tTransClass = CstSiteRow.NewSiteName1
                                        End If


                                        If n = 2 And Not CstSiteRow.NewSiteName2.Trim = "0" And Not CstSiteRow.NewSiteName2.Trim = "" And (CstSiteRow.NewSiteName2.Trim.Contains("Air") Or CstSiteRow.NewSiteName2.Trim.Contains("Road") _
                                                         Or CstSiteRow.NewSiteName2.Trim.Contains("Intermodal") Or CstSiteRow.NewSiteName2.Trim.Contains("Transit") Or CstSiteRow.NewSiteName2.Trim.Contains("Rnd Trip") _
                                                         Or CstSiteRow.NewSiteName2.Trim.Contains("LTL") Or CstSiteRow.NewSiteName2.Trim.Contains("Port") Or CstSiteRow.NewSiteName2.Trim.Contains("Sea") Or CstSiteRow.NewSiteName2.Trim.Contains("LCL") Or CstSiteRow.NewSiteName2.Trim.Contains("FCL") _
                                                         Or CstSiteRow.NewSiteName2.Trim.Contains("Rail")) Then
                                            tTransClass = CstSiteRow.NewSiteName2
                                        End If

                                        If n = 3 And Not CstSiteRow.NewSiteName3.Trim = "0" And Not CstSiteRow.NewSiteName3.Trim = "" And (CstSiteRow.NewSiteName3.Trim.Contains("Air") Or CstSiteRow.NewSiteName3.Trim.Contains("Road") _
                                                         Or CstSiteRow.NewSiteName3.Trim.Contains("Intermodal") Or CstSiteRow.NewSiteName3.Trim.Contains("Transit") Or CstSiteRow.NewSiteName3.Trim.Contains("Rnd Trip") _
                                                         Or CstSiteRow.NewSiteName3.Trim.Contains("LTL") Or CstSiteRow.NewSiteName3.Trim.Contains("Port") Or CstSiteRow.NewSiteName3.Trim.Contains("Sea") Or CstSiteRow.NewSiteName3.Trim.Contains("LCL") Or CstSiteRow.NewSiteName3.Trim.Contains("FCL") _
                                                         Or CstSiteRow.NewSiteName3.Trim.Contains("Rail")) Then
                                            tTransClass = CstSiteRow.NewSiteName3
                                        End If

                                        If n = 4 And Not CstSiteRow.NewSiteName4.Trim = "0" And Not CstSiteRow.NewSiteName4.Trim = "" And (CstSiteRow.NewSiteName4.Trim.Contains("Air") Or CstSiteRow.NewSiteName4.Trim.Contains("Road") _
                                                         Or CstSiteRow.NewSiteName4.Trim.Contains("Intermodal") Or CstSiteRow.NewSiteName4.Trim.Contains("Transit") Or CstSiteRow.NewSiteName4.Trim.Contains("Rnd Trip") _
                                                         Or CstSiteRow.NewSiteName4.Trim.Contains("LTL") Or CstSiteRow.NewSiteName4.Trim.Contains("Port") Or CstSiteRow.NewSiteName4.Trim.Contains("Sea") Or CstSiteRow.NewSiteName4.Trim.Contains("LCL") Or CstSiteRow.NewSiteName4.Trim.Contains("FCL") _
                                                         Or CstSiteRow.NewSiteName4.Trim.Contains("Rail")) Then
                                            tTransClass = CstSiteRow.NewSiteName4
                                        End If

                                        If n = 5 And Not CstSiteRow.NewSiteName5.Trim = "0" And Not CstSiteRow.NewSiteName5.Trim = "" And (CstSiteRow.NewSiteName5.Trim.Contains("Air") Or CstSiteRow.NewSiteName5.Trim.Contains("Road") _
                                                         Or CstSiteRow.NewSiteName5.Trim.Contains("Intermodal") Or CstSiteRow.NewSiteName5.Trim.Contains("Transit") Or CstSiteRow.NewSiteName5.Trim.Contains("Rnd Trip") _
                                                         Or CstSiteRow.NewSiteName5.Trim.Contains("LTL") Or CstSiteRow.NewSiteName5.Trim.Contains("Port") Or CstSiteRow.NewSiteName5.Trim.Contains("Sea") Or CstSiteRow.NewSiteName5.Trim.Contains("LCL") Or CstSiteRow.NewSiteName5.Trim.Contains("FCL") _
                                                         Or CstSiteRow.NewSiteName5.Trim.Contains("Rail")) Then
                                            tTransClass = CstSiteRow.NewSiteName5
                                        End If

                                        If Not tTransClass.Trim.Contains("Air") And Not tTransClass.Trim.Contains("Road") _
                                            And Not tTransClass.Trim.Contains("Intermodal") And Not tTransClass.Trim.Contains("Transit") And Not tTransClass.Trim.Contains("Rnd Trip") _
                                                And Not tTransClass.Trim.Contains("LTL") And Not tTransClass.Trim.Contains("Port") And Not tTransClass.Trim.Contains("Sea") And Not tTransClass.Trim.Contains("LCL") And Not tTransClass.Trim.Contains("FCL") _
                                                        And Not tTransClass.Trim.Contains("Rail") Then
                                            If CstSiteRow.Address.Trim.Contains("Air") Or CstSiteRow.Address.Trim.Contains("Road") _
                                                Or CstSiteRow.Address.Trim.Contains("Intermodal") Or CstSiteRow.Address.Trim.Contains("Transit") Or CstSiteRow.Address.Trim.Contains("Rnd Trip") _
                                                    Or CstSiteRow.Address.Trim.Contains("LTL") Or CstSiteRow.Address.Trim.Contains("Port") Or CstSiteRow.Address.Trim.Contains("Sea") Or CstSiteRow.Address.Trim.Contains("LCL") Or CstSiteRow.Address.Trim.Contains("FCL") _
                                                        Or CstSiteRow.Address.Trim.Contains("Rail") Then
                                                tTransClass = CstSiteRow.Address.Trim
                                            Else
                                                tTransClass = "Road"
                                            End If
                                        End If


                                        If index1 >= 32 Then
                                            sStopType(0) = "0"
                                            sallSvcCode(0) = "0"
                                            sallNewSiteName(0) = "0"
                                            stdNotes = "0"
                                        End If

                                        'Find demand of each Customer Node

                                        SvcCode = "Nothing"
                                        SvcStd = "0"
                                        tnotes = "0"

                                        ' The candidate's offsets go in the last two arguments, in
                                        ' place of the centroid offsets.
                                        GetCost(UserID, n, recno, sRndTrip, SvcCode, tTransClass, NewSiteAllSvcCode, NewSiteCity, NewSiteState, NewSiteRegion, NewSiteZip, Latitude1, Longitude1, CstSiteRow.SiteName, CstSiteRow.City, CstSiteRow.State, CstSiteRow._Region, CstSiteRow.ZipCode, CstSiteRow.Latitude, CstSiteRow.Longitude, sStopType(0), sallNewSiteName(0), sallSvcCode(0), tnotes, index1, 0, 0, tqty, tProduct, gdemandCycle, stdNotes, stdZipCodeLoc, stdZipCodeLoc, Xincr, Yincr)

                                        ' Total for this candidate, rounded after each addition
                                        ' like the earlier passes.
                                        TotCurrentCost = CLng(TotCurrentCost + CurrentCost)

                                    End If
                                End If

                            Next
                            'X_loop ends

                        Next   'For each Customer Node ends

                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        If TotCurrentCost < TotalCostRnd Then
                            ' Only a strictly lower total replaces the best, so on a tie the
                            ' earlier candidate is kept. Each later candidate must beat the best
                            ' found so far.
                            TotalCostRnd = TotCurrentCost
                            lXInc = Xincr
                            lYInc = Yincr

                            'Here we pick up the incremental point that forms the new optimum cost point
                            'with respect to distance and cost.
                        End If
                    End If

                Next

            Next
        End If


        ' The outputs are the chosen offsets scaled by 1.15, not absolute coordinates. For example
        ' offsets 6 and -2 give 6.9 and -2.3.
        newXOpt = CDec(lXInc * 1.15)
        newYOpt = CDec(lYInc * 1.15)


        ' The adapter and the table reference are released before return, so nothing filled in
        ' this call survives it.
        If MySiteLocationTableAdapter1 IsNot Nothing Then
            MySiteLocationTableAdapter1.Dispose()
            MySiteLocationTableAdapter1.Connection.Close()
            MySiteLocationTableAdapter1 = Nothing
            Site_Data1 = Nothing


        End If
        ' Every path that reaches this point returns 1, so callers get the result only from
        ' newXOpt and newYOpt.
        Return 1

    End Function


#End Region

End Module
