' Handlers in this part of the SiteList user control step the metrics display and reset
' optimisation or simulation results. The metric buttons pass a step of 1, -1 or 0 to Metrics. The
' two 20-step buttons first move the shared offset intDC, which is bounded by intOptSites, and
' then call Metrics(0). Each clear handler loads the whole SiteLocation table and blanks the name
' columns of category 27 and 29 rows. It writes the table back in one Update, then resets the
' matching labels and check boxes on this control and on frmMainForm.
Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Clicking the chart metrics label runs this same handler, so it has the same effect as the up
    ''' button.
    ''' </summary>
    Private Sub btnUpMetrics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblChartMetrics.Click, btnUpMetric.Click
        Metrics(1)
    End Sub

    Private Sub btnDownMetrics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownMetric.Click
        Metrics(-1)
    End Sub

    Private Sub UpMetrics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpMetrics.Click
        ' intDC moves up by 20 only when the result does not exceed intOptSites. For example, with
        ' intOptSites 30, an intDC of 1 becomes 21, then stays at 21 because 41 is over 30.
        ' Metrics(0) runs either way.
        If intDC + 20 > intOptSites Then
        Else
            intDC = intDC + 20
        End If
        Metrics(0)
    End Sub

    Private Sub DownMetrics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownMetrics.Click
        ' intDC moves back by 20 only when it is at least 21. For example, 21 becomes 1, while 20
        ' is left unchanged.
        If intDC < 21 Then
        Else
            intDC = intDC - 20
        End If
        Metrics(0)
    End Sub

    Private Sub btnOptClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptClear.Click
        ' A new adapter and table are made on each click, and the full SiteLocation table is read
        ' into memory before any edits.
        Dim SiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationData As New Database1DataSet.SiteLocationDataTable
        SiteLocation.Fill(SiteLocationData)

        For Each Row As Database1DataSet.SiteLocationRow In SiteLocationData.Rows
            ' ReadSiteCategory runs on every row before the category test, and its result is not
            ' used here.
            ReadSiteCategory(Row.SiteCategories, "SiteCategories")
            ' Only rows of category 27 or 29 change. Category 27 clears the SiteName columns,
            ' category 29 clears the AddSiteName columns, and rows of any other category keep
            ' their values. "0" is the value written as cleared.
            If Row.SiteCategories = 27 Then
                Row.SiteName1 = "0"
                Row.SiteName2 = "0"
                Row.SiteName3 = "0"
                Row.SiteName4 = "0"
                Row.SiteName5 = "0"
            ElseIf Row.SiteCategories = 29 Then
                Row.AddSiteName1 = "0"
                Row.AddSiteName2 = "0"
                Row.AddSiteName3 = "0"
                Row.AddSiteName4 = "0"
                Row.AddSiteName5 = "0"
            End If
        Next
        ' All edited rows are saved by this single Update after the loop, so an exception inside
        ' the loop leaves the database unchanged.
        SiteLocation.Update(SiteLocationData)

        '------Return values back to their default to 0------
        frmMainForm.txtOptWhsFx.Text = "0"
        frmMainForm.txtOptWhsVr.Text = "0"
        frmMainForm.txtOptCost.Text = "0"
        frmMainForm.txtOptTransCost.Text = "0"
        frmMainForm.txtOptPrdtCost.Text = "0"
        frmMainForm.txtOptCustomers.Text = "0"
        frmMainForm.lblOptDCs.Text = "0"
        frmMainForm.lblOptSrvRadiusInfoOnly.Text = "0"
        frmMainForm.lblOptDisViolMi.Text = "0"
        frmMainForm.lblOptDisViolNo.Text = "0"
        frmMainForm.lblOptDCViolation.Text = "0"
        frmMainForm.cbxMainOptSuppliers.Checked = False
        frmMainForm.cbxMainOptWhses.Checked = False
        frmMainForm.cbxMainOptInTransPts.Checked = False
        frmMainForm.lblMainOptCO2.Text = "0"

        ' This control's own optimisation figures get the same reset: route counts, service
        ' levels, transport days and cost per mile.
        lblOptCO2.Text = "0"
        lblOptRtsA.Text = "0"
        lblOptRtsB.Text = "0"
        lblOptRtsC.Text = "0"
        lblOptRtsD.Text = "0"
        lblOptRtsE.Text = "0"
        lblOptWhs.Text = "0"
        lblOptInv.Text = "0"
        lblOptPrdt.Text = "0"
        lblOptTrans.Text = "0"
        lblOptSolutionCost.Text = "0"
        lblOptDCs.Text = "0"
        lblOptCustomers.Text = "0"
        cbxOptSuppliers.Checked = False
        cbxOptWhses.Checked = False
        cbxOptInTransPts.Checked = False
        lblOptSvcLvl0.Text = "0"
        lblOptSvcLvl1.Text = "0"
        lblOptSvcLvl2.Text = "0"
        lblOptSvcLvl3.Text = "0"
        lblOptSvclvl4.Text = "0"
        frmMainForm.lblOptSvc0.Text = "0"
        frmMainForm.lblOptSvc1.Text = "0"
        frmMainForm.lblOptSvc2.Text = "0"
        frmMainForm.lblOptSvc3.Text = "0"
        Label129.Text = "0"
        Label130.Text = "0"
        ' Label132 is set to a dash rather than "0", and btnSimClear sets the same label the same
        ' way.
        Label132.Text = "-"
        Label53.Text = "0%"
        Label134.Text = "0"
        lblOptCapMaximum.Text = "0"
        lblOptTransDaysA.Text = "0"
        lblOptTransDaysB.Text = "0"
        lblOptTransDaysC.Text = "0"
        lblOptTransDaysD.Text = "0"
        lblOptTransDaysE.Text = "0"
        lblOptCostperMileA.Text = "0"
        lblOptCostperMileB.Text = "0"
        lblOptCostperMileC.Text = "0"
        lblOptCostperMileD.Text = "0"
        lblOptCostperMileE.Text = "0"
        ' All four inbound and outbound labels are hidden, for both optimisation and simulation,
        ' so clearing either result set hides them all.
        lblOptTransInb.Visible = False
        lblSimTransInb.Visible = False
        lblSimTransOutb.Visible = False
        lblOptTransOutb.Visible = False

        ' The main form's results text is emptied rather than set to "0".
        frmMainForm.lblOptResults.Text = ""


    End Sub

    Private Sub btnSimClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSimClear.Click
        ' The flow here matches btnOptClear: fill the whole table, edit rows in memory, then save
        ' once.
        Dim SiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationData As New Database1DataSet.SiteLocationDataTable
        SiteLocation.Fill(SiteLocationData)

        For Each Row As Database1DataSet.SiteLocationRow In SiteLocationData.Rows
            ReadSiteCategory(Row.SiteCategories, "SiteCategories")
            ' Here categories 27 and 29 both reset the same NewSiteName columns, so the two
            ' branches have the same effect. Rows of other categories are left as they are.
            If Row.SiteCategories = 27 Then
                Row.NewSiteName1 = "0"
                Row.NewSiteName2 = "0"
                Row.NewSiteName3 = "0"
                Row.NewSiteName4 = "0"
                Row.NewSiteName5 = "0"
            ElseIf Row.SiteCategories = 29 Then
                Row.NewSiteName1 = "0"
                Row.NewSiteName2 = "0"
                Row.NewSiteName3 = "0"
                Row.NewSiteName4 = "0"
                Row.NewSiteName5 = "0"
            End If
        Next
        ' Simulation edits are saved only here, after every row has been visited.
        SiteLocation.Update(SiteLocationData)

        '-------Returns values back to default 0---------
        frmMainForm.lblSimWhsFx.Text = "0"
        frmMainForm.lblSimWhsVr.Text = "0"
        frmMainForm.lblSimCost.Text = "0"
        frmMainForm.lblSimTransCost.Text = "0"
        frmMainForm.lblSimPrdtCost.Text = "0"
        frmMainForm.lblSimCustomers.Text = "0"
        frmMainForm.lblSimDCs.Text = "0"
        frmMainForm.lblSimSrvRadiusInfoOnly.Text = "0"
        frmMainForm.lblSimDisViolMi.Text = "0"
        frmMainForm.lblSimDisViolNo.Text = "0"
        frmMainForm.lblSimDCViolation.Text = "0"
        frmMainForm.cbxMainSimSuppliers.Checked = False
        frmMainForm.cbxMainSimWhses.Checked = False
        frmMainForm.cbxMainSimInTransPts.Checked = False
        frmMainForm.lblMainSimCO2.Text = "0"

        ' This control's simulation labels and check boxes are reset to match the main form values
        ' cleared above.
        lblSimCO2.Text = "0"
        lblSimRtsA.Text = "0"
        lblSimRtsB.Text = "0"
        lblSimRtsC.Text = "0"
        lblSimRtsD.Text = "0"
        lblSimRtsE.Text = "0"
        lblSimWhs.Text = "0"
        lblSimInv.Text = "0"
        lblSimPrdt.Text = "0"
        lblSimTrans.Text = "0"
        lblSimSolutionCost.Text = "0"
        lblSimSvcLvl0.Text = "0"
        lblSimSvcLvl1.Text = "0"
        lblSimSvcLvl2.Text = "0"
        lblSimSvcLvl3.Text = "0"
        lblSimSvcLvl4.Text = "0"
        frmMainForm.lblSimSvc0.Text = "0"
        frmMainForm.lblSimSvc1.Text = "0"
        frmMainForm.lblSimSvc2.Text = "0"
        frmMainForm.lblSimSvc3.Text = "0"
        lblSimDCs.Text = "0"
        lblSimCustomers.Text = "0"
        cbxSimSuppliers.Checked = False
        cbxSimWhses.Checked = False
        cbxSimInTransPts.Checked = False
        Label124.Text = "0"
        Label126.Text = "0"
        ' This is the same Label132 that btnOptClear resets, so either clear button sets it back
        ' to a dash.
        Label132.Text = "-"
        Label133.Text = "0"
        Label161.Text = "0%"
        lblSimCapMaximum.Text = "0"
        lblSimTransDaysA.Text = "0"
        lblSimTransDaysB.Text = "0"
        lblSimTransDaysC.Text = "0"
        lblSimTransDaysD.Text = "0"
        lblSimTransDaysE.Text = "0"
        lblSimCostperMileA.Text = "0"
        lblSimCostperMileB.Text = "0"
        lblSimCostperMileC.Text = "0"
        lblSimCostperMileD.Text = "0"
        lblSimCostperMileE.Text = "0"
        ' The same four transport labels are hidden as in the optimisation clear.
        lblOptTransInb.Visible = False
        lblSimTransInb.Visible = False
        lblSimTransOutb.Visible = False
        lblOptTransOutb.Visible = False

        ' The simulation results text on the main form is emptied rather than set to "0".
        frmMainForm.lblSimResults.Text = ""

    End Sub

End Class
