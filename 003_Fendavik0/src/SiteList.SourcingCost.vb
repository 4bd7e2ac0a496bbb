' Prices sending a product quantity from a source site to a destination, either directly or
' through an intermediate link site, and packs the resulting costs, distances and service
' standards into a string array. For each leg it may look up lane rates through GetRates, guarded
' by a marker digit kept in the shared CWSavings matrix so that a pair already marked for this
' product is skipped. The rate label returned in Tfixed then chooses InboundTransCost or LTLCost,
' with the distance taken from the lookup or from Distance. Product cost, transit time from
' ModeSpeed and optional CostDiagnostic output follow. The method reads and writes class-level
' state such as strGet, SvcStd, ActualDistance, speed, intdummy, intdemandcycle, mTLFleetOn and
' totalSkippedCount, so overlapping calls would interfere with each other.
Partial Public Class SiteList
    Inherits UserControl

    ''' <summary>
    ''' Returns a 15-slot array whose slots 1 to 14 hold, in order: source cost, link cost, source
    ''' distance, link distance, link product cost, source product cost, total cost, total distance,
    ''' source service standard, link service standard, service customer count, link position,
    ''' supply-chain link position and link flag; slot 0 is never set. The c-prefixed cost, distance
    ''' and service parameters are ByVal working values, so only cSourceTransFactor, being ByRef,
    ''' carries a change back to the caller. The leg runs Source to Opt when SourcingOption contains
    ''' "Direct", otherwise Source to Link and then Link to Opt.
    ''' </summary>
    Private Function SourcingCost(ByVal SourcingOption As String, ByVal Prdts As Int32, ByVal SimOrOpt As String, ByVal SourcePosition As Integer, ByVal OptPosition As Integer, ByVal cSourceQuantity As Double, ByVal cSourcePrdt As Double, ByVal cSourceCount As Double, _
                               ByVal cSourceTransRate As String, ByVal cSourceTransFixed As String, ByRef cSourceTransFactor As String, ByVal cSourcePrdtRate As String, ByVal cSourceTariffRate As String, _
                               ByVal cLinkTransRate As String, ByVal cLinkTransFixed As String, ByVal cLinkTransFactor As String, ByVal cLinkPrdtRate As String, ByVal SourceSiteName As String, ByVal SourceRegion As String, _
                               ByVal SourceLatitude As String, ByVal SourceLongitude As String, ByVal SourceCity As String, ByVal SourceState As String, ByVal SourceZipCode As String, ByVal SourceLSZipLocID As Int32, ByVal SourceNewSiteName As String, ByVal SourceSiteCategories As Integer, _
                               ByVal LinkSiteName As String, ByVal LinkRegion As String, ByVal LinkLatitude As String, ByVal LinkLongitude As String, ByVal LinkLSZipLocID As Int32, ByVal LinkCity As String, ByVal LinkState As String, ByVal LinkZipCode As String, ByVal LinkNewSiteName As String, ByVal LinkSiteCategories As Integer, ByVal OptSiteName As String, ByVal OptRegion As String, _
                               ByVal OptLatitude As String, ByVal OptLongitude As String, ByVal OptCity As String, ByVal OptState As String, ByVal OptZipCode As String, ByVal OptNewSiteName As String, _
                               ByVal cSourceCost As Double, ByVal cLinkCost As Double, ByVal cSourceDistance As Decimal, ByVal cLinkDistance As Decimal, ByVal cLinkPrdtCost As Double, ByVal cSourcePrdtCost As Double, ByVal cCost As Double, ByVal cDistance As Decimal, ByVal cSvcStd As Double, ByVal cLinkSvcStd As Double, ByVal cSvcCustomers As Double, ByVal cLinkPosition As Integer, ByVal cSCLinkPosition As Integer, ByVal cSCLink As Integer) As String()

        ' Local copies of the location IDs; setting one to -1 marks that leg's rate lookup as
        ' skipped without touching the parameters, and the copy is what GetRates receives.
        Dim SourceLSZipLocID1, LinkLSZipLocID1 As Int32
        ' Tfixed holds the rate label that decides which cost formula runs; LSTransMode1 is the
        ' mode string passed through to the cost routines.
        Dim LSTransMode1, Tfixed As String
        Dim rTransFix, rTransRate As String
        Dim TransFixValue, TransRateValue As Decimal
        Dim dSourceTransFactor As String
        Dim link1SvcStd, SvcStd1 As Double
        ' Slots 0 to 14 exist; only 1 to 14 are filled before any return.
        Dim strOptGet As String() = New String(14) {}
        ' Product rates from GetRates slots 13 and 14; they stay "0" when no lookup runs and are
        ' only handed on to CostDiagnostic.
        Dim PrdtRate1, PrdtRate2 As String
        PrdtRate1 = "0"
        PrdtRate2 = "0"
        ' Positions past lastCustomer are shifted down by lastCustomer - firstCustomer before
        ' indexing CWSavings; with firstCustomer 1, lastCustomer 50 and position 60 the index used
        ' is 11.
        Dim V_Source, V_CustomerSource As Integer

        ' Reset before the zero-quantity test, so even the early return reports 0 in slot 10.
        cLinkSvcStd = 0
        SourceLSZipLocID1 = SourceLSZipLocID
        LinkLSZipLocID1 = LinkLSZipLocID
        V_Source = 0
        V_CustomerSource = 0

        ' A zero quantity returns at once with both leg costs zeroed and every other slot echoing
        ' the caller's value, cCost included, so no rate lookup, CWSavings update or diagnostic
        ' happens.
        If cSourceQuantity = 0 Then
            rTransRate = "0"
            rTransFix = "0"
            LSTransMode1 = "0"
            cSourceCost = 0
            cLinkCost = 0
            strOptGet(1) = cSourceCost.ToString
            strOptGet(2) = cLinkCost.ToString
            strOptGet(3) = cSourceDistance.ToString
            strOptGet(4) = cLinkDistance.ToString
            strOptGet(5) = cLinkPrdtCost.ToString
            strOptGet(6) = cSourcePrdtCost.ToString
            strOptGet(7) = cCost.ToString
            strOptGet(8) = cDistance.ToString
            strOptGet(9) = cSvcStd.ToString
            strOptGet(10) = cLinkSvcStd.ToString
            strOptGet(11) = cSvcCustomers.ToString
            strOptGet(12) = cLinkPosition.ToString
            strOptGet(13) = cSCLinkPosition.ToString
            strOptGet(14) = cSCLink.ToString
            Return strOptGet
        Else
            ' Publishes the option to the SourcingOption_est field before the rate and cost calls
            ' below.
            SourcingOption_est = SourcingOption
            ' Blank caller rates become "0" so the CDec conversions in the lookup test below do
            ' not fail on an empty string.
            If String.IsNullOrEmpty(cSourceTransFixed) Then
                cSourceTransFixed = "0"
            End If
            If String.IsNullOrEmpty(cSourceTransRate) Then
                cSourceTransRate = "0"
            End If
            If cSourceTransFixed = "" Then cSourceTransFixed = "0"
            If cSourceTransRate = "" Then cSourceTransRate = "0"
            ' Per-call reset: Tfixed "Nothing" means no rate label, which routes the cost to the
            ' final Else branch unless a lookup replaces it.
            Tfixed = "Nothing"
            ActualDistance = Nothing
            dSourceTransFactor = "0"
            SvcStd1 = 0
            link1SvcStd = 0
            SvcStd = "0"
            LSTransMode1 = "0"

            ' A lane lookup is tried only when the source has a positive location ID and either
            ' RateMatch is positive or, with RateMatch 0, the caller supplied both rates as zero.
            ' VB's And and Or evaluate every operand, so both rate strings must convert to Decimal
            ' even when RateMatch is positive.
            If SourceLSZipLocID > 0 And (RateMatch > 0 Or (RateMatch = 0 And CDec(cSourceTransRate) = 0 And CDec(cSourceTransFixed) = 0)) Then
                rTransRate = "0"
                rTransFix = "0"
                LSTransMode1 = "0"
                ' The "Direct" test picks the leg being priced, Source to Opt or Source to the
                ' link at cSCLinkPosition; every later "Direct" check repeats the same choice.
                If SourcingOption.Contains("Direct") Then
                    ' Distance computed up front and handed to GetRates; it is replaced by
                    ' GetRates' slot 7 when the lookup runs.
                    ActualDistance = CDec(Distance(0, 0, OptLatitude, OptLongitude, SourceLatitude, SourceLongitude, SourceSiteName, SourceCity, SourceState, SourceZipCode, OptCity, OptState, OptZipCode, OptSiteName, SourcePosition, OptPosition))

                    ' Solutions 7 and 8 never read or write the CWSavings marker, so their lookups
                    ' are never skipped or counted.
                    If mCurrentSolutionID <> 7 And mCurrentSolutionID <> 8 Then
                        If SourcePosition > lastCustomer Then V_Source = lastCustomer - firstCustomer Else V_Source = 0
                        If OptPosition > lastCustomer Then V_CustomerSource = lastCustomer - firstCustomer Else V_CustomerSource = 0
                        ' Both adjusted indices must lie in 1 to intmaxArraySize; otherwise the
                        ' marker is not consulted.
                        If SourcePosition - V_Source > 0 And SourcePosition - V_Source <= intmaxArraySize And OptPosition - V_CustomerSource > 0 And OptPosition - V_CustomerSource <= intmaxArraySize Then
                            If CWSavings(SourcePosition - V_Source, OptPosition - V_CustomerSource) <> 0 Then
                                ' Reads the marker digit for this product as the fractional part
                                ' of cell / 10^Prdts, times 10. With Prdts = 2 and a cell of 1220:
                                ' 1220 / 100 = 12.2, fraction 0.2, times 10 gives 2, which equals
                                ' Prdts, so the lookup is skipped and totalSkippedCount grows by
                                ' one.
                                intdummy = (((CDec(CWSavings(SourcePosition - V_Source, OptPosition - V_CustomerSource) / (10 ^ Prdts)) - Int(CWSavings(SourcePosition - V_Source, OptPosition - V_CustomerSource) / (10 ^ Prdts))) * 10))
                                If intdummy = Prdts Then SourceLSZipLocID1 = -1 : totalSkippedCount += 1
                            End If
                        End If
                    End If
                Else
                    ' Link variant: distance from the source to the supply-chain link site, with
                    ' cSCLinkPosition as the CWSavings column.
                    ActualDistance = CDec(Distance(0, 0, LinkLatitude, LinkLongitude, SourceLatitude, SourceLongitude, SourceSiteName, SourceCity, SourceState, SourceZipCode, LinkCity, LinkState, LinkZipCode, LinkSiteName, SourcePosition, cSCLinkPosition))

                    If mCurrentSolutionID <> 7 And mCurrentSolutionID <> 8 Then
                        If SourcePosition > lastCustomer Then V_Source = lastCustomer - firstCustomer Else V_Source = 0
                        If cSCLinkPosition > lastCustomer Then V_CustomerSource = lastCustomer - firstCustomer Else V_CustomerSource = 0
                        If SourcePosition - V_Source > 0 And SourcePosition - V_Source <= intmaxArraySize And cSCLinkPosition - V_CustomerSource > 0 And cSCLinkPosition - V_CustomerSource <= intmaxArraySize Then
                            If CWSavings(SourcePosition - V_Source, cSCLinkPosition - V_CustomerSource) <> 0 Then
                                intdummy = (((CDec(CWSavings(SourcePosition - V_Source, cSCLinkPosition - V_CustomerSource) / (10 ^ Prdts)) - Int(CWSavings(SourcePosition - V_Source, cSCLinkPosition - V_CustomerSource) / (10 ^ Prdts))) * 10))
                                If intdummy = Prdts Then SourceLSZipLocID1 = -1 : totalSkippedCount += 1
                            End If
                        End If
                    End If
                End If
                ' A skipped lookup zeroes every rate output, including strGet(0) and
                ' ActualDistance, so the rate test below sets Tfixed to "Nothing", the final cost
                ' branch uses the caller's own rates, and the distance is recomputed with
                ' Distance.
                If SourceLSZipLocID1 = -1 Then
                    strGet(0) = "0"
                    rTransRate = "0"
                    rTransFix = "0"
                    dSourceTransFactor = "0"
                    SvcStd = "0"
                    LSTransMode1 = "0"
                    Tfixed = "0"
                    ActualDistance = CLng("0")
                Else
                    ' The product's intdemandcycle entry is held at 0 only while GetRates runs and
                    ' is put back afterwards, so code after this call sees the original value.
                    Dim tempDemandCycle As Integer = intdemandcycle(Prdts)
                    intdemandcycle(Prdts) = 0
                    ' A numeric caller factor that is positive is passed to GetRates and kept
                    ' unless the returned label lacks "LTL" and slot 3 is neither blank nor "0"; a
                    ' zero or negative one is always replaced by slot 3.
                    If IsNumeric(cSourceTransFactor) Then
                        dSourceTransFactor = cSourceTransFactor
                        If CDec(dSourceTransFactor) > 0 Then
                            ' strGet is not declared in this method, so it persists between calls;
                            ' its slot 0 is read again by the CWSavings update below.
                            strGet = GetRates(Prdts, SourceSiteCategories, cSourceQuantity, SourceSiteName, SourceRegion, LinkSiteName, LinkRegion, SourceCity.Trim & " " & SourceState.Trim, LinkCity.Trim & " " & LinkState.Trim, SourceState.Trim, LinkState.Trim, SourceZipCode, _
                   LinkZipCode, rTransRate, rTransFix, dSourceTransFactor, SvcStd, LSTransMode1, Tfixed, ActualDistance, SourceLSZipLocID1, sLSRateLevel(SourcePosition))
                            rTransRate = strGet(1)
                            rTransFix = strGet(2)
                            SvcStd = strGet(4)
                            LSTransMode1 = strGet(5)
                            Tfixed = strGet(6)
                            ActualDistance = strGet(7)
                            PrdtRate1 = strGet(13)
                            PrdtRate2 = strGet(14)
                            If Not Tfixed.Contains("LTL") Then
                                If strGet(3) <> "" And strGet(3) <> "0" Then
                                    dSourceTransFactor = strGet(3)
                                End If
                            End If
                        Else
                            strGet = GetRates(Prdts, SourceSiteCategories, cSourceQuantity, SourceSiteName, SourceRegion, LinkSiteName, LinkRegion, SourceCity.Trim & " " & SourceState.Trim, LinkCity.Trim & " " & LinkState.Trim, SourceState.Trim, LinkState.Trim, SourceZipCode, _
                   LinkZipCode, rTransRate, rTransFix, dSourceTransFactor, SvcStd, LSTransMode1, Tfixed, ActualDistance, SourceLSZipLocID1, sLSRateLevel(SourcePosition))
                            rTransRate = strGet(1)
                            rTransFix = strGet(2)
                            dSourceTransFactor = strGet(3)
                            SvcStd = strGet(4)
                            LSTransMode1 = strGet(5)
                            Tfixed = strGet(6)
                            ActualDistance = strGet(7)
                            PrdtRate1 = strGet(13)
                            PrdtRate2 = strGet(14)
                        End If
                    Else
                        ' Non-numeric caller factor: GetRates receives the "0" set earlier, and
                        ' its slot 3 is always taken.
                        strGet = GetRates(Prdts, SourceSiteCategories, cSourceQuantity, SourceSiteName, SourceRegion, LinkSiteName, LinkRegion, SourceCity.Trim & " " & SourceState.Trim, LinkCity.Trim & " " & LinkState.Trim, SourceState.Trim, LinkState.Trim, SourceZipCode, _
                   LinkZipCode, rTransRate, rTransFix, dSourceTransFactor, SvcStd, LSTransMode1, Tfixed, ActualDistance, SourceLSZipLocID1, sLSRateLevel(SourcePosition))

                        rTransRate = strGet(1)
                        rTransFix = strGet(2)
                        dSourceTransFactor = strGet(3)
                        SvcStd = strGet(4)
                        LSTransMode1 = strGet(5)
                        Tfixed = strGet(6)
                        ActualDistance = strGet(7)
                        PrdtRate1 = strGet(13)
                        PrdtRate2 = strGet(14)
                    End If
                    intdemandcycle(Prdts) = tempDemandCycle
                End If

                ' When strGet(0) is "0", the marker for this product is written into the CWSavings
                ' cell so the next call for the same pair skips the lookup.
                If SourcingOption.Contains("Direct") Then
                    If mCurrentSolutionID <> 7 And mCurrentSolutionID <> 8 Then
                        If SourcePosition > lastCustomer Then V_Source = lastCustomer - firstCustomer Else V_Source = 0
                        If OptPosition > lastCustomer Then V_CustomerSource = lastCustomer - firstCustomer Else V_CustomerSource = 0
                        If SourcePosition - V_Source > 0 And SourcePosition - V_Source <= intmaxArraySize And OptPosition - V_CustomerSource > 0 And OptPosition - V_CustomerSource <= intmaxArraySize Then
                            If strGet(0) = "0" Then
                                intdummy = (((CDec(CWSavings(SourcePosition - V_Source, OptPosition - V_CustomerSource) / (10 ^ Prdts)) - Int(CWSavings(SourcePosition - V_Source, OptPosition - V_CustomerSource) / (10 ^ Prdts))) * 10))
                                ' Adds Prdts * 10^(Prdts-1) only while the digit is still 0,
                                ' placing Prdts in that position: with Prdts = 2, 1200 becomes
                                ' 1220, which reads back as 2. A pair already marked reads
                                ' non-zero here, so the marker is never added twice.
                                If intdummy = 0 Then CWSavings(SourcePosition - V_Source, OptPosition - V_CustomerSource) = CWSavings(SourcePosition - V_Source, OptPosition - V_CustomerSource) + (10 ^ (Prdts - 1)) * Prdts
                            End If
                        End If
                    End If
                Else
                    ' Same marker write for the Source-to-link pair.
                    If mCurrentSolutionID <> 7 And mCurrentSolutionID <> 8 Then
                        If SourcePosition > lastCustomer Then V_Source = lastCustomer - firstCustomer Else V_Source = 0
                        If cSCLinkPosition > lastCustomer Then V_CustomerSource = lastCustomer - firstCustomer Else V_CustomerSource = 0
                        If SourcePosition - V_Source > 0 And SourcePosition - V_Source <= intmaxArraySize And cSCLinkPosition - V_CustomerSource > 0 And cSCLinkPosition - V_CustomerSource <= intmaxArraySize Then
                            If strGet(0) = "0" Then
                                intdummy = (((CDec(CWSavings(SourcePosition - V_Source, cSCLinkPosition - V_CustomerSource) / (10 ^ Prdts)) - Int(CWSavings(SourcePosition - V_Source, cSCLinkPosition - V_CustomerSource) / (10 ^ Prdts))) * 10))
                                If intdummy = 0 Then CWSavings(SourcePosition - V_Source, cSCLinkPosition - V_CustomerSource) = CWSavings(SourcePosition - V_Source, cSCLinkPosition - V_CustomerSource) + (10 ^ (Prdts - 1)) * Prdts
                            End If
                        End If
                    End If
                End If

                ' Rates returned by GetRates, or "0" after a skipped lookup.
                TransRateValue = CDec(rTransRate.Trim.Substring(0))
                TransFixValue = CDec(rTransFix.Trim)
                ' Positive returned rates replace the caller's, each on its own, and a returned
                ' zero resets that rate to "0"; the factor goes back to the caller through the
                ' ByRef cSourceTransFactor. If neither rate is positive, Tfixed becomes "Nothing",
                ' which sends the cost to the final branch with the caller's original rates and
                ' factor.
                If TransRateValue > 0 Or TransFixValue > 0 Then
                    'Set Transportation Rates
                    cSourceTransRate = "0"
                    cSourceTransFixed = "0"
                    If TransRateValue > 0 Then cSourceTransRate = rTransRate
                    If TransFixValue > 0 Then cSourceTransFixed = rTransFix
                    cSourceTransFactor = dSourceTransFactor
                Else
                    Tfixed = "Nothing"
                End If
            End If

            ' The rate label picks the cost formula. With "est" in SourcingOption, Flat, TL and
            ' LTL/LD are priced on the raw quantity with a factor of at least 1.
            If SourcingOption.Contains("est") And (Tfixed.Trim = "Flat" Or Tfixed.Trim = "TL" Or Tfixed = "LTL/LD") Then
                If CDec(dSourceTransFactor.Trim) <= 0 Then dSourceTransFactor = "1"
                ' GetRates' distance is used when positive; otherwise the leg distance is
                ' recomputed with Distance. Every branch below repeats this rule.
                If ActualDistance > 0 Then
                    cSourceDistance = ActualDistance
                Else
                    If SourcingOption.Contains("Direct") Then
                        cSourceDistance = CDec(Distance(0, 0, OptLatitude, OptLongitude, SourceLatitude, SourceLongitude, SourceSiteName, SourceCity, SourceState, SourceZipCode, OptCity, OptState, OptZipCode, OptSiteName, SourcePosition, OptPosition))
                    Else
                        cSourceDistance = CDec(Distance(0, 0, LinkLatitude, LinkLongitude, SourceLatitude, SourceLongitude, SourceSiteName, SourceCity, SourceState, SourceZipCode, LinkCity, LinkState, LinkZipCode, LinkSiteName, SourcePosition, cSCLinkPosition))
                    End If
                End If
                cSourceCost = InboundTransCost(Prdts, cSourceQuantity, cSourcePrdt, dSourceTransFactor, cSourceDistance, cSourceTransRate, cSourceTransFixed, OptNewSiteName, SimOrOpt, LSTransMode1)
            ElseIf Tfixed.Trim = "Flat" Or Tfixed.Trim = "TL" Or Tfixed = "LTL/LD" Then
                If CDec(dSourceTransFactor.Trim) <= 0 Then dSourceTransFactor = "1"
                If ActualDistance > 0 Then
                    cSourceDistance = ActualDistance
                Else
                    If SourcingOption.Contains("Direct") Then
                        cSourceDistance = CDec(Distance(0, 0, OptLatitude, OptLongitude, SourceLatitude, SourceLongitude, SourceSiteName, SourceCity, SourceState, SourceZipCode, OptCity, OptState, OptZipCode, OptSiteName, SourcePosition, OptPosition))
                    Else
                        cSourceDistance = CDec(Distance(0, 0, LinkLatitude, LinkLongitude, SourceLatitude, SourceLongitude, SourceSiteName, SourceCity, SourceState, SourceZipCode, LinkCity, LinkState, LinkZipCode, LinkSiteName, SourcePosition, cSCLinkPosition))
                    End If
                End If
                ' Round(q / f + 0.49999) * f acts as a ceiling: q = 250 and f = 100 give
                ' Round(2.99999) = 3, so 300 units are priced, while q = 200 gives Round(2.49999)
                ' = 2, so 200.
                cSourceCost = InboundTransCost(Prdts, Math.Round(CDec(cSourceQuantity) / CDec(dSourceTransFactor.Trim) + 0.49999) * CDec(dSourceTransFactor.Trim), cSourcePrdt, dSourceTransFactor, cSourceDistance, cSourceTransRate, cSourceTransFixed, OptNewSiteName, SimOrOpt, LSTransMode1)
            ElseIf Tfixed.Trim.Contains("LTL") Or Tfixed.Trim = "TL/MI" Then
                If ActualDistance > 0 Then
                    cSourceDistance = ActualDistance
                Else
                    If SourcingOption.Contains("Direct") Then
                        cSourceDistance = CDec(Distance(0, 0, OptLatitude, OptLongitude, SourceLatitude, SourceLongitude, SourceSiteName, SourceCity, SourceState, SourceZipCode, OptCity, OptState, OptZipCode, OptSiteName, SourcePosition, OptPosition))
                    Else
                        cSourceDistance = CDec(Distance(0, 0, LinkLatitude, LinkLongitude, SourceLatitude, SourceLongitude, SourceSiteName, SourceCity, SourceState, SourceZipCode, LinkCity, LinkState, LinkZipCode, LinkSiteName, SourcePosition, cSCLinkPosition))
                    End If
                End If
                cSourceCost = LTLCost(Prdts, SourcePosition, cSourceQuantity, cSourcePrdt, CInt(cSourceDistance), cSourceTransRate, cSourceTransFixed, LSTransMode1, dSourceTransFactor, Tfixed)
            ElseIf (Tfixed.Trim = "Matched" Or Not Tfixed.Trim = "Nothing") And Not Tfixed.Trim = "Distance" Then
                If ActualDistance > 0 Then
                    cSourceDistance = ActualDistance
                Else
                    If SourcingOption.Contains("Direct") Then
                        cSourceDistance = CDec(Distance(0, 0, OptLatitude, OptLongitude, SourceLatitude, SourceLongitude, SourceSiteName, SourceCity, SourceState, SourceZipCode, OptCity, OptState, OptZipCode, OptSiteName, SourcePosition, OptPosition))
                    Else
                        cSourceDistance = CDec(Distance(0, 0, LinkLatitude, LinkLongitude, SourceLatitude, SourceLongitude, SourceSiteName, SourceCity, SourceState, SourceZipCode, LinkCity, LinkState, LinkZipCode, LinkSiteName, SourcePosition, cSCLinkPosition))
                    End If
                End If
                ' A label containing "Rnd Trip" doubles the integer distance.
                If Tfixed.Trim.Contains("Rnd Trip") Then
                    cSourceCost = InboundTransCost(Prdts, cSourceQuantity, cSourcePrdt, dSourceTransFactor, 2 * CInt(cSourceDistance), cSourceTransRate, cSourceTransFixed, OptNewSiteName, SimOrOpt, LSTransMode1)
                Else
                    cSourceCost = InboundTransCost(Prdts, cSourceQuantity, cSourcePrdt, dSourceTransFactor, CInt(cSourceDistance), cSourceTransRate, cSourceTransFixed, OptNewSiteName, SimOrOpt, LSTransMode1)
                End If
            Else
                ' Reached for "Nothing" or "Distance": the caller's cSourceTransFactor replaces
                ' the looked-up factor, and site names decide whether the trip is a round trip.
                If ActualDistance > 0 Then
                    cSourceDistance = ActualDistance
                Else
                    If SourcingOption.Contains("Direct") Then
                        cSourceDistance = CDec(Distance(0, 0, OptLatitude, OptLongitude, SourceLatitude, SourceLongitude, SourceSiteName, SourceCity, SourceState, SourceZipCode, OptCity, OptState, OptZipCode, OptSiteName, SourcePosition, OptPosition))
                    Else
                        cSourceDistance = CDec(Distance(0, 0, LinkLatitude, LinkLongitude, SourceLatitude, SourceLongitude, SourceSiteName, SourceCity, SourceState, SourceZipCode, LinkCity, LinkState, LinkZipCode, LinkSiteName, SourcePosition, cSCLinkPosition))
                    End If
                End If
                ' And binds tighter than Or, so this reads: SourceNewSiteName contains "Rnd Trip",
                ' or OptNewSiteName contains it and SourceSiteCategories is at least 16.
                If SourceNewSiteName.Trim.Contains("Rnd Trip") Or OptNewSiteName.Trim.Contains("Rnd Trip") And SourceSiteCategories >= 16 Then
                    cSourceCost = InboundTransCost(Prdts, cSourceQuantity, cSourcePrdt, cSourceTransFactor, 2 * CInt(cSourceDistance), cSourceTransRate, cSourceTransFixed, OptNewSiteName, SimOrOpt, LSTransMode1)
                Else
                    cSourceCost = InboundTransCost(Prdts, cSourceQuantity, cSourcePrdt, cSourceTransFactor, CInt(cSourceDistance), cSourceTransRate, cSourceTransFixed, OptNewSiteName, SimOrOpt, LSTransMode1)
                End If
            End If

            'Product Cost
            If SourceSiteCategories = 2 Or SourceSiteCategories = 3 Then cSourcePrdtCost = PrdtCost(cSourceQuantity, cSourcePrdtRate, SourceSiteCategories, cSourceTariffRate) Else cSourcePrdtCost = 0

            'Speed
            If (Tfixed.Contains("Port") Or Tfixed.Contains("Sea") Or Tfixed.Contains("LCL") Or Tfixed.Contains("FCL") Or SourceNewSiteName.Trim.Contains("Port") Or SourceNewSiteName.Trim.Contains("Sea") Or SourceNewSiteName.Trim.Contains("LCL") Or SourceNewSiteName.Trim.Contains("FCL")) And ModeSpeed(2) > 0 Then
                ' Speed goes by priority: sea, port, LCL or FCL use ModeSpeed(2), air uses
                ' ModeSpeed(1), rail or intermodal use ModeSpeed(3), then ModeSpeed(4). A label
                ' matching several modes takes the first, and a mode whose speed is not positive
                ' falls to the next test.
                speed = ModeSpeed(2)
            ElseIf (Tfixed.Contains("Air") Or SourceNewSiteName.Trim.Contains("Air")) And ModeSpeed(1) > 0 Then
                speed = ModeSpeed(1)
            ElseIf (Tfixed.Contains("Rail") Or SourceNewSiteName.Trim.Contains("Rail") Or Tfixed.Contains("Intermodal") Or SourceNewSiteName.Trim.Contains("Intermodal")) And ModeSpeed(3) > 0 Then
                speed = ModeSpeed(3)
            ElseIf ModeSpeed(4) > 0 Then
                speed = ModeSpeed(4)
            Else
                ' Fallback when no ModeSpeed entry applies.
                speed = 600
            End If

            ' With no looked-up service standard, transit time is distance / speed plus 0.4999, so
            ' 900 / 600 = 1.5 gives 1.9999. Otherwise the looked-up value is converted; a blank
            ' SvcStd leaves SvcStd1 at 0.
            If SvcStd.Trim = "0" Then
                SvcStd1 = CDec(cSourceDistance / speed) + 0.4999
            ElseIf Not String.IsNullOrWhiteSpace(SvcStd) Then
                SvcStd1 = CDbl(SvcStd.Trim)
            End If

            ' Direct sourcing ends here: the total is source transport plus source product cost,
            ' which is nonzero only for SourceSiteCategories 2 or 3, and the link slots echo the
            ' caller's values.
            If SourcingOption.Contains("Direct") Then
                cCost = cSourceCost + cSourcePrdtCost
                cDistance = cSourceDistance
                ' With SvcMethod 1 and a positive default ship unit, the customer count is
                ' quantity / ship unit rounded by CLng, never below 1; CLng uses banker's
                ' rounding, so 250 / 100 = 2.5 gives 2. Otherwise a positive quantity gives one
                ' customer, and a negative one leaves cSvcStd and cSvcCustomers as passed in.
                If SvcMethod = 1 And mDefaultShipUnit(Prdts) > 0 Then
                    cSvcStd = SvcStd1 * 1
                    cSvcCustomers = CLng(cSourceQuantity / CDbl(mDefaultShipUnit(Prdts)))
                    If cSvcCustomers <= 0 Then cSvcCustomers = 1
                ElseIf CDec(cSourceQuantity) > 0 Then
                    cSvcStd = SvcStd1
                    cSvcCustomers = 1
                End If
                If mDiagnostics Then
                    If dSiteName <> "" And dSiteName <> "*" Then
                        ' For "DC/Cust" the source part is "dc" and the destination part "cust";
                        ' "/Cust" logs nothing because its source part is empty.
                        If dSiteName.Contains("/") And (dSiteName.Length > dSiteName.IndexOf("/")) Then
                            If dSiteName = "/" Or dSiteName = "*/*" Or dSiteName = "All/All" Then
                                CostDiagnostic(Prdts, Tfixed, OptSiteName, SourceSiteName, cSourceTransRate, cSourceTransFixed, dSourceTransFactor, cSourceQuantity, cSourcePrdt, cDistance, cSourceCost, cSourcePrdtCost, cCost, 9999, PrdtRate1, PrdtRate2)
                            ElseIf ((OptSiteName.ToLower.StartsWith(dSiteName.ToLower.Substring(dSiteName.IndexOf("/") + 1)) Or dSiteName.ToLower.Substring(dSiteName.IndexOf("/") + 1) = "*" Or dSiteName.ToLower.Substring(dSiteName.IndexOf("/") + 1) = "all") And dSiteName.ToLower.Substring(dSiteName.IndexOf("/") + 1) <> "") And (SourceSiteName.ToLower.StartsWith(dSiteName.ToLower.Substring(0).Remove(dSiteName.IndexOf("/"))) Or dSiteName.ToLower.Substring(0).Remove(dSiteName.IndexOf("/")) = "all" Or dSiteName.ToLower.Substring(0).Remove(dSiteName.IndexOf("/")) = "*") And dSiteName.ToLower.Substring(0).Remove(dSiteName.IndexOf("/")) <> "" Then
                                CostDiagnostic(Prdts, Tfixed, OptSiteName, SourceSiteName, cSourceTransRate, cSourceTransFixed, dSourceTransFactor, cSourceQuantity, cSourcePrdt, cDistance, cSourceCost, cSourcePrdtCost, cCost, 9999, PrdtRate1, PrdtRate2)
                            End If
                        ElseIf dSiteName.Contains("*") Then
                            If SourceSiteName.ToLower.StartsWith(dSiteName.ToLower.Substring(0).Remove(dSiteName.IndexOf("*"))) Then
                                CostDiagnostic(Prdts, Tfixed, OptSiteName, SourceSiteName, cSourceTransRate, cSourceTransFixed, dSourceTransFactor, cSourceQuantity, cSourcePrdt, cDistance, cSourceCost, cSourcePrdtCost, cCost, 9999, PrdtRate1, PrdtRate2)
                            ElseIf OptSiteName.ToLower.StartsWith(dSiteName.ToLower.Substring(0).Remove(dSiteName.IndexOf("*"))) Then
                                CostDiagnostic(Prdts, Tfixed, OptSiteName, SourceSiteName, cSourceTransRate, cSourceTransFixed, dSourceTransFactor, cSourceQuantity, cSourcePrdt, cDistance, cSourceCost, cSourcePrdtCost, cCost, 9999, PrdtRate1, PrdtRate2)
                            End If
                        End If
                    End If
                End If

                ' The slot layout matches the zero-quantity return and the link return.
                strOptGet(1) = cSourceCost.ToString
                strOptGet(2) = cLinkCost.ToString
                strOptGet(3) = cSourceDistance.ToString
                strOptGet(4) = cLinkDistance.ToString
                strOptGet(5) = cLinkPrdtCost.ToString
                strOptGet(6) = cSourcePrdtCost.ToString
                strOptGet(7) = cCost.ToString
                strOptGet(8) = cDistance.ToString
                strOptGet(9) = cSvcStd.ToString
                strOptGet(10) = cLinkSvcStd.ToString
                strOptGet(11) = cSvcCustomers.ToString
                strOptGet(12) = cLinkPosition.ToString
                strOptGet(13) = cSCLinkPosition.ToString
                strOptGet(14) = cSCLink.ToString
                Return strOptGet
            Else
                ' Solutions 7 and 8 force a positive numeric source factor, defaulting to "1";
                ' being ByRef, the change reaches the caller.
                If mCurrentSolutionID = 7 Or mCurrentSolutionID = 8 Then
                    If Not IsNumeric(cSourceTransFactor) OrElse CDec(cSourceTransFactor.Trim) <= 0 Then cSourceTransFactor = "1"
                End If

                ' Non-numeric link rates become "0" so the lookup test and the CDec calls below
                ' can convert them.
                If Not IsNumeric(cLinkTransRate) Then cLinkTransRate = "0"
                If Not IsNumeric(cLinkTransFixed) Then cLinkTransFixed = "0"
                ' Per-leg state is reset for the link lookup, but dSourceTransFactor keeps the
                ' source leg's value unless a numeric cLinkTransFactor replaces it.
                Tfixed = "Nothing"
                ActualDistance = Nothing
                SvcStd = "0"
                LSTransMode1 = "0"

                ' Same lookup rule as the source leg, keyed on the link site's location ID and the
                ' caller's link rates.
                If LinkLSZipLocID > 0 And (RateMatch > 0 Or (RateMatch = 0 And CDec(cLinkTransRate) = 0 And CDec(cLinkTransFixed) = 0)) Then
                    rTransRate = "0"
                    rTransFix = "0"
                    LSTransMode1 = "0"

                    ' Link leg distance runs from the link site to Opt, with cSCLinkPosition as
                    ' the CWSavings row.
                    ActualDistance = CDec(Distance(0, 0, OptLatitude, OptLongitude, LinkLatitude, LinkLongitude, LinkSiteName, LinkCity, LinkState, LinkZipCode, OptCity, OptState, OptZipCode, OptSiteName, cSCLinkPosition, OptPosition))

                    ' Same marker read as the source leg, on the (link, Opt) cell; a match sets
                    ' LinkLSZipLocID1 to -1 and counts the skip.
                    If mCurrentSolutionID <> 7 And mCurrentSolutionID <> 8 Then
                        If cSCLinkPosition > lastCustomer Then V_Source = lastCustomer - firstCustomer Else V_Source = 0
                        If OptPosition > lastCustomer Then V_CustomerSource = lastCustomer - firstCustomer Else V_CustomerSource = 0
                        If cSCLinkPosition - V_Source > 0 And cSCLinkPosition - V_Source <= intmaxArraySize And OptPosition - V_CustomerSource > 0 And OptPosition - V_CustomerSource <= intmaxArraySize Then
                            If CWSavings(cSCLinkPosition - V_Source, OptPosition - V_CustomerSource) <> 0 Then
                                intdummy = (((CDec(CWSavings(cSCLinkPosition - V_Source, OptPosition - V_CustomerSource) / (10 ^ Prdts)) - Int(CWSavings(cSCLinkPosition - V_Source, OptPosition - V_CustomerSource) / (10 ^ Prdts))) * 10))
                                If intdummy = Prdts Then LinkLSZipLocID1 = -1 : totalSkippedCount += 1
                            End If
                        End If
                    End If
                    ' A skipped link lookup zeroes the outputs, dSourceTransFactor included, so
                    ' the later branch falls to the caller's link rates and cLinkTransFactor.
                    If LinkLSZipLocID1 = -1 Then
                        strGet(0) = "0"
                        rTransRate = "0"
                        rTransFix = "0"
                        dSourceTransFactor = "0"
                        SvcStd = "0"
                        LSTransMode1 = "0"
                        Tfixed = "0"
                        ActualDistance = CLng("0")
                    Else
                        Dim tempDemandCycle As Integer = intdemandcycle(Prdts)
                        intdemandcycle(Prdts) = 0
                        If IsNumeric(cLinkTransFactor) Then dSourceTransFactor = cLinkTransFactor
                        ' The link is the origin and Opt the destination, but quantity and
                        ' SourceSiteCategories come from the source, and the rate level is the
                        ' link site's entry in sLSRateLevel. Slot 3 then always overwrites the
                        ' factor, whatever was passed.
                        strGet = GetRates(Prdts, SourceSiteCategories, cSourceQuantity, LinkSiteName, LinkRegion, OptSiteName, OptRegion, LinkCity.Trim & " " & LinkState.Trim, OptCity.Trim & " " & OptState.Trim, LinkState.Trim, OptState.Trim, LinkZipCode, OptZipCode, rTransRate, _
                                            rTransFix, dSourceTransFactor, SvcStd, LSTransMode1, Tfixed, ActualDistance, LinkLSZipLocID1, sLSRateLevel(cSCLinkPosition))

                        rTransRate = strGet(1)
                        rTransFix = strGet(2)
                        dSourceTransFactor = strGet(3)
                        SvcStd = strGet(4)
                        LSTransMode1 = strGet(5)
                        Tfixed = strGet(6)
                        ActualDistance = strGet(7)
                        PrdtRate1 = strGet(13)
                        PrdtRate2 = strGet(14)
                        intdemandcycle(Prdts) = tempDemandCycle
                    End If
                    ' Records the (link, Opt) marker when slot 0 is "0", using the same arithmetic
                    ' as the source leg.
                    If mCurrentSolutionID <> 7 And mCurrentSolutionID <> 8 Then
                        If cSCLinkPosition > lastCustomer Then V_Source = lastCustomer - firstCustomer Else V_Source = 0
                        If OptPosition > lastCustomer Then V_CustomerSource = lastCustomer - firstCustomer Else V_CustomerSource = 0
                        If cSCLinkPosition - V_Source > 0 And cSCLinkPosition - V_Source <= intmaxArraySize And OptPosition - V_CustomerSource > 0 And OptPosition - V_CustomerSource <= intmaxArraySize Then
                            If strGet(0) = "0" Then
                                intdummy = (((CDec(CWSavings(cSCLinkPosition - V_Source, OptPosition - V_CustomerSource) / (10 ^ Prdts)) - Int(CWSavings(cSCLinkPosition - V_Source, OptPosition - V_CustomerSource) / (10 ^ Prdts))) * 10))
                                If intdummy = 0 Then CWSavings(cSCLinkPosition - V_Source, OptPosition - V_CustomerSource) = CWSavings(cSCLinkPosition - V_Source, OptPosition - V_CustomerSource) + (10 ^ (Prdts - 1)) * Prdts
                            End If
                        End If
                    End If

                    ' Positive returned link rates replace the caller's link rates.
                    ' cLinkTransFactor is ByVal and not updated here, and with neither rate
                    ' positive Tfixed reverts to "Nothing".
                    TransRateValue = CDec(rTransRate.Trim)
                    TransFixValue = CDec(rTransFix.Trim)
                    If TransRateValue > 0 Or TransFixValue > 0 Then
                        'Set Transportation Rates
                        cLinkTransRate = "0"
                        cLinkTransFixed = "0"
                        If TransRateValue > 0 Then cLinkTransRate = rTransRate
                        If TransFixValue > 0 Then cLinkTransFixed = rTransFix
                    Else
                        Tfixed = "Nothing"
                    End If
                End If

                ' Link formulas mirror the source leg, except that LTL/LD has its own branch and
                ' the "est" Flat or TL case runs InboundTransCost with mTLFleetOn forced to 2.
                If SourcingOption.Contains("est") And (Tfixed.Trim.Substring(0) = "Flat" Or Tfixed.Trim = "TL") Then
                    If CDec(dSourceTransFactor) <= 0 Then dSourceTransFactor = "1"
                    If ActualDistance > 0 Then
                        cLinkDistance = ActualDistance
                    Else
                        cLinkDistance = CDec(Distance(0, 0, OptLatitude, OptLongitude, LinkLatitude, LinkLongitude, LinkSiteName, LinkCity, LinkState, LinkZipCode, OptCity, OptState, OptZipCode, OptSiteName, cSCLinkPosition, OptPosition))
                    End If

                    ' mTLFleetOn is saved in intdummy, set to 2 for this single InboundTransCost
                    ' call and then restored, so code after this call keeps its setting.
                    If mTLFleetOn <> 2 Then
                        intdummy = mTLFleetOn
                        mTLFleetOn = 2
                        cLinkCost = InboundTransCost(Prdts, cSourceQuantity, cSourcePrdt, dSourceTransFactor, cLinkDistance, cLinkTransRate, cLinkTransFixed, OptNewSiteName, SimOrOpt, LSTransMode1)
                        mTLFleetOn = intdummy
                    Else
                        cLinkCost = InboundTransCost(Prdts, cSourceQuantity, cSourcePrdt, dSourceTransFactor, cLinkDistance, cLinkTransRate, cLinkTransFixed, OptNewSiteName, SimOrOpt, LSTransMode1)
                    End If
                ElseIf Tfixed.Trim.Substring(0) = "Flat" Or Tfixed.Trim = "TL" Then
                    If CDec(dSourceTransFactor) <= 0 Then dSourceTransFactor = "1"
                    If ActualDistance > 0 Then
                        cLinkDistance = ActualDistance
                    Else
                        cLinkDistance = CDec(Distance(0, 0, OptLatitude, OptLongitude, LinkLatitude, LinkLongitude, LinkSiteName, LinkCity, LinkState, LinkZipCode, OptCity, OptState, OptZipCode, OptSiteName, cSCLinkPosition, OptPosition))
                    End If
                    ' Same ceiling-to-multiple rounding as the source leg: q = 250 and f = 100
                    ' price 300 units.
                    cLinkCost = InboundTransCost(Prdts, Math.Round(CDec(cSourceQuantity) / CDec(dSourceTransFactor) + 0.49999) * CDec(dSourceTransFactor), cSourcePrdt, dSourceTransFactor, cLinkDistance, cLinkTransRate, cLinkTransFixed, OptNewSiteName, SimOrOpt, LSTransMode1)

                ElseIf Tfixed.Trim = "LTL/LD" Then
                    If ActualDistance > 0 Then
                        cLinkDistance = ActualDistance
                    Else
                        cLinkDistance = CDec(Distance(0, 0, OptLatitude, OptLongitude, LinkLatitude, LinkLongitude, LinkSiteName, LinkCity, LinkState, LinkZipCode, OptCity, OptState, OptZipCode, OptSiteName, cSCLinkPosition, OptPosition))
                    End If
                    If CDec(dSourceTransFactor) <= 0 Then dSourceTransFactor = "1"
                    ' LTLCost receives quantity / factor, so 500 / 50 gives 10, together with
                    ' SourcePosition and a distance that is not converted to an integer.
                    cLinkCost = LTLCost(Prdts, SourcePosition, CDec(cSourceQuantity) / CDec(dSourceTransFactor), cSourcePrdt, cLinkDistance, cLinkTransRate, cLinkTransFixed, LSTransMode1, dSourceTransFactor, Tfixed)
                ElseIf Tfixed.Trim.Contains("LTL") Or Tfixed.Trim = "TL/MI" Then
                    If ActualDistance > 0 Then
                        cLinkDistance = ActualDistance
                    Else
                        cLinkDistance = CDec(Distance(0, 0, OptLatitude, OptLongitude, LinkLatitude, LinkLongitude, LinkSiteName, LinkCity, LinkState, LinkZipCode, OptCity, OptState, OptZipCode, OptSiteName, cSCLinkPosition, OptPosition))
                    End If
                    ' Other LTL labels and TL/MI pass the raw quantity to LTLCost.
                    cLinkCost = LTLCost(Prdts, SourcePosition, cSourceQuantity, cSourcePrdt, cLinkDistance, cLinkTransRate, cLinkTransFixed, LSTransMode1, dSourceTransFactor, Tfixed)
                ElseIf (Tfixed.Trim = "Matched" Or Not Tfixed.Trim = "Nothing") And Not Tfixed.Trim = "Distance" Then
                    ' Labels other than "Nothing" and "Distance" use the looked-up factor; "Rnd
                    ' Trip" doubles the decimal link distance.
                    If ActualDistance > 0 Then
                        cLinkDistance = ActualDistance
                    Else
                        cLinkDistance = CDec(Distance(0, 0, OptLatitude, OptLongitude, LinkLatitude, LinkLongitude, LinkSiteName, LinkCity, LinkState, LinkZipCode, OptCity, OptState, OptZipCode, OptSiteName, cSCLinkPosition, OptPosition))
                    End If
                    If Tfixed.Trim.Contains("Rnd Trip") Then
                        cLinkCost = InboundTransCost(Prdts, cSourceQuantity, cSourcePrdt, dSourceTransFactor, 2 * cLinkDistance, cLinkTransRate, cLinkTransFixed, OptNewSiteName, SimOrOpt, LSTransMode1)
                    Else
                        cLinkCost = InboundTransCost(Prdts, cSourceQuantity, cSourcePrdt, dSourceTransFactor, cLinkDistance, cLinkTransRate, cLinkTransFixed, OptNewSiteName, SimOrOpt, LSTransMode1)
                    End If
                Else
                    ' The fallback uses the caller's cLinkTransFactor. Since And binds before Or,
                    ' a round trip is LinkNewSiteName containing "Rnd Trip", or OptNewSiteName
                    ' containing it with LinkSiteCategories at least 16.
                    If ActualDistance > 0 Then
                        cLinkDistance = ActualDistance
                    Else
                        cLinkDistance = CDec(Distance(0, 0, OptLatitude, OptLongitude, LinkLatitude, LinkLongitude, LinkSiteName, LinkCity, LinkState, LinkZipCode, OptCity, OptState, OptZipCode, OptSiteName, cSCLinkPosition, OptPosition))
                    End If
                    If LinkNewSiteName.Trim.Contains("Rnd Trip") Or OptNewSiteName.Trim.Contains("Rnd Trip") And LinkSiteCategories >= 16 Then
                        cLinkCost = InboundTransCost(Prdts, cSourceQuantity, cSourcePrdt, cLinkTransFactor, 2 * cLinkDistance, cLinkTransRate, cLinkTransFixed, OptNewSiteName, SimOrOpt, LSTransMode1)
                    Else
                        cLinkCost = InboundTransCost(Prdts, cSourceQuantity, cSourcePrdt, cLinkTransFactor, cLinkDistance, cLinkTransRate, cLinkTransFixed, OptNewSiteName, SimOrOpt, LSTransMode1)
                    End If
                End If

                'Speed
                If (Tfixed.Contains("Port") Or Tfixed.Contains("Sea") Or Tfixed.Contains("LCL") Or Tfixed.Contains("FCL") Or LinkNewSiteName.Trim.Contains("Port") Or LinkNewSiteName.Trim.Contains("Sea") Or LinkNewSiteName.Trim.Contains("LCL") Or LinkNewSiteName.Trim.Contains("FCL")) And ModeSpeed(2) > 0 Then
                    ' Same mode-speed priority as the source leg, keyed on the link rate label and
                    ' LinkNewSiteName.
                    speed = ModeSpeed(2)
                ElseIf (Tfixed.Contains("Air") Or LinkNewSiteName.Trim.Contains("Air")) And ModeSpeed(1) > 0 Then
                    speed = ModeSpeed(1)
                ElseIf (Tfixed.Contains("Rail") Or LinkNewSiteName.Trim.Contains("Rail") Or Tfixed.Contains("Intermodal") Or LinkNewSiteName.Trim.Contains("Intermodal")) And ModeSpeed(3) > 0 Then
                    speed = ModeSpeed(3)
                ElseIf ModeSpeed(4) > 0 Then
                    speed = ModeSpeed(4)
                Else
                    speed = 600
                End If

                ' Link transit time is link distance / speed with no 0.4999 added, unlike the
                ' source leg; a looked-up SvcStd is used when present.
                If SvcStd.Trim = "0" Then
                    link1SvcStd = CDec(cLinkDistance / speed)
                ElseIf Not String.IsNullOrWhiteSpace(SvcStd) Then
                    link1SvcStd = CDbl(SvcStd.Trim)
                End If

                ' With a positive numeric cLinkTransFactor, link product cost is priced per factor
                ' unit, so 1200 units with factor 12 price 100; the tariff is always "0".
                If IsNumeric(cLinkTransFactor) AndAlso CDec(cLinkTransFactor) > 0 Then
                    cLinkPrdtCost = PrdtCost(cSourceQuantity / CDbl(cLinkTransFactor), cLinkPrdtRate, LinkSiteCategories, "0")
                Else
                    cLinkPrdtCost = PrdtCost(cSourceQuantity, cLinkPrdtRate, LinkSiteCategories, "0")
                End If

                ' The total adds both legs' transport and product costs, and the total distance
                ' adds both leg distances.
                cCost = cSourceCost + cSourcePrdtCost + cLinkCost + cLinkPrdtCost
                cDistance = cSourceDistance + cLinkDistance
                ' Same customer-count rule as the direct path, but this Else applies for any
                ' quantity, so both service standards are always set.
                If SvcMethod = 1 And mDefaultShipUnit(Prdts) > 0 Then
                    cSvcStd = SvcStd1 * 1
                    cLinkSvcStd = link1SvcStd * 1
                    cSvcCustomers = CLng(cSourceQuantity / CDbl(mDefaultShipUnit(Prdts)))
                    If cSvcCustomers <= 0 Then cSvcCustomers = 1
                Else
                    cSvcStd = SvcStd1
                    cSvcCustomers = 1
                    cLinkSvcStd = link1SvcStd
                End If
                ' Marks the result as routed through the link: slot 12 gets the link position and
                ' slot 14 becomes 1.
                cLinkPosition = cSCLinkPosition
                cSCLink = 1
                ' Same dSiteName filter as the direct path, but the destination part of the
                ' pattern is matched against the link site name instead of Opt.
                If mDiagnostics Then
                    If dSiteName <> "" And dSiteName <> "*" Then
                        If dSiteName.Contains("/") And (dSiteName.Length > dSiteName.IndexOf("/")) Then
                            If dSiteName = "/" Or dSiteName = "*/*" Or dSiteName = "All/All" Then
                                CostDiagnostic(Prdts, Tfixed, LinkSiteName, SourceSiteName, cSourceTransRate, cSourceTransFixed, dSourceTransFactor, cSourceQuantity, cSourcePrdt, cDistance, cSourceCost, cSourcePrdtCost, cCost, 9999, PrdtRate1, PrdtRate2)
                            ElseIf ((LinkSiteName.ToLower.StartsWith(dSiteName.ToLower.Substring(dSiteName.IndexOf("/") + 1)) Or dSiteName.ToLower.Substring(dSiteName.IndexOf("/") + 1) = "*" Or dSiteName.ToLower.Substring(dSiteName.IndexOf("/") + 1) = "all") And dSiteName.ToLower.Substring(dSiteName.IndexOf("/") + 1) <> "") And (SourceSiteName.ToLower.StartsWith(dSiteName.ToLower.Substring(0).Remove(dSiteName.IndexOf("/"))) Or dSiteName.ToLower.Substring(0).Remove(dSiteName.IndexOf("/")) = "all" Or dSiteName.ToLower.Substring(0).Remove(dSiteName.IndexOf("/")) = "*") And dSiteName.ToLower.Substring(0).Remove(dSiteName.IndexOf("/")) <> "" Then
                                CostDiagnostic(Prdts, Tfixed, LinkSiteName, SourceSiteName, cSourceTransRate, cSourceTransFixed, dSourceTransFactor, cSourceQuantity, cSourcePrdt, cDistance, cSourceCost, cSourcePrdtCost, cCost, 9999, PrdtRate1, PrdtRate2)
                            End If
                        ElseIf dSiteName.Contains("*") Then
                            If SourceSiteName.ToLower.StartsWith(dSiteName.ToLower.Substring(0).Remove(dSiteName.IndexOf("*"))) Then
                                CostDiagnostic(Prdts, Tfixed, LinkSiteName, SourceSiteName, cSourceTransRate, cSourceTransFixed, dSourceTransFactor, cSourceQuantity, cSourcePrdt, cDistance, cSourceCost, cSourcePrdtCost, cCost, 9999, PrdtRate1, PrdtRate2)
                            ElseIf LinkSiteName.ToLower.StartsWith(dSiteName.ToLower.Substring(0).Remove(dSiteName.IndexOf("*"))) Then
                                CostDiagnostic(Prdts, Tfixed, LinkSiteName, SourceSiteName, cSourceTransRate, cSourceTransFixed, dSourceTransFactor, cSourceQuantity, cSourcePrdt, cDistance, cSourceCost, cSourcePrdtCost, cCost, 9999, PrdtRate1, PrdtRate2)
                            End If
                        End If
                    End If
                End If

                ' Return layout identical to the other two returns.
                strOptGet(1) = cSourceCost.ToString
                strOptGet(2) = cLinkCost.ToString
                strOptGet(3) = cSourceDistance.ToString
                strOptGet(4) = cLinkDistance.ToString
                strOptGet(5) = cLinkPrdtCost.ToString
                strOptGet(6) = cSourcePrdtCost.ToString
                strOptGet(7) = cCost.ToString
                strOptGet(8) = cDistance.ToString
                strOptGet(9) = cSvcStd.ToString
                strOptGet(10) = cLinkSvcStd.ToString
                strOptGet(11) = cSvcCustomers.ToString
                strOptGet(12) = cLinkPosition.ToString
                strOptGet(13) = cSCLinkPosition.ToString
                strOptGet(14) = cSCLink.ToString
                Return strOptGet
            End If
        End If
    End Function

End Class
