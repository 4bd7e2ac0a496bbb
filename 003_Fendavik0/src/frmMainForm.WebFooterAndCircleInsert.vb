' Builds the pieces of an HTML page that draws a Google Maps view: dashed connection lines,
' clickable info windows for site markers, a citymap object with one service-radius circle per
' site, and the closing script, head and body markup. Each function returns a string fragment.
' Most of them read current form state (LineWeight, the unit radio buttons, cbxDisplayOptions,
' MapPalette, ConnectionsOn), so the same arguments can give different script. The circle pieces
' only form valid script when joined in order: WebCircleHeader, then one WebCircleCitiesInsert per
' site, then WebCircleFooter. Validate_Map_Entry blanks quote and bracket characters in text
' before it goes into script, and RouteSequence and TotalRowDemand_MapLabel derive numbers used
' for marker labels.
Imports System.Linq
Imports System.Data.SqlServerCe
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports System.Resources
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.IO

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read only in WebInfoWindowInsert, where a value of 1 or 9 turns on site attributes in info
    ''' windows just as mPremiumVersion does.
    ''' </summary>
    Private mLannoTro As Integer


    ''' <summary>
    ''' Returns one dashed two-point polyline from (wbLatX, wbLongX) to (wbLatY, wbLongY) as script
    ''' text, or an empty string when connections are off. The color and dash spacing come mainly
    ''' from LineWeight.Value, so the WebColor argument is kept only when that value falls outside 1
    ''' to 5.
    ''' </summary>
    Private Function WebDashedLine(ByVal wbLatX As String, ByVal wbLongX As String, ByVal wbLatY As String, ByVal wbLongY As String, ByVal WebColor As String) As String

        Dim websnippet, DarkGray, Gray, midGray, medGray, RepeatString, OffsetString As String

        ' Colors are hex digits without the leading '#'; the '#' is added when strokeColor is
        ' written into the script.
        DarkGray = "696969"
        Gray = "A9A9A9"
        midGray = "708090"
        medGray = "899499"
        ' A repeat of 15 px stays in effect only when LineWeight.Value is 3 or less but not 1, 2
        ' or 3, for example 0.
        RepeatString = "15"
        OffsetString = "0"
        Dim lineSymbol As String = "lineSymbol"

        ' Any value above 3 gets 10 px dash spacing. Only 4 and 5 also replace the color, so 6 or
        ' more keeps the caller's WebColor.
        If LineWeight.Value > 3 Then
            RepeatString = "10"
            Dim WebWeight As String = (LineWeight.Value / 4)
            If LineWeight.Value = 4 Then WebColor = midGray
            If LineWeight.Value = 5 Then WebColor = DarkGray
        Else
            Dim WebWeight As String = (LineWeight.Value / 2)
            ' In a single-line If, the statements after the colon also run only when the condition
            ' holds, so the 12 px spacing is tied to values 1 to 3.
            If LineWeight.Value = 1 Then WebColor = medGray : RepeatString = "12"
            If LineWeight.Value = 2 Then WebColor = Gray : RepeatString = "12"
            If LineWeight.Value = 3 Then WebColor = midGray : RepeatString = "12"

        End If
        If IsNumeric(LineWeight.Text) Then Dim dummy As Integer = LineWeight.Text

        ' Returning an empty string when ConnectionsOn is off lets callers append the result
        ' without checking it first.
        If ConnectionsOn Then
            ' strokeOpacity 0 hides the solid stroke, so what shows is the lineSymbol icon
            ' repeated every RepeatString pixels along the path. The emitted text uses the script
            ' variables lineSymbol and map, so both must exist where the snippet runs. Each call
            ' declares polyline and line again with var, which script allows; every line stays on
            ' the map through its map property.
            websnippet = "var polyline = [" & vbCrLf &
            "new google.maps.LatLng(" & wbLatX & "," & wbLongX & ")," & vbCrLf &
            "new google.maps.LatLng(" & wbLatY & "," & wbLongY & ")" & vbCrLf & "];" & vbCrLf &
            "var line = new google.maps.Polyline({" & vbCrLf &
            "  path: polyline," & vbCrLf &
            "  geodesic: false," & vbCrLf &
            "  strokeColor: '#" & WebColor & "'," & vbCrLf &
            "  strokeOpacity: 0," & vbCrLf &
            "  icons: [{" & vbCrLf &
            "     icon: " & lineSymbol & "," & vbCrLf &
            "     offset: '" & OffsetString & "'," & vbCrLf &
            "     repeat: '" & RepeatString & "px'" & vbCrLf &
            "}]," & vbCrLf &
            "map: map" & vbCrLf &
            "});" & vbCrLf & vbCrLf
        Else
            websnippet = ""
        End If
        Return websnippet
    End Function
    ''' <summary>
    ''' Returns script that builds an info window for marker number marker_Counter and opens it on a
    ''' click. It returns an empty string when site information is off or the premium/mLannoTro
    ''' check fails. Text arguments are passed through Validate_Map_Entry before use so they cannot
    ''' break the quoted script strings.
    ''' </summary>
    Friend Function WebInfoWindowInsert(ByVal marker As String, ByVal marker_Counter As Integer, ByVal Name As String, ByVal City As String, ByVal State As String, ByVal PostalCode As String, ByVal AddInsert1 As String, ByVal AddInsert2 As String) As String
        ' Inserts Site Attributes into infowindow information if there are any.  Otherwise returns an empty string, "".
        Dim snippet, Site_Units, SName, SCity, SState, SZip, UnitsMapString, AvlMapString As String
        Site_Units = ""
        ' The unit label depends on the marker kind. A Customer follows the checked unit radio
        ' button; for example, radSize gives mUnit2Label. Kinds other than DC, Customer and
        ' Vehicle get no label.
        If marker = "DC" Then
            Site_Units = mUnit2Label
        ElseIf marker = "Customer" Then
            If RadQuantity.Checked Then
                Site_Units = mUnit1Label
            ElseIf radSize.Checked Then
                Site_Units = mUnit2Label
            ElseIf radCount.Checked Then 'Unit3Label
                Site_Units = mUnit3Label
            End If
        ElseIf marker = "Vehicle" Then
            Site_Units = mUnit1Label
        Else
            Site_Units = ""
        End If

        snippet = ""
        SName = ""
        SCity = ""
        SState = ""
        SZip = ""
        UnitsMapString = ""
        AvlMapString = ""
        ' Both conditions must hold. mSiteInformation of 0 or less suppresses every info window,
        ' whatever the licence check says.
        If mSiteInformation >= 1 And (mPremiumVersion Or mLannoTro = 1 Or mLannoTro = 9) Then '---Insert Site Attributes----
            '--then put together the SName, SCity, SState, SZip, and UnitsMapString (SomeString + SomeOtherString & vbCrLf ...)----
            Validate_Map_Entry(Name)
            SName = Name
            ' Display option index 4 controls whether city, state, postal code and the units line
            ' appear. With it unchecked those stay empty and only the name and the AddInsert2 line
            ' are shown.
            If cbxDisplayOptions.GetItemChecked(4) Then
                Validate_Map_Entry(City)
                SCity = City
                Validate_Map_Entry(State)
                SState = State
                Validate_Map_Entry(PostalCode)
                SZip = PostalCode
                '---clean up the AddInsert1 data for the Web downloads, in case there is a coding error!
                Validate_Map_Entry(AddInsert1)
                ' Values under 100 keep up to four decimals without grouping, so 12.5 shows as
                ' "12.5" and 0.25 as ".25", because '#' drops the leading zero. Larger values are
                ' rounded to whole numbers with grouping, so 1234.6 becomes "1,235" under a
                ' comma-grouping culture.
                If IsNumeric(AddInsert1) Then
                    If CDec(AddInsert1) < 100 Then
                        UnitsMapString = Site_Units & " " & CDec(AddInsert1).ToString("###.####")
                    Else
                        UnitsMapString = Site_Units & " " & CDec(AddInsert1).ToString("###,###")
                    End If
                ElseIf marker = "Vehicle" Then
                    UnitsMapString = AddInsert1
                ElseIf AddInsert1 = "" Then
                    UnitsMapString = ""
                Else
                    UnitsMapString = AddInsert1 & " " & Site_Units 'if AddInsert1 is nonnumeric (not vehilce info) dispaly unit label of "cases, etc....."
                End If
            Else
                SCity = ""
                SState = ""
                SZip = ""
            End If
            ' AddInsert2 is cleaned and shown even when display option 4 is unchecked. Vehicles
            ' label it as a time, and other kinds label it as availability.
            Validate_Map_Entry(AddInsert2)
            If AddInsert2 = "" Then
                AvlMapString = ""
            ElseIf marker = "Vehicle" Then
                AvlMapString = "Time: " & AddInsert2
            Else
                AvlMapString = "Avl: " & AddInsert2
            End If

            ' A Vehicle is renamed to DC here, so its script variables are named DC_contentStringN
            ' and DC_infowindowN, and its listener is attached to the marker variable DC<counter>.
            If marker = "Vehicle" Then marker = "DC"
            ' The info window's content refers to the variable <marker>_contentString<counter>, so
            ' the text from WebInfoWindowContent, placed first in the snippet, must declare it.
            snippet = WebInfoWindowContent(marker, marker_Counter, SName, SCity, SState, SZip, UnitsMapString, AvlMapString)
            snippet = snippet & "var " & marker & "_infowindow" & marker_Counter & " = new google.maps.InfoWindow({" & vbCrLf &
            "content: " & marker & "_contentString" & marker_Counter &
            vbCrLf & "});" & vbCrLf & vbCrLf
            ' Click listeners are added only for DC, Customer, Supplier, SCLink and Selected. Any
            ' other marker name still gets an info window variable but nothing opens it. Each
            ' branch also needs a marker variable named <marker><counter> to exist in the page.
            If marker = "DC" Then
                snippet = snippet & "DC" & marker_Counter & ".addListener('click', function() {" & vbCrLf &
                "DC_infowindow" & marker_Counter & ".open(map, " & marker & marker_Counter & ");" & vbCrLf & "});" & vbCrLf & vbCrLf
            ElseIf marker = "Customer" Then
                snippet = snippet & "Customer" & marker_Counter & ".addListener('click', function() {" & vbCrLf &
                "Customer_infowindow" & marker_Counter & ".open(map, " & marker & marker_Counter & ");" & vbCrLf & "});" & vbCrLf & vbCrLf
            ElseIf marker = "Supplier" Then
                snippet = snippet & "Supplier" & marker_Counter & ".addListener('click', function() {" & vbCrLf &
                "Supplier_infowindow" & marker_Counter & ".open(map, " & marker & marker_Counter & ");" & vbCrLf & "});" & vbCrLf & vbCrLf
            ElseIf marker = "SCLink" Then
                snippet = snippet & "SCLink" & marker_Counter & ".addListener('click', function() {" & vbCrLf &
                "SCLink_infowindow" & marker_Counter & ".open(map, " & marker & marker_Counter & ");" & vbCrLf & "});" & vbCrLf & vbCrLf
            ElseIf marker = "Selected" Then
                snippet = snippet & "Selected" & marker_Counter & ".addListener('click', function() {" & vbCrLf &
                "Selected_infowindow" & marker_Counter & ".open(map, " & marker & marker_Counter & ");" & vbCrLf & "});" & vbCrLf & vbCrLf
            End If
            '---end of 'If mSiteInformation is >= 1.......'
        End If
        Return snippet
    End Function
    ''' <summary>
    ''' Closes the page's initialize function with the brace, has initialize run when the window
    ''' loads, and ends the script block. It must come after all other script fragments.
    ''' </summary>
    Friend Function WebFooterInsert1() As String
        Return "  " & vbCrLf &
  "   }" & vbCrLf &
  "google.maps.event.addDomListener(window, 'load', initialize);" & vbCrLf & "  </script>" & vbCrLf & vbCrLf

    End Function
    ''' <summary>
    ''' Returns the same text as WebFooterInsert3: it ends the head and adds the map-canvas div that
    ''' the map is drawn into.
    ''' </summary>
    Private Function WebFooterInsert2() As String
        Return " </head>" & vbCrLf &
