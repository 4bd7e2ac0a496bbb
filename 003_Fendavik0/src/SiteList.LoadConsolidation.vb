' Merges and prunes the rows of the SiteLocation table so that rows sharing a site name, a
' zip-code key or an order reference collapse into one row. LoadConsolidation loads the whole
' table into memory and compares every filtered row with every other filtered row. It either keeps
' one row of a matched pair and zeroes the other (intValue 2), or sums the five Quantity, Prdt and
' Trans slots into the outer row and sets the partner's slots to "0" (intValue 1). A second pass
' deletes each filtered row whose five quantities are all "0" and, at consolidation level 3,
' renames the rows that remain by city and zip prefix; the sNewSiteName arrays are then compacted
' to match. The table is written back through its adapter only when something was merged, zeroed
' or deleted, and the method reads control-level state such as mProductID, mRegionID, mZipLoc5,
' VehCap and the tsProgress and lbxDiagnostics controls.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Color
Imports System.Drawing

Partial Public Class SiteList
   Inherits System.Windows.Forms.UserControl

    
    ''' <summary>
    ''' intValue picks the merge rule for matched rows: 2 keeps one row of each matched keyword
    ''' pair, 1 sums slot values into the outer row, and any other value still marks rows as matched
    ''' but changes nothing in the inner loop. intConsolidationLevel picks the zip key: 5 compares
    ''' full zip codes, 3 the first three characters, 0 defers to mZipLoc5, and 1 uses the full
    ''' trimmed zip. For any other level, the pair test at the match gate fails for every pair.
    ''' </summary>
    Sub LoadConsolidation(ByVal intValue As Integer, ByVal intConsolidationLevel As Integer)
        Dim stractivity As String = "Model"
        Dim bolSelectOnly As Boolean

        ' The whole SiteLocation table is read into this local DataTable. Every edit below happens
        ' on these in-memory rows and reaches the database only through the Update call at the
        ' end, so an exception part way through writes nothing back from this method.
        Dim SiteLocTableAdapter1 As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationTable1 As New Database1DataSet.SiteLocationDataTable
        SiteLocTableAdapter1.Fill(SiteLocationTable1)


        Dim intCounter1 As Integer
        Dim intCounter2 As Integer
        Dim intSiteCategory0, intSiteCategory, intSiteCategory1, intSiteCategory4 As Integer
        Dim bytType As Byte = 0
        Dim bytSubTot As Byte
        Dim intType, intTypeLimit As Integer
        Dim i, intPosition0, intPosition As Integer
        Dim intPosition2, intPosition3, intConsolDiff, intConsolDiff0, intConsolDiff1, intConsolDiff3, intConsolDiff5 As Integer
        Dim intProductCategory, intProductCategory1, intProductCategory2, intProductCategory3, intProductCategory4 As Integer
        Dim q As Double = 0
        Dim intNumDays0, intNumDays, intNumDays1, intNumDays2, intRecordNo, intBSNum2 As Integer
        Dim intMatched As Integer
        Dim bolConsolidate, bolConsolidate2, bolSiteCodeSelected, bolDriverNameSelected, bolProdSelected, bolLate As Boolean
        Dim A, B, C, D, E As Boolean
        Dim intPupDeliveryAllowance, intDeliveryTime As Integer
        Dim MaxCube, MaxWeight As Decimal
        Dim strName, strName0, TempName As String
        Dim strZip, strZip0, strZip1 As String
        Dim strTemp, strTemp1, strTemp2 As String
        Dim intFirstC, intSecondC, intBSID, intStartPosition As Integer
        Dim bolCustomerID As Boolean


        ' intConsolDiff1 becomes 1 as soon as any row is merged or zeroed by a match; together
        ' with the deletion count, it decides whether the table is saved at the end.
        intConsolDiff1 = 0

        ' Each letter A to E in mProductID enables one product slot, A for slot 1 through E for
        ' slot 5; for example, "AC" lets only slots 1 and 3 be merged. A blank mProductID bypasses
        ' these flags in the slot loops and enables all five slots.
        If mProductID.Contains("A") Then
            A = True
        Else
            A = False
        End If
        If mProductID.Contains("B") Then
            B = True
        Else
            B = False
        End If
        If mProductID.Contains("C") Then
            C = True
        Else
            C = False
        End If
        If mProductID.Contains("D") Then
            D = True
        Else
            D = False
        End If
        If mProductID.Contains("E") Then
            E = True
        Else
            E = False
        End If

        ' The row count becomes intmaxStops, which sets the progress bar's range and bounds the
        ' compaction of the sNewSiteName arrays at the end; ReDim_Preserve receives it before
        ' those arrays are indexed by record number.
        intmaxStops = SiteLocationTable1.Count
        ReDim_Preserve(1, intmaxStops)

        ' The list box collects a header, the region mismatch errors found in the intValue 2
        ' branch, and the site name of every row deleted in the second pass.
        lbxDiagnostics.Items.Clear()
        lbxDiagnostics.Items.Add("Records consolidated or revised . . ." + vbCrLf)

        intType = 0
        intBSID = 0


        ' intTypeLimit is overwritten with the highest used product slot before each slot loop, so
        ' this starting value of 5 does not bound the merges.
        intTypeLimit = 5

        intCounter2 = 0

        intConsolDiff5 = 0
        intConsolDiff0 = 0

        'creates the vehicle Capacity limits for Volume and Weight
        If VehCap = 11 Or VehCap = 21 Then
            ' VehCap selects a per-slot capacity pair. Codes 11/21, 12/22, 13/23 and 14/24 give
            ' cube limits falling from 42000 to 20000 with weight limits falling from 2400 to
            ' 1200, and any other code gives 35000 and 99999. Only the keyword-row merge under
            ' intValue 1 checks these limits; the plain merge ignores them.
            MaxCube = 42000
            MaxWeight = 2400
        ElseIf VehCap = 12 Or VehCap = 22 Then
            MaxCube = 38500
            MaxWeight = 2200
        ElseIf VehCap = 13 Or VehCap = 23 Then
            MaxCube = 28000
            MaxWeight = 1600
        ElseIf VehCap = 14 Or VehCap = 24 Then
            MaxCube = 20000
            MaxWeight = 1200
        Else
            MaxCube = 35000
            MaxWeight = 99999
        End If

        ' TSPB refers to the same tsProgress control. Its range is 0 to the row count, so the
        ' per-row increments in the outer loop start from zero.
        Dim TSPB As ProgressBar = tsProgress
        TSPB.Minimum = 0
        TSPB.Maximum = intmaxStops
        TSPB.Value = 0
        TSPB.Visible = True


        ' intRecordNo counts every row in table order, including rows that fail the filter.
        intRecordNo = 0
        For Each row As Database1DataSet.SiteLocationRow In SiteLocationTable1.Rows
            intRecordNo += 1

            ' The SiteCategories part read through ReadSiteCategory feeds the threshold test, and
            ' the ProductCategory part is kept for the pair test. The raw value is saved so it can
            ' be written back when the row's SiteName is replaced after a plain merge.
            intSiteCategory1 = ReadSiteCategory(row.SiteCategories, "SiteCategories")
            intProductCategory3 = ReadSiteCategory(row.SiteCategories, "ProductCategory")
            intSiteCategory4 = row.SiteCategories

            ' Per-row state is reset here. bolConsolidate marks a keyword row, intMatched records
            ' whether any partner was found, and TempName and strTemp1 hold the suffix and prefix
            ' parsed from NewSiteName1.
            bolConsolidate = False
            intMatched = 0

            intType = 0

            TempName = ""
            strTemp = ""
            strTemp1 = ""

            ' This is the default key for the iteration; rows inside the filter recompute it
            ' below.
            If intConsolidationLevel = 5 Then
                strZip0 = "00000"
            Else
                strZip0 = "000"
            End If

            ' The bar advances by intProgress per outer row and drops back to 1 once another step
            ' would no longer fit below the maximum, so it keeps moving without leaving its range.
            If tsProgress.Value < tsProgress.Maximum - intProgress Then
                tsProgress.Value = tsProgress.Value + intProgress
            Else
                tsProgress.Value = 1
            End If


            ' Only rows whose category value is at least 32, or at least 33 when
            ' ModelOnlySelectedSitesOn is set, take part. A blank or "*" region filter admits
            ' every region. Otherwise the row's region must equal the filter or, when the filter
            ' contains "*", start with the filter text before its trailing asterisks, so "NE*"
            ' admits "NE1" and "NEW"; a filter of "0" admits no row.
            If ((intSiteCategory1 >= 32 And ModelOnlySelectedSitesOn = False) Or _
                            (intSiteCategory1 >= 33 And ModelOnlySelectedSitesOn = True)) And _
                (mRegionID.Trim = "" Or mRegionID.Trim = "*" Or (row._Region.Trim() = mRegionID.Trim _
                                Or mRegionID.Contains("*") = True And row._Region.Trim().StartsWith(mRegionID.Trim().TrimEnd("*"c)) _
                                And mRegionID.Contains("*") = True And mRegionID.Trim <> "*") And (mRegionID.Trim <> "" And mRegionID.Trim <> "0")) Then

                ' The outer row's zip key is derived here, and empty zips get the zero placeholder
                ' so they group with each other. Level 5, or level 0 with mZipLoc5 set, uses the
                ' full trimmed zip. Level 3, or level 0 without mZipLoc5, takes the first three
                ' characters, so "12345" becomes "123", while a zip shorter than three characters
                ' is used as it is. Any other level keeps the full trimmed zip.
                If String.IsNullOrEmpty(row.ZipCode) = True Then
                    If intConsolidationLevel = 5 Then
                        strZip0 = "00000"
                    Else
                        strZip0 = "000"
                    End If
                ElseIf (mZipLoc5 = True And intConsolidationLevel = 0) Or intConsolidationLevel = 5 Then
                    strZip0 = row.ZipCode.Trim
                ElseIf (mZipLoc5 = False And intConsolidationLevel = 0) Or intConsolidationLevel = 3 Then
                    If VB.Len(row.ZipCode.Trim) >= 3 Then
                        strZip0 = row.ZipCode(0) + row.ZipCode(1) + row.ZipCode(2)
                    Else
                        strZip0 = row.ZipCode
                    End If
                Else
                    strZip0 = row.ZipCode.Trim
                End If


                ' NewSiteName2 is normalized to an empty string so the keyword test below can call
                ' ToLower on it.
                If String.IsNullOrEmpty(row.NewSiteName2) Then _
                    row.NewSiteName2 = ""

                ' A case-insensitive substring match on any of these words marks the row as a
                ' keyword row (bolConsolidate). Such rows are paired by NewSiteName1 instead of by
                ' zip key and take the keyword merge paths below. Short entries such as "del",
                ' "dis", "bh" and "xx" also match inside longer words.
                If (row.NewSiteName2.ToLower.Contains("cpu") Or row.NewSiteName2.ToLower.Contains("delivery") Or _
                    row.NewSiteName2.ToLower.Contains("pickup") Or _
                    row.NewSiteName2.ToLower.Contains("backhaul") Or row.NewSiteName2.ToLower.Contains("dispatch") Or _
                    row.NewSiteName2.ToLower.Contains("dis") Or row.NewSiteName2.ToLower.Contains("del") Or _
                    row.NewSiteName2.ToLower.Contains("pkup") Or row.NewSiteName2.ToLower.Contains("bh") Or _
                    row.NewSiteName2.ToLower.Contains("transfer") Or row.NewSiteName2.ToLower.Contains("xd") Or _
                    row.NewSiteName2.ToLower.Contains("dx") Or row.NewSiteName2.ToLower.Contains("px") Or _
                    row.NewSiteName2.ToLower.Contains("bx") Or row.NewSiteName2.ToLower.Contains("xx") Or _
                    row.NewSiteName2.ToLower.Contains("no routes")) Then

                    bolConsolidate = True
                    ' When NewSiteName1 holds "//", the text before the first "//" accumulates in
                    ' strTemp1 and the text after it becomes TempName, so "PO12//ORD7" gives
                    ' strTemp1 "PO12" and TempName "ORD7". Because Contains found the pair, the
                    ' loop exits before intCounter1 + 1 can pass the last index. A "//" at
                    ' position 0 leaves intPosition at 0 and TempName empty.
                    If row.NewSiteName1.Contains("//") Then
                        intPosition = 0
                        For intCounter1 = 0 To VB.Len(row.NewSiteName1) - 1
                            If row.NewSiteName1(intCounter1) = row.NewSiteName1(intCounter1 + 1) And row.NewSiteName1(intCounter1) = "/" Then
                                intPosition = intCounter1
                                Exit For
                            Else
                                strTemp1 = strTemp1 + row.NewSiteName1(intCounter1)
                            End If
                        Next intCounter1
                        If intPosition > 0 Then
                            TempName = row.NewSiteName1.Remove(intPosition)
                            ' TempName ends as the text after "//", or empty when nothing follows
                            ' it.
                            If VB.Len(row.NewSiteName1) > intPosition + 2 Then
                                TempName = row.NewSiteName1.Substring(intPosition + 2)
                            Else
                                TempName = ""
                            End If
                        Else
                            TempName = ""
                        End If
                    Else
                        TempName = row.NewSiteName1
                    End If


                    ' Day counts come from Notes and from NewSiteName5 after its first eleven
                    ' characters, but only when NewSiteName5 is 19 to 21 characters long.
                    ' Otherwise both stay 0, and since every alternative of the day-window test
                    ' below requires nonzero values, such a row cannot take a keyword merge under
                    ' intValue 1.
                    If row.NewSiteName5.Length = 19 Or row.NewSiteName5.Length = 20 Or _
                                    row.NewSiteName5.Length = 21 Then
                        intNumDays0 = DetermineNumberofDays(row.Notes)
                        intNumDays1 = DetermineNumberofDays(row.NewSiteName5.Substring(11))
                    Else
                        intNumDays0 = 0
                        intNumDays1 = 0
                    End If
                Else
                    intNumDays0 = 0
                    intNumDays1 = 0
                End If

                intCounter2 = 0

                ' Every row is compared with every row, so each pair is visited twice, once in
                ' each order, and the row itself is skipped only by the ID test in the match gate.
                ' Changes made to a partner here are already in place when that row later becomes
                ' the outer row.
                For Each row2 As Database1DataSet.SiteLocationRow In SiteLocationTable1.Rows

                    intCounter2 = intCounter2 + 1
                    intSiteCategory = ReadSiteCategory(row2.SiteCategories, "SiteCategories")
                    intProductCategory4 = ReadSiteCategory(row2.SiteCategories, "ProductCategory")
                    intSiteCategory0 = row2.SiteCategories

                    ' The same category and region filter as the outer row keeps rows outside the
                    ' filter from ever being merged into, zeroed or renamed.
                    If ((intSiteCategory >= 32 And ModelOnlySelectedSitesOn = False) Or _
                        (intSiteCategory >= 33 And ModelOnlySelectedSitesOn = True)) And _
                        (mRegionID.Trim = "" Or mRegionID.Trim = "*" Or (row2._Region.Trim() = mRegionID.Trim _
                            Or row2._Region.Trim().StartsWith(mRegionID.Trim().TrimEnd("*"c)) And mRegionID.Contains("*") = True And mRegionID.Trim() <> "*") _
                            And (mRegionID.Trim() <> "" And mRegionID.Trim() <> "0")) Then

                        ' The partner's zip key is built with the same rules as strZip0, so the
                        ' two keys are comparable at every level.
                        If String.IsNullOrEmpty(row2.ZipCode) = True Then
                            If intConsolidationLevel = 5 Then
                                strZip1 = "00000"
                            Else
                                strZip1 = "000"
                            End If
                        ElseIf (mZipLoc5 = True And intConsolidationLevel = 0) Or intConsolidationLevel = 5 Then
                            strZip1 = row2.ZipCode.Trim
                        ElseIf (mZipLoc5 = False And intConsolidationLevel = 0) Or intConsolidationLevel = 3 Then
                            If VB.Len(row2.ZipCode.Trim) >= 3 Then
                                strZip1 = row2.ZipCode(0) + row2.ZipCode(1) + row2.ZipCode(2)
                            Else
                                strZip1 = row2.ZipCode
                            End If
                        Else
                            strZip1 = row2.ZipCode.Trim
                        End If

                        ' A pair matches when the site names are equal, when a non-keyword outer
                        ' row has the same zip key, or when a keyword outer row has the same
                        ' NewSiteName1. The IDs must also differ, and the product categories must
                        ' be equal or be 0 and 1 in either order. The last clause admits levels 5,
                        ' 3, 1 and 0 only.
                        If ((row.SiteName.Trim = row2.SiteName.Trim Or (bolConsolidate = False And strZip0 = strZip1) Or (bolConsolidate = True And row.NewSiteName1.Trim = row2.NewSiteName1.Trim)) And _
                        Not row.ID = row2.ID _
                        And (intProductCategory3 = intProductCategory4 Or (intProductCategory3 = 1 And intProductCategory4 = 0) Or (intProductCategory3 = 0 And intProductCategory4 = 1))) _
                        AndAlso (intConsolidationLevel = 5 Or (mZipLoc5 = True And intConsolidationLevel = 0) Or (intConsolidationLevel = 3 Or (mZipLoc5 = False And intConsolidationLevel = 0)) _
                        Or intConsolidationLevel = 1) Then

                            ' Without sFixedShipDateON, the partner's day count intNumDays is its
                            ' Notes count. With it and a zero allowance, intNumDays is the
                            ' NewSiteName5 count intNumDays2. With a positive allowance, it is
                            ' intNumDays2 minus the allowance if that is still at least the Notes
                            ' count, else the Notes count if it does not exceed intNumDays2, else
                            ' intNumDays2. With intNumDays2 10 and allowance 3, Notes counts of 5,
                            ' 8 and 12 give 7, 8 and 10.
                            If row2.NewSiteName5.Length = 19 Or row2.NewSiteName5.Length = 20 Or row2.NewSiteName5.Length = 21 Then
                                intNumDays2 = DetermineNumberofDays(row2.NewSiteName5.Substring(11))
                                intdummy = DetermineNumberofDays(row2.Notes)
                                If sFixedShipDateON = True Then
                                    If mPupDeliveryAllowance > 0 Then
                                        If intNumDays2 - mPupDeliveryAllowance >= intdummy Then
                                            intNumDays = intNumDays2 - mPupDeliveryAllowance
                                        ElseIf intdummy <= intNumDays2 Then
                                            intNumDays = intdummy
                                        Else
                                            intNumDays = intNumDays2
                                        End If
                                    Else : intNumDays = intNumDays2
                                    End If
                                Else : intNumDays = intdummy
                                End If

                            Else
                                intNumDays = 0
                                intNumDays2 = 0
                            End If

                            ' strName0 and strTemp2 are the partner's counterparts of TempName and
                            ' strTemp1, parsed the same way. This lets keyword rows be compared by
                            ' suffix and lets the partner's prefix be recorded after a merge.
                            strName0 = row2.NewSiteName1
                            strTemp2 = ""

                            If row2.NewSiteName1.Contains("//") Then
                                intPosition = 0
                                For intCounter1 = 0 To VB.Len(row2.NewSiteName1) - 1
                                    If (row2.NewSiteName1(intCounter1) = row2.NewSiteName1(intCounter1 + 1)) _
                                    And row2.NewSiteName1(intCounter1) = "/" Then
                                        intPosition = intCounter1
                                        Exit For
                                    Else
                                        strTemp2 = strTemp2 + row2.NewSiteName1(intCounter1)
                                    End If
                                Next intCounter1

                                If intPosition > 0 Then
                                    strName0 = row2.NewSiteName1.Remove(intPosition)
                                    If VB.Len(row2.NewSiteName1) > intPosition + 2 Then
                                        strName0 = row2.NewSiteName1.Substring(intPosition + 2)
                                    Else
                                        strName0 = ""
                                    End If
                                Else
                                    strName0 = ""
                                End If

                            Else
                                strName0 = row2.NewSiteName1
                            End If

                            ' intMatched is set for every pair passing the gate, whatever intValue
                            ' is, so a row with any partner skips the unmatched handling after the
                            ' inner loop.
                            intMatched = 1
                            bolSelectOnly = True
                        Else : bolSelectOnly = False
                        End If

                        ' bolSelectOnly carries the gate result down to the merge branches.
                        If bolSelectOnly = True Then
                            intConsolDiff5 = 5
                            bolConsolidate2 = True

                            ' intValue 2 acts only when the outer row is a keyword row and the two
                            ' NewSiteName2 values and parsed suffixes agree. It keeps one row of
                            ' the pair and zeroes all five quantities of the other, so the second
                            ' pass deletes it.
                            If intValue = 2 Then
                                If bolConsolidate = True And row.NewSiteName2.Trim = row2.NewSiteName2.Trim _
                                And TempName.Trim = strName0.Trim Then

                                    ' Equal NewSiteName1 values with differing regions are only
                                    ' reported; the pair is still consolidated.
                                    If row._Region.Trim <> row2._Region.Trim And row.NewSiteName1.Trim = row2.NewSiteName1.Trim Then
                                        lbxDiagnostics.Items.Add("Error ... " + row2.SiteName.Trim + "   Order No/PO No: " + row2.NewSiteName1.Trim + _
                                        "   Mismatched Region codes:  " + row2._Region.Trim + vbCrLf)
                                    End If
                                    ' For a positive outer ID, the higher ID survives: row.ID 7
                                    ' against row2.ID 3 zeroes row2 and copies its SiteName1 to
                                    ' SiteName5 into row. For a negative outer ID, the lower ID
                                    ' survives: -2 against -5 zeroes the outer row and copies its
                                    ' names into the partner. An outer ID of 0 always falls to the
                                    ' Else branch and is zeroed.
                                    If (row.ID > 0 And row.ID > row2.ID) Or _
                                    (row.ID < 0 And row.ID < row2.ID) Then
                                        row2.Quantity1 = "0"
                                        row2.Quantity2 = "0"
                                        row2.Quantity3 = "0"
                                        row2.Quantity4 = "0"
                                        row2.Quantity5 = "0"
                                        row.SiteName1 = row2.SiteName1
                                        row.SiteName2 = row2.SiteName2
                                        row.SiteName3 = row2.SiteName3
                                        row.SiteName4 = row2.SiteName4
                                        row.SiteName5 = row2.SiteName5
                                        intConsolDiff1 = 1
                                    Else
                                        row.Quantity1 = "0"
                                        row.Quantity2 = "0"
                                        row.Quantity3 = "0"
                                        row.Quantity4 = "0"
                                        row.Quantity5 = "0"
                                        row2.SiteName1 = row.SiteName1
                                        row2.SiteName2 = row.SiteName2
                                        row2.SiteName3 = row.SiteName3
                                        row2.SiteName4 = row.SiteName4
                                        row2.SiteName5 = row.SiteName5
                                        intConsolDiff1 = 1
                                    End If

                                End If
                            ElseIf intValue = 1 Then
                                ' Under intValue 1, a keyword outer row needs several conditions
                                ' to merge a slot. NewSiteName2 to NewSiteName4 must match, and
                                ' NewSiteName1 or the parsed suffix must be equal and neither
                                ' blank nor "0". The day window must be compatible, and the slot
                                ' must stay under the capacity limits.
                                If bolConsolidate = True Then

                                    If row.NewSiteName2.Trim = row2.NewSiteName2.Trim _
                                    And row.NewSiteName3.Trim = row2.NewSiteName3.Trim _
                                    And row.NewSiteName4.Trim = row2.NewSiteName4.Trim _
                                    And (row.NewSiteName1.Trim = row2.NewSiteName1.Trim And _
                                    Not row.NewSiteName1.Trim = "" And Not row.NewSiteName1.Trim = "0" _
                                    Or (TempName = strName0 And Not TempName.Trim = "" And Not TempName = "0")) Then

                                        ' The day window compares the outer row's counts
                                        ' (intNumDays0 from Notes, intNumDays1 from NewSiteName5)
                                        ' with the partner's (intNumDays, intNumDays2), and every
                                        ' alternative needs nonzero outer counts. For example,
                                        ' intNumDays0 4, intNumDays 6, intNumDays1 9 and
                                        ' intNumDays2 7 pass the second alternative, since 4 <= 6
                                        ' and 9 >= 7.
                                        If (intNumDays0 = intNumDays _
                                                And intNumDays0 <> 0 _
                                                And (intNumDays1 = intNumDays2 And intNumDays1 <> 0)) _
                                                    Or (intNumDays0 <= intNumDays _
                                                    And intNumDays0 <> 0 _
                                                    And (intNumDays1 >= intNumDays2 And intNumDays1 <> 0)) _
                                                    Or (intNumDays0 <= intNumDays _
                                                    And intNumDays0 <> 0 _
                                                    And (intNumDays1 >= intNumDays _
                                                    And intNumDays1 <> 0)) _
                                                    Or (intNumDays0 >= intNumDays _
                                                    And intNumDays0 <> 0 _
                                                    And (intNumDays >= intNumDays0 _
                                                    And intNumDays1 <> 0)) Or (intNumDays0 <= intNumDays - mPupDeliveryAllowance _
                                                    And intNumDays0 <> 0 _
                                                    And mPupDeliveryAllowance <> 0 _
                                                    And (intNumDays1 <= intNumDays2 _
                                                    And intNumDays1 <> 0)) _
                                                    Or (intNumDays0 - mPupDeliveryAllowance <= intNumDays _
                                                    And intNumDays0 <> 0 _
                                                    And mPupDeliveryAllowance <> 0 _
                                                    And (intNumDays1 <= intNumDays2 _
                                                    And intNumDays1 <> 0)) _
                                                    Then

                                            ' intMaxPrdts becomes the highest slot number in which
                                            ' either row has a positive quantity, so quantities
                                            ' only in slots 2 and 4 give 4 and the loop below
                                            ' visits slots 1 to 4. With no positive quantity, it
                                            ' is 0 and the loop does nothing.
                                            intMaxPrdts = 0
                                            If (CDec(row.Quantity1) > 0 Or CDec(row2.Quantity1) > 0) _
                                                    And intMaxPrdts < 1 Then intMaxPrdts = 1
                                            If (CDec(row.Quantity2) > 0 Or CDec(row2.Quantity2) > 0) _
                                                    And intMaxPrdts < 2 Then intMaxPrdts = 2
                                            If (CDec(row.Quantity3) > 0 Or CDec(row2.Quantity3) > 0) _
                                                    And intMaxPrdts < 3 Then intMaxPrdts = 3
                                            If (CDec(row.Quantity4) > 0 Or CDec(row2.Quantity4) > 0) _
                                                    And intMaxPrdts < 4 Then intMaxPrdts = 4
                                            If (CDec(row.Quantity5) > 0 Or CDec(row2.Quantity5) > 0) _
                                                    And intMaxPrdts < 5 Then intMaxPrdts = 5
                                            intTypeLimit = intMaxPrdts

                                            intBSNum2 = 0

                                            ' Each slot merges independently. A slot is skipped
                                            ' when product filtering excludes it, when either
                                            ' row's quantity there is blank or "0", or when the
                                            ' summed quantity would exceed MaxCube or the summed
                                            ' Prdt would reach MaxWeight.
                                            For intCounter1 = 1 To intTypeLimit

                                                If mProductID.Trim = "" Or (intCounter1 = 1 And A = True) Or (intCounter1 = 2 And B = True) Or _
                                                (intCounter1 = 3 And C = True) Or (intCounter1 = 4 And D = True) Or (intCounter1 = 5 And E = True) Then

                                                    ' A passing slot moves the partner's quantity, its
                                                    ' Prdt and, when both are numeric, its Trans into
                                                    ' the outer row and sets the partner's copies to
                                                    ' "0". With VehCap 13, quantities 15000 and 12000
                                                    ' sum to 27000, within 28000, and merge if the Prdt
                                                    ' sum stays under 1600.
                                                    If intCounter1 = 1 And Not row2.Quantity1 = "0" And row2.Quantity1 <> "" And Not row.Quantity1 = "0" And row.Quantity1 <> "" Then
                                                        If CDec(row.Quantity1) + CDec(row2.Quantity1) <= MaxCube And CDec(row.Prdt1) + CDec(row2.Prdt1) < MaxWeight Then
                                                            row.Quantity1 = CDec(row.Quantity1) + CDec(row2.Quantity1)
                                                            row2.Quantity1 = "0"
                                                            row.Prdt1 = CDec(row.Prdt1) + CDec(row2.Prdt1)
                                                            row2.Prdt1 = "0"
                                                            ' Trans values are summed only when both are
                                                            ' numeric; otherwise both stay as they were even
                                                            ' though the quantities merged.
                                                            If IsNumeric(row.Trans1) = True And IsNumeric(row2.Trans1) = True Then
                                                                row.Trans1 = CDec(row.Trans1) + CDec(row2.Trans1)
                                                                row2.Trans1 = "0"
                                                            End If
                                                            intBSNum2 = 1
                                                            intConsolDiff1 = 1
                                                        End If

                                                    ElseIf intCounter1 = 2 And Not row2.Quantity2 = "0" And Not row2.Quantity2 = "" And Not row.Quantity2 = "0" And Not row.Quantity2 = "" Then
                                                        ' This is the slot 1 rule applied to the slot 2
                                                        ' fields; slots 3 to 5 below follow the same
                                                        ' pattern.
                                                        If CDec(row.Quantity2) + CDec(row2.Quantity2) <= MaxCube And CDec(row.Prdt2) + CDec(row2.Prdt2) < MaxWeight Then
                                                            row.Quantity2 = CDec(row.Quantity2) + CDec(row2.Quantity2)
                                                            row2.Quantity2 = "0"
                                                            row.Prdt2 = CDec(row.Prdt2) + CDec(row2.Prdt2)
                                                            row2.Prdt2 = "0"
                                                            If IsNumeric(row.Trans2) = True And IsNumeric(row2.Trans2) = True Then
                                                                row.Trans2 = CDec(row.Trans2) + CDec(row2.Trans2)
                                                                row2.Trans2 = "0"
                                                            End If
                                                            intBSNum2 = 1
                                                            intConsolDiff1 = 1
                                                        End If

                                                    ElseIf intCounter1 = 3 And Not row2.Quantity3 = "0" And Not row2.Quantity3 = "" And Not row.Quantity3 = "0" And Not row.Quantity3 = "" Then
                                                        If CDec(row.Quantity3) + CDec(row2.Quantity3) <= MaxCube And CDec(row.Prdt3) + CDec(row2.Prdt3) < MaxWeight Then
                                                            row.Quantity3 = CDec(row.Quantity3) + CDec(row2.Quantity3)
                                                            row2.Quantity3 = "0"
                                                            row.Prdt3 = CDec(row.Prdt3) + CDec(row2.Prdt3)
                                                            row2.Prdt3 = "0"
                                                            If IsNumeric(row.Trans3) = True And IsNumeric(row2.Trans3) = True Then
                                                                row.Trans3 = CDec(row.Trans3) + CDec(row2.Trans3)
                                                                row2.Trans3 = "0"
                                                            End If
                                                            intBSNum2 = 1
                                                            intConsolDiff1 = 1
                                                        End If

                                                    ElseIf intCounter1 = 4 And Not row2.Quantity4 = "0" And Not row2.Quantity4 = "" And Not row.Quantity4 = "0" And Not row.Quantity4 = "" Then
                                                        If CDec(row.Quantity4) + CDec(row2.Quantity4) <= MaxCube And CDec(row.Prdt4) + CDec(row2.Prdt4) < MaxWeight Then
                                                            row.Quantity4 = CDec(row.Quantity4) + CDec(row2.Quantity4)
                                                            row2.Quantity4 = "0"
                                                            row.Prdt4 = CDec(row.Prdt4) + CDec(row2.Prdt4)
                                                            row2.Prdt4 = "0"
                                                            If IsNumeric(row.Trans4) = True And IsNumeric(row2.Trans4) = True Then
                                                                row.Trans4 = CDec(row.Trans4) + CDec(row2.Trans4)
                                                                row2.Trans4 = "0"
                                                            End If
                                                            intBSNum2 = 1
                                                            intConsolDiff1 = 1
                                                        End If

                                                    ElseIf intCounter1 = 5 And Not row2.Quantity5 = "0" And Not row2.Quantity5 = "" And Not row.Quantity5 = "0" And Not row.Quantity5 = "" Then
                                                        If CDec(row.Quantity5) + CDec(row2.Quantity5) <= MaxCube And CDec(row.Prdt5) + CDec(row2.Prdt5) < MaxWeight Then
                                                            row.Quantity5 = CDec(row.Quantity5) + CDec(row2.Quantity5)
                                                            row2.Quantity5 = "0"
                                                            row.Prdt5 = CDec(row.Prdt5) + CDec(row2.Prdt5)
                                                            row2.Prdt5 = "0"
                                                            If IsNumeric(row.Trans5) = True And IsNumeric(row2.Trans5) = True Then
                                                                row.Trans5 = CDec(row.Trans5) + CDec(row2.Trans5)
                                                                row2.Trans5 = "0"
                                                            End If
                                                            intBSNum2 = 1
                                                            intConsolDiff1 = 1
                                                        End If
                                                    End If
                                                End If
                                            Next intCounter1

                                            ' After at least one slot merged, the prefixes are
                                            ' appended to Address on separate CR-delimited lines,
                                            ' but only while the result stays under 256
                                            ' characters. The first merge adds the outer prefix
                                            ' and the partner's; later merges add only the
                                            ' partner's because strTemp1 is then "xxx". So
                                            ' "PO12//ORD7" merging "PO13//ORD7" appends "PO12" and
                                            ' "PO13".
                                            If intBSNum2 = 1 Then
                                                If strTemp1 = "xxx" Then
                                                    If (row.Address + vbCr + strTemp2).Length < 256 Then row.Address = row.Address + vbCr + strTemp2
                                                Else
                                                    If (row.Address + vbCr + strTemp1 + vbCr + strTemp2).Length < 256 Then row.Address = row.Address + vbCr + strTemp1 + vbCr + strTemp2
                                                End If
                                                ' The outer NewSiteName1 becomes "xxx//" plus its
                                                ' suffix, for example "xxx//ORD7". Later comparisons
                                                ' of this row, as outer row or as partner, see this
                                                ' rewritten value.
                                                row.NewSiteName1 = "xxx//" + TempName
                                                strTemp1 = "xxx"
                                            End If

                                            intTypeLimit = intMaxPrdts
                                        End If

                                    End If

                                Else
                                    ' Under intValue 1, a non-keyword outer row merges every
                                    ' enabled slot in which the partner has a quantity, with no
                                    ' capacity check and no day window. Zip- or name-matched rows
                                    ' therefore pass all their quantities to the outer row, and
                                    ' the outer row's own slot may start at "0".
                                    intMatched = 1
                                    intMaxPrdts = 0
                                    If (CDec(row.Quantity1) > 0 Or CDec(row2.Quantity1) > 0) _
                                            And intMaxPrdts < 1 Then intMaxPrdts = 1
                                    If (CDec(row.Quantity2) > 0 Or CDec(row2.Quantity2) > 0) _
                                            And intMaxPrdts < 2 Then intMaxPrdts = 2
                                    If (CDec(row.Quantity3) > 0 Or CDec(row2.Quantity3) > 0) _
                                            And intMaxPrdts < 3 Then intMaxPrdts = 3
                                    If (CDec(row.Quantity4) > 0 Or CDec(row2.Quantity4) > 0) _
                                            And intMaxPrdts < 4 Then intMaxPrdts = 4
                                    If (CDec(row.Quantity5) > 0 Or CDec(row2.Quantity5) > 0) _
                                            And intMaxPrdts < 5 Then intMaxPrdts = 5
                                    intTypeLimit = intMaxPrdts


                                    For intCounter1 = 1 To intTypeLimit

                                        If mProductID.Trim = "" Or (intCounter1 = 1 And A = True) Or (intCounter1 = 2 And B = True) Or _
                                        (intCounter1 = 3 And C = True) Or (intCounter1 = 4 And D = True) Or (intCounter1 = 5 And E = True) Then

                                            If intCounter1 = 1 And Not row2.Quantity1 = "0" And Not row2.Quantity1 = "" Then

                                                ' A sum whose string form exceeds ten characters is
                                                ' rounded to a whole number through CLng, so
                                                ' 1234.5678901 becomes 1235, while shorter sums keep
                                                ' their decimals. The same rule applies to Prdt and
                                                ' Trans.
                                                DecDummy = CDec(row.Quantity1) + CDec(row2.Quantity1)
                                                If CStr(DecDummy).Length > 10 Then
                                                    DecDummy = CDec(CLng(DecDummy))
                                                End If
                                                row.Quantity1 = DecDummy
                                                row2.Quantity1 = "0"
                                                DecDummy = CDec(row.Prdt1) + CDec(row2.Prdt1)
                                                If CStr(DecDummy).Length > 10 Then
                                                    DecDummy = CDec(CLng(DecDummy))
                                                End If
                                                row.Prdt1 = DecDummy
                                                row2.Prdt1 = "0"
                                                ' As in the keyword merge, Trans is summed only when
                                                ' both values are numeric.
                                                If IsNumeric(row.Trans1) = True And IsNumeric(row2.Trans1) = True Then
                                                    DecDummy = CDec(row.Trans1) + CDec(row2.Trans1)
                                                    If CStr(DecDummy).Length > 10 Then
                                                        DecDummy = CDec(CLng(DecDummy))
                                                    End If
                                                    row.Trans1 = DecDummy
                                                    row2.Trans1 = "0"
                                                End If

                                                ' A partner's SiteName slot that is neither blank
                                                ' nor "0" replaces the outer row's slot name, so
                                                ' among several partners the last one with a name in
                                                ' that slot wins.
                                                If row2.SiteName1 <> "" And row2.SiteName1 <> "0" Then row.SiteName1 = row2.SiteName1
                                                intConsolDiff1 = 1

                                            ElseIf intCounter1 = 2 And Not row2.Quantity2 = "0" And Not row2.Quantity2 = "" Then

                                                ' This is the slot 1 rule applied to the slot 2
                                                ' fields; slots 3 to 5 below follow the same
                                                ' pattern.
                                                DecDummy = CDec(row.Quantity2) + CDec(row2.Quantity2)
                                                If CStr(DecDummy).Length > 10 Then
                                                    DecDummy = CDec(CLng(DecDummy))
                                                End If
                                                row.Quantity2 = DecDummy
                                                row2.Quantity2 = "0"
                                                DecDummy = CDec(row.Prdt2) + CDec(row2.Prdt2)
                                                If CStr(DecDummy).Length > 10 Then
                                                    DecDummy = CDec(CLng(DecDummy))
                                                End If
                                                row.Prdt2 = DecDummy
                                                row2.Prdt2 = "0"
                                                If IsNumeric(row.Trans2) = True And IsNumeric(row2.Trans2) = True Then
                                                    DecDummy = CDec(row.Trans2) + CDec(row2.Trans2)
                                                    If CStr(DecDummy).Length > 10 Then
                                                        DecDummy = CDec(CLng(DecDummy))
                                                    End If
                                                    row.Trans2 = DecDummy
                                                    row2.Trans2 = "0"
                                                End If

                                                If row2.SiteName2 <> "" And row2.SiteName2 <> "0" Then row.SiteName2 = row2.SiteName2
                                                intConsolDiff1 = 1


                                            ElseIf intCounter1 = 3 And Not row2.Quantity3 = "0" And Not row2.Quantity3 = "" Then

                                                DecDummy = CDec(row.Quantity3) + CDec(row2.Quantity3)
                                                If CStr(DecDummy).Length > 10 Then
                                                    DecDummy = CDec(CLng(DecDummy))
                                                End If
                                                row.Quantity3 = DecDummy
                                                row2.Quantity3 = "0"
                                                DecDummy = CDec(row.Prdt3) + CDec(row2.Prdt3)
                                                If CStr(DecDummy).Length > 10 Then
                                                    DecDummy = CDec(CLng(DecDummy))
                                                End If
                                                row.Prdt3 = DecDummy
                                                row2.Prdt3 = "0"
                                                If IsNumeric(row.Trans3) = True And IsNumeric(row2.Trans3) = True Then
                                                    DecDummy = CDec(row.Trans3) + CDec(row2.Trans3)
                                                    If CStr(DecDummy).Length > 10 Then
                                                        DecDummy = CDec(CLng(DecDummy))
                                                    End If
                                                    row.Trans3 = DecDummy
                                                    row2.Trans3 = "0"
                                                End If

                                                If row2.SiteName3 <> "" And row2.SiteName3 <> "0" Then row.SiteName3 = row2.SiteName3
                                                intConsolDiff1 = 1


                                            ElseIf intCounter1 = 4 And Not row2.Quantity4 = "0" And Not row2.Quantity4 = "" Then

                                                DecDummy = CDec(row.Quantity4) + CDec(row2.Quantity4)
                                                If CStr(DecDummy).Length > 10 Then
                                                    DecDummy = CDec(CLng(DecDummy))
                                                End If
                                                row.Quantity4 = DecDummy
                                                row2.Quantity4 = "0"
                                                DecDummy = CDec(row.Prdt4) + CDec(row2.Prdt4)
                                                If CStr(DecDummy).Length > 10 Then
                                                    DecDummy = CDec(CLng(DecDummy))
                                                End If
                                                row.Prdt4 = DecDummy
                                                row2.Prdt4 = "0"
                                                If IsNumeric(row.Trans4) = True And IsNumeric(row2.Trans4) = True Then
                                                    DecDummy = CDec(row.Trans4) + CDec(row2.Trans4)
                                                    If CStr(DecDummy).Length > 10 Then
                                                        DecDummy = CDec(CLng(DecDummy))
                                                    End If
                                                    row.Trans4 = DecDummy
                                                    row2.Trans4 = "0"
                                                End If

                                                If row2.SiteName4 <> "" And row2.SiteName4 <> "0" Then row.SiteName4 = row2.SiteName4
                                                intConsolDiff1 = 1


                                            ElseIf intCounter1 = 5 And Not row2.Quantity5 = "0" And Not row2.Quantity5 = "" Then

                                                DecDummy = CDec(row.Quantity5) + CDec(row2.Quantity5)
                                                If CStr(DecDummy).Length > 10 Then
                                                    DecDummy = CDec(CLng(DecDummy))
                                                End If
                                                row.Quantity5 = DecDummy
                                                row2.Quantity5 = "0"
                                                DecDummy = CDec(row.Prdt5) + CDec(row2.Prdt5)
                                                If CStr(DecDummy).Length > 10 Then
                                                    DecDummy = CDec(CLng(DecDummy))
                                                End If
                                                row.Prdt5 = DecDummy
                                                row2.Prdt5 = "0"
                                                If IsNumeric(row.Trans5) = True And IsNumeric(row2.Trans5) = True Then
                                                    DecDummy = CDec(row.Trans5) + CDec(row2.Trans5)
                                                    If CStr(DecDummy).Length > 10 Then
                                                        DecDummy = CDec(CLng(DecDummy))
                                                    End If
                                                    row.Trans5 = DecDummy
                                                    row2.Trans5 = "0"
                                                End If

                                                If row2.SiteName5 <> "" And row2.SiteName5 <> "0" Then row.SiteName5 = row2.SiteName5
                                                intConsolDiff1 = 1
                                            End If
                                        End If
                                    Next intCounter1

                                    ' At levels 3, 5 and 0, the merged row is renamed to its zip
                                    ' key and its SiteCategories is restored to the raw value read
                                    ' at the start of this outer iteration. At level 1, the name
                                    ' is left as it is.
                                    If (intConsolidationLevel = 3) Or (mZipLoc5 = False And intConsolidationLevel = 0) Or (mZipLoc5 = True And intConsolidationLevel = 0) Or (intConsolidationLevel = 5) Then
                                        row.SiteName = strZip0
                                        row.SiteCategories = intSiteCategory4
                                    End If

                                    intTypeLimit = intMaxPrdts

                                End If

                            End If

                        End If

                    End If

                Next row2

                ' Under intValue 2, a row with no partner is zeroed, and so deleted in the second
                ' pass, when its ID is at or below a positive mCurrentNumberSites or at or above a
                ' negative one. With mCurrentNumberSites 40, unmatched rows with IDs up to 40 are
                ' removed and higher IDs are kept.
                If intMatched = 0 Then
                    If intValue = 2 And Not mCurrentNumberSites = 0 Then
                        If mCurrentNumberSites > 0 Then
                            If row.ID <= mCurrentNumberSites Then
                                intConsolDiff0 = intConsolDiff0 + 1
                                row.Quantity1 = "0"
                                row.Quantity2 = "0"
                                row.Quantity3 = "0"
                                row.Quantity4 = "0"
                                row.Quantity5 = "0"
                            End If
                        Else
                            If row.ID >= mCurrentNumberSites Then
                                intConsolDiff0 = intConsolDiff0 + 1
                                row.Quantity1 = "0"
                                row.Quantity2 = "0"
                                row.Quantity3 = "0"
                                row.Quantity4 = "0"
                                row.Quantity5 = "0"
                            End If
                        End If
                    End If

                    ' At levels 3 and 5, an unmatched row is still renamed to its zip key; at
                    ' level 3, the second pass then replaces any surviving key name with the city
                    ' form.
                    If intConsolidationLevel = 3 Or intConsolidationLevel = 5 Then
                        row.SiteName = strZip0
                    End If
                End If
            End If
        Next row

        tsProgress.Visible = False
        ' The counter is cleared so the final message reports only rows deleted in the second
        ' pass, not those zeroed in the unmatched step.
        intConsolDiff0 = 0
        intRecordNo = 0

        ' The second pass applies the same filter and removes each filtered row left with all five
        ' quantities at "0", whether it was merged away, zeroed by the intValue 2 rules or empty
        ' from the start.
        For Each row3 As Database1DataSet.SiteLocationRow In SiteLocationTable1.Rows
            intRecordNo = intRecordNo + 1

            intSiteCategory1 = ReadSiteCategory(row3.SiteCategories, "SiteCategories")

            If ((intSiteCategory1 >= 32 And ModelOnlySelectedSitesOn = False) Or _
                            (intSiteCategory1 >= 33 And ModelOnlySelectedSitesOn = True)) And _
                (mRegionID.Trim = "" Or mRegionID.Trim = "*" Or (row3._Region.Trim() = mRegionID.Trim _
                        Or mRegionID.Contains("*") = True And row3._Region.Trim().StartsWith(mRegionID.Trim().TrimEnd("*"c)) _
                        And mRegionID.Contains("*") = True And mRegionID.Trim <> "*") And (mRegionID.Trim <> "" And mRegionID.Trim <> "0")) Then


                ' Only the exact text "0" counts as empty, so a row with a blank quantity field is
                ' kept. Delete marks the row for removal when the adapter's Update runs.
                If row3.Quantity1 = "0" And row3.Quantity2 = "0" And _
                    row3.Quantity3 = "0" And row3.Quantity4 = "0" And _
                        row3.Quantity5 = "0" Then
                    lbxDiagnostics.Items.Add(row3.SiteName.Trim + vbCrLf)
                    row3.Delete()
                    ' sNewSiteName0 is indexed by intRecordNo, which counts all rows in table
                    ' order, so the tag lines up with the row's position in the table.
                    sNewSiteName0(intRecordNo) = "Delete"
                    intConsolDiff0 = intConsolDiff0 + 1
                ElseIf intConsolidationLevel = 3 Then
                    If row3.City.Length <= 30 Then
                        If row3.ZipCode.Length >= 3 Then
                            strZip0 = row3.ZipCode(0) + row3.ZipCode(1) + row3.ZipCode(2)
                        Else
                            strZip0 = ""
                        End If
                        row3.SiteName = row3.City + " [" + strZip0 + "]"
                    Else
                        If row3.ZipCode.Length >= 3 Then
                            strZip0 = row3.ZipCode(0) + row3.ZipCode(1) + row3.ZipCode(2)
                        Else
                            strZip0 = ""
                        End If
                        row3.SiteName = row3.City.Remove(29) + " [" + strZip0 + "]"
                    End If
                End If
            End If
        Next row3

        ' The sNewSiteName arrays are compacted here. Each "Delete" slot from 1 upward takes the
        ' next later entry not tagged "Delete", and that entry's slot is tagged instead, so the
        ' entries that remain move forward in order. Tags Delete, X, Delete, Y become X, Y,
        ' Delete, Delete.
        intRecordNo = 0
        For intCounter1 = 1 To intmaxStops - 1
            intRecordNo = intRecordNo + 1
            If sNewSiteName0(intRecordNo) = "Delete" Then
                For intCounter2 = intRecordNo + 1 To intmaxStops
                    If Not sNewSiteName0(intCounter2) = "Delete" Then
                        sNewSiteName0(intRecordNo) = sNewSiteName0(intCounter2)
                        sNewSiteName1(intRecordNo) = sNewSiteName1(intCounter2)
                        sNewSiteName2(intRecordNo) = sNewSiteName2(intCounter2)
                        sNewSiteName3(intRecordNo) = sNewSiteName3(intCounter2)
                        sNewSiteName4(intRecordNo) = sNewSiteName4(intCounter2)
                        sNewSiteName5(intRecordNo) = sNewSiteName5(intCounter2)
                        sNewSiteName0(intCounter2) = "Delete"
                        Exit For
                    End If
                Next intCounter2
            End If
        Next intCounter1

        ' The table is saved and a count is shown only when a merge or zeroing happened or rows
        ' were deleted. The adapter's Update writes the merged values and the deletions together.
        If intConsolDiff1 = 1 Or intConsolDiff0 > 0 Then
            SiteLocTableAdapter1.Update(SiteLocationTable1)
            MessageBox.Show("Updated " + intConsolDiff0.ToString + " records.")
        End If

    End Sub


End Class
