Imports Fendavik._0

''' <summary>
''' The add/edit site job from the main window: Add Site opens SiteDetails, Save stores the site
''' (GeneralFunctions.AddSite / UpdateSite) and the row is read back from the database.
''' </summary>
<TestFixture>
Public Class SiteDetailsTests
    Inherits TestSupport

    Public Sub New()
        MyBase.New(withLSTemp:=False)
    End Sub

    <SetUp>
    Public Sub SetUp()
        ' The geocode file the 5-digit lookup reads under the (empty) install folder.
        WriteZips("Data\ZipLoc5.xml", "39.7589", "-84.1916")
        SetModuleField("mZipLoc5", True)
        main = New frmMainForm
    End Sub

    <Test>
    Public Sub AddSite_KnownPostalCode_IsGeocodedAndStored()
        Dim panel As SiteDetails = OpenNewSite()
        Fill(panel, "Dayton DC", "Dayton", "OH", "45402")
        Dim site As Sites = panel.Sites
        Click(Find(Of Button)(panel, "btnSave"))

        Assert.That(StatusText(), Does.Contain("5-digit Zip Match"))
        Dim row As System.Data.DataRow = ReadSite(site.ID)
        Assert.That(row("SiteName").ToString.Trim, [Is].EqualTo("Dayton DC"))
        Assert.That(row("Latitude").ToString.Trim, [Is].EqualTo("39.7589"))
        Assert.That(row("Longitude").ToString.Trim, [Is].EqualTo("-84.1916"))
        Assert.That(CInt(row("SiteCategories")), [Is].EqualTo(16))
        ' The panel is emptied for the next site.
        Assert.That(Find(Of TextBox)(panel, "txtSiteName").Text, [Is].Empty)
    End Sub

    <Test>
    Public Sub AddSite_UnknownPostalCode_SavedWithoutCoordinates()
        Dim panel As SiteDetails = OpenNewSite()
        Fill(panel, "Far Away", "Nowhere", "ZZ", "99001")
        Dim site As Sites = panel.Sites
        ' The lookup asks "Save data anyway?"; Yes keeps the site without coordinates.
        AnswerMessageBox("No Match ... Check ZipCode or City and State", DialogResult.Yes)
        Click(Find(Of Button)(panel, "btnSave"))

        Assert.That(StatusText(), Does.Contain("No Lat/Long Match"))
        Dim row As System.Data.DataRow = ReadSite(site.ID)
        Assert.That(row("SiteName").ToString.Trim, [Is].EqualTo("Far Away"))
        Assert.That(row("Latitude").ToString.Trim, [Is].EqualTo("000000"))
        Assert.That(row("Longitude").ToString.Trim, [Is].EqualTo("0000000"))
    End Sub

    ' The Ports label of the modeler panel opens Add Site for a port, as the other type labels do.
    <Test>
    Public Sub AddSite_FromThePortsLabel_OpensANewPort()
        ShowMain()
        Item("TSBModeler").PerformClick()
        Click(Ctl(Of Label)("lblPorts"))

        Assert.That(DetailsPanel(), [Is].Not.Null)
        Assert.That(DetailsPanel().AddMode, [Is].True)
        Assert.That(CType(Item("PortsInTransitToolStripMenuItem"), ToolStripMenuItem).Checked, [Is].True)
    End Sub

    <Test>
    Public Sub EditSite_ChangeIsWrittenBack()
        Dim panel As SiteDetails = OpenNewSite()
        Fill(panel, "Dayton DC", "Dayton", "OH", "45402")
        Dim site As Sites = panel.Sites
        Click(Find(Of Button)(panel, "btnSave"))

        ' The site list's Show Details raises ShowSiteDetails with the site's ID.
        GetType(frmMainForm).GetMethod("objSiteList_ShowSiteDetails", Flags).Invoke(main, New Object() {site.ID})
        panel = DetailsPanel()
        Assert.That(panel.AddMode, [Is].False)
        Assert.That(Find(Of TextBox)(panel, "txtCity").Text, [Is].EqualTo("Dayton"))
        Find(Of TextBox)(panel, "txtCity").Text = "Kettering"
        Click(Find(Of Button)(panel, "btnSave"))

        Assert.That(StatusText(), Does.Contain("UPDATED SUCCESSFULLY"))
        Dim row As System.Data.DataRow = ReadSite(site.ID)
        Assert.That(row("City").ToString.Trim, [Is].EqualTo("Kettering"))
        Assert.That(row("Latitude").ToString.Trim, [Is].EqualTo("39.7589"))
    End Sub

    <Test>
    Public Sub CopySite_StopWithAPurchaseOrderOnly_FillsTheRouteData()
        ' A delivery stop's NewSiteName1 holds "order//purchase order"; this one has no order number.
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Dim delivery As Database1DataSet.SiteLocationRow = SiteRow(sites, 1, "Dayton Stop", 39.7589, -84.1916, 32, "100", "OH", imported:=True)
        delivery.NewSiteName1 = "//PO3" : delivery.NewSiteName2 = "delivery"
        Call New Database1DataSetTableAdapters.SiteLocationTableAdapter().Update(sites)
        ShowMain()
        Item("TSBShow").PerformClick()
        Dim list As SiteList = Ctl(Of SiteList)("objSiteList")
        Ctl(Of ListBox)(list, "lstSites").SetSelected(0, True)
        AnswerMessageBoxes(DialogResult.OK)

        Item("CopyToolStripMenuItem").PerformClick()

        Dim panel As SiteDetails = DetailsPanel()
        Assert.That(Find(Of TextBox)(panel, "txtOrderNumber").Text, [Is].Empty)
        Assert.That(Find(Of TextBox)(panel, "txtPurchaseOrder").Text, [Is].EqualTo("PO3"))
    End Sub

    ' Add Site on the main window, as TSBAdd ends up clicking it.
    Private Function OpenNewSite() As SiteDetails
        Click(CType(GetType(frmMainForm).GetProperty("btnAddSites", Flags).GetValue(main), Button))
        Dim panel As SiteDetails = DetailsPanel()
        Assert.That(panel.AddMode, [Is].True)
        Return panel
    End Function

    Private Function DetailsPanel() As SiteDetails
        Return CType(GetType(frmMainForm).GetProperty("objSiteDetails", Flags).GetValue(main), SiteDetails)
    End Function

    Private Sub Fill(ByVal panel As SiteDetails, ByVal name As String, ByVal city As String, ByVal state As String, ByVal zip As String)
        Find(Of TextBox)(panel, "txtSiteName").Text = name
        Find(Of TextBox)(panel, "txtCity").Text = city
        Find(Of TextBox)(panel, "txtState").Text = state
        Find(Of TextBox)(panel, "txtZip").Text = zip
    End Sub

    Private Function StatusText() As String
        Return CType(GetType(frmMainForm).GetProperty("tsCurrentSolution", Flags).GetValue(main), ToolStripItem).Text
    End Function

End Class
