' Bulk-edits freight rate fields in the SiteLocation table from four buttons on this what-if
' control. Each handler fills a SiteLocationDataTable through its table adapter and walks every
' row. It writes text from one or more text boxes into fixed columns of the rows that pass a
' shared filter. That filter is: the row ID lies between the class-level bounds intStart and
' intFinish (in either order) when both are non-zero, or, after a Yes/No confirmation, every row;
' and in both cases the ReadSiteCategory result is 0 or 1 and NewSiteName does not contain
' "DEFAULTS". Edits stay in memory during the loop and go back to the database in one Update call,
' after which the number of changed rows is shown. Every click also replaces the shared
' objSiteList with a new SiteList.
Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    '-----------------------------------------------------
    'Global Variables
    '-----------------------------------------------------

    '-----------------------------------------------------
    'FSC perMile
    '-----------------------------------------------------
    Private Sub btnFSC_perMile_Click(sender As System.Object, _
                                     e As System.EventArgs) _
                                 Handles btnFSC_perMile.Click

        'Local copy of the site locations
        Dim SiteLocationTableAdapter1 As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        ' A second adapter and table pair is filled alongside SiteLocationTA and SiteLocationDT,
        ' but only SiteLocationDT is edited and passed to Update, so nothing written below lands
        ' in SiteLocationDataTable1.
        Dim SiteLocationDataTable1 As New Database1DataSet.SiteLocationDataTable

        'Standard database set-up entities
        Dim SiteLocationTA As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDT As New Database1DataSet.SiteLocationDataTable
        ' Fill loads every SiteLocation row with its state set to unchanged, so the later Update
        ' sends back only the rows this handler edits.
        SiteLocationTA.Fill(SiteLocationDT)

        'Start the modification process
        Dim intCounter As Integer = 0
        SiteLocationTableAdapter1.Fill(SiteLocationDataTable1)

        ' objSiteList is a class-level field; each click points it at a fresh SiteList, dropping
        ' the reference to the previous list.
        objSiteList = New SiteList
        Dim intCategory As Int32

        'Range of sites selected
        If intStart <> 0 And intFinish <> 0 Then

            'Modify all records, beginning at intStart, ending at intFinish
            For Each row As Database1DataSet.SiteLocationRow In SiteLocationDT.Rows
                ' The row ID drives the range test, which is inclusive at both ends: with intStart
                ' 3 and intFinish 7 the ascending branch accepts IDs 3, 4, 5, 6 and 7. A zero in
                ' either bound sends the handler to the all-rows path instead, so 0 cannot act as
                ' a range bound.
                Dim intRow As Int32 = CType(row.ID, Int32)
                'Read the sites' non-default category
                intCategory = ReadSiteCategory(row.SiteCategories, "SiteCategories")

                'Modify all records, beginning at intStart, ending at intFinish
                If intStart <= intFinish Then
                    'Filter out the DEFAULTS sites
                    If (intRow >= intStart And intRow <= intFinish) _
                        AndAlso ((intCategory = 1 Or intCategory = 0) _
                        And Not (row.NewSiteName.Contains("DEFAULTS"))) Then
                        ' The text box is checked inside the loop, at the first row that passes
                        ' the filter. The text does not change while the loop runs, so bad input
                        ' ends the loop before any row is edited; Update and the closing count
                        ' message still run and report 0. If no row passes the filter, no input
                        ' message appears at all.
                        If Not String.IsNullOrEmpty(tbxFSC_perMile.Text) And Not String.IsNullOrWhiteSpace(tbxFSC_perMile.Text) Then
                            ' Only a percent sign is refused; the text is not parsed as a number,
                            ' so any non-blank text without % is stored exactly as typed.
                            If tbxFSC_perMile.Text.Contains("%") Then
                                MessageBox.Show("Enter FSC per Mile or Per Km.  DO NOT Enter a Percent Sign.")
                                Exit For
                            End If
                            ' The FSC per-mile value is kept, as text, in the row's Country
                            ' column.
                            row.Country = tbxFSC_perMile.Text
                            ' intCounter counts rows written, not rows scanned, so the closing
                            ' message reports how many sites took the new value.
                            intCounter += 1
                        Else
                            ' Empty and whitespace-only text both land here, because
                            ' IsNullOrWhiteSpace is true for both; the message is the same one
                            ' shown for a percent sign.
                            MessageBox.Show("Enter FSC per Mile or Per Km.  DO NOT Enter a Percent Sign.")
                            Exit For
                        End If
                    End If
                    'Modify all records, beginning at intStart, ending at intFinish
                Else
                    'Modify all records, beginning at intStart, ending at intFinish
                    'Filter out the DEFAULTS sites
                    If (intRow <= intStart And intRow >= intFinish) _
                        AndAlso ((intCategory = 1 Or intCategory = 0) _
                        And Not (row.NewSiteName.Contains("DEFAULTS"))) Then
                        ' Reached only when intStart is greater than intFinish, so the bounds are
                        ' compared the other way round: intStart 7 and intFinish 3 accepts IDs 7
                        ' down to 3, the same rows as a 3 to 7 selection.
                        If Not String.IsNullOrEmpty(tbxFSC_perMile.Text) And Not String.IsNullOrWhiteSpace(tbxFSC_perMile.Text) Then
                            If tbxFSC_perMile.Text.Contains("%") Then
                                MessageBox.Show("Enter FSC per Mile or Per Km.  DO NOT Enter a Percent Sign.")
                                Exit For
                            End If
                            row.Country = tbxFSC_perMile.Text
                            intCounter += 1
                        Else
                            MessageBox.Show("Enter FSC per Mile or Per Km.  DO NOT Enter a Percent Sign.")
                            Exit For
                        End If
                    End If
                End If
            Next row
            ' One Update after the loop sends every edited row back in a single call; until then
            ' the edits exist only in SiteLocationDT.
            SiteLocationTA.Update(SiteLocationDT)

            'All sites are selected
        Else
            ' Either bound being 0 counts as no selection. The prompt's default button is Yes.
            ' Answering No skips both the loop and Update, and the closing message then reads 0
            ' records.
            If MessageBox.Show("You have not selected any rates.  Modify ALL rates?", _
                               "LogOff Message", _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Exclamation, _
                               MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                ' Same filter as the range path without the ID test: every row with category 0 or
                ' 1 whose NewSiteName lacks "DEFAULTS" is a target. Contains is case-sensitive, so
                ' a name holding "Defaults" in other casing is not filtered out.
                For Each row As Database1DataSet.SiteLocationRow In SiteLocationDT.Rows
                    Dim intRow As Int32 = CType(row.ID, Int32)
                    'Read the sites' non-default category
                    intCategory = ReadSiteCategory(row.SiteCategories, "SiteCategories")

                    'Filter out the DEFAULTS sites
                    If (intCategory = 1 Or intCategory = 0) _
                        And Not (row.NewSiteName.Contains("DEFAULTS")) Then
                        If Not String.IsNullOrEmpty(tbxFSC_perMile.Text) And Not String.IsNullOrWhiteSpace(tbxFSC_perMile.Text) Then
                            If tbxFSC_perMile.Text.Contains("%") Then
                                MessageBox.Show("Enter FSC per Mile or Per Km.  DO NOT Enter a Percent Sign.")
                                Exit For
                            End If
                            row.Country = tbxFSC_perMile.Text
                            intCounter += 1
                        Else
                            MessageBox.Show("Enter FSC per Mile or Per Km.  DO NOT Enter a Percent Sign.")
                            Exit For
                        End If
                    End If
                Next row
                SiteLocationTA.Update(SiteLocationDT)
            End If
        End If
        ' Shown on every path, including after an input error or a No answer; in those cases the
        ' count is 0.
        MessageBox.Show("Updated " & intCounter.ToString & " records.")

        'Dispose the local version of SiteCountry
        If Not (SiteLocationTableAdapter1 Is Nothing) Then
            ' Releases the second adapter and clears both local references. SiteLocationTA and
            ' SiteLocationDT simply go out of scope when the handler returns.
            SiteLocationTableAdapter1.Dispose()
            SiteLocationTableAdapter1.Connection.Close()
            SiteLocationTableAdapter1 = Nothing
            SiteLocationDataTable1 = Nothing
        End If

        'End of btnFSC_perMile_Click
    End Sub
    '-----------------------------------------------------
    'LTL_TL_Discount_Percentage
    '-----------------------------------------------------
    Private Sub btnDiscount_Percentage_Click(sender As System.Object, _
                                             e As System.EventArgs) _
                                         Handles btnDiscount_Percentage.Click

        'Local copy of the site locations
        Dim SiteLocationTableAdapter1 As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDataTable1 As New Database1DataSet.SiteLocationDataTable

        'Standard database set-up entities
        Dim SiteLocationTA As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDT As New Database1DataSet.SiteLocationDataTable
        ' Same load pattern as the FSC handler: SiteLocationDT is refilled on each click, so the
        ' filter and the edits work on the rows currently stored rather than on an earlier copy.
        SiteLocationTA.Fill(SiteLocationDT)

        'Start the modification process
        Dim intCounter As Integer = 0
        SiteLocationTableAdapter1.Fill(SiteLocationDataTable1)

        objSiteList = New SiteList
        Dim intCategory As Int32

        'Range of sites selected
        If intStart <> 0 And intFinish <> 0 Then

            'Modify all records, beginning at intStart, ending at intFinish
            For Each row As Database1DataSet.SiteLocationRow In SiteLocationDT.Rows
                Dim intRow As Int32 = CType(row.ID, Int32)
                'Read the sites' non-default category
                intCategory = ReadSiteCategory(row.SiteCategories, "SiteCategories")

                'Modify all records, beginning at intStart, ending at intFinish
                If intStart <= intFinish Then
                    'Filter out the DEFAULTS sites
                    If (intRow >= intStart And intRow <= intFinish) _
                        AndAlso ((intCategory = 1 Or intCategory = 0) _
                        And Not (row.NewSiteName.Contains("DEFAULTS"))) Then
                        ' As in the FSC handler, the discount text is checked at the first
                        ' eligible row; blank, whitespace-only or %-containing text ends the loop
                        ' before any row changes.
                        If Not String.IsNullOrEmpty(tbxLTL_TL_Discount_Percentage.Text) And Not String.IsNullOrWhiteSpace(tbxLTL_TL_Discount_Percentage.Text) Then
                            ' So 35 is accepted and "35%" is refused; nothing checks that the text
                            ' is numeric or within any range.
                            If tbxLTL_TL_Discount_Percentage.Text.Contains("%") Then
                                MessageBox.Show("Enter Discount Percentage.  DO NOT Enter a Percent Sign.")
                                Exit For
                            End If
                            ' The discount percentage is stored, as text, in the _Region column.
                            row._Region = tbxLTL_TL_Discount_Percentage.Text
                            intCounter += 1
                        Else
                            MessageBox.Show("Enter Discount Percentage.  DO NOT Enter a Percent Sign.")
                            Exit For
                        End If
                    End If
                    'Modify all records, beginning at intStart, ending at intFinish
                Else
                    'Modify all records, beginning at intStart, ending at intFinish
                    'Filter out the DEFAULTS sites
                    If (intRow <= intStart And intRow >= intFinish) _
                        AndAlso ((intCategory = 1 Or intCategory = 0) _
                        And Not (row.NewSiteName.Contains("DEFAULTS"))) Then
                        ' Reversed-range branch with the same check and the same column as the
                        ' ascending branch, so any change to the validation has to be repeated in
                        ' all three loops of this handler.
                        If Not String.IsNullOrEmpty(tbxLTL_TL_Discount_Percentage.Text) And Not String.IsNullOrWhiteSpace(tbxLTL_TL_Discount_Percentage.Text) Then
                            If tbxLTL_TL_Discount_Percentage.Text.Contains("%") Then
                                MessageBox.Show("Enter Discount Percentage.  DO NOT Enter a Percent Sign.")
                                Exit For
                            End If
                            row._Region = tbxLTL_TL_Discount_Percentage.Text
                            intCounter += 1
                        Else
                            MessageBox.Show("Enter Discount Percentage.  DO NOT Enter a Percent Sign.")
                            Exit For
                        End If
                    End If
                End If
            Next row
            ' Runs even when the loop stopped on bad input; with no rows changed it has nothing to
            ' send.
            SiteLocationTA.Update(SiteLocationDT)

            'All sites are selected
        Else
            ' Reached when intStart or intFinish is 0; all four handlers use the same confirmation
            ' wording and title.
            If MessageBox.Show("You have not selected any rates.  Modify ALL rates?", _
                               "LogOff Message", _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Exclamation, _
                               MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                For Each row As Database1DataSet.SiteLocationRow In SiteLocationDT.Rows
                    Dim intRow As Int32 = CType(row.ID, Int32)
                    'Read the sites' non-default category
                    intCategory = ReadSiteCategory(row.SiteCategories, "SiteCategories")

                    'Filter out the DEFAULTS sites
                    If (intCategory = 1 Or intCategory = 0) _
                        And Not (row.NewSiteName.Contains("DEFAULTS")) Then
                        If Not String.IsNullOrEmpty(tbxLTL_TL_Discount_Percentage.Text) And Not String.IsNullOrWhiteSpace(tbxLTL_TL_Discount_Percentage.Text) Then
                            If tbxLTL_TL_Discount_Percentage.Text.Contains("%") Then
                                MessageBox.Show("Enter Discount Percentage.  DO NOT Enter a Percent Sign.")
                                Exit For
                            End If
                            ' Every eligible row gets the same discount text, replacing whatever
                            ' _Region held before.
                            row._Region = tbxLTL_TL_Discount_Percentage.Text
                            intCounter += 1
                        Else
                            MessageBox.Show("Enter Discount Percentage.  DO NOT Enter a Percent Sign.")
                            Exit For
                        End If
                    End If
                Next row
                SiteLocationTA.Update(SiteLocationDT)
            End If
        End If
        MessageBox.Show("Updated " & intCounter.ToString & " records.")

        'Dispose the local version of SiteCountry
        If Not (SiteLocationTableAdapter1 Is Nothing) Then
            SiteLocationTableAdapter1.Dispose()
            SiteLocationTableAdapter1.Connection.Close()
            SiteLocationTableAdapter1 = Nothing
            SiteLocationDataTable1 = Nothing
        End If

        'End of btnDiscount_Percentage_Click
    End Sub
    '-----------------------------------------------------
    'LTL_TL_NMFC_Code
    '-----------------------------------------------------
    Private Sub btnChangeNMFCCode_Click(sender As System.Object, _
                                        e As System.EventArgs) _
                                    Handles btnCopyNMFCCode.Click

        'Local copy of the site locations
        Dim SiteLocationTableAdapter1 As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDataTable1 As New Database1DataSet.SiteLocationDataTable

        'Standard database set-up entities
        Dim SiteLocationTA As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDT As New Database1DataSet.SiteLocationDataTable
        ' Runs on btnCopyNMFCCode clicks. It uses the same load and filter as the other handlers,
        ' plus one more condition below that limits the change to LTL rows.
        SiteLocationTA.Fill(SiteLocationDT)

        'Start the modification process
        Dim intCounter As Integer = 0
        SiteLocationTableAdapter1.Fill(SiteLocationDataTable1)

        objSiteList = New SiteList
        Dim intCategory As Int32

        'Range of sites selected
        If intStart <> 0 And intFinish <> 0 Then

            'Modify all records, beginning at intStart, ending at intFinish
            For Each row As Database1DataSet.SiteLocationRow In SiteLocationDT.Rows
                Dim intRow As Int32 = CType(row.ID, Int32)
                'Read the sites' non-default category
                intCategory = ReadSiteCategory(row.SiteCategories, "SiteCategories")

                'Modify all records, beginning at intStart, ending at intFinish
                If intStart <= intFinish Then
                    'Filter out the DEFAULTS sites
                    If (intRow >= intStart And intRow <= intFinish) _
                        AndAlso ((intCategory = 1 Or intCategory = 0) _
                        And Not (row.NewSiteName.Contains("DEFAULTS"))) Then
                        ' The code is validated at the first row that passes the category and
                        ' DEFAULTS filter, even when that row is not an LTL row, so bad input can
                        ' end the loop before any LTL row is reached.
                        If Not String.IsNullOrEmpty(tbxLTL_TL_NMFC_Code.Text) And Not String.IsNullOrWhiteSpace(tbxLTL_TL_NMFC_Code.Text) Then
                            ' Length is counted in characters: a 10-character code is accepted and
                            ' an 11-character one is refused. Leading or trailing spaces are kept
                            ' and count toward the 10.
                            If tbxLTL_TL_NMFC_Code.Text.Length > 10 Then
                                MessageBox.Show("Enter NMFC Code (up to 10 characters)")
                                Exit For
                            End If
                            ' Only rows whose NewSiteName contains "LTL" (case-sensitive) take the
                            ' code. Other eligible rows are left alone and not counted, so the
                            ' final count can be lower than the number of rows that passed the
                            ' filter.
                            If row.NewSiteName.Contains("LTL") Then
                                ' The NMFC code is stored in the Address column.
                                row.Address = tbxLTL_TL_NMFC_Code.Text
                                intCounter += 1
                            Else
                                'Do not change the data row
                            End If

                        Else
                            MessageBox.Show("Enter NMFC Code (up to 10 characters)")
                            Exit For
                        End If
                    End If
                    'Modify all records, beginning at intStart, ending at intFinish
                Else
                    'Modify all records, beginning at intStart, ending at intFinish
                    'Filter out the DEFAULTS sites
                    If (intRow <= intStart And intRow >= intFinish) _
                        AndAlso ((intCategory = 1 Or intCategory = 0) _
                        And Not (row.NewSiteName.Contains("DEFAULTS"))) Then
                        ' Reversed-range branch with the same length limit and the same LTL test
                        ' as the ascending branch.
                        If Not String.IsNullOrEmpty(tbxLTL_TL_NMFC_Code.Text) And Not String.IsNullOrWhiteSpace(tbxLTL_TL_NMFC_Code.Text) Then
                            If tbxLTL_TL_NMFC_Code.Text.Length > 10 Then
                                MessageBox.Show("Enter NMFC Code (up to 10 characters)")
                                Exit For
                            End If
                            If row.NewSiteName.Contains("LTL") Then
                                row.Address = tbxLTL_TL_NMFC_Code.Text
                                intCounter += 1
                            Else
                                'Do not change the data row
                            End If
                        Else
                            MessageBox.Show("NMFC Code (up to 10 characters)")
                            Exit For
                        End If
                    End If
                End If
            Next row
            SiteLocationTA.Update(SiteLocationDT)

            'All sites are selected
        Else
            If MessageBox.Show("You have not selected any rates.  Modify ALL rates?", _
                               "LogOff Message", _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Exclamation, _
                               MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                ' All-rows path: each non-DEFAULTS row of category 0 or 1 is examined, but only
                ' the LTL rows among them are written.
                For Each row As Database1DataSet.SiteLocationRow In SiteLocationDT.Rows
                    Dim intRow As Int32 = CType(row.ID, Int32)
                    'Read the sites' non-default category
                    intCategory = ReadSiteCategory(row.SiteCategories, "SiteCategories")

                    'Filter out the DEFAULTS sites
                    If (intCategory = 1 Or intCategory = 0) _
                        And Not (row.NewSiteName.Contains("DEFAULTS")) Then
                        If Not String.IsNullOrEmpty(tbxLTL_TL_NMFC_Code.Text) And Not String.IsNullOrWhiteSpace(tbxLTL_TL_NMFC_Code.Text) Then
                            If tbxLTL_TL_NMFC_Code.Text.Length > 10 Then
                                MessageBox.Show("Enter NMFC Code (up to 10 characters)")
                                Exit For
                            End If
                            If row.NewSiteName.Contains("LTL") Then
                                row.Address = tbxLTL_TL_NMFC_Code.Text
                                intCounter += 1
                            Else
                                'Do not change the data row
                            End If
                        Else
                            MessageBox.Show("Enter NMFC Code (up to 10 characters)")
                            Exit For
                        End If
                    End If
                Next row
                SiteLocationTA.Update(SiteLocationDT)
            End If
        End If
        MessageBox.Show("Updated " & intCounter.ToString & " records.")

        'Dispose the local version of SiteCountry
        If Not (SiteLocationTableAdapter1 Is Nothing) Then
            SiteLocationTableAdapter1.Dispose()
            SiteLocationTableAdapter1.Connection.Close()
            SiteLocationTableAdapter1 = Nothing
            SiteLocationDataTable1 = Nothing
        End If

        'End of btnChangeNMFCCode_Click
    End Sub
    '-----------------------------------------------------
    'Copy StopCharges
    '-----------------------------------------------------
    Private Sub btnCopyStopCharges_Click(sender As System.Object, _
                                         e As System.EventArgs) _
                                     Handles btnCopyStopCharges.Click
        'Local copy of the site locations
        Dim SiteLocationTableAdapter1 As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDataTable1 As New Database1DataSet.SiteLocationDataTable

        'Standard database set-up entities
        Dim SiteLocationTA As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDT As New Database1DataSet.SiteLocationDataTable
        ' Copies up to five stop-charge values into the SiteName1 to SiteName5 columns of each
        ' eligible row. Unlike the other handlers, nothing is refused up front: each box is
        ' applied on its own, and a blank box leaves its column as it was.
        SiteLocationTA.Fill(SiteLocationDT)

        'Start the modification process
        Dim intCounter As Integer = 0
        SiteLocationTableAdapter1.Fill(SiteLocationDataTable1)

        objSiteList = New SiteList
        ' intSiteName holds the ReadSiteCategory result and is tested against 0 and 1 exactly as
        ' intCategory is in the other handlers.
        Dim intSiteName As Int32
        'Range of sites selected
        If intStart <> 0 And intFinish <> 0 Then

            'Modify all records, beginning at intStart, ending at intFinish
            For Each row As Database1DataSet.SiteLocationRow In SiteLocationDT.Rows
                Dim intRow As Int32 = CType(row.ID, Int32)
                'Read the sites' non-default category
                intSiteName = ReadSiteCategory(row.SiteCategories, "SiteCategories")

                'Modify all records, beginning at intStart, ending at intFinish
                If intStart <= intFinish Then
                    'Filter out the DEFAULTS sites
                    If (intRow >= intStart And intRow <= intFinish) _
                        AndAlso ((intSiteName = 1 Or intSiteName = 0) _
                        And Not (row.NewSiteName.Contains("DEFAULTS"))) Then
                        ' A box is skipped only when its text is empty; a single space is not
                        ' empty, so it is written into the column. Example: boxes 1 and 3 filled
                        ' with 2, 4 and 5 blank sets SiteName1 and SiteName3 only.
                        If Not String.IsNullOrEmpty(tbxRate1.Text) And Not tbxRate1.Text = "" Then
                            ' Values are copied as text, with no format or numeric check.
                            row.SiteName1 = tbxRate1.Text
                        End If
                        If Not String.IsNullOrEmpty(tbxRate2.Text) And Not tbxRate2.Text = "" Then
                            row.SiteName2 = tbxRate2.Text
                        End If
                        If Not String.IsNullOrEmpty(tbxRate3.Text) And Not tbxRate3.Text = "" Then
                            row.SiteName3 = tbxRate3.Text
                        End If
                        If Not String.IsNullOrEmpty(tbxRate4.Text) And Not tbxRate4.Text = "" Then
                            row.SiteName4 = tbxRate4.Text
                        End If
                        If Not String.IsNullOrEmpty(tbxRate5.Text) And Not tbxRate5.Text = "" Then
                            row.SiteName5 = tbxRate5.Text
                        End If
                        ' Each eligible row is counted once, and only when at least one column
                        ' was set.
                        If row.RowState = System.Data.DataRowState.Modified Then intCounter += 1
                    End If
                    'Modify all records, beginning at intStart, ending at intFinish
                Else
                    'Modify all records, beginning at intStart, ending at intFinish
                    'Filter out the DEFAULTS sites
                    If (intRow <= intStart And intRow >= intFinish) _
                        AndAlso ((intSiteName = 1 Or intSiteName = 0) _
                        And Not (row.NewSiteName.Contains("DEFAULTS"))) Then
                        ' Reversed-range branch, for intStart greater than intFinish; the same
                        ' five independent copies apply.
                        If Not String.IsNullOrEmpty(tbxRate1.Text) And Not tbxRate1.Text = "" Then
                            row.SiteName1 = tbxRate1.Text
                        End If
                        If Not String.IsNullOrEmpty(tbxRate2.Text) And Not tbxRate2.Text = "" Then
                            row.SiteName2 = tbxRate2.Text
                        End If
                        If Not String.IsNullOrEmpty(tbxRate3.Text) And Not tbxRate3.Text = "" Then
                            row.SiteName3 = tbxRate3.Text
                        End If
                        If Not String.IsNullOrEmpty(tbxRate4.Text) And Not tbxRate4.Text = "" Then
                            row.SiteName4 = tbxRate4.Text
                        End If
                        If Not String.IsNullOrEmpty(tbxRate5.Text) And Not tbxRate5.Text = "" Then
                            row.SiteName5 = tbxRate5.Text
                        End If
                        If row.RowState = System.Data.DataRowState.Modified Then intCounter += 1
                    End If
                End If
            Next row
            ' Update sends only rows in the Modified state, which are the same rows counted by the
            ' RowState test above.
            SiteLocationTA.Update(SiteLocationDT)

            'All sites are selected
        Else
            ' With no range selected, the five values go to every eligible row after confirmation;
            ' this handler has no LTL restriction.
            If MessageBox.Show("You have not selected any rates.  Modify ALL rates?", _
                               "LogOff Message", _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Exclamation, _
                               MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                ' There is no input check in this loop, so confirming Yes with all five boxes
                ' blank changes no row and counts none.
                For Each row As Database1DataSet.SiteLocationRow In SiteLocationDT.Rows
                    Dim intRow As Int32 = CType(row.ID, Int32)
                    'Read the sites' non-default category
                    intSiteName = ReadSiteCategory(row.SiteCategories, "SiteCategories")

                    'Filter out the DEFAULTS sites
                    If (intSiteName = 1 Or intSiteName = 0) _
                        And Not (row.NewSiteName.Contains("DEFAULTS")) Then
                        If Not String.IsNullOrEmpty(tbxRate1.Text) And Not tbxRate1.Text = "" Then
                            row.SiteName1 = tbxRate1.Text
                        End If
                        If Not String.IsNullOrEmpty(tbxRate2.Text) And Not tbxRate2.Text = "" Then
                            row.SiteName2 = tbxRate2.Text
                        End If
                        If Not String.IsNullOrEmpty(tbxRate3.Text) And Not tbxRate3.Text = "" Then
                            row.SiteName3 = tbxRate3.Text
                        End If
                        If Not String.IsNullOrEmpty(tbxRate4.Text) And Not tbxRate4.Text = "" Then
                            row.SiteName4 = tbxRate4.Text
                        End If
                        If Not String.IsNullOrEmpty(tbxRate5.Text) And Not tbxRate5.Text = "" Then
                            row.SiteName5 = tbxRate5.Text
                        End If
                        If row.RowState = System.Data.DataRowState.Modified Then intCounter += 1
                    End If
                Next row
                ' Single write-back of all rows changed in the all-rows loop; it runs only after a
                ' Yes answer.
                SiteLocationTA.Update(SiteLocationDT)
            End If
        End If
        ' When every box is blank, no row is changed and this count is 0.
        MessageBox.Show("Updated " & intCounter.ToString & " records.")

        'Dispose the local version of SiteCountry
        If Not (SiteLocationTableAdapter1 Is Nothing) Then
            SiteLocationTableAdapter1.Dispose()
            SiteLocationTableAdapter1.Connection.Close()
            SiteLocationTableAdapter1 = Nothing
            SiteLocationDataTable1 = Nothing
        End If

        'End of btnCopyStopCharges_Click
    End Sub


    '-----------------------------------------------------
    'End of WhatIfAnalysis
    '-----------------------------------------------------
End Class
