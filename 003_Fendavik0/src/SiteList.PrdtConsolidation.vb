' Works out, for one product slot (CWPrdts 1 to 5, products A to E) of one site row, the quantity,
' Prdt and count values, rates, target site and product label that the row carries, and hands them
' back through the ByRef parameters. When solution 8 is active, or solution 7 with routing on, it
' scales the values by that product's demand cycle and tries to fold each higher-numbered product
' into the current one. Otherwise it copies the raw values. CWstrcheck is a six-character flag
' string that later calls read, so results rely on calling products in ascending order with the
' same string. A merge can also rewrite the shared CWDistance and CWDepot entries for the row.
Imports System.Net.Mail
Imports System.Data.SqlServerCe
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Partial Public Class SiteList
    Inherits UserControl

    ''' <summary>
    ''' Each numbered parameter group runs from product 1 (A) to product 5 (E). The numeric values
    ''' arrive as strings and are turned into numbers with CDec or by arithmetic. cwDemandCycle is
    ''' read at indexes 1 to 5 only. The product's own results, along with CWstrcheck and CWTarget,
    ''' go back through the ByRef parameters, so the caller sees every change made here.
    ''' </summary>
    Public Sub PrdtConsolidation(ByVal cwSiteName As String, ByVal rowindex As Integer, ByVal CWPrdts As Integer, ByRef CWPrdtName As String, ByRef CWstrcheck As String, ByRef CWTarget As String, ByRef CWRowQuantity As String, ByRef CWRowPrdt As String, ByRef CWRowCount As String, ByRef CWOptTransRate As String, ByRef CWOptPrdtRate As String, ByRef CWOptTransFixed As String, ByVal cwDemandCycle() As Integer, ByVal Fleet1v1 As String, ByVal Fleet1v2 As String, ByVal Fleet1v3 As String, ByVal Fleet1v4 As String, ByVal Fleet1v5 As String, ByVal iFleet1v1 As Double, ByVal iFleet1v2 As Double, ByVal iFleet1v3 As Double, ByVal iFleet1v4 As Double, ByVal iFleet1v5 As Double, ByVal Fleet10v1 As String, ByVal Fleet10v2 As String, ByVal Fleet10v3 As String, ByVal Fleet10v4 As String, ByVal Fleet10v5 As String, ByVal CurrentOptQuantity1 As String, ByVal CurrentOptQuantity2 As String, ByVal CurrentOptQuantity3 As String, ByVal CurrentOptQuantity4 As String, ByVal CurrentOptQuantity5 As String, ByVal CurrentRowQuantity1 As String, ByVal CurrentRowQuantity2 As String, ByVal CurrentRowQuantity3 As String, ByVal CurrentRowQuantity4 As String, ByVal CurrentRowQuantity5 As String, ByVal CurrentRowPrdt1 As String, ByVal CurrentRowPrdt2 As String, ByVal CurrentRowPrdt3 As String, ByVal CurrentRowPrdt4 As String, ByVal CurrentRowPrdt5 As String, ByVal CurrentRowCount1 As String, ByVal CurrentRowCount2 As String, ByVal CurrentRowCount3 As String, ByVal CurrentRowCount4 As String, ByVal CurrentRowCount5 As String, ByVal CurrentOptTrans1 As String, ByVal CurrentOptTrans2 As String, ByVal CurrentOptTrans3 As String, ByVal CurrentOptTrans4 As String, ByVal CurrentOptTrans5 As String, ByVal CurrentOptPrdt1 As String, ByVal CurrentOptPrdt2 As String, ByVal CurrentOptPrdt3 As String, ByVal CurrentOptPrdt4 As String, ByVal CurrentOptPrdt5 As String, ByVal CurrentOptTransFixed1 As String, ByVal CurrentOptTransFixed2 As String, ByVal CurrentOptTransFixed3 As String, ByVal CurrentOptTransFixed4 As String, ByVal CurrentOptTransFixed5 As String, ByVal CurrentRowNewSiteName1 As String, ByVal CurrentRowNewSiteName2 As String, ByVal CurrentRowNewSiteName3 As String, ByVal CurrentRowNewSiteName4 As String, ByVal CurrentRowNewSiteName5 As String)

        ' Each eligibility flag is true when mProductID contains that product's letter.
        ' String.Contains compares case-sensitively, so a lowercase "a" does not mark product A.
        Dim CWDirectShipEligibility1 As Boolean

        If mProductID.Contains("A") Then
            CWDirectShipEligibility1 = True
        Else
            CWDirectShipEligibility1 = False
        End If


        ' Flags 2 to 5 follow the same rule for B to E. A merge of two products needs both of
        ' their flags, unless mProductID is blank or "*".
        Dim CWDirectShipEligibility2 As Boolean

        If mProductID.Contains("B") Then
            CWDirectShipEligibility2 = True
        Else
            CWDirectShipEligibility2 = False
        End If


        Dim CWDirectShipEligibility3 As Boolean

        If mProductID.Contains("C") Then
            CWDirectShipEligibility3 = True
        Else
            CWDirectShipEligibility3 = False
        End If

        Dim CWDirectShipEligibility4 As Boolean

        If mProductID.Contains("D") Then
            CWDirectShipEligibility4 = True
        Else
            CWDirectShipEligibility4 = False
        End If

        Dim CWDirectShipEligibility5 As Boolean

        If mProductID.Contains("E") Then
            CWDirectShipEligibility5 = True
        Else
            CWDirectShipEligibility5 = False
        End If


        If mDiagnostics Then
            If cwSiteName.Contains(dSiteName) Then
                dSiteName = dSiteName
            End If
        End If

        'Logic added to make sure all fleet values are positive
        'If a zero value is added to wb column by VBA, crash occurs feeding negative value into table value
        If iFleet1v1 < 0 Then
            ' A negative value is divided by -100, so -250 becomes 2.5; a positive value is left
            ' as it is. Only these double copies change. The string Fleet1v values, which set the
            ' quantity capacity, keep their sign, and the doubles are used only for the Prdt
            ' capacity test.
            iFleet1v1 = iFleet1v1 / -100
        End If
        If iFleet1v2 < 0 Then
            iFleet1v2 = iFleet1v2 / -100
        End If
        If iFleet1v3 < 0 Then
            iFleet1v3 = iFleet1v3 / -100
        End If
        If iFleet1v4 < 0 Then
            iFleet1v4 = iFleet1v4 / -100
        End If
        If iFleet1v5 < 0 Then
            iFleet1v5 = iFleet1v5 / -100
        End If

        ' tdestination keeps the target the caller passed in, so it can be put back at the end if
        ' no other site is found. destination collects the site of the last product merged while
        ' the target is open.
        Dim tdestination As String = CWTarget
        Dim destination As String = ""

        ' Solution 8 always takes the consolidating branch. Solution 7 takes it only when mRouting
        ' is set, and any other solution takes the plain copy branch below.
        If mCurrentSolutionID = 8 Or (mCurrentSolutionID = 7 And mRouting) Then
            ' CDec(CurrentRowQuantity1) runs only for product 1 and only when the value is not
            ' blank; a blank value counts as zero here, as with the blank default further down.
            ' The flag string has one slot per product: A at index 0, then E, D, C
            ' and B at 1 to 4. Index 5 is set here and again on each merge into A.
            If CWPrdts = 1 AndAlso CurrentRowQuantity1 <> "" AndAlso CDec(CurrentRowQuantity1) > 0 Then
                CWstrcheck = "100001"
            End If
            ' CWTarget becomes this product's checked new site name, and the merge tests below
            ' compare other products' sites against it. The label has six characters: the
            ' product's letter at the position matching its number (0 for A to 4 for E), then "_".
            ' Merged letters fill the blank positions.
            If CWPrdts = 1 Then
                CWTarget = checkSitename(CurrentRowNewSiteName1)
                CWPrdtName = "A    _"
                ' Only the current product's three strings get the blank-to-"0" default; the other
                ' products' values read by the merge tests below are used as passed.
                If CurrentRowQuantity1 = "" Then CurrentRowQuantity1 = "0"
                If CurrentRowPrdt1 = "" Then CurrentRowPrdt1 = "0"
                If CurrentRowCount1 = "" Then CurrentRowCount1 = "0"
                ' Values are divided by this product's own demand cycle. For example, a quantity
                ' of "120" with cwDemandCycle(1) = 4 gives CWRowQuantity "30". A cycle of 0 makes
                ' the Decimal division throw. If the capacity is not positive, the quantity, Prdt,
                ' count and rates keep whatever the caller passed in.
                If CDec(Fleet1v1) > 0 Then
                    CWRowQuantity = CDec(CurrentRowQuantity1) / CDec(cwDemandCycle(1))
                    CWRowPrdt = CDec(CurrentRowPrdt1) / CDec(cwDemandCycle(1))
                    CWRowCount = CDec(CurrentRowCount1) / CDec(cwDemandCycle(1))
                    CWOptTransRate = CurrentOptTrans1
                    CWOptPrdtRate = CurrentOptPrdt1
                    CWOptTransFixed = CurrentOptTransFixed1
                End If
            End If
            ' B uses cwDemandCycle(2) and the capacity in Fleet1v2, and its letter sits at label
            ' position 1.
            If CWPrdts = 2 Then
                CWTarget = checkSitename(CurrentRowNewSiteName2)
                CWPrdtName = " B   _"
                If CurrentRowQuantity2 = "" Then CurrentRowQuantity2 = "0"
                If CurrentRowPrdt2 = "" Then CurrentRowPrdt2 = "0"
                If CurrentRowCount2 = "" Then CurrentRowCount2 = "0"
                If CDec(Fleet1v2) > 0 Then
                    CWRowQuantity = CDec(CurrentRowQuantity2) / CDec(cwDemandCycle(2))
                    CWRowPrdt = CDec(CurrentRowPrdt2) / CDec(cwDemandCycle(2))
                    CWRowCount = CDec(CurrentRowCount2) / CDec(cwDemandCycle(2))
                    CWOptTransRate = CurrentOptTrans2
                    CWOptPrdtRate = CurrentOptPrdt2
                    CWOptTransFixed = CurrentOptTransFixed2
                End If
            End If
            ' C uses cwDemandCycle(3) and Fleet1v3, with its letter at label position 2.
            If CWPrdts = 3 Then
                CWTarget = checkSitename(CurrentRowNewSiteName3)
                CWPrdtName = "  C  _"
                If CurrentRowQuantity3 = "" Then CurrentRowQuantity3 = "0"
                If CurrentRowPrdt3 = "" Then CurrentRowPrdt3 = "0"
                If CurrentRowCount3 = "" Then CurrentRowCount3 = "0"
                If CDec(Fleet1v3) > 0 Then
                    CWRowQuantity = CDec(CurrentRowQuantity3) / CDec(cwDemandCycle(3))
                    CWRowPrdt = CDec(CurrentRowPrdt3) / CDec(cwDemandCycle(3))
                    CWRowCount = CDec(CurrentRowCount3) / CDec(cwDemandCycle(3))
                    CWOptTransRate = CurrentOptTrans3
                    CWOptPrdtRate = CurrentOptPrdt3
                    CWOptTransFixed = CurrentOptTransFixed3
                End If
            End If
            ' D uses cwDemandCycle(4) and Fleet1v4, with its letter at label position 3.
            If CWPrdts = 4 Then
                CWTarget = checkSitename(CurrentRowNewSiteName4)
                CWPrdtName = "   D _"
                If CurrentRowQuantity4 = "" Then CurrentRowQuantity4 = "0"
                If CurrentRowPrdt4 = "" Then CurrentRowPrdt4 = "0"
                If CurrentRowCount4 = "" Then CurrentRowCount4 = "0"
                If CDec(Fleet1v4) > 0 Then
                    CWRowQuantity = CDec(CurrentRowQuantity4) / CDec(cwDemandCycle(4))
                    CWRowPrdt = CDec(CurrentRowPrdt4) / CDec(cwDemandCycle(4))
                    CWRowCount = CDec(CurrentRowCount4) / CDec(cwDemandCycle(4))
                    CWOptTransRate = CurrentOptTrans4
                    CWOptPrdtRate = CurrentOptPrdt4
                    CWOptTransFixed = CurrentOptTransFixed4
                End If
            End If
            ' E uses cwDemandCycle(5) and Fleet1v5, with its letter at label position 4. The merge
            ' steps below have no block for product 5 as host, so E only ever joins a
            ' lower-numbered product.
            If CWPrdts = 5 Then
                CWTarget = checkSitename(CurrentRowNewSiteName5)
                CWPrdtName = "    E_"
                If CurrentRowQuantity5 = "" Then CurrentRowQuantity5 = "0"
                If CurrentRowPrdt5 = "" Then CurrentRowPrdt5 = "0"
                If CurrentRowCount5 = "" Then CurrentRowCount5 = "0"
                If CDec(Fleet1v5) > 0 Then
                    CWRowQuantity = CDec(CurrentRowQuantity5) / CDec(cwDemandCycle(5))
                    CWRowPrdt = CDec(CurrentRowPrdt5) / CDec(cwDemandCycle(5))
                    CWRowCount = CDec(CurrentRowCount5) / CDec(cwDemandCycle(5))
                    CWOptTransRate = CurrentOptTrans5
                    CWOptPrdtRate = CurrentOptPrdt5
                    CWOptTransFixed = CurrentOptTransFixed5
                End If
            End If
            ' Rates still blank after trimming become "0", including those left over from the
            ' caller when the capacity test above failed. A rate made only of spaces counts as
            ' blank.
            If String.IsNullOrEmpty(CWOptTransRate.Trim) Then CWOptTransRate = "0"
            If String.IsNullOrEmpty(CWOptPrdtRate.Trim) Then CWOptPrdtRate = "0"
            If String.IsNullOrEmpty(CWOptTransFixed.Trim) Then CWOptTransFixed = "0"

            ' With A as host, B, C, D and E are tried in that order and each one that passes is
            ' added to A's scaled totals. Every test must hold: both capacities positive, A's
            ' running quantity positive, eligibility, a positive optimal quantity for the guest,
            ' equal Fleet10 values, a matching target, and both capacity sums. The guest's values
            ' are divided by the host's cycle, cwDemandCycle(CWPrdts), not by their own.
            If CWPrdts = 1 Then
                ' And and AndAlso share one precedence level and bind tighter than Or, so the
                ' target clause reads as (blank target And intSwitch = 1) Or (guest's checked site
                ' equals the target). Plain And evaluates both of its sides, so the later
                ' conversions and divisions run even when an earlier clause is false.
                If CDec(Fleet1v1) > 0 And CDec(Fleet1v2) > 0 And CDec(CWRowQuantity) > 0 _
                    AndAlso (mProductID.Trim = "" Or mProductID.Trim = "*" Or (CWDirectShipEligibility1 And CWDirectShipEligibility2)) _
                    And CDec(CurrentOptQuantity2) > 0 And Fleet10v1 = Fleet10v2 _
                    And CDec(Fleet1v1) > 0 And CDec(Fleet1v2) > 0 _
                    And (CWTarget.Trim = "" And intSwitch = 1 Or checkSitename(CurrentRowNewSiteName2) = CWTarget.Trim) _
                    And CDec(CWRowQuantity + CurrentRowQuantity2 / cwDemandCycle(CWPrdts)) <= CDec(Fleet1v1) _
                    And CDec(CWRowPrdt + CurrentRowPrdt2 / cwDemandCycle(CWPrdts)) <= iFleet1v1 Then

                    ' The division turns the guest's string into a number, so + adds numerically
                    ' rather than joining strings. For example, a running 30 plus "40" / 4 gives
                    ' 40, which passes above only if Fleet1v1 is at least 40.
                    CWRowQuantity = CDec(CWRowQuantity) + CDec(CurrentRowQuantity2 / cwDemandCycle(CWPrdts))
                    ' B's flag is at index 4, and index 5 is set as well. The later call for
                    ' product 2 reads both flags to zero B's own row.
                    CWstrcheck = CWstrcheck.Remove(4, 1)
                    CWstrcheck = CWstrcheck.Insert(4, "1")
                    CWstrcheck = CWstrcheck.Remove(5, 1)
                    CWstrcheck = CWstrcheck.Insert(5, "1")
                    ' Prdt and count grow by the guest's values over the same host cycle. The Prdt
                    ' sum was already checked against iFleet1v1; the count is not checked.
                    CWRowPrdt = CDec(CWRowPrdt) + CDec(CurrentRowPrdt2 / cwDemandCycle(CWPrdts))
                    CWRowCount = CDec(CWRowCount) + CDec(CurrentRowCount2 / cwDemandCycle(CWPrdts))
                    ' The letter goes in only when the guest's raw quantity is positive, so a
                    ' guest merged with zero quantity leaves its label position blank.
                    If CDec(CurrentRowQuantity2) > 0 Then
                        CWPrdtName = CWPrdtName.Remove(1, 1)
                        CWPrdtName = CWPrdtName.Insert(1, "B")
                    End If
                    ' With an open target, the host takes the guest's site as destination. The
                    ' host's CWDistance entries at slot 1 and slot 1 + nDepot, and its CWDepot
                    ' entry for this row, take the guest's values. A later merge in the same call
                    ' overwrites them again, so the last merged guest wins.
                    If CWTarget.Trim = "" And intSwitch = 1 Then '(1.12 10/26/2011)
                        destination = checkSitename(CurrentRowNewSiteName2)
                        CWDistance(1, rowindex) = CWDistance(2, rowindex)
                        CWDistance(1 + nDepot, rowindex) = CWDistance(2 + nDepot, rowindex)
                        CWDepot(1, rowindex) = CWDepot(2, rowindex)
                    End If
                End If
                ' C is tested against A's totals as they stand now, which already include B if B
                ' was merged, so each capacity sum gets tighter with every guest.
                If CDec(Fleet1v1) > 0 And CDec(Fleet1v3) > 0 And CDec(CWRowQuantity) > 0 _
                    AndAlso (mProductID.Trim = "" Or mProductID.Trim = "*" Or (CWDirectShipEligibility1 And CWDirectShipEligibility3)) _
                    And CDec(CurrentOptQuantity3) > 0 And Fleet10v1 = Fleet10v3 _
                    And CDec(Fleet1v1) > 0 And CDec(Fleet1v3) > 0 _
                    And (CWTarget.Trim = "" And intSwitch = 1 Or checkSitename(CurrentRowNewSiteName3) = CWTarget.Trim) _
                    And CDec(CWRowQuantity + CurrentRowQuantity3 / cwDemandCycle(CWPrdts)) <= CDec(Fleet1v1) _
                    And CDec(CWRowPrdt + CurrentRowPrdt3 / cwDemandCycle(CWPrdts)) <= iFleet1v1 Then

                    CWRowQuantity = CDec(CWRowQuantity) + CDec(CurrentRowQuantity3 / cwDemandCycle(CWPrdts))
                    ' C's flag is at index 3. Index 5 is set again on every merge into A.
                    CWstrcheck = CWstrcheck.Remove(3, 1)
                    CWstrcheck = CWstrcheck.Insert(3, "1")
                    CWstrcheck = CWstrcheck.Remove(5, 1)
                    CWstrcheck = CWstrcheck.Insert(5, "1")
                    CWRowPrdt = CDec(CWRowPrdt) + CDec(CurrentRowPrdt3 / cwDemandCycle(CWPrdts))
                    CWRowCount = CDec(CWRowCount) + CDec(CurrentRowCount3 / cwDemandCycle(CWPrdts))
                    If CDec(CurrentRowQuantity3) > 0 Then
                        CWPrdtName = CWPrdtName.Remove(2, 1)
                        CWPrdtName = CWPrdtName.Insert(2, "C")
                    End If
                    If CWTarget.Trim = "" And intSwitch = 1 Then '(1.12 10/26/2011)
                        destination = checkSitename(CurrentRowNewSiteName3)
                        CWDistance(1, rowindex) = CWDistance(3, rowindex)
                        CWDistance(1 + nDepot, rowindex) = CWDistance(3 + nDepot, rowindex)
                        CWDepot(1, rowindex) = CWDepot(3, rowindex)
                    End If
                End If
                ' D against A: D's flag is at index 2, and its CWDistance and CWDepot slots are 4
                ' and 4 + nDepot.
                If CDec(Fleet1v1) > 0 And CDec(Fleet1v4) > 0 And CDec(CWRowQuantity) > 0 _
                    AndAlso (mProductID.Trim = "" Or mProductID.Trim = "*" Or (CWDirectShipEligibility1 And CWDirectShipEligibility4)) _
                    And CDec(CurrentOptQuantity4) > 0 And Fleet10v1 = Fleet10v4 _
                    And CDec(Fleet1v1) > 0 And CDec(Fleet1v4) > 0 _
                    And (CWTarget.Trim = "" And intSwitch = 1 Or checkSitename(CurrentRowNewSiteName4) = CWTarget.Trim) _
                    And CDec(CWRowQuantity + CurrentRowQuantity4 / cwDemandCycle(CWPrdts)) <= CDec(Fleet1v1) _
                    And CDec(CWRowPrdt + CurrentRowPrdt4 / cwDemandCycle(CWPrdts)) <= iFleet1v1 Then

                    CWRowQuantity = CDec(CWRowQuantity) + CDec(CurrentRowQuantity4 / cwDemandCycle(CWPrdts))
                    CWstrcheck = CWstrcheck.Remove(2, 1)
                    CWstrcheck = CWstrcheck.Insert(2, "1")
                    CWstrcheck = CWstrcheck.Remove(5, 1)
                    CWstrcheck = CWstrcheck.Insert(5, "1")
                    CWRowPrdt = CDec(CWRowPrdt) + CDec(CurrentRowPrdt4 / cwDemandCycle(CWPrdts))
                    CWRowCount = CDec(CWRowCount) + CDec(CurrentRowCount4 / cwDemandCycle(CWPrdts))
                    If CDec(CurrentRowQuantity4) > 0 Then
                        CWPrdtName = CWPrdtName.Remove(3, 1)
                        CWPrdtName = CWPrdtName.Insert(3, "D")
                    End If
                    If CWTarget.Trim = "" And intSwitch = 1 Then '(1.12 10/26/2011)
                        destination = checkSitename(CurrentRowNewSiteName4)
                        CWDistance(1, rowindex) = CWDistance(4, rowindex)
                        CWDistance(1 + nDepot, rowindex) = CWDistance(4 + nDepot, rowindex)
                        CWDepot(1, rowindex) = CWDepot(4, rowindex)
                    End If
                End If
                ' E against A: E's flag is at index 1, the last product slot before index 5.
                If CDec(Fleet1v1) > 0 And CDec(Fleet1v5) > 0 And CDec(CWRowQuantity) > 0 _
                    AndAlso (mProductID.Trim = "" Or mProductID.Trim = "*" Or (CWDirectShipEligibility1 And CWDirectShipEligibility5)) _
                    And CDec(CurrentOptQuantity5) > 0 And Fleet10v1 = Fleet10v5 _
                    And CDec(Fleet1v1) > 0 And CDec(Fleet1v5) > 0 _
                    And (CWTarget.Trim = "" And intSwitch = 1 Or checkSitename(CurrentRowNewSiteName5) = CWTarget.Trim) _
                    And CDec(CWRowQuantity + CurrentRowQuantity5 / cwDemandCycle(CWPrdts)) <= CDec(Fleet1v1) _
                    And CDec(CWRowPrdt + CurrentRowPrdt5 / cwDemandCycle(CWPrdts)) <= iFleet1v1 Then

                    CWRowQuantity = CDec(CWRowQuantity) + CDec(CurrentRowQuantity5 / cwDemandCycle(CWPrdts))
                    CWstrcheck = CWstrcheck.Remove(1, 1)
                    CWstrcheck = CWstrcheck.Insert(1, "1")
                    CWstrcheck = CWstrcheck.Remove(5, 1)
                    CWstrcheck = CWstrcheck.Insert(5, "1")
                    CWRowPrdt = CDec(CWRowPrdt) + CDec(CurrentRowPrdt5 / cwDemandCycle(CWPrdts))
                    CWRowCount = CDec(CWRowCount) + CDec(CurrentRowCount5 / cwDemandCycle(CWPrdts))
                    If CDec(CurrentRowQuantity5) > 0 Then
                        CWPrdtName = CWPrdtName.Remove(4, 1)
                        CWPrdtName = CWPrdtName.Insert(4, "E")
                    End If
                    If CWTarget.Trim = "" And intSwitch = 1 Then '(1.12 10/26/2011)
                        destination = checkSitename(CurrentRowNewSiteName5)
                        CWDistance(1, rowindex) = CWDistance(5, rowindex)
                        CWDistance(1 + nDepot, rowindex) = CWDistance(5 + nDepot, rowindex)
                        CWDepot(1, rowindex) = CWDepot(5, rowindex)
                    End If
                End If
            End If
            ' B as host first checks whether the product 1 call already folded B into A.
            If CWPrdts = 2 Then
                ' Flags 4 and 5 both set means B was merged into A. B's quantity and Prdt are then
                ' zeroed, which also fails the CWRowQuantity > 0 test below, so B takes no guests.
                ' The count and rates stay as computed above.
                If (CWstrcheck.Substring(0)(4) = "1") And (CWstrcheck.Substring(0)(5) = "1") Then
                    CWRowQuantity = "0"
                    CWRowPrdt = "0"
                End If
                ' Each guest is tried only while its own flag is clear, so a product already
                ' folded into A is not added a second time. Merges into B leave index 5 unchanged;
                ' it is set only by "100001" or by a merge into A.
                If CDec(Fleet1v2) > 0 And CDec(Fleet1v3) > 0 And CDec(CWRowQuantity) > 0 _
                  And (CWstrcheck.Substring(0)(3) <> "1") _
                  AndAlso (mProductID.Trim = "" Or mProductID.Trim = "*" Or (CWDirectShipEligibility2 And CWDirectShipEligibility3)) _
                  And CDec(CurrentOptQuantity3) > 0 And Fleet10v2 = Fleet10v3 _
                  And CDec(Fleet1v2) > 0 And CDec(Fleet1v3) > 0 _
                  And (CWTarget.Trim = "" And intSwitch = 1 Or checkSitename(CurrentRowNewSiteName3) = CWTarget.Trim) _
                  And CDec(CWRowQuantity + CurrentRowQuantity3 / cwDemandCycle(CWPrdts)) <= CDec(Fleet1v2) _
                  And CDec(CWRowPrdt + CurrentRowPrdt3 / cwDemandCycle(CWPrdts)) <= iFleet1v2 Then

                    CWRowQuantity = CDec(CWRowQuantity) + CDec(CurrentRowQuantity3 / cwDemandCycle(CWPrdts))
                    CWstrcheck = CWstrcheck.Remove(3, 1)
                    CWstrcheck = CWstrcheck.Insert(3, "1")
                    CWRowPrdt = CDec(CWRowPrdt) + CDec(CurrentRowPrdt3 / cwDemandCycle(CWPrdts))
                    CWRowCount = CDec(CWRowCount) + CDec(CurrentRowCount3 / cwDemandCycle(CWPrdts))
                    If CDec(CurrentRowQuantity3) > 0 Then
                        CWPrdtName = CWPrdtName.Remove(2, 1)
                        CWPrdtName = CWPrdtName.Insert(2, "C")
                    End If
                    ' For host B, CWDistance slots 2 and 2 + nDepot and CWDepot slot 2 take the
                    ' guest's values for this row.
                    If CWTarget.Trim = "" And intSwitch = 1 Then '(1.12 10/26/2011)
                        destination = checkSitename(CurrentRowNewSiteName3)
                        CWDistance(2, rowindex) = CWDistance(3, rowindex)
                        CWDistance(2 + nDepot, rowindex) = CWDistance(3 + nDepot, rowindex)
                        CWDepot(2, rowindex) = CWDepot(3, rowindex)
                    End If
                End If
                ' D against B: the test skips D if its index 2 flag was already set by a merge
                ' into A.
                If CDec(Fleet1v2) > 0 And CDec(Fleet1v4) > 0 And CDec(CWRowQuantity) > 0 _
                  And (CWstrcheck.Substring(0)(2) <> "1") _
                  AndAlso (mProductID.Trim = "" Or mProductID.Trim = "*" Or (CWDirectShipEligibility2 And CWDirectShipEligibility4)) _
                  And CDec(CurrentOptQuantity4) > 0 And Fleet10v2 = Fleet10v4 _
                  And CDec(Fleet1v2) > 0 And CDec(Fleet1v4) > 0 _
                  And (CWTarget.Trim = "" And intSwitch = 1 Or checkSitename(CurrentRowNewSiteName4) = CWTarget.Trim) _
                  And CDec(CWRowQuantity + CurrentRowQuantity4 / cwDemandCycle(CWPrdts)) <= CDec(Fleet1v2) _
                  And CDec(CWRowPrdt + CurrentRowPrdt4 / cwDemandCycle(CWPrdts)) <= iFleet1v2 Then

                    CWRowQuantity = CDec(CWRowQuantity) + CDec(CurrentRowQuantity4 / cwDemandCycle(CWPrdts))
                    CWstrcheck = CWstrcheck.Remove(2, 1)
                    CWstrcheck = CWstrcheck.Insert(2, "1")
                    CWRowPrdt = CDec(CWRowPrdt) + CDec(CurrentRowPrdt4 / cwDemandCycle(CWPrdts))
                    CWRowCount = CDec(CWRowCount) + CDec(CurrentRowCount4 / cwDemandCycle(CWPrdts))
                    If CDec(CurrentRowQuantity4) > 0 Then
                        CWPrdtName = CWPrdtName.Remove(3, 1)
                        CWPrdtName = CWPrdtName.Insert(3, "D")
                    End If
                    If CWTarget.Trim = "" And intSwitch = 1 Then '(1.12 10/26/2011)
                        destination = checkSitename(CurrentRowNewSiteName4)
                        CWDistance(2, rowindex) = CWDistance(4, rowindex)
                        CWDistance(2 + nDepot, rowindex) = CWDistance(4 + nDepot, rowindex)
                        CWDepot(2, rowindex) = CWDepot(4, rowindex)
                    End If
                End If
                ' E against B uses index 1, so E, if still free, can join B after C or D did.
                If CDec(Fleet1v2) > 0 And CDec(Fleet1v5) > 0 And CDec(CWRowQuantity) > 0 _
                  And (CWstrcheck.Substring(0)(1) <> "1") _
                  AndAlso (mProductID.Trim = "" Or mProductID.Trim = "*" Or (CWDirectShipEligibility2 And CWDirectShipEligibility5)) _
                  And CDec(CurrentOptQuantity5) > 0 And Fleet10v2 = Fleet10v5 _
                  And CDec(Fleet1v2) > 0 And CDec(Fleet1v5) > 0 _
                  And (CWTarget.Trim = "" And intSwitch = 1 Or checkSitename(CurrentRowNewSiteName5) = CWTarget.Trim) _
                  And CDec(CWRowQuantity + CurrentRowQuantity5 / cwDemandCycle(CWPrdts)) <= CDec(Fleet1v2) _
                  And CDec(CWRowPrdt + CurrentRowPrdt5 / cwDemandCycle(CWPrdts)) <= iFleet1v2 Then

                    CWRowQuantity = CDec(CWRowQuantity) + CDec(CurrentRowQuantity5 / cwDemandCycle(CWPrdts))
                    CWstrcheck = CWstrcheck.Remove(1, 1)
                    CWstrcheck = CWstrcheck.Insert(1, "1")
                    CWRowPrdt = CDec(CWRowPrdt) + CDec(CurrentRowPrdt5 / cwDemandCycle(CWPrdts))
                    CWRowCount = CDec(CWRowCount) + CDec(CurrentRowCount5 / cwDemandCycle(CWPrdts))
                    If CDec(CurrentRowQuantity5) > 0 Then
                        CWPrdtName = CWPrdtName.Remove(4, 1)
                        CWPrdtName = CWPrdtName.Insert(4, "E")
                    End If
                    If CWTarget.Trim = "" And intSwitch = 1 Then '(1.12 10/26/2011)
                        destination = checkSitename(CurrentRowNewSiteName5)
                        CWDistance(2, rowindex) = CWDistance(5, rowindex)
                        CWDistance(2 + nDepot, rowindex) = CWDistance(5 + nDepot, rowindex)
                        CWDepot(2, rowindex) = CWDepot(5, rowindex)
                    End If
                End If
            End If
            ' C's row is zeroed when its flag at index 3 is set together with index 5 or index 4.
            ' For example, "100101" (A had quantity and C merged into A) zeroes C here, and no
            ' guest can join it.
            If CWPrdts = 3 Then
                If ((CWstrcheck.Substring(0)(3) = "1") And (CWstrcheck.Substring(0)(5) = "1")) _
                    Or ((CWstrcheck.Substring(0)(3) = "1") And (CWstrcheck.Substring(0)(4) = "1")) Then
                    CWRowQuantity = "0"
                    CWRowPrdt = "0"
                End If
                ' C as host can take D and then E, each only if still unflagged, against the
                ' capacities Fleet1v3 and iFleet1v3.
                If CDec(Fleet1v3) > 0 And CDec(Fleet1v4) > 0 And CDec(CWRowQuantity) > 0 _
                  And (CWstrcheck.Substring(0)(2) <> "1") _
                  AndAlso (mProductID.Trim = "" Or mProductID.Trim = "*" Or (CWDirectShipEligibility3 And CWDirectShipEligibility4)) _
                  And CDec(CurrentOptQuantity4) > 0 And Fleet10v3 = Fleet10v4 _
                  And CDec(Fleet1v3) > 0 And CDec(Fleet1v4) > 0 _
                  And (CWTarget.Trim = "" And intSwitch = 1 Or checkSitename(CurrentRowNewSiteName4) = CWTarget.Trim) _
                  And CDec(CWRowQuantity + CurrentRowQuantity4 / cwDemandCycle(CWPrdts)) <= CDec(Fleet1v3) _
                  And CDec(CWRowPrdt + CurrentRowPrdt4 / cwDemandCycle(CWPrdts)) <= iFleet1v3 Then

                    CWRowQuantity = CDec(CWRowQuantity) + CDec(CurrentRowQuantity4 / cwDemandCycle(CWPrdts))
                    CWstrcheck = CWstrcheck.Remove(2, 1)
                    CWstrcheck = CWstrcheck.Insert(2, "1")
                    CWRowPrdt = CDec(CWRowPrdt) + CDec(CurrentRowPrdt4 / cwDemandCycle(CWPrdts))
                    CWRowCount = CDec(CWRowCount) + CDec(CurrentRowCount4 / cwDemandCycle(CWPrdts))
                    If CDec(CurrentRowQuantity4) > 0 Then
                        CWPrdtName = CWPrdtName.Remove(3, 1)
                        CWPrdtName = CWPrdtName.Insert(3, "D")
                    End If
                    If CWTarget.Trim = "" And intSwitch = 1 Then '(1.12 10/26/2011)
                        destination = checkSitename(CurrentRowNewSiteName4)
                        ' For host C, the row's CWDistance slots 3 and 3 + nDepot and CWDepot slot
                        ' 3 take the guest's entries.
                        CWDistance(3, rowindex) = CWDistance(4, rowindex)
                        CWDistance(3 + nDepot, rowindex) = CWDistance(4 + nDepot, rowindex)
                        CWDepot(3, rowindex) = CWDepot(4, rowindex)
                    End If
                End If
                If CDec(Fleet1v3) > 0 And CDec(Fleet1v5) > 0 And CDec(CWRowQuantity) > 0 _
                  And (CWstrcheck.Substring(0)(1) <> "1") _
                  AndAlso (mProductID.Trim = "" Or mProductID.Trim = "*" Or (CWDirectShipEligibility3 And CWDirectShipEligibility5)) _
                  And CDec(CurrentOptQuantity5) > 0 And Fleet10v3 = Fleet10v5 _
                  And CDec(Fleet1v3) > 0 And CDec(Fleet1v5) > 0 _
                  And (CWTarget.Trim = "" And intSwitch = 1 Or checkSitename(CurrentRowNewSiteName5) = CWTarget.Trim) _
                  And CDec(CWRowQuantity + CurrentRowQuantity5 / cwDemandCycle(CWPrdts)) <= CDec(Fleet1v3) _
                  And CDec(CWRowPrdt + CurrentRowPrdt5 / cwDemandCycle(CWPrdts)) <= iFleet1v3 Then

                    CWRowQuantity = CDec(CWRowQuantity) + CDec(CurrentRowQuantity5 / cwDemandCycle(CWPrdts))
                    CWstrcheck = CWstrcheck.Remove(1, 1)
                    CWstrcheck = CWstrcheck.Insert(1, "1")
                    CWRowPrdt = CDec(CWRowPrdt) + CDec(CurrentRowPrdt5 / cwDemandCycle(CWPrdts))
                    CWRowCount = CDec(CWRowCount) + CDec(CurrentRowCount5 / cwDemandCycle(CWPrdts))
                    If CDec(CurrentRowQuantity5) > 0 Then
                        CWPrdtName = CWPrdtName.Remove(4, 1)
                        CWPrdtName = CWPrdtName.Insert(4, "E")
                    End If
                    If CWTarget.Trim = "" And intSwitch = 1 Then '(1.12 10/26/2011)
                        destination = checkSitename(CurrentRowNewSiteName5)
                        CWDistance(3, rowindex) = CWDistance(5, rowindex)
                        CWDistance(3 + nDepot, rowindex) = CWDistance(5 + nDepot, rowindex)
                        CWDepot(3, rowindex) = CWDepot(5, rowindex)
                    End If
                End If
            End If
            ' D's row is zeroed when its flag at index 2 is set together with any of indexes 3, 4
            ' or 5.
            If CWPrdts = 4 Then
                If ((CWstrcheck.Substring(0)(2) = "1") And (CWstrcheck.Substring(0)(5) = "1")) _
                    Or ((CWstrcheck.Substring(0)(2) = "1") And (CWstrcheck.Substring(0)(4) = "1")) _
                    Or ((CWstrcheck.Substring(0)(2) = "1") And (CWstrcheck.Substring(0)(3) = "1")) Then
                    CWRowQuantity = "0"
                    CWRowPrdt = "0"
                End If
                ' D can host only E, the one product numbered above it, and only if E's index 1
                ' flag is still clear.
                If CDec(Fleet1v4) > 0 And CDec(Fleet1v5) > 0 And CDec(CWRowQuantity) > 0 _
                  And (CWstrcheck.Substring(0)(1) <> "1") _
                  AndAlso (mProductID.Trim = "" Or mProductID.Trim = "*" Or (CWDirectShipEligibility4 And CWDirectShipEligibility5)) _
                  And CDec(CurrentOptQuantity5) > 0 And Fleet10v4 = Fleet10v5 _
                  And CDec(Fleet1v4) > 0 And CDec(Fleet1v5) > 0 _
                  And (CWTarget.Trim = "" And intSwitch = 1 Or checkSitename(CurrentRowNewSiteName5) = CWTarget.Trim) _
                  And CDec(CWRowQuantity + CurrentRowQuantity5 / cwDemandCycle(CWPrdts)) <= CDec(Fleet1v4) _
                  And CDec(CWRowPrdt + CurrentRowPrdt5 / cwDemandCycle(CWPrdts)) <= iFleet1v4 Then

                    CWRowQuantity = CDec(CWRowQuantity) + CDec(CurrentRowQuantity5 / cwDemandCycle(CWPrdts))
                    CWstrcheck = CWstrcheck.Remove(1, 1)
                    CWstrcheck = CWstrcheck.Insert(1, "1")
                    CWRowPrdt = CDec(CWRowPrdt) + CDec(CurrentRowPrdt5 / cwDemandCycle(CWPrdts))
                    CWRowCount = CDec(CWRowCount) + CDec(CurrentRowCount5 / cwDemandCycle(CWPrdts))
                    If CDec(CurrentRowQuantity5) > 0 Then
                        CWPrdtName = CWPrdtName.Remove(4, 1)
                        CWPrdtName = CWPrdtName.Insert(4, "E")
                    End If
                    If CWTarget.Trim = "" And intSwitch = 1 Then '(1.12 10/26/2011)
                        destination = checkSitename(CurrentRowNewSiteName5)
                        CWDistance(4, rowindex) = CWDistance(5, rowindex)
                        CWDistance(4 + nDepot, rowindex) = CWDistance(5 + nDepot, rowindex)
                        CWDepot(4, rowindex) = CWDepot(5, rowindex)
                    End If
                End If
            End If
            ' An open target takes the site of the last merged guest. If nothing merged under an
            ' open target, destination is still empty and the incoming target kept in tdestination
            ' is put back.
            If CWTarget.Trim = "" Then
                CWTarget = destination
            End If
            If CWTarget.Trim = "" Then CWTarget = tdestination
        Else
            ' As in the consolidating branch, CDec(CurrentRowQuantity1) runs only for product 1
            ' and only when the value is not blank.
            If CWPrdts = 1 AndAlso CurrentRowQuantity1 <> "" AndAlso CDec(CurrentRowQuantity1) > 0 Then
                CWstrcheck = "100001"
            End If
            ' This branch never merges and never divides by the demand cycle. It copies the
            ' quantity, Prdt and row count as raw strings, blanks included.
            If CWPrdts = 1 Then
                ' CWTarget is still replaced by the checked new site name. Unlike the
                ' consolidating branch, a blank result here is not replaced with the incoming
                ' target.
                CWTarget = checkSitename(CurrentRowNewSiteName1)
                CWRowQuantity = CurrentRowQuantity1
                CWRowPrdt = CurrentRowPrdt1
                CWRowCount = CurrentRowCount1
                CWOptTransRate = CurrentOptTrans1
                CWOptPrdtRate = CurrentOptPrdt1
                CWOptTransFixed = CurrentOptTransFixed1
                CWPrdtName = "A    _"
            End If
            If CWPrdts = 2 Then
                CWTarget = checkSitename(CurrentRowNewSiteName2)
                CWRowQuantity = CurrentRowQuantity2
                CWRowPrdt = CurrentRowPrdt2
                CWRowCount = CurrentRowCount2
                CWOptTransRate = CurrentOptTrans2
                CWOptPrdtRate = CurrentOptPrdt2
                CWOptTransFixed = CurrentOptTransFixed2
                CWPrdtName = " B   _"
            End If
            If CWPrdts = 3 Then
                CWTarget = checkSitename(CurrentRowNewSiteName3)
                CWRowQuantity = CurrentRowQuantity3
                CWRowPrdt = CurrentRowPrdt3
                CWRowCount = CurrentRowCount3
                CWOptTransRate = CurrentOptTrans3
                CWOptPrdtRate = CurrentOptPrdt3
                CWOptTransFixed = CurrentOptTransFixed3
                CWPrdtName = "  C  _"
            End If
            If CWPrdts = 4 Then
                CWTarget = checkSitename(CurrentRowNewSiteName4)
                CWRowQuantity = CurrentRowQuantity4
                CWRowPrdt = CurrentRowPrdt4
                CWRowCount = CurrentRowCount4
                CWOptTransRate = CurrentOptTrans4
                CWOptPrdtRate = CurrentOptPrdt4
                CWOptTransFixed = CurrentOptTransFixed4
                CWPrdtName = "   D _"
            End If
            If CWPrdts = 5 Then
                CWTarget = checkSitename(CurrentRowNewSiteName5)
                CWRowQuantity = CurrentRowQuantity5
                CWRowPrdt = CurrentRowPrdt5
                CWRowCount = CurrentRowCount5
                CWOptTransRate = CurrentOptTrans5
                CWOptPrdtRate = CurrentOptPrdt5
                CWOptTransFixed = CurrentOptTransFixed5
                CWPrdtName = "    E_"
            End If
            ' Only the three rates get the blank-to-"0" rule here. A rate made only of spaces also
            ' becomes "0", because the test trims first.
            If String.IsNullOrEmpty(CWOptTransRate.Trim) Then CWOptTransRate = "0"
            If String.IsNullOrEmpty(CWOptPrdtRate.Trim) Then CWOptPrdtRate = "0"
            If String.IsNullOrEmpty(CWOptTransFixed.Trim) Then CWOptTransFixed = "0"
        End If
    End Sub

End Class
