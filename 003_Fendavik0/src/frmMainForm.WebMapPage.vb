Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the map page and the MapPoint.txt site list from the SiteLocation table and the
    ''' arrays filled by the site list. With mCurrentSolution 0 the page shows the current data;
    ''' otherwise it shows the solution. Rows are numbered from 1 in table order. The per-row arrays
    ''' (mnewSiteName0..5, mRouteSeq1..6, mTransCost1..7, mWhsCost1..5) are indexed by that number.
    ''' Quantity1..5 must hold numbers, because CDec throws on blank text. Nothing is drawn unless
    ''' the site list panel is shown.
    ''' </summary>
    Private Sub btnWeb_Click()
        ' CustomerCount is never given a starting value, so it begins at the Integer default of 0
        ' on each call, and at most one of the two views below adds to it. DemandFlag has two
        ' roles. Inside the customer passes it marks that the current site was already counted
        ' once. In the circle code it marks that some product's radius qualified, and that later
        ' decides whether the circle section is written into the page.
        Dim CustomerCount, DemandFlag, CurrentRow As Integer
        Dim SiteDemand As Double
        ' DCCt, SupplierCt, CustCt and TransCt number the markers and their info windows. They are
        ' never cleared between centers or passes, so the numbers keep rising across the whole
        ' page. The one exception is a DC acting as a source, which copies SupplierCt into
        ' TransCt. SrvRadius and SrvHours are read back after each RadiusofService call.
        Dim LinkCategory, SiteCategory, RouteSeq, DCCt, SupplierCt, CustCt, TransCt, SrvRadius, SrvHours As Integer
        ' The SiteLocation table is filled once, and every later pass walks this same table in the
        ' same order. That shared order lets a running counter such as RowNum, CurrentRow, SrcRow
        ' or SearchRow stand for a row's index in the per-row arrays, and for the row numbers
        ' encoded in route values.
        Dim SiteAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteTable As New Database1DataSet.SiteLocationDataTable
        SiteAdapter.Fill(SiteTable)
        ' SiteCt holds the row count only long enough for the large-solution warning. The solution
        ' view then reuses it as a scratch value.
        Dim SiteCt As Integer = SiteTable.Count
        ' The *Text strings gather page fragments (connection lines, selection, sources, transit
        ' sites, DC markers, customer markers, circles), which are joined into Webpage in a fixed
        ' order at the end. The *Sheet strings gather the comma-separated rows written to
        ' MapPoint.txt, one group for each kind of site.
        Dim ImageText, SourceText, TransText, LineText, SelectedDC, SelectedRoute, RoutePrefix, SelectedCustText, SelectedDCText, SelectedImage, MapFileName, MapPointFileName, OptText, RowText, SelectedText, Webpage, DCSheet, CustSheet, SupplierSheet, MapSheet, TransSheet, CircleText, MapEntryName As String
        ' ColorSheet(9) gives ten slots, 0 to 9, because Visual Basic array bounds are inclusive.
        Dim ColorSheet(9) As String
        ' Lookup_Arry(34) gives 35 slots, 0 to 34, so the last customer label set below fits.
        Dim Lookup_Arry(34) As String
        Dim DCName, RouteNumber, RouteSiteName As String
        ' Found changes meaning from section to section. It is a started-parsing flag in the route
        ' parse, the matched mnewSiteName0 index, a center's SiteIndex, a transit-found flag while
        ' drawing sources, a leg-start flag in routing, and a keep-going code in the data view.
        ' MasterFileRead keeps the facility master file from being read more than once per call,
        ' because all three readers test it and set it to 1.
        Dim MapColor, ColorCount, SiteIndex, Found, InBoundary, LineColor, Ptr, SpaceCount, SelectedCt, DemandCount, SourceCount, RadiusProduct, MasterFileRead As Integer
        Dim LineColorHex, ColorName As String
        Dim RowNum, SrcRow, LinkRow, SearchRow, TransRow As Integer
        ' Coordinates travel as text from the table into the page builders. They are turned into
        ' Decimal only where an offset is added or a distance is measured, so a row that reaches
        ' those steps must hold numeric text there.
        Dim SourceLat, SourceLong, DCLat, DCLong, PrevLat, PrevLong, SaveDCLat, SaveDCLong, PortLat, PortLong, RouteName As String
        ' StartIdx first marks where the site-name part of a route label begins. Inside the center
        ' loop it is set to 0 and never changed again, so every StartIdx = 0 test there passes.
        Dim StartIdx As Integer
        Dim LatOffset, LongOffset As Decimal
        Dim ProductCount, ProductNum As Integer
        ' SourceLink and TransLink use slots 1 to 5, one per product, and slot 0 is never read.
        ' SourceLink(N) holds, as text, the table row of a source that supplies the current center
        ' with product N. TransLink(N) holds the table row of the transit site between them.
        ' SourceLink is cleared for each center, and TransLink is also cleared for each source.
        Dim SourceLink(5) As String
        Dim TransLink(5) As String
        ' OptRouting mirrors the site list's routing switch. While it is True, connections are
        ' drawn as encoded route legs instead of straight lines from the DC.
        Dim OptRouting As Boolean = False
        ' These are the marker images by palette slot 0 to 9. DC colors advance through slots 1 to
        ' 9; fixed uses take slot 2 (route selected), slot 3 (data-view DCs) and slot 5.
        ColorSheet(0) = "black.png"
        ColorSheet(1) = "red.png"
        ColorSheet(2) = "yellow.png"
        ColorSheet(3) = "blue.png"
        ColorSheet(4) = "brown.png"
        ColorSheet(5) = "green.png"
        ColorSheet(6) = "purple.png"
        ColorSheet(7) = "orange.png"
        ColorSheet(8) = "white.png"
        ColorSheet(9) = "gray.png"
        ' Every accumulator and coordinate holder starts empty, so nothing from a page built by an
        ' earlier call can carry into this one.
        OptText = ""
        RowText = ""
        CircleText = ""
        SupplierSheet = ""
        TransSheet = ""
        DCSheet = ""
        CustSheet = ""
        MapSheet = ""
        SourceText = ""
        TransText = ""
        LineText = ""
        SelectedCustText = ""
        SelectedDCText = ""
        DCName = ""
        DCLat = ""
        DCLong = ""
        SaveDCLat = ""
        SaveDCLong = ""
        ' RouteSeqValue holds one product's encoded route value for a customer. ReverseRoute
        ' records whether that value was negative before its sign was dropped.
        Dim RouteSeqValue, ReverseRoute As Integer
        Dim TransLat, TransLong, RouteLinkLat, RouteLinkLong As String
        Dim TotalDemand, TotalCost As Double
        Dim SourceCategory, Category, ProdCategory As Integer
        ' The Trans* values keep the transit site found for the current source and product, so its
        ' marker and info window can be written again after the source's own marker.
        Dim TransName As String = ""
        Dim TransCity As String = ""
        Dim TransState As String = ""
        Dim TransSiteLat As String = ""
        Dim TransSiteLong As String = ""
        Dim TransZip As String = ""
        Dim TransNotes As String = ""
        Dim TransNewSiteName As String = ""
        PrevLat = ""
        PrevLong = ""
        TransLat = ""
        TransLong = ""
        RouteLinkLat = ""
        RouteLinkLong = ""
        RoutePrefix = ""
        MapEntryName = ""
        ' SelectedLat and SelectedLong stay empty unless the site list reports a picked location.
        ' The red selection marker is drawn only when both hold text.
        Dim SelectedLat As String = ""
        Dim SelectedLong As String = ""
        SelectedText = ""
        ' NearCityState and its parts receive the nearest-ZIP result. They are cleared for each
        ' center, so a label found for one center never carries to the next.
        Dim NearCityState As String = ""
        Dim NearState, NearCity As String
        NearState = ""
        NearCity = ""
        Dim NearZip As String = ""
        ' The Display* values are what the current center's marker and list row show. They come
        ' either from the nearest-ZIP city, state and ZIP, or from the row's own values.
        Dim DisplayCity, DisplayState As String
        Dim DisplayName As String = ""
        DisplayCity = ""
        DisplayState = ""
        Dim DisplayZip As String = ""

        ' These are the labels for the SiteCategory column of the list file, indexed by category
        ' code. Codes 18 to 31 fall back to "Site". A category above 34 would index past the end
        ' when a row is written.
        For Ptr = 0 To 33
            ' The loop gives every slot up to 33 the fallback first. The assignments below then
            ' overwrite the known codes, and slot 34 is set only there.
            Lookup_Arry(Ptr) = "Site"
        Next
        ' Codes are labelled in pairs that share one text, such as 2 and 3 for "Supplier" and 16
        ' and 17 for "DC". The three codes 32 to 34 share "Customer".
        Lookup_Arry(0) = "Default"
        Lookup_Arry(1) = "Freight Rates"
        Lookup_Arry(2) = "Supplier"
        Lookup_Arry(3) = "Supplier"
        Lookup_Arry(4) = "Cross Dock"
        Lookup_Arry(5) = "Cross Dock"
        Lookup_Arry(6) = "Site"
        Lookup_Arry(7) = "Site"
        Lookup_Arry(8) = "Port"
        Lookup_Arry(9) = "Port"
        Lookup_Arry(10) = "Intermodal"
        Lookup_Arry(11) = "Intermodal"
        Lookup_Arry(12) = "Site"
        Lookup_Arry(13) = "Site"
        Lookup_Arry(14) = "Whse"
        Lookup_Arry(15) = "Whse"
        Lookup_Arry(16) = "DC"
        Lookup_Arry(17) = "DC"
        Lookup_Arry(32) = "Customer"
        Lookup_Arry(33) = "Customer"
        Lookup_Arry(34) = "Customer"

        ' The service radius text is either plain miles or a time written as hours:minutes. Any
        ' other input ends as 9999999: an empty box, a zero time, or a time that cannot be scaled.
        ' Every circle test treats 9999999 as "no radius".
        If Not String.IsNullOrEmpty(txtSrvRadius.Text) Then
            Dim Str As String = txtSrvRadius.Text
            If IsNumeric(Str) Then
                ' A plain number is taken as miles unchanged. Zero or a negative number is stored
                ' as given. The circle tests later need a value above 0, so no global circle is
                ' drawn for it.
                mSrvMiles = System.Convert.ToDecimal(Str.ToString)
            ElseIf Str.Contains(":") Then
                ' Both sides of the first colon must be numeric. "2:30" passes. "1:2:3" fails
                ' because "2:3" is not numeric, and ":30" fails because the left side is empty.
                ' Each failure ends as 9999999.
                If (IsNumeric(Str.Trim.Remove(Str.Trim.IndexOf(":"c)))) And (IsNumeric(Str.Trim.Substring(Str.Trim.IndexOf(":") + 1))) Then
                    ' The time is turned into minutes: "2:30" gives 2 * 60 + 30 = 150.
                    mSrvMiles = CInt(Str.Trim.Remove(Str.Trim.IndexOf(":"c))) * 60 + CInt(Str.Trim.Substring(Str.Trim.IndexOf(":") + 1))

                    If mSrvMiles > 0 Then
                        ' Here mSrvMiles holds minutes. If MilesPerDay divided by the service
                        ' hours is 55 or less, the time limit is kept as mMaxDriveHours and the
                        ' radius becomes a full MilesPerDay. Otherwise the time is scaled to
                        ' miles. Example with MilesPerDay 500 and mMaxDriveHours 10: "10:00" is
                        ' 600 minutes and 500 / 10 = 50, so mMaxDriveHours = 10 and the radius is
                        ' 500. "2:30" is 150 minutes and 500 / 2.5 = 200, so the radius is 150 *
                        ' 500 / 10 / 60 = 125 miles.
                        If MilesPerDay <> 0 AndAlso (MilesPerDay / (mSrvMiles / 60)) <= 55 Then
                            ' CInt rounds a half to the nearest even number. So "10:30" (10.5
                            ' hours) stores 10 drive hours, while "11:30" (11.5 hours) stores 12.
                            mMaxDriveHours = CInt(mSrvMiles / 60)
                            mSrvMiles = MilesPerDay
                        Else
                            If mMaxDriveHours <> 0 And MilesPerDay <> 0 Then
                                ' The expression is worked left to right and then rounded by CInt.
                                ' Take 95 minutes, MilesPerDay 500 and mMaxDriveHours 10. Then 500
                                ' / (95 / 60) is about 316, which is above 55, so this branch
                                ' runs. It gives 95 * 500 / 10 / 60 = 79.17, stored as 79.
                                mSrvMiles = CInt(mSrvMiles * MilesPerDay / mMaxDriveHours * 1 / 60)
                            Else
                                ' Without both a drive-hours value and a miles-per-day value the
                                ' time cannot be turned into miles, so the radius is switched off.
                                mSrvMiles = 9999999
                            End If
                        End If
                    Else
                        mSrvMiles = 9999999
                    End If
                Else
                    mSrvMiles = 9999999
                End If
            Else
                mSrvMiles = 9999999
            End If
        Else
            mSrvMiles = 9999999
        End If

        ' Only mCurrentSolutionID is reset when Optimize is not chosen. The choice between the
        ' data view and the solution view below reads mCurrentSolution, which this method never
        ' assigns.
        If radOptimize.Checked = True Then
            btnShowList.Text = "Optimize"
        Else
            mCurrentSolutionID = 0
            btnShowList.Text = "Show"
        End If

        ' The route values stay empty unless the site list's selection is a route label. An empty
        ' SelectedRoute means every route is drawn.
        RouteName = ""
        RouteNumber = ""
        RouteSiteName = ""
        ' "not a match" marks that no DC is selected. Every test compares against this exact text.
        SelectedDC = "not a match"
        SelectedRoute = ""
        ' SpaceCount counts the spaces met while a route label is parsed. A value of 1 means the
        ' route number is being read, 2 means the dash has been passed, and 3 ends the label.
        SpaceCount = 0
        DemandCount = 0
        ' MasterFileRead 0 means the facility master file has not yet been drawn in this call.
        MasterFileRead = 0
        ' ColorName starts as "black". The data view never changes it, so every row that view
        ' writes to the list carries "black" in its Map_Color column.
        ColorName = "black"
        pnlDisplayParameters.Visible = False
        SourceLink(1) = ""
        SourceLink(2) = ""
        SourceLink(3) = ""
        SourceLink(4) = ""
        SourceLink(5) = ""
        TransLink(1) = ""
        TransLink(2) = ""
        TransLink(3) = ""
        TransLink(4) = ""
        TransLink(5) = ""
        ' A warning is shown when a solution has more than 200 sites.
        If SiteCt > 200 And mCurrentSolution > 0 Then
            tsCurrentSolutionText("Msg", "                                                      *** Number of sites equals " & SiteCt.ToString & ".  Turn off 'Maps/Show Map Connections' for faster map response time. *** ")
        End If
        ' Any earlier browser or what-if control is taken off the main panel, and its reference
        ' dropped, before the new map is built.
        If objLSWebBrowser IsNot Nothing Then
            pnlMain.Controls.Remove(objLSWebBrowser)
            objLSWebBrowser = Nothing
        End If
        If objWhatifAnalysis IsNot Nothing Then
            pnlMain.Controls.Remove(objWhatifAnalysis)
            objWhatifAnalysis = Nothing
        End If

        ' The whole build depends on the site list being on the main panel: both views and the
        ' file output. The branch at the end covers the case where it is not.
        If pnlMain.Controls.Contains(objSiteList) Then
            ' Each picked coordinate is copied only when it holds text. A blank selection leaves
            ' both values empty, and then no selection marker is drawn.
            If Not String.IsNullOrEmpty(objSiteList.SelectedLat) Then
                SelectedLat = objSiteList.SelectedLat
            End If
            If Not String.IsNullOrEmpty(objSiteList.Selectedlong) Then
                SelectedLong = objSiteList.Selectedlong
            End If
            Dim DashPos As Integer
            Dim LinkFound As Boolean
            ' SelectedDC ends as one of three things: "not a match", an entry of mnewSiteName0
            ' found from a route label, or the site list's selection text as given.
            If String.IsNullOrEmpty(objSiteList.SelectedDC) Then
                SelectedDC = "not a match"
            ElseIf objSiteList.SelectedDC.Contains("Rte") Or objSiteList.SelectedDC.Contains("R/TL") Then
                ' The parse starts at the first "R". Take "Rte Da3-2 Dallas": SelectedRoute
                ' collects "Rte Da3-2", RouteNumber collects "Da3", and the scan stops at the
                ' space before "Dallas" with Ptr on that space. If no third space is met, the loop
                ' runs to its end and Ptr ends one past the last index. Then no site-name part is
                ' left to match.
                Found = 0
                For Ptr = 0 To objSiteList.SelectedDC.Length - 1
                    If objSiteList.SelectedDC.Substring(0)(Ptr) = "R" Or Found = 1 Then
                        Found = 1
                        ' While SpaceCount is 1, each character joins RouteNumber. A dash instead
                        ' moves SpaceCount to 2, which ends the route number without adding the
                        ' dash.
                        If SpaceCount = 1 Then
                            If objSiteList.SelectedDC.Substring(0)(Ptr) <> "-" Then
                                RouteNumber &= objSiteList.SelectedDC.Substring(0)(Ptr)
                            Else
                                SpaceCount = 2
                            End If
                        End If
                        If objSiteList.SelectedDC.Substring(0)(Ptr) = " " Then
                            SpaceCount += 1
                        End If
                        ' The third space ends the label before it is appended, so SelectedRoute
                        ' never carries a trailing space.
                        If SpaceCount = 3 Then
                            Exit For
                        End If
                        ' Every character from the first "R" on, dash included, goes into
                        ' SelectedRoute. So it keeps the full label that each leg's RouteName is
                        ' later compared with.
                        SelectedRoute &= objSiteList.SelectedDC.Substring(0)(Ptr)
                    End If
                Next
                ' Any exception while matching falls back to "not a match", for example an index
                ' past the end of mnewSiteName0. The drawing code treats "not a match" as no DC
                ' selected.
                Try
                    ' A label with no route number selects no DC. An example is a label without a
                    ' space after its first word.
                    If Not String.IsNullOrEmpty(RouteNumber) Then
                        RouteSiteName = ""
                        Found = 0
                        ' StartIdx points just past the space where the parse stopped, so the name
                        ' part begins at its first character.
                        StartIdx = Ptr + 1
                        ' The site-name part after the route is grown one character at a time, and
                        ' each step is compared with every entry of mnewSiteName0. The last hit
                        ' wins, so the longest name that matches is kept. SpaceCount is reused as
                        ' the loop index here and loses its parse count.
                        For SpaceCount = StartIdx To objSiteList.SelectedDC.Length - 1
                            RouteSiteName &= objSiteList.SelectedDC.Substring(0)(SpaceCount)
                            ' Index 0 is skipped because entries are numbered by table row
                            ' starting at 1. The first entry that is blank, "0" or "zzz" ends the
                            ' search, so entries after it are never compared.
                            For Ptr = 1 To mnewSiteName0.Length - 1
                                ' Both sides are trimmed, so entries padded with trailing spaces
                                ' still match a typed name.
                                If RouteSiteName.Trim = mnewSiteName0(Ptr).Trim Then
                                    Found = Ptr
                                    If mnewSiteName0(Ptr).Trim = "" Or mnewSiteName0(Ptr).Trim = "0" Or mnewSiteName0(Ptr).Trim = "zzz" Then
                                        Exit For
                                    End If
                                ElseIf (RouteSiteName.Substring(RouteSiteName.Length - 1) = Chr(133) And mnewSiteName0(Ptr).Trim.Trim.Length >= RouteSiteName.Trim.Length) AndAlso RouteSiteName.Substring(0).Remove(RouteSiteName.LastIndexOf(Chr(133))) = mnewSiteName0(Ptr).Trim.Remove(RouteSiteName.LastIndexOf(Chr(133))) Then
                                    Found = Ptr
                                    If mnewSiteName0(Ptr).Trim = "" Or mnewSiteName0(Ptr).Trim = "0" Or mnewSiteName0(Ptr).Trim = "zzz" Then
                                        Exit For
                                    End If
                                End If
                                If mnewSiteName0(Ptr).Trim = "" Or mnewSiteName0(Ptr).Trim = "0" Or mnewSiteName0(Ptr).Trim = "zzz" Then
                                    Exit For
                                End If
                            Next
                        Next
                        ' The kept name is the array entry itself, padding included. Every later
                        ' name comparison with SelectedDC trims it first.
                        If Found > 0 Then
                            SelectedDC = mnewSiteName0(Found)
                        Else
                            SelectedDC = "not a match"
                        End If
                    Else
                        SelectedDC = "not a match"
                    End If
                Catch ex As Exception
                    SelectedDC = "not a match"
                End Try
            Else
                ' A selection that is not a route label is taken as given, without any lookup. It
                ' selects a center only if, after trimming, it equals that row's SiteName or its
                ' built name.
                SelectedDC = objSiteList.SelectedDC
            End If
            ' Costs, route sequences and switches come from the site list, so the map reflects the
            ' last Show or Optimize. mRouteSeq6, which holds the transit links, is copied even
            ' without routing.
            mTransCost1 = objSiteList.TransCost1
            mTransCost2 = objSiteList.TransCost2
            mTransCost3 = objSiteList.TransCost3
            mTransCost4 = objSiteList.TransCost4
            mTransCost5 = objSiteList.TransCost5
            mTransCost6 = objSiteList.TransCost6
            mTransCost7 = objSiteList.TransCost7
            ' The warehouse costs pair with mTransCost1 to mTransCost5 in the demand pass, where
            ' both are read at the customer's table row. mTransCost6 and mTransCost7 are read at a
            ' center's row instead, as position offsets.
            mWhsCost1 = objSiteList.WhsCost1
            mWhsCost2 = objSiteList.WhsCost2
            mWhsCost3 = objSiteList.WhsCost3
            mWhsCost4 = objSiteList.WhsCost4
            mWhsCost5 = objSiteList.WhsCost5
            ' This method turns RLSOn on but never off.
            If objSiteList.RLS Then
                ' RLSOn affects three things below. It changes which rows qualify as centers. It
                ' lets a center collect customers by a shared region. It makes plain connection
                ' lines need a selected DC.
                RLSOn = True
            End If
            If objSiteList.OptRouting Then
                OptRouting = True
                ' With routing, the five per-product sequences come from the site list. Without
                ' it, mRouteSeq1 to mRouteSeq5 are not assigned here, and only the routing code
                ' reads them.
                mRouteSeq1 = objSiteList.RouteSeq1
                mRouteSeq2 = objSiteList.RouteSeq2
                mRouteSeq3 = objSiteList.RouteSeq3
                mRouteSeq4 = objSiteList.RouteSeq4
                mRouteSeq5 = objSiteList.RouteSeq5
                mRouteSeq6 = objSiteList.RouteSeq6
            Else
                mRouteSeq6 = objSiteList.RouteSeq6
            End If

            ' The solution view first runs a demand pass for the totals. It then makes one pass
            ' over every row as a possible center, and each qualifying center is followed by a
            ' scan of its customers.
            If mCurrentSolution > 0 Then
                ImageText = ""
                SourceText = ""
                LineText = ""
                If SelectedRoute <> "" Then
                    ' A selected route shifts the starting palette slot by one.
                    MapColor = MapPalette + 1
                Else
                    MapColor = MapPalette
                End If
                ColorCount = 1
                SiteIndex = 0
                SelectedCt = 0
                SourceCount = 0
                ' SiteCt is reused from here on and no longer holds the row count.
                SiteCt = 0
                ProductCount = 0
                CurrentRow = 0
                ' MaxQuantity, AveQuantity and AveCost are form fields, so the values computed
                ' here outlive this call. TotalDemand and TotalCost are local sums.
                MaxQuantity = 0
                AveQuantity = 0
                TotalDemand = 0
                AveCost = 0
                TotalCost = 0
                SelectedCt = 0
                ' The demand pass draws nothing. It finds the highest product slot in use, and
                ' sums the demand and cost of the customers that pass the product filter.
                For Each SiteRow As Database1DataSet.SiteLocationRow In SiteTable.Rows
                    CurrentRow += 1
                    Category = ReadSiteCategory(SiteRow.SiteCategories, "SiteCategories")
                    ' And binds tighter than Or here. Suppliers (2, 3) always count as sources;
                    ' categories 16, 17, 4 and 5 count only under hub-and-spoke. A SourceCount of
                    ' 0 later skips the sourcing links.
                    If Category = 2 Or Category = 3 Or (Category = 16 Or Category = 17 Or Category = 4 Or Category = 5) And mHubandSpokeSolution Then
                        ' Example: with hub-and-spoke off, only categories 2 and 3 count. A model
                        ' whose only possible sources are DCs and cross docks then leaves
                        ' SourceCount at 0, and no sourcing links are drawn for any center.
                        SourceCount += 1
                    End If
                    ' SelectedCt counts category 33 rows for the warning below and is then reused
                    ' for other counts.
                    If Category = 33 Then
                        SelectedCt += 1
                    End If
                    ' Rows of category 32 and above are customers. SiteDemand and DemandFlag are
                    ' cleared per customer, so each customer is counted once and only its own
                    ' demand is compared with MaxQuantity.
                    If Category >= 32 Then
                        SiteDemand = 0
                        DemandFlag = 0
                        ' ProductCount ends as the highest product slot with a positive quantity
                        ' at any customer. Product loops run from 1 to ProductCount.
                        If CDec(SiteRow.Quantity1.Trim) > 0 And ProductCount < 1 Then
                            ProductCount = 1
                        End If
                        ' The five checks are independent, so ProductCount takes the highest slot
                        ' with demand even when lower slots are empty. A customer with only
                        ' Quantity4 positive sets it to 4, and the product loops then also visit
                        ' slots 1 to 3.
                        If CDec(SiteRow.Quantity2.Trim) > 0 And ProductCount < 2 Then
                            ProductCount = 2
                        End If
                        If CDec(SiteRow.Quantity3.Trim) > 0 And ProductCount < 3 Then
                            ProductCount = 3
                        End If
                        If CDec(SiteRow.Quantity4.Trim) > 0 And ProductCount < 4 Then
                            ProductCount = 4
                        End If
                        If CDec(SiteRow.Quantity5.Trim) > 0 And ProductCount < 5 Then
                            ProductCount = 5
                        End If
                        ' A blank product filter shows all products. Otherwise the letters A to E
                        ' select products 1 to 5.
                        If (mCurrentDisplayProduct.Trim.Contains("A") Or mCurrentDisplayProduct.Trim = "") And CDec(SiteRow.Quantity1.Trim) > 0 Then
                            ' In selected-only mode, category 32 customers add nothing. Category
                            ' 34 and above always count.
                            If mModelOnlySelectedSites And (Category = 32 Or Category = 33) Then
                                If Category = 33 Then
                                    DemandCount += 1
                                    SiteDemand += CDec(SiteRow.Quantity1.Trim)
                                    ' TotalCost adds the transport and warehouse cost for each
                                    ' product line, both read by table row.
                                    TotalCost = TotalCost + mTransCost1(CurrentRow) + mWhsCost1(CurrentRow)
                                    ' DemandFlag makes each site count once in CustomerCount,
                                    ' while DemandCount counts every product line. Example: a site
                                    ' with A = 10 and B = 5 adds 2 lines, 1 customer and 15 to
                                    ' SiteDemand.
                                    If DemandFlag = 0 Then
                                        CustomerCount += 1
                                        DemandFlag = 1
                                    End If
                                End If
                            Else
                                DemandCount += 1
                                SiteDemand += CDec(SiteRow.Quantity1.Trim)
                                TotalCost = TotalCost + mTransCost1(CurrentRow) + mWhsCost1(CurrentRow)
                                If DemandFlag = 0 Then
                                    CustomerCount += 1
                                    DemandFlag = 1
                                End If
                            End If
                        End If
                        ' Products B to E repeat the product A rules. Each uses its own quantity
                        ' column and its own cost pair, from mTransCost2 and mWhsCost2 for B up to
                        ' mTransCost5 and mWhsCost5 for E.
                        If (mCurrentDisplayProduct.Trim.Contains("B") Or mCurrentDisplayProduct.Trim = "") And CDec(SiteRow.Quantity2.Trim) > 0 Then
                            If mModelOnlySelectedSites And (Category = 32 Or Category = 33) Then
                                If Category = 33 Then
                                    DemandCount += 1
                                    SiteDemand += CDec(SiteRow.Quantity2.Trim)
                                    TotalCost = TotalCost + mTransCost2(CurrentRow) + mWhsCost2(CurrentRow)
                                    If DemandFlag = 0 Then
                                        CustomerCount += 1
                                        DemandFlag = 1
                                    End If
                                End If
                            Else
                                DemandCount += 1
                                SiteDemand += CDec(SiteRow.Quantity2.Trim)
                                TotalCost = TotalCost + mTransCost2(CurrentRow) + mWhsCost2(CurrentRow)
                                If DemandFlag = 0 Then
                                    CustomerCount += 1
                                    DemandFlag = 1
                                End If
                            End If
                        End If
                        If (mCurrentDisplayProduct.Trim.Contains("C") Or mCurrentDisplayProduct.Trim = "") And CDec(SiteRow.Quantity3.Trim) > 0 Then
                            If mModelOnlySelectedSites And (Category = 32 Or Category = 33) Then
                                If Category = 33 Then
                                    DemandCount += 1
                                    SiteDemand += CDec(SiteRow.Quantity3.Trim)
                                    TotalCost = TotalCost + mTransCost3(CurrentRow) + mWhsCost3(CurrentRow)
                                    If DemandFlag = 0 Then
                                        CustomerCount += 1
                                        DemandFlag = 1
                                    End If
                                End If
                            Else
                                DemandCount += 1
                                SiteDemand += CDec(SiteRow.Quantity3.Trim)
                                TotalCost = TotalCost + mTransCost3(CurrentRow) + mWhsCost3(CurrentRow)
                                If DemandFlag = 0 Then
                                    CustomerCount += 1
                                    DemandFlag = 1
                                End If
                            End If
                        End If
                        If (mCurrentDisplayProduct.Trim.Contains("D") Or mCurrentDisplayProduct.Trim = "") And CDec(SiteRow.Quantity4.Trim) > 0 Then
                            If mModelOnlySelectedSites And (Category = 32 Or Category = 33) Then
                                If Category = 33 Then
                                    DemandCount += 1
                                    SiteDemand += CDec(SiteRow.Quantity4.Trim)
                                    TotalCost = TotalCost + mTransCost4(CurrentRow) + mWhsCost4(CurrentRow)
                                    If DemandFlag = 0 Then
                                        CustomerCount += 1
                                        DemandFlag = 1
                                    End If
                                End If
                            Else
                                DemandCount += 1
                                SiteDemand += CDec(SiteRow.Quantity4.Trim)
                                TotalCost = TotalCost + mTransCost4(CurrentRow) + mWhsCost4(CurrentRow)
                                If DemandFlag = 0 Then
                                    CustomerCount += 1
                                    DemandFlag = 1
                                End If
                            End If
                        End If
                        If (mCurrentDisplayProduct.Trim.Contains("E") Or mCurrentDisplayProduct.Trim = "") And CDec(SiteRow.Quantity5.Trim) > 0 Then
                            If mModelOnlySelectedSites And (Category = 32 Or Category = 33) Then
                                If Category = 33 Then
                                    DemandCount += 1
                                    SiteDemand += CDec(SiteRow.Quantity5.Trim)
                                    TotalCost = TotalCost + mTransCost5(CurrentRow) + mWhsCost5(CurrentRow)
                                    If DemandFlag = 0 Then
                                        CustomerCount += 1
                                        DemandFlag = 1
                                    End If
                                End If
                            Else
                                DemandCount += 1
                                SiteDemand += CDec(SiteRow.Quantity5.Trim)
                                TotalCost = TotalCost + mTransCost5(CurrentRow) + mWhsCost5(CurrentRow)
                                If DemandFlag = 0 Then
                                    CustomerCount += 1
                                    DemandFlag = 1
                                End If
                            End If
                        End If
                        ' MaxQuantity is the largest shown demand of one customer. Example:
                        ' customers with 15, 40 and 5 give MaxQuantity 40 and TotalDemand 60.
                        If SiteDemand > MaxQuantity Then
                            MaxQuantity = SiteDemand
                        End If
                        TotalDemand += SiteDemand
                    End If
                Next
                ' Average demand is per customer and average cost is per product line. DemandCount
                ' is positive whenever CustomerCount is, because both rise together.
                If CustomerCount > 0 Then
                    ' Example: TotalDemand 60 over 3 customers gives AveQuantity 20. If those
                    ' customers have 4 product lines whose costs sum to 200, AveCost is 50.
                    AveQuantity = TotalDemand / CustomerCount
                    AveCost = TotalCost / DemandCount
                Else
                    AveQuantity = 0
                    AveCost = 0
                End If
                ' Warns when selected-only mode is on but no customer is category 33. Display
                ' option 6 adds a beep.
                If SelectedCt = 0 And mModelOnlySelectedSites Then
                    tsCurrentSolution.ForeColor = Color.White
                    tsCurrentSolutionText("Alert", "                                                  Alert   >  >  >    'Include Only Selected Customers in the Model' is switched ON and no customers are selected.")
                    If cbxDisplayOptions.GetItemChecked(6) Then
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                    End If
                Else
                    tsCurrentSolution.ForeColor = Color.White
                    ' When the warning does not apply, the status text becomes blank spaces, which
                    ' clears any earlier alert.
                    tsCurrentSolution.Text = "   "
                End If
                SelectedCt = 0
                ' RowNum is DCRow's 1-based table row. It indexes mnewSiteName0, mTransCost6 and
                ' mTransCost7 for the center, and it appears in built names such as "#12".
                RowNum = 0
                ' This is the header of the list file. Each DC block appends its suppliers,
                ' transit sites, DC and customers.
                MapSheet = "Name, City, State, ZipCode, Region, DC_Location, Map_Color, Latitude, Longitude, SiteCategory, Quantity1, Quantity2, Quantity3, Quantity4, Quantity5" & vbCrLf

                ' Every table row is tested as a possible center. A row that passes gets a name, a
                ' marker when the selection allows, optional links, and then a scan of its
                ' customers.
                For Each DCRow As Database1DataSet.SiteLocationRow In SiteTable.Rows
                    SiteCategory = ReadSiteCategory(DCRow.SiteCategories, "SiteCategories")
                    RowNum += 1
                    ColorCount += 1
                    If ColorCount > 9 Then
                        ColorCount = 1
                    End If
                    ' Each row starts with no name, no nearest-ZIP label, no transit point and no
                    ' links, so nothing from the previous center carries into this one.
                    DCName = ""
                    NearCityState = ""
                    NearState = ""
                    NearCity = ""
                    NearZip = ""
                    StartIdx = 0
                    Found = 0
                    TransLat = ""
                    TransLong = ""
                    RouteLinkLat = ""
                    RouteLinkLong = ""
                    SourceLink(1) = ""
                    SourceLink(2) = ""
                    SourceLink(3) = ""
                    SourceLink(4) = ""
                    SourceLink(5) = ""
                    TransLink(1) = ""
                    TransLink(2) = ""
                    TransLink(3) = ""
                    TransLink(4) = ""
                    TransLink(5) = ""
                    ' Decides which rows act as map centers. And binds tighter than Or here.
                    ' Unless MapKey is 1, these rows qualify:
                    If ((SiteCategory = 16 Or SiteCategory = 17 Or SiteCategory = 33 And Not RLSOn Or SiteCategory = 3 And DirectshipOn Or SiteCategory >= 32 And Greenfield And Not RLSOn Or (SiteCategory = 4 Or SiteCategory = 5 Or SiteCategory = 14 Or SiteCategory = 15) And mHubandSpokeSolution) And Not MapKey = 1 Or (SiteCategory = 17 Or SiteCategory = 33 And Not RLSOn Or (SiteCategory = 4 Or SiteCategory = 5 And mHubandSpokeSolution)) And (MapKey = 1 Or MapKey = 17)) And (Not String.IsNullOrWhiteSpace(DCRow.Latitude) And Not String.IsNullOrWhiteSpace(DCRow.Longitude)) Then
                        ' Categories 16, 17, 4, 5, 14, 15, and 3 under direct ship, are named by
                        ' their trimmed SiteName. Customer rows get a built name. Whichever it is,
                        ' this name is what mnewSiteName0 and the customers' mnewSiteName1..5
                        ' entries are compared with.
                        If SiteCategory = 16 Or SiteCategory = 17 Or SiteCategory = 3 And DirectshipOn Or SiteCategory = 4 Or SiteCategory = 5 Or SiteCategory = 14 Or SiteCategory = 15 Then
                            ' Customer rows used as centers get a name built from city, state, ZIP
                            ' and row number, so two customers in one ZIP stay distinct.
                            DCName = DCRow.SiteName.Trim
                        ElseIf ReadSiteCategory(DCRow.SiteCategories, "SiteCategories") >= 32 Then
                            ' Example: a customer in Austin, TX 78701 at table row 12 is named
                            ' "Austin TX 78701 #12".
                            DCName = DCRow.City.Trim & " " & DCRow.State.Trim & " " & DCRow.ZipCode & " #" & RowNum.ToString
                        End If
                        ' SiteCt starts at 0 for each center. It may next hold the route-link row
                        ' number, and after that it is the customer-progress marker described
                        ' further down. DCSheet and CustSheet also start empty, so each center's
                        ' list rows are gathered on their own.
                        SiteCt = 0
                        ImageText = ""
                        DCSheet = ""
                        CustSheet = ""
                        SelectedCt = 0
                        ' The search also leaves SiteIndex, DCLat, DCLong and RoutePrefix set for
                        ' the matched center. With no match, Found stays 0 and the center collects
                        ' no customers.
                        SearchRow = 0
                        For Each SearchSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                            SearchRow += 1
                            ' Blank and "0" entries are skipped without being counted. So
                            ' SiteIndex is this DC's position among the named entries of
                            ' mnewSiteName0, not its table row. SiteIndex is passed to parsString
                            ' and used in route labels.
                            If mnewSiteName0(SearchRow) <> "0" And mnewSiteName0(SearchRow) <> "" Then
                                SelectedCt += 1
                                ' A match needs the whole trimmed name, and the first match ends
                                ' the search.
                                If DCName.Trim = mnewSiteName0(SearchRow).Trim Then
                                    SiteIndex = SelectedCt
                                    ' Found takes the same value, so a nonzero Found both marks
                                    ' the match and carries the center's position.
                                    Found = SiteIndex
                                    DCLat = DCRow.Latitude
                                    DCLong = DCRow.Longitude
                                    ' RoutePrefix is the DC name's first two characters and is
                                    ' used in route labels.
                                    If Len(DCName) > 2 Then
                                        RoutePrefix = DCName.Trim.Remove(2)
                                    Else
                                        RoutePrefix = DCName.Trim
                                    End If
                                    SearchRow = 0
                                    Exit For
                                End If
                            End If
                        Next
                        ' The route-link lookup runs for the selected center, or for every center
                        ' when no DC is selected.
                        If DCRow.SiteName.Trim = SelectedDC.Trim Or DCName.Trim = SelectedDC.Trim Or SelectedDC = "not a match" Then
                            SearchRow = 0
                            ' Only a center matched in mnewSiteName0 looks for a DC-to-transit
                            ' link. Otherwise SiteCt stays 0 and no link is drawn.
                            If Found > 0 Then
                                For Each RouteSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                    SearchRow += 1
                                    ' On the DC's own row, mRouteSeq6 holds the table row of a
                                    ' linked transit site, and SiteCt borrows that row number.
                                    If (ReadSiteCategory(RouteSite.SiteCategories, "SiteCategories") = 16 Or ReadSiteCategory(RouteSite.SiteCategories, "SiteCategories") = 17) AndAlso RouteSite.SiteName.Trim = DCName.Trim AndAlso mRouteSeq6(SearchRow) <> 0 Then
                                        SiteCt = mRouteSeq6(SearchRow)
                                        Exit For
                                    End If
                                Next
                            End If
                            ' SiteCt now holds the transit site's table row, and the next scan
                            ' finds that row by counting.
                            If SiteCt <> 0 Then
                                SearchRow = 0
                                For Each RouteSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                    SearchRow += 1
                                    If SearchRow = SiteCt Then
                                        ' The transit point is kept twice. RouteLinkLat and
                                        ' RouteLinkLong later move the start of this center's
                                        ' connection lines, while TransLat and TransLong feed the
                                        ' marker and dashed line here.
                                        RouteLinkLat = RouteSite.Latitude
                                        RouteLinkLong = RouteSite.Longitude
                                        TransLat = RouteSite.Latitude
                                        TransLong = RouteSite.Longitude
                                        TransCt += 1
                                        ' The DC-to-transit link is drawn once per DC. "Transit"
                                        ' rows with "air" in the name or Notes "2" get code 22,
                                        ' other "Transit" rows get 12, and anything else gets 10.
                                        If RouteSite.NewSiteName = "Transit" Then
                                            If RouteSite.SiteName.ToLower.Contains("air") Or RouteSite.Notes = "2" Then
                                                SourceText &= WebSourceTextInsert(TransLat, TransLong, 22, TransCt, "", "")
                                            Else
                                                SourceText &= WebSourceTextInsert(TransLat, TransLong, 12, TransCt, "", "")
                                            End If
                                        Else
                                            SourceText &= WebSourceTextInsert(TransLat, TransLong, 10, TransCt, "", "")
                                        End If
                                        ' The transit marker and its info window share one TransCt
                                        ' number.
                                        SourceText &= WebInfoWindowInsert("SCLink", TransCt, RouteSite.SiteName, RouteSite.City, RouteSite.State, RouteSite.ZipCode, "", "")
                                        ' This branch applies in Greenfield (except categories 33
                                        ' and 17) or in proximity mode. The DC point is moved by
                                        ' this row's offsets, mTransCost6 for longitude and
                                        ' mTransCost7 for latitude, and relabeled with the nearest
                                        ' ZIP location. Each offset is divided by 1.15 and added
                                        ' in minutes of arc. Example: latitude 40.0 with LatOffset
                                        ' 11.5 gives (2400 + 10) / 60 = 40.1667.
                                        If Greenfield And (Not SiteCategory = 33 And Not SiteCategory = 17) Or ProximityOn Or LogixDesignCenter_ProximityON Then
                                            If StartIdx = 0 Then
                                                If InbProximity Then
                                                    LongOffset = mTransCost6(RowNum)
                                                    LatOffset = mTransCost7(RowNum)
                                                Else
                                                    LongOffset = mTransCost6(RowNum)
                                                    LatOffset = mTransCost7(RowNum)
                                                End If
                                                DCLat = CStr((CDec(DCRow.Latitude.Trim) * 60 + LatOffset / 1.15) / 60)
                                                DCLong = CStr((CDec(DCRow.Longitude.Trim) * 60 + LongOffset / 1.15) / 60)
                                                NearCityState = ""
                                                ' strFileName is a form field. It is cleared so that
                                                ' a path from an earlier lookup is not reused when
                                                ' none of the three files exists.
                                                strFileName = ""
                                                ' The ZIP location file is looked for under the
                                                ' 32-bit root, then the 64-bit root, then the
                                                ' FilePath root, and the first one found is used. If
                                                ' none exists, no nearest-city label is made and the
                                                ' DC keeps its own name.
                                                If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & mZipLocDB) Then
                                                    strFileName = FilePath_32bit & FilePathFolder & "Data\" & mZipLocDB
                                                ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & mZipLocDB) Then
                                                    strFileName = FilePath_64bit & FilePathFolder & "Data\" & mZipLocDB
                                                ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & mZipLocDB) Then
                                                    strFileName = FilePath & FilePathFolder & "Data\" & mZipLocDB
                                                End If
                                                ' Rows whose NewSiteName is "FIXED" keep their own
                                                ' name and are never relabeled.
                                                If DCRow.NewSiteName <> "FIXED" AndAlso strFileName <> "" Then
                                                    Dim NearDist, LongDiff As Decimal
                                                    ' MinDist starts far above any score a real ZIP row
                                                    ' produces, so the first non-header row always
                                                    ' becomes the first candidate.
                                                    Dim MinDist As Decimal = 999999999
                                                    ' Each time a lookup runs, the whole ZIP location
                                                    ' file is read into a new table.
                                                    Dim ZipTable As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
                                                    ZipTable.ReadXml(strFileName)
                                                    For Each ZipRow As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In ZipTable
                                                        ' The file's first row repeats the column names and
                                                        ' is skipped.
                                                        If ZipRow.SiteName.Trim.ToLower <> "sitename" Then
                                                            ' Nearness is the sum of the latitude and longitude
                                                            ' differences in minutes. Column A holds latitude
                                                            ' and column C holds longitude. Example: a ZIP at
                                                            ' 40.5, -74.0 against a point at 40.0, -74.5 scores
                                                            ' 30 + 30 = 60. Because the test is strict, ties
                                                            ' keep the earlier row.
                                                            Dim LatDiff As Decimal = CDec(ZipRow.A) * 60 - CDec(DCLat) * 60
                                                            LongDiff = CDec(ZipRow.C) * 60 - CDec(DCLong) * 60
                                                            NearDist = Math.Abs(LatDiff) + Math.Abs(LongDiff)
                                                            If NearDist < MinDist Then
                                                                ' Each new best row replaces all four label parts
                                                                ' together, so they always describe the same ZIP
                                                                ' row.
                                                                NearCityState = ZipRow.City.Trim & ", " & ZipRow.State.Trim
                                                                NearCity = ZipRow.City.Trim
                                                                NearState = ZipRow.State.Trim
                                                                NearZip = ZipRow.ZipCode
                                                                MinDist = NearDist
                                                            End If
                                                        End If
                                                    Next
                                                End If
                                            End If
                                        Else
                                            ' Outside Greenfield and proximity modes, the DC keeps
                                            ' its stored coordinates for the link line.
                                            DCLat = DCRow.Latitude
                                            DCLong = DCRow.Longitude
                                        End If
                                        ' The dashed link line runs from the DC point, shifted or
                                        ' not, to the transit site, in color 000000.
                                        LineText &= WebDashedLine(DCLat, DCLong, TransLat, TransLong, "000000")
                                        ' Only the first row with the matching number is used.
                                        Exit For
                                    End If
                                Next
                            End If
                        End If

                        ' This condition gates the DC marker. With displayAllDCs on, DCs (16, 17)
                        ' and direct-ship suppliers (3) pass when MapKey is 0, 1, 16 or 21, or
                        ' when a DC is selected. With displayAllDCs off, a DC must be selected,
                        ' and Greenfield customer rows 32 and 33 pass as well.
                        If (MapKey = 16 Or MapKey = 21 Or MapKey = 1 Or MapKey = 0 Or SelectedDC <> "not a match") And (SiteCategory = 16 Or SiteCategory = 17 Or SiteCategory = 3 And DirectshipOn) And displayAllDCs Or (SiteCategory = 16 Or SiteCategory = 17 Or SiteCategory = 3 And DirectshipOn) And SelectedDC <> "not a match" And Not displayAllDCs Or (SiteCategory = 32 Or SiteCategory = 33) And Greenfield And SelectedDC <> "not a match" And Not displayAllDCs Then
                            ' With no DC selected, a center matched in mnewSiteName0 gets no
                            ' marker here. Its marker is written with its first assigned customer
                            ' further down. In that case only an unmatched center (Found 0) is
                            ' drawn here.
                            If SelectedDC <> "not a match" Then
                                ' Only the selected DC gets a marker. Any other row has DCName
                                ' cleared, so none of its customers pass the assignment test
                                ' below.
                                If DCRow.SiteName.Trim = SelectedDC.Trim Or DCName.Trim = SelectedDC.Trim Then
                                    ' This is the same offset and nearest-ZIP relabel as for the
                                    ' route link, applied to the selected DC's marker.
                                    If Greenfield And (Not SiteCategory = 33 And Not SiteCategory = 17) Or ProximityOn Or LogixDesignCenter_ProximityON Then
                                        If StartIdx = 0 Then
                                            If InbProximity Then
                                                LongOffset = mTransCost6(RowNum)
                                                LatOffset = mTransCost7(RowNum)
                                            Else
                                                LongOffset = mTransCost6(RowNum)
                                                LatOffset = mTransCost7(RowNum)
                                            End If
                                            DCLat = CStr((CDec(DCRow.Latitude.Trim) * 60 + LatOffset / 1.15) / 60)
                                            DCLong = CStr((CDec(DCRow.Longitude.Trim) * 60 + LongOffset / 1.15) / 60)
                                            NearCityState = ""
                                            strFileName = ""
                                            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & mZipLocDB) Then
                                                strFileName = FilePath_32bit & FilePathFolder & "Data\" & mZipLocDB
                                            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & mZipLocDB) Then
                                                strFileName = FilePath_64bit & FilePathFolder & "Data\" & mZipLocDB
                                            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & mZipLocDB) Then
                                                strFileName = FilePath & FilePathFolder & "Data\" & mZipLocDB
                                            End If
                                            If DCRow.NewSiteName <> "FIXED" AndAlso strFileName <> "" Then
                                                Dim NearDist, LongDiff As Decimal
                                                Dim MinDist As Decimal = 999999999
                                                Dim ZipTable As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
                                                ZipTable.ReadXml(strFileName)
                                                For Each ZipRow As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In ZipTable
                                                    If ZipRow.SiteName.Trim.ToLower <> "sitename" Then
                                                        Dim LatDiff As Decimal = CDec(ZipRow.A) * 60 - CDec(DCLat) * 60
                                                        LongDiff = CDec(ZipRow.C) * 60 - CDec(DCLong) * 60
                                                        NearDist = Math.Abs(LatDiff) + Math.Abs(LongDiff)
                                                        If NearDist < MinDist Then
                                                            NearCityState = ZipRow.City.Trim & ", " & ZipRow.State.Trim
                                                            NearCity = ZipRow.City.Trim
                                                            NearState = ZipRow.State.Trim
                                                            NearZip = ZipRow.ZipCode
                                                            MinDist = NearDist
                                                        End If
                                                    End If
                                                Next
                                            End If
                                        End If
                                    Else
                                        DCLat = DCRow.Latitude
                                        DCLong = DCRow.Longitude
                                    End If
                                    ' When a nearest-ZIP label was found, it replaces the row's
                                    ' own name, city, state and ZIP on this marker.
                                    If NearCityState <> "" Then
                                        DisplayCity = NearCity
                                        DisplayState = NearState
                                        DisplayZip = NearZip
                                        DisplayName = NearCityState
                                    Else
                                        DisplayName = DCRow.SiteName.Trim
                                        DisplayCity = DCRow.City.Trim
                                        DisplayState = DCRow.State.Trim
                                        DisplayZip = DCRow.ZipCode.Trim
                                    End If
                                    ' The facility master file is read at most once per map,
                                    ' tracked by MasterFileRead. Its rows with numeric coordinates
                                    ' within ProximityLimit of this DC are shown as black stars.
                                    If displayAllDCs AndAlso cbxFacilityMasterFile.Checked AndAlso MasterFileRead = 0 Then
                                        Dim MasterTable As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
                                        ' The master file is read only when its path is set and
                                        ' the file exists. Otherwise MasterFileRead stays 0 and a
                                        ' later center tries again.
                                        If strFacilityMasterDataFile <> "" AndAlso My.Computer.FileSystem.FileExists(strFacilityMasterDataFile) Then
                                            MasterTable.ReadXml(strFacilityMasterDataFile)
                                            MasterFileRead = 1
                                            For Each MasterRow As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In MasterTable
                                                ' A master row is drawn only when four tests pass.
                                                ' Its name is not the header text "Sitename". Its A
                                                ' and B values are numeric, and so is
                                                ' ProximityLimit. Distance, given the DC's current
                                                ' (possibly shifted) coordinates and the row's A and
                                                ' B values, returns at most ProximityLimit.
                                                If MasterRow.SiteName <> "Sitename" AndAlso (IsNumeric(MasterRow.A) And IsNumeric(MasterRow.B) And IsNumeric(ProximityLimit)) AndAlso CDec(Distance(0, 0, DCLat, MasterRow.A, DCLong, MasterRow.B)) <= CDec(ProximityLimit) Then
                                                    DCCt += 1
                                                    ImageText &= WebOptImageInsert(MasterRow.A, MasterRow.B, DCCt)
                                                    ImageText &= WebInfoWindowInsert("DC", DCCt, MasterRow.SiteName, MasterRow.City, MasterRow.State, MasterRow.ZipCode, MasterRow.C, MasterRow.E)
                                                    OptText = OptText & WebOptTextInsert("black-star.png", 16) & ImageText
                                                End If
                                            Next
                                        End If
                                    End If
                                    ' When cbxMapDisplay item 7 is checked, only category 17 DCs
                                    ' get a marker.
                                    If SiteCategory = 17 And cbxMapDisplay.GetItemChecked(7) Or Not cbxMapDisplay.GetItemChecked(7) Then
                                        DCCt += 1
                                        ' Assigning, not appending, starts the marker text fresh
                                        ' for this DC. Any master-file markers have already been
                                        ' moved into OptText.
                                        ImageText = WebOptImageInsert(DCLat, DCLong, DCCt)
                                        ' The info window shows the display name chosen above and
                                        ' passes the row's Address as its seventh value.
                                        ImageText &= WebInfoWindowInsert("DC", DCCt, DisplayName, DisplayCity, DisplayState, DisplayZip, DCRow.Address, "")
                                        ' cbxMapDisplay item 3 turns on service circles. Each
                                        ' product's radius comes from RadiusofService on
                                        ' SiteName1..5. A circle is drawn if the radius is
                                        ' positive, not 9999999, and the product is shown; for
                                        ' products 2 to 5, SiteNameN must also be numeric.
                                        ' RadiusProduct ends as the last product that qualified,
                                        ' and the global mSrvMiles circle is drawn only when none
                                        ' did.
                                        If cbxMapDisplay.GetItemChecked(3) Then
                                            ' RadiusProduct starts at 0 for this marker, so the
                                            ' global circle stays possible unless a product
                                            ' qualifies below.
                                            RadiusProduct = 0
                                            ' The circle label is the center's SiteName, passed
                                            ' through Validate_Map_Entry before use.
                                            MapEntryName = DCRow.SiteName
                                            Validate_Map_Entry(MapEntryName)
                                            ' Greenfield customer rows used as centers get only
                                            ' the global circle.
                                            If (SiteCategory = 32 Or SiteCategory = 33) And Greenfield Then
                                                RadiusProduct = 0
                                            ElseIf mPremiumVersion Or mLannoTro = 2 Or mLannoTro = 9 Then
                                                RadiusofService(DCRow.SiteName1, SrvRadius, SrvHours)
                                                ' With a blank product filter, each slot is tried on
                                                ' its radius alone. Otherwise a slot needs its
                                                ' letter in the filter and a positive quantity.
                                                ' Example: with filter "B", only the SiteName2
                                                ' radius can qualify, and only if Quantity2 is
                                                ' positive.
                                                If SrvRadius > 0 And Not SrvRadius = 9999999 And (mCurrentDisplayProduct.Trim = "" Or CDec(DCRow.Quantity1.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("A")) Then
                                                    If cbxMapDisplay.GetItemChecked(3) Then
                                                        CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                                    End If
                                                    RadiusProduct = 1
                                                    DemandFlag = 1
                                                End If
                                                RadiusofService(DCRow.SiteName2, SrvRadius, SrvHours)
                                                If SrvRadius > 0 And Not SrvRadius = 9999999 And (mCurrentDisplayProduct.Trim = "" Or CDec(DCRow.Quantity2.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("B")) Then
                                                    ' From product 2 on, a circle is drawn only if
                                                    ' SiteNameN itself is also numeric text.
                                                    If IsNumeric(DCRow.SiteName2) And cbxMapDisplay.GetItemChecked(3) Then
                                                        CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                                    End If
                                                    RadiusProduct = 2
                                                    ' As for every product, RadiusProduct and DemandFlag
                                                    ' are set even when the IsNumeric test above kept
                                                    ' this circle from being drawn. That also keeps the
                                                    ' global circle away.
                                                    DemandFlag = 1
                                                End If
                                                RadiusofService(DCRow.SiteName3, SrvRadius, SrvHours)
                                                If SrvRadius > 0 And Not SrvRadius = 9999999 And (mCurrentDisplayProduct.Trim = "" Or CDec(DCRow.Quantity3.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("C")) Then
                                                    If IsNumeric(DCRow.SiteName3) And cbxMapDisplay.GetItemChecked(3) Then
                                                        CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                                    End If
                                                    RadiusProduct = 3
                                                    DemandFlag = 1
                                                End If
                                                RadiusofService(DCRow.SiteName4, SrvRadius, SrvHours)
                                                If SrvRadius > 0 And Not SrvRadius = 9999999 And (mCurrentDisplayProduct.Trim = "" Or CDec(DCRow.Quantity4.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("D")) Then
                                                    If IsNumeric(DCRow.SiteName4) And cbxMapDisplay.GetItemChecked(3) Then
                                                        CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                                    End If
                                                    RadiusProduct = 4
                                                    DemandFlag = 1
                                                End If
                                                RadiusofService(DCRow.SiteName5, SrvRadius, SrvHours)
                                                If SrvRadius > 0 And Not SrvRadius = 9999999 And (mCurrentDisplayProduct.Trim = "" Or CDec(DCRow.Quantity5.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("E")) Then
                                                    If IsNumeric(DCRow.SiteName5) And cbxMapDisplay.GetItemChecked(3) Then
                                                        CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                                    End If
                                                    RadiusProduct = 5
                                                    DemandFlag = 1
                                                End If
                                            End If
                                            If mSrvMiles > 0 And mSrvMiles <> 9999999 And RadiusProduct = 0 And cbxMapDisplay.GetItemChecked(3) Then
                                                ' Example: mSrvMiles 125 with no qualifying product
                                                ' draws one circle of radius 125 around the DC
                                                ' point.
                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(mSrvMiles))
                                            End If
                                        End If
                                        ' MapColor is kept at 0..8 so the marker image
                                        ' ColorSheet(MapColor + 1) stays within 1..9. For example,
                                        ' MapColor 8 picks gray.png. A selected route always uses
                                        ' yellow.png.
                                        If MapColor >= 9 Then
                                            MapColor = 0
                                        End If
                                        If SelectedRoute = "" Then
                                            OptText = OptText & WebOptTextInsert(ColorSheet(MapColor + 1), SiteCategory) & ImageText
                                        Else
                                            OptText = OptText & WebOptTextInsert(ColorSheet(2), SiteCategory) & ImageText
                                        End If
                                    End If
                                Else
                                    DCName = ""
                                End If
                            ElseIf Found = 0 Then
                                If cbxFacilityMasterFile.Checked Then
                                    If MasterFileRead = 0 Then
                                        Dim MasterTable As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
                                        If strFacilityMasterDataFile <> "" AndAlso My.Computer.FileSystem.FileExists(strFacilityMasterDataFile) Then
                                            MasterTable.ReadXml(strFacilityMasterDataFile)
                                            MasterFileRead = 1
                                            For Each MasterRow As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In MasterTable
                                                ' No distance limit applies here. Every master row
                                                ' with a non-header name and numeric A and B values
                                                ' is drawn.
                                                If MasterRow.SiteName <> "Sitename" AndAlso (IsNumeric(MasterRow.A) And IsNumeric(MasterRow.B)) Then
                                                    ' After the loop, DCLat and DCLong hold the last
                                                    ' drawn master row's values. This center collects no
                                                    ' customers, so they are not used for it.
                                                    DCLat = MasterRow.A
                                                    DCLong = MasterRow.B
                                                    DCCt += 1
                                                    ImageText &= WebOptImageInsert(DCLat, DCLong, DCCt)
                                                    ImageText &= WebInfoWindowInsert("DC", DCCt, MasterRow.SiteName, MasterRow.City, MasterRow.State, MasterRow.ZipCode, MasterRow.C, MasterRow.E)
                                                    OptText = OptText & WebOptTextInsert("black-star.png", 16) & ImageText
                                                End If
                                            Next
                                        End If
                                    End If
                                ElseIf SiteCategory = 17 And cbxMapDisplay.GetItemChecked(7) Or Not cbxMapDisplay.GetItemChecked(7) Then
                                    DCLat = DCRow.Latitude
                                    DCLong = DCRow.Longitude
                                    DCCt += 1
                                    ImageText &= WebOptImageInsert(DCLat, DCLong, DCCt)
                                    ImageText &= WebInfoWindowInsert("DC", DCCt, DCRow.SiteName, DCRow.City, DCRow.State, DCRow.ZipCode, DCRow.Address, "")
                                    ' The unmatched center's circles follow the same per-product
                                    ' rules as the selected-DC marker, around its stored point.
                                    If cbxMapDisplay.GetItemChecked(3) Then
                                        RadiusProduct = 0
                                        Validate_Map_Entry(MapEntryName)
                                        If (SiteCategory = 32 Or SiteCategory = 33) And Greenfield Then
                                            RadiusProduct = 0
                                        ElseIf mPremiumVersion Or mLannoTro = 2 Or mLannoTro = 9 Then
                                            RadiusofService(DCRow.SiteName1, SrvRadius, SrvHours)
                                            If SrvRadius > 0 And Not SrvRadius = 9999999 And (mCurrentDisplayProduct.Trim = "" Or CDec(DCRow.Quantity1.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("A")) Then
                                                If cbxMapDisplay.GetItemChecked(3) Then
                                                    CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                                End If
                                                RadiusProduct = 1
                                                DemandFlag = 1
                                            End If
                                            RadiusofService(DCRow.SiteName2, SrvRadius, SrvHours)
                                            If SrvRadius > 0 And Not SrvRadius = 9999999 And (mCurrentDisplayProduct.Trim = "" Or CDec(DCRow.Quantity2.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("B")) Then
                                                If IsNumeric(DCRow.SiteName2) And cbxMapDisplay.GetItemChecked(3) Then
                                                    CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                                End If
                                                RadiusProduct = 2
                                                DemandFlag = 1
                                            End If
                                            RadiusofService(DCRow.SiteName3, SrvRadius, SrvHours)
                                            If SrvRadius > 0 And Not SrvRadius = 9999999 And (mCurrentDisplayProduct.Trim = "" Or CDec(DCRow.Quantity3.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("C")) Then
                                                If IsNumeric(DCRow.SiteName3) And cbxMapDisplay.GetItemChecked(3) Then
                                                    CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                                End If
                                                RadiusProduct = 3
                                                DemandFlag = 1
                                            End If
                                            RadiusofService(DCRow.SiteName4, SrvRadius, SrvHours)
                                            If SrvRadius > 0 And Not SrvRadius = 9999999 And (mCurrentDisplayProduct.Trim = "" Or CDec(DCRow.Quantity4.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("D")) Then
                                                If IsNumeric(DCRow.SiteName4) And cbxMapDisplay.GetItemChecked(3) Then
                                                    CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                                End If
                                                RadiusProduct = 4
                                                DemandFlag = 1
                                            End If
                                            RadiusofService(DCRow.SiteName5, SrvRadius, SrvHours)
                                            If SrvRadius > 0 And Not SrvRadius = 9999999 And (mCurrentDisplayProduct.Trim = "" Or CDec(DCRow.Quantity5.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("E")) Then
                                                If IsNumeric(DCRow.SiteName5) And cbxMapDisplay.GetItemChecked(3) Then
                                                    CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                                End If
                                                RadiusProduct = 5
                                                DemandFlag = 1
                                            End If
                                        End If
                                        If mSrvMiles > 0 And mSrvMiles <> 9999999 And RadiusProduct = 0 And cbxMapDisplay.GetItemChecked(3) Then
                                            CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(mSrvMiles))
                                        End If
                                    End If
                                    ' The small black image marks centers that have no entry in
                                    ' mnewSiteName0.
                                    OptText = OptText & WebOptTextInsert("black-small.png", SiteCategory) & ImageText
                                End If
                            End If
                        End If

                        ' Only rows matched to a named solution site collect customers.
                        If Found > 0 Then
                            ' CurrentRow is reused as CustRow's 1-based table row. It indexes
                            ' mnewSiteName1 to mnewSiteName5, mRouteSeq1 to mRouteSeq6 and the
                            ' cost arrays for that customer.
                            CurrentRow = 0
                            For Each CustRow As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                CurrentRow += 1
                                Category = ReadSiteCategory(CustRow.SiteCategories, "SiteCategories")
                                ' This is the customer filter for this DC, with these region
                                ' rules:
                                If (mCurrentDisplayRegion.Contains("*") And CustRow._Region.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or CustRow._Region.Trim = mCurrentDisplayRegion.Trim Or mCurrentDisplayRegion.Trim.StartsWith("*") And CustRow._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"c)) Or mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "" Or CustRow._Region.Trim = "" Or CustRow._Region.Trim = "*" Or CustRow._Region.Trim.ToLower = "all" Or (CustRow.NewSiteName1.Trim <> "" And CustRow.NewSiteName1.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or CustRow.NewSiteName2.Trim <> "" And CustRow.NewSiteName2.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or CustRow.NewSiteName3.Trim <> "" And CustRow.NewSiteName3.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or CustRow.NewSiteName4.Trim <> "" And CustRow.NewSiteName4.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or CustRow.NewSiteName5.Trim <> "" And CustRow.NewSiteName5.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or mCurrentDisplayRegion.Trim = "All" Or CustRow._Region.Trim = "*" Or CustRow._Region.Trim.ToLower = "all") Or mCurrentDisplayRegion.Trim.StartsWith(CustRow._Region.Trim.TrimEnd("*"c)) And CustRow._Region.Contains("*")) AndAlso (Category >= 32 And (Not String.IsNullOrWhiteSpace(CustRow.Latitude) And Not String.IsNullOrWhiteSpace(CustRow.Longitude))) AndAlso Not ((CustRow.Latitude = "000000" Or CustRow.Latitude = "0" Or CustRow.Latitude = "") And (CustRow.Longitude = "0000000" Or CustRow.Longitude = "0" Or CustRow.Longitude = "")) AndAlso (Not String.IsNullOrWhiteSpace(checkSitename(mnewSiteName1(CurrentRow))) And checkSitename(mnewSiteName1(CurrentRow)).Trim = DCName.Trim Or Not String.IsNullOrWhiteSpace(checkSitename(mnewSiteName2(CurrentRow))) And checkSitename(mnewSiteName2(CurrentRow)).Trim = DCName.Trim Or Not String.IsNullOrWhiteSpace(checkSitename(mnewSiteName3(CurrentRow))) And checkSitename(mnewSiteName3(CurrentRow)).Trim = DCName.Trim Or Not String.IsNullOrWhiteSpace(checkSitename(mnewSiteName4(CurrentRow))) And checkSitename(mnewSiteName4(CurrentRow)).Trim = DCName.Trim Or Not String.IsNullOrWhiteSpace(checkSitename(mnewSiteName5(CurrentRow))) And checkSitename(mnewSiteName5(CurrentRow)).Trim = DCName.Trim Or RLSOn And CustRow._Region.Trim = DCRow._Region.Trim And DCRow._Region.Trim <> "" And DCName <> "") Then
                                    ' SiteCt tracks progress through this DC's customers. A value
                                    ' of 0 means the DC marker and its lines are still to be
                                    ' built. A value of 1 means they are done, and later customers
                                    ' take the short branch. A value above 1 is a transit row
                                    ' number left by the route-link lookup; it is cleared so the
                                    ' first customer still builds the DC.
                                    If SiteCt > 1 Then
                                        SiteCt = 0
                                    End If
                                    If SiteCt = 0 Then
                                        ' The first customer takes its marker number here. Later
                                        ' customers of this DC take theirs in the short branch.
                                        CustCt += 1
                                        ' This is the same offset and nearest-ZIP relabel, applied
                                        ' before the DC marker and its first customer are drawn.
                                        If Greenfield And (Not SiteCategory = 33 And Not SiteCategory = 17) Or ProximityOn Or LogixDesignCenter_ProximityON Then
                                            If StartIdx = 0 Then
                                                If InbProximity Then
                                                    LongOffset = mTransCost6(RowNum)
                                                    LatOffset = mTransCost7(RowNum)
                                                Else
                                                    LongOffset = mTransCost6(RowNum)
                                                    LatOffset = mTransCost7(RowNum)
                                                End If
                                                ' If both offsets are zero, the DC keeps its own
                                                ' coordinates and the ZIP lookup is skipped.
                                                If LongOffset <> 0 Or LatOffset <> 0 Then
                                                    DCLat = CStr((CDec(DCRow.Latitude.Trim) * 60 + LatOffset / 1.15) / 60)
                                                    DCLong = CStr((CDec(DCRow.Longitude.Trim) * 60 + LongOffset / 1.15) / 60)
                                                    NearCityState = ""
                                                    strFileName = ""
                                                    If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & mZipLocDB) Then
                                                        strFileName = FilePath_32bit & FilePathFolder & "Data\" & mZipLocDB
                                                    ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & mZipLocDB) Then
                                                        strFileName = FilePath_64bit & FilePathFolder & "Data\" & mZipLocDB
                                                    ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & mZipLocDB) Then
                                                        strFileName = FilePath & FilePathFolder & "Data\" & mZipLocDB
                                                    End If
                                                    If DCRow.NewSiteName <> "FIXED" AndAlso strFileName <> "" Then
                                                        Dim NearDist, LongDiff As Decimal
                                                        Dim MinDist As Decimal = 999999999
                                                        Dim ZipTable As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
                                                        ZipTable.ReadXml(strFileName)
                                                        For Each ZipRow As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In ZipTable
                                                            If ZipRow.SiteName.Trim.ToLower <> "sitename" Then
                                                                Dim LatDiff As Decimal = CDec(ZipRow.A) * 60 - CDec(DCLat) * 60
                                                                LongDiff = CDec(ZipRow.C) * 60 - CDec(DCLong) * 60
                                                                NearDist = Math.Abs(LatDiff) + Math.Abs(LongDiff)
                                                                If NearDist < MinDist Then
                                                                    NearCityState = ZipRow.City.Trim & ", " & ZipRow.State.Trim
                                                                    NearCity = ZipRow.City.Trim
                                                                    NearState = ZipRow.State.Trim
                                                                    NearZip = ZipRow.ZipCode
                                                                    MinDist = NearDist
                                                                End If
                                                            End If
                                                        Next
                                                    End If
                                                Else
                                                    ' With both offsets zero, the stored coordinates are
                                                    ' used, and any nearest-ZIP label found earlier for
                                                    ' this center is kept.
                                                    DCLat = DCRow.Latitude
                                                    DCLong = DCRow.Longitude
                                                End If
                                            End If
                                        Else
                                            DCLat = DCRow.Latitude
                                            DCLong = DCRow.Longitude
                                        End If
                                        ' The label is chosen in this order: the nearest-ZIP city
                                        ' first, then the Greenfield built name, then the row's
                                        ' own SiteName.
                                        If NearCityState <> "" Then
                                            DisplayCity = NearCity
                                            DisplayState = NearState
                                            DisplayZip = NearZip
                                            DisplayName = NearCityState
                                        ElseIf Greenfield And (Not SiteCategory = 33 And Not SiteCategory = 17) Then
                                            ' Example: Greenfield row 12 in Austin, TX is labelled
                                            ' "AUSTIN TX #12". City and state are upper-cased and
                                            ' joined by one space.
                                            DisplayName = (DCRow.City & " " & DCRow.State).ToUpper & " #" & RowNum.ToString
                                            DisplayCity = DCRow.City.Trim
                                            DisplayState = DCRow.State.Trim
                                            DisplayZip = DCRow.ZipCode.Trim
                                        Else
                                            DisplayName = DCRow.SiteName.Trim
                                            DisplayCity = DCRow.City.Trim
                                            DisplayState = DCRow.State.Trim
                                            DisplayZip = DCRow.ZipCode.Trim
                                        End If
                                        ' The DC's own line in the site list is marked Black and
                                        ' comes before its customers.
                                        CustSheet = CustSheet & DisplayName & "," & DisplayCity & "," & DisplayState & "," & DisplayZip & "," & DCRow._Region.Trim & "," & DCName & ",Black," & DCLat & "," & DCLong & "," & Lookup_Arry(ReadSiteCategory(DCRow.SiteCategories, "SiteCategories")) & "," & DCRow.Quantity1.Trim & "," & DCRow.Quantity2.Trim & "," & DCRow.Quantity3.Trim & "," & DCRow.Quantity4.Trim & "," & DCRow.Quantity5.Trim & vbCrLf
                                        ' The center's own entry in mnewSiteName0 is padded to 255
                                        ' characters, and a blank entry becomes a padded "0". The
                                        ' change stays in the shared array after this call, but
                                        ' comparisons that trim are not affected.
                                        If String.IsNullOrEmpty(mnewSiteName0(RowNum)) Then
                                            mnewSiteName0(RowNum) = "0".PadRight(255)
                                        Else
                                            mnewSiteName0(RowNum) = mnewSiteName0(RowNum).PadRight(255)
                                        End If
                                        ' PrevLat and PrevLong start at the DC point used for this
                                        ' center.
                                        PrevLat = DCLat
                                        PrevLong = DCLong
                                        ' This is the sourcing view, built once per DC. For each
                                        ' source row and each product up to ProductCount, a
                                        ' positive parsString result on the source's
                                        ' mnewSiteNameN, using this DC's SiteIndex, marks the
                                        ' source as supplying this DC. The source row goes into
                                        ' SourceLink(N). A transit site that points back to the
                                        ' source through parsLink goes into TransLink(N).
                                        If mSourcingSolution And SourceCount > 0 Then
                                            SrcRow = 0
                                            ' The sourcing scan walks every row as a possible
                                            ' source for this DC. SrcRow is the source's 1-based
                                            ' table row.
                                            For Each SrcSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                                SourceCategory = ReadSiteCategory(SrcSite.SiteCategories, "SiteCategories")
                                                SrcRow += 1
                                                ' The transit slots, hub point and port point are
                                                ' cleared for each source, so one source's transit
                                                ' site or port is never drawn for the next.
                                                TransLink(1) = ""
                                                TransLink(2) = ""
                                                TransLink(3) = ""
                                                TransLink(4) = ""
                                                TransLink(5) = ""
                                                TransLat = ""
                                                TransLong = ""
                                                PortLat = ""
                                                PortLong = ""
                                                ' ProductCount from the demand pass bounds this
                                                ' loop, so product slots above it are never tested
                                                ' for any source.
                                                For ProductNum = 1 To ProductCount
                                                    LinkFound = False
                                                    ' Only the source categories counted in SourceCount
                                                    ' are tested. For any other row, the product loop
                                                    ' changes nothing.
                                                    If SourceCategory = 2 Or SourceCategory = 3 Or (SourceCategory = 16 Or SourceCategory = 17 Or SourceCategory = 4 Or SourceCategory = 5) And mHubandSpokeSolution Then
                                                        parsString(SiteIndex, mnewSiteName1(SrcRow), LinkFound)
                                                        If ProductNum = 1 Then
                                                            ' For product 1, parsString is asked with this DC's
                                                            ' SiteIndex against the source's mnewSiteName1
                                                            ' entry. A positive result means the source supplies
                                                            ' this DC. The scan below then looks for a transit
                                                            ' site and, under hub-and-spoke, a hub point.
                                                            If parsString(SiteIndex, mnewSiteName1(SrcRow), LinkFound) > 0 Then
                                                                ' The source's row number is stored as text. That is
                                                                ' how the drawing tests later compare it with
                                                                ' CStr(SrcRow).
                                                                SourceLink(1) = CStr(SrcRow)
                                                                LinkRow = 0
                                                                For Each LinkSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                                                    LinkCategory = ReadSiteCategory(LinkSite.SiteCategories, "SiteCategories")
                                                                    LinkRow += 1
                                                                    ' A transit row links the source when parsLink
                                                                    ' returns the source's row number. parsLink is given
                                                                    ' this DC's SiteIndex, the source row and the
                                                                    ' transit row's mnewSiteName1 entry. The scan has no
                                                                    ' exit, so the last linking row is kept.
                                                                    If (LinkCategory = 8 Or LinkCategory = 9 Or LinkCategory = 10 Or LinkCategory = 11 Or (LinkCategory = 4 Or LinkCategory = 5 Or LinkCategory = 14 Or LinkCategory = 15) And mHubandSpokeSolution) AndAlso parsLink(SiteIndex, SourceLink(1), mnewSiteName1(LinkRow)) = SrcRow Then
                                                                        TransLink(1) = CStr(LinkRow)
                                                                    End If
                                                                    ' Under hub-and-spoke with a DC as the source, a
                                                                    ' cross dock becomes the hub point when parsString
                                                                    ' accepts its row number in the source's entry. The
                                                                    ' last such row wins.
                                                                    If ((LinkCategory = 4 Or LinkCategory = 5) And (SourceCategory = 16 Or SourceCategory = 17) And mHubandSpokeSolution) AndAlso parsString(LinkRow, mnewSiteName1(SrcRow), LinkFound) > 0 Then
                                                                        TransLat = LinkSite.Latitude
                                                                        TransLong = LinkSite.Longitude
                                                                    End If
                                                                    ' With a source that is not a DC, the hub point can
                                                                    ' be a DC row under hub-and-spoke. It is set when
                                                                    ' parsString, given that row's own number and its
                                                                    ' own mnewSiteName1 entry, returns a positive value.
                                                                    If (Not (SourceCategory = 16 Or SourceCategory = 17) And (LinkCategory = 16 Or LinkCategory = 17) And mHubandSpokeSolution) AndAlso parsString(LinkRow, mnewSiteName1(LinkRow), LinkFound) > 0 Then
                                                                        TransLat = LinkSite.Latitude
                                                                        TransLong = LinkSite.Longitude
                                                                    End If
                                                                Next
                                                            End If
                                                        ElseIf ProductNum = 2 Then
                                                            If parsString(SiteIndex, mnewSiteName2(SrcRow), LinkFound) > 0 Then
                                                                SourceLink(2) = CStr(SrcRow)
                                                                LinkRow = 0
                                                                For Each LinkSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                                                    LinkCategory = ReadSiteCategory(LinkSite.SiteCategories, "SiteCategories")
                                                                    LinkRow += 1
                                                                    If LinkCategory = 8 Or LinkCategory = 9 Or LinkCategory = 10 Or LinkCategory = 11 Or (LinkCategory = 4 Or LinkCategory = 5 Or LinkCategory = 14 Or LinkCategory = 15) And mHubandSpokeSolution Then
                                                                        If ProductNum = 2 And parsLink(SiteIndex, SourceLink(2), mnewSiteName2(LinkRow)) = SrcRow Then
                                                                            TransLink(2) = CStr(LinkRow)
                                                                        End If
                                                                    ElseIf ((LinkCategory = 16 Or LinkCategory = 17) And mHubandSpokeSolution) AndAlso parsString(SiteIndex, mnewSiteName2(LinkRow), LinkFound) > 0 Then
                                                                        TransLat = LinkSite.Latitude
                                                                        TransLong = LinkSite.Longitude
                                                                    End If
                                                                Next
                                                            End If
                                                        ElseIf ProductNum = 3 Then
                                                            If parsString(SiteIndex, mnewSiteName3(SrcRow), LinkFound) > 0 Then
                                                                SourceLink(3) = CStr(SrcRow)
                                                                LinkRow = 0
                                                                For Each LinkSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                                                    LinkCategory = ReadSiteCategory(LinkSite.SiteCategories, "SiteCategories")
                                                                    LinkRow += 1
                                                                    If LinkCategory = 8 Or LinkCategory = 9 Or LinkCategory = 10 Or LinkCategory = 11 Or (LinkCategory = 4 Or LinkCategory = 5 Or LinkCategory = 14 Or LinkCategory = 15) And mHubandSpokeSolution Then
                                                                        If ProductNum = 3 And parsLink(SiteIndex, SourceLink(3), mnewSiteName3(LinkRow)) = SrcRow Then
                                                                            TransLink(3) = CStr(LinkRow)
                                                                        End If
                                                                    ElseIf ((LinkCategory = 16 Or LinkCategory = 17) And mHubandSpokeSolution) AndAlso parsString(SiteIndex, mnewSiteName3(LinkRow), LinkFound) > 0 Then
                                                                        TransLat = LinkSite.Latitude
                                                                        TransLong = LinkSite.Longitude
                                                                    End If
                                                                Next
                                                            End If
                                                        ElseIf ProductNum = 4 Then
                                                            If parsString(SiteIndex, mnewSiteName4(SrcRow), LinkFound) > 0 Then
                                                                SourceLink(4) = CStr(SrcRow)
                                                                LinkRow = 0
                                                                For Each LinkSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                                                    LinkCategory = ReadSiteCategory(LinkSite.SiteCategories, "SiteCategories")
                                                                    LinkRow += 1
                                                                    If LinkCategory = 8 Or LinkCategory = 9 Or LinkCategory = 10 Or LinkCategory = 11 Or (LinkCategory = 4 Or LinkCategory = 5 Or LinkCategory = 14 Or LinkCategory = 15) And mHubandSpokeSolution Then
                                                                        If ProductNum = 4 And parsLink(SiteIndex, SourceLink(4), mnewSiteName4(LinkRow)) = SrcRow Then
                                                                            TransLink(4) = CStr(LinkRow)
                                                                        End If
                                                                    ElseIf ((LinkCategory = 16 Or LinkCategory = 17) And mHubandSpokeSolution) AndAlso parsString(SiteIndex, mnewSiteName4(LinkRow), LinkFound) > 0 Then
                                                                        TransLat = LinkSite.Latitude
                                                                        TransLong = LinkSite.Longitude
                                                                    End If
                                                                Next
                                                            End If
                                                        ElseIf ProductNum = 5 AndAlso parsString(SiteIndex, mnewSiteName5(SrcRow), LinkFound) > 0 Then
                                                            SourceLink(5) = CStr(SrcRow)
                                                            LinkRow = 0
                                                            For Each LinkSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                                                LinkCategory = ReadSiteCategory(LinkSite.SiteCategories, "SiteCategories")
                                                                LinkRow += 1
                                                                If LinkCategory = 8 Or LinkCategory = 9 Or LinkCategory = 10 Or LinkCategory = 11 Or (LinkCategory = 4 Or LinkCategory = 5 Or LinkCategory = 14 Or LinkCategory = 15) And mHubandSpokeSolution Then
                                                                    If ProductNum = 5 And parsLink(SiteIndex, SourceLink(5), mnewSiteName5(LinkRow)) = SrcRow Then
                                                                        TransLink(5) = CStr(LinkRow)
                                                                    End If
                                                                ElseIf ((LinkCategory = 16 Or LinkCategory = 17) And mHubandSpokeSolution) AndAlso parsString(SiteIndex, mnewSiteName5(LinkRow), LinkFound) > 0 Then
                                                                    TransLat = LinkSite.Latitude
                                                                    TransLong = LinkSite.Longitude
                                                                End If
                                                            Next
                                                        End If
                                                    End If
                                                Next
                                                ' A source is drawn only if some product linked it
                                                ' to this DC and it has coordinates.
                                                If (SourceCategory = 2 Or SourceCategory = 3 Or (SourceCategory = 16 Or SourceCategory = 17 Or SourceCategory = 4 Or SourceCategory = 5) And mHubandSpokeSolution) And (CStr(SrcRow) = SourceLink(1).Trim Or CStr(SrcRow) = SourceLink(2).Trim Or CStr(SrcRow) = SourceLink(3).Trim Or CStr(SrcRow) = SourceLink(4).Trim Or CStr(SrcRow) = SourceLink(5).Trim) And (Not String.IsNullOrWhiteSpace(SrcSite.Latitude) And Not String.IsNullOrWhiteSpace(SrcSite.Longitude)) Then
                                                    ' SourceLat and SourceLong are where this source's
                                                    ' lines start. A port or transit hop found below
                                                    ' replaces them.
                                                    SourceLat = SrcSite.Latitude
                                                    SourceLong = SrcSite.Longitude
                                                    ' A non-numeric Address other than "0" is read as a
                                                    ' port of entry. When PortofEntry_LatLong returns
                                                    ' coordinates, the port gets a marker and a dashed
                                                    ' line from the supplier. The port then becomes the
                                                    ' start of the supplier's later lines.
                                                    If SrcSite.Address <> "" And SrcSite.Address <> "0" And Not IsNumeric(SrcSite.Address) Then
                                                        ' PortofEntry_LatLong is given the Address text and
                                                        ' fills PortLat and PortLong. If either stays empty,
                                                        ' no port is drawn and the lines start at the
                                                        ' supplier.
                                                        PortofEntry_LatLong(SrcSite.Address, PortLat, PortLong)
                                                        If PortLat <> "" And PortLong <> "" Then
                                                            If SrcSite.SiteName.ToLower.Contains("air") Then
                                                                TransText &= WebSourceTextInsert(PortLat, PortLong, 18, TransCt, "", "")
                                                            Else
                                                                ' A supplier whose name contains "air" gets code 18
                                                                ' for its port, and any other supplier gets code 8.
                                                                ' The port reuses the current TransCt number without
                                                                ' advancing it.
                                                                TransText &= WebSourceTextInsert(PortLat, PortLong, 8, TransCt, "", "")
                                                            End If
                                                            LineText &= WebDashedLine(SrcSite.Latitude, SrcSite.Longitude, PortLat, PortLong, "#000000")
                                                            SourceLat = PortLat
                                                            SourceLong = PortLong
                                                        End If
                                                    End If
                                                    ' MapKey 32 and 48 show no supplier links.
                                                    If MapsSourceOn And Not MapKey = 32 And Not MapKey = 48 Then
                                                        For ProductNum = 1 To ProductCount
                                                            ' A product is drawn for this source when the filter
                                                            ' is blank or names its letter, and SourceLink for
                                                            ' that slot holds this source's row. Example: with
                                                            ' filter "AC" and a source linked for products 1 and
                                                            ' 2, only product 1 is drawn.
                                                            If (mCurrentDisplayProduct.Trim.Contains("A") And ProductNum = 1 Or mCurrentDisplayProduct.Trim.Contains("B") And ProductNum = 2 Or mCurrentDisplayProduct.Trim.Contains("C") And ProductNum = 3 Or mCurrentDisplayProduct.Trim.Contains("D") And ProductNum = 4 Or mCurrentDisplayProduct.Trim.Contains("E") And ProductNum = 5 Or mCurrentDisplayProduct.Trim = "") AndAlso CStr(SrcRow) = SourceLink(ProductNum).Trim Then
                                                                SupplierCt += 1
                                                                ' Found is reused here as a transit-found flag. The
                                                                ' check that admitted this DC's customers has
                                                                ' already been made.
                                                                Found = 0
                                                                ' A transit hop is drawn from supplier to transit
                                                                ' site, and the transit site becomes the start of
                                                                ' the line on to the DC.
                                                                If TransLink(ProductNum).Trim <> "0" And TransLink(ProductNum).Trim <> "" Then
                                                                    LinkRow = 0
                                                                    For Each TransSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                                                        LinkRow += 1
                                                                        ' Str puts a leading space before a positive number,
                                                                        ' hence the Trim.
                                                                        If Str(LinkRow).Trim = TransLink(ProductNum).Trim And TransSite.Latitude.Trim <> "" And TransSite.Longitude.Trim <> "" Then
                                                                            TransCt += 1
                                                                            TransName = TransSite.SiteName
                                                                            TransCity = TransSite.City
                                                                            TransState = TransSite.State
                                                                            TransZip = TransSite.ZipCode
                                                                            TransSiteLat = TransSite.Latitude
                                                                            TransSiteLong = TransSite.Longitude
                                                                            TransNotes = TransSite.Notes
                                                                            TransNewSiteName = TransSite.NewSiteName
                                                                            LinkCategory = ReadSiteCategory(TransSite.SiteCategories, "SiteCategories")
                                                                            Found = 1
                                                                            ' Air rows (name containing "air" or Notes "2") in
                                                                            ' categories 8 and 9 get code 18. Rows whose
                                                                            ' NewSiteName contains "transit" in categories 10
                                                                            ' and 11 get code 12. Any other transit site is
                                                                            ' drawn under its own category code.
                                                                            If (TransSite.SiteName.ToLower.Contains("air") Or TransSite.Notes = "2") And (LinkCategory = 8 Or LinkCategory = 9) Then
                                                                                TransText &= WebSourceTextInsert(TransSite.Latitude, TransSite.Longitude, 18, TransCt, "", "")
                                                                            ElseIf TransSite.NewSiteName.ToLower.Contains("transit") And (LinkCategory = 10 Or LinkCategory = 11) Then
                                                                                TransText &= WebSourceTextInsert(TransSite.Latitude, TransSite.Longitude, 12, TransCt, "", "")
                                                                            Else
                                                                                TransText &= WebSourceTextInsert(TransSite.Latitude, TransSite.Longitude, LinkCategory, TransCt, "", "")
                                                                            End If
                                                                            SourceText &= WebSourceTextInsert(SrcSite.Latitude, SrcSite.Longitude, ReadSiteCategory(SrcSite.SiteCategories, "SiteCategories"), SupplierCt, SrcSite.Country, SrcSite.Address)
                                                                            ' The dashed hop starts at SourceLat and SourceLong:
                                                                            ' the port when one was found, the supplier
                                                                            ' otherwise.
                                                                            LineText &= WebDashedLine(SourceLat, SourceLong, TransSite.Latitude, TransSite.Longitude, "#000000")
                                                                            ' Each hop adds a "Transit" row, colored White, to
                                                                            ' TransSheet. A transit site used by several sources
                                                                            ' or products is therefore listed each time.
                                                                            TransSheet = TransSheet & TransSite.SiteName.Trim & "," & TransSite.City.Trim & "," & TransSite.State.Trim & "," & TransSite.ZipCode.Trim & "," & TransSite._Region.Trim & ",Transit,White," & TransSite.Latitude.Trim & "," & TransSite.Longitude.Trim & "," & Lookup_Arry(ReadSiteCategory(TransSite.SiteCategories, "SiteCategories")) & "," & TransSite.Quantity1.Trim & "," & TransSite.Quantity2.Trim & "," & TransSite.Quantity3.Trim & "," & TransSite.Quantity4.Trim & "," & TransSite.Quantity5.Trim & vbCrLf
                                                                            SourceLat = TransSite.Latitude
                                                                            SourceLong = TransSite.Longitude
                                                                            Exit For
                                                                        End If
                                                                    Next
                                                                End If
                                                                ' A DC acting as a source is drawn with the transit
                                                                ' markers and takes SupplierCt as its number.
                                                                If SourceCategory = 16 Or SourceCategory = 17 Then
                                                                    TransCt = SupplierCt
                                                                    ' A DC source's marker goes into TransText at
                                                                    ' SourceLat and SourceLong. After a hop, that point
                                                                    ' is the transit site rather than the DC's own
                                                                    ' position.
                                                                    TransText &= WebSourceTextInsert(SourceLat.Trim, SourceLong.Trim, SourceCategory, TransCt, SrcSite.Country, SrcSite.Address)
                                                                    TransText &= WebInfoWindowInsert("SCLink", TransCt, SrcSite.SiteName, SrcSite.City, SrcSite.State, SrcSite.ZipCode, "", "")
                                                                Else
                                                                    ' A supplier's marker uses its own stored
                                                                    ' coordinates, while its lines start at SourceLat
                                                                    ' and SourceLong.
                                                                    SourceText &= WebSourceTextInsert(SrcSite.Latitude.Trim, SrcSite.Longitude.Trim, SourceCategory, SupplierCt, SrcSite.Country, SrcSite.Address)
                                                                    SourceText &= WebInfoWindowInsert("Supplier", SupplierCt, SrcSite.SiteName, SrcSite.City, SrcSite.State, SrcSite.ZipCode, "", "")
                                                                    ' When a hop was found for this product, the transit
                                                                    ' marker is written again with an info window, from
                                                                    ' the values saved during the hop.
                                                                    If Found = 1 Then
                                                                        If (TransName.ToLower.Contains("air") Or TransNotes = "2") And (LinkCategory = 8 Or LinkCategory = 9) Then
                                                                            TransText &= WebSourceTextInsert(TransSiteLat.Trim, TransSiteLong.Trim, 18, TransCt, "", "")
                                                                        ElseIf TransNewSiteName.ToLower.Contains("transit") And (LinkCategory = 10 Or LinkCategory = 11) Then
                                                                            TransText &= WebSourceTextInsert(TransSiteLat, TransSiteLong, 12, TransCt, "", "")
                                                                        Else
                                                                            TransText &= WebSourceTextInsert(TransSiteLat.Trim, TransSiteLong.Trim, LinkCategory, TransCt, "", "")
                                                                        End If
                                                                        TransText &= WebInfoWindowInsert("SCLink", TransCt, TransName, TransCity, TransState, TransZip, "", "")
                                                                    End If
                                                                End If
                                                                ' A list row is added for each product that links
                                                                ' this source, so a source linked for two products
                                                                ' appears twice in SupplierSheet.
                                                                SupplierSheet = SupplierSheet & SrcSite.SiteName.Trim & "," & SrcSite.City.Trim & "," & SrcSite.State.Trim & "," & SrcSite.ZipCode.Trim & "," & SrcSite._Region.Trim & ",Supplier,White," & SrcSite.Latitude.Trim & "," & SrcSite.Longitude.Trim & "," & Lookup_Arry(ReadSiteCategory(SrcSite.SiteCategories, "SiteCategories")) & "," & SrcSite.Quantity1.Trim & "," & SrcSite.Quantity2.Trim & "," & SrcSite.Quantity3.Trim & "," & SrcSite.Quantity4.Trim & "," & SrcSite.Quantity5.Trim & vbCrLf
                                                                ' The line end depends on the source and center, as
                                                                ' follows:
                                                                If (SourceCategory = 2 Or SourceCategory = 3) And ((SiteCategory = 4 Or SiteCategory = 5) And mHubandSpokeSolution) Then
                                                                    If TransLat <> "" And TransLong <> "" Then
                                                                        LineText &= WebDashedLine(SourceLat, SourceLong, TransLat, TransLong, "#000000")
                                                                    Else
                                                                        LineText &= WebDashedLine(SourceLat, SourceLong, DCLat, DCLong, "#000000")
                                                                    End If
                                                                ElseIf (SourceCategory = 16 Or SourceCategory = 17) And ((SiteCategory = 4 Or SiteCategory = 5) And mHubandSpokeSolution) Then
                                                                    If DCLat <> "" And DCLong <> "" Then
                                                                        LineText &= WebDashedLine(SourceLat, SourceLong, DCLat, DCLong, "#000000")
                                                                    End If
                                                                ElseIf (SourceCategory = 16 Or SourceCategory = 17) And ((LinkCategory = 4 Or LinkCategory = 5) And mHubandSpokeSolution) Then
                                                                    If DCLat <> "" And DCLong <> "" Then
                                                                        LineText &= WebDashedLine(SourceLat, SourceLong, TransLat, TransLong, "#000000")
                                                                    End If
                                                                ElseIf Not ((SourceCategory = 16 Or SourceCategory = 17) And ((SiteCategory = 16 Or SiteCategory = 17) And mHubandSpokeSolution)) Then
                                                                    LineText &= WebDashedLine(SourceLat, SourceLong, DCLat, DCLong, "#000000")
                                                                End If
                                                            End If
                                                        Next
                                                    End If
                                                End If
                                            Next
                                        End If
                                        ' While a route is selected, the DC marker is left out and
                                        ' only the route's customers are drawn.
                                        If SelectedRoute = "" Then
                                            ' DCCt advances before the item 7 filter, so a center
                                            ' whose marker is filtered out still uses up a number.
                                            DCCt += 1
                                            If SiteCategory = 17 And cbxMapDisplay.GetItemChecked(7) Or Not cbxMapDisplay.GetItemChecked(7) Then
                                                ImageText &= WebOptImageInsert(DCLat, DCLong, DCCt)
                                                ' Customer rows used as centers pass the fixed text
                                                ' "999,999,999" where other centers pass their
                                                ' Address.
                                                If SiteCategory = 32 Or SiteCategory = 33 Then
                                                    ImageText &= WebInfoWindowInsert("DC", DCCt, DisplayName, DisplayCity, DisplayState, DisplayZip, "999,999,999", "")
                                                Else
                                                    ImageText &= WebInfoWindowInsert("DC", DCCt, DisplayName, DisplayCity, DisplayState, DisplayZip, DCRow.Address, "")
                                                End If
                                                ' The circle rules match those of the selected-DC
                                                ' marker above, now centred on this DC's point.
                                                If cbxMapDisplay.GetItemChecked(3) Then
                                                    RadiusProduct = 0
                                                    MapEntryName = DCRow.SiteName
                                                    Validate_Map_Entry(MapEntryName)
                                                    If (SiteCategory = 32 Or SiteCategory = 33) And Greenfield Then
                                                        RadiusProduct = 0
                                                    ElseIf mPremiumVersion Or mLannoTro = 2 Or mLannoTro = 9 Then
                                                        RadiusofService(DCRow.SiteName1, SrvRadius, SrvHours)
                                                        If SrvRadius > 0 And Not SrvRadius = 9999999 And (mCurrentDisplayProduct.Trim = "" Or CDec(DCRow.Quantity1.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("A")) Then
                                                            If cbxMapDisplay.GetItemChecked(3) Then
                                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                                            End If
                                                            RadiusProduct = 1
                                                            DemandFlag = 1
                                                        End If
                                                        RadiusofService(DCRow.SiteName2, SrvRadius, SrvHours)
                                                        If SrvRadius > 0 And Not SrvRadius = 9999999 And (mCurrentDisplayProduct.Trim = "" Or CDec(DCRow.Quantity2.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("B")) Then
                                                            If IsNumeric(DCRow.SiteName2) And cbxMapDisplay.GetItemChecked(3) Then
                                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                                            End If
                                                            RadiusProduct = 2
                                                            DemandFlag = 1
                                                        End If
                                                        RadiusofService(DCRow.SiteName3, SrvRadius, SrvHours)
                                                        If SrvRadius > 0 And Not SrvRadius = 9999999 And (mCurrentDisplayProduct.Trim = "" Or CDec(DCRow.Quantity3.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("C")) Then
                                                            If IsNumeric(DCRow.SiteName3) And cbxMapDisplay.GetItemChecked(3) Then
                                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                                            End If
                                                            RadiusProduct = 3
                                                            DemandFlag = 1
                                                        End If
                                                        RadiusofService(DCRow.SiteName4, SrvRadius, SrvHours)
                                                        If SrvRadius > 0 And Not SrvRadius = 9999999 And (mCurrentDisplayProduct.Trim = "" Or CDec(DCRow.Quantity4.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("D")) Then
                                                            If IsNumeric(DCRow.SiteName4) And cbxMapDisplay.GetItemChecked(3) Then
                                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                                            End If
                                                            RadiusProduct = 4
                                                            DemandFlag = 1
                                                        End If
                                                        RadiusofService(DCRow.SiteName5, SrvRadius, SrvHours)
                                                        If SrvRadius > 0 And Not SrvRadius = 9999999 And (mCurrentDisplayProduct.Trim = "" Or CDec(DCRow.Quantity5.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("E")) Then
                                                            If IsNumeric(DCRow.SiteName5) And cbxMapDisplay.GetItemChecked(3) Then
                                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                                            End If
                                                            RadiusProduct = 5
                                                            DemandFlag = 1
                                                        End If
                                                    End If
                                                    If mSrvMiles > 0 And mSrvMiles <> 9999999 And RadiusProduct = 0 And cbxMapDisplay.GetItemChecked(3) Then
                                                        CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(mSrvMiles))
                                                    End If
                                                End If
                                            End If
                                            ' Each DC drawn takes the next palette slot, cycling
                                            ' through 1..9. Cross docks (4, 5) use the "XD" image
                                            ' instead.
                                            MapColor += 1
                                            If MapColor > 9 Then
                                                MapColor = 1
                                            End If
                                            ' MapColor advances for cross docks too, so a
                                            ' cross-dock center uses up a palette slot even though
                                            ' it is drawn with the "XD" image.
                                            If SiteCategory = 4 Or SiteCategory = 5 Then
                                                OptText = OptText & WebOptTextInsert("XD", SiteCategory) & ImageText
                                            Else
                                                ' After the increment, MapColor is 1 to 9 and
                                                ' indexes ColorSheet directly. Example: if MapColor
                                                ' is 0 before this DC, it becomes 1 and the marker
                                                ' is red.png; from 9 it wraps back to 1.
                                                OptText = OptText & WebOptTextInsert(ColorSheet(MapColor), SiteCategory) & ImageText
                                            End If
                                        End If
                                        ' With routing on, facility master rows are drawn once per
                                        ' map as truck markers.
                                        If cbxFacilityMasterFile.Checked And objSiteList.OptRouting AndAlso MasterFileRead = 0 Then
                                            Dim VehicleTable As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
                                            If strFacilityMasterDataFile <> "" AndAlso My.Computer.FileSystem.FileExists(strFacilityMasterDataFile) Then
                                                VehicleTable.ReadXml(strFacilityMasterDataFile)
                                                MasterFileRead = 1
                                                For Each VehicleRow As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In VehicleTable
                                                    ' Unlike the selected-DC master pass, no distance
                                                    ' limit applies here, though ProximityLimit must
                                                    ' still be numeric.
                                                    If VehicleRow.SiteName <> "Sitename" AndAlso (IsNumeric(VehicleRow.A) And IsNumeric(VehicleRow.B) And IsNumeric(ProximityLimit)) Then
                                                        DCCt += 1
                                                        ImageText &= WebOptImageInsert(VehicleRow.A, VehicleRow.B, DCCt)
                                                        ImageText &= WebInfoWindowInsert("Vehicle", DCCt, VehicleRow.SiteName, VehicleRow.City, VehicleRow.State, VehicleRow.ZipCode, VehicleRow.C, VehicleRow.E)
                                                        OptText = OptText & WebOptTextInsert("truck.bmp", 16) & ImageText
                                                    End If
                                                Next
                                            End If
                                        End If
                                        ' SiteCt is still 0 here, so this always clears. The DC
                                        ' marker text is already in OptText, which leaves
                                        ' ImageText free for this DC's customer markers. Those
                                        ' markers are flushed under the DC's color after the scan.
                                        If SiteCt = 0 Then
                                            ImageText = ""
                                        End If
                                        ' From here on the remaining customers of this DC skip the
                                        ' DC block. The per-DC flush after the customer scan also
                                        ' needs SiteCt of at least 1.
                                        SiteCt = 1
                                        ' The DC's palette slot picks its connection line color
                                        ' and the color name written to the site list. Outside
                                        ' 0..9, the line stays 006400 and the name stays "black".
                                        LineColorHex = "006400"
                                        ColorName = "black"
                                        LineColor = 0
                                        ' Example: MapColor 3 gives line color 333399 and
                                        ' ColorName "blue", which the list rows written next then
                                        ' carry.
                                        If MapColor = 9 Then LineColorHex = "008080" : ColorName = "purple"
                                        If MapColor = 8 Then LineColorHex = "990000" : ColorName = "red"
                                        If MapColor = 7 Then LineColorHex = "660000" : ColorName = "blue"
                                        If MapColor = 6 Then LineColorHex = "800080" : ColorName = "yellow"
                                        If MapColor = 5 Then LineColorHex = "008000" : ColorName = "green"
                                        If MapColor = 4 Then LineColorHex = "660000" : ColorName = "orange"
                                        If MapColor = 3 Then LineColorHex = "333399" : ColorName = "blue"
                                        If MapColor = 2 Then LineColorHex = "008080" : ColorName = "purple"
                                        If MapColor = 1 Then LineColorHex = "990000" : ColorName = "red"
                                        If MapColor = 0 Then LineColorHex = "F4F815" : ColorName = "yellow"
                                        ' MapKey 2, 7, 16 and 21 show no customers.
                                        If Not MapKey = 2 And Not MapKey = 16 And Not MapKey = 21 And Not MapKey = 7 Then
                                            ' With routing, customers are drawn here only when no
                                            ' route is selected or "all sites" is checked.
                                            ' Otherwise the routing loop below draws just the
                                            ' selected route's customers.
                                            If OptRouting And (SelectedRoute = "" Or Not String.IsNullOrWhiteSpace(SelectedRoute) And cbxAllSites_Routing.Checked) Or Not OptRouting Then
                                                SiteDemand = 0
                                                ' RouteSeq is passed to WebRowImageInsert as 0 under
                                                ' routing and as -1 without it.
                                                If OptRouting Then
                                                    RouteSeq = 0
                                                Else
                                                    RouteSeq = -1
                                                End If
                                                ' SiteDemand here is the sum of the shown products
                                                ' and is passed to the marker. For the info window
                                                ' it is then replaced by TotalRowDemand_MapLabel. If
                                                ' none of the three label options is checked, the
                                                ' info window shows 0.
                                                If (mCurrentDisplayProduct.Trim.Contains("A") Or mCurrentDisplayProduct.Trim = "") And CDec(CustRow.Quantity1.Trim) > 0 Then
                                                    ' Only positive quantities of shown products are
                                                    ' added here. With a blank filter, the sum covers
                                                    ' every positive quantity.
                                                    SiteDemand += CDec(CustRow.Quantity1.Trim)
                                                End If
                                                If (mCurrentDisplayProduct.Trim.Contains("B") Or mCurrentDisplayProduct.Trim = "") And CDec(CustRow.Quantity2.Trim) > 0 Then
                                                    SiteDemand += CDec(CustRow.Quantity2.Trim)
                                                End If
                                                If (mCurrentDisplayProduct.Trim.Contains("C") Or mCurrentDisplayProduct.Trim = "") And CDec(CustRow.Quantity3.Trim) > 0 Then
                                                    SiteDemand += CDec(CustRow.Quantity3.Trim)
                                                End If
                                                If (mCurrentDisplayProduct.Trim.Contains("D") Or mCurrentDisplayProduct.Trim = "") And CDec(CustRow.Quantity4.Trim) > 0 Then
                                                    SiteDemand += CDec(CustRow.Quantity4.Trim)
                                                End If
                                                If (mCurrentDisplayProduct.Trim.Contains("E") Or mCurrentDisplayProduct.Trim = "") And CDec(CustRow.Quantity5.Trim) > 0 Then
                                                    SiteDemand += CDec(CustRow.Quantity5.Trim)
                                                End If
                                                ' A customer whose mRouteSeq6 names a transit row is
                                                ' drawn through that site. A dashed line runs from
                                                ' the DC to the transit site, then a line in the
                                                ' DC's color runs from the transit site to the
                                                ' customer.
                                                If (Not OptRouting Or cbxAllSites_Routing.Checked) AndAlso mRouteSeq6(CurrentRow) <> 0 Then
                                                    SearchRow = 0
                                                    For Each RouteSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                                        SearchRow += 1
                                                        ' Only the first row with that number is used.
                                                        If SearchRow = mRouteSeq6(CurrentRow) Then
                                                            TransCt += 1
                                                            RouteLinkLat = RouteSite.Latitude
                                                            RouteLinkLong = RouteSite.Longitude
                                                            TransLat = RouteSite.Latitude
                                                            TransLong = RouteSite.Longitude
                                                            ' The transit marker here always takes code 12,
                                                            ' whatever the site's category.
                                                            SourceText &= WebSourceTextInsert(TransLat, TransLong, 12, TransCt, "", "")
                                                            SourceText &= WebInfoWindowInsert("SCLink", TransCt, RouteSite.SiteName, RouteSite.City, RouteSite.State, RouteSite.ZipCode, "", "")
                                                            LineText &= WebDashedLine(DCLat, DCLong, TransLat, TransLong, "000000")
                                                            LineText &= WebPolyLineInsert(TransLat, TransLong, CustRow.Latitude.Substring(0), CustRow.Longitude.Substring(0), LineColorHex.ToString)
                                                            Exit For
                                                        End If
                                                    Next
                                                End If
                                                CurrentMapPosition = CurrentRow
                                                ' The marker call gets the DC row's stored
                                                ' coordinates, not the possibly shifted DCLat and
                                                ' DCLong.
                                                ImageText &= WebRowImageInsert(CustRow.Latitude, CustRow.Longitude, DCRow.Latitude, DCRow.Longitude, SiteDemand, RouteSeq, CustCt)
                                                SiteDemand = 0
                                                If RadQuantity.Checked Then
                                                    SiteDemand = CDbl(TotalRowDemand_MapLabel(CustRow.Quantity1, CustRow.Quantity2, CustRow.Quantity3, CustRow.Quantity4, CustRow.Quantity5, CustRow.Prdt1, CustRow.Prdt2, CustRow.Prdt3, CustRow.Prdt4, CustRow.Prdt5, CustRow.Trans1, CustRow.Trans2, CustRow.Trans3, CustRow.Trans4, CustRow.Trans5))
                                                ElseIf radSize.Checked Then
                                                    SiteDemand = CDbl(TotalRowDemand_MapLabel(CustRow.Quantity1, CustRow.Quantity2, CustRow.Quantity3, CustRow.Quantity4, CustRow.Quantity5, CustRow.Prdt1, CustRow.Prdt2, CustRow.Prdt3, CustRow.Prdt4, CustRow.Prdt5, CustRow.Trans1, CustRow.Trans2, CustRow.Trans3, CustRow.Trans4, CustRow.Trans5))
                                                ElseIf radCount.Checked Then
                                                    SiteDemand = CDbl(TotalRowDemand_MapLabel(CustRow.Quantity1, CustRow.Quantity2, CustRow.Quantity3, CustRow.Quantity4, CustRow.Quantity5, CustRow.Prdt1, CustRow.Prdt2, CustRow.Prdt3, CustRow.Prdt4, CustRow.Prdt5, CustRow.Trans1, CustRow.Trans2, CustRow.Trans3, CustRow.Trans4, CustRow.Trans5))
                                                End If
                                                ImageText &= WebInfoWindowInsert("Customer", CustCt, CustRow.SiteName, CustRow.City, CustRow.State, CustRow.ZipCode, CStr(SiteDemand), "")
                                                ' The list row records the center's name in
                                                ' DC_Location and the current ColorName in
                                                ' Map_Color.
                                                CustSheet = CustSheet & CustRow.SiteName.Trim & "," & CustRow.City.Trim & "," & CustRow.State.Trim & "," & CustRow.ZipCode.Trim & "," & CustRow._Region.Trim & "," & DCName & "," & ColorName & "," & CustRow.Latitude.Trim & "," & CustRow.Longitude.Trim & "," & Lookup_Arry(ReadSiteCategory(CustRow.SiteCategories, "SiteCategories")) & "," & CustRow.Quantity1.Trim & "," & CustRow.Quantity2.Trim & "," & CustRow.Quantity3.Trim & "," & CustRow.Quantity4.Trim & "," & CustRow.Quantity5.Trim & vbCrLf
                                            End If
                                            ' Connection lines are drawn when ConnectionsOn is set
                                            ' without source maps. With source maps they are drawn
                                            ' only when cbxMapDisplay item 5 is checked.
                                            If Not MapsSourceOn And ConnectionsOn Or MapsSourceOn And cbxMapDisplay.GetItemChecked(5) Then
                                                ' If a transit link was found for this customer,
                                                ' DCLat/DCLong are swapped for the link's
                                                ' coordinates so the connection starts there. The
                                                ' saved DC point is put back only after a customer
                                                ' that has its own mRouteSeq6 link.
                                                If RouteLinkLat <> "" Then
                                                    SaveDCLat = DCLat
                                                    DCLat = RouteLinkLat
                                                ElseIf SaveDCLat = "" Then
                                                    SaveDCLat = DCLat
                                                End If
                                                If RouteLinkLong <> "" Then
                                                    SaveDCLong = DCLong
                                                    DCLong = RouteLinkLong
                                                ElseIf SaveDCLong = "" Then
                                                    SaveDCLong = DCLong
                                                End If
                                                ' Under routing, each product has its own sequence
                                                ' in mRouteSeq1..5 and its own stop number from
                                                ' RouteSequence on SiteName1..5. Each leg starts at
                                                ' the DC unless the encoded value names a previous
                                                ' stop.
                                                If OptRouting Then
                                                    ' One leg is drawn per product slot up to
                                                    ' ProductCount. A customer served on several
                                                    ' products can therefore get several legs, each with
                                                    ' its own color.
                                                    For ProductNum = 1 To ProductCount
                                                        Found = 0
                                                        RouteSeqValue = 0
                                                        ReverseRoute = 0
                                                        SearchRow = 0
                                                        ' Each leg starts from the DC point, which may
                                                        ' already have been swapped for a route link above.
                                                        PrevLat = DCLat
                                                        PrevLong = DCLong
                                                        If ProductNum = 1 Then
                                                            RouteSeqValue = mRouteSeq1(CurrentRow)
                                                            ' RouteSequence turns the customer's SiteName entry
                                                            ' for this product into its stop number. A marker
                                                            ' drawn for a selected route is passed that number
                                                            ' plus one.
                                                            RouteSeq = RouteSequence(CustRow.SiteName1)
                                                        ElseIf ProductNum = 2 Then
                                                            RouteSeqValue = mRouteSeq2(CurrentRow)
                                                            RouteSeq = RouteSequence(CustRow.SiteName2)
                                                        ElseIf ProductNum = 3 Then
                                                            RouteSeqValue = mRouteSeq3(CurrentRow)
                                                            RouteSeq = RouteSequence(CustRow.SiteName3)
                                                        ElseIf ProductNum = 4 Then
                                                            RouteSeqValue = mRouteSeq4(CurrentRow)
                                                            RouteSeq = RouteSequence(CustRow.SiteName4)
                                                        ElseIf ProductNum = 5 Then
                                                            RouteSeqValue = mRouteSeq5(CurrentRow)
                                                            RouteSeq = RouteSequence(CustRow.SiteName5)
                                                        End If
                                                        ' A negative sequence marks a reverse leg. The sign
                                                        ' is kept in ReverseRoute and the magnitude is
                                                        ' decoded as usual.
                                                        If RouteSeqValue < 0 Then
                                                            ' Example: -1,000,200,005 becomes 1,000,200,005 with
                                                            ' ReverseRoute 1. The leg is drawn as usual, and a
                                                            ' return line may follow.
                                                            ReverseRoute = 1
                                                            RouteSeqValue = Math.Abs(RouteSeqValue)
                                                        End If
                                                        RouteName = ""
                                                        ' Solution 7 takes route names from SiteName1..5.
                                                        ' The text from the last dash on is cut, then two
                                                        ' more characters are removed, so "Da31-07" becomes
                                                        ' "Rte Da".
                                                        If mCurrentSolution = 7 Then
                                                            If ProductNum = 1 Then RouteName = CustRow.SiteName1
                                                            If ProductNum = 2 Then RouteName = CustRow.SiteName2
                                                            If ProductNum = 3 Then RouteName = CustRow.SiteName3
                                                            If ProductNum = 4 Then RouteName = CustRow.SiteName4
                                                            If ProductNum = 5 Then RouteName = CustRow.SiteName5
                                                            If RouteName <> "" AndAlso RouteName.Contains("-") Then
                                                                DashPos = RouteName.LastIndexOf("-")
                                                                If RouteName.Length > DashPos Then
                                                                    RouteName = RouteName.Remove(DashPos)
                                                                End If
                                                            End If
                                                            If RouteName <> "" AndAlso RouteName.Length > 2 Then
                                                                RouteName = RouteName.Remove(RouteName.Length - 2)
                                                            End If
                                                            RouteName = "Rte " & RouteName
                                                        ElseIf RouteSeqValue <> 0 Then
                                                            ' The route label is rebuilt from three parts: the
                                                            ' DC's two-letter RoutePrefix, its SiteIndex, and
                                                            ' the route number held above the low five digits.
                                                            ' Example: DC "Dallas", SiteIndex 3, RouteSeqValue
                                                            ' 1,000,200,000 gives 1,000,200,000 / 100000 =
                                                            ' 10002, minus 10000 = 2, so the label is "Rte
                                                            ' Da3-2". The selected-route filter picks this leg
                                                            ' only if the label equals SelectedRoute exactly.
                                                            RouteName = "Rte " & RoutePrefix & CStr(SiteIndex) & "-" & (CInt(RouteSeqValue / 100000) - 10000).ToString
                                                        End If
                                                        ' Legs are drawn for every route when none is
                                                        ' selected. Otherwise only the route whose label
                                                        ' equals SelectedRoute is drawn.
                                                        If SelectedRoute = "" Or Not String.IsNullOrWhiteSpace(SelectedRoute) And SelectedRoute = RouteName Then
                                                            ' With a route selected and "all sites" off, this is
                                                            ' where the customer's marker and list row are
                                                            ' written, numbered RouteSeq + 1.
                                                            If Not String.IsNullOrWhiteSpace(SelectedRoute) And SelectedRoute = RouteName And Not cbxAllSites_Routing.Checked Then
                                                                CurrentMapPosition = CurrentRow
                                                                ImageText &= WebRowImageInsert(CustRow.Latitude, CustRow.Longitude, DCRow.Latitude, DCRow.Longitude, SiteDemand, RouteSeq + 1, CustCt)
                                                                If RadQuantity.Checked Then
                                                                    SiteDemand = CDbl(TotalRowDemand_MapLabel(CustRow.Quantity1, CustRow.Quantity2, CustRow.Quantity3, CustRow.Quantity4, CustRow.Quantity5, CustRow.Prdt1, CustRow.Prdt2, CustRow.Prdt3, CustRow.Prdt4, CustRow.Prdt5, CustRow.Trans1, CustRow.Trans2, CustRow.Trans3, CustRow.Trans4, CustRow.Trans5))
                                                                ElseIf radSize.Checked Then
                                                                    SiteDemand = CDbl(TotalRowDemand_MapLabel(CustRow.Quantity1, CustRow.Quantity2, CustRow.Quantity3, CustRow.Quantity4, CustRow.Quantity5, CustRow.Prdt1, CustRow.Prdt2, CustRow.Prdt3, CustRow.Prdt4, CustRow.Prdt5, CustRow.Trans1, CustRow.Trans2, CustRow.Trans3, CustRow.Trans4, CustRow.Trans5))
                                                                ElseIf radCount.Checked Then
                                                                    SiteDemand = CDbl(TotalRowDemand_MapLabel(CustRow.Quantity1, CustRow.Quantity2, CustRow.Quantity3, CustRow.Quantity4, CustRow.Quantity5, CustRow.Prdt1, CustRow.Prdt2, CustRow.Prdt3, CustRow.Prdt4, CustRow.Prdt5, CustRow.Trans1, CustRow.Trans2, CustRow.Trans3, CustRow.Trans4, CustRow.Trans5))
                                                                End If
                                                                ImageText &= WebInfoWindowInsert("Customer", CustCt, CustRow.SiteName, CustRow.City, CustRow.State, CustRow.ZipCode, CStr(SiteDemand), "")
                                                                ' With a route selected and "all sites" off, the
                                                                ' only customer list rows written are the ones here.
                                                                ' MapPoint.txt then lists only the customers on that
                                                                ' route.
                                                                CustSheet = CustSheet & CustRow.SiteName.Trim & "," & CustRow.City.Trim & "," & CustRow.State.Trim & "," & CustRow.ZipCode.Trim & "," & CustRow._Region.Trim & "," & DCName & "," & ColorName & "," & CustRow.Latitude.Trim & "," & CustRow.Longitude.Trim & "," & Lookup_Arry(ReadSiteCategory(CustRow.SiteCategories, "SiteCategories")) & "," & CustRow.Quantity1.Trim & "," & CustRow.Quantity2.Trim & "," & CustRow.Quantity3.Trim & "," & CustRow.Quantity4.Trim & "," & CustRow.Quantity5.Trim & "," & vbCrLf
                                                            End If
                                                            ' A RouteSeqValue above 1,000,000,000 carries the
                                                            ' previous stop in its lowest four digits. For
                                                            ' 1,000,200,005, dividing by 10000 rounds to 100020,
                                                            ' so the remainder is 5 and the previous stop is
                                                            ' table row 5. A remainder of 0 means the leg starts
                                                            ' at the DC. That start is accepted only on round
                                                            ' trips, or when NewSiteName2 does not contain
                                                            ' "del".
                                                            If RouteSeqValue > 1000000000 And Found = 0 Then
                                                                If RouteSeqValue - CInt(RouteSeqValue / 10000) * 10000 = 0 Then
                                                                    If mRndTrip Or Not mRndTrip And Not CustRow.NewSiteName2.ToLower.Contains("del") Then
                                                                        Found = 1
                                                                    End If
                                                                Else
                                                                    SearchRow = 0
                                                                    For Each RouteSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                                                        SearchRow += 1
                                                                        ' If no row has that number, Found stays 0 and no
                                                                        ' leg is drawn for this product.
                                                                        If RouteSeqValue - CInt(RouteSeqValue / 10000) * 10000 = SearchRow Then
                                                                            PrevLat = RouteSite.Latitude
                                                                            PrevLong = RouteSite.Longitude
                                                                            RouteName = RouteSite.SiteName
                                                                            Found = 1
                                                                            Exit For
                                                                        End If
                                                                    Next
                                                                End If
                                                            End If
                                                            ' If the previous stop's row has a transit link in
                                                            ' mRouteSeq6, the path runs from the previous stop
                                                            ' to that transit site first. The transit site then
                                                            ' becomes the start of the leg to this customer.
                                                            ' With a DC start SearchRow is still 0, so element 0
                                                            ' of mRouteSeq6 is read.
                                                            If Found = 1 Then
                                                                TransRow = 0
                                                                For Each TransSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                                                    TransRow += 1
                                                                    If mRouteSeq6(SearchRow) <> 0 And TransRow = mRouteSeq6(SearchRow) Then
                                                                        TransCt += 1
                                                                        TransLat = TransSite.Latitude
                                                                        TransLong = TransSite.Longitude
                                                                        SourceText &= WebSourceTextInsert(TransLat, TransLong, 12, TransCt, "", "")
                                                                        SourceText &= WebInfoWindowInsert("SCLink", TransCt, TransSite.SiteName, TransSite.City, TransSite.State, TransSite.ZipCode, "", "")
                                                                        LineText &= WebPolyLineInsert(PrevLat, PrevLong, TransLat, TransLong, "000000")
                                                                        PrevLat = TransLat
                                                                        PrevLong = TransLong
                                                                        Exit For
                                                                    End If
                                                                Next
                                                            End If
                                                            If Found = 1 Then
                                                                If RouteSeqValue > 1000000000 Then
                                                                    ' Only the route part of the code is kept, so
                                                                    ' 1,000,200,005 becomes 10002. Its last digit
                                                                    ' offsets the line color from the DC's MapColor.
                                                                    RouteSeqValue = CInt(RouteSeqValue / 100000)
                                                                    LineColorHex = "006400"
                                                                    ' The line color is MapColor plus the route code's
                                                                    ' last digit, wrapped into 0..9. Example: MapColor 9
                                                                    ' and route code 10002 (last digit 2) give 9 + 2 =
                                                                    ' 11, which is at least 10. So LineColor = 9 +
                                                                    ' (10002 - 10000 - 10) = 1, and the line is drawn
                                                                    ' FF0000.
                                                                    If MapColor + (RouteSeqValue - Int(RouteSeqValue / 10) * 10) >= 10 Then
                                                                        ' Int drops the last digit, so RouteSeqValue minus
                                                                        ' Int(RouteSeqValue / 10) * 10 is that digit. For
                                                                        ' 10002 it is 2.
                                                                        LineColor = CInt(Int(RouteSeqValue / 10) * 10)
                                                                        LineColor = MapColor + (RouteSeqValue - LineColor - 10)
                                                                    Else
                                                                        LineColor = CInt(Int(RouteSeqValue / 10) * 10)
                                                                        LineColor = MapColor + (RouteSeqValue - LineColor)
                                                                    End If
                                                                    ' Example: MapColor 3 with route code 10004 gives 3
                                                                    ' + 4 = 7, which is below 10. The leg is drawn
                                                                    ' 3300CC and the list color is "blue".
                                                                    If LineColor = 9 Then LineColorHex = "008080" : ColorName = "purple"
                                                                    If LineColor = 8 Then LineColorHex = "990000" : ColorName = "maroon"
                                                                    If LineColor = 7 Then LineColorHex = "3300CC" : ColorName = "blue"
                                                                    If LineColor = 6 Then LineColorHex = "80471C" : ColorName = "tawny"
                                                                    If LineColor = 5 Then LineColorHex = "008000" : ColorName = "green"
                                                                    If LineColor = 4 Then LineColorHex = "964B00" : ColorName = "brown"
                                                                    If LineColor = 3 Then LineColorHex = "333399" : ColorName = "blue"
                                                                    If LineColor = 2 Then LineColorHex = "66FFFF" : ColorName = "teal"
                                                                    If LineColor = 1 Then LineColorHex = "FF0000" : ColorName = "red"
                                                                    If LineColor = 0 Then LineColorHex = "33FF00" : ColorName = "lime"
                                                                End If
                                                                ' The leg runs in the route's color to this
                                                                ' customer, from the previous stop or from the
                                                                ' transit site after it.
                                                                LineText &= WebPolyLineInsert(PrevLat.Substring(0), PrevLong.Substring(0), CustRow.Latitude.Substring(0), CustRow.Longitude.Substring(0), LineColorHex.ToString)
                                                                ' A reverse leg also gets a return line from the DC
                                                                ' in two cases. One is a round trip. The other is a
                                                                ' row whose NewSiteName2 contains "del" or
                                                                ' "transfer", or is "dx" or "xx".
                                                                If ReverseRoute = 1 And (mRndTrip Or (CustRow.NewSiteName2.ToLower.Contains("del") Or CustRow.NewSiteName2.ToLower.Contains("transfer") Or CustRow.NewSiteName2.ToLower.Trim = "dx" Or CustRow.NewSiteName2.ToLower.Trim = "xx")) Then
                                                                    ' The return line runs from the DC point to the
                                                                    ' customer in the same color, and RouteName is set
                                                                    ' to the customer's name.
                                                                    LineText &= WebPolyLineInsert(DCLat.Substring(0), DCLong.Substring(0), CustRow.Latitude.Substring(0), CustRow.Longitude.Substring(0), LineColorHex.ToString)
                                                                    RouteName = CustRow.SiteName
                                                                End If
                                                            End If
                                                        End If
                                                    Next
                                                ElseIf Not RLSOn And ConnectionsOn Or RLSOn And ConnectionsOn And SelectedDC <> "not a match" Then
                                                    ' A customer's own mRouteSeq6 entry names a transit
                                                    ' row between the DC and that customer. The dashed
                                                    ' DC leg to it is drawn before the customer line.
                                                    If mRouteSeq6(CurrentRow) <> 0 Then
                                                        SearchRow = 0
                                                        For Each RouteSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                                            SearchRow += 1
                                                            If SearchRow = mRouteSeq6(CurrentRow) Then
                                                                TransCt += 1
                                                                RouteLinkLat = RouteSite.Latitude
                                                                RouteLinkLong = RouteSite.Longitude
                                                                TransLat = RouteSite.Latitude
                                                                TransLong = RouteSite.Longitude
                                                                SourceText &= WebSourceTextInsert(TransLat, TransLong, 12, TransCt, "", "")
                                                                SourceText &= WebInfoWindowInsert("SCLink", TransCt, RouteSite.SiteName, RouteSite.City, RouteSite.State, RouteSite.ZipCode, "", "")
                                                                LineText &= WebDashedLine(DCLat, DCLong, TransLat, TransLong, "000000")
                                                                Exit For
                                                            End If
                                                        Next
                                                    End If
                                                    ' RouteLinkLat may also hold the center-level link
                                                    ' found before the customer scan. In that case every
                                                    ' customer of this DC is joined from that transit
                                                    ' site, until a customer with its own link clears
                                                    ' it.
                                                    If RouteLinkLat <> "" And RouteLinkLong <> "" Then
                                                        LineText &= WebPolyLineInsert(RouteLinkLat, RouteLinkLong, CustRow.Latitude, CustRow.Longitude, LineColorHex.ToString)
                                                        ' After a linked customer, the link is dropped and
                                                        ' the DC point restored so the next customer starts
                                                        ' from the DC.
                                                        If mRouteSeq6(CurrentRow) <> 0 Then
                                                            RouteLinkLat = ""
                                                            RouteLinkLong = ""
                                                            TransLat = ""
                                                            TransLong = ""
                                                            DCLat = SaveDCLat
                                                            DCLong = SaveDCLong
                                                        End If
                                                    Else
                                                        ' With no link, the customer is joined straight from
                                                        ' the DC point in the DC's color.
                                                        LineText &= WebPolyLineInsert(DCLat, DCLong, CustRow.Latitude, CustRow.Longitude, LineColorHex.ToString)
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' This is the branch for later customers of the same DC.
                                        ' The MapKey and routing gates are the same, but the DC
                                        ' marker, sourcing and circles are not repeated.
                                        If Not MapKey = 2 And Not MapKey = 16 And Not MapKey = 21 And Not MapKey = 7 Then
                                            If OptRouting And (SelectedRoute = "" Or Not String.IsNullOrWhiteSpace(SelectedRoute) And cbxAllSites_Routing.Checked) Or Not OptRouting Then
                                                ' Each later customer takes the next marker number.
                                                CustCt += 1
                                                SiteDemand = 0
                                                If OptRouting Then
                                                    RouteSeq = 0
                                                Else
                                                    RouteSeq = -1
                                                End If
                                                ' With a blank product filter, every quantity is
                                                ' added, including zero and negative ones.
                                                If mCurrentDisplayProduct.Trim.Contains("A") And CDec(CustRow.Quantity1.Trim) > 0 Or mCurrentDisplayProduct.Trim = "" Then
                                                    SiteDemand += CDec(CustRow.Quantity1.Trim)
                                                End If
                                                If mCurrentDisplayProduct.Trim.Contains("B") And CDec(CustRow.Quantity2.Trim) > 0 Or mCurrentDisplayProduct.Trim = "" Then
                                                    SiteDemand += CDec(CustRow.Quantity2.Trim)
                                                End If
                                                If mCurrentDisplayProduct.Trim.Contains("C") And CDec(CustRow.Quantity3.Trim) > 0 Or mCurrentDisplayProduct.Trim = "" Then
                                                    SiteDemand += CDec(CustRow.Quantity3.Trim)
                                                End If
                                                If mCurrentDisplayProduct.Trim.Contains("D") And CDec(CustRow.Quantity4.Trim) > 0 Or mCurrentDisplayProduct.Trim = "" Then
                                                    SiteDemand += CDec(CustRow.Quantity4.Trim)
                                                End If
                                                If mCurrentDisplayProduct.Trim.Contains("E") And CDec(CustRow.Quantity5.Trim) > 0 Or mCurrentDisplayProduct.Trim = "" Then
                                                    SiteDemand += CDec(CustRow.Quantity5.Trim)
                                                End If
                                                CurrentMapPosition = CurrentRow
                                                ' As in the first-customer branch, the marker call
                                                ' gets the DC row's stored coordinates.
                                                ImageText &= WebRowImageInsert(CustRow.Latitude, CustRow.Longitude, DCRow.Latitude, DCRow.Longitude, SiteDemand, RouteSeq, CustCt)
                                                If RadQuantity.Checked Then
                                                    SiteDemand = CDbl(TotalRowDemand_MapLabel(CustRow.Quantity1, CustRow.Quantity2, CustRow.Quantity3, CustRow.Quantity4, CustRow.Quantity5, CustRow.Prdt1, CustRow.Prdt2, CustRow.Prdt3, CustRow.Prdt4, CustRow.Prdt5, CustRow.Trans1, CustRow.Trans2, CustRow.Trans3, CustRow.Trans4, CustRow.Trans5))
                                                ElseIf radSize.Checked Then
                                                    SiteDemand = CDbl(TotalRowDemand_MapLabel(CustRow.Quantity1, CustRow.Quantity2, CustRow.Quantity3, CustRow.Quantity4, CustRow.Quantity5, CustRow.Prdt1, CustRow.Prdt2, CustRow.Prdt3, CustRow.Prdt4, CustRow.Prdt5, CustRow.Trans1, CustRow.Trans2, CustRow.Trans3, CustRow.Trans4, CustRow.Trans5))
                                                ElseIf radCount.Checked Then
                                                    SiteDemand = CDbl(TotalRowDemand_MapLabel(CustRow.Quantity1, CustRow.Quantity2, CustRow.Quantity3, CustRow.Quantity4, CustRow.Quantity5, CustRow.Prdt1, CustRow.Prdt2, CustRow.Prdt3, CustRow.Prdt4, CustRow.Prdt5, CustRow.Trans1, CustRow.Trans2, CustRow.Trans3, CustRow.Trans4, CustRow.Trans5))
                                                End If
                                                ImageText &= WebInfoWindowInsert("Customer", CustCt, CustRow.SiteName, CustRow.City, CustRow.State, CustRow.ZipCode, CStr(SiteDemand), "")
                                                CustSheet = CustSheet & CustRow.SiteName.Trim & "," & CustRow.City.Trim & "," & CustRow.State.Trim & "," & CustRow.ZipCode.Trim & "," & CustRow._Region.Trim & "," & DCName & "," & ColorName & "," & CustRow.Latitude.Trim & "," & CustRow.Longitude.Trim & "," & Lookup_Arry(ReadSiteCategory(CustRow.SiteCategories, "SiteCategories")) & "," & CustRow.Quantity1.Trim & "," & CustRow.Quantity2.Trim & "," & CustRow.Quantity3.Trim & "," & CustRow.Quantity4.Trim & "," & CustRow.Quantity5.Trim & "," & vbCrLf
                                            End If
                                            RouteSeq = 0
                                            ' The DC's line color and name are set again for each
                                            ' later customer. A route color chosen for the
                                            ' previous customer therefore does not carry into this
                                            ' customer's lines.
                                            LineColorHex = "006400"
                                            If MapColor = 9 Then LineColorHex = "008080" : ColorName = "purple"
                                            If MapColor = 8 Then LineColorHex = "990000" : ColorName = "red"
                                            If MapColor = 7 Then LineColorHex = "660000" : ColorName = "blue"
                                            If MapColor = 6 Then LineColorHex = "800080" : ColorName = "yellow"
                                            If MapColor = 5 Then LineColorHex = "008000" : ColorName = "green"
                                            If MapColor = 4 Then LineColorHex = "660000" : ColorName = "orange"
                                            If MapColor = 3 Then LineColorHex = "333399" : ColorName = "blue"
                                            If MapColor = 2 Then LineColorHex = "008080" : ColorName = "purple"
                                            If MapColor = 1 Then LineColorHex = "990000" : ColorName = "red"
                                            If MapColor = 0 Then LineColorHex = "F4F815" : ColorName = "yellow"
                                            If Not MapsSourceOn And ConnectionsOn Or MapsSourceOn And cbxMapDisplay.GetItemChecked(5) Then
                                                If OptRouting Then
                                                    ' SiteDemand is cleared, so the label for a selected
                                                    ' route shows 0 unless a label option is checked.
                                                    SiteDemand = 0
                                                    ' This routing loop mirrors the first-customer
                                                    ' version. Where the two differ, the difference is
                                                    ' noted at that step.
                                                    For ProductNum = 1 To ProductCount
                                                        Found = 0
                                                        RouteSeqValue = 0
                                                        ReverseRoute = 0
                                                        RouteSeq = 0
                                                        SearchRow = 0
                                                        PrevLat = DCLat
                                                        PrevLong = DCLong
                                                        If ProductNum = 1 Then
                                                            RouteSeqValue = mRouteSeq1(CurrentRow)
                                                            RouteSeq = RouteSequence(CustRow.SiteName1)
                                                        ElseIf ProductNum = 2 Then
                                                            RouteSeqValue = mRouteSeq2(CurrentRow)
                                                            RouteSeq = RouteSequence(CustRow.SiteName2)
                                                        ElseIf ProductNum = 3 Then
                                                            RouteSeqValue = mRouteSeq3(CurrentRow)
                                                            RouteSeq = RouteSequence(CustRow.SiteName3)
                                                        ElseIf ProductNum = 4 Then
                                                            RouteSeqValue = mRouteSeq4(CurrentRow)
                                                            RouteSeq = RouteSequence(CustRow.SiteName4)
                                                        ElseIf ProductNum = 5 Then
                                                            RouteSeqValue = mRouteSeq5(CurrentRow)
                                                            RouteSeq = RouteSequence(CustRow.SiteName5)
                                                        End If
                                                        If RouteSeqValue < 0 Then
                                                            ReverseRoute = 1
                                                            RouteSeqValue = Math.Abs(RouteSeqValue)
                                                        End If
                                                        RouteName = ""
                                                        ' Solution 7 here only cuts the text from the last
                                                        ' dash on, so "Da3-07" becomes "Rte Da3".
                                                        If mCurrentSolution = 7 Then
                                                            If ProductNum = 1 Then RouteName = CustRow.SiteName1
                                                            If ProductNum = 2 Then RouteName = CustRow.SiteName2
                                                            If ProductNum = 3 Then RouteName = CustRow.SiteName3
                                                            If ProductNum = 4 Then RouteName = CustRow.SiteName4
                                                            If ProductNum = 5 Then RouteName = CustRow.SiteName5
                                                            If RouteName <> "" AndAlso RouteName.Contains("-") Then
                                                                DashPos = RouteName.LastIndexOf("-")
                                                                If RouteName.Length > DashPos Then
                                                                    RouteName = RouteName.Remove(DashPos)
                                                                End If
                                                            End If
                                                            RouteName = "Rte " & RouteName
                                                        ElseIf RouteSeqValue <> 0 Then
                                                            ' The label follows the same rule as in the
                                                            ' first-customer branch. RoutePrefix and SiteIndex
                                                            ' come from the DC matched for this block, and
                                                            ' (RouteSeqValue / 100000) - 10000 is the route
                                                            ' number.
                                                            RouteName = "Rte " & RoutePrefix & CStr(SiteIndex) & "-" & (CInt(RouteSeqValue / 100000) - 10000).ToString
                                                        End If
                                                        If SelectedRoute = "" Or Not String.IsNullOrWhiteSpace(SelectedRoute) And SelectedRoute = RouteName Then
                                                            ' With a route selected and "all sites" off, the
                                                            ' label value is computed first and passed to both
                                                            ' the marker and the info window. CustCt advances
                                                            ' for each matching product, so a customer on two
                                                            ' products of the route gets two numbers.
                                                            If Not String.IsNullOrWhiteSpace(SelectedRoute) And SelectedRoute = RouteName And Not cbxAllSites_Routing.Checked Then
                                                                CustCt += 1
                                                                If RadQuantity.Checked Then
                                                                    SiteDemand = CDbl(TotalRowDemand_MapLabel(CustRow.Quantity1, CustRow.Quantity2, CustRow.Quantity3, CustRow.Quantity4, CustRow.Quantity5, CustRow.Prdt1, CustRow.Prdt2, CustRow.Prdt3, CustRow.Prdt4, CustRow.Prdt5, CustRow.Trans1, CustRow.Trans2, CustRow.Trans3, CustRow.Trans4, CustRow.Trans5))
                                                                ElseIf radSize.Checked Then
                                                                    SiteDemand = CDbl(TotalRowDemand_MapLabel(CustRow.Quantity1, CustRow.Quantity2, CustRow.Quantity3, CustRow.Quantity4, CustRow.Quantity5, CustRow.Prdt1, CustRow.Prdt2, CustRow.Prdt3, CustRow.Prdt4, CustRow.Prdt5, CustRow.Trans1, CustRow.Trans2, CustRow.Trans3, CustRow.Trans4, CustRow.Trans5))
                                                                ElseIf radCount.Checked Then
                                                                    SiteDemand = CDbl(TotalRowDemand_MapLabel(CustRow.Quantity1, CustRow.Quantity2, CustRow.Quantity3, CustRow.Quantity4, CustRow.Quantity5, CustRow.Prdt1, CustRow.Prdt2, CustRow.Prdt3, CustRow.Prdt4, CustRow.Prdt5, CustRow.Trans1, CustRow.Trans2, CustRow.Trans3, CustRow.Trans4, CustRow.Trans5))
                                                                End If
                                                                CurrentMapPosition = CurrentRow
                                                                ImageText &= WebRowImageInsert(CustRow.Latitude, CustRow.Longitude, DCRow.Latitude, DCRow.Longitude, SiteDemand, RouteSeq + 1, CustCt)
                                                                ImageText &= WebInfoWindowInsert("Customer", CustCt, CustRow.SiteName, CustRow.City, CustRow.State, CustRow.ZipCode, CStr(SiteDemand), "")
                                                                CustSheet = CustSheet & CustRow.SiteName.Trim & "," & CustRow.City.Trim & "," & CustRow.State.Trim & "," & CustRow.ZipCode.Trim & "," & CustRow._Region.Trim & "," & DCName & "," & ColorName & "," & CustRow.Latitude.Trim & "," & CustRow.Longitude.Trim & "," & Lookup_Arry(ReadSiteCategory(CustRow.SiteCategories, "SiteCategories")) & "," & CustRow.Quantity1.Trim & "," & CustRow.Quantity2.Trim & "," & CustRow.Quantity3.Trim & "," & CustRow.Quantity4.Trim & "," & CustRow.Quantity5.Trim & "," & vbCrLf
                                                            End If
                                                            If RouteSeqValue > 1000000000 And Found = 0 Then
                                                                If RouteSeqValue - CInt(RouteSeqValue / 10000) * 10000 = 0 Then
                                                                    If mRndTrip Or Not mRndTrip And Not CustRow.NewSiteName2.ToLower.Contains("del") Then
                                                                        Found = 1
                                                                        PrevLat = DCLat
                                                                        PrevLong = DCLong
                                                                    End If
                                                                Else
                                                                    SearchRow = 0
                                                                    For Each RouteSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                                                        SearchRow += 1
                                                                        If RouteSeqValue - CInt(RouteSeqValue / 10000) * 10000 = SearchRow Then
                                                                            PrevLat = RouteSite.Latitude
                                                                            PrevLong = RouteSite.Longitude
                                                                            RouteName = RouteSite.SiteName
                                                                            Found = 1
                                                                            Exit For
                                                                        End If
                                                                    Next
                                                                End If
                                                            End If
                                                            If Found = 1 Then
                                                                TransRow = 0
                                                                For Each TransSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                                                    TransRow += 1
                                                                    If mRouteSeq6(SearchRow) <> 0 And TransRow = mRouteSeq6(SearchRow) Then
                                                                        TransCt += 1
                                                                        TransLat = TransSite.Latitude
                                                                        TransLong = TransSite.Longitude
                                                                        SourceText &= WebSourceTextInsert(TransLat, TransLong, 12, TransCt, "", "")
                                                                        SourceText &= WebInfoWindowInsert("SCLink", TransCt, TransSite.SiteName, TransSite.City, TransSite.State, TransSite.ZipCode, "", "")
                                                                        LineText &= WebPolyLineInsert(PrevLat, PrevLong, TransLat, TransLong, "000000")
                                                                        PrevLat = TransLat
                                                                        PrevLong = TransLong
                                                                        Exit For
                                                                    End If
                                                                Next
                                                            End If
                                                            If Found = 1 Then
                                                                If RouteSeqValue > 1000000000 Then
                                                                    RouteSeqValue = CInt(RouteSeqValue / 100000)
                                                                    LineColorHex = "006400"
                                                                    ' The color slot is MapColor plus the route code's
                                                                    ' last digit, wrapped into 0..9, as in the
                                                                    ' first-customer branch.
                                                                    If MapColor + (RouteSeqValue - Int(RouteSeqValue / 10) * 10) >= 10 Then
                                                                        LineColor = CInt(Int(RouteSeqValue / 10) * 10)
                                                                        LineColor = MapColor + (RouteSeqValue - LineColor - 10)
                                                                    Else
                                                                        LineColor = CInt(Int(RouteSeqValue / 10) * 10)
                                                                        LineColor = MapColor + (RouteSeqValue - LineColor)
                                                                    End If
                                                                    ' Slots 0, 4 and 6 map to different colors here than
                                                                    ' in the first-customer branch. The other slots
                                                                    ' match.
                                                                    If LineColor = 9 Then LineColorHex = "008080" : ColorName = "purple"
                                                                    If LineColor = 8 Then LineColorHex = "990000" : ColorName = "maroon"
                                                                    If LineColor = 7 Then LineColorHex = "3300CC" : ColorName = "blue"
                                                                    If LineColor = 6 Then LineColorHex = "FF0000" : ColorName = "red"
                                                                    If LineColor = 5 Then LineColorHex = "008000" : ColorName = "green"
                                                                    If LineColor = 4 Then LineColorHex = "990000" : ColorName = "maroon"
                                                                    If LineColor = 3 Then LineColorHex = "333399" : ColorName = "blue"
                                                                    If LineColor = 2 Then LineColorHex = "66FFFF" : ColorName = "teal"
                                                                    If LineColor = 1 Then LineColorHex = "FF0000" : ColorName = "red"
                                                                    If LineColor = 0 Then LineColorHex = "008000" : ColorName = "green"
                                                                End If
                                                                LineText &= WebPolyLineInsert(PrevLat, PrevLong, CustRow.Latitude, CustRow.Longitude, LineColorHex.ToString)
                                                                ' A reverse leg also gets a return line from the DC
                                                                ' in two cases. One is a round trip. The other is a
                                                                ' row whose NewSiteName2 contains "del" or
                                                                ' "transfer", or is "xd", "dx" or "xx".
                                                                If ReverseRoute = 1 And (mRndTrip Or (CustRow.NewSiteName2.ToLower.Contains("del") Or CustRow.NewSiteName2.ToLower.Contains("transfer") Or CustRow.NewSiteName2.ToLower.Trim = "xd" Or CustRow.NewSiteName2.ToLower.Trim = "dx" Or CustRow.NewSiteName2.ToLower.Trim = "xx")) Then
                                                                    LineText &= WebPolyLineInsert(DCLat, DCLong, CustRow.Latitude, CustRow.Longitude, LineColorHex.ToString)
                                                                    RouteName = CustRow.SiteName
                                                                End If
                                                            End If
                                                        End If
                                                    Next
                                                ElseIf Not RLSOn And ConnectionsOn Or RLSOn And ConnectionsOn And SelectedDC <> "not a match" Then
                                                    If mRouteSeq6(CurrentRow) <> 0 Then
                                                        SearchRow = 0
                                                        For Each RouteSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                                                            SearchRow += 1
                                                            If SearchRow = mRouteSeq6(CurrentRow) Then
                                                                TransCt += 1
                                                                RouteLinkLat = RouteSite.Latitude
                                                                RouteLinkLong = RouteSite.Longitude
                                                                TransLat = RouteSite.Latitude
                                                                TransLong = RouteSite.Longitude
                                                                SourceText &= WebSourceTextInsert(TransLat, TransLong, 12, TransCt, "", "")
                                                                SourceText &= WebInfoWindowInsert("SCLink", TransCt, RouteSite.SiteName, RouteSite.City, RouteSite.State, RouteSite.ZipCode, "", "")
                                                                LineText &= WebDashedLine(DCLat, DCLong, TransLat, TransLong, "000000")
                                                                Exit For
                                                            End If
                                                        Next
                                                    End If
                                                    ' Here the start is chosen by TransLat and
                                                    ' TransLong, not RouteLinkLat. They can still hold a
                                                    ' transit or hub point set earlier for this DC, not
                                                    ' only this customer's own link.
                                                    If TransLat <> "" And TransLong <> "" Then
                                                        LineText &= WebPolyLineInsert(TransLat, TransLong, CustRow.Latitude, CustRow.Longitude, LineColorHex.ToString)
                                                        If mRouteSeq6(CurrentRow) <> 0 Then
                                                            RouteLinkLat = ""
                                                            RouteLinkLong = ""
                                                            TransLat = ""
                                                            TransLong = ""
                                                            DCLat = SaveDCLat
                                                            DCLong = SaveDCLong
                                                        End If
                                                    Else
                                                        LineText &= WebPolyLineInsert(DCLat, DCLong, CustRow.Latitude, CustRow.Longitude, LineColorHex.ToString)
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' These MapKeys show no customers, so one assigned customer is
                                    ' enough to build the DC marker, and the scan stops there.
                                    If MapKey = 16 Or MapKey = 7 Or MapKey = 21 Then
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                        ' The DC's customer markers go into RowText under the current MapColor
                        ' image, or yellow.png while a route is selected. This DC's sheets are
                        ' then appended to MapSheet.
                        If SiteCt >= 1 Then
                            If SelectedRoute = "" Then
                                RowText = RowText & WebRowTextInsert(ColorSheet(MapColor)) & ImageText
                            Else
                                RowText = RowText & WebRowTextInsert(ColorSheet(2)) & ImageText
                            End If
                            ' This center's rows are appended in the order suppliers, transit
                            ' sites, DC rows, customers.
                            MapSheet = MapSheet & SupplierSheet & TransSheet & DCSheet & CustSheet
                            If radRndTrip.Checked Then
                                ' Round-trip maps repeat the DC as a depot row after its
                                ' customers.
                                MapSheet = MapSheet & DisplayName & " (depot)," & DisplayCity & "," & DisplayState & "," & DisplayZip & "," & DCRow._Region.Trim & "," & DCName & ",Black," & DCLat & "," & DCLong & "," & Lookup_Arry(ReadSiteCategory(DCRow.SiteCategories, "SiteCategories")) & "," & DCRow.Quantity1.Trim & "," & DCRow.Quantity2.Trim & "," & DCRow.Quantity3.Trim & "," & DCRow.Quantity4.Trim & "," & DCRow.Quantity5.Trim & vbCrLf
                            End If
                        End If
                    End If
                Next
                ' The location picked in the site list gets its own red marker.
                If SelectedLat <> "" And SelectedLong <> "" Then
                    SelectedImage = WebSelectedImageInsert(SelectedLat, SelectedLong, 9999, -9999, 1)
                    SelectedImage &= WebInfoWindowInsert("Selected", 1, "Site", "City", "State", "ZipCode", "", "")
                    ' SelectedText gets the red selection marker once, after all centers.
                    SelectedText = SelectedText & WebSelectedTextInsert("Selected_Red") & SelectedImage
                End If
            End If

            ' This is the data view: with no solution, every filtered site is drawn by type.
            If mCurrentSolution = 0 Then
                ' The data view draws every filtered site by type, and its counts start from zero
                ' here.
                ImageText = ""
                SourceText = ""
                LineText = ""
                MaxQuantity = 0
                TotalDemand = 0
                AveQuantity = 0
                SelectedCt = 0
                DemandFlag = 0
                SpaceCount = 0
                For Each SiteRow As Database1DataSet.SiteLocationRow In SiteTable.Rows
                    Category = ReadSiteCategory(SiteRow.SiteCategories, "SiteCategories")
                    ' Customer categories are above 17, except 24 to 27. MapKey 1 limits customers
                    ' to category 33.
                    If Category > 17 And Not Category = 24 And Not Category = 25 And Not Category = 26 And Not Category = 27 And (Not String.IsNullOrWhiteSpace(SiteRow.Latitude) And Not String.IsNullOrWhiteSpace(SiteRow.Longitude)) And Not MapKey = 2 And Not MapKey = 16 And Not MapKey = 21 And Not MapKey = 7 AndAlso (Not MapKey = 1 Or MapKey = 1 And Category = 33) Then
                        InBoundary = 0
                        SiteDemand = 0
                        DemandFlag = 0
                        If mradBoundaryOn Then
                            InBoundary = testBoundaryArea(0, SiteRow.Latitude, SiteRow.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)
                        End If
                        ' The region filter is the same as in the solution view, plus a boundary
                        ' test: with mradBoundaryOn, testBoundaryArea must return 1.
                        If (mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "" Or SiteRow._Region.Trim = "" Or SiteRow._Region.Trim = "*" Or SiteRow._Region.Trim.ToLower = "all" Or (mCurrentDisplayRegion.Contains("*") And SiteRow._Region.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or SiteRow._Region.Trim = mCurrentDisplayRegion.Trim Or mCurrentDisplayRegion.Trim.StartsWith("*") And SiteRow._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"c)))) And (mradBoundaryNone Or mradBoundaryOn And InBoundary = 1) AndAlso (mCurrentDisplayProduct.Trim.Contains("A") And CDec(SiteRow.Quantity1.Trim) > 0 Or mCurrentDisplayProduct.Trim.Contains("B") And CDec(SiteRow.Quantity2.Trim) > 0 Or mCurrentDisplayProduct.Trim.Contains("C") And CDec(SiteRow.Quantity3.Trim) > 0 Or mCurrentDisplayProduct.Trim.Contains("D") And CDec(SiteRow.Quantity4.Trim) > 0 Or mCurrentDisplayProduct.Trim.Contains("E") And CDec(SiteRow.Quantity5.Trim) > 0 Or mCurrentDisplayProduct.Trim = "") Then
                            ' Here a blank filter adds every quantity, even zero or negative ones,
                            ' while a named product needs a positive quantity.
                            If mCurrentDisplayProduct.Trim.Contains("A") And CDec(SiteRow.Quantity1.Trim) > 0 Or mCurrentDisplayProduct.Trim = "" Then
                                SiteDemand += CDec(SiteRow.Quantity1.Trim)
                                If DemandFlag = 0 Then
                                    CustomerCount += 1
                                    DemandFlag = 1
                                End If
                                ' SpaceCount is reused to count the product lines of selected
                                ' customers (33).
                                If Category = 33 Then
                                    SpaceCount += 1
                                End If
                            End If
                            If mCurrentDisplayProduct.Trim.Contains("B") And CDec(SiteRow.Quantity2.Trim) > 0 Or mCurrentDisplayProduct.Trim = "" Then
                                SiteDemand += CDec(SiteRow.Quantity2.Trim)
                                If DemandFlag = 0 Then
                                    CustomerCount += 1
                                    DemandFlag = 1
                                End If
                                If Category = 33 Then
                                    SpaceCount += 1
                                End If
                            End If
                            If mCurrentDisplayProduct.Trim.Contains("C") And CDec(SiteRow.Quantity3.Trim) > 0 Or mCurrentDisplayProduct.Trim = "" Then
                                SiteDemand += CDec(SiteRow.Quantity3.Trim)
                                If DemandFlag = 0 Then
                                    CustomerCount += 1
                                    DemandFlag = 1
                                End If
                                If Category = 33 Then
                                    SpaceCount += 1
                                End If
                            End If
                            If mCurrentDisplayProduct.Trim.Contains("D") And CDec(SiteRow.Quantity4.Trim) > 0 Or mCurrentDisplayProduct.Trim = "" Then
                                SiteDemand += CDec(SiteRow.Quantity4.Trim)
                                If DemandFlag = 0 Then
                                    CustomerCount += 1
                                    DemandFlag = 1
                                End If
                                If Category = 33 Then
                                    SpaceCount += 1
                                End If
                            End If
                            If mCurrentDisplayProduct.Trim.Contains("E") And CDec(SiteRow.Quantity5.Trim) > 0 Or mCurrentDisplayProduct.Trim = "" Then
                                SiteDemand += CDec(SiteRow.Quantity5.Trim)
                                If DemandFlag = 0 Then
                                    CustomerCount += 1
                                    DemandFlag = 1
                                End If
                                If Category = 33 Then
                                    SpaceCount += 1
                                End If
                            End If
                            If SiteDemand > MaxQuantity Then
                                MaxQuantity = SiteDemand
                            End If
                            TotalDemand += SiteDemand
                        End If
                    End If
                Next
                ' The data view sets no AveCost. Only the average demand per customer is computed.
                If CustomerCount > 0 Then
                    AveQuantity = TotalDemand / CustomerCount
                Else
                    AveQuantity = 0
                End If
                ' Any selected customer with shown demand switches the whole model to
                ' selected-only mode.
                If SpaceCount > 0 Then
                    mModelOnlySelectedSites = True
                    ' The flag is stored before ModelSelectedSitesOnly is called. It also changes
                    ' which customers the drawing passes below accept.
                    ModelSelectedSitesOnly()
                End If

                ' The source pass draws the data view's suppliers and transit categories, each
                ' with its own counter.
                For Each SrcSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                    SourceCategory = ReadSiteCategory(SrcSite.SiteCategories, "SiteCategories")
                    ' Sources here are suppliers (2, 3) and categories 6 to 15. MapKey 16, 21, 32
                    ' and 48 hide them.
                    If (SourceCategory > 1 And SourceCategory <= 3 Or SourceCategory > 5 And SourceCategory <= 15) And (Not String.IsNullOrWhiteSpace(SrcSite.Latitude) And Not String.IsNullOrWhiteSpace(SrcSite.Longitude)) And Not MapKey = 16 And Not MapKey = 32 And Not MapKey = 48 And Not MapKey = 21 Then
                        InBoundary = 0
                        If mradBoundaryOn Then
                            InBoundary = testBoundaryArea(0, SrcSite.Latitude, SrcSite.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)
                        End If
                        ' MapKey 0 shows all of these sources. MapKey 2 and 7 show only suppliers
                        ' (2, 3). MapKey 1 shows only category 3.
                        If (MapKey = 0 Or (MapKey = 2 Or MapKey = 7) And (SourceCategory = 2 Or SourceCategory = 3) Or MapKey = 1 And (SourceCategory = 3 Or SourceCategory = 4 Or SourceCategory = 5)) AndAlso (mradBoundaryNone Or mradBoundaryOn And InBoundary = 1) AndAlso (mCurrentDisplayProduct.Trim = "" Or CDec(SrcSite.Quantity1.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("A") Or CDec(SrcSite.Quantity2.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("B") Or CDec(SrcSite.Quantity3.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("C") Or CDec(SrcSite.Quantity4.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("D") Or CDec(SrcSite.Quantity5.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("E")) Then
                            If SourceCategory = 2 Or SourceCategory = 3 Then
                                ' Suppliers (2, 3) are numbered with SupplierCt and the other
                                ' categories with TransCt, so the two kinds never share a
                                ' numbering.
                                SupplierCt += 1
                                SourceText &= WebSourceTextInsert(SrcSite.Latitude.Trim, SrcSite.Longitude.Trim, SourceCategory, SupplierCt, SrcSite.Country, SrcSite.Address)
                                SourceText &= WebInfoWindowInsert("Supplier", SupplierCt, SrcSite.SiteName, SrcSite.City, SrcSite.State, SrcSite.ZipCode, "", "")
                            Else
                                TransCt += 1
                                ' Sites whose NewSiteName is "Transit" get code 12. Air sites in
                                ' categories 8 and 9 get code 18.
                                If SrcSite.NewSiteName = "Transit" Then
                                    SourceText &= WebSourceTextInsert(SrcSite.Latitude.Trim, SrcSite.Longitude.Trim, 12, TransCt, SrcSite.Country, SrcSite.Address)
                                    SourceText &= WebInfoWindowInsert("SCLink", TransCt, SrcSite.SiteName, SrcSite.City, SrcSite.State, SrcSite.ZipCode, "", "")
                                Else
                                    ' Here only the name decides air sites; Notes is not
                                    ' consulted.
                                    If (SourceCategory = 8 Or SourceCategory = 9) And SrcSite.SiteName.ToLower.Contains("air") Then
                                        SourceText &= WebSourceTextInsert(SrcSite.Latitude.Trim, SrcSite.Longitude.Trim, 18, TransCt, SrcSite.Country, SrcSite.Address)
                                    Else
                                        SourceText &= WebSourceTextInsert(SrcSite.Latitude.Trim, SrcSite.Longitude.Trim, SourceCategory, TransCt, SrcSite.Country, SrcSite.Address)
                                    End If
                                    SourceText &= WebInfoWindowInsert("SCLink", TransCt, SrcSite.SiteName, SrcSite.City, SrcSite.State, SrcSite.ZipCode, "", "")
                                End If
                            End If
                            ' Every row from this pass, supplier or transit, is written with
                            ' Display_Type "Supplier".
                            SupplierSheet = SupplierSheet & SrcSite.SiteName.Trim & "," & SrcSite.City.Trim & "," & SrcSite.State.Trim & "," & SrcSite.ZipCode.Trim & "," & SrcSite._Region.Trim & ",Supplier," & ColorName & "," & SrcSite.Latitude.Trim & "," & SrcSite.Longitude.Trim & "," & Lookup_Arry(ReadSiteCategory(SrcSite.SiteCategories, "SiteCategories")) & "," & SrcSite.Quantity1.Trim & "," & SrcSite.Quantity2.Trim & "," & SrcSite.Quantity3.Trim & "," & SrcSite.Quantity4.Trim & "," & SrcSite.Quantity5.Trim & vbCrLf
                        End If
                    End If
                Next

                ' The first DC pass adds DC markers to ImageText, or to SelectedDCText for
                ' category 17 under the premium settings.
                For Each DCSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                    SiteCategory = ReadSiteCategory(DCSite.SiteCategories, "SiteCategories")
                    ' DCs (16, 17) are shown here. MapKey 2, 7, 21 and 32 hide them, and MapKey 1
                    ' shows only category 17.
                    If (SiteCategory = 16 Or SiteCategory = 17) And Not MapKey = 2 And Not MapKey = 32 And Not MapKey = 21 And Not MapKey = 7 And (Not String.IsNullOrWhiteSpace(DCSite.Latitude) And Not String.IsNullOrWhiteSpace(DCSite.Longitude)) AndAlso (Not MapKey = 1 Or MapKey = 1 And SiteCategory = 17) Then
                        InBoundary = 0
                        If mradBoundaryOn Then
                            InBoundary = testBoundaryArea(0, DCSite.Latitude, DCSite.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)
                        End If
                        ' The DC region test also accepts a DC region ending in "*" (other than
                        ' "*" alone) whose text before the "*" starts the display region. Example:
                        ' DC region "NE*" passes for display region "NE-2".
                        If (mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "" Or DCSite._Region.Trim = "" Or DCSite._Region.Trim = "*" Or DCSite._Region.Trim.ToLower = "all" Or (mCurrentDisplayRegion.Contains("*") And DCSite._Region.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or DCSite._Region.Trim = mCurrentDisplayRegion.Trim Or DCSite._Region.Contains("*") And DCSite._Region.Trim <> "*" And mCurrentDisplayRegion.TrimEnd("*"c).StartsWith(DCSite._Region.TrimEnd("*"c)) Or mCurrentDisplayRegion.Trim.StartsWith("*") And DCSite._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"c)))) And (mradBoundaryNone Or mradBoundaryOn And InBoundary = 1) AndAlso (mCurrentDisplayProduct.Trim = "" Or CDec(DCSite.Quantity1.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("A") Or CDec(DCSite.Quantity2.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("B") Or CDec(DCSite.Quantity3.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("C") Or CDec(DCSite.Quantity4.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("D") Or CDec(DCSite.Quantity5.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("E")) Then
                            DCCt += 1
                            ' DCCt advances before the item 7 filter, so a filtered-out DC still
                            ' uses up a number.
                            If SiteCategory = 17 And cbxMapDisplay.GetItemChecked(7) Or Not cbxMapDisplay.GetItemChecked(7) Then
                                ImageText &= WebOptImageInsert(DCSite.Latitude, DCSite.Longitude, DCCt)
                                ImageText &= WebInfoWindowInsert("DC", DCCt, DCSite.SiteName, DCSite.City, DCSite.State, DCSite.ZipCode, DCSite.Address, "")
                                ' Under mPremiumVersion or mLannoTro 1 or 9, category 17 DCs go
                                ' into SelectedDCText and are drawn with green.png.
                                If SiteCategory = 17 And (mPremiumVersion Or mLannoTro = 1 Or mLannoTro = 9) Then
                                    SelectedDCText &= WebOptImageInsert(DCSite.Latitude, DCSite.Longitude, DCCt)
                                    SelectedDCText &= WebInfoWindowInsert("DC", DCCt, DCSite.SiteName, DCSite.City, DCSite.State, DCSite.ZipCode, DCSite.Address, "")
                                Else
                                    ImageText &= WebOptImageInsert(DCSite.Latitude, DCSite.Longitude, DCCt)
                                    ImageText &= WebInfoWindowInsert("DC", DCCt, DCSite.SiteName, DCSite.City, DCSite.State, DCSite.ZipCode, DCSite.Address, "")
                                End If
                                If cbxMapDisplay.GetItemChecked(3) Then
                                    RadiusProduct = 0
                                    MapEntryName = DCSite.SiteName
                                    Validate_Map_Entry(MapEntryName)
                                    If mPremiumVersion Or mLannoTro = 2 Or mLannoTro = 9 Then
                                        RadiusofService(DCSite.SiteName1, SrvRadius, SrvHours)
                                        ' Here the per-product test is only that SiteNameN is set
                                        ' and is not "0". The radius check decides only whether a
                                        ' circle is drawn.
                                        If DCSite.SiteName1 <> "" And DCSite.SiteName1 <> "0" And (mCurrentDisplayProduct.Trim = "" Or CDec(DCSite.Quantity1.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("A")) Then
                                            If SrvRadius > 0 And Not SrvRadius = 9999999 And cbxMapDisplay.GetItemChecked(3) Then
                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                            End If
                                            RadiusProduct = 1
                                            DemandFlag = 1
                                        End If
                                        RadiusofService(DCSite.SiteName2, SrvRadius, SrvHours)
                                        If DCSite.SiteName2 <> "" And DCSite.SiteName2 <> "0" And (mCurrentDisplayProduct.Trim = "" Or CDec(DCSite.Quantity2.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("B")) Then
                                            If SrvRadius > 0 And Not SrvRadius = 9999999 And cbxMapDisplay.GetItemChecked(3) Then
                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                            End If
                                            RadiusProduct = 2
                                            DemandFlag = 1
                                        End If
                                        RadiusofService(DCSite.SiteName3, SrvRadius, SrvHours)
                                        If DCSite.SiteName3 <> "" And DCSite.SiteName3 <> "0" And (mCurrentDisplayProduct.Trim = "" Or CDec(DCSite.Quantity3.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("C")) Then
                                            If SrvRadius > 0 And Not SrvRadius = 9999999 And cbxMapDisplay.GetItemChecked(3) Then
                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                            End If
                                            RadiusProduct = 3
                                            DemandFlag = 1
                                        End If
                                        RadiusofService(DCSite.SiteName4, SrvRadius, SrvHours)
                                        If DCSite.SiteName4 <> "" And DCSite.SiteName4 <> "0" And (mCurrentDisplayProduct.Trim = "" Or CDec(DCSite.Quantity4.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("D")) Then
                                            If SrvRadius > 0 And Not SrvRadius = 9999999 And cbxMapDisplay.GetItemChecked(3) Then
                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                            End If
                                            RadiusProduct = 4
                                            DemandFlag = 1
                                        End If
                                        RadiusofService(DCSite.SiteName5, SrvRadius, SrvHours)
                                        If DCSite.SiteName5 <> "" And DCSite.SiteName5 <> "0" And (mCurrentDisplayProduct.Trim = "" Or CDec(DCSite.Quantity5.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("E")) Then
                                            If SrvRadius > 0 And Not SrvRadius = 9999999 And cbxMapDisplay.GetItemChecked(3) Then
                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                            End If
                                            RadiusProduct = 5
                                            DemandFlag = 1
                                        End If
                                    End If
                                    If mSrvMiles > 0 And mSrvMiles <> 9999999 And RadiusProduct = 0 And cbxMapDisplay.GetItemChecked(3) Then
                                        CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(mSrvMiles))
                                    End If
                                End If
                                ' Only DCs that passed the item 7 filter add a "DC" row to
                                ' DCSheet.
                                DCSheet = DCSheet & DCSite.SiteName.Trim & "," & DCSite.City.Trim & "," & DCSite.State.Trim & "," & DCSite.ZipCode.Trim & "," & DCSite._Region.Trim & ",DC," & ColorName & "," & DCSite.Latitude.Trim & "," & DCSite.Longitude.Trim & "," & Lookup_Arry(ReadSiteCategory(DCSite.SiteCategories, "SiteCategories")) & "," & DCSite.Quantity1.Trim & "," & DCSite.Quantity2.Trim & "," & DCSite.Quantity3.Trim & "," & DCSite.Quantity4.Trim & "," & DCSite.Quantity5.Trim & vbCrLf
                            End If
                        End If
                    End If
                Next

                ' This pass covers three groups. Cross docks (4, 5) are included unless MapKey is
                ' 2, 16 or 32. Categories 6 to 15 are included for MapKey 7 and 21. MapKey 1 adds
                ' the odd categories 7 to 15.
                For Each TransSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                    SourceCategory = ReadSiteCategory(TransSite.SiteCategories, "SiteCategories")
                    If ((SourceCategory = 4 Or SourceCategory = 5) And Not MapKey = 2 And Not MapKey = 32 And Not MapKey = 16 Or (MapKey = 7 Or MapKey = 21) And (SourceCategory = 6 Or SourceCategory = 7 Or SourceCategory = 8 Or SourceCategory = 9 Or SourceCategory = 10 Or SourceCategory = 11 Or SourceCategory = 12 Or SourceCategory = 13 Or SourceCategory = 14 Or SourceCategory = 15) Or MapKey = 1 And (SourceCategory = 7 Or SourceCategory = 9 Or SourceCategory = 11 Or SourceCategory = 13 Or SourceCategory = 15)) And (Not String.IsNullOrWhiteSpace(TransSite.Latitude) And Not String.IsNullOrWhiteSpace(TransSite.Longitude)) Then
                        InBoundary = 0
                        If mradBoundaryOn Then
                            InBoundary = testBoundaryArea(0, TransSite.Latitude, TransSite.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)
                        End If
                        ' MapKey 1 keeps only categories 3, 4, 5, 9, 10, 11, 14 and 15 from these.
                        If (Not MapKey = 1 Or MapKey = 1 And (SourceCategory = 3 Or SourceCategory = 4 Or SourceCategory = 5 Or SourceCategory = 9 Or SourceCategory = 10 Or SourceCategory = 11 Or SourceCategory = 14 Or SourceCategory = 15)) AndAlso ((mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "" Or TransSite._Region.Trim = "" Or TransSite._Region.Trim = "*" Or TransSite._Region.Trim.ToLower = "all" Or (mCurrentDisplayRegion.Contains("*") And TransSite._Region.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or TransSite._Region.Trim = mCurrentDisplayRegion.Trim Or mCurrentDisplayRegion.Trim.StartsWith("*") And TransSite._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"c)))) And (mradBoundaryNone Or mradBoundaryOn And InBoundary = 1)) AndAlso (mCurrentDisplayProduct.Trim = "" Or CDec(TransSite.Quantity1.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("A") Or CDec(TransSite.Quantity2.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("B") Or CDec(TransSite.Quantity3.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("C") Or CDec(TransSite.Quantity4.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("D") Or CDec(TransSite.Quantity5.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("E")) Then
                            If SourceCategory = 2 Or SourceCategory = 3 Then
                                SupplierCt += 1
                                SourceText &= WebSourceTextInsert(TransSite.Latitude.Trim, TransSite.Longitude.Trim, SourceCategory, SupplierCt, TransSite.Country, TransSite.Address)
                                SourceText &= WebInfoWindowInsert("Supplier", SupplierCt, TransSite.SiteName, TransSite.City, TransSite.State, TransSite.ZipCode, "", "")
                            Else
                                TransCt += 1
                                ' A NewSiteName of exactly "Transit" gives code 12, whatever the
                                ' category.
                                If TransSite.NewSiteName = "Transit" Then
                                    SourceText &= WebSourceTextInsert(TransSite.Latitude.Trim, TransSite.Longitude.Trim, 12, TransCt, TransSite.Country, TransSite.Address)
                                    SourceText &= WebInfoWindowInsert("SCLink", TransCt, TransSite.SiteName, TransSite.City, TransSite.State, TransSite.ZipCode, "", "")
                                Else
                                    ' Here air rows are recognised by name or by Notes "2", as in
                                    ' the transit hops of the solution view.
                                    If (SourceCategory = 8 Or SourceCategory = 9) And (TransSite.SiteName.ToLower.Contains("air") Or TransSite.Notes = "2") Then
                                        SourceText &= WebSourceTextInsert(TransSite.Latitude.Trim, TransSite.Longitude.Trim, 18, TransCt, TransSite.Country, TransSite.Address)
                                    Else
                                        SourceText &= WebSourceTextInsert(TransSite.Latitude.Trim, TransSite.Longitude.Trim, SourceCategory, TransCt, TransSite.Country, TransSite.Address)
                                    End If
                                    SourceText &= WebInfoWindowInsert("SCLink", TransCt, TransSite.SiteName, TransSite.City, TransSite.State, TransSite.ZipCode, "", "")
                                End If
                            End If
                            ' These rows go into SupplierSheet labelled "Transit", so the
                            ' data-view list has no separate transit section.
                            SupplierSheet = SupplierSheet & TransSite.SiteName.Trim & "," & TransSite.City.Trim & "," & TransSite.State.Trim & "," & TransSite.ZipCode.Trim & "," & TransSite._Region.Trim & ",Transit," & ColorName & "," & TransSite.Latitude.Trim & "," & TransSite.Longitude.Trim & "," & Lookup_Arry(ReadSiteCategory(TransSite.SiteCategories, "SiteCategories")) & "," & TransSite.Quantity1.Trim & "," & TransSite.Quantity2.Trim & "," & TransSite.Quantity3.Trim & "," & TransSite.Quantity4.Trim & "," & TransSite.Quantity5.Trim & vbCrLf
                        End If
                    End If
                Next

                ' This second DC pass runs for MapKey values other than 0, 2, 7, 16 and 32. So
                ' MapKey 21, which the first pass hides, shows DCs here.
                For Each DCSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                    SiteCategory = ReadSiteCategory(DCSite.SiteCategories, "SiteCategories")
                    If (SiteCategory = 16 Or SiteCategory = 17) And MapKey <> 0 And Not MapKey = 2 And Not MapKey = 32 And Not MapKey = 16 And Not MapKey = 7 And (Not String.IsNullOrWhiteSpace(DCSite.Latitude) And Not String.IsNullOrWhiteSpace(DCSite.Longitude)) AndAlso (Not MapKey = 1 Or MapKey = 1 And SiteCategory = 17) Then
                        InBoundary = 0
                        If mradBoundaryOn Then
                            InBoundary = testBoundaryArea(0, DCSite.Latitude, DCSite.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)
                        End If
                        If (mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "" Or DCSite._Region.Trim = "" Or DCSite._Region.Trim = "*" Or DCSite._Region.Trim.ToLower = "all" Or (mCurrentDisplayRegion.Contains("*") And DCSite._Region.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or DCSite._Region.Trim = mCurrentDisplayRegion.Trim Or DCSite._Region.Contains("*") And DCSite._Region.Trim <> "*" And mCurrentDisplayRegion.TrimEnd("*"c).StartsWith(DCSite._Region.TrimEnd("*"c)) Or mCurrentDisplayRegion.Trim.StartsWith("*") And DCSite._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"c)))) And (mradBoundaryNone Or mradBoundaryOn And InBoundary = 1) AndAlso (mCurrentDisplayProduct.Trim = "" Or CDec(DCSite.Quantity1.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("A") Or CDec(DCSite.Quantity2.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("B") Or CDec(DCSite.Quantity3.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("C") Or CDec(DCSite.Quantity4.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("D") Or CDec(DCSite.Quantity5.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("E")) Then
                            DCCt += 1
                            If SiteCategory = 17 And cbxMapDisplay.GetItemChecked(7) Or Not cbxMapDisplay.GetItemChecked(7) Then
                                ' As in the first pass, category 17 under the premium settings
                                ' goes to SelectedDCText.
                                If SiteCategory = 17 And (mPremiumVersion Or mLannoTro = 1 Or mLannoTro = 9) Then
                                    SelectedDCText &= WebOptImageInsert(DCSite.Latitude, DCSite.Longitude, DCCt)
                                    SelectedDCText &= WebInfoWindowInsert("DC", DCCt, DCSite.SiteName, DCSite.City, DCSite.State, DCSite.ZipCode, DCSite.Address, "")
                                Else
                                    ImageText &= WebOptImageInsert(DCSite.Latitude, DCSite.Longitude, DCCt)
                                    ImageText &= WebInfoWindowInsert("DC", DCCt, DCSite.SiteName, DCSite.City, DCSite.State, DCSite.ZipCode, DCSite.Address, "")
                                End If
                                If cbxMapDisplay.GetItemChecked(3) Then
                                    RadiusProduct = 0
                                    MapEntryName = DCSite.SiteName
                                    Validate_Map_Entry(MapEntryName)
                                    If mPremiumVersion Or mLannoTro = 2 Or mLannoTro = 9 Then
                                        RadiusofService(DCSite.SiteName1, SrvRadius, SrvHours)
                                        If DCSite.SiteName1 <> "" And DCSite.SiteName1 <> "0" And (mCurrentDisplayProduct.Trim = "" Or CDec(DCSite.Quantity1.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("A")) Then
                                            If SrvRadius > 0 And Not SrvRadius = 9999999 And cbxMapDisplay.GetItemChecked(3) Then
                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                            End If
                                            RadiusProduct = 1
                                            DemandFlag = 1
                                        End If
                                        RadiusofService(DCSite.SiteName2, SrvRadius, SrvHours)
                                        If DCSite.SiteName2 <> "" And DCSite.SiteName2 <> "0" And (mCurrentDisplayProduct.Trim = "" Or CDec(DCSite.Quantity2.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("B")) Then
                                            If SrvRadius > 0 And Not SrvRadius = 9999999 And cbxMapDisplay.GetItemChecked(3) Then
                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                            End If
                                            RadiusProduct = 2
                                            DemandFlag = 1
                                        End If
                                        RadiusofService(DCSite.SiteName3, SrvRadius, SrvHours)
                                        If DCSite.SiteName3 <> "" And DCSite.SiteName3 <> "0" And (mCurrentDisplayProduct.Trim = "" Or CDec(DCSite.Quantity3.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("C")) Then
                                            If SrvRadius > 0 And Not SrvRadius = 9999999 And cbxMapDisplay.GetItemChecked(3) Then
                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                            End If
                                            RadiusProduct = 3
                                            DemandFlag = 1
                                        End If
                                        RadiusofService(DCSite.SiteName4, SrvRadius, SrvHours)
                                        If DCSite.SiteName4 <> "" And DCSite.SiteName4 <> "0" And (mCurrentDisplayProduct.Trim = "" Or CDec(DCSite.Quantity4.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("D")) Then
                                            If SrvRadius > 0 And Not SrvRadius = 9999999 And cbxMapDisplay.GetItemChecked(3) Then
                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                            End If
                                            RadiusProduct = 4
                                            DemandFlag = 1
                                        End If
                                        RadiusofService(DCSite.SiteName5, SrvRadius, SrvHours)
                                        If DCSite.SiteName5 <> "" And DCSite.SiteName5 <> "0" And (mCurrentDisplayProduct.Trim = "" Or CDec(DCSite.Quantity5.Trim) > 0 And mCurrentDisplayProduct.Trim.Contains("E")) Then
                                            If SrvRadius > 0 And Not SrvRadius = 9999999 And cbxMapDisplay.GetItemChecked(3) Then
                                                CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(SrvRadius))
                                            End If
                                            RadiusProduct = 5
                                            DemandFlag = 1
                                        End If
                                    End If
                                    If mSrvMiles > 0 And mSrvMiles <> 9999999 And RadiusProduct = 0 And cbxMapDisplay.GetItemChecked(3) Then
                                        CircleText &= WebCircleCitiesInsert(MapEntryName, DCLat, DCLong, CStr(mSrvMiles))
                                    End If
                                End If
                                DCSheet = DCSheet & DCSite.SiteName.Trim & "," & DCSite.City.Trim & "," & DCSite.State.Trim & "," & DCSite.ZipCode.Trim & "," & DCSite._Region.Trim & ",DC," & ColorName & "," & DCSite.Latitude.Trim & "," & DCSite.Longitude.Trim & "," & Lookup_Arry(ReadSiteCategory(DCSite.SiteCategories, "SiteCategories")) & "," & DCSite.Quantity1.Trim & "," & DCSite.Quantity2.Trim & "," & DCSite.Quantity3.Trim & "," & DCSite.Quantity4.Trim & "," & DCSite.Quantity5.Trim & vbCrLf
                            End If
                        End If
                    End If
                Next
                ' All DC markers in the data view share blue.png.
                OptText = OptText & WebOptTextInsert(ColorSheet(3), SiteCategory) & ImageText
                ' The category 17 DCs gathered in SelectedDCText are drawn with green.png under
                ' category 17.
                If (mPremiumVersion Or mLannoTro = 1 Or mLannoTro = 9) And SelectedDCText <> "" Then
                    OptText = OptText & WebOptTextInsert(ColorSheet(5), 17) & SelectedDCText
                End If
                ' Customers are drawn in up to five passes by ProductCategory, each pass with its
                ' own marker color. Pass 1 takes categories 0, 8 and 1, and pass n takes category
                ' n. Rows whose NewSiteName2 is "Pickup" are also drawn in pass 2, and "Backhaul"
                ' rows in pass 3.
                SelectedCt = 0
                ' Ptr counts the customer passes from 1 to 5, and the loop condition ends it after
                ' pass 5.
                Ptr = 1
                Do
                    ' ImageText is cleared for each pass, so each pass's markers are flushed under
                    ' that pass's own image.
                    ImageText = ""
                    ' Found becomes nonzero in three cases: a row has a higher ProdCategory (other
                    ' than 8), a Pickup row is seen in pass 1, or a Backhaul row is seen in pass
                    ' 2. Passes stop after the first one that sets nothing, and after pass 5.
                    Found = 0
                    For Each CustSite As Database1DataSet.SiteLocationRow In SiteTable.Rows
                        Category = ReadSiteCategory(CustSite.SiteCategories, "SiteCategories")
                        If Category > 17 And Not Category = 24 And Not Category = 25 And Not Category = 26 And Not Category = 27 And (Not String.IsNullOrWhiteSpace(CustSite.Latitude) And Not String.IsNullOrWhiteSpace(CustSite.Longitude)) And Not MapKey = 2 And Not MapKey = 16 And Not MapKey = 21 And Not MapKey = 7 Then
                            ' Which customers are drawn:
                            If mModelOnlySelectedSites And Category = 33 And cbxDisplayObjects.GetItemChecked(6) Or (Category = 32 Or Category = 33) And (cbxDisplayObjects.GetItemChecked(0) Or cbxDisplayObjects.GetItemChecked(3)) Or MapKey = 1 And Category = 33 Or Not mModelOnlySelectedSites And (Not MapKey = 1 Or MapKey = 1 And Category = 33) Then
                                InBoundary = 0
                                If Category = 33 Then
                                    ' SelectedCt counts the category 33 rows that reach this
                                    ' point. It counts them once per pass, before the region,
                                    ' boundary and product filters.
                                    SelectedCt += 1
                                End If
                                If mradBoundaryOn Then
                                    InBoundary = testBoundaryArea(0, CustSite.Latitude, CustSite.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)
                                End If
                                If (mCurrentDisplayRegion.Contains("*") And CustSite._Region.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or CustSite._Region.Trim = mCurrentDisplayRegion.Trim Or mCurrentDisplayRegion.Trim.StartsWith("*") And CustSite._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"c)) Or mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "" Or CustSite._Region.Trim = "" Or CustSite._Region.Trim = "*" Or CustSite._Region.Trim.ToLower = "all" Or (CustSite.NewSiteName1.Trim <> "" And CustSite.NewSiteName1.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or CustSite.NewSiteName2.Trim <> "" And CustSite.NewSiteName2.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or CustSite.NewSiteName3.Trim <> "" And CustSite.NewSiteName3.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or CustSite.NewSiteName4.Trim <> "" And CustSite.NewSiteName4.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or CustSite.NewSiteName5.Trim <> "" And CustSite.NewSiteName5.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or mCurrentDisplayRegion.Trim = "All" Or CustSite._Region.Trim = "*" Or CustSite._Region.Trim.ToLower = "all") Or mCurrentDisplayRegion.Trim.StartsWith(CustSite._Region.Trim.TrimEnd("*"c)) And CustSite._Region.Contains("*")) AndAlso (mradBoundaryNone Or mradBoundaryOn And InBoundary = 1) AndAlso (mCurrentDisplayProduct.Trim.Contains("A") And CDec(CustSite.Quantity1.Trim) > 0 Or mCurrentDisplayProduct.Trim.Contains("B") And CDec(CustSite.Quantity2.Trim) > 0 Or mCurrentDisplayProduct.Trim.Contains("C") And CDec(CustSite.Quantity3.Trim) > 0 Or mCurrentDisplayProduct.Trim.Contains("D") And CDec(CustSite.Quantity4.Trim) > 0 Or mCurrentDisplayProduct.Trim.Contains("E") And CDec(CustSite.Quantity5.Trim) > 0 Or mCurrentDisplayProduct.Trim = "") Then
                                    ' ProdCategory is read from the same SiteCategories field,
                                    ' under the "ProductCategory" key.
                                    ProdCategory = ReadSiteCategory(CustSite.SiteCategories, "ProductCategory")
                                    If ProdCategory > Ptr And Not ProdCategory = 8 Then
                                        Found = 1
                                    ElseIf CustSite.NewSiteName2 = "Pickup" And Ptr = 1 Then
                                        Found = 2
                                    ElseIf CustSite.NewSiteName2 = "Backhaul" And Ptr = 2 Then
                                        Found = 3
                                    End If
                                    ' Example with customers of product categories 0 and 3. Pass 1
                                    ' draws the first and sets Found because 3 > 1. Pass 2 draws
                                    ' nothing and sets Found again. Pass 3 draws the second, finds
                                    ' nothing higher, and the loop stops. A ProdCategory of 6, 7,
                                    ' or 9 and up keeps the passes going to the fifth but is never
                                    ' drawn.
                                    If (ProdCategory = 0 Or ProdCategory = 8) And Ptr = 1 Or ProdCategory = Ptr Or CustSite.NewSiteName2 = "Pickup" And Ptr = 2 Or CustSite.NewSiteName2 = "Backhaul" And Ptr = 3 Then
                                        CustCt += 1
                                        If RadQuantity.Checked Then
                                            SiteDemand = CDbl(TotalRowDemand_MapLabel(CustSite.Quantity1, CustSite.Quantity2, CustSite.Quantity3, CustSite.Quantity4, CustSite.Quantity5, CustSite.Prdt1, CustSite.Prdt2, CustSite.Prdt3, CustSite.Prdt4, CustSite.Prdt5, CustSite.Trans1, CustSite.Trans2, CustSite.Trans3, CustSite.Trans4, CustSite.Trans5))
                                        ElseIf radSize.Checked Then
                                            SiteDemand = CDbl(TotalRowDemand_MapLabel(CustSite.Quantity1, CustSite.Quantity2, CustSite.Quantity3, CustSite.Quantity4, CustSite.Quantity5, CustSite.Prdt1, CustSite.Prdt2, CustSite.Prdt3, CustSite.Prdt4, CustSite.Prdt5, CustSite.Trans1, CustSite.Trans2, CustSite.Trans3, CustSite.Trans4, CustSite.Trans5))
                                        ElseIf radCount.Checked Then
                                            SiteDemand = CDbl(TotalRowDemand_MapLabel(CustSite.Quantity1, CustSite.Quantity2, CustSite.Quantity3, CustSite.Quantity4, CustSite.Quantity5, CustSite.Prdt1, CustSite.Prdt2, CustSite.Prdt3, CustSite.Prdt4, CustSite.Prdt5, CustSite.Trans1, CustSite.Trans2, CustSite.Trans3, CustSite.Trans4, CustSite.Trans5))
                                        End If
                                        CurrentMapPosition = CurrentRow
                                        ' Under palettes 0 and 1, selected customers (33) are kept
                                        ' apart and drawn with green.png in premium mode.
                                        If Category = 33 And (MapPalette = 0 Or MapPalette = 1) Then
                                            ' Selected customers are gathered apart in
                                            ' SelectedCustText. Every data-view customer marker
                                            ' gets route sequence -1.
                                            SelectedCustText &= WebRowImageInsert(CustSite.Latitude, CustSite.Longitude, "-9999", "-9999", SiteDemand, -1, CustCt)
                                            SelectedCustText &= WebInfoWindowInsert("Customer", CustCt, CustSite.SiteName, CustSite.City, CustSite.State, CustSite.ZipCode, CStr(SiteDemand), "")
                                        Else
                                            ImageText &= WebRowImageInsert(CustSite.Latitude, CustSite.Longitude, "-9999", "-9999", SiteDemand, -1, CustCt)
                                            ImageText &= WebInfoWindowInsert("Customer", CustCt, CustSite.SiteName, CustSite.City, CustSite.State, CustSite.ZipCode, CStr(SiteDemand), "")
                                        End If
                                        ' Each drawn customer adds a "Customer" row. A customer
                                        ' drawn in two passes, such as a Pickup row of product
                                        ' category 0, therefore appears twice.
                                        CustSheet = CustSheet & CustSite.SiteName.Trim & "," & CustSite.City.Trim & "," & CustSite.State.Trim & "," & CustSite.ZipCode.Trim & "," & CustSite._Region.Trim & ",Customer," & ColorName & "," & CustSite.Latitude.Trim & "," & CustSite.Longitude.Trim & "," & Lookup_Arry(ReadSiteCategory(CustSite.SiteCategories, "SiteCategories")) & "," & CustSite.Quantity1.Trim & "," & CustSite.Quantity2.Trim & "," & CustSite.Quantity3.Trim & "," & CustSite.Quantity4.Trim & "," & CustSite.Quantity5.Trim & vbCrLf
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' The selection marker is assigned, not appended, so it appears once however
                    ' many passes run.
                    If SelectedLat <> "" And SelectedLong <> "" Then
                        SelectedImage = WebSelectedImageInsert(SelectedLat, SelectedLong, 9999, -9999, 1)
                        SelectedText = WebSelectedTextInsert("Selected_Red") & SelectedImage
                    End If
                    ' Palettes 0 and 1 use yellow.png for every pass. Otherwise pass 1 uses
                    ' yellow.png and pass n from 2 on uses ColorSheet(n + 2), so pass 5 gets
                    ' orange.png.
                    If MapPalette = 1 Or MapPalette = 0 Then
                        RowText = RowText & WebRowTextInsert(ColorSheet(2)) & ImageText
                        If (mPremiumVersion Or mLannoTro = 1 Or mLannoTro = 9) And SelectedCustText <> "" Then
                            RowText = RowText & WebRowTextInsert(ColorSheet(5)) & SelectedCustText
                        End If
                    ElseIf Ptr = 1 Then
                        RowText = RowText & WebRowTextInsert(ColorSheet(Ptr + 1)) & ImageText
                    Else
                        RowText = RowText & WebRowTextInsert(ColorSheet(Ptr + 2)) & ImageText
                    End If
                    ' A pass that found no higher product category ends the loop after its markers
                    ' are flushed.
                    If Found = 0 Then
                        Exit Do
                    End If
                    Ptr += 1
                Loop While Ptr <= 5
                ' In the data view the list uses Display_Type as its sixth column.
                MapSheet = "Name, City, State, ZipCode, Region, Display_Type, Map_Color, Latitude, Longitude, SiteCategory, Quantity1, Quantity2, Quantity3, Quantity4, Quantity5" & vbCrLf
                ' Transit rows were written into SupplierSheet, so the data-view list needs only
                ' these three parts.
                MapSheet = MapSheet & SupplierSheet & DCSheet & CustSheet
                ' Round-trip routing repeats the DC rows at the end.
                If OptRouting And radRndTrip.Checked Then
                    MapSheet &= DCSheet
                End If
                ' SelectedCt here counts the selected customers seen by the drawing passes. The
                ' warning appears when none of them reached that point.
                If SelectedCt = 0 And mModelOnlySelectedSites Then
                    tsCurrentSolution.ForeColor = Color.White
                    tsCurrentSolutionText("Alert", "                                                  Alert   >  >  >    'Include Only Selected Customers in the Model' is switched ON and no customers are selected.")
                    If cbxDisplayOptions.GetItemChecked(6) Then
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                    End If
                End If
            End If

            ' The circle section is added when a usable global radius exists or DemandFlag is 1.
            ' Any drawn per-product circle sets DemandFlag. In the solution view, the demand pass
            ' may already have left it at 1.
            If (mSrvMiles > 0 And mSrvMiles <> 9999999 Or DemandFlag = 1) And cbxMapDisplay.GetItemChecked(3) Then
                ' The page parts are joined in a fixed order, with the circle block between the
                ' customer rows and the first footer. WebCircleFooter is given DCCt, the last DC
                ' number handed out.
                Webpage = WebHeaderInsert() & LineText & SelectedText & SourceText & TransText & OptText & RowText & WebCircleHeader() & CircleText & WebCircleFooter(DCCt) & WebFooterInsert1()
            Else
                ' Without the circle block, any circle text gathered above is left out of the
                ' page.
                Webpage = WebHeaderInsert() & LineText & SelectedText & SourceText & TransText & OptText & RowText & WebFooterInsert1()
            End If
            Webpage &= WebFooterInsert2()
            ' Both output files are written to LSFileFolder under fixed names, replacing those of
            ' the previous map.
            MapFileName = LSFileFolder & "MapFile.html"
            Try
                With My.Computer.FileSystem
                    Try
                        ' The page is written fresh. Where MapFile.html or a template under one of the
                        ' install folders exists, it is copied or deleted first. Errors in this block
                        ' are ignored.
                        If .FileExists(MapFileName) Then
                            .DeleteFile(MapFileName)
                            ' The file was just deleted, so the append writes a fresh file.
                            .WriteAllText(MapFileName, Webpage, True, System.Text.Encoding.UTF8)
                        ElseIf .FileExists("C:/Program Files (x86)/Logix" & FilePathFolder & "Data/MapFile.html") Then
                            .CopyFile("C:/Program Files (x86)/Logix" & FilePathFolder & "Data/MapFile.html", MapFileName)
                            .DeleteFile(MapFileName)
                            .WriteAllText(MapFileName, Webpage, True)
                        ElseIf .FileExists("C:/Program Files/Logix" & FilePathFolder & "Data/MapFile.html") Then
                            .CopyFile("C:/Program Files/Logix" & FilePathFolder & "Data/MapFile.html", MapFileName)
                            .DeleteFile(MapFileName)
                            .WriteAllText(MapFileName, Webpage, True)
                        ElseIf .FileExists(strInstallFolder & "Data/Mapfile.html") Then
                            .CopyFile(strInstallFolder & "Data/MapFile.html", MapFileName)
                            .DeleteFile(MapFileName)
                            .WriteAllText(MapFileName, Webpage, True)
                        Else
                            .WriteAllText(MapFileName, Webpage, True)
                        End If
                    Catch ex As Exception
                    End Try
                End With
                ' The site list is written the same way. Errors here are not ignored: they
                ' reach the outer handler, which shows the map error message.
                MapPointFileName = LSFileFolder & "MapPoint.txt"
                With My.Computer.FileSystem
                    ' As with the page, an existing MapPoint.txt is deleted first, so the append
                    ' writes only this map's rows.
                    If .FileExists(MapPointFileName) Then
                        .DeleteFile(MapPointFileName)
                        .WriteAllText(MapPointFileName, MapSheet, True)
                    ElseIf .FileExists("C:/Program Files (x86)/Logix" & FilePathFolder & "Data/MapPoint.txt") Then
                        .CopyFile("C:/Program Files (x86)/Logix" & FilePathFolder & "Data/MapPoint.txt", MapPointFileName)
                        .DeleteFile(MapPointFileName)
                        .WriteAllText(MapPointFileName, MapSheet, True)
                    ElseIf .FileExists("C:/Program Files/Logix" & FilePathFolder & "Data/MapPoint.txt") Then
                        .CopyFile("C:/Program Files/Logix" & FilePathFolder & "Data/MapPoint.txt", MapPointFileName)
                        .DeleteFile(MapPointFileName)
                        .WriteAllText(MapPointFileName, MapSheet, True)
                    ElseIf .FileExists(strInstallFolder & "Data/MapPoint.txt") Then
                        .CopyFile(strInstallFolder & "Data/MapPoint.txt", MapPointFileName)
                        .DeleteFile(MapPointFileName)
                        .WriteAllText(MapPointFileName, MapSheet, True)
                    Else
                        .WriteAllText(MapPointFileName, MapSheet, True)
                    End If
                End With
                ' DisplayMaps 2 and 3 open the page through RunMaps.
                If DisplayMaps = 2 Or DisplayMaps = 3 Then
                    Try
                        If mPopUpMaps Then
                            RunMaps(LSFileFolder & "MapFile.html")
                        Else
                            RunMaps(LSFileFolder & "MapFile.html")
                        End If
                        ' This clears the error text the outer handler set on an earlier try, so
                        ' the two strings must stay identical.
                        If tsCurrentSolution.Text = "                                                  Msg:  Error accessing Google Maps. Try again?" Then
                            tsCurrentSolution.Text = ""
                        End If
                    Catch ex As Exception
                        ' A failure while opening the page leaves both files written and only sets
                        ' a status message.
                        tsCurrentSolutionText("Msg", "                                                  Msg:  Google Maps may not be available in your area or the Google Maps website may not be available at this time.")
                    End Try
                Else
                    Try
                        ' Errors while creating the browser control are ignored, and the object is
                        ' not used again in this method.
                        objLSWebBrowser = New LSWebBrowser
                    Catch ex As Exception
                    End Try
                    ' With pop-up maps the page is opened through RunMaps. If that fails, a
                    ' message asks the user to allow pop-ups.
                    If mPopUpMaps Then
                        Try
                            RunMaps(LSFileFolder & "MapFile.html")
                        Catch ex As Exception
                            MessageBox.Show("Allow PopUp Windows in your browser or Turn OFF PopUp Maps in Logix Display Parameter Options", "Security Message", MessageBoxButtons.OK)
                        End Try
                    Else
                        If objSiteDetails IsNot Nothing Then
                            objSiteDetails.Dispose()
                            pnlMain.Controls.Remove(objSiteDetails)
                            objSiteDetails = Nothing
                        End If
                        ' Without pop-ups, the user picks a saved .mpl map. It is copied over
                        ' MapFile.HTML in the current directory and shown. Cancelling leaves
                        ' CurrentFilename blank.
                        With ImportDataLocationDialog
                            .FileName = "*.mpl"
                            .Filter = "LS_Import (*.mpl)|*.mpl|All files (*.*)|*.*"
                            If .ShowDialog() = DialogResult.OK Then
                                CurrentFilename = "MapFile.HTML"
                                If My.Computer.FileSystem.FileExists(CurrentFilename) Then
                                    My.Computer.FileSystem.DeleteFile(CurrentFilename)
                                End If
                                tempFileName = CurrentFilename
                                My.Computer.FileSystem.CopyFile(.FileName, CurrentFilename)
                                RunMaps(CurrentFilename)
                            Else
                                CurrentFilename = ""
                            End If
                        End With
                    End If
                    btnMaps.Text = "Maps"
                End If
            Catch ex As Exception
                tsCurrentSolutionText("Msg", "                                                  Msg:  Error accessing Google Maps. Try again?")
            End Try
        Else
            ' No map is built without a site list on screen. The browser and what-if panels are
            ' disposed, and the list is shown again.
            tsCurrentSolutionText("Msg", "                                                  Msg   >  >  >    Press Show or Optimize to display a listing of your data or solution before you press Map Key")
            btnMaps.Text = "Maps"
            If objLSWebBrowser IsNot Nothing Then
                objLSWebBrowser.Dispose()
                pnlMain.Controls.Remove(objLSWebBrowser)
                objLSWebBrowser = Nothing
            End If
            If objWhatifAnalysis IsNot Nothing Then
                objWhatifAnalysis.Dispose()
                pnlMain.Controls.Remove(objWhatifAnalysis)
                objWhatifAnalysis = Nothing
            End If
            If objSiteList IsNot Nothing Then
                pnlMain.Controls.Add(objSiteList)
                objSiteList.Dock = DockStyle.Fill
            End If
        End If
        If SiteAdapter IsNot Nothing Then
            SiteAdapter.Dispose()
            SiteAdapter.Connection.Close()
            SiteAdapter = Nothing
            SiteTable = Nothing
        End If
    End Sub
End Class
