Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' Geocoding with a regional geocode database radio, on the main window as the program builds it,
''' against the shipped regional file of 003_Fendavik0/src/Data.
''' </summary>
<TestFixture>
Public Class RegionalGeocodeTests
    Inherits TestSupport

    <SetUp>
    Public Sub SetUp()
        ' Without an install folder the toolbar geocoder reads the bare file name in the working folder.
        CopyShippedData("", "EUROPE_Geocodes.xml")
        Dim sites As New Database1DataSet.SiteLocationDataTable
        For Each s In {New With {.Name = "Paris DC", .City = "Paris", .Zip = "75001", .Country = "FR", .Cat = 16},
                       New With {.Name = "Berlin Cust", .City = "Berlin", .Zip = "10115", .Country = "DE", .Cat = 32},
                       New With {.Name = "Lyon Cust", .City = "Lyon", .Zip = "69001", .Country = "FR", .Cat = 32}}
            ' Imported data holds "0" in every unused field, coordinates included.
            Dim row As Database1DataSet.SiteLocationRow = ImportedRow(sites)
            row.LSUserID = 1 : row.LSZipLocID = 0
            row.SiteName = s.Name : row.City = s.City : row.ZipCode = s.Zip : row.Country = s.Country
            row.SiteCategories = s.Cat : row.Quantity1 = "100"
            sites.AddSiteLocationRow(row)
        Next
        Call New SiteLocationTableAdapter().Update(sites)
        ShowMain()
    End Sub

    <Test>
    Public Sub Geocode_FranceDatabase_WhileTheZipLocTableHasRows_StoresTheCoordinatesOfTheFile()
        CopyShippedData("", "France Geocode Database.xml")
        ' Imported 5-digit data fills the ZipLoc table.
        Dim zips As New Database1DataSet.ZipLocDataTable
        zips.AddZipLocRow(0, "Dayton", "OH", "45402", "39.7589", "N", "-84.1916", "USA")
        Call New ZipLocTableAdapter().Update(zips)
        Ctl(Of RadioButton)("radGeocodeDB_France").Checked = True
        ' Open leaves the 5-digit flag as it was (off after a 3-digit project) when it picks France.
        SetModuleField("mZipLoc5", False)
        Item("TSBShow").PerformClick()
        AnswerForms(Function(f) f.Text.StartsWith("Geocoding"), Sub(f) f.DialogResult = DialogResult.OK, once:=True)
        Item("TSBGeocode").PerformClick()

        Dim dt As New Database1DataSet.SiteLocationDataTable
        Call New SiteLocationTableAdapter().Fill(dt)
        Assert.That(dt.Select(Function(r) r.SiteName & " " & r.Latitude.Trim & " " & r.Longitude.Trim),
                    [Is].EquivalentTo({"Paris DC 48.8625 2.3364", "Berlin Cust 00000 000000", "Lyon Cust 45.7676 4.8344"}))
    End Sub

    <Test>
    Public Sub Geocode_EuropeDatabase_StoresTheCoordinatesOfTheFile()
        Ctl(Of RadioButton)("radGeocodeDB_Europe").Checked = True
        Item("TSBShow").PerformClick()

        ' The totals box that closes the run; a site the file lacks makes it "Geocoding Incomplete".
        Dim shown As String = ""
        AnswerForms(Function(f) f.Text.StartsWith("Geocoding"), Sub(f)
                                                                    shown = f.Text
                                                                    f.DialogResult = DialogResult.OK
                                                                End Sub, once:=True)
        Item("TSBGeocode").PerformClick()

        Dim dt As New Database1DataSet.SiteLocationDataTable
        Call New SiteLocationTableAdapter().Fill(dt)
        Assert.That(dt.Select(Function(r) r.SiteName & " " & r.Latitude.Trim & " " & r.Longitude.Trim),
                    [Is].EquivalentTo({"Paris DC 48.8625 2.3364", "Berlin Cust 52.5323 13.3846", "Lyon Cust 00000 000000"}))
        Assert.That(shown, Does.StartWith("Geocoding Incomplete"))
    End Sub

End Class
