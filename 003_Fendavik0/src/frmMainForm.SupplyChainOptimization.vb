' Handles the supply-chain optimization toolbar button and the network menu item. It prepares the
' main form's panels, menu checks and model options, then picks one of three paths from the
' hub-and-spoke flag and the cross-dock and warehouse check boxes. Site categories read from the
' SiteLocation table set those check boxes, so the table is read before the path is chosen. Two
' paths start the solver indirectly by clicking radio buttons and btnShowList in code, then copy
' results from the shared objSiteList control into this form's result labels, savings and
' service-level boxes and the modeler text. The third path runs nothing and only shows
' instructions. The NavigationOn flag, cleared when the navigation panel starts hidden, decides at
' the end whether btnHideNavigation is clicked.
Imports Fendavik._0.ToolStripPanelRenderer
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices
Imports System.Data.SqlServerCe
Imports System.Reflection
Imports Microsoft.VisualBasic.PowerPacks

''' <summary>
''' This Module contains code and methods for the main program window and for processing data, running the optimization engine and displaying results.
''' </summary>
''' <remarks></remarks>
Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region "Module Variables"


    'Background colors

    'Public Property Sourcing As Boolean ' duplicate: the full property is declared with the other form properties

#End Region

#Region "Controls"

#End Region

    ''' <summary>
    ''' Click Multi-Echelon TS Button to run Supply Chain Network Optimization
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStripButtonMultiEchelon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBSupplyChainOptimization.Click, NetworkToolStripMenuItem.Click
        ' When the navigation panel is hidden, NavigationOn is cleared before showNavigation is
        ' called. The check at the end of this handler reads the same flag to decide whether to
        ' click btnHideNavigation again.
        If Not pnlNavigation.Visible Then
            NavigationOn = False
            Call showNavigation()
        End If
        grpSolution.Visible = False
        ' The results group stays hidden while pnlLogixDesign is showing. The
        ' standard-optimization path below later positions the group and makes it visible in
        ' either case.
        If pnlLogixDesign.Visible Then
            grpDistModel.Visible = False
        Else
            grpDistModel.Visible = True
        End If

        ' These counters are filled only in the hub-and-spoke block, from site categories 4 or 5
        ' and 14 or 15. They stay 0 otherwise.
        Dim CrossdockExists As Integer 'Crossdocks exist
        Dim Whsexists As Integer 'Warehouses exist
        RLSOn = False  'Main Application is set in the btnRegLeastSquares.Click Sub. If the Main Application is Regression, then the btnRegLeastSquares.Click Sub takes care of running the model.

        ' Only when objWhatifAnalysis exists is the SiteLocation table re-read to count sites
        ' whose category is 17. txtNumberSites is overwritten only when at least one such site is
        ' found, so a count of 0 leaves the previous text.
        If Not IsNothing(objWhatifAnalysis) Then
            'Count the Demand Forecast Period sites
            Dim objSiteLocationdtTableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            Dim dtSiteLocation As New Database1DataSet.SiteLocationDataTable
            Dim rowCount As Integer = 0
            objSiteLocationdtTableAdapter.Fill(dtSiteLocation)
            For Each objSiteLocationdtRow As Database1DataSet.SiteLocationRow In dtSiteLocation.Rows
                If ReadSiteCategory(objSiteLocationdtRow.SiteCategories, "SiteCategories") = 17 Then
                    rowCount += 1
                    If ReadSiteCategory(objSiteLocationdtRow.SiteCategories, "SiteCategories") = 0 Then
                        objSiteLocationdtRow.SiteCategories = ReadSiteCategory(objSiteLocationdtRow.SiteCategories, "SiteCategories") + 1
                    End If
                End If
            Next
            If rowCount > 0 Then txtNumberSites.Text = rowCount
        End If

        ' The prompt appears only while the flag is set. Yes keeps the flag; No clears it, and
        ' because the flag is not local to this handler, No also stops the prompt on later runs
        ' until something sets it again.
        If mUseSelectedSitesAsCandidateDCs Then
            Const XDOCK1 As String = "YES ... Include 'Selected' Sites as Starting Point Only." & vbNewLine & "NO ... Include 'Selected' Sites in the Final Solution."
            Const UseSelected As String = "Use 'Selected' Sites as Starting Points Only is ON."
            If MessageBox.Show(XDOCK1, UseSelected, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                mUseSelectedSitesAsCandidateDCs = True
            Else
                mUseSelectedSitesAsCandidateDCs = False
            End If
        End If

        ' The two If blocks below leave exactly one of the optimization summary and detail items
        ' checked and keep the detail choice. If Detail is checked, Summary becomes False and then
        ' Detail stays True; if Detail is unchecked, Summary becomes True and then Detail becomes
        ' False.
        ManifestReportToolStripMenuItem.Checked = False
        SimulationSummaryToolStripMenuItem.Checked = False
        If Not OptimizationDetailToolStripMenuItem.Checked Then
            OptimizationSummaryToolStripMenuItem.Checked = True
        Else
            OptimizationSummaryToolStripMenuItem.Checked = False
        End If

        SimulationDetailToolStripMenuItem.Checked = False
        If Not OptimizationSummaryToolStripMenuItem.Checked Then
            OptimizationDetailToolStripMenuItem.Checked = True
        Else
            OptimizationDetailToolStripMenuItem.Checked = False
        End If

        ' Hub-and-spoke runs choose between the cross-dock and warehouse models from the data.
        ' Categories 4 or 5 count as cross docks and 14 or 15 as warehouses, and each check box is
        ' set from whether its count is at least 1.
        If HubandSpokeOn Then
            Dim SiteCategory As Integer
            Dim objSiteLocationDtTableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            Dim objSiteLocationDt As New Database1DataSet.SiteLocationDataTable
            'Fill Sites dataset, then count the Cross Docks and Warehouses.
            objSiteLocationDtTableAdapter.Fill(objSiteLocationDt)
            For Each objSiteLocationRow As Database1DataSet.SiteLocationRow In objSiteLocationDt.Rows
                SiteCategory = ReadSiteCategory(objSiteLocationRow.SiteCategories, "SiteCategories")
                If SiteCategory = 4 Or SiteCategory = 5 Then
                    CrossdockExists += 1
                End If
                If SiteCategory = 14 Or SiteCategory = 15 Then
                    Whsexists += 1
                End If
            Next

            If CrossdockExists >= 1 Then
                cbxXdock.Checked = True
            Else
                cbxXdock.Checked = False
            End If

            If Whsexists >= 1 Then
                cbxWhses.Checked = True
            Else
                cbxWhses.Checked = False
            End If

            ' Sites of both kinds only trigger a warning here. With both boxes checked, the branch
            ' below shows instructions instead of running a model.
            If CrossdockExists >= 1 And Whsexists >= 1 Then
                MessageBox.Show("Optimize Whses or Cross Docks ... not both")
            End If
        End If

        ' Three paths follow. Cross docks only with hub-and-spoke runs the outbound cross-dock
        ' model. Both boxes or neither box with hub-and-spoke only shows instructions. Every other
        ' case, including warehouses only with hub-and-spoke and any run with hub-and-spoke off,
        ' runs the standard network optimization.
        If cbxXdock.Checked And Not cbxWhses.Checked And HubandSpokeOn Then
            OptRoutingPrint = False
            tbxLoadFactor.Visible = True
            lblLoadFactor.Visible = True
            lblSelectedDC.Text = ""

            btnShowList.Text = "Optimize"   'run a main solution routine
            ' These clicks run the radio buttons' Click handlers, which reset the optimization
            ' settings. They happen before mCurrentSolution, OptRoutingOn and the outbound
            ' direction are set for this run.
            radTryAnotherSolution.PerformClick()    'Set optimization variables to basic model
            radOptimize.PerformClick()  'Set optimization variables to basic model
            radFleetDeploy.Checked = True
            mCurrentSolution = 8    'select the Xdock network optimization routine
            OptRoutingOn = False    'When routine is a Pooling Model with routing, the Optimization+Simulation buttons in the Model Results group are displayed.
            btnShowList.Text = "Optimize" 'Name Button to optimize 
            RadInbXDock.Checked = False
            RadOutbXDock.Checked = True
            ' Button.PerformClick raises Click only when the button can be selected, which
            ' requires it to be visible. A hidden btnShowList is therefore shown just for the
            ' click and hidden again. Results below are read from objSiteList after the click
            ' returns.
            If Not btnShowList.Visible Then
                btnShowList.Visible = True
                btnShowList.PerformClick()  'and run the execution unit within the main process in the frmMainForm
                btnShowList.Visible = False
            Else
                btnShowList.PerformClick()  'and run the execution unit within the main process in the frmMainForm
            End If

            'Display results
            lblOptNumberSites.Text = objSiteList.NumberSites
            lblMainSolutionTime.Text = objSiteList.lblSolutionTime.Text
            ' OptRoutingOn was cleared before the click, so the load factor is copied only if the
            ' run itself turned routing on.
            If mCurrentSolution = 8 And OptRoutingOn Then
                tbxOptLoadFactor.Text = objSiteList.LoadFactor
            End If

            ' Results are read only when the solver left a numeric cost. CLng rounds the cost to a
            ' whole number, which is then formatted with a dollar sign and thousands separators
            ' and right-aligned in 30 characters. A cost of 0 formats as just "$".
            If IsNumeric(objSiteList.lblOptSolutionCost.Text) Then
                lblOptResults.Text = CLng(objSiteList.lblOptSolutionCost.Text).ToString("$###,###").PadLeft(30)
                If Not String.IsNullOrEmpty(lblOptResults.Text) And Not String.IsNullOrEmpty(lblSimResults.Text) Then
                    If lblOptResults.Text.Contains("$") And lblSimResults.Text.Contains("$") Then
                        ' Savings compare simulated and optimized cost, taking each label's text
                        ' from the "$" onward. Non-numeric text clears the savings box. A zero or
                        ' negative cost in either label leaves the previous savings text
                        ' unchanged.
                        If IsNumeric(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) And _
                              IsNumeric(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) Then
                            If CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) > 0 And _
                                CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) > 0 Then
                                ' Savings percent = (simulated - optimized) / simulated * 100,
                                ' shown with one optional decimal. For example, simulated $200,000
                                ' and optimized $150,500 give 49,500 / 200,000 * 100 = 24.75,
                                ' shown as "24.8%".
                                tbxCurrentSavings.Text = CStr(((CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) - CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$")))) / CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) * 100).ToString("###.#") & "%")
                            End If
                        Else
                            tbxCurrentSavings.Text = ""
                        End If
                    End If
                End If
                ' The box stays hidden only while its text is exactly "Savings"; an empty or
                ' computed value makes it visible.
                If tbxCurrentSavings.Text <> "Savings" Then
                    tbxCurrentSavings.Visible = True
                Else
                    tbxCurrentSavings.Visible = False
                End If

                ' The modeler text is replaced, not appended to, so the instructions shown earlier
                ' are dropped.
                txtModeler.Text = "OPTIMIZATION RESULTS: " & vbNewLine & vbNewLine & "Total Cost:    " & CLng(objSiteList.lblOptSolutionCost.Text).ToString("$###,###") & vbNewLine
            End If
            radCrossDockPooling.Checked = True

        ElseIf ((Not cbxWhses.Checked And Not cbxXdock.Checked) Or (cbxWhses.Checked And cbxXdock.Checked)) And HubandSpokeOn Then
            ' Neither box or both boxes checked: no model runs. The modeler panel is placed to the
            ' right of pnlDisplayParameters, offset by DisplayParameterSizeX, and instructions are
            ' shown in it and in a message box.
            Dim pnlsize As New Point(pnlDisplayParameters.Left + DisplayParameterSizeX, pnlDisplayParameters.Top)
            Dim pnlresize As New Size(pnlmodelerSizeX, pnlmodelerSizeY)

            pnlModeler.Visible = True
            pnlModeler.Size = pnlresize
            pnlModeler.Location = pnlsize
            lblModeler.Visible = True
            txtModeler.Visible = True
            btnPrevDemo.Visible = True
            btnNextDemo.Visible = True
            RadInbXDock.Visible = True
            RadOutbXDock.Visible = True
            txtModeler.Text = "CHECK EITHER ... " + vbNewLine + "        Whses - Inbound consolidation from Suppliers" + vbNewLine + "        " +
                                   "OR " + vbNewLine + "       Cross Docks - Outbound consolidation from DCs" + vbNewLine + "  " +
                                   "o" + "    Run Network or Other Distribution Model" + vbNewLine + "  " +
                                   "o" + "    Check 'Solve/Cross Dock/Forced' for All XDOCK"
            Const XDOCK1 As String = "CHECK EITHER WHSE (INBOUND) OR CROSS DOCK (OUTBOUND) OPTION"
            MessageBox.Show(XDOCK1)

        Else 'all other conditions
            ' Standard network optimization. radNetworkOptimization is clicked after the two reset
            ' clicks, so its handler runs last, on top of the basic settings.
            btnShowList.Text = "Optimize" 'Name Button to optimize 
            OptRoutingPrint = False
            Label3.Text = "Quick"
            Label4.Text = "Optimum"
            radNetworkOptimization.Checked = True

            radTryAnotherSolution.PerformClick()    'Set optimization variables to basic model
            radOptimize.PerformClick()  'Set optimization variables to basic model
            radNetworkOptimization.PerformClick()   'kICK off the optimization analysis() with the basic model
            If Not btnShowList.Visible Then
                btnShowList.Visible = True
                btnShowList.PerformClick()
                btnShowList.Visible = False
                ' When btnShowList was hidden, the Analysis button on objSiteList is hidden too,
                ' but only if objSiteList is already in pnlMain.
                If pnlMain.Controls.Contains(objSiteList) Then
                    objSiteList.btnAnalysis.Visible = False
                End If
            Else
                btnShowList.PerformClick()  'and run the execution unit within the main process in the frmMainForm
            End If

            ' All result handling below requires objSiteList to be hosted in pnlMain. Otherwise
            ' the handler goes straight to the navigation check at the end.
            If pnlMain.Controls.Contains(objSiteList) Then
                ' A sourcing violation turns cbxInbound red and checks it. Otherwise its color,
                ' and that of btnSourcingOptimization, follows OptInboundOn.
                If objSiteList.ShowSourceViolation Then
                    cbxInbound.BackColor = System.Drawing.Color.Red
                    cbxInbound.Checked = True
                    Call tsCurrentSolutionText("Msg", "                                                  Msg:  Sourcing Supply Violation ... Insufficient supply to meet demand for one or more product categories")
                Else
                    If Not OptInboundOn Then
                        cbxInbound.BackColor = System.Drawing.Color.Silver
                        btnSourcingOptimization.BackColor = Color.WhiteSmoke
                    Else
                        cbxInbound.BackColor = Background_Color_Green_or_Cyan
                        btnSourcingOptimization.BackColor = Background_Color_Lime_or_Cyan
                    End If
                End If
                ' This check runs after the one above. When neither label flag is "1", its Else
                ' branch sets the final cbxInbound and btnSourcingOptimization colors.
                If lblOptSrcViolation.Text = "1" Or lblSimSrcViolation.Text = "1" Then
                    cbxInbound.BackColor = System.Drawing.Color.Red
                    cbxInbound.Checked = True
                    Call tsCurrentSolutionText("Msg", "                                                  Msg:  Total Demand exceeds Max Supply Quantity. Final solution may be suboptimal.")

                Else
                    If Not OptInboundOn Then
                        cbxInbound.BackColor = System.Drawing.Color.Silver
                        btnSourcingOptimization.BackColor = Color.WhiteSmoke
                    Else
                        cbxInbound.BackColor = Background_Color_Green_or_Cyan
                        btnSourcingOptimization.BackColor = Background_Color_Lime_or_Cyan
                    End If
                End If

                ' Capacity messages are chosen in priority order. Missing size data comes first,
                ' then a capacity violation (red), then capacity limits on (yellow). Only when
                ' none of these applies is cbxQty checked with the normal background.
                If objSiteList.scapViolationON Then
                    ' The warning sound plays only when item 6 of cbxDisplayOptions is checked.
                    If cbxDisplayOptions.GetItemChecked(6) Then
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                    End If
                    Call tsCurrentSolutionText("Msg", "                                                  Msg:  'CAPACITY LIMITS' IS ON AND NO 'SIZE' DATA HAS BEEN ENTERED ... Enter 'SIZE' for each Customer/Demand record or Enter 'Size/Q' Conversion Factor in the Default Record.")
                ElseIf objSiteList.ShowCapacityViolation Then
                    cbxQty.BackColor = System.Drawing.Color.Red
                    cbxQty.Checked = True
                    Call tsCurrentSolutionText("Msg", "                                                  Msg:  DC CAPACITY VIOLATION ... Insufficient capacity to meet demand for one or more product categories. Capacity Overload Factor is set at " & CapLimitOverload.ToString & "%.")
                ElseIf CapLimitsOn Then
                    cbxQty.BackColor = System.Drawing.Color.Yellow
                Else
                    cbxQty.Checked = True
                    cbxQty.BackColor = Background_Color_Green_or_Cyan
                End If

                ' The site count and solution time come from objSiteList. tbxSites follows the
                ' same placeholder rule as the savings box: it is hidden only while its text is
                ' exactly "Sites".
                lblOptNumberSites.Text = objSiteList.NumberSites
                lblMainSolutionTime.Text = objSiteList.lblSolutionTime.Text
                tbxSites.Text = lblOptNumberSites.Text   'easier to read than Text2...
                If tbxSites.Text <> "Sites" Then
                    tbxSites.Visible = True
                Else
                    tbxSites.Visible = False
                End If

                ' Same cost, savings and modeler-text handling as in the cross-dock path above.
                If IsNumeric(objSiteList.lblOptSolutionCost.Text) Then
                    lblOptResults.Text = CLng(objSiteList.lblOptSolutionCost.Text).ToString("$###,###").PadLeft(30)
                    If Not String.IsNullOrEmpty(lblOptResults.Text) And Not String.IsNullOrEmpty(lblSimResults.Text) Then
                        If lblOptResults.Text.Contains("$") And lblSimResults.Text.Contains("$") Then
                            If IsNumeric(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) And _
                                  IsNumeric(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) Then
                                If CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) > 0 And _
                                    CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) > 0 Then
                                    tbxCurrentSavings.Text = CStr(((CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) - CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$")))) / CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) * 100).ToString("###.#") & "%")
                                End If
                            Else
                                tbxCurrentSavings.Text = ""
                            End If
                        End If
                    End If
                    If tbxCurrentSavings.Text <> "Savings" Then
                        tbxCurrentSavings.Visible = True
                    Else
                        tbxCurrentSavings.Visible = False
                    End If
                    txtModeler.Text = "OPTIMIZATION RESULTS: " & vbNewLine & vbNewLine & "Total Cost:    " & CLng(objSiteList.lblOptSolutionCost.Text).ToString("$###,###") & vbNewLine

                End If

                SvcLevel(2)
                If Not IsNothing(objSiteList.Label53.Text) Then
                    ' The service level is copied only when it is not one of the values
                    ' "..........", "#", "" or "0". Any of these keeps the values already on this
                    ' form.
                    If objSiteList.Label53.Text <> ".........." And objSiteList.Label53.Text <> "#" And objSiteList.Label53.Text <> "" And objSiteList.Label53.Text <> "0" Then
                        lblModelresultsOptServiceLevel.Text = objSiteList.Label53.Text
                        tbxCurrentServiceLevel.Text = lblModelresultsOptServiceLevel.Text     'easier to read than Text16...
                        If tbxCurrentServiceLevel.Text <> "Service" Then
                            tbxCurrentServiceLevel.Visible = True
                        Else
                            tbxCurrentServiceLevel.Visible = False
                        End If
                    End If
                End If
                If Not IsNothing(lblModelresultsOptServiceLevel.Text) Then
                    If lblModelresultsOptServiceLevel.Text <> ".........." And lblModelresultsOptServiceLevel.Text <> "#" And lblModelresultsOptServiceLevel.Text <> "" And lblModelresultsOptServiceLevel.Text <> "0" Then

                        ' The service level is appended only when the modeler text already holds a
                        ' results header and has no service-level line yet. This keeps repeated
                        ' passes from adding it twice.
                        If (txtModeler.Text.Contains("OPTIMIZATION RESULTS:") Or txtModeler.Text.Contains("SIMULATION RESULTS:")) And Not txtModeler.Text.Contains("Service Level") Then
                            txtModeler.Text = txtModeler.Text & "Service Level: " & lblModelresultsOptServiceLevel.Text
                        End If
                        tbxCurrentServiceLevel.Text = lblModelresultsOptServiceLevel.Text     'easier to read than Text16...
                        If tbxCurrentServiceLevel.Text <> "Service" Then
                            tbxCurrentServiceLevel.Visible = True
                        Else
                            tbxCurrentServiceLevel.Visible = False
                        End If
                    End If
                End If
                ' These three lblZip values select the Spanish title for the results group.
                If lblZip.Text = "SPA" Or lblZip.Text = "MEX" Or lblZip.Text = "SAM" Then
                    grpDistModel.Text = "Resultados"
                Else
                    grpDistModel.Text = "Model Results"
                End If
                pnlResults.Visible = True

                'LOCATE GROUPBOXES
                If pnlLogixDesign.Visible Then
                    ' The group's position depends on whether pnlLogixDesign is visible. In both
                    ' cases the group is brought to the front and shown.
                    locgrpdistmodel_location(1, adjDistributionModelResults_Y)
                    grpDistModel.BringToFront()
                    grpDistModel.Visible = True

                Else
                    locgrpdistmodel_location(2, 97)
                    grpDistModel.BringToFront()
                    grpDistModel.Visible = True
                End If
            End If
        End If

        ' If NavigationOn is False at this point, such as after being cleared at the start because
        ' the panel was hidden, the navigation panel is hidden again through btnHideNavigation.
        If Not NavigationOn Then
            btnHideNavigation.PerformClick()
        End If

    End Sub

End Class
