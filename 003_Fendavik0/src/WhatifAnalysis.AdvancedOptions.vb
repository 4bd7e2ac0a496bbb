' Implements the advanced-options handlers of the WhatifAnalysis user control, each working on the
' SiteLocation table through a freshly filled table adapter and data table. The vehicle-speed
' handler reads defaults packed into the State text of the first category-1 "DEFAULT" row, and the
' save handler writes the miles field back into that row. The minimum-cost and non-LTL rate
' handlers change rows whose ID lies between the shared intStart and intFinish fields, in either
' order, then push the changes back with Update. The radio-button handlers hide the analysis
' panels and switch tabs, and the refresh handler counts geocoded and ungeocoded sites.
Imports System.Data.SqlServerCe 'Sql Server Compact in .NET 4.0
Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs when btnVehicleSpeedAdjustment is clicked: fills tbxMilesperDay and tbxHoursperDay when
    ''' they are blank, then raises btnVehicleSpeedCalculator's Click so that handler runs with the
    ''' filled values.
    ''' </summary>
    Private Sub gbxVehicleSpeed_MouseHover(sender As Object, e As System.EventArgs) Handles btnVehicleSpeedAdjustment.Click
        Dim dcVehicleSpeed As Decimal
        Dim maxLoadTime As Decimal
        dcVehicleSpeed = 11 ' default value
        Dim strServiceRadiusGL As String
        ' The defaults row is read only when the miles box is empty or "0", so a value the user
        ' already typed is kept.
        If IsDBNull(tbxMilesperDay.Text) Or tbxMilesperDay.Text = "" Or tbxMilesperDay.Text = "0" Then
            Dim Sites As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            Dim dtSites As New Database1DataSet.SiteLocationDataTable
            Sites.Fill(dtSites)
            Dim rescID As Integer
            Dim rescState As String
            Dim mileage(5) As Integer
            rescID = 0
            For Each dataRow As Database1DataSet.SiteLocationRow In dtSites.Rows
                ' Only the first row that has category 1 and a name containing "DEFAULT" is used,
                ' because the loop exits after that row.
                If (ReadSiteCategory(dataRow.SiteCategories, "SiteCategories") = 1 And (dataRow.NewSiteName.Contains("DEFAULT") = True)) Then
                    rescID = rescID + 1
                    ' The State text holds fixed-width fields, and a trimmed length of at least 18
                    ' is needed for index 17 to exist; characters 1–5, 6–9, 10–13 and 14–17 each
                    ' become one mileage entry, and any field that is not numeric takes its
                    ' fallback constant.
                    If dataRow.State.Trim.Length > 17 Then
                        rescState = dataRow.State.Trim().Substring(0)(1) & dataRow.State.Trim().Substring(0)(2) & dataRow.State.Trim().Substring(0)(3) & dataRow.State.Trim().Substring(0)(4) & dataRow.State.Trim().Substring(0)(5)
                        If IsNumeric(rescState) Then
                            mileage(1) = CInt(rescState)
                        Else : mileage(1) = 6000
                        End If

                        rescState = dataRow.State.Trim().Substring(0)(6) & dataRow.State.Trim().Substring(0)(7) & dataRow.State.Trim().Substring(0)(8) & dataRow.State.Trim().Substring(0)(9)
                        If IsNumeric(rescState) Then
                            mileage(2) = CInt(rescState)
                        Else : mileage(2) = 450
                        End If

                        rescState = dataRow.State.Trim().Substring(0)(10) & dataRow.State.Trim().Substring(0)(11) & dataRow.State.Trim().Substring(0)(12) & dataRow.State.Trim().Substring(0)(13)
                        If IsNumeric(rescState) Then
                            mileage(3) = CInt(rescState)
                        Else : mileage(3) = 800
                        End If

                        ' Characters 14–17 are the miles-per-day field; for example " 650" or
                        ' "0650" passes IsNumeric and gives mileage(4) = 650, the value later
                        ' shown in tbxMilesperDay.
                        rescState = dataRow.State.Trim().Substring(0)(14) & dataRow.State.Trim().Substring(0)(15) & dataRow.State.Trim().Substring(0)(16) & dataRow.State.Trim().Substring(0)(17)
                        If IsNumeric(rescState) Then
                            mileage(4) = CInt(rescState)
                        Else : mileage(4) = 600
                        End If
                        ' The first State character picks the label units: "1" gives miles,
                        ' anything else gives kilometres.
                        If dataRow.State(0) = "1" Then
                            lblMilesperDay.Text = "Miles per Day"
                            lblMilesperHour.Text = "Miles per Hour"
                        Else : lblMilesperDay.Text = "KM per Day"
                            lblMilesperHour.Text = "KM per Hour"
                        End If
                    End If
                    ' Characters 18 and 19 form the two decimal digits of mileageScaleFactor, so
                    ' "45" there gives "1.45"; a shorter State falls back to "1.23".
                    If dataRow.State.Trim.Length >= 20 Then
                        mileageScaleFactor = "1." & dataRow.State(18) & dataRow.State(19)
                    Else : mileageScaleFactor = "1.23" 'default
                    End If

                    ' If the State text was too short to parse, mileage(4) keeps its initial 0, so
                    ' the box shows "0".
                    tbxMilesperDay.Text = mileage(4).ToString
                    Exit For
                End If
            Next
        End If


        ' wSrvMiles takes priority over whatever is in tbxHoursperDay; a value without a colon is
        ' replaced by the "11:00" default.
        If String.IsNullOrEmpty(wSrvMiles) = False Then
            strServiceRadiusGL = wSrvMiles
            If strServiceRadiusGL.Contains(":") Then
                ' Both sides of the colon must be numeric; otherwise nothing is changed and the
                ' hours box keeps its current text.
                If IsNumeric(strServiceRadiusGL.Trim().Remove(strServiceRadiusGL.Trim().IndexOf(":"c))) And IsNumeric(strServiceRadiusGL.Trim().Substring(strServiceRadiusGL.Trim().IndexOf(":") + 1)) Then
                    ' Converts "h:mm" to decimal hours, e.g. "10:30" gives (10 × 60 + 30) / 60 =
                    ' 10.5; the hours box then gets the original text rather than the decimal.
                    maxLoadTime = CDec(CInt(strServiceRadiusGL.Trim().Remove(strServiceRadiusGL.Trim().IndexOf(":"c))) * 60 + CInt(strServiceRadiusGL.Trim().Substring(strServiceRadiusGL.Trim().IndexOf(":") + 1))) / 60
                    tbxHoursperDay.Text = strServiceRadiusGL
                End If
            Else
                dcVehicleSpeed = 11
                tbxHoursperDay.Text = "11:00"
            End If
        ElseIf String.IsNullOrEmpty(tbxHoursperDay.Text) Or tbxHoursperDay.Text = "" Or tbxHoursperDay.Text = "0" Then
            dcVehicleSpeed = 11
            tbxHoursperDay.Text = "11:00"
        End If
        btnVehicleSpeedCalculator.PerformClick()
    End Sub

    ''' <summary>
    ''' Writes the miles-per-day value back into characters 14–17 of the State text of the first
    ''' category-1 "DEFAULT" row, then copies the hours text to the main form.
    ''' </summary>
    Private Sub btnSaveMilesperDay_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveMilesperDay.Click
        Dim Sites As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtSites As New Database1DataSet.SiteLocationDataTable
        Dim msgBoxButtons As Microsoft.VisualBasic.MsgBoxStyle = Microsoft.VisualBasic.MsgBoxStyle.YesNoCancel
        Dim msgBoxStyle As Microsoft.VisualBasic.MsgBoxStyle = Microsoft.VisualBasic.MsgBoxStyle.Critical
        Dim msgResponse As MsgBoxResult
        Dim strState As String = ""
        Sites.Fill(dtSites)
        Dim rescID As Integer
        rescID = 0
        For Each dataRow As Database1DataSet.SiteLocationRow In dtSites.Rows
            If (ReadSiteCategory(dataRow.SiteCategories, "SiteCategories") = 1 And (dataRow.NewSiteName.Contains("DEFAULT") = True)) Then
                rescID = rescID + 1
                ' As with reading, a State shorter than 18 characters after trimming is left
                ' alone, and strState stays empty so the handler ends without saving.
                If dataRow.State.Trim.Length > 17 Then
                    ' Keeps characters 0–13 unchanged; the new four-character miles field and the
                    ' rest of the text from index 18 are appended to it.
                    strState = dataRow.State.Remove(14)
                    If IsNumeric(tbxMilesperDay.Text) Then
                        ' The 1–9999 range keeps the padded value at exactly four characters, so
                        ' the fields after it keep their positions; e.g. "650" is written as "
                        ' 650".
                        If CInt(tbxMilesperDay.Text) > 0 And CInt(tbxMilesperDay.Text) <= 9999 Then
                            dataRow.State = strState & tbxMilesperDay.Text.Trim.PadLeft(4) & dataRow.State.Trim.Substring(18)
                        Else : Exit For
                        End If
                    Else : Exit For
                    End If
                    ' Whether the miles value was accepted or not, the loop stops after the first
                    ' defaults row.
                    Exit For
                Else : Exit For
                End If

            End If
        Next

        ' strState is set before the miles check, so Update and the copy to txtSrvRadius also run
        ' when the miles value was rejected; in that case the table has no changed rows for Update
        ' to write.
        If strState <> "" Then
            Sites.Update(dtSites)
            ' Goes through the default instance of frmMainForm, so the hours text reaches that
            ' shared form object.
            My.Forms.frmMainForm.txtSrvRadius.Text = tbxHoursperDay.Text
        Else : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Stores the tbxMinimumCost text in the Longitude column of eligible rows: category 0 or 1,
    ''' with a name that does not contain "DEFAULTS", inside the selected ID range, or in every row
    ''' after the user confirms.
    ''' </summary>
    Private Sub btnChangeMinimumCost_Click(sender As System.Object, e As System.EventArgs) Handles btnChangeMinimumCost.Click
        Dim Sites As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtSites As New Database1DataSet.SiteLocationDataTable
        Dim dAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtAdapter As New Database1DataSet.SiteLocationDataTable
        dAdapter.Fill(dtAdapter)
        Dim rescID As Integer
        Dim intCount As Integer = 0
        Sites.Fill(dtSites)
        objSiteList = New SiteList
        ' intStart and intFinish are Integers, so comparing them with Nothing compares them with
        ' 0; an endpoint of 0 therefore counts as no selection.
        If intStart <> Nothing And intFinish <> Nothing Then
            For Each dataRow As Database1DataSet.SiteLocationRow In dtAdapter.Rows
                rescID = dataRow.ID
                Dim category As Integer = ReadSiteCategory(dataRow.SiteCategories, "SiteCategories")
                ' The endpoints may arrive in either order; the two branches accept the same
                ' inclusive range, e.g. start 30 and finish 21 select IDs 21 to 30.
                If (intStart <= intFinish) Then
                    If dataRow.ID >= intStart And dataRow.ID <= intFinish Then
                        If ((category = 1) Or (category = 0)) And (dataRow.NewSiteName.Contains("DEFAULTS") = False) Then
                            ' Any non-blank text is stored unchanged, so a range form such as
                            ' "100-500" is accepted; blank text stops the loop at the first
                            ' eligible row, and no row is changed.
                            If String.IsNullOrEmpty(tbxMinimumCost.Text) = False And String.IsNullOrWhiteSpace(tbxMinimumCost.Text) = False Then
                                dataRow.Longitude = tbxMinimumCost.Text
                                intCount = intCount + 1
                            Else
                                MessageBox.Show("Enter Minimum Cost. Example 500 or 100-500")
                                Exit For
                            End If
                        End If
                    End If
                Else
                    If rescID <= intStart And rescID >= intFinish Then
                        If ((category = 1) Or (category = 0)) And (dataRow.NewSiteName.Contains("DEFAULTS") = False) Then
                            If ((category = 1) Or (category = 0)) And (dataRow.NewSiteName.Contains("DEFAULTS") = False) Then
                                If String.IsNullOrEmpty(tbxMinimumCost.Text) = False And String.IsNullOrWhiteSpace(tbxMinimumCost.Text) = False Then
                                    dataRow.Longitude = tbxMinimumCost.Text
                                    intCount = intCount + 1
                                Else
                                    MessageBox.Show("Enter Minimum Cost. Example 500 or 100-500")
                                    Exit For
                                End If
                            End If
                        End If
                    End If

                End If

            Next
            ' Only the changes made to dtAdapter are written; dtSites is filled but none of its
            ' rows are edited here.
            dAdapter.Update(dtAdapter)
        Else
            ' The dialog result is compared with DialogResult.Yes; answering No skips all changes,
            ' and the count shown afterwards is 0.
            Dim k As Integer = MessageBox.Show("You have not selected any rates.  Modify ALL rates?", "LogOff Message", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            If (k = DialogResult.Yes) Then
                For Each dataRow As Database1DataSet.SiteLocationRow In dtAdapter.Rows
                    rescID = dataRow.ID
                    Dim category As Integer = ReadSiteCategory(dataRow.SiteCategories, "SiteCategories")
                    If ((category = 1) Or (category = 0)) And (dataRow.NewSiteName.Contains("DEFAULTS") = False) Then
                        If ((category = 1) Or (category = 0)) And (dataRow.NewSiteName.Contains("DEFAULTS") = False) Then
                            If String.IsNullOrEmpty(tbxMinimumCost.Text) = False And String.IsNullOrWhiteSpace(tbxMinimumCost.Text) = False Then
                                dataRow.Longitude = tbxMinimumCost.Text
                                intCount = intCount + 1
                            Else
                                MessageBox.Show("Enter Minimum Cost. Example 500 or 100-500")
                                Exit For
                            End If
                        End If

                    End If
                Next
                dAdapter.Update(dtAdapter)
            End If
        End If
        ' intCount counts the rows whose Longitude was set and is shown even when nothing was
        ' updated.
        MessageBox.Show("Updated " & intCount.ToString & " records.")
        If Not Sites Is Nothing Then
            Sites.Dispose()
            Sites.Connection.Close()
            Sites = Nothing
            dtSites = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Raises the five non-LTL rate columns NewSiteName1–NewSiteName5 by the percentages typed in
    ''' the matching boxes, for rows of categories 1–17 inside the selected ID range.
    ''' </summary>
    Private Sub btnCopyNonLTLFixedRates_Click(sender As System.Object, e As System.EventArgs) Handles btnCopyNonLTLFixedRates.Click
        Dim Sites As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtSites As New Database1DataSet.SiteLocationDataTable
        Dim dAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtAdapter As New Database1DataSet.SiteLocationDataTable
        Dim rescID As Integer
        Dim rescCategory As Integer
        Dim tempRate As String
        Dim intCount As Integer
        dAdapter.Fill(dtAdapter)
        intCount = 0
        Sites.Fill(dtSites)
        objSiteList = New SiteList
        ' As in the minimum-cost handler, a 0 endpoint means no selection; here that only shows a
        ' message, and no rows are changed.
        If intStart <> Nothing And intFinish <> Nothing Then
            For Each dataRow As Database1DataSet.SiteLocationRow In dtAdapter.Rows
                rescID = dataRow.ID
                rescCategory = ReadSiteCategory(dataRow.SiteCategories, "SiteCategories")
                If (intStart <= intFinish) Then
                    If (dataRow.ID >= intStart And dataRow.ID <= intFinish) Then
                        If (rescCategory >= 1 And rescCategory <= 17) Then
                            ' A percent sign in any of the five boxes stops the whole loop at the
                            ' first eligible row, so only plain numbers such as 25 or -10 are
                            ' applied.
                            If tbxNonLTLRate1.Text.Contains("%") Or tbxNonLTLRate2.Text.Contains("%") Or tbxNonLTLRate3.Text.Contains("%") Or tbxNonLTLRate4.Text.Contains("%") Or tbxNonLTLRate5.Text.Contains("%") Then
                                MessageBox.Show("Enter Percentage (e.g., 25).  DO NOT Enter a Percent Sign.")
                                Exit For
                            Else
                                ' Rows whose name contains "LTL" are skipped with a message, and
                                ' one message appears for each such row.
                                If dataRow.NewSiteName.Contains("LTL") Then
                                    MessageBox.Show("This is an LTL/TL Rate.  DO NOT use Non-LTL rate changer for LTL/TL Rates.")
                                    Continue For
                                End If
                                If tbxNonLTLRate1.Text <> "" And IsNumeric(tbxNonLTLRate1.Text) Then
                                    ' Each stored value is multiplied by 1 + p/100 in Decimal
                                    ' arithmetic; e.g. "100" with 25 gives 100 × 1.25 = "125.00".
                                    ' The stored text must be numeric for CDec to convert it.
                                    tempRate = CStr(CDec(dataRow.NewSiteName1) * (1 + (CDec(tbxNonLTLRate1.Text) / 100)))
                                    ' Results longer than 10 characters are cut to their first 10,
                                    ' e.g. "123.456789012" is stored as "123.456789".
                                    If tempRate.Length > 10 Then
                                        dataRow.NewSiteName1 = tempRate.Remove(10)
                                    Else : dataRow.NewSiteName1 = tempRate
                                    End If
                                End If
                                If tbxNonLTLRate2.Text <> "" And IsNumeric(tbxNonLTLRate2.Text) Then
                                    tempRate = CStr(CDec(dataRow.NewSiteName2) * (1 + (CDec(tbxNonLTLRate2.Text) / 100)))
                                    If tempRate.Length > 10 Then
                                        dataRow.NewSiteName2 = tempRate.Remove(10)
                                    Else : dataRow.NewSiteName2 = tempRate
                                    End If
                                End If
                                If tbxNonLTLRate3.Text <> "" And IsNumeric(tbxNonLTLRate3.Text) Then
                                    tempRate = CStr(CDec(dataRow.NewSiteName3) * (1 + (CDec(tbxNonLTLRate3.Text) / 100)))
                                    If tempRate.Length > 10 Then
                                        dataRow.NewSiteName3 = tempRate.Remove(10)
                                    Else : dataRow.NewSiteName3 = tempRate
                                    End If
                                End If
                                If tbxNonLTLRate4.Text <> "" And IsNumeric(tbxNonLTLRate4.Text) Then
                                    tempRate = CStr(CDec(dataRow.NewSiteName4) * (1 + (CDec(tbxNonLTLRate4.Text) / 100)))
                                    If tempRate.Length > 10 Then
                                        dataRow.NewSiteName4 = tempRate.Remove(10)
                                    Else : dataRow.NewSiteName4 = tempRate
                                    End If
                                End If
                                If tbxNonLTLRate5.Text <> "" And IsNumeric(tbxNonLTLRate5.Text) Then
                                    tempRate = CStr(CDec(dataRow.NewSiteName5) * (1 + (CDec(tbxNonLTLRate5.Text) / 100)))
                                    If tempRate.Length > 10 Then
                                        dataRow.NewSiteName5 = tempRate.Remove(10)
                                    Else : dataRow.NewSiteName5 = tempRate
                                    End If
                                End If
                                ' The row is counted once it passes the percent and LTL checks,
                                ' even if all five boxes were blank and no column changed.
                                intCount = intCount + 1
                            End If
                        End If
                    End If
                Else
                    ' The same rate changes for the reversed-endpoint case, such as start 30 and
                    ' finish 21 covering IDs 21 to 30; LTL rows are skipped through the Else here
                    ' rather than Continue For, with the same result.
                    If (rescID <= intStart And rescID >= intFinish) Then
                        '/////  This section of code executes when the user has de-selected the"Lowest ID#" endpoint.
                        ' e.g., The highest endpoint is 21 and lowest endpoint is 30.
                        If (rescCategory >= 1 And rescCategory <= 17) Then
                            If tbxNonLTLRate1.Text.Contains("%") Or tbxNonLTLRate2.Text.Contains("%") Or tbxNonLTLRate3.Text.Contains("%") Or tbxNonLTLRate4.Text.Contains("%") Or tbxNonLTLRate5.Text.Contains("%") Then
                                MessageBox.Show("Enter Percentage (e.g., 25).  DO NOT Enter a Percent Sign.")
                                Exit For
                            End If
                            If dataRow.NewSiteName.Contains("LTL") Then
                                MessageBox.Show("This is an LTL/TL Rate.  DO NOT use Non-LTL rate changer for LTL/TL Rates.")
                            Else
                                If tbxNonLTLRate1.Text <> "" And IsNumeric(tbxNonLTLRate1.Text) Then
                                    tempRate = CStr(CDec(dataRow.NewSiteName1) * (1 + (CDec(tbxNonLTLRate1.Text) / 100)))
                                    If tempRate.Length > 10 Then
                                        dataRow.NewSiteName1 = tempRate.Remove(10)
                                    Else : dataRow.NewSiteName1 = tempRate
                                    End If
                                End If
                                If tbxNonLTLRate2.Text <> "" And IsNumeric(tbxNonLTLRate2.Text) Then
                                    tempRate = CStr(CDec(dataRow.NewSiteName2) * (1 + (CDec(tbxNonLTLRate2.Text) / 100)))
                                    If tempRate.Length > 10 Then
                                        dataRow.NewSiteName2 = tempRate.Remove(10)
                                    Else : dataRow.NewSiteName2 = tempRate
                                    End If
                                End If
                                If tbxNonLTLRate3.Text <> "" And IsNumeric(tbxNonLTLRate3.Text) Then
                                    tempRate = CStr(CDec(dataRow.NewSiteName3) * (1 + (CDec(tbxNonLTLRate3.Text) / 100)))
                                    If tempRate.Length > 10 Then
                                        dataRow.NewSiteName3 = tempRate.Remove(10)
                                    Else : dataRow.NewSiteName3 = tempRate
                                    End If
                                End If
                                If tbxNonLTLRate4.Text <> "" And IsNumeric(tbxNonLTLRate4.Text) Then
                                    tempRate = CStr(CDec(dataRow.NewSiteName4) * (1 + (CDec(tbxNonLTLRate4.Text) / 100)))
                                    If tempRate.Length > 10 Then
                                        dataRow.NewSiteName4 = tempRate.Remove(10)
                                    Else : dataRow.NewSiteName4 = tempRate
                                    End If
                                End If
                                If tbxNonLTLRate5.Text <> "" And IsNumeric(tbxNonLTLRate5.Text) Then
                                    tempRate = CStr(CDec(dataRow.NewSiteName5) * (1 + (CDec(tbxNonLTLRate5.Text) / 100)))
                                    If tempRate.Length > 10 Then
                                        dataRow.NewSiteName5 = tempRate.Remove(10)
                                    Else : dataRow.NewSiteName5 = tempRate
                                    End If
                                End If
                                intCount = intCount + 1
                            End If
                        End If
                    End If
                End If
            Next

            ' Writes back the modified rows of dtAdapter once, after the loop, so rows changed
            ' before an early Exit For are still saved.
            dAdapter.Update(dtAdapter)
        Else
            MessageBox.Show("You have not selected any sites")
        End If
        MessageBox.Show("Updated " & intCount.ToString & " records.")
        If Not Sites Is Nothing Then
            Sites.Dispose()
            Sites.Connection.Close()
            Sites = Nothing
            dtSites = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Shared by three radio buttons: it hides every analysis panel, chart and instruction label,
    ''' then shows the tab at zero-based index 2.
    ''' </summary>
    Private Sub AdvancedOptions_CheckedChanged(sender As Object, e As System.EventArgs) Handles radAdjustLTLTLRates.Click, radEditTransportData.Click, radEditProductCategories.Click
        pnlGraph.Visible = False
        cbxTransFixedRate.Visible = False
        cbxTransVarRate.Visible = False
        cbxLaborRate.Visible = False
        cbxTariffRate.Visible = False
        AIChart.Visible = False
        pnlDemandVariance.Visible = False
        chartDemandAnalysis.Visible = False
        pnlMultiYearMean.Visible = False
        lblDemandAdjustment.Visible = False
        lblRateAnalysis.Visible = False
        lblEOQ.Visible = False
        lblMultiYearInstr.Visible = False
        lblInstructions.Visible = False
        MiscellaneousAnalyses.SelectTab(2)
    End Sub
    ''' <summary>
    ''' Hides the same set of controls as the handler above but selects the tab at zero-based index
    ''' 1.
    ''' </summary>
    Private Sub radGeocodeDataBase_CheckedChanged(sender As Object, e As System.EventArgs) Handles radGeocodeDataBase.Click
        pnlGraph.Visible = False
        cbxTransFixedRate.Visible = False
        cbxTransVarRate.Visible = False
        cbxLaborRate.Visible = False
        cbxTariffRate.Visible = False
        AIChart.Visible = False
        pnlDemandVariance.Visible = False
        chartDemandAnalysis.Visible = False
        pnlMultiYearMean.Visible = False
        lblDemandAdjustment.Visible = False
        lblRateAnalysis.Visible = False
        lblEOQ.Visible = False
        lblMultiYearInstr.Visible = False
        lblInstructions.Visible = False
        MiscellaneousAnalyses.SelectTab(1)
    End Sub

    ''' <summary>
    ''' Recounts, from a fresh fill of the table, the sites of categories 2–17, 32 and 33, and how
    ''' many of them have coordinates.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        Dim locations As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim data As New Database1DataSet.SiteLocationDataTable
        locations.Fill(data)
        Dim category As Integer
        Dim intCount As Integer = 0
        Dim intBCount As Integer = 0
        Dim intGeoCodedCount As Integer = 0
        Dim intGeoCodedFoundCount As Integer = 0
        For Each dataRow As Database1DataSet.SiteLocationRow In data.Rows
            category = ReadSiteCategory(dataRow.SiteCategories, "SiteCategories")
            If ((category > 1) And (category <= 17)) Or category = 32 Or category = 33 Then
                intCount = intCount + 1
                intBCount = intBCount + 1
                ' A site counts as ungeocoded only when both Latitude and Longitude match one of
                ' their empty or all-zero placeholder strings; for example Latitude "0" with
                ' Longitude "-87.6" counts as geocoded.
                If ((dataRow.Latitude = "") Or (dataRow.Latitude = "0") Or (dataRow.Latitude = "00000") Or (dataRow.Latitude = "000000")) And ((dataRow.Longitude = "") Or (dataRow.Longitude = "0") Or (dataRow.Longitude = "000000") Or (dataRow.Longitude = "0000000")) Then
                    intGeoCodedCount = intGeoCodedCount + 1
                Else
                    intGeoCodedFoundCount = intGeoCodedFoundCount + 1
                End If
            End If
        Next
        ' The integer counts are assigned to the Text properties through implicit conversion; the
        ' geocoded and ungeocoded counts always add up to the total.
        tbxTotalGeocodedSites.Text = intGeoCodedFoundCount
        tbxTotalSites.Text = intCount
        tbxTotalUngeocodedSites.Text = intGeoCodedCount
    End Sub

End Class
