' Converts an input text file into XML. The import handler reads the file and can first reorder
' its fields by a per-column map. It then scans every character once, passing each through helpers
' that blank unmapped fields, pad missing commas, replace or report special characters, and drop
' lines whose date falls outside the entered range. The helpers share form-level state: the
' 1-based field number in counter, the commas inserted so far in iCount, the comma and line
' counts, and the errMessage flags. Each call in the scan depends on what the previous ones left.
' If the flags allow, the text is wrapped in a root element, run through the chosen XSLT file, and
' copied to an upload path picked by the checked option.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Net
Imports System.Xml
Imports System.Xml.Xsl

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "MainForm Methods"

    ''' <summary>
    ''' Runs the whole import on a click, and goes ahead only when checkXSLTFile and checkFileErrors
    ''' both return something other than 1. Any exception raised while reading, editing, writing or
    ''' transforming lands in the Catch, which restores the cursor and shows the message.
    ''' </summary>
    Private Sub btnConvert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImport.Click
        Dim tempstrFile As String = ""
        lblProcessing.Visible = True
        lblProcessing.Text = "Processing ..."
        Me.mstrInputCSVFile = txtInputCSVFile.Text.Trim()
        ' The edited text is written to this fixed path, fed to the transform as its input, and
        ' deleted once the XML has been copied to the upload path.
        Me.mstrOutputCSVFile = "C:/LSTemp/TempCSVFile.csv"
        Me.mstrInputXSLTFile = txtInputXSLTFile.Text.Trim()
        Me.mstrOutputXMLFile = txtOutputXMLFile.Text.Trim()

        ' Clears the error list and hides the results panel, so messages from an earlier run are
        ' not mixed with this one.
        errListBox.Visible = False
        grpFiles.Visible = False
        errListBox.Items.Clear()
        Me.lblStep3.ForeColor = Color.LightCoral
        Me.lblStep4.ForeColor = Color.Red
        Me.lblStep4.Text = "STEP 4 ..."

        If checkXSLTFile() <> 1 Then   'other checks are made within checkXSLTFile subroutine
            If checkFileErrors() <> 1 Then
                Try
                    Cursor.Current = Cursors.WaitCursor

                    Dim objReader As New System.IO.StreamReader(Me.mstrInputCSVFile)
                    ' The first line is kept apart as the header and written back unchanged. Only
                    ' the rest of the file is scanned and edited.
                    Dim strHeaders As String = objReader.ReadLine()
                    Dim strRestOfFile As String = objReader.ReadToEnd()
                    objReader.Close()

                    initCounters(strHeaders)

                    Dim i As Integer
                    Dim j As Integer
                    Dim EndofLine As Integer
                    Dim StartofLine As Integer
                    Dim StartofNextLine As Integer
                    Dim addi As Integer
                    Dim removei As Integer
                    Dim i8 As Integer
                    Dim chrFile As String
                    Dim strData As String
                    Dim strTemp As String
                    Dim chrFile2 As String
                    Dim i_removeChar As Integer

                    ' When edit format is checked, every line is rebuilt in map order before the
                    ' main scan. Each field is stored in ImportDataFields by its 1-based position
                    ' as its closing comma is read.
                    If cbxEditFormat.Checked = True Then

                        strData = ""

                        counter = 1
                        intCommaCount = 0

                        For j = 0 To strRestOfFile.Length - 1
                            chrFile = strRestOfFile.Substring(0)(j)

                            If chrFile = vbLf Then

                                ' Output field i takes input field listboxDataMap(i) when that
                                ' entry is numeric, and a literal 0 otherwise. With maxCommaCount
                                ' 3 and a map of 3, N, 1, the line a,b,c, becomes c,0,a, followed
                                ' by a line feed. Every output field, the last one too, is
                                ' followed by a comma.
                                For i = 1 To maxCommaCount - 1
                                    If (IsNumeric(listboxDataMap(i))) Then
                                        tempstrFile = tempstrFile + ImportDataFields(CInt(listboxDataMap(i))) + ","
                                    Else
                                        tempstrFile = tempstrFile + "0" & ","
                                    End If
                                Next i
                                If (IsNumeric(listboxDataMap(maxCommaCount))) Then
                                    tempstrFile = tempstrFile + ImportDataFields(CInt(listboxDataMap(maxCommaCount))) + "," + vbLf
                                Else
                                    tempstrFile = tempstrFile + "0" & "," + vbLf
                                End If
                                counter = 1
                                intCommaCount = 0
                                strData = ""
                            ElseIf chrFile = "," Then
                                ImportDataFields(counter) = strData
                                intCommaCount += 1
                                counter += 1
                                strData = ""
                            Else
                                strData = strData + chrFile
                            End If
                        Next
                        ' The rebuilt text is now both the scan source (tempstrFile) and the edit
                        ' target, so the main loop works on the reordered lines.
                        strRestOfFile = tempstrFile
                        i8 = tempstrFile.Length
                    Else
                        ' Without reordering, the scan source and the edit target start as the
                        ' same text.
                        tempstrFile = strRestOfFile
                        i8 = tempstrFile.Length
                    End If

                    ' Every shared counter and error flag is reset before the scan, since the
                    ' helpers read and build on their values from one character to the next.
                    intCommaCount = 0
                    intLineCount = 0
                    errMessage = 0
                    errMessage44 = 0
                    errMessage59 = 0
                    nullerrcount = 0
                    strData = ""
                    strTemp = ""
                    chrFile2 = ""
                    i_removeChar = 0
                    counter = 1
                    Dim tempCount As Integer = 0
                    iCount = 0
                    addi = 0
                    removei = 0
                    StartofLine = 0
                    EndofLine = 0
                    StartofNextLine = 0

                    ' Both bars start at one step per source character. The helpers raise Maximum
                    ' for each inserted comma, and Value grows once per character, so Value never
                    ' passes Maximum.
                    ProgressBar1.Maximum = i8
                    ProgressBar1.Value = 0
                    ProgressBar2.Maximum = i8
                    ProgressBar2.Value = 0

                    ' The scan walks tempstrFile, which is not reassigned inside this loop, so j
                    ' always indexes the unedited text. All edits go into strRestOfFile, where
                    ' positions are shifted by iCount (commas inserted) and removei (characters
                    ' removed).
                    For j = 0 To i8 - 1
                        i_removeChar += 1
                        ProgressBar1.Value += 1
                        chrFile = tempstrFile.Substring(0)(j)

                        ' nullEntry runs before insertCommas and strData_Processing, so counter
                        ' still names the field that this comma closes.
                        nullEntry(j, chrFile, chrFile2)

                        ' chrFile2 keeps the previous character, so nullEntry can spot two commas
                        ' in a row, which is an empty field.
                        chrFile2 = chrFile

                        strRestOfFile = insertCommas(j, chrFile, tempstrFile, strRestOfFile, removei) ''  inserts commas into empty import file fields -- does not insert 0 in numeric fields.

                        ' The position is mapped into the edited text by adding inserted commas
                        ' and subtracting removed characters. ErrorChecking below uses the same
                        ' mapping.
                        strRestOfFile = strData_Processing(j + iCount - removei, chrFile, strData, strRestOfFile, strTemp)    '' builds string 'strTemp" for each field and adds chr to temporary string

                        ' Reads the line's comma count before it is reset at the line feed. A flag
                        ' it leaves in tempCount is reported by errorMissingMode when the line
                        ' ends.
                        checkSupplierCommaCount(j, strData, tempCount, tempstrFile)

                        strRestOfFile = ErrorChecking(j + iCount - removei, chrFile, strRestOfFile)  '' checks for errors in the input file strings

                        If chrFile = vbLf Then
                            strTemp = ""

                            EndofLine = j
                            addi = 0
                            intLineCount += 1

                            ' Arguments bind by position. iCount goes into the addi parameter, and
                            ' the caller's addi receives the number of commas padded. Padding also
                            ' raises intCommaCount, and counter is reset to 1 for the next line.
                            strRestOfFile = addBlankFields(j, tempstrFile, strRestOfFile, removei, iCount, addi)   '' adds commas to end of line if not enough commas present
                            ' errorTooManyCommas clears tempCount when it fires, so
                            ' errorMissingMode, called next, does not also warn for the same line.
                            errorTooManyCommas(tempCount)
                            errorMissingMode(tempCount)
                            ' This runs after padding. StartofLine holds iCount at the start of
                            ' the line, so the span removed for an out-of-range line starts where
                            ' the line starts and includes every comma inserted into it.
                            strRestOfFile = checkDateEntries(j, strData, strRestOfFile, removei, StartofLine, iCount - StartofLine, EndofLine, StartofNextLine)
                            ' Records iCount as the comma offset at the start of the next line.
                            ' The next line's source start was already stored in StartofNextLine
                            ' by checkDateEntries.
                            StartofLine = iCount
                        End If
                        ' Runs on every character, not only at line feeds, so that it can act as
                        ' soon as the closing root tag is complete in strData. It takes the same
                        ' positional arguments as checkDateEntries.
                        strRestOfFile = checkRootEntry(j, strData, strRestOfFile, removei, StartofLine, iCount - StartofLine, EndofLine, StartofNextLine)
                    Next j

                    ' The text returned here is what gets written to the temporary file below.
                    strRestOfFile = updateFiles(tempstrFile, strRestOfFile)

                    If errMessage > 0 Then
                        btnViewCSVFile.Visible = True
                    End If

                    ' errMessage44 (too many commas) and errMessage59 (a semicolon logged as a
                    ' special character) mark errors that this code never repairs. With auto
                    ' correct on, either of them blocks the write.
                    If errMessage > 0 And lblAutoCorrect.Text = "Auto Correct OFF" Then
                        lblStep4.Visible = True
                        lblStep4.Text = "STEP 4 ...  CORRECT  ERRORS  AND  TRY  AGAIN"
                        errMessage = 0
                    ElseIf errMessage > 0 And (errMessage44 > 0 Or errMessage59 > 0) And lblAutoCorrect.Text = "Auto Correct ON" Then
                        lblStep4.Visible = True
                        lblStep4.Text = "STEP 4 ... SOME ERRORS CAN NOT BE FIXED. CORRECT AND TRY AGAIN"
                        errMessage = 0

                    ElseIf errMessage = 0 Or (errMessage > 0 And errMessage44 = 0 And errMessage59 = 0 And lblAutoCorrect.Text = "Auto Correct ON") Then
                        ' nullerrcount holds the number of empty fields nullEntry found in this
                        ' run.
                        If nullerrcount > 0 Then
                            grpFiles.Text = "Data entries corrected."
                        End If
                        ''check if R header and R footer created correctly
                        '' if not add header and footer fields and save under "temp_CSV_File.csv
                        If strHeaders = "<ROOT>" Then
                            ' The file already opens with the root tag, and its last line carries
                            ' the closing tag, so neither is written again.
                            objReader.Close()
                            Dim Import_csv As StreamWriter = New StreamWriter(Me.mstrOutputCSVFile, False)
                            Import_csv.WriteLine(strHeaders)
                            Import_csv.WriteLine(strRestOfFile)
                            Import_csv.Close()
                            strRestOfFile = Nothing

                        Else
                            ' Transform parses the temporary file as XML, so wrapping the header
                            ' and data in a root element gives the text a single document element.
                            objReader.Close()
                            Dim Import_csv As StreamWriter = New StreamWriter(Me.mstrOutputCSVFile, False)
                            Import_csv.WriteLine("<ROOT>")
                            Import_csv.WriteLine(strHeaders)
                            Import_csv.WriteLine(strRestOfFile)
                            Import_csv.WriteLine("</ROOT>")
                            Import_csv.Close()
                            strRestOfFile = Nothing
                        End If
                        objReader = Nothing
                        errMessage = 0
                        Dim xmlUrlResolver As New XmlUrlResolver
                        xmlUrlResolver.Credentials = CredentialCache.DefaultCredentials
                        Dim xsltRuntime As New XslCompiledTransform
                        ' Load compiles the stylesheet. A missing or malformed stylesheet throws,
                        ' and the Catch below handles it.
                        xsltRuntime.Load(Me.mstrInputXSLTFile)

                        ' The suffix test compares single characters and is case-sensitive.
                        ' "out.xml" is kept as is, "out.XML" becomes "out.XML.xml", and any name
                        ' shorter than four characters, such as "ab", becomes "ab.xml".
                        If mstrOutputXMLFile.Length > 3 Then
                            If Not (mstrOutputXMLFile(mstrOutputXMLFile.Length - 4) = "." And
                                mstrOutputXMLFile(mstrOutputXMLFile.Length - 3) = "x" And
                                mstrOutputXMLFile(mstrOutputXMLFile.Length - 2) = "m" And
                                mstrOutputXMLFile(mstrOutputXMLFile.Length - 1) = "l") Then
                                mstrOutputXMLFile = mstrOutputXMLFile + ".xml"
                            End If
                        Else
                            mstrOutputXMLFile = mstrOutputXMLFile + ".xml"
                        End If


                        ' run the transform
                        xsltRuntime.Transform(Me.mstrOutputCSVFile, Me.mstrOutputXMLFile)


                        ' The default path applies when no type option is checked. Each later If
                        ' overrides the earlier ones, and both rate types share one path.
                        Dim re As String = "c:\LSTemp\temp_Upload_e.XML"

                        If Me.radSuppliersLL.Checked Then
                            re = "c:\LSTemp\temp_Upload_s.XML"
                        End If
                        If Me.radPortsLL.Checked Then
                            re = "c:\LSTemp\temp_Upload_p.XML"
                        End If
                        If Me.radWhsesLL.Checked Then
                            re = "c:\LSTemp\temp_Upload_w.XML"
                        End If
                        If Me.radCrossDocksLL.Checked Then
                            re = "c:\LSTemp\temp_Upload_x.XML"
                        End If
                        If Me.radDCsLL.Checked Then
                            re = "c:\LSTemp\temp_Upload_d.XML"
                        End If
                        If Me.radCustomersLL.Checked Then
                            re = "c:\LSTemp\temp_Upload_c.XML"
                        End If
                        If Me.radFacilityMaster.Checked Then
                            re = "c:\LSTemp\temp_Upload_pm.XML"
                        End If
                        If Me.radItemMaster.Checked Then
                            re = "c:\LSTemp\temp_Upload_i.XML"
                        End If
                        If Me.radRates_LTL.Checked Then
                            re = "c:\LSTemp\temp_Upload_r.XML"
                        End If
                        If Me.radRates_nonLTL.Checked Then
                            re = "c:\LSTemp\temp_Upload_r.XML"
                        End If
                        If Me.radPCMiler.Checked Then
                            re = "c:\LSTemp\temp_Upload_m.XML"
                        End If
                        If Me.radGeocodes.Checked Then
                            re = "c:\LSTemp\temp_Upload_g.XML"
                        End If
                        If Me.radStops.Checked Then
                            re = "c:\LSTemp\temp_Upload_c5.XML"
                        End If
                        If Me.radVehicles.Checked Then
                            re = "c:\LSTemp\temp_Upload_v.XML"
                        End If

                        ' CopyFile without the overwrite flag throws if the target exists, so any
                        ' older upload file is deleted first.
                        If My.Computer.FileSystem.FileExists(re) Then
                            My.Computer.FileSystem.DeleteFile(re)
                        End If

                        My.Computer.FileSystem.CopyFile(Me.mstrOutputXMLFile, re)

                        ' The temporary file is removed only after the XML copy succeeds. An
                        ' exception anywhere above leaves it on disk.
                        If My.Computer.FileSystem.FileExists(Me.mstrOutputCSVFile) Then
                            My.Computer.FileSystem.DeleteFile(Me.mstrOutputCSVFile)
                        End If

                        ' When neither radXSLT nor radRenameFile is checked, the form closes as
                        ' soon as the upload file has been written.
                        If radXSLT.Checked = True Or radRenameFile.Checked = True Then
                            lblStep4.Visible = True
                            lblStep4.Text = "STEP 4 ...  IMPORT  DATA  USING  LANLERIX  PROGRAM"
                            Label7.Visible = False
                            Label2.Visible = False

                            btnBrowseForXSLTFile.Visible = False
                            txtInputXSLTFile.Visible = False

                            Cursor.Current = Cursors.Default

                            Dim result As DialogResult = MessageBox.Show("Import/Upload another file (YES)  . . .  Close (NO) or Cancel?",
                                                                         "  Data Import Completed  . . .       ",
                                                                         MessageBoxButtons.YesNoCancel,
                                                                         MessageBoxIcon.Question,
                                                                         MessageBoxDefaultButton.Button1)

                            ' Yes resets the layout and both progress bars for another run, Cancel
                            ' leaves the form as it is, and No closes it.
                            If (result = DialogResult.Yes) Then
                                lbFormat.Height = 391
                                grpFiles.Visible = False
                                lbData.Visible = False
                                btnImport.ForeColor = Color.Gray
                                btnBrowseForInputFile.ForeColor = Color.Transparent
                                btnBrowseForOutputFile.ForeColor = Color.Transparent
                                lblStep4.Visible = False
                                ProgressBar1.Value = 0
                                ProgressBar2.Value = 0
                                pnlData.Height = 401
                                gpboxData.Height = 422
                                lblStep1.ForeColor = Color.Red

                            ElseIf (result = DialogResult.Cancel) Then

                            ElseIf (result = DialogResult.No) Then
                                Me.Close()
                            End If

                        Else
                            Me.Close()
                        End If
                    Else
                        ' Reached only when errMessage is above zero and lblAutoCorrect shows
                        ' neither of the two texts tested above.
                        lblStep4.Visible = True
                        lblStep4.Text = "STEP 4 ...  SOME  ERRORS  COULD  NOT  BE  CORRECTED.  CORRECT  AND  TRY  AGAIN"
                        errMessage = 0
                    End If
                Catch ex As Exception
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(ex.Message, "Error Importing Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' The output box is overwritten with a prompt whatever the failure was, so the
                    ' output path has to be entered again before a retry.
                    Me.txtOutputXMLFile.Text = "Enter Valid File Name or Press 'Open' to Browse for the correct file."
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Warns about an empty field (two commas in a row), but only once a line feed has been passed,
    ''' and never for fields mapped N or for the last field. The first warning switches the form to
    ''' the error list layout, clearing the list only if no error has been logged. Line numbers add
    ''' 2, one for the header and one for counting from 1. nullerrcount grows even when warnings are
    ''' switched off.
    ''' </summary>
    Private Sub nullEntry(ByVal index As Integer, ByVal chrFile As String, ByVal preceedingchrFile As String)
        If chrFile = "," And preceedingchrFile = "," And intLineCount > 0 Then
            If listboxDataMap(counter) <> "N" And counter < maxCommaCount Then

                If nullerrcount = 0 Then
                    gpboxData.Height = intHeight
                    pnlData.Height = intHeight - 15
                    lbFormat.Height = intHeight - 44
                    If errMessage = 0 And nullerrcount = 0 Then errListBox.Items.Clear()
                    errListBox.Visible = True
                    grpFiles.Visible = True
                    Label16.Visible = False
                    lbData.Visible = False
                    errListBox.ScrollAlwaysVisible = True
                    errListBox.HorizontalScrollbar = True
                    grpFiles.Text = "File Import Error List"
                    If lblWarning.Text = "Warning Alert ON" Then errListBox.Items.Add("Warning line " & (intLineCount + 2).ToString() & " - " & "Null entry ('0' inserted)")
                Else
                    If nullerrcount >= 1 Then
                        If lblWarning.Text = "Warning Alert ON" Then errListBox.Items.Add("Warning line " & (intLineCount + 2).ToString() & " - " & "Null entry ('0' inserted)")
                    End If
                End If
                nullerrcount += 1
            End If

        End If
    End Sub

    ''' <summary>
    ''' When a comma closes a field mapped N, inserts a comma at the previous comma's mapped
    ''' position in the edited text. It repeats while the following entries are also N, advancing
    ''' counter each time, so two N entries in a row get two commas. If there is no earlier comma,
    ''' start1 stays 0 and the comma goes at iCount - removei.
    ''' </summary>
    Private Function insertCommas(ByVal index As Integer, ByVal chrFile As String, ByVal strFile As String, ByVal tempInput As String, ByVal removei As Integer) As String
        Dim start1 As Integer
        Dim qq As Integer

        If counter < maxCommaCount And chrFile = "," Then
            Do While listboxDataMap(counter) = "N"
                ' This finds the previous comma in the unedited text. Adding iCount and taking off
                ' removei maps it into the edited text: a comma at 40 with 2 commas already
                ' inserted and 5 characters removed gives position 37.
                For qq = index - 1 To 0 Step -1
                    If strFile.Substring(0)(qq) = ","c Then
                        start1 = qq
                        Exit For
                    End If
                Next qq
                tempInput = tempInput.Substring(0).Insert(start1 + iCount - removei, ",")
                ProgressBar1.Maximum += 1
                ProgressBar2.Maximum += 1
                ' iCount is shared, so every later position mapping in this scan, and the line
                ' padding, accounts for this comma.
                iCount = iCount + 1
                counter = counter + 1
            Loop
        End If
        Return tempInput
    End Function

    ''' <summary>
    ''' On a comma, stores the raw field text strTemp in ImportDataFields at the current counter and
    ''' moves on to the next field. Otherwise the character goes into strTemp, and into strData only
    ''' when the field's map entry is Y, numeric or empty. strData is what the date and root checks
    ''' read later.
    ''' </summary>
    Private Function strData_Processing(ByVal index As Integer, ByRef chrFile As String, ByRef strData As String, ByVal tempInput As String, ByRef strTemp As String) As String
        If chrFile = "," Then
            ImportDataFields(counter) = strTemp
            intCommaCount += 1
            counter += 1
            strData = ""
            strTemp = ""
        Else
            strTemp = strTemp + chrFile
            If listboxDataMap(counter) = "Y" Or IsNumeric(listboxDataMap(counter)) Or String.IsNullOrEmpty(listboxDataMap(counter)) Then
                strData = strData + chrFile
            Else
                ' For other map entries the character is overwritten with a space, unless
                ' radPCMiler is checked or this is the last field. Remove followed by Insert keeps
                ' the length, so the iCount and removei offsets stay valid.
                If radPCMiler.Checked = False Then
                    If counter <> maxCommaCount Then
                        tempInput = tempInput.Substring(0).Remove(index, 1)
                        tempInput = tempInput.Substring(0).Insert(index, " ")
                    End If
                End If
            End If
        End If
        Return tempInput
    End Function

    ''' <summary>
    ''' Acts only for radSuppliersLL. Once the line has 22 commas (21 when rad80 is unchecked), if
    ''' no mapped text has been collected and the next source character is a comma, it sets
    ''' newcounter to 1. For example, with rad80 unchecked, a 21st comma followed directly by the
    ''' 22nd sets the flag.
    ''' </summary>
    Private Sub checkSupplierCommaCount(ByVal index As Integer, ByVal strData As String, ByRef newcounter As Integer, ByVal strFile As String)
        Dim checkCommaCount As Integer
        If rad80.Checked = True Then
            checkCommaCount = 22
        Else
            checkCommaCount = 21
        End If
        If intCommaCount = checkCommaCount And radSuppliersLL.Checked Then
            If strData = "" And strFile.Substring(0)(index + 1) = ","c Then
                newcounter = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Called at a line feed. If the line closed fewer fields than maxCommaCount, it finds the last
    ''' comma at or before the line feed in the source text. It then inserts maxCommaCount - counter
    ''' commas at that comma's mapped position, start1 - removei + addi, where addi carries iCount.
    ''' With maxCommaCount 10 and counter 7, three commas go in and iCount grows by 3.
    ''' </summary>
    Private Function addBlankFields(ByVal index As Integer, ByVal strFile As String, ByVal tempInput As String,
                                    ByVal removei As Integer, ByVal addi As Integer, ByRef newcount As Integer) As String
        Dim start1 As Integer
        Dim qq As Integer
        newcount = 0

        If counter < maxCommaCount Then
            For qq = index To 0 Step -1
                If strFile.Substring(0)(qq) = ","c Then
                    start1 = qq
                    Exit For
                End If
            Next qq

            For q As Integer = counter + 1 To maxCommaCount
                tempInput = tempInput.Substring(0).Insert(start1 - removei + addi, ",")
                ProgressBar1.Maximum += 1
                ProgressBar2.Maximum += 1
                intCommaCount += 1
            Next q
            iCount = iCount + (maxCommaCount - counter)
            newcount = newcount + (maxCommaCount - counter)
        End If
        ' counter is reset in every case, padded or not, so the next line's fields count from 1.
        counter = 1
        Return tempInput
    End Function

    ''' <summary>
    ''' Handles $, %, &amp; and ; at a mapped position in the edited text. The first error of a run
    ''' sets up the error list layout and, in CSV mode, adds a heading line. With auto correct on,
    ''' the character is replaced by a space and logged; otherwise it is only logged.
    ''' </summary>
    Private Function ErrorChecking(ByVal index As Integer, ByVal chrFile As String, ByVal strFile As String) As String

        If chrFile = "$" Or chrFile = "%" Or chrFile = "&" Or chrFile = ";" Then
            If errMessage = 0 Then
                gpboxData.Height = intHeight
                pnlData.Height = intHeight - 20
                lbFormat.Height = intHeight - 44
                If errMessage = 0 And nullerrcount = 0 Then errListBox.Items.Clear()
                errListBox.Visible = True
                grpFiles.Visible = True
                Label16.Visible = False
                lbData.Visible = False
                errListBox.ScrollAlwaysVisible = True
                errListBox.HorizontalScrollbar = True
                grpFiles.Text = "File Import Error List"
                If rbtnImportCSV.Checked Then
                    errListBox.Items.Add("CSV File can not contain commas ; % $ or &")
                End If
            End If

            If chrFile = "$" Then
                If lblAutoCorrect.Text = "Auto Correct ON" Then
                    errListBox.Items.Add("Error line " & (intLineCount + 2).ToString() & "  - " & chrFile + " ... blank inserted")
                    chrFile = " "
                    strFile = strFile.Substring(0).Remove(index, 1)
                    strFile = strFile.Substring(0).Insert(index, " ")
                Else
                    errListBox.Items.Add("Error line " & (intLineCount + 2).ToString() & "   - " & chrFile)
                End If
            End If
            If chrFile = "%" Then
                If lblAutoCorrect.Text = "Auto Correct ON" Then
                    errListBox.Items.Add("Error line " & (intLineCount + 2).ToString() & " - " & chrFile + " ... blank inserted")
                    chrFile = " "
                    strFile = strFile.Substring(0).Remove(index, 1)
                    strFile = strFile.Substring(0).Insert(index, " ")
                Else
                    errListBox.Items.Add("Error line " & (intLineCount + 2).ToString() & " - " & chrFile)
                End If
            End If
            If chrFile = "&" Then
                If lblAutoCorrect.Text = "Auto Correct ON" Then
                    errListBox.Items.Add("Error line " & (intLineCount + 2).ToString() & " - " & chrFile + " ... blank inserted")
                    chrFile = "_"
                    strFile = strFile.Substring(0).Remove(index, 1)
                    strFile = strFile.Substring(0).Insert(index, " ")
                Else
                    errListBox.Items.Add("Error line " & (intLineCount + 2).ToString() & " - " & chrFile)
                End If
            End If
            If chrFile = ";" Then
                If lblAutoCorrect.Text = "Auto Correct ON" Then
                    errListBox.Items.Add("Error line " & (intLineCount + 2).ToString() & " - " & chrFile + " ... blank inserted")
                    chrFile = "_"
                    strFile = strFile.Substring(0).Remove(index, 1)
                    strFile = strFile.Substring(0).Insert(index, " ")
                Else
                    errListBox.Items.Add("Error line " & (intLineCount + 2).ToString() & " - " & chrFile)
                End If

            End If
            ' chrFile was reassigned for each corrected character, so errMessage is set to 2 only
            ' for characters left in place.
            If chrFile = "$" Or chrFile = "%" Or chrFile = "&" Or chrFile = ";" Then
                errMessage = 2
            End If
        End If
        ' With auto correct off, a semicolon is logged a second time and also sets errMessage59.
        If chrFile = ";" And lblAutoCorrect.Text = "Auto Correct OFF" Then

            If errMessage = 0 Then
                gpboxData.Height = intHeight
                pnlData.Height = intHeight - 20
                lbFormat.Height = intHeight - 44
                If errMessage = 0 And nullerrcount = 0 Then errListBox.Items.Clear()
                errListBox.Visible = True
                grpFiles.Visible = True
                Label16.Visible = False
                lbData.Visible = False
                errListBox.ScrollAlwaysVisible = True
                errListBox.HorizontalScrollbar = True
                grpFiles.Text = "File Import Error List"
                If rbtnImportCSV.Checked Then
                    errListBox.Items.Add("CSV File can not contain commas ; % $ &")
                End If
            End If
            If chrFile = ";" Then errListBox.Items.Add("Error line ... " & (intLineCount + 1).ToString() & "   - special character  chr(59)  " & chrFile)
            errMessage = 2
            errMessage59 = 2
        End If
        ' chrFile is passed ByVal, so the reassignments above never reach the caller. Only the
        ' returned text carries the change.
        Return strFile
    End Function

    ''' <summary>
    ''' Runs at a line feed in CSV mode. intCommaCount already includes any commas padded by
    ''' addBlankFields just before. When it fires, it sets errMessage44, which blocks the write even
    ''' with auto correct on, and clears newCounter.
    ''' </summary>
    Private Sub errorTooManyCommas(ByRef newCounter As Integer)
        If rbtnImportCSV.Checked And intCommaCount > maxCommaCount Then
            If errMessage = 0 Then
                gpboxData.Height = intHeight
                pnlData.Height = intHeight - 20
                lbFormat.Height = intHeight - 44
                If errMessage = 0 And nullerrcount = 0 Then errListBox.Items.Clear()
                errListBox.Visible = True
                grpFiles.Visible = True
                Label16.Visible = False
                lbData.Visible = False
                errListBox.ScrollAlwaysVisible = True
                errListBox.HorizontalScrollbar = True
                grpFiles.Text = "File Import Error List"
                If rbtnImportCSV.Checked Then
                    errListBox.Items.Add("CSV File can not contain commas ; % $ &")
                End If
            End If
            errListBox.Items.Add("Error line " & (intLineCount + 3).ToString() & "  - " & "Comma")
            errMessage = 2
            errMessage44 = 2
            newCounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Turns the flag left by checkSupplierCommaCount into a warning. Whether the text is listed
    ''' depends on lblWarning, but errMessage is set to 1 on the first flag regardless. That alone
    ''' sends the caller down the error path when auto correct is off.
    ''' </summary>
    Private Sub errorMissingMode(ByRef newcounter As Integer)
        If newcounter = 1 Then
            If errMessage = 0 Then
                gpboxData.Height = intHeight
                pnlData.Height = intHeight - 20
                lbFormat.Height = intHeight - 44
                If errMessage = 0 And nullerrcount = 0 Then errListBox.Items.Clear()
                errListBox.Visible = True
                grpFiles.Visible = True
                Label16.Visible = False
                lbData.Visible = False
                errListBox.ScrollAlwaysVisible = True
                errListBox.HorizontalScrollbar = True
                grpFiles.Text = "File Import Check List"
                If lblWarning.Text = "Warning Alert ON" Then errListBox.Items.Add("Warning line " & (intLineCount + 3).ToString() & "   - missing Mode")
                errMessage = 1
            ElseIf errMessage >= 1 Then
                If lblWarning.Text = "Warning Alert ON" Then errListBox.Items.Add("Warning line " & (intLineCount + 3).ToString() & "   - missing Mode")
            End If
            newcounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Date filter applied at each line feed to strData, the mapped text of the line's last field.
    ''' When both date boxes hold dates, a line outside the range is removed; both bounds are
    ''' inclusive. When there is only a begin date and the end box is empty, any line whose date
    ''' differs from it is removed. Nothing is removed when strData is not a date.
    ''' </summary>
    Private Function checkDateEntries(ByVal index As Integer, ByRef strData As String, ByVal tempInput As String,
                                      ByRef removei As Integer, ByRef addi As Integer, ByRef newcount As Integer,
                                      ByRef EndofLine As Integer, ByRef StartofLine As Integer) As String
        If IsDate(strData) Then
            If IsDate(txtBeginDate.Text) And IsDate(txtEndDate.Text) Then
                If (CDate(strData) < CDate(txtBeginDate.Text) Or CDate(strData) > CDate(txtEndDate.Text)) Then
                    If (EndofLine + newcount - StartofLine + 1) > 0 Then
                        ' The span is the whole line, including its line feed and any commas
                        ' inserted into it. A line from 20 to 35 with 2 inserted commas removes 18
                        ' characters, and removei grows by 18 so later positions shift back.
                        tempInput = tempInput.Substring(0).Remove(StartofLine - removei + addi, EndofLine + newcount - StartofLine + 1)
                        removei = removei + (EndofLine + newcount - StartofLine + 1)
                        strData = ""
                    End If
                End If
            ElseIf IsDate(txtBeginDate.Text) And txtEndDate.Text = "" Then
                If CDate(strData) <> CDate(txtBeginDate.Text) Then
                    If (EndofLine + newcount - StartofLine + 1) > 0 Then
                        tempInput = tempInput.Substring(0).Remove(StartofLine - removei + addi, EndofLine + newcount - StartofLine + 1)
                        removei = removei + (EndofLine + newcount - StartofLine + 1)
                        strData = ""
                    End If
                End If
            End If
        End If
        ' These resets run whether or not a line was removed. StartofLine here is the caller's
        ' StartofNextLine, now set to the first source character of the next line.
        intCommaCount = 0 'reset comma count
        StartofLine = index + 1
        Return tempInput
    End Function

    ''' <summary>
    ''' Applies the same date filter to the line that holds the closing root tag, once strData
    ''' contains it. The last 7 characters, the tag, are cut off before the date test, and the
    ''' removed span is 7 shorter, so the tag stays in the text. With no offsets, a line starting at
    ''' 100 whose tag ends at 130 loses 24 characters, 100 to 123.
    ''' </summary>
    Private Function checkRootEntry(ByVal i As Integer, ByRef strData As String, ByVal tempInput As String, ByRef removei As Integer, ByRef addi As Integer, ByRef newcount As Integer, ByRef EndofLine As Integer, ByRef StartofLine As Integer) As String
        Dim strDataNew As String = ""
        If strData.Contains("</ROOT>") Then
            ' EndofLine is ByRef, so the caller's EndofLine also moves to this character.
            EndofLine = i
            strDataNew = strData.Remove(strData.Length - 7)
            If IsDate(strDataNew) And IsDate(txtBeginDate.Text) And IsDate(txtEndDate.Text) Then
                If (CDate(strDataNew) < CDate(txtBeginDate.Text) Or CDate(strDataNew) > CDate(txtEndDate.Text)) Then
                    If (EndofLine + newcount - StartofLine + 1 - 7) > 0 Then
                        tempInput = tempInput.Substring(0).Remove(StartofLine - removei + addi, EndofLine + newcount - StartofLine + 1 - 7)
                        removei = removei + (EndofLine + newcount - StartofLine + 1)
                    End If
                End If
            ElseIf IsDate(strDataNew) And IsDate(txtBeginDate.Text) And txtEndDate.Text = "" Then
                If CDate(strDataNew) <> CDate(txtBeginDate.Text) Then
                    If (EndofLine + newcount - StartofLine + 1 - 7) > 0 Then
                        tempInput = tempInput.Substring(0).Remove(StartofLine - removei + addi, EndofLine + newcount - StartofLine + 1 - 7)
                        removei = removei + (EndofLine + newcount - StartofLine + 1)
                    End If
                End If
            End If
        End If
        Return tempInput
    End Function

#End Region

End Class