" <body>" & vbCrLf &
"  <div id=" & Chr(34) & "map-canvas" & Chr(34) & "></div>" & vbCrLf &
" </body>" & vbCrLf &
"</html>" & vbCrLf
    End Function
    ''' <summary>
    ''' Opens the citymap object literal. WebCircleFooter supplies the matching "};".
    ''' </summary>
    Private Function WebCircleHeader() As String
        Return "var citymap = {" & vbCrLf
    End Function
    ''' <summary>
    ''' Returns one citymap entry, keyed by a cleaned site name, holding the center and the service
    ''' radius. It returns an empty string when either coordinate is missing.
    ''' </summary>
    Private Function WebCircleCitiesInsert(ByVal wbSitename As String, ByVal wbLat As String, ByVal wbLong As String, ByVal wbSvcRadius As String) As String
        Dim snippet, cleansedSitename As String
        cleansedSitename = "c_"
        ' Both coordinates must be present. Otherwise the site is skipped rather than writing an
        ' entry with a blank center.
        If Not String.IsNullOrEmpty(wbLat) And Not String.IsNullOrEmpty(wbLong) Then
            If (String.IsNullOrEmpty(wbSitename)) Then wbSitename = "Site" & wbLat & wbLong
            ' Names that are empty or three characters or shorter are replaced by "Site" plus the
            ' coordinates. For example, "DC" at lat "38.6", long "-90.2" becomes "Site38.6-90.2".
            If (wbSitename.Length <= 3) Then wbSitename = "Site" & wbLat & wbLong
            ' Colons, periods, spaces, hyphens and slashes are dropped, and the result is prefixed
            ' with "c_", so it can be used as an unquoted property name. The example above becomes
            ' "c_Site386902", and "St. Louis-DC" becomes "c_StLouisDC". Two names that differ only
            ' in these characters end up with the same key.
            For i As Integer = 0 To wbSitename.Length - 1
                If (wbSitename.Substring(0)(i) <> ":" And wbSitename.Substring(0)(i) <> "." And wbSitename.Substring(0)(i) <> " " And wbSitename.Substring(0)(i) <> "-" And wbSitename.Substring(0)(i) <> "/") Then cleansedSitename = cleansedSitename & wbSitename.Substring(0)(i)
            Next
            ' Every entry ends with a comma, so entries can be joined directly. The last one
            ' leaves a trailing comma before WebCircleFooter's "};", which script object literals
            ' accept.
            snippet = cleansedSitename & ": {" & vbCrLf &
                "center: {lat: " & wbLat & ", lng: " & wbLong & "}," & vbCrLf &
                "svcradius: " & wbSvcRadius & vbCrLf & "}," & vbCrLf
        Else
            snippet = ""
        End If

        Return snippet

    End Function
    ''' <summary>
    ''' Closes citymap and emits a loop that draws one circle per entry. Fill opacity and stroke
    ''' weight shrink as dcCounter grows, so many overlapping circles stay readable.
    ''' </summary>
    Private Function WebCircleFooter(ByVal dcCounter As Integer) As String
        Dim snippet, fillopacity, strokeC, fillC, strokewt As String
        ' Up to 10 circles use fixed values. Past that, the values are divided by dcCounter, and
        ' the two rules meet at 10 (1.2/10 = 0.12). For example, weight "1" with 20 circles gives
        ' fill 0.06 and stroke 0.6. Weights other than "1" and "2" use the 1.5 set. A dcCounter of
        ' zero or below takes the fixed branch, so there is no division by zero.
        If LineWeight.Text = "1" Then
            If dcCounter <= 10 Then
                fillopacity = "0.12"
                strokewt = "1.2"
            Else
                ' Invariant culture guarantees a '.' decimal point, which the script needs; a
                ' comma-decimal culture would otherwise write "0,06" and break the numeric
                ' literal.
                fillopacity = (1.2 / dcCounter).ToString(System.Globalization.CultureInfo.InvariantCulture)
                strokewt = (12 / dcCounter).ToString(System.Globalization.CultureInfo.InvariantCulture)
            End If
        ElseIf LineWeight.Text = "2" Then
            If dcCounter <= 10 Then
                fillopacity = "0.08"
                strokewt = "0.8"
            Else
                fillopacity = (0.8 / dcCounter).ToString(System.Globalization.CultureInfo.InvariantCulture)
                strokewt = (8 / dcCounter).ToString(System.Globalization.CultureInfo.InvariantCulture)
            End If
        Else
            If dcCounter <= 10 Then
                fillopacity = "0.15"
                strokewt = "1.5"
            Else
                fillopacity = (1.5 / dcCounter).ToString(System.Globalization.CultureInfo.InvariantCulture)
                strokewt = (15 / dcCounter).ToString(System.Globalization.CultureInfo.InvariantCulture)
            End If
        End If
        ' The stroke is gray in every case. Odd palettes 1 to 9 fill red, even palettes 2 to 8
        ' fill steel blue, and any other value fills gray.
        If MapPalette = 1 Then
            strokeC = "#808080" : fillC = "#FF0000" 'Red
        ElseIf MapPalette = 2 Then
            strokeC = "#808080" : fillC = "#4682B4" 'Blue
        ElseIf MapPalette = 3 Then
            strokeC = "#808080" : fillC = "#FF0000" 'Red
        ElseIf MapPalette = 4 Then
            strokeC = "#808080" : fillC = "#4682B4" 'Blue
        ElseIf MapPalette = 5 Then
            strokeC = "#808080" : fillC = "#FF0000" 'Red
        ElseIf MapPalette = 6 Then
            strokeC = "#808080" : fillC = "#4682B4" 'Blue
        ElseIf MapPalette = 7 Then
            strokeC = "#808080" : fillC = "#FF0000" 'Red
        ElseIf MapPalette = 8 Then
            strokeC = "#808080" : fillC = "#4682B4" 'Blue
        ElseIf MapPalette = 9 Then
            strokeC = "#808080" : fillC = "#FF0000" 'Red
        Else
            strokeC = "#808080" : fillC = "#808080"
        End If
        ' svcradius is multiplied by 1609.344, the number of meters in a mile, because
        ' google.maps.Circle takes its radius in meters; the radius values are therefore in miles.
        snippet = "};" & vbCrLf & vbCrLf &
          "// Construct the circle for each value in citymap." & vbCrLf &
          "for (var city in citymap) {" & vbCrLf &
          "// Add the circle for this city to the map." & vbCrLf &
          "var cityCircle = new google.maps.Circle({" & vbCrLf &
          "strokeColor: '" & strokeC & "'," & vbCrLf &
          "strokeOpacity: 0.5," & vbCrLf &
          "strokeWeight: " & strokewt & "," & vbCrLf &
          "fillColor: '" & fillC & "'," & vbCrLf &
          "fillOpacity: " & fillopacity & "," & vbCrLf &
          "map: map," & vbCrLf &
          "center: citymap[city].center," & vbCrLf &
          "radius: (citymap[city].svcradius) * 1609.344" & vbCrLf &
          "});" & vbCrLf &
          "}"
        Return snippet

    End Function
    ''' <summary>
    ''' Produces exactly the same markup as WebFooterInsert2.
    ''' </summary>
    Private Function WebFooterInsert3() As String
        Return " </head>" & vbCrLf &
