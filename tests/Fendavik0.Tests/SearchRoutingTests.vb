Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The site list's search term, the proximity limit of the network solver, and the routing run
''' behind its package check, each started on the main window as the program joins it.
''' </summary>
<TestFixture>
Public Class SearchRoutingTests
    Inherits TestSupport

    Private boxes As New List(Of String)

    <SetUp>
    Public Sub SetUp()
        boxes.Clear()
    End Sub

    <Test>
    Public Sub Routing_BehindThePackageCheck_RoutesEveryStopOnceWithinCapacity()
        ' A DC, its fleet depot (the quantity is the vehicle capacity) and five stops around Atlanta.
        StoreSites({Site("Atlanta DC", "Atlanta", 33.749, -84.388, 17, "1000"),
                    Site("Atlanta Fleet", "Atlanta", 33.749, -84.388, 25, "100"),
                    Site("Marietta", "Marietta", 33.9526, -84.5499, 32, "40"),
                    Site("Decatur", "Decatur", 33.7748, -84.2963, 32, "30"),
                    Site("Smyrna", "Smyrna", 33.884, -84.5144, 32, "30"),
                    Site("Roswell", "Roswell", 34.0232, -84.3616, 32, "40"),
                    Site("Alpharetta", "Alpharetta", 34.0754, -84.2941, 32, "30")})
        ' The package check reads what Load derives from the Transportation Optimization item.
        main = New frmMainForm
        Item("Logix_ExtendedToolStripMenuItem").Enabled = True
        ShowMain()
        Ctl(Of TextBox)("txtNumberSites").Text = "1"
        ' Out of Route Mileage (Tools/Parameters/Transportation Optimization): up to 50% deadhead.
        Ctl(Of TextBox)("txtOutofRouteMileage").Text = "50"
        AnswerBoxes()
        Item("TSBRouting").PerformClick()

        Dim sites As New Database1DataSet.SiteLocationDataTable
        Dim ta As New SiteLocationTableAdapter : ta.Fill(sites)
        Dim load As New Dictionary(Of String, Integer)
        Dim places As New HashSet(Of String)
        For Each r As Database1DataSet.SiteLocationRow In sites.Where(Function(x) x.SiteCategories >= 32)
            Dim route As String = r.SiteName1.Remove(r.SiteName1.LastIndexOf("-"))
            Assert.That(route, Does.StartWith("Rte "), r.SiteName)
            Assert.That(places.Add(r.SiteName1), [Is].True, "two stops in one place: " & r.SiteName1)
            load(route) = If(load.ContainsKey(route), load(route), 0) + CInt(r.Quantity1)
        Next
        Assert.That(load.Values.Sum, [Is].EqualTo(170))
        Assert.That(load.Values, [Has].All.LessThanOrEqualTo(100))
        Assert.That(load.Count, [Is].LessThan(5), "no two stops were joined")
        Dim report As String = IO.File.ReadAllText(Path.Combine(work, "c:/LSTemp/LS_OptRoutes.txt"))
        For Each town As String In {"Marietta", "Decatur", "Smyrna", "Roswell", "Alpharetta"}
            Assert.That(report.Split({town}, StringSplitOptions.None).Length, [Is].EqualTo(2), town)
        Next
        Assert.That(boxes, [Is].Empty)

        ' Route edit: the first stop of a joined route is picked in the list and removed; the next
        ' stop moves up to stop 1.
        Dim first As Database1DataSet.SiteLocationRow = sites.First(Function(x) x.SiteName1.EndsWith("-2"))
        Dim route1 As String = first.SiteName1.Remove(first.SiteName1.LastIndexOf("-"))
        Dim firstID As Integer = sites.First(Function(x) x.SiteName1 = route1 & "-1").ID
        Dim lst As ListBox = SiteListBox()
        lst.ClearSelected()
        lst.SetSelected(lst.Items.Cast(Of Sites).ToList.FindIndex(Function(s) s.ID = firstID), True)
        Click(lst)
        Dim list As SiteList = CType(GetType(frmMainForm).GetProperty("objSiteList", Flags).GetValue(main), SiteList)
        ' Remove sits on the Routes tab of the site edit panel: its Click is raised as a click would.
        Click(Ctl(Of Control)(list, "btnDeleteStopfromRoute"))
        sites.Clear() : ta.Fill(sites)
        Assert.That(sites.First(Function(x) x.ID = firstID).SiteName1, [Is].EqualTo("0"))
        Assert.That(sites.Where(Function(x) x.SiteName1 = route1 & "-1").Count, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub ClearSelectedRoutes_DispatchedTransfer_GoesBackToTransferCode4()
        ' A dispatched transfer stop holds "Dispatched-XX" and type code 8 (transfer 4 + 4).
        StoreSites({Site("Atlanta DC", "Atlanta", 33.749, -84.388, 17, "1000"),
                    Site("Marietta", "Marietta", 33.9526, -84.5499, 32, "40")})
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Dim ta As New SiteLocationTableAdapter : ta.Fill(sites)
        Dim stop1 As Database1DataSet.SiteLocationRow = sites.First(Function(x) x.SiteName = "Marietta")
        stop1.NewSiteName2 = "Dispatched-XX" : stop1.NewSiteName5 = "8000000000000000000" : stop1.SiteName1 = "Rte 1-1"
        ta.Update(sites)
        ShowMain()
        Item("TSBShow").PerformClick()
        Dim lst As ListBox = SiteListBox()
        lst.SetSelected(lst.Items.Cast(Of Sites).ToList.FindIndex(Function(s) s.ID = stop1.ID), True)
        Click(lst)

        AnswerMessageBox("CLEAR ROUTES ... Transportation Optimization", DialogResult.Yes)
        AnswerMessageBox("", DialogResult.OK)
        Item("ClearSelectedRoutesToolStripMenuItem").PerformClick()

        Dim row As System.Data.DataRow = ReadSite(stop1.ID)
        Assert.That(row("NewSiteName2"), [Is].EqualTo("Transfer"))
        Assert.That(row("NewSiteName5"), [Is].EqualTo("4000000000000000000"))
        Assert.That(row("SiteName1"), [Is].EqualTo(""))
    End Sub

    <Test>
    Public Sub Routing_WithoutThePackage_IsRefused()
        StoreSites({Site("Atlanta DC", "Atlanta", 33.749, -84.388, 17, "1000")})
        ShowMain()
        AnswerBoxes()
        Item("TSBRouting").PerformClick()

        Assert.That(boxes, [Has].Some.Contains("REQUIRES THE TRANSPORTATION OPTIMIZATION PACKAGE"))
        Assert.That(IO.File.Exists(Path.Combine(work, "c:/LSTemp/LS_OptRoutes.txt")), [Is].False)
    End Sub

    ' Continuous Moves Update with a plain region in the filter (no '?' before it) has no primary
    ' depot region to compare with: it asks for one and leaves the stops as they are.
    <Test>
    Public Sub ContinuousMovesUpdate_PlainRegionInTheFilter_KeepsTheStops()
        StoreSites({Site("Atlanta Depot", "Atlanta", 33.749, -84.388, 17, "1000"),
                    Site("Marietta", "Marietta", 33.9526, -84.5499, 33, "40")})
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Dim ta As New SiteLocationTableAdapter : ta.Fill(sites)
        For Each r As Database1DataSet.SiteLocationRow In sites
            r._Region = "ATL" : r.NewSiteName2 = "Delivery"
        Next
        ta.Update(sites)
        ShowMain()
        Item("TSBShow").PerformClick()
        Ctl(Of TextBox)("txtDisplayRegion").Text = "ATL"
        AnswerMessageBoxes(DialogResult.No)
        Item("ContinuousMovesUpdateToolStripMenuItem").PerformClick()

        sites.Clear() : ta.Fill(sites)
        Assert.That(sites.First(Function(x) x.SiteName.Trim = "Marietta").NewSiteName2.Trim, [Is].EqualTo("Delivery"))
    End Sub

    <Test>
    Public Sub Search_ListsOnlyTheSitesThatMatch_AndStarListsAll()
        StoreSites({Site("Atlanta DC", "Atlanta", 33.749, -84.388, 16, "1000"),
                    Site("Dallas DC", "Dallas", 32.78, -96.8, 16, "1000", "TX"),
                    Site("Marietta", "Marietta", 33.9526, -84.5499, 32, "40")})
        ShowMain()

        Ctl(Of TextBox)("SearchBox").Text = "atlanta"
        Item("tsbSearch").PerformClick()
        Assert.That(Listed(), [Is].EqualTo({"Atlanta DC"}))

        ' The state matches too.
        Ctl(Of TextBox)("SearchBox").Text = "TX"
        Item("tsbSearch").PerformClick()
        Assert.That(Listed(), [Is].EqualTo({"Dallas DC"}))

        Ctl(Of TextBox)("SearchBox").Text = "*"
        Item("tsbSearch").PerformClick()
        Assert.That(Listed(), [Is].EquivalentTo({"Atlanta DC", "Dallas DC", "Marietta"}))
    End Sub

    <Test>
    Public Sub Proximity_CustomerBeyondTheLimit_IsServedFromAnotherDC()
        ' Marietta's few units ride from Dallas (about 720 miles) while Houston opens for Sugar Land.
        StoreSites({Site("Dallas DC", "Dallas", 32.7767, -96.797, 16, "1000", "TX"),
                    Site("Houston DC", "Houston", 29.7604, -95.3698, 16, "1000", "TX"),
                    Site("Atlanta DC", "Atlanta", 33.749, -84.388, 16, "1000"),
                    Site("Plano", "Plano", 33.0198, -96.6989, 32, "100", "TX"),
                    Site("Irving", "Irving", 32.814, -96.9489, 32, "100", "TX"),
                    Site("Sugar Land", "Sugar Land", 29.6197, -95.6349, 32, "100", "TX"),
                    Site("Marietta", "Marietta", 33.9526, -84.5499, 32, "5")})
        ShowMain()
        Ctl(Of TextBox)("txtNumberSites").Text = "2"
        AnswerBoxes()
        Item("tsbDistributionOptimization").PerformClick()
        Assert.That(Chosen(), [Is].EquivalentTo({"Dallas DC", "Houston DC"}))

        ' Proximity on with a limit of 300 miles: no DC farther than that serves a customer.
        Item("TSBProximity").PerformClick()
        Ctl(Of TextBox)("tbxProximityLimit").Text = "300"
        Ctl(Of TextBox)("txtNumberSites").Text = "2"
        Item("tsbDistributionOptimization").PerformClick()
        Assert.That(Chosen(), [Is].EquivalentTo({"Dallas DC", "Atlanta DC"}))
    End Sub

    ' The open DCs: the selected lines of the solution list.
    Private Function Chosen() As String()
        Return SiteListBox().SelectedItems.Cast(Of Sites).Select(Function(s) s.SiteName.Trim).ToArray
    End Function

    Private Function SiteListBox() As ListBox
        Dim list As SiteList = CType(GetType(frmMainForm).GetProperty("objSiteList", Flags).GetValue(main), SiteList)
        Return CType(GetType(SiteList).GetProperty("lstSites", Flags).GetValue(list), ListBox)
    End Function

    Private Function Listed() As String()
        Return SiteListBox().Items.Cast(Of Sites).Select(Function(s) s.SiteName.Trim).ToArray
    End Function

    Private Function Site(name As String, city As String, lat As Double, lng As Double, category As Integer, quantity As String,
                          Optional state As String = "GA") As Object()
        Return {name, city, lat, lng, category, quantity, state}
    End Function

    ' A user and the sites, with "0" in every unused text field as imported data holds them.
    Private Sub StoreSites(list As Object()())
        Dim user As Integer = StoreUser("tester", "secret", Today.AddDays(-1))
        Dim sites As New Database1DataSet.SiteLocationDataTable
        For Each s As Object() In list
            Dim row As Database1DataSet.SiteLocationRow = SiteRow(sites, user, CStr(s(0)), CDbl(s(2)), CDbl(s(3)), CInt(s(4)), CStr(s(5)), CStr(s(6)), True)
            row.City = CStr(s(1)) : row.ZipCode = "30303" : row.Country = "USA"
        Next
        Call New SiteLocationTableAdapter().Update(sites)
    End Sub

    ' Every message box is answered with its default button; its text is kept in boxes.
    Private Sub AnswerBoxes()
        AnswerForms(AddressOf IsMessageBox, Sub(f)
                                                Dim fi = f.GetType().GetField("msgbox_text", Flags)
                                                boxes.Add(f.Text & ": " & If(fi Is Nothing, "", CStr(fi.GetValue(f))))
                                                f.DialogResult = DialogResult.OK
                                            End Sub)
    End Sub

End Class
