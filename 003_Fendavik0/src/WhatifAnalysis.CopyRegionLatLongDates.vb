' Bulk-edits rows of the SiteLocation table and merges quantity fields between two site rows. The
' region and lat/long button handlers each load the table through new table adapters. Each one
' then picks rows in one of two ways. When both intStart and intFinish are nonzero, it takes the
' IDs between them; otherwise a Yes/No/Cancel prompt chooses a category set. The handler
' overwrites one column with a text box value, writes the table back and reports how many rows it
' assigned. The dates handler first normalizes both date text boxes through LateDate and
' EarlyDate, then hands the range or a mode string to CopyDates_Times. MoveORCopy accumulates one
' row's quantity, product and transport strings into another's through ByRef parameters.
Imports System.Data.SqlServerCe
Imports Fendavik._0.Database1DataSetTableAdapters
Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    ' Private Property objSiteList As SiteList   (duplicate: the field is WhatifAnalysis.vb Dim WithEvents objSiteList)
#Region "Selection Options"
    ''' <summary>
    ''' Merges the source values (suffix 1) into the target values (suffix 2); the targets are
    ''' ByRef, so the caller sees the result. An empty or "0" target quantity makes the target take
    ''' over quantity, product, transport and site name from the source. Otherwise the three numeric
    ''' strings are added as Decimal. AddSiteName and NewSiteName are not written in either branch.
    ''' </summary>
    Private Sub MoveORCopy(ByRef CurrentSiteRowQuantity2 As String, ByRef CurrentSiteRowPrdt2 As String, ByRef CurrentSiteRowTrans2 As String, ByRef CurrentSiteRowAddSiteName2 As String, ByRef CurrentSiteRowSiteName2 As String, ByRef CurrentSiteRowNewSiteName2 As String, ByVal CurrentSiteRowQuantity1 As String, ByVal CurrentSiteRowPrdt1 As String, ByVal CurrentSiteRowTrans1 As String, ByVal CurrentSiteRowAddSiteName1 As String, ByVal CurrentSiteRowSiteName1 As String, ByVal CurrentSiteRowNewSiteName1 As String)
        If CurrentSiteRowQuantity2 = "" Or CurrentSiteRowQuantity2 = "0" Then
            CurrentSiteRowQuantity2 = CurrentSiteRowQuantity1
            CurrentSiteRowPrdt2 = CurrentSiteRowPrdt1
            CurrentSiteRowTrans2 = CurrentSiteRowTrans1
            CurrentSiteRowSiteName2 = CurrentSiteRowSiteName1
        Else
            ' Blank values become "0" so that IsNumeric passes and a missing figure adds as zero;
            ' the source parameters are ByVal, so only their local copies change.
            If String.IsNullOrEmpty(CurrentSiteRowQuantity1) Then CurrentSiteRowQuantity1 = "0"
            If String.IsNullOrEmpty(CurrentSiteRowQuantity2) Then CurrentSiteRowQuantity2 = "0"
            If String.IsNullOrEmpty(CurrentSiteRowTrans1) Then CurrentSiteRowTrans1 = "0"
            If String.IsNullOrEmpty(CurrentSiteRowTrans2) Then CurrentSiteRowTrans2 = "0"
            If String.IsNullOrEmpty(CurrentSiteRowPrdt1) Then CurrentSiteRowPrdt1 = "0"
            If String.IsNullOrEmpty(CurrentSiteRowPrdt2) Then CurrentSiteRowPrdt2 = "0"
            ' Each pair is summed only when both sides parse, and the Decimal result goes back
            ' into the string through implicit conversion. Example: target "2.5" and source "1"
            ' give "3.5". A non-numeric side leaves the target as it was.
            If IsNumeric(CurrentSiteRowQuantity2) And IsNumeric(CurrentSiteRowQuantity1) Then CurrentSiteRowQuantity2 = CDec(CurrentSiteRowQuantity2) + CDec(CurrentSiteRowQuantity1)

            If IsNumeric(CurrentSiteRowPrdt2) And IsNumeric(CurrentSiteRowPrdt1) Then CurrentSiteRowPrdt2 = CDec(CurrentSiteRowPrdt2) + CDec(CurrentSiteRowPrdt1)
            If IsNumeric(CurrentSiteRowTrans2) And IsNumeric(CurrentSiteRowTrans1) Then CurrentSiteRowTrans2 = CDec(CurrentSiteRowTrans2) + CDec(CurrentSiteRowTrans1)
        End If
    End Sub
