Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The data layer: sites stored through SiteLocationTableAdapter, and a project saved with
''' ExportLSData (.per sites + .pou users) and opened again with ImportLSData.
''' </summary>
<TestFixture>
Public Class DataLayerTests
    Inherits TestSupport

    Public Sub New()
        MyBase.New(withLSTemp:=False)
    End Sub

    <Test>
    Public Sub Sites_FillAddUpdateFill_ComeBackInIdOrder()
        ' Fill returns the number of rows loaded, so 0 here proves the database starts empty for
        ' this test.
        Dim adapter As New SiteLocationTableAdapter
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Assert.That(adapter.Fill(sites), [Is].EqualTo(0))
        AddSite(sites, 7, "Dallas DC", "Dallas", "TX", "75201")
        AddSite(sites, 7, "Chicago DC", "Chicago", "IL", "60601")
        ' Both rows are still in the Added state, so Update inserts them and reports 2.
        Assert.That(adapter.Update(sites), [Is].EqualTo(2))
        ' Disposing this adapter and filling through a new one shows the rows came from the
        ' database and were not kept by the first adapter.
        adapter.Dispose()

        Dim again As New Database1DataSet.SiteLocationDataTable
        Assert.That(New SiteLocationTableAdapter().Fill(again), [Is].EqualTo(2))
        Assert.That(again(0).SiteName, [Is].EqualTo("Dallas DC"))
        Assert.That(again(1).City, [Is].EqualTo("Chicago"))
        ' The database assigns IDs as rows are inserted, so Dallas, added first, gets the smaller
        ' ID and Fill returns it first.
        Assert.That(again(0).ID, [Is].LessThan(again(1).ID))
        Assert.That(again(1).LSUserID, [Is].EqualTo(7))
        ' Text left unset comes back as '' (the typed getters throw on DBNull).
        Assert.That(again(0).Quantity5, [Is].EqualTo(""))
    End Sub

    <Test>
    Public Sub Project_OpenedAndSaved_OpensOnAFreshDatabaseWithTheSameSites()
        ' A project as the program writes it: the sites (.per) and the users they belong to (.pou).
        Dim plant As New Database1DataSet.SiteLocationDataTable
        AddSite(plant, 7, "Dallas DC", "Dallas", "TX", "75201")
        AddSite(plant, 7, "Chicago DC", "Chicago", "IL", "60601")
        ' The schema is written into the file with the rows, so a reader can rebuild the typed
        ' columns without the dataset definition.
        plant.WriteXml(Path.Combine(work, "Plant.per"), XmlWriteMode.WriteSchema, True)
        Dim users As New Database1DataSet.LSUserDataTable
        users.Rows.Add(7, "planner", "", "planner", Today, Today.AddDays(-1), 0)
        users.WriteXml(Path.Combine(work, "Plant.pou"), XmlWriteMode.WriteSchema)

        ' Open and Save as the main window does them with no one signed in (user 0, "User Name").
        UseDatabase("first")
        ' -1 is one of the two results Open does not take as a user ID, so the signed-out user 0
        ' stays in place.
        Assert.That(Open("Plant.per"), [Is].EqualTo(-1))
        ' Saving while signed out as user 0 still writes the user table with the file's user 7, as
        ' the check below shows.
        Assert.That(CallModule("ExportLSData", 0, "User Name", "Password", Path.Combine(work, "Saved.per"), "ZipLoc3.xml"), [Is].True)
        Dim saved As New Database1DataSet.LSUserDataTable
        ' The user table is written beside the project under the same base name with the .pou
        ' extension.
        saved.ReadXml(Path.Combine(work, "Saved.pou"))
        Assert.That(saved.Select(Function(u) u.ID).ToArray(), [Is].EqualTo({7}))

        ' A second empty database means every site found below can only have come from Saved.per.
        UseDatabase("second")
        Assert.That(Open("Saved.per"), [Is].EqualTo(-1))
        Dim opened As New Database1DataSet.SiteLocationDataTable
        Call New SiteLocationTableAdapter().Fill(opened)
        Assert.That(opened.Select(Function(r) r.SiteName).ToArray(), [Is].EqualTo({"Dallas DC", "Chicago DC"}))
        Assert.That(opened(1).ZipCode, [Is].EqualTo("60601"))
        ' The opened sites keep the user ID stored in the file (7), not the signed-out user 0 that
        ' opened them.
        Assert.That(opened.All(Function(r) r.LSUserID = 7), [Is].True)
    End Sub

    <Test>
    Public Sub Project_SavedBySignedInUser_OpensAsThatUserWithPassword()
        Dim users As New Database1DataSet.LSUserDataTable
        users.Rows.Add(7, "tester", "secret", "tester", Today, Today.AddDays(-1), 0)
        Call New LSUserTableAdapter().Update(users)
        Dim sites As New Database1DataSet.SiteLocationDataTable
        AddSite(sites, 7, "Dallas DC", "Dallas", "TX", "75201")
        Dim adapter As New SiteLocationTableAdapter
        adapter.Update(sites)
        Assert.That(CallModule("ExportLSData", 7, "tester", "secret", Path.Combine(work, "Test.per"), "ZipLoc5.xml"), [Is].True)

        ' Opening replaces the stored sites (no merge) with those of the file.
        Dim args() As Object = {0, Path.Combine(work, "Test.per"), "tester", "", "", 0, False, False, ""}
        ' MethodInfo.Invoke copies ByRef results back into the array it is given, which is why
        ' args is kept and read after the call.
        Assert.That(CallModule("ImportLSData", args), [Is].EqualTo(7))
        ' The stored password comes back in slot 3, although the caller passed an empty string
        ' there.
        Assert.That(args(3), [Is].EqualTo("secret"))
        ' The geocode database travels in the user's DateCreated stamp.
        Assert.That(args(8), [Is].EqualTo("USA ZipCodes Database"))
        Dim opened As New Database1DataSet.SiteLocationDataTable
        ' The same adapter is reused after its Update; Fill reads the table as ImportLSData left
        ' it.
        adapter.Fill(opened)
        Assert.That(opened.Select(Function(r) r.SiteName).ToArray(), [Is].EqualTo({"Dallas DC"}))
    End Sub

    <Test>
    Public Sub Project_SavedOnADayMonthMachine_KeepsTheGeocodeDatabase()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' en-GB reads dates day first, so the DateCreated stamp that carries the geocode database
        ' must survive a day/month culture on both save and open.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        ' Any message box raised during save or open is answered OK so the test cannot block.
        AnswerMessageBoxes(DialogResult.OK)
        Try
            Dim id As Integer = StoreUser("tester", "secret", Today.AddDays(-1))
            Dim sites As New Database1DataSet.SiteLocationDataTable
            AddSite(sites, id, "Leeds DC", "Leeds", "YK", "LS1 4AP")
            Call New SiteLocationTableAdapter().Update(sites)
            Assert.That(CallModule("ExportLSData", id, "tester", "secret", Path.Combine(work, "Test.per"), "ZipLoc5.xml"), [Is].True)
            Dim args() As Object = {0, Path.Combine(work, "Test.per"), "tester", "", "", 0, False, False, ""}
            Assert.That(CallModule("ImportLSData", args), [Is].EqualTo(id))
            Assert.That(args(8), [Is].EqualTo("USA ZipCodes Database"))
        Finally
            ' Restoring the culture in Finally keeps later tests off en-GB even when an assertion
            ' above fails.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Test>
    Public Sub ZipCodes_ImportOfAFileCutShort_KeepsTheStoredRows()
        WriteZips("zips.xml", "39.7589", "-84.1916")
        ' The import reports one row taken from the well-formed file.
        Assert.That(CallModule("ImportZipData", 1, Path.Combine(work, "zips.xml"), 5), [Is].EqualTo(1))
        ' The XML stops inside an element, so reading it fails before any row can be written.
        File.WriteAllText(Path.Combine(work, "cut.xml"), "<NewDataSet><Sheet1><SiteName>Toledo")
        ' Reflection wraps the import's exception in TargetInvocationException, so that is the
        ' type the test expects.
        Assert.Throws(Of Reflection.TargetInvocationException)(Sub() CallModule("ImportZipData", 1, Path.Combine(work, "cut.xml"), 5))
        ' Still exactly one row: the failed import neither added rows nor cleared the one stored
        ' before.
        Assert.That(New ZipLocTableAdapter().Fill(New Database1DataSet.ZipLocDataTable), [Is].EqualTo(1))
    End Sub

    ' A new, empty database Database1.db in a folder of its own.
    Private Sub UseDatabase(folder As String)
        ' ADO.NET puts this DataDirectory value in place of |DataDirectory| in connection strings,
        ' so each adapter created after this call uses the database in the new folder.
        AppDomain.CurrentDomain.SetData("DataDirectory", Directory.CreateDirectory(Path.Combine(work, folder)).FullName)
    End Sub

    ' ImportLSData as the Open button calls it: its result becomes the user ID unless -1 or 9999.
    Private Function Open(project As String) As Object
        Return CallModule("ImportLSData", New Object() {0, Path.Combine(work, project), "User Name", "   ", "   ", 0, False, False, ""})
    End Function

    Private Shared Sub AddSite(sites As Database1DataSet.SiteLocationDataTable, userID As Integer,
                               name As String, city As String, state As String, zip As String)
        ' NewSiteLocationRow gives a detached row; it is only written when AddSiteLocationRow adds
        ' it and a later Update stores it.
        Dim row As Database1DataSet.SiteLocationRow = sites.NewSiteLocationRow()
        row.LSUserID = userID
        row.LSZipLocID = 0
        row.SiteName = name
        row.City = city
        row.State = state
        row.ZipCode = zip
        row.SiteCategories = 16
        sites.AddSiteLocationRow(row)
    End Sub

End Class
