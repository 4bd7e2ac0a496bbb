Option Strict Off
Imports System.Data.SqlServerCe
Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

#Region "Move Or Copy Producing Delivery Stops"
    ''' <summary>
    ''' Applies the checked options to the SiteLocation rows. value selects the mode. Modes replace and eraseonlyfromX
    ''' clear each source slot after use, and eraseonlyfromX also unchecks every destination box first. Any
    ''' other value leaves the source slot in place, so demand is copied and not moved.
    ''' </summary>
    Private Sub MoveOrCopyDemand(ByVal value As Integer)
        ' Second adapter for the SiteLocation table. Its only jobs in this method are to fill
        ' SiteDT near the start and to be disposed, with its connection closed, at the end. No row
        ' edit and no save goes through it.
        Dim DailyDA As New Database1DataSetTableAdapters.SiteLocationTableAdapter

        ' Receives the rows that DailyDA loads and is released together with DailyDA at the end.
        ' Every read and every edit below works on SiteTable instead, so changes here would not
        ' reach the database.
        Dim SiteDT As New Database1DataSet.SiteLocationDataTable
        ' The adapter whose Update writes SiteTable back. Each branch that can change rows calls
        ' this Update once, after its loop has ended. The Cancel path calls no Update at all.
        Dim SiteDA As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        ' Working copy of every SiteLocation row. Category rewrites, slot copies and slot clearing
        ' all land on its rows in memory first, and they stay there until SiteDA.Update runs.
        Dim SiteTable As New Database1DataSet.SiteLocationDataTable
        ' All rows are loaded up front and edited in memory; nothing reaches the database until
        ' SiteDA.Update.
        SiteDA.Fill(SiteTable)
        ' Holds the ID of the row just processed. The demand-mode range loops compare it with the
        ' upper bound to stop scanning early.
        Dim LastID As Integer

        ' Counts operations, not distinct rows. A stop whose source slot feeds three destinations
        ' adds 3. In mode 3, clearing the source slot adds 1 more. The final message reports this
        ' total.
        Dim Counter As Integer = 0
        ' Read only in category mode, where it decides which From box applies to a row. Demand
        ' mode never assigns or reads it.
        Dim ProductCat As Integer
        ' Refreshed from each row before that row is tested. Category mode uses it both to limit
        ' the eligible rows and to rebuild SiteCategories. Demand mode uses it only to pick out
        ' site categories 32 and 33.
        Dim SiteCat As Integer

        ' Loads SiteDT through its own adapter, so the table is read from the database twice in
        ' this method: once into SiteTable earlier and once here. Edits made to SiteTable do not
        ' appear in SiteDT.
        DailyDA.Fill(SiteDT)
        ' Mode 3 unchecks every destination box before any row is touched. In demand mode this
        ' means no MoveORCopy call runs in mode 3. Only the clearing of the source slot runs, so
        ' the source demand is zeroed and not moved or copied.
        If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
            ' Unchecking changes the form itself. Nothing in this method checks these boxes again,
            ' so they stay clear after the run. The From and To boxes used by category mode are
            ' not touched here.
            cbxMoveToA.Checked = False
            cbxMovetoB.Checked = False
            cbxMoveToC.Checked = False
            cbxMoveToD.Checked = False
            cbxMoveToE.Checked = False
        End If

        ' Any checked From box selects category mode, which files a site under another product
        ' group. When none is checked, the demand-slot mode in the Else branch runs instead.
        ' Category mode wins even if Move boxes are also checked.
        If cbxFrom0.Checked Or cbxFrom1.Checked Or cbxFrom2.Checked Or cbxFrom3.Checked Or cbxFrom4.Checked Or cbxFrom5.Checked Then
            ' A highlighted range means both intStart and intFinish are non-zero; zero in either
            ' means nothing was highlighted. In category mode that case changes no row, but
            ' SiteDA.Update still runs and the message reports 0 records.
            If intStart <> 0 And intFinish <> 0 Then
                ' Category mode walks the whole table with no early exit. Every row is tested
                ' against the range bounds.
                For Each row As Database1DataSet.SiteLocationRow In SiteTable.Rows
                    LastID = row.ID
                    ' Both parts are read from the loaded SiteCategories value before any write.
                    ' The writes below rebuild the field from SiteCat, so the site category is
                    ' kept while the group changes.
                    SiteCat = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                    ' Read from the same stored value as SiteCat, before anything is written to
                    ' the row. The From tests compare it with 1 to 5, or with 0 or 8 for the
                    ' group-0 box. Any other value matches no From box, and the row is left alone
                    ' and not counted.
                    ProductCat = ReadSiteCategory(row.SiteCategories, "ProductCategory")
                    ' The range may be highlighted in either direction. This branch handles
                    ' intStart <= intFinish, and the Else branch swaps the bounds in its
                    ' comparison. Both branches include the end IDs.
                    If intStart <= intFinish Then
                        ' The range includes both ends. With intStart 10 and intFinish 20, rows 10
                        ' and 20 are eligible along with every row between them, and row 21 is
                        ' not. Neither bound is set in this method.
                        If row.ID >= intStart And row.ID <= intFinish Then
                            ' Only site categories 2 to 17 and 32 to 35 can change product group;
                            ' every other row keeps its value.
                            If SiteCat = 32 Or SiteCat = 33 Or SiteCat = 34 Or SiteCat = 35 Or (SiteCat >= 2 And SiteCat <= 17) Then
                                ' The From boxes form an ElseIf chain tested in the order 1, 2, 3,
                                ' 4, 5, 0. Each one also needs the row's product category to
                                ' match. A row is therefore changed by at most one source group,
                                ' even when several From boxes are checked.
                                If cbxFrom1.Checked And ProductCat = 1 Then
                                    ' The destination is first-match as well: the lowest-numbered
                                    ' checked To box other than the source wins, and To0 is tested
                                    ' last. The stored value is the target group times 100 plus
                                    ' the site category. For example, site category 12 moved to
                                    ' group 3 is written as 312.
                                    If cbxTo2.Checked Then
                                        ' For source group 1 the chain begins at To2, because To1
                                        ' would be the source group itself. If To1 is the only
                                        ' checked To box, no branch runs, the row keeps its value
                                        ' and nothing is counted. Site category 5 sent to group 2
                                        ' is stored as 205.
                                        row.SiteCategories = 200 + SiteCat
                                        ' In the To chain, category mode adds at most one per row,
                                        ' because only the first matching To branch runs.
                                        Counter += 1
                                    ElseIf cbxTo3.Checked Then
                                        ' Reached only when To2 is unchecked. Site category 33
                                        ' sent to group 3 is stored as 333.
                                        row.SiteCategories = 300 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo4.Checked Then
                                        ' Suppose To2 and To3 are clear while To4 and To5 are both
                                        ' checked. This branch wins and To5 is ignored, so site
                                        ' category 17 becomes 417.
                                        row.SiteCategories = 400 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo5.Checked Then
                                        ' Reached only when To2, To3 and To4 are all clear. Site
                                        ' category 2 sent to group 5 becomes 502.
                                        row.SiteCategories = 500 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo0.Checked Then
                                        ' Group 0 is written as the bare site category, so site
                                        ' category 12 becomes 12.
                                        row.SiteCategories = SiteCat
                                        ' Writing a row back to group 0 counts the same as moving
                                        ' it to any other group.
                                        Counter += 1
                                    End If
                                    ' Mode 3 erases the site from its source group only: it goes
                                    ' back to group 0, keeping its site category, whatever To box
                                    ' is checked.
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        ' Overwrites whatever the To chain just wrote. With To2
                                        ' checked in mode 3, site category 12 is first written as
                                        ' 212 and then as 12, so the row ends in group 0.
                                        row.SiteCategories = SiteCat
                                        ' In mode 3 that row adds 2 to Counter, one for the To
                                        ' write and one for this erase. With no To box checked, it
                                        ' adds 1.
                                        Counter += 1
                                    End If
                                ElseIf cbxFrom2.Checked And ProductCat = 2 Then
                                    ' Source group 2 leaves To2 out of its chain and starts at
                                    ' To1. Site category 14 sent to group 1 is stored as 114.
                                    If cbxTo1.Checked Then
                                        ' Adding 100 keeps the site category in the two lowest
                                        ' digits, so site category 35 becomes 135.
                                        row.SiteCategories = 100 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo3.Checked Then
                                        ' Tested only after To1. When To1 and To3 are both ticked,
                                        ' the row goes to group 1.
                                        row.SiteCategories = 300 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo4.Checked Then
                                        ' Site category 3 sent to group 4 becomes 403.
                                        row.SiteCategories = 400 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo5.Checked Then
                                        ' Site category 32 sent to group 5 becomes 532.
                                        row.SiteCategories = 500 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo0.Checked Then
                                        ' Returns the row to group 0: the stored value is the site
                                        ' category alone, so 14 stays 14.
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                    ' Same erase step as for source group 1. In mode 3 a group-2
                                    ' row in range ends as its bare site category, whichever To
                                    ' box won above.
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                ElseIf cbxFrom3.Checked And ProductCat = 3 Then
                                    ' Source group 3 tests To1, To2, To4, To5 and To0, in that
                                    ' order, and the first one checked wins. Site category 9 sent
                                    ' to group 1 becomes 109.
                                    If cbxTo1.Checked Then
                                        row.SiteCategories = 100 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo2.Checked Then
                                        ' Site category 9 sent to group 2 becomes 209.
                                        row.SiteCategories = 200 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo4.Checked Then
                                        ' Site category 34 sent to group 4 becomes 434.
                                        row.SiteCategories = 400 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo5.Checked Then
                                        ' Reached only when To1, To2 and To4 are all clear. Site
                                        ' category 10 sent to group 5 becomes 510.
                                        row.SiteCategories = 500 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo0.Checked Then
                                        ' If To0 is the only checked box, a group-3 row is written
                                        ' back as its bare site category and counted once.
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                    ' In mode 3 this resets the row to its bare site category
                                    ' after any To write above, and counts once more.
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                ElseIf cbxFrom4.Checked And ProductCat = 4 Then
                                    ' Source group 4 never tests To4. Site category 6 sent to
                                    ' group 1 becomes 106.
                                    If cbxTo1.Checked Then
                                        row.SiteCategories = 100 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo2.Checked Then
                                        ' Site category 6 sent to group 2 becomes 206.
                                        row.SiteCategories = 200 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo3.Checked Then
                                        ' Site category 15 sent to group 3 becomes 315.
                                        row.SiteCategories = 300 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo5.Checked Then
                                        ' Reached only when To1, To2 and To3 are all unchecked.
                                        ' Site category 15 becomes 515.
                                        row.SiteCategories = 500 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo0.Checked Then
                                        ' Group-4 rows fall back to the bare site category here.
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                    ' Mode 3 erase for source group 4. It runs after the To chain,
                                    ' so its write is the one that remains.
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                ElseIf cbxFrom5.Checked And ProductCat = 5 Then
                                    ' Source group 5 starts at To1 and never tests To5. Site
                                    ' category 8 sent to group 1 becomes 108.
                                    If cbxTo1.Checked Then
                                        row.SiteCategories = 100 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo2.Checked Then
                                        ' Site category 8 sent to group 2 becomes 208.
                                        row.SiteCategories = 200 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo3.Checked Then
                                        ' Site category 33 sent to group 3 becomes 333.
                                        row.SiteCategories = 300 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo4.Checked Then
                                        ' Site category 33 sent to group 4 becomes 433.
                                        row.SiteCategories = 400 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo0.Checked Then
                                        ' To0 is reached only after To1 to To4 are all found
                                        ' unchecked.
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                    ' Mode 3 erase for source group 5, counted separately from the
                                    ' To write.
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                ElseIf cbxFrom0.Checked And (ProductCat = 0 Or ProductCat = 8) Then
                                    ' Reached for source group 0, which also matches rows whose
                                    ' product category reads as 8. There is no To0 case here, so
                                    ' with only To0 checked these rows stay as they are.
                                    If cbxTo1.Checked Then
                                        ' This chain serves rows that read as product category 0
                                        ' or 8. A row with site category 16 sent to group 1 is
                                        ' stored as 116, whatever form its value had before.
                                        row.SiteCategories = 100 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo2.Checked Then
                                        ' Site category 16 sent to group 2 becomes 216.
                                        row.SiteCategories = 200 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo3.Checked Then
                                        ' Site category 4 sent to group 3 becomes 304.
                                        row.SiteCategories = 300 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo4.Checked Then
                                        ' Site category 4 sent to group 4 becomes 404.
                                        row.SiteCategories = 400 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo5.Checked Then
                                        ' Tested last in this chain. If only To0 is checked,
                                        ' group-0 rows are neither rewritten nor counted.
                                        row.SiteCategories = 500 + SiteCat
                                        Counter += 1
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' Reversed range: intStart is the upper bound here. Rows with IDs from
                        ' intFinish up to intStart inclusive are eligible, and the same
                        ' first-match rules as above apply.
                        If row.ID <= intStart And row.ID >= intFinish Then
                            ' The same site categories are eligible as in the ascending branch: 2
                            ' to 17 and 32 to 35. With intStart 20 and intFinish 10, a row with ID
                            ' 15 and site category 40 passes the ID test but is still left
                            ' unchanged.
                            If SiteCat = 32 Or SiteCat = 33 Or SiteCat = 34 Or SiteCat = 35 Or (SiteCat >= 2 And SiteCat <= 17) Then
                                ' The From boxes are tested in the same first-match order as in
                                ' the ascending branch: 1, 2, 3, 4, 5, then 0.
                                If cbxFrom1.Checked And ProductCat = 1 Then
                                    If cbxTo2.Checked Then
                                        ' Same encoding as the ascending branch: target group
                                        ' times 100 plus the site category.
                                        row.SiteCategories = 200 + SiteCat
                                        ' One count per rewritten row from the To chain, as in the
                                        ' ascending branch.
                                        Counter += 1
                                    ElseIf cbxTo3.Checked Then
                                        ' Site category 11 sent to group 3 becomes 311.
                                        row.SiteCategories = 300 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo4.Checked Then
                                        ' Site category 11 sent to group 4 becomes 411.
                                        row.SiteCategories = 400 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo5.Checked Then
                                        ' Site category 11 sent to group 5 becomes 511.
                                        row.SiteCategories = 500 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo0.Checked Then
                                        ' Back to group 0: site category 11 is stored as 11.
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                    ' In mode 3 a group-1 row in a reversed range is also reset to
                                    ' its bare site category after the To write.
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        ' Overwrites the To chain's result, so only the erase
                                        ' survives on the row.
                                        row.SiteCategories = SiteCat
                                        ' With a To box checked, the row adds 2 in total. Without
                                        ' one, it adds 1.
                                        Counter += 1
                                    End If
                                ElseIf cbxFrom2.Checked And ProductCat = 2 Then
                                    ' Source group 2 starts at To1 and leaves out To2. Site
                                    ' category 7 sent to group 1 becomes 107.
                                    If cbxTo1.Checked Then
                                        row.SiteCategories = 100 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo3.Checked Then
                                        ' Site category 7 sent to group 3 becomes 307.
                                        row.SiteCategories = 300 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo4.Checked Then
                                        ' Site category 7 sent to group 4 becomes 407.
                                        row.SiteCategories = 400 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo5.Checked Then
                                        ' Site category 7 sent to group 5 becomes 507.
                                        row.SiteCategories = 500 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo0.Checked Then
                                        ' Group-2 rows are written back as their bare site
                                        ' category here.
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                    ' Mode 3 erase for source group 2 in a reversed range.
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                ElseIf cbxFrom3.Checked And ProductCat = 3 Then
                                    ' Source group 3 in a reversed range: the first checked of
                                    ' To1, To2, To4, To5 and To0 decides the new group. Site
                                    ' category 13 sent to group 1 becomes 113.
                                    If cbxTo1.Checked Then
                                        row.SiteCategories = 100 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo2.Checked Then
                                        ' Site category 13 sent to group 2 becomes 213.
                                        row.SiteCategories = 200 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo4.Checked Then
                                        ' Site category 13 sent to group 4 becomes 413.
                                        row.SiteCategories = 400 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo5.Checked Then
                                        ' Site category 13 sent to group 5 becomes 513.
                                        row.SiteCategories = 500 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo0.Checked Then
                                        ' Group-3 rows go back to the bare site category here.
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                ElseIf cbxFrom4.Checked And ProductCat = 4 Then
                                    ' Source group 4 in a reversed range skips To4. Site category
                                    ' 35 sent to group 1 becomes 135.
                                    If cbxTo1.Checked Then
                                        row.SiteCategories = 100 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo2.Checked Then
                                        ' Site category 35 sent to group 2 becomes 235.
                                        row.SiteCategories = 200 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo3.Checked Then
                                        ' Site category 35 sent to group 3 becomes 335.
                                        row.SiteCategories = 300 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo5.Checked Then
                                        ' Site category 35 sent to group 5 becomes 535.
                                        row.SiteCategories = 500 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo0.Checked Then
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                    ' Mode 3 erase for source group 4 in a reversed range. It adds
                                    ' one more count on top of any To write.
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                ElseIf cbxFrom5.Checked And ProductCat = 5 Then
                                    ' Source group 5 in a reversed range never tests To5. Site
                                    ' category 2 sent to group 1 becomes 102.
                                    If cbxTo1.Checked Then
                                        row.SiteCategories = 100 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo2.Checked Then
                                        ' Site category 2 sent to group 2 becomes 202.
                                        row.SiteCategories = 200 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo3.Checked Then
                                        ' Site category 2 sent to group 3 becomes 302.
                                        row.SiteCategories = 300 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo4.Checked Then
                                        ' Site category 2 sent to group 4 becomes 402.
                                        row.SiteCategories = 400 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo0.Checked Then
                                        ' Group-5 rows are written back as their bare site
                                        ' category here.
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                    ' Mode 3 erase for source group 5 in a reversed range.
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                ElseIf cbxFrom0.Checked And (ProductCat = 0 Or ProductCat = 8) Then
                                    ' Source group 0 again matches product category 0 or 8, and
                                    ' has no To0 case.
                                    If cbxTo1.Checked Then
                                        ' A group-0 or group-8 row with site category 32 sent to
                                        ' group 1 becomes 132.
                                        row.SiteCategories = 100 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo2.Checked Then
                                        ' Site category 32 sent to group 2 becomes 232.
                                        row.SiteCategories = 200 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo3.Checked Then
                                        ' Site category 32 sent to group 3 becomes 332.
                                        row.SiteCategories = 300 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo4.Checked Then
                                        ' Site category 32 sent to group 4 becomes 432.
                                        row.SiteCategories = 400 + SiteCat
                                        Counter += 1
                                    ElseIf cbxTo5.Checked Then
                                        ' Site category 32 sent to group 5 becomes 532.
                                        row.SiteCategories = 500 + SiteCat
                                        Counter += 1
                                    End If
                                    ' In mode 3, a row that the chain above sent to another group
                                    ' is written back as its bare site category and counted again.
                                    ' With no To box checked, only this erase runs and adds 1.
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        row.SiteCategories = SiteCat
                                        Counter += 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            ' All category changes are saved in one Update call after the loop; until then they
            ' exist only in SiteTable. There is no handler here, so an exception from Update
            ' propagates and the count message is never shown.
            SiteDA.Update(SiteTable)
        Else
            ' Applies the same non-zero test to both bounds as category mode. When no range is
            ' highlighted, demand mode goes on to the Yes, No or Cancel prompt further down
            ' instead of changing nothing.
            If intStart <> 0 And intFinish <> 0 Then
                ' The demand-mode range loop visits rows in table order and relies on the early
                ' exits below to stop past the range.
                For Each row As Database1DataSet.SiteLocationRow In SiteTable.Rows
                    ' Set before the range test, so the early-exit checks below see this row's ID
                    ' even when the row is outside the range.
                    LastID = row.ID
                    ' Demand mode reads only the site category. The product group plays no part in
                    ' choosing rows.
                    SiteCat = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                    ' Same two-direction handling of the range as in category mode.
                    If intStart <= intFinish Then

                        ' The range includes both ends, as in category mode. With intStart 5 and
                        ' intFinish 8, rows 5 to 8 are eligible.
                        If row.ID >= intStart And row.ID <= intFinish Then
                            ' Demand mode only touches site categories 32 and 33; every other row
                            ' passes through untouched.
                            If SiteCat = 32 Or SiteCat = 33 Then
                                ' Move boxes A to E stand for slots 1 to 5. They are tested as an
                                ' ElseIf chain, so only the first checked source applies to a row.
                                If cbxMoveA.Checked Then
                                    ' Destination boxes are separate Ifs, so one source can feed
                                    ' several slots in a single run, and each call is counted
                                    ' once. MoveORCopy takes the destination slot's six fields
                                    ' first and the source slot's six fields second; here slot 2
                                    ' receives from slot 1.
                                    If cbxMovetoB.Checked Then
                                        ' This block has no MoveToA test, so slot 1 is never
                                        ' passed as its own destination. All six fields of each
                                        ' slot are passed, AddSiteName and NewSiteName included.
                                        MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                        ' In mode 1, with MoveToB and MoveToC both checked, one
                                        ' row adds 2 across this and the next call. Mode 2 adds
                                        ' nothing for the clearing, so the row still contributes
                                        ' 2.
                                        Counter += 1
                                    End If
                                    If cbxMoveToC.Checked Then
                                        ' Slot 3 receives from slot 1 in the same pass as slot 2.
                                        ' Slot 1's fields are not reset until all four destination
                                        ' checks have run.
                                        MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                        Counter += 1
                                    End If
                                    If cbxMoveToD.Checked Then
                                        ' Slot 4 receives from slot 1. This test runs whether or
                                        ' not MoveToB and MoveToC were checked.
                                        MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                        Counter += 1
                                    End If
                                    If cbxMoveToE.Checked Then
                                        ' Slot 5 receives from slot 1, the last possible
                                        ' destination for source A.
                                        MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                        Counter += 1
                                    End If
                                    ' Modes 2 and 3 clear the source slot only after every
                                    ' destination has been handled. If the clearing ran first, the
                                    ' calls above would be handed the cleared values.
                                    If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        ' Cleared fields hold the text "0" in quantity, product,
                                        ' transport and site name.
                                        row.Quantity1 = "0"
                                        ' Product and transport are reset together with the
                                        ' quantity, so a cleared slot shows "0" in all three.
                                        row.Prdt1 = "0"
                                        ' Trans1 is cleared in the same step, still after every
                                        ' destination call above.
                                        row.Trans1 = "0"
                                        ' Of slot 1's six fields, only four are reset.
                                        ' AddSiteName1 and NewSiteName1 keep whatever values they
                                        ' held.
                                        row.SiteName1 = "0"
                                        ' Mode 3 counts the clearing itself as one record. Mode 2
                                        ' does not, so in mode 2 the count is just the number of
                                        ' MoveORCopy calls.
                                        If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                    End If
                                ElseIf cbxMoveB.Checked Then
                                    ' Source B never tests MoveToB, so slot 2 is never passed as
                                    ' its own destination.
                                    If cbxMoveToA.Checked Then
                                        ' For source B, destination A is slot 1, and the slot 2
                                        ' fields are passed second as the source.
                                        MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                        ' In mode 1 with MoveToA checked, slot 1 receives from
                                        ' slot 2, and slot 2 is left as it was.
                                        Counter += 1
                                    End If
                                    If cbxMoveToC.Checked Then
                                        ' Slot 3 receives from slot 2. It is an independent If, so
                                        ' it can run in the same pass as the slot 1 call.
                                        MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                        Counter += 1
                                    End If
                                    If cbxMoveToD.Checked Then
                                        ' Slot 4 receives from slot 2.
                                        MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                        Counter += 1
                                    End If
                                    If cbxMoveToE.Checked Then
                                        ' Slot 5 receives from slot 2.
                                        MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                        Counter += 1
                                    End If
                                    If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        ' Slot 2 is cleared only after slots 1, 3, 4 and 5 have
                                        ' had their chance to receive from it.
                                        row.Quantity2 = "0"
                                        row.Prdt2 = "0"
                                        row.Trans2 = "0"
                                        row.SiteName2 = "0"
                                        ' Mode 3 has already unchecked every MoveTo box, so for a
                                        ' row here this is the only increment. Ten eligible rows
                                        ' add 10 in all.
                                        If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                    End If
                                ElseIf cbxMoveC.Checked Then
                                    ' Source C tests destinations A, B, D and E, never C itself.
                                    If cbxMoveToA.Checked Then
                                        ' Slot 1 receives from slot 3.
                                        MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                        Counter += 1
                                    End If
                                    If cbxMovetoB.Checked Then
                                        ' Slot 2 receives from slot 3.
                                        MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                        Counter += 1
                                    End If
                                    If cbxMoveToD.Checked Then
                                        ' Slot 4 receives from slot 3.
                                        MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                        Counter += 1
                                    End If
                                    If cbxMoveToE.Checked Then
                                        ' Slot 5 receives from slot 3.
                                        MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                        Counter += 1
                                    End If
                                    If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        ' Slot 3 is reset only after all its destinations have
                                        ' been handled. AddSiteName3 and NewSiteName3 are not
                                        ' reset.
                                        row.Quantity3 = "0"
                                        row.Prdt3 = "0"
                                        row.Trans3 = "0"
                                        row.SiteName3 = "0"
                                        If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                    End If
                                ElseIf cbxMoveD.Checked Then
                                    ' Source D tests destinations A, B, C and E and skips D.
                                    If cbxMoveToA.Checked Then
                                        ' Slot 1 receives from slot 4.
                                        MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                        Counter += 1
                                    End If
                                    If cbxMovetoB.Checked Then
                                        ' Slot 2 receives from slot 4.
                                        MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                        Counter += 1
                                    End If
                                    If cbxMoveToC.Checked Then
                                        ' Slot 3 receives from slot 4.
                                        MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                        Counter += 1
                                    End If
                                    If cbxMoveToE.Checked Then
                                        ' Slot 5 receives from slot 4.
                                        MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                        Counter += 1
                                    End If
                                    If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        ' In modes 2 and 3, slot 4 is reset to "0" here after its
                                        ' destinations have been handled.
                                        row.Quantity4 = "0"
                                        row.Prdt4 = "0"
                                        row.Trans4 = "0"
                                        row.SiteName4 = "0"
                                        If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                    End If
                                ElseIf cbxMoveE.Checked Then
                                    ' Source E is the last of the ElseIf chain. It runs only when
                                    ' MoveA to MoveD are all unchecked, and it never tests
                                    ' MoveToE.
                                    If cbxMoveToA.Checked Then
                                        ' Slot 1 receives from slot 5.
                                        MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                        Counter += 1
                                    End If
                                    If cbxMovetoB.Checked Then
                                        ' Slot 2 receives from slot 5.
                                        MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                        Counter += 1
                                    End If
                                    If cbxMoveToC.Checked Then
                                        ' Slot 3 receives from slot 5.
                                        MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                        Counter += 1
                                    End If
                                    If cbxMoveToD.Checked Then
                                        ' Slot 4 receives from slot 5.
                                        MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                        Counter += 1
                                    End If
                                    If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        ' Slot 5 is cleared last, after slots 1 to 4 have been
                                        ' handled.
                                        row.Quantity5 = "0"
                                        row.Prdt5 = "0"
                                        row.Trans5 = "0"
                                        row.SiteName5 = "0"
                                        If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                    End If
                                End If
                            End If
                        End If
                        ' Ends the scan once a row's ID passes intFinish. This relies on SiteTable
                        ' rows coming in ascending ID order: a row inside the range that appears
                        ' after a higher ID would never be reached. The row that triggers the exit
                        ' is outside the range and has already been left unchanged.
                        If LastID > intFinish Then
                            ' Leaves the loop at once. Rows after this one in SiteTable are
                            ' neither changed nor counted.
                            Exit For
                        End If
                    Else
                        ' Reversed-range copy of the block above. The bounds are swapped in the
                        ' test, so IDs from intFinish up to intStart inclusive are affected.
                        If row.ID <= intStart And row.ID >= intFinish Then
                            ' The same site categories, 32 and 33, are eligible as in the
                            ' ascending branch.
                            If SiteCat = 32 Or SiteCat = 33 Then
                                ' The first checked Move box from A to E picks the source slot, as
                                ' in the ascending branch.
                                If cbxMoveA.Checked Then
                                    If cbxMovetoB.Checked Then
                                        ' Slot 2 receives from slot 1, with the destination fields
                                        ' passed first.
                                        MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                        Counter += 1
                                    End If
                                    If cbxMoveToC.Checked Then
                                        ' Slot 3 receives from slot 1.
                                        MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                        Counter += 1
                                    End If
                                    If cbxMoveToD.Checked Then
                                        ' Slot 4 receives from slot 1.
                                        MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                        Counter += 1
                                    End If
                                    If cbxMoveToE.Checked Then
                                        ' Slot 5 receives from slot 1.
                                        MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                        Counter += 1
                                    End If
                                    ' Clears the source only after its destinations are filled, as
                                    ' in the ascending branch.
                                    If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        ' Slot 1 is reset only after slots 2 to 5 have been
                                        ' handled. Its AddSiteName and NewSiteName fields are left
                                        ' as they were.
                                        row.Quantity1 = "0"
                                        row.Prdt1 = "0"
                                        row.Trans1 = "0"
                                        row.SiteName1 = "0"
                                        If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                    End If
                                ElseIf cbxMoveB.Checked Then
                                    ' Source B in a reversed range: destinations A, C, D and E.
                                    If cbxMoveToA.Checked Then
                                        MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                        Counter += 1
                                    End If
                                    If cbxMoveToC.Checked Then
                                        ' Slot 3 receives from slot 2.
                                        MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                        Counter += 1
                                    End If
                                    If cbxMoveToD.Checked Then
                                        ' Slot 4 receives from slot 2.
                                        MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                        Counter += 1
                                    End If
                                    If cbxMoveToE.Checked Then
                                        ' Slot 5 receives from slot 2.
                                        MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                        Counter += 1
                                    End If
                                    If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        ' In modes 2 and 3, slot 2 is reset after its
                                        ' destinations.
                                        row.Quantity2 = "0"
                                        row.Prdt2 = "0"
                                        row.Trans2 = "0"
                                        row.SiteName2 = "0"
                                        If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                    End If
                                ElseIf cbxMoveC.Checked Then
                                    ' Source C in a reversed range: destinations A, B, D and E.
                                    If cbxMoveToA.Checked Then
                                        MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                        Counter += 1
                                    End If
                                    If cbxMovetoB.Checked Then
                                        MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                        Counter += 1
                                    End If
                                    If cbxMoveToD.Checked Then
                                        MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                        Counter += 1
                                    End If
                                    If cbxMoveToE.Checked Then
                                        MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                        Counter += 1
                                    End If
                                    If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        ' In modes 2 and 3, slot 3 is reset after its
                                        ' destinations.
                                        row.Quantity3 = "0"
                                        row.Prdt3 = "0"
                                        row.Trans3 = "0"
                                        row.SiteName3 = "0"
                                        If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                    End If
                                ElseIf cbxMoveD.Checked Then
                                    ' Source D in a reversed range: destinations A, B, C and E.
                                    If cbxMoveToA.Checked Then
                                        MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                        Counter += 1
                                    End If
                                    If cbxMovetoB.Checked Then
                                        MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                        Counter += 1
                                    End If
                                    If cbxMoveToC.Checked Then
                                        MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                        Counter += 1
                                    End If
                                    If cbxMoveToE.Checked Then
                                        MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                        Counter += 1
                                    End If
                                    If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        ' In modes 2 and 3, slot 4 is reset after its
                                        ' destinations.
                                        row.Quantity4 = "0"
                                        row.Prdt4 = "0"
                                        row.Trans4 = "0"
                                        row.SiteName4 = "0"
                                        If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                    End If
                                ElseIf cbxMoveE.Checked Then
                                    ' Source E in a reversed range: destinations A to D.
                                    If cbxMoveToA.Checked Then
                                        MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                        Counter += 1
                                    End If
                                    If cbxMovetoB.Checked Then
                                        MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                        Counter += 1
                                    End If
                                    If cbxMoveToC.Checked Then
                                        MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                        Counter += 1
                                    End If
                                    If cbxMoveToD.Checked Then
                                        MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                        Counter += 1
                                    End If
                                    If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                        ' In modes 2 and 3, slot 5 is reset after its
                                        ' destinations.
                                        row.Quantity5 = "0"
                                        row.Prdt5 = "0"
                                        row.Trans5 = "0"
                                        row.SiteName5 = "0"
                                        If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                    End If
                                End If
                            End If
                        End If
                        ' Same early exit for a reversed range, where intStart is the upper bound.
                        ' With intStart 40 and intFinish 25, the loop stops at the first row whose
                        ' ID exceeds 40, after rows 25 to 40 have been handled.
                        If LastID > intStart Then
                            ' Leaves the loop before the rest of SiteTable is visited. The row
                            ' that triggered the exit was already skipped by the range test.
                            Exit For
                        End If
                    End If
                Next
                ' Saves every slot change from the range scan in one Update call.
                SiteDA.Update(SiteTable)
            Else
                ' Reached only in demand mode when no range is highlighted. The user chooses
                ' between every eligible stop and only the selected ones.
                Dim SiteMSGBX As Integer = MessageBox.Show("Yes - Update ALL Stops? " & vbNewLine & " No - Update only 'Selected' Stops?" & vbNewLine & " Cancel", "No Stops have been highlighted", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                ' 6 and 7 are the DialogResult values for Yes and No. Cancel, or closing the box,
                ' matches neither branch: nothing changes, and the message still reports 0
                ' records.
                If SiteMSGBX = 6 Then
                    ' Yes: every row is scanned with no ID bounds and no early exit. The same slot
                    ' rules apply to site categories 32 and 33.
                    For Each row As Database1DataSet.SiteLocationRow In SiteTable.Rows
                        ' The Yes path treats every site-category 32 or 33 row the same way,
                        ' whatever its ID. It has no early exit, so every row of SiteTable is
                        ' read.
                        SiteCat = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                        ' Both site categories 32 and 33 count as stops on this path.
                        If SiteCat = 32 Or SiteCat = 33 Then
                            ' The first checked source box wins, so ticking MoveA and MoveC
                            ' together uses slot 1 only.
                            If cbxMoveA.Checked Then
                                If cbxMovetoB.Checked Then
                                    ' Slot 2 receives from slot 1, with the same argument order as
                                    ' the range loops.
                                    MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                    Counter += 1
                                End If
                                If cbxMoveToC.Checked Then
                                    ' Slot 3 receives from slot 1.
                                    MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                    Counter += 1
                                End If
                                If cbxMoveToD.Checked Then
                                    ' Slot 4 receives from slot 1.
                                    MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                    Counter += 1
                                End If
                                If cbxMoveToE.Checked Then
                                    ' Slot 5 receives from slot 1.
                                    MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                    Counter += 1
                                End If
                                ' Same ordering rule: the source slot is cleared only after all
                                ' destinations have received from it.
                                If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                    ' Slot 1 is cleared only after slots 2 to 5 have been handled.
                                    row.Quantity1 = "0"
                                    row.Prdt1 = "0"
                                    row.Trans1 = "0"
                                    row.SiteName1 = "0"
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                End If
                            ElseIf cbxMoveB.Checked Then
                                ' Source B on the all-stops path: destinations A, C, D and E.
                                If cbxMoveToA.Checked Then
                                    MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                    Counter += 1
                                End If
                                If cbxMoveToC.Checked Then
                                    MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                    Counter += 1
                                End If
                                If cbxMoveToD.Checked Then
                                    MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                    Counter += 1
                                End If
                                If cbxMoveToE.Checked Then
                                    MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                    Counter += 1
                                End If
                                If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                    ' Slot 2 is reset after its destinations in modes 2 and 3.
                                    row.Quantity2 = "0"
                                    row.Prdt2 = "0"
                                    row.Trans2 = "0"
                                    row.SiteName2 = "0"
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                End If
                            ElseIf cbxMoveC.Checked Then
                                ' Source C on the all-stops path: destinations A, B, D and E.
                                If cbxMoveToA.Checked Then
                                    MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                    Counter += 1
                                End If
                                If cbxMovetoB.Checked Then
                                    MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                    Counter += 1
                                End If
                                If cbxMoveToD.Checked Then
                                    MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                    Counter += 1
                                End If
                                If cbxMoveToE.Checked Then
                                    MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                    Counter += 1
                                End If
                                If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                    ' Slot 3 is reset after its destinations in modes 2 and 3.
                                    row.Quantity3 = "0"
                                    row.Prdt3 = "0"
                                    row.Trans3 = "0"
                                    row.SiteName3 = "0"
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                End If
                            ElseIf cbxMoveD.Checked Then
                                ' Source D on the all-stops path: destinations A, B, C and E.
                                If cbxMoveToA.Checked Then
                                    MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                    Counter += 1
                                End If
                                If cbxMovetoB.Checked Then
                                    MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                    Counter += 1
                                End If
                                If cbxMoveToC.Checked Then
                                    MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                    Counter += 1
                                End If
                                If cbxMoveToE.Checked Then
                                    MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                    Counter += 1
                                End If
                                If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                    ' Slot 4 is reset after its destinations in modes 2 and 3.
                                    row.Quantity4 = "0"
                                    row.Prdt4 = "0"
                                    row.Trans4 = "0"
                                    row.SiteName4 = "0"
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                End If
                            ElseIf cbxMoveE.Checked Then
                                ' Source E on the all-stops path: destinations A to D.
                                If cbxMoveToA.Checked Then
                                    MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                    Counter += 1
                                End If
                                If cbxMovetoB.Checked Then
                                    MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                    Counter += 1
                                End If
                                If cbxMoveToC.Checked Then
                                    MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                    Counter += 1
                                End If
                                If cbxMoveToD.Checked Then
                                    MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                    Counter += 1
                                End If
                                If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                    ' Slot 5 is reset after its destinations in modes 2 and 3.
                                    row.Quantity5 = "0"
                                    row.Prdt5 = "0"
                                    row.Trans5 = "0"
                                    row.SiteName5 = "0"
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                End If
                            End If
                        End If
                    Next
                    ' Saves the all-stops changes in one call.
                    SiteDA.Update(SiteTable)
                ElseIf SiteMSGBX = 7 Then
                    ' No: same slot rules, but limited to the rows counted as selected.
                    For Each row As Database1DataSet.SiteLocationRow In SiteTable.Rows
                        ' The site category is read again for every row, because this path also
                        ' scans the whole table with no ID bounds.
                        SiteCat = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                        ' Only site category 33 is handled here, and this branch treats it as the
                        ' 'Selected' stops. Category 32 rows are skipped.
                        If SiteCat = 33 Then
                            ' The same first-match choice of source slot applies to the selected
                            ' stops.
                            If cbxMoveA.Checked Then
                                If cbxMovetoB.Checked Then
                                    ' Slot 2 receives from slot 1 for a selected stop.
                                    MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                    Counter += 1
                                End If
                                If cbxMoveToC.Checked Then
                                    ' Slot 3 receives from slot 1.
                                    MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                    Counter += 1
                                End If
                                If cbxMoveToD.Checked Then
                                    ' Slot 4 receives from slot 1.
                                    MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                    Counter += 1
                                End If
                                If cbxMoveToE.Checked Then
                                    ' Slot 5 receives from slot 1.
                                    MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1)
                                    Counter += 1
                                End If
                                ' Modes 2 and 3 clear the selected stop's source slot after its
                                ' destinations are filled.
                                If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                    ' In mode 3 with source A, each selected stop adds exactly 1,
                                    ' because the MoveTo boxes were unchecked before the loop.
                                    row.Quantity1 = "0"
                                    row.Prdt1 = "0"
                                    row.Trans1 = "0"
                                    row.SiteName1 = "0"
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                End If
                            ElseIf cbxMoveB.Checked Then
                                ' Source B for the selected stops: destinations A, C, D and E.
                                If cbxMoveToA.Checked Then
                                    MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                    Counter += 1
                                End If
                                If cbxMoveToC.Checked Then
                                    MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                    Counter += 1
                                End If
                                If cbxMoveToD.Checked Then
                                    MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                    Counter += 1
                                End If
                                If cbxMoveToE.Checked Then
                                    MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2)
                                    Counter += 1
                                End If
                                If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                    ' Slot 2 is reset after its destinations.
                                    row.Quantity2 = "0"
                                    row.Prdt2 = "0"
                                    row.Trans2 = "0"
                                    row.SiteName2 = "0"
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                End If
                            ElseIf cbxMoveC.Checked Then
                                ' Source C for the selected stops: destinations A, B, D and E.
                                If cbxMoveToA.Checked Then
                                    MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                    Counter += 1
                                End If
                                If cbxMovetoB.Checked Then
                                    MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                    Counter += 1
                                End If
                                If cbxMoveToD.Checked Then
                                    MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                    Counter += 1
                                End If
                                If cbxMoveToE.Checked Then
                                    MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3)
                                    Counter += 1
                                End If
                                If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                    ' Slot 3 is reset after its destinations.
                                    row.Quantity3 = "0"
                                    row.Prdt3 = "0"
                                    row.Trans3 = "0"
                                    row.SiteName3 = "0"
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                End If
                            ElseIf cbxMoveD.Checked Then
                                ' Source D for the selected stops: destinations A, B, C and E.
                                If cbxMoveToA.Checked Then
                                    MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                    Counter += 1
                                End If
                                If cbxMovetoB.Checked Then
                                    MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                    Counter += 1
                                End If
                                If cbxMoveToC.Checked Then
                                    MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                    Counter += 1
                                End If
                                If cbxMoveToE.Checked Then
                                    MoveORCopy(row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5, row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4)
                                    Counter += 1
                                End If
                                If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                    ' Slot 4 is reset after its destinations.
                                    row.Quantity4 = "0"
                                    row.Prdt4 = "0"
                                    row.Trans4 = "0"
                                    row.SiteName4 = "0"
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                End If
                            ElseIf cbxMoveE.Checked Then
                                ' Source E for the selected stops: destinations A to D.
                                If cbxMoveToA.Checked Then
                                    MoveORCopy(row.Quantity1, row.Prdt1, row.Trans1, row.AddSiteName1, row.SiteName1, row.NewSiteName1, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                    Counter += 1
                                End If
                                If cbxMovetoB.Checked Then
                                    MoveORCopy(row.Quantity2, row.Prdt2, row.Trans2, row.AddSiteName2, row.SiteName2, row.NewSiteName2, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                    Counter += 1
                                End If
                                If cbxMoveToC.Checked Then
                                    MoveORCopy(row.Quantity3, row.Prdt3, row.Trans3, row.AddSiteName3, row.SiteName3, row.NewSiteName3, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                    Counter += 1
                                End If
                                If cbxMoveToD.Checked Then
                                    MoveORCopy(row.Quantity4, row.Prdt4, row.Trans4, row.AddSiteName4, row.SiteName4, row.NewSiteName4, row.Quantity5, row.Prdt5, row.Trans5, row.AddSiteName5, row.SiteName5, row.NewSiteName5)
                                    Counter += 1
                                End If
                                If value = clsGeoWhatIf.MoveOrCopy.replace Or value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then
                                    ' Slot 5 is reset after its destinations.
                                    row.Quantity5 = "0"
                                    row.Prdt5 = "0"
                                    row.Trans5 = "0"
                                    row.SiteName5 = "0"
                                    If value = clsGeoWhatIf.MoveOrCopy.eraseonlyfromX Then Counter += 1
                                End If
                            End If
                        End If
                    Next
                    ' Saves the selected-stop changes in one call.
                    SiteDA.Update(SiteTable)
                End If
            End If
        End If
        ' Shown after every run, including when Cancel was chosen or no row matched.
        MessageBox.Show("Updated " & Counter.ToString & " records.")
        ' tbxCopyRegion is cleared whichever branch ran.
        tbxCopyRegion.Text = ""


        ' DailyDA gets its adapter from New at the start and is not reassigned before this point,
        ' so this block runs on every path that reaches the end without an exception.
        If DailyDA IsNot Nothing Then
            ' Releases the adapter whose only use was the initial fill into SiteDT.
            DailyDA.Dispose()
            ' Closes the connection DailyDA used for that fill.
            DailyDA.Connection.Close()
            DailyDA = Nothing
            ' SiteDT is released together with DailyDA. SiteTable, which holds the saved edits, is
            ' not touched here.
            SiteDT = Nothing
        End If
    End Sub
#End Region

End Class
