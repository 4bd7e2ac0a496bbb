Imports System.Reflection
Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' Distribution Optimization with 'Number of Sites' blank, answered Yes ("Optimize both 'Location'
''' and 'Number' of sites"): SiteList sweeps the site counts and shows the count it settles on.
''' </summary>
<TestFixture>
Public Class SiteCountSweepTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public
    Private work As String
    Private oldDir As String
    Private answerer As Timer

    <SetUp>
    Public Sub SetUp()
        oldDir = Environment.CurrentDirectory
        work = Path.Combine(Path.GetTempPath(), "fdk-sweep-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(work, "c:/LSTemp"))
        Environment.CurrentDirectory = work
        AppDomain.CurrentDomain.SetData("DataDirectory", work)
    End Sub

    <TearDown>
    Public Sub TearDown()
        If answerer IsNot Nothing Then answerer.Dispose()
        Environment.CurrentDirectory = oldDir
        Try
            Directory.Delete(work, True)
        Catch
        End Try
    End Sub

    <Test>
    Public Sub BlankNumberOfSites_SvcInfoOnly_EndsOnTheCheapestCount()
        ' Two customers beside Dallas and two beside Chicago; Atlanta is far from all of them, so
        ' two DCs cost less than one and a third adds nothing.
        Dim user As Integer = StoreSites()
        StoreSite(user, "Oak Park", 41.89, -87.78, 32, "100")

        Dim main As New frmMainForm
        Try
            main.Show()
            Application.DoEvents()
            ' Svc Info Only: the sweep keeps the cheapest count that meets the service target.
            MainCtl(Of RadioButton)(main, "radSvcInfoOnly").PerformClick()
            MainCtl(Of TextBox)(main, "txtNumberSites").Text = ""
            AnswerYes()
            MainCtl(Of ToolStripButton)(main, "tsbDistributionOptimization").PerformClick()
            Application.DoEvents()

            Dim list As SiteList = MainCtl(Of SiteList)(main, "objSiteList")
            Dim chosen As New List(Of String)
            For Each s As Sites In CType(Ctl(list, "lstSites"), ListBox).SelectedItems
                chosen.Add(s.SiteName)
            Next
            Assert.That(chosen, [Is].EquivalentTo({"Dallas DC", "Chicago DC"}))
            Assert.That(Ctl(list, "txtTotals").Text, Does.StartWith("- Total -  2 DCs, 4 customers"))
            Assert.That(Ctl(list, "lblOptSolutionCost").Text, [Is].EqualTo(list.SolutionValue.ToString("###,###,###,##0")))
            Assert.That(File.ReadAllText(Path.Combine(work, "c:/LSTemp/LS_OptDesign.txt")), Does.Contain("- Total -  2 DCs, 4 customers"))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Test>
    Public Sub BlankNumberOfSites_StrictLimits_TakesTheFirstCountMeetingTheServiceTarget()
        ' One DC serves Plano and Irving within 100 miles but not Evanston: 2 of 3 customers,
        ' 67 %, meets a target of 60, so Strict Limits takes one DC.
        StoreSites()
        Dim main As New frmMainForm
        Try
            main.Show()
            Application.DoEvents()
            MainCtl(Of TextBox)(main, "txtSrvRadius").Text = "100"
            MainCtl(Of TextBox)(main, "txtTargetSvcLvl").Text = "60"
            MainCtl(Of TextBox)(main, "txtNumberSites").Text = ""
            AnswerYes()
            MainCtl(Of ToolStripButton)(main, "tsbDistributionOptimization").PerformClick()
            Application.DoEvents()

            Dim list As SiteList = MainCtl(Of SiteList)(main, "objSiteList")
            Assert.That(Ctl(list, "txtTotals").Text, Does.StartWith("- Total -  1 DC"))
            Assert.That(CType(Ctl(list, "lstSites"), ListBox).SelectedItems.Cast(Of Sites).Single().SiteName, [Is].EqualTo("Dallas DC"))
        Finally
            main.Dispose()
        End Try
    End Sub

    Private Shared Function StoreSites() As Integer
        Dim user As Integer = StoreUser()
        StoreSite(user, "Dallas DC", 32.78, -96.8, 16, "1000")
        StoreSite(user, "Chicago DC", 41.88, -87.63, 16, "1000")
        StoreSite(user, "Atlanta DC", 33.75, -84.39, 16, "1000")
        StoreSite(user, "Plano", 33.02, -96.7, 32, "100")
        StoreSite(user, "Irving", 32.81, -96.95, 32, "100")
        StoreSite(user, "Evanston", 42.05, -87.69, 32, "100")
        Return user
    End Function

    Private Shared Function StoreUser() As Integer
        Dim users As New Database1DataSet.LSUserDataTable
        Dim row As Database1DataSet.LSUserRow = users.NewLSUserRow()
        row.Name = "tester" : row.Password = "secret" : row.DisplayName = "tester"
        row.DateCreated = Today : row.DateLastLogin = Today : row.FailedLoginAttempts = 0
        users.AddLSUserRow(row)
        Call New LSUserTableAdapter().Update(users)
        Return row.ID
    End Function

    Private Shared Sub StoreSite(ByVal user As Integer, ByVal name As String, ByVal lat As Double, ByVal lng As Double,
                                 ByVal category As Integer, ByVal quantity As String)
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Dim row As Database1DataSet.SiteLocationRow = sites.NewSiteLocationRow()
        row.LSUserID = user
        row.LSZipLocID = 0
        row.SiteName = name
        row.City = name
        row.State = ""
        row.ZipCode = "0"
        row._Region = ""
        row.Latitude = lat.ToString(Globalization.CultureInfo.InvariantCulture)
        row.Longitude = lng.ToString(Globalization.CultureInfo.InvariantCulture)
        row.SiteCategories = category
        row.Quantity1 = quantity
        row.NewSiteName = ""
        sites.AddSiteLocationRow(row)
        Call New SiteLocationTableAdapter().Update(sites)
    End Sub

    Private Shared Function MainCtl(Of T)(ByVal main As frmMainForm, ByVal name As String) As T
        Return CType(GetType(frmMainForm).GetProperty(name, Flags).GetValue(main), T)
    End Function

    Private Shared Function Ctl(ByVal list As SiteList, ByVal name As String) As Control
        Return CType(GetType(SiteList).GetProperty(name, Flags).GetValue(list), Control)
    End Function

    ' Every message box the run shows is answered Yes, until the test ends.
    Private Sub AnswerYes()
        answerer = New Timer With {.Interval = 200}
        AddHandler answerer.Tick, Sub()
                                      For Each f As Form In New System.Collections.ArrayList(Application.OpenForms)
                                          If f.GetType().FullName.Contains("MessageBox") Then f.DialogResult = DialogResult.Yes
                                      Next
                                  End Sub
        answerer.Start()
    End Sub

End Class
