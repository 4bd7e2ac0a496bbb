Imports Fendavik._0

''' <summary>
''' The hand-over to the Task Monitor (001_TaskMonitor): a network run started from the main window
''' with the monitor on writes the status file the monitor reads and obeys its end signal.
''' </summary>
<TestFixture>
Public Class TaskMonitorHandoverTests
    Inherits TestSupport

    <Test>
    Public Sub Optimize_WithTheMonitorOn_ReportsEachTaskAndStopsAtTheEndSignal()
        StoreNetwork()
        ' The monitor's Stop button has been clicked: its end file is waiting.
        File.WriteAllText(Path.Combine(work, "c:\LSTemp\taskmonitorend.txt"), "end")

        Dim main As New frmMainForm
        Try
            main.Show()
            Application.DoEvents()
            Ctl(Of Button)(main, "btnTaskMonitor").PerformClick()
            Ctl(Of TextBox)(main, "txtNumberSites").Text = "2"
            Ctl(Of ToolStripButton)(main, "tsbDistributionOptimization").PerformClick()
            Application.DoEvents()

            ' The run stopped after its first task, the first DC, and shows that solution.
            Dim list As SiteList = Ctl(Of SiteList)(main, "objSiteList")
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

End Class
