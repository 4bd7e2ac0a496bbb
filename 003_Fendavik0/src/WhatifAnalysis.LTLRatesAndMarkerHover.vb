' Two button handlers rescale rate values stored as text in the SiteLocation table and save them
' back, and ten hover handlers each make a check box visible. Both rate handlers fill a table
' through a table adapter and walk its rows. They pick rows by the inclusive ID range in the
' shared intStart and intFinish fields, in either order, and by site category. They rewrite rate
' text in place, push the changed rows back through the same adapter and report how many rows were
' counted. The LTL handler sets rates to a percentage of their old value, while the non-LTL
' handler raises or lowers up to five transport rates by separate percentages. Each hover handler
' calls FacilityMapping with its own index before showing the matching check box.
Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    ' Private Property objSiteList As SiteList   (duplicate: the field is WhatifAnalysis.vb Dim WithEvents objSiteList)

    Private Sub ChangeLTLRates(sender As System.Object, e As System.EventArgs) Handles btnChangeLTLRates.Click
        ' Handles the LTL rate button. In every selected LTL row, the nine rate fields
        ' NewSiteName1 to NewSiteName4 and Prdt1 to Prdt5 are multiplied by the entered percentage
        ' over 100, then the table is saved. The rows that are edited and saved all come from
        ' dtsiteloc1 through tasiteloc.
        Dim adsiteloc As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtsiteloc As New Database1DataSet.SiteLocationDataTable
        Dim tasiteloc As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtrcount As Integer
        Dim dtsiteloc1 As New Database1DataSet.SiteLocationDataTable
        ' Loads every SiteLocation row into the table the loop edits; the later Update writes back
        ' only the rows whose fields change after this fill.
        tasiteloc.Fill(dtsiteloc1)
        dtrcount = 0
        adsiteloc.Fill(dtsiteloc)
        ' Replaces the shared objSiteList field with a new instance before any row is touched;
        ' this method does not read it again.
        objSiteList = New SiteList
        Dim intSiteCategory As Integer
        ' A bound equal to Nothing, which is zero for a numeric field, counts as no selection, so
        ' both bounds must be set to take the range branch; otherwise the user is asked whether to
        ' change every row. And does not short-circuit, so both comparisons are always evaluated.
        If intStart <> Nothing And intFinish <> Nothing Then
            For Each siteloc As Database1DataSet.SiteLocationRow In dtsiteloc1.Rows
                Dim varSiteID As Integer = siteloc.ID
                ' ReadSiteCategory turns the row's SiteCategories value into a number; this
                ' handler changes only rows in categories 0 and 1.
                intSiteCategory = ReadSiteCategory(siteloc.SiteCategories, "SiteCategories")
                ' The range is inclusive and may be given either way round: with intStart 12 and
                ' intFinish 15, IDs 12 through 15 qualify, and with 15 and 12 the Else branch
                ' below selects the same four IDs.
                If intStart <= intFinish Then
                    If (siteloc.ID >= intStart And siteloc.ID <= intFinish) Then
                        ' Rows whose NewSiteName contains DEFAULTS are left alone even when their
                        ' ID and category match; Contains is case-sensitive, so only that exact
                        ' capitalisation is excluded.
                        If (intSiteCategory = 1 Or intSiteCategory = 0) And Not siteloc.NewSiteName.Contains("DEFAULTS") Then
                            ' The entry is validated inside the loop, on the first row that passes
                            ' the filters. The text is the same for every row, so bad input stops
                            ' the loop before any row is edited. The save that follows then writes
                            ' nothing and the count shown is 0.
                            If Not String.IsNullOrEmpty(tbxChangeLTLRates.Text) And Not String.IsNullOrWhiteSpace(tbxChangeLTLRates.Text) Then
                                ' Text with a percent sign, or anything IsNumeric rejects, stops
                                ' the run: 80% and abc are refused, while plain 80 passes. Exit
                                ' For leaves only the loop, so the save and the count message
                                ' still run.
                                If tbxChangeLTLRates.Text.Contains("%") Or Not IsNumeric(tbxChangeLTLRates.Text) Then
                                    MessageBox.Show("Enter Percentage.  DO NOT Enter a Percent Sign.")
                                    Exit For
                                End If
                                ' Only rows whose name contains LTL are rescaled and counted; a
                                ' filtered row without LTL is passed over silently.
                                If siteloc.NewSiteName.Contains("LTL") Then
                                    ' The new rate is the old rate times the entered percentage
                                    ' over 100, which sets the rate rather than adding to it. For
                                    ' example, 250 with 80 gives 200, and 100 leaves the rate
                                    ' unchanged. The stored text must convert to Decimal, or the
                                    ' conversion throws before any save.
                                    Dim strLTLRate1 As String = CType((CType(siteloc.NewSiteName1, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    ' The result is kept as text of at most 10 characters.
                                    ' Remove(10) keeps the first ten characters without rounding,
                                    ' so 0.123456789012 is stored as 0.12345678, and shorter
                                    ' results are stored unchanged.
                                    If strLTLRate1.Length > 10 Then
                                        siteloc.NewSiteName1 = strLTLRate1.Remove(10)
                                    Else
                                        siteloc.NewSiteName1 = strLTLRate1
                                    End If
                                    ' Each field is converted and rescaled on its own. A later
                                    ' field that does not convert throws after the earlier fields
                                    ' of the same row have already been changed in memory.
                                    Dim strLTLRate2 As String = CType((CType(siteloc.NewSiteName2, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate2.Length > 10 Then
                                        siteloc.NewSiteName2 = strLTLRate2.Remove(10)
                                    Else
                                        siteloc.NewSiteName2 = strLTLRate2
                                    End If
                                    Dim strLTLRate3 As String = CType((CType(siteloc.NewSiteName3, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate3.Length > 10 Then
                                        siteloc.NewSiteName3 = strLTLRate3.Remove(10)
                                    Else
                                        siteloc.NewSiteName3 = strLTLRate3
                                    End If
                                    Dim strLTLRate4 As String = CType((CType(siteloc.NewSiteName4, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate4.Length > 10 Then
                                        siteloc.NewSiteName4 = strLTLRate4.Remove(10)
                                    Else
                                        siteloc.NewSiteName4 = strLTLRate4
                                    End If

                                    ' Prdt1 to Prdt5 take the same percentage as the four
                                    ' NewSiteName fields, so one entry rescales all nine rate
                                    ' values of the row.
                                    Dim strLTLRate5 As String = CType((CType(siteloc.Prdt1, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate5.Length > 10 Then
                                        siteloc.Prdt1 = strLTLRate5.Remove(10)
                                    Else
                                        siteloc.Prdt1 = strLTLRate5
                                    End If
                                    Dim strLTLRate6 As String = CType((CType(siteloc.Prdt2, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate6.Length > 10 Then
                                        siteloc.Prdt2 = strLTLRate6.Remove(10)
                                    Else
                                        siteloc.Prdt2 = strLTLRate6
                                    End If
                                    Dim strLTLRate7 As String = CType((CType(siteloc.Prdt3, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate7.Length > 10 Then
                                        siteloc.Prdt3 = strLTLRate7.Remove(10)
                                    Else
                                        siteloc.Prdt3 = strLTLRate7
                                    End If
                                    Dim strLTLRate8 As String = CType((CType(siteloc.Prdt4, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate8.Length > 10 Then
                                        siteloc.Prdt4 = strLTLRate8.Remove(10)
                                    Else
                                        siteloc.Prdt4 = strLTLRate8
                                    End If
                                    Dim strLTLRate9 As String = CType((CType(siteloc.Prdt5, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate9.Length > 10 Then
                                        siteloc.Prdt5 = strLTLRate9.Remove(10)
                                    Else
                                        siteloc.Prdt5 = strLTLRate9
                                    End If
                                    ' The row is counted once whether or not its text actually
                                    ' changed, for example with an entry of 100.
                                    dtrcount = dtrcount + 1
                                End If
                            Else
                                ' Reached when the entry is empty or only whitespace; the loop
                                ' stops before any edit and the save below runs with nothing to
                                ' write.
                                MessageBox.Show("Enter Percentage.  DO NOT Enter a Percent Sign.")
                                Exit For
                            End If
                        End If
                    End If
                Else
                    ' Reversed range: with intStart above intFinish the bounds swap roles, so 15
                    ' and 12 still select IDs 12 through 15. The body repeats the ascending branch
                    ' step for step, so a change to one branch must be copied to the other.
                    If (siteloc.ID <= intStart And siteloc.ID >= intFinish) Then
                        If (intSiteCategory = 1 Or intSiteCategory = 0) And Not siteloc.NewSiteName.Contains("DEFAULTS") Then
                            If Not String.IsNullOrEmpty(tbxChangeLTLRates.Text) And Not String.IsNullOrWhiteSpace(tbxChangeLTLRates.Text) Then
                                If tbxChangeLTLRates.Text.Contains("%") Or Not IsNumeric(tbxChangeLTLRates.Text) Then
                                    MessageBox.Show("Enter Percentage.  DO NOT Enter a Percent Sign.")
                                    Exit For
                                End If
                                If siteloc.NewSiteName.Contains("LTL") Then
                                    ' Same rescale as the ascending branch. The variable numbers
                                    ' are shifted by one, but each variable is still written back
                                    ' to the field it was read from.
                                    Dim strLTLRate As String = CType((CType(siteloc.NewSiteName1, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate.Length > 10 Then
                                        siteloc.NewSiteName1 = strLTLRate.Remove(10)
                                    Else
                                        siteloc.NewSiteName1 = strLTLRate
                                    End If
                                    Dim strLTLRate1 As String = CType((CType(siteloc.NewSiteName2, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate1.Length > 10 Then
                                        siteloc.NewSiteName2 = strLTLRate1.Remove(10)
                                    Else
                                        siteloc.NewSiteName2 = strLTLRate1
                                    End If
                                    Dim strLTLRate2 As String = CType((CType(siteloc.NewSiteName3, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate2.Length > 10 Then
                                        siteloc.NewSiteName3 = strLTLRate2.Remove(10)
                                    Else
                                        siteloc.NewSiteName3 = strLTLRate2
                                    End If
                                    Dim strLTLRate3 As String = CType((CType(siteloc.NewSiteName4, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate3.Length > 10 Then
                                        siteloc.NewSiteName4 = strLTLRate3.Remove(10)
                                    Else
                                        siteloc.NewSiteName4 = strLTLRate3
                                    End If

                                    Dim strLTLRate4 As String = CType((CType(siteloc.Prdt1, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate4.Length > 10 Then
                                        siteloc.Prdt1 = strLTLRate4.Remove(10)
                                    Else
                                        siteloc.Prdt1 = strLTLRate4
                                    End If
                                    Dim strLTLRate5 As String = CType((CType(siteloc.Prdt2, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate5.Length > 10 Then
                                        siteloc.Prdt2 = strLTLRate5.Remove(10)
                                    Else
                                        siteloc.Prdt2 = strLTLRate5
                                    End If
                                    Dim strLTLRate6 As String = CType((CType(siteloc.Prdt3, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate6.Length > 10 Then
                                        siteloc.Prdt3 = strLTLRate6.Remove(10)
                                    Else
                                        siteloc.Prdt3 = strLTLRate6
                                    End If
                                    Dim strLTLRate7 As String = CType((CType(siteloc.Prdt4, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate7.Length > 10 Then
                                        siteloc.Prdt4 = strLTLRate7.Remove(10)
                                    Else
                                        siteloc.Prdt4 = strLTLRate7
                                    End If
                                    Dim strLTLRate8 As String = CType((CType(siteloc.Prdt5, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                    If strLTLRate8.Length > 10 Then
                                        siteloc.Prdt5 = strLTLRate8.Remove(10)
                                    Else
                                        siteloc.Prdt5 = strLTLRate8
                                    End If
                                    dtrcount = dtrcount + 1

                                End If
                            Else
                                MessageBox.Show("Enter Percentage.  DO NOT Enter a Percent Sign.")
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next
            ' Writes the edited rows back through the adapter that filled the table. It also runs
            ' after Exit For, and then holds only what was changed before the loop stopped.
            tasiteloc.Update(dtsiteloc1)
        Else
            ' With no range selected, the user confirms whether to apply the change to every row.
            ' Answering No leaves the table untouched, and the count message reports 0.
            Dim resp1 = MessageBox.Show("You have not selected any rates.  Modify ALL rates?", "LogOff Message", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            If resp1 = DialogResult.Yes Then
                For Each siteloc As Database1DataSet.SiteLocationRow In dtsiteloc1.Rows
                    Dim varSiteID As Integer = siteloc.ID
                    intSiteCategory = ReadSiteCategory(siteloc.SiteCategories, "SiteCategories")

                    ' Without a range, the only filters are category 0 or 1 and the DEFAULTS
                    ' exclusion; validation, rescaling and counting follow the range branches
                    ' exactly.
                    If (intSiteCategory = 1 Or intSiteCategory = 0) And Not siteloc.NewSiteName.Contains("DEFAULTS") Then
                        ' The empty and whitespace checks come first, so an all-blank entry shows
                        ' the same message and stops the loop.
                        If Not String.IsNullOrEmpty(tbxChangeLTLRates.Text) And Not String.IsNullOrWhiteSpace(tbxChangeLTLRates.Text) Then
                            If tbxChangeLTLRates.Text.Contains("%") Or Not IsNumeric(tbxChangeLTLRates.Text) Then
                                MessageBox.Show("Enter Percentage.  DO NOT Enter a Percent Sign.")
                                Exit For
                            End If
                            If siteloc.NewSiteName.Contains("LTL") Then
                                Dim strLTLRate As String = CType((CType(siteloc.NewSiteName1, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                If strLTLRate.Length > 10 Then
                                    siteloc.NewSiteName1 = strLTLRate.Remove(10)
                                Else
                                    siteloc.NewSiteName1 = strLTLRate
                                End If
                                Dim strLTLRate1 As String = CType((CType(siteloc.NewSiteName2, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                If strLTLRate1.Length > 10 Then
                                    siteloc.NewSiteName2 = strLTLRate1.Remove(10)
                                Else
                                    siteloc.NewSiteName2 = strLTLRate1
                                End If
                                Dim strLTLRate2 As String = CType((CType(siteloc.NewSiteName3, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                If strLTLRate2.Length > 10 Then
                                    siteloc.NewSiteName3 = strLTLRate2.Remove(10)
                                Else
                                    siteloc.NewSiteName3 = strLTLRate2
                                End If
                                Dim strLTLRate3 As String = CType((CType(siteloc.NewSiteName4, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                If strLTLRate3.Length > 10 Then
                                    siteloc.NewSiteName4 = strLTLRate3.Remove(10)
                                Else
                                    siteloc.NewSiteName4 = strLTLRate3
                                End If

                                Dim strLTLRate4 As String = CType((CType(siteloc.Prdt1, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                If strLTLRate4.Length > 10 Then
                                    siteloc.Prdt1 = strLTLRate4.Remove(10)
                                Else
                                    siteloc.Prdt1 = strLTLRate4
                                End If
                                Dim strLTLRate5 As String = CType((CType(siteloc.Prdt2, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                If strLTLRate5.Length > 10 Then
                                    siteloc.Prdt2 = strLTLRate5.Remove(10)
                                Else
                                    siteloc.Prdt2 = strLTLRate5
                                End If
                                Dim strLTLRate6 As String = CType((CType(siteloc.Prdt3, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                If strLTLRate6.Length > 10 Then
                                    siteloc.Prdt3 = strLTLRate6.Remove(10)
                                Else
                                    siteloc.Prdt3 = strLTLRate6
                                End If
                                Dim strLTLRate7 As String = CType((CType(siteloc.Prdt4, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                If strLTLRate7.Length > 10 Then
                                    siteloc.Prdt4 = strLTLRate7.Remove(10)
                                Else
                                    siteloc.Prdt4 = strLTLRate7
                                End If
                                Dim strLTLRate8 As String = CType((CType(siteloc.Prdt5, Decimal) * CType(tbxChangeLTLRates.Text, Decimal) / 100), String)
                                If strLTLRate8.Length > 10 Then
                                    siteloc.Prdt5 = strLTLRate8.Remove(10)
                                Else
                                    siteloc.Prdt5 = strLTLRate8
                                End If
                                dtrcount = dtrcount + 1
                            End If
                        Else
                            MessageBox.Show("Enter Percentage.  DO NOT Enter a Percent Sign.")
                            Exit For
                        End If
                    End If
                Next
                ' Saved only on Yes; a No answer skips both the loop and the save.
                tasiteloc.Update(dtsiteloc1)
            End If
        End If
        ' dtrcount is the number of LTL rows rescaled. It is shown on all three paths, including
        ' after invalid input or a No answer.
        MessageBox.Show("Updated " + dtrcount.ToString + " records.")


        ' Disposes adsiteloc, closes its connection and clears the local references to it and
        ' dtsiteloc.
        If adsiteloc IsNot Nothing Then
            adsiteloc.Dispose()
            adsiteloc.Connection.Close()
            adsiteloc = Nothing
            dtsiteloc = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Handles the non-LTL rate button. For each selected non-LTL row in categories 1 to 17, Trans1
    ''' to Trans5 are each raised or lowered by the percentage in the matching box tbxNonLTLRate1 to
    ''' tbxNonLTLRate5, then the table is saved. A blank or non-numeric box leaves its field
    ''' unchanged instead of stopping the run.
    ''' </summary>
    Private Sub ChangeNonLTLRates(sender As System.Object, e As System.EventArgs) Handles btnChangeNonLTLRatePercentage.Click
        Dim adsiteloc As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtsiteloc As New Database1DataSet.SiteLocationDataTable
        Dim tasiteloc As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtrcount As Integer
        Dim dtsiteloc1 As New Database1DataSet.SiteLocationDataTable

        ' As in the LTL handler, only dtsiteloc1 is edited and saved, through tasiteloc.
        tasiteloc.Fill(dtsiteloc1)
        dtrcount = 0
        adsiteloc.Fill(dtsiteloc)
        objSiteList = New SiteList
        ' There is no apply-to-all option here. Without both bounds set, a message is shown,
        ' nothing is saved and the count reported is 0.
        If intStart <> Nothing And intFinish <> Nothing Then
            For Each siteloc As Database1DataSet.SiteLocationRow In dtsiteloc1.Rows
                Dim varSiteID As Integer = siteloc.ID
                Dim intSiteCategory As Integer = ReadSiteCategory(siteloc.SiteCategories, "SiteCategories")
                If intStart <= intFinish Then
                    If (siteloc.ID >= intStart And siteloc.ID <= intFinish) Then
                        ' Categories 1 through 17 inclusive qualify. Category 0, which the LTL
                        ' handler accepts, is excluded, and there is no DEFAULTS name check.
                        If intSiteCategory >= 1 And intSiteCategory <= 17 Then
                            ' Only a percent sign in any of the five boxes stops the run, and the
                            ' check fires on the first qualifying row before anything is edited.
                            ' Non-numeric text is not reported; that box is simply skipped below.
                            If tbxNonLTLRate1.Text.Contains("%") Or tbxNonLTLRate2.Text.Contains("%") Or tbxNonLTLRate3.Text.Contains("%") Or tbxNonLTLRate4.Text.Contains("%") Or tbxNonLTLRate5.Text.Contains("%") Then
                                MessageBox.Show("Enter Percentage (e.g., 25).  DO NOT Enter a Percent Sign.")
                                Exit For
                            End If
                            ' In the ascending branch, an LTL row shows a warning and is skipped,
                            ' and the loop goes on to the next row, as in the reversed-range
                            ' branch.
                            If siteloc.NewSiteName.Contains("LTL") Then
                                ' One dialog appears for each LTL row in the range, so a range
                                ' holding several LTL rows shows several dialogs in turn.
                                MessageBox.Show("This is an LTL/TL Rate.  DO NOT use Non-LTL rate changer for LTL/TL Rates.")
                                Continue For
                            End If
                            ' Applies a percentage change, not a percentage of the value: the
                            ' value becomes value times (1 + entry / 100). So 200 with 25 becomes
                            ' 250, 200 with -10 becomes 180, and 0 leaves it unchanged. AndAlso
                            ' means IsNumeric is checked only for non-empty text, and the result
                            ' is trimmed to 10 characters as in the LTL handler.
                            If tbxNonLTLRate1.Text <> "" AndAlso IsNumeric(tbxNonLTLRate1.Text) Then
                                Dim strTrans1 As String = CType((CType(siteloc.Trans1, Decimal) * (1 + (CType(tbxNonLTLRate1.Text, Decimal) / 100))), String)
                                If strTrans1.Length > 10 Then
                                    siteloc.Trans1 = strTrans1.Remove(10)
                                Else
                                    siteloc.Trans1 = strTrans1
                                End If
                            End If

                            ' Each box drives only its own field, so Trans2 uses the second box
                            ' whatever the first held.
                            If tbxNonLTLRate2.Text <> "" AndAlso IsNumeric(tbxNonLTLRate2.Text) Then
                                Dim strTrans2 As String = CType((CType(siteloc.Trans2, Decimal) * (1 + (CType(tbxNonLTLRate2.Text, Decimal) / 100))), String)
                                If strTrans2.Length > 10 Then
                                    siteloc.Trans2 = strTrans2.Remove(10)
                                Else
                                    siteloc.Trans2 = strTrans2
                                End If
                            End If

                            If tbxNonLTLRate3.Text <> "" AndAlso IsNumeric(tbxNonLTLRate3.Text) Then
                                Dim strTrans3 As String = CType((CType(siteloc.Trans3, Decimal) * (1 + (CType(tbxNonLTLRate3.Text, Decimal) / 100))), String)
                                If strTrans3.Length > 10 Then
                                    siteloc.Trans3 = strTrans3.Remove(10)
                                Else
                                    siteloc.Trans3 = strTrans3
                                End If
                            End If
                            ' The name strTrans1 is reused in the fourth and fifth blocks. Each
                            ' declaration is scoped to its own If, so here it holds the new Trans4
                            ' text.
                            If tbxNonLTLRate4.Text <> "" AndAlso IsNumeric(tbxNonLTLRate4.Text) Then
                                Dim strTrans1 As String = CType((CType(siteloc.Trans4, Decimal) * (1 + (CType(tbxNonLTLRate4.Text, Decimal) / 100))), String)
                                If strTrans1.Length > 10 Then
                                    siteloc.Trans4 = strTrans1.Remove(10)
                                Else
                                    siteloc.Trans4 = strTrans1
                                End If
                            End If
                            If tbxNonLTLRate5.Text <> "" AndAlso IsNumeric(tbxNonLTLRate5.Text) Then
                                Dim strTrans1 As String = CType((CType(siteloc.Trans5, Decimal) * (1 + (CType(tbxNonLTLRate5.Text, Decimal) / 100))), String)
                                If strTrans1.Length > 10 Then
                                    siteloc.Trans5 = strTrans1.Remove(10)
                                Else
                                    siteloc.Trans5 = strTrans1
                                End If
                            End If
                            ' The row is counted even when every box was blank or non-numeric and
                            ' nothing changed.
                            dtrcount = dtrcount + 1
                        End If
                    End If
                Else
                    ' Reversed range as in the LTL handler. Here the LTL row is skipped through
                    ' the Else instead of Continue For, with the same effect.
                    If (siteloc.ID <= intStart And siteloc.ID >= intFinish) Then
                        If intSiteCategory >= 1 And intSiteCategory <= 17 Then
                            If tbxNonLTLRate1.Text.Contains("%") Or tbxNonLTLRate2.Text.Contains("%") Or tbxNonLTLRate3.Text.Contains("%") Or tbxNonLTLRate4.Text.Contains("%") Or tbxNonLTLRate5.Text.Contains("%") Then
                                MessageBox.Show("Enter Percentage (e.g., 25).  DO NOT Enter a Percent Sign.")
                                Exit For
                            End If
                            If siteloc.NewSiteName.Contains("LTL") Then
                                MessageBox.Show("This is an LTL/TL Rate.  DO NOT use Non-LTL rate changer for LTL/TL Rates.")
                            Else
                                ' Same formula and 10-character trim as the ascending branch,
                                ' applied box by box.
                                If tbxNonLTLRate1.Text <> "" AndAlso IsNumeric(tbxNonLTLRate1.Text) Then
                                    Dim strTransa As String = CType((CType(siteloc.Trans1, Decimal) * (1 + (CType(tbxNonLTLRate1.Text, Decimal) / 100))), String)
                                    If strTransa.Length > 10 Then
                                        siteloc.Trans1 = strTransa.Remove(10)
                                    Else
                                        siteloc.Trans1 = strTransa
                                    End If
                                End If
                                If tbxNonLTLRate2.Text <> "" AndAlso IsNumeric(tbxNonLTLRate2.Text) Then
                                    Dim strTransa As String = CType((CType(siteloc.Trans2, Decimal) * (1 + (CType(tbxNonLTLRate2.Text, Decimal) / 100))), String)
                                    If strTransa.Length > 10 Then
                                        siteloc.Trans2 = strTransa.Remove(10)
                                    Else
                                        siteloc.Trans2 = strTransa
                                    End If
                                End If
                                If tbxNonLTLRate3.Text <> "" AndAlso IsNumeric(tbxNonLTLRate3.Text) Then
                                    Dim strTransa As String = CType((CType(siteloc.Trans3, Decimal) * (1 + (CType(tbxNonLTLRate3.Text, Decimal) / 100))), String)
                                    If strTransa.Length > 10 Then
                                        siteloc.Trans3 = strTransa.Remove(10)
                                    Else
                                        siteloc.Trans3 = strTransa
                                    End If
                                End If
                                If tbxNonLTLRate4.Text <> "" AndAlso IsNumeric(tbxNonLTLRate4.Text) Then
                                    Dim strTransa As String = CType((CType(siteloc.Trans4, Decimal) * (1 + (CType(tbxNonLTLRate4.Text, Decimal) / 100))), String)
                                    If strTransa.Length > 10 Then
                                        siteloc.Trans4 = strTransa.Remove(10)
                                    Else
                                        siteloc.Trans4 = strTransa
                                    End If
                                End If
                                If tbxNonLTLRate5.Text <> "" AndAlso IsNumeric(tbxNonLTLRate5.Text) Then
                                    Dim strTransa As String = CType((CType(siteloc.Trans5, Decimal) * (1 + (CType(tbxNonLTLRate5.Text, Decimal) / 100))), String)
                                    If strTransa.Length > 10 Then
                                        siteloc.Trans5 = strTransa.Remove(10)
                                    Else
                                        siteloc.Trans5 = strTransa
                                    End If
                                End If
                                ' Counted under the same rule as the ascending branch, whether or
                                ' not any field changed.
                                dtrcount = dtrcount + 1
                            End If
                        End If
                    End If
                End If
            Next
            ' Reached only when both bounds were set, so a missing selection never saves.
            tasiteloc.Update(dtsiteloc1)
        Else
            MessageBox.Show("You have not selected any sites")

        End If
        ' Reports the counted rows, including 0 after a percent-sign stop or a missing selection.
        MessageBox.Show("Updated " + dtrcount.ToString + " records.")
        ' Releases adsiteloc and its connection and clears the local references, as in the LTL
        ' handler.
        If adsiteloc IsNot Nothing Then
            adsiteloc.Dispose()
            adsiteloc.Connection.Close()
            adsiteloc = Nothing
            dtsiteloc = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Hovering over PictureBox0 calls FacilityMapping with index 0 and then makes CheckBox0
    ''' visible. Nothing in these handlers hides the check box again, so it stays shown after the
    ''' pointer leaves.
    ''' </summary>
    Private Sub CheckBox0_MouseHover(sender As System.Object, e As System.EventArgs) Handles PictureBox0.MouseHover
        FacilityMapping(0)
        CheckBox0.Visible = True
    End Sub
    ''' <summary>
    ''' Same pattern for index 1. Each of the ten handlers pairs PictureBoxN, FacilityMapping(N) and
    ''' CheckBoxN with the same number, so adding another picture box means adding a handler with
    ''' matching numbers.
    ''' </summary>
    Private Sub CheckBox1_MouseHover(sender As System.Object, e As System.EventArgs) Handles PictureBox1.MouseHover
        FacilityMapping(1)
        CheckBox1.Visible = True
    End Sub
    Private Sub CheckBox2_MouseHover(sender As System.Object, e As System.EventArgs) Handles PictureBox2.MouseHover
        FacilityMapping(2)
        CheckBox2.Visible = True
    End Sub
    Private Sub CheckBox3_MouseHover(sender As System.Object, e As System.EventArgs) Handles PictureBox3.MouseHover
        FacilityMapping(3)
        CheckBox3.Visible = True
    End Sub
    Private Sub CheckBox4_MouseHover(sender As System.Object, e As System.EventArgs) Handles PictureBox4.MouseHover
        FacilityMapping(4)
        CheckBox4.Visible = True
    End Sub
    Private Sub CheckBox5_MouseHover(sender As System.Object, e As System.EventArgs) Handles PictureBox5.MouseHover
        FacilityMapping(5)
        CheckBox5.Visible = True
    End Sub
    Private Sub CheckBox6_MouseHover(sender As System.Object, e As System.EventArgs) Handles PictureBox6.MouseHover
        FacilityMapping(6)
        CheckBox6.Visible = True
    End Sub
    Private Sub CheckBox7_MouseHover(sender As System.Object, e As System.EventArgs) Handles PictureBox7.MouseHover
        FacilityMapping(7)
        CheckBox7.Visible = True
    End Sub
    Private Sub CheckBox8_MouseHover(sender As System.Object, e As System.EventArgs) Handles PictureBox8.MouseHover
        FacilityMapping(8)
        CheckBox8.Visible = True
    End Sub
    ''' <summary>
    ''' Last of the ten handlers, for index 9.
    ''' </summary>
    Private Sub CheckBox9_MouseHover(sender As System.Object, e As System.EventArgs) Handles PictureBox9.MouseHover
        FacilityMapping(9)
        CheckBox9.Visible = True
    End Sub
End Class
