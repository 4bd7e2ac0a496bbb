' Colours and fills the four delivery-time pie charts on the SiteList control: two for the
' optimized solution and two for the simulated one. ServicePieChart first picks slice colours from
' MapPalette and ChartType. It then turns the two distance labels into whole numbers, falling back
' to ModeSpeed(4), and reads four shares per side from labels on frmMainForm. Type decides whether
' the shares go to the upper charts through PieChart or to the service-level charts through
' PieChartService, and which captions and panels show. A chart whose four percentage labels are
' all zero or blank is greyed to Silver, and all four charts are redrawn at the end.
#Region "Imports"
Imports System.Runtime.InteropServices
Imports System.Data.SqlServerCe
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
#End Region
Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl
#Region "Charting Methods"
    ''Pie Chart Type: Type of pit chart, Eg, Facility, transOut, transIn
    ''ServicedPoints, Facility Served by DC, Customer Served by Facility...etc
    Private Sub ServicePieChart(ByVal Type As String, ByVal ChartType As String)
        ' MapPalette 0 or 1 selects the light palette, and any other value takes the slate-blue
        ' palette below. Within each palette, ChartType sets the order of the four slice colours
        ' on OptChart and SimChart, and a string other than "Facility" or "Trans In" takes the
        ' last arm. Points(0) to Points(3) must already exist in each series, because colours are
        ' set before any share is passed to PieChart or PieChartService.
        If MapPalette = 0 Or MapPalette = 1 Then
            If ChartType = "Facility" Then
                OptChart.Series(0).Points(0).Color = Color.LightGreen
                OptChart.Series(0).Points(1).Color = Color.LightSteelBlue
                OptChart.Series(0).Points(2).Color = Color.LemonChiffon
                OptChart.Series(0).Points(3).Color = Color.CornflowerBlue
                SimChart.Series(0).Points(0).Color = Color.LightGreen
                SimChart.Series(0).Points(1).Color = Color.LightSteelBlue
                SimChart.Series(0).Points(2).Color = Color.LemonChiffon
                SimChart.Series(0).Points(3).Color = Color.CornflowerBlue
            ElseIf ChartType = "Trans In" Then
                OptChart.Series(0).Points(0).Color = Color.CornflowerBlue
                OptChart.Series(0).Points(1).Color = Color.LightGreen
                OptChart.Series(0).Points(2).Color = Color.LemonChiffon
                OptChart.Series(0).Points(3).Color = Color.LightSteelBlue
                SimChart.Series(0).Points(0).Color = Color.CornflowerBlue
                SimChart.Series(0).Points(1).Color = Color.LightGreen
                SimChart.Series(0).Points(2).Color = Color.LemonChiffon
                SimChart.Series(0).Points(3).Color = Color.LightSteelBlue
            Else
                OptChart.Series(0).Points(0).Color = Color.LightGreen
                OptChart.Series(0).Points(1).Color = Color.CornflowerBlue
                OptChart.Series(0).Points(2).Color = Color.LemonChiffon
                OptChart.Series(0).Points(3).Color = Color.LightSteelBlue
                SimChart.Series(0).Points(0).Color = Color.LightGreen
                SimChart.Series(0).Points(1).Color = Color.CornflowerBlue
                SimChart.Series(0).Points(2).Color = Color.LemonChiffon
                SimChart.Series(0).Points(3).Color = Color.LightSteelBlue
            End If
            ' The service charts get one fixed colour set per palette whatever ChartType is. In
            ' the light palette their fourth slice is LightCoral.
            OptChartService.Series(0).Points(0).Color = Color.LightGreen
            OptChartService.Series(0).Points(1).Color = Color.CornflowerBlue
            OptChartService.Series(0).Points(2).Color = Color.LemonChiffon
            OptChartService.Series(0).Points(3).Color = Color.LightCoral
            SimChartService.Series(0).Points(0).Color = Color.LightGreen
            SimChartService.Series(0).Points(1).Color = Color.CornflowerBlue
            SimChartService.Series(0).Points(2).Color = Color.LemonChiffon
            SimChartService.Series(0).Points(3).Color = Color.LightCoral
        Else
            ' In the slate palette the "Facility" arm and the fallback arm assign the same four
            ' colours, so only "Trans In" changes the order here.
            If ChartType = "Facility" Then
                OptChart.Series(0).Points(0).Color = Color.LightSteelBlue
                OptChart.Series(0).Points(1).Color = Color.CornflowerBlue
                OptChart.Series(0).Points(2).Color = Color.LightSlateGray
                OptChart.Series(0).Points(3).Color = Color.DarkSlateBlue
                SimChart.Series(0).Points(0).Color = Color.LightSteelBlue
                SimChart.Series(0).Points(1).Color = Color.CornflowerBlue
                SimChart.Series(0).Points(2).Color = Color.LightSlateGray
                SimChart.Series(0).Points(3).Color = Color.DarkSlateBlue
            ElseIf ChartType = "Trans In" Then
                OptChart.Series(0).Points(0).Color = Color.DarkSlateBlue
                OptChart.Series(0).Points(1).Color = Color.LightSlateGray
                OptChart.Series(0).Points(2).Color = Color.CornflowerBlue
                OptChart.Series(0).Points(3).Color = Color.LightSteelBlue
                SimChart.Series(0).Points(0).Color = Color.DarkSlateBlue
                SimChart.Series(0).Points(1).Color = Color.LightSlateGray
                SimChart.Series(0).Points(2).Color = Color.CornflowerBlue
                SimChart.Series(0).Points(3).Color = Color.LightSteelBlue
            Else
                OptChart.Series(0).Points(0).Color = Color.LightSteelBlue
                OptChart.Series(0).Points(1).Color = Color.CornflowerBlue
                OptChart.Series(0).Points(2).Color = Color.LightSlateGray
                OptChart.Series(0).Points(3).Color = Color.DarkSlateBlue
                SimChart.Series(0).Points(0).Color = Color.LightSteelBlue
                SimChart.Series(0).Points(1).Color = Color.CornflowerBlue
                SimChart.Series(0).Points(2).Color = Color.LightSlateGray
                SimChart.Series(0).Points(3).Color = Color.DarkSlateBlue
            End If
            ' The slate colours for the service charts follow the same order as the Facility arm
            ' above.
            OptChartService.Series(0).Points(0).Color = Color.LightSteelBlue
            OptChartService.Series(0).Points(1).Color = Color.CornflowerBlue
            OptChartService.Series(0).Points(2).Color = Color.LightSlateGray
            OptChartService.Series(0).Points(3).Color = Color.DarkSlateBlue
            SimChartService.Series(0).Points(0).Color = Color.LightSteelBlue
            SimChartService.Series(0).Points(1).Color = Color.CornflowerBlue
            SimChartService.Series(0).Points(2).Color = Color.LightSlateGray
            SimChartService.Series(0).Points(3).Color = Color.DarkSlateBlue
        End If
        'It is to find that how many kilometer radius with the demand is served
        'here it is o convert the value from 'km' to number(value)
        Dim strOptsolutionDeliveryTime As String
        ' Keeps its default 0 when Label130 is empty, because none of the branches below runs;
        ' that 0 then appears in Label30 or lblOptTransOutb.
        Dim OptsolutionDeliveryTime As Integer
        If Label130.Text.Length > 0 Then
            ' The "mi" test runs first, so a kilometre value reaches the "km" arm only because its
            ' text holds no "mi". Remove(IndexOf(unit)) keeps just the text before the unit, and
            ' CInt must be able to read that text as a number.
            If Label130.Text.Contains("mi") Then
                ' Only values from 1 to 99998 are kept. For example, "250mi" gives 250, while
                ' "0mi" or "120000mi" fall back to ModeSpeed(4). The cut is repeated for the
                ' assignment, where the string is converted implicitly to Integer.
                If CInt(Label130.Text.Remove(Label130.Text.IndexOf("mi"))) > 0 And CInt(Label130.Text.Remove(Label130.Text.IndexOf("mi"))) < 99999 Then
                    strOptsolutionDeliveryTime = Label130.Text.Remove(Label130.Text.IndexOf("mi"))
                    OptsolutionDeliveryTime = strOptsolutionDeliveryTime
                Else
                    ' ModeSpeed(4) is the fallback for every out-of-range or unitless distance on
                    ' both sides.
                    OptsolutionDeliveryTime = ModeSpeed(4)
                End If
            ElseIf Label130.Text.Contains("km") Then
                If CInt(Label130.Text.Remove(Label130.Text.IndexOf("km"))) > 0 And CInt(Label130.Text.Remove(Label130.Text.IndexOf("km"))) < 99999 Then
                    strOptsolutionDeliveryTime = Label130.Text.Remove(Label130.Text.IndexOf("km"))
                    OptsolutionDeliveryTime = strOptsolutionDeliveryTime
                Else
                    OptsolutionDeliveryTime = ModeSpeed(4)
                End If
            Else
                ' Text with neither unit, such as a bare number, also falls back to ModeSpeed(4).
                OptsolutionDeliveryTime = ModeSpeed(4)
            End If
        End If
        Dim strSimsolutionDeliveryTime As String
        ' Same parsing for the simulated side, read from Label124; this value also stays 0 when
        ' Label124 is empty.
        Dim SimsolutionDeliveryTime As Integer
        If Label124.Text.Length > 0 Then
            If Label124.Text.Contains("mi") Then
                If CInt(Label124.Text.Remove(Label124.Text.IndexOf("mi"))) > 0 And CInt(Label124.Text.Remove(Label124.Text.IndexOf("mi"))) < 99999 Then
                    strSimsolutionDeliveryTime = Label124.Text.Remove(Label124.Text.IndexOf("mi"))
                    SimsolutionDeliveryTime = strSimsolutionDeliveryTime
                Else
                    SimsolutionDeliveryTime = ModeSpeed(4)
                End If
            ElseIf Label124.Text.Contains("km") Then
                If CInt(Label124.Text.Remove(Label124.Text.IndexOf("km"))) > 0 And CInt(Label124.Text.Remove(Label124.Text.IndexOf("km"))) < 99999 Then
                    strSimsolutionDeliveryTime = Label124.Text.Remove(Label124.Text.IndexOf("km"))
                    SimsolutionDeliveryTime = strSimsolutionDeliveryTime
                Else
                    SimsolutionDeliveryTime = ModeSpeed(4)
                End If
            Else
                SimsolutionDeliveryTime = ModeSpeed(4)
            End If
        End If
