Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

#Region "Charts"

    ''' <summary>
    ''' Fills the four slices of the cost pie of the optimum ("Opt") or simulated solution with the
    ''' four values and their captions. Negative or non-numeric values count as 0.
    ''' </summary>
    Private Sub PieChart(ByVal SimOrOpt As String, ByVal Value0 As Object, ByVal Value1 As Object, ByVal Value2 As Object, ByVal Value3 As Object,
                         ByVal Caption0 As String, ByVal Caption1 As String, ByVal Caption2 As String, ByVal Caption3 As String)
        FillPie(If(SimOrOpt = "Opt", OptChart, SimChart), {Value0, Value1, Value2, Value3}, {Caption0, Caption1, Caption2, Caption3})
    End Sub

    ''' <summary>The same for the service-level pies (shares of deliveries by days in transit).</summary>
    Private Sub PieChartService(ByVal SimOrOpt As String, ByVal Value0 As Object, ByVal Value1 As Object, ByVal Value2 As Object, ByVal Value3 As Object,
                                ByVal Caption0 As String, ByVal Caption1 As String, ByVal Caption2 As String, ByVal Caption3 As String)
        FillPie(If(SimOrOpt = "Opt", OptChartService, SimChartService), {Value0, Value1, Value2, Value3}, {Caption0, Caption1, Caption2, Caption3})
    End Sub

    Private Shared Sub FillPie(ByVal pie As Chart, ByVal values() As Object, ByVal captions() As String)
        For i As Integer = 0 To 3
            Dim v As Double = If(IsNumeric(values(i)), CDbl(values(i)), 0)
            pie.Series(0).Points(i).SetValueY(Math.Max(0, v))
            pie.Series(0).Points(i).LegendText = captions(i)
        Next
        pie.Invalidate()
    End Sub

    ''' <summary>
    ''' Shows the highest DC capacity use of each solution (lblOptCapMaximum / lblSimCapMaximum, as
    ''' the analytics view has just set them) as a bar, red once it passes 100%.
    ''' </summary>
    Private Sub CapacityChart()
        For Each pair As KeyValuePair(Of Chart, Label) In {New KeyValuePair(Of Chart, Label)(OptAlternativeSolutionsChart, lblOptCapMaximum),
                                                           New KeyValuePair(Of Chart, Label)(SimAlternativeSolutionsChart, lblSimCapMaximum)}
            Dim text As String = pair.Value.Text.Replace("%", "").Trim
            Dim use As Double = If(IsNumeric(text), CDbl(text), 0)
            Dim points As DataPointCollection = pair.Key.Series(0).Points
            points.Clear()
            points.Add(New DataPoint(0, use))
            points(0).Color = If(use > 100, Color.Red, Color.SteelBlue)
            pair.Key.Invalidate()
        Next
    End Sub

    ''' <summary>Closes the analytics view if it is open, as its own button does.</summary>
    Private Sub AnalysisPanelOff()
        If grpMonitor.Visible Then btnAnalysis_Click(btnAnalysis, EventArgs.Empty)
    End Sub

#End Region

#Region "Warehouse variable rate"

    Dim mWhsVarRate(5) As Decimal
    ''' <summary>
    ''' Warehouse variable rate (cost per unit handled) of products A to E in slots 1 to 5, set and
    ''' read by the main window beside OutTransRate and InTransRate.
    ''' </summary>
    Public Property WhsVarRate(ByVal index As Integer) As Decimal
        Get
            Return mWhsVarRate(index)
        End Get
        Set(ByVal value As Decimal)
            mWhsVarRate(index) = value
        End Set
    End Property

#End Region

