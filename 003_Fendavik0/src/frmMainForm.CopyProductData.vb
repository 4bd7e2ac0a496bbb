' Copies product and site-name data from one chosen site-location record, together with whatever
' is currently typed in the site list's edit panel, onto a group of other SiteLocation rows and
' saves them. The first selected site is the source. With one site selected, target rows are
' picked by site category. With several selected, the targets are rows whose ID lies between the
' first and last selected IDs and that share the source's category. A Yes/No/Cancel prompt sets
' the mode: No fills only target fields that are blank or "0", and Yes overwrites target fields
' with every source value that is not blank or "0". The whole SiteLocation table is loaded into
' memory, edited row by row, written back with a single Update, and the site list is then reopened
' through the show-list button.
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Bitmap

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Menu handler that does the whole job in one pass. It resolves the source site and the target
    ''' rule from the list selection, asks for the copy mode, edits the in-memory rows, saves them,
    ''' reports the count and refreshes the list.
    ''' </summary>
    Private Sub CopyPasteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles tsmCopyProductData.Click

        ' Slots for the values copied onto each target row. Every slot starts as an empty string,
        ' so a slot the capture pass never fills (no row matches the source ID) leaves blanks
        ' blank in the No mode and is skipped entirely in the Yes mode.
        Dim strTotal As String = ""
        Dim strQty1 As String = ""
        Dim strQty2 As String = ""
        Dim strQty3 As String = ""
        Dim strQty4 As String = ""
        Dim strQty5 As String = ""
        Dim strTrans1 As String = ""
        Dim strTrans2 As String = ""
        Dim strTrans3 As String = ""
        Dim strTrans4 As String = ""
        Dim strTrans5 As String = ""
        Dim strPrdt1 As String = ""
        Dim strPrdt2 As String = ""
        Dim strPrdt3 As String = ""
        Dim strPrdt4 As String = ""
        Dim strPrdt5 As String = ""
        Dim strEditNewSiteName1 As String = ""
        Dim strEditNewSiteName2 As String = ""
        Dim strEditNewSiteName3 As String = ""
        Dim strEditNewSiteName4 As String = ""
        Dim strEditNewSiteName5 As String = ""
        Dim strNewSiteName1 As String = ""
        Dim strNewSiteName2 As String = ""
        Dim strNewSiteName3 As String = ""
        Dim strNewSiteName4 As String = ""
        Dim strNewSiteName5 As String = ""
        Dim strSiteName1 As String = ""
        Dim strSiteName2 As String = ""
        Dim strSiteName3 As String = ""
        Dim strSiteName4 As String = ""
        Dim strSiteName5 As String = ""
        Dim strAddSiteName1 As String = ""
        Dim strAddSiteName2 As String = ""
        Dim strAddSiteName3 As String = ""
        Dim strAddSiteName4 As String = ""
        Dim strAddSiteName5 As String = ""
        ' Category of the source site as returned by ReadSiteCategory. It decides which rows
        ' qualify as targets, both in the single-selection category rules and in the range mode's
        ' category match.
        Dim intSiteCategory As Integer = 0
        ' intCurrentID is the source ID (the first selected site). intFromSiteID is the ID of the
        ' last selected site when two or more are selected and otherwise 0, and a nonzero value
        ' switches target selection from category rules to an ID range. intCopiedRecords counts
        ' rows visited, and intRevisedRecords counts target rows, which is the number reported at
        ' the end.
        Dim intSiteID, intCopiedRecords, intCurrentID, intFromSiteID, intRevisedRecords As Integer
        Dim strNotes As String = ""
        Dim strNewSiteName As String = ""
        Dim strCountry As String = ""
        ' Zero means "not yet assigned" for these IDs. If the first selected item had ID 0, the
        ' capture loop would leave intCurrentID at 0 and take the next item as the source instead.
        intSiteID = 0
        intCurrentID = 0
        intFromSiteID = 0
        intRevisedRecords = 0
        ' Without the site list hosted in pnlMain the handler ends silently, with no message.
        If pnlMain.Controls.Contains(objSiteList) = True Then
            If objSiteList.lstSites.SelectedItems.Count > 0 Then
                Dim blnShowRecord As Boolean
                ' The entire table is loaded rather than just the selected rows, because targets
                ' are found by scanning every row for category or ID-range matches, including rows
                ' that were never selected in the list.
                Dim daSiteLocation As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
                Dim dtSiteLocation As New Database1DataSet.SiteLocationDataTable
                ' Fill runs before the mode prompt, so even a Cancel loads the whole table.
                daSiteLocation.Fill(dtSiteLocation)

                'handle copy all blank fields for a single record per area selected
                If objSiteList.lstSites.SelectedItems.Count > 0 Then
                    ' Two or more selections define an ID range from the first to the last. A
                    ' single selection leaves intFromSiteID at 0, so the category rules apply
                    ' instead.
                    If objSiteList.lstSites.SelectedItems.Count >= 2 Then
                        'Determine the first record selected so we key off this when bulk changing records...
                        For Each SiteList As Sites In objSiteList.lstSites.SelectedItems
                            ' This test comes before intCurrentID is assigned, so the first item
                            ' is not also taken as the end of the range. Each later item
                            ' overwrites intFromSiteID, leaving the ID of the last item in
                            ' SelectedItems order. For selections with IDs 12, 15 and 20,
                            ' intCurrentID is 12 and intFromSiteID is 20, and the 15 only matters
                            ' because it lies inside the range.
                            If intCurrentID <> 0 Then
                                intFromSiteID = SiteList.ID
                            End If
                            If intCurrentID = 0 Then
                                intCurrentID = SiteList.ID
                                ' The category is read from the list item here. If a database row
                                ' with the same ID exists, the capture pass rereads it from that
                                ' row, and that stored value is what target selection uses.
                                intSiteCategory = ReadSiteCategory(SiteList.SiteCategories, "SiteCategories")
                            End If
                            If objSiteList.lstSites.SelectedItems.Count = 1 Then
                                intFromSiteID = intCurrentID
                                Exit For
                            End If
                        Next
                    Else
                        ' Single selection: only the first item is needed, so the loop leaves
                        ' right after taking it.
                        For Each SiteList As Sites In objSiteList.lstSites.SelectedItems
                            If intCurrentID = 0 Then
                                intCurrentID = SiteList.ID
                                intSiteCategory = ReadSiteCategory(SiteList.SiteCategories, "SiteCategories")
                                Exit For
                            End If
                        Next
                    End If
                End If
                ' The default button is No (Button2), so pressing Enter runs the blank-fill mode.
                ' Cancel skips both branches, but the code after them still hides the edit panel,
                ' reports "Revised 0 records." and refreshes the list.
                Dim frmResult As DialogResult = MessageBox.Show("Yes - ALL fields for all selected sites, No - ONLY blank/zero fields OR Cancel", "COPY all non-blank/non-zero fields TO ... ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.None, MessageBoxDefaultButton.Button2)
                If frmResult = DialogResult.No Then
                    'This will replace any blank or zero data...
                    'This will not update the Duty / Weekly W/O / Site Contact Emails Sent/Received Labels...
                    For Each rowSiteLocation As Database1DataSet.SiteLocationRow In dtSiteLocation.Rows
                        ' Capture pass: every row is compared with intCurrentID. The Exit For
                        ' below ends only this inner loop, so the outer scan still visits the
                        ' whole table.
                        For Each SiteList As Sites In objSiteList.lstSites.SelectedItems
                            If rowSiteLocation.ID = intCurrentID Then
                                'copy from the first site category...
                                strTotal = objSiteList.txtEditTotal.Text
                                ' Quantities, transport and product fields, the total and the five
                                ' edit-panel new-site names come from the text boxes as currently
                                ' typed, not from the stored row, so unsaved panel edits are what
                                ' get copied.
                                strQty1 = objSiteList.txtEditQuantity1.Text
                                strQty2 = objSiteList.txtEditQuantity2.Text
                                strQty3 = objSiteList.txtEditQuantity3.Text
                                strQty4 = objSiteList.txtEditQuantity4.Text
                                strQty5 = objSiteList.txtEditQuantity5.Text
                                strTrans1 = objSiteList.txtEditTrans1.Text
                                strTrans2 = objSiteList.txtEditTrans2.Text
                                strTrans3 = objSiteList.txtEditTrans3.Text
                                strTrans4 = objSiteList.txtEditTrans4.Text
                                strTrans5 = objSiteList.txtEditTrans5.Text
                                strPrdt1 = objSiteList.txtEditPrdt1.Text
                                strPrdt2 = objSiteList.txtEditPrdt2.Text
                                strPrdt3 = objSiteList.txtEditPrdt3.Text
                                strPrdt4 = objSiteList.txtEditPrdt4.Text
                                strPrdt5 = objSiteList.txtEditPrdt5.Text
                                strEditNewSiteName1 = objSiteList.txtEditNewSiteName1.Text
                                strEditNewSiteName2 = objSiteList.txtEditNewSiteName2.Text
                                strEditNewSiteName3 = objSiteList.txtEditNewSiteName3.Text
                                strEditNewSiteName4 = objSiteList.txtEditNewSiteName4.Text
                                strEditNewSiteName5 = objSiteList.txtEditNewSiteName5.Text
                                ' Replaces the category taken from the list item with the one
                                ' stored on the source row.
                                intSiteCategory = ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories")
                                ' The name, additional-name and country values come from the
                                ' stored source row rather than from the edit panel.
                                strNewSiteName1 = rowSiteLocation.NewSiteName1
                                strNewSiteName2 = rowSiteLocation.NewSiteName2
                                strNewSiteName3 = rowSiteLocation.NewSiteName3
                                strNewSiteName4 = rowSiteLocation.NewSiteName4
                                strNewSiteName5 = rowSiteLocation.NewSiteName5
                                strSiteName1 = rowSiteLocation.SiteName1
                                strSiteName2 = rowSiteLocation.SiteName2
                                strSiteName3 = rowSiteLocation.SiteName3
                                strSiteName4 = rowSiteLocation.SiteName4
                                strSiteName5 = rowSiteLocation.SiteName5
                                strAddSiteName1 = rowSiteLocation.AddSiteName1
                                strAddSiteName2 = rowSiteLocation.AddSiteName2
                                strAddSiteName3 = rowSiteLocation.AddSiteName3
                                strAddSiteName4 = rowSiteLocation.AddSiteName4
                                strAddSiteName5 = rowSiteLocation.AddSiteName5
                                strCountry = rowSiteLocation.Country
                                Exit For
                            End If
                        Next
                    Next
                    ' Apply pass. intCopiedRecords becomes the 1-based position of the current row
                    ' in the table as filled, which the range mode's early exit compares against
                    ' an ID.
                    intCopiedRecords = 0
                    For Each rowSiteLocation As Database1DataSet.SiteLocationRow In dtSiteLocation.Rows
                        intCopiedRecords = intCopiedRecords + 1
                        ' Reset for each row so that a match on an earlier row does not carry
                        ' over.
                        blnShowRecord = False
                        ' Single-selection rules, with c the row's category and k the source's
                        ' category. If k is 1, every row of category 1 qualifies. Otherwise, rows
                        ' of category k+1 qualify, and rows of category k also qualify when k is
                        ' 9, 17 or 33. For k=8 only category-9 rows qualify. For k=9, rows of
                        ' category 10 and category 9 qualify, the source row included. For k=1 the
                        ' source row qualifies as well. Row IDs play no part here.
                        If intFromSiteID = 0 And ((ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = 1 And intSiteCategory = 1) Or (ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = intSiteCategory + 1 And intSiteCategory <> 1) Or (ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = intSiteCategory And intSiteCategory <> 1 And (ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = 9 Or ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = 17 Or ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = 33))) Then
                            blnShowRecord = True
                        ElseIf intFromSiteID <> 0 Then
                            ' Range mode with the last selection at or above the first. Targets
                            ' are rows with IDs from intCurrentID up to intFromSiteID that share
                            ' the source category, whether or not they were selected in the list.
                            ' For selections 12 and 20 with category 3, every category-3 row with
                            ' ID 12 to 20 is a target, including source row 12.
                            If intFromSiteID >= intCurrentID Then
                                If rowSiteLocation.ID >= intCurrentID And rowSiteLocation.ID <= intFromSiteID Then
                                    If ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = intSiteCategory Then
                                        blnShowRecord = True
                                    End If
                                End If
                                ' Ends the scan once the number of visited rows exceeds the value
                                ' of intFromSiteID. The check comes after the current row's test
                                ' and before the update block, so that row is never updated. With
                                ' intFromSiteID 20 the scan stops on the 21st row, so targets are
                                ' only found among the first 20 rows of the table as filled.
                                If intCopiedRecords > intFromSiteID Then
                                    Exit For
                                End If
                            Else
                                ' Range mode with the last selection below the first. The same
                                ' category test applies over IDs from intFromSiteID up to
                                ' intCurrentID, with no early exit, so the whole table is scanned.
                                If rowSiteLocation.ID <= intCurrentID And rowSiteLocation.ID >= intFromSiteID Then
                                    If ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = intSiteCategory Then
                                        blnShowRecord = True
                                    End If
                                End If
                            End If
                        End If
                        If blnShowRecord = True Then
                            ' Counts every target row, even one whose fields are all already
                            ' filled and so end up unchanged.
                            intRevisedRecords = intRevisedRecords + 1
                            ' Blank-fill rule: a target field is replaced only when its trimmed
                            ' value is empty or exactly "0". " 00" trims to "00" and counts as
                            ' filled. Address takes the edit panel's total text untrimmed.
                            If rowSiteLocation.Address.Trim = "0" Or rowSiteLocation.Address.Trim = "" Then
                                rowSiteLocation.Address = strTotal
                            End If
                            If rowSiteLocation.Quantity1.Trim = "0" Or rowSiteLocation.Quantity1.Trim = "" Then
                                rowSiteLocation.Quantity1 = strQty1
                            End If
                            If rowSiteLocation.Quantity2.Trim = "0" Or rowSiteLocation.Quantity2.Trim = "" Then
                                rowSiteLocation.Quantity2 = strQty2
                            End If
                            If rowSiteLocation.Quantity3.Trim = "0" Or rowSiteLocation.Quantity3.Trim = "" Then
                                rowSiteLocation.Quantity3 = strQty3
                            End If
                            If rowSiteLocation.Quantity4.Trim = "0" Or rowSiteLocation.Quantity4.Trim = "" Then
                                rowSiteLocation.Quantity4 = strQty4
                            End If
                            If rowSiteLocation.Quantity5.Trim = "0" Or rowSiteLocation.Quantity5.Trim = "" Then
                                rowSiteLocation.Quantity5 = strQty5
                            End If
                            ' Transport and product fields follow the same blank-or-"0" rule,
                            ' filled from the matching edit-panel boxes.
                            If rowSiteLocation.Trans1.Trim = "0" Or rowSiteLocation.Trans1.Trim = "" Then
                                rowSiteLocation.Trans1 = strTrans1
                            End If
                            If rowSiteLocation.Trans2.Trim = "0" Or rowSiteLocation.Trans2.Trim = "" Then
                                rowSiteLocation.Trans2 = strTrans2
                            End If
                            If rowSiteLocation.Trans3.Trim = "0" Or rowSiteLocation.Trans3.Trim = "" Then
                                rowSiteLocation.Trans3 = strTrans3
                            End If
                            If rowSiteLocation.Trans4.Trim = "0" Or rowSiteLocation.Trans4.Trim = "" Then
                                rowSiteLocation.Trans4 = strTrans4
                            End If
                            If rowSiteLocation.Trans5.Trim = "0" Or rowSiteLocation.Trans5.Trim = "" Then
                                rowSiteLocation.Trans5 = strTrans5
                            End If
                            If rowSiteLocation.Prdt1.Trim = "0" Or rowSiteLocation.Prdt1.Trim = "" Then
                                rowSiteLocation.Prdt1 = strPrdt1
                            End If
                            If rowSiteLocation.Prdt2.Trim = "0" Or rowSiteLocation.Prdt2.Trim = "" Then
                                rowSiteLocation.Prdt2 = strPrdt2
                            End If
                            If rowSiteLocation.Prdt3.Trim = "0" Or rowSiteLocation.Prdt3.Trim = "" Then
                                rowSiteLocation.Prdt3 = strPrdt3
                            End If
                            If rowSiteLocation.Prdt4.Trim = "0" Or rowSiteLocation.Prdt4.Trim = "" Then
                                rowSiteLocation.Prdt4 = strPrdt4
                            End If
                            If rowSiteLocation.Prdt5.Trim = "0" Or rowSiteLocation.Prdt5.Trim = "" Then
                                rowSiteLocation.Prdt5 = strPrdt5
                            End If
                            ' The name columns cross over according to the target row's own
                            ' category, not the source's. Category 0 or 1 targets get the
                            ' edit-panel names in NewSiteName1-5 and the source row's
                            ' NewSiteName1-5 in SiteName1-5. Any other category gets the reverse:
                            ' NewSiteName1-5 from the source row and SiteName1-5 from the edit
                            ' panel.
                            If ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = 0 Or ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = 1 Then
                                If rowSiteLocation.NewSiteName1.Trim = "0" Or rowSiteLocation.NewSiteName1.Trim = "" Then
                                    rowSiteLocation.NewSiteName1 = strEditNewSiteName1
                                End If
                                If rowSiteLocation.NewSiteName2.Trim = "0" Or rowSiteLocation.NewSiteName2.Trim = "" Then
                                    rowSiteLocation.NewSiteName2 = strEditNewSiteName2
                                End If
                                If rowSiteLocation.NewSiteName3.Trim = "0" Or rowSiteLocation.NewSiteName3.Trim = "" Then
                                    rowSiteLocation.NewSiteName3 = strEditNewSiteName3
                                End If
                                If rowSiteLocation.NewSiteName4.Trim = "0" Or rowSiteLocation.NewSiteName4.Trim = "" Then
                                    rowSiteLocation.NewSiteName4 = strEditNewSiteName4
                                End If
                                If rowSiteLocation.NewSiteName5.Trim = "0" Or rowSiteLocation.NewSiteName5.Trim = "" Then
                                    rowSiteLocation.NewSiteName5 = strEditNewSiteName5
                                End If
                                If rowSiteLocation.SiteName1.Trim = "0" Or rowSiteLocation.SiteName1.Trim = "" Then
                                    rowSiteLocation.SiteName1 = strNewSiteName1
                                End If
                                If rowSiteLocation.SiteName2.Trim = "0" Or rowSiteLocation.SiteName2.Trim = "" Then
                                    rowSiteLocation.SiteName2 = strNewSiteName2
                                End If
                                If rowSiteLocation.SiteName3.Trim = "0" Or rowSiteLocation.SiteName3.Trim = "" Then
                                    rowSiteLocation.SiteName3 = strNewSiteName3
                                End If
                                If rowSiteLocation.SiteName4.Trim = "0" Or rowSiteLocation.SiteName4.Trim = "" Then
                                    rowSiteLocation.SiteName4 = strNewSiteName4
                                End If
                                If rowSiteLocation.SiteName5.Trim = "0" Or rowSiteLocation.SiteName5.Trim = "" Then
                                    rowSiteLocation.SiteName5 = strNewSiteName5
                                End If
                            Else
                                ' Non-0/1 category branch. The same blank-or-"0" test applies, but
                                ' the NewSiteName columns take the stored source names, and the
                                ' SiteName columns below take the edit-panel names.
                                If rowSiteLocation.NewSiteName1.Trim = "0" Or rowSiteLocation.NewSiteName1.Trim = "" Then
                                    rowSiteLocation.NewSiteName1 = strNewSiteName1
                                End If
                                If rowSiteLocation.NewSiteName2.Trim = "0" Or rowSiteLocation.NewSiteName2.Trim = "" Then
                                    rowSiteLocation.NewSiteName2 = strNewSiteName2
                                End If
                                If rowSiteLocation.NewSiteName3.Trim = "0" Or rowSiteLocation.NewSiteName3.Trim = "" Then
                                    rowSiteLocation.NewSiteName3 = strNewSiteName3
                                End If
                                If rowSiteLocation.NewSiteName4.Trim = "0" Or rowSiteLocation.NewSiteName4.Trim = "" Then
                                    rowSiteLocation.NewSiteName4 = strNewSiteName4
                                End If
                                If rowSiteLocation.NewSiteName5.Trim = "0" Or rowSiteLocation.NewSiteName5.Trim = "" Then
                                    rowSiteLocation.NewSiteName5 = strNewSiteName5
                                End If

                                If rowSiteLocation.SiteName1.Trim = "0" Or rowSiteLocation.SiteName1.Trim = "" Then
                                    rowSiteLocation.SiteName1 = strEditNewSiteName1
                                End If
                                If rowSiteLocation.SiteName2.Trim = "0" Or rowSiteLocation.SiteName2.Trim = "" Then
                                    rowSiteLocation.SiteName2 = strEditNewSiteName2
                                End If
                                If rowSiteLocation.SiteName3.Trim = "0" Or rowSiteLocation.SiteName3.Trim = "" Then
                                    rowSiteLocation.SiteName3 = strEditNewSiteName3
                                End If
                                If rowSiteLocation.SiteName4.Trim = "0" Or rowSiteLocation.SiteName4.Trim = "" Then
                                    rowSiteLocation.SiteName4 = strEditNewSiteName4
                                End If
                                If rowSiteLocation.SiteName5.Trim = "0" Or rowSiteLocation.SiteName5.Trim = "" Then
                                    rowSiteLocation.SiteName5 = strEditNewSiteName5
                                End If
                            End If
                            ' Additional-site names and country always come across from the same
                            ' columns of the source row, whatever the target's category.
                            If rowSiteLocation.AddSiteName1.Trim = "0" Or rowSiteLocation.AddSiteName1.Trim = "" Then
                                rowSiteLocation.AddSiteName1 = strAddSiteName1
                            End If
                            If rowSiteLocation.AddSiteName2.Trim = "0" Or rowSiteLocation.AddSiteName2.Trim = "" Then
                                rowSiteLocation.AddSiteName2 = strAddSiteName2
                            End If
                            If rowSiteLocation.AddSiteName3.Trim = "0" Or rowSiteLocation.AddSiteName3.Trim = "" Then
                                rowSiteLocation.AddSiteName3 = strAddSiteName3
                            End If
                            If rowSiteLocation.AddSiteName4.Trim = "0" Or rowSiteLocation.AddSiteName4.Trim = "" Then
                                rowSiteLocation.AddSiteName4 = strAddSiteName4
                            End If
                            If rowSiteLocation.AddSiteName5.Trim = "0" Or rowSiteLocation.AddSiteName5.Trim = "" Then
                                rowSiteLocation.AddSiteName5 = strAddSiteName5
                            End If
                            If rowSiteLocation.Country.Trim = "0" Or rowSiteLocation.Country.Trim = "" Then
                                rowSiteLocation.Country = strCountry
                            End If
                        End If
                    Next
                    ' One Update writes back every changed row. A save error propagates out of the
                    ' handler, which skips the panel hide, the count message, the list refresh and
                    ' the adapter cleanup below.
                    daSiteLocation.Update(dtSiteLocation)
                    radDataMgmt.Checked = True
                ElseIf frmResult = DialogResult.Yes Then
                    'This will replace data ONLY if text box is not NULL or ''
                    'This will not update the Duty / Weekly W/O / Site Contact Emails Sent/Received Labels...
                    For Each rowSiteLocation As Database1DataSet.SiteLocationRow In dtSiteLocation.Rows
                        ' Same capture pass as the blank-fill mode, except that it also records
                        ' Notes, LSZipLocID and NewSiteName from the source row for this mode.
                        For Each SiteList As Sites In objSiteList.lstSites.SelectedItems
                            If rowSiteLocation.ID = intCurrentID Then
                                'copy from the first site category...
                                strTotal = objSiteList.txtEditTotal.Text
                                strQty1 = objSiteList.txtEditQuantity1.Text
                                strQty2 = objSiteList.txtEditQuantity2.Text
                                strQty3 = objSiteList.txtEditQuantity3.Text
                                strQty4 = objSiteList.txtEditQuantity4.Text
                                strQty5 = objSiteList.txtEditQuantity5.Text
                                strTrans1 = objSiteList.txtEditTrans1.Text
                                strTrans2 = objSiteList.txtEditTrans2.Text
                                strTrans3 = objSiteList.txtEditTrans3.Text
                                strTrans4 = objSiteList.txtEditTrans4.Text
                                strTrans5 = objSiteList.txtEditTrans5.Text
                                strPrdt1 = objSiteList.txtEditPrdt1.Text
                                strPrdt2 = objSiteList.txtEditPrdt2.Text
                                strPrdt3 = objSiteList.txtEditPrdt3.Text
                                strPrdt4 = objSiteList.txtEditPrdt4.Text
                                strPrdt5 = objSiteList.txtEditPrdt5.Text
                                strEditNewSiteName1 = objSiteList.txtEditNewSiteName1.Text
                                strEditNewSiteName2 = objSiteList.txtEditNewSiteName2.Text
                                strEditNewSiteName3 = objSiteList.txtEditNewSiteName3.Text
                                strEditNewSiteName4 = objSiteList.txtEditNewSiteName4.Text
                                strEditNewSiteName5 = objSiteList.txtEditNewSiteName5.Text
                                intSiteCategory = ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories")
                                strNotes = rowSiteLocation.Notes
                                ' LSZipLocID is an integer, so 0 stands for "nothing to copy" in
                                ' the overwrite test below.
                                intSiteID = rowSiteLocation.LSZipLocID
                                strNewSiteName = rowSiteLocation.NewSiteName
                                strNewSiteName1 = rowSiteLocation.NewSiteName1
                                strNewSiteName2 = rowSiteLocation.NewSiteName2
                                strNewSiteName3 = rowSiteLocation.NewSiteName3
                                strNewSiteName4 = rowSiteLocation.NewSiteName4
                                strNewSiteName5 = rowSiteLocation.NewSiteName5
                                strSiteName1 = rowSiteLocation.SiteName1
                                strSiteName2 = rowSiteLocation.SiteName2
                                strSiteName3 = rowSiteLocation.SiteName3
                                strSiteName4 = rowSiteLocation.SiteName4
                                strSiteName5 = rowSiteLocation.SiteName5
                                strAddSiteName1 = rowSiteLocation.AddSiteName1
                                strAddSiteName2 = rowSiteLocation.AddSiteName2
                                strAddSiteName3 = rowSiteLocation.AddSiteName3
                                strAddSiteName4 = rowSiteLocation.AddSiteName4
                                strAddSiteName5 = rowSiteLocation.AddSiteName5
                                strCountry = rowSiteLocation.Country
                                Exit For
                            End If
                        Next
                    Next
                    ' Same target selection as the blank-fill mode; only the field rule differs.
                    intCopiedRecords = 0
                    For Each rowSiteLocation As Database1DataSet.SiteLocationRow In dtSiteLocation.Rows
                        intCopiedRecords = intCopiedRecords + 1
                        blnShowRecord = False
                        ' This condition matches the single-selection rule above, so both modes
                        ' always pick the same target rows for the same selection.
                        If intFromSiteID = 0 And ((ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = 1 And intSiteCategory = 1) Or (ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = intSiteCategory + 1 And intSiteCategory <> 1) Or (ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = intSiteCategory And intSiteCategory <> 1 And (ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = 9 Or ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = 17 Or ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = 33))) Then
                            blnShowRecord = True
                        ElseIf intFromSiteID <> 0 Then
                            If intFromSiteID >= intCurrentID Then
                                If rowSiteLocation.ID >= intCurrentID And rowSiteLocation.ID <= intFromSiteID Then
                                    If ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = intSiteCategory Then
                                        blnShowRecord = True
                                    End If
                                End If
                                ' Same early exit as the blank-fill mode: rows past position
                                ' intFromSiteID are never examined.
                                If intCopiedRecords > intFromSiteID Then
                                    Exit For
                                End If
                            Else
                                If rowSiteLocation.ID <= intCurrentID And rowSiteLocation.ID >= intFromSiteID Then
                                    If ReadSiteCategory(rowSiteLocation.SiteCategories, "SiteCategories") = intSiteCategory Then
                                        blnShowRecord = True
                                    End If
                                End If
                            End If
                        End If
                        ' Each target is counted even if every source value is blank and nothing
                        ' is written.
                        If blnShowRecord = True Then
                            intRevisedRecords = intRevisedRecords + 1
                            ' Overwrite rule: a target field takes the source value whenever that
                            ' value's trimmed form is neither empty nor "0", whatever the target
                            ' held. A blank source value leaves the target untouched, so this mode
                            ' never clears a field. Address and Notes receive the trimmed value,
                            ' and the other columns receive the value exactly as captured.
                            If strTotal.Trim <> "" And strTotal.Trim <> "0" Then
                                rowSiteLocation.Address = strTotal.Trim
                            End If
                            If strQty1.Trim <> "" And strQty1.Trim <> "0" Then
                                rowSiteLocation.Quantity1 = strQty1
                            End If
                            If strQty2.Trim <> "" And strQty2.Trim <> "0" Then
                                rowSiteLocation.Quantity2 = strQty2
                            End If
                            If strQty3.Trim <> "" And strQty3.Trim <> "0" Then
                                rowSiteLocation.Quantity3 = strQty3
                            End If
                            If strQty4.Trim <> "" And strQty4.Trim <> "0" Then
                                rowSiteLocation.Quantity4 = strQty4
                            End If
                            If strQty5.Trim <> "" And strQty5.Trim <> "0" Then
                                rowSiteLocation.Quantity5 = strQty5
                            End If
                            'copy from the first site category...
                            If strTrans1.Trim <> "" And strTrans1.Trim <> "0" Then
                                ' Transport and product values from the edit panel overwrite each
                                ' target under the same non-blank test.
                                rowSiteLocation.Trans1 = strTrans1
                            End If
                            If strTrans2.Trim <> "" And strTrans2.Trim <> "0" Then
                                rowSiteLocation.Trans2 = strTrans2
                            End If
                            If strTrans3.Trim <> "" And strTrans3.Trim <> "0" Then
                                rowSiteLocation.Trans3 = strTrans3
                            End If
                            If strTrans4.Trim <> "" And strTrans4.Trim <> "0" Then
                                rowSiteLocation.Trans4 = strTrans4
                            End If
                            If strTrans5.Trim <> "" And strTrans5.Trim <> "0" Then
                                rowSiteLocation.Trans5 = strTrans5
                            End If
                            If strPrdt1.Trim <> "" And strPrdt1.Trim <> "0" Then
                                rowSiteLocation.Prdt1 = strPrdt1
                            End If
                            If strPrdt2.Trim <> "" And strPrdt2.Trim <> "0" Then
                                rowSiteLocation.Prdt2 = strPrdt2
                            End If
                            If strPrdt3.Trim <> "" And strPrdt3.Trim <> "0" Then
                                rowSiteLocation.Prdt3 = strPrdt3
                            End If
                            If strPrdt4.Trim <> "" And strPrdt4.Trim <> "0" Then
                                rowSiteLocation.Prdt4 = strPrdt4
                            End If
                            If strPrdt5.Trim <> "" And strPrdt5.Trim <> "0" Then
                                rowSiteLocation.Prdt5 = strPrdt5
                            End If
                            ' This mode has no category crossover: NewSiteName1-5 copy from the
                            ' same-numbered columns of the source row.
                            If strNewSiteName1.Trim <> "" And strNewSiteName1.Trim <> "0" Then
                                rowSiteLocation.NewSiteName1 = strNewSiteName1
                            End If
                            If strNewSiteName2.Trim <> "" And strNewSiteName2.Trim <> "0" Then
                                rowSiteLocation.NewSiteName2 = strNewSiteName2
                            End If
                            If strNewSiteName3.Trim <> "" And strNewSiteName3.Trim <> "0" Then
                                rowSiteLocation.NewSiteName3 = strNewSiteName3
                            End If
                            If strNewSiteName4.Trim <> "" And strNewSiteName4.Trim <> "0" Then
                                rowSiteLocation.NewSiteName4 = strNewSiteName4
                            End If
                            If strNewSiteName5.Trim <> "" And strNewSiteName5.Trim <> "0" Then
                                rowSiteLocation.NewSiteName5 = strNewSiteName5
                            End If
                            ' Notes, LSZipLocID and NewSiteName are copied only in this mode. The
                            ' blank-fill mode leaves them as they are.
                            If strNotes.Trim <> "" And strNotes.Trim <> "0" Then
                                rowSiteLocation.Notes = strNotes.Trim
                            End If
                            ' A source LSZipLocID of 0 leaves every target's value as it was. A
                            ' value of 57 sets 57 on each target row, the source row included when
                            ' it is in range.
                            If intSiteID <> 0 Then
                                rowSiteLocation.LSZipLocID = intSiteID
                            End If
                            If strNewSiteName.Trim <> "" And strNewSiteName.Trim <> "0" Then
                                rowSiteLocation.NewSiteName = strNewSiteName
                            End If
                            'copy from the first site category...
                            If strSiteName1.Trim <> "" And strSiteName1.Trim <> "0" Then
                                ' SiteName1-5 also copy straight across from the source row's same
                                ' columns.
                                rowSiteLocation.SiteName1 = strSiteName1
                            End If
                            If strSiteName2.Trim <> "" And strSiteName2.Trim <> "0" Then
                                rowSiteLocation.SiteName2 = strSiteName2
                            End If
                            If strSiteName3.Trim <> "" And strSiteName3.Trim <> "0" Then
                                rowSiteLocation.SiteName3 = strSiteName3
                            End If
                            If strSiteName4.Trim <> "" And strSiteName4.Trim <> "0" Then
                                rowSiteLocation.SiteName4 = strSiteName4
                            End If
                            If strSiteName5.Trim <> "" And strSiteName5.Trim <> "0" Then
                                rowSiteLocation.SiteName5 = strSiteName5
                            End If

                            If strAddSiteName1.Trim <> "" And strAddSiteName1.Trim <> "0" Then
                                rowSiteLocation.AddSiteName1 = strAddSiteName1
                            End If
                            If strAddSiteName2.Trim <> "" And strAddSiteName2.Trim <> "0" Then
                                rowSiteLocation.AddSiteName2 = strAddSiteName2
                            End If
                            If strAddSiteName3.Trim <> "" And strAddSiteName3.Trim <> "0" Then
                                rowSiteLocation.AddSiteName3 = strAddSiteName3
                            End If
                            If strAddSiteName4.Trim <> "" And strAddSiteName4.Trim <> "0" Then
                                rowSiteLocation.AddSiteName4 = strAddSiteName4
                            End If
                            If strAddSiteName5.Trim <> "" And strAddSiteName5.Trim <> "0" Then
                                rowSiteLocation.AddSiteName5 = strAddSiteName5
                            End If
                            ' Country follows the same rule, so a target's country changes only
                            ' when the source has a real value.
                            If strCountry.Trim <> "" And strCountry.Trim <> "0" Then
                                rowSiteLocation.Country = strCountry
                            End If
                        End If
                    Next
                    ' Same single write-back as the blank-fill mode. An error here likewise skips
                    ' everything below.
                    daSiteLocation.Update(dtSiteLocation)
                    radDataMgmt.Checked = True
                End If
                ' Runs after either mode and after Cancel. The count shown is the number of target
                ' rows, not the number of fields changed.
                objSiteList.pnlEdit.Visible = False
                MessageBox.Show("Revised " & intRevisedRecords.ToString & " records.")
                ' Button.PerformClick does nothing on a button that cannot be selected, and a
                ' hidden button cannot. A hidden show-list button is therefore made visible just
                ' long enough to run its click handler, then hidden again.
                If btnShowList.Visible = False Then
                    btnShowList.Visible = True
                    btnShowList.PerformClick()
                    btnShowList.Visible = False
                Else
                    btnShowList.PerformClick()
                End If
                ' Cleanup runs on every path that got past the save, including Cancel.
                If Not daSiteLocation Is Nothing Then
                    daSiteLocation.Dispose()
                    ' The connection is reached through the adapter's Connection property after
                    ' Dispose, so neither daSiteLocation nor dtSiteLocation is used past this
                    ' block.
                    daSiteLocation.Connection.Close()
                    daSiteLocation = Nothing
                    dtSiteLocation = Nothing
                End If
            Else
                ' Shown only when the site list is on screen but nothing in it is selected.
                MessageBox.Show("You have not selected a site to copy")
            End If
        End If
    End Sub

End Class
