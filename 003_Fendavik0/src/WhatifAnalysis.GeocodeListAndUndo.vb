' Fills a geocode list box with location rows and restores saved site values on undo. GeocodeList
' reads the ZipLoc table first and falls back to an XML customer file found under one of three
' data folders. In both cases it advances the shared intNext cursor and wraps it into the range of
' the source it used. btnUndo_Click copies the saved strQuantity, strSize and strCount arrays back
' into rows with category 32 or 33, and sums their quantities into origA to origE. It also writes
' txtQuantity, txtSize and txtCount into category 27 rows, then saves the table and clears the
' adjustment state.
Imports System.Data.SqlServerCe
Imports System.Data.OleDb
Imports System.Threading.Thread
Imports System.IO

Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds the list box contents from whichever source has data, so the ZipLoc table takes
    ''' precedence over the file whenever it holds at least one row.
    ''' </summary>
    Private Sub GeocodeList()
        Dim j As Integer
        '''''''''''''''' get data from originating Zip/Location table rather than use Excel file
        Dim ZipLocTA As New Database1DataSetTableAdapters.ZipLocTableAdapter
        Dim ZipLocDT As New Database1DataSet.ZipLocDataTable()
        ' Fill loads the whole table, and its row count decides the branch taken below.
        ZipLocTA.Fill(ZipLocDT)
        ''''''''''''''''''''''''''''''''
        lbxGeocodeData.Items.Clear()
        WBGeocoding.Visible = False
        ''''''''''''''''''''''''''''''''''''
        'Load customers spreadsheet
        If My.Computer.FileSystem.FileExists(FilePath_32bit & "Data\" & strFileName) Then
            strFileName = FilePath_32bit & "Data\" & strFileName
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & "Data\" & strFileName) Then
            strFileName = FilePath_64bit & "Data\" & strFileName
        ElseIf My.Computer.FileSystem.FileExists(FilePath_Folder & "Data\" & strFileName) Then
            strFileName = FilePath_Folder & "Data\" & strFileName
        End If
        ''''''''''''''''''''''''''''''''
        intNext += 1 'next customer # in lstDatagrid
        If ZipLocDT.Count > 0 Then 'get data from originating Zip/Location table rather than use Excel file
            If intNext > ZipLocDT.Count Or intNext < 1 Then intNext = 1

            j = 0
            For Each ZipLocDR As Database1DataSet.ZipLocRow In ZipLocDT.Rows
                j += 1
                ' PadRight widths of 30, 20 and 10 keep the three columns aligned only when the
                ' list uses a fixed-width font.
                lbxGeocodeData.Items.Add((ZipLocDR.CityLoc.PadRight(30) + "   " + ZipLocDR.StateLoc.PadRight(20) + "    " + ZipLocDR.ZipCodeLoc.PadRight(10)))
            Next

        ElseIf My.Computer.FileSystem.FileExists(strFileName) Then
            '''''''''''''''''
            Dim CustomerDT As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable()
            ' ReadXml loads the file as dataset XML into the typed Sheet1 table.
            CustomerDT.ReadXml(strFileName)
            If CustomerDT.Count > 0 Then
                Dim intCount As Integer = CustomerDT.Count
                ' With this format 1234 shows as "1,234".
                Dim strCount As String = intCount.ToString("###,###")
                Label19.Visible = True
                Label20.Visible = True
                Label19.Text = strCount
                Label20.Text = "records"
            Else
                ' Label19 and Label20 are not made visible in this branch, so these texts show
                ' only if the labels are already visible.
                Label19.Text = "No records"
                Label20.Text = "found"
            End If
            If intNext > CustomerDT.Count Or intNext < 1 Then intNext = 1

            j = 0
            For Each drC As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In CustomerDT
                j += 1
                '''''''truncate string
                Dim City As String
                Dim State As String
                Dim ZipCode As String
                Dim Region As String
                Dim B As String
                Dim D As String
                Dim E As String
                ' Each field is cut to the width used for its column below; for example, a
                ' 25-character trimmed city keeps its first 20 characters.
                If drC.City.Trim.Length > 20 Then
                    City = drC.City.Trim.Remove(20)
                Else : City = drC.City
                End If

                If drC.State.Trim.Length > 10 Then
                    State = drC.State.Trim.Remove(10)
                Else : State = drC.State.Trim
                End If

                If drC.ZipCode.Trim.Length > 10 Then
                    ZipCode = drC.ZipCode.Trim.Remove(10)
                Else : ZipCode = drC.ZipCode.Trim
                End If

                If drC._Region.Trim.Length > 20 Then
                    Region = drC._Region.Trim.Remove(20)
                Else : Region = drC._Region
                End If

                If drC.B.Trim.Length > 10 Then
                    B = drC.B.Trim.Remove(10)
                Else : B = drC.B.Trim
                End If
                If drC.D.Trim.Length > 13 Then
                    D = drC.D.Trim.Remove(13)
                Else : D = drC.D.Trim
                End If
                If drC.E.Trim.Length > 10 Then
                    E = drC.E.Trim.Remove(10)
                Else : E = drC.E.Trim
                End If
                ' PadRight never shortens text, so the truncation above is what holds every item
                ' to the same seven fixed-width columns separated by two spaces.
                lbxGeocodeData.Items.Add((City.Trim.PadRight(20) + "  " + State.Trim.PadRight(10) + "  " + ZipCode.Trim.PadRight(10) + "  " + Region.Trim.PadRight(20) _
                                          + "  " + B.Trim.PadRight(10) + "  " + D.Trim.PadRight(13) + "  " + E.Trim.PadRight(10)))

            Next
            '''''''''''''''''
        Else : MessageBox.Show("Zip Database not found.")
        End If

        ' ZipLocTA is always set at this point, so this always disposes the adapter and clears
        ' both locals.
        If IsNothing(ZipLocTA) = False Then 'close temporary table
            ZipLocTA.Dispose()
            ZipLocTA.Connection.Close()
            ZipLocTA = Nothing
            ZipLocDT = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Restores values for every site row from arrays filled elsewhere and recomputes the base
    ''' totals from the restored quantities.
    ''' </summary>
    Private Sub btnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndo.Click
        Dim SiteLocationTA As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDT As New Database1DataSet.SiteLocationDataTable()
        SiteLocationTA.Fill(SiteLocationDT)

        Label18.Text = "Base"
        Label16.Text = "New"

        ' The totals restart at zero so they reflect only the rows restored in this pass.
        origA = 0
        origB = 0
        origC = 0
        origD = 0
        origE = 0
        Dim j As Integer
        ' count is a 1-based slot into the saved arrays and advances only on category 32 or 33
        ' rows, so the nth such row in table order receives slot n.
        Dim count As Int32 = 0
        For Each drL As Database1DataSet.SiteLocationRow In SiteLocationDT.Rows
            j = ReadSiteCategory(drL.SiteCategories, "SiteCategories")
            ''''''''''''''''''''''''''''''''''''
            If j = 32 Or j = 33 Then 'hub site or dc - not highway terminal/port
                count += 1
                drL.Quantity1 = strQuantity(count, 1)
                drL.Quantity2 = strQuantity(count, 2)
                drL.Quantity3 = strQuantity(count, 3)
                drL.Quantity4 = strQuantity(count, 4)
                drL.Quantity5 = strQuantity(count, 5)
                drL.Prdt1 = strSize(count, 1)
                drL.Prdt2 = strSize(count, 2)
                drL.Prdt3 = strSize(count, 3)
                drL.Prdt4 = strSize(count, 4)
                drL.Prdt5 = strSize(count, 5)
                drL.Trans1 = strCount(count, 1)
                drL.Trans2 = strCount(count, 2)
                drL.Trans3 = strCount(count, 3)
                drL.Trans4 = strCount(count, 4)
                drL.Trans5 = strCount(count, 5)

                ' Non-numeric values are skipped; for example, values "1200" and "abc" in two rows
                ' add only 1200 to origA.
                If IsNumeric(drL.Quantity1) Then origA = origA + CDbl(drL.Quantity1)
                If IsNumeric(drL.Quantity2) Then origB = origB + CDbl(drL.Quantity2)
                If IsNumeric(drL.Quantity3) Then origC = origC + CDbl(drL.Quantity3)
                If IsNumeric(drL.Quantity4) Then origD = origD + CDbl(drL.Quantity4)
                If IsNumeric(drL.Quantity5) Then origE = origE + CDbl(drL.Quantity5)
            End If
            ''''''''''''''''''''''''''''''''''''
            If j = 27 Then 'highway terminal
                ' Any exception from these assignments is swallowed, which can leave the row
                ' partly changed, and the loop then continues.
                Try
                    '''''''''''''''''''''''''''''''
                    If String.IsNullOrEmpty(txtQuantity) = False Then drL.City = txtQuantity
                    If String.IsNullOrEmpty(txtSize) = False Then drL.Latitude = txtSize
                    If String.IsNullOrEmpty(txtCount) = False Then drL.Longitude = txtCount
                    '''''''''''''''''''''''''''''''
                Catch ex As Exception
                End Try
            End If
        Next

        ' A single Update writes back every row changed in both branches.
        SiteLocationTA.Update(SiteLocationDT)

        btnUndo.Enabled = False

        ' CLng rounds each total to a whole number before formatting it.
        lblorigA.Text = formatValue(CStr(CLng(origA)), 11)
        lblOrigB.Text = formatValue(CStr(CLng(origB)), 11)
        lblOrigC.Text = formatValue(CStr(CLng(origC)), 11)
        lblOrigD.Text = formatValue(CStr(CLng(origD)), 11)
        lblOrigE.Text = formatValue(CStr(CLng(origE)), 11)

        ' origTotal is read here before it is reset further down, so the green highlight depends
        ' on its value from before this click.
        If origTotal > 0 Then
            rtb1.BackColor = Color.Green
            rtb3.BackColor = Color.Green
            rtb5.BackColor = Color.Green
            rtb7.BackColor = Color.Green
            rtb9.BackColor = Color.Green
            RichTextBox2.Height = 100
            RichTextBox3.Height = 100
            RichTextBox4.Height = 100
            RichTextBox5.Height = 100
            RichTextBox10.Height = 100
        End If

        lblnewA.Text = "0"
        lblnewB.Text = "0"
        lblNewC.Text = "0"
        lblNewD.Text = "0"
        lblNewE.Text = "0"

        ' Clearing the flags and origTotal after the display update leaves the control in its
        ' unadjusted state for the next analysis.
        adjA = False
        adjB = False
        adjC = False
        adjD = False
        adjE = False
        origTotal = 0
        MessageBox.Show("Updated " & count.ToString & " records.")
        ' The message reports the same count as the dialog, which is the number of category 32 or
        ' 33 rows restored.
        lblWhatifAnalysis.Text = "Adjusted " & count.ToString & " records.  Press CLOSE then press SHOW to view changes   >  >  >  >  >  >  >  >  >  >  >  >"
    End Sub

End Class