#Region "Routing time windows"

    ''' <summary>
    ''' Tests whether stop j can follow stop i on a route. The route leaves at StartTime (minutes, or
    ''' "hh:mm"), reaches i after TravelToI hours, waits for i's window to open (CWTime row 3) and
    ''' must arrive before it closes (CWTime row 4, when set, and EndWindowI when positive); it then
    ''' spends StopTimeI minutes there and drives TravelIJ hours to j, where the same tests apply.
    ''' Driving beyond DriveTime hours needs a layover. Returns -1 when the pair breaks a window or the
    ''' driving limit, else the arrival minute at j; CWTime(1, 0) and (2, 0) keep the arrivals at i
    ''' and j. With open times (boolOpenTime) only the driving limit applies.
    ''' </summary>
    Private Function TimeWindows(ByVal Prdts As Integer, ByVal CurrentOptPosition As Integer, ByVal DepotName As String, ByVal RouteI As Integer,
                                 ByVal RouteJ As Integer, ByVal StopI As Integer, ByVal StopJ As Integer, ByVal Unused8 As Integer,
                                 ByVal SiteNameI As String, ByVal SiteNameJ As String, ByVal Text11 As String, ByVal Text12 As String,
                                 ByVal Text13 As String, ByVal Text14 As String, ByVal Text15 As String, ByVal Text16 As String,
                                 ByVal Unused17 As Integer, ByVal TravelToI As Double, ByVal TravelToJ As Double, ByVal TravelIJ As Double,
                                 ByVal Unused21 As Integer, ByVal StopTimeI As Double, ByVal StopTimeJ As Double, ByVal StartTime As String,
                                 ByVal HoursDay As Double, ByVal DriveTime As Double, ByVal Layover As Boolean, ByVal Value28 As Double,
                                 ByVal Value29 As Double, ByVal Value30 As Double, ByVal Value31 As Double, ByVal Value32 As Double,
                                 ByVal Value33 As Double, ByVal Value34 As Double, ByVal Value35 As Double, ByVal Value36 As Double,
                                 ByVal Text37 As String, ByVal EndWindowI As Double, ByVal EndWindowJ As Double, ByVal StepCode As Integer,
                                 ByVal boolOpenTime As Boolean, ByVal Text42 As String, ByVal Text43 As String, ByVal Unused44 As Integer) As Integer
        If DriveTime > 0 And TravelToI + TravelIJ > DriveTime And Not Layover Then Return -1
        Dim start As Double
        If StartTime IsNot Nothing AndAlso StartTime.Contains(":") Then
            Dim t As TimeSpan
            If TimeSpan.TryParse(StartTime.Trim, t) Then start = t.TotalMinutes
        Else
            start = Val(StartTime)
        End If
        Dim arriveI As Double = start + TravelToI * 60
        Dim arriveJ As Double
        If Not boolOpenTime Then
            If Not InWindow(StopI, EndWindowI, arriveI) Then Return -1
            arriveJ = arriveI + StopTimeI + TravelIJ * 60
            If Not InWindow(StopJ, EndWindowJ, arriveJ) Then Return -1
        Else
            arriveJ = arriveI + StopTimeI + TravelIJ * 60
        End If
        CWTime(1, 0) = CInt(arriveI)
        CWTime(2, 0) = CInt(arriveJ)
        Return CInt(arriveJ)
    End Function

    ' Moves an early arrival to the opening of the stop's window and tests it against the close.
    Private Function InWindow(ByVal StopIndex As Integer, ByVal EndWindow As Double, ByRef Arrival As Double) As Boolean
        If StopIndex > 0 And StopIndex <= CWTime.GetUpperBound(1) Then
            If CWTime(3, StopIndex) > Arrival Then Arrival = CWTime(3, StopIndex)
            If CWTime(4, StopIndex) > 0 And Arrival > CWTime(4, StopIndex) Then Return False
        End If
        Return Not (EndWindow > 0 And Arrival > EndWindow)
    End Function

    ''' <summary>
    ''' Day number of a date text (days since 1 January 1900), so two ship dates fall on the same day
    ''' when their numbers match. Text that is not a date gives 0.
    ''' </summary>
    Private Function DetermineNumberofDays(ByVal DateText As String) As Integer
        Dim d As Date
        If DateText Is Nothing OrElse Not Date.TryParse(DateText.Trim, d) Then Return 0
        Return CInt((d.Date - New Date(1900, 1, 1)).TotalDays)
    End Function

#End Region

#Region "Routines of the main window and the what-if panel"

    ''' <summary>
    ''' Road distance between two sites: the external distance table (SearchDistance) when it holds
    ''' the lane, otherwise the main window's estimate from the coordinates.
    ''' </summary>
    Private Function Distance(ByVal stepx As Decimal, ByVal stepY As Decimal, ByVal OptLatitude As String, ByVal OptLongitude As String,
                              ByVal RowLatitude As String, ByVal RowLongitude As String, ByVal FrSiteName As String, ByVal FrCity As String,
                              ByVal FrState As String, ByVal FrZipCode As String, ByVal ToCity As String, ByVal ToState As String,
                              ByVal ToZipCode As String, ByVal ToSiteName As String, Optional ByVal FrPosition As Integer = 0,
                              Optional ByVal ToPosition As Integer = 0) As Single
        Distance = SearchDistance(stepx, stepY, OptLatitude, OptLongitude, RowLatitude, RowLongitude, FrSiteName, FrCity, FrState, FrZipCode,
                                  ToCity, ToState, ToZipCode, ToSiteName, FrPosition, ToPosition)
        If Distance = 0 Then Distance = frmMainForm.Distance(stepx, stepY, OptLatitude, OptLongitude, RowLatitude, RowLongitude)
    End Function

    ''' <summary>The main window's span of the candidate sites, with this list's mileage factor.</summary>
    Private Function CandidateSites(ByRef strMaxLatitude As String, ByRef strMinLatitude As String, ByRef strMaxLongitude As String,
                                    ByRef strMinLongitude As String) As Decimal
        Dim factor As Decimal = CDec(Val(MileageFactor))
        ' The span stays as passed when no customer site qualifies, so it starts as numeric text, as
        ' frmMainForm's own caller starts it ("000000").
        If strMaxLatitude Is Nothing Then strMaxLatitude = "000000" : strMinLatitude = "000000" : strMaxLongitude = "000000" : strMinLongitude = "000000"
        CandidateSites = frmMainForm.CandidateSites(strMaxLatitude, strMinLatitude, strMaxLongitude, strMinLongitude, factor)
        MileageFactor = CStr(factor)
    End Function

    Private Function WebOptTextInsert(ByVal WebColor As String, Optional ByVal Selected As Integer = 0) As String
        Return frmMainForm.WebOptTextInsert(WebColor, Selected)
    End Function

    Private Function WebOptImageInsert(ByVal wbLat As String, ByVal wbLong As String, ByVal DC_Counter As Integer) As String
        Return frmMainForm.WebOptImageInsert(wbLat, wbLong, DC_Counter)
    End Function

    ''' <summary>The main window's map header; the round-trip caption has no place in it.</summary>
    Private Function WebHeaderInsert(ByVal RndTripText As String) As String
        Return frmMainForm.WebHeaderInsert()
    End Function

    ''' <summary>
    ''' The whole page of a driving-directions map (the "Excel Directions" map): Google's directions
    ''' service routes from Origin to Destination through the Waypoints ({location: '...'} items),
    ''' in the order given, and draws the route. Origin and Destination come quoted.
    ''' </summary>
    Private Function WebHeaderInsert1(ByVal Origin As String, ByVal Destination As String, ByVal Waypoints As String) As String
        Return "<!DOCTYPE html>" & vbCrLf &
            "<html>" & vbCrLf &
            "<head>" & vbCrLf &
            "<meta http-equiv=""x-ua-compatible"" content=""IE=edge""/>" & vbCrLf &
            "<title>Google Maps Directions</title>" & vbCrLf &
            "<meta name=""viewport"" content=""initial-scale=1.0, user-scalable=no"">" & vbCrLf &
            "<meta charset=""utf-8"">" & vbCrLf &
            "<style>" & vbCrLf &
            " html, body, #map-canvas {" & vbCrLf &
            "   height: 100%;" & vbCrLf &
            "   margin: 0px;" & vbCrLf &
            "   padding: 0px" & vbCrLf &
            "}" & vbCrLf &
            "</style>" & vbCrLf &
            "<script src=""https://maps.googleapis.com/maps/api/js?v=weekly&key=YOUR_GOOGLE_MAPS_API_KEY&sensor=false""></script>" & vbCrLf &
            "<script>" & vbCrLf &
            "function initialize() {" & vbCrLf &
            "  var directionsService = new google.maps.DirectionsService();" & vbCrLf &
            "  var directionsDisplay = new google.maps.DirectionsRenderer();" & vbCrLf &
            "  var map = new google.maps.Map(document.getElementById(""map-canvas""), {zoom: 6, scaleControl: true});" & vbCrLf &
            "  directionsDisplay.setMap(map);" & vbCrLf &
            "  directionsService.route({origin: " & Origin & ", destination: " & Destination & "," & vbCrLf &
            "      waypoints: [" & Waypoints & "], optimizeWaypoints: false, travelMode: google.maps.TravelMode.DRIVING}," & vbCrLf &
            "    function(response, status) {" & vbCrLf &
            "      if (status == google.maps.DirectionsStatus.OK) { directionsDisplay.setDirections(response); }" & vbCrLf &
            "    });" & vbCrLf &
            "}" & vbCrLf &
            "google.maps.event.addDomListener(window, 'load', initialize);" & vbCrLf &
            "</script>" & vbCrLf &
            WebFooterInsert2()
    End Function

    Private Function WebInfoWindowInsert(ByVal marker As String, ByVal marker_Counter As Integer, ByVal Name As String, ByVal City As String,
                                         ByVal State As String, ByVal PostalCode As String, ByVal AddInsert1 As String, ByVal AddInsert2 As String) As String
        Return frmMainForm.WebInfoWindowInsert(marker, marker_Counter, Name, City, State, PostalCode, AddInsert1, AddInsert2)
    End Function

    Private Function WebFooterInsert1() As String
        Return frmMainForm.WebFooterInsert1()
    End Function

#End Region

#Region "Handlers"

    ''' <summary>
    ''' Shows the CO2 comparison: the lower table of the analytics view takes its CO2 layout (neither
    ''' cost nor service flag set) and, when the view is open, is drawn again.
    ''' </summary>
    Private Sub btnCO2_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles btnCO2.Click
        mbtnCost = False
        mbtnSrv = False
        mbtnCO2 = True
        lblCompareSolutions.Text = "Compare Solutions - CO2"
        btnSavings.TextAlign = ContentAlignment.TopCenter
        btnCost.TextAlign = ContentAlignment.TopCenter
        btnSrv.TextAlign = ContentAlignment.TopCenter
        btnCO2.TextAlign = ContentAlignment.BottomCenter
        If grpMonitor.Visible Then
            btnAnalysis_Click(btnAnalysis, e)
            btnAnalysis_Click(btnAnalysis, e)
        End If
    End Sub

    ''' <summary>Saves the metrics on show (title, column heads, the listed lines and the analysis) as a report.</summary>
    Private Sub btnSaveMetrics_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSaveMetrics.Click
        Dim report As New System.Text.StringBuilder
        report.AppendLine(lblChartMetrics.Text)
        report.AppendLine(LBxLabel.Text)
        For Each line As Object In LBxLannoTro.Items
            report.AppendLine(CStr(line))
        Next
        report.AppendLine(txtAnalysis.Text)
        Reports("LS_Metrics.txt", report.ToString)
    End Sub

    ''' <summary>The scale label redraws the graph at the scale set, as the graph's own labels do.</summary>
    Private Sub lblScale_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblScale.Click
        btnGraphRefresh.PerformClick()
    End Sub

    ''' <summary>Pointing at the scale label shows the scale the graph is drawn at.</summary>
    Private Sub lblScale_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles lblScale.MouseHover
        lblScale.Text = "Scale: " & tbScale.Text & " " & dotMiKm
    End Sub

    ''' <summary>
    ''' A click on the list offers the buttons for the selection (clear, delete) and shows the
    ''' coordinates of a single selected site. The DC (category 16 or 17) and the customer
    ''' (category 32 and up) among the selected sites are the pair that Distance From/To blocks.
    ''' </summary>
    Private Sub lstSites_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lstSites.Click
        btnClearSelected.Visible = lstSites.SelectedItems.Count > 0
        btnDeleteSelected.Visible = lstSites.SelectedItems.Count > 0
        If lstSites.SelectedItems.Count = 1 Then
            Dim site As Sites = CType(lstSites.SelectedItems(0), Sites)
            lblLatLong.Text = site.Latitude & ", " & site.Longitude
        End If
        SelectedDCSiteName = ""
        SelectedCustomerSiteName = ""
        For Each picked As Sites In lstSites.SelectedItems
            Dim intCategory As Integer = ReadSiteCategory(picked.SiteCategories, "SiteCategories")
            If intCategory = 16 Or intCategory = 17 Then SelectedDCSiteName = picked.SiteName.Trim
            If intCategory >= 32 Then SelectedCustomerSiteName = picked.SiteName.Trim
        Next
        ' The first selected site is the stop the route edits (Remove, Before, After, New Route) work
        ' on; a second one is the stop it goes before or after.
        If lstSites.SelectedItems.Count > 0 Then
            intSelectedID = CType(lstSites.SelectedItems(0), Sites).ID
            RouteSlot(intSelectedID, selectedRoute, selectedSeq)
            targetRoute = "" : targetSeq = ""
            If lstSites.SelectedItems.Count = 2 Then RouteSlot(CType(lstSites.SelectedItems(1), Sites).ID, targetRoute, targetSeq)
        End If
    End Sub

#End Region

End Class
