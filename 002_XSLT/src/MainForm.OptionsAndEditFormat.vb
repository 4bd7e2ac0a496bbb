' Handles the format-editing and option controls of the main form. The version and type radio
' buttons set how many fields a record layout has, and the Add and Remove buttons change entries
' in the shared listboxDataMap array before calling ViewXSLFile to redraw the format list. When
' edit-format mode is switched on, the input CSV's header line is read, initCounters picks a
' reference header and field count for the selected type and version, and each input column is
' listed beside the first reference field it partly matches. listboxDataItems, listboxDataMap,
' ImportDataFields and maxCounter are form-level state shared by these handlers, and maxCounter
' bounds the loops in Add, Remove and the edit-mode setup. The other handlers only switch labels,
' visibility and placeholder text.
Imports System.IO
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs whenever any of the three version buttons changes, so it fires both for the button
    ''' being cleared and for the one being set; the rad90 and rad80 checks decide which branch
    ''' applies. It restores the layout used when the data list is hidden, writes a version note
    ''' into errListBox, sets maxCounter, marks map entries 0 through maxCounter as "Y" and redraws
    ''' the format view.
    ''' </summary>
    Private Sub radVersion_CheckedChanged(sender As Object, e As EventArgs) Handles rad31.CheckedChanged, rad80.CheckedChanged, rad90.CheckedChanged

        grpFiles.Visible = False
        gpboxData.Height = 427
        pnlData.Height = 401
        lbFormat.Height = 367
        If rad90.Checked = True Then
            errListBox.Items.Clear()
            Label11.Visible = True
            Label11.Text = " v9.0 format."
            errListBox.Items.Add("V9.0 Format ... ")
            errListBox.Items.Add(" ")
            errListBox.Items.Add("see Documentation for v8.0/v9.0")
            ' The second test decides the final value: maxCounter becomes 42 only when radType is
            ' "Rates", and 43 for every other type, including "Stops_LL".
            If radType = "Stops_LL" = True Then maxCounter = 43
            If radType = "Rates" = True Then maxCounter = 42 Else maxCounter = 43


        ElseIf rad80.Checked = True Then
            errListBox.Items.Clear()
            Label11.Visible = True
            Label11.Text = " v8.0 format."
            errListBox.Items.Add("V8.0 Format ... ")
            errListBox.Items.Add(" ")
            errListBox.Items.Add("see Documentation for v8.0")
            ' Same rule as the v9.0 branch: 42 for "Rates", otherwise 43.
            If radType = "Stops_LL" = True Then maxCounter = 43
            If radType = "Rates" = True Then maxCounter = 42 Else maxCounter = 43


        Else
            Label11.Visible = True
            Label11.Text = " v3.1 format."
            errListBox.Items.Clear()
            errListBox.Items.Add("Version 3.1 Format ... ")
            errListBox.Items.Add(" ")
            errListBox.Items.Add("see Documentation for Demo Format")
            ' v3.1 layouts use 32 as the count whatever the type.
            maxCounter = 32
        End If

        ' Indices 0 through maxCounter are set, so under v9.0 with a type other than Rates, 44
        ' entries become "Y". Any earlier "N" exclusion or stored column number is replaced.
        Dim counter As Integer
        For counter = 0 To maxCounter Step 1
            listboxDataMap(counter) = "Y"
        Next

        Call ViewXSLFile()
    End Sub

    ''' <summary>
    ''' In edit-format mode, this links the selected input column to the selected format field by
    ''' storing the column's 1-based position in listboxDataMap. Outside edit mode it re-includes a
    ''' field by turning an "N" entry back to "Y". In both cases the first format entry whose text
    ''' equals the selection is changed, and the list is cleared and rebuilt.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim FormatChoice As String = ""
        Dim DataChoice As String = ""
        Dim DataCounter As Integer = 0
        Dim counter As Integer

        If cbxEditFormat.Checked = True Then
            If lbData.SelectedItems.Count = 1 Then
                DataChoice = lbData.SelectedItem.ToString
                ' Each comma-terminated header field adds exactly one lbData line, so a line's
                ' index plus one is that column's position in the input file; selecting the third
                ' line gives DataCounter 3. Is compares references, which works because
                ' String.ToString returns the same object that Items holds, so the loop stops at
                ' the selected line itself.
                For counter = 0 To 999 Step 1
                    If lbData.Items(counter) Is DataChoice Then
                        DataCounter = counter + 1
                        Exit For
                    End If

                Next
            End If
            If lbFormat.SelectedItems.Count = 1 Then FormatChoice = lbFormat.SelectedItem.ToString

            ' DataCounter stays 0 only when no data line was found, so all three conditions
            ' together require a real selection in both lists.
            If FormatChoice <> "" And DataChoice <> "" And DataCounter <> 0 Then
                ' Entries are compared by their full text; if no entry matches, nothing changes
                ' and no message is shown.
                For counter = 1 To (maxCounter + 1) Step 1
                    If listboxDataItems(counter) = FormatChoice Then
                        listboxDataMap(counter) = DataCounter
                        lbFormat.Items.Clear()
                        Call ViewXSLFile()
                        Exit Sub
                    End If
                Next

            Else
                MessageBox.Show("Select a format item and a matching data record")
                Exit Sub
            End If

        Else


            If lbFormat.SelectedItems.Count = 1 Then
                FormatChoice = lbFormat.SelectedItem.ToString

                For counter = 1 To (maxCounter + 1) Step 1
                    If listboxDataItems(counter) = FormatChoice Then
                        ' Only an excluded ("N") entry is changed. An entry holding "Y" or a
                        ' column number is left as it is, though the list is still redrawn.
                        If listboxDataMap(counter) = "N" Then listboxDataMap(counter) = "Y"
                        lbFormat.Items.Clear()
                        Call ViewXSLFile()
                        Exit Sub
                    End If

                Next

            End If


        End If

    End Sub

    ''' <summary>
    ''' Marks the selected format field as excluded by setting its map entry to "N", then clears and
    ''' redraws the format list. The first entry whose text equals the selection is the one changed.
    ''' </summary>
    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        If lbFormat.SelectedItems.Count = 1 Then
            Dim FormatChoice As String = lbFormat.SelectedItem.ToString
            Dim counter As Integer

            For counter = 1 To (maxCounter + 1) Step 1
                If listboxDataItems(counter) = FormatChoice Then
                    If listboxDataMap(counter) <> "N" Then listboxDataMap(counter) = "N"
                    lbFormat.Items.Clear()
                    Call ViewXSLFile()
                    Exit Sub
                End If

            Next

        Else
            MessageBox.Show("You must first select a format item.")
        End If

    End Sub


    ''' <summary>
    ''' Tab-delimited import is not available, so choosing it shows a notice and switches the choice
    ''' back to CSV. Clearing rbtnImportTab raises this handler again, but the Checked test then
    ''' fails, so the message appears only once.
    ''' </summary>
    Private Sub rbtnImportTab_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnImportTab.CheckedChanged
        If rbtnImportTab.Checked = True Then MessageBox.Show("Text Import not implemented at this time.  Use Excel CSV file format.")
        rbtnImportCSV.Checked = True
        rbtnImportTab.Checked = False
    End Sub

    Private Sub radXSLT_CheckedChanged(sender As Object, e As EventArgs) Handles radXSLT.CheckedChanged


    End Sub

    ''' <summary>
    ''' Choosing to upload an XSL file hides the save label and relabels the import button; nothing
    ''' is undone when this option is cleared.
    ''' </summary>
    Private Sub RadUploadXSL_CheckedChanged(sender As Object, e As EventArgs) Handles RadUploadXSL.CheckedChanged
        If RadUploadXSL.Checked = True Then
            lblSave.Visible = False
            btnImport.Text = "Import ..."
        End If
    End Sub

    ''' <summary>
    ''' The label follows the checkbox so the current setting stays visible; the auto-correct
    ''' handler below works the same way.
    ''' </summary>
    Private Sub cbxWarningAlert_CheckedChanged(sender As Object, e As EventArgs) Handles cbxWarningAlert.CheckedChanged

        If cbxWarningAlert.Checked = True Then
            lblWarning.Text = "Warning Alert ON"
        Else
            lblWarning.Text = "Warning Alert OFF"
        End If
    End Sub

    Private Sub cbxErrorCorrection_CheckedChanged(sender As Object, e As EventArgs) Handles cbxErrorCorrection.CheckedChanged

        If cbxErrorCorrection.Checked = True Then
            lblAutoCorrect.Text = "Auto Correct ON"
        Else
            lblAutoCorrect.Text = "Auto Correct OFF"
        End If
    End Sub
    ''' <summary>
    ''' Acts only when one of the two rate types is selected. Each click flips SMC3On, shows btnSMC3
    ''' while it is on, and rewrites Label10's banner when it turns on. Turning it off hides the
    ''' button but leaves Label10's text unchanged.
    ''' </summary>
    Private Sub btnSMC3On_Click(sender As Object, e As EventArgs) Handles btnSMC3On.Click
        If radRates_LTL.Checked = True Or radRates_nonLTL.Checked = True Then

            If SMC3On = False Then
                SMC3On = True
            Else
                SMC3On = False
            End If

            If SMC3On = True Then
                btnSMC3.Visible = True

            Else
                btnSMC3.Visible = False
            End If

            If SMC3On = True Then
                Label10.Text = "*PCMiler and Distance Matrix Integration                     Latest Update: August 8, 2024"
            End If

        End If
    End Sub

    ''' <summary>
    ''' The hover handlers use lblDataFile as a hint line: entering a file button writes its action
    ''' and leaving clears it, and all three buttons share this one label.
    ''' </summary>
    Private Sub btnBrowse_Hover(sender As Object, e As EventArgs) Handles btnBrowseForInputFile.MouseHover
        lblDataFile.Text = "Open File As ... "

    End Sub
    Private Sub btnBrowse_RemoveHover(sender As Object, e As EventArgs) Handles btnBrowseForInputFile.MouseLeave
        lblDataFile.Text = ""
    End Sub
    Private Sub btnView_Hover(sender As Object, e As EventArgs) Handles btnViewCSVFile.MouseHover
        lblDataFile.Text = "View File ... "

    End Sub
    Private Sub btnView_RemoveHover(sender As Object, e As EventArgs) Handles btnViewCSVFile.MouseLeave
        lblDataFile.Text = ""
    End Sub
    Private Sub btnOutput_Hover(sender As Object, e As EventArgs) Handles btnBrowseForOutputFile.MouseHover
        lblDataFile.Text = "Save File As ... "

    End Sub
    Private Sub btnOutput_RemoveHover(sender As Object, e As EventArgs) Handles btnBrowseForOutputFile.MouseLeave
        lblDataFile.Text = ""
    End Sub

    ''' <summary>
    ''' Moves the form to the save step: the output name box and its browse button are shown, the
    ''' button in red, and the step labels highlight step 2 while steps 1 and 3 are dimmed.
    ''' GroupBox1 and the view option are hidden, and nothing is restored when this option is
    ''' cleared.
    ''' </summary>
    Private Sub radRenameFile_CheckedChanged(sender As Object, e As EventArgs) Handles radRenameFile.CheckedChanged
        If radRenameFile.Checked = True Then
            GroupBox1.Visible = False
            btnBrowseForOutputFile.Visible = True
            btnBrowseForOutputFile.ForeColor = Color.Red
            lblSave.Visible = True
            radViewXMLFile.Visible = False
            Label3.Visible = True
            Label3.Text = "Save As ..."
            txtOutputXMLFile.Visible = True
            lblStep1.ForeColor = Color.LightCoral
            lblStep2.ForeColor = Color.Red
            lblStep3.ForeColor = Color.LightCoral

        End If
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Despite its name, this responds to radViewXMLFile. Checking it shows the view button and
    ''' clicks it in code, so the file view opens at once without a second click.
    ''' </summary>
    Private Sub radViewCSVFile_CheckedChanged(sender As Object, e As EventArgs) Handles radViewXMLFile.CheckedChanged
        If radViewXMLFile.Checked = True Then
            lblViewCSVFile.Visible = True
            btnViewCSVFile.Visible = True
            btnViewCSVFile.PerformClick()
        End If


    End Sub

    ''' <summary>
    ''' Runs on a mouse click, not on a text change. If the box still shows the "dd/mm/yyyy" prompt,
    ''' the prompt is cleared so the user can type; any other text is kept.
    ''' </summary>
    Private Sub txtBeginDate_TextChanged(sender As Object, e As EventArgs) Handles txtBeginDate.MouseClick
        If txtBeginDate.Text = "dd/mm/yyyy" Then
            txtBeginDate.Text = ""
            txtBeginDate.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same prompt handling as the begin-date box.
    ''' </summary>
    Private Sub txtEndDate_TextChanged(sender As Object, e As EventArgs) Handles txtEndDate.MouseClick
        If txtEndDate.Text = "dd/mm/yyyy" Then
            txtEndDate.Text = ""
            txtEndDate.Focus()
        End If

    End Sub


    ''' <summary>
    ''' Picks the record layout for the current type and version. It sets maxCommaCount and
    ''' maxCounter to the layout's separator count, sets SiteCategory and builds the reference
    ''' header. The branches are tested in order and the first match wins, so a radType match is
    ''' taken before the radio-button tests further down. hdrInput is ByRef, so when this layout is
    ''' used the caller's header line is overwritten.
    ''' </summary>
    Private Sub initCounters(ByRef hdrInput As String)
        Dim hdrRef As String
        Dim hdrRefLLCustomer As String
        Dim hdrRefLLStops As String
        Dim hdrRefRates As String
        Dim hdrRefLLSuppliers As String
        Dim hdrRefLLPorts As String
        Dim hdrRefLLWhses As String
        Dim hdrRefLLDCs As String
        Dim hdrRefLLCrossDocks As String
        Dim hdrRefLLVehicles As String

        ' Each count equals the number of commas in its reference header. Here the header has 33
        ' names from Sitename to EOL, so 32 commas, and the v8.0/v9.0 customer header below has 44
        ' names and 43 commas.
        If radType = "CustomersLL" And rad31.Checked = True Then
            maxCommaCount = 32
            maxCounter = maxCommaCount
            SiteCategory = "v50s32c"
            hdrRefLLCustomer = "Sitename, City, State, ZipCode, Region, Latitude, Longitude, Quantity A, Quantity B, Quantity C, Quantity D, Quantity E, Count A, Count B, Count C, Count D, Count E, Size A, Size B, Size C, Size D, Size E, Mode/SKU A, Mode/SKU B, Mode/SKU C, Mode/SKU D, Mode/SKU E, Locked, PrdtGrp, Blank, Blank, Blank, EOL"
            hdrRef = hdrRefLLCustomer

        ElseIf radType = "CustomersLL" And (rad90.Checked = True Or rad80.Checked = True) Then
            maxCommaCount = 43
            maxCounter = maxCommaCount
            SiteCategory = "v70s32c"
            hdrRefLLCustomer = "Sitename, City, State, ZipCode, Country, Region, Latitude, Longitude, Quantity A, Quantity B, Quantity C, Quantity D, Quantity E, Count A, Count B, Count C, Count D, Count E, Size A, Size B, Size C, Size D, Size E, Mode A, Mode B, Mode C, Mode D, Mode E, Locked, PrdtGrp, Blank, Blank, Blank, Supplier A, Supplier B, Supplier C, Supplier D, Supplier E, blank, blank, blank, blank, blank, EOL"
            hdrRef = hdrRefLLCustomer

        ElseIf radType = "Geocodes" Or radType = "Customers" Then
            ' Geocodes, Customers, Item Master and Facility Master each use an 11-name header with
            ' 10 commas.
            maxCommaCount = 10
            maxCounter = maxCommaCount
            SiteCategory = "v60s99999"
            hdrRef = "Sitename, City, State/Ctry, ZipCode, Region, Latitude, Population, Longitude, DataSource, CtryCode, EOL"

        ElseIf radType = "Item Master" Then
            maxCommaCount = 10
            maxCounter = maxCommaCount
            SiteCategory = "v60s99999"
            hdrRef = "Sitename, Item, Description, Price, Region, Product A, Product B, Product C, Product D, Product E, EOL"

        ElseIf radType = "Facility Master" Then
            maxCommaCount = 10
            maxCounter = maxCommaCount
            SiteCategory = "v80s99999"
            hdrRef = "Sitename, City, State, Zip, Address, Latitude, Longitude, Capacity, Price, Date, EOL"

        ElseIf radType = "Stops_LL" And (rad90.Checked = True Or rad80.Checked = True) Then
            maxCommaCount = 43
            maxCounter = maxCommaCount
            SiteCategory = "v70s32s"
            hdrRefLLStops = "Sitename, City, State, ZipCode, Country, Region, Latitude, Longitude, Quantity A, Quantity B, Quantity C, Quantity D, Quantity E, Count A, Count B, Count C, Count D, Count E, Size A,Size B, Size C, Size D, Size E, Order//PO, Stop Type, Veh Type, Comm Type, Early Date, Locked, PrdtGrp, Open Tm, Close Tm, Late Date, Rte-Stp A, Rte-Stp B, Rte-Stp C, Rte-Stp D, Rte-Stp E, Blank, TransLnk, blank, Comments, blank, EOL"
            hdrRef = hdrRefLLStops

        ElseIf radType = "PCMiler" Then
            ' PCMiler is matched by radType alone, so it applies under any version.
            maxCommaCount = 33
            maxCounter = maxCommaCount
            SiteCategory = "v50s00"
            hdrRefLLStops = "FROM, TO City, State, ZipCode, Region, Distance, Time, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, EOL"
            hdrRef = hdrRefLLStops


        ElseIf radRates_LTL.Checked = True And (rad80.Checked = True Or rad90.Checked = True) Then
            maxCommaCount = 43
            maxCounter = maxCommaCount
            SiteCategory = "v80s01"
            hdrRefRates = "From, To City, to State, To ZipCode, Country, Discount, Distance, Mode, WtGrp 1, Rate/Mi 1, WtGrp 2, Rate/Mi 2, NMFC/Class, WtGrp 3, Rate/Mi 3, WtGrp 4, Rate/Mi 4, FuelCharge, WtGrp 5, Rate/Mi 5, WtGrp 6, Rate/Mi 6, Min Cost, WtGrp 7, Rate/Mi 7, WtGrp 8, Rate/Mi 8, blank, WtGrp 9, Rate 9, WtGrp 10, Rate 10, blank, Flag 6,  Flag 7,  Flag 8,  Flag 9,  Flag 10, blank, blank, blank, blank, blank, EOL"
            hdrRef = hdrRefRates

        ElseIf radRates_nonLTL.Checked = True And (rad90.Checked = True Or rad80.Checked = True) Then
            maxCommaCount = 43
            maxCounter = maxCommaCount
            SiteCategory = "v80s01"
            hdrRefRates = "From, To City, to State, To ZipCode, Country, To Region, Distance, Mode/Dist, ShipUnit A, Days A, Trans/Mi A, TransFx A, FlatFee A, ShipUnit B, Days B, Trans/Mi B, TransFx B, FlatFee B, ShipUnit C, Days C, Trans/Mi C, TransFx C, FlatFee C, ShipUnit D, Days D, Trans/Mi D, TransFx D, FlatFee D, ShipUnit E, Days E, Trans/Mi E, TransFx E, FlatFee E, Min A, Min B, Min C, Min D, Min E, blank, blank, blank, blank, blank, EOL"
            hdrRef = hdrRefRates


        ElseIf radSuppliersLL.Checked = True And (rad90.Checked = True Or rad80.Checked = True) Then
            maxCommaCount = 43
            maxCounter = maxCommaCount
            SiteCategory = "v70s02"
            hdrRefLLSuppliers = "Sitename, City, State, ZipCode, Country, Region, Latitude, Longitude, MaxThru A, Trans/Mi A, Price A, TransFx A, SourcePct, MaxThru B, Trans/Mi B, Price B, TransFx B, CO2psf, MaxThru C, Trans/Mi C, Price C, TransFx C, Mode, MaxThru D, Trans/Mi D, Price D, TransFx D, Ship Unit, Max Thru E, Trans/Mi E, Price E, TransFx E, Prdt Grp, Supplier A, Supplier B, Supplier C, Supplier D, Supplier E, Tariff A, Tariff B, Tariff C, Tariff D, Tariff E, EOL"
            hdrRef = hdrRefLLSuppliers

        ElseIf radPortsLL.Checked = True And (rad90.Checked = True Or rad80.Checked = True) Then
            maxCommaCount = 43
            maxCounter = maxCommaCount
            SiteCategory = "v70s04"
            hdrRefLLPorts = "Sitename, City, State, ZipCode, Country, Region, Latitude, Longitude, Ship Unit A, Trans/Mi A, Fees A, TransFx A, DwellTm, Ship Unit B, Trans/Mi B, Fees B, TransFx B, CO2psf, Ship Unit C, Trans/Mi C, Fees C, TransFx C, Mode, Ship Unit D, Trans/Mi D, Fees D, TransFx D, Blank, Ship Unit E, Trans/Mi E, Fees E, TransFx E, Prdt Grp, TransLnkA, TransLnkB, TransLnkC, TransLnkD, TransLnkE, blank, blank, blank, blank, blank, EOL"
            hdrRef = hdrRefLLPorts

        ElseIf radWhsesLL.Checked = True And (rad90.Checked = True Or rad80.Checked = True) Then
            maxCommaCount = 43
            maxCounter = maxCommaCount
            SiteCategory = "v70s14"
            hdrRefLLWhses = "Sitename, City, State, ZipCode, Country, Region, Latitude, Longitude, Capacity A, Trans/Mi A, Fees A, TransFx A, Ship Unit, Capacity B, Trans/Mi B, Fees B, TransFx B, Prdt Grp, Capacity C, Trans/Mi C, Fees C, TransFx C, Mode, Capacity D, Trans/Mi D, Fees D, TransFx D, Whse, Capacity E, Trans/Mi E, Fees E, TransFx E, Total Cap, TransLnkA, TransLnkB, TransLnkC, TransLnkD, TransLnkE, blank, blank, blank, blank, blank, EOL"
            hdrRef = hdrRefLLWhses

        ElseIf radDCsLL.Checked = True And (rad90.Checked = True Or rad80.Checked = True) Then
            maxCommaCount = 43
            maxCounter = maxCommaCount
            SiteCategory = "v70s16"
            hdrRefLLDCs = "Sitename, City, State, ZipCode, Country, Region, Latitude, Longitude, Capacity A, Trans/Mi A, Cost/Sf A, TransFx A, Fx Cost, Capacity B, Trans/Mi B, Cost/Sf B, TransFx B, VehType, Capacity C, Trans/Mi C, Cost/Sf C, TransFx C, Prdt Grp, Capacity D, Trans/Mi D, Cost/Sf D, TransFx D, Blank, Capacity E, Trans/Mi E, Cost/Sf E, TransFx E, Total Cap, SrvRad A, SrvRad B, SrvRad C, SrvRad D, SrvRad E, Labor A, Labor B, Labor C, Labor D, Labor E , EOL"
            hdrRef = hdrRefLLDCs

        ElseIf radCrossDocksLL.Checked = True And (rad90.Checked = True Or rad80.Checked = True) Then
            maxCommaCount = 43
            maxCounter = maxCommaCount
            ' The cross-dock layout uses the same SiteCategory value as the ports layout.
            SiteCategory = "v70s04"
            hdrRefLLCrossDocks = "Sitename, City, State, ZipCode, Country, Region, Latitude, Longitude, Capacity A, Trans/Mi A, Fees A, TransFx A, Fx Cost, Capacity B, Trans/Mi B, Fees B, TransFx B, Prdt Grp, Capacity C, Trans/Mi C, Fees C, TransFx C, Mode, Capacity D, Trans/Mi D, Fees D, TransFx D, VehType, Capacity E, Trans/Mi E, Fees E, TransFx E, Total Cap, blank, blank, blank, blank, blank, blank, blank, blank, blank, blank, EOL"
            hdrRef = hdrRefLLCrossDocks

        ElseIf radVehicles.Checked = True And (rad90.Checked = True Or rad80.Checked = True) Then
            maxCommaCount = 43
            maxCounter = maxCommaCount
            SiteCategory = "v70s24"
            hdrRefLLVehicles = "Veh Type, Splits, Early Rtn, Late Rtn, Cost/Hr, Speed, Freq/Wk, CapWt A, CapSize A, FxStop A, VrStop A, Max Work Hr, CapWt B, CapSize B, FxStop B, VrStop B, Max Drv Hr, CapWt C, CapSize C, FxStop C, VrStop C, Sngl/Team, CapWt D, CapSize D, FxStop D, VrStop D, MaxStops, CapWt E, CapSize E, FxStop E, VrStop E, Prdt Grp, CapCount A, CapCount B, CapCount C, CapCount D, CapCount E, blank, blank, blank, blank, blank, blank, EOL"
            hdrRef = hdrRefLLVehicles

        Else
            ' When no layout matches, the count falls back to 32 and the caller's own header is
            ' kept as the reference.
            maxCommaCount = 32
            maxCounter = maxCommaCount
            hdrRef = hdrInput

        End If

        ' In this single-line If the Else part is a second If, so the header is replaced when edit
        ' mode is on, or otherwise when radPCMiler is checked.
        If cbxEditFormat.Checked = True Then hdrInput = hdrRef Else If radPCMiler.Checked = True Then hdrInput = hdrRef
    End Sub

    ''' <summary>
    ''' Despite its name, this runs when the edit-format checkbox changes. Turning edit mode on
    ''' checks the files, reads the input CSV, resets the format list and lists every input header
    ''' column beside the reference field it matches. Turning it off restores the full-size format
    ''' list with every field marked "Y".
    ''' </summary>
    Private Sub lbFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxEditFormat.CheckedChanged

        Dim formatWindowHeight As Integer = lbFormat.Height

        ' get the input, output and XSLT files names used for testing the transformation ....
        mstrInputCSVFile = txtInputCSVFile.Text.Trim()
        ' The output CSV path is a fixed temporary file, not a value taken from the form.
        mstrOutputCSVFile = "C:/LSTemp/TempCSVFile.csv"
        mstrInputXSLTFile = txtInputXSLTFile.Text.Trim()
        mstrOutputXMLFile = txtOutputXMLFile.Text.Trim()

        errListBox.Visible = False
        grpFiles.Visible = False

        If cbxEditFormat.Checked = True Then
            ' Each check returns 1 on a problem, which stops the handler before any list changes;
            ' the checkbox stays ticked.
            If checkXSLTFile() = 1 Then Exit Sub
            If checkFileErrors() = 1 Then Exit Sub
            lbData.Visible = True
            lbData.Height = 180
            lbFormat.Height = 169
            Label16.Visible = True
            Label12.Text = "Field Name                                           Prdt/Grp      Chars          #"

            Try

                Cursor.Current = Cursors.WaitCursor

                Dim objInputCSVFile As StreamReader

                Dim strInputCSValues As String
                Dim strInputFields As String

                Dim intCharIndex As Integer
                Dim intFieldIndex As Integer

                Dim strField As String
                Dim strInputHeader As String

                Dim counter As Integer

                objInputCSVFile = New StreamReader(mstrInputCSVFile)
                Using objInputCSVFile
                    strInputFields = objInputCSVFile.ReadLine 'Read the first line from the CSV file
                    strInputCSValues = objInputCSVFile.ReadToEnd 'Read the rest of the data lines from the CSV file
                End Using
                ' A copy of the file's own header is kept because initCounters may overwrite
                ' strInputFields with the reference header for the chosen layout.
                strInputHeader = strInputFields

                ' We do need to pass the format (labels) line by reference back to the calling 
                ' procedure .. we need to know how many elements are there to read the data .... 
                Call initCounters(strInputFields)

                ' We separate the items by comma .... and add one to our Data index (fieldIndex)
                strField = ""
                ' We clear the list boxes ...
                lbFormat.Items.Clear()
                lbData.Items.Clear()

                Dim bolMatchFoundInList As Boolean
                ' Each format entry from 1 to maxCounter gets the map value " ", and its last
                ' character is replaced with that space, so no Y/N mark shows while editing. Empty
                ' entries are added to lbFormat unchanged.
                For counter = 1 To maxCounter Step 1
                    listboxDataMap(counter) = " "
                    If String.IsNullOrEmpty(listboxDataItems(counter)) = False Then
                        listboxDataItems(counter) = listboxDataItems(counter).Remove(listboxDataItems(counter).Length - 1, 1)
                        listboxDataItems(counter) = listboxDataItems(counter) & listboxDataMap(counter)
                    End If
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next counter


                ' Then save the format fields in an array for later use...
                intFieldIndex = 0
                ' Splits the reference header on commas into ImportDataFields starting at index 1,
                ' dropping spaces at the start of each field. A field is stored only when a comma
                ' follows it, so the last name is never stored; for "Sitename, City, EOL" only
                ' "Sitename" and "City" are kept.
                maxInputFieldCount = 0
                If String.IsNullOrEmpty(strInputFields) = False Then
                    For intCharIndex = 0 To strInputFields.Length - 1
                        If strInputFields(intCharIndex) <> "," Then
                            If (strField = "") And strInputFields(intCharIndex) = " " Then
                                ' 'Take out the starting space after a comma separation ..
                            Else
                                strField = strField & strInputFields(intCharIndex)
                            End If
                        Else

                            intFieldIndex = intFieldIndex + 1
                            maxInputFieldCount += 1
                            ImportDataFields(intFieldIndex) = strField
                            strField = ""
                        End If
                    Next intCharIndex
                End If

                ' THEN loop through the first line of the input file for comparison ...
                strField = ""
                ' Walks the file's own header the same way but keeps leading spaces. For each
                ' column it looks for the first reference field among 1 to maxCounter that
                ' contains the column name or is contained in it. " City" contains "City", so it
                ' matches despite its space, and an empty column between two commas matches the
                ' first reference field, because every string contains the empty string.
                intFieldIndex = 0
                maxInputFieldCount = 0
                bolMatchFoundInList = False
                If String.IsNullOrEmpty(strInputHeader) = False Then
                    For intCharIndex = 0 To strInputHeader.Length - 1
                        If strInputHeader(intCharIndex) <> "," Then
                            strField = strField & strInputHeader(intCharIndex)
                        Else
                            intFieldIndex = intFieldIndex + 1
                            bolMatchFoundInList = False
                            maxInputFieldCount += 1
                            For counter = 1 To maxCounter Step 1

                                If ImportDataFields(counter).Contains(strField) = True Or strField.Contains(ImportDataFields(counter)) = True Then
                                    If strField.Length > 20 Then

                                        ' Column names are cut or padded to 20 characters so the
                                        ' reference names line up in lbData.
                                        lbData.Items.Add(strField.Remove(20) + "    " + ImportDataFields(counter))
                                    Else
                                        lbData.Items.Add(strField.PadRight(20) + "    " + ImportDataFields(counter))
                                    End If
                                    bolMatchFoundInList = True
                                    Exit For
                                End If
                            Next
                            ' Unmatched columns still get a line, which keeps lbData positions in
                            ' step with the input column numbers that btnAdd_Click relies on.
                            If bolMatchFoundInList = False Then
                                intFieldIndex = intFieldIndex + 1
                                If strField.Length > 20 Then
                                    lbData.Items.Add(strField.Remove(20) + "   no match")
                                Else
                                    lbData.Items.Add(strField.PadRight(20) + "   no match")

                                End If
                            End If
                            strField = ""
                        End If

                    Next intCharIndex
                End If

            Catch ex As Exception
                ' Any failure inside the Try ends here; its cause is shown and the data list is
                ' cleared.
                lbData.Items.Clear()
                MessageBox.Show("Error: " & ex.Message)
            End Try

        Else
            ' Leaving edit mode restores the full-size format list and marks entries 0 to
            ' maxCounter as "Y", replacing any column numbers stored by Add, before the view is
            ' redrawn.
            lbData.Items.Clear()
            lbData.Visible = False
            lbData.Height = 70
            lbFormat.Height = 367
            Label16.Visible = False
            Label12.Text = "Field Name                                           Prdt/Grp      Chars      Y/N"
            For counter = 0 To maxCounter Step 1
                listboxDataMap(counter) = "Y"
            Next

            Call ViewXSLFile()

        End If
    End Sub

End Class
