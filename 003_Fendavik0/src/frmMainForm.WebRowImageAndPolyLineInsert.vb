' Builds the JavaScript fragments that a generated Google Maps page uses to draw customer markers,
' the selected-location marker, source and supply-chain link markers, and straight or geodesic
' lines between two points. Each function returns a text snippet, and the caller concatenates the
' snippets into the map file. Marker choice depends on form-wide state such as heat-map mode, the
' service-radius setting, the current solution, average quantity and cost, and several radio
' buttons and a line-weight control. WebSelectedTextInsert declares the imageSelected script
' variable, so its output must come before any snippet from WebRowImageInsert or
' WebSelectedImageInsert that refers to it.
Imports System.IO
Imports System.Data.SqlServerCe
Imports Microsoft
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form
#Region "Web Site Variables"
    ''' <summary>
    ''' Radio button that limits the lowest cost band in WebRowImageInsert: only when it is checked
    ''' do customers at or below 20% of the average cost get a marker from that band.
    ''' </summary>
    Friend WithEvents radProLanlerix_AI_1 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Radio button that turns on service-radius colouring of customer markers in
    ''' WebRowImageInsert, when a solution exists and the radius value passes its checks.
    ''' </summary>
    Friend WithEvents radProLanlerix_AI_Service As System.Windows.Forms.RadioButton

#End Region

