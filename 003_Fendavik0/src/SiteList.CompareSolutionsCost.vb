' Switches the Compare Solutions view to its cost comparison when the cost button is clicked. It
' retitles the heading, marks the cost button as selected, relabels columns A to E, greys the
' related labels and hides the service-level panels. Label137 holds the current mode, so the
' percentage is inverted only when switching into cost. CostORSavings then runs last.
Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCost.Click

        lblCompareSolutions.Text = "Compare Solutions - Cost"
        btnSavings.TextAlign = ContentAlignment.TopCenter
        ' Only the chosen button gets bottom alignment, which marks it as the selected comparison.
        btnCost.TextAlign = ContentAlignment.BottomCenter
        btnCO2.TextAlign = ContentAlignment.TopCenter
        btnSrv.TextAlign = ContentAlignment.TopCenter

        Label57.Text = "A"
        Label58.Text = "B"
        Label59.Text = "C"
        Label60.Text = "D"
        Label61.Text = "E"
        Label152.ForeColor = Color.DimGray
        Label153.ForeColor = Color.DimGray
        Label154.ForeColor = Color.DimGray
        Label155.ForeColor = Color.DimGray
        Label156.ForeColor = Color.DimGray
        Label62.ForeColor = Color.DimGray
        Label63.ForeColor = Color.DimGray
        Label64.ForeColor = Color.DimGray
        Label65.ForeColor = Color.DimGray
        Label66.ForeColor = Color.DimGray

        ' Checking the mode first means repeated cost clicks don't invert the percentage back and
        ' forth.
        If Label137.Text.Contains("Cost") Then
            pnlOptimizationServiceLevel.Visible = False
            pnlSimulationServiceLevel.Visible = False
            Label29.Visible = False
            Label182.Visible = False
        Else
            pnlOptimizationServiceLevel.Visible = False
            pnlSimulationServiceLevel.Visible = False
            Label29.Visible = False
            Label182.Visible = False
            Label137.Text = "Cost"

            'invert the percentage: i.e. change from 95% to 5%
            If Not IsNothing(Label132.Text) Then
                If Label132.Text.Contains("%") Then
                    Label132.Text = Label132.Text.Remove(Label132.Text.Length - 1)
                    If IsNumeric(Label132.Text) Then
                        ' For example, 95% becomes "5%" and 87.5% becomes "12.5%". 100% gives
                        ' "0%", because "##0.#" keeps the zero digit.
                        Label132.Text = (100 - CDbl(Label132.Text)).ToString("##0.#") & "%"
                    End If
                End If
            End If
        End If

        ' This runs on every click, after the mode label and percentage have been updated.
        CostORSavings()

    End Sub

End Class
