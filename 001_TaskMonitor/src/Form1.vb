' Shows the progress of a job run by another program by reading its status file
' c:\LSTemp\LS_taskmonitor.txt and by writing or deleting marker files in the same folder. Load
' overwrites the status file with a launch line and deletes old pause and end markers. Pause
' writes a pause marker on every click, and Stop writes an end marker before ending the process.
' Refresh_Click parses the status file into a chart of task numbers, the current solution, a
' done/total progress bar, a per-task speed chart and a time-to-completion estimate. Auto repeats
' Refresh every 30 seconds, and the speed figures depend on checkTasks, checkSpeed and speedTime
' carried between refreshes.
Imports System.IO
Imports System.Windows.Forms.VisualStyles

Public Class Form1

    Dim keepgoing As Boolean = True
    ''' <summary>
    ''' Pause state flipped by each Pause click; keepgoing is kept as its opposite.
    ''' </summary>
    Dim pausebutton As Boolean = False

    ''' <summary>
    ''' Tick of the last automatic refresh; btnAuto_Click compares the clock against it to space
    ''' refreshes 30 seconds apart.
    ''' </summary>
    Dim checktime As Integer
    Dim intCycle As Integer

    Dim checkSpeed As Decimal  ' calculate speed of run - time per cycle
    ''' <summary>
    ''' Holds the tick of the previous speed sample between refreshes, but during a sample briefly
    ''' holds the computed seconds per task before it is reset to checkSpeed.
    ''' </summary>
    Dim speedTime As Decimal
    ''' <summary>
    ''' Completed-task count seen at the previous refresh; the speed interval is divided by the
    ''' difference to the current count.
    ''' </summary>
    Dim checkTasks As Integer
    ''' <summary>
    ''' Rolling window of the last ten per-task speeds in indices 1 to 10, matching chart points 0
    ''' to 9; index 0 is not used.
    ''' </summary>
    Dim speedDisplay(10) As Double
    ''' <summary>
    ''' Number of speed samples taken, held at 10 once the window is full.
    ''' </summary>
    Dim speedIndex As Integer

    Private Sub TaskMonitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Placeholder total until the status file supplies one; Refresh also falls back to 9999
        ' when only the launch line is present.
        ProgressBar1.Maximum = 9999
        checktime = My.Computer.Clock.TickCount
        speedTime = checktime ' the first speed sample counts from here

        ' Either branch overwrites the status file with just the launch text and separator, so a
        ' first Refresh finds no counts yet.
        If My.Computer.FileSystem.FileExists("c:\LSTemp\taskmonitor.txt") Then
            My.Computer.FileSystem.WriteAllText("c:\LSTemp\LS_taskmonitor.txt", "Task Monitor launched ... " + Chr(133), False)
        Else
            My.Computer.FileSystem.WriteAllText("c:\LSTemp\LS_taskmonitor.txt", "Task Monitor launched ... " + Chr(133), False)
        End If

        ' remove leftover files

        If My.Computer.FileSystem.FileExists("c:\LSTemp\taskmonitorend.txt") Then
            My.Computer.FileSystem.DeleteFile("c:\LSTemp\taskmonitorend.txt")
        End If

        If My.Computer.FileSystem.FileExists("c:\LSTemp\taskmonitorpause.txt") Then
            My.Computer.FileSystem.DeleteFile("c:\LSTemp\taskmonitorpause.txt")
        End If
    End Sub

    Private Sub btnPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPause.Click

        ' Each click flips the pause state.
        If pausebutton = False Then
            pausebutton = True
        Else
            pausebutton = False
        End If

        ' The marker is written on every click, whether pausing or resuming, and only when the
        ' folder exists.
        If My.Computer.FileSystem.DirectoryExists("c:\LSTemp") = True Then
            My.Computer.FileSystem.WriteAllText("c:\LSTemp\taskmonitorpause.txt", "pause", False)
        End If

        If pausebutton = True Then
            keepgoing = False
        Else
            keepgoing = True
        End If
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click

        ' The end marker is written before End, which stops the process at once without running
        ' further form code.
        If My.Computer.FileSystem.DirectoryExists("c:\LSTemp") = True Then
            My.Computer.FileSystem.WriteAllText("c:\LSTemp\taskmonitorend.txt", "end", False)
        End If

        keepgoing = False

        End

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        keepgoing = False

        ' remove leftover files

        If My.Computer.FileSystem.FileExists("c:\LSTemp\taskmonitorend.txt") Then
            My.Computer.FileSystem.DeleteFile("c:\LSTemp\taskmonitorend.txt")
        End If

        ' Close only removes markers and writes none, so it ends the monitor without leaving a
        ' stop request.
        If My.Computer.FileSystem.FileExists("c:\LSTemp\taskmonitorpause.txt") Then
            My.Computer.FileSystem.DeleteFile("c:\LSTemp\taskmonitorpause.txt")
        End If

        End

    End Sub

    Private Sub Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click


        Dim strLine As String = ""
        Dim loopCount As Integer
        Dim startSS As Integer
        Dim startT As Integer
        Dim startChar As Integer
        Dim strCheck As String
        Dim strCheck2 As String
        Dim firstTask As String
        Dim lastTask As String
        Dim intCheck As Double
        Dim taskArray(10) As String
        Dim intTaskCheck As Integer
        Dim taskStart As String
        Dim taskCheck As String

        strLine = ""
        intTaskCheck = 0

        ' The first click turns the Start button into Refresh; a failed read later shows Retry.
        If btnRefresh.Text = "Start" Then
            btnRefresh.Text = "Refresh"
        End If

        strCheck = intTaskCheck
        strCheck2 = ""
        lastTask = ""
        taskStart = ""
        firstTask = ""

        ' record the time of this reading
        checkSpeed = My.Computer.Clock.TickCount

        Try

            ' Any failure from here on, such as a missing file, a non-numeric count or indexing
            ' past the end of the text, is caught below and only relabels the button Retry.
            Dim fromFile As String = My.Computer.FileSystem.ReadAllText("c:\LSTemp\LS_taskmonitor.txt") ' reads the current status file

            If btnRefresh.Text <> "Refresh" Then
                btnRefresh.Text = "Refresh"
            End If

            taskStart = fromFile

            ' reset array to strings

            For x = 0 To 9
                taskArray(x) = ""
            Next

            ' find out which tasks are listed and fill array with number

            startChar = 0
            loopCount = 0
            startT = 0

            ' Collects up to ten task numbers, each written as $ followed by characters up to the
            ' next space; in "ab $12 cd $34 " the first pass finds $ at 3 and reads 12, startT
            ' becomes 4, the second searches "12 cd $34 " and reads 34, and the third finds no $
            ' and stops.
            For x = 0 To 9

                loopCount = 0
                strCheck2 = ""
                taskCheck = ""

                If startT <> 0 And startT < taskStart.Length Then
                    strCheck2 = taskStart.Substring(startT)
                Else
                    strCheck2 = taskStart
                End If

                startChar = strCheck2.IndexOf("$")

                ' A $ at index 0 of the searched text, or no $ at all, ends the scan.
                If startChar > 0 Then
                Else
                    Exit For
                End If


                ' Reads at most 13 characters after the $; if the text ends before a space, the
                ' indexing throws and the Catch handles it.
                For lc As Integer = 1 To 13
                    If strCheck2.Substring(startChar + lc)(0) = " " Then Exit For
                    taskCheck = taskCheck & strCheck2.Substring(startChar + lc)(0)
                Next

                ' Moves the search start just past this $, measured in the whole text, so the next
                ' pass finds the following one.
                startT = startT + startChar + 1

                ' A non-numeric token ends the scan, so later $ entries are ignored.
                If IsNumeric(taskCheck) = True Then
                    taskArray(x) = taskCheck
                    If firstTask = "" Then
                        firstTask = taskCheck
                    End If
                    lastTask = taskCheck
                Else
                    Exit For
                End If

            Next x


            ' update chart with task information
            ' update the values based on the computer readings

            Dim popBack As Integer = 9

            ' Fills the ten chart points right-aligned with the newest task at point 9, so
            ' Series(0) must already hold ten points. With tasks 5, 7, 9 in slots 0 to 2, point 9
            ' gets 9, point 8 gets 7 and point 7 gets 5 from slot 0; that leaves loopCount at 0,
            ' so points 6 to 0 get the first task 5 and the loop stops.
            For x = 9 To 0 Step -1

                ' popBack keeps each search below the slot just used, so each task is placed once.
                For loopCount = popBack To 0 Step -1

                    If IsNumeric(taskArray(loopCount)) = True Then
                        ChartProgress.Series(0).Points(x).SetValueXY(x, CDbl(taskArray(loopCount)))
                        If loopCount > 0 Then
                            popBack = loopCount - 1
                        End If
                        Exit For
                    End If
                Next loopCount

                ' A search that runs out without a match leaves loopCount at -1, so this fill runs
                ' only when slot 0 was just used.
                If x > 0 And loopCount = 0 Then
                    For loopCount = x - 1 To 0 Step -1
                        ChartProgress.Series(0).Points(loopCount).SetValueXY(loopCount, firstTask)
                    Next loopCount
                    Exit For
                End If

            Next x

            ' The axes are rescaled only when at least one task number was found.
            If IsNumeric(lastTask) = True Then
                intCheck = lastTask
                ChartProgress.ChartAreas(0).RecalculateAxesScale() ' fit to the new information 
                ChartProgress.Refresh()
            End If


            ' update current solution

            strLine = ""
            loopCount = 0
            startSS = 0
            startChar = 0

            ListBox2.Items.Clear()
            ' The current solution is the text from the last $ up to the character before the last
            ' ( after it; "$42 a b (x)" gives "$42 a b". A last $ at index 0 leaves the box
            ' unchanged.
            If fromFile.Contains("$") Then
                startSS = fromFile.LastIndexOf("$")
                If startSS <> 0 Then
                    strCheck = fromFile.Substring(startSS)
                    If strCheck.Contains("(") Then
                        startChar = strCheck.LastIndexOf("(")
                        If startChar > 1 Then
                            TxtCurrentSolution.Text = strCheck.Remove(startChar - 1)
                        End If
                    End If
                End If
            End If

            ' Splits the file on the Chr(133) separator: the first field is the completed count,
            ' the second the total, and each later field a list line; text after the last
            ' separator stays in strLine.
            For i = 0 To fromFile.Length - 1
                If fromFile(i) <> Chr(133) Then
                    strLine = strLine + fromFile(i)
                Else
                    loopCount = loopCount + 1
                    If loopCount = 1 Then
                        ' Exit For skips the reset of strLine, so the check after the loop still
                        ' sees the launch text.
                        If strLine = "Task Monitor launched ... " Then
                            ListBox2.Items.Add(strLine)
                            Exit For
                        Else
                            TextBox1.Text = strLine
                            ' TextBox2 still holds the total from the previous refresh here,
                            ' because the second field is read next.
                            If IsNumeric(TextBox1.Text) AndAlso IsNumeric(TextBox2.Text) AndAlso CDbl(TextBox1.Text) <= CDbl(TextBox2.Text) Then
                                ProgressBar1.Value = CInt(TextBox1.Text)
                            End If
                        End If
                    ElseIf loopCount = 2 Then
                        TextBox2.Text = strLine
                        If ProgressBar1.Maximum <> TextBox2.Text Then
                            ProgressBar1.Maximum = CInt(TextBox2.Text)
                        End If
                    Else
                        ListBox2.Items.Add(strLine)
                    End If
                    strLine = ""
                End If
            Next i

            ' Only the launch line is present, so 1 of 9999 is shown and no speed sample is taken.
            If strLine = "Task Monitor launched ... " Then
                TextBox1.Text = "1"
                TextBox2.Text = "9999"
                ProgressBar1.Value = CInt(TextBox1.Text)
                Exit Sub
            ElseIf loopCount <= 1 Then
                ' Fewer than two separators means no total yet, so nothing further is computed.
                Exit Sub
            End If

            ' use text box 2 information to estimate time for completion

            If CInt(TextBox1.Text) > CInt(TextBox2.Text) Then
                ' Clamps the completed count to the total so the bar value cannot exceed its
                ' maximum.
                TextBox1.Text = TextBox2.Text
                If TextBox1.Text <= TextBox2.Text Then
                    ProgressBar1.Value = CInt(TextBox1.Text)
                End If
            End If

            ' A sample is taken whenever at least one task finished since the last one.
            ' Otherwise only the task baseline is updated.
            If CInt(TextBox1.Text) - checkTasks > 0 Then  ' record speed for 1 task 

                ' The interval since the previous sample is divided by the tasks finished in it:
                ' speedTime 10000, checkSpeed 40000 and a count of 12 against checkTasks 9 give 30
                ' s / 3 = 10 sec per task. Before the first sample checkTasks is 0 and speedTime
                ' is the Load tick, so all tasks so far share the time since launch.
                If speedTime > 0 Then

                    speedIndex += 1

                    ' After ten samples the window shifts left: points 0 to 8 take the values from
                    ' indices 2 to 10, and the new sample goes to index 10 and point 9.
                    If speedIndex > 10 Then
                        For i As Integer = 1 To 9
                            chartSpeed.Series(0).Points(i - 1).SetValueXY(i - 1, speedDisplay(i + 1))
                            speedDisplay(i) = speedDisplay(i + 1)
                        Next
                        speedIndex = 10
                        speedDisplay(speedIndex) = (checkSpeed - speedTime) / 1000 / (CDec(TextBox1.Text) - checkTasks)
                        chartSpeed.Series(0).Points(speedIndex - 1).SetValueXY(speedIndex - 1, speedDisplay(speedIndex))
                        speedTime = (checkSpeed - speedTime) / 1000 / (CDec(TextBox1.Text) - checkTasks)
                    Else

                        speedTime = (checkSpeed - speedTime) / 1000 / (CDec(TextBox1.Text) - checkTasks)

                        chartSpeed.Series(0).Points(speedIndex - 1).SetValueXY(speedIndex - 1, Convert.ToDouble(speedTime))

                        speedDisplay(speedIndex) = Convert.ToDouble(speedTime)
                    End If

                    ' The custom format drops a leading zero, so 0.5 is shown as .5 sec.
                    txtSpeed.Text = speedTime.ToString("###.##") + " sec"

                    chartSpeed.ChartAreas(0).RecalculateAxesScale()
                    chartSpeed.Refresh()

                Else

                    ' This branch runs while the stored tick is 0 or negative. Math.Abs keeps the
                    ' interval positive.
                    speedIndex += 1

                    If speedIndex > 10 Then
                        For i As Integer = 1 To 9
                            chartSpeed.Series(0).Points(i - 1).SetValueXY(i - 1, speedDisplay(i + 1))
                            speedDisplay(i) = speedDisplay(i + 1)
                        Next
                        speedIndex = 10
                        speedDisplay(speedIndex) = Math.Abs(checkSpeed - speedTime) / 1000 / (CDec(TextBox1.Text) - checkTasks)
                        chartSpeed.Series(0).Points(speedIndex - 1).SetValueXY(speedIndex - 1, speedDisplay(speedIndex))
                        speedTime = Math.Abs(checkSpeed - speedTime) / 1000 / (CDec(TextBox1.Text) - checkTasks)
                    Else
                        speedTime = Math.Abs(checkSpeed - speedTime) / 1000 / (CDec(TextBox1.Text) - checkTasks)
                        chartSpeed.Series(0).Points(speedIndex - 1).SetValueXY(speedIndex - 1, Convert.ToDouble(speedTime))
                        speedDisplay(speedIndex) = Convert.ToDouble(speedTime)
                    End If

                    txtSpeed.Text = speedTime.ToString("###.##") + " sec"

                    chartSpeed.ChartAreas(0).RecalculateAxesScale()
                    chartSpeed.Refresh()

                End If

                ' Remaining tasks times seconds per task, in minutes; 10 sec per task with a total
                ' of 100 and 12 done gives 880 / 60, shown as 14.7 min.
                txtTimeToCompletion.Text = ((speedTime * (CInt(TextBox2.Text) - CInt(TextBox1.Text))) / 60).ToString("##.#") + " min."
                ' Turns speedTime back into a tick so the next sample measures from this reading.
                speedTime = checkSpeed

                checkTasks = CInt(TextBox1.Text)
            Else
                checkTasks = CInt(TextBox1.Text)
            End If


        Catch ex As Exception

            btnRefresh.Text = "Retry"

        End Try

    End Sub

    Private Sub btnAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuto.Click


        ' Calls Refresh through PerformClick each time more than 30 seconds have passed since
        ' checktime; 30500 ticks later the quotient is 30.5 and a refresh runs. The loop ends only
        ' once a refresh has set the bar value to its maximum.
        While ProgressBar1.Value < ProgressBar1.Maximum

            If (My.Computer.Clock.TickCount - checktime) / 1000 > 30 Then
                checktime = My.Computer.Clock.TickCount
                btnRefresh.PerformClick()
            End If

        End While

    End Sub


End Class
