' Handles the main form's commands for marking sites, the navigator panel layout, the
' display-parameter panel and several routing-parameter inputs. The select and deselect commands
' load every SiteLocation row through a table adapter and change the SiteCategories field of
' matching rows by one. They then write the table back with a single Update call. The parity of
' the value ReadSiteCategory returns drives these commands: select adds one only where that value
' is even, and deselect subtracts one only where it is odd. Hiding the navigator stores the
' right-hand gap in mPnlMargin, and showing it again uses that gap to size pnlMain.
Imports Fendavik._0.Database1DataSet
Imports Fendavik._0.Database1DataSetTableAdapters
Imports System.Console
Imports System.Windows.Forms.VisualStyles
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TextBox
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports LannoTro_Graphics


Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region "Constants"

#End Region

    ''' <summary>
    ''' Changes the marking of either only the sites marked in objSiteList.lstSites, or every site
    ''' whose ID lies between the marked ones. Nothing happens unless the site list is currently
    ''' hosted in pnlMain, and Cancel on the prompt leaves every row unchanged.
    ''' </summary>
    Private Sub SelectAllClickedRecordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllClickedRecordsToolStripMenuItem.Click
        ' The whole table is filled first so that all changes are made in memory and sent back in
        ' one Update call.
        Dim SiteLocationTableAdapter As New SiteLocationTableAdapter
        Dim SiteLocationData As New SiteLocationDataTable
        SiteLocationTableAdapter.Fill(SiteLocationData)
        ' x0 and x1 become the end IDs of the range, x2 the category value of the first marked
        ' site, nRowCounter the count reported to the user, and mStr the mode prefix "S" or "Des".
        Dim x0, x1, x2, nRowCounter As Integer, mStr As String = ""
        x2 = 0 : nRowCounter = 0 : mStr = ""
        Dim response As System.Windows.Forms.DialogResult

        If Me.pnlMain.Controls.Contains(objSiteList) = True Then
            objSiteList.pnlEditDemand.Visible = False
            objSiteList.btnSelect.Visible = False
            objSiteList.pnlEdit.Visible = False

            Select Case objSiteList.lstSites.SelectedItems.Count
                Case Is > 0
                    ' When tsbSelectDeselect holds text, the mode comes from it; any text other
                    ' than "Select" means deselect.
                    If tsbSelectDeselect <> "" Then
                        If tsbSelectDeselect = "Select" Then
                            mStr = "S"
                        Else
                            mStr = "Des"
                        End If
                    Else
                        ' Only the first marked item decides the mode, because both branches jump
                        ' to 101 on the first pass. An even category value gives "S" and an odd
                        ' one gives "Des".
                        For Each ls As Sites In objSiteList.lstSites.SelectedItems
                            If ReadSiteCategory(ls.SiteCategories, "SiteCategories") Mod 2 = 0 Then
                                mStr = "S"
                                GoTo 101
                            Else
                                mStr = "Des"
                                GoTo 101
                            End If
                        Next
                    End If
101:
                    ' The question is asked only when exactly two sites are marked; one marked
                    ' site, or three or more, goes straight to range mode as if Yes had been
                    ' chosen.
                    If objSiteList.lstSites.SelectedItems.Count = 1 Or objSiteList.lstSites.SelectedItems.Count > 2 Then
                        response = System.Windows.Forms.DialogResult.Yes
                    Else
                        ' Joining mStr with "elect" spells "Select" or "Deselect" in the prompt
                        ' and its caption.
                        response = MessageBox.Show("Yes - " & mStr & "elect all sites in this range?  No - " & mStr & "elect only marked sites?  Cancel?",
                                                   mStr & "elect Site Notification", System.Windows.Forms.MessageBoxButtons.YesNoCancel,
                                                   System.Windows.Forms.MessageBoxIcon.None,
                                                   System.Windows.Forms.MessageBoxDefaultButton.Button3)

                    End If


                    ''Select single record.
                    If response = System.Windows.Forms.DialogResult.No Then
                        ' The marked-only path compares every table row with every marked item, so
                        ' its work grows as rows times marked items.
                        For Each mrow1 As SiteLocationRow In SiteLocationData.Rows
                            For Each ls As Sites In objSiteList.lstSites.SelectedItems
                                If mrow1.ID = ls.ID Then
                                    If mStr = "S" Then
                                        ' Select adds one only to rows whose category value is
                                        ' even. It skips a row whose value reads 1 and whose
                                        ' NewSiteName contains "DEFAULTS".
                                        If ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") Mod 2 = 0 AndAlso Not (ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") = 1 And mrow1.NewSiteName.Contains("DEFAULTS")) Then
                                            ' Search filter: the row counts when SiteName contains
                                            ' the search text, or when the box is empty or still
                                            ' shows its "Search (Ctrl+F)" placeholder.
                                            If mrow1.SiteName.Contains(SearchBox.Text) Or SearchBox.Text = "" Or SearchBox.Text = "Search (Ctrl+F)" Then
                                                mrow1.SiteCategories = mrow1.SiteCategories + 1
                                                nRowCounter += 1
                                            End If
                                        End If
                                    Else
                                        ' Deselect subtracts one only from odd values, with the
                                        ' same DEFAULTS exclusion and search filter as the select
                                        ' branch.
                                        If ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") Mod 2 <> 0 AndAlso Not (ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") = 1 And mrow1.NewSiteName.Contains("DEFAULTS")) Then
                                            If mrow1.SiteName.Contains(SearchBox.Text) Or SearchBox.Text = "" Or SearchBox.Text = "Search (Ctrl+F)" Then
                                                mrow1.SiteCategories = mrow1.SiteCategories - 1
                                                nRowCounter += 1
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        Next
                        ' Update sends only the rows changed above back to the database; the
                        ' message is shown after the write.
                        SiteLocationTableAdapter.Update(SiteLocationData)
                        MessageBox.Show("Updated " & nRowCounter & " records.  Click 'Refresh' to review.")
                    ElseIf response = System.Windows.Forms.DialogResult.Yes Then
                        ' The first item sets x0 and x2, and each later item overwrites x1, so the
                        ' range runs from the first to the last marked ID in SelectedItems order.
                        ' With a single marked site, x1 is set to x0 and the range is that one ID.
                        For Each ls As Sites In objSiteList.lstSites.SelectedItems
                            If x0 <> 0 Then
                                x1 = ls.ID
                            End If
                            If x0 = 0 Then
                                x0 = ls.ID
                                x2 = ReadSiteCategory(ls.SiteCategories, "SiteCategories")
                                If objSiteList.lstSites.SelectedItems.Count = 1 And x0 <> 0 Then
                                    x1 = x0
                                    Exit For
                                End If
                            End If
                        Next
                        For Each mrow1 As SiteLocationRow In SiteLocationData.Rows
                            ' Both orders of the end IDs are handled. For example, marking 7 and
                            ' then 3 gives x0=7 and x1=3, so the Else branch takes IDs 3 through 7
                            ' inclusive.
                            If x0 <= x1 Then
                                ' Only rows whose category value equals x2, the first marked
                                ' site's value, are changed, so rows in the range that are in
                                ' another state are left alone.
                                If mrow1.ID >= x0 And mrow1.ID <= x1 AndAlso ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") = x2 Then
                                    If mStr = "S" Then
                                        If ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") Mod 2 = 0 AndAlso Not (ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") = 1 And mrow1.NewSiteName.Contains("DEFAULTS")) Then
                                            If mrow1.SiteName.Contains(SearchBox.Text) Or SearchBox.Text = "" Or SearchBox.Text = "Search (Ctrl+F)" Then
                                                mrow1.SiteCategories = mrow1.SiteCategories + 1
                                                nRowCounter += 1
                                            End If
                                        End If
                                    Else
                                        If ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") Mod 2 <> 0 AndAlso Not (ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") = 1 And mrow1.NewSiteName.Contains("DEFAULTS")) Then
                                            If mrow1.SiteName.Contains(SearchBox.Text) Or SearchBox.Text = "" Or SearchBox.Text = "Search (Ctrl+F)" Then
                                                mrow1.SiteCategories = mrow1.SiteCategories - 1
                                                nRowCounter += 1
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                If mrow1.ID <= x0 And mrow1.ID >= x1 AndAlso ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") = x2 Then
                                    If mStr = "S" Then
                                        If ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") Mod 2 = 0 AndAlso Not (ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") = 1 And mrow1.NewSiteName.Contains("DEFAULTS")) Then
                                            If mrow1.SiteName.Contains(SearchBox.Text) Or SearchBox.Text = "" Or SearchBox.Text = "Search (Ctrl+F)" Then
                                                mrow1.SiteCategories = mrow1.SiteCategories + 1
                                                nRowCounter += 1
                                            End If
                                        End If
                                    Else
                                        If ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") Mod 2 <> 0 AndAlso Not (ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") = 1 And mrow1.NewSiteName.Contains("DEFAULTS")) Then
                                            If mrow1.SiteName.Contains(SearchBox.Text) Or SearchBox.Text = "" Or SearchBox.Text = "Search (Ctrl+F)" Then
                                                mrow1.SiteCategories = mrow1.SiteCategories - 1
                                                nRowCounter += 1
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                        ' In range mode the count is shown before Update runs, the reverse of the
                        ' marked-only path.
                        MessageBox.Show("Updated " & nRowCounter & " records.  Click 'Refresh' to review.")
                        SiteLocationTableAdapter.Update(SiteLocationData)
                    End If
                Case Else
                    MessageBox.Show("You have not selected any sites")
            End Select
        End If

        ' This cleanup runs even when the site list was not shown, because the adapter is always
        ' created at the top of the method.
        If SiteLocationTableAdapter IsNot Nothing Then
            SiteLocationTableAdapter.Dispose()
            SiteLocationTableAdapter.Connection.Close()
            SiteLocationTableAdapter = Nothing
            SiteLocationData = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Always deselects, and acts only on the sites marked in the list, with no prompt, no range
    ''' and no count message. The adapter and table are created only when at least one site is
    ''' marked.
    ''' </summary>
    Private Sub DeSelectClickedRecordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeSelectClickedRecordsToolStripMenuItem.Click

        If Me.pnlMain.Controls.Contains(objSiteList) = True Then
            objSiteList.pnlEditDemand.Visible = False
            objSiteList.btnSelect.Visible = False
            objSiteList.pnlEdit.Visible = False
            Select Case objSiteList.lstSites.SelectedItems.Count
                Case Is > 0
                    Dim SiteLocationTableAdapter As New SiteLocationTableAdapter
                    Dim SiteLocationData As New SiteLocationDataTable
                    SiteLocationTableAdapter.Fill(SiteLocationData)

                    ''Select single record.
                    For Each mrow1 As SiteLocationRow In SiteLocationData.Rows
                        For Each ls As Sites In objSiteList.lstSites.SelectedItems
                            If mrow1.ID = ls.ID Then
                                ' Uses the same rule as the deselect branch above: the value must
                                ' be odd, the DEFAULTS row is excluded, and the search filter must
                                ' pass.
                                If ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") Mod 2 <> 0 AndAlso Not (ReadSiteCategory(mrow1.SiteCategories, "SiteCategories") = 1 And mrow1.NewSiteName.Contains("DEFAULTS")) Then
                                    If mrow1.SiteName.Contains(SearchBox.Text) Or SearchBox.Text = "" Or SearchBox.Text = "Search (Ctrl+F)" Then
                                        mrow1.SiteCategories = mrow1.SiteCategories - 1
                                    End If
                                End If
                            End If
                        Next
                    Next
                    ' Writes the changed rows back before the adapter is released.
                    SiteLocationTableAdapter.Update(SiteLocationData)

                    If SiteLocationTableAdapter IsNot Nothing Then
                        SiteLocationTableAdapter.Dispose()
                        SiteLocationTableAdapter.Connection.Close()
                        SiteLocationTableAdapter = Nothing
                        SiteLocationData = Nothing
                    End If
                Case Else
                    MessageBox.Show("You have not selected any sites")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 when the row coordinate lies inside a square box centred on the boundary point,
    ''' otherwise 0. Each coordinate is multiplied by 60 before it is compared with Boundaryarea. A
    ''' testType other than 0 or 1 reaches the end of the function and returns Integer's default, 0.
    ''' </summary>
    Friend Shared Function testBoundaryArea(ByVal testType As Integer, ByVal RowLat As String, ByVal RowLong As String, ByVal BoundaryLat As String, ByVal BoundaryLong As String, ByVal Boundaryarea As String) As Integer
        If testType = 1 Then 'When testType is 1, the program corrects the lat longs.
            Try
                ' Worked example: with BoundaryLat 40 and Boundaryarea 30, RowLat*60 must lie
                ' within 2400±30, so RowLat 39.5 through 40.5 passes. This branch also rejects a
                ' row whose trimmed lat or long equals one of the listed zero-digit strings.
                If (CDec(RowLat) * 60 <= CDec(BoundaryLat) * 60 + CDec(Boundaryarea) And (CDec(RowLat) * 60) >= (CDec(BoundaryLat) * 60 - CDec(Boundaryarea)) And
                        (CDec(RowLong) * 60) >= (CDec(BoundaryLong) * 60 - CDec(Boundaryarea)) And (CDec(RowLong) * 60) <= (CDec(BoundaryLong) * 60 + CDec(Boundaryarea))) And
                        RowLat.Trim <> "00000" And RowLat.Trim <> "000000" And RowLong.Trim <> "000000" And RowLong.Trim <> "0000000" Then

                    Return 1
                Else
                    Return 0
                End If
            Catch ex As Exception
                ' The And operator evaluates every operand, so any string CDec cannot convert
                ' throws, and that case is reported as outside (0).
                Return 0
            End Try
        ElseIf testType = 0 Then 'When testType is 0, the program does not correct lat longs.
            Try
                ' Same box test as testType 1, without the zero-string check.
                If (CDec(RowLat) * 60 <= CDec(BoundaryLat) * 60 + CDec(Boundaryarea) And (CDec(RowLat) * 60) >= (CDec(BoundaryLat) * 60 - CDec(Boundaryarea)) And
                        (CDec(RowLong) * 60) >= (CDec(BoundaryLong) * 60 - CDec(Boundaryarea)) And (CDec(RowLong) * 60) <= (CDec(BoundaryLong) * 60 + CDec(Boundaryarea))) Then

                    Return 1
                Else
                    Return 0
                End If
            Catch ex As Exception
                Return 0
            End Try
        End If
    End Function

    ''' <summary>
    ''' Hides the navigator by sliding pnlMain to the left edge and widening it by its old left
    ''' offset, so its right edge stays in place.
    ''' </summary>
    Private Sub btnNavigation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHideNavigation.Click, pbxLogixDesignCenter.Click
        Dim WidthCaptureOfPnLMainBeforeNavigator As Integer = pnlMain.Width
        Dim LeftCaptureOfPnLMainBeforeNavigator As Integer = pnlMain.Left
        Dim RightCaptureOfPnLMainBeforeNavigator As Integer = pnlMain.Right
        ' The gap to the right of pnlMain is saved for the show handler. For example, a form width
        ' of 1000, a left of 132 and a width of 850 give mPnlMargin 18 and a new width of 982.
        mPnlMargin = Me.Width - WidthCaptureOfPnLMainBeforeNavigator - LeftCaptureOfPnLMainBeforeNavigator

        pnlMain.Left = 0
        pnlMain.Width = WidthCaptureOfPnLMainBeforeNavigator + LeftCaptureOfPnLMainBeforeNavigator
        btnShowNavigator.Visible = True
        NavigationOn = False
        TrackBar2.Visible = True
        TrackBar3.Visible = True
        lblRadiusofService.Visible = True
        lblNumberofSites.Visible = True
        Label26.Visible = True
        Label27.Visible = True
        ' Each summary box is shown only when its text differs from its placeholder caption.
        If tbxCurrentSolution.Text <> "Solution" Then
            tbxCurrentSolution.Visible = True
        Else
            tbxCurrentSolution.Visible = False
        End If
        ' Service level is also hidden when its text is empty, "0" or "#".
        If tbxCurrentServiceLevel.Text <> "Service" And tbxCurrentServiceLevel.Text <> "" And tbxCurrentServiceLevel.Text <> "0" And tbxCurrentServiceLevel.Text <> "#" Then
            tbxCurrentServiceLevel.Visible = True
        Else
            tbxCurrentServiceLevel.Visible = False
        End If
        If tbxCurrentSavings.Text <> "Savings" Then
            tbxCurrentSavings.Visible = True
        Else
            tbxCurrentSavings.Visible = False
        End If
        If tbxSites.Text <> "Sites" Then
            tbxSites.Visible = True
        Else
            tbxSites.Visible = False
        End If
        lblCurrentSolution.Visible = True
        lblCurrentServiceLevel.Visible = True
        lblSites.Visible = True
        lblCurrentSavings.Visible = True
        GroupBox2.Visible = True
        GroupBox12.Visible = True
        GroupBox15.Visible = True
    End Sub

    ''' <summary>
    ''' Shows the navigator again. Width and offset are scaled when item 2 of cbxDisplayOptions is
    ''' selected.
    ''' </summary>
    Private Sub ModelParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModelParametersToolStripMenuItem.Click, btnShowNavigator.Click

        If cbxDisplayOptions.GetSelected(2) = True Then
            DisplaySizeX = 1.33
            DisplaySizeY = 1.23
        Else
            DisplaySizeX = 1
            DisplaySizeY = 1
        End If

        If NavigationOn = False Then
            Dim WidthCaptureOfPnLMainBeforeNavigator As Integer = Me.Width
            Dim pnlOriginalWidth As Integer = pnlMain.Width
            Dim LeftCaptureOfPnLMainBeforeNavigator As Integer = pnlMain.Left
            ' Uses mPnlMargin from the hide handler. With a form width of 1000, scale 1.33 and
            ' margin 18, the width becomes 1000-(175.56+18)=806.44, and Left is 175.56; both are
            ' converted to the Integer properties.
            pnlMain.Width = WidthCaptureOfPnLMainBeforeNavigator - (132 * DisplaySizeX + mPnlMargin)
            pnlMain.Left = 132 * DisplaySizeX
            btnShowNavigator.Visible = False
            NavigationOn = True
        Else
            ' When the navigator is already flagged as on, only the flag is cleared and the panel
            ' is not moved.
            NavigationOn = False
        End If
        TrackBar2.Visible = True
        TrackBar3.Visible = True
        lblRadiusofService.Visible = True
        lblNumberofSites.Visible = True
        Label26.Visible = True
        Label27.Visible = True

        ' The folder pair depends on the caption of ToolbarToolStripMenuItem. Any caption other
        ' than the v8.2 one selects "9.0".
        If ToolbarToolStripMenuItem.Text = "LannoTro v8.2" Then
            FilePathFolder = "8.0/"
            FileFolder = "8.0"

            MainForm_SidePanel.Visible = True
            pnlLogixDesign.Visible = True
        Else
            MainForm_SidePanel.Visible = True
            pnlLogixDesign.Visible = True
            FilePathFolder = "9.0/"
            FileFolder = "9.0"
        End If
    End Sub
    ''' <summary>
    ''' Same layout as the show handler but with an unscaled 132 offset, and only while
    ''' pnlNavigation is hidden.
    ''' </summary>
    Private Sub showNavigation()
        If pnlNavigation.Visible = False Then
            Dim WidthCaptureOfPnLMainBeforeNavigator As Integer = Me.Width
            Dim pnlOriginalWidth As Integer = pnlMain.Width
            Dim LeftCaptureOfPnLMainBeforeNavigator As Integer = pnlMain.Left
            pnlMain.Width = WidthCaptureOfPnLMainBeforeNavigator - (132 + mPnlMargin)
            pnlMain.Left = 132

            btnShowNavigator.Visible = False
        End If
    End Sub

    Private Sub DisplayParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplayParametersToolStripMenuItem.Click
        ' Records whether the start links were visible, so that closing the panel restores only
        ' what this handler hid.
        If llblCurrentProject.Visible = True Then
            DisplayItemsOpen = True
            llblCurrentProject.Visible = False
            llblDemo.Visible = False
            llblNew.Visible = False
            llblRecentProject.Visible = False
            RadOptimizeNext.Visible = False
        Else
            DisplayItemsOpen = False
        End If

        Try
            If Me.pnlMain.Controls.Contains(objSiteList) = True Then
                objSiteList.pnlEditDemand.Visible = False
                objSiteList.btnSelect.Visible = False
                objSiteList.pnlEdit.Visible = False
                pnlDisplayParameters.Visible = True
                ' Size and location come from the DisplayParameter fields, and the close button
                ' sits 22 pixels in from the panel's right edge.
                Dim dpsize As New System.Drawing.Size(DisplayParameterSizeX_small, DisplayParameterSizeY_small)
                Dim dploc As New System.Drawing.Point(DisplayParameterLocX, DisplayParameterLocY)
                Dim dpLocX As New System.Drawing.Point(DisplayParameterSizeX_small - 22, 2)
                btnDisplayParametersX.Location = dpLocX
                pnlDisplayParameters.Size = dpsize
                pnlDisplayParameters.Location = dploc
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restores the start links only if the open handler hid them. It also copies the iteration
    ''' count text into lblIterations on every close.
    ''' </summary>
    Private Sub btnDisplayParametersX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplayParametersX.Click, btnDisplayClose.Click
        If DisplayItemsOpen = True Then
            llblCurrentProject.Visible = True
            llblDemo.Visible = True
            llblNew.Visible = True
            llblRecentProject.Visible = True
            RadOptimizeNext.Visible = True
        End If


        lblIterations.Text = txtOptIterations.Text
        pnlDisplayParameters.Visible = False
        lblCountDescription.Visible = False
    End Sub

    ''' <summary>
    ''' Mirrors the checkbox state into DisplayInboundOn.
    ''' </summary>
    Private Sub cbxShowInbound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxShowInbound.CheckedChanged
        If cbxShowInbound.Checked = True Then
            DisplayInboundOn = True
        Else
            DisplayInboundOn = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the checkbox state into DisplayOutboundOn.
    ''' </summary>
    Private Sub cbxShowOutbound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxShowOutbound.CheckedChanged
        If cbxShowOutbound.Checked = True Then
            DisplayOutboundOn = True
        Else
            DisplayOutboundOn = False
        End If
    End Sub

    ''' <summary>
    ''' mRndTrip follows the radio button, so unchecking it clears the flag.
    ''' </summary>
    Private Sub radRndTrip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radRndTrip.CheckedChanged
        If radRndTrip.Checked Then
            mRndTrip = True
        Else
            mRndTrip = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on text change and on hovering either the box or its label. Empty text leaves
    ''' mOutofRouteMileage unchanged and the help text untouched.
    ''' </summary>
    Private Sub txtOutofRouteMileage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_ORM.MouseHover, txtOutofRouteMileage.TextChanged, txtOutofRouteMileage.MouseHover
        ''Out of Route Mileage Description/Instructions on bottom of parameter window.
        Try
            If txtOutofRouteMileage.Text.Length > 0 Then
                ' The text is assigned directly; if that assignment throws, the catch sets the
                ' value to 100.
                mOutofRouteMileage = txtOutofRouteMileage.Text
                lbl_RoutingInstructions.Text = ("Out of Route Mileage %      Route Optimization ... limits TOTAL Out of Route Mileage when set above 100% (ex. 115) OR" & vbNewLine &
                                                "                                                                                                   limits DEADHEAD Out of Route Mileage when set at or below 100% (ex. 15)" & vbNewLine & vbNewLine &
                                                "                                                      Fleet Optimization ... adjusts total cost +/- when estimating route costs.  Do not enter a percent sign.")
            End If
        Catch ex As Exception
            mOutofRouteMileage = 100
        End Try
    End Sub

    Private Sub tbxLoadFactor_mousehover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxLoadFactor.MouseHover, lblLoadFactor.MouseHover
        ' Shows the help text for the load factor whenever the box or its label is hovered.
        lbl_RoutingInstructions.Text = ("Adjusted Load Factor % ...  Set Percentage to the average load utilization due to load consolidation and/or " & vbNewLine &
                                       "                                                        route optimization.  Do not enter a percent sign (ex. 54.6).")
    End Sub

    Private Sub lblMinTimeBtwnStops_Hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMinTimeBtwnStops.MouseHover
        ''Minimum Time Between Stops Description/Instructions on bottom of parameter window.
        lbl_RoutingInstructions.Text = ("Enter Value or Enter 1 if Actual Distance Between Any Two Stops or Any Stop and the Depot" & vbNewLine &
                                       "                                                      even a distance of 0 results in at least a minimum charge.")
    End Sub

    Private Sub tbxTimeWindowAllowance_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxTimeWindowAllowance.TextChanged

        ''Time Window Allowance takes Time Window entry times and extends them to either the left or right or both by the Allowance in minutes.
        Try
            ' Empty text keeps the previous allowance; an assignment that throws resets it to 0.
            If tbxTimeWindowAllowance.Text.Length > 0 Then
                mTimeWindowAllowance = tbxTimeWindowAllowance.Text
            End If
        Catch ex As Exception
            mTimeWindowAllowance = 0
        End Try
    End Sub
    ''' <summary>
    ''' Sets LockCustomers_Checked to True before calling LockCustomers; the unlock handler below
    ''' does the same with False.
    ''' </summary>
    Private Sub btnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LockSitesToolStripMenuItem.Click
        LockCustomers_Checked = True
        LockCustomers()
    End Sub

    Private Sub btnUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnLockSitesToolStripMenuItem.Click
        LockCustomers_Checked = False
        LockCustomers()
    End Sub

End Class
