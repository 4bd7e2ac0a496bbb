' Generates the HTML and JavaScript text for the embedded Google Maps page that the form shows, as
' pieces the caller joins in order. WebHeaderInsert or WebHeaderInsert1 starts the page and leaves
' the script and the initialize function open, so the marker-image, marker and info-window text
' built by the other functions lands inside initialize. The map centre and zoom come from
' objSiteList and txtZoom. Marker icon files are looked up in two fixed program folders and then
' strInstallFolder, and fall back to a web URL. Form radio buttons and flags such as HeatMapON and
' RLSOn choose icon names and sizes.
Imports System.IO
Imports System.Data.SqlServerCe
Imports Microsoft
Imports System.Math
Imports System.Drawing.Printing

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compared only with 1 and 9, in WebRowTextInsert, where either value counts the same as
    ''' mPremiumVersion for choosing the heat-map icon set.
    ''' </summary>
    Dim mProLanlerix As Integer

    ''' <summary>
    ''' These AI option buttons are read only in WebRowTextInsert's heat-map test, where any one of
    ''' the four being checked is enough.
    ''' </summary>
    Friend WithEvents radProLanlerix_AI_5 As System.Windows.Forms.RadioButton
    Friend WithEvents radProLanlerix_AI_4 As System.Windows.Forms.RadioButton
    Friend WithEvents radProLanlerix_AI_3 As System.Windows.Forms.RadioButton
    Friend WithEvents radProLanlerix_AI_2 As System.Windows.Forms.RadioButton