" <body>" & vbCrLf &
"  <div id=" & Chr(34) & "map-canvas" & Chr(34) & "></div>" & vbCrLf &
" </body>" & vbCrLf &
"</html>" & vbCrLf
    End Function

    ''' <summary>
    ''' Changes the caller's string in place, since it is passed ByRef, replacing each of the seven
    ''' characters with a space. For example, "Joe's (Main)" becomes "Joe s  Main ".
    ''' </summary>
    Private Sub Validate_Map_Entry(ByRef mapString As String)
        If mapString.Contains(Chr(39)) Then mapString = mapString.Replace(Chr(39), Chr(32)) 'replace single tic with a space
        If mapString.Contains(Chr(91)) Then mapString = mapString.Replace(Chr(91), Chr(32)) 'replace [ 
        If mapString.Contains(Chr(40)) Then mapString = mapString.Replace(Chr(40), Chr(32)) 'replace ( 
        If mapString.Contains(Chr(123)) Then mapString = mapString.Replace(Chr(123), Chr(32)) 'replace { 
        If mapString.Contains(Chr(93)) Then mapString = mapString.Replace(Chr(93), Chr(32)) 'replace ] 
        If mapString.Contains(Chr(125)) Then mapString = mapString.Replace(Chr(125), Chr(32)) 'replace }
        If mapString.Contains(Chr(41)) Then mapString = mapString.Replace(Chr(41), Chr(32)) 'replace ) 
    End Sub
    ''' <summary>
    ''' Takes the sequence number from the text after the last hyphen of a transaction value.
    ''' </summary>
    Private Function RouteSequence(ByVal CurrentRowTrans As String) As Integer
        Dim intSeq As Integer
        intSeq = 0


        ' Null, empty or whitespace-only input gives 0.
        If String.IsNullOrEmpty(CurrentRowTrans) Or String.IsNullOrWhiteSpace(CurrentRowTrans) Then
            intSeq = 0    'no order number
        ElseIf CurrentRowTrans.Contains("-") And CurrentRowTrans.Length >= CurrentRowTrans.LastIndexOf("-") + 1 Then
            ' For example, "R12-7" gives 7 and "A-B-15" gives 15, because only text after the last
            ' hyphen is converted. CInt raises an exception when that text is empty or not a
            ' number, as in "R12-", and input with no hyphen returns 0.
            intSeq = CInt(CurrentRowTrans.Substring((CurrentRowTrans.LastIndexOf("-") + 1)))
        Else
            intSeq = "0"
        End If
        Return intSeq

    End Function

    'override to calculate and display the unit demand count for preferred product category in the marker map tool tip
    Private Function TotalRowDemand_MapLabel(ByVal RowQuantity1 As String, ByVal RowQuantity2 As String, ByVal RowQuantity3 As String, ByVal RowQuantity4 As String, ByVal RowQuantity5 As String, ByVal RowPrdt1 As String, ByVal RowPrdt2 As String, ByVal RowPrdt3 As String, ByVal RowPrdt4 As String, ByVal RowPrdt5 As String, ByVal RowTrans1 As String, ByVal RowTrans2 As String, ByVal RowTrans3 As String, ByVal RowTrans4 As String, ByVal RowTrans5 As String) As Decimal
        '
        ' we are adding together all the demands for rows
        ' with the slelected "Product Category" displayed - NOT SUMMING all Product demands
        '
        TotalRowDemand_MapLabel = 0
'Quantity
'Selected displayed product
        If RadQuantity.Checked Then
            ' Five product slots, A to E, map to the numbered parameters. A slot is summed when
            ' mCurrentDisplayProduct contains its letter or is blank; blank includes all five, and
            ' "AC" includes slots 1 and 3. In the quantity mode, non-numeric quantities are
            ' skipped. If no unit radio button is checked, the result stays 0.
            If mCurrentDisplayProduct.Trim.Contains("A") Or mCurrentDisplayProduct.Trim = "" Then
                '
                ' set row quantitites to be added on the map label
                If IsNumeric(RowQuantity1) Then TotalRowDemand_MapLabel += CDec(RowQuantity1)
            End If
            If mCurrentDisplayProduct.Trim.Contains("B") Or mCurrentDisplayProduct.Trim = "" Then
                If IsNumeric(RowQuantity2) Then TotalRowDemand_MapLabel += CDec(RowQuantity2)
            End If
            If mCurrentDisplayProduct.Trim.Contains("C") Or mCurrentDisplayProduct.Trim = "" Then
                If IsNumeric(RowQuantity3) Then TotalRowDemand_MapLabel += CDec(RowQuantity3)
            End If
            If mCurrentDisplayProduct.Trim.Contains("D") Or mCurrentDisplayProduct.Trim = "" Then
                If IsNumeric(RowQuantity4) Then TotalRowDemand_MapLabel += CDec(RowQuantity4)
            End If
            If mCurrentDisplayProduct.Trim.Contains("E") Or mCurrentDisplayProduct.Trim = "" Then
                If IsNumeric(RowQuantity5) Then TotalRowDemand_MapLabel += CDec(RowQuantity5)
            End If

        ElseIf radSize.Checked Then
            'updated v6.0 re-write to capture multiple item values
            If mCurrentDisplayProduct.Trim.Contains("A") Or mCurrentDisplayProduct.Trim = "" Then
                ' Size mode prefers the slot's own size value when it is numeric and above zero.
                ' Otherwise it converts quantity using that slot's default size factor. For
                ' example, with product "AC", RowPrdt1 "0", RowQuantity1 "10",
                ' mDefaultSizeFactor(1) 2.5 and RowPrdt3 "40", the total is 25 + 40 = 65.
                If IsNumeric(RowPrdt1) Then
                    If CDec(RowPrdt1) > 0 Then   'it's the product size entry
                        If IsNumeric(RowPrdt1) Then
                            TotalRowDemand_MapLabel += CDec(RowPrdt1)
                        End If
                    ElseIf IsNumeric(RowQuantity1) Then
                        TotalRowDemand_MapLabel += CDec(RowQuantity1) * CDec(mDefaultSizeFactor(1))
                    End If
                ElseIf IsNumeric(RowQuantity1) Then
                    TotalRowDemand_MapLabel += CDec(RowQuantity1) * CDec(mDefaultSizeFactor(1))
                End If
            End If
            '
            If mCurrentDisplayProduct.Trim.Contains("B") Or mCurrentDisplayProduct.Trim = "" Then
                If IsNumeric(RowPrdt2) Then
                    If CDec(RowPrdt2) > 0 Then   'it's the product size entry
                        If IsNumeric(RowPrdt2) Then
                            TotalRowDemand_MapLabel += CDec(RowPrdt2)
                        End If
                    ElseIf IsNumeric(RowQuantity2) Then
                        TotalRowDemand_MapLabel += CDec(RowQuantity2) * CDec(mDefaultSizeFactor(2))
                    End If
                ElseIf IsNumeric(RowQuantity2) Then
                    TotalRowDemand_MapLabel += CDec(RowQuantity2) * CDec(mDefaultSizeFactor(2))
                End If
            End If
            '
            If mCurrentDisplayProduct.Trim.Contains("C") Or mCurrentDisplayProduct.Trim = "" Then
                If IsNumeric(RowPrdt3) Then
                    If CDec(RowPrdt3) > 0 Then   'it's the product size entry
                        If IsNumeric(RowPrdt3) Then
                            TotalRowDemand_MapLabel += CDec(RowPrdt3)
                        End If
                    ElseIf IsNumeric(RowQuantity3) Then
                        TotalRowDemand_MapLabel += CDec(RowQuantity3) * CDec(mDefaultSizeFactor(3))
                    End If
                ElseIf IsNumeric(RowQuantity3) Then
                    TotalRowDemand_MapLabel += CDec(RowQuantity3) * CDec(mDefaultSizeFactor(3))
                End If
            End If
            '
            If mCurrentDisplayProduct.Trim.Contains("D") Or mCurrentDisplayProduct.Trim = "" Then
                If IsNumeric(RowPrdt4) Then
                    If CDec(RowPrdt4) > 0 Then   'it's the product size entry
                        If IsNumeric(RowPrdt4) Then
                            TotalRowDemand_MapLabel += CDec(RowPrdt4)
                        End If
                    ElseIf IsNumeric(RowQuantity4) Then
                        TotalRowDemand_MapLabel += CDec(RowQuantity4) * CDec(mDefaultSizeFactor(4))
                    End If
                ElseIf IsNumeric(RowQuantity4) Then
                    TotalRowDemand_MapLabel += CDec(RowQuantity4) * CDec(mDefaultSizeFactor(4))
                End If
            End If
            '
            If mCurrentDisplayProduct.Trim.Contains("E") Or mCurrentDisplayProduct.Trim = "" Then
                If IsNumeric(RowPrdt5) Then
                    If CDec(RowPrdt5) > 0 Then   'it's the product size entry
                        If IsNumeric(RowPrdt5) Then
                            TotalRowDemand_MapLabel += CDec(RowPrdt5)
                        End If
                    ElseIf IsNumeric(RowQuantity5) Then
                        TotalRowDemand_MapLabel += CDec(RowQuantity5) * CDec(mDefaultSizeFactor(5))
                    End If
                ElseIf IsNumeric(RowQuantity5) Then
                    TotalRowDemand_MapLabel += CDec(RowQuantity5) * CDec(mDefaultSizeFactor(5))
                End If
            End If
            '
        ElseIf radCount.Checked Then
            'updated v6.0 re-write to capture multiple item values
            'Calculate total trans count that is coming in to this Site - not Transaction Count associated with any Product code
            If mCurrentDisplayProduct.Trim.Contains("A") Or mCurrentDisplayProduct.Trim = "" Then
                ' Count mode follows the same rule as size mode, using the transaction count when
                ' it is numeric and positive and otherwise quantity times mDefaultCountFactor for
                ' the slot. For example, RowTrans2 "" with RowQuantity2 "8" and factor 0.5 adds 4.
                If IsNumeric(RowTrans1) Then
                    If CDec(RowTrans1) > 0 Then
                        If IsNumeric(RowTrans1) Then
                            TotalRowDemand_MapLabel += CDec(RowTrans1)
                        End If
                    ElseIf IsNumeric(RowQuantity1) Then
                        TotalRowDemand_MapLabel += CDec(RowQuantity1) * CDec(mDefaultCountFactor(1))
                    End If
                ElseIf IsNumeric(RowQuantity1) Then
                    TotalRowDemand_MapLabel += CDec(RowQuantity1) * CDec(mDefaultCountFactor(1))
                End If
            End If
            '
            If mCurrentDisplayProduct.Trim.Contains("B") Or mCurrentDisplayProduct.Trim = "" Then
                If IsNumeric(RowTrans2) Then
                    If CDec(RowTrans2) > 0 Then
                        If IsNumeric(RowTrans2) Then
                            TotalRowDemand_MapLabel += CDec(RowTrans2)
                        End If
                    ElseIf IsNumeric(RowQuantity2) Then
                        TotalRowDemand_MapLabel += CDec(RowQuantity2) * CDec(mDefaultCountFactor(2))
                    End If
                ElseIf IsNumeric(RowQuantity2) Then
                    TotalRowDemand_MapLabel += CDec(RowQuantity2) * CDec(mDefaultCountFactor(2))
                End If
            End If
            '
            If mCurrentDisplayProduct.Trim.Contains("C") Or mCurrentDisplayProduct.Trim = "" Then
                If IsNumeric(RowTrans3) Then
                    If CDec(RowTrans3) > 0 Then
                        If IsNumeric(RowTrans3) Then
                            TotalRowDemand_MapLabel += CDec(RowTrans3)
                        End If
                    ElseIf IsNumeric(RowQuantity3) Then
                        TotalRowDemand_MapLabel += CDec(RowQuantity3) * CDec(mDefaultCountFactor(3))
                    End If
                ElseIf IsNumeric(RowQuantity3) Then
                    TotalRowDemand_MapLabel += CDec(RowQuantity3) * CDec(mDefaultCountFactor(3))
                End If
            End If
            '
            If mCurrentDisplayProduct.Trim.Contains("D") Or mCurrentDisplayProduct.Trim = "" Then
                If IsNumeric(RowTrans4) Then
                    If CDec(RowTrans4) > 0 Then
                        If IsNumeric(RowTrans4) Then
                            TotalRowDemand_MapLabel += CDec(RowTrans4)
                        End If
                    ElseIf IsNumeric(RowQuantity4) Then
                        TotalRowDemand_MapLabel += CDec(RowQuantity4) * CDec(mDefaultCountFactor(4))
                    End If
                ElseIf IsNumeric(RowQuantity4) Then
                    TotalRowDemand_MapLabel += CDec(RowQuantity4) * CDec(mDefaultCountFactor(4))
                End If
            End If
            '
            If mCurrentDisplayProduct.Trim.Contains("E") Or mCurrentDisplayProduct.Trim = "" Then
                If IsNumeric(RowTrans5) Then
                    If CDec(RowTrans5) > 0 Then
                        If IsNumeric(RowTrans5) Then
                            TotalRowDemand_MapLabel += CDec(RowTrans5)
                        End If
                    ElseIf IsNumeric(RowQuantity5) Then
                        TotalRowDemand_MapLabel += CDec(RowQuantity5) * CDec(mDefaultCountFactor(5))
                    End If
                ElseIf IsNumeric(RowQuantity5) Then
                    TotalRowDemand_MapLabel += CDec(RowQuantity5) * CDec(mDefaultCountFactor(5))
                End If
            End If
            '
        End If
    End Function

End Class
