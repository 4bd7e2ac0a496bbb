' Drives the file-selection steps of a form that turns a CSV or tab-separated text import into XML
' through an XSLT template. The browse handlers fill the shared fields mstrInputCSVFile,
' mstrInputXSLTFile and mstrOutputXMLFile and mirror them into text boxes. The supply chain type
' handler records radType, maxCounter and the data map flags. checkXSLTFile turns the type and
' version buttons into a template name and resolves it under the first install root that holds it.
' checkFileErrors then tests the three files, and it can only find the template when that name
' already holds a full path. Both checks return 0 to go on or 1 after showing a message.
Imports System.IO
Imports System.Diagnostics
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the import text, either unchanged or with every empty field between two adjacent
    ''' commas filled with 0. The tempOutput argument is overwritten at once and only used as a
    ''' working copy of tempInput, so the caller's value is never read.
    ''' </summary>
    Private Function updateFiles(ByVal tempOutput As String, ByVal tempInput As String) As String

        Dim itemp1 As Integer
        Dim itemp2 As Integer
        Dim strCurrent As String
        Dim strPrevious As String
        Dim strOutput As String
        Dim strInput As String

        strInput = ""
        strCurrent = ""

        tempOutput = ""
        Dim tempstr As String = ""
        ' The working copy and its length drive both branches; for an empty input itemp2 is 0 and
        ' the loop below does not run.
        tempOutput = tempInput
        itemp2 = tempOutput.Length

        strOutput = ""
        strPrevious = ""
        strInput = ""
        strCurrent = ""
        ' intLineCount is form-level state, so it is reset here and counts line feeds of this
        ' input only.
        intLineCount = 0

        ' The label's text doubles as the on/off flag for correction, so the exact caption "Auto
        ' Correct OFF" is what selects the pass-through branch.
        If lblAutoCorrect.Text = "Auto Correct OFF" Then
            lblProcessing.Text = "Processing ..."
            strInput = tempOutput
            ' ProgressBar.Value must lie between Minimum and Maximum. An input length outside that
            ' range makes this assignment throw; an empty input is held at Minimum.
            ProgressBar1.Value = Math.Max(ProgressBar1.Minimum, itemp2 - 1)
        Else
            lblProcessing.Text = "Auto Correct ..."
            ' Builds the corrected text one character at a time, always comparing the current
            ' character with the one appended just before it.
            For itemp1 = 0 To itemp2 - 1
                ' The bar advances once per input character, and its Maximum grows by one for each
                ' 0 that is inserted.
                ProgressBar2.Value += 1
                ' Substring(0) yields the whole string, so this is simply the character at
                ' position itemp1, held as a one-character string.
                tempstr = tempOutput.Substring(0)(itemp1)
                strCurrent = tempstr

                ' Counts line feeds only; a CR LF pair still counts once because the carriage
                ' return is not tested.
                If strCurrent = vbLf Then
                    intLineCount += 1
                End If

                'fill empty columns between consecutive commas with 0
                If (strCurrent = "," And strPrevious = "," And intLineCount >= 0) Then
                    ' Inserts the 0 before the second comma, so "a,,b" becomes "a,0,b" and ",,,"
                    ' becomes ",0,0,". A trailing comma before a line break, or a comma straight
                    ' after one, gets no 0 because the neighbour is not a comma.
                    strInput = strInput & "0" & strCurrent
                    ProgressBar2.Maximum = ProgressBar2.Maximum + 1
                Else
                    strInput = strInput & strCurrent
                End If
                ' strPrevious holds the original character, not the inserted 0, which is why a run
                ' of three commas yields two zeros.
                strPrevious = strCurrent
            Next
        End If

        ' With correction off this is the unmodified input; with it on, the rebuilt text.
        Return strInput
    End Function

    ''' <summary>
    ''' Handles both the browse button and the Open label, so either click runs the same selection.
    ''' </summary>
    Private Sub btnBrowseForInputFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseForInputFile.Click, lblOpen.Click

        grpFiles.Visible = False
        ' Each of the three nested controls grows by the same 112 pixels, so the gaps between box,
        ' panel and list stay as they were.
        gpboxData.Height = 315 + 112
        pnlData.Height = 289 + 112
        lbFormat.Height = 255 + 112

        Dim rslt As DialogResult
        Dim dlg As New OpenFileDialog

        ' The import mode decides which file extension the dialog offers; both paths clear the
        ' output name so a stale one is not kept.
        If rbtnImportCSV.Checked = True Then
            dlg.CheckFileExists = True
            dlg.Filter = "Excel (CSV) Files (*.csv) | *.csv"
            dlg.Title = "Select the Excel (csv) File"
            dlg.Multiselect = False
            txtOutputXMLFile.Text = ""
        Else
            dlg.CheckFileExists = True
            dlg.Filter = "Text Files (*.txt) | *.txt"
            dlg.Title = "Select the Text File"
            dlg.Multiselect = False
            txtOutputXMLFile.Text = ""
        End If

        ' The dialog result is not checked; a cancel leaves FileName empty, which blanks the input
        ' name and skips the output-name step below.
        rslt = dlg.ShowDialog
        mstrInputCSVFile = dlg.FileName
        txtInputCSVFile.Text = mstrInputCSVFile

        ' EndsWith here ignores case, so a name like DATA.CSV also gets a derived output name.
        If mstrInputCSVFile.EndsWith(".csv", StringComparison.OrdinalIgnoreCase) Or mstrInputCSVFile.EndsWith(".txt", StringComparison.OrdinalIgnoreCase) Then
            ' Derives the output path by dropping the four-character extension, so
            ' "C:\data\in.csv" becomes "C:\data\in.xml". Changing this text also fires
            ' txtOutputXMLFile_TextChanged.
            txtOutputXMLFile.Text = mstrInputCSVFile
            txtOutputXMLFile.Text = txtOutputXMLFile.Text.Remove(txtOutputXMLFile.Text.Length - 4, 4)
            txtOutputXMLFile.Text = txtOutputXMLFile.Text & ".xml"

            ' Hides the browse button's caption colour and turns the Import button green, marking
            ' that step 3 is next (lblStep3 red).
            btnBrowseForInputFile.ForeColor = Color.Transparent

            btnImport.ForeColor = Color.Green
            btnImport.Text = "Import ..."

            lblStep1.ForeColor = Color.LightCoral
            lblStep2.ForeColor = Color.LightCoral
            lblStep3.ForeColor = Color.Red

        End If

    End Sub

    ''' <summary>
    ''' Lets the user locate the template by hand. The expected template name is worked out first
    ''' and used as the dialog filter, so only a file with that exact name is listed.
    ''' </summary>
    Private Sub btnBrowseForXSLTFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseForXSLTFile.Click

        grpFiles.Visible = False

        gpboxData.Height = 315 + 112
        pnlData.Height = 289 + 112
        lbFormat.Height = 255 + 112

        Dim rslt As DialogResult
        Dim dlg As New OpenFileDialog

        ' Rules run top to bottom and a later match overwrites an earlier one, so with several
        ' buttons checked the last applicable assignment wins.
        If rad80.Checked = True Or rad90.Checked = True Then
            If radSuppliersLL.Checked = True Then
                mstrInputXSLTFile = "AllSites_8.0.xslt"
            End If
            If radPortsLL.Checked = True Then
                mstrInputXSLTFile = "AllSites_8.0.xslt"
            End If
            If radWhsesLL.Checked = True Then
                mstrInputXSLTFile = "AllSites_8.0.xslt"
            End If
            If radCrossDocksLL.Checked = True Then
                mstrInputXSLTFile = "AllSites_8.0.xslt"
            End If
            If radCustomersLL.Checked = True Then
                mstrInputXSLTFile = "AllSites_8.0.xslt"
            End If
            If radDCsLL.Checked = True Then
                mstrInputXSLTFile = "AllSites_8.0.xslt"
            End If
            If radFacilityMaster.Checked = True Then
                mstrInputXSLTFile = "Geocodes.xslt"
            End If
            If radRates_LTL.Checked = True Then
                mstrInputXSLTFile = "AllSites_8.0.xslt"
            End If
            If radRates_nonLTL.Checked = True Then
                mstrInputXSLTFile = "AllSites_8.0.xslt"
            End If
            If radPCMiler.Checked = True Then
                mstrInputXSLTFile = "Rates.xslt"
            End If
            If radGeocodes.Checked = True Then
                mstrInputXSLTFile = "Geocodes.xslt"
            End If
            If radItemMaster.Checked = True Then
                mstrInputXSLTFile = "Geocodes.xslt"
            End If
            If radStops.Checked = True Then
                mstrInputXSLTFile = "AllSites_8.0.xslt"
            End If
            If radVehicles.Checked = True Then
                mstrInputXSLTFile = "AllSites_8.0.xslt"
            End If
        End If

        ' The 3.1 block runs after the 8.0/9.0 block and so decides the name when rad31 is
        ' checked; types it does not list keep whatever name was set before.
        If rad31.Checked Then
            If radSuppliersLL.Checked = True Then
                mstrInputXSLTFile = "AllSites_3.1.xslt"
            End If
            If radPortsLL.Checked = True Then
                mstrInputXSLTFile = "AllSites_3.1.xslt"
            End If
            If radWhsesLL.Checked = True Then
                mstrInputXSLTFile = "AllSites_3.1.xslt"
            End If
            If radDCsLL.Checked = True Then
                mstrInputXSLTFile = "AllSites_3.1.xslt"
            End If

            If radFacilityMaster.Checked = True Then
                mstrInputXSLTFile = "Rates.xslt"
            End If
            If radRates_LTL.Checked = True Then
                mstrInputXSLTFile = "Rates.xslt"
            End If
            If radRates_nonLTL.Checked = True Then
                mstrInputXSLTFile = "Rates.xslt"
            End If
            If radPCMiler.Checked = True Then
                mstrInputXSLTFile = "Rates.xslt"
            End If
            If radGeocodes.Checked = True Then
                mstrInputXSLTFile = "Geocodes.xslt"
            End If
            ' Customers with CSV import gets the AllSites 3.1 template. When Customers is not
            ' checked, a tab import sets CustomersTab.xslt, replacing the name chosen above.
            If radCustomersLL.Checked = True Then
                If rbtnImportCSV.Checked = True Then
                    mstrInputXSLTFile = "AllSites_3.1.xslt"
                End If

            Else
                If rbtnImportTab.Checked = True Then
                    mstrInputXSLTFile = "CustomersTab.xslt"
                End If
            End If
        End If

        ' Applied last, so PC Miler always ends with Rates.xslt whatever version is selected.
        If radPCMiler.Checked = True Then
            mstrInputXSLTFile = "Rates.xslt"
        End If

        dlg.CheckFileExists = True
        ' The filter pattern is the bare file name, for example "Rates.xslt", so the dialog shows
        ' only files with that name in any folder the user opens.
        dlg.Filter = "XSL Transform File (" & mstrInputXSLTFile & ") | " & mstrInputXSLTFile
        dlg.Title = "Select the Transform File"
        dlg.Multiselect = False
        rslt = dlg.ShowDialog
        ' The result is not checked; a cancel sets the name to empty, and checkXSLTFile then
        ' derives it again from the buttons.
        mstrInputXSLTFile = dlg.FileName
        txtInputXSLTFile.Text = mstrInputXSLTFile


        ' Sends the user back to step 3 and recolours the step labels to match.
        lblStep4.Text = "RETURN  TO  STEP 3  ..."
        lblStep1.ForeColor = Color.LightCoral
        lblStep2.ForeColor = Color.LightCoral
        lblStep3.ForeColor = Color.Red

    End Sub

    ''' <summary>
    ''' Chooses where the XML result is saved and records it in mstrOutputXMLFile, which
    ''' checkFileErrors requires to be non-empty.
    ''' </summary>
    Private Sub btnBrowseForOutputFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseForOutputFile.Click
        'modified 6/17/2013
        grpFiles.Visible = False
        gpboxData.Height = 315 + 112
        pnlData.Height = 289 + 112
        lbFormat.Height = 255 + 112

        Dim rslt As DialogResult
        Dim dlg As New SaveFileDialog

        ' OverwritePrompt asks before replacing an existing file; CheckFileExists is off because
        ' the output usually does not exist yet.
        dlg.OverwritePrompt = True
        dlg.CheckFileExists = False
        dlg.Filter = "XML File (*.xml) | *.xml"
        dlg.Title = "Save XML Output As"

        rslt = dlg.ShowDialog
        ' A cancel yields an empty name, which checkFileErrors later reports as a missing imported
        ' file name.
        mstrOutputXMLFile = dlg.FileName
        txtOutputXMLFile.Text = mstrOutputXMLFile

        btnBrowseForOutputFile.ForeColor = Color.Transparent

        lblStep1.ForeColor = Color.LightCoral
        lblStep2.ForeColor = Color.LightCoral
        lblStep3.ForeColor = Color.Red

    End Sub

    ''' <summary>
    ''' Any edit to the output name, typed or set by code, moves the highlight back to step 3.
    ''' </summary>
    Private Sub txtOutputXMLFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOutputXMLFile.TextChanged
        'modified for revision 3.2.0
        lblStep1.ForeColor = Color.LightCoral
        lblStep2.ForeColor = Color.LightCoral
        lblStep3.ForeColor = Color.Red

    End Sub


    ''' <summary>
    ''' Wired to the view-CSV button, but acts only while the view-XML radio is checked; it then
    ''' opens the input file in Notepad.
    ''' </summary>
    Private Sub radViewCSVFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewCSVFile.Click
        Dim msg As String
        If radViewXMLFile.Checked = True Then
            Try
                Dim fileName As String
                fileName = mstrInputCSVFile
                'open file in NOTEPAD:
                If fileName = "" Then Exit Sub
                ' Empty or missing names end silently without a message.
                If Not IO.File.Exists(fileName) Then Exit Sub

                Dim pStart As New ProcessStartInfo

                pStart.WindowStyle = ProcessWindowStyle.Normal
                pStart.ErrorDialog = False
                pStart.FileName = "Notepad.exe "
                pStart.Arguments = fileName
                ' With shell execution off, Notepad is started directly as a program and the file
                ' path goes to it as its argument.
                pStart.UseShellExecute = False
                Process.Start(pStart)

            Catch ex As Exception
                ' Any start failure is shown to the user and the handler returns; msg only
                ' receives the dialog result.
                msg = MessageBox.Show(ex.Message, "Unable to View File", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs on every checked-state change of the view-XML radio but acts only when it becomes
    ''' checked, opening the output XML in Notepad each time.
    ''' </summary>
    Private Sub btnViewXMLFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radViewXMLFile.CheckedChanged
        Dim msg As String
        If radViewXMLFile.Checked = True Then
            Try
                Dim fileName As String
                ' Uses mstrOutputXMLFile, which only the output browse handler sets in this file,
                ' not the text box.
                fileName = mstrOutputXMLFile

                'open file in NOTEPAD:
                If fileName = "" Then Exit Sub
                If Not IO.File.Exists(fileName) Then Exit Sub

                Dim pStart As New ProcessStartInfo

                pStart.WindowStyle = ProcessWindowStyle.Normal
                pStart.ErrorDialog = False
                pStart.FileName = "Notepad.exe "
                pStart.Arguments = fileName
                pStart.UseShellExecute = False
                Process.Start(pStart)

            Catch ex As Exception
                msg = MessageBox.Show(ex.Message, "Unable to View File", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Resolves the template to a full path. An empty name is first derived from the version and
    ''' type buttons, using the same rules as the browse handler with a few additions. The result is
    ''' then looked up under a fixed list of install roots. Returns 0 to continue, or 1 when no type
    ''' is chosen and no name exists.
    ''' </summary>
    Private Function checkXSLTFile() As Integer
        Dim msg As String

        ' A name already chosen through the browse dialog is kept; derivation happens only when
        ' the field is empty.
        If mstrInputXSLTFile = "" Then
            If rad80.Checked = True Or rad90.Checked = True Then
                If radSuppliersLL.Checked = True Then
                    mstrInputXSLTFile = "AllSites_8.0.xslt"
                End If
                If radPortsLL.Checked = True Then
                    mstrInputXSLTFile = "AllSites_8.0.xslt"
                End If
                If radWhsesLL.Checked = True Then
                    mstrInputXSLTFile = "AllSites_8.0.xslt"
                End If
                If radCrossDocksLL.Checked = True Then
                    mstrInputXSLTFile = "AllSites_8.0.xslt"
                End If
                If radCustomersLL.Checked = True Then
                    mstrInputXSLTFile = "AllSites_8.0.xslt"
                End If
                If radStops.Checked = True Then
                    mstrInputXSLTFile = "AllSites_8.0.xslt"
                End If
                If radDCsLL.Checked = True Then
                    mstrInputXSLTFile = "AllSites_8.0.xslt"
                End If

                If radFacilityMaster.Checked = True Then
                    mstrInputXSLTFile = "Geocodes.xslt"
                End If
                If radRates_LTL.Checked = True Then
                    mstrInputXSLTFile = "AllSites_8.0.xslt"
                End If
                If radRates_nonLTL.Checked = True Then
                    mstrInputXSLTFile = "AllSites_8.0.xslt"
                End If
                If radPCMiler.Checked = True Then
                    mstrInputXSLTFile = "Rates.xslt"
                End If
                If radGeocodes.Checked = True Then
                    mstrInputXSLTFile = "Geocodes.xslt"
                End If
                If radItemMaster.Checked = True Then
                    mstrInputXSLTFile = "Geocodes.xslt"
                End If
                If radVehicles.Checked = True Then
                    mstrInputXSLTFile = "AllSites_8.0.xslt"
                End If
            End If

            ' Unlike the browse handler, this block also maps Cross Docks and Stops to the 3.1
            ' AllSites template.
            If rad31.Checked = True Then
                If radSuppliersLL.Checked = True Then
                    mstrInputXSLTFile = "AllSites_3.1.xslt"
                End If
                If radPortsLL.Checked = True Then
                    mstrInputXSLTFile = "AllSites_3.1.xslt"
                End If
                If radWhsesLL.Checked = True Then
                    mstrInputXSLTFile = "AllSites_3.1.xslt"
                End If
                If radCrossDocksLL.Checked = True Then
                    mstrInputXSLTFile = "AllSites_3.1.xslt"
                End If

                If radDCsLL.Checked = True Then
                    mstrInputXSLTFile = "AllSites_3.1.xslt"
                End If
                If radFacilityMaster.Checked = True Then
                    mstrInputXSLTFile = "Rates.xslt"
                End If
                If radRates_LTL.Checked = True Then
                    mstrInputXSLTFile = "Rates.xslt"
                End If
                If radRates_nonLTL.Checked = True Then
                    mstrInputXSLTFile = "Rates.xslt"
                End If
                If radPCMiler.Checked = True Then
                    mstrInputXSLTFile = "Rates.xslt"
                End If
                If radGeocodes.Checked = True Then
                    mstrInputXSLTFile = "Geocodes.xslt"
                End If
                If radCustomersLL.Checked = True Then
                    If rbtnImportCSV.Checked = True Then
                        mstrInputXSLTFile = "AllSites_3.1.xslt"
                    End If
                End If
                If radCustomersLL.Checked = False Then
                    If rbtnImportTab.Checked = True Then            'modified for revision 3.2.2
                        mstrInputXSLTFile = "CustomersTab.xslt"        'modified for revision 3.2.2
                    End If
                End If
                If radStops.Checked = True Then
                    mstrInputXSLTFile = "AllSites_3.1.xslt"
                End If
            End If

        End If

        ' Any selected type triggers the lookup. Roots are tried in a fixed order and the first
        ' existing "Data\Upload\" file wins. A name that already holds a full path from the browse
        ' dialog is still appended after "Data\Upload\".
        If radSuppliersLL.Checked = True Or radPortsLL.Checked = True Or radWhsesLL.Checked = True Or _
            radDCsLL.Checked = True Or _
            radCustomersLL.Checked = True Or radRates_LTL.Checked = True Or radRates_nonLTL.Checked = True Or _
            radFacilityMaster.Checked = True Or radGeocodes.Checked = True Or radPCMiler.Checked = True Or _
            radStops.Checked = True Or radVehicles.Checked = True Or radCrossDocksLL.Checked = True Or radItemMaster.Checked = True Then

            'Modified to handle 32-bit and 64-bit systems:
            If My.Computer.FileSystem.FileExists(FilePath_64bit9 & "Data\Upload\" & mstrInputXSLTFile) = True Then
                mstrInputXSLTFile = FilePath_64bit9 & "Data\Upload\" & mstrInputXSLTFile
                OperatingSystemID = 64
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit8 & "Data\Upload\" & mstrInputXSLTFile) = True Then
                mstrInputXSLTFile = FilePath_64bit8 & "Data\Upload\" & mstrInputXSLTFile
                OperatingSystemID = 64
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit7 & "Data\Upload\" & mstrInputXSLTFile) = True Then
                mstrInputXSLTFile = FilePath_64bit7 & "Data\Upload\" & mstrInputXSLTFile
                OperatingSystemID = 64
            ElseIf My.Computer.FileSystem.FileExists(FilePath_32bit7 & "Data\Upload\" & mstrInputXSLTFile) = True Then
                mstrInputXSLTFile = FilePath_32bit7 & "Data\Upload\" & mstrInputXSLTFile
                OperatingSystemID = 32

            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit6 & "Data\Upload\" & mstrInputXSLTFile) = True Then
                mstrInputXSLTFile = FilePath_64bit6 & "Data\Upload\" & mstrInputXSLTFile
                OperatingSystemID = 64
            ElseIf My.Computer.FileSystem.FileExists(FilePath_32bit6 & "Data\Upload\" & mstrInputXSLTFile) = True Then
                mstrInputXSLTFile = FilePath_32bit6 & "Data\Upload\" & mstrInputXSLTFile
                OperatingSystemID = 32

            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit5 & "Data\Upload\" & mstrInputXSLTFile) = True Then
                mstrInputXSLTFile = FilePath_64bit5 & "Data\Upload\" & mstrInputXSLTFile
                OperatingSystemID = 64
            ElseIf My.Computer.FileSystem.FileExists(FilePath_32bit5 & "Data\Upload\" & mstrInputXSLTFile) = True Then
                mstrInputXSLTFile = FilePath_32bit5 & "Data\Upload\" & mstrInputXSLTFile
                OperatingSystemID = 32

            ElseIf My.Computer.FileSystem.FileExists(FilePath_32bit & "Data\Upload\" & mstrInputXSLTFile) = True Then
                mstrInputXSLTFile = FilePath_32bit & "Data\Upload\" & mstrInputXSLTFile
                OperatingSystemID = 32
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & "Data\Upload\" & mstrInputXSLTFile) = True Then
                mstrInputXSLTFile = FilePath_64bit & "Data\Upload\" & mstrInputXSLTFile
                OperatingSystemID = 64
            ElseIf My.Computer.FileSystem.FileExists(FilePath & "Data\Upload\" & mstrInputXSLTFile) = True Then
                mstrInputXSLTFile = FilePath & "Data\Upload\" & mstrInputXSLTFile
                ' The last two roots record OperatingSystemID as 0 rather than 32 or 64.
                OperatingSystemID = 0
            ElseIf My.Computer.FileSystem.FileExists(FilePath5 & "Data\Upload\" & mstrInputXSLTFile) = True Then
                mstrInputXSLTFile = FilePath5 & "Data\Upload\" & mstrInputXSLTFile
                OperatingSystemID = 0
            End If
            ' Returns 0 even when no root holds the file; the bare name is left and
            ' checkFileErrors handles the missing template.
            checkXSLTFile = 0

        ElseIf mstrInputXSLTFile = "" Then
            Label7.Visible = True
            btnBrowseForXSLTFile.Visible = True
            txtInputXSLTFile.Visible = True
            Label2.Visible = True
            msg = MessageBox.Show("Select a Supply Chain Data Type OR specify the Imported File Name.", "Missing File Name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtInputXSLTFile.Focus()
            checkXSLTFile = 1
            Exit Function
        End If
        ' Returns the implicit function value, which is 0 when no branch assigned it, for example
        ' with no type checked but a name already set.
        Return checkXSLTFile

    End Function

    ''' <summary>
    ''' Validates in a fixed order and stops at the first failure: input name, output name, input
    ''' existence, then template existence. Each failure shows a message, focuses the related box
    ''' and returns 1; 0 means all passed.
    ''' </summary>
    Private Function checkFileErrors() As Integer
        'Modified for revision 3.2.2:
        Dim tempFile As String
        Dim msg As String

        ' The message wording follows the import mode so it names CSV or text as the user chose.
        If mstrInputCSVFile = "" Then
            If rbtnImportCSV.Checked = True Then
                msg = MessageBox.Show("Please specify the CSV file to Import.", "Missing File Name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                msg = MessageBox.Show("Please specify the Text file to Import.", "Missing File Name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            txtInputCSVFile.Focus()
            checkFileErrors = 1
            Exit Function

        ElseIf mstrOutputXMLFile = "" Then
            msg = MessageBox.Show("Please specify the Imported File Name.", "Missing File Name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtOutputXMLFile.Focus()
            checkFileErrors = 1
            Exit Function

        ElseIf Not System.IO.File.Exists(mstrInputCSVFile) Then
            If rbtnImportCSV.Checked = True Then
                msg = MessageBox.Show("Excel (CSV) file not found.", "File Not Found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                msg = MessageBox.Show("Text file not found.", "File Not Found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            txtInputCSVFile.Focus()
            checkFileErrors = 1
            Exit Function

        ElseIf Not System.IO.File.Exists(mstrInputXSLTFile) Then
            ' When the template is not on disk, any text on the clipboard is taken as an install
            ' root. For example, "D:\Apps\Tool" gives "D:\Apps\Tool\Data\Upload\Rates.xslt".
            ' When no template is found there, the c:\LSTemp\ fallback is tried instead.
            If Not My.Computer.Clipboard.GetText() = "" Then
                tempFile = My.Computer.Clipboard.GetText() + "\Data\Upload\" + mstrInputXSLTFile
            Else
                tempFile = "c:\LSTemp\" + mstrInputXSLTFile
            End If
            ' Covers the case where the clipboard held text that was not a valid install root.
            If Not System.IO.File.Exists(tempFile) Then
                tempFile = "c:\LSTemp\" + mstrInputXSLTFile
            End If


            ' Both fallbacks failed: the template controls are revealed and Label2 shows the
            ' template name being looked for, guiding the user to browse for it.
            If Not System.IO.File.Exists(tempFile) Then
                msg = MessageBox.Show("                                Import template not found. " + vbCrLf + vbCrLf + _
                "Use the 'Import Template' Browse button to find the proper template in the Lanlerix folder.", "File Not Found", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                lblStep4.Text = "FIND  ..."
                Label7.Visible = True
                Label2.Visible = True
                lblStep4.Visible = True
                btnBrowseForXSLTFile.Visible = True
                txtInputXSLTFile.Visible = True
                Label2.Text = mstrInputXSLTFile
                txtInputXSLTFile.Focus()
                checkFileErrors = 1
                Exit Function
            Else
                ' The found path replaces the stored name, so later steps use the full template
                ' path.
                mstrInputXSLTFile = tempFile
            End If
        End If
        checkFileErrors = 0
    End Function

    ''' <summary>
    ''' One handler serves all fourteen type buttons. It can run more than once per selection, but
    ''' every run recomputes everything from the current checked states. For the checked type it
    ''' sets radType, the group caption, the highlight colour and maxCounter, the highest index of
    ''' the data map. It then resets the map and moves the highlight to step 2.
    ''' </summary>
    Private Sub radSupplyChainType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                    Handles radDCsLL.CheckedChanged, _
                                                    radWhsesLL.CheckedChanged, _
                                                    radSuppliersLL.CheckedChanged, _
                                                    radStops.CheckedChanged, _
                                                    radItemMaster.CheckedChanged, _
                                                    radPortsLL.CheckedChanged, _
                                                    radCrossDocksLL.CheckedChanged, _
                                                    radCustomersLL.CheckedChanged, _
                                                    radPCMiler.CheckedChanged, _
                                                    radRates_LTL.CheckedChanged, _
                                                    radRates_nonLTL.CheckedChanged, _
                                                    radVehicles.CheckedChanged, _
                                                    radFacilityMaster.CheckedChanged, _
                                                    radGeocodes.CheckedChanged

        ' The same layout change as the browse handlers: file group hidden, data controls enlarged
        ' by 112 pixels.
        grpFiles.Visible = False

        gpboxData.Height = 315 + 112
        pnlData.Height = 289 + 112
        lbFormat.Height = 255 + 112

        ' Resets some captions to black up front; each type block below also sets its own colour
        ' in its Else branch.
        radSuppliersLL.ForeColor = Color.Black
        radPortsLL.ForeColor = Color.Black
        radDCsLL.ForeColor = Color.Black
        radCustomersLL.ForeColor = Color.Black
        radVehicles.ForeColor = Color.Black

        If radSuppliersLL.Checked = True Then
            radType = "SuppliersLL"
            btnSMC3.Visible = False
            pnlData.Visible = True
            gpboxData.Visible = True
            gpboxData.Text = " Supplier Data Format "
            radSuppliersLL.ForeColor = Color.DarkBlue
            btnSMC3.Visible = False
            SMC3On = False
            If rad90.Checked = True Then
                ' maxCounter is an index, so 44 - 1 gives 44 map entries for 8.0 and 9.0 and 33 -
                ' 1 gives 33 entries otherwise.
                maxCounter = 44 - 1
            ElseIf rad80.Checked = True Then
                maxCounter = 44 - 1
            Else
                maxCounter = 33 - 1
            End If

        Else
            radSuppliersLL.ForeColor = Color.Black
        End If


        If radPortsLL.Checked = True Then
            radType = "PortsLL"
            btnSMC3.Visible = False
            pnlData.Visible = True
            gpboxData.Visible = True
            gpboxData.Text = " Ports/Transit/Intermodal Data Format "
            radPortsLL.ForeColor = Color.DarkBlue
            btnSMC3.Visible = False
            SMC3On = False
            If rad90.Checked = True Then
                maxCounter = 44 - 1
            ElseIf rad80.Checked = True Then
                maxCounter = 44 - 1
            Else
                maxCounter = 33 - 1
            End If

        Else
            radPortsLL.ForeColor = Color.Black
        End If

        If radWhsesLL.Checked = True Then
            radType = "WhsesLL"
            btnSMC3.Visible = False
            pnlData.Visible = True
            gpboxData.Visible = True
            gpboxData.Text = " Whses/RDCs Data Format "
            radWhsesLL.ForeColor = Color.DarkBlue
            btnSMC3.Visible = False
            SMC3On = False
            If rad90.Checked = True Then
                maxCounter = 44 - 1
            ElseIf rad80.Checked = True Then
                maxCounter = 44 - 1
            Else
                maxCounter = 33 - 1
            End If

        Else
            radWhsesLL.ForeColor = Color.Black
        End If

        If radDCsLL.Checked = True Then
            radType = "DCsLL"
            btnSMC3.Visible = False
            pnlData.Visible = True
            gpboxData.Visible = True
            gpboxData.Text = " Distribution Center Data Format "

            radDCsLL.ForeColor = Color.DarkBlue
            btnSMC3.Visible = False
            SMC3On = False
            If rad90.Checked = True Then
                maxCounter = 44 - 1
            ElseIf rad80.Checked = True Then
                maxCounter = 44 - 1
            Else
                maxCounter = 33 - 1
            End If

        Else
            radDCsLL.ForeColor = Color.Black
        End If


        If radCrossDocksLL.Checked = True Then
            radType = "CrossDocksLL"
            btnSMC3.Visible = False
            pnlData.Visible = True
            gpboxData.Visible = True
            gpboxData.Text = " Cross Dock Data Format "

            radCrossDocksLL.ForeColor = Color.DarkBlue
            btnSMC3.Visible = False
            SMC3On = False
            If rad90.Checked = True Then
                maxCounter = 44 - 1
            ElseIf rad80.Checked = True Then
                maxCounter = 44 - 1
            Else
                maxCounter = 33 - 1
            End If

        Else
            radCrossDocksLL.ForeColor = Color.Black
        End If


        If radCustomersLL.Checked = True Then
            radType = "CustomersLL"
            btnSMC3.Visible = False
            pnlData.Visible = True
            gpboxData.Text = " Customer Data Format "
            gpboxData.Visible = True
            radCustomersLL.ForeColor = Color.DarkBlue
            btnSMC3.Visible = False
            SMC3On = False
            If rad90.Checked = True Then
                maxCounter = 44 - 1
            ElseIf rad80.Checked = True Then
                maxCounter = 44 - 1
            Else
                maxCounter = 33 - 1
            End If

        Else
            radCustomersLL.ForeColor = Color.Black
        End If

        If radPCMiler.Checked = True Then
            radType = "PCMiler"
            ' The PC Miler caption changes while selected and is restored in the Else branch.
            radPCMiler.Text = "PC Miler/Distance - Ext Link"
            btnSMC3.Visible = False
            pnlData.Visible = True
            gpboxData.Text = " PCMiler Data Format "

            gpboxData.Visible = True
            radPCMiler.ForeColor = Color.DarkBlue
            btnSMC3.Visible = False
            SMC3On = False
            ' PC Miler uses 34 entries regardless of version.
            maxCounter = 34 - 1
        Else
            radPCMiler.Text = "PC Miler/Distance"
            radPCMiler.ForeColor = Color.Black
        End If

        If radStops.Checked = True Then
            radType = "Stops_LL"
            btnSMC3.Visible = False
            pnlData.Visible = True
            gpboxData.Text = " Stops/Orders Data Format "
            gpboxData.Visible = True
            radStops.ForeColor = Color.DarkBlue
            btnSMC3.Visible = False
            SMC3On = False
            If rad90.Checked = True Then
                maxCounter = 44 - 1
            ElseIf rad80.Checked = True Then
                maxCounter = 44 - 1
            Else
                maxCounter = 33 - 1
            End If

        Else
            radStops.ForeColor = Color.Black
        End If

        If radVehicles.Checked = True Then
            radType = "Vehicles"
            btnSMC3.Visible = False
            pnlData.Visible = True
            gpboxData.Visible = True
            gpboxData.Text = " Vehicle Data Format "
            radVehicles.ForeColor = Color.DarkBlue
            btnSMC3.Visible = False
            SMC3On = False
            If rad90.Checked = True Then
                maxCounter = 44 - 1
            ElseIf rad80.Checked = True Then
                maxCounter = 44 - 1
            Else
                maxCounter = 33 - 1
            End If

        Else
            radVehicles.ForeColor = Color.Black
        End If

        If radFacilityMaster.Checked = True Then
            radType = "Facility Master"
            btnSMC3.Visible = False
            pnlData.Visible = True
            gpboxData.Text = " Facility Master Data Format "
            gpboxData.Visible = True
            radFacilityMaster.ForeColor = Color.DarkBlue
            btnSMC3.Visible = False
            SMC3On = False
            ' Facility Master uses 33 entries regardless of version.
            maxCounter = 33 - 1
        Else
            radFacilityMaster.ForeColor = Color.Black
        End If

        ' Both rates types set the same radType "Rates". Unlike the other types, they leave
        ' btnSMC3 and SMC3On as they were.
        If radRates_LTL.Checked = True Then
            radType = "Rates"
            pnlData.Visible = True
            gpboxData.Text = " LTL Rates Data Format "
            gpboxData.Visible = True
            radRates_LTL.ForeColor = Color.DarkBlue
            If rad90.Checked = True Then
                maxCounter = 44 - 1
            ElseIf rad80.Checked = True Then
                maxCounter = 44 - 1
            Else
                maxCounter = 33 - 1
            End If
        Else
            radRates_LTL.ForeColor = Color.Black
        End If

        If radRates_nonLTL.Checked = True Then
            radType = "Rates"
            pnlData.Visible = True
            gpboxData.Text = " Non-LTL Rates Data Format "
            gpboxData.Visible = True
            radRates_nonLTL.ForeColor = Color.DarkBlue
            If rad90.Checked = True Then
                maxCounter = 44 - 1
            ElseIf rad80.Checked = True Then
                maxCounter = 44 - 1
            Else
                maxCounter = 33 - 1
            End If
        Else
            radRates_nonLTL.ForeColor = Color.Black
        End If


        If radGeocodes.Checked = True Then
            radType = "Geocodes"
            btnSMC3.Visible = False
            pnlData.Visible = True
            gpboxData.Text = " Geocode Data Format "
            gpboxData.Visible = True
            radGeocodes.ForeColor = Color.DarkBlue
            btnSMC3.Visible = False
            SMC3On = False
            ' Geocodes and Item Master use 11 entries regardless of version.
            maxCounter = 11 - 1
        Else
            radGeocodes.ForeColor = Color.Black
        End If

        If radItemMaster.Checked = True Then
            radType = "Item Master"
            btnSMC3.Visible = False
            pnlData.Visible = True
            gpboxData.Text = " Item Master Data Format "
            gpboxData.Visible = True
            radItemMaster.ForeColor = Color.DarkBlue
            btnSMC3.Visible = False
            SMC3On = False
            maxCounter = 11 - 1
        Else
            radItemMaster.ForeColor = Color.Black
        End If


        ' Marks indices 0 to maxCounter with "Y"; for 8.0 suppliers that is 44 entries. Higher
        ' indices keep their earlier values, and the map must hold at least maxCounter + 1
        ' entries. With no type checked, maxCounter keeps its previous value.
        For i As Integer = 0 To maxCounter
            listboxDataMap(i) = "Y"
        Next

        GroupBox1.Visible = True

        Label3.Visible = True

        radViewXMLFile.Visible = True
        txtOutputXMLFile.Visible = True

        ' The input browse button turns red and step 2 is highlighted, marking file selection as
        ' the next action.
        btnBrowseForInputFile.ForeColor = Color.Red
        ViewXSLFile()
        lblStep1.ForeColor = Color.LightCoral
        lblStep3.ForeColor = Color.LightCoral
        lblStep2.ForeColor = Color.Red

    End Sub
End Class
