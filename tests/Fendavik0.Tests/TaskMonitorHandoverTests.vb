Imports System.Reflection
Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The hand-over to the Task Monitor (001_TaskMonitor): a network run started from the main window
''' with the monitor on writes the status file the monitor reads and obeys its end signal.
''' </summary>
<TestFixture>
Public Class TaskMonitorHandoverTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Private work As String
    Private oldDir As String

    <SetUp>
    Public Sub SetUp()
        oldDir = Environment.CurrentDirectory
        work = Path.Combine(Path.GetTempPath(), "fdk-monitor-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(work, "c:/LSTemp"))
        Environment.CurrentDirectory = work
        AppDomain.CurrentDomain.SetData("DataDirectory", work)
    End Sub

    <TearDown>
    Public Sub TearDown()
        Environment.CurrentDirectory = oldDir
        Try
            Directory.Delete(work, True)
        Catch
        End Try
    End Sub

    <Test>
    Public Sub Optimize_WithTheMonitorOn_ReportsEachTaskAndStopsAtTheEndSignal()
        StoreNetwork()
        ' The monitor's Stop button has been clicked: its end file is waiting.
        File.WriteAllText(Path.Combine(work, "c:\LSTemp\taskmonitorend.txt"), "end")

        Dim main As New frmMainForm
        Try
            main.Show()
            Application.DoEvents()
            MainCtl(Of Button)(main, "btnTaskMonitor").PerformClick()
            MainCtl(Of TextBox)(main, "txtNumberSites").Text = "2"
            MainCtl(Of ToolStripButton)(main, "tsbDistributionOptimization").PerformClick()
            Application.DoEvents()

            ' The run stopped after its first task, the first DC, and shows that solution.
            Dim list As SiteList = MainCtl(Of SiteList)(main, "objSiteList")
            Assert.That(File.Exists(Path.Combine(work, "c:\LSTemp\taskmonitorend.txt")), [Is].False)
            Dim totals As Control = CType(GetType(SiteList).GetProperty("txtTotals", Flags).GetValue(list), Control)
            Assert.That(totals.Text, Does.StartWith("- Total -  1 DCs"))

            ' Read as the monitor reads it: current task, total tasks (two DCs and a pass), one line
            ' per solution, and the current solution from the last "$" up to its "(".
            Dim status As String = File.ReadAllText(Path.Combine(work, "c:\LSTemp\LS_taskmonitor.txt"))
            Dim fields() As String = status.Split(Chr(133))
            Assert.That(fields(0), [Is].EqualTo("1"))
            Assert.That(fields(1), [Is].EqualTo("3"))
            Assert.That(fields.Length, [Is].EqualTo(4))
            Dim cost As String = status.Substring(status.LastIndexOf("$"))
            Assert.That(cost.Remove(cost.LastIndexOf("(") - 1), [Is].EqualTo("$" & list.SolutionValue.ToString("0.00")))
        Finally
            main.Dispose()
        End Try
    End Sub

    ' Two customers beside Dallas and two beside Chicago, and three candidate DCs.
    Private Shared Sub StoreNetwork()
        Dim users As New Database1DataSet.LSUserDataTable
        Dim user As Database1DataSet.LSUserRow = users.NewLSUserRow()
        user.Name = "tester"
        user.Password = "secret"
        user.DisplayName = "tester"
        user.DateCreated = Today
        user.DateLastLogin = Today
        user.FailedLoginAttempts = 0
        users.AddLSUserRow(user)
        Call New LSUserTableAdapter().Update(users)
        Dim sites As New Database1DataSet.SiteLocationDataTable
        For Each s In {("Dallas DC", 32.78, -96.8, 16), ("Chicago DC", 41.88, -87.63, 16), ("Atlanta DC", 33.75, -84.39, 16),
                       ("Plano", 33.02, -96.7, 32), ("Irving", 32.81, -96.95, 32), ("Evanston", 42.05, -87.69, 32), ("Oak Park", 41.89, -87.78, 32)}
            Dim row As Database1DataSet.SiteLocationRow = sites.NewSiteLocationRow()
            row.LSUserID = user.ID
            row.LSZipLocID = 0
            row.SiteName = s.Item1
            row.City = s.Item1
            row.State = "TX"
            row.ZipCode = "0"
            row._Region = ""
            row.Latitude = s.Item2.ToString(Globalization.CultureInfo.InvariantCulture)
            row.Longitude = s.Item3.ToString(Globalization.CultureInfo.InvariantCulture)
            row.SiteCategories = s.Item4
            row.Quantity1 = If(s.Item4 = 16, "1000", "100")
            row.NewSiteName = ""
            sites.AddSiteLocationRow(row)
        Next
        Call New SiteLocationTableAdapter().Update(sites)
    End Sub

    Private Shared Function MainCtl(Of T)(main As frmMainForm, name As String) As T
        Return CType(GetType(frmMainForm).GetProperty(name, Flags).GetValue(main), T)
    End Function

End Class
