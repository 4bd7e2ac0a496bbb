''' <summary>
''' The site add/edit panel that frmMainForm hosts in pnlMain. Setting Sites shows the site in
''' the controls; Save writes the controls back into Sites and raises ButtonClicked, Close only
''' raises it. frmMainForm stores the site (GeneralFunctions.AddSite/UpdateSite) and may fill the
''' controls further itself, as the copy path does.
''' </summary>
Partial Public Class SiteDetails

    ''' <summary>
    ''' sender is the button pressed, btnSave or btnClose.
    ''' </summary>
    Public Event ButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)

    Private mSites As Sites
    Public Property Sites() As Sites
        Get
            Return mSites
        End Get
        Set(ByVal value As Sites)
            mSites = value
            ShowSite()
        End Set
    End Property

    Public Property AddMode As Boolean

    ' The three unit names head the Quantity, Size (Prdt) and Count (Trans) columns.
    Public Property Unit1Label() As String
        Get
            Return lblQuantity.Text
        End Get
        Set(ByVal value As String)
            lblQuantity.Text = value
        End Set
    End Property

    Public Property Unit2Label() As String
        Get
            Return lblPrdt.Text
        End Get
        Set(ByVal value As String)
            lblPrdt.Text = value
        End Set
    End Property

    Public Property Unit3Label() As String
        Get
            Return lblTrans.Text
        End Get
        Set(ByVal value As String)
            lblTrans.Text = value
        End Set
    End Property

    ' Site type radios and the category pair (even code) each stands for, as frmMainForm's CopySites
    ' reads them: 0/1 rates, 2/3 supplier, 4/5 cross dock, 8/9 port, 10/11 intermodal,
    ' 14/15 warehouse, 16/17 DC, 24/25 vehicles, 32/33 customer.
    Private Function SiteTypeRadios() As RadioButton()
        Return New RadioButton() {radRates, radSupplier, radCrossDock, radPort, radIntermodal, radWhse, radDC, radVehicles, radCustomer}
    End Function
    Private ReadOnly SiteTypeCodes() As Integer = {0, 2, 4, 8, 10, 14, 16, 24, 32}

    ' Service types kept in the first character of a customer's NewSiteName5.
    Private Function ServiceRadios() As RadioButton()
        Return New RadioButton() {radCPU, radDelivery, radPickup, radBackhaul, radTransfer, radDispatched, radnoRoutes}
    End Function
    Private ReadOnly ServiceCodes() As String = {"0", "1", "2", "3", "4", "5", "9"}

    ' Link mode radios; each one's Text is the mode name stored in the site.
    Private Function LinkRadios() As RadioButton()
        Return New RadioButton() {radSCLinkRoad, radSCLinkPort, radSCLinkRail, radSCLinkAir, radSCLinkLTL, radSCLinkLTLMI, radSCLinkLTLLB, radSCLinkLTLLD, radSCLinkIntermodal, RadSCLinkRndTrip}
    End Function

    Private Shared Function Nz(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Trim
    End Function

    ''' <summary>
    ''' Puts the values of mSites into the controls. A new site (no ID, no name) starts as a DC.
    ''' </summary>
    Private Sub ShowSite()
        If mSites Is Nothing Then Exit Sub
        Dim cat As Integer = mSites.SiteCategories Mod 100
        Dim pair As Integer = cat - (cat Mod 2)
        If mSites.ID = 0 AndAlso String.IsNullOrEmpty(mSites.SiteName) Then pair = SiteType.DC

        For Each rb As RadioButton In SiteTypeRadios()
            rb.Checked = False
        Next
        For i As Integer = 0 To SiteTypeCodes.Length - 1
            If SiteTypeCodes(i) = pair Then SiteTypeRadios()(i).Checked = True
        Next

        txtSiteName.Text = Nz(mSites.SiteName)
        txtCity.Text = Nz(mSites.City)
        txtState.Text = Nz(mSites.State)
        txtZip.Text = Nz(mSites.Zip)
        txtRegion.Text = Nz(mSites.Region)
        txtLatitude.Text = Nz(mSites.Latitude)
        txtLongitude.Text = Nz(mSites.Longitude)
        tbxFxCost1.Text = Nz(mSites.Notes)
        txtNewSiteName.Text = Nz(mSites.NewSiteName)

        ' A DC keeps "fixed cost-source ID", or the source ID alone, in Address (Cost).
        Dim cost As String = Nz(mSites.Cost)
        txtSourceID.Text = ""
        tbxFxCost2.Text = cost
        If pair = SiteType.DC Then
            If IsNumeric(cost) Then
                txtSourceID.Text = cost
                tbxFxCost2.Text = ""
            ElseIf cost.Contains("-") Then
                txtSourceID.Text = cost.Substring(cost.IndexOf("-") + 1)
                tbxFxCost2.Text = cost.Remove(cost.IndexOf("-"))
            End If
        End If

        Dim q() As String = {mSites.Quantity1, mSites.Quantity2, mSites.Quantity3, mSites.Quantity4, mSites.Quantity5}
        Dim t() As String = {mSites.Trans1, mSites.Trans2, mSites.Trans3, mSites.Trans4, mSites.Trans5}
        Dim p() As String = {mSites.Prdt1, mSites.Prdt2, mSites.Prdt3, mSites.Prdt4, mSites.Prdt5}
        Dim n() As String = {mSites.NewSiteName1, mSites.NewSiteName2, mSites.NewSiteName3, mSites.NewSiteName4, mSites.NewSiteName5}
        Dim s() As String = {mSites.SiteName1, mSites.SiteName2, mSites.SiteName3, mSites.SiteName4, mSites.SiteName5}
        Dim boxes()() As TextBox = DataBoxes()
        Dim rateBoxes()() As TextBox = RateDataBoxes()
        Dim values()() As String = {q, t, p, n, s}
        For c As Integer = 0 To 4
            For r As Integer = 0 To 4
                boxes(c)(r).Text = Nz(values(c)(r))
                If pair = 0 Then rateBoxes(c)(r).Text = Nz(values(c)(r)) Else rateBoxes(c)(r).Text = ""
            Next
        Next

        ' Link mode: a rates site names it in NewSiteName, a customer in NewSiteName1.
        For Each rb As RadioButton In LinkRadios()
            rb.Checked = False
        Next
        Dim mode As String = ""
        If pair = 0 Then mode = Nz(mSites.NewSiteName)
        If pair = SiteType.Demand Then mode = Nz(mSites.NewSiteName1)
        If mode = "Sea" Or mode = "LCL" Or mode = "FCL" Then mode = "Port"
        If mode = "Transit" Then mode = "Intermodal"
        For Each rb As RadioButton In LinkRadios()
            If rb.Text = mode Then rb.Checked = True
        Next

        ' Customer time windows: service digit, open time (5), close time (5), latest date.
        For Each rb As RadioButton In ServiceRadios()
            rb.Checked = False
        Next
        radNone.Checked = False
        txtOpenTm.Text = ""
        txtCloseTm.Text = ""
        txtLatestDate.Text = ""
        cbxLocked.Checked = False
        gbxTimeWindows.Visible = (pair = SiteType.Demand)
        If pair = SiteType.Demand Then
            cbxLocked.Checked = (Nz(mSites.NewSiteName) = "1")
            Dim tw As String = Nz(mSites.NewSiteName5)
            If tw.Length >= 19 And tw.Length <= 21 Then
                Dim digit As String = tw.Substring(0, 1)
                If digit >= "5" And digit <= "8" Then digit = "5"
                radNone.Checked = True
                For i As Integer = 0 To ServiceCodes.Length - 1
                    If ServiceCodes(i) = digit Then ServiceRadios()(i).Checked = True
                Next
                txtOpenTm.Text = tw.Substring(1, 5)
                txtCloseTm.Text = tw.Substring(6, 5)
                txtLatestDate.Text = tw.Substring(11).Trim
                If IsDate(txtLatestDate.Text) Then DateTimePicker4.Value = CDate(txtLatestDate.Text)
            Else
                radNone.Checked = True
            End If
        End If
        lblErrorMsg.Text = ""
    End Sub

    Private Function DataBoxes() As TextBox()()
        Return New TextBox()() { _
            New TextBox() {txtQuantity1, txtQuantity2, txtQuantity3, txtQuantity4, txtQuantity5}, _
            New TextBox() {txtTrans1, txtTrans2, txtTrans3, txtTrans4, txtTrans5}, _
            New TextBox() {txtPrdt1, txtPrdt2, txtPrdt3, txtPrdt4, txtPrdt5}, _
            New TextBox() {txtNewSiteName1, txtNewSiteName2, txtNewSiteName3, txtNewSiteName4, txtNewSiteName5}, _
            New TextBox() {txtSiteName1, txtSiteName2, txtSiteName3, txtSiteName4, txtSiteName5}}
    End Function

    Private Function RateDataBoxes() As TextBox()()
        Return New TextBox()() { _
            New TextBox() {txtRateDataQuantity1, txtRateDataQuantity2, txtRateDataQuantity3, txtRateDataQuantity4, txtRateDataQuantity5}, _
            New TextBox() {txtRateDataTrans1, txtRateDataTrans2, txtRateDataTrans3, txtRateDataTrans4, txtRateDataTrans5}, _
            New TextBox() {txtRateDataPrdt1, txtRateDataPrdt2, txtRateDataPrdt3, txtRateDataPrdt4, txtRateDataPrdt5}, _
            New TextBox() {txtRateDataNewSiteName1, txtRateDataNewSiteName2, txtRateDataNewSiteName3, txtRateDataNewSiteName4, txtRateDataNewSiteName5}, _
            New TextBox() {txtRateDataSiteName1, txtRateDataSiteName2, txtRateDataSiteName3, txtRateDataSiteName4, txtRateDataSiteName5}}
    End Function

    ''' <summary>
    ''' Writes the controls back into mSites, the inverse of ShowSite. A rates site takes its
    ''' columns from the Rate Data tab where filled; the route data fields count only when filled.
    ''' </summary>
    Private Sub WriteSite()
        If mSites Is Nothing Then mSites = New Sites
        Dim pair As Integer = SiteType.DC
        For i As Integer = 0 To SiteTypeCodes.Length - 1
            If SiteTypeRadios()(i).Checked Then pair = SiteTypeCodes(i)
        Next
        ' The hundreds (product group) and the selected flag (odd code) of a site that keeps its
        ' type are kept.
        Dim oldCat As Integer = mSites.SiteCategories Mod 100
        Dim newCat As Integer = (mSites.SiteCategories \ 100) * 100 + pair
        If oldCat - (oldCat Mod 2) = pair Then newCat = newCat + (oldCat Mod 2)
        mSites.SiteCategories = newCat

        mSites.SiteName = txtSiteName.Text.Trim
        mSites.City = txtCity.Text.Trim
        mSites.State = txtState.Text.Trim
        mSites.Zip = txtZip.Text.Trim
        mSites.Region = txtRegion.Text.Trim
        mSites.Latitude = txtLatitude.Text.Trim
        mSites.Longitude = txtLongitude.Text.Trim
        mSites.Notes = tbxFxCost1.Text.Trim
        mSites.NewSiteName = txtNewSiteName.Text.Trim
        If pair = SiteType.DC And txtSourceID.Text.Trim <> "" Then
            If tbxFxCost2.Text.Trim = "" Then
                mSites.Cost = txtSourceID.Text.Trim
            Else
                mSites.Cost = tbxFxCost2.Text.Trim & "-" & txtSourceID.Text.Trim
            End If
        Else
            mSites.Cost = tbxFxCost2.Text.Trim
        End If

        Dim boxes()() As TextBox = DataBoxes()
        Dim rateBoxes()() As TextBox = RateDataBoxes()
        Dim v(4)() As String
        For c As Integer = 0 To 4
            v(c) = New String(4) {}
            For r As Integer = 0 To 4
                v(c)(r) = boxes(c)(r).Text.Trim
                If pair = 0 And rateBoxes(c)(r).Text.Trim <> "" Then v(c)(r) = rateBoxes(c)(r).Text.Trim
            Next
        Next
        mSites.Quantity1 = v(0)(0) : mSites.Quantity2 = v(0)(1) : mSites.Quantity3 = v(0)(2) : mSites.Quantity4 = v(0)(3) : mSites.Quantity5 = v(0)(4)
        mSites.Trans1 = v(1)(0) : mSites.Trans2 = v(1)(1) : mSites.Trans3 = v(1)(2) : mSites.Trans4 = v(1)(3) : mSites.Trans5 = v(1)(4)
        mSites.Prdt1 = v(2)(0) : mSites.Prdt2 = v(2)(1) : mSites.Prdt3 = v(2)(2) : mSites.Prdt4 = v(2)(3) : mSites.Prdt5 = v(2)(4)
        mSites.NewSiteName1 = v(3)(0) : mSites.NewSiteName2 = v(3)(1) : mSites.NewSiteName3 = v(3)(2) : mSites.NewSiteName4 = v(3)(3) : mSites.NewSiteName5 = v(3)(4)
        mSites.SiteName1 = v(4)(0) : mSites.SiteName2 = v(4)(1) : mSites.SiteName3 = v(4)(2) : mSites.SiteName4 = v(4)(3) : mSites.SiteName5 = v(4)(4)

        Dim mode As String = ""
        For Each rb As RadioButton In LinkRadios()
            If rb.Checked Then mode = rb.Text
        Next
        If pair = 0 And mode <> "" Then mSites.NewSiteName = mode

        If pair = SiteType.Demand Then
            If cbxLocked.Checked Then
                mSites.NewSiteName = "1"
            ElseIf mSites.NewSiteName = "1" Then
                mSites.NewSiteName = "0"
            End If
            ' Route data: order number and purchase order share NewSiteName1 ("order//PO").
            If txtOrderNumber.Text.Trim <> "" Or txtPurchaseOrder.Text.Trim <> "" Then
                mSites.NewSiteName1 = txtOrderNumber.Text.Trim & "//" & txtPurchaseOrder.Text.Trim
            ElseIf mode <> "" Then
                mSites.NewSiteName1 = mode
            End If
            If txtVehicleType.Text.Trim <> "" Then mSites.NewSiteName3 = txtVehicleType.Text.Trim
            If txtCommType.Text.Trim <> "" Then mSites.NewSiteName4 = txtCommType.Text.Trim
            If txtEarliestDate.Text.Trim <> "" Then mSites.Notes = txtEarliestDate.Text.Trim
            ' A chosen service type with open and close times is stored back in NewSiteName5.
            Dim digit As String = ""
            For i As Integer = 0 To ServiceCodes.Length - 1
                If ServiceRadios()(i).Checked Then digit = ServiceCodes(i)
            Next
            If digit <> "" And txtOpenTm.Text.Trim.Length = 5 And txtCloseTm.Text.Trim.Length = 5 Then
                Dim latest As String = txtLatestDate.Text.Trim
                If Not IsDate(latest) Then latest = CStr(DateTimePicker4.Value.Date)
                Dim oldTw As String = Nz(mSites.NewSiteName5)
                If digit = "5" And oldTw.Length > 0 AndAlso oldTw(0) >= "5"c AndAlso oldTw(0) <= "8"c Then digit = oldTw(0)
                mSites.NewSiteName5 = digit & txtOpenTm.Text.Trim & txtCloseTm.Text.Trim & latest.PadLeft(10)
            End If
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        WriteSite()
        RaiseEvent ButtonClicked(btnSave, e)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        RaiseEvent ButtonClicked(btnClose, e)
    End Sub

    ' The time windows belong to customers only.
    Private Sub radCustomer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCustomer.CheckedChanged
        gbxTimeWindows.Visible = radCustomer.Checked
    End Sub

    Private Sub DateTimePicker4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker4.ValueChanged
        txtLatestDate.Text = CStr(DateTimePicker4.Value.Date)
    End Sub

    Private Sub DateTimePicker3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker3.ValueChanged
        txtEarliestDate.Text = CStr(DateTimePicker3.Value.Date)
    End Sub

End Class
