' Three toolbar and menu handlers on the main form run a simulation, an optimization built around
' selected sites, or a fleet deployment, then copy the results from objSiteList into the main
' form's result labels and boxes. Each handler first sets shared mode flags, menu checks and radio
' buttons, then starts the run by clicking btnShowList. The flags must be set before that click,
' and results can be read only after it. Results are copied only when objSiteList is hosted in
' pnlMain. Simulation cost goes to lblSimResults and optimization cost to lblOptResults, and each
' handler recomputes the percent savings once both labels hold dollar amounts.
Imports System.Data.OleDb
Imports System.IO
Imports System.Math
Imports System.Linq

Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Data.SqlServerCe

Partial Public Class frmMainForm


    ''' <summary>
    ''' Runs the simulation pass with mCurrentSolution = 1 and radSimulation checked. It then fills
    ''' the site count, solution time, simulated cost, savings and service level from objSiteList,
    ''' and positions the results group.
    ''' </summary>
    Private Sub ToolStripButtonSimulation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBSimulation.Click, SimulationToolStripMenuItem.Click
        '---------------------------------------------------------------------
        '1/25/14 - Simulation  - Toolstrip button and options menu - This Network Design Optimization Sim      search on Simulation for relevant code sections

        If pnlNavigation.Visible = False Then
            ' The flag is cleared before navigation is shown. While it is still False at the end
            ' of the handler, btnHideNavigation is clicked, so navigation opened only for this run
            ' is closed again.
            NavigationOn = False 'Turn on navigation system
            Call showNavigation()
        End If
        ManifestReportToolStripMenuItem.Checked = False

        ' These two checks together leave exactly one of Summary and Detail checked and keep the
        ' current choice. If Detail was checked, Summary is cleared and the second test keeps
        ' Detail on. If Detail was unchecked, Summary is set and the second test clears Detail.
        If Not SimulationDetailToolStripMenuItem.Checked Then
            SimulationSummaryToolStripMenuItem.Checked = True
        Else SimulationSummaryToolStripMenuItem.Checked = False
        End If
        OptimizationSummaryToolStripMenuItem.Checked = False

        If Not SimulationSummaryToolStripMenuItem.Checked Then
            SimulationDetailToolStripMenuItem.Checked = True
        Else SimulationDetailToolStripMenuItem.Checked = False
        End If
        OptimizationDetailToolStripMenuItem.Checked = False

        grpSolution.Visible = False
        ' When the design grid is showing, the results group is hidden here and shown again only
        ' after the run has been repositioned below.
        If (pnlLogixDesign.Visible = True) Then
            grpDistModel.Visible = False
        Else
            grpDistModel.Visible = True
        End If
        btnShowList.Text = "Optimize"

        ' The mode radios are set before the run: radOptimize is clicked and then radSimulation is
        ' checked, so the simulation option is the one in effect when btnShowList fires.
        Call HoverCount(3)
        radOptimize.PerformClick()
        radSimulation.Checked = True

        OptRoutingPrint = False
        btnShowList.Text = "Optimize"
        Label3.Text = "Quick"
        Label4.Text = "Optimum"
        mCurrentSolution = 1
        ' PerformClick raises Click only on a button that can be selected. A hidden btnShowList is
        ' therefore made visible for the click and hidden again afterwards, so the run starts
        ' either way without changing what the user sees.
        If btnShowList.Visible = False Then
            btnShowList.Visible = True
            btnShowList.PerformClick()
            btnShowList.Visible = False
        Else
            btnShowList.PerformClick()
        End If
        ' Everything below reads objSiteList's controls and runs only when that list is hosted in
        ' pnlMain. Otherwise the labels keep their previous values.
        If pnlMain.Controls.Contains(objSiteList) Then

            lblSimNumberSites.Text = objSiteList.NumberSites
            lblMainSolutionTime.Text = objSiteList.lblSolutionTime.Text
            tbxSites.Text = lblSimNumberSites.Text
            ' "Sites" is the placeholder text. The box is shown for any other value, including an
            ' empty string.
            If Not tbxSites.Text = "Sites" Then
                tbxSites.Visible = True
            Else
                tbxSites.Visible = False
            End If


            ' The cost is parsed only if it is numeric. CLng rounds it to a whole number,
            ' "$###,###" adds the dollar sign and thousands separators, and PadLeft(30)
            ' right-aligns it. For example, 1234567.6 becomes "$1,234,568" padded with spaces to
            ' 30 characters. A cost of 0 formats as "$" alone.
            If IsNumeric(objSiteList.lblSimSolutionCost.Text) Then
                lblSimResults.Text = CLng(objSiteList.lblSimSolutionCost.Text).ToString("$###,###").PadLeft(30)  '20140415

                If ((Not String.IsNullOrEmpty(lblOptResults.Text)) And (Not String.IsNullOrEmpty(lblSimResults.Text))) Then
                    If lblOptResults.Text.Contains("$") And lblSimResults.Text.Contains("$") Then

                        ' Substring from the "$" drops the left padding so the amount can be
                        ' tested and parsed. If either amount fails IsNumeric, the savings text is
                        ' cleared. If either amount is zero or negative, it is left as it was.
                        If (IsNumeric(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) And IsNumeric(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$")))) Then
                            If (CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) > 0 And CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) > 0) Then
                                ' Savings are (simulated − optimized) / simulated × 100, formatted
                                ' "###.#". For example, simulated $1,000,000 and optimized
                                ' $850,000 give 15, which shows as "15%". Simulated $900,000 and
                                ' optimized $877,800 give 2.4666…, which shows as "2.5%". An
                                ' optimized cost above the simulated one gives a negative percent.
                                tbxCurrentSavings.Text = (((CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) - CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$")))) / CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$")))) * 100).ToString("###.#") & "%"
                            End If


                        Else : tbxCurrentSavings.Text = ""
                        End If
                    End If
                End If



                ' The savings box is hidden only while it holds the placeholder "Savings". An
                ' empty value, as set above, still leaves it visible.
                If Not tbxCurrentSavings.Text = "Savings" Then
                    tbxCurrentSavings.Visible = True
                Else
                    tbxCurrentSavings.Visible = False
                End If

                ' txtModeler is replaced, not appended to. This drops any earlier results text, so
                ' the service-level line below can be added once more.
                txtModeler.Text = "SIMULATION RESULTS: " & vbCrLf & vbCrLf & "Total Cost:    " & CLng(objSiteList.lblSimSolutionCost.Text).ToString("$###,###") & vbCrLf

            End If

            ' For these three lblZip values the group caption is set in Spanish. Every other value
            ' gets the English caption.
            If lblZip.Text = "SPA" Or lblZip.Text = "MEX" Or lblZip.Text = "SAM" Then
                grpDistModel.Text = "Resultados"
            Else
                grpDistModel.Text = "Model Results"
            End If
            pnlResults.Visible = True
            If (pnlLogixDesign.Visible = True) Then
                ' The results group is placed differently depending on whether the design grid is
                ' showing, then brought to the front so it sits over other panels.
                locgrpdistmodel_location(1, adjDistributionModelResults_Y)
                grpDistModel.BringToFront()
                grpDistModel.Visible = True
            Else : locgrpdistmodel_location(2, 97)
                grpDistModel.BringToFront()
                grpDistModel.Visible = True


            End If
            ' lblModelResultsSimServiceLevel is read right after SvcLevel(1). Values of
            ' "..........", "", "0" and "#" are not treated as a result and leave the
            ' service-level box untouched.
            Call SvcLevel(1)
            If (Not IsNothing(lblModelResultsSimServiceLevel.Text)) Then
                If lblModelResultsSimServiceLevel.Text <> ".........." And lblModelResultsSimServiceLevel.Text <> "" And lblModelResultsSimServiceLevel.Text <> "0" And lblModelResultsSimServiceLevel.Text <> "#" Then
                    ' The service level is appended only when txtModeler already holds a results
                    ' header and does not yet contain "Service Level". This keeps the line from
                    ' being added twice.
                    If (txtModeler.Text.Contains("OPTIMIZATION RESULTS:") Or txtModeler.Text.Contains("SIMULATION RESULTS:")) And (Not txtModeler.Text.Contains("Service Level")) Then
                        txtModeler.Text &= "Service Level: " & lblModelResultsSimServiceLevel.Text
                    End If
                    tbxCurrentServiceLevel.Text = lblModelResultsSimServiceLevel.Text
                    If Not tbxCurrentServiceLevel.Text = "Service" Then
                        tbxCurrentServiceLevel.Visible = True
                    Else
                        tbxCurrentServiceLevel.Visible = False
                    End If
                End If
            End If
        End If
        If Not NavigationOn Then
            btnHideNavigation.PerformClick() 'Turn Main Menu Navigation off
        End If


    End Sub

    ''' <summary>
    ''' Runs an optimization after asking whether "Selected" sites are only starting points or must
    ''' stay in the final solution. It then takes one of three paths, depending on the Whses and
    ''' Cross Dock check boxes and HubandSpokeOn, and copies the optimized results back when the
    ''' standard path runs.
    ''' </summary>
    Private Sub ToolStripButtonSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBSelected.Click, SelectedSitesToolStripMenuItem.Click
        '1/29/14 - Optimization - Toolstrip button and options menu - This Network Design Optimization Sim      search on Optimize for relevant code sections
        If pnlNavigation.Visible = False Then
            NavigationOn = False 'Turn on navigation system
            Call showNavigation()
        End If
        ManifestReportToolStripMenuItem.Checked = False
        SimulationSummaryToolStripMenuItem.Checked = False
        ' Clearing RLSOn and unchecking the simulation summary puts the menus into optimization
        ' mode before the run.
        RLSOn = False

        If Not OptimizationDetailToolStripMenuItem.Checked Then
            OptimizationSummaryToolStripMenuItem.Checked = True
        Else : OptimizationSummaryToolStripMenuItem.Checked = False
        End If
        SimulationDetailToolStripMenuItem.Checked = False

        If Not OptimizationSummaryToolStripMenuItem.Checked Then
            OptimizationDetailToolStripMenuItem.Checked = True
        Else : OptimizationDetailToolStripMenuItem.Checked = False
        End If

        grpSolution.Visible = False
        If (pnlLogixDesign.Visible = True) Then
            grpDistModel.Visible = False
        Else
            grpDistModel.Visible = True
        End If


        ' Yes sets mUseSelectedSitesAsCandidateDCs, so the selected sites are only candidates. No
        ' clears it, so they are kept in the solution. The flag is set before any run below
        ' starts.
        If MessageBox.Show(" YES ... Include 'Selected' Sites as Starting Points Only." & ControlChars.CrLf _
                       & " NO ... Include 'Selected' Sites in the Final Solution.", " Use 'Selected' Sites Optimization ....", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            mUseSelectedSitesAsCandidateDCs = True
        Else
            mUseSelectedSitesAsCandidateDCs = False
        End If
        '2/13/14
        If cbxXdock.Checked = True And cbxWhses.Checked = False And HubandSpokeOn = True Then
            OptRoutingPrint = False
            tbxLoadFactor.Visible = True
            lblLoadFactor.Visible = True
            lblSelectedDC.Text = ""
            btnShowList.Text = "Optimize"
            ' radTryAnotherSolution and radOptimize are clicked before radFleetDeploy is checked.
            ' This order leaves fleet deploy as the selected solution when btnShowList runs.
            radTryAnotherSolution.PerformClick()
            radOptimize.PerformClick()
            radFleetDeploy.Checked = True
            mCurrentSolution = 8
            btnShowList.Text = "Optimize"
            If btnShowList.Visible = False Then
                btnShowList.Visible = True
                btnShowList.PerformClick()
                btnShowList.Visible = False
            Else
                btnShowList.PerformClick()
            End If
            ' Unlike the other paths, this one reads objSiteList without checking that it is
            ' hosted in pnlMain.
            lblOptNumberSites.Text = objSiteList.NumberSites
            lblMainSolutionTime.Text = objSiteList.lblSolutionTime.Text
            ' The load factor is copied only for solution 8 when route optimization is on.
            If mCurrentSolution = 8 And OptRoutingOn Then
                tbxOptLoadFactor.Text = objSiteList.LoadFactor
            End If
            radCrossDockPooling.Checked = True
        ElseIf ((cbxWhses.Checked = False And cbxXdock.Checked = False) Or ((cbxWhses.Checked = True) And (cbxXdock.Checked = True))) And HubandSpokeOn = True Then
            btnShowList.Text = "Optimize"
            pnlModeler.Visible = True
            ' The panel is placed to the right of the display parameters, offset by
            ' DisplayParameterSizeX, at the same top.
            Dim pnlModelerLoc As New Point(pnlDisplayParameters.Left + DisplayParameterSizeX, pnlDisplayParameters.Top)
            Dim pnlModelerSize As New Size(pnlmodelerSizeX, pnlmodelerSizeY)

            pnlModeler.Size = pnlModelerSize
            pnlModeler.Location = pnlModelerLoc

            lblModeler.Visible = True
            txtModeler.Visible = True
            btnPrevDemo.Visible = True
            btnNextDemo.Visible = True
            RadInbXDock.Visible = True
            RadOutbXDock.Visible = True
            txtModeler.Text = "CHECK EITHER ... " & vbCrLf & _
                              "        Whses - Inbound consolidation from Suppliers" & vbCrLf & _
                              "        OR " & vbCrLf & _
                              "       Cross Docks - Outbound consolidation from DCs" & vbCrLf & _
                              "  o    Run Network or Other Distribution Model" & vbCrLf & _
                              "  o    Check 'Solve/Cross Dock/Forced' for All XDOCK"

            MessageBox.Show("CHECK EITHER WHSE (INBOUND) OR CROSS DOCK (OUTBOUND) OPTION")
        Else

            ' Third path: hub and spoke is off, or only Whses is checked. This runs the standard
            ' optimization.
            btnShowList.Text = "Optimize"
            radTryAnotherSolution.PerformClick() ' Hub and Spoke Optimization 10-17-12
            ' mSourcingSolution is True unless btnOutboundNetworkOnly shows either highlight
            ' color. An outbound-only network turns sourcing off.
            If Not btnOutboundNetworkOnly.BackColor = Background_Color_Green_or_Cyan And Not btnOutboundNetworkOnly.BackColor = Background_Color_Lime_or_Cyan Then
                mSourcingSolution = True
            Else : mSourcingSolution = False
            End If
            radOptimize.PerformClick()
            radDemoProjects.Checked = True 'Optimization
            OptRoutingPrint = False
            Label3.Text = "Quick"
            Label4.Text = "Optimum"
            If btnShowList.Visible = False Then
                btnShowList.Visible = True
                btnShowList.PerformClick()
                btnShowList.Visible = False
            Else
                btnShowList.PerformClick()
            End If
            If pnlMain.Controls.Contains(objSiteList) Then
                ' Capacity messages are checked in order and only one is shown: missing size data
                ' first, then a DC capacity violation, then plain capacity limits. The alert sound
                ' plays only when display option item 6 is checked.
                If objSiteList.scapViolationON Then
                    If cbxDisplayOptions.GetItemChecked(6) Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                    Call tsCurrentSolutionText("Msg", "                                                  Msg:  " & "'CAPACITY LIMITS' IS ON AND NO 'SIZE' DATA HAS BEEN ENTERED ... Enter 'SIZE' for each Customer/Demand record or Enter 'Size/Q' Conversion Factor in the Default Record.")
                ElseIf objSiteList.ShowCapacityViolation Then
                    cbxQty.BackColor = Color.Red
                    cbxQty.Checked = True
                    ' The message includes the current CapLimitOverload percent, for example "set
                    ' at 10%." when it is 10.
                    Call tsCurrentSolutionText("Msg", "                                                  Msg:  " & "DC CAPACITY VIOLATION ... Insufficient capacity to meet demand for one or more product categories. Capacity Overload Factor is set at " & CapLimitOverload.ToString & "%.")
                ElseIf CapLimitsOn Then
                    ' With capacity limits on and no violation, cbxQty is checked and ends with
                    ' the green-or-cyan background.
                    cbxQty.BackColor = Color.Yellow
                    cbxQty.Checked = True
                    cbxQty.BackColor = Background_Color_Green_or_Cyan
                End If
                ' The inbound check box follows the source state: red and checked on a supply
                ' shortfall, silver and unchecked when inbound optimization is off, and
                ' highlighted and checked otherwise.
                If objSiteList.ShowSourceViolation Then
                    cbxInbound.BackColor = Color.Red
                    cbxInbound.Checked = True
                    Call tsCurrentSolutionText("Msg", "                                                  Msg:  " & "Total Demand exceeds Max Supply Quantity. Final solution may be suboptimal.")

                ElseIf OptInboundOn = False Then
                    cbxInbound.Checked = False : cbxInbound.BackColor = Color.Silver
                    btnSourcingOptimization.BackColor = Color.WhiteSmoke
                Else : cbxInbound.Checked = True
                    cbxInbound.BackColor = Background_Color_Green_or_Cyan
                    btnSourcingOptimization.BackColor = Background_Color_Lime_or_Cyan
                End If
                lblOptNumberSites.Text = objSiteList.NumberSites
                lblMainSolutionTime.Text = objSiteList.lblSolutionTime.Text

                If IsNumeric(objSiteList.lblOptSolutionCost.Text) Then
                    ' Same formatting as the simulation cost: rounded to whole dollars,
                    ' "$###,###", right-aligned in 30 characters.
                    lblOptResults.Text = CLng(objSiteList.lblOptSolutionCost.Text).ToString("$###,###").PadLeft(30) '20140415

                    If ((Not String.IsNullOrEmpty(lblOptResults.Text)) And (Not String.IsNullOrEmpty(lblSimResults.Text))) Then
                        If lblOptResults.Text.Contains("$") And lblSimResults.Text.Contains("$") Then

                            ' Same savings rule as the simulation handler. Both costs must parse
                            ' and be above zero, so a simulation must already have filled
                            ' lblSimResults for a percent to appear.
                            If (IsNumeric(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) And IsNumeric(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$")))) Then
                                If (CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) > 0 And CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) > 0) Then
                                    tbxCurrentSavings.Text = (((CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) - CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$")))) / CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$")))) * 100).ToString("###.#") & "%"
                                End If

                            Else : tbxCurrentSavings.Text = ""
                            End If
                        End If
                    End If

                    If Not tbxCurrentSavings.Text = "Savings" Then
                        tbxCurrentSavings.Visible = True
                    Else
                        tbxCurrentSavings.Visible = False
                    End If
                    txtModeler.Text = "OPTIMIZATION RESULTS: " & vbCrLf & vbCrLf & "Total Cost:    " & CLng(objSiteList.lblOptSolutionCost.Text).ToString("$###,###") & vbCrLf
                End If
                ' Label53 on objSiteList supplies the optimized service level. It is copied to
                ' lblModelresultsOptServiceLevel only when it is not one of the placeholder
                ' values.
                If (Not IsNothing(objSiteList.Label53.Text)) Then
                    If objSiteList.Label53.Text <> ".........." And objSiteList.Label53.Text <> "" And objSiteList.Label53.Text <> "0" And objSiteList.Label53.Text <> "#" Then
                        lblModelresultsOptServiceLevel.Text = objSiteList.Label53.Text
                        tbxCurrentServiceLevel.Text = lblModelresultsOptServiceLevel.Text
                        If Not tbxCurrentServiceLevel.Text = "Service" Then
                            tbxCurrentServiceLevel.Visible = True
                        Else
                            tbxCurrentServiceLevel.Visible = False
                        End If
                    End If
                End If
                If lblZip.Text = "SPA" Or lblZip.Text = "MEX" Or lblZip.Text = "SAM" Then
                    grpDistModel.Text = "Resultados"
                Else
                    grpDistModel.Text = "Model Results"
                End If
                pnlResults.Visible = True
                If (pnlLogixDesign.Visible = True) Then
                    locgrpdistmodel_location(1, adjDistributionModelResults_Y)
                    grpDistModel.BringToFront()
                    grpDistModel.Visible = True
                Else : locgrpdistmodel_location(2, 97)
                    grpDistModel.BringToFront()
                    grpDistModel.Visible = True

                End If
                ' SvcLevel(2) is the optimization counterpart of SvcLevel(1) in the simulation
                ' handler, and the same placeholder filter and single-append rule follow it.
                Call SvcLevel(2)
                If (Not IsNothing(lblModelresultsOptServiceLevel.Text)) Then
                    If lblModelresultsOptServiceLevel.Text <> ".........." And lblModelresultsOptServiceLevel.Text <> "#" And lblModelresultsOptServiceLevel.Text <> "" And lblModelresultsOptServiceLevel.Text <> "0" Then
                        If (txtModeler.Text.Contains("OPTIMIZATION RESULTS:") Or txtModeler.Text.Contains("SIMULATION RESULTS:")) And (Not txtModeler.Text.Contains("Service Level")) Then
                            txtModeler.Text &= "Service Level: " & lblModelresultsOptServiceLevel.Text
                        End If
                        tbxCurrentServiceLevel.Text = lblModelresultsOptServiceLevel.Text
                        If Not tbxCurrentServiceLevel.Text = "Service" Then
                            tbxCurrentServiceLevel.Visible = True
                        Else
                            tbxCurrentServiceLevel.Visible = False
                        End If
                    End If
                End If
            End If
        End If
        If Not NavigationOn Then
            btnHideNavigation.PerformClick() 'Turn Main Menu Navigation off
        End If
    End Sub

    ''' <summary>
    ''' Runs fleet deployment, with mCurrentSolution = 8 and routing optimization turned off. It
    ''' then copies the site count, cost or "Infeasible", savings and service level back from
    ''' objSiteList. Without the required package setting it shows only a message.
    ''' </summary>
    Private Sub ToolStripButtonFleetDeploy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBFleetDeploy.Click, FleetOptimizationToolStripMenuItem.Click
        '1/29/14 - Optimization - Toolstrip button and options menu - This Network Design Optimization Sim      search on Optimize for relevant code sections
        If mLogix_ExtendedOn >= 1 Or OptRoutingOn = False And HubandSpokeOn = True Then
            ManifestReportToolStripMenuItem.Checked = False
            SimulationSummaryToolStripMenuItem.Checked = False
            If Not OptimizationDetailToolStripMenuItem.Checked Then
                OptimizationSummaryToolStripMenuItem.Checked = True
            Else : OptimizationSummaryToolStripMenuItem.Checked = False
            End If
            SimulationDetailToolStripMenuItem.Checked = False

            If Not OptimizationSummaryToolStripMenuItem.Checked Then
                OptimizationDetailToolStripMenuItem.Checked = True
            Else : OptimizationDetailToolStripMenuItem.Checked = False
            End If

            ' In this handler, navigation is shown only after the menu checks are set, and only
            ' when the feature is available.
            If pnlNavigation.Visible = False Then
                NavigationOn = False 'Turn on navigation system
                Call showNavigation()
            End If



            grpSolution.Visible = False
            If (pnlLogixDesign.Visible = True) Then
                grpDistModel.Visible = False
            Else
                grpDistModel.Visible = True
            End If
            RLSOn = False
            OptRoutingPrint = False
            tbxLoadFactor.Visible = True
            lblLoadFactor.Visible = True
            lblSelectedDC.Text = ""


            btnShowList.Text = "Optimize"
            radTryAnotherSolution.PerformClick()
            radOptimize.PerformClick()
            radFleetDeploy.Checked = True
            mCurrentSolution = 8
            ' Routing is switched off before the run. The load-factor copy below therefore happens
            ' only if OptRoutingOn is True again after btnShowList runs.
            OptRoutingOn = False
            RoutingOptimizationON = False
            ' radFleetDeploy was just checked, so the warning and routing instructions are always
            ' set on this path.
            If radFleetDeploy.Checked Then
                Call tsCurrentSolutionText("Warning", "                                                          * * *   Fleet Deployment and Route Optimization may result in modification of your original data.  Save the the original and results under different file names so the original is not altered. * * *")
                lbl_RoutingInstructions.Text = "* Out of Route Mileage % is used to estimate Route Distance = Distance * Out of Route Mileage% when using the Fleet" & vbCrLf & _
                                                "  Deployment algorithm OR to set 'Out of Route Mileage' limits when using the Route Optimization algorithm."
            End If
            If btnShowList.Visible = False Then
                btnShowList.Visible = True
                btnShowList.PerformClick()
                btnShowList.Visible = False
            Else
                btnShowList.PerformClick()
            End If

            If pnlMain.Controls.Contains(objSiteList) Then
                If mCurrentSolution = 8 And OptRoutingOn Then
                    tbxOptLoadFactor.Text = objSiteList.LoadFactor
                End If
                lblOptNumberSites.Text = objSiteList.NumberSites
                tbxSites.Text = lblOptNumberSites.Text
                ' Besides the "Sites" placeholder, empty and "0" counts also keep the box hidden.
                If Not tbxSites.Text = "Sites" And Not tbxSites.Text = "" And Not tbxSites.Text = "0" Then 'Sites
                    tbxSites.Visible = True
                Else
                    tbxSites.Visible = False
                End If
                lblMainSolutionTime.Text = objSiteList.lblSolutionTime.Text

                If IsNumeric(objSiteList.lblOptSolutionCost.Text) Then
                    ' When tbxCurrentSolution reads "Infeasible", that word replaces the cost.
                    ' Because it has no "$", the savings computation below is skipped and the old
                    ' savings text stays.
                    If Not tbxCurrentSolution.Text = "Infeasible" Then
                        lblOptResults.Text = CLng(objSiteList.lblOptSolutionCost.Text).ToString("$###,###").PadLeft(30) '20140415
                    Else : lblOptResults.Text = "Infeasible".PadLeft(30)
                    End If


                    If ((Not String.IsNullOrEmpty(lblOptResults.Text)) And (Not String.IsNullOrEmpty(lblSimResults.Text))) Then
                        If lblOptResults.Text.Contains("$") And lblSimResults.Text.Contains("$") Then

                            If (IsNumeric(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) And IsNumeric(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$")))) Then
                                If (CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) > 0 And CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) > 0) Then
                                    tbxCurrentSavings.Text = (((CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) - CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$")))) / CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$")))) * 100).ToString("###.#") & "%"
                                End If

                            Else : tbxCurrentSavings.Text = ""
                            End If
                        End If
                    End If
                    If Not tbxCurrentSavings.Text = "Savings" Then
                        tbxCurrentSavings.Visible = True
                    Else
                        tbxCurrentSavings.Visible = False
                    End If
                    ' The results text is rebuilt with either the cost or "Infeasible", which
                    ' clears any earlier service-level line.
                    If Not tbxCurrentSolution.Text = "Infeasible" Then
                        txtModeler.Text = "OPTIMIZATION RESULTS: " & vbCrLf & vbCrLf & "Total Cost:    " & CLng(objSiteList.lblOptSolutionCost.Text).ToString("$###,###") & vbCrLf

                    Else
                        txtModeler.Text = "OPTIMIZATION RESULTS: " & vbCrLf & vbCrLf & "Infeasible" & vbCrLf
                    End If

                End If
                Call SvcLevel(2)
                ' First pass: copies Label53 into lblModelresultsOptServiceLevel and appends it
                ' once, when it is not a placeholder.
                If (Not IsNothing(objSiteList.Label53.Text)) Then
                    If objSiteList.Label53.Text <> ".........." And objSiteList.Label53.Text <> "" And objSiteList.Label53.Text <> "0" And objSiteList.Label53.Text <> "#" Then
                        lblModelresultsOptServiceLevel.Text = objSiteList.Label53.Text
                        If (txtModeler.Text.Contains("OPTIMIZATION RESULTS:") Or txtModeler.Text.Contains("SIMULATION RESULTS:")) And (Not txtModeler.Text.Contains("Service Level")) Then
                            txtModeler.Text &= "Service Level: " & lblModelresultsOptServiceLevel.Text
                        End If
                        tbxCurrentServiceLevel.Text = lblModelresultsOptServiceLevel.Text
                        If Not tbxCurrentServiceLevel.Text = "Service" Then
                            tbxCurrentServiceLevel.Visible = True
                        Else
                            tbxCurrentServiceLevel.Visible = False
                        End If
                    End If
                End If
                ' Second pass: repeats the filtered append from the copied label. This matters
                ' when Label53 was a placeholder but the label already held a value from
                ' SvcLevel(2).
                If (Not IsNothing(lblModelresultsOptServiceLevel.Text)) Then
                    If lblModelresultsOptServiceLevel.Text <> ".........." And lblModelresultsOptServiceLevel.Text <> "" And lblModelresultsOptServiceLevel.Text <> "0" And lblModelresultsOptServiceLevel.Text <> "#" Then
                        If (txtModeler.Text.Contains("OPTIMIZATION RESULTS:") Or txtModeler.Text.Contains("SIMULATION RESULTS:")) And (Not txtModeler.Text.Contains("Service Level")) Then
                            txtModeler.Text &= "Service Level: " & lblModelresultsOptServiceLevel.Text
                        End If
                        tbxCurrentServiceLevel.Text = lblModelresultsOptServiceLevel.Text
                        If Not tbxCurrentServiceLevel.Text = "Service" Then
                            tbxCurrentServiceLevel.Visible = True
                        Else
                            tbxCurrentServiceLevel.Visible = False
                        End If
                    End If
                End If
                ' Third pass: appends the label without the placeholder filter, so "Service
                ' Level:" is added even for values like "0", as long as no service level is
                ' present yet.
                If (Not IsNothing(lblModelresultsOptServiceLevel.Text)) Then
                    If (txtModeler.Text.Contains("OPTIMIZATION RESULTS:") Or txtModeler.Text.Contains("SIMULATION RESULTS:")) And (Not txtModeler.Text.Contains("Service Level")) Then
                        txtModeler.Text &= "Service Level: " & lblModelresultsOptServiceLevel.Text
                    End If
                End If

                If lblZip.Text = "SPA" Or lblZip.Text = "MEX" Or lblZip.Text = "SAM" Then
                    grpDistModel.Text = "Resultados"
                Else
                    grpDistModel.Text = "Model Results"
                End If
                pnlResults.Visible = True

                If (pnlLogixDesign.Visible = True) Then
                    locgrpdistmodel_location(1, adjDistributionModelResults_Y)
                    grpDistModel.BringToFront()
                    grpDistModel.Visible = True
                Else : locgrpdistmodel_location(2, 97) 'All other options do not display the logix grid
                    grpDistModel.BringToFront()
                    grpDistModel.Visible = True
                End If
            End If

        Else
            ' Shown when the check above fails. No run starts and no results change.
            MessageBox.Show("THIS FEATURE REQUIRES THE TRANSPORTATION OPTIMIZATION PACKAGE." & vbCrLf & vbCrLf & "CALL CONTOSO SUPPORT AT 555.010.0100 FOR DETAILS")
        End If
        ' The same closing rule applies whether or not the fleet run happened. NavigationOn is
        ' changed only on the run path above, so on the message path it keeps its earlier value.
        If Not NavigationOn Then
            btnHideNavigation.PerformClick() 'Turn Main Menu Navigation off
        End If

    End Sub

End Class
