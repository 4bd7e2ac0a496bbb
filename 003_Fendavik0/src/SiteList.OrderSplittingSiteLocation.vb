' Splits site-location demand into extra rows so that no row's per-cycle quantity exceeds a fleet
' capacity and no row's Prdt amount exceeds a per-cycle limit, working on five product slots.
' OrderSplitting1 loads the SiteLocation and LSUser tables and then scans the site rows again and
' again. At the first row where any slot is split, it writes the reduced remainder back into that
' row, appends a new row carrying the split-off amounts, and starts the scan over. Scanning stops
' after a pass with no split, and only then are all changes written back through the table
' adapter. The row filters and array lookups depend on control-level state such as mProductID,
' mRegionID, the bounded-area flags and the sNewSiteName arrays.
Partial Public Class SiteList

    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Each product slot n from 1 to 5 has its own fleet capacity Fleet1vn (a numeric string), Prdt
    ''' limit per cycle iFleet1vn and cycle length NewDemandCycle(n). NewDemandCycle therefore needs
    ''' entries 1 to 5, and a zero entry makes the Decimal divisions below throw. A slot is split
    ''' only on rows whose sNewSiteNamen entry, trimmed, equals OptSiteName trimmed.
    ''' </summary>
    Public Sub OrderSplitting1(ByRef newmaxsites As Integer, ByVal newmaxPrdts As Integer, ByVal Fleet1v1 As String, ByVal Fleet1v2 As String, ByVal Fleet1v3 As String, ByVal Fleet1v4 As String, ByVal Fleet1v5 As String, ByVal iFleet2v1 As Integer, ByVal iFleet2v2 As Integer, ByVal iFleet2v3 As Integer, ByVal iFleet2v4 As Integer, ByVal iFleet2v5 As Integer, ByVal iFleet1v1 As Double, ByVal iFleet1v2 As Double, ByVal iFleet1v3 As Double, ByVal iFleet1v4 As Double, ByVal iFleet1v5 As Double, ByVal NewDemandCycle() As Integer, ByVal OptSiteName As String, ByVal intAnySplit As Integer)

        ' Both tables are filled fresh from the database, so the whole split runs on an in-memory
        ' copy and nothing is saved until the Update call after the loop.
        Dim LSDataset As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dsLSLocation As New Database1DataSet.SiteLocationDataTable
        LSDataset.Fill(dsLSLocation)
        Dim LSUserAdapter As New Database1DataSetTableAdapters.LSUserTableAdapter
        Dim dsLSUser As New Database1DataSet.LSUserDataTable
        LSUserAdapter.Fill(dsLSUser)

        Dim drv() As Database1DataSet.LSUserRow
        Dim dtvLSUser As Database1DataSet.LSUserDataTable = dsLSUser

        ' The LSUser row for the current UserID is used only as the parent row passed to
        ' AddSiteLocationRow. If no row matches, drv is empty and drv(0) fails at the first split.
        drv = CType(dtvLSUser.Select("ID = " & UserID.ToString), Database1DataSet.LSUserRow())

        Dim P2xV1 As Integer
        Dim P2xV2 As Integer
        Dim strLSQty As String
        Dim strLSQty1 As String
        Dim strLSQty2 As String
        Dim strLSQty3 As String

        Dim strLSQty4 As String
        Dim strLSPrdt1 As String
        Dim strLSPrdt2 As String
        Dim strLSPrdt3 As String

        Dim strLSPrdt4 As String

        Dim strLSPrdt5 As String
        Dim strLSTrans1 As String
        Dim strLSTrans2 As String
        Dim strLSTrans3 As String

        Dim strLSTrans4 As String

        Dim strLSTrans5 As String

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        ' Vehvn holds the quantity split off for slot n and Ordvn the Prdt split off. Both also
        ' hold the quantity-to-Prdt ratio partway through a split, so their meaning depends on
        ' where in the slot block they are read.
        Dim Vehv1 As Decimal
        Dim Vehv2 As Decimal
        Dim Vehv3 As Decimal
        Dim Vehv4 As Decimal
        Dim Vehv5 As Decimal
        Dim Ordv1 As Decimal
        Dim Ordv2 As Decimal
        Dim Ordv3 As Decimal
        Dim Ordv4 As Decimal
        Dim Ordv5 As Decimal

        Dim S As Sites

        S = New Sites

        Dim ProductA As Boolean
        Dim ProductB As Boolean
        Dim ProductC As Boolean
        Dim ProductD As Boolean
        Dim ProductE As Boolean

        ' A product letter in mProductID enables splitting for that slot; for example "AC" enables
        ' slots 1 and 3. A blank mProductID enables every slot through the separate
        ' mProductID.Trim = "" checks below.
        If mProductID.Contains("A") Then
            ProductA = True
        Else
            ProductA = False
        End If
        If mProductID.Contains("B") Then
            ProductB = True
        Else
            ProductB = False
        End If
        If mProductID.Contains("C") Then
            ProductC = True
        Else
            ProductC = False
        End If
        If mProductID.Contains("D") Then
            ProductD = True
        Else
            ProductD = False
        End If
        If mProductID.Contains("E") Then
            ProductE = True
        Else
            ProductE = False
        End If

        ' A negative limit is turned into a positive fraction by dividing by -100, so -50 becomes
        ' 0.5 and -250 becomes 2.5. Zero and positive limits are used as given.
        If iFleet1v1 < 0 Then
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


        ' P2xV1 starts at 0, so at least one pass runs. Each pass first sets it to -1, and a split
        ' sets it to 1, so another pass runs only when the previous one split a row. An empty
        ' table, or one with no qualifying row, ends the loop after one pass.
        While (P2xV1 >= 0)

            intAnySplit = 0
            k = 0
            P2xV1 = -1
            ' Every pass scans from the first row and includes rows appended by earlier passes, so
            ' a remainder or split-off row that still exceeds the limits is split again later.
            For Each LSrow2 As Database1DataSet.SiteLocationRow In dsLSLocation.Rows

                ' k is the 1-based position of the row in dsLSLocation.Rows, counting rows the
                ' filters skip, and it indexes the sNewSiteName and sLSZipLocID arrays.
                k = k + 1

                i = 0

                ' i stays 0 unless the bounded-area option is on, and it is only consulted in that
                ' case.
                If radBoundedAreaOn = True Then
                    i = testBoundaryArea(1, LSrow2.Latitude, LSrow2.Longitude, BoundedAreaLat, BoundedAreaLong, BoundedAreaRadius)
                End If

                ' A row qualifies when its category value is at least 32, or at least 33 when
                ' ModelOnlySelectedSites is set, and its region matches mRegionID. Since And binds
                ' tighter than Or, the region test is one Or chain: blank or "*" matches all,
                ' "NE*" matches regions starting with NE, and "*NE" matches regions containing NE.
                ' Otherwise it needs an exact region match, or a non-blank SiteName1 to SiteName5
                ' that starts with mRegionID minus a trailing "*".
                If (((ReadSiteCategory(LSrow2.SiteCategories, "SiteCategories") >= 32) And (ModelOnlySelectedSites = False)) Or ((ReadSiteCategory(LSrow2.SiteCategories, "SiteCategories") >= 33) And (ModelOnlySelectedSites = True))) And (mRegionID.Contains("*") And LSrow2._Region.Trim.StartsWith(mRegionID.Trim.TrimEnd(CChar("*"))) Or (mRegionID.Trim = "" Or mRegionID.Trim = "*") Or LSrow2._Region.Trim = mRegionID.Trim Or mRegionID.Trim.StartsWith("*") And LSrow2._Region.Trim.Contains(mRegionID.Trim.TrimStart(CChar("*"))) Or LSrow2.SiteName1.Trim <> "" And LSrow2.SiteName1.Trim.StartsWith(mRegionID.Trim.TrimEnd(CChar("*"))) Or LSrow2.SiteName2.Trim <> "" And LSrow2.SiteName2.Trim.StartsWith(mRegionID.Trim.TrimEnd(CChar("*"))) Or LSrow2.SiteName3.Trim <> "" And LSrow2.SiteName3.Trim.StartsWith(mRegionID.Trim.TrimEnd(CChar("*"))) Or LSrow2.SiteName4.Trim <> "" And LSrow2.SiteName4.Trim.StartsWith(mRegionID.Trim.TrimEnd(CChar("*"))) Or LSrow2.SiteName5.Trim <> "" And LSrow2.SiteName5.Trim.StartsWith(mRegionID.Trim.TrimEnd(CChar("*"))) Or String.IsNullOrWhiteSpace(mRegionID) Or mRegionID.Trim = "*") Then
                    ' The row passes when no bounded area is selected, when neither option is set,
                    ' or when the area is on and testBoundaryArea returned 1 for the row's
                    ' coordinates.
                    If radBoundedAreaNone = True Or radBoundedAreaNone = False And radBoundedAreaOn = False Or radBoundedAreaOn = True And i = 1 Then

                        ' Remaining amounts are held as strings and converted with CDec at each
                        ' use. The Decimal results assigned back into them rely on implicit
                        ' conversion.
                        strLSQty = LSrow2.Quantity1

                        strLSQty1 = LSrow2.Quantity2
                        strLSQty2 = LSrow2.Quantity3
                        strLSQty3 = LSrow2.Quantity4
                        strLSQty4 = LSrow2.Quantity5
                        strLSPrdt1 = LSrow2.Prdt1
                        strLSPrdt2 = LSrow2.Prdt2
                        strLSPrdt3 = LSrow2.Prdt3
                        strLSPrdt4 = LSrow2.Prdt4
                        strLSPrdt5 = LSrow2.Prdt5
                        strLSTrans1 = LSrow2.Trans1
                        strLSTrans2 = LSrow2.Trans2
                        strLSTrans3 = LSrow2.Trans3
                        strLSTrans4 = LSrow2.Trans4
                        strLSTrans5 = LSrow2.Trans5

                        ' A zero Prdt is estimated from the slot's quantity and default size
                        ' factor; for example, a quantity of 400 with a factor of 0.25 gives 100.
                        ' The estimate reaches the table only if this row is split and written
                        ' back.
                        If CDec(strLSPrdt1) = 0 Then
                            strLSPrdt1 = CDec(strLSQty) * mDefaultSizeFactor(1)
                        End If
                        If CDec(strLSPrdt2) = 0 Then
                            strLSPrdt2 = CDec(strLSQty1) * mDefaultSizeFactor(2)
                        End If
                        If CDec(strLSPrdt3) = 0 Then
                            strLSPrdt3 = CDec(strLSQty2) * mDefaultSizeFactor(3)
                        End If
                        If CDec(strLSPrdt4) = 0 Then
                            strLSPrdt4 = CDec(strLSQty3) * mDefaultSizeFactor(4)
                        End If
                        If CDec(strLSPrdt5) = 0 Then
                            strLSPrdt5 = CDec(strLSQty4) * mDefaultSizeFactor(5)
                        End If

                        P2xV1 = 0
                        P2xV2 = 0
                        j = 0
                        Vehv1 = 0
                        Vehv2 = 0
                        Vehv3 = 0
                        Vehv4 = 0
                        Vehv5 = 0
                        Ordv1 = 0
                        Ordv2 = 0
                        Ordv3 = 0
                        Ordv4 = 0
                        Ordv5 = 0
                        ' P2xV1 goes back to -1 for each qualifying row, so only a split on this
                        ' row marks the pass as having split, and intAnySplit likewise tracks this
                        ' row alone.
                        P2xV1 = -1
                        intAnySplit = 0

                        ' P2xV2 records whether the quantity split below ran for this slot, so the
                        ' Prdt-only split after it is skipped for the same slot.
                        If (CDbl(Fleet1v1) > 0) And (CDec(strLSQty) > 0) And ((iFleet1v1 > 0 And CDec(strLSPrdt1) > 0) Or (CDec(strLSPrdt1) = 0)) And (sNewSiteName1(k).Trim = OptSiteName.Trim) Then

                            P2xV2 = 0

                            ' The quantity split runs when the quantity per cycle exceeds the
                            ' fleet capacity; for example, 500 over a cycle of 2 is 250 per cycle,
                            ' above a fleet of 100.
                            If (CDbl(CDec(strLSQty) / NewDemandCycle(1)) > CDbl(Fleet1v1)) And (mProductID.Trim = "" Or ProductA = True) Then

                                ' Ordv1 first holds the quantity-to-Prdt ratio and is then
                                ' overwritten with the Prdt taken. It stays 0 when the row has no
                                ' positive Prdt.
                                If CDec(strLSPrdt1) > 0 Then
                                    Ordv1 = CDec(strLSQty) / CDec(strLSPrdt1)
                                End If

                                ' If a full fleet load fits the Prdt limit, the split takes one
                                ' fleet load per cycle. For example, a fleet of 100, a cycle of 2
                                ' and a ratio of 3 give a quantity of 200 and a Prdt of 66.67 when
                                ' the limit is 80. With a limit of 50, the Prdt is capped at 50 ×
                                ' 2 = 100 and the quantity becomes 100 × 3 = 300. A row without Prdt
                                ' (Ordv1 = 0) takes the fleet load and splits no Prdt.
                                If Ordv1 = 0 OrElse CDec((CDbl(Fleet1v1) * NewDemandCycle(1)) / Ordv1) <= iFleet1v1 Then
                                    Vehv1 = CDec(Fleet1v1) * NewDemandCycle(1)
                                    If Ordv1 > 0 Then
                                        Ordv1 = CDec(Fleet1v1) * NewDemandCycle(1) / Ordv1
                                    End If
                                Else
                                    Vehv1 = CDbl(iFleet1v1 * Ordv1 * NewDemandCycle(1))
                                    Ordv1 = iFleet1v1 * NewDemandCycle(1)
                                End If

                                ' The split-off amounts come out of the row's remainder. With a
                                ' quantity of 500 and a Prdt of 166.67 in the existing example,
                                ' the row keeps 300 and 100.
                                strLSQty = CDec(strLSQty) - Vehv1

                                strLSPrdt1 = CDec(strLSPrdt1) - Ordv1

                                ' AddSiteName5 is replaced by OrderSplitting6's result for its
                                ' current value once per split slot, so a row split in several
                                ' slots has it applied several times. The new row copies the final
                                ' value.
                                LSrow2.AddSiteName5 = OrderSplitting6(LSrow2.AddSiteName5)
                                ' Setting P2xV1 makes this row the one written out in this pass
                                ' and keeps the While loop running.
                                P2xV1 = 1
                                P2xV2 = 1
                            End If

                            ' The Prdt split runs only when the quantity split did not, and only
                            ' when the remaining Prdt per cycle is above the limit. It then takes
                            ' exactly one limit's worth per cycle and moves quantity in the same
                            ' proportion.
                            If CDbl(CDec(strLSPrdt1) / NewDemandCycle(1)) > iFleet1v1 And (mProductID.Trim = "" Or ProductA = True) And P2xV2 = 0 Then

                                ' For example, a quantity of 300, a Prdt of 150, a limit of 50 and
                                ' a cycle of 1 give a ratio of 2. The row keeps a Prdt of 100 and
                                ' a quantity of 200, and the new row gets 50 and 100.
                                Ordv1 = iFleet1v1 * NewDemandCycle(1)
                                If CDec(strLSPrdt1) > 0 Then
                                    Vehv1 = CDec(strLSQty) / CDec(strLSPrdt1)
                                End If
                                strLSPrdt1 = CDec(strLSPrdt1) - Ordv1
                                ' The remaining quantity is rebuilt from the reduced Prdt times
                                ' the ratio rather than by subtraction, which keeps the row's
                                ' quantity-to-Prdt proportion.
                                strLSQty = CDec(strLSPrdt1) * Vehv1
                                ' Vehv1 changes here from the ratio to the split-off quantity, so
                                ' these three lines must stay in this order.
                                Vehv1 = iFleet1v1 * NewDemandCycle(1) * Vehv1
                                LSrow2.AddSiteName5 = OrderSplitting6(LSrow2.AddSiteName5)

                                P2xV1 = 1

                            End If

                        End If

                        ' Slot 2 follows the slot 1 rules with Quantity2, Prdt2, Fleet1v2,
                        ' iFleet1v2 and NewDemandCycle(2). P2xV2 is reset so that a quantity split
                        ' on slot 1 does not block this slot's Prdt split.
                        If (CDbl(Fleet1v2) > 0) And (CDec(strLSQty1) > 0) And ((iFleet1v2 > 0 And CDec(strLSPrdt2) > 0) Or (CDec(strLSPrdt2) = 0)) And (sNewSiteName2(k).Trim = OptSiteName.Trim) Then

                            P2xV2 = 0

                            If (CDbl(CDec(strLSQty1) / NewDemandCycle(2)) > CDbl(Fleet1v2)) And (mProductID.Trim = "" Or ProductB = True) Then

                                If CDec(strLSPrdt2) > 0 Then
                                    Ordv2 = CDec(strLSQty1) / CDec(strLSPrdt2)
                                End If

                                ' As in slot 1, a full fleet load per cycle is taken when its Prdt
                                ' stays within the limit; otherwise the Prdt is capped at the
                                ' limit per cycle and the quantity follows the ratio.
                                If Ordv2 = 0 OrElse CDec((CDbl(Fleet1v2) * NewDemandCycle(2)) / Ordv2) <= iFleet1v2 Then
                                    Vehv2 = CDbl(Fleet1v2) * NewDemandCycle(2)
                                    If Ordv2 > 0 Then
                                        Ordv2 = CDbl(Fleet1v2) * NewDemandCycle(2) / Ordv2
                                    End If
                                Else
                                    Vehv2 = CDbl(iFleet1v2 * Ordv2 * NewDemandCycle(2))
                                    Ordv2 = iFleet1v2 * NewDemandCycle(2)
                                End If

                                strLSQty1 = CDec(strLSQty1) - Vehv2

                                strLSPrdt2 = CDec(strLSPrdt2) - Ordv2

                                LSrow2.AddSiteName5 = OrderSplitting6(LSrow2.AddSiteName5)
                                P2xV1 = 1
                                P2xV2 = 1

                            End If

                            If CDbl(CDec(strLSPrdt2) / NewDemandCycle(2)) > iFleet1v2 And (mProductID.Trim = "" Or ProductB = True) And P2xV2 = 0 Then

                                Ordv2 = iFleet1v2 * NewDemandCycle(2)
                                If CDec(strLSPrdt2) > 0 Then
                                    Vehv2 = CDec(strLSQty1) / CDec(strLSPrdt2)
                                End If
                                strLSPrdt2 = CDec(strLSPrdt2) - Ordv2
                                strLSQty1 = CDec(strLSPrdt2) * Vehv2
                                Vehv2 = iFleet1v2 * NewDemandCycle(2) * Vehv2

                                LSrow2.AddSiteName5 = OrderSplitting6(LSrow2.AddSiteName5)

                                P2xV1 = 1

                            End If

                        End If

                        ' Slot 3 uses Quantity3, Prdt3, Fleet1v3, iFleet1v3 and NewDemandCycle(3).
                        ' Splits in several slots of one row all go into the same new row, each in
                        ' its own columns.
                        If (CDbl(Fleet1v3) > 0) And (CDec(strLSQty2) > 0) And ((iFleet1v3 > 0 And CDec(strLSPrdt3) > 0) Or (CDec(strLSPrdt3) = 0)) And (sNewSiteName3(k).Trim = OptSiteName.Trim) Then

                            P2xV2 = 0

                            If (CDbl(CDec(strLSQty2) / NewDemandCycle(3)) > CDbl(Fleet1v3)) And (mProductID.Trim = "" Or ProductC = True) Then

                                If CDec(strLSPrdt3) > 0 Then
                                    Ordv3 = CDec(strLSQty2) / CDec(strLSPrdt3)
                                End If

                                ' If the limit is smaller than the Prdt a full fleet load would
                                ' carry, the capped branch takes less quantity than the fleet
                                ' capacity allows.
                                If Ordv3 = 0 OrElse CDec((CDbl(Fleet1v3) * NewDemandCycle(3)) / Ordv3) <= iFleet1v3 Then
                                    Vehv3 = CDbl(Fleet1v3) * NewDemandCycle(3)
                                    If Ordv3 > 0 Then
                                        Ordv3 = CDbl(Fleet1v3) * NewDemandCycle(3) / Ordv3
                                    End If
                                Else
                                    Vehv3 = CDbl(iFleet1v3 * Ordv3 * NewDemandCycle(3))
                                    Ordv3 = iFleet1v3 * NewDemandCycle(3)
                                End If

                                strLSQty2 = CDec(strLSQty2) - Vehv3

                                strLSPrdt3 = CDec(strLSPrdt3) - Ordv3

                                LSrow2.AddSiteName5 = OrderSplitting6(LSrow2.AddSiteName5)
                                P2xV1 = 1
                                P2xV2 = 1

                            End If

                            If CDbl(CDec(strLSPrdt3) / NewDemandCycle(3)) > iFleet1v3 And (mProductID.Trim = "" Or ProductC = True) And P2xV2 = 0 Then

                                Ordv3 = iFleet1v3 * NewDemandCycle(3)
                                If CDec(strLSPrdt3) > 0 Then
                                    Vehv3 = CDec(strLSQty2) / CDec(strLSPrdt3)
                                End If
                                strLSPrdt3 = CDec(strLSPrdt3) - Ordv3
                                strLSQty2 = CDec(strLSPrdt3) * Vehv3
                                Vehv3 = iFleet1v3 * NewDemandCycle(3) * Vehv3

                                LSrow2.AddSiteName5 = OrderSplitting6(LSrow2.AddSiteName5)

                                P2xV1 = 1

                            End If

                        End If

                        ' Slot 4 uses Quantity4, Prdt4, Fleet1v4, iFleet1v4 and NewDemandCycle(4),
                        ' with the same two split branches.
                        If (CDbl(Fleet1v4) > 0) And (CDec(strLSQty3) > 0) And ((iFleet1v4 > 0 And CDec(strLSPrdt4) > 0) Or (CDec(strLSPrdt4) = 0)) And (sNewSiteName4(k).Trim = OptSiteName.Trim) Then

                            P2xV2 = 0

                            If (CDbl(CDec(strLSQty3) / NewDemandCycle(4)) > CDbl(Fleet1v4)) And (mProductID.Trim = "" Or ProductD = True) Then

                                If CDec(strLSPrdt4) > 0 Then
                                    Ordv4 = CDec(strLSQty3) / CDec(strLSPrdt4)
                                End If

                                If Ordv4 = 0 OrElse CDec((CDbl(Fleet1v4) * NewDemandCycle(4)) / Ordv4) <= iFleet1v4 Then
                                    Vehv4 = CDbl(Fleet1v4) * NewDemandCycle(4)
                                    If Ordv4 > 0 Then
                                        Ordv4 = CDbl(Fleet1v4) * NewDemandCycle(4) / Ordv4
                                    End If
                                Else
                                    Vehv4 = CDbl(iFleet1v4 * Ordv4 * NewDemandCycle(4))
                                    Ordv4 = iFleet1v4 * NewDemandCycle(4)
                                End If

                                strLSQty3 = CDec(strLSQty3) - Vehv4

                                strLSPrdt4 = CDec(strLSPrdt4) - Ordv4

                                LSrow2.AddSiteName5 = OrderSplitting6(LSrow2.AddSiteName5)
                                P2xV1 = 1
                                P2xV2 = 1

                            End If

                            If CDbl(CDec(strLSPrdt4) / NewDemandCycle(4)) > iFleet1v4 And (mProductID.Trim = "" Or ProductD = True) And P2xV2 = 0 Then

                                Ordv4 = iFleet1v4 * NewDemandCycle(4)
                                If CDec(strLSPrdt4) > 0 Then
                                    Vehv4 = CDec(strLSQty3) / CDec(strLSPrdt4)
                                End If
                                strLSPrdt4 = CDec(strLSPrdt4) - Ordv4
                                strLSQty3 = CDec(strLSPrdt4) * Vehv4
                                Vehv4 = iFleet1v4 * NewDemandCycle(4) * Vehv4

                                LSrow2.AddSiteName5 = OrderSplitting6(LSrow2.AddSiteName5)

                                P2xV1 = 1

                            End If

                        End If

                        ' Slot 5 uses Quantity5, Prdt5, Fleet1v5, iFleet1v5 and NewDemandCycle(5),
                        ' and it is the last chance for this row to be split in this pass.
                        If (CDbl(Fleet1v5) > 0) And (CDec(strLSQty4) > 0) And ((iFleet1v5 > 0 And CDec(strLSPrdt5) > 0) Or (CDec(strLSPrdt5) = 0)) And (sNewSiteName5(k).Trim = OptSiteName.Trim) Then

                            P2xV2 = 0

                            If (CDbl(CDec(strLSQty4) / NewDemandCycle(5)) > CDbl(Fleet1v5)) And (mProductID.Trim = "" Or ProductE = True) Then

                                If CDec(strLSPrdt5) > 0 Then
                                    Ordv5 = CDec(strLSQty4) / CDec(strLSPrdt5)
                                End If

                                If Ordv5 = 0 OrElse CDec((CDbl(Fleet1v5) * NewDemandCycle(5)) / Ordv5) <= iFleet1v5 Then
                                    Vehv5 = CDbl(Fleet1v5) * NewDemandCycle(5)
                                    If Ordv5 > 0 Then
                                        Ordv5 = CDbl(Fleet1v5) * NewDemandCycle(5) / Ordv5
                                    End If
                                Else
                                    Vehv5 = CDbl(iFleet1v5 * Ordv5 * NewDemandCycle(5))
                                    Ordv5 = iFleet1v5 * NewDemandCycle(5)
                                End If

                                strLSQty4 = CDec(strLSQty4) - Vehv5

                                strLSPrdt5 = CDec(strLSPrdt5) - Ordv5

                                LSrow2.AddSiteName5 = OrderSplitting6(LSrow2.AddSiteName5)

                                P2xV1 = 1
                                P2xV2 = 1

                            End If

                            If CDbl(CDec(strLSPrdt5) / NewDemandCycle(5)) > iFleet1v5 And (mProductID.Trim = "" Or ProductE = True) And P2xV2 = 0 Then

                                Ordv5 = iFleet1v5 * NewDemandCycle(5)
                                If CDec(strLSPrdt5) > 0 Then
                                    Vehv5 = CDec(strLSQty4) / CDec(strLSPrdt5)
                                End If
                                strLSPrdt5 = CDec(strLSPrdt5) - Ordv5
                                strLSQty4 = CDec(strLSPrdt5) * Vehv5
                                Vehv5 = iFleet1v5 * NewDemandCycle(5) * Vehv5

                                LSrow2.AddSiteName5 = OrderSplitting6(LSrow2.AddSiteName5)

                                P2xV1 = 1

                            End If

                        End If


                        If P2xV1 = 9999 Then

                            If (CDbl(strLSQty) / NewDemandCycle(1)) >= iFleet2v1 And (CDbl(strLSQty) / NewDemandCycle(1)) >= CDbl(Fleet1v1) Or (CDbl(strLSQty1) / NewDemandCycle(2)) >= iFleet2v2 And (CDbl(strLSQty1) / NewDemandCycle(2)) >= CDbl(Fleet1v2) Or (CDbl(strLSQty2) / NewDemandCycle(3)) >= iFleet2v3 And (CDbl(strLSQty2) / NewDemandCycle(3)) >= CDbl(Fleet1v3) Or (CDbl(strLSQty3) / NewDemandCycle(4)) >= iFleet2v4 And (CDbl(strLSQty3) / NewDemandCycle(4)) >= CDbl(Fleet1v4) Or (CDbl(strLSQty4) / NewDemandCycle(5)) >= iFleet2v5 And (CDbl(strLSQty4) / NewDemandCycle(5)) >= CDbl(Fleet1v5) Then
                                P2xV1 = 1
                            End If

                        End If

                        ' P2xV1 = 1 means at least one slot of this row was split in this pass.
                        If P2xV1 = 1 Then
                            intAnySplit = 1
                        End If

                        If P2xV1 = 1 Then

                            j = j + 1

                            ' The array entries written at newmaxsites + 1 below belong to the
                            ' split-off row, and ReDim_Preserve is called with that index before
                            ' they are written.
                            ReDim_Preserve(0, newmaxsites + 1)

                            ' Each remaining amount passes through ValidateString with 10 before
                            ' it is stored in the row's string columns.
                            strLSQty = ValidateString(strLSQty, 10)
                            strLSQty1 = ValidateString(strLSQty1, 10)
                            strLSQty2 = ValidateString(strLSQty2, 10)
                            strLSQty3 = ValidateString(strLSQty3, 10)
                            strLSQty4 = ValidateString(strLSQty4, 10)
                            strLSPrdt1 = ValidateString(strLSPrdt1, 10)
                            strLSPrdt2 = ValidateString(strLSPrdt2, 10)
                            strLSPrdt3 = ValidateString(strLSPrdt3, 10)
                            strLSPrdt4 = ValidateString(strLSPrdt4, 10)
                            strLSPrdt5 = ValidateString(strLSPrdt5, 10)
                            strLSTrans1 = ValidateString(strLSTrans1, 10)
                            strLSTrans2 = ValidateString(strLSTrans2, 10)
                            strLSTrans3 = ValidateString(strLSTrans3, 10)
                            strLSTrans4 = ValidateString(strLSTrans4, 10)
                            strLSTrans5 = ValidateString(strLSTrans5, 10)

                            ' The original row now holds only the remainder. The Trans columns go
                            ' through the same call, but no split changes them.
                            LSrow2.Quantity1 = strLSQty
                            LSrow2.Quantity2 = strLSQty1
                            LSrow2.Quantity3 = strLSQty2
                            LSrow2.Quantity4 = strLSQty3
                            LSrow2.Quantity5 = strLSQty4
                            LSrow2.Prdt1 = strLSPrdt1
                            LSrow2.Prdt2 = strLSPrdt2
                            LSrow2.Prdt3 = strLSPrdt3
                            LSrow2.Prdt4 = strLSPrdt4
                            LSrow2.Prdt5 = strLSPrdt5
                            LSrow2.Trans1 = strLSTrans1
                            LSrow2.Trans2 = strLSTrans2
                            LSrow2.Trans3 = strLSTrans3
                            LSrow2.Trans4 = strLSTrans4
                            LSrow2.Trans5 = strLSTrans5
                            ' S is one Sites object reused for every split. Every field passed to
                            ' AddSiteLocationRow is assigned again before the call, so no value
                            ' carries over from an earlier split.
                            S.ID = LSrow2.ID
                            Ordv5 = ValidateString(Ordv5, 10)
                            Vehv1 = ValidateString(Vehv1, 10)

                            Vehv2 = ValidateString(Vehv2, 10)
                            Vehv3 = ValidateString(Vehv3, 10)
                            Vehv4 = ValidateString(Vehv4, 10)
                            Vehv5 = ValidateString(Vehv5, 10)
                            Ordv1 = ValidateString(Ordv1, 10)
                            Ordv2 = ValidateString(Ordv2, 10)
                            Ordv3 = ValidateString(Ordv3, 10)
                            Ordv4 = ValidateString(Ordv4, 10)
                            Vehv1 = ValidateString(Vehv1, 10)
                            ' The new row copies its descriptive columns from the original row, so
                            ' it passes the same category, region and area filters on later
                            ' passes.
                            S.SiteName = LSrow2.SiteName.Trim
                            S.City = LSrow2.City
                            S.State = LSrow2.State
                            S.Region = LSrow2._Region
                            S.Zip = LSrow2.ZipCode
                            S.SiteCategories = ReadSiteCategory(LSrow2.SiteCategories, "SiteCategories")
                            ' The new row's quantities and Prdt amounts are the split-off parts,
                            ' zero for slots not split on this row. Together with the remainder
                            ' kept above, they make up the amounts the split started from.
                            S.Quantity1 = CDbl(Vehv1)
                            S.Quantity2 = CDbl(Vehv2)
                            S.Quantity3 = CDbl(Vehv3)
                            S.Quantity4 = CDbl(Vehv4)
                            S.Quantity5 = CDbl(Vehv5)
                            S.Trans1 = LSrow2.Trans1
                            S.Trans2 = LSrow2.Trans2
                            S.Trans3 = LSrow2.Trans3
                            S.Trans4 = LSrow2.Trans4
                            S.Trans5 = LSrow2.Trans5
                            S.Prdt1 = CDbl(Ordv1)
                            S.Prdt2 = CDbl(Ordv2)
                            S.Prdt3 = CDbl(Ordv3)
                            S.Prdt4 = CDbl(Ordv4)
                            S.Prdt5 = CDbl(Ordv5)
                            S.NewSiteName = LSrow2.NewSiteName
                            S.NewSiteName1 = LSrow2.NewSiteName1
                            S.NewSiteName2 = LSrow2.NewSiteName2
                            S.NewSiteName3 = LSrow2.NewSiteName3
                            S.NewSiteName4 = LSrow2.NewSiteName4
                            S.NewSiteName5 = LSrow2.NewSiteName5
                            S.AddSiteName1 = LSrow2.AddSiteName1
                            S.AddSiteName2 = LSrow2.AddSiteName2
                            S.AddSiteName3 = LSrow2.AddSiteName3
                            S.AddSiteName4 = LSrow2.AddSiteName4
                            S.AddSiteName5 = LSrow2.AddSiteName5
                            S.SiteName1 = LSrow2.SiteName1
                            S.SiteName2 = LSrow2.SiteName2
                            S.SiteName3 = LSrow2.SiteName3
                            S.SiteName4 = LSrow2.SiteName4
                            S.SiteName5 = LSrow2.SiteName5
                            ' The original row's sNewSiteName and sLSZipLocID entries are copied
                            ' to index newmaxsites + 1 for the split-off row.
                            sNewSiteName1(newmaxsites + 1) = sNewSiteName1(k)
                            sNewSiteName2(newmaxsites + 1) = sNewSiteName2(k)
                            sNewSiteName3(newmaxsites + 1) = sNewSiteName3(k)
                            sNewSiteName4(newmaxsites + 1) = sNewSiteName4(k)
                            sNewSiteName5(newmaxsites + 1) = sNewSiteName5(k)
                            S.Notes = LSrow2.Notes
                            S.Cost = LSrow2.Address
                            S.Latitude = LSrow2.Latitude
                            S.Longitude = LSrow2.Longitude
                            S.Country = LSrow2.Country
                            S.LSZipLocID = LSrow2.LSZipLocID
                            sLSZipLocID(newmaxsites + 1) = sLSZipLocID(k)

                            ' OrderSplitting receives the original row's position k and
                            ' newmaxsites before the new row is added.
                            OrderSplitting(k, newmaxsites)

                            With S
                                ' The new row is appended under the current user's LSUser row and
                                ' reaches the database only with the final Update.
                                dsLSLocation.AddSiteLocationRow(drv(0), .LSZipLocID, .SiteName, .City, .State, .Zip, .Region, .Latitude, .Longitude, .Cost, .SiteCategories, .Notes, .NewSiteName, .Quantity1, .Trans1, .Prdt1, .Quantity2, .Trans2, .Prdt2, .Quantity3, .Trans3, .Prdt3, .Quantity4, .Trans4, .Prdt4, .Quantity5, .Trans5, .Prdt5, .NewSiteName1, .NewSiteName2, .NewSiteName3, .NewSiteName4, .NewSiteName5, .SiteName1, .SiteName2, .SiteName3, .SiteName4, .SiteName5, .AddSiteName1, .AddSiteName2, .AddSiteName3, .AddSiteName4, .AddSiteName5, .Country)
                            End With

                            ' Adding a row changes dsLSLocation.Rows, and continuing a For Each
                            ' over a changed collection throws. The scan therefore stops here, and
                            ' the While loop restarts it from the first row.
                            Exit For

                        End If
                    End If
                End If 'End if of ok sitecategories to be modeled
            Next

        End While
        ' Update sends every modified and added row to the database in one call after splitting
        ' has finished. If an exception ends the method earlier, none of the changes are saved.
        LSDataset.Update(dsLSLocation)
    End Sub

End Class