#Region "Service value"
        Dim strOptSrv0 As String
        ' A share is read by dropping the leading characters of the label's ToString result. For
        ' a Label, ToString puts the type name and ", Text: " in front of the text, so the cut
        ' depends on that exact prefix and moves if the control type changes.
        strOptSrv0 = frmMainForm.lblOptSvc0.ToString
        ' A label whose ToString is no longer than the prefix has no text after it, so its share
        ' becomes 0. Index 0 holds the "< 1 day" share and index 3 the "> 3 days" share, matching
        ' the captions passed to the chart calls below.
        If strOptSrv0.Length > 34 Then
            strOptSrv0 = strOptSrv0.Substring(34)
            OptPieChartSrv(0) = strOptSrv0
        Else
            OptPieChartSrv(0) = 0
        End If
        Dim strOptSrv1 As String
        strOptSrv1 = frmMainForm.lblOptSvc1.ToString
        If strOptSrv1.Length > 34 Then
            strOptSrv1 = strOptSrv1.Substring(34)
            OptPieChartSrv(1) = strOptSrv1
        Else
            OptPieChartSrv(1) = 0
        End If
        Dim strOptSrv2 As String
        strOptSrv2 = frmMainForm.lblOptSvc2.ToString
        If strOptSrv2.Length > 34 Then
            strOptSrv2 = strOptSrv2.Substring(34)
            OptPieChartSrv(2) = strOptSrv2
        Else
            OptPieChartSrv(2) = 0
        End If
        Dim strOptSrv3 As String
        strOptSrv3 = frmMainForm.lblOptSvc3.ToString
        If strOptSrv3.Length > 34 Then
            strOptSrv3 = strOptSrv3.Substring(34)
            OptPieChartSrv(3) = strOptSrv3
        Else
            OptPieChartSrv(3) = 0
        End If
