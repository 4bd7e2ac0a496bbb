Imports System.Reflection
Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' Geocoding with a regional geocode database radio, on the main window as the program builds it,
''' against the shipped regional file of 003_Fendavik0/src/Data.
''' </summary>
<TestFixture>
Public Class RegionalGeocodeTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Private work As String
    Private oldDir As String
    Private main As frmMainForm
    Private answerer As Timer

    <SetUp>
    Public Sub SetUp()
        oldDir = Environment.CurrentDirectory
        work = Path.Combine(Path.GetTempPath(), "fdk-regional-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(work, "c:/LSTemp"))
        ' Without an install folder the toolbar geocoder reads the bare file name in the working folder.
        Dim data As String = Path.Combine(TestContext.CurrentContext.TestDirectory, "../../../../../003_Fendavik0/src/Data")
        File.Copy(Path.Combine(data, "EUROPE_Geocodes.xml"), Path.Combine(work, "EUROPE_Geocodes.xml"))
        Environment.CurrentDirectory = work
        AppDomain.CurrentDomain.SetData("DataDirectory", work)
        Dim sites As New Database1DataSet.SiteLocationDataTable
        For Each s In {New With {.Name = "Paris DC", .City = "Paris", .Zip = "75001", .Country = "FR", .Cat = 16},
                       New With {.Name = "Berlin Cust", .City = "Berlin", .Zip = "10115", .Country = "DE", .Cat = 32},
                       New With {.Name = "Lyon Cust", .City = "Lyon", .Zip = "69001", .Country = "FR", .Cat = 32}}
            Dim row As Database1DataSet.SiteLocationRow = sites.NewSiteLocationRow()
            ' Imported data holds "0" in every unused field, coordinates included.
            For Each c As System.Data.DataColumn In sites.Columns
                If c.DataType Is GetType(String) Then row(c) = "0"
            Next
            row.LSUserID = 1 : row.LSZipLocID = 0
            row.SiteName = s.Name : row.City = s.City : row.ZipCode = s.Zip : row.Country = s.Country
            row.SiteCategories = s.Cat : row.Quantity1 = "100"
            sites.AddSiteLocationRow(row)
        Next
        Call New SiteLocationTableAdapter().Update(sites)
        main = New frmMainForm
        main.Show()
        Application.DoEvents()
    End Sub

    <TearDown>
    Public Sub TearDown()
        If answerer IsNot Nothing Then answerer.Dispose()
        GetType(Sites).Assembly.GetType("Fendavik._0.GeneralFunctions").GetField("mZipLocDB", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).SetValue(Nothing, "ZipLoc5.xml")
        GetType(Sites).Assembly.GetType("Fendavik._0.GeneralFunctions").GetField("mZipLoc5", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).SetValue(Nothing, False)
        If main IsNot Nothing Then main.Dispose()
        Environment.CurrentDirectory = oldDir
        Try
            Directory.Delete(work, True)
        Catch
        End Try
    End Sub

    <Test>
    Public Sub Geocode_EuropeDatabase_StoresTheCoordinatesOfTheFile()
        Ctl(Of RadioButton)("radGeocodeDB_Europe").Checked = True
        Item("TSBShow").PerformClick()

        ' The totals box that closes the run; a site the file lacks makes it "Geocoding Incomplete".
        Dim shown As String = ""
        answerer = New Timer With {.Interval = 100}
        AddHandler answerer.Tick, Sub()
                                      For Each f As Form In New System.Collections.ArrayList(Application.OpenForms)
                                          If f.Text.StartsWith("Geocoding") Then
                                              shown = f.Text
                                              answerer.Stop()
                                              f.DialogResult = DialogResult.OK
                                          End If
                                      Next
                                  End Sub
        answerer.Start()
        Item("TSBGeocode").PerformClick()

        Dim dt As New Database1DataSet.SiteLocationDataTable
        Call New SiteLocationTableAdapter().Fill(dt)
        Assert.That(dt.Select(Function(r) r.SiteName & " " & r.Latitude.Trim & " " & r.Longitude.Trim),
                    [Is].EquivalentTo({"Paris DC 48.8625 2.3364", "Berlin Cust 52.5323 13.3846", "Lyon Cust 00000 000000"}))
        Assert.That(shown, Does.StartWith("Geocoding Incomplete"))
    End Sub

    Private Function Item(ByVal name As String) As ToolStripItem
        Return CType(GetType(frmMainForm).GetProperty(name, Flags).GetValue(main), ToolStripItem)
    End Function

    Private Function Ctl(Of T As Control)(ByVal name As String) As T
        Return CType(GetType(frmMainForm).GetProperty(name, Flags).GetValue(main), T)
    End Function

End Class