#End Region
#Region "Copy Range Info"

    ''' <summary>
    ''' Writes the tbxCopyRegion text into the _Region column of the chosen sites. With a nonzero
    ''' range it edits only rows whose ID lies between intStart and intFinish, in either order, and
    ''' that share the category pair of the first row in range. Otherwise a prompt chooses between
    ''' categories 3 to 17 (odd) plus 33 on Yes, and categories 32 and 33 on No.
    ''' </summary>
    Private Sub btnCopyRegionCode_Click(sender As Object, e As EventArgs) Handles btnCopyRegionCode.Click
        'create fresh instances
        Dim SiteYesNo As Integer

        ' The table is loaded twice: SiteDT serves the ranged path and STADT the modify-all path,
        ' and each is written back through its own adapter.
        Dim STATransAdapter As New SiteLocationTableAdapter
        Dim STADT As New Database1DataSet.SiteLocationDataTable
        Dim SiteTransAdapter As New SiteLocationTableAdapter
        Dim SiteDT As New Database1DataSet.SiteLocationDataTable
        SiteTransAdapter.Fill(SiteDT)
        Dim SiteCategory As Integer
        Dim CountUpdates As Integer = 0
        Dim SiteID As Integer
        Dim CategoryID As Integer
        Dim Flag As Integer
        Dim strBlank As String = ""
        STATransAdapter.Fill(STADT)
        objSiteList = New SiteList
        CategoryID = 0
        ' loop thru results and only captures those with MATCHING CATEGORIES (ie. both 1 OR 2 's)- ignores others
        If Not (intStart = 0 Or intFinish = 0) Then
            ' Both bounds are nonzero here. The two loops differ only in the direction of the
            ' bounds test and the early exit, so a selection made upward or downward covers the
            ' same IDs.
            If intStart <= intFinish Then
                Dim Row_SiteDT As Database1DataSet.SiteLocationRow
                For Each Row_SiteDT In SiteDT.Rows
                    SiteID = Row_SiteDT.ID
                    SiteCategory = ReadSiteCategory(Row_SiteDT.SiteCategories, "SiteCategories")
                    If SiteID >= intStart And SiteID <= intFinish Then
                        'have two consecutive sites to compare
                        If CategoryID = 0 Then
                            ' The first row in range fixes the category pair, and an odd category
                            ' above 1 is lowered by one. The / operator divides in floating point,
                            ' so the left side gives back the category, while CInt rounds half to
                            ' even. Example: 5 gives 5 against CInt(2.5)*2 = 4, so CategoryID
                            ' becomes 4 and the pair is 4 and 5. A category of 4 gives 4 against 4
                            ' and stays. Category 1 stays, giving the pair 1 and 2.
                            CategoryID = SiteCategory

                            If CategoryID > 1 Then
                                If Not ((CategoryID / 2) * 2 = CInt(CategoryID / 2) * 2) Then
                                    CategoryID = CategoryID - 1
                                End If

                            End If
                        End If
                        ' Rows outside the pair are skipped, so a range spanning several
                        ' categories only edits sites matching the pair of its first row.
                        If SiteCategory = CategoryID Or SiteCategory = CategoryID + 1 Then
                            'two sites in same category have occurred 
                            If Not String.IsNullOrEmpty(tbxCopyRegion.Text) And Not String.IsNullOrWhiteSpace(tbxCopyRegion.Text) Then
                                Row_SiteDT._Region = tbxCopyRegion.Text
                                CountUpdates += 1
                            ElseIf Flag = 0 Then
                                ' A blank region is confirmed once. DialogResult.No (7) leaves the
                                ' loop before this row changes, yet the table is still written
                                ' back below. Yes sets Flag, so later rows take the Else branch
                                ' without asking.
                                SiteYesNo = MessageBox.Show("Copy a blank 'Region' ID for all highlighted Sites?", strBlank & "Region Copy Notification", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                                If SiteYesNo = 7 Then Exit For
                                Row_SiteDT._Region = tbxCopyRegion.Text
                                CountUpdates += 1
                                Flag = 1
                                ' Rows in categories 32 and 33 also get NewSiteName "0" when the
                                ' region is blanked; the non-blank branch leaves that column
                                ' alone.
                                If SiteCategory = 32 Or SiteCategory = 33 Then Row_SiteDT.NewSiteName = "0"
                            Else
                                Row_SiteDT._Region = tbxCopyRegion.Text
                                CountUpdates += 1
                                Flag = 1
                                If SiteCategory = 32 Or SiteCategory = 33 Then Row_SiteDT.NewSiteName = "0"
                            End If


                        End If
                    End If
                    ' Once CategoryID is set, the first row past intFinish ends the scan, and rows
                    ' after it are never checked.
                    If SiteID > intFinish And CategoryID <> 0 Then Exit For
                Next
            Else 'if intstart is BIGGER than intfinish
                Dim Row_SiteDT As Database1DataSet.SiteLocationRow
                For Each Row_SiteDT In SiteDT.Rows
                    SiteID = Row_SiteDT.ID
                    SiteCategory = ReadSiteCategory(Row_SiteDT.SiteCategories, "SiteCategories")
                    If SiteID <= intStart And SiteID >= intFinish Then

                        'have two consecutive sites to compare
                        If CategoryID = 0 Then
                            CategoryID = SiteCategory

                            If CategoryID > 1 Then
                                If Not ((CategoryID / 2) * 2 = CInt(CategoryID / 2) * 2) Then
                                    CategoryID = CategoryID - 1
                                End If
                            End If
                        End If

                        If SiteCategory = CategoryID Or SiteCategory = CategoryID + 1 Then
                            'two sites in same category have occurred 
                            If Not String.IsNullOrEmpty(tbxCopyRegion.Text) And Not String.IsNullOrWhiteSpace(tbxCopyRegion.Text) Then
                                Row_SiteDT._Region = tbxCopyRegion.Text
                                CountUpdates += 1
                            ElseIf Flag = 0 Then
                                SiteYesNo = MessageBox.Show("Copy a blank 'Region' ID for all highlighted Sites?", strBlank & "Region Copy Notification", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                                If SiteYesNo = 7 Then Exit For
                                Row_SiteDT._Region = tbxCopyRegion.Text
                                CountUpdates += 1
                                Flag = 1
                                If SiteCategory = 32 Or SiteCategory = 33 Then Row_SiteDT.NewSiteName = "0"
                            Else
                                Row_SiteDT._Region = tbxCopyRegion.Text
                                CountUpdates += 1
                                Flag = 1
                                If SiteCategory = 32 Or SiteCategory = 33 Then Row_SiteDT.NewSiteName = "0"
                            End If
                        End If
                    End If
                    ' With the bounds reversed, intFinish is the lower end, so the scan stops at
                    ' the first row below it once CategoryID is set.
                    If SiteID < intFinish And CategoryID <> 0 Then Exit For
                Next
            End If

            'Update ONLY those that meet the criteria
            SiteTransAdapter.Update(SiteDT)


        Else ' if neither textbox contains a value (MODIFY ALL)
            ' Reached when either bound is zero. DialogResult.Yes is 6 and No is 7; Cancel skips
            ' the loop, and the count message still shows 0.
            SiteYesNo = MessageBox.Show("Yes - Copy Region Code for all 'Selected' Sites?" & vbNewLine & "No - Copy Region Code for All Customer Sites only?" & vbNewLine & "Cancel", strBlank & "Region Copy Notification", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

            If SiteYesNo = 7 Or SiteYesNo = 6 Then
                Flag = 0

                For Each SiteRow As Database1DataSet.SiteLocationRow In STADT.Rows
                    SiteCategory = ReadSiteCategory(SiteRow.SiteCategories, "SiteCategories")
                    ' Yes picks categories 3, 5, 7, 9, 11, 13, 15, 17 and 33; No picks 32 and 33,
                    ' so category 33 is edited under either answer.
                    If (((SiteYesNo = 6) And (SiteCategory = 3 Or SiteCategory = 5 Or SiteCategory = 7 Or SiteCategory = 9 Or SiteCategory = 11 Or SiteCategory = 13 Or SiteCategory = 15 Or SiteCategory = 17 Or SiteCategory = 33)) Or ((SiteYesNo = 7) And (SiteCategory = 32 Or SiteCategory = 33))) Then
                        If Not String.IsNullOrEmpty(tbxCopyRegion.Text) And Not String.IsNullOrWhiteSpace(tbxCopyRegion.Text) Then
                            SiteRow._Region = tbxCopyRegion.Text
                            CountUpdates += 1
                        Else
                            ' In this path a blank region is written without a confirmation
                            ' prompt, unlike the ranged path.
                            If (SiteCategory = 32 Or SiteCategory = 33) Then SiteRow.NewSiteName = "0"
                            SiteRow._Region = tbxCopyRegion.Text
                            CountUpdates += 1

                            Flag = 1
                        End If
                    End If
                Next
                STATransAdapter.Update(STADT)
            End If
        End If
        ' CountUpdates counts rows assigned, including rows whose new value equals the old one.
        MessageBox.Show("Updated " & CountUpdates.ToString & " records.")
        'remove instances created
        If STATransAdapter IsNot Nothing Then
            STATransAdapter.Dispose()
            STATransAdapter.Connection.Close()
            STATransAdapter = Nothing
            STADT = Nothing
        End If

    End Sub
#End Region
#Region "Copy Lat Long"
    ''' <summary>
    ''' Copies txtCopyLat and txtCopyLong into the Latitude and Longitude columns, selecting rows
    ''' the same way as the region copy. Nothing changes unless both boxes hold non-whitespace text.
    ''' Selected rows whose coordinates look empty are filled without asking. The first selected row
    ''' that already has coordinates brings up one prompt, which decides whether such rows are
    ''' overwritten.
    ''' </summary>
    Private Sub btnLatLong_Click(sender As Object, e As EventArgs) Handles btnCopyLatLong.Click
        'create fresh instances
        Dim SiteYesNo As Integer
        Dim STATransAdapter As New SiteLocationTableAdapter
        Dim STADT As New Database1DataSet.SiteLocationDataTable
        Dim SiteTransAdapter As New SiteLocationTableAdapter
        Dim SiteDT As New Database1DataSet.SiteLocationDataTable
        SiteTransAdapter.Fill(SiteDT)
        Dim SiteCategory As Integer
        Dim CountUpdates As Integer = 0
        Dim SiteID As Integer
        Dim CategoryID As Integer
        Dim strBlank As String = ""
        ' Flag holds the overwrite decision: 0 means not yet asked, 1 means overwrite every
        ' selected row, and 2 means fill only rows without coordinates.
        Dim Flag As Integer = 0
        STATransAdapter.Fill(STADT)
        objSiteList = New SiteList
        CategoryID = 0
        ' loop thru results and only captures those with MATCHING CATEGORIES (ie. both 1 OR 2 's)- ignores others
        If Not (intStart = 0 Or intFinish = 0) Then
            Flag = 0
            If intStart <= intFinish Then
                Dim Row_SiteDT As Database1DataSet.SiteLocationRow
                For Each Row_SiteDT In SiteDT.Rows
                    SiteID = Row_SiteDT.ID
                    SiteCategory = ReadSiteCategory(Row_SiteDT.SiteCategories, "SiteCategories")
                    If SiteID >= intStart And SiteID <= intFinish Then
                        'have two consecutive sites to compare
                        If CategoryID = 0 Then
                            CategoryID = SiteCategory
                            If CategoryID > 1 Then
                                If Not ((CategoryID / 2) * 2 = CInt(CategoryID / 2) * 2) Then
                                    CategoryID = CategoryID - 1
                                End If
                            End If
                        End If
                        If SiteCategory = CategoryID Or SiteCategory = CategoryID + 1 Then
                            'two sites in same category have occurred 
                            If (Not String.IsNullOrEmpty(txtCopyLat.Text) And Not String.IsNullOrWhiteSpace(txtCopyLat.Text) And Not String.IsNullOrEmpty(txtCopyLong.Text) And Not String.IsNullOrWhiteSpace(txtCopyLong.Text)) Then
                                ' A row counts as having no coordinates only when both fields
                                ' match one of the listed zero forms. The accepted strings differ:
                                ' "00000" and "000000" for latitude, "000000" and "0000000" for
                                ' longitude. With Flag 2 this test alone decides, and rows failing
                                ' it are skipped silently.
                                If (Flag = 1 Or ((Row_SiteDT.Latitude = "" Or Row_SiteDT.Latitude = "0" Or Row_SiteDT.Latitude = "00000" Or Row_SiteDT.Latitude = "000000") And (Row_SiteDT.Longitude = "" Or Row_SiteDT.Longitude = "0" Or Row_SiteDT.Longitude = "000000" Or Row_SiteDT.Longitude = "0000000"))) Then
                                    Row_SiteDT.Latitude = txtCopyLat.Text
                                    Row_SiteDT.Longitude = txtCopyLong.Text
                                    CountUpdates += 1
                                ElseIf Flag = 0 Then
                                    SiteYesNo = MessageBox.Show("Yes - Copy Lat/Long for ALL Sites." & vbNewLine & "No - Copy Lat/Long only for Sites with NO Lat/Long.", "Lat/Long Notification", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                                    ' No sets Flag to 2 and leaves this row unchanged. Yes writes
                                    ' the row and sets Flag to 1, so every later selected row is
                                    ' overwritten without asking.
                                    If SiteYesNo = 7 Then
                                        Flag = 2
                                    Else
                                        Row_SiteDT.Latitude = txtCopyLat.Text
                                        Row_SiteDT.Longitude = txtCopyLong.Text
                                        CountUpdates += 1
                                        Flag = 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Once CategoryID is set, the first row past intFinish ends the scan.
                    If SiteID > intFinish And CategoryID <> 0 Then Exit For
                Next
            Else 'if intstart is BIGGER than intfinish
                Dim Row_SiteDT As Database1DataSet.SiteLocationRow
                For Each Row_SiteDT In SiteDT.Rows
                    SiteID = Row_SiteDT.ID
                    SiteCategory = ReadSiteCategory(Row_SiteDT.SiteCategories, "SiteCategories")
                    If SiteID <= intStart And SiteID >= intFinish Then

                        'have two consecutive sites to compare
                        If CategoryID = 0 Then
                            CategoryID = SiteCategory

                            If CategoryID > 1 Then
                                If Not ((CategoryID / 2) * 2 = CInt(CategoryID / 2) * 2) Then
                                    CategoryID = CategoryID - 1
                                End If
                            End If
                        End If

                        If SiteCategory = CategoryID Or SiteCategory = CategoryID + 1 Then

                            If (Not String.IsNullOrEmpty(txtCopyLat.Text) And Not String.IsNullOrWhiteSpace(txtCopyLat.Text) And Not String.IsNullOrEmpty(txtCopyLong.Text) And Not String.IsNullOrWhiteSpace(txtCopyLong.Text)) Then
                                If (Flag = 1 Or ((Row_SiteDT.Latitude = "" Or Row_SiteDT.Latitude = "0" Or Row_SiteDT.Latitude = "00000" Or Row_SiteDT.Latitude = "000000") And (Row_SiteDT.Longitude = "" Or Row_SiteDT.Longitude = "0" Or Row_SiteDT.Longitude = "000000" Or Row_SiteDT.Longitude = "0000000"))) Then
                                    Row_SiteDT.Latitude = txtCopyLat.Text
                                    Row_SiteDT.Longitude = txtCopyLong.Text
                                    CountUpdates += 1
                                ElseIf Flag = 0 Then
                                    SiteYesNo = MessageBox.Show("Yes - Copy Lat/Long for ALL Sites." & vbNewLine & "No - Copy Lat/Long only for Sites with NO Lat/Long.", "Lat/Long Notification", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                                    If SiteYesNo = 7 Then
                                        Flag = 2
                                    Else
                                        Row_SiteDT.Latitude = txtCopyLat.Text
                                        Row_SiteDT.Longitude = txtCopyLong.Text
                                        CountUpdates += 1
                                        Flag = 1
                                    End If
                                End If
                            End If

                        End If
                    End If
                    If SiteID < intFinish And CategoryID <> 0 Then Exit For
                Next
            End If

            'Update ONLY those that meet the criteria
            SiteTransAdapter.Update(SiteDT)


        Else ' if neither textbox contains a value (MODIFY ALL)
            SiteYesNo = MessageBox.Show("Yes - Copy Lat/Long for all 'Selected' Sites?" & vbNewLine & "No - Copy Lat/Long for All Customer Sites only?" & vbNewLine & "Cancel", strBlank & "Lat/Long Copy Notification", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

            If SiteYesNo = 7 Or SiteYesNo = 6 Then
                Flag = 0

                For Each SiteRow As Database1DataSet.SiteLocationRow In STADT.Rows
                    SiteCategory = ReadSiteCategory(SiteRow.SiteCategories, "SiteCategories")
                    ' Same category filter as the region copy: Yes covers categories 3 to 17 (odd)
                    ' and 33, No covers 32 and 33.
                    If ((SiteYesNo = 6 And (SiteCategory = 3 Or SiteCategory = 5 Or SiteCategory = 7 Or SiteCategory = 9 Or SiteCategory = 11 Or SiteCategory = 13 Or SiteCategory = 15 Or SiteCategory = 17 Or SiteCategory = 33)) Or (SiteYesNo = 7 And (SiteCategory = 32 Or SiteCategory = 33))) Then
                        If (Not String.IsNullOrEmpty(txtCopyLat.Text) And Not String.IsNullOrWhiteSpace(txtCopyLat.Text) And Not String.IsNullOrEmpty(txtCopyLong.Text) And Not String.IsNullOrWhiteSpace(txtCopyLong.Text)) Then
                            If (Flag = 1 Or ((SiteRow.Latitude = "" Or SiteRow.Latitude = "0" Or SiteRow.Latitude = "00000" Or SiteRow.Latitude = "000000") And (SiteRow.Longitude = "" Or SiteRow.Longitude = "0" Or SiteRow.Longitude = "000000" Or SiteRow.Longitude = "0000000"))) Then
                                SiteRow.Latitude = txtCopyLat.Text
                                SiteRow.Longitude = txtCopyLong.Text
                                CountUpdates += 1
                            ElseIf Flag = 0 Then
                                ' The answer here is not stored in SiteYesNo, so the filter above
                                ' keeps the categories chosen at the first prompt.
                                If MessageBox.Show("Yes - Copy Lat/Long for ALL Sites." & vbNewLine & "No - Copy Lat/Long only for Sites with NO Lat/Long.", "Lat/Long Notification", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                                    Flag = 2
                                Else
                                    SiteRow.Latitude = txtCopyLat.Text
                                    SiteRow.Longitude = txtCopyLong.Text
                                    CountUpdates += 1
                                    Flag = 1
                                End If
                            End If
                        End If
                    End If

                Next
                STATransAdapter.Update(STADT)
            End If
        End If
        MessageBox.Show("Updated " & CountUpdates.ToString & " records.")
        'remove instances created
        If STATransAdapter IsNot Nothing Then
            STATransAdapter.Dispose()
            STATransAdapter.Connection.Close()
            STATransAdapter = Nothing
            STADT = Nothing
        End If

    End Sub
#End Region
#Region "Copy Dates"

    ''' <summary>
    ''' Normalizes the late and early date boxes first, so that CopyDates_Times reads them in
    ''' MM/DD/YYYY form. A nonzero range is passed with the mode text "not a match". Otherwise the
    ''' user chooses all stops (Yes, 6) or only the selected ones (No, 7). Either choice is passed
    ''' as 0, 0 with a mode string, and Cancel does nothing.
    ''' </summary>
    Private Sub btnCopyDates_Click(sender As Object, e As EventArgs) Handles btnCopyDates.Click
        Call LateDate()

        Call EarlyDate()
        If Not (intStart = 0 Or intFinish = 0) Then
            If intStart = intFinish Then
                Call CopyDates_Times(intStart, intFinish, "not a match", "Dates")
            Else
                Call CopyDates_Times(intStart, intFinish, "not a match", "Dates")
            End If
        Else
            Dim intRes As Integer
            intRes = MessageBox.Show(" Yes - Update ALL Stops?" & vbNewLine & " No - Update only 'Selected' Stops?" & vbNewLine & " Cancel", "No Stops have been highlighted", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If intRes = 6 Then
                Call CopyDates_Times(0, 0, "modify All sites", "Dates")
            ElseIf intRes = 7 Then
                Call CopyDates_Times(0, 0, "modify only selected sites", "Dates")
            End If
        End If


    End Sub

    ''' <summary>
    ''' Brings tbxEarlyDate to MM/DD/YYYY. While the box shows the placeholder, it is filled from
    ''' the current-culture text of DateTimePicker1's value; if that text has no "/", only a format
    ''' message appears. Any exception while indexing or converting resets the box to the
    ''' placeholder.
    ''' </summary>
    Private Sub EarlyDate()
        Try
            If tbxEarlyDate.Text = "MM/DD/YYYY" Then
                If CStr(DateTimePicker1.Value).Contains("/") Then
                    ' Keeps the last "/" and the four characters after it, dropping the time part.
                    ' Example: "M/D/YYYY h:mm:ss" becomes "M/D/YYYY". The Length test skips the
                    ' cut when nothing follows the year.
                    If CStr(DateTimePicker1.Value).Length() > CStr(DateTimePicker1.Value).LastIndexOf("/") + 5 Then tbxEarlyDate.Text = CStr(DateTimePicker1.Value).Remove(CStr(DateTimePicker1.Value).LastIndexOf("/") + 5)
                Else
                    MessageBox.Show("Enter a Date Value in the format MM/DD/YYYY")
                End If
            End If
            If tbxEarlyDate.Text <> "MM/DD/YYYY" And tbxEarlyDate.Text <> "" Then
                ' Padding runs only on text that IsDate accepts; other text stays as typed.
                If IsDate(tbxEarlyDate.Text) Then
                    If tbxEarlyDate.Text.Length >= 3 Then
                        ' A one-digit month is padded: "M/DD/YYYY" has "/" at index 1 and a digit
                        ' at index 2, so a "0" is put in front.
                        If tbxEarlyDate.Text(2) <> "/" And tbxEarlyDate.Text(1) = "/" Then
                            tbxEarlyDate.Text = "0" & tbxEarlyDate.Text
                        End If
                    End If
                    If tbxEarlyDate.Text.Length >= 6 Then
                        ' With the month already two digits, a one-digit day shows "/" at index 4,
                        ' so a "0" is inserted at index 3. Example: "03/7/YYYY" becomes
                        ' "03/07/YYYY". This relies on the month step running first.
                        If tbxEarlyDate.Text(5) <> "/" And tbxEarlyDate.Text(4) = "/" Then
                            tbxEarlyDate.Text = tbxEarlyDate.Text(0) & tbxEarlyDate.Text(1) & tbxEarlyDate.Text(2) & "0" & tbxEarlyDate.Text.Substring(3)
                        End If
                    End If
                    If tbxEarlyDate.Text.Length >= 8 Then
                        ' Both characters must differ from "2" and "0" before "20" is inserted.
                        ' Example: "MM/DD/YY" becomes "MM/DD/20YY", while a year starting with "2"
                        ' or with "0" in its second place is left alone, and so is a four-digit year.
                        If tbxEarlyDate.Text(6) <> "2" And tbxEarlyDate.Text(7) <> "0" AndAlso (tbxEarlyDate.Text.Length = 8 OrElse Not Char.IsDigit(tbxEarlyDate.Text(8))) Then
                            tbxEarlyDate.Text = tbxEarlyDate.Text(0) & tbxEarlyDate.Text(1) & tbxEarlyDate.Text(2) & tbxEarlyDate.Text(3) & tbxEarlyDate.Text(4) & tbxEarlyDate.Text(5) & "20" & tbxEarlyDate.Text.Substring(6)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Restoring the placeholder means the next call fills the box from the picker again.
            tbxEarlyDate.Text = "MM/DD/YYYY"
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same normalization as EarlyDate to tbxLateDate, using DateTimePicker2 as the
    ''' source; btnCopyDates_Click runs this one before EarlyDate.
    ''' </summary>
    Private Sub LateDate()
        Try
            If tbxLateDate.Text = "MM/DD/YYYY" Then
                If CStr(DateTimePicker2.Value).Contains("/") Then
                    If CStr(DateTimePicker2.Value).Length() > CStr(DateTimePicker2.Value).LastIndexOf("/") + 5 Then tbxLateDate.Text = CStr(DateTimePicker2.Value).Remove(CStr(DateTimePicker2.Value).LastIndexOf("/") + 5)
                Else
                    MessageBox.Show("Enter a Date Value in the format MM/DD/YYYY")
                End If
            End If

            If tbxLateDate.Text <> "MM/DD/YYYY" And tbxLateDate.Text <> "" Then
                If IsDate(tbxLateDate.Text) Then
                    If tbxLateDate.Text.Length >= 3 Then
                        If tbxLateDate.Text(2) <> "/" And tbxLateDate.Text(1) = "/" Then
                            tbxLateDate.Text = "0" & tbxLateDate.Text
                        End If
                    End If
                    If tbxLateDate.Text.Length >= 6 Then
                        If tbxLateDate.Text(5) <> "/" And tbxLateDate.Text(4) = "/" Then
                            tbxLateDate.Text = tbxLateDate.Text(0) & tbxLateDate.Text(1) & tbxLateDate.Text(2) & "0" & tbxLateDate.Text.Substring(3)
                        End If
                    End If
                    If tbxLateDate.Text.Length >= 8 Then
                        If tbxLateDate.Text(6) <> "2" And tbxLateDate.Text(7) <> "0" AndAlso (tbxLateDate.Text.Length = 8 OrElse Not Char.IsDigit(tbxLateDate.Text(8))) Then
                            tbxLateDate.Text = tbxLateDate.Text(0) & tbxLateDate.Text(1) & tbxLateDate.Text(2) & tbxLateDate.Text(3) & tbxLateDate.Text(4) & tbxLateDate.Text(5) & "20" & tbxLateDate.Text.Substring(6)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            tbxLateDate.Text = "MM/DD/YYYY"
        End Try
    End Sub

#End Region
End Class
