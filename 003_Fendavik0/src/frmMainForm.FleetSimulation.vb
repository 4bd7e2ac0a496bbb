' Runs the fleet-simulation mode of the main form. A menu or toolbar click reads every site
' location, picks a default region from the distribution-center sites, and switches the solution
' radio buttons into fleet mode. It then refreshes the site list and copies that list's cost,
' capacity and count results into the results panel. RadFleet_CheckedChanged sets the sourcing and
' hub-and-spoke flags when the click handler checks RadFleet, and SvcLevel turns the site list's
' customer counts into colored service-level badges. CopyLatLong copies one selected site's
' coordinates to every site that shares its city and state or its zip code.
Option Strict Off

Imports System.Data.SqlClient
Imports System.Math
Imports System.Windows

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region "Basic OptScen1 Variables"
#End Region


#Region "Solution Options Menu"
    ''' <summary>
    ''' Shared by the toolbar button and the menu item. The whole body is gated on mLogix_ExtendedOn
    ''' being at least 1; otherwise only a message box appears. The site table is read once and
    ''' scanned twice: once to choose the region and once to decide whether routing data exists.
    ''' Several form-level flags are set for the duration of the site-list refresh and are restored
    ''' or cleared at the end.
    ''' </summary>
    Private Sub ToolStripButtonFleet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBFleetSimulation.Click, FleetSimulationToolStripMenuItem.Click
        Dim adaSiteList As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dsSiteList As New Database1DataSet.SiteLocationDataTable
        Dim region_c As Integer
        Dim i As Integer
        Dim regionfound As Boolean
        Dim st As String
        Dim DCsFound As Integer
        Dim mTotFleets As Integer

        ' The site table is filled before the feature check, so it is read, and later disposed,
        ' even when the feature is unavailable.
        adaSiteList.Fill(dsSiteList)

        regionfound = False : st = "" : DCsFound = 0 : mTotFleets = 0
        If mLogix_ExtendedOn >= 1 Then
            '** Always show navigation bar when called from Site List
            If pnlNavigation.Visible = False Then NavigationOn = False : showNavigation()
            grpSolution.Visible = False
            If pnlLogixDesign.Visible Then
                grpDistModel.Visible = False
            Else
                grpDistModel.Visible = True
            End If
            OptRoutingPrint = False
            Me.ManifestReportToolStripMenuItem.Checked = True
            Me.SimulationSummaryToolStripMenuItem.Checked = False
            Me.OptimizationSummaryToolStripMenuItem.Checked = False
            Me.SimulationDetailToolStripMenuItem.Checked = False
            Me.OptimizationDetailToolStripMenuItem.Checked = False
            ' Records the user's insert-stops-on-existing-routes setting so it can be restored
            ' after the cross-dock handling below may have forced it on.
            Dim InsertStopsESRWasOn As Boolean
            If Me.cbxInsertStopsOnExistingRtes.Checked Then
                InsertStopsESRWasOn = True
            Else
                InsertStopsESRWasOn = False
            End If
            ' With insert routing on, a checked cross-dock box forces insert-stops-only mode.
            ' Without insert routing, insert-stops optimization is turned off for this run.
            If mInsertRoutingOn Then
                If Me.cbxCrossDock.Checked Then
                    Me.cbxInsertStopsOnExistingRtes.Checked = True
                    mInsertStopsOnExistingRtesOnly = True
                End If
                mInsertStopsOptimizationOn = True
                mCurrentSolutionID = SolutionID.FLEET
            Else
                mInsertStopsOptimizationOn = False
            End If
            '** Clear mnewSiteName character arrays **'
            For i = 0 To mnewSiteName0.Length - 1
                mnewSiteName0(i) = ""
                mnewSiteName1(i) = ""
                mnewSiteName2(i) = ""
                mnewSiteName3(i) = ""
                mnewSiteName4(i) = ""
                mnewSiteName5(i) = ""
            Next i
            Dim mEndingSiteID As Integer
            Dim MySiteCategory As Integer
            Dim StartingSiteId As Integer

            ' A starting site is taken only when the site list is on screen, exactly one site is
            ' selected, and the current solution is the site list. Otherwise StartingSiteId and
            ' mEndingSiteID stay 0.
            If Me.pnlMain.Controls.Contains(objSiteList) AndAlso objSiteList.lstSites.SelectedItems.Count = 1 And mCurrentSolution = SolutionID.SITELIST Then
                '** Only allow Region selection if 1 Region selected **'
                MySiteCategory = 0
                ' With a single selection the loop exits on its first item, so the start and end
                ' IDs are the same site.
                For Each sel As Sites In objSiteList.lstSites.SelectedItems
                    If StartingSiteId <> 0 Then mEndingSiteID = sel.ID
                    If StartingSiteId = 0 Then
                        StartingSiteId = sel.ID
                        MySiteCategory = ReadSiteCategory(sel.SiteCategories, "SiteCategories")
                        If objSiteList.lstSites.SelectedItems.Count = 1 Then mEndingSiteID = StartingSiteId : Exit For
                    End If
                Next sel
            End If
            ' When the selected site is a DC, the first row whose ID lies in the selected range
            ' supplies the region, and DCsFound is forced to 1. Otherwise every DC row adds to
            ' DCsFound and overwrites st, so the region is usable only when exactly one DC exists.
            ' For example, two DCs give DCsFound = 2, and the default region is left alone.
            For Each iRow As Database1DataSet.SiteLocationRow In dsSiteList.Rows
                If MySiteCategory = SiteType.DC And Not regionfound Then
                    If iRow.ID >= StartingSiteId And iRow.ID <= mEndingSiteID Then
                        st = iRow._Region
                        DCsFound = 1
                        regionfound = True
                    End If
                End If
                ' This check runs for every row. Once regionfound is True, no further DCs are
                ' counted, and the region from the selected DC stays in place.
                region_c = ReadSiteCategory(iRow.SiteCategories, "SiteCategories")
                If region_c = SiteType.DC And Not regionfound Then
                    st = iRow._Region
                    DCsFound = DCsFound + 1
                End If
                If region_c = SiteType.FC Then mTotFleets += 1
            Next
            ' The text box gets a "?" prefix only in continuous-move mode. mDefaultRegion copies
            ' the text box in either case, so it may keep an earlier region.
            If DCsFound = 1 And Not st = "" Then
                If ContinuousMoveOptimizationON = True Then
                    txtDisplayRegion.Text = "?" & st
                End If
                mDefaultRegion = txtDisplayRegion.Text
            End If
            ' Order matters: the two radio clicks run first, then checking RadFleet raises
            ' RadFleet_CheckedChanged if its state changes. Afterwards the labels and
            ' mCurrentSolution are set again here, so they hold even when no event fires.
            radTryAnotherSolution.PerformClick()
            radOptimize.PerformClick()
            RadFleet.Checked = True
            Label3.Text = "Quick"
            Label4.Text = "Optimum"
            lblSelectedDC.Text = ""
            mCurrentSolution = SolutionID.FLEET
            OptRoutingOn = False

            ' OptRoutingOn becomes True if any site of demand category or higher has a SiteName1
            ' to SiteName5 value that is not blank and not "0". The scan stops at the first such
            ' value. The flag stays set only through the show-list click below and is cleared
            ' before the method returns.
            For Each iRow As Database1DataSet.SiteLocationRow In dsSiteList.Rows
                If ReadSiteCategory(iRow.SiteCategories, "SiteCategories") >= SiteType.Demand Then
                    If Not String.IsNullOrEmpty(iRow.SiteName1) AndAlso (iRow.SiteName1.Trim <> "" And iRow.SiteName1.Trim <> "0") Then OptRoutingOn = True : Exit For
                    If Not String.IsNullOrEmpty(iRow.SiteName2) AndAlso (iRow.SiteName2.Trim <> "" And iRow.SiteName2.Trim <> "0") Then OptRoutingOn = True : Exit For
                    If Not String.IsNullOrEmpty(iRow.SiteName3) AndAlso (iRow.SiteName3.Trim <> "" And iRow.SiteName3.Trim <> "0") Then OptRoutingOn = True : Exit For
                    If Not String.IsNullOrEmpty(iRow.SiteName4) AndAlso (iRow.SiteName4.Trim <> "" And iRow.SiteName4.Trim <> "0") Then OptRoutingOn = True : Exit For
                    If Not String.IsNullOrEmpty(iRow.SiteName5) AndAlso (iRow.SiteName5.Trim <> "" And iRow.SiteName5.Trim <> "0") Then OptRoutingOn = True : Exit For
                End If
            Next
            ' PerformClick raises Click only when the button can be selected, so a hidden button
            ' is made visible just for the click and then hidden again.
            If btnShowList.Visible = False Then
                btnShowList.Visible = True
                btnShowList.PerformClick()
                btnShowList.Visible = False
            Else
                btnShowList.PerformClick()
            End If
            If objSiteList IsNot Nothing Then
                ' The three capacity states are exclusive, and a missing-size warning takes
                ' priority. A DC capacity violation turns the quantity box red and ticks it.
                ' Otherwise the box is yellow when capacity limits are on, or ticked with the
                ' green/cyan background when they are off.
                If objSiteList.scapViolationON Then
                    ' The warning sound only plays when display option 6 (item text "Mute sound") is ticked.
                    If Me.cbxDisplayOptions.GetItemChecked(DisplayOptions.DataQualityIssues) Then My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Exclamation)
                    tsCurrentSolutionText("Msg", "                                                  Msg:  'CAPACITY LIMITS' IS ON AND NO 'SIZE' DATA HAS BEEN ENTERED ... Enter 'SIZE' for each Customer/Demand record or Enter 'Size/Q' Conversion Factor in the Default Record.")
                Else
                    If objSiteList.ShowCapacityViolation Then
                        Me.cbxQty.BackColor = Drawing.Color.Red
                        Me.cbxQty.Checked = True
                        tsCurrentSolutionText("Msg", "                                                  Msg:  DC CAPACITY VIOLATION ... Insufficient capacity to meet demand for one or more product categories. Capacity Overload Factor is set at " & CapLimitOverload.ToString & "%.")
                    Else
                        If CapLimitsOn Then
                            Me.cbxQty.BackColor = Drawing.Color.Yellow
                        Else
                            Me.cbxQty.Checked = True
                            Me.cbxQty.BackColor = Background_Color_Green_or_Cyan
                        End If
                    End If
                End If
                lblSimNumberSites.Text = objSiteList.NumberSites
                lblMainSolutionTime.Text = objSiteList.lblSolutionTime.Text
                If IsNumeric(objSiteList.lblSimSolutionCost.Text) Then
                    ' The site-list cost is shown as currency, right-aligned in 30 characters. For
                    ' example, 1234567 becomes "$1,234,567" padded with leading spaces.
                    lblSimResults.Text = CLng(objSiteList.lblSimSolutionCost.Text).ToString("$###,###").PadLeft(30)
                    If Not String.IsNullOrEmpty(lblOptResults.Text) And Not String.IsNullOrEmpty(lblSimResults.Text) Then
                        If lblOptResults.Text.Contains("$") And lblSimResults.Text.Contains("$") Then
                            ' Both labels are cut from their "$" onward before the numeric test.
                            ' Savings is (sim - opt) / sim × 100, computed only when both are
                            ' positive. For example, sim $1,000 and opt $800 give (1000 - 800) /
                            ' 1000 × 100 = 20, shown as "20%".
                            If IsNumeric(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) And IsNumeric(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) Then
                                If CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) > 0 And CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) > 0 Then tbxCurrentSavings.Text = (((CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) - CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$")))) / CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$")))) * 100).ToString("###.#") & "%"
                            Else
                                tbxCurrentSavings.Text = ""
                            End If
                        End If
                    End If
                    ' The savings box is hidden only while it still holds the literal placeholder
                    ' "Savings".
                    If tbxCurrentSavings.Text <> "Savings" Then tbxCurrentSavings.Visible = True Else tbxCurrentSavings.Visible = False
                End If
                ' The results group gets a Spanish heading when lblZip holds SPA, MEX or SAM.
                If lblZip.Text = "SPA" Or lblZip.Text = "MEX" Or lblZip.Text = "SAM" Then grpDistModel.Text = "Resultados" Else grpDistModel.Text = "Model Results"
                pnlResults.Visible = True
                ' The results group is placed at one of two positions depending on whether the
                ' design panel is showing, and is brought to the front either way.
                If pnlLogixDesign.Visible Then
                    locgrpdistmodel_location(1, adjDistributionModelResults_Y)
                    grpDistModel.BringToFront() : grpDistModel.Visible = True
                Else
                    locgrpdistmodel_location(2, 97)
                    grpDistModel.BringToFront() : grpDistModel.Visible = True
                End If

            End If
            ' Restores the insert-stops state recorded before the run. If it was on, insert-stops
            ' optimization is also forced on. If it was off, that optimization flag keeps the
            ' value set earlier in this method.
            If InsertStopsESRWasOn Then
                Me.cbxInsertStopsOnExistingRtes.Checked = True
                mInsertStopsOnExistingRtesOnly = True
                mInsertStopsOptimizationOn = True
            Else
                Me.cbxInsertStopsOnExistingRtes.Checked = False
                mInsertStopsOnExistingRtesOnly = False
            End If
        Else
            MessageBox.Show("THIS FEATURE REQUIRES THE TRANSPORTATION OPTIMIZATION PACKAGE." & vbNewLine & vbNewLine & "CALL NORTHWIND ROUTING AT 555.010.0199 FOR DETAILS")
        End If

        ' Hides the navigation panel again when it was only opened for this run.
        If NavigationOn = False Then btnHideNavigation.PerformClick()

        ' Clears the routing flag so only the show-list refresh above saw it set.
        OptRoutingOn = False
        If adaSiteList IsNot Nothing Then adaSiteList.Dispose() : adaSiteList.Connection.Close() : adaSiteList = Nothing : dsSiteList = Nothing
    End Sub

    ''' <summary>
    ''' Fires on both checking and unchecking, so mCurrentSolution becomes FLEET either way. The
    ''' sourcing and hub-and-spoke flags change only when the button becomes checked.
    ''' </summary>
    Private Sub RadFleet_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadFleet.CheckedChanged
        Me.llblDataMgmtNext.Visible = False : Me.PictureBox2.Visible = False
        Label3.Text = "Quick" : Label4.Text = "Optimum"
        If RadFleet.Checked = True Then
            ' Sourcing is on unless the outbound-network-only button shows one of its two
            ' highlight colors. In that case sourcing is off.
            If Not Me.btnOutboundNetworkOnly.BackColor = Background_Color_Green_or_Cyan And Not Me.btnOutboundNetworkOnly.BackColor = Background_Color_Lime_or_Cyan Then
                mSourcingSolution = True
            Else
                mSourcingSolution = False
            End If
            mHubandSpokeSolution = True
        End If
        mCurrentSolution = SolutionID.FLEET
    End Sub

    ''' <summary>
    ''' SimOrOpt 1 fills the simulation badge and 2 fills the optimization badge; any other value
    ''' does nothing. The optimization branch is also skipped while mRoutingRefresh is set. Service
    ''' level is 100 - source / count × 100. For example, source 3 and count 40 give 100 - 7.5 =
    ''' 92.5, shown as "92.5%".
    ''' </summary>
    Private Sub SvcLevel(ByVal SimOrOpt As Integer)
        Dim SimServiceLevelSource As String
        Dim SimServiceLevelCount As String
        Dim OptServiceLevelSource As String
        Dim OptServiceLevelCount As String

        '-----Two RadioButtons may not be Checked Mutually Exclusive, i.e. OPT and SIM can be both be checked. ---------
        '---------This could happen at Program Startup ------------
        If SimOrOpt = 1 Then
            SimServiceLevelSource = objSiteList.Label126.Text
            SimServiceLevelCount = objSiteList.lblSimCustomers.Text
            ' Label text longer than 33 characters is cut to what follows the first 33. Shorter
            ' text is kept if it is numeric and otherwise becomes "0".
            If SimServiceLevelCount.Length > 33 Then
                SimServiceLevelCount = SimServiceLevelCount.Substring(33)
            ElseIf Not IsNumeric(SimServiceLevelCount) Then
                SimServiceLevelCount = "0"
            End If
            If SimServiceLevelSource.Length > 33 Then
                SimServiceLevelSource = SimServiceLevelSource.Substring(33)
            ElseIf Not IsNumeric(SimServiceLevelSource) Then
                SimServiceLevelSource = "0"
            End If
            If IsNumeric(SimServiceLevelCount) And IsNumeric(SimServiceLevelSource) Then
                If CLng(SimServiceLevelCount) > 0 Then

                    ' A result of exactly 0 formats as an empty string under "###.#", leaving just
                    ' "%". The check after the calculation turns that into "0%".
                    Me.lblModelResultsSimServiceLevel.Text = (100 - ((CDbl(CLng(SimServiceLevelSource)) / CDbl(CLng(SimServiceLevelCount))) * 100)).ToString("###.#") & "%"
                Else
                    Me.lblModelResultsSimServiceLevel.Text = "   -"
                End If
            Else
                Me.lblModelResultsSimServiceLevel.Text = "   -"
            End If
            If lblModelResultsSimServiceLevel.Text = "%" Then lblModelResultsSimServiceLevel.Text = "0%"
            ' A badge is graded only when the level is a percentage, the target is numeric, and
            ' the service radius is neither blank nor "0". Otherwise the badge gets the neutral
            ' "Svc Level ..." look.
            If Me.lblModelResultsSimServiceLevel.Text.Contains("%") And IsNumeric(Me.tbxTargetSvcPerc.Text) And Me.txtSrvRadius.Text <> "" And Me.txtSrvRadius.Text <> "0" Then
                ' Grades against the target T: 0 or at most T/2 is red, at most 0.85 T is yellow,
                ' below T is green-yellow, and T or more is lime. For example, with T = 95 the
                ' limits are 47.5, 80.75 and 95, so 92.5% is green-yellow.
                If Me.lblModelResultsSimServiceLevel.Text.Remove(Me.lblModelResultsSimServiceLevel.Text.LastIndexOf("%")) = "0" Then
                    Me.lblModelResultsSimSvcLevel.Text = "Svc .."
                    Me.lblModelResultsSimSvcLevel.ForeColor = Drawing.Color.White
                    Me.lblModelResultsSimSvcLevel.BackColor = Drawing.Color.Red
                ElseIf CDbl(Me.lblModelResultsSimServiceLevel.Text.Remove(Me.lblModelResultsSimServiceLevel.Text.LastIndexOf("%"))) <= CDbl(Me.tbxTargetSvcPerc.Text) / 2 Then
                    Me.lblModelResultsSimSvcLevel.Text = "Svc .."
                    Me.lblModelResultsSimSvcLevel.ForeColor = Drawing.Color.White
                    Me.lblModelResultsSimSvcLevel.BackColor = Drawing.Color.Red
                ElseIf CDbl(Me.lblModelResultsSimServiceLevel.Text.Remove(Me.lblModelResultsSimServiceLevel.Text.LastIndexOf("%"))) <= CDbl(Me.tbxTargetSvcPerc.Text) * 0.85 Then
                    Me.lblModelResultsSimSvcLevel.Text = "Svc ...."
                    Me.lblModelResultsSimSvcLevel.ForeColor = Drawing.Color.Gray
                    Me.lblModelResultsSimSvcLevel.BackColor = Drawing.Color.Yellow
                ElseIf CDbl(Me.lblModelResultsSimServiceLevel.Text.Remove(Me.lblModelResultsSimServiceLevel.Text.LastIndexOf("%"))) < CDbl(Me.tbxTargetSvcPerc.Text) Then
                    Me.lblModelResultsSimSvcLevel.Text = "Svc ......"
                    Me.lblModelResultsSimSvcLevel.ForeColor = Drawing.Color.Gray
                    Me.lblModelResultsSimSvcLevel.BackColor = Drawing.Color.GreenYellow
                Else
                    Me.lblModelResultsSimSvcLevel.Text = "Svc ........"
                    Me.lblModelResultsSimSvcLevel.ForeColor = Drawing.Color.Gray
                    Me.lblModelResultsSimSvcLevel.BackColor = Drawing.Color.Lime
                End If
            Else
                Me.lblModelResultsSimSvcLevel.ForeColor = Drawing.Color.Gray
                Me.lblModelResultsSimSvcLevel.BackColor = Me.pnlResults.BackColor
                Me.lblModelResultsSimSvcLevel.Text = "Svc Level ..."
            End If
        ElseIf SimOrOpt = 2 And Not mRoutingRefresh Then
            OptServiceLevelSource = objSiteList.Label129.Text
            OptServiceLevelCount = objSiteList.lblOptCustomers.Text

            ' Unlike the simulation branch, short text always becomes "0" here, even when it is
            ' numeric. The count prefix is 36 characters long; the source prefix is 33.
            If OptServiceLevelCount.Length > 36 Then
                OptServiceLevelCount = OptServiceLevelCount.Substring(36)
            Else : OptServiceLevelCount = "0"
            End If
            If OptServiceLevelSource.Length > 33 Then
                OptServiceLevelSource = OptServiceLevelSource.Substring(33)
            Else : OptServiceLevelSource = "0"
            End If

            If IsNumeric(OptServiceLevelCount) And IsNumeric(OptServiceLevelSource) Then
                If CLng(OptServiceLevelCount) > 0 Then

                    ' Same formula and zero-to-"0%" handling as the simulation branch, applied to
                    ' the optimization labels.
                    Me.lblModelresultsOptServiceLevel.Text = (100 - ((CDbl(CLng(OptServiceLevelSource)) / CDbl(CLng(OptServiceLevelCount))) * 100)).ToString("###.#") & "%"
                Else
                    Me.lblModelresultsOptServiceLevel.Text = "   -"
                End If

            Else
                Me.lblModelresultsOptServiceLevel.Text = "   -"
            End If
            If Me.lblModelresultsOptServiceLevel.Text = "%" Then Me.lblModelresultsOptServiceLevel.Text = "0%"
            ' Same grading bands as the simulation badge, applied to the optimization level.
            If Me.lblModelresultsOptServiceLevel.Text.Contains("%") And IsNumeric(Me.tbxTargetSvcPerc.Text) And Me.txtSrvRadius.Text <> "" And Me.txtSrvRadius.Text <> "0" Then
                If Me.lblModelresultsOptServiceLevel.Text.Remove(Me.lblModelresultsOptServiceLevel.Text.LastIndexOf("%")) = "0" Then
                    Me.lblModelResultsOptSvcLevel.Text = "Svc .."
                    Me.lblModelResultsOptSvcLevel.ForeColor = Drawing.Color.White
                    Me.lblModelResultsOptSvcLevel.BackColor = Drawing.Color.Red
                ElseIf CDbl(Me.lblModelresultsOptServiceLevel.Text.Remove(Me.lblModelresultsOptServiceLevel.Text.LastIndexOf("%"))) <= CDbl(Me.tbxTargetSvcPerc.Text) / 2 Then
                    Me.lblModelResultsOptSvcLevel.Text = "Svc .."
                    Me.lblModelResultsOptSvcLevel.ForeColor = Drawing.Color.White
                    Me.lblModelResultsOptSvcLevel.BackColor = Drawing.Color.Red
                ElseIf CDbl(Me.lblModelresultsOptServiceLevel.Text.Remove(Me.lblModelresultsOptServiceLevel.Text.LastIndexOf("%"))) <= CDbl(Me.tbxTargetSvcPerc.Text) * 0.85 Then
                    Me.lblModelResultsOptSvcLevel.Text = "Svc ...."
                    Me.lblModelResultsOptSvcLevel.ForeColor = Drawing.Color.Gray
                    Me.lblModelResultsOptSvcLevel.BackColor = Drawing.Color.Yellow
                ElseIf CDbl(Me.lblModelresultsOptServiceLevel.Text.Remove(Me.lblModelresultsOptServiceLevel.Text.LastIndexOf("%"))) < CDbl(Me.tbxTargetSvcPerc.Text) Then
                    Me.lblModelResultsOptSvcLevel.Text = "Svc ......"
                    Me.lblModelResultsOptSvcLevel.ForeColor = Drawing.Color.Gray
                    Me.lblModelResultsOptSvcLevel.BackColor = Drawing.Color.GreenYellow
                Else
                    Me.lblModelResultsOptSvcLevel.Text = "Svc ........"
                    Me.lblModelResultsOptSvcLevel.ForeColor = Drawing.Color.Gray
                    Me.lblModelResultsOptSvcLevel.BackColor = Drawing.Color.Lime
                End If
            Else
                Me.lblModelResultsOptSvcLevel.ForeColor = Drawing.Color.Gray
                Me.lblModelResultsOptSvcLevel.BackColor = Me.pnlResults.BackColor
                Me.lblModelResultsOptSvcLevel.Text = "Svc Level ..."
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless the site list is on screen. With no selection it shows a message. With a
    ''' selection it asks for confirmation, and the site table is filled before that prompt,
    ''' whatever the answer.
    ''' </summary>
    Private Sub CopyLatLong(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCopyLatLong.Click
        Dim cityofanchor As String = ""
        Dim stateofanchor As String = ""
        Dim zipofanchor As String = ""
        Dim latofanchor As String = ""
        Dim longofanchor As String = ""
        If Me.pnlMain.Controls.Contains(objSiteList) Then
            If objSiteList.lstSites.SelectedItems.Count > 0 Then
                Dim adaSiteList As New Database1DataSetTableAdapters.SiteLocationTableAdapter
                Dim dsSiteList As New Database1DataSet.SiteLocationDataTable
                adaSiteList.Fill(dsSiteList)
                If MessageBox.Show("OK to copy GeoCode to all sites with the same City/State?", "Copy Site Notification", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    ' The inner Exit For leaves only the loop over selected items, so with several
                    ' sites selected the anchor is the last matching row in table order.
                    For Each iRow As Database1DataSet.SiteLocationRow In dsSiteList.Rows
                        For Each sel As Sites In objSiteList.lstSites.SelectedItems
                            If iRow.ID = sel.ID Then cityofanchor = iRow.City : stateofanchor = iRow.State : zipofanchor = iRow.ZipCode : latofanchor = iRow.Latitude : longofanchor = iRow.Longitude : Exit For
                        Next sel
                    Next
                    ' A row takes the anchor's coordinates when its city and state match, ignoring
                    ' case and surrounding spaces, or else when its trimmed zip equals the anchor
                    ' zip exactly. The anchor row matches itself.
                    For Each iRow As Database1DataSet.SiteLocationRow In dsSiteList.Rows
                        If iRow.City.Trim.ToLower = cityofanchor.Trim.ToLower And iRow.State.Trim.ToLower = stateofanchor.Trim.ToLower Then
                            iRow.Latitude = latofanchor : iRow.Longitude = longofanchor
                        ElseIf iRow.ZipCode.Trim.Substring(0) = zipofanchor Then
                            iRow.Latitude = latofanchor : iRow.Longitude = longofanchor
                        End If
                    Next
                    ' Writes the changed coordinates back through the adapter, then checks the
                    ' data-management radio button.
                    adaSiteList.Update(dsSiteList)
                    radDataMgmt.Checked = True
                End If
                If adaSiteList IsNot Nothing Then
                    adaSiteList.Dispose()
                    adaSiteList.Connection.Close()
                    adaSiteList = Nothing
                    dsSiteList = Nothing
                End If
            Else
                MessageBox.Show("You have not selected any sites to copy")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forwards to the Copy menu item by clicking it in code.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.CopyToolStripMenuItem.PerformClick()
    End Sub


#End Region

End Class