#End Region
        ' A Type of "Top" sends the optimized shares to the upper labels and to OptChart through
        ' PieChart, and hides both service-level panels. Any other value sends them to the
        ' service-level labels and to OptChartService through PieChartService, and shows the
        ' panels.
        If Type = "Top" Then
            Label55.Text = "Optimum Solution Delivery Time"
            ' Example: with Label130 reading "250km", the text becomes "... 250 " followed by
            ' dotMiKm and "/'day'".
            Label30.Text = "... " & OptsolutionDeliveryTime.ToString + " " & dotMiKm & "/'day'"
            pnlSimulationServiceLevel.Visible = False
            pnlOptimizationServiceLevel.Visible = False

            ' Each share is shown with a percent sign, so a share of 40 reads "40%". The total
            ' label is fixed at "100%" rather than summed from the shares.
            lblOptWhs.Text = OptPieChartSrv(0) & "%"
            lblOptInv.Text = OptPieChartSrv(1) & "%"
            lblOptPrdt.Text = OptPieChartSrv(2) & "%"
            lblOptTrans.Text = OptPieChartSrv(3) & "%"
            lblOptSolutionCost.Text = "100%"
            ' Label55 was set to a text containing this phrase just above, so in this branch the
            ' fourth OptChart slice always becomes LightCoral, replacing the palette colour chosen
            ' earlier.
            If Label55.Text.Contains("Solution Delivery Time") Then
                OptChart.Series(0).Points(3).Color = Color.LightCoral
            End If
            ' Slice order follows share indexes 0 to 3 and the four delivery-time captions in the
            ' same order.
            PieChart("Opt", OptPieChartSrv(0), OptPieChartSrv(1), OptPieChartSrv(2), OptPieChartSrv(3), "< 1 day", "1-2 days", "2-3 days", "> 3 days")
            ' And binds tighter than Or, so each line is one test: the label is not "0", not blank
            ' and not "0%". If any of the four lines passes, the colours stay. If all fail, for
            ' example when every label reads "0%", every slice turns Silver. Because this runs
            ' after PieChart, the Silver replaces whatever colours the slices had.
            If lblOptWhs.Text <> "0" And lblOptWhs.Text.Trim <> "" And lblOptWhs.Text <> "0%" Or _
        lblOptInv.Text <> "0" And lblOptInv.Text.Trim <> "" And lblOptInv.Text <> "0%" Or _
        lblOptPrdt.Text <> "0" And lblOptPrdt.Text.Trim <> "" And lblOptPrdt.Text <> "0%" Or _
        lblOptTrans.Text <> "0" And lblOptTrans.Text.Trim <> "" And lblOptTrans.Text <> "0%" Then

            Else
                OptChart.Series(0).Points(0).Color = Color.Silver
                OptChart.Series(0).Points(1).Color = Color.Silver
                OptChart.Series(0).Points(2).Color = Color.Silver
                OptChart.Series(0).Points(3).Color = Color.Silver
            End If
            ' This branch does not rewrite the service-level labels, so the test reads whatever
            ' text they still hold from an earlier call or from their initial state.
            If lblOptSvcLvl1.Text <> "0" And lblOptSvcLvl1.Text.Trim <> "" And lblOptSvcLvl1.Text <> "0%" Or _
               lblOptSvcLvl2.Text <> "0" And lblOptSvcLvl2.Text.Trim <> "" And lblOptSvcLvl2.Text <> "0%" Or _
               lblOptSvcLvl3.Text <> "0" And lblOptSvcLvl3.Text.Trim <> "" And lblOptSvcLvl3.Text <> "0%" Or _
               lblOptSvclvl4.Text <> "0" And lblOptSvclvl4.Text.Trim <> "" And lblOptSvclvl4.Text <> "0%" Then

            Else
                OptChartService.Series(0).Points(0).Color = Color.Silver
                OptChartService.Series(0).Points(1).Color = Color.Silver
                OptChartService.Series(0).Points(2).Color = Color.Silver
                OptChartService.Series(0).Points(3).Color = Color.Silver
            End If
        Else
            ' Cost captions replace the delivery-time ones in this branch, and the distance text
            ' moves to lblOptTransOutb.
            Label55.Text = "Optimum Solution Cost"
            Label30.Text = "Total Cost"
            pnlSimulationServiceLevel.Visible = True
            pnlOptimizationServiceLevel.Visible = True
            lblOptTransOutb.Visible = True
            ' Built the same way as Label30 in the Top branch, from the parsed Label130 value and
            ' dotMiKm.
            lblOptTransOutb.Text = "... " & OptsolutionDeliveryTime.ToString + " " & dotMiKm & "/'day'"
            lblOptSvcLvl1.Text = OptPieChartSrv(0) & "%"
            lblOptSvcLvl2.Text = OptPieChartSrv(1) & "%"
            lblOptSvcLvl3.Text = OptPieChartSrv(2) & "%"
            lblOptSvclvl4.Text = OptPieChartSrv(3) & "%"
            lblOptSvcLvl0.Text = "100%"
            ' Same share order and captions as the PieChart call, but drawn on the service-level
            ' chart.
            PieChartService("Opt", OptPieChartSrv(0), OptPieChartSrv(1), OptPieChartSrv(2), OptPieChartSrv(3), "< 1 day", "1-2 days", "2-3 days", "> 3 days")

            ' Here the upper labels are the ones left unwritten, so OptChart is greyed or kept
            ' according to the text they held before this call.
            If lblOptWhs.Text <> "0" And lblOptWhs.Text.Trim <> "" And lblOptWhs.Text <> "0%" Or _
         lblOptInv.Text <> "0" And lblOptInv.Text.Trim <> "" And lblOptInv.Text <> "0%" Or _
         lblOptPrdt.Text <> "0" And lblOptPrdt.Text.Trim <> "" And lblOptPrdt.Text <> "0%" Or _
         lblOptTrans.Text <> "0" And lblOptTrans.Text.Trim <> "" And lblOptTrans.Text <> "0%" Then

            Else
                OptChart.Series(0).Points(0).Color = Color.Silver
                OptChart.Series(0).Points(1).Color = Color.Silver
                OptChart.Series(0).Points(2).Color = Color.Silver
                OptChart.Series(0).Points(3).Color = Color.Silver
            End If
            If lblOptSvcLvl1.Text <> "0" And lblOptSvcLvl1.Text.Trim <> "" And lblOptSvcLvl1.Text <> "0%" Or _
               lblOptSvcLvl2.Text <> "0" And lblOptSvcLvl2.Text.Trim <> "" And lblOptSvcLvl2.Text <> "0%" Or _
               lblOptSvcLvl3.Text <> "0" And lblOptSvcLvl3.Text.Trim <> "" And lblOptSvcLvl3.Text <> "0%" Or _
               lblOptSvclvl4.Text <> "0" And lblOptSvclvl4.Text.Trim <> "" And lblOptSvclvl4.Text <> "0%" Then

            Else
                OptChartService.Series(0).Points(0).Color = Color.Silver
                OptChartService.Series(0).Points(1).Color = Color.Silver
                OptChartService.Series(0).Points(2).Color = Color.Silver
                OptChartService.Series(0).Points(3).Color = Color.Silver
            End If
        End If
