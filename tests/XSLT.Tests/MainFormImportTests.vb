Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports System.Xml.Linq

''' <summary>
''' The import (btnImport) through MainForm as the program creates it, in a temp working folder
''' set up like start.sh: C:/LSTemp/ as a folder, the transform's literal input name
''' C:\LSTemp\TempCSVFile.csv linked to it, and the template at the first place the code probes.
''' The form is shown (PerformClick needs it) and disposed at the end, which skips FormClosing
''' (its End would stop the runner). Message boxes are answered Cancel and recorded.
''' </summary>
<TestFixture, Apartment(ApartmentState.STA)>
Public Class MainFormImportTests
    ''' <summary>
    ''' Per-test temp folder, made the current directory during each test so that relative
    ''' Windows-looking paths such as "C:/LSTemp" resolve inside it.
    ''' </summary>
    Private work As String
    ''' <summary>
    ''' Kept in a field so that TearDown disposes the last form even when an assertion fails
    ''' mid-test.
    ''' </summary>
    Private frm As XSLT.MainForm
    ''' <summary>
    ''' Tests change the current directory and the thread culture, so both are saved here and
    ''' restored in TearDown.
    ''' </summary>
    Private oldDir As String
    Private oldCulture As CultureInfo

    <SetUp>
    Public Sub SetUp()
        oldDir = Environment.CurrentDirectory
        oldCulture = Thread.CurrentThread.CurrentCulture
        work = Path.Combine(Path.GetTempPath(), "xslt-tests-" & Guid.NewGuid().ToString("N"))
        ' On a non-Windows runtime "C:/LSTemp" is not rooted, so this creates a folder "C:" with a
        ' subfolder "LSTemp" under work.
        Directory.CreateDirectory(Path.Combine(work, "C:/LSTemp"))
        Environment.CurrentDirectory = work
        ' Runs after the directory change, so ln makes, in work, a file literally named with
        ' backslashes that links to the real folder path; WaitForExit makes sure the link exists
        ' before any form writes through it.
        Process.Start("ln", "-s C:/LSTemp/TempCSVFile.csv 'C:\LSTemp\TempCSVFile.csv'").WaitForExit()
        Dim upload As String = Path.Combine(Path.GetDirectoryName(GetType(XSLT.MainForm).Assembly.Location), "Upload")
        For Each f As String In Directory.GetFiles(upload, "*.xslt")
            ' The backslashes are not separators here, so each template is copied into work under
            ' one long file name that contains the backslashes.
            File.Copy(f, Path.Combine(work, "c:\Program Files (x86)\Logix9.0\Data\Upload\" & Path.GetFileName(f)))
        Next
    End Sub

    <TearDown>
    Public Sub TearDown()
        If frm IsNot Nothing Then frm.Dispose()
        Thread.CurrentThread.CurrentCulture = oldCulture
        Environment.CurrentDirectory = oldDir
        ' The working directory is restored first so the process is not left inside the folder
        ' being removed; recursive delete also takes the link and the subfolders.
        Directory.Delete(work, True)
    End Sub

    ''' <summary>
    ''' Writes the CSV to in.csv, shows a new form, picks the import type through its radio button,
    ''' and points the input and output boxes at in.csv and in.xml; the form is also stored in frm.
    ''' </summary>
    Private Function NewImport(typeRadio As String, csv As String) As XSLT.MainForm
        File.WriteAllText(Path.Combine(work, "in.csv"), csv)
        frm = New XSLT.MainForm()
        frm.Show()
        Ctl(Of RadioButton)(frm, typeRadio).PerformClick()
        Ctl(Of TextBox)(frm, "txtInputCSVFile").Text = Path.Combine(work, "in.csv")
        Ctl(Of TextBox)(frm, "txtOutputXMLFile").Text = Path.Combine(work, "in.xml")
        Return frm
    End Function

    ''' <summary>Clicks Import and returns the message boxes shown meanwhile.</summary>
    Private Function Import() As List(Of String)
        ' The list is filled by the BoxCloser timer, which ticks while each modal box pumps
        ' messages during the synchronous click.
        Dim seen As New List(Of String)
        Using New BoxCloser(seen)
            Ctl(Of Button)(frm, "btnImport").PerformClick()
        End Using
        Return seen
    End Function

    ''' <summary>
    ''' Expected "caption|text" of the completion box: the caption comes before the bar and the
    ''' question after it.
    ''' </summary>
    Private Const Done As String = "  Data Import Completed  . . .       |Import/Upload another file (YES)  . . .  Close (NO) or Cancel?"

    ''' <summary>
    ''' Searches nested containers as well and takes the first match; a missing name throws on index
    ''' 0, and a control of another type fails the cast.
    ''' </summary>
    Private Shared Function Ctl(Of T As Control)(frm As Form, name As String) As T
        Return DirectCast(frm.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Checks the dataset root and returns its child elements, one per imported record.
    ''' </summary>
    Private Shared Function Rows(xmlFile As String) As List(Of XElement)
        Dim doc As XDocument = XDocument.Load(xmlFile)
        Assert.That(doc.Root.Name.LocalName, [Is].EqualTo("NewDataSet"))
        Return doc.Root.Elements().ToList()
    End Function

    ''' <summary>
    ''' The second argument is the code letter used in the staging file name
    ''' temp_Upload_&lt;code&gt;.XML; the customer rows end in a comma, so their EOL field is empty.
    ''' </summary>
    <TestCase("radCustomersLL", "c",
        "Sitename,City,State,ZipCode,Region,EOL" & vbLf & "Acme,Boston,MA,02110,East," & vbLf & "Beta,Austin,TX,73301,South," & vbLf)>
    <TestCase("radGeocodes", "g",
        "SiteName,City,State,ZipCode,Region,A,B,C,D,E" & vbLf & "Acme,Boston,MA,02110,East,42.36,675647,-71.06,US,USA" & vbLf & "Beta,Austin,TX,73301,South,30.27,961855,-97.74,US,USA" & vbLf)>
    Public Sub Import_WritesUploadXmlAndStagingCopy(typeRadio As String, code As String, csv As String)
        NewImport(typeRadio, csv)
        Assert.That(Import(), [Is].EqualTo({Done}))

        ' RemoveEmptyEntries drops the piece after the final line feed, leaving the header plus
        ' two records; "Acme,Boston,MA,02110,East," splits into six values, the last one "".
        Dim lines() As String = csv.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim names() As String = lines(0).Split(","c)
        Dim rs As List(Of XElement) = Rows(Path.Combine(work, "in.xml"))
        Assert.That(rs.Count, [Is].EqualTo(2))
        For r As Integer = 0 To 1
            Assert.That(rs(r).Name.LocalName, [Is].EqualTo("Sheet1"))
            Dim values() As String = lines(r + 1).Split(","c)
            Dim fields As List(Of XElement) = rs(r).Elements().ToList()
            ' Record element names must match the header columns, in order.
            Assert.That(fields.Select(Function(x) x.Name.LocalName), [Is].EqualTo(names))
            For c As Integer = 0 To names.Length - 1
                ' A trailing empty field is padded and auto-corrected to 0.
                Assert.That(fields(c).Value, [Is].EqualTo(If(values(c) = "", "0", values(c))), names(c))
            Next
        Next
        ' This path also resolves to a single backslash-named file in work, which must hold the
        ' same text as the chosen output.
        Assert.That(File.ReadAllText(Path.Combine(work, "c:\LSTemp\temp_Upload_" & code & ".XML")),
                    [Is].EqualTo(File.ReadAllText(Path.Combine(work, "in.xml"))))
        ' The temporary CSV behind the link is gone after a successful import.
        Assert.That(File.Exists(Path.Combine(work, "C:/LSTemp/TempCSVFile.csv")), [Is].False)
    End Sub

    ''' <summary>
    ''' The second record has "$" in City and an empty ZipCode; the first record ends in an empty
    ''' EOL field.
    ''' </summary>
    Private Const DollarCsv As String = "Sitename,City,State,ZipCode,Region,EOL" & vbLf &
        "Acme,Boston,MA,02110,East," & vbLf & "Beta,Bo$ton,MA,,East," & vbLf

    <Test>
    Public Sub Import_AutoCorrectOn_BlanksDollarAndFillsEmptyField()
        NewImport("radCustomersLL", DollarCsv)
        Assert.That(Import(), [Is].EqualTo({Done}))

        ' The "$" sits on the second record, after the commas padded into the first one.
        Dim beta As XElement = Rows(Path.Combine(work, "in.xml"))(1)
        ' With correction on, "$" becomes a space.
        Assert.That(beta.Element("City").Value, [Is].EqualTo("Bo ton"))
        Assert.That(beta.Element("ZipCode").Value, [Is].EqualTo("0"))
        Assert.That(Ctl(Of GroupBox)(frm, "grpFiles").Text, [Is].EqualTo("Data entries corrected."))
        Assert.That(Ctl(Of ListBox)(frm, "errListBox").Items, Has.Member("Warning line 3 - Null entry ('0' inserted)"))
    End Sub

    <Test>
    Public Sub Import_AutoCorrectOff_StopsOnDollar()
        NewImport("radCustomersLL", DollarCsv)
        Ctl(Of CheckBox)(frm, "cbxErrorCorrection").Checked = False
        ' With correction off, no box appears, no output is written, and step 4 asks for a fix.
        Assert.That(Import(), [Is].Empty)

        Assert.That(File.Exists(Path.Combine(work, "in.xml")), [Is].False)
        Assert.That(Ctl(Of Label)(frm, "lblStep4").Text, [Is].EqualTo("STEP 4 ...  CORRECT  ERRORS  AND  TRY  AGAIN"))
        Assert.That(Ctl(Of ListBox)(frm, "errListBox").Items, Has.Member("Error line 3   - $"))
    End Sub

    <Test>
    Public Sub Import_DateFilter_KeepsLinesInRange()
        ' The placeholder asks for dd/mm/yyyy; start.sh runs the program with LANG=en_GB.UTF-8.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")
        ' With the range 12/01 to 31/01, A1 (10/01) falls before it and C3 (20/02) after it; D4 on
        ' 31/01 is kept, so the end date counts as inside.
        NewImport("radCustomersLL", "Sitename,City,State,ZipCode,Region,Date" & vbLf &
            "A1,Boston,MA,02110,East,10/01/2024" & vbLf & "B2,Austin,TX,73301,South,15/01/2024" & vbLf &
            "C3,Dallas,TX,75201,South,20/02/2024" & vbLf & "D4,Miami,FL,33101,East,31/01/2024" & vbLf)
        Ctl(Of TextBox)(frm, "txtBeginDate").Text = "12/01/2024"
        Ctl(Of TextBox)(frm, "txtEndDate").Text = "31/01/2024"
        Assert.That(Import(), [Is].EqualTo({Done}))

        Assert.That(Rows(Path.Combine(work, "in.xml")).Select(Function(r) r.Element("Sitename").Value), [Is].EqualTo({"B2", "D4"}))
    End Sub

    <Test>
    Public Sub Import_AutoCorrectOff_LeavesTheInputFileFreeToCorrect()
        NewImport("radCustomersLL", DollarCsv)
        Ctl(Of CheckBox)(frm, "cbxErrorCorrection").Checked = False
        ' The result is ignored; only the state of the input file afterwards matters.
        Import()
        ' The user corrects the file and saves it over the original before trying again.
        Assert.DoesNotThrow(Sub() File.WriteAllText(Path.Combine(work, "in.csv"), DollarCsv.Replace("$", "s")))
    End Sub

    <Test>
    Public Sub Import_DateFilterAndRemovedColumn_GiveTheRowsOfTheFileWithoutTheLine()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")
        ' B2 and C3 both fall inside the date range, so with A1 filtered out both runs should
        ' produce the same rows.
        Dim kept As String = "B2,Austin,TX,73301,South,15/01/2024" & vbLf & "C3,Dallas,TX,75201,South,20/01/2024" & vbLf
        Dim results As New List(Of String)
        For Each body As String In {"A1,Boston,MA,02110,East,10/01/2024" & vbLf & kept, kept}
            ' Each pass disposes the previous form before building a new one.
            If frm IsNot Nothing Then frm.Dispose()
            NewImport("radCustomersLL", "Sitename,City,State,ZipCode,Region,Date" & vbLf & body)
            Ctl(Of TextBox)(frm, "txtBeginDate").Text = "12/01/2024"
            Ctl(Of TextBox)(frm, "txtEndDate").Text = "31/01/2024"
            Ctl(Of ListBox)(frm, "lbFormat").SelectedIndex = 1 ' City
            ' Removes the selected column from the output format before importing.
            Ctl(Of Button)(frm, "btnRemove").PerformClick()
            Assert.That(Import(), [Is].EqualTo({Done}))
            results.Add(File.ReadAllText(Path.Combine(work, "in.xml")))
        Next
        ' The file with the out-of-range line must give exactly the output of the file without it.
        Assert.That(results(0), [Is].EqualTo(results(1)))
    End Sub

    <Test>
    Public Sub Import_DateFilterDropsTheLastLineOfARootFile_KeepsTheLineBefore()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")
        ' The last record is out of range and carries the closing tag, so dropping it must not
        ' lose the earlier record.
        NewImport("radCustomersLL", "<ROOT>" & vbLf & "Sitename,City,Date" & vbLf &
            "B2,Austin,15/01/2024" & vbLf & "C3,Dallas,20/02/2024</ROOT>")
        Ctl(Of TextBox)(frm, "txtBeginDate").Text = "12/01/2024"
        Ctl(Of TextBox)(frm, "txtEndDate").Text = "31/01/2024"
        Assert.That(Import(), [Is].EqualTo({Done}))

        Dim rs As List(Of XElement) = Rows(Path.Combine(work, "in.xml"))
        ' The null-conditional keeps a missing Date element from throwing, so the assertion
        ' reports the difference instead.
        Assert.That(rs.Select(Function(r) r.Element("Sitename").Value & " " & r.Element("Date")?.Value), [Is].EqualTo({"B2 15/01/2024"}))
    End Sub

    <Test>
    Public Sub Import_FileOpeningWithTheRootTag_WritesItOnce()
        NewImport("radCustomersLL", "<ROOT>" & vbLf & "Sitename,City,EOL" & vbLf & "Acme,Boston," & vbLf & "</ROOT>")
        ' A missing output folder stops the run at the transform, so its input file stays.
        Ctl(Of TextBox)(frm, "txtOutputXMLFile").Text = Path.Combine(work, "missing", "in.xml")
        Import()
        ' Were the opening tag written twice, the file would hold a nested element; an empty
        ' element list means a single root holding only text.
        Assert.That(XDocument.Load(Path.Combine(work, "C:/LSTemp/TempCSVFile.csv")).Root.Elements(), [Is].Empty)
    End Sub

    <Test>
    Public Sub Import_MissingInputFile_ShowsCodesMessage()
        ' The empty CSV is never read, because the input path then points to a file that does not
        ' exist.
        NewImport("radCustomersLL", "")
        Ctl(Of TextBox)(frm, "txtInputCSVFile").Text = Path.Combine(work, "missing.csv")

        ' The only box shown is the not-found message, and no output is created.
        Assert.That(Import(), [Is].EqualTo({"File Not Found|Excel (CSV) file not found."}))
        Assert.That(File.Exists(Path.Combine(work, "in.xml")), [Is].False)
    End Sub

    ''' <summary>Answers mono's message boxes with Cancel, recording "caption|text".</summary>
    Private Class BoxCloser
        Implements IDisposable
        Private ReadOnly seen As List(Of String)
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, so it can act on boxes shown by the click
        ''' on that same thread.
        ''' </summary>
        Private WithEvents tmr As New System.Windows.Forms.Timer With {.Interval = 200}

        Public Sub New(seen As List(Of String))
            Me.seen = seen
            tmr.Start()
        End Sub

        Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
            ' The open forms are copied first, because closing a box changes the collection during
            ' the loop.
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                    ' The text is read from the box's private field by reflection, since the
                    ' form's own Text holds only the caption.
                    Dim text As Object = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                    seen.Add(f.Text & "|" & CStr(text))
                    ' Setting DialogResult on the modal box closes it and returns Cancel to the
                    ' code that showed it.
                    f.DialogResult = DialogResult.Cancel
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stops the timer so it cannot tick after Import returns.
            tmr.Dispose()
        End Sub
    End Class
End Class