#Region " WebBrowser Javascript Sub-Routines "


    ''' <summary>
    ''' Builds the page head and the first part of initialize() from the current site list. The
    ''' returned text ends inside initialize() after the map and lineSymbol are created, so the
    ''' caller must append the marker code and close the function, script and page itself.
    ''' </summary>
    Friend Function WebHeaderInsert() As String

        ' With no site list, all four bounds are Nothing, and the branch test below then uses the
        ' fixed default centre.
        Dim LatMin As String = If(IsNothing(objSiteList), Nothing, objSiteList.LatMin)
        Dim LatMax As String = If(IsNothing(objSiteList), Nothing, objSiteList.LatMax)
        Dim LongMin As String = If(IsNothing(objSiteList), Nothing, objSiteList.LongMin)
        Dim LongMax As String = If(IsNothing(objSiteList), Nothing, objSiteList.LongMax)

        Dim CenterLat As Decimal
        Dim CenterLong As Decimal
        Dim CenterZoom As String
        ' Only the URL scheme of the Maps script changes: http when the China geocode option is
        ' checked, https otherwise.
        Dim CenterServer As String = "https"
        If radGeocodeDB_China.Checked Then CenterServer = "http"
        ' Only the exact texts "1" to "12" are accepted, so "05", " 5" or "13" all fall back to
        ' zoom 3.
        If txtZoom.Text = "1" Or txtZoom.Text = "2" Or txtZoom.Text = "3" Or txtZoom.Text = "4" Or txtZoom.Text = "5" Or txtZoom.Text = "6" Or txtZoom.Text = "7" Or txtZoom.Text = "8" Or txtZoom.Text = "9" Or txtZoom.Text = "10" Or txtZoom.Text = "11" Or txtZoom.Text = "12" Then
            CenterZoom = txtZoom.Text
        Else
            CenterZoom = "3"
        End If

        ' The centre is chosen in order: no site list gives the default point, then a selected
        ' site with both coordinates set and not "0", then the middle of the site bounds, else the
        ' default point again.
        If IsNothing(objSiteList) Then
            CenterLat = 37.75
            CenterLong = -85.35
        ElseIf Not IsNothing(objSiteList.SelectedLat) And objSiteList.SelectedLat <> "" And objSiteList.SelectedLat <> "0" And (Not IsNothing(objSiteList.SelectedLat) And objSiteList.Selectedlong <> "" And objSiteList.Selectedlong <> "0") Then
            ' CDec parses with the current culture, while the output below is written with the
            ' invariant culture, so JavaScript always gets a dot as the decimal separator.
            CenterLat = CDec(objSiteList.SelectedLat)
            CenterLong = CDec(objSiteList.Selectedlong)
            ' The checked zoom from above is used here. Zoom 3, which is also the fallback above, is raised
            ' to 9 so a single site is shown close up.
            If CenterZoom <> "3" Then
                CenterZoom = txtZoom.Text
            Else
                CenterZoom = "9"
            End If
        ElseIf String.IsNullOrEmpty(LatMin) Or String.IsNullOrEmpty(LatMax) Or String.IsNullOrEmpty(LongMin) Or String.IsNullOrEmpty(LongMax) Then
            CenterLat = 37.75
            CenterLong = -85.35
        Else
            'get Center Lat/Long  of all sites
            If Not String.IsNullOrWhiteSpace(LatMin) And Not String.IsNullOrWhiteSpace(LatMax) Then
                ' The centre is the midpoint of the bounds, e.g. LatMin "30" and LatMax "40" give
                ' (40 + 30) / 2 = 35.
                CenterLat = (CDec(LatMax) + CDec(LatMin)) / 2
            Else
                CenterLat = 37.75
            End If
            If Not String.IsNullOrWhiteSpace(LongMin) And Not String.IsNullOrWhiteSpace(LongMax) Then
                CenterLong = (CDec(LongMax) + CDec(LongMin)) / 2
            Else
                CenterLong = -85.35
            End If
        End If


        ' The concatenated text declares a global map variable, so later inserted marker code can
        ' pass map to each marker.
        Return "<!DOCTYPE html>" & vbCrLf & _
        "<html>" & vbCrLf & _
        "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"" />" & vbCrLf & _
        "<head>" & vbCrLf & _
        "<title>Google Maps</title>" & vbCrLf & _
        "<meta name=""viewport"" content=""initial-scale=1.0, user-scalable=no"">" & vbCrLf & _
        "<meta charset=""utf-8"">" & vbCrLf & _
        "<style>" & vbCrLf & _
         " html, body, #map-canvas {" & vbCrLf & _
           "   height: 100%;" & vbCrLf & _
           "   margin: 0px;" & vbCrLf & _
           "   padding: 0px" & vbCrLf & _
        "}" & vbCrLf & _
        "</style>" & vbCrLf & _
        "<script type=""text/javascript"" src=""" & CenterServer & "://maps.googleapis.com/maps/api/js?v=weekly&key=YOUR_GOOGLE_MAPS_API_KEY&sensor=false""></script>" & vbCrLf & _
        "<script>" & vbCrLf & _
       "var map;" & vbCrLf & _
       " " & vbCrLf & _
        "function initialize() {" & vbCrLf & _
        "  var mapOptions = {" & vbCrLf & _
        "    zoom: " & CenterZoom & "," & vbCrLf & _
        "    scaleControl: true," & vbCrLf & _
        "    center: new google.maps.LatLng(" & CenterLat.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & CenterLong.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")" & vbCrLf & _
        "    };" & vbCrLf & _
        "  map = new google.maps.Map(document.getElementById(""map-canvas"")," & vbCrLf & _
        "    mapOptions);" & vbCrLf & _
        vbCrLf & _
        "  var lineSymbol = {" & vbCrLf & _
        "     path: 'M 0,-1,0,1'," & vbCrLf & _
        "     strokeOpacity: 1," & vbCrLf & _
        "     scale: 2" & vbCrLf & _
        "   };" & vbCrLf & vbCrLf

    End Function

    ''' <summary>
    ''' Starts the page centred on one given point at a fixed zoom of 9, with the same scheme rule
    ''' as WebHeaderInsert but without lineSymbol. GeoLat and GeoLong are written into the script
    ''' unchanged, so they must already be JavaScript numbers with a dot as the decimal separator.
    ''' </summary>
    Private Function WebHeaderInsert1(ByVal GeoLat As String, ByVal GeoLong As String) As String
        Dim Zoom As String = "9"

        Dim Server As String = "https"
        If radGeocodeDB_China.Checked Then Server = "http"

        Return "<!DOCTYPE html>" & vbCrLf & _
       "<html>" & vbCrLf & _
       "<head>" & vbCrLf & _
       "<meta http-equiv=""x-ua-compatible"" content=""IE=edge""/>" & vbCrLf & _
       "<title>Google Maps</title>" & vbCrLf & _
       "<meta name=""viewport"" content=""initial-scale=1.0, user-scalable=no"">" & vbCrLf & _
       "<meta charset=""utf-8"">" & vbCrLf & _
       "<style>" & vbCrLf & _
        " html, body, #map-canvas {" & vbCrLf & _
          "   height: 100%;" & vbCrLf & _
          "   margin: 0px;" & vbCrLf & _
          "   padding: 0px" & vbCrLf & _
       "}" & vbCrLf & _
       "</style>" & vbCrLf & _
      "<script src=""" & Server & "://maps.googleapis.com/maps/api/js?v=weekly&key=YOUR_GOOGLE_MAPS_API_KEY&sensor=false""></script>" & vbCrLf & _
      "<script>" & vbCrLf & _
       "var map;" & vbCrLf & _
      " " & vbCrLf & _
       "function initialize() {" & vbCrLf & _
       "  var mapOptions = {" & vbCrLf & _
       "    zoom: " & Zoom & "," & vbCrLf & _
       "    scaleControl: true," & vbCrLf & _
       "    center: new google.maps.LatLng(" & GeoLat & "," & GeoLong & ")" & vbCrLf & _
       "    };" & vbCrLf & _
      "  map = new google.maps.Map(document.getElementById(""map-canvas"")," & vbCrLf & _
      "    mapOptions);" & vbCrLf & _
      vbCrLf
    End Function

    ''' <summary>
    ''' Returns one JavaScript statement that declares Type_contentString plus Counter, e.g. Type
    ''' "DC" and Counter 3 give DC_contentString3, holding an HTML string for an info window. Each
    ''' value goes through InfoWindowText, so the text can sit inside the single-quoted literals.
    ''' Except PostalCode, the strings are trimmed in the branches that use them, so those branches
    ''' need them to be not Nothing.
    ''' </summary>
    Private Function WebInfoWindowContent(ByVal Type As String, ByVal Counter As Integer, ByVal SiteName As String, ByVal City As String, ByVal State As String, ByVal PostalCode As String, ByVal AddInfo1 As String, ByVal AddInfo2 As String) As String
        Dim TextResults As String
        ' Despite its name, this puts a single space between state and postal code; the only comma
        ' is the literal one after the city.
        Dim TextComma As String = " "

        ' Only PostalCode is turned from Nothing into an empty string. In VB, Nothing <> "" is
        ' False, so other Nothing arguments count as empty in the tests below.
        If IsNothing(PostalCode) Then PostalCode = ""

        ' Four layouts follow: address and extra info, extra info only, address only, and the site
        ' name alone as a smaller h5 heading with no body.
        If AddInfo1 <> "" Or AddInfo2 <> "" Then
            If City <> "" Or State <> "" Or PostalCode <> "" Then
                TextResults = "var " & Type & "_contentString" & Counter & " = '<div id=""content"">'+" & vbCrLf & _
                                              "'<div id=""siteNotice"">'+" & vbCrLf & _
                                              "'</div>'+" & vbCrLf & _
                                              "'<h3 id=""firstHeading"" class=""firstHeading"">" & InfoWindowText(SiteName.Trim) & "</h3>'+" & vbCrLf & _
                                              "'<div id=""bodyContent"">'+" & vbCrLf & _
                                              "'<p>" & InfoWindowText(City.Trim) & ", " & InfoWindowText(State.Trim) & TextComma & InfoWindowText(PostalCode) & "</p>'+" & vbCrLf & _
                                              "'<p>" & InfoWindowText(AddInfo1.Trim) & "  " & InfoWindowText(AddInfo2.Trim) & "</p>'+" & vbCrLf & _
                                              "'</div>'+" & vbCrLf & _
                                              "'</div>';" & vbCrLf & vbCrLf
            Else
                TextResults = "var " & Type & "_contentString" & Counter & " = '<div id=""content"">'+" & vbCrLf & _
                                              "'<div id=""siteNotice"">'+" & vbCrLf & _
                                              "'</div>'+" & vbCrLf & _
                                              "'<h3 id=""firstHeading"" class=""firstHeading"">" & InfoWindowText(SiteName.Trim) & "</h3>'+" & vbCrLf & _
                                              "'<div id=""bodyContent"">'+" & vbCrLf & _
                                              "'<p>" & InfoWindowText(AddInfo1.Trim) & "  " & InfoWindowText(AddInfo2.Trim) & "</p>'+" & vbCrLf & _
                                              "'</div>'+" & vbCrLf & _
                                              "'</div>';" & vbCrLf & vbCrLf
            End If

        ElseIf City <> "" Or State <> "" Or PostalCode <> "" Then
            TextResults = "var " & Type & "_contentString" & Counter & " = '<div id=""content"">'+" & vbCrLf & _
                                          "'<div id=""siteNotice"">'+" & vbCrLf & _
                                          "'</div>'+" & vbCrLf & _
                                          "'<h3 id=""firstHeading"" class=""firstHeading"">" & InfoWindowText(SiteName.Trim) & "</h3>'+" & vbCrLf & _
                                          "'<div id=""bodyContent"">'+" & vbCrLf & _
                                          "'<p>" & InfoWindowText(City.Trim) & ", " & InfoWindowText(State.Trim) & TextComma & InfoWindowText(PostalCode) & "</p>'+" & vbCrLf & _
                                          "'</div>'+" & vbCrLf & _
                                          "'</div>';" & vbCrLf & vbCrLf
        Else
            TextResults = "var " & Type & "_contentString" & Counter & " = '<div id=""content"">'+" & vbCrLf & _
                                          "'<div id=""siteNotice"">'+" & vbCrLf & _
                                          "'</div>'+" & vbCrLf & _
                                          "'<h5 id=""firstHeading"" class=""firstHeading"">" & InfoWindowText(SiteName.Trim) & "</h5>'+" & vbCrLf & _
                                          "'</div>';" & vbCrLf & vbCrLf
        End If

        Return TextResults
    End Function

    ''' <summary>
    ''' Makes a value fit inside a single-quoted JavaScript string that holds HTML. HTML-encoding
    ''' comes first so markup in site data shows as text. Then backslashes are doubled before any
    ''' other escape is added, so the backslashes added next are not doubled again. Raw CR, LF and
    ''' the Unicode line and paragraph separators would end a JavaScript string literal, so they
    ''' become escape sequences.
    ''' </summary>
    Private Function InfoWindowText(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Dim Encoded As String = System.Net.WebUtility.HtmlEncode(Value)
        Return Encoded.Replace("\", "\\").Replace("'", "\'").Replace(vbCr, "\r").Replace(vbLf, "\n").Replace(ChrW(&H2028), "\u2028").Replace(ChrW(&H2029), "\u2029")
    End Function


    ''' <summary>
    ''' Returns the DC marker comment and a declaration of the JavaScript variable image for one
    ''' marker icon. WebOptImageInsert markers use whichever image was declared last, so this text
    ''' must come before those markers.
    ''' </summary>
    Friend Function WebOptTextInsert(ByVal WebColor As String, Selected As Integer) As String
        Dim Color As String
        Dim IconSize As String

        ' "XD" picks a different icon file when Selected is 5, uses 25 or 30 by the small-icon
        ' option, and skips the colour name mapping below.
        If WebColor = "XD" Then
            If Selected = 5 Then
                WebColor = "xdock5.png"
            Else
                WebColor = "xdock.png"
            End If
            ' Icon folders are tried in order: the x86 program folder, the program folder, then
            ' strInstallFolder. If the file is in none of them, the web folder is used with the
            ' same file name.
            If My.Computer.FileSystem.FileExists("c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/Markers/" & WebColor) Then
                Color = "c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/Markers/"
            ElseIf My.Computer.FileSystem.FileExists("c:/Program Files/Lanlerix" & FilePathFolder & "Data/Markers/" & WebColor) Then
                Color = "c:/Program Files/Lanlerix" & FilePathFolder & "Data/Markers/"
            ElseIf My.Computer.FileSystem.FileExists(strInstallFolder & "Data/Markers/" & WebColor) Then
                Color = strInstallFolder & "Data/Markers/"
            Else
                Color = "http://google.com/mapfiles/kml/paddle/"
            End If
            If radSmallIcons.Checked Then
                IconSize = "25"
            Else
                IconSize = "30"
            End If

        Else
            ' Each checked option overwrites the size in turn, so a checked heat-map option leaves
            ' 30 even when a medium or large icon is also checked.
            IconSize = "30"
            If radSmallIcons.Checked Then IconSize = "30"
            If radMediumIcon.Checked Then IconSize = "32"
            If radLargeIcon.Checked Then IconSize = "35"
            If radHeatMap.Checked Then IconSize = "30"

            If WebColor = "truck.bmp" Then
                IconSize = "20"
                WebColor = "truck.bmp"
            End If

            ' black-small.png first becomes black.png, so the star/blank mapping below turns it
            ' into black-star.png or black-blank.png at size 20.
            If WebColor = "black-small.png" Then
                IconSize = "20"
                WebColor = "black.png"
            End If

            ' black-star.png and truck.bmp are not in the colour lists below, so they keep their
            ' names.
            If WebColor = "black-star.png" Then
                IconSize = "25"
                WebColor = "black-star.png"
            End If

            ' Selected 17 maps the ten colours to star icons, and any other value maps them to
            ' blank icons. For example, red.png with the medium option and Selected 17 gives
            ' red-star.png at 32 by 32.
            If Selected = 17 Then
                If WebColor = "gray.png" Then
                    WebColor = "gray-star.png"
                End If
                If WebColor = "green.png" Then
                    WebColor = "green-star.png"
                End If
                If WebColor = "orange.png" Then
                    WebColor = "orange-star.png"
                End If
                If WebColor = "purple.png" Then
                    WebColor = "purple-star.png"
                End If
                If WebColor = "red.png" Then
                    WebColor = "red-star.png"
                End If
                If WebColor = "white.png" Then
                    WebColor = "white-star.png"
                End If
                If WebColor = "yellow.png" Then
                    WebColor = "yellow-star.png"
                End If
                If WebColor = "black.png" Then
                    WebColor = "black-star.png"
                End If
                If WebColor = "blue.png" Then
                    WebColor = "blue-star.png"
                End If
                If WebColor = "brown.png" Then
                    WebColor = "brown-star.png"
                End If
            Else
                If WebColor = "gray.png" Then
                    WebColor = "gray-blank.png"
                End If
                If WebColor = "green.png" Then
                    WebColor = "green-blank.png"
                End If
                If WebColor = "orange.png" Then
                    WebColor = "orange-blank.png"
                End If
                If WebColor = "purple.png" Then
                    WebColor = "purple-blank.png"
                End If
                If WebColor = "red.png" Then
                    WebColor = "red-blank.png"
                End If
                If WebColor = "white.png" Then
                    WebColor = "white-blank.png"
                End If
                If WebColor = "yellow.png" Then
                    WebColor = "yellow-blank.png"
                End If
                If WebColor = "black.png" Then
                    WebColor = "black-blank.png"
                End If
                If WebColor = "blue.png" Then
                    WebColor = "blue-blank.png"
                End If
                If WebColor = "brown.png" Then
                    WebColor = "brown-blank.png"
                End If
            End If
            If My.Computer.FileSystem.FileExists("c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/Markers/" & WebColor) Then
                Color = "c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/Markers/"
            ElseIf My.Computer.FileSystem.FileExists("c:/Program Files/Lanlerix" & FilePathFolder & "Data/Markers/" & WebColor) Then
                Color = "c:/Program Files/Lanlerix" & FilePathFolder & "Data/Markers/"
            ElseIf My.Computer.FileSystem.FileExists(strInstallFolder & "Data/Markers/" & WebColor) Then
                Color = strInstallFolder & "Data/Markers/"
            Else
                Color = "http://google.com/mapfiles/kml/paddle/"
            End If
        End If

        ' The folder path and file name are joined straight into the URL string, and the icon is
        ' drawn as a square of IconSize on both sides.
        Return "// Add DC locations on the map" & vbCrLf & _
        " var image = new google.maps.MarkerImage(""" & Color & WebColor & """, null, null, null, new google.maps.Size(" & IconSize & "," & IconSize & "));" & vbCrLf

    End Function

    ''' <summary>
    ''' Declares marker variable DC plus DC_Counter at the given position on the global map. It uses
    ''' the image variable from the most recent WebOptTextInsert output. wbLat and wbLong go into
    ''' the script unchanged.
    ''' </summary>
    Friend Function WebOptImageInsert(ByVal wbLat As String, ByVal wbLong As String, ByVal DC_Counter As Integer) As String
        Return "var DC" & DC_Counter & " = new google.maps.Marker({" & vbCrLf & _
                    "position: new google.maps.LatLng(" & wbLat & "," & wbLong & ")," & vbCrLf & _
                    "map: map," & vbCrLf & _
                    "icon: image" & vbCrLf & _
                    "});" & vbCrLf & vbCrLf
    End Function

    ''' <summary>
    ''' Returns the JavaScript image declarations for customer or stop markers. It reads objSiteList
    ''' without a null check, so a site list must exist. The zoom text is grouped into three bands,
    ''' the colour is mapped to a marker file name, and the folder is found from that name. Then one
    ''' of three sets is built: 37 numbered routing images, heat-map images in three sizes, or
    ''' single-size colour and icon images.
    ''' </summary>
    Private Function WebRowTextInsert(ByVal WebColor As String) As String
        Dim Color As String
        Dim IconSizeS, IconSizeM, IconSizeL As String
        Dim IconNameS, IconNameM, IconNameL As String
        Dim IconSize As String
        Dim ZoomCenterText As String

        ' Zoom 1 to 3 gives band "1", 4 or 5 give band "2", and everything else gives band "3",
        ' including invalid text.
        If txtZoom.Text = "1" Or txtZoom.Text = "2" Or txtZoom.Text = "3" Then
            ZoomCenterText = "1"
        ElseIf txtZoom.Text = "4" Or txtZoom.Text = "5" Then
            ZoomCenterText = "2"
        Else
            ZoomCenterText = "3"
        End If
        IconSize = "12"
        If radSmallIcons.Checked Then IconSize = "12"
        If radMediumIcon.Checked Then IconSize = "15"
        If radLargeIcon.Checked Then IconSize = "18"

        ' The tear shape gives hyphenated marker names only when routing is off. Routing always
        ' uses the underscore names, which get the stop numbers appended below. Colours not in the
        ' list pass through unchanged.
        If RadTearShape.Checked And objSiteList.OptRouting = False Then
            If WebColor = "gray.png" Then
                WebColor = "gray-marker"
            ElseIf WebColor = "green.png" Then
                WebColor = "green-marker"
            ElseIf WebColor = "orange.png" Then
                WebColor = "orange-marker"
            ElseIf WebColor = "purple.png" Then
                WebColor = "purple-marker"
            ElseIf WebColor = "red.png" Then
                WebColor = "red-marker"
            ElseIf WebColor = "white.png" Then
                WebColor = "white-marker"
            ElseIf WebColor = "yellow.png" Then
                WebColor = "yellow-marker"
            ElseIf WebColor = "black.png" Then
                WebColor = "black-marker"
            ElseIf WebColor = "blue.png" Then
                WebColor = "blue-marker"
            ElseIf WebColor = "brown.png" Then
                WebColor = "brown-marker"
            End If
        Else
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
            End If
        End If

        ' With heat maps on and the heat-map option checked, sizes grow with the zoom band, e.g.
        ' band "2" gives 20, 30 and 40. With heat maps on but the option not checked, the colour
        ' marker is used at 12, 20 and 28.
        If HeatMapON Then
            If radHeatMap.Checked Then
                IconNameS = "Small-Heat-Map"
                IconNameM = "Medium-Heat-Map"
                IconNameL = "Large-Heat-Map"

                If ZoomCenterText = "1" Then
                    IconSizeS = "15"
                    IconSizeM = "25"
                    IconSizeL = "35"
                ElseIf ZoomCenterText = "2" Then
                    IconSizeS = "20"
                    IconSizeM = "30"
                    IconSizeL = "40"
                Else
                    IconSizeS = "25"
                    IconSizeM = "35"
                    IconSizeL = "45"
                End If
            Else
                IconNameS = WebColor
                IconNameM = WebColor
                IconNameL = WebColor

                IconSizeS = "12"
                IconSizeM = "20"
                IconSizeL = "28"
            End If
        Else
            ' With heat maps off, the heat-map names are still set, but only band "1" differs
            ' here; bands "2" and "3" both give 20, 30 and 40.
            If ZoomCenterText = "1" Then
                IconSizeS = "15"
                IconSizeM = "25"
                IconSizeL = "35"
            Else
                IconSizeS = "20"
                IconSizeM = "30"
                IconSizeL = "40"
            End If
            IconNameS = "Small-Heat-Map"
            IconNameM = "Medium-Heat-Map"
            IconNameL = "Large-Heat-Map"
        End If

        ' The RLSOn flag overrides the colour mapping above, so every marker uses yellow_marker.
        If RLSOn Then WebColor = "yellow_marker"

        ' The folder is found by testing only the colour marker file, so the heat-map and icon0 to
        ' icon3 images are also loaded from that folder.
        If My.Computer.FileSystem.FileExists("c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/Markers/" & WebColor & ".png") Then
            Color = "c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/Markers/"
        ElseIf My.Computer.FileSystem.FileExists("c:/Program Files/Lanlerix" & FilePathFolder & "Data/Markers/" & WebColor & ".png") Then
            Color = "c:/Program Files/Lanlerix" & FilePathFolder & "Data/Markers/"
        ElseIf My.Computer.FileSystem.FileExists(strInstallFolder & "Data/Markers/" & WebColor & ".png") Then
            Color = strInstallFolder & "Data/Markers/"
        Else
            ' In the web fallback the name becomes "yellow", so the later ".png" and stop numbers
            ' add to this prefix, e.g. yellow.png or yellow7.png.
            Color = "http://labs.google.com/ridefinder/images/mm_20_"
            WebColor = "yellow"
        End If

        ' Routing declares image0 for the unnumbered marker and image1 to image36 for numbered
        ' stops, e.g. red.png with routing gives red_marker.png and then red_marker1.png to
        ' red_marker36.png. All of them use the small heat-map size from the zoom band.
        If objSiteList.OptRouting = True Then
            Dim Values As Integer
            WebRowTextInsert = "// Add Stop locations on the map" & vbCrLf & _
                               " var image0 = new google.maps.MarkerImage(""" & Color & WebColor & ".png"", null, null, null, new google.maps.Size(" & IconSizeS & "," & IconSizeS & "));" & vbCrLf

            For Values = 1 To 36
                WebRowTextInsert = WebRowTextInsert & " var image" & Values & " = new google.maps.MarkerImage(""" & Color & WebColor & Values & ".png"", null, null, null, new google.maps.Size(" & IconSizeS & "," & IconSizeS & "));" & vbCrLf
            Next
        ElseIf HeatMapON = True Then
            ' A heat map with premium or mProLanlerix 1 or 9 and one of the AI 2 to 5 options uses
            ' the single-size colour set, like the plain branch below, instead of the three
            ' heat-map sizes.
            If radHeatMap.Checked And (mPremiumVersion Or mProLanlerix = 1 Or mProLanlerix = 9) And (radProLanlerix_AI_2.Checked Or radProLanlerix_AI_3.Checked Or radProLanlerix_AI_4.Checked Or radProLanlerix_AI_5.Checked) Then
                WebRowTextInsert = "// Add Customer locations on the map" & vbCrLf & _
                                   " var image = new google.maps.MarkerImage(""" & Color & WebColor & ".png"", null, null, null, new google.maps.Size(" & IconSize & "," & IconSize & "));" & vbCrLf & _
                                   " var imageRed = new google.maps.MarkerImage(""" & Color & "red_marker.png"", null, null, null, new google.maps.Size(" & IconSize & "," & IconSize & "));" & vbCrLf & _
                                   " var imageicon0 = new google.maps.MarkerImage(""" & Color & "icon0.png"", null, null, null, new google.maps.Size(" & IconSize & "," & IconSize & "));" & vbCrLf & _
                                   " var imageicon1 = new google.maps.MarkerImage(""" & Color & "icon1.png"", null, null, null, new google.maps.Size(" & IconSize & "," & IconSize & "));" & vbCrLf & _
                                   " var imageicon2 = new google.maps.MarkerImage(""" & Color & "icon2.png"", null, null, null, new google.maps.Size(" & IconSize & "," & IconSize & "));" & vbCrLf & _
                                   " var imageicon3 = new google.maps.MarkerImage(""" & Color & "icon3.png"", null, null, null, new google.maps.Size(" & IconSize & "," & IconSize & "));" & vbCrLf
            Else
                ' Each of the three images uses its own file name and size, so markers pick
                ' imageSmall, imageMedium or imageLarge by name.
                WebRowTextInsert = "// Add Customer locations on the map" & vbCrLf & _
                                   " var imageSmall = new google.maps.MarkerImage(""" & Color & IconNameS & ".png"", null, null, null, new google.maps.Size(" & IconSizeS & "," & IconSizeS & "));" & vbCrLf & _
                                   " var imageMedium = new google.maps.MarkerImage(""" & Color & IconNameM & ".png"", null, null, null, new google.maps.Size(" & IconSizeM & "," & IconSizeM & "));" & vbCrLf & _
                                   " var imageLarge = new google.maps.MarkerImage(""" & Color & IconNameL & ".png"", null, null, null, new google.maps.Size(" & IconSizeL & "," & IconSizeL & "));" & vbCrLf
            End If
        Else
            ' Without routing or heat maps, image uses the mapped colour. imageRed always loads
            ' red_marker.png, even when the tear shape would give hyphenated names. All six images
            ' use IconSize from the icon-size options.
            WebRowTextInsert = "// Add Customer locations on the map" & vbCrLf & _
                               " var image = new google.maps.MarkerImage(""" & Color & WebColor & ".png"", null, null, null, new google.maps.Size(" & IconSize & "," & IconSize & "));" & vbCrLf & _
                               " var imageRed = new google.maps.MarkerImage(""" & Color & "red_marker.png"", null, null, null, new google.maps.Size(" & IconSize & "," & IconSize & "));" & vbCrLf & _
                               " var imageicon0 = new google.maps.MarkerImage(""" & Color & "icon0.png"", null, null, null, new google.maps.Size(" & IconSize & "," & IconSize & "));" & vbCrLf & _
                               " var imageicon1 = new google.maps.MarkerImage(""" & Color & "icon1.png"", null, null, null, new google.maps.Size(" & IconSize & "," & IconSize & "));" & vbCrLf & _
                               " var imageicon2 = new google.maps.MarkerImage(""" & Color & "icon2.png"", null, null, null, new google.maps.Size(" & IconSize & "," & IconSize & "));" & vbCrLf & _
                               " var imageicon3 = new google.maps.MarkerImage(""" & Color & "icon3.png"", null, null, null, new google.maps.Size(" & IconSize & "," & IconSize & "));" & vbCrLf
        End If

    End Function


#End Region


#Region " WebBrowser End "


#End Region


End Class