#Region "Service value"
        Dim strSimSrv0 As String
        ' Same prefix cut as on the optimized side. Simulated shares fill SimPieChartSrv in
        ' the same order, from "< 1 day" to "> 3 days".
        strSimSrv0 = frmMainForm.lblSimSvc0.ToString
        ' On the simulated side, too, a label with nothing after the prefix gives a 0 share.
        If strSimSrv0.Length > 34 Then
            strSimSrv0 = strSimSrv0.Substring(34)
            SimPieChartSrv(0) = strSimSrv0
        Else
            SimPieChartSrv(0) = 0
        End If
        Dim strSimSrv1 As String
        strSimSrv1 = frmMainForm.lblSimSvc1.ToString
        If strSimSrv1.Length > 34 Then
            strSimSrv1 = strSimSrv1.Substring(34)
            SimPieChartSrv(1) = strSimSrv1
        Else
            SimPieChartSrv(1) = 0
        End If
        Dim strSimSrv2 As String
        strSimSrv2 = frmMainForm.lblSimSvc2.ToString
        If strSimSrv2.Length > 34 Then
            strSimSrv2 = strSimSrv2.Substring(34)
            SimPieChartSrv(2) = strSimSrv2
        Else
            SimPieChartSrv(2) = 0
        End If
        Dim strSimSrv3 As String
        strSimSrv3 = frmMainForm.lblSimSvc3.ToString
        If strSimSrv3.Length > 34 Then
            strSimSrv3 = strSimSrv3.Substring(34)
            SimPieChartSrv(3) = strSimSrv3
        Else
            SimPieChartSrv(3) = 0
        End If