#Region "Build Google Map File"
    ''' <summary>
    ''' Returns one script statement declaring the map marker Customer&lt;Customer_Counter&gt; at
    ''' wbLatRow,wbLongRow. The branches are tested in order and the first match wins: selected
    ''' marker, numbered marker, heat-map size, service-radius band, cost band, then the plain
    ''' default icon. Every icon name it writes, such as image3 or imageicon1, must already be
    ''' declared as a script variable in the page, or the marker statement fails when the page runs.
    ''' </summary>
    Private Function WebRowImageInsert(ByVal wbLatRow As String, ByVal wbLongRow As String, ByVal wbLatOpt As String, ByVal wbLongOpt As String, ByVal RowQuantity As Double, ByVal RowMarker As Integer, ByVal Customer_Counter As Integer) As String
        'Creates the string that will set the image for a customer row on the map
        Dim WebRowImage As String = ""
        ' Starting value for the size; the heat-map branch always replaces it, because its three
        ' tests together cover every quantity.
        Dim ImageSize As String = "12"
        'Creates string to insert into the WebBrowser file to add marker for selected location
        WebRowImage = ""
        ' The value -9999 marks the row as the selected location, so it uses imageSelected, which
        ' WebSelectedTextInsert declares.
        If RowMarker = -9999 Then
            WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                        "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                        "map: map," & vbCrLf & _
                                        "icon: imageSelected" & vbCrLf & _
                                        "});" & vbCrLf & vbCrLf
        ElseIf RowMarker >= 0 Then
            ' A non-negative marker number picks a numbered icon, so marker 3 writes "icon:
            ' image3".
            WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                        "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                        "map: map," & vbCrLf & _
                                        "icon: image" & CStr(RowMarker) & vbCrLf & _
                                        "});" & vbCrLf & vbCrLf
        ElseIf HeatMapON = True Then
            ' Worked example: with AveQuantity 100 and intHeatMap 2, a quantity of 100 or less is
            ' Small, above 100 up to 300 is Medium, and above 300 is Large, giving imageSmall,
            ' imageMedium or imageLarge.
            If RowQuantity <= AveQuantity Then ImageSize = "Small"
            If RowQuantity > AveQuantity And RowQuantity <= AveQuantity * (intHeatMap + 1) Then ImageSize = "Medium"
            If RowQuantity > AveQuantity * (intHeatMap + 1) Then ImageSize = "Large"
            WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                        "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                        "map: map," & vbCrLf & _
                                        "icon: image" & ImageSize & vbCrLf & _
                                        "});" & vbCrLf & vbCrLf
        ElseIf mCurrentSolution > 0 And radProLanlerix_AI_Service.Checked = True And CStr(mSrvMiles) <> "" And CStr(mSrvMiles) <> "9999999" And CStr(mSrvMiles) <> "0" And IsNumeric(mSrvMiles) And (mPremiumVersion = True Or mProLanlerix = 1 Or mProLanlerix = 9) And mSiteInformation >= 1 Then
            ' "-9999" in either optimum coordinate means no assigned site, so the distance is
            ' skipped and the marker falls to imageicon1.
            If wbLatOpt <> "-9999" And wbLongOpt <> "-9999" Then
                ' Distance from the customer to its assigned site, measured in the same unit as
                ' mSrvMiles, because the bands below compare the two directly.
                Dim Miles As Decimal = Distance(0, 0, wbLatRow, wbLongRow, wbLatOpt, wbLongOpt)
                ' Worked example: with mSrvMiles 50, a distance of 0 to 50 gives imageicon1, above
                ' 50 to 100 gives imageicon3, above 100 to 150 gives imageicon0, and above 150
                ' gives imageicon2.
                If Miles >= 0 And Miles <= mSrvMiles Then
                    WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                                "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                                "map: map," & vbCrLf & _
                                                "icon: imageicon1" & vbCrLf & _
                                                "});" & vbCrLf & vbCrLf
                ElseIf Miles > mSrvMiles And Miles <= 2 * mSrvMiles Then
                    WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                                "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                                "map: map," & vbCrLf & _
                                                "icon: imageicon3" & vbCrLf & _
                                                "});" & vbCrLf & vbCrLf
                ElseIf Miles > 2 * mSrvMiles And Miles <= 3 * mSrvMiles Then
                    WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                                "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                                "map: map," & vbCrLf & _
                                                "icon: imageicon0" & vbCrLf & _
                                                "});" & vbCrLf & vbCrLf
                ElseIf Miles > 2 * mSrvMiles Then
                    WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                                "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                                "map: map," & vbCrLf & _
                                                "icon: imageicon2" & vbCrLf & _
                                                "});" & vbCrLf & vbCrLf
                Else
                    WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                                "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                                "map: map," & vbCrLf & _
                                                "icon: image" & vbCrLf & _
                                                "});" & vbCrLf & vbCrLf
                End If
            Else
                WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                            "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                            "map: map," & vbCrLf & _
                                            "icon: imageicon1" & vbCrLf & _
                                            "});" & vbCrLf & vbCrLf
            End If
        ElseIf AveCost > 0 And (mPremiumVersion = True Or mProLanlerix = 1 Or mProLanlerix = 9) And mSiteInformation >= 1 Then
            ' TotalCustomerCost is a shared field; it is overwritten here with the five transport
            ' costs plus the five warehouse costs at CurrentMapPosition, so other code reading it
            ' afterwards sees this row's total.
            TotalCustomerCost = mTransCost1(CurrentMapPosition) + mWhsCost1(CurrentMapPosition)
            TotalCustomerCost = TotalCustomerCost + mTransCost2(CurrentMapPosition) + mWhsCost2(CurrentMapPosition)
            TotalCustomerCost = TotalCustomerCost + mTransCost3(CurrentMapPosition) + mWhsCost3(CurrentMapPosition)
            TotalCustomerCost = TotalCustomerCost + mTransCost4(CurrentMapPosition) + mWhsCost4(CurrentMapPosition)
            TotalCustomerCost = TotalCustomerCost + mTransCost5(CurrentMapPosition) + mWhsCost5(CurrentMapPosition)
            ' Cost bands as fractions of AveCost, for example AveCost 1000: 200 or less is the
            ' lowest band, above 200 to about 666.67 is next, then up to 1000, then up to 1800,
            ' then 1800 and above.
            If TotalCustomerCost <= AveCost * 0.2 And ((mPremiumVersion = True Or mProLanlerix = 1 Or mProLanlerix = 9) And radProLanlerix_AI_1.Checked = True) Then
                WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                            "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                            "map: map," & vbCrLf & _
                                            "icon: image" & vbCrLf & _
                                            "});" & vbCrLf & vbCrLf
            ElseIf TotalCustomerCost > AveCost * 0.2 And TotalCustomerCost <= AveCost * 0.6666666666666666 And ((mPremiumVersion = True Or mProLanlerix = 1 Or mProLanlerix = 9) And radProLanlerix_AI_2.Checked = True) Then
                WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                            "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                            "map: map," & vbCrLf & _
                                            "icon: imageicon1" & vbCrLf & _
                                            "});" & vbCrLf & vbCrLf
            ElseIf TotalCustomerCost > AveCost * 0.6666666666666666 And TotalCustomerCost <= AveCost And ((mPremiumVersion = True Or mProLanlerix = 1 Or mProLanlerix = 9) And (radProLanlerix_AI_2.Checked = True Or radProLanlerix_AI_3.Checked = True)) Then
                WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                            "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                            "map: map," & vbCrLf & _
                                            "icon: imageicon3" & vbCrLf & _
                                            "});" & vbCrLf & vbCrLf
            ElseIf TotalCustomerCost > AveCost And TotalCustomerCost <= AveCost * 1.8 And ((mPremiumVersion = True Or mProLanlerix = 1 Or mProLanlerix = 9) And (radProLanlerix_AI_2.Checked = True Or radProLanlerix_AI_3.Checked = True Or radProLanlerix_AI_4.Checked = True)) Then
                WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                            "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                            "map: map," & vbCrLf & _
                                            "icon: imageicon0" & vbCrLf & _
                                            "});" & vbCrLf & vbCrLf
            ElseIf TotalCustomerCost >= AveCost * 1.8 And ((mPremiumVersion = True Or mProLanlerix = 1 Or mProLanlerix = 9) And (radProLanlerix_AI_2.Checked = True Or radProLanlerix_AI_3.Checked = True Or radProLanlerix_AI_4.Checked = True Or radProLanlerix_AI_5.Checked = True)) Then
                WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                            "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                            "map: map," & vbCrLf & _
                                            "icon: imageicon2" & vbCrLf & _
                                            "});" & vbCrLf & vbCrLf
            Else
                WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                            "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                            "map: map," & vbCrLf & _
                                            "icon: image" & vbCrLf & _
                                            "});" & vbCrLf & vbCrLf
            End If
        Else
            ' Default for rows that match no mode: the plain image icon.
            WebRowImage = WebRowImage & "var Customer" & CStr(Customer_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                        "position: new google.maps.LatLng(" & wbLatRow & "," & wbLongRow & ")," & vbCrLf & _
                                        "map: map," & vbCrLf & _
                                        "icon: image" & vbCrLf & _
                                        "});" & vbCrLf & vbCrLf
        End If
        Return WebRowImage
    End Function
    ''' <summary>
    ''' Returns the script that declares imageSelected, sized 60 by 60, from the first marker folder
    ''' where the image file exists.
    ''' </summary>
    Private Function WebSelectedTextInsert(ByVal WebColor As String) As String
        'Creates the string that will set the Selected image
        Dim ImagePath As String = ""
        ' The passed colour is replaced here, so every lookup searches for Selected_Red.png.
        WebColor = "Selected_Red"
        'Figure out path for starting image
        If My.Computer.FileSystem.FileExists("c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/Markers/" & WebColor & ".png") = True Then
            ImagePath = "c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/Markers/"
        ElseIf My.Computer.FileSystem.FileExists("c:/Program Files/Lanlerix" & FilePathFolder & "Data/Markers/" & WebColor & ".png") = True Then
            ImagePath = "c:/Program Files/Lanlerix" & FilePathFolder & "Data/Markers/"
        ElseIf My.Computer.FileSystem.FileExists(strInstallFolder & "Data/Markers/" & WebColor & ".png") = True Then
            ImagePath = strInstallFolder & "Data/Markers/"
        Else
            ' When no local copy exists, the image path switches to a remote marker base, and the
            ' colour becomes yellow to match an image name found there.
            ImagePath = "http://labs.google.com/ridefinder/images/mm_20_"
            WebColor = "yellow"
        End If

        ' The folder path is placed inside double quotes in the script, so a path that contains a
        ' double quote would break the generated statement.
        Return "// Add Selected location on the map" & vbCrLf & _
                       " var imageSelected = new google.maps.MarkerImage(""" & ImagePath & WebColor & ".png" & """, null, null, null, new google.maps.Size(60,60));" & vbCrLf
    End Function
    ''' <summary>
    ''' Returns a Selected&lt;Selected_Counter&gt; marker at the given position that uses
    ''' imageSelected, so WebSelectedTextInsert's output must appear earlier in the page.
    ''' </summary>
    Private Function WebSelectedImageInsert(ByVal wbLat As String, ByVal wbLong As String, ByVal RowQuantity As Double, ByVal RowMarker As Integer, ByVal Selected_Counter As Integer) As String
        'Creates the string that will set the selected image
        'Creates string to insert into the WebBrowser file to add marker for selected location
        Return "var Selected" & CStr(Selected_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                    "position: new google.maps.LatLng(" & wbLat & "," & wbLong & ")," & vbCrLf & _
                                    "map: map," & vbCrLf & _
                                    "icon: imageSelected" & vbCrLf & _
                                    "});" & vbCrLf & vbCrLf
    End Function
    ''' <summary>
    ''' Returns two statements: an image variable declaration followed by a marker that uses it.
    ''' Categories 2 and 3 produce Source_image and Supplier&lt;n&gt;; every other category produces
    ''' SCLink_image and SCLink&lt;n&gt;. The image variable is declared again on each call, so each
    ''' marker takes the image chosen in its own call.
    ''' </summary>
    Private Function WebSourceTextInsert(ByVal wbLat As String, ByVal wbLong As String, ByVal wbSiteCategory As Integer, ByVal Source_OR_SCLink_Counter As Integer, ByVal Source_Country As String, ByVal Source_Port As String) As String
        'Creates the string that will set the image for a Source Row
        Dim Sourcepng As String
        Dim ImagePath As String
        Dim WebSourceText As String
        Dim sb As String
        Dim ImageSize As String
        'Figure out path for starting image
        If My.Computer.FileSystem.FileExists("c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/Markers/factory.png") = True Then
            ImagePath = "c:/Program Files (x86)/Lanlerix" & FilePathFolder
        ElseIf My.Computer.FileSystem.FileExists("c:/Program Files/Lanlerix" & FilePathFolder & "Data/Markers/factory.png") = True Then
            ImagePath = "c:/Program Files/Lanlerix" & FilePathFolder
        ElseIf My.Computer.FileSystem.FileExists(strInstallFolder & "Data/Markers/factory.png") = True Then
            ImagePath = strInstallFolder
        Else
            ImagePath = "c:/Program Files (x86)/Lanlerix" & FileFolder
        End If
        'Selects the marker depending on Site Category
        If wbSiteCategory = 2 Or wbSiteCategory = 3 Then
            'Factory
            sb = ImagePath & "Data/Markers/"
            ' A port icon needs a country that is not empty or "0", and a port value that is not
            ' empty, not "0" and not numeric; otherwise the factory icon at size 30 is used.
            If Source_Country <> "" And Source_Country <> "0" Then
                If Source_Port <> "" And Source_Port <> "0" Then
                    If Not (IsNumeric(Source_Port)) Then
                        ' Country codes are compared with case kept, so "CHN" matches but "chn"
                        ' does not, while full names are compared in lower case, so "China" and
                        ' "CHINA" both match.
                        If Source_Country = "CHN" Or Source_Country.ToLower = "china" Or Source_Country = "CN" Then
                            Sourcepng = "China_Port.png"
                            ImageSize = "40"
                        ElseIf Source_Country = "USA" Or Source_Country.ToLower = "united states" Or Source_Country = "US" Then
                            Sourcepng = "US_Port.png"
                            ImageSize = "40"
                        ElseIf Source_Country = "GB" Or Source_Country.ToLower = "united kingdom" Or Source_Country.ToLower = "england" Or Source_Country.ToLower = "great britain" Or Source_Country = "GBR" Then
                            Sourcepng = "England_Port.png"
                            ImageSize = "40"
                        ElseIf Source_Country = "BRA" Or Source_Country.ToLower = "brazil" Or Source_Country = "BR" Then
                            Sourcepng = "Brazil_Port.png"
                            ImageSize = "40"
                        ElseIf Source_Country = "ITA" Or Source_Country.ToLower = "italy" Or Source_Country = "IT" Then
                            Sourcepng = "Italy_Port.png"
                            ImageSize = "40"
                        ElseIf Source_Country = "JPN" Or Source_Country.ToLower = "japan" Or Source_Country = "JP" Then
                            Sourcepng = "Japan_Port.png"
                            ImageSize = "40"
                        ElseIf Source_Country = "NL" Or Source_Country.ToLower = "netherlands" Or Source_Country = "NLD" Then
                            Sourcepng = "Netherlands_Port.png"
                            ImageSize = "40"
                        ElseIf Source_Country = "SPA" Or Source_Country.ToLower = "spain" Or Source_Country = "ES" Then
                            Sourcepng = "Spain_Port.png"
                            ImageSize = "40"
                        ElseIf Source_Country = "DE" Or Source_Country.ToLower = "germany" Or Source_Country = "GER" Then
                            Sourcepng = "Germany_Port.png"
                            ImageSize = "40"
                        ElseIf Source_Country = "TW" Or Source_Country.ToLower = "taiwan" Or Source_Country = "TWN" Then
                            Sourcepng = "Taiwan_Port.png"
                            ImageSize = "40"
                        ElseIf Source_Country = "AUS" Or Source_Country.ToLower = "australia" Or Source_Country = "AU" Then
                            Sourcepng = "Taiwan_Port.png"
                            ImageSize = "40"
                        ElseIf Source_Country = "HK" Or Source_Country.ToLower = "hong kong" Or Source_Country = "HKG" Then
                            Sourcepng = "Hong Kong_Port.png"
                            ImageSize = "40"
                        Else
                            Sourcepng = "factory.png"
                            ImageSize = "30"
                        End If
                    Else
                        Sourcepng = "factory.png"
                        ImageSize = "30"
                    End If
                Else
                    Sourcepng = "factory.png"
                    ImageSize = "30"
                End If
            Else
                Sourcepng = "factory.png"
                ImageSize = "30"
            End If

        ElseIf wbSiteCategory = 4 Or wbSiteCategory = 5 Then
            'xdock
            sb = ImagePath & "Data/Markers/"
            ' Category 4 uses xdock.png and category 5 uses xdock5.png.
            If wbSiteCategory = 4 Then
                Sourcepng = "xdock.png"
            Else
                Sourcepng = "xdock5.png"
            End If
            ' The small-icons option shrinks only the cross-dock markers here, from 30 to 25.
            If radSmallIcons.Checked = True Then
                ImageSize = "25"
            Else
                ImageSize = "30"
            End If
        ElseIf wbSiteCategory = 18 Then
            'air
            sb = ImagePath & "Data/Markers/"
            Sourcepng = "airport.png"
            ImageSize = "25"
        ElseIf wbSiteCategory = 8 Or wbSiteCategory = 9 Then
            sb = ImagePath & "Data/Markers/"
            Sourcepng = "boatcrane.png"
            ImageSize = "25"
        ElseIf wbSiteCategory = 10 Or wbSiteCategory = 11 Then
            'train
            sb = ImagePath & "Data/Markers/"
            Sourcepng = "train.png"
            ImageSize = "30"
        ElseIf wbSiteCategory = 12 Or wbSiteCategory = 13 Then
            'port
            sb = ImagePath & "Data/Markers/"
            Sourcepng = "transit.png"
            ImageSize = "26"
        ElseIf wbSiteCategory = 22 Then
            sb = ImagePath & "Data/Markers/"
            Sourcepng = "airport.png"
            ImageSize = "25"
        ElseIf wbSiteCategory = 14 Or wbSiteCategory = 15 Then
            'warehouse
            sb = ImagePath & "Data/Markers/"
            Sourcepng = "warehouse-1.png"
            ImageSize = "30"
        ElseIf wbSiteCategory = 16 Or wbSiteCategory = 17 Then
            ' The only category that checks for its own image file instead of relying on
            ' factory.png; if no local copy is found, it falls back to a remote icon folder.
            Sourcepng = "yellow-star.png"
            ImageSize = "35"

            'Figure out path for starting image
            If My.Computer.FileSystem.FileExists("c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/Markers/" & Sourcepng) = True Then
                sb = "c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/Markers/"
            ElseIf My.Computer.FileSystem.FileExists("c:/Program Files/Lanlerix" & FilePathFolder & "Data/Markers/" & Sourcepng) = True Then
                sb = "c:/Program Files/Lanlerix" & FilePathFolder & "Data/Markers/"
            ElseIf My.Computer.FileSystem.FileExists(strInstallFolder & "Data/Markers/" & Sourcepng) = True Then
                sb = strInstallFolder & "Data/Markers/"
            Else
                sb = "http://google.com/mapfiles/kml/paddle/"
            End If
        Else
            ' Unlisted categories use the 32-bit Program Files path directly, with no check that
            ' the file exists, and a factory icon at size 25.
            sb = "c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/Markers/"
            Sourcepng = "factory.png"
            ImageSize = "25"
        End If
        ' The same category test as above decides which variable names are written, so a supplier
        ' marker and a link marker never share an image variable.
        If wbSiteCategory = 2 Or wbSiteCategory = 3 Then
            WebSourceText = "// Add Source locations on the map" & vbCrLf & _
                            " var Source_image = new google.maps.MarkerImage(""" & sb & Sourcepng & """, null, null, null, new google.maps.Size(" & ImageSize & "," & ImageSize & "));" & vbCrLf
            WebSourceText = WebSourceText & "var Supplier" & CStr(Source_OR_SCLink_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                    "position: new google.maps.LatLng(" & wbLat & "," & wbLong & ")," & vbCrLf & _
                                    "map: map," & vbCrLf & _
                                    "icon: Source_image" & vbCrLf & _
                                    "});" & vbCrLf & vbCrLf
        Else
            WebSourceText = "// Add SCLink locations on the map" & vbCrLf & _
                            " var SCLink_image = new google.maps.MarkerImage(""" & sb & Sourcepng & """, null, null, null, new google.maps.Size(" & ImageSize & "," & ImageSize & "));" & vbCrLf
            WebSourceText = WebSourceText & "var SCLink" & CStr(Source_OR_SCLink_Counter) & " = new google.maps.Marker({" & vbCrLf & _
                                    "position: new google.maps.LatLng(" & wbLat & "," & wbLong & ")," & vbCrLf & _
                                    "map: map," & vbCrLf & _
                                    "icon: SCLink_image" & vbCrLf & _
                                    "});" & vbCrLf & vbCrLf
        End If
        Return WebSourceText
    End Function
    ''' <summary>
    ''' Returns a script that draws a single line from X to Y, or an empty string when any
    ''' coordinate is empty or connections are turned off. Colour and stroke weight can depend on
    ''' the distance compared with the service radius, the line-weight control, and the solid-line
    ''' setting.
    ''' </summary>
    Private Function WebPolyLineInsert(ByVal wbLatX As String, ByVal wbLongX As String, ByVal wbLatY As String, ByVal wbLongY As String, ByVal WebColor As String) As String
        'Creates the string that will draw a line between two locations on the map
        Dim WebPolyLine As String
        Dim PolyLineText As String
        Dim Miles As Decimal
        ' Default weight, kept only when no later branch assigns a new value, for example when
        ' LineWeight.Value is above 5.
        Dim StrokeWeight As String = "1"
        ' Any empty coordinate would produce invalid LatLng script, so no line is emitted for it.
        If wbLatX = "" Or wbLongX = "" Or wbLatY = "" Or wbLongY = "" Then
            WebPolyLine = ""
        ElseIf ConnectionsOn = True Then
            ' Distance colouring needs a usable radius (same text checks as WebRowImageInsert),
            ' time display turned on, and an even map palette from 2 to 8; otherwise the caller's
            ' WebColor is kept.
            If CStr(mSrvMiles) <> "" And CStr(mSrvMiles) <> "9999999" And CStr(mSrvMiles) <> "0" And IsNumeric(mSrvMiles) And mShowTime = True And (MapPalette = 2 Or MapPalette = 4 Or MapPalette = 6 Or MapPalette = 8) Then
                Miles = Distance(0, 0, wbLatX, wbLongX, wbLatY, wbLongY)
                ' The radius is turned into text and then into Decimal, so the comparison uses the
                ' same type as Miles.
                If Miles <= CDec(CStr(mSrvMiles)) Then
                    WebColor = "008000"
                    ' Weight rule used in every band: 4 gives 0.5, 5 gives 1.0, and 3 or less
                    ' gives half the value, so 3 gives "1.5" and 1 gives "0.5".
                    If LineWeight.Value > 3 Then
                        If LineWeight.Value = 4 Then StrokeWeight = "0.5"
                        If LineWeight.Value = 5 Then StrokeWeight = "1.0"
                    Else
                        StrokeWeight = CStr(LineWeight.Value / 2)
                    End If
                ElseIf Miles > CDec(CStr(mSrvMiles)) And Miles <= 2 * CDec(CStr(mSrvMiles)) Then
                    WebColor = "333399"
                    If LineWeight.Value > 3 Then
                        If LineWeight.Value = 4 Then StrokeWeight = "0.5"
                        If LineWeight.Value = 5 Then StrokeWeight = "1.0"
                    Else
                        StrokeWeight = CStr(LineWeight.Value / 2)
                    End If
                ElseIf Miles > 2 * CDec(CStr(mSrvMiles)) And Miles <= 3 * CDec(CStr(mSrvMiles)) Then
                    ' Worked example: with radius 50, a distance above 100 and up to 150 is
                    ' yellow, above 150 is dark red, up to 50 is green, and above 50 to 100 is
                    ' blue.
                    WebColor = "F4F815"
                    ' When the control's text is "1", the "2" set next is replaced at once by the
                    ' nested weight rule, because a value of 1 is not above 3, so the weight ends
                    ' as "0.5".
                    If LineWeight.Text = "1" Then
                        StrokeWeight = "2"
                        If LineWeight.Value > 3 Then
                            If LineWeight.Value = 4 Then StrokeWeight = "0.5"
                            If LineWeight.Value = 5 Then StrokeWeight = "1.0"
                        Else
                            StrokeWeight = CStr(LineWeight.Value / 2)
                        End If
                    ElseIf LineWeight.Value > 3 Then
                        If LineWeight.Value = 4 Then StrokeWeight = "0.5"
                        If LineWeight.Value = 5 Then StrokeWeight = "1.0"
                    Else
                        StrokeWeight = CStr(LineWeight.Value / 2)
                    End If
                Else
                    WebColor = "990000"
                    If LineWeight.Value > 3 Then
                        If LineWeight.Value = 4 Then StrokeWeight = "0.5"
                        If LineWeight.Value = 5 Then StrokeWeight = "1.0"
                    Else
                        StrokeWeight = CStr(LineWeight.Value / 2)
                    End If
                End If
                ' The colour legend is posted to the status text each time a line is coloured by
                ' distance.
                tsCurrentSolutionText("Msg", "                                                  Msg:  Green <= Radius of Service Distance, Blue > Radius of Service and <= 2 * Radius of Service, Yellow > 2 * Radius of Service and <= 3 * Radius of Service Distance, Red > 3 * Radius of Service")
            ElseIf LineWeight.Value > 3 Then
                If LineWeight.Value = 4 Then StrokeWeight = "0.5"
                If LineWeight.Value = 5 Then StrokeWeight = "1.0"
            Else
                StrokeWeight = CStr(LineWeight.Value / 2)
            End If
            ' The solid-line setting changes only the geodesic flag: false draws a straight
            ' segment on the map projection, and true follows the curve of the earth.
            If boolSolidLine = False Then
                ' Each snippet declares polyline and polyline_overlay again and calls setMap
                ' straight away, so reusing the names in later snippets still leaves every earlier
                ' line on the map.
                PolyLineText = "var polyline = [" & vbCrLf & _
                               "new google.maps.LatLng(" & wbLatX & "," & wbLongX & ")," & vbCrLf & _
                               "new google.maps.LatLng(" & wbLatY & "," & wbLongY & ")" & vbCrLf & _
                               "];" & vbCrLf & _
                               "var polyline_overlay = new google.maps.Polyline({" & vbCrLf & _
                               "  path: polyline," & vbCrLf & _
                               "  geodesic: false," & vbCrLf & _
                               "  strokeColor: '#" & WebColor & "'," & vbCrLf & _
                               "  strokeOpacity: 1.0," & vbCrLf & _
                               "  strokeWeight: " & StrokeWeight & vbCrLf & _
                               "});" & vbCrLf & _
                               "polyline_overlay.setMap(map);" & vbCrLf & vbCrLf
            Else
                PolyLineText = "var polyline = [" & vbCrLf & _
                               "new google.maps.LatLng(" & wbLatX & "," & wbLongX & ")," & vbCrLf & _
                               "new google.maps.LatLng(" & wbLatY & "," & wbLongY & ")" & vbCrLf & _
                               "];" & vbCrLf & _
                               "var polyline_overlay = new google.maps.Polyline({" & vbCrLf & _
                               "  path: polyline," & vbCrLf & _
                               "  geodesic: true," & vbCrLf & _
                               "  strokeColor: '#" & WebColor & "'," & vbCrLf & _
                               "  strokeOpacity: 1.0," & vbCrLf & _
                               "  strokeWeight: " & StrokeWeight & vbCrLf & _
                               "});" & vbCrLf & _
                               "polyline_overlay.setMap(map);" & vbCrLf & vbCrLf
            End If
            WebPolyLine = PolyLineText
        Else
            WebPolyLine = ""
        End If
        ' The result is empty for missing coordinates or when connections are off, so the caller
        ' can append it without further checks.
        Return WebPolyLine
    End Function
#End Region

End Class
