' Generates the pieces of an HTML and JavaScript page that shows sites, proximity areas, stop
' markers and route lines on a Google map. It also handles the map buttons, the scale bar,
' route-data time stamps, service-radius parsing, delivery-time conversion and the route cost
' summary. The fragment builders read shared class fields such as proximityLat,
' mCurrentSolutionID, mRouting and UpdateRouteDataOn. The marker variables declared by
' WebRowTextInsert must appear in the script before the markers from WebRowImageInsert that name
' them. Both map handlers call createroutemap first and only then show MapFile.html from
' LSFileFolder, either through RunMaps or in the wbShowRoute browser.
Imports System.Math
Imports System.Drawing
Imports System.IO
Imports System.Collections.Generic
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Closes the head section that the other fragments write into. It adds an empty div with id
    ''' map-canvas and then closes body and html, so it has to be the last text appended to the
    ''' page.
    ''' </summary>
    Private Function WebFooterInsert2() As String

        'This creates the footer code to be used in the html for presenting the google maps
        WebFooterInsert2 = " </head>" & vbNewLine & _
                            " <body>" & vbNewLine & _
                            "  <div id=""map-canvas""></div>" & vbNewLine & _
                            " </body>" & vbNewLine & _
                            "</html>" & vbNewLine

    End Function

    ''' <summary>
    ''' Emits two polygons that both draw onto a script variable named map. The first polygon uses
    ''' corners 1 to 4 of proximityLat0/proximityLong0 and is drawn in green. The second uses
    ''' corners 1 to 4 of proximityLat/proximityLong and may also get that set's centre point as an
    ''' extra vertex.
    ''' </summary>
    Private Function WebDrawTriangle() As String

        'creates javascript graphic function calls for displaying the site profiling parameters on the google map
        Dim i As Integer
        ' Index 0 is not used. Indexes 1 to 4 hold the corners, and index 5 holds the second set's
        ' centre point, which is copied from index 0 of that set.
        Dim tempProx0Lat(5) As Decimal
        Dim tempProx0Long(5) As Decimal
        Dim usedefaults As Boolean
        ' A corner stored as 0 counts as unset and falls back to index 0 of the same array. For
        ' example, if proximityLat0(3) is 0 and proximityLat0(0) is 41.5, corner 3 gets latitude
        ' 41.5.
        For i = 1 To 4
            If proximityLat0(i) <> 0 Then
                tempProx0Lat(i) = proximityLat0(i)
            Else
                tempProx0Lat(i) = proximityLat0(0)
            End If
            If proximityLong0(i) <> 0 Then
                tempProx0Long(i) = proximityLong0(i)
            Else
                tempProx0Long(i) = proximityLong0(0)
            End If
        Next
        WebDrawTriangle = vbNewLine & vbNewLine & "// Define the LatLng coordinates for the polygon's path." & vbNewLine & vbNewLine & " var triangleCoords1 = [" & vbNewLine & _
                    "{lat: " & tempProx0Lat(1) & ", lng: " & tempProx0Long(1) & "}," & vbNewLine & _
                    "{lat: " & tempProx0Lat(2) & ", lng: " & tempProx0Long(2) & "}," & vbNewLine & _
                    "{lat: " & tempProx0Lat(3) & ", lng: " & tempProx0Long(3) & "}," & vbNewLine & _
                    "{lat: " & tempProx0Lat(4) & ", lng: " & tempProx0Long(4) & "}" & vbNewLine & "];" & vbNewLine & vbNewLine
        ' Both the stroke opacity and the fill opacity are low, so the first area shows as a faint
        ' tint under the markers.
        WebDrawTriangle = WebDrawTriangle & "// Construct the polygon." & vbNewLine & "var proximityTriangle1 = new google.maps.Polygon({" & vbNewLine & _
            "path: triangleCoords1," & vbNewLine & _
            "strokeColor: '008000'," & vbNewLine & _
            "strokeOpacity: 0.08," & vbNewLine & _
            "strokeWeight: 1," & vbNewLine & _
            "fillColor: '008000'," & vbNewLine & _
            "fillOpacity: 0.10" & vbNewLine & _
        "});" & vbNewLine
        WebDrawTriangle = WebDrawTriangle & "proximityTriangle1.setMap(map);" & vbNewLine

        ' Tracks whether any corner of the second set fell back to its index 0 value. If one did,
        ' the centre vertex is left out of the second path.
        usedefaults = False
        For i = 1 To 4
            If proximityLat(i) <> 0 Then
                tempProx0Lat(i) = proximityLat(i)
            Else
                tempProx0Lat(i) = proximityLat(0)
                usedefaults = True
            End If
            If proximityLong(i) <> 0 Then
                tempProx0Long(i) = proximityLong(i)
            Else
                tempProx0Long(i) = proximityLong(0)
                usedefaults = True
            End If
        Next
        ' Holds the second set's centre point so it can be spliced between corners below.
        tempProx0Lat(5) = proximityLat(0)
        tempProx0Long(5) = proximityLong(0)

        WebDrawTriangle = WebDrawTriangle & vbNewLine & vbNewLine & "// Define the LatLng coordinates for the polygon's path." & vbNewLine & vbNewLine & " var triangleCoords2 = [" & vbNewLine
        ' The centre vertex goes into one of four places, chosen by the quadrant the second centre
        ' lies in relative to the first centre. Here both its latitude and its longitude are
        ' greater, so it comes before corner 1. All four tests use strict comparisons, so at most
        ' one of them matches, and an equal latitude or longitude inserts nothing.
        If usedefaults = False And proximityLat(0) > proximityLat0(0) And proximityLong(0) > proximityLong0(0) Then
            WebDrawTriangle = WebDrawTriangle & "{lat: " & tempProx0Lat(5) & ", lng: " & tempProx0Long(5) & "}," & vbNewLine
        End If

        WebDrawTriangle = WebDrawTriangle & "{lat: " & tempProx0Lat(1) & ", lng: " & tempProx0Long(1) & "}," & vbNewLine

        ' Lower latitude but greater longitude puts the centre vertex between corners 1 and 2.
        If usedefaults = False And proximityLat(0) < proximityLat0(0) And proximityLong(0) > proximityLong0(0) Then
            WebDrawTriangle = WebDrawTriangle & "{lat: " & tempProx0Lat(5) & ", lng: " & tempProx0Long(5) & "}," & vbNewLine
        End If

        WebDrawTriangle = WebDrawTriangle & "{lat: " & tempProx0Lat(2) & ", lng: " & tempProx0Long(2) & "}," & vbNewLine

        ' Lower latitude and lower longitude puts the centre vertex between corners 2 and 3.
        If usedefaults = False And proximityLat(0) < proximityLat0(0) And proximityLong(0) < proximityLong0(0) Then
            WebDrawTriangle = WebDrawTriangle & "{lat: " & tempProx0Lat(5) & ", lng: " & tempProx0Long(5) & "}," & vbNewLine
        End If

        WebDrawTriangle = WebDrawTriangle & "{lat: " & tempProx0Lat(3) & ", lng: " & tempProx0Long(3) & "}," & vbNewLine

        ' Greater latitude but lower longitude puts the centre vertex between corners 3 and 4.
        If usedefaults = False And proximityLat(0) > proximityLat0(0) And proximityLong(0) < proximityLong0(0) Then
            WebDrawTriangle = WebDrawTriangle & "{lat: " & tempProx0Lat(5) & ", lng: " & tempProx0Long(5) & "}," & vbNewLine
        End If

        ' The last vertex has no trailing comma. A Google Maps Polygon closes its path back to the
        ' first vertex by itself.
        WebDrawTriangle = WebDrawTriangle & "{lat: " & tempProx0Lat(4) & ", lng: " & tempProx0Long(4) & "}" & vbNewLine

        WebDrawTriangle = WebDrawTriangle & "];" & vbNewLine & vbNewLine
        WebDrawTriangle = WebDrawTriangle & "// Construct the polygon." & vbNewLine & "var proximityTriangle2 = new google.maps.Polygon({" & vbNewLine & _
            "path: triangleCoords2," & vbNewLine & _
            "strokeColor: '333399'," & vbNewLine & _
            "strokeOpacity: 0.08," & vbNewLine & _
            "strokeWeight: 1," & vbNewLine & _
            "fillColor: '333399'," & vbNewLine & _
            "fillOpacity: 0.18" & vbNewLine & _
        "});" & vbNewLine
        WebDrawTriangle = WebDrawTriangle & "proximityTriangle2.setMap(map);" & vbNewLine
    End Function

    ''' <summary>
    ''' Maps a colour file name to a marker image base name and finds which folder holds that image.
    ''' It then declares the JavaScript image variables that WebRowImageInsert's markers refer to by
    ''' name.
    ''' </summary>
    Private Function WebRowTextInsert(ByVal WebColor As String, ByVal tempRouting As Boolean) As String
        Dim WebMarkerIconPath As String
        Dim MarkerIconBaseSize As String = "20"
        Dim MarkerIconSize As String = "20"

        ' Any name not in this list becomes "icon2".
        If WebColor = "gray.png" Then
            WebColor = "gray_marker"
        ElseIf WebColor = "green.png" Then
            WebColor = "green_marker"
        ElseIf WebColor = "orange.png" Then
            WebColor = "orange_marker"
        ElseIf WebColor = "purple.png" Then
            WebColor = "purple_marker"
        ElseIf WebColor = "red.png" Then
            WebColor = "red_marker"
        ElseIf WebColor = "white.png" Then
            WebColor = "white_marker"
        ElseIf WebColor = "yellow.png" Then
            WebColor = "yellow_marker"
        ElseIf WebColor = "black.png" Then
            WebColor = "black_marker"
        ElseIf WebColor = "blue.png" Then
            WebColor = "blue_marker"
        ElseIf WebColor = "brown.png" Then
            WebColor = "brown_marker"
        Else
            WebColor = "icon2"
        End If

        ' The search only checks that the base file (for example red_marker.png) exists, not the
        ' numbered variants. It tries Program Files (x86), then Program Files, then
        ' strInstallFolder, and uses the first folder that has the file.
        If My.Computer.FileSystem.FileExists("c:/Program Files (x86)/Lanlerix" & "" & FilePathFolder & "Data/Markers/" & WebColor & ".png") Then
            WebMarkerIconPath = "c:/Program Files (x86)/Lanlerix" & "" & FilePathFolder & "Data/Markers/"
        ElseIf My.Computer.FileSystem.FileExists("c:/Program Files/Lanlerix" & "" & FilePathFolder & "Data/Markers/" & WebColor & ".png") Then
            WebMarkerIconPath = "c:/Program Files/Lanlerix" & "" & FilePathFolder & "Data/Markers/"
        ElseIf My.Computer.FileSystem.FileExists(strInstallFolder & "Data/Markers/" & WebColor & ".png") Then
            WebMarkerIconPath = strInstallFolder & "Data/Markers/"
        Else
            ' If no local file is found, the web prefix is used with the colour forced to
            ' "yellow", which gives mm_20_yellow.png. In routing mode it gives mm_20_yellow1.png
            ' and so on.
            WebMarkerIconPath = "http://labs.google.com/ridefinder/images/mm_20_"
            WebColor = "yellow"
        End If

        If tempRouting Then
            ' Routing mode declares image0 for the plain colour, then image1 to image36 for
            ' numbered markers in that colour. Marker indexes from 0 to 72 therefore have a
            ' matching variable.
            WebRowTextInsert = "// Add Stop locations on the map" & vbNewLine & " var image0 = new google.maps.MarkerImage(" & Chr(34) & WebMarkerIconPath & WebColor & ".png" & Chr(34) & ", null, null, null, new google.maps.Size(" & MarkerIconSize & "," & MarkerIconSize & "));" & vbNewLine

            For i = 1 To 36
                WebRowTextInsert = WebRowTextInsert & " var image" & i & " = new google.maps.MarkerImage(" & Chr(34) & WebMarkerIconPath & WebColor & i & ".png" & Chr(34) & ", null, null, null, new google.maps.Size(" & MarkerIconSize & "," & MarkerIconSize & "));" & vbNewLine
            Next i
            ' Variables 37 to 72 always use the brown numbered set, whatever the colour. For
            ' example, i = 1 declares image37 pointing at brown_marker1.png.
            For i = 1 To 36
                WebRowTextInsert = WebRowTextInsert & " var image" & (i + 36) & " = new google.maps.MarkerImage(" & Chr(34) & WebMarkerIconPath & "brown_marker" & i & ".png" & Chr(34) & ", null, null, null, new google.maps.Size(" & MarkerIconSize & "," & MarkerIconSize & "));" & vbNewLine
            Next i
        Else
            ' Outside routing, only one variable named image is declared. It is sized by
            ' MarkerIconBaseSize, which currently equals MarkerIconSize.
            WebRowTextInsert = "// Add Customer locations on the map" & vbNewLine & " var image = new google.maps.MarkerImage(" & Chr(34) & WebMarkerIconPath & WebColor & ".png" & Chr(34) & ", null, null, null, new google.maps.Size(" & MarkerIconBaseSize & "," & MarkerIconBaseSize & "));" & vbNewLine
        End If
    End Function

    ''' <summary>
    ''' Returns one marker at wbLat, wbLong and picks which declared image variable it names. For
    ''' example, with solution 8, routing on, UpdateRouteDataOn False and RowMarker 5, the marker
    ''' gets image0. With solution 7 and routing on, it gets image5.
    ''' </summary>
    Private Function WebRowImageInsert(ByVal wbLat As String, ByVal wbLong As String, ByVal RowQuantity As Double, ByVal RowMarker As Integer) As String
        ' 7 is route without sequencing; 7 or 8 is routing with sequencing. If multimarker is used with 8, UpdateRouteDataOn should be true
        If (mCurrentSolutionID = 7 Or mCurrentSolutionID = 8) And mRouting Then
            ' Inside this branch mRouting is already true, so the ElseIf below reduces to a test
            ' for solution 7 with a non-negative marker.
            If RowMarker >= 0 And UpdateRouteDataOn Then
                WebRowImageInsert = "var Customer = new google.maps.Marker({" & vbNewLine & "position: new google.maps.LatLng(" & wbLat & "," & wbLong & ")," & vbNewLine & "map: map," & vbNewLine & "icon: image" & RowMarker & vbNewLine & "});" & vbNewLine & vbNewLine
            ElseIf RowMarker >= 0 And (mCurrentSolutionID = 7 And mRouting) Then
                WebRowImageInsert = "var Customer = new google.maps.Marker({" & vbNewLine & "position: new google.maps.LatLng(" & wbLat & "," & wbLong & ")," & vbNewLine & "map: map," & vbNewLine & "icon: image" & RowMarker & vbNewLine & "});" & vbNewLine & vbNewLine
            Else
                WebRowImageInsert = "var Customer = new google.maps.Marker({" & vbNewLine & "position: new google.maps.LatLng(" & wbLat & "," & wbLong & ")," & vbNewLine & "map: map," & vbNewLine & "icon: image" & "0" & vbNewLine & "});" & vbNewLine & vbNewLine
            End If
        ElseIf RowMarker >= 0 Then
            ' Outside routing, a non-negative RowMarker names imageN, so the variables from
            ' WebRowTextInsert's routing branch must have been declared.
            WebRowImageInsert = "var Customer = new google.maps.Marker({" & vbNewLine & "position: new google.maps.LatLng(" & wbLat & "," & wbLong & ")," & vbNewLine & "map: map," & vbNewLine & "icon: image" & RowMarker & vbNewLine & "});" & vbNewLine & vbNewLine
        Else
            ' A negative RowMarker names the single image variable from the non-routing branch of
            ' WebRowTextInsert. Each marker redeclares var Customer, but the markers already
            ' placed stay on the map because each one is attached through map: map.
            WebRowImageInsert = "var Customer = new google.maps.Marker({" & vbNewLine & _
                                "position: new google.maps.LatLng(" & wbLat & "," & wbLong & ")," & vbNewLine & _
                                "map: map," & vbNewLine & _
                                "icon: image" & vbNewLine & _
                                "});" & vbNewLine & vbNewLine
        End If
    End Function

    ''' <summary>
    ''' Draws a two-point line from X to Y. WebColor is taken as bare hex digits, and the '#' is
    ''' added here, so "FF0000" becomes '#FF0000'. Each call reuses the same variable names, but
    ''' setMap runs at once, so earlier lines stay visible.
    ''' </summary>
    Private Function WebPolyLineInsert(ByVal wbLatX As String, ByVal wbLongX As String, ByVal wbLatY As String, ByVal wbLongY As String, ByVal WebColor As String) As String
        WebPolyLineInsert = "var polyline = [" & vbNewLine & _
                            "new google.maps.LatLng(" & wbLatX & "," & wbLongX & ")," & vbNewLine & _
                            "new google.maps.LatLng(" & wbLatY & "," & wbLongY & ")" & vbNewLine & _
                            "];" & vbNewLine & _
                            "var polyline_overlay = new google.maps.Polyline({" & vbNewLine & _
                            "  path: polyline," & vbNewLine & _
                            "  strokeColor: '#" & WebColor & "'," & vbNewLine & _
                            "  strokeOpacity: 1.0," & vbNewLine & _
                            "  strokeWeight: 2" & vbNewLine & _
                            "});" & vbNewLine & _
                            "polyline_overlay.setMap(map);" & vbNewLine & vbNewLine
    End Function

    ''' <summary>
    ''' Returns the integer after the last '-'. For example, "A-12-3" gives 3. Null, empty, blank or
    ''' dash-free input gives 0. A tail that CInt cannot convert, such as the empty tail of "A-",
    ''' raises an exception to the caller.
    ''' </summary>
    Private Function RouteSequence(ByVal CurrentRowTrans As String) As Integer
        'this for multiple routes with sequence numbers
        RouteSequence = 0
        'logic to handle single event and multievents
        If String.IsNullOrEmpty(CurrentRowTrans) Or String.IsNullOrWhiteSpace(CurrentRowTrans) Then
            RouteSequence = 0
        ElseIf CurrentRowTrans.Contains("-") And (CurrentRowTrans.Length >= (CurrentRowTrans.LastIndexOf("-") + 1)) Then
            RouteSequence = CInt(CurrentRowTrans.Substring(CurrentRowTrans.LastIndexOf("-") + 1))
        Else
            RouteSequence = 0
        End If
    End Function

    ''' <summary>
    ''' Shows the map for a single site. The site's latitude and longitude become both the minimum
    ''' and the maximum bounds. The map size is scaled when SiteDisplayON is set, for example 225 *
    ''' 1.33 gives 299 and 123 * 1.23 gives 151 after the conversion to Integer.
    ''' </summary>
    Private Sub btnEditPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditPlot.Click
        'create a route map for single stop location
        Dim MapMultiplier0 As Decimal = 1
        Dim MapMultiplier1 As Decimal = 1

        If SiteDisplayON Then
            MapMultiplier0 = 1.33D
            MapMultiplier1 = 1.23D
        End If
        tbxSiteChart3.Visible = True
        Dim mapsize2 As New Size(225 * MapMultiplier0, 123 * MapMultiplier1)
        ' Setting the minimum equal to the maximum collapses the bounds to the one point taken
        ' from the text boxes.
        LatMin = tbxLatitude.Text
        LatMax = tbxLatitude.Text
        LongMin = tbxLongitude.Text
        LongMax = tbxLongitude.Text

        wbsitestatistics.Size = mapsize2
        wbsitestatistics.Visible = True

        createroutemap(1) ' MapType = 1 site location

        Try
            ' A failure to open the map only writes a message to the main form's status text. The
            ' exception is not raised further.
            RunMaps(LSFileFolder & "MapFile.html")
        Catch ex As Exception
            frmMainForm.tsCurrentSolution.Text = "                                                  Msg:  Google Maps may not be available in your area or the Google Maps website may not be available at this time."
        End Try
    End Sub

    Private Sub pbRefreshMaps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbRefreshMaps.Click
        RefreshMaps(True)
    End Sub

    ''' <summary>
    ''' Does nothing when MapDisplay is False. Otherwise it regenerates MapFile.html in map mode 7
    ''' and resizes pnlEdit, for example 333 * 1.33 = 443 and 489 * 1.23 = 601 when SiteDisplayON is
    ''' set. PopUpMap then decides whether the file opens through RunMaps or in the embedded
    ''' wbShowRoute browser.
    ''' </summary>
    Private Sub RefreshMaps(ByVal MapDisplay As Boolean)

        'This is called to refresh the google maps
        Dim MapScale0 As Decimal = 1
        Dim MapScale1 As Decimal = 1

        If MapDisplay Then

            createroutemap(7) 'route without sequencing;

            If SiteDisplayON Then
                MapScale0 = 1.33D
                MapScale1 = 1.23D
            End If

            Dim mapsize As New Size(333 * MapScale0, 489 * MapScale1)
            pnlEdit.Size = mapsize
            Try
                If PopUpMap = True Then
                    RunMaps(LSFileFolder & "MapFile.html")
                Else
                    wbShowRoute.Navigate(LSFileFolder & "MapFile.html")
                End If
            Catch ex As Exception
                frmMainForm.tsCurrentSolution.Text = "                                                  Msg:  Google Maps may not be available in your area or the Google Maps website may not be available at this time."
            End Try
        End If
    End Sub


    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScaleBar.Scroll

        Dim ScaleMultiplier As Integer = 1000
        ' The scale shown is ten times the slider position. For example, a value of 25 gives 250.
        ScaleMultiplier = ScaleBar.Value * ScaleMultiplier / 100
        tbScale.Text = ScaleMultiplier

    End Sub
    ''' <summary>
    ''' Stamps route data with a tag of month, day, two-digit year, hour, minute and second, none of
    ''' them zero-padded. The string is changed through ByRef and is also returned. For example,
    ''' with month 3, day 7, hour 9, minute 5 and second 0, "R1-4-7" becomes
    ''' "R1&lt;37YY950&gt;-4-7", while "R1-4" becomes "&lt;37YY950&gt;R1-4".
    ''' </summary>
    Private Function UpdateDispatchedRouteData(ByRef updateRouteData As String, ByVal updateMonth As Integer, ByVal updateDay As Integer, ByVal updateYear As Integer, ByVal updateHour As Integer, ByVal updateMinute As Integer, ByVal updateSecond As Integer) As String

        Dim Y1 As Integer
        Dim y2 As Integer
        Dim y3 As String

        If IsNumeric(updateYear) Then
            ' Substring(2) keeps everything after the first two digits, so a four-digit year gives
            ' two digits. A two-digit year gives an empty string, and a one-digit year gives "00".
            If updateYear.ToString.Length <= 1 Then
                y3 = "00"
            Else
                y3 = updateYear.ToString.Substring(2)
            End If
        Else
            y3 = "00"
        End If

        ' A string that already has both angle brackets is left alone, so repeated calls do not
        ' stack stamps. A string without a dash is also returned unchanged.
        If updateRouteData.Contains("<") And updateRouteData.Contains(">") Then
            'do nothing
        ElseIf updateRouteData.Contains("-") Then
            Y1 = updateRouteData.IndexOf("-")
            y2 = updateRouteData.LastIndexOf("-")
            ' With two or more dashes, the tag goes in front of the first dash. With exactly one
            ' dash, it goes at the very start.
            If Y1 <> y2 Then
                updateRouteData = updateRouteData.Remove(Y1) & "<" & updateMonth & updateDay & y3 & updateHour & updateMinute & updateSecond & ">" & updateRouteData.Substring(Y1)
            Else
                updateRouteData = "<" & updateMonth & updateDay & y3 & updateHour & updateMinute & updateSecond & ">" & updateRouteData
            End If
        Else
            'do nothing
        End If
        Return updateRouteData
    End Function
    ''' <summary>
    ''' Parses a radius as either one number or "min-max" and writes both limits through ByRef.
    ''' 9999999 stands for no upper limit. For example, "5-50" gives 5 and 50, "-50" gives 0 and 50,
    ''' "5-" gives 5 and 9999999, and "25" gives 0 and 25.
    ''' </summary>
    Private Sub RadiusofService(ByVal svcradius As String, ByRef maxradius As Integer, ByRef minradius As Integer)
        maxradius = 9999999
        minradius = 0

        If IsNumeric(svcradius) Then
            ' A radius of 0 falls back to mSrvRadius unless that is also 9999999.
            If CInt(svcradius) = 0 Then
                If mSrvRadius <> 9999999 Then
                    maxradius = Convert.ToInt32(mSrvRadius)
                Else
                    mSrvRadius = 9999999
                End If
            ElseIf CInt(svcradius) <> 0 Then
                maxradius = CInt(svcradius)
                minradius = 0
            End If
            Exit Sub
        End If
        If svcradius.Contains("-") Then
            If svcradius.Length > svcradius.IndexOf("-") Then
                If IsNumeric((svcradius.Substring(svcradius.IndexOf("-") + 1))) Then
                    maxradius = CInt(svcradius.Substring(svcradius.IndexOf("-") + 1))
                Else
                    maxradius = 9999999
                End If
            Else
                maxradius = 9999999
            End If
            ' The text before the dash is the minimum. An empty or non-numeric prefix leaves the
            ' minimum at 0.
            If IsNumeric((svcradius.Remove(svcradius.IndexOf("-")))) Then
                minradius = CInt(svcradius.Remove(svcradius.IndexOf("-")))
            Else
                minradius = 0
            End If
        Else 'no change;  all stops are 'zip-code based' not distance based
            maxradius = 9999999
            minradius = 0
        End If
    End Sub
    'Public Property MaxDriveHours As Integer  ' duplicate: the full property is in the Properties region
    'Public Property time As Integer  ' duplicate: the full property is in the Properties region
    'Public Property LatMin As String  ' duplicate: the full property is in the Properties region
    'Public Property LatMax As String  ' duplicate: the full property is in the Properties region
    'Public Property LongMin As String  ' duplicate: the full property is in the Properties region
    'Public Property LongMax As String  ' duplicate: the full property is in the Properties region
    ''' <summary>
    ''' A bare number is returned as given and is not divided by MaxDriveHours; CInt rounds it, so
    ''' "12.6" gives "13". The "D'H:M" form counts D as whole units, then divides the H:M minutes by
    ''' MaxDriveHours*60. For example, "1'09:00" with MaxDriveHours 10 gives 1 + 540/600 = 1.9.
    ''' </summary>
    Private Function ConvertDeliveryTime_to_End_to_End_Time(ByVal strTime As String) As String
        'This converts a delivery time between stop locations into units of the maximum drive hours
        Try
            ' tempAddHours stays 0 when there is no apostrophe part, so only the H:M minutes
            ' count.
            Dim tempTimeStr As String
            Dim tempTime As Decimal
            Dim tempAddHours As Integer
            If strTime.Length > 0 Then
                tempTimeStr = strTime
                If IsNumeric(tempTimeStr) Then
                    tempTime = CInt(tempTimeStr)
                    Return (tempTime.ToString("###.#"))
                ElseIf tempTimeStr.Contains(":") Then
                    If tempTimeStr.Contains("'") Then
                        tempAddHours = CInt(tempTimeStr.Trim.Remove(tempTimeStr.Trim.IndexOf("'")))
                        tempTimeStr = tempTimeStr.Trim.Substring(tempTimeStr.Trim.IndexOf("'") + 1)
                    Else
                        'do nothing
                    End If
                    ' Both sides of the colon must be numeric, otherwise the minutes are 0. Any
                    ' whole units before the apostrophe are still added, so "2'9:xx" gives 2.
                    If IsNumeric(tempTimeStr.Trim.Remove(tempTimeStr.Trim.IndexOf(":"))) And IsNumeric(tempTimeStr.Trim.Substring(tempTimeStr.Trim.IndexOf(":") + 1)) Then
                        tempTime = CInt(tempTimeStr.Trim.Remove(tempTimeStr.Trim.IndexOf(":"))) * 60 + CInt(tempTimeStr.Trim.Substring(tempTimeStr.Trim.IndexOf(":") + 1))
                    Else
                        tempTime = 0
                    End If
                Else
                    tempTime = 0
                End If
            Else
                tempTime = 0
            End If

            ' With MaxDriveHours at zero or below, even the whole units are dropped. The "###.#"
            ' format prints zero as an empty string, so empty or unusable input gives "" here,
            ' while an exception anywhere gives "0".
            If MaxDriveHours > 0 Then
                tempTime = tempAddHours + tempTime / (60 * MaxDriveHours)
            Else
                tempTime = 0
            End If

            Return tempTime.ToString("###.#")
        Catch
            Return "0"
        End Try

    End Function

    ''' <summary>
    ''' Appends a cost table built from RouteCostBreakdown to txtSimSummaryReport and draws a pie
    ''' chart. Index 0 is the total and index 4 is layovers. What indexes 1 to 3 mean depends on the
    ''' branch.
    ''' </summary>
    Private Sub txtRouteSimulationReport(ByVal Type As String)

        Dim txtSummaryCosts As String = ""
        Dim padVal As Integer = 26
        ' Solution 8 without routing labels indexes 3, 1 and 2 as inbound, outbound and
        ' warehouse/product transport, and prints the stored total as it is.
        If mCurrentSolutionID = 8 And mRouting = False Then
            txtSummaryCosts = txtSummaryCosts & vbNewLine & vbNewLine & "ROUTE COST SUMMARY ... ".PadRight(padVal) & vbTab & "Total".PadLeft(18) & vbNewLine & vbNewLine
            txtSummaryCosts = txtSummaryCosts & vbNewLine & "  Trans Inbound: ".PadRight(padVal) & vbTab & RouteCostBreakdown(3).ToString("$###,###.##").PadLeft(17)
            txtSummaryCosts = txtSummaryCosts & vbNewLine & "  Trans Outbound: ".PadRight(padVal) & vbTab & RouteCostBreakdown(1).ToString("$###,###.##").PadLeft(17)
            txtSummaryCosts = txtSummaryCosts & vbNewLine & "  Trans Whs/Prdt: ".PadRight(padVal) & vbTab & RouteCostBreakdown(2).ToString("$###,###.##").PadLeft(17)
            txtSummaryCosts = txtSummaryCosts & vbNewLine & "  Layovers: ".PadRight(padVal) & vbTab & RouteCostBreakdown(4).ToString("$###,###.##").PadLeft(17)
            txtSummaryCosts = txtSummaryCosts & vbNewLine & "  Total: ".PadRight(padVal) & vbTab & RouteCostBreakdown(0).ToString("$###,###.##").PadLeft(17)
        Else
            txtSummaryCosts = txtSummaryCosts & vbNewLine & vbNewLine & "ROUTE COST SUMMARY ... ".PadRight(padVal) & vbTab & "Total".PadLeft(18) & vbNewLine & vbNewLine
            txtSummaryCosts = txtSummaryCosts & vbNewLine & "  Trans Variable: ".PadRight(padVal) & vbTab & RouteCostBreakdown(1).ToString("$###,###.##").PadLeft(17)
            txtSummaryCosts = txtSummaryCosts & vbNewLine & "  Trans Fixed: ".PadRight(padVal) & vbTab & RouteCostBreakdown(2).ToString("$###,###.##").PadLeft(17)
            txtSummaryCosts = txtSummaryCosts & vbNewLine & "  Driver Wages: ".PadRight(padVal) & vbTab & RouteCostBreakdown(3).ToString("$###,###.##").PadLeft(17)
            txtSummaryCosts = txtSummaryCosts & vbNewLine & "  Layovers: ".PadRight(padVal) & vbTab & RouteCostBreakdown(4).ToString("$###,###.##").PadLeft(17)
            ' This branch adds layovers into the shared total before printing it. Each call adds
            ' them again, so the stored total changes with every call.
            RouteCostBreakdown(0) = RouteCostBreakdown(0) + RouteCostBreakdown(4)
            txtSummaryCosts = txtSummaryCosts & vbNewLine & "  Total: ".PadRight(padVal) & vbTab & RouteCostBreakdown(0).ToString("$###,###.##").PadLeft(17)
        End If

        ' Both branches append the same text. Only the chart name passed to PieChart differs. A
        ' total of zero or less draws an all-zero pie.
        If Type = "Sim" Then
            txtSimSummaryReport = txtSimSummaryReport & txtSummaryCosts
            If RouteCostBreakdown(0) > 0 Then
                PieChart("Sim", CDbl(RouteCostBreakdown(1)), CDbl(RouteCostBreakdown(2)), CDbl(RouteCostBreakdown(3)), CDbl(RouteCostBreakdown(4)), "TransVr", "TransFx", "Wages", "Layovers")
            Else
                PieChart("Sim", 0, 0, 0, 0, "TransVr", "TransFx", "Wages", "Layovers")
            End If
        Else
            txtSimSummaryReport = txtSimSummaryReport & txtSummaryCosts
            If RouteCostBreakdown(0) > 0 Then
                PieChart("Opt", CDbl(RouteCostBreakdown(1)), CDbl(RouteCostBreakdown(2)), CDbl(RouteCostBreakdown(3)), CDbl(RouteCostBreakdown(4)), "TransVr", "TransFx", "Wages", "Layovers")
            Else
                PieChart("Opt", 0, 0, 0, 0, "TransVr", "TransFx", "Wages", "Layovers")
            End If
        End If
    End Sub
End Class
