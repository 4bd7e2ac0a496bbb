' Recomputes and redraws one of up to six per-DC metric views on this control, and steps the
' selection forward, back or to the first view. Metrics derives three value columns per DC from
' the shared per-DC total arrays, tracks their maxima and minima, and draws them as three
' normalized 20-bar charts with threshold coloring. It also accumulates quantity-weighted overall
' figures into TodaysMetric, sets headings, descriptions and an analysis summary, fills a
' five-point chart from the first category-26 site row, and lists one line per DC. The selection
' persists in TotalSitename(0), and intOptSites is rewritten in combination mode and restored
' before returning.
Imports System.IO.IsolatedStorage
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Net.Mail
Imports System.Data.OleDb
Imports System.Data.SqlClient


Partial Public Class SiteList
    Inherits UserControl

    ''' <summary>
    ''' intMetric steers the selection: 1 steps to the next view, -1 to the previous one, 0 returns
    ''' to view 0, and any other value keeps the current view. The site table is loaded first
    ''' because the five-point chart near the end reads its rows.
    ''' </summary>
    Private Sub Metrics(ByVal intMetric As Integer)
        Dim SiteTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteDatatable As New Database1DataSet.SiteLocationDataTable
        ' Fill loads the SiteLocation rows into a fresh table on each call, and the scan further
        ' down reads them only up to the first row whose SiteCategories is 26.
        SiteTableAdapter.Fill(SiteDatatable)
        Dim intmetricDC As Integer, intPoint, maxrows As Integer
        ' The three arrays are indexed by DC number from 1 to intmaxDCs, and slot 0 is unused.
        ' They hold the chart 1, chart 2 and chart 3 columns of the selected view. Their names fit
        ' view 0, but other views store cost, distance, service or capacity figures in them.
        Dim decMetricquantity(intmaxDCs) As Decimal, decMetricper_Unit(intmaxDCs) As Decimal, decPercentageCost(intmaxDCs) As Decimal
        ' decTotalpercentageCostperDC collects the sum of TotalMetricperDC, and
        ' decTotalInventory_Cost collects the sum of TotalQuantityperDC. decTotalPrdtSold_Cost
        ' ends as the chart 3 total in view 0, or as its quantity-weighted average in every other
        ' view.
        Dim decQtyMax, decPUMetricMax, decPercentageCostMax, decQtyMin, decPUMetricMin, decPercentageCostMin, decTotalpercentageCostperDC, decTotalInventory_Cost, decTotalPrdtSold_Cost As Decimal
        Dim intmaxMetricrowPercentage, intminMetricrowPercentage As Integer
        Dim clrMaxQty, clrMaxmetric, clrMaxcostPercentage As System.Drawing.Color
        Dim blnFacilityFound, blnComboOption As Boolean, strCombo(5) As String, maxcombosites As Integer
        ' Minima start at a huge sentinel so that the first counted DC always replaces them, and
        ' the analysis text later tests for this exact sentinel to tell whether any DC was
        ' counted. Maxima start at 0, so a column with no positive value keeps a max of 0 and its
        ' bars stay at zero.
        decQtyMin = 999999999999 : decPUMetricMin = 999999999999 : decPercentageCostMin = 999999999999
        decQtyMax = 0 : decPUMetricMax = 0 : decPercentageCostMax = 0
        decTotalpercentageCostperDC = 0 : decTotalInventory_Cost = 0
        intminMetricrowPercentage = 0 : intmaxMetricrowPercentage = 0
        decTotalPrdtSold_Cost = 0

        'Sets correct Metric Drilldown
        TodaysMetric(0) = "0"
        ' All six overall figures are cleared here because the DC loop below rebuilds each of them
        ' from scratch, whichever view is selected.
        TodaysMetric(1) = "0"
        TodaysMetric(2) = "0"
        TodaysMetric(3) = "0"
        TodaysMetric(4) = "0"
        TodaysMetric(5) = "0"

        ' The DC list is rebuilt in full at the end, and the Y-axis captions are appended to one
        ' DC at a time in the chart loop, so both must start empty.
        LBxLannoTro.Items.Clear()
        blnFacilityFound = False
        blnComboOption = False
        lblChart1_YAxis.Text = "" : lblChart2_YAxis.Text = "" : lblChart3_YAxis.Text = ""

        'Set conditional color scheme for Maximum = Green and Exceptions = Red/Yellow
        clrMaxQty = Color.LawnGreen : clrMaxmetric = Color.LawnGreen : clrMaxcostPercentage = Color.LawnGreen

        'Stop Combination if Combination > all site
        maxcombosites = intOptSites
        ' An intOptSites above 1000 marks combination mode, in which only views 0 and 1 exist.
        ' maxcombosites keeps the encoded value so it can be put back before the method ends.
        If intOptSites > 1000 Then
            blnComboOption = True
        End If
        'Initialize Combination option for all 6 metrics (Quantity, Metric/Product, Metric/Quantity, SvcTm/Quantity. 
        'Set Strategy Listbox column headers based on metric.
        'Reset Metrics

        If intMetric = 1 Then
            ' The selected view index is kept as text in slot 0 of TotalSitename, so it is
            ' converted to a number, stepped and stored back. Stepping forward wraps around: from
            ' 5 the value 6 becomes 0, and in combination mode anything above 1 becomes 0, which
            ' gives the cycle 0, 1, 0.
            TotalSitename(0) = CStr(CInt(TotalSitename(0)) + 1)
            If CInt(TotalSitename(0)) > 5 And blnComboOption = False Then
                TotalSitename(0) = 0
            End If
            If CInt(TotalSitename(0)) > 1 And blnComboOption = True Then
                TotalSitename(0) = 0
            End If
        ElseIf intMetric = -1 Then
            ' Stepping back wraps the other way: below 0 the index becomes 5, or 1 in combination
            ' mode. In combination mode an index still above 1 after the step is left as it is
            ' here, and the block below forces it to 1.
            TotalSitename(0) = CStr(CInt(TotalSitename(0)) - 1)
            If CInt(TotalSitename(0)) < 0 And blnComboOption = False Then
                TotalSitename(0) = 5
            End If
            If CInt(TotalSitename(0)) < 0 And blnComboOption = True Then
                TotalSitename(0) = 1
            End If
        ElseIf intMetric = 0 Then
            ' intMetric 0 always selects view 0, in either mode.
            TotalSitename(0) = 0
        End If

        'Set variables for total Combined option = 1000

        If blnComboOption = True Then
            ' In combination mode the loop bound intOptSites is swapped for the row count of the
            ' chosen view. View 0 uses the encoded value minus 1000 (1003 gives 3) and names its
            ' rows A to E from strCombo. Any other index is forced to view 1, and the bound
            ' becomes intDCs.
            If TotalSitename(0) = "0" Then
                intOptSites = maxcombosites - 1000 'Switches variable value
                TotalSitename(0) = "0"
                strCombo(1) = "A" : strCombo(2) = "B" : strCombo(3) = "C" : strCombo(4) = "D" : strCombo(5) = "E"
            Else
                TotalSitename(0) = "1"
                intOptSites = intDCs
            End If
        End If

        ' The first pass sums TotalMetricperDC and TotalQuantityperDC over the DCs in range. Both
        ' totals must exist before the second pass, because view 0 shows each DC as a share of the
        ' first and the overall averages divide by the second. The loop stops at the smaller of
        ' intmaxDCs and intOptSites.
        For intmetricDC = 1 To intmaxDCs
            If intmetricDC > intOptSites Then Exit For
            decTotalpercentageCostperDC += CDec(TotalMetricperDC(intmetricDC))
            decTotalInventory_Cost += CDec(TotalQuantityperDC(intmetricDC))
        Next
        ' The second pass fills the three columns only for the selected view, but it adds to every
        ' TodaysMetric slot on each call, so all six overall figures stay current whichever view
        ' is shown. DCs that a view's guard skips keep the zero they got when the arrays were
        ' allocated.
        For intmetricDC = 1 To intmaxDCs
            If intmetricDC > intOptSites Then Exit For
            If CInt(TotalSitename(0)) = 0 Then
                If blnComboOption = False Then
                    decMetricquantity(intmetricDC) = TotalQuantityperDC(intmetricDC)
                    If decTotalpercentageCostperDC > 0 Then
                        ' This is the DC's share of the total as a percent with one decimal. For
                        ' 250 out of 1000, 0.25 × 1000 = 250, CInt keeps 250, and ÷10 gives 25.0.
                        ' CInt rounds halves to even before the division. A total of zero gives a
                        ' share of 0 and avoids a division by zero.
                        decMetricper_Unit(intmetricDC) = CInt(CDec(TotalMetricperDC(intmetricDC) / decTotalpercentageCostperDC) * 1000) / 10
                    Else
                        decMetricper_Unit(intmetricDC) = 0
                    End If
                    ' A cost of zero or below is shown as 0 in chart 3.
                    If CDec(TotalMetricperDC(intmetricDC)) > 0 Then decPercentageCost(intmetricDC) = TotalMetricperDC(intmetricDC) Else decPercentageCost(intmetricDC) = 0
                ElseIf blnComboOption = True Then
                    ' Combination view 0 shows per-row totals of quantity, the metric and
                    ' capacity, with no percentage step.
                    decMetricquantity(intmetricDC) = TotalQuantityperDC(intmetricDC)
                    decMetricper_Unit(intmetricDC) = TotalMetricperDC(intmetricDC)
                    decPercentageCost(intmetricDC) = TotalCapacityperDC(intmetricDC)
                End If
            End If


            ' Overall figure 0 is the plain sum of TotalMetricperDC over DCs with positive
            ' quantity. It is never divided later.
            If TotalQuantityperDC(intmetricDC) > 0 Then TodaysMetric(0) += CDec(TotalMetricperDC(intmetricDC))

            If CInt(TotalSitename(0)) = 1 Then
                If blnComboOption = False Then
                    ' View 1 shows total cost, cost per TotalPrdtperDC unit and cost per quantity
                    ' unit. Each ratio falls back to 0 when its divisor is not positive.
                    decMetricquantity(intmetricDC) = TotalMetricperDC(intmetricDC) 'Total Solution Cost
                    If TotalPrdtperDC(intmetricDC) > 0 Then decMetricper_Unit(intmetricDC) = TotalMetricperDC(intmetricDC) / TotalPrdtperDC(intmetricDC) Else decMetricper_Unit(intmetricDC) = 0
                    If TotalQuantityperDC(intmetricDC) > 0 Then decPercentageCost(intmetricDC) = TotalMetricperDC(intmetricDC) / TotalQuantityperDC(intmetricDC) Else decPercentageCost(intmetricDC) = 0
                ElseIf blnComboOption = True Then
                    ' In combination mode, view 1 instead shows the distance, service and
                    ' inventory totals per row, with no ratios.
                    decMetricquantity(intmetricDC) = TotalDistanceperDC(intmetricDC)
                    decMetricper_Unit(intmetricDC) = TotalSvcperDC(intmetricDC)
                    decPercentageCost(intmetricDC) = TotalInvperDC(intmetricDC)
                End If
            End If
            ' For overall figure 1, (cost ÷ quantity) × quantity adds each DC's cost back in.
            ' Dividing later by total quantity gives cost per unit across all DCs: costs of 300
            ' and 100 over quantities of 30 and 10 give 400 ÷ 40 = 10.
            If TotalQuantityperDC(intmetricDC) > 0 Then TodaysMetric(1) += CDec(TotalMetricperDC(intmetricDC) / TotalQuantityperDC(intmetricDC)) * TotalQuantityperDC(intmetricDC)


            ' View 2 shows quantity, the TotalPrdtperDC amount, and cost per that amount, which is
            ' 0 when the amount is not positive.
            If CInt(TotalSitename(0)) = 2 Then
                decMetricquantity(intmetricDC) = TotalQuantityperDC(intmetricDC)
                decMetricper_Unit(intmetricDC) = TotalPrdtperDC(intmetricDC)
                If TotalPrdtperDC(intmetricDC) > 0 Then decPercentageCost(intmetricDC) = TotalMetricperDC(intmetricDC) / TotalPrdtperDC(intmetricDC) Else decPercentageCost(intmetricDC) = 0
            End If
            ' Overall figure 2 weights each DC's cost per TotalPrdtperDC unit by its quantity.
            ' Only DCs with both amounts positive contribute, but the later divisor is total
            ' quantity over every DC in range.
            If TotalQuantityperDC(intmetricDC) > 0 AndAlso TotalPrdtperDC(intmetricDC) > 0 Then TodaysMetric(2) += CDec(TotalMetricperDC(intmetricDC) / TotalPrdtperDC(intmetricDC)) * TotalQuantityperDC(intmetricDC)

            ' View 3 is filled only for DCs with positive quantity, so empty DCs keep zeros. Chart
            ' 3 is distance per quantity unit, and chart 2 is that value divided by ModeSpeed(4).
            ' For example, a distance of 600 over a quantity of 20 gives 30, and with a
            ' ModeSpeed(4) of 15 that gives 2.
            If CInt(TotalSitename(0)) = 3 And TotalQuantityperDC(intmetricDC) > 0 Then
                decMetricquantity(intmetricDC) = TotalQuantityperDC(intmetricDC)
                decMetricper_Unit(intmetricDC) = (TotalDistanceperDC(intmetricDC) / CDec(TotalQuantityperDC(intmetricDC))) / CDec(ModeSpeed(4)) '(Metric/Product) Total Stem Time per DC each person can travel at that speed. 
                decPercentageCost(intmetricDC) = TotalDistanceperDC(intmetricDC) / CDec(TotalQuantityperDC(intmetricDC)) 'Total Distance again for total Quantity (again weighted distance)
            End If
            ' Overall figure 3 adds back each DC's total distance, so after division by total
            ' quantity it is the quantity-weighted average distance.
            If TotalQuantityperDC(intmetricDC) > 0 Then TodaysMetric(3) += (TotalDistanceperDC(intmetricDC) / CDec(TotalQuantityperDC(intmetricDC))) * TotalQuantityperDC(intmetricDC)

            ' In view 4, chart 3 is TotalSvcperDC over quantity as a percent with one decimal: 45
            ' of 60 gives 0.75, ×1000 = 750, ÷10 = 75.0.
            If CInt(TotalSitename(0)) = 4 And TotalQuantityperDC(intmetricDC) > 0 Then
                decMetricquantity(intmetricDC) = TotalQuantityperDC(intmetricDC)
                decMetricper_Unit(intmetricDC) = TotalSvcperDC(intmetricDC)
                decPercentageCost(intmetricDC) = CInt(CDec(TotalSvcperDC(intmetricDC) / CDec(TotalQuantityperDC(intmetricDC))) * 1000) / 10
            End If
            ' Overall figure 4 sums TotalSvcperDC over DCs with demand. The averaging block below
            ' first makes it a ratio and then a one-decimal percent.
            If TotalQuantityperDC(intmetricDC) > 0 Then TodaysMetric(4) += CDec(TotalSvcperDC(intmetricDC) / TotalQuantityperDC(intmetricDC)) * TotalQuantityperDC(intmetricDC)


            ' View 5 needs positive capacity. Chart 1 is the TotalPrdtperDC amount, chart 2 is
            ' capacity, and chart 3 is inventory over capacity as a one-decimal percent, so 920 of
            ' 1000 gives 92.0. The inner capacity checks repeat the outer guard and so always
            ' pass.
            If CInt(TotalSitename(0)) = 5 And TotalCapacityperDC(intmetricDC) > 0 Then
                decMetricquantity(intmetricDC) = TotalPrdtperDC(intmetricDC)
                If TotalCapacityperDC(intmetricDC) > 0 Then decMetricper_Unit(intmetricDC) = TotalCapacityperDC(intmetricDC) Else decMetricper_Unit(intmetricDC) = 0
                If TotalCapacityperDC(intmetricDC) > 0 Then decPercentageCost(intmetricDC) = CInt(CDec(CDec(TotalInvperDC(intmetricDC)) / TotalCapacityperDC(intmetricDC)) * 1000) / 10 Else decPercentageCost(intmetricDC) = 0
            End If
            ' Overall figure 5 weights each DC's utilization ratio by its quantity. DCs without
            ' positive quantity or positive capacity are left out of the sum.
            If TotalQuantityperDC(intmetricDC) > 0 AndAlso TotalCapacityperDC(intmetricDC) > 0 Then TodaysMetric(5) += CDec(CDec(TotalInvperDC(intmetricDC)) / TotalCapacityperDC(intmetricDC)) * TotalQuantityperDC(intmetricDC)


            ' Only DCs with demand, or combination rows with a positive first column, count toward
            ' the maxima, the minima and the chart 3 total. Other DCs still get bars but can never
            ' be the max or min. The comparisons are strict, so on a tie the first DC keeps the
            ' recorded chart 3 max or min row.
            If TotalQuantityperDC(intmetricDC) > 0 Or (decMetricquantity(intmetricDC) > 0 And blnComboOption = True) Then
                If decMetricquantity(intmetricDC) > decQtyMax Then decQtyMax = decMetricquantity(intmetricDC)
                If decMetricper_Unit(intmetricDC) > decPUMetricMax Then decPUMetricMax = decMetricper_Unit(intmetricDC)
                If decPercentageCost(intmetricDC) > decPercentageCostMax Then
                    decPercentageCostMax = decPercentageCost(intmetricDC)
                    intmaxMetricrowPercentage = intmetricDC
                End If
                If decMetricquantity(intmetricDC) < decQtyMin Then decQtyMin = decMetricquantity(intmetricDC)
                If decMetricper_Unit(intmetricDC) < decPUMetricMin Then decPUMetricMin = decMetricper_Unit(intmetricDC)
                If decPercentageCost(intmetricDC) < decPercentageCostMin Then
                    decPercentageCostMin = decPercentageCost(intmetricDC)
                    intminMetricrowPercentage = intmetricDC
                End If
                'Calculate weighted capacity utilization percent to get overall capacity utilization average
                If CInt(TotalSitename(0)) <> 0 Then
                    ' Outside view 0 the chart 3 value is weighted by quantity, so that dividing
                    ' by total quantity below gives a weighted average. View 0, in either mode,
                    ' simply adds the values to give a total.
                    decTotalPrdtSold_Cost += decPercentageCost(intmetricDC) * TotalQuantityperDC(intmetricDC)
                Else
                    decTotalPrdtSold_Cost += decPercentageCost(intmetricDC)
                End If
            End If
        Next

        'Finish weighted averages
        If decTotalInventory_Cost > 0 Then
            'If metric = cap.untilization percentage, then create a weighted average
            If CInt(TotalSitename(0)) <> 0 Then
                ' For example, chart 3 values of 80 and 100 with quantities of 30 and 10 give
                ' (2400 + 1000) ÷ 40 = 85. When total quantity is 0 this whole block is skipped,
                ' and figures 1 to 5 keep their raw sums.
                decTotalPrdtSold_Cost = decTotalPrdtSold_Cost / decTotalInventory_Cost
            End If
            TodaysMetric(1) = TodaysMetric(1) / decTotalInventory_Cost
            TodaysMetric(2) = TodaysMetric(2) / decTotalInventory_Cost
            TodaysMetric(3) = TodaysMetric(3) / decTotalInventory_Cost
            TodaysMetric(4) = TodaysMetric(4) / decTotalInventory_Cost
            ' This turns figure 4 from a ratio into a one-decimal percent: 0.8234 × 1000 = 823.4,
            ' CLng gives 823, and ÷10 gives 82.3. Figure 5 is handled the same way just below.
            TodaysMetric(4) = CLng(CDec(TodaysMetric(4)) * 1000) / 10
            TodaysMetric(5) = TodaysMetric(5) / decTotalInventory_Cost
            TodaysMetric(5) = CLng(CDec(TodaysMetric(5)) * 1000) / 10
        End If

        'Set correct Analysis lbx & label text and Title   
        For intPoint = 1 To 20
            ' Each of the 20 bars in all three charts is zeroed first, so bars past the last DC in
            ' range stay empty. Each chart's first series must already hold at least 20 points.
            AnalyticsChart1.Series(0).Points(intPoint - 1).SetValueY(0)
            AnalyticsChart2.Series(0).Points(intPoint - 1).SetValueY(0)
            AnalyticsChart3.Series(0).Points(intPoint - 1).SetValueY(0)
            ' Bar n shows DC intDC + n − 1, so intDC is the first DC of the visible window. For
            ' example, an intDC of 21 shows DCs 21 to 40.
            intmetricDC = intDC + (intPoint - 1)
            If intmetricDC <= intOptSites Then
                ' The Y-axis caption grows by one 4-character DC number per visible DC. Charts 2
                ' and 3 copy chart 1's caption, so all three share the same row labels.
                lblChart1_YAxis.Text = lblChart1_YAxis.Text + (intmetricDC).ToString.PadLeft(4) : lblChart2_YAxis.Text = lblChart1_YAxis.Text : lblChart3_YAxis.Text = lblChart1_YAxis.Text

                ' Bars are scaled to their column's maximum, so the largest bar is 1: a value of
                ' 500 against a max of 2000 draws 0.25. When the max is 0 the bar keeps its zeroed
                ' value.
                If decQtyMax > 0 Then AnalyticsChart1.Series(0).Points(intPoint - 1).SetValueY(decMetricquantity(intmetricDC) / decQtyMax)
                If decPUMetricMax > 0 Then AnalyticsChart2.Series(0).Points(intPoint - 1).SetValueY(decMetricper_Unit(intmetricDC) / decPUMetricMax)
                If decPercentageCostMax > 0 Then AnalyticsChart3.Series(0).Points(intPoint - 1).SetValueY(decPercentageCost(intmetricDC) / decPercentageCostMax)

                'Set conditional color scheme
                If CInt(TotalSitename(0)) = 0 Or CInt(TotalSitename(0)) = 1 Or CInt(TotalSitename(0)) = 2 Then

                    ' In views 0 to 2, charts 1 and 2 paint the maximum green. Chart 3 paints its
                    ' maximum red and its minimum green. The max ≠ min test keeps every bar blue
                    ' when all values are equal, which includes the case of a single counted DC.
                    ' When a ColorAnalyticsChart flag is off, that chart stays plain blue.
                    If ColorAnalyticsChart1 = True Then
                        If decMetricquantity(intmetricDC) >= decQtyMax Then
                            AnalyticsChart1.Series(0).Points(intPoint - 1).Color = clrMaxQty
                        Else
                            AnalyticsChart1.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                        End If
                    Else
                        AnalyticsChart1.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                    End If

                    If ColorAnalyticsChart2 = True Then
                        If decMetricper_Unit(intmetricDC) >= decPUMetricMax Then
                            AnalyticsChart2.Series(0).Points(intPoint - 1).Color = clrMaxmetric
                        Else
                            AnalyticsChart2.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                        End If
                    Else
                        AnalyticsChart2.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                    End If

                    If ColorAnalyticsChart3 = True Then
                        If decPercentageCost(intmetricDC) >= decPercentageCostMax And decPercentageCostMax <> decPercentageCostMin Then
                            AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.Red
                        ElseIf decPercentageCost(intmetricDC) <= decPercentageCostMin And decPercentageCostMax <> decPercentageCostMin Then
                            AnalyticsChart3.Series(0).Points(intPoint - 1).Color = clrMaxcostPercentage
                        Else
                            AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                        End If
                    Else
                        AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                    End If

                ElseIf CInt(TotalSitename(0)) = 5 Then
                    ' View 5 colors chart 3 with fixed utilization bands: 100 or more is red, 90
                    ' up to 100 is yellow, and otherwise the top value is green. For example,
                    ' 105.3 is red and 92.0 is yellow.
                    If ColorAnalyticsChart1 = True Then
                        If decMetricquantity(intmetricDC) >= decQtyMax Then
                            AnalyticsChart1.Series(0).Points(intPoint - 1).Color = clrMaxQty
                        Else
                            AnalyticsChart1.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                        End If
                    Else
                        AnalyticsChart1.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                    End If

                    If ColorAnalyticsChart2 = True Then
                        If decMetricper_Unit(intmetricDC) >= decPUMetricMax Then
                            AnalyticsChart2.Series(0).Points(intPoint - 1).Color = clrMaxmetric
                        Else
                            AnalyticsChart2.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                        End If
                    Else
                        AnalyticsChart2.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                    End If

                    If ColorAnalyticsChart3 = True Then
                        If decPercentageCost(intmetricDC) >= 100 Then
                            AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.Red
                        ElseIf decPercentageCost(intmetricDC) >= 90 And decPercentageCost(intmetricDC) < 100 Then
                            AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.Yellow
                        ElseIf decPercentageCost(intmetricDC) >= decPercentageCostMax And decPercentageCostMax <> decPercentageCostMin Then
                            AnalyticsChart3.Series(0).Points(intPoint - 1).Color = clrMaxcostPercentage
                        Else
                            AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                        End If
                    Else
                        AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                    End If
                ElseIf CInt(TotalSitename(0)) = 3 Then 'Service Level Type
                    ' In view 3, chart 2 highlights every DC within 90 percent of the maximum.
                    ' With a max of 10, any value of 9 or more turns green.
                    If ColorAnalyticsChart1 = True Then
                        If decMetricquantity(intmetricDC) >= decQtyMax Then
                            AnalyticsChart1.Series(0).Points(intPoint - 1).Color = clrMaxQty
                        Else
                            AnalyticsChart1.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                        End If
                    Else
                        AnalyticsChart1.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                    End If

                    If ColorAnalyticsChart2 = True Then
                        If decMetricper_Unit(intmetricDC) >= decPUMetricMax * 0.9 Then
                            AnalyticsChart2.Series(0).Points(intPoint - 1).Color = clrMaxmetric
                        Else
                            AnalyticsChart2.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                        End If
                    Else
                        AnalyticsChart2.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                    End If
                    ' When SrvRadius is numeric and is none of 99999, 999999 or 9999999, chart 3
                    ' paints distances at or beyond it red and the top value green. Those three
                    ' values skip the threshold and use the max-red, min-green scheme, which is
                    ' also used when SrvRadius is not numeric.
                    If IsNumeric(SrvRadius) = True Then
                        If ColorAnalyticsChart3 = True Then
                            If SrvRadius <> 9999999 And SrvRadius <> 999999 And SrvRadius <> 99999 Then
                                If decPercentageCost(intmetricDC) >= SrvRadius Then
                                    AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.Red
                                ElseIf decPercentageCost(intmetricDC) >= decPercentageCostMax And decPercentageCostMax <> decPercentageCostMin Then
                                    AnalyticsChart3.Series(0).Points(intPoint - 1).Color = clrMaxcostPercentage
                                Else
                                    AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                                End If
                            Else        'Get largest and smallest values if radius = "MIN" or "MAX"
                                If decPercentageCost(intmetricDC) >= decPercentageCostMax And decPercentageCostMax <> decPercentageCostMin Then
                                    AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.Red
                                ElseIf decPercentageCost(intmetricDC) <= decPercentageCostMin And decPercentageCostMax <> decPercentageCostMin Then
                                    AnalyticsChart3.Series(0).Points(intPoint - 1).Color = clrMaxcostPercentage
                                Else
                                    AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                                End If
                            End If
                        Else
                            AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                        End If

                    Else
                        If ColorAnalyticsChart3 = True Then
                            If decPercentageCost(intmetricDC) >= decPercentageCostMax And decPercentageCostMax <> decPercentageCostMin Then
                                AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.Red
                            ElseIf decPercentageCost(intmetricDC) <= decPercentageCostMin And decPercentageCostMax <> decPercentageCostMin Then
                                AnalyticsChart3.Series(0).Points(intPoint - 1).Color = clrMaxcostPercentage
                            Else
                                AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                            End If
                        Else
                            AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                        End If
                    End If

                    'Service Level Type
                ElseIf CInt(TotalSitename(0)) = 4 Then
                    If ColorAnalyticsChart1 = True Then
                        If decMetricquantity(intmetricDC) >= decQtyMax Then
                            AnalyticsChart1.Series(0).Points(intPoint - 1).Color = clrMaxQty
                        Else
                            AnalyticsChart1.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                        End If
                    Else
                        AnalyticsChart1.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                    End If

                    If ColorAnalyticsChart2 = True Then
                        If decMetricper_Unit(intmetricDC) >= decPUMetricMax Then
                            AnalyticsChart2.Series(0).Points(intPoint - 1).Color = clrMaxmetric
                        Else
                            AnalyticsChart2.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                        End If
                    Else
                        AnalyticsChart2.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                    End If

                    If ColorAnalyticsChart3 = True Then
                        ' With a numeric sTargetSvcLvl and a SrvRadius other than 99999 and
                        ' 9999999, every DC whose service percent is below the target is red and
                        ' the rest are blue. Otherwise the top percent is green and the lowest is
                        ' red.
                        If IsNumeric(sTargetSvcLvl) And SrvRadius <> 99999 And SrvRadius <> 9999999 Then
                            If decPercentageCost(intmetricDC) < CDec(sTargetSvcLvl) Then
                                AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.Red
                            Else
                                AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                            End If
                        ElseIf decPercentageCost(intmetricDC) >= decPercentageCostMax And decPercentageCostMax <> decPercentageCostMin Then
                            AnalyticsChart3.Series(0).Points(intPoint - 1).Color = clrMaxcostPercentage
                        ElseIf decPercentageCost(intmetricDC) <= decPercentageCostMin And decPercentageCostMax <> decPercentageCostMin Then
                            AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.Red
                        Else
                            AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                        End If
                    Else
                        AnalyticsChart3.Series(0).Points(intPoint - 1).Color = Color.SteelBlue
                    End If
                End If
            End If
        Next

        ' Headings, chart titles, maximum labels and descriptions are chosen by view and mode.
        ' These custom formats print no digits for zero, so a max of 0 shows only the trailing "
        ' -". fpad supplies the format for cost amounts.
        If CInt(TotalSitename(0)) = 0 And blnComboOption = False Then
            LBxLabel.Text = "Sitename      " & sUnit1Label.PadRight(8) & "  Total Cost%  Total Cost"
            lblChart1_Max.Text = decQtyMax.ToString("###,### -")
            If String.IsNullOrEmpty(sUnit1Label) Then
                lblChart1.Text = "Quantity"
            Else
                lblChart1.Text = sUnit1Label
            End If
            lblChart2_Max.Text = decPUMetricMax.ToString("###.## -")
            lblChart2.Text = "Total Cost%"
            lblChart3.Text = "Total Cost"
            lblChart3_Max.Text = decPercentageCostMax.ToString(fpad & " -")
            txtMetricDescriptions.Text = "Quantity - Total primary measure of demand for each DC." & vbCrLf & vbCrLf & _
                "Total Cost% - Percentage Total Cost for each DC compared to Total Solution Cost." & vbCrLf & vbCrLf & _
                "Total Cost - Total Cost for each DC." 'Percentage Total Costs
        ElseIf CInt(TotalSitename(0)) = 0 And blnComboOption = True Then
            ' Unit labels are squeezed to a fixed width so the heading lines up with the list
            ' rows. A label longer than 8 characters keeps its first 8 through Remove(8), and a
            ' shorter one is padded to 8.
            If sUnit2Label.Trim.TrimStart.Length > 8 Then
                LBxLabel.Text = "Product        " & sUnit1Label.PadRight(8) & "       " & sUnit2Label.Trim.TrimStart.Remove(8) & " Capacity"
            Else
                LBxLabel.Text = "Product        " & sUnit1Label.PadRight(8) & "       " & sUnit2Label.Trim.TrimStart.PadRight(8) & " Capacity"
            End If
            lblChart1_Max.Text = decQtyMax.ToString("###,### -")
            If String.IsNullOrEmpty(sUnit1Label) Then lblChart1.Text = "Total Demand - Quantity" Else lblChart1.Text = "Total Demand - " & sUnit1Label
            lblChart2_Max.Text = decPUMetricMax.ToString("###,### -")
            If String.IsNullOrEmpty(sUnit2Label) Then lblChart2.Text = "Total Demand - Size" Else lblChart2.Text = "Total Demand - " & sUnit2Label
            lblChart3.Text = "Total Capacity"
            lblChart3_Max.Text = decPercentageCostMax.ToString("###,### -")
            txtMetricDescriptions.Text = "Quantity - Total primary measure of demand." & vbCrLf & vbCrLf & _
                "Size - Total secondary measure of demand." & vbCrLf & vbCrLf & _
                "Capacity - Total Capacity by Product (size of all facilities)."

        ElseIf CInt(TotalSitename(0)) = 1 And blnComboOption = False Then
            ' The view 1 heading gives the unit a 6-character slot, so a label such as "Pallets"
            ' becomes "Pallet".
            If sUnit2Label.Trim.TrimStart.Length > 6 Then
                LBxLabel.Text = "Sitename      Total Cost     $/" & sUnit2Label.Trim.TrimStart.Remove(6) & "     $/Unit"
            Else
                LBxLabel.Text = "Sitename      Total Cost     $/" & sUnit2Label.Trim.TrimStart.PadRight(6) & "     $/Unit"
            End If
            lblChart1_Max.Text = decQtyMax.ToString(fpad & " -")
            lblChart1.Text = "Total Cost"
            If Len(sUnit2Label.Trim.TrimStart) > 6 Then
                lblChart2.Text = "Cost/" & sUnit2Label.Trim.TrimStart.Remove(6)
            Else
                lblChart2.Text = "Cost/" & sUnit2Label.Trim.TrimStart.PadRight(6)
            End If
            lblChart2_Max.Text = decPUMetricMax.ToString("###,###.## -")
            lblChart3_Max.Text = decPercentageCostMax.ToString("###,###.### -")
            lblChart3.Text = "Cost/Unit "
            txtMetricDescriptions.Text = "Total Cost - Total Transportation, Facility and Inventory costs for each DC." & vbCrLf & vbCrLf & _
                lblChart2.Text & " - Cost per unit of size or " & sUnit2Label.Trim.TrimStart & " for each DC." & vbCrLf & vbCrLf & _
                "Cost/Unit - Cost per unit of quantity or demand for each DC." 'Metric/Product
        ElseIf CInt(TotalSitename(0)) = 1 And blnComboOption = True Then
            If sUnit2Label.Trim.TrimStart.Length > 6 Then
                LBxLabel.Text = "Sitename      Fixed Cost      $/" & sUnit2Label.Trim.TrimStart.Remove(6) & "  Capacity"
            Else
                LBxLabel.Text = "Sitename      Fixed Cost      $/" & sUnit2Label.Trim.TrimStart.PadRight(6) & "  Capacity"
            End If
            lblChart1_Max.Text = decQtyMax.ToString("###,### -")
            lblChart1.Text = "Fixed Cost"
            If Len(sUnit2Label.Trim.TrimStart) > 6 Then
                lblChart2.Text = "$/" & sUnit2Label.Trim.TrimStart.Remove(6)
            Else
                lblChart2.Text = "$/" & sUnit2Label.Trim.TrimStart.PadRight(6)
            End If
            lblChart2_Max.Text = decPUMetricMax.ToString("$###,###.## -")
            lblChart3_Max.Text = decPercentageCostMax.ToString("###,###.### -")
            lblChart3.Text = "Capacity"
            txtMetricDescriptions.Text = "Fixed Cost - Total non-variable costs for each DC." & vbCrLf & vbCrLf & _
                lblChart2.Text & " - Cost per unit of size or " & sUnit2Label.Trim.TrimStart & " for each DC." & vbCrLf & vbCrLf & _
                "Capacity - Total capacity all products for each DC."

        ElseIf CInt(TotalSitename(0)) = 2 Then
            ' The unit label fills a 10-character slot and then appears again after "$/". A label
            ' over 10 characters is cut to 10 in the first slot and to 6 in the second, and a
            ' shorter one is padded instead.
            If sUnit2Label.Trim.TrimStart.Length > 10 Then
                LBxLabel.Text = "Sitename       " & sUnit1Label.PadRight(8) & "       " & sUnit2Label.Trim.TrimStart.Remove(10) & " $/" & sUnit2Label.Trim.TrimStart.Remove(6)
            Else
                LBxLabel.Text = "Sitename       " & sUnit1Label.PadRight(8) & "       " & sUnit2Label.Trim.TrimStart.PadRight(10) & " $/" & sUnit2Label.Trim.TrimStart.PadRight(6)
            End If
            lblChart1_Max.Text = decQtyMax.ToString("###,###.# -")
            lblChart1.Text = "Quantity  "
            lblChart2_Max.Text = decPUMetricMax.ToString("###,###.# -")
            If Len(sUnit2Label.Trim.TrimStart) > 10 Then
                lblChart2.Text = sUnit2Label.Trim.TrimStart.Remove(10)
            Else
                lblChart2.Text = sUnit2Label.Trim.TrimStart.PadRight(10)
            End If
            If Len(sUnit2Label.Trim.TrimStart) > 6 Then
                lblChart3.Text = "Cost/" & sUnit2Label.Trim.TrimStart.Remove(6)
            Else
                lblChart3.Text = "Cost/" & sUnit2Label.Trim.TrimStart.PadRight(6)
            End If
            lblChart3_Max.Text = decPercentageCostMax.ToString("###,###.## -")
            txtMetricDescriptions.Text = "Quantity - Total primary measure of demand for each DC." & vbCrLf & vbCrLf & _
                lblChart2.Text.Trim.TrimStart & " - Total size measure of demand for each DC." & vbCrLf & vbCrLf & _
                lblChart3.Text & " - Cost per unit of size or " & sUnit2Label.Trim.TrimStart  'Metric/Quantity
        ElseIf CInt(TotalSitename(0)) = 3 Then 'Service Level Type
            LBxLabel.Text = "Sitename       Quantity    StemTm(d)   Dist(Wtd)"
            lblChart1_Max.Text = decQtyMax.ToString("###,###.# -")
            lblChart1.Text = "Quantity  "
            lblChart2_Max.Text = decPUMetricMax.ToString("###,###.## -")
            lblChart2.Text = "SvcTm     "
            txtMetricDescriptions.Text = "Quantity - Total primary demand for each DC." & vbCrLf & vbCrLf & _
                "StemTM - Total Stem Time (days) per DC." & vbCrLf & vbCrLf & _
                "StemDist - Total Weighted Stem Distance per DC."
            lblChart3_Max.Text = decPercentageCostMax.ToString("###.# -")
            lblChart3.Text = "Dist (AWD)"
        ElseIf CInt(TotalSitename(0)) = 4 Then 'Service Level Type 
            LBxLabel.Text = "Sitename       Quantity     Target    Svc%(Wtd)"
            lblChart1_Max.Text = decQtyMax.ToString("###,###.# -")
            lblChart1.Text = "Quantity  "
            lblChart2_Max.Text = decPUMetricMax.ToString("###,###.## -")
            lblChart2.Text = "Target    "
            lblChart3_Max.Text = decPercentageCostMax.ToString("###.## -")
            lblChart3.Text = "Svc%(Wtd) "
            txtMetricDescriptions.Text = "Quantity - Total primary measure of demand for each DC." & vbCrLf & vbCrLf & _
                "Target - Quantity of demand that meets the Target Service Level Criteria." & vbCrLf & vbCrLf & _
                "Svc%(Wtd) - Percentage of Customer Demand within the radius of service (weighted)."
        ElseIf CInt(TotalSitename(0)) = 5 Then
            ' In view 5 a unit label over 10 characters is cut to 10. A shorter one is
            ' right-aligned in the heading but left-aligned in the chart title.
            lblChart1_Max.Text = decQtyMax.ToString("###,###.# -")
            If Len(sUnit2Label.Trim.TrimStart) > 10 Then
                LBxLabel.Text = "Sitename     " & sUnit2Label.Trim.TrimStart.Remove(10) & "    Capacity    CapUtil%"
                lblChart1.Text = sUnit2Label.Trim.TrimStart.Remove(10)
            Else
                LBxLabel.Text = "Sitename     " & sUnit2Label.Trim.TrimStart.PadLeft(10) & "    Capacity    CapUtil%"
                lblChart1.Text = sUnit2Label.Trim.TrimStart.PadRight(10)
            End If
            lblChart2.Text = "Capacity"
            lblChart2_Max.Text = decPUMetricMax.ToString("###,### -")
            lblChart3.Text = "CapUtil%  "
            lblChart3_Max.Text = decPercentageCostMax.ToString("###,###.# -")
            txtMetricDescriptions.Text = lblChart1.Text.Trim.TrimStart & " - Size or volume (" & sUnit2Label.Trim.TrimStart & "/Turns) for each DC." & vbCrLf & vbCrLf & _
                "Capacity - Total Capacity for each DC (size of facility)." & vbCrLf & vbCrLf & _
                "CapUtil% - Capacity Utilization Percentage for each DC." 'Capacity Utilization
        End If

        ' The analysis text names the DCs holding chart 3's highest and lowest values through
        ' their TotalSitename entries. It ends with the chart 3 total in view 0 or its
        ' quantity-weighted average in other views. The highest line needs a positive max, and the
        ' sentinel test drops the lowest line when no DC was counted.
        If CInt(TotalSitename(0)) = 0 And blnComboOption = False Then
            'Set text for 'Analysis' chart
            txtAnalysis.Text = ""
            If decPercentageCostMax > 0 Then txtAnalysis.Text = intmaxMetricrowPercentage.ToString & "  " & TotalSitename(intmaxMetricrowPercentage) & " highest value: " & decPercentageCostMax.ToString(fpad) & vbCrLf & vbCrLf
            If decPercentageCostMin <> 999999999999 Then txtAnalysis.Text = txtAnalysis.Text & intminMetricrowPercentage.ToString & "  " & TotalSitename(intminMetricrowPercentage) & " lowest value: " & decPercentageCostMin.ToString(fpad) & vbCrLf & vbCrLf
            txtAnalysis.Text = txtAnalysis.Text & "   Total value for " & lblChart3.Text & " is " & decTotalPrdtSold_Cost.ToString(fpad)
        ElseIf CInt(TotalSitename(0)) = 0 And blnComboOption = True Then
            txtAnalysis.Text = ""
            ' Combination rows are named by their product number instead of a site name, and
            ' values are shown as whole numbers.
            If decPercentageCostMax > 0 Then txtAnalysis.Text = "Product " & intmaxMetricrowPercentage.ToString & "  highest value: " & decPercentageCostMax.ToString("###,###") & vbCrLf & vbCrLf
            If decPercentageCostMin <> 999999999999 Then txtAnalysis.Text = txtAnalysis.Text & "Product " & intminMetricrowPercentage.ToString & "  lowest value: " & decPercentageCostMin.ToString("###,###") & vbCrLf & vbCrLf
            txtAnalysis.Text = txtAnalysis.Text & "Total Capacity for all products is " & decTotalPrdtSold_Cost.ToString("###,###")
        Else
            txtAnalysis.Text = ""
            If decPercentageCostMax > 0 Then txtAnalysis.Text = intmaxMetricrowPercentage.ToString & "  " & TotalSitename(intmaxMetricrowPercentage) & " highest value: " & decPercentageCostMax.ToString("###,###.###") & vbCrLf & vbCrLf
            If decPercentageCostMin <> 999999999999 Then txtAnalysis.Text = txtAnalysis.Text & intminMetricrowPercentage.ToString & "  " & TotalSitename(intminMetricrowPercentage) & " lowest value: " & decPercentageCostMin.ToString("###,###.###") & vbCrLf & vbCrLf
            txtAnalysis.Text = txtAnalysis.Text & "   Average value for " & lblChart3.Text & " is " & decTotalPrdtSold_Cost.ToString("###,###.###")
        End If
        ' The tab title and the metrics chart caption follow chart 3's title, so both change with
        ' the view.
        tabMetrics.TabPages(0).Text = "Analysis (" & lblChart3.Text & ")"
        lblChartMetrics.Text = lblChart3.Text
        blnFacilityFound = False
        maxrows = 0
        ' Only metric 0 labels the points, with the row's text; every other drawing clears them.
        For Each pt In Me.ChartMetrics.Series(0).Points : pt.Label = "" : Next
        ' The scan stops at the first row whose SiteCategories is 26, and maxrows counts the rows
        ' read up to that point. In view 0 the first four points are labelled with the site's
        ' name, city, state and region. In views 1 to 5 those points take the row's Quantity,
        ' Trans, Prdt and NewSiteName fields numbered for that view. The fifth point always
        ' carries the chart 3 total or average.
        For Each Site As Database1DataSet.SiteLocationRow In SiteDatatable.Rows
            maxrows += 1
            If Site.SiteCategories = 26 Then
                blnFacilityFound = True
                If CInt(TotalSitename(0)) = 0 Then
                    Me.ChartMetrics.Series(0).Points(0).SetValueXY(1, 0) : Me.ChartMetrics.Series(0).Points(0).Label = Site.SiteName
                    Me.ChartMetrics.Series(0).Points(1).SetValueXY(2, 0) : Me.ChartMetrics.Series(0).Points(1).Label = Site.City
                    Me.ChartMetrics.Series(0).Points(2).SetValueXY(3, 0) : Me.ChartMetrics.Series(0).Points(2).Label = Site.State
                    Me.ChartMetrics.Series(0).Points(3).SetValueXY(4, 0) : Me.ChartMetrics.Series(0).Points(3).Label = Site._Region
                    Me.ChartMetrics.Series(0).Points(4).SetValueXY(5, decTotalPrdtSold_Cost)
                ElseIf CInt(TotalSitename(0)) = 1 Then
                    Me.ChartMetrics.Series(0).Points(0).SetValueXY(1, Site.Quantity1)
                    Me.ChartMetrics.Series(0).Points(1).SetValueXY(2, Site.Trans1)
                    Me.ChartMetrics.Series(0).Points(2).SetValueXY(3, Site.Prdt1)
                    Me.ChartMetrics.Series(0).Points(3).SetValueXY(4, Site.NewSiteName1)
                    Me.ChartMetrics.Series(0).Points(4).SetValueXY(5, decTotalPrdtSold_Cost)
                ElseIf CInt(TotalSitename(0)) = 2 Then
                    Me.ChartMetrics.Series(0).Points(0).SetValueXY(1, Site.Quantity2)
                    Me.ChartMetrics.Series(0).Points(1).SetValueXY(2, Site.Trans2)
                    Me.ChartMetrics.Series(0).Points(2).SetValueXY(3, Site.Prdt2)
                    Me.ChartMetrics.Series(0).Points(3).SetValueXY(4, Site.NewSiteName2)
                    Me.ChartMetrics.Series(0).Points(4).SetValueXY(5, decTotalPrdtSold_Cost)
                ElseIf CInt(TotalSitename(0)) = 3 Then
                    Me.ChartMetrics.Series(0).Points(0).SetValueXY(1, Site.Quantity3)
                    Me.ChartMetrics.Series(0).Points(1).SetValueXY(2, Site.Trans3)
                    Me.ChartMetrics.Series(0).Points(2).SetValueXY(3, Site.Prdt3)
                    Me.ChartMetrics.Series(0).Points(3).SetValueXY(4, Site.NewSiteName3)
                    Me.ChartMetrics.Series(0).Points(4).SetValueXY(5, decTotalPrdtSold_Cost)
                ElseIf CInt(TotalSitename(0)) = 4 Then
                    Me.ChartMetrics.Series(0).Points(0).SetValueXY(1, Site.Quantity4)
                    Me.ChartMetrics.Series(0).Points(1).SetValueXY(2, Site.Trans4)
                    Me.ChartMetrics.Series(0).Points(2).SetValueXY(3, Site.Prdt4)
                    Me.ChartMetrics.Series(0).Points(3).SetValueXY(4, Site.NewSiteName4)
                    Me.ChartMetrics.Series(0).Points(4).SetValueXY(5, decTotalPrdtSold_Cost)
                ElseIf CInt(TotalSitename(0)) = 5 Then
                    Me.ChartMetrics.Series(0).Points(0).SetValueXY(1, Site.Quantity5)
                    Me.ChartMetrics.Series(0).Points(1).SetValueXY(2, Site.Trans5)
                    Me.ChartMetrics.Series(0).Points(2).SetValueXY(3, Site.Prdt5)
                    Me.ChartMetrics.Series(0).Points(3).SetValueXY(4, Site.NewSiteName5)
                    Me.ChartMetrics.Series(0).Points(4).SetValueXY(5, decTotalPrdtSold_Cost)
                End If

                ' The X-axis caption shows the site's latitude, longitude, address and notes,
                ' followed by today's date.
                lblChartMetricsXAxis.Text = Site.Latitude & " " & Site.Longitude & " " & Site.Address & " " & Site.Notes & " " & Today
                Exit For
            End If
        Next
        ' Without a category-26 row, the four site points drop to zero with their labels already
        ' cleared, and the caption shows only the date after a run of padding.
        If blnFacilityFound = False Then
            Me.ChartMetrics.Series(0).Points(0).SetValueXY(1, 0)
            Me.ChartMetrics.Series(0).Points(1).SetValueXY(2, 0)
            Me.ChartMetrics.Series(0).Points(2).SetValueXY(3, 0)
            Me.ChartMetrics.Series(0).Points(3).SetValueXY(4, 0)
            Me.ChartMetrics.Series(0).Points(4).SetValueXY(5, decTotalPrdtSold_Cost)
            lblChartMetricsXAxis.Text = "                                            " & Today
        End If

        ' Only the selected view's overall figure is tidied here, addressed through the view
        ' number stored as text in TotalSitename(0). Below 1,000,000 it is rounded to three
        ' decimals: 12.34567 × 1000 = 12345.67, CLng gives 12346, and ÷1000 gives 12.346. Larger
        ' values become whole numbers, and anything that is not numeric is reset to "0".
        If IsNumeric(TodaysMetric(TotalSitename(0))) Then
            If TodaysMetric(TotalSitename(0)) < 1000000 Then
                TodaysMetric(TotalSitename(0)) = CLng(CDec(TodaysMetric(TotalSitename(0))) * 1000) / 1000
            Else
                TodaysMetric(TotalSitename(0)) = CStr(CLng(TodaysMetric(TotalSitename(0))))
            End If
        Else
            TodaysMetric(TotalSitename(0)) = "0"
        End If

        'Sets Facility Analysis listbox
        For intmetricDC = 1 To intmaxDCs
            ' The list gets one row per DC in range, in DC order, and skips DCs whose name is
            ' empty.
            If intmetricDC > intOptSites Then Exit For

            If TotalSitename(intmetricDC) <> "" Then

                ' Names are cut or padded to 10 characters in place, so TotalSitename itself
                ' changes, and later readers, including the next call, see the fixed-width form.
                ' The loop starts at 1, so the view number in slot 0 is never touched.
                If TotalSitename(intmetricDC).Trim.Length > 10 Then
                    TotalSitename(intmetricDC) = TotalSitename(intmetricDC).Trim.Remove(10, TotalSitename(intmetricDC).Trim.Length - 10)
                Else
                    TotalSitename(intmetricDC) = TotalSitename(intmetricDC).Trim.PadRight(10)
                End If

                If CInt(TotalSitename(0)) = 1 And blnComboOption = False Then
                    ' Each row is the DC number left-aligned in 4 characters, then the
                    ' 10-character name, then the three columns right-aligned in 12 characters
                    ' each, formatted for the view and mode.
                    LBxLannoTro.Items.Add(CStr(intmetricDC).PadRight(4) & TotalSitename(intmetricDC) & "    " & decMetricquantity(intmetricDC).ToString(fpad).PadLeft(12) & "   " & decMetricper_Unit(intmetricDC).ToString("$#,###.###").PadLeft(12) & "  " & decPercentageCost(intmetricDC).ToString("$#,###.###").PadLeft(12))
                ElseIf CInt(TotalSitename(0)) = 1 And blnComboOption = True Then
                    LBxLannoTro.Items.Add(CStr(intmetricDC).PadRight(4) & TotalSitename(intmetricDC) & "    " & decMetricquantity(intmetricDC).ToString("###,###").PadLeft(12) & "   " & decMetricper_Unit(intmetricDC).ToString("$###,###.##").PadLeft(12) & "  " & decPercentageCost(intmetricDC).ToString("###.###").PadLeft(12))
                ElseIf CInt(TotalSitename(0)) = 0 And blnComboOption = False Then
                    LBxLannoTro.Items.Add(CStr(intmetricDC).PadRight(4) & TotalSitename(intmetricDC) & "    " & decMetricquantity(intmetricDC).ToString("###,###").PadLeft(12) & "  " & decMetricper_Unit(intmetricDC).ToString("###,###.##").PadLeft(12) & "  " & decPercentageCost(intmetricDC).ToString(fpad).PadLeft(12))
                ElseIf CInt(TotalSitename(0)) = 0 And blnComboOption = True Then
                    ' Combination rows take their names from strCombo, which holds the letters A
                    ' to E only in view 0 of combination mode.
                    If strCombo(intmetricDC).Trim.Length > 10 Then
                        strCombo(intmetricDC) = strCombo(intmetricDC).Trim.Remove(10, strCombo(intmetricDC).Trim.Length - 10)
                    Else
                        strCombo(intmetricDC) = strCombo(intmetricDC).Trim.PadRight(10)
                    End If
                    LBxLannoTro.Items.Add(CStr(intmetricDC).PadRight(4) & strCombo(intmetricDC) & "    " & decMetricquantity(intmetricDC).ToString("###,###").PadLeft(12) & "  " & decMetricper_Unit(intmetricDC).ToString("###,###").PadLeft(12) & "  " & decPercentageCost(intmetricDC).ToString("###,###").PadLeft(12))
                ElseIf CInt(TotalSitename(0)) = 3 Then
                    LBxLannoTro.Items.Add(CStr(intmetricDC).PadRight(4) & TotalSitename(intmetricDC) & "    " & decMetricquantity(intmetricDC).ToString("###,###").PadLeft(12) & "  " & decMetricper_Unit(intmetricDC).ToString("###,###.##").PadLeft(12) & "  " & decPercentageCost(intmetricDC).ToString("###,###.#").PadLeft(12))
                ElseIf CInt(TotalSitename(0)) = 4 Then
                    LBxLannoTro.Items.Add(CStr(intmetricDC).PadRight(4) & TotalSitename(intmetricDC) & "    " & decMetricquantity(intmetricDC).ToString("###,###").PadLeft(12) & "  " & decMetricper_Unit(intmetricDC).ToString("###,###").PadLeft(12) & "  " & decPercentageCost(intmetricDC).ToString("###,###.##").PadLeft(12))
                ElseIf CInt(TotalSitename(0)) = 2 Then
                    LBxLannoTro.Items.Add(CStr(intmetricDC).PadRight(4) & TotalSitename(intmetricDC) & "    " & decMetricquantity(intmetricDC).ToString("###,###").PadLeft(12) & "  " & decMetricper_Unit(intmetricDC).ToString("###,###").PadLeft(12) & "  " & decPercentageCost(intmetricDC).ToString("###,###.##").PadLeft(12))
                ElseIf CInt(TotalSitename(0)) = 5 Then
                    ' In view 5, when even the largest utilization is below 0.1, the third column
                    ' is printed with three decimals instead of two to keep more precision for
                    ' small values.
                    If decPercentageCostMax < 0.1 Then
                        LBxLannoTro.Items.Add(CStr(intmetricDC).PadRight(4) & TotalSitename(intmetricDC) & "    " & decMetricquantity(intmetricDC).ToString("###,###.#").PadLeft(12) & "  " & decMetricper_Unit(intmetricDC).ToString("###,###").PadLeft(12) & "  " & decPercentageCost(intmetricDC).ToString("###.###").PadLeft(12))
                    Else
                        LBxLannoTro.Items.Add(CStr(intmetricDC).PadRight(4) & TotalSitename(intmetricDC) & "    " & decMetricquantity(intmetricDC).ToString("###,###.#").PadLeft(12) & "  " & decMetricper_Unit(intmetricDC).ToString("###,###").PadLeft(12) & "  " & decPercentageCost(intmetricDC).ToString("###.##").PadLeft(12))
                    End If
                End If
            End If
        Next
        ' This restores the encoded combination value so the next call detects combination mode
        ' again. Without it, intOptSites would keep the row count of the current view.
        If blnComboOption = True Then intOptSites = maxcombosites

        'Update Chart1 Visual
        AnalyticsChart1.Refresh()
        ' Refresh redraws each chart with its new point values. ResetAutoValues makes ChartMetrics
        ' recompute its automatic axis ranges before it is redrawn.
        AnalyticsChart2.Refresh()
        AnalyticsChart3.Refresh()
        ChartMetrics.ResetAutoValues()
        ChartMetrics.Refresh()

    End Sub

End Class