#End Region
        ' Tests the same Type value as the optimized side, so both sides always end up in the same
        ' pair of charts.
        If Type = "Top" Then
            Label56.Text = "Simulation Solution Delivery Time"
            ' Example: Label124 reading "80mi" gives "... 80 " followed by dotMiKm and "/'day'".
            Label40.Text = "... " & SimsolutionDeliveryTime.ToString + " " & dotMiKm & "/'day'"
            pnlSimulationServiceLevel.Visible = False
            pnlOptimizationServiceLevel.Visible = False
            lblSimWhs.Text = SimPieChartSrv(0) & "%"
            lblSimInv.Text = SimPieChartSrv(1) & "%"
            lblSimPrdt.Text = SimPieChartSrv(2) & "%"
            lblSimTrans.Text = SimPieChartSrv(3) & "%"
            lblSimSolutionCost.Text = "100%"
            ' The condition holds right after Label56 is set above, so the fourth SimChart slice
            ' becomes LightCoral in this branch.
            If Label56.Text.Contains("Solution Delivery Time") Then

                SimChart.Series(0).Points(3).Color = Color.LightCoral
            End If
            ' Fills SimChart with the simulated shares in the same slice order as the optimized
            ' chart.
            PieChart("Sim", SimPieChartSrv(0), SimPieChartSrv(1), SimPieChartSrv(2), SimPieChartSrv(3), "< 1 day", "1-2 days", "2-3 days", "> 3 days")
            ' Same all-zero test as on the optimized side. Any non-zero, non-blank simulated label
            ' keeps the colours; otherwise all four SimChart slices turn Silver.
            If lblSimWhs.Text <> "0" And lblSimWhs.Text.Trim <> "" And lblSimWhs.Text <> "0%" Or _
    lblSimInv.Text <> "0" And lblSimInv.Text.Trim <> "" And lblSimInv.Text <> "0%" Or _
    lblSimPrdt.Text <> "0" And lblSimPrdt.Text.Trim <> "" And lblSimPrdt.Text <> "0%" Or _
    lblSimTrans.Text <> "0" And lblSimTrans.Text.Trim <> "" And lblSimTrans.Text <> "0%" Then

            Else
                SimChart.Series(0).Points(0).Color = Color.Silver
                SimChart.Series(0).Points(1).Color = Color.Silver
                SimChart.Series(0).Points(2).Color = Color.Silver
                SimChart.Series(0).Points(3).Color = Color.Silver
            End If
            ' The simulated service-level labels are not rewritten in this branch, so
            ' SimChartService is judged by their earlier text.
            If lblSimSvcLvl1.Text <> "0" And lblSimSvcLvl1.Text.Trim <> "" And lblSimSvcLvl1.Text <> "0%" Or _
        lblSimSvcLvl2.Text <> "0" And lblSimSvcLvl2.Text.Trim <> "" And lblSimSvcLvl2.Text <> "0%" Or _
        lblSimSvcLvl3.Text <> "0" And lblSimSvcLvl3.Text.Trim <> "" And lblSimSvcLvl3.Text <> "0%" Or _
        lblSimSvcLvl4.Text <> "0" And lblSimSvcLvl4.Text.Trim <> "" And lblSimSvcLvl4.Text <> "0%" Then

            Else
                SimChartService.Series(0).Points(0).Color = Color.Silver
                SimChartService.Series(0).Points(1).Color = Color.Silver
                SimChartService.Series(0).Points(2).Color = Color.Silver
                SimChartService.Series(0).Points(3).Color = Color.Silver
            End If
        Else
            ' Cost captions again, with the simulated distance text moved to lblSimTransOutb.
            Label56.Text = "Simulation Solution Cost"
            Label40.Text = "Total Cost"
            pnlSimulationServiceLevel.Visible = True
            pnlOptimizationServiceLevel.Visible = True
            lblSimTransOutb.Visible = True
            lblSimTransOutb.Text = "... " & SimsolutionDeliveryTime.ToString + " " & dotMiKm & "/'day'"
            lblSimSvcLvl1.Text = SimPieChartSrv(0) & "%"
            lblSimSvcLvl2.Text = SimPieChartSrv(1) & "%"
            lblSimSvcLvl3.Text = SimPieChartSrv(2) & "%"
            lblSimSvcLvl4.Text = SimPieChartSrv(3) & "%"
            lblSimSvcLvl0.Text = "100%"
            ' Draws the simulated shares on SimChartService with the same captions as the
            ' optimized service chart.
            PieChartService("Sim", SimPieChartSrv(0), SimPieChartSrv(1), SimPieChartSrv(2), SimPieChartSrv(3), "< 1 day", "1-2 days", "2-3 days", "> 3 days")
            ' The upper simulated labels keep their earlier text in this branch, and SimChart is
            ' greyed or kept according to that text.
            If lblSimWhs.Text <> "0" And lblSimWhs.Text.Trim <> "" And lblSimWhs.Text <> "0%" Or _
    lblSimInv.Text <> "0" And lblSimInv.Text.Trim <> "" And lblSimInv.Text <> "0%" Or _
    lblSimPrdt.Text <> "0" And lblSimPrdt.Text.Trim <> "" And lblSimPrdt.Text <> "0%" Or _
    lblSimTrans.Text <> "0" And lblSimTrans.Text.Trim <> "" And lblSimTrans.Text <> "0%" Then

            Else
                SimChart.Series(0).Points(0).Color = Color.Silver
                SimChart.Series(0).Points(1).Color = Color.Silver
                SimChart.Series(0).Points(2).Color = Color.Silver
                SimChart.Series(0).Points(3).Color = Color.Silver
            End If
            If lblSimSvcLvl1.Text <> "0" And lblSimSvcLvl1.Text.Trim <> "" And lblSimSvcLvl1.Text <> "0%" Or _
        lblSimSvcLvl2.Text <> "0" And lblSimSvcLvl2.Text.Trim <> "" And lblSimSvcLvl2.Text <> "0%" Or _
        lblSimSvcLvl3.Text <> "0" And lblSimSvcLvl3.Text.Trim <> "" And lblSimSvcLvl3.Text <> "0%" Or _
        lblSimSvcLvl4.Text <> "0" And lblSimSvcLvl4.Text.Trim <> "" And lblSimSvcLvl4.Text <> "0%" Then

            Else
                SimChartService.Series(0).Points(0).Color = Color.Silver
                SimChartService.Series(0).Points(1).Color = Color.Silver
                SimChartService.Series(0).Points(2).Color = Color.Silver
                SimChartService.Series(0).Points(3).Color = Color.Silver
            End If
        End If
        ' All four charts are redrawn, including the two this call's Type did not fill, so colour
        ' and Silver changes made on them above also show.
        SimChartService.Refresh()
        OptChartService.Refresh()
        OptChart.Refresh()
        SimChart.Refresh()
    End Sub

#End Region
End Class
