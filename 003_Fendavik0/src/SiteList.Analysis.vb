Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

#Region " "
    ''' <summary>
    ''' Toggles the analytics view. When the view is open, the click hides it and restores the icon
    ''' and the button caption. When it is closed, the click shows it and fills every figure: site
    ''' counts and product totals from SiteLocation; cost, service, capacity and CO2 figures taken
    ''' from frmMainForm; and the pie charts and proportional bars that compare simulated with
    ''' optimized results.
    ''' </summary>
    Private Sub btnAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalysis.Click, btnAnalytics.Click

        ' ctr0i only ever holds an icon file name, "document.png" when the view closes and
        ' "analytics.png" when it opens. It is joined with each of the three install roots and the
        ' Data folder to build the candidate paths that are checked with FileExists.
        Dim ctr0i As String
        ' The s-prefixed figures below are filled from the optimized text boxes in the read-back
        ' section. Only the final solution 7 branch hands them to an optimized pie; in every other
        ' path they are parsed but not drawn.
        Dim sTransCost0 As Double = 0
        Dim sWhsVarCost0 As Double = 0
        Dim sWhsFxCost0 As Double = 0
        Dim sPrdtCost0 As Double = 0
        ' sSolutionCost0 is typed Object, so it holds a boxed Long or 0 from the optimized total
        ' read-back. The four component figures around it are Doubles that receive Long results.
        Dim sSolutionCost0 As Object = 0
        ' The o-prefixed figures receive the simulated components read back from the main-form
        ' labels. In the fleet refresh path they are drawn in the optimized pie, and in the other
        ' solution 8 paths in the simulated pie.
        Dim oWhsFxCost0 As Double = 0
        Dim oWhsVarCost0 As Double = 0
        Dim oPrdtCost0 As Double = 0
        Dim oTransCost0 As Double = 0

        ' SimA0 and SimB0 start empty, and each mode-detection pass assigns them with RxID and
        ' PrdtID. The pies drawn late in the method therefore always receive the names from the
        ' most recent detection.
        Dim SimA0 As String = ""
        Dim SimB0 As String = ""
        ' These two arrays are local and have six slots, of which only 1 to 5 are filled, by the
        ' category 29 row. With no such row they stay Nothing, and assigning Nothing to a Label's
        ' Text shows an empty label when MaxWaitTime is 99999.
        Dim sSimRouteCostperMile0(5) As String
        Dim sOptAWD0(5) As String
        ' sMsg has two roles. It first carries each main-form violation text in turn, and is then
        ' overwritten with "Bottom" as a flag that the service pie was drawn.
        Dim sMsg As String = ""

        ' The horizontal mask is resized on every click, before the open/close decision, so it has
        ' this size in both states.
        Me.pnlAnalyticsHorizontalMask.Size = New Size(2943, 605)

        ' The Try covers both the close and the open work. A failure anywhere, including a bad
        ' number in a table row, skips everything after the failing statement.
        Try

            ' grpMonitor.Visible is the open/closed state. Visible means the view is open and this
            ' click closes it.
            If grpMonitor.Visible = True Then

                ' Hiding these four containers is what turns the view off. grpMonitor in
                ' particular must end up hidden, because its Visible flag is what the next click
                ' reads to decide between opening and closing.
                grpMonitor.Visible = False
                grpAnalytics.Visible = False
                pnlAnalyticsHorizontalMask.Visible = False
                pnlAnalyticsVerticalMask.Visible = False
                ' The caption goes back to "Analytics". Opening reads the caption to choose a tab,
                ' so this text is part of the state.
                btnAnalysis.Text = "Analytics"

                ' These are the same metric controls the open branch makes visible, so the two
                ' branches have to stay in step when controls are added.
                UpMetrics.Visible = False
                DownMetrics.Visible = False
                LBxLannoTro.Visible = False
                LBxLabel.Visible = False
                lblChart1_Max.Visible = False
                ' Panel24 is hidden here and shown again only near the end of the open setup,
                ' after the monitor group has been resized.
                Panel24.Visible = False

                ' The icon is looked up in the 32-bit install path, then the 64-bit one, then
                ' FilePath. The first existing file wins; if none exists, the current image stays.
                ctr0i = "document.png"
                'Application Folder on Drive C or D of User, Current User or All Users depending on where it is installed
                If My.Computer.FileSystem.FileExists(FilePath_32bit + FilePathFolder + "Data\" + ctr0i) Then
                    ' SetRefreshImage loads the new picture before it disposes the old one, so
                    ' pbRefresh is never left holding a disposed image.
                    SetRefreshImage(FilePath_32bit + FilePathFolder + "Data\" + ctr0i)
                ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit + FilePathFolder + "Data\" + ctr0i) Then
                    SetRefreshImage(FilePath_64bit + FilePathFolder + "Data\" + ctr0i)
                ElseIf My.Computer.FileSystem.FileExists(FilePath + FilePathFolder + "Data\" + ctr0i) Then
                    SetRefreshImage(FilePath + FilePathFolder + "Data\" + ctr0i)
                End If

            Else


                ' The open branch starts by making the three containers visible. Only after that
                ' are the tab chosen and the masks sized.
                grpMonitor.Visible = True
                grpAnalytics.Visible = True
                ' AnalyticsScreen is only made visible here and is never hidden in the close
                ' branch. Its visibility after closing therefore depends on its containers.
                AnalyticsScreen.Visible = True

                ' The caption must be read before it is overwritten with "Close" below. "Charts"
                ' opens the second tab, and any other text opens the first.
                If btnAnalysis.Text = "Charts" Then
                    ' SelectTab uses zero-based indices, so 1 is the second tab. The caption test
                    ' above must run first, because the caption is overwritten with "Close" a few
                    ' lines below.
                    AnalyticsScreen.SelectTab(1)
                Else
                    AnalyticsScreen.SelectTab(0)

                End If
                pnlAnalyticsHorizontalMask.Visible = True
                pnlAnalyticsVerticalMask.Visible = True
                ' The editing panel, the select button, the metrics panel and the graph panel are
                ' hidden on open. The close branch does not show them again.
                pnlEditDemand.Visible = False
                btnSelect.Visible = False
                pnlMetrics.Visible = False
                pnlGraph.Visible = False

                ' The text-scroll buttons and Label187 are hidden on open and are not restored by
                ' the close branch either.
                btnTextLeft.Visible = False
                btnTextRight.Visible = False
                Label187.Visible = False
                ' These metric controls are the exact set that the close branch hides, so opening
                ' and closing leave them in opposite states.
                UpMetrics.Visible = True
                DownMetrics.Visible = True
                LBxLannoTro.Visible = True
                LBxLabel.Visible = True
                lblChart1_Max.Visible = True

                ' From here until the next click the button reads "Close", and that caption no
                ' longer matches "Charts" for the tab choice. A re-open after closing picks its
                ' tab from the "Analytics" text the close branch sets, so it selects the first
                ' tab.
                btnAnalysis.Text = "Close"

                ' The whole SiteLocation table is loaded on each open, and every count and total
                ' below comes from this one snapshot.
                Dim da As Database1DataSetTableAdapters.SiteLocationTableAdapter = New Database1DataSetTableAdapters.SiteLocationTableAdapter
                ' A new adapter and a new table are created on each open. They are released in the
                ' cleanup block at the end of this branch, which the Catch path does not reach.
                Dim dt As Database1DataSet.SiteLocationDataTable = New Database1DataSet.SiteLocationDataTable

                ' Fill replaces the table contents with every SiteLocation row. Every row loop
                ' below, including the second pass over category 29 rows, works on this one
                ' in-memory copy.
                da.Fill(dt)

                ' The product arrays use indices 1 to 5 for products A to E, and index 0 of aSum,
                ' oSum and svcLvl is not used. RtCatSum uses all eight slots, 0 to 7.
                Dim RtCatSum(7) As Integer
                ' aSum collects the raw quantities per product for customer rows only. It feeds
                ' the product total labels, the service-level weights and the per-product service
                ' columns.
                Dim aSum(5) As Double
                ' oSum collects the size per product. Each customer adds either its PrdtN size or
                ' its quantity times the default size factor.
                Dim oSum(5) As Double
                ' svcLvl holds each selected product's service standard as text. Empty becomes "0"
                ' before the Decimal conversion in the service-level average.
                Dim svcLvl(5) As String
                ' sTTLPrdtCost0 is a Long and carries the third pie slice in the running-figure
                ' charts. It is refreshed from decTotalLoads after each validation block, or from
                ' the product-cost read-back for solutions 7 and 8 with routing.
                Dim sTTLPrdtCost0 As Long = 0

                ' sz2 is a single Size value that is reused for three controls. Each assignment to
                ' a control's Size copies the current width and height.
                Dim sz2 As Size

                ' Example: a list 900 wide and an analytics screen 600 wide give a vertical mask
                ' 900 - 600 - 27 = 273 wide, as tall as the list.
                sz2.Width = lstSites.Width - AnalyticsScreen.Width - 27
                ' Adding -0 leaves the height unchanged, so the vertical mask is exactly as tall
                ' as the site list.
                sz2.Height = lstSites.Height + -0

                Me.pnlAnalyticsVerticalMask.Size = sz2


                ' The monitor group keeps its current width and changes only its height.
                sz2.Width = grpMonitor.Width

                ' The monitor group and the analytics screen are both made 200 pixels taller than
                ' the site list.
                sz2.Height = lstSites.Height + 200
                ' Assigning the Size copies the structure, so the later changes to sz2 do not
                ' affect grpMonitor.
                Me.grpMonitor.Size = sz2

                sz2.Width = AnalyticsScreen.Width
                sz2.Height = lstSites.Height + 200
                Me.AnalyticsScreen.Size = sz2


                ' Panel24 is shown only after the monitor group and the analytics screen have
                ' their new heights.
                Panel24.Visible = True


                ' decSvc is not local to this method, so it is cleared here. A product left out by
                ' the product filter in the service-level loop then contributes 0 instead of a
                ' value from an earlier click.
                decSvc(0) = 0
                ' decSvc slots 1 to 5 follow the product letters A to E, and slot 0 is cleared as
                ' well.
                decSvc(1) = 0
                decSvc(2) = 0
                decSvc(3) = 0
                decSvc(4) = 0
                decSvc(5) = 0

                ' The five flags record which product letters appear in mProductID. E0 is the flag
                ' for E.
                Dim A, B, C, D, E0 As Boolean
                ' Each letter in mProductID selects one product column, A for 1 through E for 5.
                ' An empty mProductID selects all five in the service-level loop.
                If mProductID.Contains("A") Then A = True Else A = False
                If mProductID.Contains("B") Then B = True Else B = False
                If mProductID.Contains("C") Then C = True Else C = False
                If mProductID.Contains("D") Then D = True Else D = False
                If mProductID.Contains("E") Then E0 = True Else E0 = False

                ' After the loop, the RtCatSum slots feed these labels: 0 lblFreightRateRecords, 1
                ' lblSuppliers, 2 lblWhseSites, 3 lblInTransPts, 4 lblDCs, 5 lblVehicleRecords and
                ' 6 lblCustomerSites. Slot 7 is counted but not shown in this method.
                RtCatSum(0) = 0
                ' Every slot is zeroed even though the array is a new local array on each click.
                ' The counts therefore always start from 0.
                RtCatSum(1) = 0
                RtCatSum(2) = 0
                RtCatSum(3) = 0
                RtCatSum(4) = 0
                RtCatSum(5) = 0
                RtCatSum(6) = 0
                RtCatSum(7) = 0

                ' RxID and PrdtID are the first two pie slice names, and SimA0 and SimB0 the last
                ' two. All four are set in the mode detection and set again in the general branch.
                Dim RxID, PrdtID As String
                ' ra starts at 0 on each click and only changes when the simulated total text is
                ' numeric.
                Dim ra As Double = 0
                ' decTotalLoads is a Decimal that is 0 unless a branch assigns it from
                ' RouteCostBreakdown. It is passed to the product-cost validation call and then
                ' rounded into sTTLPrdtCost0.
                Dim decTotalLoads As Decimal
                ' OptTotTrans and SimTotTrans are filled only in the cost layout. They are the
                ' denominators for each product's share of transport cost.
                Dim OptTotTrans As Double
                Dim SimTotTrans As Double
                ' sSum is the sum of shipping units over the selected products, and it divides the
                ' weighted service total.
                Dim sSum As Double
                ' temp0i is the optimized-to-simulated cost ratio in percent, before it is rounded
                ' to one decimal.
                Dim temp0i As Decimal
                ' k receives the result of testBoundaryArea. Only the value 1 admits a row when
                ' the bounded area is on.
                Dim k As Integer
                Dim i As Integer
                ' iChr is the start offset of each 10-character slice of the DEFAULTS row's
                ' SiteName.
                Dim iChr As Integer
                RxID = ""
                PrdtID = ""

                ' ctr4i counts selected sites across the whole table. It is shown in
                ' tbxSelectedSites once the loop ends.
                Dim ctr4i As Integer = 0

                ' The mode is recognised by a substring match on the main-form caption (its
                ' ToString() includes the text) or by solution ID and mRouting. The first matching
                ' branch wins, so Route Optimization is tested before Route Simulation, and both
                ' before Fleet. Each branch also rewrites lblGettingStarted, which is read again
                ' when the slice names are derived later. RxID, PrdtID, SimA0 and SimB0 become the
                ' four pie slice names.
                If frmMainForm.lblGettingStarted.ToString().Contains("Stops (Route Optimization)") Or (mCurrentSolutionID = 8 And mRouting = True) Then

                    ' Both routing modes share the same four slice names. Only the captions
                    ' written below tell route optimization and route simulation apart.
                    RxID = "TransVr"
                    PrdtID = "TransFx"
                    SimA0 = "Wages"
                    SimB0 = "Layovers"

                    ' Label16, Label31 and the main-form caption are given the same text, so the
                    ' later tests on Label16 and on the caption agree.
                    Label16.Text = "Stops (Route Optimization)"
                    Label31.Text = "Stops (Route Optimization)"
                    frmMainForm.lblGettingStarted.Text = "Stops (Route Optimization)"

                ElseIf frmMainForm.lblGettingStarted.ToString().Contains("Stops (Route Simulation)") Or (mCurrentSolutionID = 7 And mRouting = True) Then

                    RxID = "TransVr"
                    PrdtID = "TransFx"
                    SimA0 = "Wages"
                    SimB0 = "Layovers"

                    Label16.Text = "Stops (Route Simulation)"
                    Label31.Text = "Stops (Route Simulation)"
                    frmMainForm.lblGettingStarted.Text = "Stops (Route Simulation)"

                ElseIf frmMainForm.lblGettingStarted.ToString().Contains("Customers (Cross Dock Optimization)") Then
                    ' This branch tests only the caption, with no solution-ID fallback. A Cross
                    ' Dock run is recognised only while the main-form caption still says so.
                    RxID = "Facility"
                    PrdtID = "Inventory"
                    SimA0 = "Product"
                    SimB0 = "Transport"
                    frmMainForm.lblGettingStarted.Text = "Customers (Cross Dock Optimization)"
                    Label16.Text = "Customers (Cross Dock Optimization)"
                    Label31.Text = "Customers (Cross Dock Optimization)"

                ElseIf frmMainForm.lblGettingStarted.ToString().Contains("Stops (Fleet Optimization)") Or (mCurrentSolutionID = 8 And mRouting = False) Then

                    ' The fleet branch is reached by caption or by solution 8 without routing. It
                    ' uses the Trans In, Trans Out, Whs/Prdt and Layovers names that the fleet
                    ' pies also pass as literals.
                    RxID = "Trans In"
                    PrdtID = "Trans Out"
                    SimA0 = "Whs/Prdt"
                    SimB0 = "Layovers"

                    Label16.Text = "Stops (Fleet Optimization)"
                    Label31.Text = "Stops (Fleet Optimization)"
                    frmMainForm.lblGettingStarted.Text = "Stops (Fleet Optimization)"

                Else
                    ' Anything not matched, including an empty caption, gets the Facility,
                    ' Inventory, Product and Transport slices. In that case Label16 and Label31
                    ' are left as they were.
                    RxID = "Facility"
                    ' The fallback caption is written only to the main form. Because Label16 is
                    ' left alone, the later Label16 test for Cross Dock can still see an older
                    ' caption.
                    PrdtID = "Inventory"
                    SimA0 = "Product"
                    SimB0 = "Transport"
                    frmMainForm.lblGettingStarted.Text = "Customers (Network Optimization)"
                End If


                ' Opening swaps in the analytics icon, using the same 32-bit, 64-bit, FilePath
                ' search order as closing.
                ctr0i = "analytics.png"
                ' A missing icon file leaves pbRefresh unchanged, and the open continues.
                If My.Computer.FileSystem.FileExists(FilePath_32bit + FilePathFolder + "Data\" + ctr0i) Then
                    SetRefreshImage(FilePath_32bit + FilePathFolder + "Data\" + ctr0i)
                ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit + FilePathFolder + "Data\" + ctr0i) Then
                    SetRefreshImage(FilePath_64bit + FilePathFolder + "Data\" + ctr0i)
                ElseIf My.Computer.FileSystem.FileExists(FilePath + FilePathFolder + "Data\" + ctr0i) Then
                    SetRefreshImage(FilePath + FilePathFolder + "Data\" + ctr0i)
                End If

                ' j is declared here and set to 0 just before the loop. Each row then gets a
                ' 1-based index that is used with the sNewSiteName arrays.
                Dim j As Integer
                ' grpAnalytics was already made visible at the start of the open branch, and this
                ' sets it again before the counting loop.
                Me.grpAnalytics.Visible = True
                ' A new local Double array already starts at 0. These assignments make the start
                ' value explicit for products 1 to 5.
                aSum(1) = 0
                aSum(2) = 0
                aSum(3) = 0
                aSum(4) = 0
                aSum(5) = 0

                j = 0
                ' j is the 1-based position of the row in dt, and sNewSiteName1 to sNewSiteName5
                ' are indexed by it. Those arrays must therefore follow the same row order as this
                ' Fill.
                For Each drv As Database1DataSet.SiteLocationRow In dt.Rows

                    ' j is incremented before any filter, so it counts every row in dt, including
                    ' the ones the region filter rejects.
                    j = j + 1

                    'Sites
                    If (ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 0 Or ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 1) And drv.NewSiteName.Contains("DEFAULTS") Then

                        ' Only a category 0 or 1 row whose NewSiteName contains "DEFAULTS" reaches
                        ' here, and with several such rows the last one wins. Padding to 60
                        ' characters guarantees that Chars(0) to Chars(49) exist, so the five
                        ' 10-character slices below never run past the end. PadRight changes
                        ' SiteName in the in-memory row; nothing in this method writes dt back.
                        drv.SiteName = drv.SiteName.PadRight(60)

                        ' A name made only of spaces skips all five slices and leaves the lblEdit
                        ' labels as they were.
                        If Not String.IsNullOrWhiteSpace(drv.SiteName) Then
                            ' The first slice starts at character 0. With the padded name, offsets
                            ' 0 to 9 always exist.
                            iChr = 0
                            ' Characters 0 to 9 go to lblEditA, and the later slices start at 10,
                            ' 20, 30 and 40. Only leading spaces are trimmed, so the padding stays
                            ' at the end. Example: "Central Hub West" gives "Central Hu" here and
                            ' "b West" followed by spaces in lblEditB.
                            lblEditA.Text = drv.SiteName.Substring(0).Chars(iChr + 0).ToString + drv.SiteName.Substring(0).Chars(iChr + 1).ToString + drv.SiteName.Substring(0).Chars(iChr + 2).ToString + drv.SiteName.Substring(0).Chars(iChr + 3).ToString + drv.SiteName.Substring(0).Chars(iChr + 4).ToString + drv.SiteName.Substring(0).Chars(iChr + 5).ToString + drv.SiteName.Substring(0).Chars(iChr + 6).ToString + drv.SiteName.Substring(0).Chars(iChr + 7).ToString + drv.SiteName.Substring(0).Chars(iChr + 8).ToString + drv.SiteName.Substring(0).Chars(iChr + 9).ToString
                            ' Only leading spaces are removed, so a slice that falls wholly in the
                            ' padding becomes an empty label.
                            lblEditA.Text = lblEditA.Text.TrimStart
                        End If
                        If Not String.IsNullOrWhiteSpace(drv.SiteName) Then
                            iChr = 10
                            ' The same ten-character pattern starts at 10. The same test repeats
                            ' before each slice, although SiteName does not change between them.
                            lblEditB.Text = drv.SiteName.Substring(0).Chars(iChr + 0).ToString + drv.SiteName.Substring(0).Chars(iChr + 1).ToString + drv.SiteName.Substring(0).Chars(iChr + 2).ToString + drv.SiteName.Substring(0).Chars(iChr + 3).ToString + drv.SiteName.Substring(0).Chars(iChr + 4).ToString + drv.SiteName.Substring(0).Chars(iChr + 5).ToString + drv.SiteName.Substring(0).Chars(iChr + 6).ToString + drv.SiteName.Substring(0).Chars(iChr + 7).ToString + drv.SiteName.Substring(0).Chars(iChr + 8).ToString + drv.SiteName.Substring(0).Chars(iChr + 9).ToString
                            lblEditB.Text = lblEditB.Text.TrimStart
                        End If
                        If Not String.IsNullOrWhiteSpace(drv.SiteName) Then
                            iChr = 20
                            lblEditC.Text = drv.SiteName.Substring(0).Chars(iChr + 0).ToString + drv.SiteName.Substring(0).Chars(iChr + 1).ToString + drv.SiteName.Substring(0).Chars(iChr + 2).ToString + drv.SiteName.Substring(0).Chars(iChr + 3).ToString + drv.SiteName.Substring(0).Chars(iChr + 4).ToString + drv.SiteName.Substring(0).Chars(iChr + 5).ToString + drv.SiteName.Substring(0).Chars(iChr + 6).ToString + drv.SiteName.Substring(0).Chars(iChr + 7).ToString + drv.SiteName.Substring(0).Chars(iChr + 8).ToString + drv.SiteName.Substring(0).Chars(iChr + 9).ToString
                            lblEditC.Text = lblEditC.Text.TrimStart
                        End If
                        If Not String.IsNullOrWhiteSpace(drv.SiteName) Then
                            iChr = 30
                            lblEditD.Text = drv.SiteName.Substring(0).Chars(iChr + 0).ToString + drv.SiteName.Substring(0).Chars(iChr + 1).ToString + drv.SiteName.Substring(0).Chars(iChr + 2).ToString + drv.SiteName.Substring(0).Chars(iChr + 3).ToString + drv.SiteName.Substring(0).Chars(iChr + 4).ToString + drv.SiteName.Substring(0).Chars(iChr + 5).ToString + drv.SiteName.Substring(0).Chars(iChr + 6).ToString + drv.SiteName.Substring(0).Chars(iChr + 7).ToString + drv.SiteName.Substring(0).Chars(iChr + 8).ToString + drv.SiteName.Substring(0).Chars(iChr + 9).ToString
                            lblEditD.Text = lblEditD.Text.TrimStart
                        End If
                        If Not String.IsNullOrWhiteSpace(drv.SiteName) Then
                            iChr = 40
                            lblEditE.Text = drv.SiteName.Substring(0).Chars(iChr + 0).ToString + drv.SiteName.Substring(0).Chars(iChr + 1).ToString + drv.SiteName.Substring(0).Chars(iChr + 2).ToString + drv.SiteName.Substring(0).Chars(iChr + 3).ToString + drv.SiteName.Substring(0).Chars(iChr + 4).ToString + drv.SiteName.Substring(0).Chars(iChr + 5).ToString + drv.SiteName.Substring(0).Chars(iChr + 6).ToString + drv.SiteName.Substring(0).Chars(iChr + 7).ToString + drv.SiteName.Substring(0).Chars(iChr + 8).ToString + drv.SiteName.Substring(0).Chars(iChr + 9).ToString
                            lblEditE.Text = lblEditE.Text.TrimStart
                        End If

                    End If

                    ' ctr4i is counted before the region and bounded-area filters.
                    ' tbxSelectedSites therefore counts categories 5, 15 and 17, plus 3 when
                    ' ShipDirect is set, across the whole table.
                    If ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 17 Or ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 5 Or ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 15 Or (ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 3 And ShipDirect = True) Then
                        ' ctr4i is raised once per row, whichever of the four category conditions
                        ' matched.
                        ctr4i = ctr4i + 1
                    End If

                    ' A row passes the region filter in any of these cases: mRegionID is blank or
                    ' "*"; _Region equals it; "abc*" is a prefix of _Region; or "*abc" has "abc"
                    ' inside _Region. It also passes when one of SiteName1 to SiteName5 starts
                    ' with mRegionID minus any trailing "*". By the parentheses, the category
                    ' 32-and-up condition applies only to SiteName1, so SiteName2 to SiteName5
                    ' admit a row of any category. Every operand is evaluated, since And and Or do
                    ' not short-circuit.
                    If mRegionID.Trim = "" Or mRegionID.Trim() = "*" _
                        Or (mRegionID.Contains("*") And drv._Region.Trim.StartsWith(mRegionID.Trim.TrimEnd(CType("*", Char))) _
                        Or drv._Region.Trim = mRegionID.Trim _
                        Or (mRegionID.Trim.StartsWith("*") And drv._Region.Trim().Contains(mRegionID.Trim.TrimStart(CType("*", Char)))) _
                        Or ((ReadSiteCategory(drv.SiteCategories, "SiteCategories") >= 32 And (drv.SiteName1.Trim <> "" And drv.SiteName1.Trim.StartsWith(mRegionID.Trim.TrimEnd(CType("*", Char))))) Or (drv.SiteName2.Trim <> "" And drv.SiteName2.Trim.StartsWith(mRegionID.Trim.TrimEnd(CType("*", Char)))) Or (drv.SiteName3.Trim <> "" And drv.SiteName3.Trim.StartsWith(mRegionID.Trim.TrimEnd(CType("*", Char)))) Or (drv.SiteName4.Trim <> "" And drv.SiteName4.Trim.StartsWith(mRegionID.Trim.TrimEnd(CType("*", Char)))) Or (drv.SiteName5.Trim <> "" And drv.SiteName5.Trim.StartsWith(mRegionID.Trim.TrimEnd(CType("*", Char))))) _
                        Or (String.IsNullOrWhiteSpace(mRegionID)) _
                        Or mRegionID.Trim() = "*") Then


                        'FACILITIES
                        If ReadSiteCategory(drv.SiteCategories, "SiteCategories") > 1 And ReadSiteCategory(drv.SiteCategories, "SiteCategories") <> 24 And ReadSiteCategory(drv.SiteCategories, "SiteCategories") <> 25 And ReadSiteCategory(drv.SiteCategories, "SiteCategories") <> 26 And ReadSiteCategory(drv.SiteCategories, "SiteCategories") <> 27 Then

                            ' The facility branch covers every category above 1 except 24 to 27,
                            ' and that includes customers at 32 and up. k stays 0 unless the
                            ' bounded area is on, and then only k = 1 admits the row.
                            k = 0
                            ' testBoundaryArea receives 1, the row's latitude and longitude, and
                            ' the bounded-area centre and radius. Rows whose category fails the
                            ' facility test never reach this call.
                            If radBoundedAreaOn = True Then
                                k = testBoundaryArea(1, drv.Latitude, drv.Longitude, BoundedAreaLat, BoundedAreaLong, BoundedAreaRadius)
                            End If

                            ' The row is counted when no bounded area is chosen, when neither
                            ' option is set, or when the area is on and testBoundaryArea returned
                            ' 1.
                            If radBoundedAreaNone = True Or (radBoundedAreaNone = False And radBoundedAreaOn = False) Or (radBoundedAreaOn = True And k = 1) Then

                                ' From here on, counting is by category pairs, the even code and
                                ' its odd selected variant. 2 and 3 are suppliers.
                                If ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 2 Or ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 3 Then
                                    RtCatSum(1) += 1
                                End If
                                ' 4 and 5 (cross dock) and 14 and 15 (warehouse), the codes the
                                ' site editor uses, both count as warehouse sites in slot 2.
                                If ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 4 Or ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 5 Or ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 14 Or ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 15 Then
                                    RtCatSum(2) += 1
                                End If
                                ' 8 and 9 (port) and 10 and 11 (intermodal) count together in slot
                                ' 3, the in-transit points.
                                If ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 8 Or ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 9 Or ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 10 Or ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 11 Then
                                    RtCatSum(3) += 1
                                End If
                                ' And binds tighter than Or, so this reads 16 Or 17 Or (3 And
                                ' ShipDirect). A category 3 row with ShipDirect set is counted
                                ' both as a supplier above and as a DC here.
                                If ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 16 Or ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 17 Or ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 3 And ShipDirect = True Then
                                    ' Slot 4 is shown in lblDCs after the loop. The category 3
                                    ' with ShipDirect case raises it alongside the supplier count.
                                    RtCatSum(4) += 1
                                    ' intdummy and strdummy end up holding the DC count and the
                                    ' SiteName of the last DC counted in the loop.
                                    intdummy = RtCatSum(4)
                                    ' These two are written inside the loop, so only the values
                                    ' from the last DC counted remain once the loop ends.
                                    strdummy = drv.SiteName
                                End If

                                'CUSTOMERS
                                If (ReadSiteCategory(drv.SiteCategories, "SiteCategories") >= 32 And ModelOnlySelectedSitesOn = False) Or (ReadSiteCategory(drv.SiteCategories, "SiteCategories") >= 33 And ModelOnlySelectedSitesOn = True) Then

                                    ' A customer is category 32 and up, or 33 and up when
                                    ' ModelOnlySelectedSitesOn is set, so category 32 drops out in
                                    ' that mode.
                                    RtCatSum(6) += 1
                                    ' IsNullOrWhiteSpace skips both Nothing and blank quantities,
                                    ' so only non-blank text is converted and added.
                                    If Not String.IsNullOrWhiteSpace(drv.Quantity1) Then
                                        ' QuantityN is text, and adding it to a Double converts it
                                        ' at run time. A value that is not a number raises an
                                        ' exception, and the whole refresh ends in the error
                                        ' message.
                                        aSum(1) = aSum(1) + drv.Quantity1.Trim
                                    End If
                                    If Not String.IsNullOrWhiteSpace(drv.Quantity2) Then
                                        ' Same run-time conversion for product B: numeric text
                                        ' adds its value, and other text raises the exception
                                        ' described above.
                                        aSum(2) = aSum(2) + drv.Quantity2.Trim
                                    End If
                                    If Not String.IsNullOrWhiteSpace(drv.Quantity3) Then
                                        aSum(3) = aSum(3) + drv.Quantity3.Trim
                                    End If
                                    If Not String.IsNullOrWhiteSpace(drv.Quantity4) Then
                                        aSum(4) = aSum(4) + drv.Quantity4.Trim
                                    End If
                                    If Not String.IsNullOrWhiteSpace(drv.Quantity5) Then
                                        aSum(5) = aSum(5) + drv.Quantity5.Trim
                                    End If

                                    'SIZE FACTOR
                                    If NumOrZero(drv.Prdt1) > 0 Then
                                        ' For the size total per product, a positive PrdtN is
                                        ' taken as the size itself; otherwise the size is quantity
                                        ' times mDefaultSizeFactor. Example: Prdt1 "0", Quantity1
                                        ' "200" and factor 1.5 add 300 to oSum(1).
                                        oSum(1) = oSum(1) + drv.Prdt1
                                    Else
                                        ' NumOrZero turns blank or non-numeric text into 0, so in
                                        ' this branch a bad Quantity adds nothing instead of
                                        ' raising an error. The raw PrdtN added in the branch
                                        ' above is reached only when NumOrZero found it numeric
                                        ' and positive, so that conversion succeeds.
                                        oSum(1) = oSum(1) + NumOrZero(drv.Quantity1) * mDefaultSizeFactor(1)
                                    End If
                                    If NumOrZero(drv.Prdt2) > 0 Then
                                        ' The same size rule applies to product B, with
                                        ' mDefaultSizeFactor(2) as the fallback factor.
                                        oSum(2) = oSum(2) + drv.Prdt2
                                    Else
                                        oSum(2) = oSum(2) + NumOrZero(drv.Quantity2) * mDefaultSizeFactor(2)

                                    End If
                                    If NumOrZero(drv.Prdt3) > 0 Then
                                        oSum(3) = oSum(3) + drv.Prdt3
                                    Else
                                        oSum(3) = oSum(3) + NumOrZero(drv.Quantity3) * mDefaultSizeFactor(3)
                                    End If
                                    If NumOrZero(drv.Prdt4) > 0 Then
                                        oSum(4) = oSum(4) + drv.Prdt4
                                    Else
                                        oSum(4) = oSum(4) + NumOrZero(drv.Quantity4) * mDefaultSizeFactor(4)
                                    End If
                                    If NumOrZero(drv.Prdt5) > 0 Then
                                        oSum(5) = oSum(5) + drv.Prdt5
                                    Else
                                        oSum(5) = oSum(5) + NumOrZero(drv.Quantity5) * mDefaultSizeFactor(5)
                                    End If


                                    'CAPACITY VIOLATIONS
                                    If String.IsNullOrEmpty(sNewSiteName1(j)) Then sNewSiteName1(j) = ""
                                    ' The five arrays are indexed by j, so they need at least as
                                    ' many slots as dt has rows, plus one. Otherwise the index
                                    ' fails and the refresh ends in the error message.
                                    If String.IsNullOrEmpty(sNewSiteName2(j)) Then sNewSiteName2(j) = ""
                                    If String.IsNullOrEmpty(sNewSiteName3(j)) Then sNewSiteName3(j) = ""
                                    If String.IsNullOrEmpty(sNewSiteName4(j)) Then sNewSiteName4(j) = ""
                                    If String.IsNullOrEmpty(sNewSiteName5(j)) Then sNewSiteName5(j) = ""


                                    ' The lines above turn Nothing into "" because And does not
                                    ' short-circuit: .Trim runs even when IsNullOrWhiteSpace is
                                    ' already true, and it would fail on Nothing. A customer
                                    ' counts once in RtCatSum(7) when any of its five entries is
                                    ' non-blank and not "0".
                                    If (Not String.IsNullOrWhiteSpace(sNewSiteName1(j)) And sNewSiteName1(j).Trim <> "0") _
                                        Or (Not String.IsNullOrWhiteSpace(sNewSiteName2(j)) And sNewSiteName2(j).Trim <> "0") _
                                        Or (Not String.IsNullOrWhiteSpace(sNewSiteName3(j)) And sNewSiteName3(j).Trim <> "0") _
                                        Or (Not String.IsNullOrWhiteSpace(sNewSiteName4(j)) And sNewSiteName4(j).Trim <> "0") _
                                        Or (Not String.IsNullOrWhiteSpace(sNewSiteName5(j)) And sNewSiteName5(j).Trim <> "0") Then

                                        ' Slot 7 counts each customer at most once, however many
                                        ' of its five entries are set.
                                        RtCatSum(7) += 1

                                    End If
                                End If

                            End If

                        Else

                            ' Categories 0 and 1 (other than the DEFAULTS row) and categories 24
                            ' to 27 land here. Categories 0 and 1 count in slot 0, and 24 and 25
                            ' in slot 5. Categories 26 and 27 are counted nowhere.
                            If (ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 0 Or ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 1) And Not drv.NewSiteName.Contains("DEFAULTS") Then
                                ' This is the freight-rate record count, made of category 0 and 1
                                ' rows that are not the DEFAULTS row. These rows have already
                                ' passed the region filter.
                                RtCatSum(0) += 1
                            End If
                            If ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 24 Or ReadSiteCategory(drv.SiteCategories, "SiteCategories") = 25 Then
                                ' Vehicle rows, categories 24 and 25, count in slot 5. They skip
                                ' the bounded-area test that facilities go through.
                                RtCatSum(5) += 1
                            End If

                        End If


                    End If


                    ' The category 27 row is read regardless of the region filter, and it is
                    ' compared on the raw column rather than through ReadSiteCategory. Its columns
                    ' are reused per product A to E: NewSiteNameN is simulated cost per mile,
                    ' PrdtN simulated AWD, AddSiteNameN simulated service standard, SiteNameN
                    ' optimized cost per mile, TransN optimized AWD, and QuantityN optimized
                    ' service standard. Empty becomes "0", and with several such rows the last one
                    ' wins. These arrays are not local, so their values carry over to later
                    ' clicks.
                    If drv.SiteCategories = 27 Then

                        ' Only an empty or Nothing field becomes "0". Any other text, numeric or
                        ' not, is copied as it is and converted later in the cost or service
                        ' layout.
                        If String.IsNullOrEmpty(drv.NewSiteName1) Then
                            SimCostperMile(1) = "0"
                        Else
                            SimCostperMile(1) = drv.NewSiteName1
                        End If
                        If String.IsNullOrEmpty(drv.NewSiteName2) Then
                            SimCostperMile(2) = "0"
                        Else
                            SimCostperMile(2) = drv.NewSiteName2
                        End If
                        If String.IsNullOrEmpty(drv.NewSiteName3) Then
                            SimCostperMile(3) = "0"
                        Else
                            SimCostperMile(3) = drv.NewSiteName3
                        End If
                        If String.IsNullOrEmpty(drv.NewSiteName4) Then
                            SimCostperMile(4) = "0"
                        Else
                            SimCostperMile(4) = drv.NewSiteName4
                        End If
                        If String.IsNullOrEmpty(drv.NewSiteName5) Then
                            SimCostperMile(5) = "0"
                        Else
                            SimCostperMile(5) = drv.NewSiteName5
                        End If

                        ' SimAWD comes from the same category 27 row's Prdt columns. It later
                        ' fills the simulated Rts labels, either directly or as the divisor of
                        ' cost per mile.
                        If String.IsNullOrEmpty(drv.Prdt1) Then
                            SimAWD(1) = "0"
                        Else
                            SimAWD(1) = drv.Prdt1
                        End If
                        If String.IsNullOrEmpty(drv.Prdt2) Then
                            SimAWD(2) = "0"
                        Else
                            SimAWD(2) = drv.Prdt2
                        End If
                        If String.IsNullOrEmpty(drv.Prdt3) Then
                            SimAWD(3) = "0"
                        Else
                            SimAWD(3) = drv.Prdt3
                        End If
                        If String.IsNullOrEmpty(drv.Prdt4) Then
                            SimAWD(4) = "0"
                        Else
                            SimAWD(4) = drv.Prdt4
                        End If
                        If String.IsNullOrEmpty(drv.Prdt5) Then
                            SimAWD(5) = "0"
                        Else
                            SimAWD(5) = drv.Prdt5
                        End If
                        ' AddSiteNameN holds the simulated service standard. It feeds the
                        ' simulated service-level average and the simulated TransDays labels.
                        If String.IsNullOrEmpty(drv.AddSiteName1) Then
                            SimSvcStd(1) = "0"
                        Else
                            SimSvcStd(1) = drv.AddSiteName1
                        End If
                        If String.IsNullOrEmpty(drv.AddSiteName2) Then
                            SimSvcStd(2) = "0"
                        Else
                            SimSvcStd(2) = drv.AddSiteName2
                        End If
                        If String.IsNullOrEmpty(drv.AddSiteName3) Then
                            SimSvcStd(3) = "0"
                        Else
                            SimSvcStd(3) = drv.AddSiteName3
                        End If
                        If String.IsNullOrEmpty(drv.AddSiteName4) Then
                            SimSvcStd(4) = "0"
                        Else
                            SimSvcStd(4) = drv.AddSiteName4
                        End If
                        If String.IsNullOrEmpty(drv.AddSiteName5) Then
                            SimSvcStd(5) = "0"
                        Else
                            SimSvcStd(5) = drv.AddSiteName5
                        End If
                        ' SiteNameN on the category 27 row holds optimized cost per mile, which is
                        ' shown in the lblOptCostperMile labels of the cost layout.
                        If String.IsNullOrEmpty(drv.SiteName1) Then
                            OptCostperMile(1) = "0"
                        Else
                            OptCostperMile(1) = drv.SiteName1
                        End If
                        If String.IsNullOrEmpty(drv.SiteName2) Then
                            OptCostperMile(2) = "0"
                        Else
                            OptCostperMile(2) = drv.SiteName2
                        End If
                        If String.IsNullOrEmpty(drv.SiteName3) Then
                            OptCostperMile(3) = "0"
                        Else
                            OptCostperMile(3) = drv.SiteName3
                        End If
                        If String.IsNullOrEmpty(drv.SiteName4) Then
                            OptCostperMile(4) = "0"
                        Else
                            OptCostperMile(4) = drv.SiteName4
                        End If
                        If String.IsNullOrEmpty(drv.SiteName5) Then
                            OptCostperMile(5) = "0"
                        Else
                            OptCostperMile(5) = drv.SiteName5
                        End If
                        ' TransN holds optimized AWD, shown in the lblOptRts labels or used as the
                        ' divisor of cost per mile.
                        If String.IsNullOrEmpty(drv.Trans1) Then
                            OptAWD(1) = "0"
                        Else
                            OptAWD(1) = drv.Trans1
                        End If
                        If String.IsNullOrEmpty(drv.Trans2) Then
                            OptAWD(2) = "0"
                        Else
                            OptAWD(2) = drv.Trans2
                        End If
                        If String.IsNullOrEmpty(drv.Trans3) Then
                            OptAWD(3) = "0"
                        Else
                            OptAWD(3) = drv.Trans3
                        End If
                        If String.IsNullOrEmpty(drv.Trans4) Then
                            OptAWD(4) = "0"
                        Else
                            OptAWD(4) = drv.Trans4
                        End If
                        If String.IsNullOrEmpty(drv.Trans5) Then
                            OptAWD(5) = "0"
                        Else
                            OptAWD(5) = drv.Trans5
                        End If
                        ' QuantityN holds optimized service standards. On this row they are not
                        ' quantities, and this row never enters the customer sums because category
                        ' 27 is below 32.
                        If String.IsNullOrEmpty(drv.Quantity1) Then
                            OptSvcStd(1) = "0"
                        Else
                            OptSvcStd(1) = drv.Quantity1
                        End If
                        If String.IsNullOrEmpty(drv.Quantity2) Then
                            OptSvcStd(2) = "0"
                        Else
                            OptSvcStd(2) = drv.Quantity2
                        End If
                        If String.IsNullOrEmpty(drv.Quantity3) Then
                            OptSvcStd(3) = "0"
                        Else
                            OptSvcStd(3) = drv.Quantity3
                        End If
                        If String.IsNullOrEmpty(drv.Quantity4) Then
                            OptSvcStd(4) = "0"
                        Else
                            OptSvcStd(4) = drv.Quantity4
                        End If
                        If String.IsNullOrEmpty(drv.Quantity5) Then
                            OptSvcStd(5) = "0"
                        Else
                            OptSvcStd(5) = drv.Quantity5
                        End If


                    End If


                    ' The category 29 row supplies route figures per product: NewSiteNameN on the
                    ' simulated side and AddSiteNameN on the optimized side, with empty as "0".
                    ' These are used only when MaxWaitTime is 99999. Here the last category 29 row
                    ' wins, while the other path further down stops at the first.
                    If drv.SiteCategories = 29 Then
                        ' sSimRouteCostperMile0 keeps NewSiteNameN of the category 29 row. These
                        ' texts go straight into the simulated Rts labels when MaxWaitTime is
                        ' 99999.
                        If String.IsNullOrEmpty(drv.NewSiteName1) Then
                            sSimRouteCostperMile0(1) = "0"
                        Else
                            sSimRouteCostperMile0(1) = drv.NewSiteName1
                        End If
                        If String.IsNullOrEmpty(drv.NewSiteName2) Then
                            sSimRouteCostperMile0(2) = "0"
                        Else
                            sSimRouteCostperMile0(2) = drv.NewSiteName2
                        End If
                        If String.IsNullOrEmpty(drv.NewSiteName3) Then
                            sSimRouteCostperMile0(3) = "0"
                        Else
                            sSimRouteCostperMile0(3) = drv.NewSiteName3
                        End If
                        If String.IsNullOrEmpty(drv.NewSiteName4) Then
                            sSimRouteCostperMile0(4) = "0"
                        Else
                            sSimRouteCostperMile0(4) = drv.NewSiteName4
                        End If
                        If String.IsNullOrEmpty(drv.NewSiteName5) Then
                            sSimRouteCostperMile0(5) = "0"
                        Else
                            sSimRouteCostperMile0(5) = drv.NewSiteName5
                        End If

                        ' sOptAWD0 takes AddSiteNameN from the same row for the optimized Rts
                        ' labels.
                        If String.IsNullOrEmpty(drv.AddSiteName1) Then
                            sOptAWD0(1) = "0"
                        Else
                            sOptAWD0(1) = drv.AddSiteName1
                        End If
                        If String.IsNullOrEmpty(drv.AddSiteName2) Then
                            sOptAWD0(2) = "0"
                        Else
                            sOptAWD0(2) = drv.AddSiteName2
                        End If
                        If String.IsNullOrEmpty(drv.AddSiteName3) Then
                            sOptAWD0(3) = "0"
                        Else
                            sOptAWD0(3) = drv.AddSiteName3
                        End If
                        If String.IsNullOrEmpty(drv.AddSiteName4) Then
                            sOptAWD0(4) = "0"
                        Else
                            sOptAWD0(4) = drv.AddSiteName4
                        End If
                        If String.IsNullOrEmpty(drv.AddSiteName5) Then
                            sOptAWD0(5) = "0"
                        Else
                            sOptAWD0(5) = drv.AddSiteName5
                        End If

                    End If

                Next

                ' Each Integer count is converted to its decimal text as it is assigned to the
                ' label.
                lblSuppliers.Text = RtCatSum(1)
                lblWhseSites.Text = RtCatSum(2)
                lblInTransPts.Text = RtCatSum(3)
                lblDCs.Text = RtCatSum(4)
                lblVehicleRecords.Text = RtCatSum(5)

                lblCustomerSites.Text = RtCatSum(6)
                ' Freight-rate records come from slot 0. Slot 7 is not shown anywhere in this
                ' method.
                lblFreightRateRecords.Text = RtCatSum(0)

                ' The selected-site count ignores the region filter and bounded area, unlike the
                ' other counts shown here.
                tbxSelectedSites.Text = ctr4i.ToString


                ' Label67 and Label160 are reset to the product captions on each open. Label160
                ' may be overwritten further down by the service captions.
                Label67.Text = "Product"
                ' When mbtnSrv is set, or the service layout runs, Label160 is replaced by a
                ' service-level caption later in this method.
                Label160.Text = "* Product - Total Quantity And Size All Product Categories"


                ' Totals of a million or more drop the decimals. With these all-# formats, a zero
                ' total prints as an empty string. Example: 1234567.891 shows "1,234,568", and
                ' 1234.5 shows "1,234.5".
                If aSum(1) >= 1000000 Then
                    ' "###,###" rounds to the nearest whole number when it formats a Double, so
                    ' 1,234,567.5 shows "1,234,568".
                    Label152.Text = aSum(1).ToString("###,###")
                Else
                    Label152.Text = aSum(1).ToString("###,###.##")
                End If
                If aSum(2) >= 1000000 Then
                    ' Product B uses the same million threshold and the same two formats.
                    Label153.Text = aSum(2).ToString("###,###")
                Else
                    Label153.Text = aSum(2).ToString("###,###.##")
                End If
                If aSum(3) >= 1000000 Then
                    Label154.Text = aSum(3).ToString("###,###")
                Else
                    Label154.Text = aSum(3).ToString("###,###.##")
                End If
                If aSum(4) >= 1000000 Then
                    Label155.Text = aSum(4).ToString("###,###")
                Else
                    Label155.Text = aSum(4).ToString("###,###.##")
                End If
                If aSum(5) >= 1000000 Then
                    Label156.Text = aSum(5).ToString("###,###")
                Else
                    Label156.Text = aSum(5).ToString("###,###.##")
                End If

                ' The overall product total uses the same million threshold, applied to the sum of
                ' the five columns.
                If aSum(1) + aSum(2) + aSum(3) + aSum(4) + aSum(5) >= 1000000 Then
                    ' Because the threshold applies to the sum, each column can show decimals
                    ' while the overall total does not.
                    Label151.Text = (aSum(1) + aSum(2) + aSum(3) + aSum(4) + aSum(5)).ToString("###,###")
                Else
                    Label151.Text = (aSum(1) + aSum(2) + aSum(3) + aSum(4) + aSum(5)).ToString("###,###.##")
                End If


                ' The size totals follow the same rule: a million or more is shown without
                ' decimals, and zero shows blank.
                If oSum(1) >= 1000000 Then
                    ' Label62 to Label66 show the size totals for A to E, and Label68 their sum.
                    Label62.Text = oSum(1).ToString("###,###")
                Else
                    Label62.Text = oSum(1).ToString("###,###.##")
                End If
                If oSum(2) >= 1000000 Then
                    Label63.Text = oSum(2).ToString("###,###")
                Else
                    Label63.Text = oSum(2).ToString("###,###.##")
                End If
                If oSum(3) >= 1000000 Then
                    Label64.Text = oSum(3).ToString("###,###")
                Else
                    Label64.Text = oSum(3).ToString("###,###.##")
                End If
                If oSum(4) >= 1000000 Then
                    Label65.Text = oSum(4).ToString("###,###")
                Else
                    Label65.Text = oSum(4).ToString("###,###.##")
                End If
                If oSum(5) >= 1000000 Then
                    Label66.Text = oSum(5).ToString("###,###")
                Else
                    Label66.Text = oSum(5).ToString("###,###.##")
                End If

                ' Example: sizes of 600,000 and 500,000 give 1,100,000, so the total drops its
                ' decimals while each column keeps them.
                If oSum(1) + oSum(2) + oSum(3) + oSum(4) + oSum(5) >= 1000000 Then
                    Label68.Text = (oSum(1) + oSum(2) + oSum(3) + oSum(4) + oSum(5)).ToString("###,###")
                Else
                    Label68.Text = (oSum(1) + oSum(2) + oSum(3) + oSum(4) + oSum(5)).ToString("###,###.##")
                End If

                ' frmMainForm values are read through ToString(), not Text. For a Label that
                ' string is "System.Windows.Forms.Label, Text: " followed by the text, so cutting
                ' 33 characters leaves the text with one leading space. For a TextBox the prefix
                ' "System.Windows.Forms.TextBox, Text: " is exactly 36 characters, which is why
                ' text-box sources use 36. If a source control changes type, the offset has to
                ' change with it. The "0" fallback only applies when the whole string is no longer
                ' than the offset.
                lblOptDCs.Text = frmMainForm.lblOptDCs.ToString()
                ' lblOptDCs is a Label on the main form, hence the 33-character cut, and the
                ' result keeps the leading space.
                If lblOptDCs.Text.Length > 33 Then
                    lblOptDCs.Text = lblOptDCs.Text.Substring(33)
                Else
                    lblOptDCs.Text = "0"
                End If
                ' txtOptCustomers is a TextBox, so its prefix is 36 characters and the text comes
                ' out without a leading space.
                lblOptCustomers.Text = frmMainForm.txtOptCustomers.ToString()
                If lblOptCustomers.Text.Length > 36 Then
                    ' The optimized customer count must stay numeric here, because the
                    ' service-percentage calculation below converts it to Long.
                    lblOptCustomers.Text = lblOptCustomers.Text.Substring(36)
                Else
                    lblOptCustomers.Text = "0"
                End If


                ' Label129 receives the optimized distance-violation count. It is the numerator of
                ' the optimized service percentage and of the per-product on-time figures.
                Label129.Text = frmMainForm.lblOptDisViolNo.ToString()
                If Label129.Text.Length > 33 Then
                    Label129.Text = Label129.Text.Substring(33)
                Else
                    Label129.Text = "0"
                End If
                ' Label126 is the simulated violation count, used the same way for the simulated
                ' side.
                Label126.Text = frmMainForm.lblSimDisViolNo.ToString()
                If Label126.Text.Length > 33 Then
                    Label126.Text = Label126.Text.Substring(33)
                Else
                    Label126.Text = "0"
                End If

                ' Label130 receives the optimized distance text. The cost layout later looks for
                ' "mi" or "km" in it to show a speed.
                Label130.Text = frmMainForm.lblOptDisViolMi.ToString()
                If Label130.Text.Length > 33 Then
                    Label130.Text = Label130.Text.Substring(33)
                Else
                    Label130.Text = "0"
                End If
                ' Label124 is the simulated distance text, parsed the same way for
                ' lblSimTransOutb.
                Label124.Text = frmMainForm.lblSimDisViolMi.ToString()
                If Label124.Text.Length > 33 Then
                    Label124.Text = Label124.Text.Substring(33)
                Else
                    Label124.Text = "0"
                End If

                ' Service percentage = 100 - violations / customers * 100. Example: 5 violations
                ' among 200 customers gives 97.5%. A result of 0 prints as just "%", because
                ' "###.##" shows nothing for zero. VB "/" on two Longs divides as Double, so
                ' nothing is truncated.
                If IsNumeric(lblOptCustomers.Text) And IsNumeric(Label129.Text) Then
                    ' CType to Long allows the leading space that the 33-character cut leaves.
                    If CType(lblOptCustomers.Text, Long) > 0 Then
                        ' Label53 shows the optimized service percentage.
                        Label53.Text = (100 - CType(Label129.Text, Long) / (CType(lblOptCustomers.Text, Long)) * 100).ToString("###.##") + "%"
                    Else
                        Label53.Text = "0%"
                    End If
                Else
                    Label53.Text = "0%"
                End If


                ' The three optimized checkboxes only copy the main form's state, and nothing here
                ' reads them back.
                If frmMainForm.cbxMainOptSuppliers.Checked = True Then
                    cbxOptSuppliers.Checked = True
                Else
                    cbxOptSuppliers.Checked = False
                End If

                If frmMainForm.cbxMainOptWhses.Checked = True Then
                    cbxOptWhses.Checked = True
                Else
                    cbxOptWhses.Checked = False
                End If


                If frmMainForm.cbxMainOptInTransPts.Checked = True Then
                    cbxOptInTransPts.Checked = True
                Else
                    cbxOptInTransPts.Checked = False
                End If

                ' lblSimDCs and lblSimCustomers are Labels on the main form, hence the 33 cut.
                lblSimDCs.Text = frmMainForm.lblSimDCs.ToString()
                If lblSimDCs.Text.Length > 33 Then
                    lblSimDCs.Text = lblSimDCs.Text.Substring(33)
                Else
                    lblSimDCs.Text = "0"
                End If

                ' lblSimCustomers must be numeric and positive for Label161 to be computed.
                ' Otherwise "0%" is shown.
                lblSimCustomers.Text = frmMainForm.lblSimCustomers.ToString()
                If lblSimCustomers.Text.Length > 33 Then
                    lblSimCustomers.Text = lblSimCustomers.Text.Substring(33)
                Else
                    lblSimCustomers.Text = "0"
                End If


                ' The simulated checkboxes mirror the main form in the same way as the optimized
                ' ones above.
                If frmMainForm.cbxMainSimSuppliers.Checked = True Then
                    cbxSimSuppliers.Checked = True
                Else
                    cbxSimSuppliers.Checked = False
                End If

                If frmMainForm.cbxMainSimWhses.Checked = True Then
                    cbxSimWhses.Checked = True
                Else
                    cbxSimWhses.Checked = False
                End If


                If frmMainForm.cbxMainSimInTransPts.Checked = True Then
                    cbxSimInTransPts.Checked = True
                Else
                    cbxSimInTransPts.Checked = False
                End If

                ' Same calculation for the simulated side, using Label126 and lblSimCustomers.
                If IsNumeric(lblSimCustomers.Text) And IsNumeric(Label126.Text) Then
                    If CType(lblSimCustomers.Text, Long) > 0 Then
                        ' Example: 12 violations among 300 simulated customers gives 96%.
                        Label161.Text = (100 - CType(Label126.Text, Long) / (CType(lblSimCustomers.Text, Long)) * 100).ToString("###.##") + "%"
                    Else
                        Label161.Text = "0%"
                    End If
                Else
                    Label161.Text = "0%"
                End If

                ''============ Lower Right column in Analytics Screen =============
                sMsg = frmMainForm.lblOptDCViolation.Text

                ' A value above 1 ticks the violation box, and for DC violations the value is also
                ' shown rounded to a whole percent. At 1 or below the box is cleared, but
                ' lblOptCapMaximum keeps its previous text. A non-numeric value leaves both as
                ' they were.
                If IsNumeric(sMsg) Then
                    ' These violation sources are read through Text, not ToString, so no prefix
                    ' needs cutting. IsNumeric protects the Decimal conversion.
                    If CType(sMsg, Decimal) > 1 Then
                        cbxOptDCViolation.Checked = True
                        ' "###" rounds to a whole number, so 112.6 shows "113%".
                        lblOptCapMaximum.Text = (CType(sMsg, Decimal)).ToString("###") + "%"
                    Else
                        cbxOptDCViolation.Checked = False
                    End If
                End If

                ' Source violations only tick or clear the checkbox; no maximum is shown for them.
                sMsg = frmMainForm.lblOptSrcViolation.Text
                If IsNumeric(sMsg) Then
                    If CType(sMsg, Decimal) > 1 Then
                        cbxOptSrcViolation.Checked = True
                    Else
                        cbxOptSrcViolation.Checked = False
                    End If
                End If

                ' The simulated DC violation follows the same rule as the optimized one and writes
                ' lblSimCapMaximum.
                sMsg = frmMainForm.lblSimDCViolation.Text
                If IsNumeric(sMsg) Then
                    If CType(sMsg, Decimal) > 1 Then
                        cbxSimDCViolation.Checked = True
                        lblSimCapMaximum.Text = (CType(sMsg, Decimal)).ToString("###") + "%"
                    Else
                        cbxSimDCViolation.Checked = False
                    End If

                End If

                ' As on the optimized side, a non-numeric source-violation text leaves
                ' cbxSimSrcViolation unchanged.
                sMsg = frmMainForm.lblSimSrcViolation.Text
                If IsNumeric(sMsg) Then
                    If CType(sMsg, Decimal) > 1 Then
                        cbxSimSrcViolation.Checked = True
                    Else
                        cbxSimSrcViolation.Checked = False
                    End If
                End If

                ' The chart colours are set before any PieChart call in the branches that follow.
                ChartColors("Facility")

                ' What each RouteCostBreakdown slot means depends on the mode. In the two routing
                ' branches, slot 1 feeds the warehouse variable cost, 2 the fixed cost, 3 the load
                ' total and 4 transport. In the two fleet branches, slot 3 is the variable cost, 1
                ' the fixed cost and 2 the loads. Slot 0 is the total in all four. Keep the label
                ' and main-form assignments in step with that mapping.
                If mCurrentSolutionID = 7 And mRouting = True Then
                    ' For route simulation the running figures take slots 1 to 4 in order, and
                    ' slot 0 becomes mCurrentSolutionCost.
                    CurrentWhsVarCost = RouteCostBreakdown(1)
                    CurrentWhsFixedCost = RouteCostBreakdown(2)
                    decTotalLoads = RouteCostBreakdown(3)
                    CurrentTransCost = RouteCostBreakdown(4)
                    mCurrentSolutionCost = RouteCostBreakdown(0)

                    ' Writing the results into the main-form labels is what lets the read-back
                    ' section further down pick them up. That section reads those labels, not
                    ' these local ones.
                    lblSimWhs.Text = RouteCostBreakdown(1)
                    ' Slot 1 goes to lblSimWhs and slot 2 to lblSimInv, and on the main form these
                    ' become lblSimWhsFx and lblSimWhsVr. The read-back later fills the fixed-cost
                    ' figure from lblSimWhsFx.
                    lblSimInv.Text = RouteCostBreakdown(2)
                    lblSimPrdt.Text = RouteCostBreakdown(3)
                    lblSimTrans.Text = RouteCostBreakdown(4)
                    lblSimSolutionCost.Text = RouteCostBreakdown(0)

                    ' These main-form labels are the source that the read-back section parses.
                    frmMainForm.lblSimTransCost.Text = lblSimTrans.Text
                    frmMainForm.lblSimWhsFx.Text = lblSimWhs.Text
                    frmMainForm.lblSimWhsVr.Text = lblSimInv.Text
                    frmMainForm.lblSimPrdtCost.Text = lblSimPrdt.Text
                    frmMainForm.lblSimCost.Text = lblSimSolutionCost.Text
                    ' The captions are set again here from the solution ID, whatever the first
                    ' detection wrote. An older caption on the main form is therefore corrected
                    ' for solution 7 with routing.
                    Label16.Text = "Stops (Route Simulation)"
                    Label31.Text = "Stops (Route Simulation)"
                    frmMainForm.lblGettingStarted.Text = "Stops (Route Simulation)"


                ElseIf mCurrentSolutionID = 8 And mRouting = True Then
                    ' Route optimization uses the same slot order as route simulation but writes
                    ' the optimized side.
                    CurrentWhsVarCost = RouteCostBreakdown(1)
                    CurrentWhsFixedCost = RouteCostBreakdown(2)
                    decTotalLoads = RouteCostBreakdown(3)
                    CurrentTransCost = RouteCostBreakdown(4)
                    mCurrentSolutionCost = RouteCostBreakdown(0)

                    ' The optimized local labels are written first, and their text is then copied
                    ' into the main-form text boxes.
                    lblOptWhs.Text = RouteCostBreakdown(1)
                    lblOptInv.Text = RouteCostBreakdown(2)
                    lblOptPrdt.Text = RouteCostBreakdown(3)
                    lblOptTrans.Text = RouteCostBreakdown(4)
                    lblOptSolutionCost.Text = RouteCostBreakdown(0)

                    ' The text boxes written here are the sources that the optimized read-back
                    ' cuts at 36 characters.
                    frmMainForm.txtOptTransCost.Text = lblOptTrans.Text
                    frmMainForm.txtOptWhsFx.Text = lblOptWhs.Text
                    frmMainForm.txtOptWhsVr.Text = lblOptInv.Text
                    frmMainForm.txtOptPrdtCost.Text = lblOptPrdt.Text
                    frmMainForm.txtOptCost.Text = lblOptSolutionCost.Text
                    ' After this, both the second slice-name detection and the Label16 tests see
                    ' the route-optimization caption.
                    Label16.Text = "Stops (Route Optimization)"
                    Label31.Text = "Stops (Route Optimization)"
                    frmMainForm.lblGettingStarted.Text = "Stops (Route Optimization)"


                ElseIf mCurrentSolutionID = 8 And mRouting = False And sRoutingRefresh = False And Label16.Text <> "Customers (Cross Dock Optimization)" Then
                    ' Label16 carries the caption set by the mode detection above. A Cross Dock
                    ' caption therefore keeps solution 8 without routing out of both fleet
                    ' branches and sends it to the general branch.
                    CurrentWhsVarCost = RouteCostBreakdown(3)
                    ' In fleet mode slot 3 is the variable cost and slot 1 the fixed cost, the
                    ' reverse of the routing order. Changing either mapping means changing the
                    ' labels and the pies together.
                    CurrentWhsFixedCost = RouteCostBreakdown(1)
                    decTotalLoads = RouteCostBreakdown(2)
                    CurrentTransCost = RouteCostBreakdown(4)
                    mCurrentSolutionCost = RouteCostBreakdown(0)

                    ' lblOptWhs gets slot 3 here, but in the routing branches it gets slot 1. The
                    ' main-form fixed-cost box therefore holds a different slot in each mode.
                    lblOptWhs.Text = RouteCostBreakdown(3)
                    lblOptInv.Text = RouteCostBreakdown(1)
                    lblOptPrdt.Text = RouteCostBreakdown(2)
                    lblOptTrans.Text = RouteCostBreakdown(4)
                    lblOptSolutionCost.Text = RouteCostBreakdown(0)

                    ' These text boxes are what the validation calls below receive through
                    ' ToString.
                    frmMainForm.txtOptTransCost.Text = lblOptTrans.Text
                    frmMainForm.txtOptWhsFx.Text = lblOptWhs.Text
                    frmMainForm.txtOptWhsVr.Text = lblOptInv.Text
                    frmMainForm.txtOptPrdtCost.Text = lblOptPrdt.Text
                    frmMainForm.txtOptCost.Text = lblOptSolutionCost.Text

                    ' The fleet caption is written after the main-form values, and the second
                    ' slice-name detection relies on it.
                    Label16.Text = "Stops (Fleet Optimization)"
                    Label31.Text = "Stops (Fleet Optimization)"
                    frmMainForm.lblGettingStarted.Text = "Stops (Fleet Optimization)"


                    ' Each call gets the main-form control's ToString() plus the prefix length to
                    ' skip: 36 for these text boxes, 33 for the simulated labels.
                    ' mCurrentSolutionCost takes decDummy right after the last call, and decDummy
                    ' is then zeroed so the next block starts from 0. Keep this order.
                    DisplayMonitorValidation(frmMainForm.txtOptTransCost.ToString(), lblOptTrans.Text, 36, 11, CurrentTransCost, 0)
                    DisplayMonitorValidation(frmMainForm.txtOptWhsFx.ToString(), lblOptWhs.Text, 36, 11, CurrentWhsFixedCost, 0)
                    DisplayMonitorValidation(frmMainForm.txtOptWhsVr.ToString(), lblOptInv.Text, 36, 11, CurrentWhsVarCost, 0)
                    DisplayMonitorValidation(frmMainForm.txtOptPrdtCost.ToString(), lblOptPrdt.Text, 36, 11, decTotalLoads, 0)
                    DisplayMonitorValidation(frmMainForm.txtOptCost.ToString(), lblOptSolutionCost.Text, 36, 11, decDummy, 0)
                    mCurrentSolutionCost = decDummy
                    decDummy = 0

                    ' CType to Long rounds to the nearest whole number with halves going to even,
                    ' so 2.5 loads become 2 and 3.5 become 4.
                    sTTLPrdtCost0 = CType(decTotalLoads, Long)

                    ' A zero or negative total draws the pie with all four slices at 0 but keeps
                    ' the mode's slice names.
                    If mCurrentSolutionCost > 0 Then
                        ' The slice order passed is fixed cost, variable cost, loads and
                        ' transport, labelled Trans In, Trans Out, Whs/Prdt and Layovers.
                        PieChart("Opt", CurrentWhsFixedCost, CurrentWhsVarCost, sTTLPrdtCost0, CurrentTransCost, "Trans In", "Trans Out", "Whs/Prdt", "Layovers")
                    Else
                        PieChart("Opt", 0, 0, 0, 0, "Trans In", "Trans Out", "Whs/Prdt", "Layovers")
                    End If


                ElseIf mCurrentSolutionID = 8 And mRouting = False And sRoutingRefresh = True And Label16.Text <> "Customers (Cross Dock Optimization)" Then
                    ' In a fleet routing refresh, the optimized and simulated columns are both
                    ' filled from the same RouteCostBreakdown slots. The two pies and cost columns
                    ' therefore show identical figures.
                    CurrentWhsVarCost = RouteCostBreakdown(3)
                    ' The refresh path begins with the same slot mapping as the fleet optimization
                    ' branch above.
                    CurrentWhsFixedCost = RouteCostBreakdown(1)
                    decTotalLoads = RouteCostBreakdown(2)
                    CurrentTransCost = RouteCostBreakdown(4)
                    mCurrentSolutionCost = RouteCostBreakdown(0)

                    lblOptWhs.Text = RouteCostBreakdown(3)
                    lblOptInv.Text = RouteCostBreakdown(1)
                    lblOptPrdt.Text = RouteCostBreakdown(2)
                    lblOptTrans.Text = RouteCostBreakdown(4)
                    lblOptSolutionCost.Text = RouteCostBreakdown(0)

                    frmMainForm.txtOptTransCost.Text = lblOptTrans.Text
                    frmMainForm.txtOptWhsFx.Text = lblOptWhs.Text
                    frmMainForm.txtOptWhsVr.Text = lblOptInv.Text
                    frmMainForm.txtOptPrdtCost.Text = lblOptPrdt.Text
                    frmMainForm.txtOptCost.Text = lblOptSolutionCost.Text

                    Label16.Text = "Stops (Fleet Optimization)"
                    Label31.Text = "Stops (Fleet Optimization)"
                    frmMainForm.lblGettingStarted.Text = "Stops (Fleet Optimization)"


                    ' The optimized validation runs before the simulated side is filled, so the
                    ' optimized pie is drawn from these results.
                    DisplayMonitorValidation(frmMainForm.txtOptTransCost.ToString(), lblOptTrans.Text, 36, 11, CurrentTransCost, 0)
                    DisplayMonitorValidation(frmMainForm.txtOptWhsFx.ToString(), lblOptWhs.Text, 36, 11, CurrentWhsFixedCost, 0)
                    DisplayMonitorValidation(frmMainForm.txtOptWhsVr.ToString(), lblOptInv.Text, 36, 11, CurrentWhsVarCost, 0)
                    DisplayMonitorValidation(frmMainForm.txtOptPrdtCost.ToString(), lblOptPrdt.Text, 36, 11, decTotalLoads, 0)
                    DisplayMonitorValidation(frmMainForm.txtOptCost.ToString(), lblOptSolutionCost.Text, 36, 11, decDummy, 0)
                    mCurrentSolutionCost = decDummy
                    decDummy = 0

                    ' sTTLPrdtCost0 is recomputed from decTotalLoads after validation, so the pie
                    ' uses the validated figure.
                    sTTLPrdtCost0 = CType(decTotalLoads, Long)

                    ' A zero or negative total gives the optimized pie four zero slices with the
                    ' fleet names.
                    If mCurrentSolutionCost > 0 Then
                        PieChart("Opt", CurrentWhsFixedCost, CurrentWhsVarCost, sTTLPrdtCost0, CurrentTransCost, "Trans In", "Trans Out", "Whs/Prdt", "Layovers")
                    Else
                        PieChart("Opt", 0, 0, 0, 0, "Trans In", "Trans Out", "Whs/Prdt", "Layovers")
                    End If


                    ' The running figures are loaded again from the same slots before the
                    ' simulated side. The simulated block therefore starts from
                    ' RouteCostBreakdown, not from whatever the optimized block left in them.
                    CurrentWhsVarCost = RouteCostBreakdown(3)
                    CurrentWhsFixedCost = RouteCostBreakdown(1)
                    decTotalLoads = RouteCostBreakdown(2)
                    CurrentTransCost = RouteCostBreakdown(4)
                    mCurrentSolutionCost = RouteCostBreakdown(0)

                    ' The simulated labels get the same slot mapping as the optimized ones just
                    ' above.
                    lblSimWhs.Text = RouteCostBreakdown(3)
                    lblSimInv.Text = RouteCostBreakdown(1)
                    lblSimPrdt.Text = RouteCostBreakdown(2)
                    lblSimTrans.Text = RouteCostBreakdown(4)
                    lblSimSolutionCost.Text = RouteCostBreakdown(0)

                    ' Writing these main-form labels is what lets the simulated read-back further
                    ' down find the values.
                    frmMainForm.lblSimTransCost.Text = lblSimTrans.Text
                    frmMainForm.lblSimWhsFx.Text = lblSimWhs.Text
                    frmMainForm.lblSimWhsVr.Text = lblSimInv.Text
                    frmMainForm.lblSimPrdtCost.Text = lblSimPrdt.Text
                    frmMainForm.lblSimCost.Text = lblSimSolutionCost.Text
                    Label16.Text = "Stops (Fleet Optimization)"
                    Label31.Text = "Stops (Fleet Optimization)"
                    frmMainForm.lblGettingStarted.Text = "Stops (Fleet Optimization)"


                    ' The simulated validation uses offset 33, because its sources are Labels.
                    DisplayMonitorValidation(frmMainForm.lblSimTransCost.ToString(), lblSimTrans.Text, 33, 11, CurrentTransCost, 0)
                    DisplayMonitorValidation(frmMainForm.lblSimWhsFx.ToString(), lblSimWhs.Text, 33, 11, CurrentWhsFixedCost, 0)
                    DisplayMonitorValidation(frmMainForm.lblSimWhsVr.ToString(), lblSimInv.Text, 33, 11, CurrentWhsVarCost, 0)
                    DisplayMonitorValidation(frmMainForm.lblSimPrdtCost.ToString(), lblSimPrdt.Text, 33, 11, decTotalLoads, 0)
                    DisplayMonitorValidation(frmMainForm.lblSimCost.ToString(), lblSimSolutionCost.Text, 33, 11, decDummy, 0)
                    ' mCurrentSolutionCost now reflects the simulated validation, and it gates the
                    ' simulated pie below.
                    mCurrentSolutionCost = decDummy

                    ' The total is shown as plain CStr of mCurrentSolutionCost, without thousands
                    ' separators.
                    lblSimSolutionCost.Text = CStr(mCurrentSolutionCost)

                    ' decDummy is cleared after each block, so the next total validation starts
                    ' from 0.
                    decDummy = 0

                    ' The load figure is rounded to a Long again for the simulated pie.
                    sTTLPrdtCost0 = CType(decTotalLoads, Long)

                    If mCurrentSolutionCost > 0 Then
                        ' The simulated pie in this path uses the same fleet slice names as the
                        ' optimized pie.
                        PieChart("Sim", CurrentWhsFixedCost, CurrentWhsVarCost, sTTLPrdtCost0, CurrentTransCost, "Trans In", "Trans Out", "Whs/Prdt", "Layovers")
                    Else
                        PieChart("Sim", 0, 0, 0, 0, "Trans In", "Trans Out", "Whs/Prdt", "Layovers")
                    End If
                Else

                    ' Only solution IDs other than 0, 7 and 8 relabel the captions as Network
                    ' Assignments. ID 0 keeps whatever caption was already set.
                    If mCurrentSolutionID <> 7 And mCurrentSolutionID <> 8 And mCurrentSolutionID <> 0 Then

                        ' These Network Assignments captions replace whatever the first detection
                        ' wrote, so the second detection below falls to the Facility names.
                        Label16.Text = "Customers (Network Assignments)"
                        Label31.Text = "Customers (Network Assignments)"
                        frmMainForm.lblGettingStarted.Text = "Customers (Network Assignments)"
                    End If

                    ' In the general branch the same validation sequence runs for both sides, with
                    ' offset 36 for the optimized text boxes and 33 for the simulated labels.
                    DisplayMonitorValidation(frmMainForm.txtOptTransCost.ToString(), lblOptTrans.Text, 36, 11, CurrentTransCost, 0)
                    DisplayMonitorValidation(frmMainForm.txtOptWhsFx.ToString(), lblOptWhs.Text, 36, 11, CurrentWhsFixedCost, 0)
                    DisplayMonitorValidation(frmMainForm.txtOptWhsVr.ToString(), lblOptInv.Text, 36, 11, CurrentWhsVarCost, 0)
                    DisplayMonitorValidation(frmMainForm.txtOptPrdtCost.ToString(), lblOptPrdt.Text, 36, 11, decTotalLoads, 0)
                    DisplayMonitorValidation(frmMainForm.txtOptCost.ToString(), lblOptSolutionCost.Text, 36, 11, decDummy, 0)
                    ' mCurrentSolutionCost takes the optimized validation result, and that result
                    ' gates the optimized pie.
                    mCurrentSolutionCost = decDummy
                    decDummy = 0

                    ' decTotalLoads is still 0 here unless DisplayMonitorValidation changed it, so
                    ' sTTLPrdtCost0 is often 0 in this branch.
                    sTTLPrdtCost0 = CType(decTotalLoads, Long)


                    ' The slice names are worked out again from the caption as it stands now.
                    ' Unlike the first detection, the fleet case here is skipped when the caption
                    ' contains Cross Dock.
                    If frmMainForm.lblGettingStarted.ToString().Contains("Stops (Route Optimization)") Or (mCurrentSolutionID = 8 And mRouting = True) Then

                        ' Route optimization matches first by caption or by solution 8 with
                        ' routing, as in the first detection.
                        RxID = "TransVr"
                        PrdtID = "TransFx"
                        SimA0 = "Wages"
                        SimB0 = "Layovers"

                    ElseIf frmMainForm.lblGettingStarted.ToString().Contains("Stops (Route Simulation)") Or (mCurrentSolutionID = 7 And mRouting = True) Then

                        RxID = "TransVr"
                        PrdtID = "TransFx"
                        SimA0 = "Wages"
                        SimB0 = "Layovers"

                    ElseIf frmMainForm.lblGettingStarted.ToString().Contains("Stops (Fleet Optimization)") Or (mCurrentSolutionID = 8 And mRouting = False And Not frmMainForm.lblGettingStarted.ToString().Contains("Customers (Cross Dock Optimization)")) Then

                        ' Solution 8 without routing counts as fleet only when the caption does
                        ' not mention Cross Dock. Cross Dock runs therefore get the Facility
                        ' names.
                        RxID = "Trans In"
                        PrdtID = "Trans Out"
                        SimA0 = "Whs/Prdt"
                        SimB0 = "Layovers"
                    Else
                        ' Anything else, including Network Assignments, gets the Facility,
                        ' Inventory, Product and Transport names.
                        RxID = "Facility"
                        PrdtID = "Inventory"
                        SimA0 = "Product"
                        SimB0 = "Transport"
                    End If

                    ' The optimized pie in the general branch uses the names just chosen, not
                    ' literals.
                    If mCurrentSolutionCost > 0 Then
                        PieChart("Opt", CurrentWhsFixedCost, CurrentWhsVarCost, sTTLPrdtCost0, CurrentTransCost, RxID, PrdtID, SimA0, SimB0)
                    Else
                        PieChart("Opt", 0, 0, 0, 0, RxID, PrdtID, SimA0, SimB0)
                    End If


                    ' This is reached only when Label16 shows the Cross Dock caption, because the
                    ' fleet refresh branch above takes every other solution 8 refresh without
                    ' routing. The optimized texts are copied to the simulated side, with blanks
                    ' as "0".
                    If mCurrentSolutionID = 8 And mRouting = False And sRoutingRefresh = True Then

                        lblSimWhs.Text = lblOptWhs.Text
                        If lblSimWhs.Text = "" Then lblSimWhs.Text = "0"
                        lblSimInv.Text = lblOptInv.Text
                        If lblSimInv.Text = "" Then lblSimInv.Text = "0"
                        lblSimPrdt.Text = lblOptPrdt.Text
                        If lblSimPrdt.Text = "" Then lblSimPrdt.Text = "0"
                        lblSimTrans.Text = lblOptTrans.Text
                        If lblSimTrans.Text = "" Then lblSimTrans.Text = "0"
                        ' The simulated total copies mCurrentSolutionCost as plain CStr, so it
                        ' carries no thousands separators.
                        lblSimSolutionCost.Text = CStr(mCurrentSolutionCost)
                        If lblSimSolutionCost.Text = "" Then lblSimSolutionCost.Text = "0"


                        ' These main-form simulated labels are the source of the validation and
                        ' read-back that follow.
                        frmMainForm.lblSimTransCost.Text = lblSimTrans.Text
                        frmMainForm.lblSimWhsFx.Text = lblSimWhs.Text
                        frmMainForm.lblSimWhsVr.Text = lblSimInv.Text
                        frmMainForm.lblSimPrdtCost.Text = lblSimPrdt.Text
                        frmMainForm.lblSimCost.Text = lblSimSolutionCost.Text

                    End If

                    ' The simulated validation runs in the general branch whatever the solution ID
                    ' is.
                    DisplayMonitorValidation(frmMainForm.lblSimTransCost.ToString(), lblSimTrans.Text, 33, 11, CurrentTransCost, 0)
                    DisplayMonitorValidation(frmMainForm.lblSimWhsFx.ToString(), lblSimWhs.Text, 33, 11, CurrentWhsFixedCost, 0)
                    DisplayMonitorValidation(frmMainForm.lblSimWhsVr.ToString(), lblSimInv.Text, 33, 11, CurrentWhsVarCost, 0)
                    DisplayMonitorValidation(frmMainForm.lblSimPrdtCost.ToString(), lblSimPrdt.Text, 33, 11, decTotalLoads, 0)
                    DisplayMonitorValidation(frmMainForm.lblSimCost.ToString(), lblSimSolutionCost.Text, 33, 11, decDummy, 0)
                    ' mCurrentSolutionCost now holds the simulated result, so the optimized result
                    ' from above is replaced.
                    mCurrentSolutionCost = decDummy

                    ' The local simulated total again shows plain CStr of the validated cost.
                    lblSimSolutionCost.Text = CStr(mCurrentSolutionCost)

                    decDummy = 0
                    sTTLPrdtCost0 = CType(decTotalLoads, Long)

                    ' The simulated pie of the general branch is drawn only when the simulated
                    ' total is positive.
                    If mCurrentSolutionCost > 0 Then
                        PieChart("Sim", CurrentWhsFixedCost, CurrentWhsVarCost, sTTLPrdtCost0, CurrentTransCost, RxID, PrdtID, SimA0, SimB0)
                    Else
                        PieChart("Sim", 0, 0, 0, 0, RxID, PrdtID, SimA0, SimB0)

                    End If

                End If


                ' From here every simulated figure is read back from the main-form labels that the
                ' branches above wrote. Whichever branch ran, these labels feed the pies and bars
                ' that follow. The raw number is parsed before formatValue rewrites the text,
                ' because afterwards only the formatted text is left. oWhsFxCost0 and the other
                ' o-prefixed variables hold simulated figures; the s-prefixed ones further down
                ' hold optimized figures.
                lblSimWhs.Text = frmMainForm.lblSimWhsFx.ToString()
                If lblSimWhs.Text.Length > 33 Then
                    If IsNumeric(lblSimWhs.Text.Substring(33)) Then
                        ' CType to Long rounds any fraction to the nearest whole number, with
                        ' halves to even, so "1234.5" becomes 1234.
                        oWhsFxCost0 = CType(lblSimWhs.Text.Substring(33), Long)
                    Else
                        oWhsFxCost0 = 0
                    End If
                    ' formatValue's result replaces the raw text. The second argument is 11 for
                    ' every cost figure here and 9 for the CO2 figures.
                    lblSimWhs.Text = formatValue(lblSimWhs.Text.Substring(33), 11)
                    ' An empty formatted result is shown as "0", so the route-simulation test
                    ' below always has text.
                    If lblSimWhs.Text = "" Then lblSimWhs.Text = "0"
                    'WhsFx IT
                    If mCurrentSolutionID = 7 And mRouting = True Then
                        ' The running fixed cost is overwritten from the simulated label only in
                        ' route simulation.
                        If IsNumeric(lblSimWhs.Text) Then
                            ' For route simulation, the formatted text is parsed back into the
                            ' running cost. Text that is not numeric becomes "0" and leaves the
                            ' cost unchanged.
                            CurrentWhsFixedCost = CType(lblSimWhs.Text, Long)
                        Else
                            ' Text that is not numeric becomes "0" without changing
                            ' CurrentWhsFixedCost.
                            lblSimWhs.Text = "0"
                        End If

                    End If

                Else
                    ' A main-form label whose ToString is no longer than 33 characters is treated
                    ' as 0.
                    lblSimWhs.Text = "0"
                    oWhsFxCost0 = 0
                End If


                ' The simulated variable warehouse cost follows the same steps as the fixed cost
                ' above.
                lblSimInv.Text = frmMainForm.lblSimWhsVr.ToString()
                If lblSimInv.Text.Length > 33 Then
                    If IsNumeric(lblSimInv.Text.Substring(33)) Then
                        oWhsVarCost0 = CType(lblSimInv.Text.Substring(33), Long)
                    Else
                        oWhsVarCost0 = 0
                    End If
                    lblSimInv.Text = formatValue(lblSimInv.Text.Substring(33), 11)
                    If lblSimInv.Text = "" Then lblSimInv.Text = "0"
                    'WhsVr IT
                    If mCurrentSolutionID = 7 And mRouting = True Then
                        If IsNumeric(lblSimInv.Text) Then
                            ' Route simulation copies the formatted variable cost into
                            ' CurrentWhsVarCost.
                            CurrentWhsVarCost = CType(lblSimInv.Text, Long)
                        Else
                            lblSimInv.Text = "0"
                        End If

                    End If

                Else
                    lblSimInv.Text = "0"
                    oWhsVarCost0 = 0
                End If


                ' The simulated product (load) cost follows the same steps. Route simulation
                ' writes it into sTTLPrdtCost0 rather than into a Current figure.
                lblSimPrdt.Text = frmMainForm.lblSimPrdtCost.ToString()
                If lblSimPrdt.Text.Length > 33 Then
                    If IsNumeric(lblSimPrdt.Text.Substring(33)) Then
                        oPrdtCost0 = CType(lblSimPrdt.Text.Substring(33), Long)
                    Else
                        oPrdtCost0 = 0
                    End If
                    lblSimPrdt.Text = formatValue(lblSimPrdt.Text.Substring(33), 11)
                    If lblSimPrdt.Text = "" Then lblSimPrdt.Text = "0"
                    'Prdt IT
                    If mCurrentSolutionID = 7 And mRouting = True Then
                        If IsNumeric(lblSimPrdt.Text) Then
                            ' For route simulation this is the value that the load slice of later
                            ' running-figure pies uses.
                            sTTLPrdtCost0 = CType(lblSimPrdt.Text, Long)
                        Else
                            lblSimPrdt.Text = "0"
                        End If

                    End If

                Else
                    lblSimPrdt.Text = "0"
                    oPrdtCost0 = 0
                End If


                ' The simulated transport cost is read back the same way. Route simulation copies
                ' it into CurrentTransCost.
                lblSimTrans.Text = frmMainForm.lblSimTransCost.ToString()
                If lblSimTrans.Text.Length > 33 Then
                    If IsNumeric(lblSimTrans.Text.Substring(33)) Then
                        oTransCost0 = CType(lblSimTrans.Text.Substring(33), Long)
                    Else
                        oTransCost0 = 0
                    End If
                    lblSimTrans.Text = formatValue(lblSimTrans.Text.Substring(33), 11)
                    If lblSimTrans.Text = "" Then lblSimTrans.Text = "0"
                    'Trans IT
                    If mCurrentSolutionID = 7 And mRouting = True Then
                        If IsNumeric(lblSimTrans.Text) Then
                            CurrentTransCost = CType(lblSimTrans.Text, Long)
                        Else
                            lblSimTrans.Text = "0"
                        End If

                    End If

                Else
                    lblSimTrans.Text = "0"
                    oTransCost0 = 0
                End If

                ' For the total, the raw parse goes to ra rather than to an o-prefixed figure.
                lblSimSolutionCost.Text = frmMainForm.lblSimCost.ToString()
                If lblSimSolutionCost.Text.Length > 33 Then
                    If IsNumeric(lblSimSolutionCost.Text.Substring(33)) Then
                        ' ra changes only when the text is numeric; otherwise it keeps its earlier
                        ' value.
                        ra = CType(lblSimSolutionCost.Text.Substring(33), Long)
                    End If

                    lblSimSolutionCost.Text = formatValue(lblSimSolutionCost.Text.Substring(33), 11)
                    If lblSimSolutionCost.Text = "" Then lblSimSolutionCost.Text = "0"

                    'Total IT
                    If mCurrentSolutionID = 7 And mRouting = True Then
                        If IsNumeric(lblSimSolutionCost.Text) Then
                            ' Route simulation sets mCurrentSolutionCost from the formatted
                            ' simulated total.
                            mCurrentSolutionCost = CType(lblSimSolutionCost.Text, Long)
                        Else
                            lblSimSolutionCost.Text = "0"
                        End If
                        ' In route simulation the displayed total ends up as CStr of
                        ' mCurrentSolutionCost, without the formatValue text.
                        lblSimSolutionCost.Text = CStr(mCurrentSolutionCost)
                    End If

                Else
                    lblSimSolutionCost.Text = "0"
                End If

                ' Optimized figures come from frmMainForm text boxes, so the prefix cut here is 36
                ' characters, against 33 for the simulated labels above.
                lblOptWhs.Text = frmMainForm.txtOptWhsFx.ToString()

                ' The optimized fixed cost takes the 36-character TextBox prefix.
                If lblOptWhs.Text.Length > 36 Then
                    If IsNumeric(lblOptWhs.Text.Substring(36)) Then
                        ' sWhsFxCost0 gets the rounded Long only when the raw text is numeric.
                        sWhsFxCost0 = CType(lblOptWhs.Text.Substring(36), Long)

                    Else
                        sWhsFxCost0 = 0
                    End If
                    ' Unlike the simulated side, an empty formatted result is not replaced with
                    ' "0" here.
                    lblOptWhs.Text = formatValue(lblOptWhs.Text.Substring(36), 11)
                    'WhsFx IT
                    If mCurrentSolutionID = 8 And mRouting = True Then
                        ' For solution 8 with routing, the formatted optimized text is parsed back
                        ' into the running figures, just as route simulation does on the simulated
                        ' side.
                        If IsNumeric(lblOptWhs.Text) Then
                            ' Route optimization (solution 8 with routing) copies the formatted
                            ' optimized value into the running fixed cost.
                            CurrentWhsFixedCost = CType(lblOptWhs.Text, Long)
                        Else
                            lblOptWhs.Text = "0"
                        End If

                    End If


                Else
                    lblOptWhs.Text = "0"
                    sWhsFxCost0 = 0

                End If

                ' txtOptWhsVr feeds both sWhsVarCost0 and the optimized variable-cost label.
                lblOptInv.Text = frmMainForm.txtOptWhsVr.ToString()
                If IsNumeric(lblOptInv.Text.Substring(36)) Then
                    sWhsVarCost0 = CType(lblOptInv.Text.Substring(36), Long)
                Else
                    sWhsVarCost0 = 0
                End If
                ' The formatting step here runs only when the text is longer than the 36-character
                ' prefix.
                If lblOptInv.Text.Length > 36 Then

                    lblOptInv.Text = formatValue(lblOptInv.Text.Substring(36), 11)
                    'WhsVr IT
                    If mCurrentSolutionID = 8 And mRouting = True Then
                        If IsNumeric(lblOptInv.Text) Then
                            ' Solution 8 with routing overwrites CurrentWhsVarCost from the
                            ' formatted optimized text.
                            CurrentWhsVarCost = CType(lblOptInv.Text, Long)
                        Else
                            lblOptInv.Text = "0"
                        End If

                    End If


                Else
                    lblOptInv.Text = "0"
                    sWhsVarCost0 = 0

                End If

                ' The optimized product cost follows the same pattern as the fixed cost.
                lblOptPrdt.Text = frmMainForm.txtOptPrdtCost.ToString()
                If lblOptPrdt.Text.Length > 36 Then
                    If IsNumeric(lblOptPrdt.Text.Substring(36)) Then
                        sPrdtCost0 = CType(lblOptPrdt.Text.Substring(36), Long)
                    Else
                        sPrdtCost0 = 0
                    End If

                    lblOptPrdt.Text = formatValue(lblOptPrdt.Text.Substring(36), 11)
                    'Prdt IT
                    If mCurrentSolutionID = 8 And mRouting = True Then
                        If IsNumeric(lblOptPrdt.Text) Then
                            ' For solution 8 with routing, the optimized product cost becomes the
                            ' load slice, sTTLPrdtCost0.
                            sTTLPrdtCost0 = CType(lblOptPrdt.Text, Long)
                        Else
                            lblOptPrdt.Text = "0"
                        End If
                    End If

                Else
                    lblOptPrdt.Text = "0"
                    sPrdtCost0 = 0

                End If

                ' The optimized transport cost is read back from txtOptTransCost.
                lblOptTrans.Text = frmMainForm.txtOptTransCost.ToString()
                If lblOptTrans.Text.Length > 36 Then
                    If IsNumeric(lblOptTrans.Text.Substring(36)) Then
                        sTransCost0 = CType(lblOptTrans.Text.Substring(36), Long)
                    Else
                        sTransCost0 = 0
                    End If

                    lblOptTrans.Text = formatValue(lblOptTrans.Text.Substring(36), 11)
                    'Trans IT
                    If mCurrentSolutionID = 8 And mRouting = True Then
                        If IsNumeric(lblOptTrans.Text) Then
                            ' Solution 8 with routing copies it into CurrentTransCost.
                            CurrentTransCost = CType(lblOptTrans.Text, Long)
                        Else
                            lblOptTrans.Text = "0"
                        End If
                    End If

                Else
                    lblOptTrans.Text = "0"
                    sTransCost0 = 0
                End If

                ' The optimized total is the last figure read back, and the cost bars and the
                ' ratio below are taken from it.
                lblOptSolutionCost.Text = frmMainForm.txtOptCost.ToString()
                If lblOptSolutionCost.Text.Length > 36 Then
                    If IsNumeric(lblOptSolutionCost.Text.Substring(36)) Then
                        ' CType gives a Long, which is stored boxed in the Object variable.
                        sSolutionCost0 = CType(lblOptSolutionCost.Text.Substring(36), Long)
                    Else
                        sSolutionCost0 = 0
                    End If

                    ' The formatted optimized total is what the cost bars and the cost ratio
                    ' compare further down.
                    lblOptSolutionCost.Text = formatValue(lblOptSolutionCost.Text.Substring(36), 11)
                    'Total IT
                    If mCurrentSolutionID = 8 And mRouting = True Then
                        If IsNumeric(lblOptSolutionCost.Text) Then
                            ' With routing, solution 8 takes mCurrentSolutionCost from the
                            ' optimized total, and that value gates the final pies.
                            mCurrentSolutionCost = CType(lblOptSolutionCost.Text, Long)
                        Else
                            lblOptSolutionCost.Text = "0"
                        End If
                    End If

                Else
                    lblOptSolutionCost.Text = "0"
                    sSolutionCost0 = 0
                End If



                ' When a simulated total exists, zero components are blanked so only the non-zero
                ' parts show. When the total is blank or "0", blank components become "0" instead.
                ' The test is on the exact text "0".
                If lblSimSolutionCost.Text.Trim <> "" And lblSimSolutionCost.Text <> "0" Then
                    ' A component is blanked only when its trimmed text is exactly "0". Formatted
                    ' zeros such as "0.00" are left as they are.
                    If lblSimTrans.Text.Trim() = "0" Then lblSimTrans.Text = ""
                    If lblSimWhs.Text.Trim() = "0" Then lblSimWhs.Text = ""
                    If lblSimInv.Text.Trim() = "0" Then lblSimInv.Text = ""
                    If lblSimPrdt.Text.Trim() = "0" Then lblSimPrdt.Text = ""
                Else
                    ' With no simulated total, blank components become "0" so the columns do not
                    ' look empty.
                    If lblSimTrans.Text.Trim() = "" Then lblSimTrans.Text = "0"
                    If lblSimWhs.Text.Trim() = "" Then lblSimWhs.Text = "0"
                    If lblSimInv.Text.Trim() = "" Then lblSimInv.Text = "0"
                    If lblSimPrdt.Text.Trim() = "" Then lblSimPrdt.Text = "0"
                    If lblSimSolutionCost.Text.Trim() = "" Then lblSimSolutionCost.Text = "0"
                End If

                ' These are the last PieChart calls in the method, made after the read-back.
                ' Solution 7 draws both pies whatever mRouting is. Its simulated pie takes
                ' RouteCostBreakdown slots 1 to 4 in order, and its optimized pie takes the
                ' figures read from the text boxes.
                If mCurrentSolutionCost > 0 Then
                    If mCurrentSolutionID = 7 Then
                        ' The simulated pie for solution 7 checks RouteCostBreakdown(0) rather
                        ' than mCurrentSolutionCost.
                        If RouteCostBreakdown(0) > 0 Then
                            PieChart("Sim", RouteCostBreakdown(1), RouteCostBreakdown(2), RouteCostBreakdown(3), RouteCostBreakdown(4), RxID, PrdtID, SimA0, SimB0)
                        Else
                            PieChart("Sim", 0, 0, 0, 0, RxID, PrdtID, SimA0, SimB0)
                        End If
                        ' The optimized pie is zeroed only when the formatted total is exactly
                        ' "0". An empty text still draws the s-prefixed figures.
                        If lblOptSolutionCost.Text <> "0" Then
                            PieChart("Opt", sWhsFxCost0, sWhsVarCost0, sPrdtCost0, sTransCost0, RxID, PrdtID, SimA0, SimB0)
                        Else
                            PieChart("Opt", 0, 0, 0, 0, RxID, PrdtID, SimA0, SimB0)
                        End If
                    ElseIf mCurrentSolutionID = 8 And mRouting = True Then
                        ' With routing, solution 8 draws its optimized pie from RouteCostBreakdown
                        ' slots 1 to 4, the same order as the routing branches above.
                        If RouteCostBreakdown(0) > 0 Then
                            PieChart("Opt", RouteCostBreakdown(1), RouteCostBreakdown(2), RouteCostBreakdown(3), RouteCostBreakdown(4), RxID, PrdtID, SimA0, SimB0)
                        Else
                            PieChart("Opt", 0, 0, 0, 0, RxID, PrdtID, SimA0, SimB0)
                        End If
                        ' Its simulated pie uses the o-prefixed figures read back from the
                        ' main-form labels.
                        If lblSimSolutionCost.Text <> "0" Then
                            PieChart("Sim", oWhsFxCost0, oWhsVarCost0, oPrdtCost0, oTransCost0, RxID, PrdtID, SimA0, SimB0)
                        Else
                            PieChart("Sim", 0, 0, 0, 0, RxID, PrdtID, SimA0, SimB0)
                        End If

                    ElseIf mCurrentSolutionID = 8 And mRouting = False And sRoutingRefresh = False Then

                        ' The fleet optimization path draws the optimized pie from the running
                        ' figures when RouteCostBreakdown(0) is positive.
                        If RouteCostBreakdown(0) > 0 Then
                            PieChart("Opt", CurrentWhsFixedCost, CurrentWhsVarCost, sTTLPrdtCost0, CurrentTransCost, RxID, PrdtID, SimA0, SimB0)

                        Else
                            PieChart("Opt", 0, 0, 0, 0, RxID, PrdtID, SimA0, SimB0)
                        End If
                        If lblSimSolutionCost.Text <> "0" Then
                            PieChart("Sim", oWhsFxCost0, oWhsVarCost0, oPrdtCost0, oTransCost0, RxID, PrdtID, SimA0, SimB0)
                        Else
                            PieChart("Sim", 0, 0, 0, 0, RxID, PrdtID, SimA0, SimB0)
                        End If

                    ElseIf mCurrentSolutionID = 8 And mRouting = False And sRoutingRefresh = True Then

                        ' In the fleet refresh path the simulated pie takes the running figures,
                        ' and the optimized pie below takes the o-prefixed figures read from the
                        ' simulated main-form labels.
                        If RouteCostBreakdown(0) > 0 Then
                            PieChart("Sim", CurrentWhsFixedCost, CurrentWhsVarCost, sTTLPrdtCost0, CurrentTransCost, RxID, PrdtID, SimA0, SimB0)
                        Else
                            PieChart("Sim", 0, 0, 0, 0, RxID, PrdtID, SimA0, SimB0)
                        End If
                        If lblOptSolutionCost.Text <> "0" Then
                            PieChart("Opt", oWhsFxCost0, oWhsVarCost0, oPrdtCost0, oTransCost0, RxID, PrdtID, SimA0, SimB0)
                        Else
                            PieChart("Opt", 0, 0, 0, 0, RxID, PrdtID, SimA0, SimB0)
                        End If

                    Else
                        ' Solution IDs other than 7 and 8 end up here and draw only the simulated
                        ' pie, from the running figures.
                        PieChart("Sim", CurrentWhsFixedCost, CurrentWhsVarCost, sTTLPrdtCost0, CurrentTransCost, RxID, PrdtID, SimA0, SimB0)
                    End If
                Else
                    ' With no positive total, the simulated pie is drawn with all slices at 0.
                    PieChart("Sim", 0, 0, 0, 0, RxID, PrdtID, SimA0, SimB0)
                End If

                ' The CO2 labels keep the leading space left by the 33-character cut of a
                ' main-form Label.
                lblSimCO2.Text = frmMainForm.lblMainSimCO2.ToString().Substring(33)
                lblOptCO2.Text = frmMainForm.lblMainOptCO2.ToString().Substring(33)

                ' For the CO2 bars, the larger value gets 90 pixels and the smaller one its share
                ' of 90. Example: simulated 500 and optimized 800 give the simulated bar 90 * 500
                ' / 800 = 56.25, stored as 56. If either side is blank or "0", both bars are 0.
                If Not String.IsNullOrWhiteSpace(lblSimCO2.Text) And lblSimCO2.Text.Trim <> "0" And lblSimCO2.Text <> Nothing And Not String.IsNullOrWhiteSpace(lblOptCO2.Text) And lblOptCO2.Text.Trim <> "0" And lblOptCO2.Text <> Nothing Then
                    ' Both CO2 texts go through CType to Decimal, which accepts the leading space.
                    If (CType(lblOptCO2.Text, Decimal) >= CType(lblSimCO2.Text, Decimal)) Then
                        RTBSimCO2.Width = (90) * (CType(lblSimCO2.Text, Decimal) / CType(lblOptCO2.Text, Decimal))
                        RTBOptCO2.Width = 90
                    Else
                        RTBOptCO2.Width = (90) * (CType(lblOptCO2.Text, Decimal) / CType(lblSimCO2.Text, Decimal))
                        RTBSimCO2.Width = 90
                    End If
                Else
                    RTBSimCO2.Width = 0
                    RTBOptCO2.Width = 0
                End If

                ' SimCO2 and OptCO2 keep the raw values, because the labels are about to be
                ' rewritten in scaled units.
                If Not String.IsNullOrWhiteSpace(lblSimCO2.Text) And lblSimCO2.Text.Trim <> "0" And lblSimCO2.Text <> Nothing Then
                    ' These raw values drive both the unit choice and the "-" display below.
                    SimCO2 = CType(lblSimCO2.Text, Decimal)
                Else
                    SimCO2 = 0
                End If
                If Not String.IsNullOrWhiteSpace(lblOptCO2.Text) And lblOptCO2.Text.Trim <> "0" And lblOptCO2.Text <> Nothing Then
                    OptCO2 = CType(lblOptCO2.Text, Decimal)
                Else
                    OptCO2 = 0
                End If



                ' Values are divided by 2000 for the Tons display. Above a million such units, the
                ' labels switch to thousands and tonsCO2 becomes 2,000,000. tonsCO2 must stay
                ' exactly 2000, 2,000,000 or 2,000,000,000, because the CO2 column header is
                ' chosen by exact match and every stage figure is divided by it.
                If OptCO2 / 2000 > 1000000000 Or SimCO2 / 2000 > 1000000000 Then
                    ' The label briefly gets the tons value and is then replaced by the figure in
                    ' millions of tons. Example: 4,000,000,000,000 raw gives 2000 Tons(mm).
                    lblOptCO2.Text = CType(OptCO2 / 2000, Long)
                    lblOptCO2.Text = formatValue(CType(CType(OptCO2 / 2000000000, Long), String), 9)
                    Label141.Text = "Tons(mm)"
                    lblSimCO2.Text = CType(SimCO2 / 2000, Long)
                    lblSimCO2.Text = formatValue(CType(CType(SimCO2 / 2000000000, Long), String), 9)
                    tonsCO2 = 1000000000 * 2

                ElseIf OptCO2 / 2000 > 1000000 Or SimCO2 / 2000 > 1000000 Then
                    ' In the thousands case, 3,000,000,000 raw gives 1500 shown under Tons000.
                    lblOptCO2.Text = CType(OptCO2 / 2000, Long)
                    lblOptCO2.Text = formatValue(CType(CType(OptCO2 / 2000000, Long), String), 9)
                    Label141.Text = "Tons000"
                    lblSimCO2.Text = CType(SimCO2 / 2000, Long)
                    lblSimCO2.Text = formatValue(CType(CType(SimCO2 / 2000000, Long), String), 9)
                    tonsCO2 = 1000000 * 2
                Else
                    ' Below the threshold the raw value is divided by 2000 and rounded. Example:
                    ' 12,345 gives 6 Tons.
                    lblOptCO2.Text = formatValue(CType(OptCO2 / 2000, Long).ToString(), 9)
                    Label141.Text = " Tons"
                    lblSimCO2.Text = formatValue(CType(SimCO2 / 2000, Long).ToString(), 9)
                    ' tonsCO2 = 2000 matches the first header test in the CO2 table.
                    tonsCO2 = 2000
                End If
                ' A zero raw value shows "-" rather than a formatted zero.
                If OptCO2 = 0 Then lblOptCO2.Text = "-"
                If SimCO2 = 0 Then lblSimCO2.Text = "-"

                ' The service level is averaged over products, weighted by shipping units
                ' (quantity / ship unit). A product with no ship unit gets weight 0.
                If mCurrentSolutionID = 8 And mRouting = False And sRoutingRefresh = True Then
                    ' sSum restarts at 0 for each calculation, while decSvc keeps the values that
                    ' were zeroed at the start of the open branch.
                    sSum = 0
                    For i% = 1 To 5
                        ' And binds tighter than Or, so each product index is paired with its own
                        ' letter. An empty mProductID takes all five.
                        If mProductID.Trim = "" Or (i% = 1 And A = True Or i% = 2 And B = True Or i% = 3 And C = True Or i% = 4 And D = True Or i% = 5 And E0 = True) Then

                            ' Whatever the index, svcLvl receives the matching SimSvcStd entry;
                            ' the five lines only differ in which index they match.
                            If i% = 1 Then svcLvl(i%) = SimSvcStd(i%)
                            If i% = 2 Then svcLvl(i%) = SimSvcStd(i%)
                            If i% = 3 Then svcLvl(i%) = SimSvcStd(i%)
                            If i% = 4 Then svcLvl(i%) = SimSvcStd(i%)
                            If i% = 5 Then svcLvl(i%) = SimSvcStd(i%)
                            ' A standard that is Nothing or empty becomes "0", so that product
                            ' adds weight but no service.
                            If String.IsNullOrEmpty(svcLvl(i%)) Then svcLvl(i%) = "0"
                            If mDefaultShipUnit(i%) > 0 Then
                                ' In the first pass decSvc holds the shipping units, and their sum
                                ' goes to sSum. The second assignment then replaces it with
                                ' service level times units.
                                decSvc(i%) = aSum(i%) / mDefaultShipUnit(i%)
                            Else
                                decSvc(i%) = 0
                            End If
                            sSum = sSum + decSvc(i%)
                            If mDefaultShipUnit(i%) > 0 Then
                                ' A non-numeric service standard raises an exception in this
                                ' Decimal conversion, and the whole refresh ends in the error
                                ' message.
                                decSvc(i%) = CType(svcLvl(i%), Decimal) * aSum(i%) / mDefaultShipUnit(i%)

                            Else
                                decSvc(i%) = 0
                            End If
                        End If
                    Next i%
                    ' This mode writes only Label133, and the other mode writes only Label134. The
                    ' label that is not written keeps its text from an earlier click, and the
                    ' service bars below compare the two.
                    If sSum > 0 Then

                        ' Example: A has 1000 quantity at ship unit 10 with standard 95, and B has
                        ' 500 at ship unit 5 with standard 85. The result is (95 * 100 + 85 * 100)
                        ' / 200 = 90.
                        Label133.Text = (CType(decSvc(1) + decSvc(2) + decSvc(3) + decSvc(4) + decSvc(5), Decimal) / (sSum)).ToString("###.#")

                    Else
                        ' With no shipping units, Label133 shows "0", which the service bars below
                        ' skip.
                        Label133.Text = "0"
                    End If
                Else
                    ' The optimized calculation uses OptSvcStd and the same weights, and writes
                    ' Label134.
                    sSum = 0

                    For i% = 1 To 5
                        If mProductID.Trim = "" Or (i% = 1 And A = True Or i% = 2 And B = True Or i% = 3 And C = True Or i% = 4 And D = True Or i% = 5 And E0 = True) Then

                            If i% = 1 Then svcLvl(i%) = OptSvcStd(i%)
                            If i% = 2 Then svcLvl(i%) = OptSvcStd(i%)
                            If i% = 3 Then svcLvl(i%) = OptSvcStd(i%)
                            If i% = 4 Then svcLvl(i%) = OptSvcStd(i%)
                            If i% = 5 Then svcLvl(i%) = OptSvcStd(i%)
                            If String.IsNullOrEmpty(svcLvl(i%)) Then svcLvl(i%) = "0"
                            If mDefaultShipUnit(i%) > 0 Then
                                ' Here the shipping units are converted to Decimal before they are
                                ' added to sSum.
                                decSvc(i%) = CType(aSum(i%) / mDefaultShipUnit(i%), Decimal)
                            Else
                                decSvc(i%) = 0
                            End If
                            sSum = sSum + decSvc(i%)
                            If mDefaultShipUnit(i%) > 0 Then
                                decSvc(i%) = CType(svcLvl(i%), Decimal) * aSum(i%) / mDefaultShipUnit(i%)
                            Else
                                decSvc(i%) = 0
                            End If
                        End If
                    Next
                    If sSum > 0 Then
                        ' Example: one selected product with standard 92 gives 92 whatever its
                        ' volume, since the weight cancels.
                        Label134.Text = (CType(decSvc(1) + decSvc(2) + decSvc(3) + decSvc(4) + decSvc(5), Decimal) / (sSum)).ToString("###.#")
                    Else
                        Label134.Text = "0"
                    End If
                End If

                ' mbtnSrv switches Label160 to a service caption. DeliveryTimeOnly decides between
                ' the outbound and end-to-end wording.
                If mbtnSrv = True Then
                    If DeliveryTimeOnly = True Then
                        Label160.Text = "* Service Level - Outbound Only"
                        Label186.Text = "* Delivery Time Only"
                    Else
                        Label160.Text = "* Service Level - Total End-To-End Lead Time"
                        Label186.Text = "* Total End-to-End Lead Time"
                    End If
                Else
                    ' Without mbtnSrv, Label160 goes back to the product caption set earlier in
                    ' the open branch.
                    Label160.Text = "* Product - Total Quantity And Size All Product Categories"
                End If

                ' The service pie is skipped in the routing modes. Setting sMsg to "Bottom"
                ' records that the pie was drawn, and the cost table checks this to decide whether
                ' to show the outbound-speed labels. When the pie is skipped, sMsg still holds the
                ' last violation text read above.
                If Not ((mCurrentSolutionID = 7 Or mCurrentSolutionID = 8) And mRouting = True) Then

                    ' ServicePieChart receives "Bottom" and the first slice name from the mode
                    ' detection.
                    ServicePieChart("Bottom", RxID)

                    ' The flag is set only after the pie call returns, so a failing call leaves
                    ' sMsg as the last violation text.
                    sMsg = "Bottom"

                End If


                ' CapacityChart runs on every open whatever the mode. It has no arguments here.
                CapacityChart()


                ' The lower table has three layouts: cost when mbtnCost is set, service when only
                ' mbtnSrv is set, and CO2 otherwise. The same CostperMile, Rts and TransDays
                ' labels carry different figures in each layout.
                If mbtnCost = True Or mbtnSrv = True Then

                    ' The cost header varies by solution and by whether route counts or loads
                    ' exist.
                    If mbtnCost = True Then
                        ' And binds tighter than Or. Solution 7 enters whatever mRouting and
                        ' routeCount are, while solution 8 needs routing and at least one route.
                        If mCurrentSolutionID = 7 Or mCurrentSolutionID = 8 And mRouting = True And routeCount > 0 Then

                            ' The header with Load% goes on the side whose TransDays labels
                            ' receive load percentages below: Label47 for solution 7 (simulated)
                            ' and Label42 for solution 8 (optimized).
                            If CurrentTotalLoads(0) > 0 And mCurrentSolutionID = 7 Then
                                ' In this header the last column is Load% on the simulated side,
                                ' and the optimized side keeps Trans$.
                                Label47.Text = "Product     Trans$/Rte        #Rtes         Load%"
                                Label42.Text = "Product     Trans$/Rte        #Rtes        Trans$"

                            ElseIf CurrentTotalLoads(0) > 0 And mCurrentSolutionID = 8 Then
                                ' For solution 8 with loads, the optimized header shows Load%
                                ' instead.
                                Label42.Text = "Product     Trans$/Rte        #Rtes         Load%"
                                Label47.Text = "Product     Trans$/Rte        #Rtes        Trans$"

                            Else
                                ' Without loads, both headers show Trans$ per route.
                                Label42.Text = "Product     Trans$/Rte        #Rtes        Trans$"
                                Label47.Text = Label42.Text
                            End If

                        ElseIf ((mCurrentSolutionID = 8 And mRouting = False) And routeCount > 0) Then
                            ' Fleet mode with routes uses the per-route header on both sides.
                            Label42.Text = "Product     Trans$/Rte        #Rtes        Trans$"
                            Label47.Text = Label42.Text

                        ElseIf ((mCurrentSolutionID = 8 And mRouting = False) And routeCount = 0) Then
                            ' Fleet mode without routes switches to shipping units, s.u.
                            Label42.Text = "Product     Trans$/s.u.        #s.u.       Trans$"
                            Label47.Text = Label42.Text

                        Else
                            ' Any other case shows cost per shipping unit and per distance unit,
                            ' with dotMiKm naming the unit.
                            Label42.Text = "Product     Trans$/s.u.        $/" + dotMiKm + "         Trans$"
                            Label47.Text = Label42.Text


                        End If

                        ' The outbound speed labels appear only when the service pie was drawn,
                        ' which sMsg = "Bottom" records.
                        If (sMsg = "Bottom") Then

                            lblOptTransOutb.Visible = True
                            lblSimTransOutb.Visible = True

                            ' The placeholders stay whenever the distance text is empty.
                            lblOptTransOutb.Text = "... mi / day"
                            lblSimTransOutb.Text = "... mi / day"

                            lblSimTransInb.Visible = False
                            lblOptTransInb.Visible = False

                            ' The speed is the number in front of "mi" or "km" in the
                            ' distance-violation text. Example: " 450 mi" shows "... 450 mi /
                            ' day". Numbers outside 1 to 99,998, and texts with neither unit, fall
                            ' back to ModeSpeed(4). An empty text keeps the "... mi / day"
                            ' placeholder.
                            If Label130.Text.Length > 0 Then
                                ' Text before the first "mi" must convert with CInt. Anything
                                ' else, such as a blank prefix, raises an exception that ends the
                                ' refresh in the error message.
                                If Label130.Text.Contains("mi") Then
                                    If CInt(Label130.Text.Remove(Label130.Text.IndexOf("mi"))) > 0 And CInt(Label130.Text.Remove(Label130.Text.IndexOf("mi"))) < 99999 Then
                                        speed = CInt(Label130.Text.Remove(Label130.Text.IndexOf("mi")))
                                    Else
                                        ' ModeSpeed(4) is the fallback speed for an out-of-range
                                        ' number.
                                        speed = ModeSpeed(4)
                                    End If
                                    lblOptTransOutb.Text = "... " & speed.ToString & " mi / day"
                                ElseIf Label130.Text.Contains("km") Then
                                    If CInt(Label130.Text.Remove(Label130.Text.IndexOf("km"))) > 0 And CInt(Label130.Text.Remove(Label130.Text.IndexOf("km"))) < 99999 Then
                                        speed = CInt(Label130.Text.Remove(Label130.Text.IndexOf("km")))
                                    Else
                                        speed = ModeSpeed(4)
                                    End If
                                    ' A "km" text keeps the km unit in the displayed speed.
                                    lblOptTransOutb.Text = "... " & speed.ToString & " km / day"
                                Else
                                    speed = ModeSpeed(4)
                                    ' Text with neither unit shows ModeSpeed(4) labelled in miles.
                                    lblOptTransOutb.Text = "... " & speed.ToString & " mi / day"
                                End If
                            End If

                            ' Same parsing for the simulated side, from Label124.
                            If Label124.Text.Length > 0 Then
                                If Label124.Text.Contains("mi") Then
                                    ' The simulated number must also convert with CInt and lie
                                    ' between 1 and 99,998.
                                    If CInt(Label124.Text.Remove(Label124.Text.IndexOf("mi"))) > 0 And CInt(Label124.Text.Remove(Label124.Text.IndexOf("mi"))) < 99999 Then
                                        speed = CInt(Label124.Text.Remove(Label124.Text.IndexOf("mi")))
                                    Else
                                        speed = ModeSpeed(4)
                                    End If
                                    lblSimTransOutb.Text = "... " & speed.ToString & " mi / day"
                                ElseIf Label124.Text.Contains("km") Then
                                    If CInt(Label124.Text.Remove(Label124.Text.IndexOf("km"))) > 0 And CInt(Label124.Text.Remove(Label124.Text.IndexOf("km"))) < 99999 Then
                                        speed = CInt(Label124.Text.Remove(Label124.Text.IndexOf("km")))
                                    Else
                                        speed = ModeSpeed(4)
                                    End If
                                    lblSimTransOutb.Text = "... " & speed.ToString & " km / day"
                                Else
                                    speed = ModeSpeed(4)
                                    lblSimTransOutb.Text = "... " & speed.ToString & " mi / day"
                                End If
                            End If

                        Else
                            ' Without the service pie, all four speed and AWD note labels are
                            ' hidden.
                            lblOptTransInb.Visible = False
                            lblSimTransInb.Visible = False
                            lblSimTransOutb.Visible = False
                            lblOptTransOutb.Visible = False
                        End If

                    Else

                        ' In the service layout the time column is in hours only when solution 8
                        ' has vehicles; otherwise it is in days/hours.
                        If (mCurrentSolutionID = 8 And vehicleCount > 0) Then
                            ' With vehicles, solution 8 shows time in hours only.
                            Label42.Text = "Product         SvcLvl%         AWD*       Tm(hrs)"
                        Else
                            Label42.Text = "Product         SvcLvl%         AWD*     Tm(d/hrs)"
                        End If

                        ' The service layout always shows the four note labels, whatever the pie
                        ' did.
                        lblOptTransInb.Visible = True
                        lblSimTransInb.Visible = True
                        lblSimTransOutb.Visible = True
                        lblOptTransOutb.Visible = True

                        ' Both AWD notes read "Outbound Only" in either case; only the time notes
                        ' and captions change.
                        If DeliveryTimeOnly = True Then
                            lblOptTransInb.Text = "* AWD Weighted Distance - Outbound Only."
                            lblSimTransInb.Text = "* AWD Weighted Distance - Outbound Only."
                            lblSimTransOutb.Text = "Tm - Outbound Only"
                            lblOptTransOutb.Text = "Tm - Outbound Only"
                            Label160.Text = "* Service Level - Lead Time Outbound Only"
                            Label186.Text = "* Delivery Time Only"
                        Else
                            lblOptTransInb.Text = "* AWD Weighted Distance - Outbound Only."
                            lblSimTransInb.Text = "* AWD Weighted Distance - Outbound Only."
                            lblSimTransOutb.Text = "Tm - Total Lead Time"
                            lblOptTransOutb.Text = "Tm - Total Lead Time"
                            Label160.Text = "* Service Level - Total End-To-End Lead Time"
                            Label186.Text = "* Total End-to-End Lead Time"
                        End If
                    End If

                    ' The product column labels A to E are the same on both sides in the cost and
                    ' service layouts.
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

                    ' Blank cost-per-mile labels get "0" so the CType conversions below always
                    ' have a number to read.
                    lblOptCostperMileA.Text = OptCostperMile(1)
                    If String.IsNullOrEmpty(lblOptCostperMileA.Text.Trim) Then
                        lblOptCostperMileA.Text = "0"
                    End If

                    lblOptCostperMileB.Text = OptCostperMile(2)
                    If String.IsNullOrEmpty(lblOptCostperMileB.Text.Trim) Then
                        lblOptCostperMileB.Text = "0"
                    End If

                    lblOptCostperMileC.Text = OptCostperMile(3)
                    If String.IsNullOrEmpty(lblOptCostperMileC.Text.Trim) Then
                        lblOptCostperMileC.Text = "0"
                    End If

                    lblOptCostperMileD.Text = OptCostperMile(4)
                    If String.IsNullOrEmpty(lblOptCostperMileD.Text.Trim) Then
                        lblOptCostperMileD.Text = "0"
                    End If

                    lblOptCostperMileE.Text = OptCostperMile(5)
                    If String.IsNullOrEmpty(lblOptCostperMileE.Text.Trim) Then
                        lblOptCostperMileE.Text = "0"
                    End If

                    ' The simulated cost-per-mile labels take the category 27 row's NewSiteName
                    ' values.
                    lblSimCostperMileA.Text = SimCostperMile(1)
                    If String.IsNullOrEmpty(lblSimCostperMileA.Text.Trim) Then
                        lblSimCostperMileA.Text = "0"
                    End If

                    lblSimCostperMileB.Text = SimCostperMile(2)
                    If String.IsNullOrEmpty(lblSimCostperMileB.Text.Trim) Then
                        lblSimCostperMileB.Text = "0"
                    End If

                    lblSimCostperMileC.Text = SimCostperMile(3)
                    If String.IsNullOrEmpty(lblSimCostperMileC.Text.Trim) Then
                        lblSimCostperMileC.Text = "0"
                    End If

                    lblSimCostperMileD.Text = SimCostperMile(4)
                    If String.IsNullOrEmpty(lblSimCostperMileD.Text.Trim) Then
                        lblSimCostperMileD.Text = "0"
                    End If

                    lblSimCostperMileE.Text = SimCostperMile(5)
                    If String.IsNullOrEmpty(lblSimCostperMileE.Text.Trim) Then
                        lblSimCostperMileE.Text = "0"
                    End If

                    ' When MaxWaitTime is 99999, the route counts captured in the loop are used,
                    ' with "0" for empty fields. Any other value reads the first category 29 row
                    ' again as raw text with no "0" default. If there is no such row, the labels
                    ' keep their previous text.
                    If MaxWaitTime = 99999 Then

                        ' The route-count labels take the captured texts as they are, with no
                        ' number formatting.
                        lblSimRtsA.Text = sSimRouteCostperMile0(1)
                        lblSimRtsB.Text = sSimRouteCostperMile0(2)
                        lblSimRtsC.Text = sSimRouteCostperMile0(3)
                        lblSimRtsD.Text = sSimRouteCostperMile0(4)
                        lblSimRtsE.Text = sSimRouteCostperMile0(5)

                        ' The optimized side takes the AddSiteName values of the category 29 row.
                        lblOptRtsA.Text = sOptAWD0(1)
                        lblOptRtsB.Text = sOptAWD0(2)
                        lblOptRtsC.Text = sOptAWD0(3)
                        lblOptRtsD.Text = sOptAWD0(4)
                        lblOptRtsE.Text = sOptAWD0(5)

                    Else

                        ' This second pass reads the same table snapshot that the main loop read.
                        For Each drv2 As Database1DataSet.SiteLocationRow In dt.Rows
                            If drv2.SiteCategories = 29 Then
                                lblSimRtsA.Text = drv2.NewSiteName1
                                lblSimRtsB.Text = drv2.NewSiteName2
                                lblSimRtsC.Text = drv2.NewSiteName3
                                lblSimRtsD.Text = drv2.NewSiteName4
                                lblSimRtsE.Text = drv2.NewSiteName5

                                lblOptRtsA.Text = drv2.AddSiteName1
                                lblOptRtsB.Text = drv2.AddSiteName2
                                lblOptRtsC.Text = drv2.AddSiteName3
                                lblOptRtsD.Text = drv2.AddSiteName4
                                lblOptRtsE.Text = drv2.AddSiteName5
                                ' Exit For stops at the first category 29 row, unlike the main
                                ' loop, which kept the last.
                                Exit For
                            End If
                        Next

                    End If

                    ' The transport shares below apply only to the cost layout.
                    If mbtnCost = True Then

                        ' Transport totals are read again from the main form to serve as share
                        ' denominators. A zero total becomes 1 so the shares can divide; a
                        ' non-numeric total becomes 0, and every share then shows "0".
                        ' CurrentTransCost is set from the optimized text first, then from the
                        ' simulated text when that is numeric, so afterwards it holds the
                        ' simulated figure.
                        lblOptTrans.Text = frmMainForm.txtOptTransCost.ToString()

                        If lblOptTrans.Text.Length > 36 Then
                            lblOptTrans.Text = formatValue(lblOptTrans.Text.Substring(36), 11)

                            ' When the formatted text is not numeric, CurrentTransCost is set to
                            ' 0.
                            If IsNumeric(lblOptTrans.Text) Then
                                CurrentTransCost = CType(lblOptTrans.Text, Long)
                            Else
                                CurrentTransCost = 0
                            End If
                        Else
                            lblOptTrans.Text = "0"

                        End If

                        If IsNumeric(lblOptTrans.Text) Then
                            If CType(lblOptTrans.Text, Long) = 0L Then
                                ' A numeric zero total becomes 1, so each share divides by 1 and
                                ' shows that product's cost times routes times 100.
                                OptTotTrans = 1
                            Else
                                OptTotTrans = CType(lblOptTrans.Text, Long)
                            End If
                        Else
                            ' A non-numeric total gives 0, and every share below then shows "0".
                            OptTotTrans = 0
                        End If

                        ' The simulated total is cut at 33 because its source is a Label.
                        lblSimTrans.Text = frmMainForm.lblSimTransCost.ToString()
                        If lblSimTrans.Text.Length > 33 Then

                            lblSimTrans.Text = formatValue(lblSimTrans.Text.Substring(33), 11)

                            If IsNumeric(lblSimTrans.Text) Then
                                ' This assignment overrides the optimized value set above.
                                CurrentTransCost = CType(lblSimTrans.Text, Long)
                            Else
                                lblSimTrans.Text = "0"
                            End If
                        Else
                            lblSimTrans.Text = "0"

                        End If

                        If IsNumeric(lblSimTrans.Text) Then
                            If CType(lblSimTrans.Text, Long) = 0L Then
                                ' The simulated total also becomes 1 when it is zero.
                                SimTotTrans = 1
                            Else
                                SimTotTrans = CType(lblSimTrans.Text, Long)
                            End If
                        Else
                            SimTotTrans = 0

                        End If

                        '#Rte x $/Rte 
                        If mCurrentSolutionID = 8 And mRouting = True Then

                            ' Load percentage per product = 100 * quantity / CurrentTotalLoads,
                            ' with cube in place of quantity when mShowLoadsOn is neither 1 nor 2.
                            ' Example: TotalQuantity(1) of 1800 against CurrentTotalLoads(1) of
                            ' 2000 gives "90%". A product with no loads shows "0".
                            If CurrentTotalLoads(0) > 0 Then
                                'percentage loaded above
                                If mShowLoadsOn = 1 Or mShowLoadsOn = 2 Then
                                    ' Each product needs its own positive load total, so products
                                    ' without loads show "0" while others show a percentage.
                                    If CurrentTotalLoads(1) > 0 Then
                                        ' TotalQuantity is read through Me.
                                        lblOptTransDaysA.Text = (100 * Me.TotalQuantity(1) / CurrentTotalLoads(1)).ToString("###.#") + "%"
                                    Else
                                        lblOptTransDaysA.Text = "0"
                                    End If
                                    If CurrentTotalLoads(2) > 0 Then
                                        lblOptTransDaysB.Text = (100 * Me.TotalQuantity(2) / CurrentTotalLoads(2)).ToString("###.#") + "%"
                                    Else
                                        lblOptTransDaysB.Text = "0"
                                    End If
                                    If CurrentTotalLoads(3) > 0 Then
                                        lblOptTransDaysC.Text = (100 * Me.TotalQuantity(3) / CurrentTotalLoads(3)).ToString("###.#") + "%"
                                    Else
                                        lblOptTransDaysC.Text = "0"
                                    End If
                                    If CurrentTotalLoads(4) > 0 Then
                                        lblOptTransDaysD.Text = (100 * Me.TotalQuantity(4) / CurrentTotalLoads(4)).ToString("###.#") + "%"
                                    Else
                                        lblOptTransDaysD.Text = "0"
                                    End If
                                    If CurrentTotalLoads(5) > 0 Then
                                        lblOptTransDaysE.Text = (100 * Me.TotalQuantity(5) / CurrentTotalLoads(5)).ToString("###.#") + "%"
                                    Else
                                        lblOptTransDaysE.Text = "0"
                                    End If
                                Else
                                    ' When mShowLoadsOn is neither 1 nor 2, the same percentages
                                    ' use TotalCube.
                                    If CurrentTotalLoads(1) > 0 Then
                                        lblOptTransDaysA.Text = (100 * Me.TotalCube(1) / CurrentTotalLoads(1)).ToString("###.#") + "%"
                                    Else
                                        lblOptTransDaysA.Text = "0"
                                    End If
                                    If CurrentTotalLoads(2) > 0 Then
                                        lblOptTransDaysB.Text = (100 * Me.TotalCube(2) / CurrentTotalLoads(2)).ToString("###.#") + "%"
                                    Else
                                        lblOptTransDaysB.Text = "0"
                                    End If
                                    If CurrentTotalLoads(3) > 0 Then
                                        lblOptTransDaysC.Text = (100 * Me.TotalCube(3) / CurrentTotalLoads(3)).ToString("###.#") + "%"
                                    Else
                                        lblOptTransDaysC.Text = "0"
                                    End If
                                    If CurrentTotalLoads(4) > 0 Then
                                        lblOptTransDaysD.Text = (100 * Me.TotalCube(4) / CurrentTotalLoads(4)).ToString("###.#") + "%"
                                    Else
                                        lblOptTransDaysD.Text = "0"
                                    End If
                                    If CurrentTotalLoads(5) > 0 Then
                                        lblOptTransDaysE.Text = (100 * Me.TotalCube(5) / CurrentTotalLoads(5)).ToString("###.#") + "%"
                                    Else
                                        lblOptTransDaysE.Text = "0"
                                    End If
                                End If

                            Else
                                ' Transport share per product = cost per route * routes / total
                                ' transport * 100. Example: 250 * 12 / 6000 * 100 = 50.
                                If OptTotTrans > 0 Then
                                    ' CType of the cost and route labels to Decimal requires
                                    ' numeric text. The cost label defaults to "0", but the route
                                    ' label is not defaulted.
                                    lblOptTransDaysA.Text = ((CType(lblOptCostperMileA.Text, Decimal) * CType(lblOptRtsA.Text, Decimal) / OptTotTrans) * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysA.Text = "0"
                                End If

                                If OptTotTrans > 0 Then
                                    lblOptTransDaysB.Text = ((CType(lblOptCostperMileB.Text, Decimal) * CType(lblOptRtsB.Text, Decimal) / OptTotTrans) * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysB.Text = "0"
                                End If
                                If OptTotTrans > 0 Then
                                    lblOptTransDaysC.Text = ((CType(lblOptCostperMileC.Text, Decimal) * CType(lblOptRtsC.Text, Decimal) / OptTotTrans) * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysC.Text = "0"
                                End If
                                If OptTotTrans > 0 Then
                                    lblOptTransDaysD.Text = ((CType(lblOptCostperMileD.Text, Decimal) * CType(lblOptRtsD.Text, Decimal) / OptTotTrans) * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysD.Text = "0"

                                End If
                                If OptTotTrans > 0 Then
                                    lblOptTransDaysE.Text = ((CType(lblOptCostperMileE.Text, Decimal) * CType(lblOptRtsE.Text, Decimal) / OptTotTrans) * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysE.Text = "0"

                                End If

                            End If


                            ' The simulated side always uses cost shares here, even when the
                            ' optimized side shows load percentages.
                            If SimTotTrans > 0 Then
                                lblSimTransDaysA.Text = ((CType(lblSimCostperMileA.Text, Decimal) * CType(lblSimRtsA.Text, Decimal) / SimTotTrans) * 100).ToString("###,###.#")
                            Else
                                lblSimTransDaysA.Text = "0"
                            End If
                            If SimTotTrans > 0 Then
                                lblSimTransDaysB.Text = ((CType(lblSimCostperMileB.Text, Decimal) * CType(lblSimRtsB.Text, Decimal) / SimTotTrans) * 100).ToString("###,###.#")
                            Else
                                lblSimTransDaysB.Text = "0"
                            End If
                            If SimTotTrans > 0 Then
                                lblSimTransDaysC.Text = ((CType(lblSimCostperMileC.Text, Decimal) * CType(lblSimRtsC.Text, Decimal) / SimTotTrans) * 100).ToString("###,###.#")
                            Else
                                lblSimTransDaysC.Text = "0"
                            End If
                            If SimTotTrans > 0 Then
                                lblSimTransDaysD.Text = ((CType(lblSimCostperMileD.Text, Decimal) * CType(lblSimRtsD.Text, Decimal) / SimTotTrans) * 100).ToString("###,###.#")
                            Else
                                lblSimTransDaysD.Text = "0"
                            End If
                            If SimTotTrans > 0 Then
                                lblSimTransDaysE.Text = ((CType(lblSimCostperMileE.Text, Decimal) * CType(lblSimRtsE.Text, Decimal) / SimTotTrans) * 100).ToString("###,###.#")
                            Else
                                lblSimTransDaysE.Text = "0"
                            End If


                        Else
                            ' Solution 7 with loads puts load percentages on the simulated side
                            ' and cost shares on the optimized side, the mirror image of solution
                            ' 8 with routing.
                            If mCurrentSolutionID = 7 And CurrentTotalLoads(0) > 0 Then
                                'percentage loaded above
                                If mShowLoadsOn = 1 Or mShowLoadsOn = 2 Then
                                    ' The same percentage rules apply here, written to the
                                    ' simulated TransDays labels.
                                    If CurrentTotalLoads(1) > 0 Then
                                        lblSimTransDaysA.Text = (100 * Me.TotalQuantity(1) / CurrentTotalLoads(1)).ToString("###.#") + "%"
                                    Else
                                        lblSimTransDaysA.Text = "0"
                                    End If
                                    If CurrentTotalLoads(2) > 0 Then
                                        lblSimTransDaysB.Text = (100 * Me.TotalQuantity(2) / CurrentTotalLoads(2)).ToString("###.#") + "%"
                                    Else
                                        lblSimTransDaysB.Text = "0"
                                    End If
                                    If CurrentTotalLoads(3) > 0 Then
                                        lblSimTransDaysC.Text = (100 * Me.TotalQuantity(3) / CurrentTotalLoads(3)).ToString("###.#") + "%"
                                    Else
                                        lblSimTransDaysC.Text = "0"
                                    End If
                                    If CurrentTotalLoads(4) > 0 Then
                                        lblSimTransDaysD.Text = (100 * Me.TotalQuantity(4) / CurrentTotalLoads(4)).ToString("###.#") + "%"
                                    Else
                                        lblSimTransDaysD.Text = "0"
                                    End If
                                    If CurrentTotalLoads(5) > 0 Then
                                        lblSimTransDaysE.Text = (100 * Me.TotalQuantity(5) / CurrentTotalLoads(5)).ToString("###.#") + "%"
                                    Else
                                        lblSimTransDaysE.Text = "0"
                                    End If
                                Else
                                    If CurrentTotalLoads(1) > 0 Then
                                        lblSimTransDaysA.Text = (100 * Me.TotalCube(1) / CurrentTotalLoads(1)).ToString("###.#") + "%"
                                    Else
                                        lblSimTransDaysA.Text = "0"
                                    End If
                                    If CurrentTotalLoads(2) > 0 Then
                                        lblSimTransDaysB.Text = (100 * Me.TotalCube(2) / CurrentTotalLoads(2)).ToString("###.#") + "%"
                                    Else
                                        lblSimTransDaysB.Text = "0"
                                    End If
                                    If CurrentTotalLoads(3) > 0 Then
                                        lblSimTransDaysC.Text = (100 * Me.TotalCube(3) / CurrentTotalLoads(3)).ToString("###.#") + "%"
                                    Else
                                        lblSimTransDaysC.Text = "0"
                                    End If
                                    If CurrentTotalLoads(4) > 0 Then
                                        lblSimTransDaysD.Text = (100 * Me.TotalCube(4) / CurrentTotalLoads(4)).ToString("###.#") + "%"
                                    Else
                                        lblSimTransDaysD.Text = "0"
                                    End If
                                    If CurrentTotalLoads(5) > 0 Then
                                        lblSimTransDaysE.Text = (100 * Me.TotalCube(5) / CurrentTotalLoads(5)).ToString("###.#") + "%"
                                    Else
                                        lblSimTransDaysE.Text = "0"
                                    End If
                                End If

                                ' Solution 7 with loads uses route counts on the optimized side
                                ' for its cost shares.
                                If OptTotTrans > 0 Then
                                    lblOptTransDaysA.Text = ((CType(lblOptCostperMileA.Text, Decimal) * CType(lblOptRtsA.Text, Decimal) / OptTotTrans) * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysA.Text = "0"
                                End If

                                If OptTotTrans > 0 Then
                                    lblOptTransDaysB.Text = ((CType(lblOptCostperMileB.Text, Decimal) * CType(lblOptRtsB.Text, Decimal) / OptTotTrans) * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysB.Text = "0"

                                End If
                                If OptTotTrans > 0 Then
                                    lblOptTransDaysC.Text = ((CType(lblOptCostperMileC.Text, Decimal) * CType(lblOptRtsC.Text, Decimal) / OptTotTrans) * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysC.Text = "0"

                                End If
                                If OptTotTrans > 0 Then
                                    lblOptTransDaysD.Text = ((CType(lblOptCostperMileD.Text, Decimal) * CType(lblOptRtsD.Text, Decimal) / OptTotTrans) * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysD.Text = "0"

                                End If
                                If OptTotTrans > 0 Then
                                    lblOptTransDaysE.Text = ((CType(lblOptCostperMileE.Text, Decimal) * CType(lblOptRtsE.Text, Decimal) / OptTotTrans) * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysE.Text = "0"

                                End If

                            Else
                                ' Without route counts, the share is based on shipping units: cost
                                ' per unit * quantity / ship unit / total * 100. Example: 2.5 *
                                ' 4000 / 10 = 1000, and against a total of 5000 that gives 20.
                                If OptTotTrans > 0 Then
                                    ' CurrentTotalQuantityAtoE divided by mDefaultShipUnit gives
                                    ' the shipping units, which are multiplied by cost per unit.
                                    lblOptTransDaysA.Text = ((CType(lblOptCostperMileA.Text, Decimal) * CurrentTotalQuantityAtoE(1) / mDefaultShipUnit(1)) / OptTotTrans * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysA.Text = "0"
                                End If

                                If OptTotTrans > 0 Then
                                    lblOptTransDaysB.Text = ((CType(lblOptCostperMileB.Text, Decimal) * CurrentTotalQuantityAtoE(2) / mDefaultShipUnit(2)) / OptTotTrans * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysB.Text = "0"

                                End If
                                If OptTotTrans > 0 Then
                                    lblOptTransDaysC.Text = ((CType(lblOptCostperMileC.Text, Decimal) * CurrentTotalQuantityAtoE(3) / mDefaultShipUnit(3)) / OptTotTrans * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysC.Text = "0"

                                End If
                                If OptTotTrans > 0 Then
                                    lblOptTransDaysD.Text = ((CType(lblOptCostperMileD.Text, Decimal) * CurrentTotalQuantityAtoE(4) / mDefaultShipUnit(4)) / OptTotTrans * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysD.Text = "0"

                                End If
                                If OptTotTrans > 0 Then
                                    lblOptTransDaysE.Text = ((CType(lblOptCostperMileE.Text, Decimal) * CurrentTotalQuantityAtoE(5) / mDefaultShipUnit(5)) / OptTotTrans * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysE.Text = "0"

                                End If

                                ' The simulated side uses the same formula with the simulated cost
                                ' per unit and SimTotTrans.
                                If SimTotTrans > 0 Then
                                    lblSimTransDaysA.Text = ((CType(lblSimCostperMileA.Text, Decimal) * CurrentTotalQuantityAtoE(1) / mDefaultShipUnit(1)) / SimTotTrans * 100).ToString("###,###.#")
                                Else
                                    lblSimTransDaysA.Text = "0"
                                End If
                                If SimTotTrans > 0 Then
                                    lblSimTransDaysB.Text = ((CType(lblSimCostperMileB.Text, Decimal) * CurrentTotalQuantityAtoE(2) / mDefaultShipUnit(2)) / SimTotTrans * 100).ToString("###,###.#")
                                Else
                                    lblSimTransDaysB.Text = "0"
                                End If
                                If SimTotTrans > 0 Then
                                    lblSimTransDaysC.Text = ((CType(lblSimCostperMileC.Text, Decimal) * CurrentTotalQuantityAtoE(3) / mDefaultShipUnit(3)) / SimTotTrans * 100).ToString("###,###.#")
                                Else
                                    lblSimTransDaysC.Text = "0"
                                End If
                                If SimTotTrans > 0 Then
                                    lblSimTransDaysD.Text = ((CType(lblSimCostperMileD.Text, Decimal) * CurrentTotalQuantityAtoE(4) / mDefaultShipUnit(4)) / SimTotTrans * 100).ToString("###,###.#")
                                Else
                                    lblSimTransDaysD.Text = "0"
                                End If
                                If SimTotTrans > 0 Then
                                    lblSimTransDaysE.Text = ((CType(lblSimCostperMileE.Text, Decimal) * CurrentTotalQuantityAtoE(5) / mDefaultShipUnit(5)) / SimTotTrans * 100).ToString("###,###.#")
                                Else
                                    lblSimTransDaysE.Text = "0"
                                End If
                            End If

                            ' Fleet mode without routes estimates routes = quantity / (ship unit *
                            ' load factor / 100). Example: 4000 / (10 * 80 / 100) = 500. A product
                            ' whose cost is "0" or " 0", or a load factor of 0, shows "0". A
                            ' result that rounds to 0 prints blank under "#,##".
                            If mCurrentSolutionID = 8 And mRouting = False And routeCount = 0 Then

                                ' Both "0" and " 0" are tested, because the cost label may carry
                                ' the leading space from a cut.
                                If lblOptCostperMileA.Text <> "0" And lblOptCostperMileA.Text <> " 0" And mLoadFactor > 0 Then
                                    ' "#,##" rounds to a whole number with thousands separators.
                                    ' Example: 500 shows "500".
                                    lblOptRtsA.Text = (CurrentTotalQuantityAtoE(1) / (mDefaultShipUnit(1) * mLoadFactor / 100)).ToString("#,##")
                                Else
                                    lblOptRtsA.Text = "0"
                                End If
                                If lblOptCostperMileB.Text <> "0" And lblOptCostperMileB.Text <> " 0" And mLoadFactor > 0 Then
                                    lblOptRtsB.Text = (CurrentTotalQuantityAtoE(2) / (mDefaultShipUnit(2) * mLoadFactor / 100)).ToString("#,##")
                                Else
                                    lblOptRtsB.Text = "0"
                                End If
                                If lblOptCostperMileC.Text <> "0" And lblOptCostperMileC.Text <> " 0" And mLoadFactor > 0 Then
                                    lblOptRtsC.Text = (CurrentTotalQuantityAtoE(3) / (mDefaultShipUnit(3) * mLoadFactor / 100)).ToString("#,##")
                                Else
                                    lblOptRtsC.Text = "0"
                                End If
                                If lblOptCostperMileD.Text <> "0" And lblOptCostperMileD.Text <> " 0" And mLoadFactor > 0 Then
                                    lblOptRtsD.Text = (CurrentTotalQuantityAtoE(4) / (mDefaultShipUnit(4) * mLoadFactor / 100)).ToString("#,##")
                                Else
                                    lblOptRtsD.Text = "0"
                                End If
                                If lblOptCostperMileE.Text <> "0" And lblOptCostperMileE.Text <> " 0" And mLoadFactor > 0 Then
                                    lblOptRtsE.Text = (CurrentTotalQuantityAtoE(5) / (mDefaultShipUnit(5) * mLoadFactor / 100)).ToString("#,##")
                                Else
                                    lblOptRtsE.Text = "0"
                                End If

                            ElseIf mCurrentSolutionID = 8 And mRouting = False And routeCount > 0 Then

                                ' Fleet mode with routes uses route-based shares on the optimized
                                ' side after the shipping-unit shares above.
                                If OptTotTrans > 0 Then
                                    lblOptTransDaysA.Text = ((CType(lblOptCostperMileA.Text, Decimal) * CType(lblOptRtsA.Text, Decimal) / OptTotTrans) * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysA.Text = "0"
                                End If
                                If OptTotTrans > 0 Then
                                    lblOptTransDaysB.Text = ((CType(lblOptCostperMileB.Text, Decimal) * CType(lblOptRtsB.Text, Decimal) / OptTotTrans) * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysB.Text = "0"
                                End If
                                If OptTotTrans > 0 Then
                                    lblOptTransDaysC.Text = ((CType(lblOptCostperMileC.Text, Decimal) * CType(lblOptRtsC.Text, Decimal) / OptTotTrans) * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysC.Text = "0"
                                End If
                                If OptTotTrans > 0 Then
                                    lblOptTransDaysD.Text = ((CType(lblOptCostperMileD.Text, Decimal) * CType(lblOptRtsD.Text, Decimal) / OptTotTrans) * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysD.Text = "0"
                                End If
                                If OptTotTrans > 0 Then
                                    lblOptTransDaysE.Text = ((CType(lblOptCostperMileE.Text, Decimal) * CType(lblOptRtsE.Text, Decimal) / OptTotTrans) * 100).ToString("###,###.#")
                                Else
                                    lblOptTransDaysE.Text = "0"
                                End If
                            ElseIf mCurrentSolutionID <> 7 Then

                                ' Here the Rts labels change meaning to cost per mile divided by
                                ' AWD, shown to four decimals. Example: 2.5 / 1.25 = 2. A zero AWD
                                ' leaves the raw AWD text in the label.
                                lblOptRtsA.Text = OptAWD(1)
                                If IsNumeric(lblOptRtsA.Text) And IsNumeric(lblOptCostperMileA.Text) Then
                                    If CType(lblOptRtsA.Text, Decimal) <> 0 Then
                                        ' "##.####" shows up to four decimals and drops trailing
                                        ' zeros.
                                        lblOptRtsA.Text = (CType(lblOptCostperMileA.Text, Decimal) / CType(lblOptRtsA.Text, Decimal)).ToString("##.####")
                                    End If
                                Else
                                    lblOptRtsA.Text = "0"
                                End If
                                lblOptRtsB.Text = OptAWD(2)
                                If IsNumeric(lblOptRtsB.Text) And IsNumeric(lblOptCostperMileB.Text) Then
                                    If CType(lblOptRtsB.Text, Decimal) <> 0 Then
                                        lblOptRtsB.Text = (CType(lblOptCostperMileB.Text, Decimal) / CType(lblOptRtsB.Text, Decimal)).ToString("##.####")
                                    End If
                                Else
                                    lblOptRtsB.Text = "0"
                                End If
                                lblOptRtsC.Text = OptAWD(3)
                                If IsNumeric(lblOptRtsC.Text) And IsNumeric(lblOptCostperMileC.Text) Then
                                    If CType(lblOptRtsC.Text, Decimal) <> 0 Then
                                        lblOptRtsC.Text = (CType(lblOptCostperMileC.Text, Decimal) / CType(lblOptRtsC.Text, Decimal)).ToString("##.####")
                                    End If
                                Else
                                    lblOptRtsC.Text = "0"
                                End If
                                lblOptRtsD.Text = OptAWD(4)
                                If IsNumeric(lblOptRtsD.Text) And IsNumeric(lblOptCostperMileD.Text) Then
                                    If CType(lblOptRtsD.Text, Decimal) <> 0 Then
                                        lblOptRtsD.Text = (CType(lblOptCostperMileD.Text, Decimal) / CType(lblOptRtsD.Text, Decimal)).ToString("##.####")
                                    End If
                                Else
                                    lblOptRtsD.Text = "0"
                                End If
                                lblOptRtsE.Text = OptAWD(5)
                                If IsNumeric(lblOptRtsE.Text) And IsNumeric(lblOptCostperMileE.Text) Then
                                    If CType(lblOptRtsE.Text, Decimal) <> 0 Then
                                        lblOptRtsE.Text = (CType(lblOptCostperMileE.Text, Decimal) / CType(lblOptRtsE.Text, Decimal)).ToString("##.####")
                                    End If
                                Else
                                    lblOptRtsE.Text = "0"
                                End If

                                ' The simulated Rts labels use SimAWD as the divisor in the same
                                ' way.
                                lblSimRtsA.Text = SimAWD(1)
                                If IsNumeric(lblSimRtsA.Text) And IsNumeric(lblSimCostperMileA.Text) Then
                                    If CType(lblSimRtsA.Text, Decimal) <> 0 Then
                                        lblSimRtsA.Text = (CType(lblSimCostperMileA.Text, Decimal) / CType(lblSimRtsA.Text, Decimal)).ToString("##.####")
                                    End If
                                Else
                                    lblSimRtsA.Text = "0"
                                End If
                                lblSimRtsB.Text = SimAWD(2)
                                If IsNumeric(lblSimRtsB.Text) And IsNumeric(lblSimCostperMileB.Text) Then
                                    If CType(lblSimRtsB.Text, Decimal) <> 0 Then
                                        lblSimRtsB.Text = (CType(lblSimCostperMileB.Text, Decimal) / CType(lblSimRtsB.Text, Decimal)).ToString("##.####")
                                    End If
                                Else
                                    lblSimRtsB.Text = "0"
                                End If
                                lblSimRtsC.Text = SimAWD(3)
                                If IsNumeric(lblSimRtsC.Text) And IsNumeric(lblSimCostperMileC.Text) Then
                                    If CType(lblSimRtsC.Text, Decimal) <> 0 Then
                                        lblSimRtsC.Text = (CType(lblSimCostperMileC.Text, Decimal) / CType(lblSimRtsC.Text, Decimal)).ToString("##.####")
                                    End If
                                Else
                                    lblSimRtsC.Text = "0"
                                End If
                                lblSimRtsD.Text = SimAWD(4)
                                If IsNumeric(lblSimRtsD.Text) And IsNumeric(lblSimCostperMileD.Text) Then
                                    If CType(lblSimRtsD.Text, Decimal) <> 0 Then
                                        lblSimRtsD.Text = (CType(lblSimCostperMileD.Text, Decimal) / CType(lblSimRtsD.Text, Decimal)).ToString("##.####")
                                    End If
                                Else
                                    lblSimRtsD.Text = "0"
                                End If
                                lblSimRtsE.Text = SimAWD(5)
                                If IsNumeric(lblSimRtsE.Text) And IsNumeric(lblSimCostperMileE.Text) Then
                                    If CType(lblSimRtsE.Text, Decimal) <> 0 Then
                                        lblSimRtsE.Text = (CType(lblSimCostperMileE.Text, Decimal) / CType(lblSimRtsE.Text, Decimal)).ToString("##.####")
                                    End If
                                Else
                                    lblSimRtsE.Text = "0"
                                End If


                            End If
                        End If


                    Else

                        ' In the service layout, the TransDays labels show the service standards
                        ' from the category 27 row.
                        lblOptTransDaysA.Text = OptSvcStd(1)
                        lblOptTransDaysB.Text = OptSvcStd(2)
                        lblOptTransDaysC.Text = OptSvcStd(3)
                        lblOptTransDaysD.Text = OptSvcStd(4)
                        lblOptTransDaysE.Text = OptSvcStd(5)


                        ' The simulated TransDays labels show SimSvcStd as text.
                        lblSimTransDaysA.Text = SimSvcStd(1)
                        lblSimTransDaysB.Text = SimSvcStd(2)
                        lblSimTransDaysC.Text = SimSvcStd(3)
                        lblSimTransDaysD.Text = SimSvcStd(4)
                        lblSimTransDaysE.Text = SimSvcStd(5)

                        ' Every product with quantity gets the same overall on-time figure, 100 -
                        ' violations / customers * 100, and a product with no quantity shows "0".
                        ' Example: 10 violations among 400 customers gives 97.5 in each column
                        ' with quantity.
                        If IsNumeric(Label129.Text) And IsNumeric(lblOptCustomers.Text) Then
                            ' A product with no quantity (aSum 0) shows "0" even when the overall
                            ' figure exists.
                            If CType(lblOptCustomers.Text, Double) > 0 And aSum(1) > 0 Then
                                lblOptCostperMileA.Text = (100 - CType(Label129.Text, Decimal) / CType(lblOptCustomers.Text, Decimal) * 100).ToString("###,###.##")

                            Else
                                lblOptCostperMileA.Text = "0"
                            End If
                            If CType(lblOptCustomers.Text, Double) > 0 And aSum(2) > 0 Then
                                lblOptCostperMileB.Text = (100 - CType(Label129.Text, Decimal) / CType(lblOptCustomers.Text, Decimal) * 100).ToString("###,###.##")

                            Else
                                lblOptCostperMileB.Text = "0"
                            End If
                            If CType(lblOptCustomers.Text, Double) > 0 And aSum(3) > 0 Then
                                lblOptCostperMileC.Text = (100 - CType(Label129.Text, Decimal) / CType(lblOptCustomers.Text, Decimal) * 100).ToString("###,###.##")

                            Else
                                lblOptCostperMileC.Text = "0"
                            End If
                            If CType(lblOptCustomers.Text, Double) > 0 And aSum(4) > 0 Then
                                lblOptCostperMileD.Text = (100 - CType(Label129.Text, Decimal) / CType(lblOptCustomers.Text, Decimal) * 100).ToString("###,###.##")

                            Else
                                lblOptCostperMileD.Text = "0"
                            End If
                            If CType(lblOptCustomers.Text, Double) > 0 And aSum(5) > 0 Then
                                lblOptCostperMileE.Text = (100 - CType(Label129.Text, Decimal) / CType(lblOptCustomers.Text, Decimal) * 100).ToString("###,###.##")

                            Else
                                lblOptCostperMileE.Text = "0"
                            End If
                        Else
                            ' A non-numeric violation or customer text sets all five optimized
                            ' columns to "0".
                            lblOptCostperMileA.Text = "0"
                            lblOptCostperMileB.Text = "0"
                            lblOptCostperMileC.Text = "0"
                            lblOptCostperMileD.Text = "0"
                            lblOptCostperMileE.Text = "0"
                        End If
                        ' The simulated columns use Label126 and lblSimCustomers.
                        If IsNumeric(Label126.Text) And IsNumeric(lblSimCustomers.Text) Then
                            If CType(lblSimCustomers.Text, Double) > 0 And aSum(1) > 0 Then
                                lblSimCostperMileA.Text = (100 - CType(Label126.Text, Decimal) / CType(lblSimCustomers.Text, Decimal) * 100).ToString("###,###.##")
                            Else
                                lblSimCostperMileA.Text = "0"
                            End If
                            If CType(lblSimCustomers.Text, Double) > 0 And aSum(2) > 0 Then
                                lblSimCostperMileB.Text = (100 - CType(Label126.Text, Decimal) / CType(lblSimCustomers.Text, Decimal) * 100).ToString("###,###.##")
                            Else
                                lblSimCostperMileB.Text = "0"
                            End If
                            If CType(lblSimCustomers.Text, Double) > 0 And aSum(3) > 0 Then
                                lblSimCostperMileC.Text = (100 - CType(Label126.Text, Decimal) / CType(lblSimCustomers.Text, Decimal) * 100).ToString("###,###.##")
                            Else
                                lblSimCostperMileC.Text = "0"
                            End If
                            If CType(lblSimCustomers.Text, Double) > 0 And aSum(4) > 0 Then
                                lblSimCostperMileD.Text = (100 - CType(Label126.Text, Decimal) / CType(lblSimCustomers.Text, Decimal) * 100).ToString("###,###.##")
                            Else
                                lblSimCostperMileD.Text = "0"
                            End If
                            If CType(lblSimCustomers.Text, Double) > 0 And aSum(5) > 0 Then
                                lblSimCostperMileE.Text = (100 - CType(Label126.Text, Decimal) / CType(lblSimCustomers.Text, Decimal) * 100).ToString("###,###.##")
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

                        ' AWD values are reformatted to one decimal, so zero prints blank;
                        ' non-numeric text stays as read.
                        lblSimRtsA.Text = SimAWD(1)
                        If IsNumeric(lblSimRtsA.Text) Then
                            lblSimRtsA.Text = CType(lblSimRtsA.Text, Decimal).ToString("###.#")
                        End If
                        lblSimRtsB.Text = SimAWD(2)
                        If IsNumeric(lblSimRtsB.Text) Then
                            lblSimRtsB.Text = CType(lblSimRtsB.Text, Decimal).ToString("###.#")
                        End If
                        lblSimRtsC.Text = SimAWD(3)
                        If IsNumeric(lblSimRtsC.Text) Then
                            lblSimRtsC.Text = CType(lblSimRtsC.Text, Decimal).ToString("###.#")
                        End If
                        lblSimRtsD.Text = SimAWD(4)
                        If IsNumeric(lblSimRtsD.Text) Then
                            lblSimRtsD.Text = CType(lblSimRtsD.Text, Decimal).ToString("###.#")
                        End If
                        lblSimRtsE.Text = SimAWD(5)
                        If IsNumeric(lblSimRtsE.Text) Then
                            lblSimRtsE.Text = CType(lblSimRtsE.Text, Decimal).ToString("###.#")
                        End If

                        ' The optimized AWD is formatted the same way.
                        lblOptRtsA.Text = OptAWD(1)
                        If IsNumeric(lblOptRtsA.Text) Then
                            lblOptRtsA.Text = CType(lblOptRtsA.Text, Decimal).ToString("###.#")
                        End If
                        lblOptRtsB.Text = OptAWD(2)
                        If IsNumeric(lblOptRtsB.Text) Then
                            lblOptRtsB.Text = CType(lblOptRtsB.Text, Decimal).ToString("###.#")
                        End If
                        lblOptRtsC.Text = OptAWD(3)
                        If IsNumeric(lblOptRtsC.Text) Then
                            lblOptRtsC.Text = CType(lblOptRtsC.Text, Decimal).ToString("###.#")
                        End If
                        lblOptRtsD.Text = OptAWD(4)
                        If IsNumeric(lblOptRtsD.Text) Then
                            lblOptRtsD.Text = CType(lblOptRtsD.Text, Decimal).ToString("###.#")
                        End If
                        lblOptRtsE.Text = OptAWD(5)
                        If IsNumeric(lblOptRtsE.Text) Then
                            lblOptRtsE.Text = CType(lblOptRtsE.Text, Decimal).ToString("###.#")
                        End If

                    End If

                Else

                    ' The header follows tonsCO2 by exact value: 2000 for tons, 2,000,000 for
                    ' thousands and 2,000,000,000 for millions. Any other value leaves the
                    ' previous header.
                    If tonsCO2 = 2000 Then Label42.Text = "CO2                   Tons           %      "
                    If tonsCO2 = 2000 * 1000 Then Label42.Text = "CO2            Tons(000)           %      "
                    If tonsCO2 = 2000 * 1000 * 1000 Then Label42.Text = "CO2             Tons(mm)           %      "
                    ' Both sides share the same CO2 header.
                    Label47.Text = Label42.Text


                    ' In the CO2 layout the product column names are replaced by stage names.
                    Label41.Text = "Sources"
                    Label43.Text = "InbTrans"
                    Label44.Text = "DCs"
                    Label45.Text = "OutTrans"
                    Label46.Text = "Total"

                    Label48.Text = "Sources"
                    Label49.Text = "InbTrans"
                    Label50.Text = "DCs"
                    Label51.Text = "OutTrans"
                    Label52.Text = "Total"

                    ' CO2 per stage = raw value / tonsCO2, rounded to one decimal by multiplying
                    ' by 10, rounding to Integer and dividing back. Example: 12,345 / 2000 =
                    ' 6.1725; times 10 is 61.725, which rounds to 62 and shows as 6.2. CInt rounds
                    ' halves to even.
                    lblOptCostperMileA.Text = frmMainForm.lblMainOptSourcesCO2.ToString()
                    If lblOptCostperMileA.Text.Length > 33 Then
                        ' CType to Long, divided by tonsCO2, gives a Double. CStr of an exact
                        ' whole number drops the decimal, so 60 / 10 shows "6".
                        lblOptCostperMileA.Text = CStr(CInt(CType(lblOptCostperMileA.Text.Substring(33), Long) / tonsCO2 * 10) / 10)
                    Else
                        lblOptCostperMileA.Text = "0"
                    End If

                    ' The optimized inbound transport CO2 follows the same scaling rule.
                    lblOptCostperMileB.Text = frmMainForm.lblMainOptInbTransCO2.ToString()
                    If lblOptCostperMileB.Text.Length > 33 Then
                        lblOptCostperMileB.Text = CStr(CInt(CType(lblOptCostperMileB.Text.Substring(33), Long) / tonsCO2 * 10) / 10)
                    Else
                        lblOptCostperMileB.Text = "0"
                    End If

                    lblOptCostperMileC.Text = frmMainForm.lblMainOptDCsCO2.ToString()
                    If lblOptCostperMileC.Text.Length > 33 Then
                        lblOptCostperMileC.Text = CStr(CInt(CType(lblOptCostperMileC.Text.Substring(33), Long) / tonsCO2 * 10) / 10)
                    Else
                        lblOptCostperMileC.Text = "0"
                    End If

                    lblOptCostperMileD.Text = frmMainForm.lblMainOptOutTransCO2.ToString()
                    If lblOptCostperMileD.Text.Length > 33 Then
                        lblOptCostperMileD.Text = CStr(CInt(CType(lblOptCostperMileD.Text.Substring(33), Long) / tonsCO2 * 10) / 10)
                    Else
                        lblOptCostperMileD.Text = "0"
                    End If

                    ' The total stage E is the overall optimized CO2, which is the denominator of
                    ' the share percentages below.
                    lblOptCostperMileE.Text = frmMainForm.lblMainOptCO2.ToString()
                    If lblOptCostperMileE.Text.Length > 33 Then
                        lblOptCostperMileE.Text = CStr(CInt(CType(lblOptCostperMileE.Text.Substring(33), Long) / tonsCO2 * 10) / 10)
                    Else
                        lblOptCostperMileE.Text = "0"
                    End If

                    ' Optimized service standards are shown in the TransDays labels, with empty as
                    ' "0".
                    If Not String.IsNullOrEmpty(OptSvcStd(1)) Then lblOptTransDaysA.Text = OptSvcStd(1) Else lblOptTransDaysA.Text = "0"
                    If Not String.IsNullOrEmpty(OptSvcStd(2)) Then lblOptTransDaysB.Text = OptSvcStd(2) Else lblOptTransDaysB.Text = "0"
                    If Not String.IsNullOrEmpty(OptSvcStd(3)) Then lblOptTransDaysC.Text = OptSvcStd(3) Else lblOptTransDaysC.Text = "0"
                    If Not String.IsNullOrEmpty(OptSvcStd(4)) Then lblOptTransDaysD.Text = OptSvcStd(4) Else lblOptTransDaysD.Text = "0"
                    If Not String.IsNullOrEmpty(OptSvcStd(5)) Then lblOptTransDaysE.Text = OptSvcStd(5) Else lblOptTransDaysE.Text = "0"

                    ' The simulated stage values come from the main form's simulated CO2 labels.
                    lblSimCostperMileA.Text = frmMainForm.lblMainSimSourcesCO2.ToString()
                    If lblSimCostperMileA.Text.Length > 33 Then
                        lblSimCostperMileA.Text = CStr(CInt(CType(lblSimCostperMileA.Text.Substring(33), Long) / tonsCO2 * 10) / 10)
                    Else
                        lblSimCostperMileA.Text = "0"
                    End If

                    lblSimCostperMileB.Text = frmMainForm.lblMainSimInbTransCO2.ToString()
                    If lblSimCostperMileB.Text.Length > 33 Then
                        lblSimCostperMileB.Text = CStr(CInt(CType(lblSimCostperMileB.Text.Substring(33), Long) / tonsCO2 * 10) / 10)
                    Else
                        lblSimCostperMileB.Text = "0"
                    End If

                    lblSimCostperMileC.Text = frmMainForm.lblMainSimDCsCO2.ToString()
                    If lblSimCostperMileC.Text.Length > 33 Then
                        lblSimCostperMileC.Text = CStr(CInt(CType(lblSimCostperMileC.Text.Substring(33), Long) / tonsCO2 * 10) / 10)
                    Else
                        lblSimCostperMileC.Text = "0"
                    End If

                    lblSimCostperMileD.Text = frmMainForm.lblMainSimOutTransCO2.ToString()
                    If lblSimCostperMileD.Text.Length > 33 Then
                        lblSimCostperMileD.Text = CStr(CInt(CType(lblSimCostperMileD.Text.Substring(33), Long) / tonsCO2 * 10) / 10)
                    Else
                        lblSimCostperMileD.Text = "0"
                    End If

                    lblSimCostperMileE.Text = frmMainForm.lblMainSimCO2.ToString()
                    If lblSimCostperMileE.Text.Length > 33 Then
                        lblSimCostperMileE.Text = CStr(CInt(CType(lblSimCostperMileE.Text.Substring(33), Long) / tonsCO2 * 10) / 10)
                    Else
                        lblSimCostperMileE.Text = "0"
                    End If

                    ' The simulated side copies SimSvcStd directly, so a missing category 27 row
                    ' leaves these labels empty.
                    lblSimTransDaysA.Text = SimSvcStd(1)
                    lblSimTransDaysB.Text = SimSvcStd(2)
                    lblSimTransDaysC.Text = SimSvcStd(3)
                    lblSimTransDaysD.Text = SimSvcStd(4)
                    lblSimTransDaysE.Text = SimSvcStd(5)

                    ' Each stage's share of the total is shown as a whole percent. Example: 6.2 of
                    ' 24.8 is 25. The total column shows 100 whenever the total is non-zero.
                    If lblSimCostperMileA.Text <> Nothing And lblSimCostperMileE.Text <> Nothing Then
                        If CType(lblSimCostperMileA.Text, Decimal) <> 0 And CType(lblSimCostperMileE.Text, Decimal) <> 0 Then
                            ' CType to Integer rounds halves to even, so 12.5 becomes 12.
                            lblSimRtsA.Text = CType(CType(lblSimCostperMileA.Text, Decimal) / CType(lblSimCostperMileE.Text, Decimal) * 100, Integer)
                        Else
                            lblSimRtsA.Text = "0"
                        End If
                    End If

                    If lblSimCostperMileB.Text <> Nothing And lblSimCostperMileE.Text <> Nothing Then
                        If CType(lblSimCostperMileB.Text, Decimal) <> 0 And CType(lblSimCostperMileE.Text, Decimal) <> 0 Then
                            lblSimRtsB.Text = CType(CType(lblSimCostperMileB.Text, Decimal) / CType(lblSimCostperMileE.Text, Decimal) * 100, Integer)
                        Else
                            lblSimRtsB.Text = "0"
                        End If
                    End If
                    If lblSimCostperMileC.Text <> Nothing And lblSimCostperMileE.Text <> Nothing Then
                        If CType(lblSimCostperMileC.Text, Decimal) <> 0 And CType(lblSimCostperMileE.Text, Decimal) <> 0 Then

                            lblSimRtsC.Text = CType(CType(lblSimCostperMileC.Text, Decimal) / CType(lblSimCostperMileE.Text, Decimal) * 100, Integer)
                        Else
                            lblSimRtsC.Text = "0"
                        End If
                    End If
                    If lblSimCostperMileD.Text <> Nothing And lblSimCostperMileE.Text <> Nothing Then
                        If CType(lblSimCostperMileD.Text, Decimal) <> 0 And CType(lblSimCostperMileE.Text, Decimal) <> 0 Then
                            lblSimRtsD.Text = CType(CType(lblSimCostperMileD.Text, Decimal) / CType(lblSimCostperMileE.Text, Decimal) * 100, Integer)
                        Else
                            lblSimRtsD.Text = "0"
                        End If
                    End If
                    ' Every CostperMile label holds either "0" or a CStr result at this point, so
                    ' this conversion always has a number.
                    If CType(lblSimCostperMileE.Text, Decimal) <> 0 Then
                        lblSimRtsE.Text = "100"
                    Else
                        lblSimRtsE.Text = "0"
                    End If


                    ' The optimized shares follow the same rule against lblOptCostperMileE.
                    If lblOptCostperMileA.Text <> Nothing And lblOptCostperMileE.Text <> Nothing Then
                        If CType(lblOptCostperMileA.Text, Decimal) <> 0 And CType(lblOptCostperMileE.Text, Decimal) <> 0 Then
                            lblOptRtsA.Text = CType(CType(lblOptCostperMileA.Text, Decimal) / CType(lblOptCostperMileE.Text, Decimal) * 100, Integer)
                        Else
                            lblOptRtsA.Text = "0"
                        End If
                    End If

                    If lblOptCostperMileB.Text <> Nothing And lblOptCostperMileE.Text <> Nothing Then
                        If CType(lblOptCostperMileB.Text, Decimal) <> 0 And CType(lblOptCostperMileE.Text, Decimal) <> 0 Then
                            lblOptRtsB.Text = CType(CType(lblOptCostperMileB.Text, Decimal) / CType(lblOptCostperMileE.Text, Decimal) * 100, Integer)
                        Else
                            lblOptRtsB.Text = "0"
                        End If
                    End If
                    If lblOptCostperMileC.Text <> Nothing And lblOptCostperMileE.Text <> Nothing Then
                        If CType(lblOptCostperMileC.Text, Decimal) <> 0 And CType(lblOptCostperMileE.Text, Decimal) <> 0 Then

                            lblOptRtsC.Text = CType(CType(lblOptCostperMileC.Text, Decimal) / CType(lblOptCostperMileE.Text, Decimal) * 100, Integer)
                        Else
                            lblOptRtsC.Text = "0"
                        End If
                    End If
                    If lblOptCostperMileD.Text <> Nothing And lblOptCostperMileE.Text <> Nothing Then
                        If CType(lblOptCostperMileD.Text, Decimal) <> 0 And CType(lblOptCostperMileE.Text, Decimal) <> 0 Then
                            lblOptRtsD.Text = CType(CType(lblOptCostperMileD.Text, Decimal) / CType(lblOptCostperMileE.Text, Decimal) * 100, Integer)
                        Else
                            lblOptRtsD.Text = "0"
                        End If
                    End If
                    ' The optimized total column shows 100 or 0 in the same way.
                    If CType(lblOptCostperMileE.Text, Decimal) <> 0 Then
                        lblOptRtsE.Text = "100"
                    Else
                        lblOptRtsE.Text = "0"
                    End If
                End If


                ' For the service bars, the higher level gets 90 pixels and the lower one its
                ' share. Label133 is the simulated level and Label134 the optimized one. Example:
                ' 90 against 95 gives the simulated bar 90 * 90 / 95 = 85.26, stored as 85. When
                ' either value is 0, "-" or not numeric, the widths stay as they were.
                If Not String.IsNullOrWhiteSpace(Label133.Text) And IsNumeric(Label133.Text) Then

                    ' Both service levels must be non-blank and numeric before any width changes.
                    If Not String.IsNullOrWhiteSpace(Label134.Text) And IsNumeric(Label134.Text) Then

                        If Label133.Text.Trim <> "0" And Label133.Text.Trim <> "-" And Label134.Text <> "0" And Label134.Text <> "-" Then

                            ' When the simulated level is higher or equal, it gets the full 90
                            ' pixels.
                            If (CType(Label133.Text, Decimal) >= CType(Label134.Text, Decimal)) Then
                                RTBOptSrvLevel.Width = (90) * (CType(Label134.Text, Decimal) / CType(Label133.Text, Decimal))
                                RTBSimSrvLevel.Width = 90

                            Else
                                RTBSimSrvLevel.Width = (90) * (CType(Label133.Text, Decimal) / CType(Label134.Text, Decimal))
                                RTBOptSrvLevel.Width = 90

                            End If
                        End If
                    End If
                End If

                ' The cost bars follow the same 90-pixel rule. Both widths go to 0 only when the
                ' optimized total is blank or not numeric; an unusable simulated total leaves the
                ' widths unchanged.
                If Not String.IsNullOrWhiteSpace(lblOptSolutionCost.Text) And IsNumeric(lblOptSolutionCost.Text) Then
                    If Not String.IsNullOrWhiteSpace(lblSimSolutionCost.Text) And IsNumeric(lblSimSolutionCost.Text) Then

                        If lblOptSolutionCost.Text.Trim <> "0" And lblOptSolutionCost.Text.Trim <> "-" And lblSimSolutionCost.Text.Trim <> "0" And lblSimSolutionCost.Text.Trim <> "-" Then

                            If (CType(lblOptSolutionCost.Text, Decimal) >= CType(lblSimSolutionCost.Text, Decimal)) Then
                                ' The cost bars use the formatted totals read back from the main
                                ' form, converted to Decimal.
                                RTBSimSolution.Width = (90) * (CType(lblSimSolutionCost.Text, Decimal) / CType(lblOptSolutionCost.Text, Decimal))
                                RTBOptSolution.Width = 90
                            Else
                                RTBOptSolution.Width = (90) * (CType(lblOptSolutionCost.Text, Decimal) / CType(lblSimSolutionCost.Text, Decimal))
                                RTBSimSolution.Width = 90
                            End If

                        End If
                    End If
                Else
                    ' With no usable optimized total, both cost bars are emptied.
                    RTBSimSolution.Width = 0
                    RTBOptSolution.Width = 0

                End If


                ' Metrics is called with 0 after all the labels and bars are filled.
                Metrics(0)

                If String.IsNullOrEmpty(lblSimSolutionCost.Text) Or String.IsNullOrEmpty(lblOptSolutionCost.Text) Then
                    Label132.Text = "-"

                Else
                    ' This exact text on either side shows "-" instead of a ratio.
                    If lblSimSolutionCost.Text.Trim = "9,999,999,999,999" Or lblOptSolutionCost.Text.Trim = "9,999,999,999,999" Then
                        ' Either total at exactly this text shows "-" instead of a ratio.
                        Label132.Text = "-"
                    Else
                        If Not String.IsNullOrWhiteSpace(lblSimSolutionCost.Text) And Not String.IsNullOrWhiteSpace(lblOptSolutionCost.Text) Then
                            If CType(lblSimSolutionCost.Text.Trim, Decimal) > 0 And CType(lblOptSolutionCost.Text.Trim, Decimal) > 0 Then

                                ' Ratio of optimized to simulated cost, to one decimal. Example:
                                ' 850,000 against 1,000,000 gives 85%, and 1234 against 1000 gives
                                ' 123.4%. If either total is 0 or less, Label132 keeps its
                                ' previous text.
                                temp0i = (CType(lblOptSolutionCost.Text, Decimal) / CType(lblSimSolutionCost.Text, Decimal) * 100)
                                ' The ratio is rounded to one decimal by multiplying by 10,
                                ' converting to Int64 and dividing back. Halves go to even.
                                Label132.Text = (CType(temp0i * 10, Int64) / 10).ToString + "%"

                            End If
                        Else
                            Label132.Text = "-"
                        End If
                    End If
                End If


                ' The adapter is released only on the open path. The close branch never creates
                ' one.
                If Not (da Is Nothing) Then
                    ' The connection is closed through the adapter after Dispose, and both
                    ' references are then cleared.
                    da.Dispose()
                    da.Connection.Close()
                    da = Nothing
                    dt = Nothing
                End If

            End If

        Catch ex As Exception
            ' Any exception in either branch ends here with one generic message. Changes made
            ' before the failure, such as the button caption or visible panels, stay in place.
            MessageBox.Show("Processing Error ... Try Again")
        End Try

    End Sub

    ''' <summary>
    ''' Image.FromFile keeps the file open while the image lives, so each old image is disposed once
    ''' it is replaced.
    ''' </summary>
    Private Sub SetRefreshImage(ByVal imagePath As String)
        Dim oldImage As Image = Me.pbRefresh.Image
        Me.pbRefresh.Image = Image.FromFile(imagePath)
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    ''' <summary>
    ''' IsNumeric returns False for Nothing and for empty text, so both give 0 here without an
    ''' exception.
    ''' </summary>
    Private Function NumOrZero(ByVal s As String) As Decimal
        If IsNumeric(s) Then Return CType(s, Decimal)
        Return 0
    End Function


#End Region
End Class
