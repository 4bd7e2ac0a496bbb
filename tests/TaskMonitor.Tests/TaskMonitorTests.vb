Imports System.Text
Imports System.Windows.Forms.DataVisualization.Charting

' Each test runs the Task Monitor in its own temporary working folder. The code's c:\LSTemp\... names
' are relative under Mono: a folder literally named c:\LSTemp there makes DirectoryExists true, and the
' files are literal names beside it (as start.sh arranges it).
<TestFixture>
Public Class TaskMonitorTests
    ''' <summary>
    ''' Fields in the status file are separated by this character. The tests write "|" instead, and
    ''' Refresh swaps it in.
    ''' </summary>
    Private Const Sep As Char = ChrW(&H2026) ' Chr(133)
    Private work As String
    Private oldDir As String
    Private form As Task_Monitor.Form1

    <SetUp>
    Public Sub SetUp()
        oldDir = Environment.CurrentDirectory
        ' Each test gets a unique folder, named by a GUID in "N" format, which is 32 hex digits
        ' with no hyphens.
        work = Path.Combine(Path.GetTempPath(), "tm-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(work, "c:\LSTemp"))
        ' Setting the current directory makes the form's relative c:\LSTemp names resolve in work.
        ' TearDown sets it back.
        Environment.CurrentDirectory = work
    End Sub

    <TearDown>
    Public Sub TearDown()
        ' The form is disposed before the recursive Delete removes the folder it used.
        If form IsNot Nothing Then form.Dispose()
        Environment.CurrentDirectory = oldDir
        Directory.Delete(work, True)
    End Sub

    Private Function Lstemp(name As String) As String
        Return Path.Combine(work, "c:\LSTemp\" & name)
    End Function

    Private Sub Start()
        form = New Task_Monitor.Form1()
        form.Show()
    End Sub

    Private Function Ctl(Of T As Control)(name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Sub Refresh(status As String)
        File.WriteAllText(Lstemp("LS_taskmonitor.txt"), status.Replace("|", Sep), Encoding.UTF8)
        Ctl(Of Button)("btnRefresh").PerformClick()
    End Sub

    Private Function RunHost(ParamArray buttons As String()) As Integer
        ' Stop and Close end the process, so they are clicked in a separate mono process to keep
        ' the test runner alive. The button names contain no spaces, so joining them with spaces
        ' keeps them as separate arguments.
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(TestContext.CurrentContext.TestDirectory, "ClickHost.exe") & """ " & String.Join(" ", buttons))
        info.UseShellExecute = False
        info.WorkingDirectory = work
        Using p = Process.Start(info)
            ' The wait is limited to 120000 ms, so a host that never ends fails the test instead
            ' of hanging it.
            Assert.That(p.WaitForExit(120000), [Is].True, "host did not end")
            Return p.ExitCode
        End Using
    End Function

    <Test>
    Public Sub Load_WritesLaunchStatusAndRemovesSignalFiles()
        File.WriteAllText(Lstemp("taskmonitorend.txt"), "end")
        File.WriteAllText(Lstemp("taskmonitorpause.txt"), "pause")
        Start()
        ' After Load the status file holds only the launch text and one separator.
        Assert.That(File.ReadAllText(Lstemp("LS_taskmonitor.txt")), [Is].EqualTo("Task Monitor launched ... " & Sep))
        Assert.That(File.Exists(Lstemp("taskmonitorend.txt")) OrElse File.Exists(Lstemp("taskmonitorpause.txt")), [Is].False)
    End Sub

    <Test>
    Public Sub Refresh_ShowsTasksListSolutionAndCosts()
        Start()
        ' The first two fields are the tasks done and the total. Each later field is a line, and a
        ' "$" amount in a line is read as a cost.
        Refresh("17|50|Run 1 best $1200.5 (1)|Run 2 best $1150 (2)|Run 3 best $1100 (3)|")
        Assert.That(Ctl(Of Button)("btnRefresh").Text, [Is].EqualTo("Refresh"))
        Assert.That(Ctl(Of TextBox)("TextBox1").Text, [Is].EqualTo("17"))
        Assert.That(Ctl(Of TextBox)("TextBox2").Text, [Is].EqualTo("50"))
        Assert.That(Ctl(Of ProgressBar)("ProgressBar1").Maximum, [Is].EqualTo(50))
        ' The current solution is the cost from the last line, $1100.
        Assert.That(Ctl(Of TextBox)("TxtCurrentSolution").Text, [Is].EqualTo("$1100"))
        Assert.That(Ctl(Of ListBox)("ListBox2").Items.Cast(Of String)(), [Is].EqualTo({"Run 1 best $1200.5 (1)", "Run 2 best $1150 (2)", "Run 3 best $1100 (3)"}))
        ' The costs are right-aligned; points left of the first cost repeat it.
        Dim ys = Ctl(Of Chart)("ChartProgress").Series(0).Points.Select(Function(p) p.YValues(0))
        ' The chart has ten points. The three costs fill the last three, and the seven points
        ' before them repeat 1200.5, so 1200.5 appears eight times in all.
        Assert.That(ys, [Is].EqualTo({1200.5, 1200.5, 1200.5, 1200.5, 1200.5, 1200.5, 1200.5, 1200.5, 1150.0, 1100.0}))
    End Sub

    <Test>
    Public Sub Refresh_TheLaunchTextShowsAPlaceholderTotal()
        Start()
        Ctl(Of Button)("btnRefresh").PerformClick()
        ' The launch text has no numbers, so the test expects 1 task done out of a total of 9999.
        Assert.That(Ctl(Of TextBox)("TextBox1").Text, [Is].EqualTo("1"))
        Assert.That(Ctl(Of TextBox)("TextBox2").Text, [Is].EqualTo("9999"))
        Assert.That(Ctl(Of ListBox)("ListBox2").Items.Cast(Of String)(), [Is].EqualTo({"Task Monitor launched ... "}))
    End Sub

    <Test>
    Public Sub Refresh_AgainWithoutCostsListsTheLinesOnce()
        Start()
        Refresh("3|10|first line|second line|")
        Refresh("3|10|first line|second line|")
        ' Reading the same status twice must not add its lines to the list again.
        Assert.That(Ctl(Of ListBox)("ListBox2").Items.Cast(Of String)(), [Is].EqualTo({"first line", "second line"}))
    End Sub

    <Test>
    Public Sub Refresh_FirstSpeedCountsFromLoad()
        Dim clock = Stopwatch.StartNew()
        Start()
        Threading.Thread.Sleep(300)
        Refresh("17|50|working|")
        Dim elapsed = clock.Elapsed.TotalSeconds
        ' Seconds per task over the 17 tasks done: the time since Load, not the machine's uptime.
        Dim perTask = Ctl(Of Chart)("chartSpeed").Series(0).Points(0).YValues(0)
        ' The stopwatch starts before Load, so 17 times the seconds per task must fit within the
        ' time it measured.
        Assert.That(perTask * 17, [Is].GreaterThan(0).And.LessThanOrEqualTo(elapsed))
    End Sub

    <Test>
    Public Sub Refresh_OneMoreTaskTakesASpeedSample()
        Start()
        Dim clock = Stopwatch.StartNew()
        Refresh("2|50|working|")
        Threading.Thread.Sleep(300)
        ' Exactly one more task is done between the two readings, so the second speed point is the
        ' time between them.
        Refresh("3|50|working|")
        ' The second sample is the time of the one task finished between the two readings, read
        ' from the tick count, whose coarser steps may pass the stopwatch by a few milliseconds.
        Dim perTask = Ctl(Of Chart)("chartSpeed").Series(0).Points(1).YValues(0)
        ' The lower bound of 0.25 sits below the 300 ms sleep to allow for the coarser steps of
        ' the tick count.
        Assert.That(perTask, [Is].GreaterThan(0.25).And.LessThanOrEqualTo(clock.Elapsed.TotalSeconds + 0.05))
    End Sub

    <Test>
    Public Sub Refresh_MalformedCostAsksForRetry()
        Start()
        Refresh("5|10|cost $99|")
        Assert.That(Ctl(Of Button)("btnRefresh").Text, [Is].EqualTo("Retry"))
        Assert.That(Ctl(Of TextBox)("TextBox1").Text, [Is].Empty)
    End Sub

    <Test>
    Public Sub Refresh_MissingStatusFileAsksForRetry()
        Start()
        ' The file that Load wrote is removed, so the refresh finds no status to read.
        File.Delete(Lstemp("LS_taskmonitor.txt"))
        Ctl(Of Button)("btnRefresh").PerformClick()
        Assert.That(Ctl(Of Button)("btnRefresh").Text, [Is].EqualTo("Retry"))
    End Sub

    <Test>
    Public Sub Pause_WritesThePauseFile()
        Start()
        Ctl(Of Button)("btnPause").PerformClick()
        Assert.That(File.ReadAllText(Lstemp("taskmonitorpause.txt")), [Is].EqualTo("pause"))
    End Sub

    <Test>
    Public Sub Stop_WritesTheEndFileAndEnds()
        ' Exit code 0 means the Stop click ended the process, whereas 3 would mean ClickHost ran
        ' through all its clicks.
        Assert.That(RunHost("btnStop"), [Is].EqualTo(0))
        Assert.That(File.ReadAllText(Lstemp("taskmonitorend.txt")), [Is].EqualTo("end"))
    End Sub

    <Test>
    Public Sub Close_RemovesTheSignalFilesAndEnds()
        Assert.That(RunHost("btnPause", "btnClose"), [Is].EqualTo(0))
        ' Close removes the pause file that the earlier Pause click wrote, but it leaves the
        ' status file in place.
        Assert.That(File.Exists(Lstemp("taskmonitorpause.txt")), [Is].False)
        Assert.That(File.Exists(Lstemp("LS_taskmonitor.txt")), [Is].True)
    End Sub
End Class
