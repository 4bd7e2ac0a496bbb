Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Applies the percentages typed for alternatives A to E to the checked rate types. Each row is
    ''' changed and saved at most once per run, and the number of rows touched is reported.
    ''' </summary>
    Private Sub UpdateRates()
        'Used to update global rates:  Tax,Tariff transportation fixed and variable
        'Also updates Labor.
        Dim SiteLocationTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        ' The adapter and table are local to this call, so each run reads the current SiteLocation
        ' rows afresh and keeps no rows from an earlier run; earlier changes are seen here only
        ' once they were saved.
        Dim SiteLocationDataTable As New Database1DataSet.SiteLocationDataTable

        ' The whole SiteLocation table is loaded. All changes are made to these rows in memory and
        ' reach the database only through Update.
        SiteLocationTableAdapter.Fill(SiteLocationDataTable)

        ' objSiteList is not declared here, so the new SiteList assigned here replaces the one the
        ' rest of the control sees, before any row is read.
        objSiteList = New SiteList

        Dim iCount As Integer
        ' bSkip is an Integer that holds 0 or 1. Assigning False stores 0, and the test bSkip =
        ' False compares numerically, so it is true only while bSkip is 0.
        Dim bSkip As Integer
        ' PrevSiteCategory ends up holding the lower member of the category pair that rows must
        ' belong to in range mode. It is set once, before the main loop, and does not change
        ' during it.
        Dim PrevSiteCategory As Integer

        ' iCount counts rows, not fields. Each row can raise it by at most 1 across all five
        ' alternatives.
        iCount = 0
        ' All ten labels are reset first, so figures from an earlier run never remain beside an
        ' alternative that is not adjusted this time.
        lblorigA.Text = "0"
        lblOrigB.Text = "0"
        lblOrigC.Text = "0"
        lblOrigD.Text = "0"
        lblOrigE.Text = "0"
        ' Only the original-total labels are filled in again below; the lblnew labels keep the "0"
        ' set here for the rest of this method.
        lblnewA.Text = "0"
        lblnewB.Text = "0"
        lblNewC.Text = "0"
        lblNewD.Text = "0"
        lblNewE.Text = "0"

        ' An alternative that is not being adjusted has its original total zeroed, so its label
        ' stays "0". CLng rounds halves to the even number, so 2.5 shows as 2 and 3.5 as 4.
        If adjA = False Then
            ' origA is not declared here, so the zero remains after this method returns, and any
            ' later reader of origA sees 0 until it is set again.
            origA = 0
        Else
            ' The total is turned into a whole-number string before formatValue receives it,
            ' together with 11, so the text passed on has no decimals.
            lblorigA.Text = formatValue(CStr(CLng(origA)), 11)
        End If
        If adjB = False Then
            origB = 0
        Else
            lblOrigB.Text = formatValue(CStr(CLng(origB)), 11)
        End If
        If adjC = False Then
            origC = 0
        Else
            lblOrigC.Text = formatValue(CStr(CLng(origC)), 11)
        End If
        If adjD = False Then
            origD = 0
        Else
            lblOrigD.Text = formatValue(CStr(CLng(origD)), 11)
        End If
        ' Within this method, adjA to adjE only decide the labels and whether the totals are
        ' zeroed. Whether any row changes depends on the adjustment text boxes and the cbxAdj
        ' boxes instead.
        If adjE = False Then
            origE = 0
        Else
            lblOrigE.Text = formatValue(CStr(CLng(origE)), 11)
        End If

        Dim intCurrentSiteCategory As Integer
        Dim istart As Integer
        ' istart is 0 unless a matching start row is found, and that 0 then passes into
        ' PrevSiteCategory unchanged.
        istart = 0
        ' intStart of 0 means no start location was chosen. istart then stays 0, PrevSiteCategory
        ' stays 0, and range rows qualify only in category 0 or 1.
        If intStart <> 0 Then
            ' Only the first matching row matters, so the loop stops there. Row IDs are compared
            ' as numbers with intStart.
            For Each SiteLocationRow As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows

                ' The first row whose ID equals intStart supplies the category. If no ID matches,
                ' istart stays 0, as if no start were chosen.
                If intStart = SiteLocationRow.ID Then
                    ' The category read for the start row is the basis of the pair test used by
                    ' every range-mode alternative below.
                    istart = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories")
                    Exit For
                End If

            Next
        End If

        ' Copying keeps the raw start category in istart while PrevSiteCategory is lowered to the
        ' even member of its pair.
        PrevSiteCategory = istart

        ' Site categories are handled in pairs (2 and 3, 4 and 5, and so on). An odd category from
        ' the start row is lowered to the even member of its pair, so the range test below matches
        ' both. For example, a start row in category 5 gives 4, and rows in category 4 or 5
        ' qualify. Only the odd values listed here are lowered; a start row in category 1 stays 1
        ' and matches categories 1 and 2.
        If PrevSiteCategory = 3 Then
            ' Even categories are left as they are, so a start row in category 2 keeps 2 and
            ' matches 2 and 3, exactly as a start row in 3 does.
            PrevSiteCategory = 2
        ElseIf PrevSiteCategory = 5 Then
            PrevSiteCategory = 4
        ElseIf PrevSiteCategory = 7 Then
            PrevSiteCategory = 6
        ElseIf PrevSiteCategory = 9 Then
            PrevSiteCategory = 8
        ElseIf PrevSiteCategory = 11 Then
            PrevSiteCategory = 10
        ElseIf PrevSiteCategory = 13 Then
            PrevSiteCategory = 12
        ElseIf PrevSiteCategory = 15 Then
            PrevSiteCategory = 14
        ElseIf PrevSiteCategory = 17 Then
            ' Category 17 is the highest category the main loop processes. A start row in 16 or 17
            ' gives 16, which matches the labor categories 16 and 17.
            PrevSiteCategory = 16
        ElseIf PrevSiteCategory = 19 Then
            ' Pairs from 18 upward are lowered as well. Rows in those categories fail the 1 to 17
            ' test in the main loop, so a start row there changes no row through range mode.
            PrevSiteCategory = 18
        ElseIf PrevSiteCategory = 21 Then
            PrevSiteCategory = 20
        ElseIf PrevSiteCategory = 23 Then
            PrevSiteCategory = 22
        ElseIf PrevSiteCategory = 25 Then
            PrevSiteCategory = 24
        ElseIf PrevSiteCategory = 27 Then
            PrevSiteCategory = 26
        ElseIf PrevSiteCategory = 33 Then
            ' Categories 29 and 31 are not in this chain, so a start row in one of them keeps its
            ' odd value. With 29, the pair test looks for rows in 29 and 30.
            PrevSiteCategory = 32
        End If

        ' Each row is tested and changed by A, B, C, D and E in that order, then saved, before the
        ' next row is read.
        For Each SiteLocationRow As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows

            ' This value decides the labor (16, 17) and tariff (2, 3) writes for every
            ' alternative. The range tests read the category again from the row instead of using
            ' it.
            intCurrentSiteCategory = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories")
            ' Rows outside categories 1 to 17 are neither changed nor counted.
            If intCurrentSiteCategory >= 1 And intCurrentSiteCategory <= 17 Then

                ' bSkip is reset for each row and set to 1 after the first alternative that
                ' changes it. A row adjusted in several alternatives (for example A and C)
                ' therefore adds only 1 to iCount.
                bSkip = False

                ' When cbxAdjA is checked, A is applied to every row in categories 1 to 17,
                ' ignoring the start/finish range and category pair. An empty box or "0" means no
                ' change to A. Text that is not a number throws here when it is converted.
                If txtAdjustA.Text <> "" And txtAdjustA.Text <> "0" And cbxAdjA.Checked = True Then
                    'Apply this change accross all alternatives
                    Dim bChangedA As Boolean = cbxTransVarRate.Checked Or (cbxTransFixedRate.Checked And SiteLocationRow.NewSiteName1 <> "") Or (cbxLaborRate.Checked And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17)) Or (cbxTariffRate.Checked And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3))

                    ' bChangedA, set just above, is true exactly when at least one of the four
                    ' writes below will run. For example, a row in category 5 with only the labor
                    ' box checked is neither changed nor counted by A.
                    If cbxTransVarRate.Checked = True Then
                        ' The new value is old times (1 + percent / 100). For example, 12.5 at +10
                        ' gives 13.75, and at -10 gives 11.25. The format keeps at most five
                        ' decimals and drops trailing zeros. Each run multiplies the stored value
                        ' again, so two runs at +10 give a factor of 1.21.
                        SiteLocationRow.Trans1 = (CType(SiteLocationRow.Trans1.Trim, Decimal) * (1 + (CType(txtAdjustA.Text, Decimal) / 100))).ToString("###0.#####")
                    End If
                    ' Fixed transport rates are rounded to a whole number: 1234 at +5 gives
                    ' 1295.7, stored as "1296". A blank field is skipped because it cannot be
                    ' converted to Decimal. A result of zero is also written blank by the "#"
                    ' format, so that field is skipped on later runs.
                    If cbxTransFixedRate.Checked = True And SiteLocationRow.NewSiteName1 <> "" Then
                        ' Decimal custom formats round halves away from zero, so 12.5 becomes "13"
                        ' rather than "12". The ten # signs do not cap the digits, so larger
                        ' values still print in full.
                        SiteLocationRow.NewSiteName1 = (CType(SiteLocationRow.NewSiteName1.Trim, Decimal) * (1 + (CType(txtAdjustA.Text, Decimal) / 100))).ToString("##########")
                    End If
                    ' AddSiteName1 holds labor for categories 16 and 17 and tariff for categories
                    ' 2 and 3. These category sets never overlap, so at most one of the labor and
                    ' tariff writes applies to a row. Three decimals are kept: 8.25 at +10 gives
                    ' 9.075.
                    If cbxLaborRate.Checked = True And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17) Then
                        ' A value below 1 is stored without a leading zero, because the integer
                        ' part of the format uses only # signs. For example, 0.45 at +10 gives
                        ' 0.495, stored as ".495", which converts back correctly on the next run.
                        SiteLocationRow.AddSiteName1 = (CType(SiteLocationRow.AddSiteName1.Trim, Decimal) * (1 + (CType(txtAdjustA.Text, Decimal) / 100))).ToString("#####.###")
                    End If
                    ' The labor and tariff writes both scale the value read from the row. Within
                    ' one alternative the checked and range branches exclude each other, so each
                    ' field is scaled at most once per run.
                    If cbxTariffRate.Checked = True And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3) Then
                        SiteLocationRow.AddSiteName1 = (CType(SiteLocationRow.AddSiteName1.Trim, Decimal) * (1 + (CType(txtAdjustA.Text, Decimal) / 100))).ToString("#####.###")
                    End If
                    ' A is the first alternative, so bSkip is still 0 here and only bChangedA
                    ' decides whether the row is counted.
                    If bSkip = False And bChangedA Then
                        iCount = iCount + 1
                    End If
                    ' bSkip stays 0 when A wrote nothing, so B, C, D or E can still count the row
                    ' if they change it.
                    If bChangedA Then bSkip = 1
                Else
                    ' This is reached when cbxAdjA is unchecked, or when the text is blank or "0".
                    ' Only the exact text "0" is excluded, so "0.0" or "00" passes, multiplies by
                    ' 1, rewrites values that are unchanged apart from formatting (such as "12.50"
                    ' becoming "12.5"), and still counts rows.
                    If txtAdjustA.Text <> "" And txtAdjustA.Text <> "0" Then
                        ' Start and finish may be chosen in either order. Both ends are inclusive,
                        ' so start 40 with finish 25 covers IDs 25 to 40.
                        If intFinish < intStart Then
                            ' Here intStart is the larger end. With start 40 and finish 25, a row
                            ' with ID 30 passes and a row with ID 41 does not.
                            If (SiteLocationRow.ID <= intStart) And (SiteLocationRow.ID >= intFinish) Then
                                ' Inside the range, a row is changed only when its category is the
                                ' start row's category pair.
                                If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = PrevSiteCategory Or ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = (PrevSiteCategory + 1) Then

                                    ' With a start row in category 2, rows in categories 2 and 3
                                    ' pass the test above. If the tariff box is checked,
                                    ' AddSiteName1 is then scaled for each such row in the range.
                                    If cbxTransVarRate.Checked = True Then
                                        SiteLocationRow.Trans1 = (CType(SiteLocationRow.Trans1.Trim, Decimal) * (1 + (CType(txtAdjustA.Text, Decimal) / 100))).ToString("###0.#####")
                                    End If
                                    If cbxTransFixedRate.Checked = True And SiteLocationRow.NewSiteName1 <> "" Then
                                        SiteLocationRow.NewSiteName1 = (CType(SiteLocationRow.NewSiteName1.Trim, Decimal) * (1 + (CType(txtAdjustA.Text, Decimal) / 100))).ToString("##########")
                                    End If
                                    If cbxLaborRate.Checked = True And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17) Then
                                        SiteLocationRow.AddSiteName1 = (CType(SiteLocationRow.AddSiteName1.Trim, Decimal) * (1 + (CType(txtAdjustA.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    If cbxTariffRate.Checked = True And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3) Then
                                        SiteLocationRow.AddSiteName1 = (CType(SiteLocationRow.AddSiteName1.Trim, Decimal) * (1 + (CType(txtAdjustA.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    ' Unlike the checked branch, this one counts the row whenever
                                    ' the range and pair tests pass, even if no rate box is
                                    ' checked and no field was written.
                                    If bSkip = False Then
                                        iCount = iCount + 1
                                    End If
                                    ' Setting bSkip here stops B to E from counting this row a
                                    ' second time.
                                    bSkip = 1
                                End If
                            End If
                        Else
                            ' Same test for a start at or below the finish: an ID from intStart to
                            ' intFinish inclusive, in the start row's category pair.
                            If SiteLocationRow.ID >= intStart And SiteLocationRow.ID <= intFinish Then
                                ' This branch also handles start equal to finish, which covers a
                                ' single ID. With start and finish both 0, only a row whose ID is
                                ' 0 can pass.
                                If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = PrevSiteCategory Or ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = (PrevSiteCategory + 1) Then

                                    ' For example, with start 25, finish 40 and a start row in
                                    ' category 4, a row with ID 30 in category 5 is changed. A row
                                    ' with ID 30 in category 6, or with ID 41 in category 4, is
                                    ' not.
                                    If cbxTransVarRate.Checked = True Then
                                        SiteLocationRow.Trans1 = (CType(SiteLocationRow.Trans1.Trim, Decimal) * (1 + (CType(txtAdjustA.Text, Decimal) / 100))).ToString("###0.#####")
                                    End If
                                    If cbxTransFixedRate.Checked = True And SiteLocationRow.NewSiteName1 <> "" Then
                                        SiteLocationRow.NewSiteName1 = (CType(SiteLocationRow.NewSiteName1.Trim, Decimal) * (1 + (CType(txtAdjustA.Text, Decimal) / 100))).ToString("##########")
                                    End If
                                    If cbxLaborRate.Checked = True And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17) Then
                                        SiteLocationRow.AddSiteName1 = (CType(SiteLocationRow.AddSiteName1.Trim, Decimal) * (1 + (CType(txtAdjustA.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    If cbxTariffRate.Checked = True And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3) Then
                                        SiteLocationRow.AddSiteName1 = (CType(SiteLocationRow.AddSiteName1.Trim, Decimal) * (1 + (CType(txtAdjustA.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    ' bSkip is always 0 here, because A is the first alternative,
                                    ' so every row that reaches this point adds 1 to iCount.
                                    If bSkip = False Then
                                        iCount = iCount + 1
                                    End If
                                    bSkip = 1
                                End If
                            End If
                        End If
                    End If
                End If

                ' Alternative B follows the same rules as A, on Trans2, NewSiteName2 and
                ' AddSiteName2. bSkip carries over from A, so a row already counted there is not
                ' counted again.
                If txtAdjustB.Text <> "" And txtAdjustB.Text <> "0" And cbxAdjB.Checked = True Then
                    ' cbxAdjB alone decides whether B is applied to every processed row or only to
                    ' the start/finish range. That choice does not depend on what A did to this
                    ' row.
                    If cbxTransVarRate.Checked = True Then
                        ' For example, a Trans2 of 20 at -12.5 gives 20 × 0.875 = 17.5, stored as
                        ' "17.5".
                        SiteLocationRow.Trans2 = (CType(SiteLocationRow.Trans2.Trim, Decimal) * (1 + (CType(txtAdjustB.Text, Decimal) / 100))).ToString("###0.#####")
                    End If
                    If cbxTransFixedRate.Checked = True And SiteLocationRow.NewSiteName2 <> "" Then
                        ' Parsing with CType and writing with ToString both follow the current
                        ' culture's number format, so the same stored text can read differently
                        ' under another culture. For example, "1,5" means 1.5 only where the comma
                        ' is the decimal separator.
                        SiteLocationRow.NewSiteName2 = (CType(SiteLocationRow.NewSiteName2.Trim, Decimal) * (1 + (CType(txtAdjustB.Text, Decimal) / 100))).ToString("##########")
                    End If
                    If cbxLaborRate.Checked = True And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17) Then
                        ' B's labor and tariff results go to AddSiteName2, so B never touches the
                        ' AddSiteName1 value written by A.
                        SiteLocationRow.AddSiteName2 = (CType(SiteLocationRow.AddSiteName2.Trim, Decimal) * (1 + (CType(txtAdjustB.Text, Decimal) / 100))).ToString("#####.###")
                    End If
                    If cbxTariffRate.Checked = True And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3) Then
                        SiteLocationRow.AddSiteName2 = (CType(SiteLocationRow.AddSiteName2.Trim, Decimal) * (1 + (CType(txtAdjustB.Text, Decimal) / 100))).ToString("#####.###")
                    End If
                    ' B has no bChangedA-style check. Reaching this branch counts the row if A did
                    ' not, even when no rate box led to a write.
                    If bSkip = False Then
                        iCount = iCount + 1
                    End If
                    ' After this, C, D and E cannot add to iCount for this row.
                    bSkip = 1
                Else
                    ' B's range test uses the same intStart, intFinish and PrevSiteCategory as A,
                    ' so when both are in range mode they change the same set of rows.
                    If txtAdjustB.Text <> "" And txtAdjustB.Text <> "0" Then
                        If intFinish < intStart Then
                            If (SiteLocationRow.ID <= intStart) And (SiteLocationRow.ID >= intFinish) Then
                                If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = PrevSiteCategory Or ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = (PrevSiteCategory + 1) Then
                                    If cbxTransVarRate.Checked = True Then
                                        SiteLocationRow.Trans2 = (CType(SiteLocationRow.Trans2.Trim, Decimal) * (1 + (CType(txtAdjustB.Text, Decimal) / 100))).ToString("###0.#####")
                                    End If
                                    If cbxTransFixedRate.Checked = True And SiteLocationRow.NewSiteName2 <> "" Then
                                        SiteLocationRow.NewSiteName2 = (CType(SiteLocationRow.NewSiteName2.Trim, Decimal) * (1 + (CType(txtAdjustB.Text, Decimal) / 100))).ToString("##########")
                                    End If
                                    If cbxLaborRate.Checked = True And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17) Then
                                        SiteLocationRow.AddSiteName2 = (CType(SiteLocationRow.AddSiteName2.Trim, Decimal) * (1 + (CType(txtAdjustB.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    If cbxTariffRate.Checked = True And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3) Then
                                        SiteLocationRow.AddSiteName2 = (CType(SiteLocationRow.AddSiteName2.Trim, Decimal) * (1 + (CType(txtAdjustB.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    ' A row already counted by A's range branch has bSkip = 1, so
                                    ' B changing it adds nothing here.
                                    If bSkip = False Then
                                        iCount = iCount + 1
                                    End If
                                    bSkip = 1
                                End If
                            End If
                        Else
                            If SiteLocationRow.ID >= intStart And SiteLocationRow.ID <= intFinish Then
                                If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = PrevSiteCategory Or ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = (PrevSiteCategory + 1) Then
                                    If cbxTransVarRate.Checked = True Then
                                        SiteLocationRow.Trans2 = (CType(SiteLocationRow.Trans2.Trim, Decimal) * (1 + (CType(txtAdjustB.Text, Decimal) / 100))).ToString("###0.#####")
                                    End If
                                    If cbxTransFixedRate.Checked = True And SiteLocationRow.NewSiteName2 <> "" Then
                                        SiteLocationRow.NewSiteName2 = (CType(SiteLocationRow.NewSiteName2.Trim, Decimal) * (1 + (CType(txtAdjustB.Text, Decimal) / 100))).ToString("##########")
                                    End If
                                    If cbxLaborRate.Checked = True And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17) Then
                                        SiteLocationRow.AddSiteName2 = (CType(SiteLocationRow.AddSiteName2.Trim, Decimal) * (1 + (CType(txtAdjustB.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    If cbxTariffRate.Checked = True And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3) Then
                                        SiteLocationRow.AddSiteName2 = (CType(SiteLocationRow.AddSiteName2.Trim, Decimal) * (1 + (CType(txtAdjustB.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    If bSkip = False Then
                                        iCount = iCount + 1
                                    End If
                                    bSkip = 1
                                End If
                            End If
                        End If
                    End If
                End If

                ' Alternative C uses Trans3, NewSiteName3 and AddSiteName3 under the same rules.
                If txtAdjustC.Text <> "" And txtAdjustC.Text <> "0" And cbxAdjC.Checked = True Then
                    ' C is tested after B, so when both apply to a row, B's count covers it and C
                    ' adds nothing.
                    If cbxTransVarRate.Checked = True Then
                        ' Only five decimals are kept, and the sixth rounds up. For example,
                        ' 0.333333 at +50 gives 0.4999995, stored as "0.5".
                        SiteLocationRow.Trans3 = (CType(SiteLocationRow.Trans3.Trim, Decimal) * (1 + (CType(txtAdjustC.Text, Decimal) / 100))).ToString("###0.#####")
                    End If
                    If cbxTransFixedRate.Checked = True And SiteLocationRow.NewSiteName3 <> "" Then
                        ' Small percentages can leave a fixed rate unchanged run after run. For
                        ' example, 999 at +0.05 gives 999.4995, which is stored as "999" again.
                        SiteLocationRow.NewSiteName3 = (CType(SiteLocationRow.NewSiteName3.Trim, Decimal) * (1 + (CType(txtAdjustC.Text, Decimal) / 100))).ToString("##########")
                    End If
                    If cbxLaborRate.Checked = True And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17) Then
                        ' For example, 10 at +33.3333 gives 13.33333, stored as "13.333" because
                        ' only three decimals are kept.
                        SiteLocationRow.AddSiteName3 = (CType(SiteLocationRow.AddSiteName3.Trim, Decimal) * (1 + (CType(txtAdjustC.Text, Decimal) / 100))).ToString("#####.###")
                    End If
                    If cbxTariffRate.Checked = True And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3) Then
                        SiteLocationRow.AddSiteName3 = (CType(SiteLocationRow.AddSiteName3.Trim, Decimal) * (1 + (CType(txtAdjustC.Text, Decimal) / 100))).ToString("#####.###")
                    End If
                    If bSkip = False Then
                        iCount = iCount + 1
                    End If
                    bSkip = 1
                Else
                    If txtAdjustC.Text <> "" And txtAdjustC.Text <> "0" Then
                        If intFinish < intStart Then
                            If (SiteLocationRow.ID <= intStart) And (SiteLocationRow.ID >= intFinish) Then
                                If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = PrevSiteCategory Or ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = (PrevSiteCategory + 1) Then

                                    If cbxTransVarRate.Checked = True Then
                                        SiteLocationRow.Trans3 = (CType(SiteLocationRow.Trans3.Trim, Decimal) * (1 + (CType(txtAdjustC.Text, Decimal) / 100))).ToString("###0.#####")
                                    End If
                                    If cbxTransFixedRate.Checked = True And SiteLocationRow.NewSiteName3 <> "" Then
                                        SiteLocationRow.NewSiteName3 = (CType(SiteLocationRow.NewSiteName3.Trim, Decimal) * (1 + (CType(txtAdjustC.Text, Decimal) / 100))).ToString("##########")
                                    End If
                                    If cbxLaborRate.Checked = True And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17) Then
                                        SiteLocationRow.AddSiteName3 = (CType(SiteLocationRow.AddSiteName3.Trim, Decimal) * (1 + (CType(txtAdjustC.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    If cbxTariffRate.Checked = True And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3) Then
                                        SiteLocationRow.AddSiteName3 = (CType(SiteLocationRow.AddSiteName3.Trim, Decimal) * (1 + (CType(txtAdjustC.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    ' If A or B already counted this row, bSkip is 1 here and this
                                    ' branch adds nothing.
                                    If bSkip = False Then
                                        iCount = iCount + 1
                                    End If
                                    bSkip = 1
                                End If
                            End If
                        Else
                            If SiteLocationRow.ID >= intStart And SiteLocationRow.ID <= intFinish Then
                                If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = PrevSiteCategory Or ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = (PrevSiteCategory + 1) Then

                                    If cbxTransVarRate.Checked = True Then
                                        SiteLocationRow.Trans3 = (CType(SiteLocationRow.Trans3.Trim, Decimal) * (1 + (CType(txtAdjustC.Text, Decimal) / 100))).ToString("###0.#####")
                                    End If
                                    If cbxTransFixedRate.Checked = True And SiteLocationRow.NewSiteName3 <> "" Then
                                        SiteLocationRow.NewSiteName3 = (CType(SiteLocationRow.NewSiteName3.Trim, Decimal) * (1 + (CType(txtAdjustC.Text, Decimal) / 100))).ToString("##########")
                                    End If
                                    If cbxLaborRate.Checked = True And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17) Then
                                        SiteLocationRow.AddSiteName3 = (CType(SiteLocationRow.AddSiteName3.Trim, Decimal) * (1 + (CType(txtAdjustC.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    If cbxTariffRate.Checked = True And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3) Then
                                        SiteLocationRow.AddSiteName3 = (CType(SiteLocationRow.AddSiteName3.Trim, Decimal) * (1 + (CType(txtAdjustC.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    If bSkip = False Then
                                        iCount = iCount + 1
                                    End If
                                    bSkip = 1
                                End If
                            End If
                        End If
                    End If
                End If

                ' Alternative D uses Trans4, NewSiteName4 and AddSiteName4 under the same rules.
                If txtAdjustD.Text <> "" And txtAdjustD.Text <> "0" And cbxAdjD.Checked = True Then
                    ' D follows C and reads the same intCurrentSiteCategory, so the labor and
                    ' tariff choices for a row are the same in every alternative.
                    If cbxTransVarRate.Checked = True Then
                        ' A negative stored rate keeps its sign. For example, -4 at +10 gives
                        ' -4.4, stored as "-4.4".
                        SiteLocationRow.Trans4 = (CType(SiteLocationRow.Trans4.Trim, Decimal) * (1 + (CType(txtAdjustD.Text, Decimal) / 100))).ToString("###0.#####")
                    End If
                    If cbxTransFixedRate.Checked = True And SiteLocationRow.NewSiteName4 <> "" Then
                        ' The value is trimmed before conversion, so " 1500 " at +10 is read as
                        ' 1500 and stored as "1650", without the spaces.
                        SiteLocationRow.NewSiteName4 = (CType(SiteLocationRow.NewSiteName4.Trim, Decimal) * (1 + (CType(txtAdjustD.Text, Decimal) / 100))).ToString("##########")
                    End If
                    If cbxLaborRate.Checked = True And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17) Then
                        SiteLocationRow.AddSiteName4 = (CType(SiteLocationRow.AddSiteName4.Trim, Decimal) * (1 + (CType(txtAdjustD.Text, Decimal) / 100))).ToString("#####.###")
                    End If
                    If cbxTariffRate.Checked = True And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3) Then
                        SiteLocationRow.AddSiteName4 = (CType(SiteLocationRow.AddSiteName4.Trim, Decimal) * (1 + (CType(txtAdjustD.Text, Decimal) / 100))).ToString("#####.###")
                    End If
                    If bSkip = False Then
                        iCount = iCount + 1
                    End If
                    bSkip = 1
                Else
                    ' D's range writes touch only Trans4, NewSiteName4 and AddSiteName4, so they
                    ' never undo what A, B or C wrote to this row.
                    If txtAdjustD.Text <> "" And txtAdjustD.Text <> "0" Then
                        If intFinish < intStart Then
                            If (SiteLocationRow.ID <= intStart) And (SiteLocationRow.ID >= intFinish) Then
                                If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = PrevSiteCategory Or ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = (PrevSiteCategory + 1) Then

                                    If cbxTransVarRate.Checked = True Then
                                        SiteLocationRow.Trans4 = (CType(SiteLocationRow.Trans4.Trim, Decimal) * (1 + (CType(txtAdjustD.Text, Decimal) / 100))).ToString("###0.#####")
                                    End If
                                    If cbxTransFixedRate.Checked = True And SiteLocationRow.NewSiteName4 <> "" Then
                                        SiteLocationRow.NewSiteName4 = (CType(SiteLocationRow.NewSiteName4.Trim, Decimal) * (1 + (CType(txtAdjustD.Text, Decimal) / 100))).ToString("##########")
                                    End If
                                    If cbxLaborRate.Checked = True And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17) Then
                                        SiteLocationRow.AddSiteName4 = (CType(SiteLocationRow.AddSiteName4.Trim, Decimal) * (1 + (CType(txtAdjustD.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    If cbxTariffRate.Checked = True And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3) Then
                                        SiteLocationRow.AddSiteName4 = (CType(SiteLocationRow.AddSiteName4.Trim, Decimal) * (1 + (CType(txtAdjustD.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    If bSkip = False Then
                                        iCount = iCount + 1
                                    End If
                                    bSkip = 1
                                End If
                            End If
                        Else
                            If SiteLocationRow.ID >= intStart And SiteLocationRow.ID <= intFinish Then
                                If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = PrevSiteCategory Or ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = (PrevSiteCategory + 1) Then

                                    If cbxTransVarRate.Checked = True Then
                                        SiteLocationRow.Trans4 = (CType(SiteLocationRow.Trans4.Trim, Decimal) * (1 + (CType(txtAdjustD.Text, Decimal) / 100))).ToString("###0.#####")
                                    End If
                                    If cbxTransFixedRate.Checked = True And SiteLocationRow.NewSiteName4 <> "" Then
                                        SiteLocationRow.NewSiteName4 = (CType(SiteLocationRow.NewSiteName4.Trim, Decimal) * (1 + (CType(txtAdjustD.Text, Decimal) / 100))).ToString("##########")
                                    End If
                                    If cbxLaborRate.Checked = True And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17) Then
                                        SiteLocationRow.AddSiteName4 = (CType(SiteLocationRow.AddSiteName4.Trim, Decimal) * (1 + (CType(txtAdjustD.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    If cbxTariffRate.Checked = True And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3) Then
                                        SiteLocationRow.AddSiteName4 = (CType(SiteLocationRow.AddSiteName4.Trim, Decimal) * (1 + (CType(txtAdjustD.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    If bSkip = False Then
                                        iCount = iCount + 1
                                    End If
                                    bSkip = 1
                                End If
                            End If
                        End If
                    End If
                End If

                ' Alternative E uses Trans5, NewSiteName5 and AddSiteName5 under the same rules.
                If txtAdjustE.Text <> "" And txtAdjustE.Text <> "0" And cbxAdjE.Checked = True Then
                    ' E is the last alternative. The bSkip value set here is not read again before
                    ' it is reset for the next row.
                    If cbxTransVarRate.Checked = True Then
                        ' For example, a Trans5 of 3 at +200 gives 3 × 3 = 9, stored as "9".
                        SiteLocationRow.Trans5 = (CType(SiteLocationRow.Trans5.Trim, Decimal) * (1 + (CType(txtAdjustE.Text, Decimal) / 100))).ToString("###0.#####")
                    End If
                    If cbxTransFixedRate.Checked = True And SiteLocationRow.NewSiteName5 <> "" Then
                        SiteLocationRow.NewSiteName5 = (CType(SiteLocationRow.NewSiteName5.Trim, Decimal) * (1 + (CType(txtAdjustE.Text, Decimal) / 100))).ToString("##########")
                    End If
                    If cbxLaborRate.Checked = True And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17) Then
                        SiteLocationRow.AddSiteName5 = (CType(SiteLocationRow.AddSiteName5.Trim, Decimal) * (1 + (CType(txtAdjustE.Text, Decimal) / 100))).ToString("#####.###")
                    End If
                    If cbxTariffRate.Checked = True And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3) Then
                        SiteLocationRow.AddSiteName5 = (CType(SiteLocationRow.AddSiteName5.Trim, Decimal) * (1 + (CType(txtAdjustE.Text, Decimal) / 100))).ToString("#####.###")
                    End If
                    If bSkip = False Then
                        iCount = iCount + 1
                    End If
                    bSkip = 1
                Else
                    ' E's range test, like the others, relies on PrevSiteCategory, which was fixed
                    ' before the loop from the start row.
                    If txtAdjustE.Text <> "" And txtAdjustE.Text <> "0" Then
                        If intFinish < intStart Then
                            If (SiteLocationRow.ID <= intStart) And (SiteLocationRow.ID >= intFinish) Then
                                If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = PrevSiteCategory Or ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = (PrevSiteCategory + 1) Then

                                    If cbxTransVarRate.Checked = True Then
                                        SiteLocationRow.Trans5 = (CType(SiteLocationRow.Trans5.Trim, Decimal) * (1 + (CType(txtAdjustE.Text, Decimal) / 100))).ToString("###0.#####")
                                    End If
                                    If cbxTransFixedRate.Checked = True And SiteLocationRow.NewSiteName5 <> "" Then
                                        SiteLocationRow.NewSiteName5 = (CType(SiteLocationRow.NewSiteName5.Trim, Decimal) * (1 + (CType(txtAdjustE.Text, Decimal) / 100))).ToString("##########")
                                    End If

                                    ' Once these writes finish, the row leaves the alternatives
                                    ' and is saved together with every other pending change in the
                                    ' table.
                                    If cbxLaborRate.Checked = True And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17) Then
                                        SiteLocationRow.AddSiteName5 = (CType(SiteLocationRow.AddSiteName5.Trim, Decimal) * (1 + (CType(txtAdjustE.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    If cbxTariffRate.Checked = True And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3) Then
                                        SiteLocationRow.AddSiteName5 = (CType(SiteLocationRow.AddSiteName5.Trim, Decimal) * (1 + (CType(txtAdjustE.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    If bSkip = False Then
                                        iCount = iCount + 1
                                    End If
                                    bSkip = 1
                                End If
                            End If
                        Else
                            If SiteLocationRow.ID >= intStart And SiteLocationRow.ID <= intFinish Then
                                If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = PrevSiteCategory Or ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = (PrevSiteCategory + 1) Then

                                    If cbxTransVarRate.Checked = True Then
                                        SiteLocationRow.Trans5 = (CType(SiteLocationRow.Trans5.Trim, Decimal) * (1 + (CType(txtAdjustE.Text, Decimal) / 100))).ToString("###0.#####")
                                    End If
                                    If cbxTransFixedRate.Checked = True And SiteLocationRow.NewSiteName5 <> "" Then
                                        SiteLocationRow.NewSiteName5 = (CType(SiteLocationRow.NewSiteName5.Trim, Decimal) * (1 + (CType(txtAdjustE.Text, Decimal) / 100))).ToString("##########")
                                    End If

                                    If cbxLaborRate.Checked = True And (intCurrentSiteCategory = 16 Or intCurrentSiteCategory = 17) Then
                                        SiteLocationRow.AddSiteName5 = (CType(SiteLocationRow.AddSiteName5.Trim, Decimal) * (1 + (CType(txtAdjustE.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    If cbxTariffRate.Checked = True And (intCurrentSiteCategory = 2 Or intCurrentSiteCategory = 3) Then
                                        SiteLocationRow.AddSiteName5 = (CType(SiteLocationRow.AddSiteName5.Trim, Decimal) * (1 + (CType(txtAdjustE.Text, Decimal) / 100))).ToString("#####.###")
                                    End If
                                    ' Whichever of A to E first changed this row, iCount has risen
                                    ' by exactly 1 for it.
                                    If bSkip = False Then
                                        iCount = iCount + 1
                                    End If
                                    bSkip = 1
                                End If
                            End If
                        End If
                    End If
                End If

                ' Update sends every pending change in the whole table, not just this row. Because
                ' it runs once per row, rows already processed stay saved if a later row fails to
                ' convert. Rows outside categories 1 to 17 never reach this call.
                SiteLocationTableAdapter.Update(SiteLocationDataTable)
            End If

        Next
        ' The count is of rows, not fields. A row whose Trans1, Trans2 and NewSiteName1 all
        ' changed counts as 1.
        MessageBox.Show("Updated " & iCount.ToString & " records.")
        ' This repeats the row count shown in the message box, so it stays visible after the box
        ' is closed.
        lblWhatifAnalysis.Text = "Adjusted " & iCount.ToString & " records.  Press CLOSE then press SHOW to view changes   >  >  >  >  >  >  >  >  >  >  >  >"
        'end of update
    End Sub

End Class
