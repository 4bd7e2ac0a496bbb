' Recomputes five periods (A to E) of demand figures on the site rows whose category reads as 32
' or 33. It writes the results back to the SiteLocation table, then redraws the before/after bar
' pairs and labels for each period. It has two modes: a percentage mode that scales the Quantity,
' Prdt and Trans columns by the txtAdjust boxes, and an EOQ mode (radEOQ) that replaces them with
' square-root formulas. The EOQ formulas use a DEFAULTS row, category 2/3 rows and the demand
' boxes. The shared fields origA to origE, origTotal and the adjA to adjE flags carry a baseline
' from one call to the next, and the Imports lets Sqrt be called unqualified.
Imports System.Math


Partial Public Class WhatifAnalysis
    Inherits UserControl


    ''' <summary>
    ''' Takes no arguments and reads the control's radio buttons, check boxes and text boxes plus
    ''' the fields intStart, intFinish, mCurrentDisplayRegion and the boundary settings. In
    ''' multi-period mode one pass first sums each period; in EOQ mode two passes first read the
    ''' DEFAULTS row and then the category 2/3 sizes. A final pass snapshots, adjusts and totals the
    ''' category 32/33 rows, and a single Update plus the chart redraw follow. Everything after the
    ''' fill sits in one Try, so an exception before the Update leaves the database as it was and
    ''' shows only a message box.
    ''' </summary>
    Private Sub UpdateDemand()

        ' The table is filled once and every pass walks the same in-memory rows. Edits made in an
        ' earlier pass, such as the category 27 relabelling, are therefore visible to later passes
        ' and are saved together by the single Update near the end.
        Dim tableAdapterSiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dsDatabaseSiteLocation As New Database1DataSet.SiteLocationDataTable
        ' Counts rows, not cells: a selected row adds at most one however many of its five periods
        ' change, which the per-row intCountLine guard below enforces.
        Dim intAdjustedCount As Integer
        ' Starts at 0 for every row and is set from testBoundaryArea only when mradBoundaryOn is
        ' on; the region test is its only reader.
        Dim intAdjustAllFlag As Integer
        Dim m As Integer
        Dim i As Integer
        ' Per-row guard, reset to 0 for each selected row and set to 1 by the first period that
        ' changes it, so intAdjustedCount rises once per row.
        Dim intCountLine As Integer
        ' Quanty, Siz and Coun hold the source values of the period being processed, read before
        ' that period's columns are overwritten; they stay strings so IsNumeric decides whether
        ' each formula runs.
        Dim Quanty As String
        Dim Siz As String
        Dim Coun As String
        ' After-change totals shown on the second bar of each pair and in the "new" labels;
        ' percentage mode sums Quantity columns into them, EOQ mode sums Trans columns.
        Dim dblTotalA As Double
        Dim dblTotalB As Double
        Dim dblTotalC As Double
        Dim dblTotalD As Double
        Dim dblTotalE As Double
        ' Filled only in multi-period mode with each period's Quantity sum over category 32/33
        ' rows; later only a zero matters, because a zero sum makes that period take its values
        ' from the previous period.
        Dim dblAdjustmentA As Double
        Dim dblAdjustmentB As Double
        Dim dblAdjustmentC As Double
        Dim dblAdjustmentD As Double
        Dim dblAdjustmentE As Double
        ' Each array is declared with upper bound 5, so indices 0 to 5 exist and only 1 to 5 are
        ' used, one per period. dblDefaultAdjustment holds per-period rates from the DEFAULTS row
        ' and stays 0 when no such row sets it.
        Dim dblDefaultAdjustment(5) As Decimal
        ' Ends up as the period's rate times the Prdt value of the last category 2 or 3 row with a
        ' usable number, since each qualifying row overwrites rather than adds; a zero is turned
        ' into 1 before any formula divides by it.
        Dim dblCummulativeSize(5) As Decimal
        ' Demand per period for the EOQ formulas; it starts at 1 and only EOQ mode replaces it
        ' from the demand text boxes.
        Dim dblCummulativeDemandAdjustment(5) As Decimal

        ' Multiplier and divisor of the EOQ formulas. Being Integer, fractional quotients are
        ' rounded on assignment: code 5 gives 260/50 = 5.2 stored as 5, and codes 6 and 7 give
        ' 1.04 stored as 1. It stays 1 when no DEFAULTS row or known code is found.
        Dim lngTFctr As Integer = 1

        tableAdapterSiteLocation.Fill(dsDatabaseSiteLocation)


        ' The fresh SiteList and the enabled Undo button are set before the Try, so both take
        ' effect even when the block later fails.
        objSiteList = New SiteList
        btnUndo.Enabled = True
        Try


            ' Running totals and counters restart on every call, and the labels show 0 until the
            ' end of the block rewrites them.
            dblTotalA = 0
            dblTotalB = 0
            dblTotalC = 0
            dblTotalD = 0
            dblTotalE = 0
            dblAdjustmentA = 0
            dblAdjustmentB = 0
            dblAdjustmentC = 0
            dblAdjustmentD = 0
            dblAdjustmentE = 0
            ' Index 0 of the demand array is never set or read; each period starts at 1 here.
            dblCummulativeDemandAdjustment(1) = 1
            dblCummulativeDemandAdjustment(2) = 1
            dblCummulativeDemandAdjustment(3) = 1
            dblCummulativeDemandAdjustment(4) = 1
            dblCummulativeDemandAdjustment(5) = 1
            intAdjustedCount = 0
            lblorigA.Text = "0"
            lblOrigB.Text = "0"
            lblOrigC.Text = "0"
            lblOrigD.Text = "0"
            lblOrigE.Text = "0"
            lblnewA.Text = "0"
            lblnewB.Text = "0"
            lblNewC.Text = "0"
            lblNewD.Text = "0"
            lblNewE.Text = "0"
            Quanty = "0"
            Siz = "0"
            Coun = "0"
            ' A cleared flag means the baseline must be rebuilt: the orig value is zeroed so the
            ' main pass can re-sum it from the pre-change Quantity column. A set flag keeps the
            ' baseline from an earlier call and shows it at once.
            If adjA = False Then
                origA = 0
            Else
                lblorigA.Text = formatValue(CStr(CLng(origA)), 11)
            End If
            If adjB = False Then
                origB = 0
            Else
                lblOrigB.Text = formatValue(CStr(CLng(origB)), 11)
            End If
            If adjC = False Then
                origC = 0
            Else
                lblOrigC.Text = formatValue(CStr(CLng(origC)), 11)
            End If
            If adjD = False Then
                origD = 0
            Else
                lblOrigD.Text = formatValue(CStr(CLng(origD)), 11)
            End If
            If adjE = False Then
                origE = 0
            Else
                lblOrigE.Text = formatValue(CStr(CLng(origE)), 11)
            End If

            ' Multi-period pre-pass: sums each period's Quantity over category 32/33 rows so that
            ' later blocks can tell which periods are empty. Adding a string column to a Double
            ' relies on implicit conversion, which the IsNumeric checks guard.
            If radMultiPeriod.Checked = True Then
                m = 0
                For Each row As Database1DataSet.SiteLocationRow In dsDatabaseSiteLocation.Rows
                    i = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                    If i = 32 Or i = 33 Then
                        If IsNumeric(row.Quantity1) Then
                            dblAdjustmentA = dblAdjustmentA + row.Quantity1
                        End If
                        If IsNumeric(row.Quantity2) Then
                            dblAdjustmentB = dblAdjustmentB + row.Quantity2
                        End If
                        If IsNumeric(row.Quantity3) Then
                            dblAdjustmentC = dblAdjustmentC + row.Quantity3
                        End If
                        If IsNumeric(row.Quantity4) Then
                            dblAdjustmentD = dblAdjustmentD + row.Quantity4
                        End If
                        If IsNumeric(row.Quantity5) Then
                            dblAdjustmentE = dblAdjustmentE + row.Quantity5
                        End If
                    End If
                Next
            Else
                ' EOQ mode drops any stored baseline: origTotal and origA to origE are zeroed and
                ' every flag cleared. The main pass then rebuilds the orig sums from the EOQ
                ' results, and all five periods are added into origTotal afterwards.
                If radEOQ.Checked = True Then
                    origTotal = 0
                    origA = 0
                    origB = 0
                    origC = 0
                    origD = 0
                    origE = 0
                    adjA = False
                    adjB = False
                    adjC = False
                    adjD = False
                    adjE = False
                End If

            End If
            ' EOQ pre-pass one reads settings from the DEFAULTS row and relabels the category 27
            ' row. It must finish before pass two, which multiplies by the rates set here.
            If radEOQ.Checked = True Then
                For Each row As Database1DataSet.SiteLocationRow In dsDatabaseSiteLocation.Rows
                    i = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                    ' A row qualifies when its category is 1 and NewSiteName contains "DEFAULTS",
                    ' matched case-sensitively. If several rows qualify, each overwrites the
                    ' factor and rates, so the last one in table order wins.
                    If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 1 And row.NewSiteName.Contains("DEFAULTS") = True Then
                        ' The trimmed Longitude holds a code from 1 to 7 that picks lngTFctr from
                        ' a base of 52 * 5 = 260: 1 gives 260, 2 gives 130, 3 gives 65 and 4 gives
                        ' 20. Any other text leaves the factor unchanged.
                        If row.Longitude.Trim = "1" Then
                            lngTFctr = 52 * 5
                        End If
                        If row.Longitude.Trim = "2" Then
                            lngTFctr = 52 * 5 / 2
                        End If
                        If row.Longitude.Trim = "3" Then
                            lngTFctr = 52 * 5 / 4
                        End If
                        If row.Longitude.Trim = "4" Then
                            lngTFctr = 52 * 5 / 13
                        End If
                        If row.Longitude.Trim = "5" Then
                            lngTFctr = 260 / 50
                        End If
                        If row.Longitude.Trim = "6" Then
                            lngTFctr = 260 / 250
                        End If
                        If row.Longitude.Trim = "7" Then
                            lngTFctr = 260 / 250
                        End If

                        ' Character 3 picks one rate for all five periods: 1 gives 0.2, 3 gives
                        ' 0.25, 2 gives 0.3, and anything else keeps the current rates. A 3 in
                        ' character 0 is tested afterwards and wins, zeroing all five. A code
                        ' shorter than four characters keeps the current rates.
                        If row.ZipCode.Trim.Length > 3 AndAlso row.ZipCode.Trim.Substring(0).Chars(3) = "1" Then
                            dblDefaultAdjustment(1) = 0.2
                            dblDefaultAdjustment(2) = 0.2
                            dblDefaultAdjustment(3) = 0.2
                            dblDefaultAdjustment(4) = 0.2
                            dblDefaultAdjustment(5) = 0.2
                        End If
                        If row.ZipCode.Trim.Length > 3 AndAlso row.ZipCode.Trim.Substring(0).Chars(3) = "3" Then
                            dblDefaultAdjustment(1) = 0.25
                            dblDefaultAdjustment(2) = 0.25
                            dblDefaultAdjustment(3) = 0.25
                            dblDefaultAdjustment(4) = 0.25
                            dblDefaultAdjustment(5) = 0.25
                        End If
                        If row.ZipCode.Trim.Length > 3 AndAlso row.ZipCode.Trim.Substring(0).Chars(3) = "2" Then
                            dblDefaultAdjustment(1) = 0.3
                            dblDefaultAdjustment(2) = 0.3
                            dblDefaultAdjustment(3) = 0.3
                            dblDefaultAdjustment(4) = 0.3
                            dblDefaultAdjustment(5) = 0.3
                        End If
                        If row.ZipCode.Trim.Substring(0).Chars(0) = "3" Then
                            dblDefaultAdjustment(1) = 0
                            dblDefaultAdjustment(2) = 0
                            dblDefaultAdjustment(3) = 0
                            dblDefaultAdjustment(4) = 0
                            dblDefaultAdjustment(5) = 0
                        End If
                        ' Per-period overrides apply only when the trimmed code has more than four
                        ' characters. Characters 5 to 9 map to periods 1 to 5, and a character
                        ' other than "0" replaces that period's rate with CDec of ReverseInventory
                        ' for that character, divided by 100. A "0" or a missing position keeps
                        ' the rate chosen above. Character 4 is never read, and a nine-character
                        ' code overrides periods 1 to 4 only, because character 9 needs a length
                        ' of 10.
                        If row.ZipCode.Trim.Length > 4 Then
                            If row.ZipCode.Trim.Length >= 6 Then
                                If row.ZipCode.Trim.Substring(0).Chars(5) <> "0" Then
                                    dblDefaultAdjustment(1) = CDec(ReverseInventory(row.ZipCode.Trim.Substring(0).Chars(5))) / 100
                                End If
                            End If
                            If row.ZipCode.Trim.Length >= 7 Then
                                If row.ZipCode.Trim.Substring(0).Chars(6) <> "0" Then
                                    dblDefaultAdjustment(2) = CDec(ReverseInventory(row.ZipCode.Trim.Substring(0).Chars(6))) / 100
                                End If
                            End If
                            If row.ZipCode.Trim.Length >= 8 Then
                                If row.ZipCode.Trim.Substring(0).Chars(7) <> "0" Then
                                    dblDefaultAdjustment(3) = CDec(ReverseInventory(row.ZipCode.Trim.Substring(0).Chars(7))) / 100
                                End If
                            End If
                            If row.ZipCode.Trim.Length >= 9 Then
                                If row.ZipCode.Trim.Substring(0).Chars(8) <> "0" Then
                                    dblDefaultAdjustment(4) = CDec(ReverseInventory(row.ZipCode.Trim.Substring(0).Chars(8))) / 100
                                End If
                            End If
                            If row.ZipCode.Trim.Length >= 10 Then
                                If row.ZipCode.Trim.Substring(0).Chars(9) <> "0" Then
                                    dblDefaultAdjustment(5) = CDec(ReverseInventory(row.ZipCode.Trim.Substring(0).Chars(9))) / 100
                                End If
                            End If
                        End If
                    ElseIf i = 27 Then
                        If Not String.IsNullOrEmpty(row.City) Then
                            txtQuantity = row.City
                        Else
                            row.City = "Quantity"
                        End If
                        If Not String.IsNullOrEmpty(row.Latitude) Then
                            txtSize = row.Latitude
                        Else
                            row.Latitude = "Size"
                        End If
                        If Not String.IsNullOrEmpty(row.Longitude) Then
                            txtCount = row.Longitude
                        Else
                            row.Longitude = "Count"
                        End If
                        row.City = "EOQ"
                        row.Latitude = "EOS"
                        row.Longitude = "ROP"

                    End If
                Next
                ' EOQ pre-pass two: each category 2 or 3 row with a non-empty, non-"0" numeric
                ' Prdt value sets that period's size to rate times value. For example, a rate of
                ' 0.2 and Prdt1 "50" give a size of 10. Later rows overwrite earlier ones.
                For Each row As Database1DataSet.SiteLocationRow In dsDatabaseSiteLocation.Rows
                    i = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                    If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 2 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 3 Then
                        If row.Prdt1 <> "" And row.Prdt1 <> "0" Then
                            If IsNumeric(row.Prdt1) Then
                                dblCummulativeSize(1) = dblDefaultAdjustment(1) * CDec(row.Prdt1)
                            End If
                        End If
                        If row.Prdt2 <> "" And row.Prdt2 <> "0" Then
                            If IsNumeric(row.Prdt2) Then
                                dblCummulativeSize(2) = dblDefaultAdjustment(2) * CDec(row.Prdt2)
                            End If
                        End If
                        If row.Prdt3 <> "" And row.Prdt3 <> "0" Then
                            If IsNumeric(row.Prdt3) Then
                                dblCummulativeSize(3) = dblDefaultAdjustment(3) * CDec(row.Prdt3)
                            End If
                        End If
                        If row.Prdt4 <> "" And row.Prdt4 <> "0" Then
                            If IsNumeric(row.Prdt4) Then
                                dblCummulativeSize(4) = dblDefaultAdjustment(4) * CDec(row.Prdt4)
                            End If
                        End If
                        If row.Prdt5 <> "" And row.Prdt5 <> "0" Then
                            If IsNumeric(row.Prdt5) Then
                                dblCummulativeSize(5) = dblDefaultAdjustment(5) * CDec(row.Prdt5)
                            End If
                        End If
                    End If
                Next
                ' Every EOQ formula divides by these sizes, so a zero becomes 1. Zeros arise when
                ' there is no DEFAULTS row (all rates 0), when no category 2/3 row has a value, or
                ' when a "3" in character 0 zeroed the rates.
                If dblCummulativeSize(1) = 0 Then dblCummulativeSize(1) = 1
                If dblCummulativeSize(2) = 0 Then dblCummulativeSize(2) = 1
                If dblCummulativeSize(3) = 0 Then dblCummulativeSize(3) = 1
                If dblCummulativeSize(4) = 0 Then dblCummulativeSize(4) = 1
                If dblCummulativeSize(5) = 0 Then dblCummulativeSize(5) = 1

                ' Demand for each period comes from the average-demand box when that holds a
                ' non-zero number, otherwise from the cumulative box under the same test,
                ' otherwise 0. For example, an empty average box and a cumulative box of "1200"
                ' give 1200. With a demand of 0, the Quantity and Prdt formulas and the
                ' zero-adjust Trans formula all give 0.
                If txtAverageDemandA.Text <> "0" And txtAverageDemandA.Text <> "" And IsNumeric(txtAverageDemandA.Text) Then
                    dblCummulativeDemandAdjustment(1) = txtAverageDemandA.Text
                ElseIf txtCummDemandAdjustmentA.Text <> "0" And txtCummDemandAdjustmentA.Text <> "" And IsNumeric(txtCummDemandAdjustmentA.Text) Then
                    dblCummulativeDemandAdjustment(1) = txtCummDemandAdjustmentA.Text
                Else
                    dblCummulativeDemandAdjustment(1) = 0
                End If
                ' Periods B to E follow the same preference, each reading its own pair of boxes
                ' into its own index.
                If txtAverageDemandB.Text <> "0" And txtAverageDemandB.Text <> "" And IsNumeric(txtAverageDemandB.Text) Then
                    dblCummulativeDemandAdjustment(2) = txtAverageDemandB.Text
                ElseIf txtCummDemandAdjustmentB.Text <> "0" And txtCummDemandAdjustmentB.Text <> "" And IsNumeric(txtCummDemandAdjustmentB.Text) Then
                    dblCummulativeDemandAdjustment(2) = txtCummDemandAdjustmentB.Text

                Else
                    dblCummulativeDemandAdjustment(2) = 0
                End If
                If txtAverageDemandC.Text <> "0" And txtAverageDemandC.Text <> "" And IsNumeric(txtAverageDemandC.Text) Then
                    dblCummulativeDemandAdjustment(3) = txtAverageDemandC.Text
                ElseIf txtCummDemandAdjustmentC.Text <> "0" And txtCummDemandAdjustmentC.Text <> "" And IsNumeric(txtCummDemandAdjustmentC.Text) Then
                    dblCummulativeDemandAdjustment(3) = txtCummDemandAdjustmentC.Text
                Else
                    dblCummulativeDemandAdjustment(3) = 0
                End If
                If txtAverageDemandD.Text <> "0" And txtAverageDemandD.Text <> "" And IsNumeric(txtAverageDemandD.Text) Then
                    dblCummulativeDemandAdjustment(4) = txtAverageDemandD.Text
                ElseIf txtCummDemandAdjustmentD.Text <> "0" And txtCummDemandAdjustmentD.Text <> "" And IsNumeric(txtCummDemandAdjustmentD.Text) Then
                    dblCummulativeDemandAdjustment(4) = txtCummDemandAdjustmentD.Text
                Else
                    dblCummulativeDemandAdjustment(4) = 0
                End If
                If txtAverageDemandE.Text <> "0" And txtAverageDemandE.Text <> "" And IsNumeric(txtAverageDemandE.Text) Then
                    dblCummulativeDemandAdjustment(5) = txtAverageDemandE.Text
                ElseIf txtCummDemandAdjustmentE.Text <> "0" And txtCummDemandAdjustmentE.Text <> "" And IsNumeric(txtCummDemandAdjustmentE.Text) Then
                    dblCummulativeDemandAdjustment(5) = txtCummDemandAdjustmentE.Text
                Else
                    dblCummulativeDemandAdjustment(5) = 0
                End If
            End If
            ' m restarts so that it numbers only category 32/33 rows, from 1 in table order; it is
            ' the row index of the snapshot arrays below.
            m = 0
            For Each row As Database1DataSet.SiteLocationRow In dsDatabaseSiteLocation.Rows
                i = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                If i = 32 Or i = 33 Then
                    m = m + 1
                    ' Percentage mode takes its baseline here, before this row is changed, and
                    ' only for periods whose flag is clear. EOQ mode instead takes its baseline
                    ' from the changed values at the bottom of the loop.
                    If radEOQ.Checked = False Then
                        If adjA = False And IsNumeric(row.Quantity1) Then origA = origA + row.Quantity1
                        If adjB = False And IsNumeric(row.Quantity2) Then origB = origB + row.Quantity2
                        If adjC = False And IsNumeric(row.Quantity3) Then origC = origC + row.Quantity3
                        If adjD = False And IsNumeric(row.Quantity4) Then origD = origD + row.Quantity4
                        If adjE = False And IsNumeric(row.Quantity5) Then origE = origE + row.Quantity5
                    End If
                    ' The source strings and the boundary flag are reset per row, so no value
                    ' carries over from the previous row.
                    Quanty = "0"
                    Siz = "0"
                    Coun = "0"
                    intAdjustAllFlag = 0
                    ' The first 2500 category 32/33 rows have their pre-change Quantity, Prdt and
                    ' Trans values copied into the shared arrays strQuantity, strSize and strCount
                    ' at index m. This happens before any column of the row is changed; later rows
                    ' are not copied.
                    If m <= 2500 Then
                        strQuantity(m, 1) = row.Quantity1
                        strQuantity(m, 2) = row.Quantity2
                        strQuantity(m, 3) = row.Quantity3
                        strQuantity(m, 4) = row.Quantity4
                        strQuantity(m, 5) = row.Quantity5

                        strSize(m, 1) = row.Prdt1
                        strSize(m, 2) = row.Prdt2
                        strSize(m, 3) = row.Prdt3
                        strSize(m, 4) = row.Prdt4
                        strSize(m, 5) = row.Prdt5
                        strCount(m, 1) = row.Trans1
                        strCount(m, 2) = row.Trans2
                        strCount(m, 3) = row.Trans3
                        strCount(m, 4) = row.Trans4
                        strCount(m, 5) = row.Trans5
                    End If
                    ' The boundary test runs only when mradBoundaryOn is set; otherwise the flag
                    ' stays 0.
                    If mradBoundaryOn = True Then
                        intAdjustAllFlag = testBoundaryArea(0, row.Latitude, row.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)
                    End If

                    ' A row is selected when its region, with trailing asterisks removed, starts
                    ' with the display region stripped the same way, or contains the text after a
                    ' leading asterisk. For example, "NE*" selects "NE12", "*12" selects any
                    ' region containing "12", and "" or "*" selects every row because every string
                    ' starts with the empty string. VB's And binds tighter than Or, so the
                    ' boundary part joins only the empty-region clause. Rows not selected still
                    ' feed the totals, unchanged, in the branches at the bottom.
                    If row._Region.Trim.TrimEnd("*").StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*")) Or (mCurrentDisplayRegion.Trim.StartsWith("*") And row._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"))) Or mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "" And (mradBoundaryNone = True Or (mradBoundaryOn = True And intAdjustAllFlag = 1)) Then
                        ' Cleared for each selected row so that only its first changed period
                        ' increments intAdjustedCount.
                        intCountLine = 0
                        ' Whole-set test for period A. EOQ mode needs cbxAdjA checked. Percentage
                        ' mode needs a non-empty txtAdjustA and intFinish equal to 0. The second
                        ' part lets category 33 rows through whatever the box says, while category
                        ' 32 rows need cbxAdjA checked.
                        If ((radEOQ.Checked = True And cbxAdjA.Checked = True) Or (radEOQ.Checked = False And txtAdjustA.Text <> "" And intFinish = 0)) And (i = 33 Or cbxAdjA.Checked = True) Then
                            ' Period A always reads its own columns; only B to E can fall back to
                            ' an earlier period.
                            Quanty = row.Quantity1
                            Siz = row.Prdt1
                            Coun = row.Trans1
                            If radEOQ.Checked Then
                                If IsNumeric(Quanty) Then
                                    ' EOQ quantity is Sqrt(2 * Q * D / (S * T)). For example, Q =
                                    ' 100, D = 50, S = 10 and T = 260 give 10000 / 2600 = 3.846,
                                    ' whose root is 1.961, written as "1.96". The "###.##" format
                                    ' drops the leading zero (0.5 becomes ".5") and turns 0 into
                                    ' an empty string.
                                    row.Quantity1 = Sqrt(2 * CDec(Quanty) * dblCummulativeDemandAdjustment(1) / (dblCummulativeSize(1) * lngTFctr)).ToString("###.##")
                                End If
                                If IsNumeric(Siz) Then
                                    ' Prdt1 gets the same formula with the original Prdt1 value in
                                    ' place of Q.
                                    row.Prdt1 = Sqrt(2 * CDec(Siz) * dblCummulativeDemandAdjustment(1) / (dblCummulativeSize(1) * lngTFctr)).ToString("###.##")
                                End If
                                ' When the adjust box holds a number, 0 selects the reciprocal
                                ' root. Any other value compares adjust * Q / T with the Quantity1
                                ' just written, not the old one. For example, adjust 5, Q = 520
                                ' and T = 260 give 10; against a new Quantity1 of "1.96", Trans1
                                ' becomes 8.04, and if 10 were not larger it would be "10". An
                                ' empty Quantity1, left by a zero result, counts as 0.
                                If IsNumeric(Quanty) And IsNumeric(txtAdjustA.Text) Then
                                    If CDec(txtAdjustA.Text) = 0 Then
                                        row.Trans1 = Sqrt(2 * lngTFctr * dblCummulativeDemandAdjustment(1) / (dblCummulativeSize(1) * CDec(Quanty))).ToString("###.##")
                                    ElseIf CDec(txtAdjustA.Text) * (CDec(Quanty) / lngTFctr) > CDbl(If(row.Quantity1 = "", 0D, CDec(row.Quantity1))) Then
                                        row.Trans1 = (CDec(txtAdjustA.Text) * (CDec(Quanty) / lngTFctr) - CDbl(If(row.Quantity1 = "", 0D, CDec(row.Quantity1)))).ToString("###.##")
                                    Else
                                        row.Trans1 = CDbl(CDec(txtAdjustA.Text) * (CDec(Quanty) / lngTFctr)).ToString("###.##")
                                    End If
                                Else
                                    ' A non-numeric adjust box falls back to the reciprocal root
                                    ' Sqrt(2 * T * D / (S * Q)). For example, T = 260, D = 50, S =
                                    ' 10 and Q = 100 give 26000 / 1000 = 26, whose root is 5.099,
                                    ' written as "5.1".
                                    row.Trans1 = Sqrt(2 * lngTFctr * dblCummulativeDemandAdjustment(1) / (dblCummulativeSize(1) * CDec(Quanty))).ToString("###.##")
                                End If
                                ' An EOQ row counts as adjusted even when a formula was skipped
                                ' for a non-numeric source.
                                If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                intCountLine = 1
                            Else   'radEOQ.Checked = False
                                ' Percentage scaling multiplies by (100 + p) / 100: "200" with p =
                                ' 10 becomes 220, and with p = -25 it becomes 150. Nothing changes
                                ' and nothing is counted unless Quanty is numeric. Siz and Coun
                                ' are tested on their own, and a "0" or non-numeric value is
                                ' written as "0". The "#######" format rounds to a whole number
                                ' and writes 0 as an empty string.
                                If IsNumeric(Quanty) Then
                                    If IsNumeric(Quanty) And Quanty <> "0" Then
                                        row.Quantity1 = CDbl(Quanty * ((100 + CDec(txtAdjustA.Text)) / 100)).ToString("#######")
                                    Else
                                        row.Quantity1 = "0"
                                    End If
                                    If IsNumeric(Siz) And Siz <> "0" Then
                                        row.Prdt1 = CDbl(Siz * ((100 + CDec(txtAdjustA.Text)) / 100)).ToString("#######")
                                    Else
                                        row.Prdt1 = "0"
                                    End If

                                    If IsNumeric(Coun) And Coun <> "0" Then
                                        row.Trans1 = CDbl(Coun * ((100 + CDec(txtAdjustA.Text)) / 100)).ToString("#######")
                                    Else
                                        row.Trans1 = "0"
                                    End If
                                    If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                    intCountLine = 1
                                End If  'ISNUMERIC(Quanty)
                            End If   'radEOQ.Checked 
                        Else
                            ' Range path, reached when the whole-set test fails. Percentage mode
                            ' with a non-empty box adjusts only category 32/33 rows whose ID lies
                            ' between intStart and intFinish inclusive, and the order of the two
                            ' picks the comparison: start 40 and finish 10 cover IDs 10 to 40.
                            ' With intFinish at 0, only category 32 rows with cbxAdjA unchecked
                            ' reach this path, and a positive intStart then admits IDs from 0 up
                            ' to intStart.
                            If radEOQ.Checked = False And txtAdjustA.Text <> "" Then
                                If intFinish >= intStart Then      'Adjust Forward
                                    If row.ID >= intStart And row.ID <= intFinish Then
                                        If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 32 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 33 Then
                                            Quanty = row.Quantity1
                                            Siz = row.Prdt1
                                            Coun = row.Trans1
                                            If IsNumeric(Quanty) Then
                                                If IsNumeric(Quanty) And Quanty <> "0" Then
                                                    ' Same scaling and zero handling as the whole-set
                                                    ' path, applied to the period 1 columns.
                                                    row.Quantity1 = CDbl(Quanty * ((100 + CDec(txtAdjustA.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Quantity1 = "0"
                                                End If
                                                If IsNumeric(Siz) And Siz <> "0" Then
                                                    row.Prdt1 = CDbl(Siz * ((100 + CDec(txtAdjustA.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Prdt1 = "0"
                                                End If

                                                If IsNumeric(Coun) And Coun <> "0" Then
                                                    row.Trans1 = CDbl(Coun * ((100 + CDec(txtAdjustA.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Trans1 = "0"
                                                End If
                                                If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                                intCountLine = 1
                                            End If  'ISNUMERIC(Quantg)
                                        End If  '33 or 32
                                    End If  'row.ID >= intStart And row.ID <= intFinish
                                Else    'intFinish >= intStart 
                                    'Adjust Backward
                                    If row.ID <= intStart And row.ID >= intFinish Then
                                        If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 32 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 33 Then
                                            Quanty = row.Quantity1
                                            Siz = row.Prdt1
                                            Coun = row.Trans1
                                            If IsNumeric(Quanty) Then
                                                If IsNumeric(Quanty) And Quanty <> "0" Then
                                                    ' The backward range uses the identical scaling;
                                                    ' only the ID comparison differs.
                                                    row.Quantity1 = CDbl(Quanty * ((100 + CDec(txtAdjustA.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Quantity1 = "0"
                                                End If
                                                If IsNumeric(Siz) And Siz <> "0" Then
                                                    row.Prdt1 = CDbl(Siz * ((100 + CDec(txtAdjustA.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Prdt1 = "0"
                                                End If

                                                If IsNumeric(Coun) And Coun <> "0" Then
                                                    row.Trans1 = CDbl(Coun * ((100 + CDec(txtAdjustA.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Trans1 = "0"
                                                End If
                                                If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                                intCountLine = 1
                                            End If  'ISNUMERIC(Quantg)
                                        End If  '33 or 32
                                    End If   'row.ID <= intStart And row.ID >= intFinish
                                End If   'intFinish >= intStart
                            End If   'radEOQ.Checked = False And txtAdjustA.Text <> ""
                        End If   'radEOQ.Checked = True And cbxAdjA.Checked = True 
                        ' Period B selection mirrors A with cbxAdjB and txtAdjustB. In
                        ' multi-period mode with a zero period B sum, B reads the period 1 columns
                        ' as already changed for this row and writes period 2. For example,
                        ' Quantity1 "200" raised 10% becomes 220, and B at 5% then gives 231.
                        ' Otherwise B reads its own columns.
                        If ((radEOQ.Checked = True And cbxAdjB.Checked = True) Or (radEOQ.Checked = False And txtAdjustB.Text <> "" And intFinish = 0)) And (i = 33 Or cbxAdjB.Checked = True) Then
                            If radMultiPeriod.Checked = True And dblAdjustmentB = 0 Then
                                Quanty = row.Quantity1
                                Siz = row.Prdt1
                                Coun = row.Trans1
                            Else
                                Quanty = row.Quantity2
                                Siz = row.Prdt2
                                Coun = row.Trans2
                            End If
                            If radEOQ.Checked Then
                                If IsNumeric(Quanty) Then
                                    ' Same EOQ formulas as period A with index 2. Quanty is
                                    ' multiplied as a string here, which relies on implicit
                                    ' numeric conversion.
                                    row.Quantity2 = Sqrt(2 * Quanty * dblCummulativeDemandAdjustment(2) / (dblCummulativeSize(2) * lngTFctr)).ToString("###.##")
                                End If
                                If IsNumeric(Siz) Then
                                    row.Prdt2 = Sqrt(2 * Siz * dblCummulativeDemandAdjustment(2) / (dblCummulativeSize(2) * lngTFctr)).ToString("###.##")
                                End If
                                If IsNumeric(Quanty) And IsNumeric(txtAdjustB.Text) Then
                                    If CDec(txtAdjustB.Text) = 0 Then
                                        row.Trans2 = Sqrt(2 * lngTFctr * dblCummulativeDemandAdjustment(2) / (dblCummulativeSize(2) * CDec(Quanty))).ToString("###.##")
                                    ElseIf CDec(txtAdjustB.Text) * (CDec(Quanty) / lngTFctr) > CDbl(If(row.Quantity2 = "", 0D, CDec(row.Quantity2))) Then
                                        row.Trans2 = (CDec(txtAdjustB.Text) * (CDec(Quanty) / lngTFctr) - CDbl(If(row.Quantity2 = "", 0D, CDec(row.Quantity2)))).ToString("###.##")
                                    Else
                                        row.Trans2 = CDbl(CDec(txtAdjustB.Text) * (CDec(Quanty) / lngTFctr)).ToString("###.##")
                                    End If
                                Else
                                    row.Trans2 = Sqrt(2 * lngTFctr * dblCummulativeDemandAdjustment(2) / (dblCummulativeSize(2) * CDec(Quanty))).ToString("###.##")
                                End If
                                If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                intCountLine = 1
                            Else
                                ' Percentage scaling for period B, with the same rounding and "0"
                                ' rules as period A.
                                If IsNumeric(Quanty) Then
                                    If IsNumeric(Quanty) And Quanty <> "0" Then
                                        row.Quantity2 = CDbl(Quanty * ((100 + CDec(txtAdjustB.Text)) / 100)).ToString("#######")
                                    Else
                                        row.Quantity2 = "0"
                                    End If
                                    If IsNumeric(Siz) And Siz <> "0" Then
                                        row.Prdt2 = CDbl(Siz * ((100 + CDec(txtAdjustB.Text)) / 100)).ToString("#######")
                                    Else
                                        row.Prdt2 = "0"
                                    End If
                                    If IsNumeric(Coun) And Coun <> "0" Then
                                        row.Trans2 = CDbl(Coun * ((100 + CDec(txtAdjustB.Text)) / 100)).ToString("#######")
                                    Else
                                        row.Trans2 = "0"
                                    End If
                                    If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                    intCountLine = 1
                                End If  'ISNUMERIC(Quanty)
                            End If   'radEOQ.Checked = True And cbxAdjB.Checked = True
                        Else
                            ' Range path for period B, choosing its source columns by the same
                            ' multi-period fallback as the whole-set path.
                            If radEOQ.Checked = False And txtAdjustB.Text <> "" Then
                                If intFinish >= intStart Then      'Adjust Forward
                                    If row.ID >= intStart And row.ID <= intFinish Then
                                        If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 32 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 33 Then
                                            If radMultiPeriod.Checked = True And dblAdjustmentB = 0 Then
                                                Quanty = row.Quantity1
                                                Siz = row.Prdt1
                                                Coun = row.Trans1
                                            Else
                                                Quanty = row.Quantity2
                                                Siz = row.Prdt2
                                                Coun = row.Trans2
                                            End If
                                            If IsNumeric(Quanty) Then
                                                If IsNumeric(Quanty) And Quanty <> "0" Then
                                                    row.Quantity2 = CDbl(Quanty * ((100 + CDec(txtAdjustB.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Quantity2 = "0"
                                                End If
                                                If IsNumeric(Siz) And Siz <> "0" Then
                                                    row.Prdt2 = CDbl(Siz * ((100 + CDec(txtAdjustB.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Prdt2 = "0"
                                                End If
                                                If IsNumeric(Coun) And Coun <> "0" Then
                                                    row.Trans2 = CDbl(Coun * ((100 + CDec(txtAdjustB.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Trans2 = "0"
                                                End If
                                                If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                                intCountLine = 1
                                            End If  'ISNUMERIC(Quantg)
                                        End If  '33 or 32
                                    End If  'row.ID >= intStart And row.ID <= intFinish
                                Else    'intFinish >= intStart 
                                    'Adjust Backward
                                    If row.ID <= intStart And row.ID >= intFinish Then
                                        ' The backward range for B applies the same fallback and
                                        ' scaling as the forward range.
                                        If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 32 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 33 Then
                                            If radMultiPeriod.Checked = True And dblAdjustmentB = 0 Then
                                                Quanty = row.Quantity1
                                                Siz = row.Prdt1
                                                Coun = row.Trans1
                                            Else
                                                Quanty = row.Quantity2
                                                Siz = row.Prdt2
                                                Coun = row.Trans2
                                            End If
                                            If IsNumeric(Quanty) Then
                                                If IsNumeric(Quanty) And Quanty <> "0" Then
                                                    row.Quantity2 = CDbl(Quanty * ((100 + CDec(txtAdjustB.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Quantity2 = "0"
                                                End If
                                                If IsNumeric(Siz) And Siz <> "0" Then
                                                    row.Prdt2 = CDbl(Siz * ((100 + CDec(txtAdjustB.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Prdt2 = "0"
                                                End If

                                                If IsNumeric(Coun) And Coun <> "0" Then
                                                    row.Trans2 = CDbl(Coun * ((100 + CDec(txtAdjustB.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Trans2 = "0"
                                                End If
                                                If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                                intCountLine = 1
                                            End If  'ISNUMERIC(Quantg)
                                        End If  '33 or 32
                                    End If   'row.ID <= intStart And row.ID >= intFinish
                                End If   'intFinish >= intStart
                            End If   'radEOQ.Checked = False And txtAdjustB.Text <> ""
                        End If    'radEOQ.Checked = True And cbxAdjB.Checked = True
                        ' Period C falls back to the period 2 columns when its multi-period sum is
                        ' zero. If B was itself filled from A, a run of empty periods carries A
                        ' forward one step at a time within the same row.
                        If ((radEOQ.Checked = True And cbxAdjC.Checked = True) Or (radEOQ.Checked = False And txtAdjustC.Text <> "" And intFinish = 0)) And (i = 33 Or cbxAdjC.Checked = True) Then
                            If radMultiPeriod.Checked = True And dblAdjustmentC = 0 Then
                                Quanty = row.Quantity2
                                Siz = row.Prdt2
                                Coun = row.Trans2
                            Else
                                Quanty = row.Quantity3
                                Siz = row.Prdt3
                                Coun = row.Trans3
                            End If
                            If radEOQ.Checked Then
                                If IsNumeric(Quanty) Then
                                    ' Same EOQ formulas with index 3, each computed from the
                                    ' chosen source values.
                                    row.Quantity3 = Sqrt(2 * Quanty * dblCummulativeDemandAdjustment(3) / (dblCummulativeSize(3) * lngTFctr)).ToString("###.##")
                                End If
                                If IsNumeric(Siz) Then
                                    row.Prdt3 = Sqrt(2 * Siz * dblCummulativeDemandAdjustment(3) / (dblCummulativeSize(3) * lngTFctr)).ToString("###.##")
                                End If
                                If IsNumeric(Quanty) And IsNumeric(txtAdjustC.Text) Then
                                    If CDec(txtAdjustC.Text) = 0 Then
                                        row.Trans3 = Sqrt(2 * lngTFctr * dblCummulativeDemandAdjustment(3) / (dblCummulativeSize(3) * CDec(Quanty))).ToString("###.##")
                                    ElseIf CDec(txtAdjustC.Text) * (CDec(Quanty) / lngTFctr) > CDbl(If(row.Quantity3 = "", 0D, CDec(row.Quantity3))) Then
                                        row.Trans3 = (CDec(txtAdjustC.Text) * (CDec(Quanty) / lngTFctr) - CDbl(If(row.Quantity3 = "", 0D, CDec(row.Quantity3)))).ToString("###.##")
                                    Else
                                        row.Trans3 = CDbl(CDec(txtAdjustC.Text) * (CDec(Quanty) / lngTFctr)).ToString("###.##")
                                    End If
                                Else
                                    row.Trans3 = Sqrt(2 * lngTFctr * dblCummulativeDemandAdjustment(3) / (dblCummulativeSize(3) * CDec(Quanty))).ToString("###.##")
                                End If
                                If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                intCountLine = 1
                            Else
                                ' Percentage scaling for period C with txtAdjustC.
                                If IsNumeric(Quanty) Then
                                    If IsNumeric(Quanty) And Quanty <> "0" Then
                                        row.Quantity3 = CDbl(Quanty * ((100 + CDec(txtAdjustC.Text)) / 100)).ToString("#######")
                                    Else
                                        row.Quantity3 = "0"
                                    End If
                                    If IsNumeric(Siz) And Siz <> "0" Then
                                        row.Prdt3 = CDbl(Siz * ((100 + CDec(txtAdjustC.Text)) / 100)).ToString("#######")
                                    Else
                                        row.Prdt3 = "0"
                                    End If
                                    If IsNumeric(Coun) And Coun <> "0" Then
                                        row.Trans3 = CDbl(Coun * ((100 + CDec(txtAdjustC.Text)) / 100)).ToString("#######")
                                    Else
                                        row.Trans3 = "0"
                                    End If
                                    If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                    intCountLine = 1
                                End If  'ISNUMERIC(Quanty)
                            End If   'radEOQ.Checked = True And cbxAdjC.Checked = True
                        Else
                            ' Range path for period C, using the period 2 fallback when its sum is
                            ' zero.
                            If radEOQ.Checked = False And txtAdjustC.Text <> "" Then
                                If intFinish >= intStart Then      'Adjust Forward
                                    If row.ID >= intStart And row.ID <= intFinish Then
                                        If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 32 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 33 Then
                                            If radMultiPeriod.Checked = True And dblAdjustmentC = 0 Then
                                                Quanty = row.Quantity2
                                                Siz = row.Prdt2
                                                Coun = row.Trans2
                                            Else
                                                Quanty = row.Quantity3
                                                Siz = row.Prdt3
                                                Coun = row.Trans3
                                            End If
                                            If IsNumeric(Quanty) Then
                                                If IsNumeric(Quanty) And Quanty <> "0" Then
                                                    row.Quantity3 = CDbl(Quanty * ((100 + CDec(txtAdjustC.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Quantity3 = "0"
                                                End If
                                                If IsNumeric(Siz) And Siz <> "0" Then
                                                    row.Prdt3 = CDbl(Siz * ((100 + CDec(txtAdjustC.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Prdt3 = "0"
                                                End If
                                                If IsNumeric(Coun) And Coun <> "0" Then
                                                    row.Trans3 = CDbl(Coun * ((100 + CDec(txtAdjustC.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Trans3 = "0"
                                                End If
                                                If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                                intCountLine = 1
                                            End If  'ISNUMERIC(Quantg)
                                        End If  '33 or 32
                                    End If  'row.ID >= intStart And row.ID <= intFinish
                                Else    'intFinish >= intStart 
                                    'Adjust Backward
                                    If row.ID <= intStart And row.ID >= intFinish Then
                                        If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 32 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 33 Then
                                            If radMultiPeriod.Checked = True And dblAdjustmentC = 0 Then
                                                Quanty = row.Quantity2
                                                Siz = row.Prdt2
                                                Coun = row.Trans2
                                            Else
                                                Quanty = row.Quantity3
                                                Siz = row.Prdt3
                                                Coun = row.Trans3
                                            End If
                                            If IsNumeric(Quanty) Then
                                                If IsNumeric(Quanty) And Quanty <> "0" Then
                                                    row.Quantity3 = CDbl(Quanty * ((100 + CDec(txtAdjustC.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Quantity3 = "0"
                                                End If
                                                If IsNumeric(Siz) And Siz <> "0" Then
                                                    row.Prdt3 = CDbl(Siz * ((100 + CDec(txtAdjustC.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Prdt3 = "0"
                                                End If

                                                If IsNumeric(Coun) And Coun <> "0" Then
                                                    row.Trans3 = CDbl(Coun * ((100 + CDec(txtAdjustC.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Trans3 = "0"
                                                End If
                                                If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                                intCountLine = 1
                                            End If  'ISNUMERIC(Quantg)
                                        End If  '33 or 32
                                    End If   'row.ID <= intStart And row.ID >= intFinish
                                End If   'intFinish >= intStart
                            End If   'radEOQ.Checked = False And txtAdjustC.Text <> ""
                        End If    'radEOQ.Checked = True And cbxAdjC.Checked = True
                        ' Period D falls back to the period 3 columns, as already changed for this
                        ' row, when its multi-period sum is zero.
                        If ((radEOQ.Checked = True And cbxAdjD.Checked = True) Or (radEOQ.Checked = False And txtAdjustD.Text <> "" And intFinish = 0)) And (i = 33 Or cbxAdjD.Checked = True) Then
                            If radMultiPeriod.Checked = True And dblAdjustmentD = 0 Then
                                Quanty = row.Quantity3
                                Siz = row.Prdt3
                                Coun = row.Trans3
                            Else
                                Quanty = row.Quantity4
                                Siz = row.Prdt4
                                Coun = row.Trans4
                            End If
                            If radEOQ.Checked Then
                                If IsNumeric(Quanty) Then
                                    ' Same EOQ formulas with index 4.
                                    row.Quantity4 = Sqrt(2 * Quanty * dblCummulativeDemandAdjustment(4) / (dblCummulativeSize(4) * lngTFctr)).ToString("###.##")
                                End If
                                If IsNumeric(Siz) Then
                                    row.Prdt4 = Sqrt(2 * Siz * dblCummulativeDemandAdjustment(4) / (dblCummulativeSize(4) * lngTFctr)).ToString("###.##")
                                End If
                                If IsNumeric(Quanty) And IsNumeric(txtAdjustD.Text) Then
                                    If CDec(txtAdjustD.Text) = 0 Then
                                        row.Trans4 = Sqrt(2 * lngTFctr * dblCummulativeDemandAdjustment(4) / (dblCummulativeSize(4) * CDec(Quanty))).ToString("###.##")
                                    ElseIf CDec(txtAdjustD.Text) * (CDec(Quanty) / lngTFctr) > CDbl(If(row.Quantity4 = "", 0D, CDec(row.Quantity4))) Then
                                        row.Trans4 = (CDec(txtAdjustD.Text) * (CDec(Quanty) / lngTFctr) - CDbl(If(row.Quantity4 = "", 0D, CDec(row.Quantity4)))).ToString("###.##")
                                    Else
                                        row.Trans4 = CDbl(CDec(txtAdjustD.Text) * (CDec(Quanty) / lngTFctr)).ToString("###.##")
                                    End If
                                Else
                                    row.Trans4 = Sqrt(2 * lngTFctr * dblCummulativeDemandAdjustment(4) / (dblCummulativeSize(4) * CDec(Quanty))).ToString("###.##")
                                End If
                                If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                intCountLine = 1
                            Else
                                ' Percentage scaling for period D with txtAdjustD.
                                If IsNumeric(Quanty) Then
                                    If IsNumeric(Quanty) And Quanty <> "0" Then
                                        row.Quantity4 = CDbl(Quanty * ((100 + CDec(txtAdjustD.Text)) / 100)).ToString("#######")
                                    Else
                                        row.Quantity4 = "0"
                                    End If
                                    If IsNumeric(Siz) And Siz <> "0" Then
                                        row.Prdt4 = CDbl(Siz * ((100 + CDec(txtAdjustD.Text)) / 100)).ToString("#######")
                                    Else
                                        row.Prdt4 = "0"
                                    End If
                                    If IsNumeric(Coun) And Coun <> "0" Then
                                        row.Trans4 = CDbl(Coun * ((100 + CDec(txtAdjustD.Text)) / 100)).ToString("#######")
                                    Else
                                        row.Trans4 = "0"
                                    End If
                                    If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                    intCountLine = 1
                                End If  'ISNUMERIC(Quanty)
                            End If   'radEOQ.Checked = True And cbxAdjD.Checked = True
                        Else
                            ' Range path for period D with the same fallback.
                            If radEOQ.Checked = False And txtAdjustD.Text <> "" Then
                                If intFinish >= intStart Then      'Adjust Forward
                                    If row.ID >= intStart And row.ID <= intFinish Then
                                        If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 32 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 33 Then
                                            If radMultiPeriod.Checked = True And dblAdjustmentD = 0 Then
                                                Quanty = row.Quantity3
                                                Siz = row.Prdt3
                                                Coun = row.Trans3
                                            Else
                                                Quanty = row.Quantity4
                                                Siz = row.Prdt4
                                                Coun = row.Trans4
                                            End If
                                            If IsNumeric(Quanty) Then
                                                If IsNumeric(Quanty) And Quanty <> "0" Then
                                                    row.Quantity4 = CDbl(Quanty * ((100 + CDec(txtAdjustD.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Quantity4 = "0"
                                                End If
                                                If IsNumeric(Siz) And Siz <> "0" Then
                                                    row.Prdt4 = CDbl(Siz * ((100 + CDec(txtAdjustD.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Prdt4 = "0"
                                                End If
                                                If IsNumeric(Coun) And Coun <> "0" Then
                                                    row.Trans4 = CDbl(Coun * ((100 + CDec(txtAdjustD.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Trans4 = "0"
                                                End If
                                                If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                                intCountLine = 1
                                            End If  'ISNUMERIC(Quantg)
                                        End If  '33 or 32
                                    End If  'row.ID >= intStart And row.ID <= intFinish
                                Else    'intFinish >= intStart 
                                    'Adjust Backward
                                    If row.ID <= intStart And row.ID >= intFinish Then
                                        If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 32 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 33 Then
                                            If radMultiPeriod.Checked = True And dblAdjustmentD = 0 Then
                                                Quanty = row.Quantity3
                                                Siz = row.Prdt3
                                                Coun = row.Trans3
                                            Else
                                                Quanty = row.Quantity4
                                                Siz = row.Prdt4
                                                Coun = row.Trans4
                                            End If
                                            If IsNumeric(Quanty) Then
                                                If IsNumeric(Quanty) And Quanty <> "0" Then
                                                    row.Quantity4 = CDbl(Quanty * ((100 + CDec(txtAdjustD.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Quantity4 = "0"
                                                End If
                                                If IsNumeric(Siz) And Siz <> "0" Then
                                                    row.Prdt4 = CDbl(Siz * ((100 + CDec(txtAdjustD.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Prdt4 = "0"
                                                End If

                                                If IsNumeric(Coun) And Coun <> "0" Then
                                                    row.Trans4 = CDbl(Coun * ((100 + CDec(txtAdjustD.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Trans4 = "0"
                                                End If
                                                If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                                intCountLine = 1
                                            End If  'ISNUMERIC(Quantg)
                                        End If  '33 or 32
                                    End If   'row.ID <= intStart And row.ID >= intFinish
                                End If   'intFinish >= intStart
                            End If   'radEOQ.Checked = False And txtAdjustD.Text <> ""
                        End If    'radEOQ.Checked = True And cbxAdjD.Checked = True
                        ' Period E falls back to the period 4 columns when its multi-period sum is
                        ' zero, completing the chain from A.
                        If ((radEOQ.Checked = True And cbxAdjE.Checked = True) Or (radEOQ.Checked = False And txtAdjustE.Text <> "" And intFinish = 0)) And (i = 33 Or cbxAdjE.Checked = True) Then
                            If radMultiPeriod.Checked = True And dblAdjustmentE = 0 Then
                                Quanty = row.Quantity4
                                Siz = row.Prdt4
                                Coun = row.Trans4
                            Else
                                Quanty = row.Quantity5
                                Siz = row.Prdt5
                                Coun = row.Trans5
                            End If
                            If radEOQ.Checked Then
                                If IsNumeric(Quanty) Then
                                    ' Same EOQ formulas with index 5.
                                    row.Quantity5 = Sqrt(2 * Quanty * dblCummulativeDemandAdjustment(5) / (dblCummulativeSize(5) * lngTFctr)).ToString("###.##")
                                End If
                                If IsNumeric(Siz) Then
                                    row.Prdt5 = Sqrt(2 * Siz * dblCummulativeDemandAdjustment(5) / (dblCummulativeSize(5) * lngTFctr)).ToString("###.##")
                                End If
                                If IsNumeric(Quanty) And IsNumeric(txtAdjustE.Text) Then
                                    If CDec(txtAdjustE.Text) = 0 Then
                                        row.Trans5 = Sqrt(2 * lngTFctr * dblCummulativeDemandAdjustment(5) / (dblCummulativeSize(5) * CDec(Quanty))).ToString("###.##")
                                    ElseIf CDec(txtAdjustE.Text) * (CDec(Quanty) / lngTFctr) > CDbl(If(row.Quantity5 = "", 0D, CDec(row.Quantity5))) Then
                                        row.Trans5 = (CDec(txtAdjustE.Text) * (CDec(Quanty) / lngTFctr) - CDbl(If(row.Quantity5 = "", 0D, CDec(row.Quantity5)))).ToString("###.##")
                                    Else
                                        row.Trans5 = CDbl(CDec(txtAdjustE.Text) * (CDec(Quanty) / lngTFctr)).ToString("###.##")
                                    End If
                                Else
                                    row.Trans5 = Sqrt(2 * lngTFctr * dblCummulativeDemandAdjustment(5) / (dblCummulativeSize(5) * CDec(Quanty))).ToString("###.##")
                                End If
                                If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                intCountLine = 1
                            Else
                                ' Percentage scaling for period E with txtAdjustE.
                                If IsNumeric(Quanty) Then
                                    If IsNumeric(Quanty) And Quanty <> "0" Then
                                        row.Quantity5 = CDbl(Quanty * ((100 + CDec(txtAdjustE.Text)) / 100)).ToString("#######")
                                    Else
                                        row.Quantity5 = "0"
                                    End If
                                    If IsNumeric(Siz) And Siz <> "0" Then
                                        row.Prdt5 = CDbl(Siz * ((100 + CDec(txtAdjustE.Text)) / 100)).ToString("#######")
                                    Else
                                        row.Prdt5 = "0"
                                    End If

                                    If IsNumeric(Coun) And Coun <> "0" Then
                                        row.Trans5 = CDbl(Coun * ((100 + CDec(txtAdjustE.Text)) / 100)).ToString("#######")
                                    Else
                                        row.Trans5 = "0"
                                    End If
                                    If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                    intCountLine = 1
                                End If   'ISNUMERIC(Quanty)
                            End If  'radEOQ.Checked = True And cbxAdjE.Checked = True
                        Else
                            ' Range path for period E with the same fallback.
                            If radEOQ.Checked = False And txtAdjustE.Text <> "" Then
                                If intFinish >= intStart Then      'Adjust Forward
                                    If row.ID >= intStart And row.ID <= intFinish Then
                                        If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 32 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 33 Then
                                            If radMultiPeriod.Checked = True And dblAdjustmentE = 0 Then
                                                Quanty = row.Quantity4
                                                Siz = row.Prdt4
                                                Coun = row.Trans4
                                            Else
                                                Quanty = row.Quantity5
                                                Siz = row.Prdt5
                                                Coun = row.Trans5
                                            End If
                                            If IsNumeric(Quanty) Then
                                                If IsNumeric(Quanty) And Quanty <> "0" Then
                                                    row.Quantity5 = CDbl(Quanty * ((100 + CDec(txtAdjustE.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Quantity5 = "0"
                                                End If
                                                If IsNumeric(Siz) And Siz <> "0" Then
                                                    row.Prdt5 = CDbl(Siz * ((100 + CDec(txtAdjustE.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Prdt5 = "0"
                                                End If
                                                If IsNumeric(Coun) And Coun <> "0" Then
                                                    row.Trans5 = CDbl(Coun * ((100 + CDec(txtAdjustE.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Trans5 = "0"
                                                End If
                                                If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                                intCountLine = 1
                                            End If  'ISNUMERIC(Quantg)
                                        End If  '33 or 32
                                    End If  'row.ID >= intStart And row.ID <= intFinish
                                Else     'Adjust Backward 
                                    If row.ID <= intStart And row.ID >= intFinish Then
                                        If ReadSiteCategory(row.SiteCategories, "SiteCategories") = 32 Or ReadSiteCategory(row.SiteCategories, "SiteCategories") = 33 Then
                                            If radMultiPeriod.Checked = True And dblAdjustmentE = 0 Then
                                                Quanty = row.Quantity4
                                                Siz = row.Prdt4
                                                Coun = row.Trans4
                                            Else
                                                Quanty = row.Quantity5
                                                Siz = row.Prdt5
                                                Coun = row.Trans5
                                            End If
                                            If IsNumeric(Quanty) Then
                                                If IsNumeric(Quanty) And Quanty <> "0" Then
                                                    row.Quantity5 = CDbl(Quanty * ((100 + CDec(txtAdjustE.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Quantity5 = "0"
                                                End If
                                                If IsNumeric(Siz) And Siz <> "0" Then
                                                    row.Prdt5 = CDbl(Siz * ((100 + CDec(txtAdjustE.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Prdt5 = "0"
                                                End If

                                                If IsNumeric(Coun) And Coun <> "0" Then
                                                    row.Trans5 = CDbl(Coun * ((100 + CDec(txtAdjustE.Text)) / 100)).ToString("#######")
                                                Else
                                                    row.Trans5 = "0"
                                                End If
                                                If intCountLine = 0 Then intAdjustedCount = intAdjustedCount + 1
                                                intCountLine = 1
                                            End If  'ISNUMERIC(Quantg)
                                        End If  '33 or 32
                                    End If   'row.ID <= intStart And row.ID >= intFinish
                                End If   'intFinish >= intStart
                            End If   'radEOQ.Checked = False And txtAdjustE.Text <> ""
                        End If  'radEOQ.Checked = True And cbxAdjE.Checked = True
                        ' Totals are taken after all five periods of a selected row have changed.
                        ' Percentage mode sums the new Quantity columns; empty results from zero
                        ' formatting and non-numeric text fail IsNumeric and are skipped.
                        If radEOQ.Checked = False Then
                            If IsNumeric(row.Quantity1) Then
                                dblTotalA = dblTotalA + row.Quantity1
                            End If
                            If IsNumeric(row.Quantity2) Then
                                dblTotalB = dblTotalB + row.Quantity2
                            End If
                            If IsNumeric(row.Quantity3) Then
                                dblTotalC = dblTotalC + row.Quantity3
                            End If
                            If IsNumeric(row.Quantity4) Then
                                dblTotalD = dblTotalD + row.Quantity4
                            End If
                            If IsNumeric(row.Quantity5) Then
                                dblTotalE = dblTotalE + row.Quantity5
                            End If
                        Else
                            ' In EOQ mode the orig sums take the new EOQ Quantity values and the
                            ' totals take Trans. The bar pair therefore compares the quantity
                            ' figure with the Trans figure rather than before with after.
                            If IsNumeric(row.Quantity1) Then
                                origA = origA + row.Quantity1
                            End If
                            If IsNumeric(row.Quantity2) Then
                                origB = origB + row.Quantity2
                            End If
                            If IsNumeric(row.Quantity3) Then
                                origC = origC + row.Quantity3
                            End If
                            If IsNumeric(row.Quantity4) Then
                                origD = origD + row.Quantity4
                            End If
                            If IsNumeric(row.Quantity5) Then
                                origE = origE + row.Quantity5
                            End If
                            If IsNumeric(row.Trans1) Then
                                dblTotalA = dblTotalA + row.Trans1
                            End If
                            If IsNumeric(row.Trans2) Then
                                dblTotalB = dblTotalB + row.Trans2
                            End If
                            If IsNumeric(row.Trans3) Then
                                dblTotalC = dblTotalC + row.Trans3
                            End If
                            If IsNumeric(row.Trans4) Then
                                dblTotalD = dblTotalD + row.Trans4
                            End If
                            If IsNumeric(row.Trans5) Then
                                dblTotalE = dblTotalE + row.Trans5
                            End If
                        End If
                    ElseIf radEOQ.Checked = False Then
                        ' Unselected rows in percentage mode add their unchanged Quantity values.
                        ' The new totals thus cover every category 32/33 row, just as the baseline
                        ' sums at the top of the loop do.
                        If IsNumeric(row.Quantity1) Then
                            dblTotalA = dblTotalA + row.Quantity1
                        End If
                        If IsNumeric(row.Quantity2) Then
                            dblTotalB = dblTotalB + row.Quantity2
                        End If
                        If IsNumeric(row.Quantity3) Then
                            dblTotalC = dblTotalC + row.Quantity3
                        End If
                        If IsNumeric(row.Quantity4) Then
                            dblTotalD = dblTotalD + row.Quantity4
                        End If
                        If IsNumeric(row.Quantity5) Then
                            dblTotalE = dblTotalE + row.Quantity5
                        End If
                    Else
                        ' Unselected rows in EOQ mode add their current, unchanged Quantity and
                        ' Trans values to the same sums as selected rows.
                        If IsNumeric(row.Quantity1) Then
                            origA = origA + row.Quantity1
                        End If
                        If IsNumeric(row.Quantity2) Then
                            origB = origB + row.Quantity2
                        End If
                        If IsNumeric(row.Quantity3) Then
                            origC = origC + row.Quantity3
                        End If
                        If IsNumeric(row.Quantity4) Then
                            origD = origD + row.Quantity4
                        End If
                        If IsNumeric(row.Quantity5) Then
                            origE = origE + row.Quantity5
                        End If
                        If IsNumeric(row.Trans1) Then
                            dblTotalA = dblTotalA + row.Trans1
                        End If
                        If IsNumeric(row.Trans2) Then
                            dblTotalB = dblTotalB + row.Trans2
                        End If
                        If IsNumeric(row.Trans3) Then
                            dblTotalC = dblTotalC + row.Trans3
                        End If
                        If IsNumeric(row.Trans4) Then
                            dblTotalD = dblTotalD + row.Trans4
                        End If
                        If IsNumeric(row.Trans5) Then
                            dblTotalE = dblTotalE + row.Trans5
                        End If
                    End If
                End If

            Next
            ' The single write-back covers every edited row, including the category 27 labels. An
            ' exception earlier in the block skips it, so no partial result is saved.
            tableAdapterSiteLocation.Update(dsDatabaseSiteLocation)

            ' Only periods with a cleared flag add to origTotal. EOQ mode cleared all five flags,
            ' so all five are added. In percentage mode the first call adds all five and later
            ' calls add nothing, because the flags are set at the end. origTotal is zeroed in this
            ' method only in EOQ mode, so in percentage mode it adds to whatever it already held.
            If adjA = False Then
                origTotal = origTotal + origA
            End If
            If adjB = False Then
                origTotal = origTotal + origB
            End If
            If adjC = False Then
                origTotal = origTotal + origC
            End If
            If adjD = False Then
                origTotal = origTotal + origD
            End If
            If adjE = False Then
                origTotal = origTotal + origE
            End If
            ' Each baseline bar's height is 100 minus half the period's share of origTotal. For
            ' example, origA 300 of 1000 gives 100 - 15 = 85, rounded to a whole height. With
            ' origTotal at 0 the heights are left as they were.
            If origTotal > 0 Then
                RichTextBox1.Height = 100 - (50 * origA / origTotal)
            End If
            If origTotal > 0 Then
                RichTextBox3.Height = 100 - (50 * origB / origTotal)
            End If
            If origTotal > 0 Then
                RichTextBox5.Height = 100 - (50 * origC / origTotal)
            End If
            If origTotal > 0 Then
                RichTextBox7.Height = 100 - (50 * origD / origTotal)
            End If
            If origTotal > 0 Then
                RichTextBox9.Height = 100 - (50 * origE / origTotal)
            End If

            ' The second bar stretches the baseline bar's extent (100 minus its height) by total /
            ' orig. For example, a baseline height of 85 and a ratio of 1.2 give 100 - 18 = 82.
            ' Growth turns rtb2 green; a fall turns it red in percentage mode and CornflowerBlue
            ' in EOQ mode; an equal ratio keeps the baseline height. Testing origA > 0 first keeps
            ' the ratio from dividing by zero.
            If origA > 0 Then
                If dblTotalA / origA > 1 Then
                    rtb2.BackColor = Color.Green
                    RichTextBox2.Height = 100 - ((100 - RichTextBox1.Height) * dblTotalA / origA)
                ElseIf dblTotalA / origA < 1 Then
                    If radEOQ.Checked = False Then
                        rtb2.BackColor = Color.Red
                    Else
                        rtb2.BackColor = Color.CornflowerBlue
                    End If
                    RichTextBox2.Height = 100 - ((100 - RichTextBox1.Height) * dblTotalA / origA)
                Else
                    rtb2.BackColor = Color.CornflowerBlue
                    RichTextBox2.Height = 100 - (100 - RichTextBox1.Height)
                End If
            Else
                ' With no baseline for the period, the new bar is measured against origTotal
                ' instead: a total of 200 against 1000 gives 100 - 20 = 80. If there is no total
                ' either, the bar and its colour are left unchanged.
                If origTotal > 0 And dblTotalA > 0 Then
                    rtb2.BackColor = Color.CornflowerBlue
                    RichTextBox2.Height = 100 - (100 * dblTotalA / origTotal)
                End If
            End If
            ' Period B repeats the rule with RichTextBox3 as baseline, RichTextBox4 as new bar and
            ' rtb4 as colour.
            If origB > 0 Then
                If dblTotalB / origB > 1 Then
                    rtb4.BackColor = Color.Green
                    RichTextBox4.Height = 100 - ((100 - RichTextBox3.Height) * dblTotalB / origB)
                ElseIf dblTotalB / origB < 1 Then
                    If radEOQ.Checked = False Then
                        rtb4.BackColor = Color.Red
                    Else
                        rtb4.BackColor = Color.CornflowerBlue
                    End If
                    RichTextBox4.Height = 100 - ((100 - RichTextBox3.Height) * dblTotalB / origB)
                Else
                    rtb4.BackColor = Color.CornflowerBlue
                    RichTextBox4.Height = 100 - (100 - RichTextBox3.Height)
                End If
            Else
                If origTotal > 0 And dblTotalB > 0 Then
                    rtb4.BackColor = Color.CornflowerBlue
                    RichTextBox4.Height = 100 - (100 * dblTotalB / origTotal)
                End If
            End If
            ' Period C uses RichTextBox5, RichTextBox6 and rtb6 in the same way.
            If origC > 0 Then
                If dblTotalC / origC > 1 Then
                    rtb6.BackColor = Color.Green
                    RichTextBox6.Height = 100 - ((100 - RichTextBox5.Height) * dblTotalC / origC)
                ElseIf dblTotalC / origC < 1 Then
                    If radEOQ.Checked = False Then
                        rtb6.BackColor = Color.Red
                    Else
                        rtb6.BackColor = Color.CornflowerBlue
                    End If
                    RichTextBox6.Height = 100 - ((100 - RichTextBox5.Height) * dblTotalC / origC)
                Else
                    rtb6.BackColor = Color.CornflowerBlue
                    RichTextBox6.Height = 100 - (100 - RichTextBox5.Height)
                End If
            Else
                If origTotal > 0 And dblTotalC > 0 Then
                    rtb6.BackColor = Color.CornflowerBlue
                    RichTextBox6.Height = 100 - (100 * dblTotalC / origTotal)
                End If
            End If
            ' Period D uses RichTextBox7, RichTextBox8 and rtb8 in the same way.
            If origD > 0 Then
                If dblTotalD / origD > 1 Then
                    rtb8.BackColor = Color.Green
                    RichTextBox8.Height = 100 - ((100 - RichTextBox7.Height) * dblTotalD / origD)
                ElseIf dblTotalD / origD < 1 Then
                    If radEOQ.Checked = False Then
                        rtb8.BackColor = Color.Red
                    Else
                        rtb8.BackColor = Color.CornflowerBlue
                    End If
                    RichTextBox8.Height = 100 - ((100 - RichTextBox7.Height) * dblTotalD / origD)
                Else
                    rtb8.BackColor = Color.CornflowerBlue
                    RichTextBox8.Height = 100 - (100 - RichTextBox7.Height)
                End If
            Else
                If origTotal > 0 And dblTotalD > 0 Then
                    rtb8.BackColor = Color.CornflowerBlue
                    RichTextBox8.Height = 100 - (100 * dblTotalD / origTotal)
                End If
            End If
            ' Period E uses RichTextBox9, RichTextBox10 and rtb10 in the same way.
            If origE > 0 Then
                If dblTotalE / origE > 1 Then
                    rtb10.BackColor = Color.Green
                    RichTextBox10.Height = 100 - ((100 - RichTextBox9.Height) * dblTotalE / origE)
                ElseIf dblTotalE / origE < 1 Then
                    If radEOQ.Checked = False Then
                        rtb10.BackColor = Color.Red
                    Else
                        rtb10.BackColor = Color.CornflowerBlue
                    End If
                    RichTextBox10.Height = 100 - ((100 - RichTextBox9.Height) * dblTotalE / origE)
                Else
                    rtb10.BackColor = Color.CornflowerBlue
                    RichTextBox10.Height = 100 - (100 - RichTextBox9.Height)
                End If
            Else
                If origTotal > 0 And dblTotalE > 0 Then
                    rtb10.BackColor = Color.CornflowerBlue
                    RichTextBox10.Height = 100 - (100 * dblTotalE / origTotal)
                End If
            End If

            ' CLng rounds to the nearest whole number, with ties to even, before formatValue lays
            ' out the text; 2.5 becomes 2 and 3.5 becomes 4.
            lblorigA.Text = formatValue(CStr(CLng(origA)), 11)
            lblnewA.Text = formatValue(CStr(CLng(dblTotalA)), 11)
            lblOrigB.Text = formatValue(CStr(CLng(origB)), 11)
            lblnewB.Text = formatValue(CStr(CLng(dblTotalB)), 11)
            lblOrigC.Text = formatValue(CStr(CLng(origC)), 11)
            lblNewC.Text = formatValue(CStr(CLng(dblTotalC)), 11)
            lblOrigD.Text = formatValue(CStr(CLng(origD)), 11)
            lblNewD.Text = formatValue(CStr(CLng(dblTotalD)), 11)
            lblOrigE.Text = formatValue(CStr(CLng(origE)), 11)
            lblNewE.Text = formatValue(CStr(CLng(dblTotalE)), 11)

            ' Setting the flags marks the baseline as captured. The next call shows the stored
            ' orig values at the start, skips re-summing them and adds nothing to origTotal. In
            ' this method only EOQ mode clears the flags again.
            adjA = True
            adjB = True
            adjC = True
            adjD = True
            adjE = True

            ' The count reported is of rows, whatever the number of periods changed in each.
            MessageBox.Show("Updated " & intAdjustedCount.ToString & " records.")
            lblWhatifAnalysis.Text = "Adjusted " & intAdjustedCount.ToString & " records.  Press CLOSE then press SHOW to view changes   >  >  >  >  >  >  >  >  >  >  >  >"
        Catch ex As Exception
            ' A failure skips the flag setting and the final labels, so the next call still treats
            ' the baseline as not captured. Labels and bars keep whatever values they had reached.
            MessageBox.Show(ex.Message, "Processing Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


    End Sub

End Class
