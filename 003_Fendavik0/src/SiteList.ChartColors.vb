' Sets the colours of the four points in the first series of four charts (OptChart, SimChart,
' OptChartService, SimChartService) from a palette setting, a chart-type string and the texts of
' result labels on the control. MapPalette picks the base colours and ChartType picks the point
' order on OptChart and SimChart. Later steps then overwrite earlier ones: first a coral highlight
' on point 3, then silver for any chart whose driving labels all read as zero or blank. The
' solution-cost checks run after both palette branches, so they decide last for OptChart and
' SimChart whatever the palette. Every chart must already hold at least four points, because index
' 3 is assigned unconditionally.
Partial Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' ChartType changes only the order of colours on OptChart and SimChart. "Facility" and "Trans
    ''' In" each have their own order, and any other string, including Nothing, takes the default
    ''' order. The service charts never look at ChartType.
    ''' </summary>
    Private Sub ChartColors(ByVal ChartType As String)
        ' MapPalette 0 and 1 share the pastel set below, and every other value takes the blue and
        ' slate set in the Else branch.
        If MapPalette = 0 Or MapPalette = 1 Then

            If ChartType = "Facility" Then
                ' All three orders in this palette reuse the same four colours and keep
                ' LemonChiffon on point 2, so only the positions of the other three colours
                ' differ.
                OptChart.Series(0).Points(0).Color = Color.LightGreen
                OptChart.Series(0).Points(1).Color = Color.LightSteelBlue
                OptChart.Series(0).Points(2).Color = Color.LemonChiffon
                OptChart.Series(0).Points(3).Color = Color.CornflowerBlue

                ' SimChart mirrors OptChart in every branch, so a change to one order has to be
                ' copied to the other to keep them matching.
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

            ' In this palette the service charts use one fixed order with LightCoral already on
            ' point 3, so the later coral assignment after the service-level test changes nothing
            ' here.
            OptChartService.Series(0).Points(0).Color = Color.LightGreen
            OptChartService.Series(0).Points(1).Color = Color.CornflowerBlue
            OptChartService.Series(0).Points(2).Color = Color.LemonChiffon
            OptChartService.Series(0).Points(3).Color = Color.LightCoral

            SimChartService.Series(0).Points(0).Color = Color.LightGreen
            SimChartService.Series(0).Points(1).Color = Color.CornflowerBlue
            SimChartService.Series(0).Points(2).Color = Color.LemonChiffon
            SimChartService.Series(0).Points(3).Color = Color.LightCoral

            ' The highlight needs both labels to contain the text. VB And does not short-circuit,
            ' so both Contains calls always run. Coral is set before the zero checks, so a chart
            ' with no data still ends up silver.
            If Label55.Text.Contains("Solution Delivery Time") And Label56.Text.Contains("Solution Delivery Time") Then
                OptChart.Series(0).Points(3).Color = Color.LightCoral
                SimChart.Series(0).Points(3).Color = Color.LightCoral
            End If

            ' And binds tighter than Or, so each line is one label test. A label counts as having
            ' data unless its text is exactly "0", exactly "0%", or blank after trimming. Only the
            ' blank test trims, so " 0 " and "0.0" both count as data. One label with data is
            ' enough to keep the colours.
            If lblOptSvcLvl1.Text <> "0" And lblOptSvcLvl1.Text.Trim <> "" And lblOptSvcLvl1.Text <> "0%" Or _
                lblOptSvcLvl2.Text <> "0" And lblOptSvcLvl2.Text.Trim <> "" And lblOptSvcLvl2.Text <> "0%" Or _
                lblOptSvcLvl3.Text <> "0" And lblOptSvcLvl3.Text.Trim <> "" And lblOptSvcLvl3.Text <> "0%" Or _
                lblOptSvclvl4.Text <> "0" And lblOptSvclvl4.Text.Trim <> "" And lblOptSvclvl4.Text <> "0%" Then
                ' This sets coral on the last service point again, and the other three points keep
                ' the palette colours set above.
                OptChartService.Series(0).Points(3).Color = Color.LightCoral
            Else
                ' When all four service labels are empty, the whole optimised service chart turns
                ' grey.
                OptChartService.Series(0).Points(0).Color = Color.Silver
                OptChartService.Series(0).Points(1).Color = Color.Silver
                OptChartService.Series(0).Points(2).Color = Color.Silver
                OptChartService.Series(0).Points(3).Color = Color.Silver
            End If


            ' The Then branch is empty. When any of these four labels has data, the colours chosen
            ' above stay, and only the all-empty case acts.
            If lblOptWhs.Text <> "0" And lblOptWhs.Text.Trim <> "" And lblOptWhs.Text <> "0%" Or _
                lblOptInv.Text <> "0" And lblOptInv.Text.Trim <> "" And lblOptInv.Text <> "0%" Or _
                lblOptPrdt.Text <> "0" And lblOptPrdt.Text.Trim <> "" And lblOptPrdt.Text <> "0%" Or _
                lblOptTrans.Text <> "0" And lblOptTrans.Text.Trim <> "" And lblOptTrans.Text <> "0%" Then
            Else
                ' For example, lblOptWhs "0%", lblOptInv "", lblOptPrdt "0" and lblOptTrans "0"
                ' make every test fail, so all four OptChart points turn silver, replacing the
                ' palette colours and any coral highlight.
                OptChart.Series(0).Points(0).Color = Color.Silver
                OptChart.Series(0).Points(1).Color = Color.Silver
                OptChart.Series(0).Points(2).Color = Color.Silver
                OptChart.Series(0).Points(3).Color = Color.Silver
            End If

            ' This runs the same test on the simulated cost labels, independent of the optimised
            ' result.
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


            ' This runs the same test on the simulated service labels, so each of the four charts
            ' is greyed independently of the others.
            If lblSimSvcLvl1.Text <> "0" And lblSimSvcLvl1.Text.Trim <> "" And lblSimSvcLvl1.Text <> "0%" Or _
                lblSimSvcLvl2.Text <> "0" And lblSimSvcLvl2.Text.Trim <> "" And lblSimSvcLvl2.Text <> "0%" Or _
                lblSimSvcLvl3.Text <> "0" And lblSimSvcLvl3.Text.Trim <> "" And lblSimSvcLvl3.Text <> "0%" Or _
                lblSimSvcLvl4.Text <> "0" And lblSimSvcLvl4.Text.Trim <> "" And lblSimSvcLvl4.Text <> "0%" Then
                SimChartService.Series(0).Points(3).Color = Color.LightCoral
            Else
                SimChartService.Series(0).Points(0).Color = Color.Silver
                SimChartService.Series(0).Points(1).Color = Color.Silver
                SimChartService.Series(0).Points(2).Color = Color.Silver
                SimChartService.Series(0).Points(3).Color = Color.Silver
            End If
        Else
            ' In this palette, Facility and the default order are identical, and "Trans In" is
            ' exactly their reverse.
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

            ' Here the service charts start with DarkSlateBlue on point 3, so the service-level
            ' test below is what turns that point coral.
            OptChartService.Series(0).Points(0).Color = Color.LightSteelBlue
            OptChartService.Series(0).Points(1).Color = Color.CornflowerBlue
            OptChartService.Series(0).Points(2).Color = Color.LightSlateGray
            OptChartService.Series(0).Points(3).Color = Color.DarkSlateBlue

            SimChartService.Series(0).Points(0).Color = Color.LightSteelBlue
            SimChartService.Series(0).Points(1).Color = Color.CornflowerBlue
            SimChartService.Series(0).Points(2).Color = Color.LightSlateGray
            SimChartService.Series(0).Points(3).Color = Color.DarkSlateBlue

            ' This uses the same two-label condition as the pastel branch and also runs before the
            ' silver checks, which can override it.
            If Label55.Text.Contains("Solution Delivery Time") And Label56.Text.Contains("Solution Delivery Time") Then
                OptChart.Series(0).Points(3).Color = Color.LightCoral
                SimChart.Series(0).Points(3).Color = Color.LightCoral
            End If


            ' The service charts are tested before the cost charts in this branch, which gives the
            ' same result because each block writes to a different chart.
            If lblOptSvcLvl1.Text <> "0" And lblOptSvcLvl1.Text.Trim <> "" And lblOptSvcLvl1.Text <> "0%" Or _
                lblOptSvcLvl2.Text <> "0" And lblOptSvcLvl2.Text.Trim <> "" And lblOptSvcLvl2.Text <> "0%" Or _
                lblOptSvcLvl3.Text <> "0" And lblOptSvcLvl3.Text.Trim <> "" And lblOptSvcLvl3.Text <> "0%" Or _
                lblOptSvclvl4.Text <> "0" And lblOptSvclvl4.Text.Trim <> "" And lblOptSvclvl4.Text <> "0%" Then
                ' This replaces DarkSlateBlue on point 3 whenever any optimised service label has
                ' data.
                OptChartService.Series(0).Points(3).Color = Color.LightCoral
            Else
                OptChartService.Series(0).Points(0).Color = Color.Silver
                OptChartService.Series(0).Points(1).Color = Color.Silver
                OptChartService.Series(0).Points(2).Color = Color.Silver
                OptChartService.Series(0).Points(3).Color = Color.Silver
            End If

            If lblSimSvcLvl1.Text <> "0" And lblSimSvcLvl1.Text.Trim <> "" And lblSimSvcLvl1.Text <> "0%" Or _
                lblSimSvcLvl2.Text <> "0" And lblSimSvcLvl2.Text.Trim <> "" And lblSimSvcLvl2.Text <> "0%" Or _
                lblSimSvcLvl3.Text <> "0" And lblSimSvcLvl3.Text.Trim <> "" And lblSimSvcLvl3.Text <> "0%" Or _
                lblSimSvcLvl4.Text <> "0" And lblSimSvcLvl4.Text.Trim <> "" And lblSimSvcLvl4.Text <> "0%" Then
                SimChartService.Series(0).Points(3).Color = Color.LightCoral
            Else
                SimChartService.Series(0).Points(0).Color = Color.Silver
                SimChartService.Series(0).Points(1).Color = Color.Silver
                SimChartService.Series(0).Points(2).Color = Color.Silver
                SimChartService.Series(0).Points(3).Color = Color.Silver
            End If

            ' This empty Then branch has the same meaning as in the pastel branch: colours stay
            ' unless all four labels are "0", "0%" or blank.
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
        End If


        ' In VB, comparing a String with = Nothing is also true for "", so this branch covers both
        ' null and empty text. The ElseIf then catches "0" and whitespace-only text, and both
        ' branches grey the whole chart.
        If lblOptSolutionCost.Text = Nothing Then
            OptChart.Series(0).Points(0).Color = Color.Silver
            OptChart.Series(0).Points(1).Color = Color.Silver
            OptChart.Series(0).Points(2).Color = Color.Silver
            OptChart.Series(0).Points(3).Color = Color.Silver
        ElseIf lblOptSolutionCost.Text.Trim = "0" Or lblOptSolutionCost.Text.Trim = "" Then
            ' This test trims before comparing with "0", so " 0 " greys the chart here even though
            ' it counted as data in the label tests above. "0%" does not grey it here.
            OptChart.Series(0).Points(0).Color = Color.Silver
            OptChart.Series(0).Points(1).Color = Color.Silver
            OptChart.Series(0).Points(2).Color = Color.Silver
            OptChart.Series(0).Points(3).Color = Color.Silver
        End If

        ' The same rule applies to the simulated chart. Because it runs after the palette
        ' branches, a zero or empty solution cost greys SimChart even when its four component
        ' labels hold data.
        If lblSimSolutionCost.Text = Nothing Then
            SimChart.Series(0).Points(0).Color = Color.Silver
            SimChart.Series(0).Points(1).Color = Color.Silver
            SimChart.Series(0).Points(2).Color = Color.Silver
            SimChart.Series(0).Points(3).Color = Color.Silver
        ElseIf lblSimSolutionCost.Text.Trim = "0" Or lblSimSolutionCost.Text.Trim = "" Then
            SimChart.Series(0).Points(0).Color = Color.Silver
            SimChart.Series(0).Points(1).Color = Color.Silver
            SimChart.Series(0).Points(2).Color = Color.Silver
            SimChart.Series(0).Points(3).Color = Color.Silver
        End If
    End Sub
End Class
