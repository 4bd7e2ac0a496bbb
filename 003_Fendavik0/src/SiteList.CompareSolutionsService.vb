' Fills the service comparison view of the site list and provides two helpers that read site data.
' DisplayMonitorValidation cuts a prefix off a text value, formats the rest and returns it as
' whole numbers. SearchForMatchingRegion scans the SiteLocation rows that pass the category,
' region and bounded-area filters, and can replace the caller's region with a matching wildcard
' region. The btnSrv click handler sets the mode flags, rewrites headers and footnotes based on
' the solution ID, routing and DeliveryTimeOnly, then sums per-product quantities from qualifying
' sites. It also shows inbound totals, draws the pie chart and copies the shared AWD and
' service-standard arrays into labels. Each routine that reads the database fills its own table
' adapter and releases it at the end.
Imports System.Math
Imports System.Data.SqlServerCe
Imports System.Drawing
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System
Imports System.Text.RegularExpressions
Imports System.Drawing.Drawing2D

Imports System.Data.OleDb
Imports System.Runtime.InteropServices 'need to import this to use dllimports and structlayout and fieldoffset
Imports System.Security.Cryptography.X509Certificates

Partial Public Class SiteList
    Inherits UserControl

    ''' <summary>
    ''' strValueText, dblValueCost and dblValueDiv are outputs. The text is whatever formatValue
    ''' returns for the characters after the first intLength, or "0" when the input is not longer
    ''' than intLength. Both numbers are that text as a whole number, or 0. For example, if
    ''' formatValue returns "123.6", CLng gives 124 for both outputs.
    ''' </summary>
    Private Sub DisplayMonitorValidation(ByVal frmMainFormValue As String, ByRef strValueText As String, ByVal intLength As Integer, ByVal intFormat As Integer, ByRef dblValueCost As Decimal, ByRef dblValueDiv As Decimal)

        strValueText = frmMainFormValue
        ' The test is strictly greater, so an input of exactly intLength characters leaves nothing
        ' after the prefix and is treated as zero.
        If strValueText.Length > intLength Then
            strValueText = formatValue(strValueText.Substring(intLength), intFormat)
            If IsNumeric(strValueText) Then
                ' CLng rounds to the nearest whole number, with ties going to even, so any
                ' fraction is lost even though the target is Decimal. Text outside the Long range
                ' makes CLng throw an OverflowException.
                dblValueCost = CLng(strValueText)
            Else
                dblValueCost = 0
            End If
        Else
            strValueText = "0"
            dblValueCost = 0
        End If

        ' This reads the same strValueText as the cost branch, so a zero or non-numeric value
        ' gives 0 and any other value gives the same rounded number as dblValueCost.
        If IsNumeric(strValueText) Then
            If CDbl(strValueText) = 0 Then
                dblValueDiv = 0
            Else
                dblValueDiv = CLng(strValueText)
            End If
        Else
            dblValueDiv = 0
        End If

    End Sub

    ''' <summary>
    ''' SearchRegion is changed only when a wildcard region row matches it as a prefix. An exact
    ''' match, or no match at all, leaves it as it was.
    ''' </summary>
    Private Sub SearchForMatchingRegion(ByRef SearchRegion As String)
        Dim _SiteLocationTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim _SiteLocationDataTable As New Database1DataSet.SiteLocationDataTable
        Dim _SiteLocationRow As Database1DataSet.SiteLocationRow
        Dim intArea As Integer = 0

        ' The whole SiteLocation table is loaded on every call. Filtering happens row by row in
        ' the loop below.
        _SiteLocationTableAdapter.Fill(_SiteLocationDataTable)

        ' A null or empty search region skips the scan, so the caller's value comes back
        ' unchanged.
        If Not String.IsNullOrEmpty(SearchRegion) Then
            For Each _SiteLocationRow In _SiteLocationDataTable.Rows

                ' A row qualifies when its category is 16 or 17, or 3 while ShipDirect is set, or
                ' 5 while mHubandSpokeClicked is set. It must also pass the mRegionID filter. A
                ' trailing "*" means a prefix match, for example "8*" accepts region "80". A
                ' leading "*" means a substring match. An exact match also passes, and a blank or
                ' bare "*" accepts every region. And and Or do not short-circuit, so
                ' ReadSiteCategory runs for every clause.
                If (ReadSiteCategory(_SiteLocationRow.SiteCategories, "SiteCategories") = 16 Or _
               ReadSiteCategory(_SiteLocationRow.SiteCategories, "SiteCategories") = 17 Or _
              (ReadSiteCategory(_SiteLocationRow.SiteCategories, "SiteCategories") = 3 And ShipDirect) Or _
                    (ReadSiteCategory(_SiteLocationRow.SiteCategories, "SiteCategories") = 5 And mHubandSpokeClicked)) AndAlso _
                ((mRegionID.Contains("*") And _SiteLocationRow._Region.Trim.TrimEnd("*").StartsWith(mRegionID.Trim.TrimEnd("*"))) Or _
                 _SiteLocationRow._Region.Trim = mRegionID.Trim Or _
                    (mRegionID.Trim.StartsWith("*") And _SiteLocationRow._Region.Trim.Contains(mRegionID.Trim.TrimStart("*"))) Or _
                              (mRegionID.Trim = "" Or mRegionID.Trim = "*")) Then

                    ' The area flag is reset for each row so that an earlier row's boundary result
                    ' cannot carry over when the bounded area is off.
                    intArea = 0 'setup determine if the stop is in the bounded area 
                    If radBoundedAreaOn Then
                        ' A result of 1 is the only value the check below treats as inside the
                        ' bounded area.
                        intArea = testBoundaryArea(1, _SiteLocationRow.Latitude, _SiteLocationRow.Longitude, BoundedAreaLat, BoundedAreaLong, BoundedAreaRadius)
                    End If

                    ' The row is kept when bounding is set to none, when neither bounding option
                    ' is set, or when bounding is on and the site tested inside.
                    If radBoundedAreaNone Or (Not radBoundedAreaNone And Not radBoundedAreaOn) Or _
                        (radBoundedAreaOn And intArea = 1) Then 'only include the information if it is in the boundry
                        If Not String.IsNullOrEmpty(_SiteLocationRow._Region) Then
                            ' An exact region match stops the scan and leaves SearchRegion as it
                            ' is.
                            If SearchRegion.Trim = _SiteLocationRow._Region.Trim Then 'found the region exactly
                                Exit For
                                'make sure we do not already have a region selected like 80 and that we additionally do not overwrite a match that has already occured
                            ElseIf SearchRegion.Trim.StartsWith(_SiteLocationRow._Region.Trim.TrimEnd("*")) And _
                                                                            _SiteLocationRow._Region.Trim <> "" And _SiteLocationRow._Region.Trim <> "" And _SiteLocationRow._Region.Contains("*") Then 'matched a region with a wild card
                                ' This branch is reached when the row's region contains "*" and
                                ' the search begins with that region minus its stars. For example,
                                ' a row region of "8*" and a search of "805" turn SearchRegion
                                ' into "8*". The first such row in table order wins, so an exact
                                ' match appearing later is never seen.
                                SearchRegion = _SiteLocationRow._Region.Trim 'get the matched region and update the search region
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next
        End If

        ' The adapter was created at the top of the method, so this block always runs. It releases
        ' the adapter and drops both references.
        If _SiteLocationTableAdapter IsNot Nothing Then
            _SiteLocationTableAdapter.Dispose()
            _SiteLocationTableAdapter.Connection.Close()
            _SiteLocationTableAdapter = Nothing
            _SiteLocationDataTable = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Switches the comparison panel to the service view. The shared mode flags are set first, then
    ''' every header, quantity, service-level, AWD and time label is refilled from the database and
    ''' from the shared Sim and Opt arrays.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSrv.Click

        Dim _SiteLocationTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim _SiteLocationDataTable As New Database1DataSet.SiteLocationDataTable
        Dim _SiteLocationRow As Database1DataSet.SiteLocationRow

        ' Every SiteLocation row is loaded, and the loop below picks the rows that count toward
        ' the quantities.
        _SiteLocationTableAdapter.Fill(_SiteLocationDataTable)

        Dim sngSiteCount As Long
        ' Index 0 of both arrays is never used. Slots 1 to 5 match product columns A to E.
        Dim sngQuantity(5) As Long
        Dim sngIOQuantity(5) As Long
        Dim intArea As Integer

        ' Exactly one of the three view flags is set here, marking service as the active
        ' comparison.
        mbtnCost = False
        mbtnSrv = True
        mbtnCO2 = False

        lblOptTransInb.Visible = True
        lblSimTransInb.Visible = True
        lblSimTransOutb.Visible = True
        lblOptTransOutb.Visible = True

        lblCompareSolutions.Text = "Compare Solutions - Service"
        btnSavings.TextAlign = ContentAlignment.TopCenter
        btnCost.TextAlign = ContentAlignment.TopCenter
        btnCO2.TextAlign = ContentAlignment.TopCenter
        ' Only the service button gets bottom alignment, which sets it apart from the cost, CO2
        ' and savings buttons.
        btnSrv.TextAlign = ContentAlignment.BottomCenter
        Label57.Text = "A"
        Label58.Text = "B"
        Label59.Text = "C"
        Label60.Text = "D"
        Label61.Text = "E"


        ' The inbound quantity labels are dimmed, like the I/O labels below.
        Label152.ForeColor = Color.DimGray
        Label153.ForeColor = Color.DimGray
        Label154.ForeColor = Color.DimGray
        Label155.ForeColor = Color.DimGray
        Label156.ForeColor = Color.DimGray

        '********I/O*********
        Label62.ForeColor = Color.DimGray
        Label63.ForeColor = Color.DimGray
        Label64.ForeColor = Color.DimGray
        Label65.ForeColor = Color.DimGray
        Label66.ForeColor = Color.DimGray

        '************New Bar Header code*************
        If (mCurrentSolutionID = 8 And mRouting) Or mCurrentSolutionID = 7 Then
            ' Solution 7, or solution 8 with routing, shows times in hours only. Every other case
            ' uses the days/hours header.
            Label42.Text = "Product       SvcLvl%          AWD*        Tm(hrs)"
        Else
            Label42.Text = "Product       SvcLvl%          AWD*     Tm(d/hrs)"
        End If

        ' The footnotes depend on the solution ID, routing and DeliveryTimeOnly. The two outbound
        ' time labels are rewritten only in the final Else branch, so the routed and solution 8
        ' cases keep whatever text those labels already had.
        If mCurrentSolutionID = 8 And Not mRouting Then
            lblOptTransInb.Text = "* AWD Average Weighted Distance."
            lblSimTransInb.Text = "* AWD Average Weighted Distance."
            Label160.Text = "* Service Level - Outbound Only"
            Label186.Text = "* Delivery Time Only"
        ElseIf (mCurrentSolutionID = 8 Or mCurrentSolutionID = 7) And mRouting Then
            If DeliveryTimeOnly Then
                lblOptTransInb.Text = "* AWD Weighted Distance - Outbound Only."
                lblSimTransInb.Text = "* AWD Weighted Distance - Outbound Only."
                Label160.Text = "* Service Level - Outbound Only"
                Label186.Text = "* Delivery Time Only"
            Else
                lblOptTransInb.Text = "* AWD Weighted Distance - Outbound Only."
                lblSimTransInb.Text = "* AWD Weighted Distance - Outbound Only."
                Label160.Text = "* Service Level - Total End-to-End Lead Time"
                Label186.Text = "* Total End-to-End Lead Time"
            End If

        Else
            If DeliveryTimeOnly Then
                lblOptTransInb.Text = "* AWD Weighted Distance - Outbound Only."
                lblSimTransInb.Text = "* AWD Weighted Distance - Outbound Only."
                lblSimTransOutb.Text = "Tm - Outbound Only"
                lblOptTransOutb.Text = "Tm - Outbound Only"
                Label160.Text = "* Service Level - Outbound Only"
                Label186.Text = "* Delivery Time Only"
            Else
                lblOptTransInb.Text = "* AWD Weighted Distance - Outbound Only."
                lblSimTransInb.Text = "* AWD Weighted Distance - Outbound Only."
                lblSimTransOutb.Text = "Tm - Total Lead Time"
                lblOptTransOutb.Text = "Tm - Total Lead Time"
                Label160.Text = "* Service Level - Total End-to-End Lead Time"
                Label186.Text = "* Total End-to-End Lead Time"
            End If
        End If
        '************End New Bar Header code*************

        Label47.Text = Label42.Text
        ' The leading spaces line the column letters up under the header text copied into Label47.
        Label41.Text = "        A"
        Label43.Text = "        B"
        Label44.Text = "        C"
        Label45.Text = "        D"
        Label46.Text = "        E"
        Label48.Text = "        A"
        Label49.Text = "        B"
        Label50.Text = "        C"
        Label51.Text = "        D"
        Label52.Text = "        E"
        '****************************************************************

        'Quantities
        sngQuantity(1) = 0
        sngQuantity(2) = 0
        sngQuantity(3) = 0
        sngQuantity(4) = 0
        sngQuantity(5) = 0

        ' Every row is counted before any filter is applied.
        sngSiteCount = 0.0


        For Each _SiteLocationRow In _SiteLocationDataTable.Rows

            sngSiteCount += 1
            'Load the total quantities

            If ((mRegionID.Contains("*") And _SiteLocationRow._Region.Trim.StartsWith(mRegionID.Trim.TrimEnd("*"))) Or (mRegionID.Trim = "" Or mRegionID.Trim = "*") Or _
                _SiteLocationRow._Region.Trim = mRegionID.Trim Or (mRegionID.Trim.StartsWith("*") And _SiteLocationRow._Region.Trim.Contains(mRegionID.Trim.TrimStart("*"))) Or _
                (ReadSiteCategory(_SiteLocationRow.SiteCategories, "SiteCategories") >= 32 And (_SiteLocationRow.SiteName1.Trim <> "" And _SiteLocationRow.SiteName1.Trim.StartsWith(mRegionID.Trim.TrimEnd("*"))) Or _
                 _SiteLocationRow.SiteName2.Trim <> "" And _SiteLocationRow.SiteName2.Trim.StartsWith(mRegionID.Trim.TrimEnd("*")) Or _
                 _SiteLocationRow.SiteName3.Trim <> "" And _SiteLocationRow.SiteName3.Trim.StartsWith(mRegionID.Trim.TrimEnd("*")) Or _
                 _SiteLocationRow.SiteName4.Trim <> "" And _SiteLocationRow.SiteName4.Trim.StartsWith(mRegionID.Trim.TrimEnd("*")) Or _
                 _SiteLocationRow.SiteName5.Trim <> "" And _SiteLocationRow.SiteName5.Trim.StartsWith(mRegionID.Trim.TrimEnd("*"))) Or String.IsNullOrWhiteSpace(mRegionID) Or mRegionID.Trim = "*") AndAlso _
              (ReadSiteCategory(_SiteLocationRow.SiteCategories, "SiteCategories") > 1 And Not ReadSiteCategory(_SiteLocationRow.SiteCategories, "SiteCategories") = 24 And Not ReadSiteCategory(_SiteLocationRow.SiteCategories, "SiteCategories") = 25 _
               And Not ReadSiteCategory(_SiteLocationRow.SiteCategories, "SiteCategories") = 26 And Not ReadSiteCategory(_SiteLocationRow.SiteCategories, "SiteCategories") = 27) Then

                ' Reaching this point means the row passed two tests. The first is the region
                ' test: prefix, exact or substring match on mRegionID, a blank or "*" filter, or a
                ' SiteName match. Because VB And binds tighter than Or, only the SiteName1 clause
                ' is tied to category 32 or above. The second test requires a category above 1
                ' that is not 24 to 27.
                intArea = 0 'setup determine if the stop is in the bounded area 
                If radBoundedAreaOn Then
                    ' Same boundary test as in SearchForMatchingRegion, where a result of 1 means
                    ' inside.
                    intArea = testBoundaryArea(1, _SiteLocationRow.Latitude, _SiteLocationRow.Longitude, BoundedAreaLat, BoundedAreaLong, BoundedAreaRadius)
                End If

                ' Same inclusion rule as the region search: bounding off, no bounding option set,
                ' or inside the area.
                If radBoundedAreaNone Or (Not radBoundedAreaNone And Not radBoundedAreaOn) Or _
                    (radBoundedAreaOn And intArea = 1) Then 'only include the information if it is in the boundry

                    ' Only sites with category 32 or above add to the quantities. When
                    ' ModelOnlySelectedSitesOn is set, the threshold rises to 33.
                    If (ReadSiteCategory(_SiteLocationRow.SiteCategories, "SiteCategories") >= 32 And Not ModelOnlySelectedSitesOn) Or (ReadSiteCategory(_SiteLocationRow.SiteCategories, "SiteCategories") >= 33 And ModelOnlySelectedSitesOn) Then
                        If Not String.IsNullOrWhiteSpace(_SiteLocationRow.Quantity1) Then
                            ' The trimmed text is converted to a number implicitly, and the sum is
                            ' stored back as a whole number in the Long slot. Text that is not
                            ' numeric raises an InvalidCastException.
                            sngQuantity(1) += _SiteLocationRow.Quantity1.Trim
                        End If

                        If Not String.IsNullOrWhiteSpace(_SiteLocationRow.Quantity2) Then
                            sngQuantity(2) += _SiteLocationRow.Quantity2.Trim
                        End If

                        If Not String.IsNullOrWhiteSpace(_SiteLocationRow.Quantity3) Then
                            sngQuantity(3) += _SiteLocationRow.Quantity3.Trim
                        End If

                        If Not String.IsNullOrWhiteSpace(_SiteLocationRow.Quantity4) Then
                            sngQuantity(4) += _SiteLocationRow.Quantity4.Trim
                        End If

                        If Not String.IsNullOrWhiteSpace(_SiteLocationRow.Quantity5) Then
                            sngQuantity(5) += _SiteLocationRow.Quantity5.Trim
                        End If
                    End If
                End If
            End If
        Next

        ' Inbound totals per product come from TotalInboundQuantity, using the same 1 to 5
        ' indexing as the outbound quantities.
        sngIOQuantity(1) = TotalInboundQuantity(1)
        sngIOQuantity(2) = TotalInboundQuantity(2)
        sngIOQuantity(3) = TotalInboundQuantity(3)
        sngIOQuantity(4) = TotalInboundQuantity(4)
        sngIOQuantity(5) = TotalInboundQuantity(5)

        '****************************************************************
        Label67.Text = "Total I/O"
        ' The "###,###.##" format has no required digits, so 1234567 shows as "1,234,567" and a
        ' zero total shows as an empty label.
        Label62.Text = sngQuantity(1).ToString("###,###.##")
        Label63.Text = sngQuantity(2).ToString("###,###.##")
        Label64.Text = sngQuantity(3).ToString("###,###.##")
        Label65.Text = sngQuantity(4).ToString("###,###.##")
        Label66.Text = sngQuantity(5).ToString("###,###.##")
        ' The grand total is summed from the Long values before formatting, so the blank zero
        ' columns do not affect it.
        Label68.Text = (sngQuantity(1) + sngQuantity(2) + sngQuantity(3) + sngQuantity(4) + sngQuantity(5)).ToString("###,###.##")

        'Inbound
        Label152.Text = sngIOQuantity(1).ToString("###,###.##")
        Label153.Text = sngIOQuantity(2).ToString("###,###.##")
        Label154.Text = sngIOQuantity(3).ToString("###,###.##")
        Label155.Text = sngIOQuantity(4).ToString("###,###.##")
        Label156.Text = sngIOQuantity(5).ToString("###,###.##")
        Label151.Text = (sngIOQuantity(1) + sngIOQuantity(2) + sngIOQuantity(3) + sngIOQuantity(4) + sngIOQuantity(5)).ToString("###,###.##")

        ' The pie chart is drawn only after the quantity labels are filled.
        ServicePieChart("Top", "Facility")

        '**********************************************************************************
        If IsNumeric(Label129.Text) And IsNumeric(lblOptCustomers.Text) Then
            If CDbl(lblOptCustomers.Text) > 0 And sngQuantity(1) > 0 Then
                ' The optimized service level is 100 minus Label129 as a percentage of
                ' lblOptCustomers. For example, 5 out of 200 gives 100 - 2.5 = 97.5. Every product
                ' column shows the same figure, but only where that product's quantity is above
                ' zero. The customer check prevents division by zero.
                lblOptCostperMileA.Text = (100 - ((CDec(Label129.Text) / CDec(lblOptCustomers.Text)) * 100)).ToString("###,###.##")
            Else
                lblOptCostperMileA.Text = "0"
            End If

            If CDbl(lblOptCustomers.Text) > 0 And sngQuantity(2) > 0 Then
                lblOptCostperMileB.Text = (100 - ((CDec(Label129.Text) / CDec(lblOptCustomers.Text)) * 100)).ToString("###,###.##")
            Else
                lblOptCostperMileB.Text = "0"
            End If

            If CDbl(lblOptCustomers.Text) > 0 And sngQuantity(3) > 0 Then
                lblOptCostperMileC.Text = (100 - ((CDec(Label129.Text) / CDec(lblOptCustomers.Text)) * 100)).ToString("###,###.##")
            Else
                lblOptCostperMileC.Text = "0"
            End If

            If CDbl(lblOptCustomers.Text) > 0 And sngQuantity(4) > 0 Then
                lblOptCostperMileD.Text = (100 - ((CDec(Label129.Text) / CDec(lblOptCustomers.Text)) * 100)).ToString("###,###.##")
            Else
                lblOptCostperMileD.Text = "0"
            End If

            If CDbl(lblOptCustomers.Text) > 0 And sngQuantity(5) > 0 Then
                lblOptCostperMileE.Text = (100 - ((CDec(Label129.Text) / CDec(lblOptCustomers.Text)) * 100)).ToString("###,###.##")
            Else
                lblOptCostperMileE.Text = "0"
            End If
        Else
            lblOptCostperMileA.Text = "0"
            lblOptCostperMileB.Text = "0"
            lblOptCostperMileC.Text = "0"
            lblOptCostperMileD.Text = "0"
            lblOptCostperMileE.Text = "0"
        End If

        If IsNumeric(Label126.Text) And IsNumeric(lblSimCustomers.Text) Then
            If CDbl(lblSimCustomers.Text) > 0 And sngQuantity(1) > 0 Then
                ' The simulated service level uses the same formula with Label126 over
                ' lblSimCustomers. Non-numeric text in either label sets all five columns to "0".
                lblSimCostperMileA.Text = (100 - ((CDec(Label126.Text) / CDec(lblSimCustomers.Text)) * 100)).ToString("###,###.##")
            Else
                lblSimCostperMileA.Text = "0"
            End If

            If CDbl(lblSimCustomers.Text) > 0 And sngQuantity(2) > 0 Then
                lblSimCostperMileB.Text = (100 - ((CDec(Label126.Text) / CDec(lblSimCustomers.Text)) * 100)).ToString("###,###.##")
            Else
                lblSimCostperMileB.Text = "0"
            End If

            If CDbl(lblSimCustomers.Text) > 0 And sngQuantity(3) > 0 Then
                lblSimCostperMileC.Text = (100 - ((CDec(Label126.Text) / CDec(lblSimCustomers.Text)) * 100)).ToString("###,###.##")
            Else
                lblSimCostperMileC.Text = "0"
            End If

            If CDbl(lblSimCustomers.Text) > 0 And sngQuantity(4) > 0 Then
                lblSimCostperMileD.Text = (100 - ((CDec(Label126.Text) / CDec(lblSimCustomers.Text)) * 100)).ToString("###,###.##")
            Else
                lblSimCostperMileD.Text = "0"
            End If

            If CDbl(lblSimCustomers.Text) > 0 And sngQuantity(5) > 0 Then
                lblSimCostperMileE.Text = (100 - ((CDec(Label126.Text) / CDec(lblSimCustomers.Text)) * 100)).ToString("###,###.##")
            Else
                lblSimCostperMileE.Text = "0"
            End If
        Else
            lblSimCostperMileA.Text = "0"
            lblSimCostperMileB.Text = "0"
            lblSimCostperMileC.Text = "0"
            lblSimCostperMileD.Text = "0"
            lblSimCostperMileE.Text = "0"
        End If

        ' A blank SimAWD entry becomes "0". Numeric text is then reformatted to one decimal, so
        ' "12.34" becomes "12.3", and "0" becomes an empty label because the format has no
        ' required digits.
        If SimAWD(1) <> "" Then
            lblSimRtsA.Text = SimAWD(1)
        Else
            lblSimRtsA.Text = "0"
        End If
        If IsNumeric(lblSimRtsA.Text) Then
            lblSimRtsA.Text = CDec(lblSimRtsA.Text).ToString("###.#")
        End If

        If SimAWD(2) <> "" Then
            lblSimRtsB.Text = SimAWD(2)
        Else
            lblSimRtsB.Text = "0"
        End If
        If IsNumeric(lblSimRtsB.Text) Then
            lblSimRtsB.Text = CDec(lblSimRtsB.Text).ToString("###.#")
        End If

        If SimAWD(3) <> "" Then
            lblSimRtsC.Text = SimAWD(3)
        Else
            lblSimRtsC.Text = "0"
        End If
        If IsNumeric(lblSimRtsC.Text) Then
            lblSimRtsC.Text = CDec(lblSimRtsC.Text).ToString("###.#")
        End If

        If SimAWD(4) <> "" Then
            lblSimRtsD.Text = SimAWD(4)
        Else
            lblSimRtsD.Text = "0"
        End If
        If IsNumeric(lblSimRtsD.Text) Then
            lblSimRtsD.Text = CDec(lblSimRtsD.Text).ToString("###.#")
        End If

        If SimAWD(5) <> "" Then
            lblSimRtsE.Text = SimAWD(5)
        Else
            lblSimRtsE.Text = "0"
        End If
        If IsNumeric(lblSimRtsE.Text) Then
            lblSimRtsE.Text = CDec(lblSimRtsE.Text).ToString("###.#")
        End If


        ' The optimized AWD columns follow the same blank, "0" and one-decimal rules as the
        ' simulated ones.
        If OptAWD(1) <> "" Then
            lblOptRtsA.Text = OptAWD(1)
        Else
            lblOptRtsA.Text = "0"
        End If
        If IsNumeric(lblOptRtsA.Text) Then
            lblOptRtsA.Text = CDec(lblOptRtsA.Text).ToString("###.#")
        End If

        If OptAWD(2) <> "" Then
            lblOptRtsB.Text = OptAWD(2)
        Else
            lblOptRtsB.Text = "0"
        End If
        If IsNumeric(lblOptRtsB.Text) Then
            lblOptRtsB.Text = CDec(lblOptRtsB.Text).ToString("###.#")
        End If

        If OptAWD(3) <> "" Then
            lblOptRtsC.Text = OptAWD(3)
        Else
            lblOptRtsC.Text = "0"
        End If
        If IsNumeric(lblOptRtsC.Text) Then
            lblOptRtsC.Text = CDec(lblOptRtsC.Text).ToString("###.#")
        End If

        If OptAWD(4) <> "" Then
            lblOptRtsD.Text = OptAWD(4)
        Else
            lblOptRtsD.Text = "0"
        End If
        If IsNumeric(lblOptRtsD.Text) Then
            lblOptRtsD.Text = CDec(lblOptRtsD.Text).ToString("###.#")
        End If

        If OptAWD(5) <> "" Then
            lblOptRtsE.Text = OptAWD(5)
        Else
            lblOptRtsE.Text = "0"
        End If
        If IsNumeric(lblOptRtsE.Text) Then
            lblOptRtsE.Text = CDec(lblOptRtsE.Text).ToString("###.#")
        End If
        '********************************************************************************

        If SimSvcStd(1) <> "" Then
            ' Service-standard text is copied without numeric formatting. Background and width are
            ' reset on every click, so each column is restored to WhiteSmoke and 70 pixels
            ' regardless of any earlier styling.
            lblSimTransDaysA.Text = SimSvcStd(1)
        Else
            lblSimTransDaysA.Text = "0"
        End If
        lblSimTransDaysA.BackColor = Color.WhiteSmoke
        lblSimTransDaysA.Width = 70

        If SimSvcStd(2) <> "" Then
            lblSimTransDaysB.Text = SimSvcStd(2)
        Else
            lblSimTransDaysB.Text = "0"
        End If
        lblSimTransDaysB.BackColor = Color.WhiteSmoke
        lblSimTransDaysB.Width = 70

        If SimSvcStd(3) <> "" Then
            lblSimTransDaysC.Text = SimSvcStd(3)
        Else
            lblSimTransDaysC.Text = "0"
        End If
        lblSimTransDaysC.BackColor = Color.WhiteSmoke
        lblSimTransDaysC.Width = 70

        If SimSvcStd(4) <> "" Then
            lblSimTransDaysD.Text = SimSvcStd(4)
        Else
            lblSimTransDaysD.Text = "0"
        End If
        lblSimTransDaysD.BackColor = Color.WhiteSmoke
        lblSimTransDaysD.Width = 70

        If SimSvcStd(5) <> "" Then
            lblSimTransDaysE.Text = SimSvcStd(5)
        Else
            lblSimTransDaysE.Text = "0"
        End If
        lblSimTransDaysE.BackColor = Color.WhiteSmoke
        lblSimTransDaysE.Width = 70

        ' The optimized service standards follow the same copy and reset rules as the simulated
        ' columns.
        If OptSvcStd(1) <> "" Then
            lblOptTransDaysA.Text = OptSvcStd(1)
        Else
            lblOptTransDaysA.Text = "0"
        End If
        lblOptTransDaysA.BackColor = Color.WhiteSmoke
        lblOptTransDaysA.Width = 70

        If OptSvcStd(2) <> "" Then
            lblOptTransDaysB.Text = OptSvcStd(2)
        Else
            lblOptTransDaysB.Text = "0"
        End If
        lblOptTransDaysB.BackColor = Color.WhiteSmoke
        lblOptTransDaysB.Width = 70

        If OptSvcStd(3) <> "" Then
            lblOptTransDaysC.Text = OptSvcStd(3)
        Else
            lblOptTransDaysC.Text = "0"
        End If
        lblOptTransDaysC.BackColor = Color.WhiteSmoke
        lblOptTransDaysC.Width = 70

        If OptSvcStd(4) <> "" Then
            lblOptTransDaysD.Text = OptSvcStd(4)
        Else
            lblOptTransDaysD.Text = "0"
        End If
        lblOptTransDaysD.BackColor = Color.WhiteSmoke
        lblOptTransDaysD.Width = 70

        If OptSvcStd(5) <> "" Then
            lblOptTransDaysE.Text = OptSvcStd(5)
        Else
            lblOptTransDaysE.Text = "0"
        End If
        lblOptTransDaysE.BackColor = Color.WhiteSmoke
        lblOptTransDaysE.Width = 70


        ' The adapter is always set here, so this releases it and clears both references before
        ' the handler returns.
        If _SiteLocationTableAdapter IsNot Nothing Then
            _SiteLocationTableAdapter.Dispose()
            _SiteLocationTableAdapter.Connection.Close()
            _SiteLocationTableAdapter = Nothing
            _SiteLocationDataTable = Nothing
        End If

    End Sub

End Class
