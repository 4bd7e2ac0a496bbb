' Handles clicks and mouse hovers on the design-center panels and picture boxes of the main form,
' and the action each one takes depends on the mode string in lblShow_DesignCenter. Clicks mostly
' pass work on to other commands: they call PerformClick on menu items, or briefly show a hidden
' toolbar button, click it and hide it again. Hovers only write a help line to the status area
' through tsCurrentSolutionText, and most of them also reset the colours of the model-settings
' group. A few handlers also swap a panel's background image from the Data folder. All handlers
' share form-level state such as strfile, addsiteType and DisplayParameterSizeX_small/Y_small,
' which the code they trigger may read afterwards.
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports System.Math
Imports System.Drawing

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the action behind the model-detail panel for the current design-center mode; each mode
    ''' string gets its own branch, and any mode not listed falls through to the detailed-results
    ''' report.
    ''' </summary>
    Private Sub pnlLogixDesign_ModelDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlLogixDesign_ModelDetail.Click
        ' The Customers branch opens data management and the add-site entry with type 1. Exit Sub
        ' returns before the closing lines, so grpSolution and lbxProjects keep their current
        ' visibility in this mode.
        If lblShow_DesignCenter = "Customers" Then
            radDataMgmt.PerformClick()
            ' addsiteType is a form field, so the value stays set after AddTypes returns.
            addsiteType = 1
            AddTypes(addsiteType)
            Exit Sub
        ElseIf lblShow_DesignCenter = "Settings" Then
            ' The status message is written before the licence check, so it shows even when the
            ' feature is refused below.
            tsCurrentSolutionText("Msg", "                                                  Msg: What-If Options . . . . . Generative Artificial Intelligence Optimization.")

            ' The What-If screen opens for the premium flag or for either of two mProLogix values
            ' (9 or 3); any other combination only gets the message box.
            If mPremiumVersion = True Or mProLogix = 9 Or mProLogix = 3 Then
                ' The WhatifAnalysis object is created on first use and reused on later clicks.
                ' Either way, the toolbar button is made visible just for the PerformClick, so its
                ' Click handler runs, and then it is hidden again.
                If objWhatifAnalysis IsNot Nothing Then
                    TSBWhatIfAnalysis.Visible = True
                    TSBWhatIfAnalysis.PerformClick()
                    ' SelectTab takes a zero-based index, so 3 opens the fourth tab of
                    ' MiscellaneousAnalyses. This relies on the button's Click handler having
                    ' shown objWhatifAnalysis first.
                    objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(3)

                    TSBWhatIfAnalysis.Visible = False
                Else
                    ' objWhatifAnalysis is only assigned here, so this branch runs on the first
                    ' use, or again if other code clears the field.
                    objWhatifAnalysis = New WhatifAnalysis
                    TSBWhatIfAnalysis.Visible = True
                    TSBWhatIfAnalysis.PerformClick()
                    objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(3)
                    TSBWhatIfAnalysis.Visible = False
                End If
            Else
                MessageBox.Show("Premium version ProLogix Is required for this feature.", "Please contact Telvaren Solutions.")
            End If
        ElseIf lblShow_DesignCenter = "Sourcing" Then
            ' In Sourcing mode the click toggles cbxSplitORConsolidateLoads. The enabled state of
            ' the route-optimization menu item only decides which status text goes with the
            ' toggle, and whether turning the option on also runs fleet deployment.
            If RouteOptimizationSolutionToolStripMenuItem.Enabled = True Then
                ' Turning the option off restores the WhiteSmoke button colour and runs nothing
                ' else.
                If cbxSplitORConsolidateLoads.Checked = True Then
                    cbxSplitORConsolidateLoads.Checked = False
                    btnConsolidateSplitLoads.BackColor = Color.WhiteSmoke
                    tsCurrentSolutionText("Msg", "                                                  Msg: Consolidate/Split Loads OFF . . . . . NEXT  use Transport Optimization to optimize routing and scheduling.")
                Else
                    cbxSplitORConsolidateLoads.Checked = True
                    ' Turning it on paints the button with Background_Color_Lime_or_Cyan, which
                    ' serves as the ON marker for this toggle.
                    btnConsolidateSplitLoads.BackColor = Background_Color_Lime_or_Cyan
                    tsCurrentSolutionText("Msg", "                                                  Msg: Consolidate/Split Loads ON. Logix splits or consolidates loads to maximum vehicle utilization based on vehicle capacities.")
                    ' The fleet-deploy command runs in both cases. If its button is hidden, it is
                    ' shown only for the PerformClick and then hidden again, so the toolbar keeps
                    ' its previous state.
                    If TSBFleetDeploy.Visible = True Then
                        TSBFleetDeploy.PerformClick()
                    Else
                        ' Showing, clicking and re-hiding triggers the button's Click handler
                        ' without leaving it on the toolbar.
                        TSBFleetDeploy.Visible = True
                        TSBFleetDeploy.PerformClick()
                        TSBFleetDeploy.Visible = False
                    End If
                End If
            Else
                ' When the route-optimization item is disabled, the same checkbox and button
                ' colour flip, but only with supplier-assignment status texts and no follow-up
                ' command.
                If cbxSplitORConsolidateLoads.Checked = True Then
                    cbxSplitORConsolidateLoads.Checked = False
                    btnConsolidateSplitLoads.BackColor = Color.WhiteSmoke
                    tsCurrentSolutionText("Msg", "                                                  Msg: Optimize SKU-Level Supplier Assignments OFF")
                Else
                    cbxSplitORConsolidateLoads.Checked = True
                    btnConsolidateSplitLoads.BackColor = Background_Color_Lime_or_Cyan
                    tsCurrentSolutionText("Msg", "                                                  Msg: Optimize SKU-Level Supplier Assignments ON.")
                End If
            End If
        ElseIf lblShow_DesignCenter = "GeocodeDB" Then
            ' In GeocodeDB mode the panel runs the optimization-detail menu item.
            OptimizationDetailToolStripMenuItem.PerformClick()
        Else
            ' Any other mode (including Opt Rates and Service) runs the hidden detailed-results
            ' toolbar button with the same show, click and hide pattern.
            tsbDetailedModelResults.Visible = True
            tsbDetailedModelResults.PerformClick()
            tsbDetailedModelResults.Visible = False
        End If

        ' Every branch that does not exit early ends by hiding the solution group and the project
        ' list.
        grpSolution.Visible = False
        lbxProjects.Visible = False

    End Sub


    ''' <summary>
    ''' Runs the settings picture-box action for the current mode. Most branches end by resetting
    ''' the model-settings colours and hiding the solution group; Customers exits early and skips
    ''' that.
    ''' </summary>
    Private Sub pbxsettings_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxSettings.Click
        If lblShow_DesignCenter = "Customers" Then
            radDataMgmt.PerformClick()
            ' Item 2 of cbxDisplayOptions is both selected and checked after data management
            ' opens. SetSelected throws if the list has fewer than three items.
            cbxDisplayOptions.SetSelected(2, True)
            cbxDisplayOptions.SetItemChecked(2, True)
            Exit Sub
        ElseIf lblShow_DesignCenter = "Settings" Then
            ' Settings mode opens display parameters without setting
            ' DisplayParameterSizeX_small/Y_small, so it keeps whatever size an earlier click
            ' stored.
            tsbDisplayParameters.Visible = True
            tsbDisplayParameters.PerformClick()
            tsbDisplayParameters.Visible = False
        ElseIf lblShow_DesignCenter = "GeocodeDB" Then
            SimulationSummaryToolStripMenuItem.PerformClick()
        Else
            ' The width and height are stored before the display-parameters button is clicked, so
            ' that button's handler can pick up the new size.
            DisplayParameterSizeX_small = 595
            ' On a panel taller than 700 the height is the panel height less 56, for example 800
            ' gives 744; at 700 or less it is fixed at 516. So 701 gives 645, while 700 gives 516.
            If pnlMain.Height > 700 Then
                DisplayParameterSizeY_small = pnlMain.Height - 56
            Else : DisplayParameterSizeY_small = 516
            End If
            tsbDisplayParameters.Visible = True
            tsbDisplayParameters.PerformClick()
            tsbDisplayParameters.Visible = False
        End If
        ' These two colours are the normal scheme that the Service-mode map hover replaces with
        ' red and yellow.
        gbxModelSettings.ForeColor = Color.Black
        lblMaxSrvRadius.ForeColor = Color.White
        grpSolution.Visible = False
        lbxProjects.Visible = False
    End Sub


    ''' <summary>
    ''' Runs the options picture-box action for the current mode. Unlike the other click handlers,
    ''' it has no common closing lines, so each branch sets its own visibility.
    ''' </summary>
    Private Sub pbxOptions_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxOptions.Click
        If lblShow_DesignCenter = "Customers" Then
            radDataMgmt.PerformClick()
            ' Type 0 here, against 1 from the model-detail panel, makes the two controls open
            ' different add-site entries through the same AddTypes call.
            addsiteType = 0
            AddTypes(addsiteType)
        ElseIf lblShow_DesignCenter = "Settings" Then
            ' Settings mode docks the solution group at a fixed point (2, 415) and brings it in
            ' front of sibling controls. It shows the project list and hides the model-options
            ' picture and the parameters group.
            grpSolution.Location = New Point(2, 415)
            grpSolution.BringToFront()
            grpSolution.Visible = True
            lbxProjects.Visible = True
            pbxModelOptions.Visible = False
            grpParameters.Visible = False
        ElseIf lblShow_DesignCenter = "Opt Rates" Then
            ' The flag is set to True before the menu item is clicked, so the menu handler runs
            ' with continuous-move optimization already on.
            ContinuousMoveOptimizationON = True
            ContinuousMoveOptimizationToolStripMenuItem.PerformClick()
        ElseIf lblShow_DesignCenter = "GeocodeDB" Then
            SimulationDetailToolStripMenuItem.PerformClick()
        ElseIf lblShow_DesignCenter = "Sourcing" Then
            ' Sourcing mode and the fallback branch run the same steps. They reset the menus, hide
            ' the design-center settings, close the solution, project and distribution-model
            ' groups, and open display parameters at width 172 with the usual height rule.
            Menu_Items()
            DesignCenter_Show_Settings(False)
            grpSolution.Visible = False
            lbxProjects.Visible = False
            grpDistModel.Visible = False
            ' Width 172 gives a narrower display-parameters panel than the 595 that the settings
            ' picture box uses in the fallback branch.
            DisplayParameterSizeX_small = 172
            If pnlMain.Height > 700 Then
                DisplayParameterSizeY_small = pnlMain.Height - 56
            Else : DisplayParameterSizeY_small = 516
            End If
            tsbDisplayParameters.Visible = True
            tsbDisplayParameters.PerformClick()
            tsbDisplayParameters.Visible = False
        Else
            Menu_Items()
            DesignCenter_Show_Settings(False)
            grpSolution.Visible = False
            lbxProjects.Visible = False
            grpDistModel.Visible = False
            DisplayParameterSizeX_small = 172
            If pnlMain.Height > 700 Then
                DisplayParameterSizeY_small = pnlMain.Height - 56
            Else : DisplayParameterSizeY_small = 516
            End If
            tsbDisplayParameters.Visible = True
            tsbDisplayParameters.PerformClick()
            tsbDisplayParameters.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Hover help for the Show panel picks its status text by mode; modes not listed share the
    ''' full-data-set message.
    ''' </summary>
    Private Sub pnlLogixDesign_Show_Hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlLogixDesign_Show.MouseHover
        If lblShow_DesignCenter = "Customers" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Import Project Data for ALL Supply Chain Entities.")
        ElseIf lblShow_DesignCenter = "GeocodeDB" Then
            ' The colour reset here is repeated after the If block, so it has no extra effect in
            ' GeocodeDB mode.
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: Show the Entire Project Data Set and ALL Supply Chain Entities.")
        ElseIf lblShow_DesignCenter = "Sourcing" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Turn ON or OFF ... Use Selected DCs as Starting Points Only OR Include Selected DCs in the Model Results.")
        Else
            tsCurrentSolutionText("Msg", "                                                  Msg: Show the Entire Project Data Set and ALL Supply Chain Entities.")
        End If
        ' Every mode ends with the normal model-settings colours, which undoes the red and yellow
        ' set by the Service-mode map hover.
        gbxModelSettings.ForeColor = Color.Black
        lblMaxSrvRadius.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Hover help for the LogixAI panel. Every branch except Customers resets the model-settings
    ''' colours, so hovering here in Customers mode leaves any red and yellow highlight in place.
    ''' </summary>
    Private Sub pnlLogixDesign_Select_Hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlLogixDesign_LogixAI.MouseHover
        If lblShow_DesignCenter = "Customers" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Add Supplier Data.")
        ElseIf lblShow_DesignCenter = "Sourcing" Then
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: Turn Cross Dock Optimization ON or OFF.")
        ElseIf lblShow_DesignCenter = "Opt Rates" Then
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: AI Optimized Fleet Deployment. Logix estimates the number and size of vehicles and the number of routes required.")
        ElseIf lblShow_DesignCenter = "Settings" Then
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: Batch Geocode all Supply Chain records.")
        ElseIf lblShow_DesignCenter = "GeocodeDB" Then
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: Show All Distribution Centers/Depots, Capacities and Outbound Cost Factors.")
        Else
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: Artificial Intelligence Assisted ... Select Distribution Centers then click Optimize to view any results.")
        End If
    End Sub

    ''' <summary>
    ''' Hover help for the Simulation panel. The colour reset after the If block applies to every
    ''' mode, including those whose branch already reset it.
    ''' </summary>
    Private Sub pnlLogixDesign_Charts_Hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlLogixDesign_Simulation.MouseHover
        If lblShow_DesignCenter = "Customers" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Add Sea/Air Port Data.")
        ElseIf lblShow_DesignCenter = "Settings" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Select Supplier, Port, Warehouse, DC, Customer, Freight Rate or Vehicle sites.")
        ElseIf lblShow_DesignCenter = "Opt Rates" Then
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: Run Route Simulation to show route schedules for previously scheduled stops.")
        ElseIf lblShow_DesignCenter = "Sourcing" Then
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: Turn DC 'Capacity Limits' ON or OFF.")
        ElseIf lblShow_DesignCenter = "GeocodeDB" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Show Customers/Stops and demand by Quantity, Size or Count.")
        Else
            tsCurrentSolutionText("Msg", "                                                  Msg: Run Model Simulation to show Baseline or Fixed Model results.")
        End If
        gbxModelSettings.ForeColor = Color.Black
        lblMaxSrvRadius.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Hover help for the Optimization panel. In Customers mode it only sets the message, with no
    ''' colour reset; every other mode resets the colours inside its own branch.
    ''' </summary>
    Private Sub pnlLogixDesign_Optimize_Hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlLogixDesign_Optimization.MouseHover
        If lblShow_DesignCenter = "Customers" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Add Warehouse, Pooling Center and Regional Distribution Center Data.")
        ElseIf lblShow_DesignCenter = "Settings" Then
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: DeSelect Supplier, Port, Warehouse, DC, Customer, Freight Rate or Vehicle sites.")
        ElseIf lblShow_DesignCenter = "Opt Rates" Then
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: Run Route Optimization to optimize route schedules and multi-stop routes.")
        ElseIf lblShow_DesignCenter = "Sourcing" Then
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: Turn Greenfield option ON or OFF.")
        ElseIf lblShow_DesignCenter = "GeocodeDB" Then
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: Show all Suppliers, Manufacturing Capacities and Inbound Cost Factors.")
        Else
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: Run Logix Supply Chain Optimization for Optimum Cost and Service Level.")

        End If
    End Sub


    ''' <summary>
    ''' Hover help for the Analytics panel. In modes not listed it also reloads the panel's
    ''' background image, and the matching MouseLeave handler does the same in Sourcing mode.
    ''' </summary>
    Private Sub pnlLogixDesign_Analytics_Hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlLogixDesign_Analytics.MouseHover
        If lblShow_DesignCenter = "Customers" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Add a Candidate or Existing Distribution Center Data.")
        ElseIf lblShow_DesignCenter = "Settings" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Add a Supplier, Port, Warehouse, DC, Customer, Vehicle, Freight Rate or Transit Point.")
        ElseIf lblShow_DesignCenter = "Sourcing" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Ship products directly from Suppliers to Customers bypassing the Distribution Center.")
        ElseIf lblShow_DesignCenter = "Opt Rates" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Show Vehicle and/or Driver Schedules for the entire planning period.  First you must run Route Simulation or Optimization with Rnd Trip ON.")
        Else
            tsCurrentSolutionText("Msg", "                                                  Msg: Show the Analytics Monitor Dashboard and Control Tower.")
            ' MapPalette values of 1 or 6 and above pick the "Analysis2 - Copy.png" file; every
            ' other value, including 0 and 2 to 5, picks "Analysis2.png".
            If MapPalette = 1 Or MapPalette >= 6 Then
                strfile = "Analysis2 - Copy.png"
            Else : strfile = "Analysis2.png"
            End If
            ' The Data folder is searched under FilePath_32bit, then FilePath_64bit, then
            ' FilePath, and the first file found is used. If none of the three exists, the panel
            ' keeps its current background.
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                SetPanelBackgroundImage(pnlLogixDesign_Analytics, FilePath_32bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                SetPanelBackgroundImage(pnlLogixDesign_Analytics, FilePath_64bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                SetPanelBackgroundImage(pnlLogixDesign_Analytics, FilePath & FilePathFolder & "Data\" & strfile)
            End If
        End If
        gbxModelSettings.ForeColor = Color.Black
        lblMaxSrvRadius.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Reloads the Analytics background image when the pointer leaves, but only in Sourcing mode;
    ''' in all other modes leaving does nothing here.
    ''' </summary>
    Private Sub pnlLogixDesign_Analytics_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlLogixDesign_Analytics.MouseLeave
        If lblShow_DesignCenter = "Sourcing" Then
            ' Uses the same palette test and the same three-folder search as the hover handler, so
            ' leaving sets the same file that a hover in the fallback mode would set.
            If MapPalette = 1 Or MapPalette >= 6 Then
                strfile = "Analysis2 - Copy.png"
            Else : strfile = "Analysis2.png"
            End If
            ' strfile is a shared field, so it still holds this file name after the handler
            ' returns.
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                SetPanelBackgroundImage(pnlLogixDesign_Analytics, FilePath_32bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                SetPanelBackgroundImage(pnlLogixDesign_Analytics, FilePath_64bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                SetPanelBackgroundImage(pnlLogixDesign_Analytics, FilePath & FilePathFolder & "Data\" & strfile)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Hover help for the Modeler panel; it ends with the common colour reset for every mode.
    ''' </summary>
    Private Sub pnlLogixDesign_Maps_Hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlLogixDesign_Modeler.MouseHover
        If lblShow_DesignCenter = "Customers" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Add Cross Dock Data.")
        ElseIf lblShow_DesignCenter = "Settings" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Delete one or more records.")
        ElseIf lblShow_DesignCenter = "GeocodeDB" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Show Supply Chain Charts and Metrics including Cost per Unit, Capacity Utilization, Overall Cost.")
        ElseIf lblShow_DesignCenter = "Sourcing" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Turn ON or OFF Simultaneous Inbound and Outbound Network Optimization.")
        Else
            tsCurrentSolutionText("Msg", "                                                  Msg: Show Supply Chain Maps and Model Details.")
        End If
        gbxModelSettings.ForeColor = Color.Black
        lblMaxSrvRadius.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Hover help for the Proximity panel. Some modes show the current state of a toggle instead of
    ''' a fixed text, and a mode not listed gets no message but still gets the colour reset.
    ''' </summary>
    Private Sub pnlLogixDesign_Proximity_Hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlLogixDesign_Proximity.MouseHover
        If lblShow_DesignCenter = "Customers" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Add Intermodal Facility Data.")
        ElseIf lblShow_DesignCenter = "Service" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Run Proximity Optimization on the last Simulation or Optimization Model.")
            ' In Service mode the panel image is set to "Proximity_OFFx.png" using the same
            ' three-folder search, and the hover leaves the image unchanged if the file is absent
            ' from all three.
            strfile = "Proximity_OFFx.png"
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                SetPanelBackgroundImage(pnlLogixDesign_Proximity, FilePath_32bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                SetPanelBackgroundImage(pnlLogixDesign_Proximity, FilePath_64bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                SetPanelBackgroundImage(pnlLogixDesign_Proximity, FilePath & FilePathFolder & "Data\" & strfile)
            End If
        ElseIf lblShow_DesignCenter = "GeocodeDB" Then
            ' In GeocodeDB mode the text follows the current caption of
            ' ManifestReportToolStripMenuItem, so it names whichever report that menu item
            ' currently offers.
            If ManifestReportToolStripMenuItem.Text = "Capacity Utilization Report" Then
                tsCurrentSolutionText("Msg", "                                                  Msg: Show Distribution Center Capacity Utilization Report.")
            Else : tsCurrentSolutionText("Msg", "                                                  Msg: Show Multi-Stop and Full Truckload Manifest Report.")
            End If
        ElseIf lblShow_DesignCenter = "Sourcing" Then
            If cbxCapLimits.Checked = False Then
                tsCurrentSolutionText("Msg", "                                                  Msg: DC 'Capacity Limits' is OFF")
            Else : tsCurrentSolutionText("Msg", "                                                  Msg: DC 'Capacity Limits' is ON")
            End If
        ElseIf lblShow_DesignCenter = "Opt Rates" Then
            ' The Opt Rates message carries a longer run of leading spaces than the others, so it
            ' sits further right in the status area.
            tsCurrentSolutionText("Msg", "                                                      Msg: Insert Unrouted Stops on Newly Created or Existing Routes.")
        ElseIf lblShow_DesignCenter = "Sourcing" Then
            If ProximityOn = False Then
                tsCurrentSolutionText("Msg", "                                                  Msg: Proximity is OFF")
            Else : tsCurrentSolutionText("Msg", "                                                  Msg: Proximity is ON")
            End If
        ElseIf lblShow_DesignCenter = "Settings" Then
            ' Settings mode reports the TaskMonitorOn flag as ON or OFF without changing it.
            If TaskMonitorOn = False Then
                tsCurrentSolutionText("Msg", "                                                  Msg: Task Monitor is OFF")
            Else : tsCurrentSolutionText("Msg", "                                                  Msg: Task Monitor is ON")
            End If
        End If
        gbxModelSettings.ForeColor = Color.Black
        lblMaxSrvRadius.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Hover help for the Maps panel. Sourcing and "Source Opt" share a branch that reports the
    ''' OptInboundOn flag.
    ''' </summary>
    Private Sub pnlLogixDesign_PopUpMaps_Hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlLogixDesign_Maps.MouseHover
        If lblShow_DesignCenter = "Customers" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Add Vehicle Data.")
        ElseIf lblShow_DesignCenter = "Sourcing" Or lblShow_DesignCenter = "Source Opt" Then
            If OptInboundOn = True Then
                tsCurrentSolutionText("Msg", "                                                  Msg: Sourcing and Supplier Inbound Optimization is ON")
            Else : tsCurrentSolutionText("Msg", "                                                  Msg: Sourcing and Supplier Inbound Optimization is OFF")
            End If
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
        ElseIf lblShow_DesignCenter = "Service" Then
            ' The Service message inserts the current text of txtTargetSvcLvl, so it shows
            ' whatever the user last typed, even if it is empty.
            tsCurrentSolutionText("Msg", "                                                   Msg: Run Service Optimization.  Enter Service Radius in Km/Mi or HH:MM ... 'Target Service Level' is " & txtTargetSvcLvl.Text & ". To Change enter a New 'Target Svc%'.")
            ' A system beep plays only when item 6 of cbxDisplayOptions is checked; GetItemChecked
            ' throws if the list has fewer than seven items.
            If cbxDisplayOptions.GetItemChecked(6) = True Then
                My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
            End If
            ' Red and yellow highlight the service-radius settings in Service mode, and stay until
            ' another hover or settings click restores black and white.
            gbxModelSettings.ForeColor = Color.Red
            lblMaxSrvRadius.ForeColor = Color.Yellow
        ElseIf lblShow_DesignCenter = "Settings" Then
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: Change Model Color Palette and Customer/Demand Point Icon Size.  Royal Blue/Multi-Level displays a Heat Map of Customer Demand.")
        ElseIf lblShow_DesignCenter = "GeocodeDB" Then
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: Show Geocode Data Base Listing.")
        Else
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            tsCurrentSolutionText("Msg", "                                                  Msg: Rate Optimization Consolidates Orders and Loads to Optimize Multi-Stop Truckload and Consolidated LTL Shipments.")
        End If

    End Sub

    ''' <summary>
    ''' Hover help for the Model Summary panel; modes not listed get the solution-summary message,
    ''' and the colour reset follows for every mode.
    ''' </summary>
    Private Sub pnlLogixDesign_ModelSummary_Hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlLogixDesign_ModelSummary.MouseHover
        If lblShow_DesignCenter = "Customers" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Add Customer and Demand Data.")
        ElseIf lblShow_DesignCenter = "Settings" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Copy Sites .... click on and highlight any record and then click COPY SITES.")
        ElseIf lblShow_DesignCenter = "GeocodeDB" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Show Model Optimization Summary Report.")
        ElseIf lblShow_DesignCenter = "Sourcing" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Optimize Depot Assignments.  Logix assigns customers to the optimum depot based on service and cost parameters.")
        Else
            tsCurrentSolutionText("Msg", "                                                  Msg: Show the Model Solution Summary Report.")
        End If
        gbxModelSettings.ForeColor = Color.Black
        lblMaxSrvRadius.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Hover help for the Model Detail panel. Its texts describe what the click handler for the
    ''' same panel does in each mode, ending with the common colour reset.
    ''' </summary>
    Private Sub pnlLogixDesign_ModelDetail_Hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlLogixDesign_ModelDetail.MouseHover
        If lblShow_DesignCenter = "Customers" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Add Freight Rate Data.")
        ElseIf lblShow_DesignCenter = "Settings" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Show What-If Analysis and Artificial Intelligence/Predictive Analytics screen.")
        ElseIf lblShow_DesignCenter = "GeocodeDB" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Show Model Optimization Detail Report.")
        ElseIf lblShow_DesignCenter = "Sourcing" Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Consolidate/Split Loads. Logix splits or consolidates loads to maximum vehicle utilization based on vehicle capacities.")
        Else
            tsCurrentSolutionText("Msg", "                                                  Msg: Show Model Solution Detail Report.")

        End If
        gbxModelSettings.ForeColor = Color.Black
        lblMaxSrvRadius.ForeColor = Color.White
    End Sub


End Class
