' Drives the what-if analysis panel of this user control: one handler switches the screen between
' multi-period, demand, inventory EOQ/ROP and rate analysis, and the other routines compute the
' figures those screens show. The demand simulation changes each of the five A–E adjustment boxes
' by a random draw from a piecewise-linear value table, scaled by the chosen high, medium or low
' variance. The fuel surcharge handler turns fuel prices, mileage and base cost per mile into a
' percentage. Ordering_Cost reads the SiteLocation table in two passes, first for default
' quantities and then for order, transport and usage figures, and writes one result per group A–E.
' In Ordering_Cost, array slots 1 to 5 stand for groups A to E and slot 0 stays unused.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class WhatifAnalysis

    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs when any of the four mode radio buttons is clicked and rebuilds the panel each time.
    ''' Every original, new and adjustment field is reset to "0" and the unit labels to percent, and
    ''' then the branch for the checked mode sets captions and visibility. Demand and rate modes do
    ''' not set gbxMultiPeriodAdjustment, Label2 or Label17, so those keep whatever caption an
    ''' earlier mode gave them.
    ''' </summary>
    Private Sub TSBAnalysis(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDemandAnalysis.Click, radRateAnalysis.Click, radMultiPeriod.Click, radEOQ.Click
        '*****************************************************************
        '*****This section defines the size and location of the form *****
        Dim AdjustPanelSize As New System.Drawing.Size(pnlAdjustSizeX, pnlAdjustSizeY)
        Dim ParameterLocation As New System.Drawing.Point(DisplayParameterLocX, DisplayParameterLocY)
        ' The reset runs on every mode change, so values entered under one mode are cleared before
        ' another mode's captions appear.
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
        txtAdjustA.Text = "0"
        txtAdjustB.Text = "0"
        txtAdjustC.Text = "0"
        txtAdjustD.Text = "0"
        txtAdjustE.Text = "0"
        ' These are the default unit captions. Only the EOQ branch replaces them with lead-time
        ' and day units, so switching back to any other mode restores percent through this reset.
        Label15.Text = "+ / -"
        Label5.Text = "%"
        Label7.Text = "%"
        Label8.Text = "%"
        Label9.Text = "%"
        Label10.Text = "%"

        ' These settings are common to every mode. The branches below only add to them, and none
        ' of the branches shows AIChart again.
        pnlGraph.Visible = True
        lblInstructions.Visible = True
        pnlDemandVariance.Visible = True
        AIChart.Visible = False

        ' Branches are tested in the order multi-period, demand, EOQ. The final Else covers rate
        ' analysis and also any click where none of those three is checked.
        If radMultiPeriod.Checked = True Then
            lblUpdateAnalysis.Text = "Multi Period Future-State Analysis (AI)"
            lblAdjustment.Text = "Multi Period Analysis"
            gbxMultiPeriodAdjustment.Text = "Multi-Period Cummulative Adjustment"
            Label2.Text = "Cumm% A-E"
            Label17.Text = "Average A-E"
            Label18.Text = "Base"
            Label16.Text = "New"
            pnlAdjust.Visible = True
            pnlDemandVariance.Visible = True
            pnlMultiYearMean.Visible = True
            chartDemandAnalysis.Visible = True
            numMultiPeriodAnalysis.Visible = True
            lblNetworkMilesInstructions.Visible = False
            lblDemandAdjustment.Visible = False
            lblRateAnalysis.Visible = False
            lblEOQ.Visible = False
            lblMultiYearInstr.Visible = True
            cbxTransFixedRate.Visible = False
            cbxTransVarRate.Visible = False
            cbxLaborRate.Visible = False
            cbxTariffRate.Visible = False
            lblInstructions.Text = "Instructions ... Multi-Period Analysis"

        ElseIf radDemandAnalysis.Checked = True Then
            lblUpdateAnalysis.Text = "Single Period Future-State Analysis (AI)"
            lblAdjustment.Text = "Demand Analysis"

            Label18.Text = "Base"
            Label16.Text = "New"
            pnlAdjust.Visible = True
            numMultiPeriodAnalysis.Visible = False
            chartDemandAnalysis.Visible = False
            pnlDemandVariance.Visible = True
            pnlMultiYearMean.Visible = False
            lblEOQ.Visible = False
            lblNetworkMilesInstructions.Visible = False
            lblMultiYearInstr.Visible = False
            lblRateAnalysis.Visible = False
            lblDemandAdjustment.Visible = True
            cbxTransFixedRate.Visible = False
            cbxTransVarRate.Visible = False
            cbxLaborRate.Visible = False
            cbxTariffRate.Visible = False
            lblInstructions.Text = "Instructions ... Demand Analysis"
        ElseIf radEOQ.Checked = True Then
            lblUpdateAnalysis.Text = "Inventory and Lead Time Optimization (AI)"
            lblAdjustment.Text = "Inventory - Economic Order Quantity"
            ' EOQ mode reuses the multi-period group box and its labels for the order cost,
            ' override cost, EOQ and ROP columns.
            gbxMultiPeriodAdjustment.Text = "EOQ - Order Cost Analysis"
            Label2.Text = "Order$ A-E"
            Label17.Text = "OvRd$ A-E"
            Label18.Text = "EOQ"
            Label16.Text = "ROP"
            pnlAdjust.Visible = True
            numMultiPeriodAnalysis.Visible = False
            chartDemandAnalysis.Visible = True
            pnlDemandVariance.Visible = True
            pnlMultiYearMean.Visible = True
            lblNetworkMilesInstructions.Visible = False
            lblEOQ.Visible = True
            lblMultiYearInstr.Visible = False
            lblRateAnalysis.Visible = False
            lblDemandAdjustment.Visible = False
            cbxTransFixedRate.Visible = False
            cbxTransVarRate.Visible = False
            cbxLaborRate.Visible = False
            cbxTariffRate.Visible = False
            lblInstructions.Text = "Instructions ... Inventory EOQ/ROP Analysis"
            ' In this mode the adjustment column holds lead times in days rather than percentages,
            ' so the unit labels switch to "(d)".
            Label15.Text = "LdTm"
            Label5.Text = "(d)"
            Label7.Text = "(d)"
            Label8.Text = "(d)"
            Label9.Text = "(d)"
            Label10.Text = "(d)"
            ' This call must come after the caption set above, because Ordering_Cost may replace
            ' gbxMultiPeriodAdjustment.Text with an optimization or simulation suffix. It also
            ' fills the five Cumm boxes from the database.
            Call Ordering_Cost()
        Else
            ' Rate mode is the only mode that shows the four rate checkboxes, for fixed and
            ' variable transport, labor and tariff rates.
            lblUpdateAnalysis.Text = "Rate Optimization Analysis (AI)"
            lblAdjustment.Text = "Transportation, Fuel, Tariff and Labor Rate Analysis"
            Label18.Text = "Base"
            Label16.Text = "New"
            pnlAdjust.Visible = True
            pnlDemandVariance.Visible = True
            numMultiPeriodAnalysis.Visible = False
            chartDemandAnalysis.Visible = False
            lblEOQ.Visible = False
            pnlMultiYearMean.Visible = False
            lblNetworkMilesInstructions.Visible = False
            lblDemandAdjustment.Visible = False
            lblMultiYearInstr.Visible = False
            lblRateAnalysis.Visible = True
            cbxTransFixedRate.Visible = True
            cbxTransVarRate.Visible = True
            cbxLaborRate.Visible = True
            cbxTariffRate.Visible = True
            lblInstructions.Text = "Instructions ... Rate Analysis"
        End If

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it fires only where AddHandler wires it. It sets the
    ''' Simulation_Clicked flag before the simulation overwrites the adjustment boxes.
    ''' </summary>
    Private Sub Simulation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Simulation_Clicked = True
        Call DemandVarianceSimulation()

    End Sub
    ''' <summary>
    ''' For each slot A to E, reads the adjustment box as a base value and picks a spread from that
    ''' slot's variance radio buttons. It then draws a random position in the value table and writes
    ''' base plus position times spread back into the same box. Repeated runs compound, since each
    ''' run starts from the previous run's output.
    ''' </summary>
    Private Sub DemandVarianceSimulation()
        Dim m_numValue As Integer
        Dim z As Integer
        Dim numberOfRecords As Integer
        Dim Value, RecommendedValue As Double
        Dim ValueA, ValueB, ValueC, ValueD, ValueE As Double
        Dim totHighDV, totMdDv, totLowDv As Decimal
        Dim adjDV As Double
        ' These spreads apply when the box holds zero or non-numeric text: high, medium and low
        ' give 1, 0.66 and 0.32 as absolute amounts. Otherwise the spread is 30, 20 or 10 percent
        ' of the entered value.
        totHighDV = 1
        totMdDv = 0.66
        totLowDv = 0.32
        ' These are two parallel tables of 21 breakpoints: array_points rises from 0 to 10000, and
        ' unl_array gives the value at each breakpoint, from -3.5 to 3.5. The lookup below
        ' interpolates linearly between neighbouring entries. Both tables must therefore keep the
        ' same length, and array_points must keep increasing with its last entry equal to 10000.
        Dim array_points(20) As Integer
        Dim unl_array(20) As Double


        ValueA = 0
        ValueB = 0
        ValueC = 0
        ValueD = 0
        ValueE = 0


        array_points(0) = 0
        array_points(1) = 3
        array_points(2) = 13
        array_points(3) = 62
        array_points(4) = 228
        array_points(5) = 668
        array_points(6) = 1587
        array_points(7) = 2266
        array_points(8) = 3085
        array_points(9) = 4013
        array_points(10) = 5000
        array_points(11) = 5987
        array_points(12) = 6915
        array_points(13) = 7734
        array_points(14) = 8413
        array_points(15) = 9332
        array_points(16) = 9772
        array_points(17) = 9938
        array_points(18) = 9987
        array_points(19) = 9997
        array_points(20) = 10000

        unl_array(0) = -3.5
        unl_array(1) = -3.4
        unl_array(2) = -3
        unl_array(3) = -2.5
        unl_array(4) = -2
        unl_array(5) = -1.5
        unl_array(6) = -1
        unl_array(7) = -0.75
        unl_array(8) = -0.5
        unl_array(9) = -0.25
        unl_array(10) = 0
        unl_array(11) = 0.25
        unl_array(12) = 0.5
        unl_array(13) = 0.75
        unl_array(14) = 1
        unl_array(15) = 1.5
        unl_array(16) = 2
        unl_array(17) = 2.5
        unl_array(18) = 3
        unl_array(19) = 3.4
        unl_array(20) = 3.5
        ' The counter 1 to 5 selects slot A to E. Each slot repeats the same read, spread and
        ' write steps with its own text box and radio buttons.
        For numberOfRecords = 1 To 5
            If numberOfRecords = 1 Then
                ' Empty or non-numeric text counts as 0, which selects the fixed spread below
                ' instead of a percentage of the value.
                If IsNumeric(txtAdjustA.Text) Then
                    ' Relies on implicit String-to-Double conversion, which IsNumeric has already
                    ' screened.
                    Value = txtAdjustA.Text
                    If ValueA = 0 Then
                        ValueA = Value
                    End If
                Else
                    Value = 0
                End If
                ' Example: a value of 10 with high variance gives a spread of 3. With no radio
                ' button checked the spread is 0, and the box just gets its own value reformatted.
                If radH_DemandVarianceA.Checked = True Then
                    If Value <> 0 Then
                        RecommendedValue = Value * 0.3
                    Else
                        RecommendedValue = totHighDV
                    End If
                ElseIf radM_DemandVarianceA.Checked = True Then
                    If Value <> 0 Then
                        RecommendedValue = Value * 0.2
                    Else
                        RecommendedValue = totMdDv
                    End If
                ElseIf radL_DemandVarianceA.Checked = True Then
                    If Value <> 0 Then
                        RecommendedValue = Value * 0.1
                    Else
                        RecommendedValue = totLowDv

                    End If
                Else
                    RecommendedValue = 0
                End If
            ElseIf numberOfRecords = 2 Then

                If IsNumeric(txtAdjustB.Text) Then
                    Value = txtAdjustB.Text
                    If ValueB = 0 Then
                        ValueB = Value
                    End If
                Else
                    Value = 0
                End If
                If radH_DemandVarianceB.Checked = True Then
                    If Value <> 0 Then
                        RecommendedValue = Value * 0.3
                    Else
                        RecommendedValue = totHighDV
                    End If
                ElseIf radM_DemandVarianceB.Checked = True Then
                    If Value <> 0 Then
                        RecommendedValue = Value * 0.2
                    Else
                        RecommendedValue = totMdDv
                    End If
                ElseIf radL_DemandVarianceB.Checked = True Then
                    If Value <> 0 Then
                        RecommendedValue = Value * 0.1
                    Else
                        RecommendedValue = totLowDv
                    End If
                Else
                    RecommendedValue = 0
                End If
            ElseIf numberOfRecords = 3 Then

                If IsNumeric(txtAdjustC.Text) Then
                    Value = txtAdjustC.Text
                    If ValueC = 0 Then
                        ValueC = Value
                    End If
                Else
                    Value = 0
                End If
                If radH_DemandVarianceC.Checked = True Then
                    If Value <> 0 Then
                        RecommendedValue = Value * 0.3
                    Else
                        RecommendedValue = totHighDV
                    End If
                ElseIf radM_DemandVarianceC.Checked = True Then
                    If Value <> 0 Then
                        RecommendedValue = Value * 0.2
                    Else
                        RecommendedValue = totMdDv
                    End If
                ElseIf radL_DemandVarianceC.Checked = True Then
                    If Value <> 0 Then
                        RecommendedValue = Value * 0.1
                    Else
                        RecommendedValue = totLowDv
                    End If
                Else
                    RecommendedValue = 0
                End If
            ElseIf numberOfRecords = 4 Then

                If IsNumeric(txtAdjustD.Text) Then
                    Value = txtAdjustD.Text
                    If ValueD = 0 Then
                        ValueD = Value
                    End If
                Else
                    Value = 0
                End If
                If radH_DemandVarianceD.Checked = True Then
                    If Value <> 0 Then
                        RecommendedValue = Value * 0.3
                    Else
                        RecommendedValue = totHighDV
                    End If
                ElseIf radM_DemandVarianceD.Checked = True Then
                    If Value <> 0 Then
                        RecommendedValue = Value * 0.2
                    Else
                        RecommendedValue = totMdDv
                    End If
                ElseIf radL_DemandVarianceD.Checked = True Then
                    If Value <> 0 Then
                        RecommendedValue = Value * 0.1
                    Else
                        RecommendedValue = totLowDv
                    End If
                Else
                    RecommendedValue = 0
                End If
            Else

                If IsNumeric(txtAdjustE.Text) Then
                    Value = txtAdjustE.Text
                    If ValueE = 0 Then
                        ValueE = Value
                    End If
                Else
                    Value = 0
                End If
                If radH_DemandVarianceE.Checked = True Then
                    If Value <> 0 Then
                        RecommendedValue = Value * 0.3
                    Else
                        RecommendedValue = totHighDV
                    End If
                ElseIf radM_DemandVarianceE.Checked = True Then
                    If Value <> 0 Then
                        RecommendedValue = Value * 0.2
                    Else
                        RecommendedValue = totMdDv
                    End If
                ElseIf radL_DemandVarianceE.Checked = True Then
                    If Value <> 0 Then
                        RecommendedValue = Value * 0.1
                    Else
                        RecommendedValue = totLowDv

                    End If
                Else


                    RecommendedValue = 0
                End If
            End If

            ' Reseeds the generator from the system timer before each of the five draws.
            Randomize()

            Dim z_value As Double
            z_value = 0

            ' Rnd returns a value from 0 up to but not including 1, so m_numValue is an integer
            ' from 1 to 10000 inclusive.
            m_numValue = CInt(Int(Rnd() * 10000) + 1)

            ' Each breakpoint at or below m_numValue overwrites z_value with an interpolation from
            ' that breakpoint, so the last one passed wins. The loop stops at the first breakpoint
            ' above m_numValue. Because array_points(20) is 10000, smaller draws stop before z
            ' reaches 20, so z+1 never passes 20. A draw of exactly 10000 takes the Else and gets
            ' 3.5 directly.
            For z = 0 To 20
                If m_numValue < 10000 Then
                    If m_numValue >= array_points(z) Then
                        ' Example: m_numValue 5987 passes breakpoint 10 (5000) and breakpoint 11
                        ' (5987). At 11 the fraction is 0/928, so z_value is 0.25, and breakpoint
                        ' 12 (6915) ends the loop. A draw of 5493 gives 0 + 0.25 × 493/987, about
                        ' 0.125.
                        z_value = unl_array(z) + Math.Abs((unl_array(z) - unl_array(z + 1)) * ((m_numValue - array_points(z)) / (array_points(z + 1) - (array_points(z)))))
                    End If
                    If m_numValue < array_points(z) Then
                        Exit For
                    End If
                Else
                    z_value = unl_array(20)
                    Exit For
                End If
            Next z

            ' Example: value 10, high spread 3 and z_value 0.25 give 10.75, shown as "10.75". The
            ' "##.##" format rounds to two decimals and drops leading zeros, so 0.5 shows as ".5".
            ' A result of exactly zero formats as an empty string, which the next run reads as
            ' non-numeric and therefore as 0.
            adjDV = (z_value * RecommendedValue + Value)

            If numberOfRecords = 1 Then
                txtAdjustA.Text = adjDV.ToString("##.##")
            ElseIf numberOfRecords = 2 Then
                txtAdjustB.Text = adjDV.ToString("##.##")
            ElseIf numberOfRecords = 3 Then
                txtAdjustC.Text = adjDV.ToString("##.##")
            ElseIf numberOfRecords = 4 Then
                txtAdjustD.Text = adjDV.ToString("##.##")
            Else
                txtAdjustE.Text = adjDV.ToString("##.##")
            End If
        Next numberOfRecords

    End Sub

    ''' <summary>
    ''' Computes the fuel surcharge percentage. The price change per gallon divided by miles per
    ''' gallon gives the extra cost per mile. The surcharge is that extra cost relative to the base
    ''' cost per mile, rounded to hundredths of a percent.
    ''' </summary>
    Private Sub btnFuelSurchage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFuelSurchage.Click

        Dim decField As Decimal
        If Not (String.IsNullOrEmpty(tbxNewFuelCost.Text)) And Not (String.IsNullOrEmpty(tbxBaseFuelCost.Text)) And Not (String.IsNullOrEmpty(tbxMilesperGallon.Text)) And Not (String.IsNullOrEmpty(tbxBaseCostPerMile.Text)) And Not (String.IsNullOrEmpty(tbxNewFuelCost.Text)) Then
            ' Both divisors must be positive, otherwise the surcharge box keeps its old text. Only
            ' empty boxes are screened before this point, so this test also requires numeric text
            ' in every box before CDec.
            If IsNumeric(tbxNewFuelCost.Text) AndAlso IsNumeric(tbxBaseFuelCost.Text) AndAlso IsNumeric(tbxMilesperGallon.Text) AndAlso IsNumeric(tbxBaseCostPerMile.Text) AndAlso CDec(tbxMilesperGallon.Text) > 0 AndAlso CDec(tbxBaseCostPerMile.Text) > 0 Then
                ' Example: new 4.00, base 3.00, 5 miles per gallon and a base of 2.00 per mile
                ' give 1.00, then 0.20 extra per mile, then 2.20, then a ratio of 1.1.
                decField = CDec(CDec(tbxNewFuelCost.Text) - CDec(tbxBaseFuelCost.Text))
                decField = decField / CDec(tbxMilesperGallon.Text)
                decField = CDec(CDec(tbxBaseCostPerMile.Text) + decField)
                decField = CDec(decField / CDec(tbxBaseCostPerMile.Text))
                ' The ratio minus one, times 10000, rounded to an integer, keeps two decimals of
                ' the percentage: 1.1 gives 1000, and the box shows 10. Convert.ToInt32 rounds
                ' halves to the even neighbour. A fuel price drop gives a negative surcharge.
                decField = Convert.ToInt32(((decField - 1) * 10000))
                tbxFuelSurcharge.Text = (decField / 100)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the position of a one-character code in a fixed 91-entry table. "?" is 0, upper-case
    ''' letters are 1–26, lower-case letters 27–52, digits 1–9 are 53–61, and punctuation fills
    ''' 62–90. The input is trimmed first, so " C " gives 3. Codes not in the table, including "0"
    ''' and anything longer than one character, give 999. A Nothing argument fails at Trim.
    ''' </summary>
    Private Function ReverseInventory(ByVal indexInvCC As String) As Integer
        Dim InvCCIndex(90) As String
        ' Returned when no entry matches; it lies outside the 0–90 range of real positions.
        Dim Idx As Integer = 999
        Dim m As Integer

        InvCCIndex(0) = "?"
        InvCCIndex(1) = "A"
        InvCCIndex(2) = "B"
        InvCCIndex(3) = "C"
        InvCCIndex(4) = "D"
        InvCCIndex(5) = "E"
        InvCCIndex(6) = "F"
        InvCCIndex(7) = "G"
        InvCCIndex(8) = "H"
        InvCCIndex(9) = "I"
        InvCCIndex(10) = "J"
        InvCCIndex(11) = "K"
        InvCCIndex(12) = "L"
        InvCCIndex(13) = "M"
        InvCCIndex(14) = "N"
        InvCCIndex(15) = "O"
        InvCCIndex(16) = "P"
        InvCCIndex(17) = "Q"
        InvCCIndex(18) = "R"
        InvCCIndex(19) = "S"
        InvCCIndex(20) = "T"
        InvCCIndex(21) = "U"
        InvCCIndex(22) = "V"
        InvCCIndex(23) = "W"
        InvCCIndex(24) = "X"
        InvCCIndex(25) = "Y"
        InvCCIndex(26) = "Z"
        InvCCIndex(27) = "a"
        InvCCIndex(28) = "b"
        InvCCIndex(29) = "c"
        InvCCIndex(30) = "d"
        InvCCIndex(31) = "e"
        InvCCIndex(32) = "f"
        InvCCIndex(33) = "g"
        InvCCIndex(34) = "h"
        InvCCIndex(35) = "i"
        InvCCIndex(36) = "j"
        InvCCIndex(37) = "k"
        InvCCIndex(38) = "l"
        InvCCIndex(39) = "m"
        InvCCIndex(40) = "n"
        InvCCIndex(41) = "o"
        InvCCIndex(42) = "p"
        InvCCIndex(43) = "q"
        InvCCIndex(44) = "r"
        InvCCIndex(45) = "s"
        InvCCIndex(46) = "t"
        InvCCIndex(47) = "u"
        InvCCIndex(48) = "v"
        InvCCIndex(49) = "w"
        InvCCIndex(50) = "x"
        InvCCIndex(51) = "y"
        InvCCIndex(52) = "z"
        InvCCIndex(53) = "1"
        InvCCIndex(54) = "2"
        InvCCIndex(55) = "3"
        InvCCIndex(56) = "4"
        InvCCIndex(57) = "5"
        InvCCIndex(58) = "6"
        InvCCIndex(59) = "7"
        InvCCIndex(60) = "8"
        InvCCIndex(61) = "9"
        InvCCIndex(62) = "@"
        InvCCIndex(63) = "#"
        InvCCIndex(64) = "$"
        InvCCIndex(65) = "%"
        InvCCIndex(66) = "^"
        InvCCIndex(67) = "&"
        InvCCIndex(68) = "*"
        InvCCIndex(69) = "("
        InvCCIndex(70) = ")"
        InvCCIndex(71) = "_"
        InvCCIndex(72) = "+"
        InvCCIndex(73) = "-"
        InvCCIndex(74) = "="
        InvCCIndex(75) = "{"
        InvCCIndex(76) = "}"
        InvCCIndex(77) = "["
        InvCCIndex(78) = "]"
        InvCCIndex(79) = "\"
        InvCCIndex(80) = "|"
        InvCCIndex(81) = ","
        InvCCIndex(82) = "."
        InvCCIndex(83) = "/"
        InvCCIndex(84) = ":"
        InvCCIndex(85) = "~"
        InvCCIndex(86) = "`"
        InvCCIndex(87) = "!"
        InvCCIndex(88) = "<"
        InvCCIndex(89) = ">"
        InvCCIndex(90) = ";"

        ' Scans the table linearly, and the first match wins.
        For m = 0 To 90
            If indexInvCC.Trim = InvCCIndex(m) Then
                Idx = m
                Exit For
            End If
        Next m


        Return Idx

    End Function
    ''' <summary>
    ''' Computes one EOQ-mode figure per group A to E from the SiteLocation table and writes it to
    ''' the five Cumm boxes. The first pass must finish before the second, because its default
    ''' quantities feed the second pass's transport fallback and the final ROP formula.
    ''' </summary>
    Private Sub Ordering_Cost()
        Dim SiteLocationTableAdapterClass As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim sitelocdatatable As New Database1DataSet.SiteLocationDataTable()
        Dim sitelocrow As Database1DataSet.SiteLocationRow
        Dim SiteCategoryValue As Integer
        Dim Order(5) As Double
        Dim Trans(5) As Double
        Dim Qty(5) As Decimal
        Dim ordqty(5) As Double
        Dim Rop(5) As Double
        Dim uSageSitename(5) As String
        Dim UsageName As Integer
        ' Loads every SiteLocation row into a local table, and both passes scan all of it.
        SiteLocationTableAdapterClass.Fill(sitelocdatatable)

        ' In pass one, the defaults row supplies Qty from AddSiteName1–5 and ordqty from
        ' Quantity1–5, each falling back to 1 when the text is not numeric. If several rows match,
        ' the last one wins; if none match, both arrays stay at 0.
        For Each sitelocrow In sitelocdatatable.Rows

            SiteCategoryValue = ReadSiteCategory(sitelocrow.SiteCategories, "SiteCategories")

            ' The row must have category 1 and a NewSiteName containing "DEFAULTS".
            ' String.Contains compares ordinally, so the match is case-sensitive.
            If sitelocrow.SiteCategories = 1 And sitelocrow.NewSiteName.Contains("DEFAULTS") Then
                If IsNumeric(sitelocrow.AddSiteName1) Then
                    Qty(1) = CDec(sitelocrow.AddSiteName1)
                Else
                    Qty(1) = 1
                End If
                If IsNumeric(sitelocrow.AddSiteName2) Then
                    Qty(2) = CDec(sitelocrow.AddSiteName2)
                Else
                    Qty(2) = 1
                End If
                If IsNumeric(sitelocrow.AddSiteName3) Then
                    Qty(3) = CDec(sitelocrow.AddSiteName3)
                Else
                    Qty(3) = 1
                End If
                If IsNumeric(sitelocrow.AddSiteName4) Then
                    Qty(4) = CDec(sitelocrow.AddSiteName4)
                Else
                    Qty(4) = 1
                End If
                If IsNumeric(sitelocrow.AddSiteName5) Then
                    Qty(5) = CDec(sitelocrow.AddSiteName5)
                Else
                    Qty(5) = 1
                End If

                If IsNumeric(sitelocrow.Quantity1) Then
                    ordqty(1) = CDec(sitelocrow.Quantity1)
                Else
                    ordqty(1) = 1
                End If
                If IsNumeric(sitelocrow.Quantity2) Then
                    ordqty(2) = CDec(sitelocrow.Quantity2)
                Else
                    ordqty(2) = 1
                End If
                If IsNumeric(sitelocrow.Quantity3) Then
                    ordqty(3) = CDec(sitelocrow.Quantity3)
                Else
                    ordqty(3) = 1
                End If
                If IsNumeric(sitelocrow.Quantity4) Then
                    ordqty(4) = CDec(sitelocrow.Quantity4)
                Else
                    ordqty(4) = 1
                End If
                If IsNumeric(sitelocrow.Quantity5) Then
                    ordqty(5) = CDec(sitelocrow.Quantity5)
                Else
                    ordqty(5) = 1
                End If
            End If
        Next

        ' Pass two reads category 27 rows for usage values and category 32 or 33 rows for order
        ' and transport totals. The 27 test uses the raw SiteCategories field, while the 32/33
        ' test uses the value returned by ReadSiteCategory.
        For Each sitelocrow In sitelocdatatable.Rows

            SiteCategoryValue = ReadSiteCategory(sitelocrow.SiteCategories, "SiteCategories")
            ' The caption is set once for each matching row, so the last category 27 row decides
            ' gbxMultiPeriodAdjustment.Text.
            If sitelocrow.SiteCategories = 27 Then ' EOQ/ROP Variables
                ' For each group, SiteName is preferred and NewSiteName is the fallback. An empty
                ' or "0" entry counts as missing, and a group with neither keeps its earlier usage
                ' text. The non-short-circuit And still evaluates the "0" comparison when the name
                ' is Nothing, and that comparison does not throw.
                If Not String.IsNullOrEmpty(sitelocrow.SiteName1) And sitelocrow.SiteName1 <> "0" Then
                    uSageSitename(1) = sitelocrow.SiteName1
                    UsageName = 1
                ElseIf Not String.IsNullOrEmpty(sitelocrow.NewSiteName1) And sitelocrow.NewSiteName1 <> "0" Then
                    uSageSitename(1) = sitelocrow.NewSiteName1
                    UsageName = 2
                Else
                End If
                If Not String.IsNullOrEmpty(sitelocrow.SiteName2) And sitelocrow.SiteName2 <> "0" Then
                    uSageSitename(2) = sitelocrow.SiteName2
                    UsageName = 1
                ElseIf Not String.IsNullOrEmpty(sitelocrow.NewSiteName2) And sitelocrow.NewSiteName2 <> "0" Then
                    uSageSitename(2) = sitelocrow.NewSiteName2
                    UsageName = 2
                Else
                End If
                If Not String.IsNullOrEmpty(sitelocrow.SiteName3) And sitelocrow.SiteName3 <> "0" Then
                    uSageSitename(3) = sitelocrow.SiteName3
                    UsageName = 1
                ElseIf Not String.IsNullOrEmpty(sitelocrow.NewSiteName3) And sitelocrow.NewSiteName3 <> "0" Then
                    uSageSitename(3) = sitelocrow.NewSiteName3
                    UsageName = 2
                Else
                End If
                If Not String.IsNullOrEmpty(sitelocrow.SiteName4) And sitelocrow.SiteName4 <> "0" Then
                    uSageSitename(4) = sitelocrow.SiteName4
                    UsageName = 1
                ElseIf Not String.IsNullOrEmpty(sitelocrow.NewSiteName4) And sitelocrow.NewSiteName4 <> "0" Then
                    uSageSitename(4) = sitelocrow.NewSiteName4
                    UsageName = 2
                Else
                End If
                If Not String.IsNullOrEmpty(sitelocrow.SiteName5) And sitelocrow.SiteName5 <> "0" Then
                    uSageSitename(5) = sitelocrow.SiteName5
                    UsageName = 1
                ElseIf Not String.IsNullOrEmpty(sitelocrow.NewSiteName5) And sitelocrow.NewSiteName5 <> "0" Then
                    uSageSitename(5) = sitelocrow.NewSiteName5
                    UsageName = 2
                Else
                End If
                ' UsageName reflects only the last group that found a value: 1 for SiteName, 2 for
                ' NewSiteName. It starts at 0, so when no group has a value the caption reads
                ' simulation.
                If UsageName = 1 Then
                    gbxMultiPeriodAdjustment.Text = "EOQ - Order Cost Analysis - Optimization Transportation Cost"
                Else
                    gbxMultiPeriodAdjustment.Text = "EOQ - Order Cost Analysis - Simulation Transportation Cost"
                End If

            End If


            ' Only blank quantities are skipped. Any other text is converted to a number by the
            ' addition itself, so non-numeric text raises InvalidCastException.
            If SiteCategoryValue = 32 Or SiteCategoryValue = 33 Then
                If Not String.IsNullOrWhiteSpace(sitelocrow.Quantity1) Then
                    Order(1) = Order(1) + sitelocrow.Quantity1
                End If
                If Not String.IsNullOrWhiteSpace(sitelocrow.Quantity2) Then
                    Order(2) = Order(2) + sitelocrow.Quantity2
                End If
                If Not String.IsNullOrWhiteSpace(sitelocrow.Quantity3) Then
                    Order(3) = Order(3) + sitelocrow.Quantity3
                End If
                If Not String.IsNullOrWhiteSpace(sitelocrow.Quantity4) Then
                    Order(4) = Order(4) + sitelocrow.Quantity4
                End If
                If Not String.IsNullOrWhiteSpace(sitelocrow.Quantity5) Then
                    Order(5) = Order(5) + sitelocrow.Quantity5
                End If
                ' A positive Trans value is added as given. Zero or a negative value falls back to
                ' Quantity times that group's default Qty when Quantity is numeric. A blank or
                ' non-numeric Trans adds nothing, while Order still counts the quantity.
                If Not String.IsNullOrWhiteSpace(sitelocrow.Trans1) And IsNumeric(sitelocrow.Trans1) Then
                    If CDbl(sitelocrow.Trans1) > 0 Then
                        Trans(1) = Trans(1) + CDbl(sitelocrow.Trans1)
                    ElseIf IsNumeric(sitelocrow.Quantity1) Then
                        Trans(1) = Trans(1) + CDbl(sitelocrow.Quantity1) * CDbl(Qty(1))
                    End If
                End If
                If Not String.IsNullOrWhiteSpace(sitelocrow.Trans2) And IsNumeric(sitelocrow.Trans2) Then
                    If CDbl(sitelocrow.Trans2) > 0 Then
                        Trans(2) = Trans(2) + CDbl(sitelocrow.Trans2)
                    ElseIf IsNumeric(sitelocrow.Quantity2) Then
                        Trans(2) = Trans(2) + CDbl(sitelocrow.Quantity2) * CDbl(Qty(2))
                    End If
                End If
                If Not String.IsNullOrWhiteSpace(sitelocrow.Trans3) And IsNumeric(sitelocrow.Trans3) Then
                    If CDbl(sitelocrow.Trans3) > 0 Then
                        Trans(3) = Trans(3) + CDbl(sitelocrow.Trans3)
                    ElseIf IsNumeric(sitelocrow.Quantity3) Then
                        Trans(3) = Trans(3) + CDbl(sitelocrow.Quantity3) * CDbl(Qty(3))
                    End If
                End If
                If Not String.IsNullOrWhiteSpace(sitelocrow.Trans4) And IsNumeric(sitelocrow.Trans4) Then
                    If CDbl(sitelocrow.Trans4) > 0 Then
                        Trans(4) = Trans(4) + CDbl(sitelocrow.Trans4)
                    ElseIf IsNumeric(sitelocrow.Quantity4) Then
                        Trans(4) = Trans(4) + CDbl(sitelocrow.Quantity4) * CDbl(Qty(4))
                    End If
                End If
                If Not String.IsNullOrWhiteSpace(sitelocrow.Trans5) And IsNumeric(sitelocrow.Trans5) Then
                    If CDbl(sitelocrow.Trans5) > 0 Then
                        Trans(5) = Trans(5) + CDbl(sitelocrow.Trans5)
                    ElseIf IsNumeric(sitelocrow.Quantity5) Then
                        Trans(5) = Trans(5) + CDbl(sitelocrow.Quantity5) * CDbl(Qty(5))
                    End If
                End If
            End If
        Next sitelocrow

        ' ROP for each group is the transport total times the default order quantity, divided by
        ' the order total. A zero or negative order total sets it to 1 instead of dividing.
        ' Example: Trans 500, ordqty 10 and Order 100 give 50.
        If Order(1) > 0 Then
            Rop(1) = ((Trans(1) * ordqty(1)) / Order(1))
        Else
            Rop(1) = 1
        End If
        If Order(2) > 0 Then
            Rop(2) = ((Trans(2) * ordqty(2)) / Order(2))
        Else
            Rop(2) = 1
        End If
        If Order(3) > 0 Then
            Rop(3) = ((Trans(3) * ordqty(3)) / Order(3))
        Else
            Rop(3) = 1
        End If
        If Order(4) > 0 Then
            Rop(4) = ((Trans(4) * ordqty(4)) / Order(4))
        Else
            Rop(4) = 1
        End If
        If Order(5) > 0 Then
            Rop(5) = ((Trans(5) * ordqty(5)) / Order(5))
        Else
            Rop(5) = 1
        End If

        ' Each Cumm box shows that group's usage value divided by its ROP; for example, usage
        ' "1000" over ROP 50 shows "20". The "###,###.#" format adds thousands separators and
        ' keeps at most one decimal, and the usage text must be numeric for CDbl.
        txtCummDemandAdjustmentA.Text = (CDbl(uSageSitename(1)) / Rop(1)).ToString("###,###.#")
        txtCummDemandAdjustmentB.Text = (CDbl(uSageSitename(2)) / Rop(2)).ToString("###,###.#")
        txtCummDemandAdjustmentC.Text = (CDbl(uSageSitename(3)) / Rop(3)).ToString("###,###.#")
        txtCummDemandAdjustmentD.Text = (CDbl(uSageSitename(4)) / Rop(4)).ToString("###,###.#")
        txtCummDemandAdjustmentE.Text = (CDbl(uSageSitename(5)) / Rop(5)).ToString("###,###.#")
    End Sub

End Class
