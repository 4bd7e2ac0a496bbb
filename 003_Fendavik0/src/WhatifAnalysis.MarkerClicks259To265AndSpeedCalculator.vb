' Toggles the map markers numbered 259 to 265 and works out a vehicle speed from a daily distance.
' Each marker click flips its paired checkbox and loads a blue, green or gray image from the path
' prefix returned by FilePath_Definition. It then disposes the replaced image and calls AddDCs
' with the marker number, the checkbox caption and "EU" before ShowSelectedDCs. The help button
' swaps between the instruction label for the chosen analysis option and AIChart. The speed
' calculator reads the first matching DEFAULT site row to fill the distance, the unit labels and
' the shared mileageScaleFactor string, and parses the hours box or wSrvMiles. It then passes
' distance and unit to VariableSpeed, which reads mileageScaleFactor for long distances.
Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The checkbox is flipped first, and the image chosen follows the new state, so a checked
    ''' marker shows green and an unchecked one blue; when foundCityState(259) is False the marker
    ''' is gray either way, yet the checkbox still toggles.
    ''' </summary>
    Private Sub PictureBox259_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox259.Click
        ' An empty prefix skips the whole click, so neither the checkbox, the image nor the
        ' selection changes.
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then
            ' The current image is kept so it can be disposed after replacement; Image.FromFile
            ' holds its source file open until the image is disposed, so repeated clicks would
            ' otherwise leave files open.
            Dim oldImage As System.Drawing.Image = PictureBox259.BackgroundImage
            If CheckBox259.Checked = True Then
                CheckBox259.Checked = False

                If foundCityState(259) = True Then
                    PictureBox259.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox259.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox259.Checked = True

                If foundCityState(259) = True Then
                    PictureBox259.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox259.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If

            End If

            ' Image.FromFile returns a new object on each call, so the identity test passes
            ' whenever there was an old image; the Nothing test covers a box that had no image
            ' yet.
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox259.BackgroundImage Then
                oldImage.Dispose()
            End If

            ' AddDCs runs on both check and uncheck, and only after the checkbox holds its new
            ' state, with the marker number, the checkbox caption and the literal "EU".
            AddDCs(259, CheckBox259.Text, "EU")
            ' The shared flag is set to True in both directions, before ShowSelectedDCs runs.
            CheckBox_Checked = True
            ShowSelectedDCs()

        End If
    End Sub

    ''' <summary>
    ''' Same toggle as marker 259, using index 260 for foundCityState and AddDCs and the
    ''' PictureBox260 and CheckBox260 pair.
    ''' </summary>
    Private Sub PictureBox260_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox260.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then
            Dim oldImage As System.Drawing.Image = PictureBox260.BackgroundImage
            If CheckBox260.Checked = True Then
                CheckBox260.Checked = False

                If foundCityState(260) = True Then
                    PictureBox260.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox260.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox260.Checked = True

                If foundCityState(260) = True Then
                    PictureBox260.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox260.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If

            End If

            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox260.BackgroundImage Then
                oldImage.Dispose()
            End If

            AddDCs(260, CheckBox260.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()

        End If
    End Sub

    ''' <summary>
    ''' Same toggle as marker 259, for the PictureBox261 and CheckBox261 pair with index 261.
    ''' </summary>
    Private Sub PictureBox261_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox261.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then
            Dim oldImage As System.Drawing.Image = PictureBox261.BackgroundImage
            If CheckBox261.Checked = True Then
                CheckBox261.Checked = False

                If foundCityState(261) = True Then
                    PictureBox261.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox261.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox261.Checked = True

                If foundCityState(261) = True Then
                    PictureBox261.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox261.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If

            End If

            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox261.BackgroundImage Then
                oldImage.Dispose()
            End If

            AddDCs(261, CheckBox261.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()

        End If

    End Sub

    ''' <summary>
    ''' Same toggle as marker 259, for the PictureBox262 and CheckBox262 pair with index 262.
    ''' </summary>
    Private Sub PictureBox262_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox262.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then
            Dim oldImage As System.Drawing.Image = PictureBox262.BackgroundImage
            If CheckBox262.Checked = True Then
                CheckBox262.Checked = False

                If foundCityState(262) = True Then
                    PictureBox262.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox262.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox262.Checked = True

                If foundCityState(262) = True Then
                    PictureBox262.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox262.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If

            End If

            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox262.BackgroundImage Then
                oldImage.Dispose()
            End If

            AddDCs(262, CheckBox262.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()

        End If

    End Sub

    ''' <summary>
    ''' Same toggle as marker 259, for the PictureBox263 and CheckBox263 pair with index 263.
    ''' </summary>
    Private Sub PictureBox263_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox263.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then
            Dim oldImage As System.Drawing.Image = PictureBox263.BackgroundImage
            If CheckBox263.Checked = True Then
                CheckBox263.Checked = False

                If foundCityState(263) = True Then
                    PictureBox263.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox263.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox263.Checked = True

                If foundCityState(263) = True Then
                    PictureBox263.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox263.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If

            End If

            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox263.BackgroundImage Then
                oldImage.Dispose()
            End If

            AddDCs(263, CheckBox263.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()

        End If

    End Sub

    ''' <summary>
    ''' Same toggle as marker 259, for the PictureBox264 and CheckBox264 pair with index 264.
    ''' </summary>
    Private Sub PictureBox264_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox264.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then
            Dim oldImage As System.Drawing.Image = PictureBox264.BackgroundImage
            If CheckBox264.Checked = True Then
                CheckBox264.Checked = False

                If foundCityState(264) = True Then
                    PictureBox264.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox264.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox264.Checked = True

                If foundCityState(264) = True Then
                    PictureBox264.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox264.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If

            End If

            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox264.BackgroundImage Then
                oldImage.Dispose()
            End If

            AddDCs(264, CheckBox264.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()

        End If

    End Sub

    ''' <summary>
    ''' Same toggle as marker 259, for the PictureBox265 and CheckBox265 pair with index 265.
    ''' </summary>
    Private Sub PictureBox265_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox265.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then
            Dim oldImage As System.Drawing.Image = PictureBox265.BackgroundImage
            If CheckBox265.Checked = True Then
                CheckBox265.Checked = False

                If foundCityState(265) = True Then
                    PictureBox265.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox265.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox265.Checked = True

                If foundCityState(265) = True Then
                    PictureBox265.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox265.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If

            End If

            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox265.BackgroundImage Then
                oldImage.Dispose()
            End If

            AddDCs(265, CheckBox265.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()

        End If
    End Sub

    ''' <summary>
    ''' Each analysis option has one instruction label: the first click shows it and hides AIChart,
    ''' and a second click hides it and brings AIChart back. lblNetworkMilesInstructions is hidden
    ''' in every branch, and with none of the four options selected all labels are hidden and the
    ''' chart is shown.
    ''' </summary>
    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        If radDemandAnalysis.Checked = True Then
            If lblDemandAdjustment.Visible = False Then
                lblNetworkMilesInstructions.Visible = False
                lblDemandAdjustment.Visible = True
                lblRateAnalysis.Visible = False
                lblEOQ.Visible = False
                lblMultiYearInstr.Visible = False
                AIChart.Visible = False
            Else
                lblNetworkMilesInstructions.Visible = False
                lblDemandAdjustment.Visible = False
                lblRateAnalysis.Visible = False
                lblEOQ.Visible = False
                lblMultiYearInstr.Visible = False
                AIChart.Visible = True
            End If
        ElseIf radMultiPeriod.Checked = True Then
            If lblMultiYearInstr.Visible = False Then
                lblNetworkMilesInstructions.Visible = False
                lblDemandAdjustment.Visible = False
                lblRateAnalysis.Visible = False
                lblEOQ.Visible = False
                lblMultiYearInstr.Visible = True
                AIChart.Visible = False
            Else
                lblNetworkMilesInstructions.Visible = False
                lblDemandAdjustment.Visible = False
                lblRateAnalysis.Visible = False
                lblEOQ.Visible = False
                lblMultiYearInstr.Visible = False
                AIChart.Visible = True
            End If
        ElseIf radEOQ.Checked = True Then
            If lblEOQ.Visible = False Then
                lblNetworkMilesInstructions.Visible = False
                lblDemandAdjustment.Visible = False
                lblRateAnalysis.Visible = False
                lblEOQ.Visible = True
                lblMultiYearInstr.Visible = False
                AIChart.Visible = False
            Else
                lblNetworkMilesInstructions.Visible = False
                lblDemandAdjustment.Visible = False
                lblRateAnalysis.Visible = False
                lblEOQ.Visible = False
                lblMultiYearInstr.Visible = False
                AIChart.Visible = True
            End If
        ElseIf radRateAnalysis.Checked = True Then
            If lblRateAnalysis.Visible = False Then
                lblNetworkMilesInstructions.Visible = False
                lblDemandAdjustment.Visible = False
                lblRateAnalysis.Visible = True
                lblEOQ.Visible = False
                lblMultiYearInstr.Visible = False
                AIChart.Visible = False
            Else
                lblNetworkMilesInstructions.Visible = False
                lblDemandAdjustment.Visible = False
                lblRateAnalysis.Visible = False
                lblEOQ.Visible = False
                lblMultiYearInstr.Visible = False
                AIChart.Visible = True
            End If
        Else
            lblNetworkMilesInstructions.Visible = False
            lblDemandAdjustment.Visible = False
            lblRateAnalysis.Visible = False
            lblEOQ.Visible = False
            lblMultiYearInstr.Visible = False
            AIChart.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Runs from both the speed label and the button. Distance comes from tbxMilesperDay or, when
    ''' that is empty or "0", from the DEFAULT site row; hours come from tbxHoursperDay or
    ''' wSrvMiles. The speed written to tbxMilesperHour depends only on distance, unit and
    ''' mileageScaleFactor, with HoursperDay acting as a gate.
    ''' </summary>
    Private Sub btnVehicleSpeedCalculator_Click(sender As System.Object, e As System.EventArgs) Handles lblMilesperHour.Click, btnVehicleSpeedCalculator.Click

        ' Starts at 11 hours, the value kept whenever none of the parsing branches below replaces
        ' it.
        Dim HoursperDay As Decimal = 11
        Dim TextBoxContent As String
        ' Unit flag passed to VariableSpeed; it stays "Mi" unless the DEFAULT row marks the other
        ' unit.
        Dim strMiKm As String = "Mi"


        ' An empty or "0" distance loads the defaults from the DEFAULT site row in the Else
        ' branch. Any other value keeps the typed distance and only refreshes mileageScaleFactor
        ' and the unit.
        If Not IsDBNull(tbxMilesperDay.Text) And tbxMilesperDay.Text <> "" And tbxMilesperDay.Text <> "0" Then
            ' The typed distance is copied into the per-hour box as a placeholder; it is
            ' overwritten at the end when the distance is numeric and HoursperDay is above zero.
            If IsNumeric(tbxMilesperDay.Text) Then
                tbxMilesperHour.Text = CStr(CDec(tbxMilesperDay.Text))
            End If

            ' Loads the whole SiteLocation table to find the DEFAULT row; in this branch only the
            ' unit and mileageScaleFactor are taken from it.
            Dim taSiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            Dim tSiteLocation As New Database1DataSet.SiteLocationDataTable
            taSiteLocation.Fill(tSiteLocation)

            Dim LocationCounter As Integer = 0
            For Each rowData As Database1DataSet.SiteLocationRow In tSiteLocation.Rows
                ' The first row whose category reads as 1 and whose name contains DEFAULT is used,
                ' and Exit For stops there. If no row matches, strMiKm stays "Mi" and
                ' mileageScaleFactor keeps whatever value it already had.
                If ReadSiteCategory(rowData.SiteCategories, "SiteCategories") = 1 And rowData.NewSiteName.Contains("DEFAULT") Then
                    LocationCounter = LocationCounter + 1

                    ' State holds a fixed-width record: character 0 is the unit flag ("1" for
                    ' miles) and characters 18 and 19 are the decimal digits of the scale factor.
                    If rowData.State.Trim.Length > 17 AndAlso rowData.State.Chars(0) <> "1" Then
                        strMiKm = "Km"
                    End If

                    If rowData.State.Trim.Length >= 20 Then
                        ' Builds the factor as text, e.g. characters "1" and "6" give "1.16";
                        ' VariableSpeed converts it with CDec.
                        mileageScaleFactor = "1." & rowData.State.Chars(18) & rowData.State.Chars(19)

                    Else
                        ' Records shorter than 20 characters get "1.23", which is above the 1.16
                        ' threshold VariableSpeed tests.
                        mileageScaleFactor = "1.23"

                    End If  ' Default mileageScaleFactor = 1.23

                    Exit For
                End If
            Next

        Else  ' Read the DEFAULT site row and compute the values.

            ' Here the DEFAULT row also supplies the distance: positions 1 to 5, 6 to 9, 10 to 13
            ' and 14 to 17 of the trimmed State text are four numeric fields, each replaced by a
            ' fixed fallback when not numeric.
            Dim taSiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            Dim tSiteLocation As New Database1DataSet.SiteLocationDataTable
            taSiteLocation.Fill(tSiteLocation)

            Dim LocationCounter As Integer = 0
            Dim strTextBoxContent As String
            ' Indexes 1 to 4 are filled, and the fourth field is the one written to
            ' tbxMilesperDay.
            Dim VehicleSpeed(5) As Integer

            For Each rowData As Database1DataSet.SiteLocationRow In tSiteLocation.Rows
                If ReadSiteCategory(rowData.SiteCategories, "SiteCategories") = 1 And rowData.NewSiteName.Contains("DEFAULT") Then
                    LocationCounter = LocationCounter + 1

                    If rowData.State.Trim.Length > 17 Then
                        ' Substring(0) yields the full string, so this concatenates characters 1
                        ' to 5; e.g. "00600" converts with CInt to 600.
                        strTextBoxContent = rowData.State.Trim.Substring(0).Chars(1) & rowData.State.Trim.Substring(0).Chars(2) & rowData.State.Trim.Substring(0).Chars(3) & rowData.State.Trim.Substring(0).Chars(4) & rowData.State.Trim.Substring(0).Chars(5)
                        If IsNumeric(strTextBoxContent) Then
                            VehicleSpeed(1) = CInt(strTextBoxContent)
                        Else
                            VehicleSpeed(1) = 6000
                        End If

                        strTextBoxContent = rowData.State.Trim.Substring(0).Chars(6) & rowData.State.Trim.Substring(0).Chars(7) & rowData.State.Trim.Substring(0).Chars(8) & rowData.State.Trim.Substring(0).Chars(9)
                        If IsNumeric(strTextBoxContent) Then
                            VehicleSpeed(2) = CInt(strTextBoxContent)
                        Else
                            VehicleSpeed(2) = 450
                        End If

                        strTextBoxContent = rowData.State.Trim.Substring(0).Chars(10) & rowData.State.Trim.Substring(0).Chars(11) & rowData.State.Trim.Substring(0).Chars(12) & rowData.State.Trim.Substring(0).Chars(13)
                        If IsNumeric(strTextBoxContent) Then
                            VehicleSpeed(3) = CInt(strTextBoxContent)
                        Else
                            VehicleSpeed(3) = 800
                        End If

                        strTextBoxContent = rowData.State.Trim.Substring(0).Chars(14) & rowData.State.Trim.Substring(0).Chars(15) & rowData.State.Trim.Substring(0).Chars(16) & rowData.State.Trim.Substring(0).Chars(17)
                        If IsNumeric(strTextBoxContent) Then
                            VehicleSpeed(4) = CInt(strTextBoxContent)
                        Else
                            VehicleSpeed(4) = 600 ' Default miles per day
                        End If

                        ' The unit flag also relabels both distance captions, so the captions and
                        ' the unit given to VariableSpeed agree.
                        If rowData.State.Chars(0) = "1" Then
                            strMiKm = "Mi"
                            lblMilesperDay.Text = "Miles per Day"
                            lblMilesperHour.Text = "Miles per Hour"
                        Else
                            strMiKm = "Km"
                            lblMilesperDay.Text = "KM per Day"
                            lblMilesperHour.Text = "KM per Hour"
                        End If

                    End If

                    If rowData.State.Trim.Length >= 20 Then
                        mileageScaleFactor = "1." & rowData.State.Chars(18) & rowData.State.Chars(19)

                    Else
                        mileageScaleFactor = "1.23"

                    End If ' Default mileageScaleFactor = 1.23
                    ' If State is 17 characters or fewer the fields are never parsed,
                    ' VehicleSpeed(4) stays 0 and the box gets "0", and the captions keep their
                    ' previous text. The final step then computes VariableSpeed(0, "Mi"), which
                    ' gives 2.
                    tbxMilesperDay.Text = VehicleSpeed(4).ToString

                    Exit For

                End If

            Next
        End If

        ' Process Block Below:
        If Not String.IsNullOrWhiteSpace(tbxHoursperDay.Text) And tbxHoursperDay.Text <> "" And tbxHoursperDay.Text <> "0" Then
            If tbxHoursperDay.Text.Length > 0 Then

                TextBoxContent = tbxHoursperDay.Text
                ' A plain number is taken as decimal hours, e.g. "10.5" gives 10.5.
                If IsNumeric(TextBoxContent) Then
                    HoursperDay = Convert.ToDecimal(TextBoxContent.ToString)
                Else
                    ' "H:MM" is turned into minutes and back to hours, e.g. "9:30" gives 9*60+30 =
                    ' 570, then 570/60 = 9.5. If either side is not numeric, HoursperDay stays 11
                    ' and the text is left as typed.
                    If TextBoxContent.Contains(":") Then
                        If IsNumeric((TextBoxContent.Trim).Remove((TextBoxContent.Trim).IndexOf(":"c))) And IsNumeric(TextBoxContent.Trim.Substring(TextBoxContent.Trim.IndexOf(":") + 1)) Then
                            HoursperDay = CInt((TextBoxContent.Trim).Remove((TextBoxContent.Trim).IndexOf(":"c))) * 60 + CInt(TextBoxContent.Trim.Substring(TextBoxContent.Trim.IndexOf(":") + 1))
                            HoursperDay = HoursperDay / 60
                        End If
                    Else
                        ' Any other text is replaced by the 11-hour default, and the box is
                        ' rewritten so the user sees the value used.
                        HoursperDay = 11 ' Hours per Day
                        tbxHoursperDay.Text = "11:00"

                    End If
                End If
            Else
                HoursperDay = 11 ' Hours per Day
                tbxHoursperDay.Text = "11:00"
            End If
        ElseIf Not String.IsNullOrEmpty(wSrvMiles) Then
            TextBoxContent = wSrvMiles

            If TextBoxContent.Contains(":") Then
                'Hours & Minutes
                If IsNumeric((TextBoxContent.Trim).Remove((TextBoxContent.Trim).IndexOf(":"c))) And IsNumeric(TextBoxContent.Trim.Substring(TextBoxContent.Trim.IndexOf(":") + 1)) Then
                    HoursperDay = CInt((TextBoxContent.Trim).Remove((TextBoxContent.Trim).IndexOf(":"c))) * 60 + CInt(TextBoxContent.Trim.Substring(TextBoxContent.Trim.IndexOf(":") + 1))
                    HoursperDay = HoursperDay / 60
                    tbxHoursperDay.Text = TextBoxContent
                End If
            Else
                HoursperDay = 11 ' Hours per Day
                tbxHoursperDay.Text = "11:00"
            End If
        Else
            ' Neither source is usable, so the default is written back to the box.
            HoursperDay = 11 ' Hours per Day
            tbxHoursperDay.Text = "11:00"
        End If

        ' HoursperDay only decides whether a speed is shown: zero or below, e.g. a typed "0:00" or
        ' "-2", clears the box.
        If HoursperDay > 0 Then
            If (IsNumeric(tbxMilesperDay.Text)) Then
                ' Formats with up to two decimals, e.g. 57.5 shows as "57.5" and 70 as "70".
                tbxMilesperHour.Text = VariableSpeed(CDec(tbxMilesperDay.Text), strMiKm).ToString("###.##")
            End If
        Else
            tbxMilesperHour.Text = ""
        End If


    End Sub

    ''' <summary>
    ''' Maps a daily distance to a speed by banded lookup. MikmIndexVal, 1 for "Mi" and 1.6
    ''' otherwise, scales both the inner thresholds and the returned speeds, while the outer band
    ''' limits 25, 100 and 500 apply to the raw number. Only the last band reads mileageScaleFactor,
    ''' so it must hold a decimal string before a distance of 500 or more is passed in.
    ''' </summary>
    Private Function VariableSpeed(ByVal VSDistance As Decimal, ByVal strMiKm As String) As Decimal

        Dim Vspeed As Decimal = 0
        Dim MikmIndexVal As Decimal = 1

        If strMiKm = "Mi" Then
            MikmIndexVal = 1.0
        Else
            MikmIndexVal = 1.6
        End If

        ' In this band, short distances get low speeds: 12 mi gives 15 mph, and 12 km gives
        ' 10 * 1.6 = 16 km/h, since 12 is below 16.
        If VSDistance <= 25 Then
            If VSDistance <= 0.5 * MikmIndexVal Then
                Vspeed = 2 * MikmIndexVal
            ElseIf VSDistance <= 1 * MikmIndexVal Then
                Vspeed = 2.5 * MikmIndexVal
            ElseIf VSDistance <= 1.5 * MikmIndexVal Then
                Vspeed = 3 * MikmIndexVal
            ElseIf VSDistance <= 2 * MikmIndexVal Then
                Vspeed = 3.5 * MikmIndexVal
            ElseIf VSDistance <= 3 * MikmIndexVal Then
                Vspeed = 4 * MikmIndexVal
            ElseIf VSDistance <= 10 * MikmIndexVal Then
                Vspeed = 10 * MikmIndexVal
            ElseIf VSDistance <= 15 * MikmIndexVal Then
                Vspeed = 15 * MikmIndexVal
            Else
                Vspeed = 20 * MikmIndexVal
            End If
        ElseIf VSDistance <= 100 Then
            If VSDistance <= 0.5 * MikmIndexVal Then
                Vspeed = 5 * MikmIndexVal
            ElseIf VSDistance <= 1 * MikmIndexVal Then
                Vspeed = 7.5 * MikmIndexVal
            ElseIf VSDistance <= 1.5 * MikmIndexVal Then
                Vspeed = 10 * MikmIndexVal
            ElseIf VSDistance <= 2 * MikmIndexVal Then
                Vspeed = 12.5 * MikmIndexVal
            ElseIf VSDistance <= 3 * MikmIndexVal Then
                Vspeed = 15 * MikmIndexVal
            ElseIf VSDistance <= 10 * MikmIndexVal Then
                Vspeed = 17.5 * MikmIndexVal
            ElseIf VSDistance <= 15 * MikmIndexVal Then
                Vspeed = 20 * MikmIndexVal
            Else
                Vspeed = 22.5 * MikmIndexVal
            End If
        ElseIf VSDistance < 500 Then
            If VSDistance <= 1 * MikmIndexVal Then
                Vspeed = 15 * MikmIndexVal
            ElseIf VSDistance <= 2 * MikmIndexVal Then
                Vspeed = 20 * MikmIndexVal
            ElseIf VSDistance <= 5 * MikmIndexVal Then
                Vspeed = 25 * MikmIndexVal
            ElseIf VSDistance <= 10 * MikmIndexVal Then
                Vspeed = 35 * MikmIndexVal
            ElseIf VSDistance <= 20 * MikmIndexVal Then
                Vspeed = 40 * MikmIndexVal
            ElseIf VSDistance <= 35 * MikmIndexVal Then
                Vspeed = 45 * MikmIndexVal
            ElseIf VSDistance <= 50 * MikmIndexVal Then
                Vspeed = 50 * MikmIndexVal
            Else
                Vspeed = 50 * MikmIndexVal
            End If
        Else
            ' From 500 up the small-distance branches cannot match; the result comes from the 500
            ' to 600 ramp, the 600-and-above rule, or the 55 * MikmIndexVal fallback, which
            ' kilometre distances from 500 to just under 800 reach.
            If VSDistance <= 1 * MikmIndexVal Then
                Vspeed = 15 * MikmIndexVal
            ElseIf VSDistance <= 2 * MikmIndexVal Then
                Vspeed = 20 * MikmIndexVal
            ElseIf VSDistance <= 5 * MikmIndexVal Then
                Vspeed = 25 * MikmIndexVal
            ElseIf VSDistance <= 10 * MikmIndexVal Then
                Vspeed = 35 * MikmIndexVal
            ElseIf VSDistance <= 20 * MikmIndexVal Then
                Vspeed = 45 * MikmIndexVal
            ElseIf VSDistance <= 35 * MikmIndexVal Then
                Vspeed = 50 * MikmIndexVal
            ElseIf VSDistance <= 50 * MikmIndexVal Then
                Vspeed = 55 * MikmIndexVal
            ElseIf (VSDistance >= 500 * MikmIndexVal And VSDistance < 600 * MikmIndexVal) Then
                Vspeed = 55 * MikmIndexVal + ((100 - ((600 * MikmIndexVal - VSDistance))) / 20)
            ElseIf VSDistance >= 600 * MikmIndexVal Then
                ' A factor of 1.16 or less gives a flat 65 * MikmIndexVal; a larger factor grows
                ' by one per 12 units past 600 * MikmIndexVal, e.g. 720 mi with "1.23" gives 60 +
                ' 120/12 = 70.
                If CDec(mileageScaleFactor) <= 1.16 Then
                    Vspeed = 65 * MikmIndexVal
                Else
                    Vspeed = 60 * MikmIndexVal + ((VSDistance - (600 * MikmIndexVal)) / 12)
                End If
            Else
                Vspeed = 55 * MikmIndexVal
            End If
        End If

        Return Vspeed

    End Function

End Class
