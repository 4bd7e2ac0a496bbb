' Routes clicks on the form's feature tiles to existing toolbar buttons and menu items. Each tile
' is gated on mPremiumVersion or on a particular mProLogix value, and the value 9 opens every
' tile. Where a target button may be hidden, the handler shows it briefly, calls PerformClick and
' hides it again, so the button's own Click handler does the work. The optimization tiles save the
' cbxOptOn state, force the box on for the run, bring the result group boxes to the front and then
' restore the box. Form fields such as objWhatifAnalysis and objSiteList carry state between
' tiles, and the Dispose override releases the designer components.
Imports System
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Microsoft.Msdn.Samples.GraphicObjects
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Data.SqlServerCe
Imports System.Math
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic
Imports System.Drawing.Color
Imports Microsoft.VisualBasic.ControlChars
Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region "Global Variables"

    'GLOBAL VARIABLES TO ALLOW CALLING OF SUBROUTINE TO LOCATE THE DISTRIBUTION MODEL OUTPUTS

    'GLOBAL VARIABLE USED TO SET THE NUMBER OF PROCESSORS AVAILABLE FOR DISTRIBUTED COMPUTING


#End Region

    'Required by the Windows Form Designer

    Private Sub pbxNetworkDesign_Click()

        ' Access to this tile needs mPremiumVersion, or mProLogix equal to 9 or 2; any other value
        ' only shows the upgrade message. Both branches below run the same consolidation, settings
        ' and optimization steps. They differ only in whether TSBSupplyChainOptimization was
        ' already visible.
        If mPremiumVersion = True Or mProLogix = 9 Or mProLogix = 2 Then

            ' Holds the user's cbxOptOn state from before this tile changes it, so the box can be
            ' cleared again once the optimization has run.
            Dim mOptValue As Boolean

            ' If the button is already visible, it is clicked as it is and left visible; the Else
            ' branch shows it only for the run.
            If TSBSupplyChainOptimization.Visible = True Then 'BACK PLAY 

                'IF THESE TOOLBAR ARE VISIBLE TURN IT OFF
                If cbxOptOn.Checked = True Then
                    mOptValue = True
                Else
                    mOptValue = False
                End If

                'SET THIS CHECKBOX TO THE CHECKED STATE
                If GreenfieldOn = True And cbxOptOn.Checked = False Then
                    cbxOptOn.Checked = False
                Else
                    cbxOptOn.Checked = True
                End If

                'START COMBINING THE DATA FOR OPTIMIZATION
                If mZipLoc5 = False Then
                    'REGION LOCATION ID 3 DIGIT LOCATION 
                    If MessageBox.Show("  YES - AI Data Consolidation OR  NO - Continue", "Consolidate Data using AI?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                        ' mZipLoc5 picks the region size: False uses the 3-digit postal code
                        ' consolidation and True the 5-digit one. Consolidation runs only if the
                        ' user answered Yes and the menu item is enabled; a disabled item skips it
                        ' without a message.
                        If Demand3DigitPostalCodeToolStripMenuItem.Enabled = True Then
                            If Demand3DigitPostalCodeToolStripMenuItem.Visible = True Then
                                Demand3DigitPostalCodeToolStripMenuItem.PerformClick()
                            Else
                                ' The menu item is shown only around PerformClick, because a
                                ' ToolStripItem raises Click from PerformClick only while it is
                                ' available. It is then hidden so the menu looks unchanged.
                                Demand3DigitPostalCodeToolStripMenuItem.Visible = True
                                Demand3DigitPostalCodeToolStripMenuItem.PerformClick()
                                Demand3DigitPostalCodeToolStripMenuItem.Visible = False
                            End If
                        End If
                    End If
                Else
                    'REGION LOCATION ID 5 DIGIT LOCATION 
                    If MessageBox.Show("  YES - AI Data Consolidation OR  NO - Continue", "Consolidate Data using AI?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                        ' Same as the 3-digit case, but through the 5-digit menu item and with the
                        ' same temporary-visibility step.
                        If Demand5DigitPostalCodeToolStripMenuItem.Enabled = True Then
                            If Demand5DigitPostalCodeToolStripMenuItem.Visible = True Then
                                Demand5DigitPostalCodeToolStripMenuItem.PerformClick()
                            Else
                                Demand5DigitPostalCodeToolStripMenuItem.Visible = True
                                Demand5DigitPostalCodeToolStripMenuItem.PerformClick()
                                Demand5DigitPostalCodeToolStripMenuItem.Visible = False
                            End If
                        End If

                    End If
                End If


                'CHECK IF THE OPTIMIZATION PARAMETERS ARE SET
                If mOpt_nTasks <> 0 And mOpt_nTasks <> 99 Then
                    ' mOpt_nTasks values 0 and 99 count as not set and leave txtOptIterations as
                    ' it is. Any other count, for example 4, is written in as "4".
                    txtOptIterations.Text = mOpt_nTasks
                End If
                ' lblGMD is copied into the proximity limit only when it parses as a number, so a
                ' blank or text label never overwrites tbxProximityLimit.
                If IsNumeric(lblGMD.Text) = True Then
                    tbxProximityLimit.Text = lblGMD.Text
                End If
                'DISPLAY THE DISPLAY PARAMETERS  
                pnlDisplayParameters.Visible = True
                ' Shows the parameter panel on its second tab (index 1), so the values just filled
                ' in are on screen before the user answers the next prompt.
                DisplayParameters.SelectTab(1)

                'GIVE THE USER THE OPPORTUNITY TO REVIEW Display PARAMETERS AND RE-RUN OPTIMIZATION
                If MessageBox.Show("  YES - Continue AI Optimization OR  NO - Update Settings", "Are AI Optimization Settings OK?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                             MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                    ' The optimization itself is done by the toolbar button's Click handler; the
                    ' steps after it only arrange the result display.
                    TSBSupplyChainOptimization.PerformClick()

                    'DIPLAY THE DISTRIBUTION MODEL SOLUTION
                    Call locgrpdistmodel_location(1, adjDistributionModelResults_Y)   'SET THE LOCATION OF THE GROUPBOX DISTRIBUTION MODEL
                    ' After locgrpdistmodel_location places the group box, the distribution model
                    ' group and the results panel are brought to the front, and the solution group
                    ' and project list are hidden.
                    grpDistModel.Visible = True
                    grpDistModel.BringToFront()
                    pnlResults.Visible = True
                    pnlResults.BringToFront()
                    grpSolution.Visible = False
                    lbxProjects.Visible = False

                    ' Restores the unchecked state saved in mOptValue; a box that was checked
                    ' before stays checked.
                    If mOptValue = False Then
                        cbxOptOn.Checked = False
                    End If

                End If

            Else
                
                'MAKE THE TOOLBAR BUTTON VISIBLE BE
                TSBSupplyChainOptimization.Visible = True

                'IF THESE TOOLBAR ARE VISIBLE TURN IT OFF
                If cbxOptOn.Checked = True Then
                    ' In this branch TSBSupplyChainOptimization was hidden, so it has been shown
                    ' just above. It is hidden again only after the optimization runs; the other
                    ' steps match the branch above.
                    mOptValue = True
                Else
                    mOptValue = False
                End If

                'SET THIS CHECKBOX TO THE CHECKED STATE
                If GreenfieldOn = True And cbxOptOn.Checked = False Then
                    cbxOptOn.Checked = False
                Else
                    cbxOptOn.Checked = True
                End If

                'START COMBINING THE DATA FOR OPTIMIZATION
                If mZipLoc5 = False Then
                    'REGION LOCATION ID 3 DIGIT LOCATION 
                    If MessageBox.Show("  YES - AI Data Consolidation OR  NO - Continue", "Consolidate Data using AI?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                        If Demand3DigitPostalCodeToolStripMenuItem.Enabled = True Then
                            If Demand3DigitPostalCodeToolStripMenuItem.Visible = True Then
                                Demand3DigitPostalCodeToolStripMenuItem.PerformClick()
                            Else
                                Demand3DigitPostalCodeToolStripMenuItem.Visible = True
                                Demand3DigitPostalCodeToolStripMenuItem.PerformClick()
                                Demand3DigitPostalCodeToolStripMenuItem.Visible = False
                            End If
                        End If

                    End If
                Else
                    'REGION LOCATION ID 5 DIGIT LOCATION 
                    If MessageBox.Show("  YES - AI Data Consolidation OR  NO - Continue", "Consolidate Data using AI?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                        If Demand5DigitPostalCodeToolStripMenuItem.Enabled = True Then
                            If Demand5DigitPostalCodeToolStripMenuItem.Visible = True Then
                                Demand5DigitPostalCodeToolStripMenuItem.PerformClick()
                            Else
                                Demand5DigitPostalCodeToolStripMenuItem.Visible = True
                                Demand5DigitPostalCodeToolStripMenuItem.PerformClick()
                                Demand5DigitPostalCodeToolStripMenuItem.Visible = False
                            End If
                        End If

                    End If
                End If


                'CHECK IF THE OPTIMIZATION PARAMETERS ARE SET
                If mOpt_nTasks <> 0 And mOpt_nTasks <> 99 Then
                    txtOptIterations.Text = mOpt_nTasks
                End If
                If IsNumeric(lblGMD.Text) = True Then
                    tbxProximityLimit.Text = lblGMD.Text
                End If
                'DISPLAY THE DISPLAY PARAMETERS  
                pnlDisplayParameters.Visible = True
                DisplayParameters.SelectTab(1)

                'GIVE THE USER THE OPPORTUNITY TO REVIEW Display PARAMETERS AND RE-RUN OPTIMIZATION
                If MessageBox.Show("  YES - Continue AI Optimization OR  NO - Update Settings", "Are AI Optimization Settings OK?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                             MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then


                    ' Runs the optimization through the button that is now visible; the button is
                    ' hidden right after this.
                    TSBSupplyChainOptimization.PerformClick()

                    'RESET THE BUTTON VISIBLE STATUS
                    TSBSupplyChainOptimization.Visible = False

                    'DIPLAY THE DISTRIBUTION MODEL SOLUTION
                    Call locgrpdistmodel_location(1, adjDistributionModelResults_Y)   'SET THE LOCATION OF THE GROUPBOX DISTRIBUTION MODEL
                    grpDistModel.Visible = True
                    grpDistModel.BringToFront()
                    pnlResults.Visible = True
                    pnlResults.BringToFront()
                    grpSolution.Visible = False
                    lbxProjects.Visible = False

                    If mOptValue = False Then
                        cbxOptOn.Checked = False
                    End If
                End If

            End If
        Else
            ' Reached when neither mPremiumVersion nor an allowed mProLogix value is set; nothing
            ' else on the form changes.
            MessageBox.Show("Premium version ProLogix Is required for this feature.", "Please contact Telvaren Solutions.")
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' This tile has no mProLogix check; it also opens when TSBRouting is enabled.
    ''' </summary>
    Private Sub pbxTransportOptimization_Click()

        If mPremiumVersion = True Or Me.TSBRouting.Enabled = True Then
            ' radDesignCenter_2 is clicked in both branches. Only the allowed branch then moves
            ' DisplayParameters to its third tab (index 2).
            Me.radDesignCenter_2.PerformClick()
            Me.DisplayParameters.SelectTab(2)
        Else
            Me.radDesignCenter_2.PerformClick()
            ' The denied path still switches the design center option before it shows the message.
            MessageBox.Show("Transport Optimization Is required for this feature.", "Please contact Telvaren Solutions.")
        End If
        Exit Sub

    End Sub

    Private Sub pbxSourcingAndRiskManagement_Click()

        ' Access needs mPremiumVersion, or mProLogix equal to 9 or 4. The inbound optimization
        ' button runs first, and then the screen is reset so the map shows only the supplier
        ' layer.
        If mPremiumVersion = True Or mProLogix = 9 Or mProLogix = 4 Then
            If Me.TSBOptInb.Visible = True Then
                Call Me.TSBOptInb.PerformClick()
            Else
                ' The button is visible only for PerformClick, so the call takes effect, and is
                ' then hidden again.
                Me.TSBOptInb.Visible = True
                Call Me.TSBOptInb.PerformClick()
                Me.TSBOptInb.Visible = False
            End If

            'TURN THESE FORMS OFF WE ARE DISPLAYING THE GRAPHICS PAGE
            Me.pnlModeler.Visible = False
            ' Hides the modeler, the parameter panel and the introduction controls so they do not
            ' cover the map page.
            Me.pnlDisplayParameters.Visible = False
            Me.txtProject.Visible = False
            Me.lblOptimizingYourSupplyChain.Visible = False
            Me.lblGettingStarted.Visible = False
            Me.PBGreenfield.Visible = False
            Me.PBProximity.Visible = False
            Me.PBMaps.Visible = False
            Me.PBAnalytics.Visible = False
            Me.PBCharts.Visible = False
            Me.llblOptimize.Visible = False
            ' Of the facility labels only lblSuppliers stays visible, matching the modeler check
            ' boxes set next.
            Me.lblSuppliers.Visible = True
            Me.lblPorts.Visible = False
            Me.lblWhses.Visible = False
            Me.lblDCs.Visible = False
            Me.lblIntermodals.Visible = False
            Me.lblVehicles.Visible = False
            Me.lblCustomers.Visible = False
            Me.lblCrossDocks.Visible = False

            'TURN THESE MODELER CHECK BOX  ON
            Me.cbxSuppliers.Checked = True
            ' Only cbxSuppliers ends up checked and every other facility box is cleared, so the
            ' map drawn next shows suppliers alone.
            Me.cbxPorts.Checked = False
            Me.cbxWhses.Checked = False
            Me.cbxDCs.Checked = False
            Me.cbxPorts.Checked = False
            Me.cbxVehicles.Checked = False
            Me.cbxCustomers.Checked = False
            Me.cbxXdock.Checked = False
            Me.cbxIntermodal.Checked = False
            Dim mDisplayMapNo As Integer = 0
            ' Map 0 is drawn once before DesignCenter_Show_Settings(True) and again after it,
            ' further down.
            Call Me.btnMapSCM_Display(mDisplayMapNo)
            Call Me.DesignCenter_Show_Settings(True)

            'TURN THESE FORMS OFF WE ARE DISPLAYING THE GRAPHICS PAGE
            Me.grpSolution.Visible = False
            Me.lbxProjects.Visible = False
            Me.grpDistModel.Visible = False
            Me.btnmapsleft.Visible = True
            Me.btnMapsRight.Visible = False

            'SELECT AUTOMAP TAB PAGE

            mDisplayMapNo = 0
            ' mDisplayMapNo is set back to 0, so the second call again asks for map 0 after the
            ' settings view has been shown.
            Call Me.btnMapSCM_Display(mDisplayMapNo)

            ' Shows the hint and the demo navigation controls, and hides the inbound and outbound
            ' cross-dock options.
            Me.lblSCMHint.Visible = True
            Me.RadInbXDock.Visible = False
            Me.RadOutbXDock.Visible = False
            Me.txtModeler.Visible = True
            Me.btnPrevDemo.Visible = True
            Me.btnNextDemo.Visible = True

        Else
            MessageBox.Show("Premium version ProLogix Is required for this feature.", "Please contact Telvaren Solutions.")
        End If

    End Sub

    ''' <summary>
    ''' Opens the what-if analysis on its first tab (index 0); access needs mPremiumVersion, or
    ''' mProLogix equal to 9 or 1.
    ''' </summary>
    Private Sub pbxNetworkVisualizationLab_Click()

        If mPremiumVersion = True Or mProLogix = 9 Or mProLogix = 1 Then
            ' objWhatifAnalysis is created on first use and kept in the form field, so later
            ' clicks from this tile or the future network tile reuse the same instance.
            If Not objWhatifAnalysis Is Nothing Then
                ' TSBWhatIfAnalysis is shown for the click and hidden after it, so it ends hidden
                ' whatever its state before. The tab is selected after the click has run.
                Me.TSBWhatIfAnalysis.Visible = True
                Me.TSBWhatIfAnalysis.PerformClick()
                objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(0)
                Me.TSBWhatIfAnalysis.Visible = False
            Else
                objWhatifAnalysis = New WhatifAnalysis
                Me.TSBWhatIfAnalysis.Visible = True
                Me.TSBWhatIfAnalysis.PerformClick()
                objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(0)
                Me.TSBWhatIfAnalysis.Visible = False
            End If

        Else
            MessageBox.Show("Premium version ProLogix Is required for this feature.", "Please contact Telvaren Solutions.")
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Service optimization follows the supply chain tile's pattern through TSBService. It forces
    ''' cbxOptOn on with no GreenfieldOn check and shows no consolidation or settings prompts.
    ''' </summary>
    Private Sub pbxServiceOptimization_Click()

        If mPremiumVersion = True Or mProLogix = 9 Or mProLogix = 2 Then

            'IF THESE TOOLBAR ARE VISIBLE TURN IT OFF


            If TSBService.Visible = True Then 'BACK PLAY 
                ' Saves cbxOptOn before it is forced on, so an unchecked box can be restored after
                ' TSBService has run.
                Dim mOptValue As Boolean

                If cbxOptOn.Checked = True Then
                    mOptValue = True
                Else
                    mOptValue = False
                End If

                cbxOptOn.Checked = True
                ' The button was already visible here, so it is clicked and left visible.
                TSBService.PerformClick()
                'DIPLAY THE DISTRIBUTION MODEL SOLUTION
                Call locgrpdistmodel_location(1, adjDistributionModelResults_Y)   'SET THE LOCATION OF THE GROUPBOX DISTRIBUTION MODEL
                grpDistModel.Visible = True
                grpDistModel.BringToFront()
                pnlResults.Visible = True
                pnlResults.BringToFront()
                grpSolution.Visible = False
                lbxProjects.Visible = False

                If mOptValue = False Then
                    cbxOptOn.Checked = False
                End If
            Else

                'MAKE THE TOOLBAR BUTTON VISIBLE BE
                TSBService.Visible = True
                'IF THESE TOOLBAR ARE VISIBLE TURN IT OFF

                Dim mOptValue As Boolean

                ' In this branch TSBService was hidden before; it stays visible only for the click
                ' below.
                If cbxOptOn.Checked = True Then
                    mOptValue = True
                Else
                    mOptValue = False
                End If

                cbxOptOn.Checked = True
                TSBService.PerformClick()

                'RESET THE BUTTON VISIBLE STATUS
                TSBService.Visible = False

                'DIPLAY THE DISTRIBUTION MODEL SOLUTION
                Call locgrpdistmodel_location(1, adjDistributionModelResults_Y)   'SET THE LOCATION OF THE GROUPBOX DISTRIBUTION MODEL
                grpDistModel.Visible = True
                grpDistModel.BringToFront()
                pnlResults.Visible = True
                pnlResults.BringToFront()
                grpSolution.Visible = False
                lbxProjects.Visible = False

                ' Clears the box again only if it was unchecked before this tile forced it on.
                If mOptValue = False Then
                    cbxOptOn.Checked = False
                End If

            End If

        Else
            MessageBox.Show("Premium version ProLogix Is required for this feature.", "Please contact Telvaren Solutions.")
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Toggles extended reporting through item 3 of cbxDisplayOptions and the mLogix_ExtendedOn
    ''' state, then redisplays the solution through TSBShow. Access needs mPremiumVersion, or
    ''' mProLogix equal to 9 or 3.
    ''' </summary>
    Private Sub pbxPredictiveAnalyticsANDAI_Click()

        If mPremiumVersion = True Or mProLogix = 9 Or mProLogix = 3 Then

            'CYCLE THROUGH THE EXTENDED REPORTING OPTIONS
            If mLogix_ExtendedOn = 1 Then

                ' State 1 selects item 3, turns the detailed output on and moves to state 2.
                Me.cbxDisplayOptions.SetSelected(3, True)
                mLogix_ExtendedDetail = True

                'ADD TOOL TIP TO CURRENT SOLUTION BOX TO DISPLAY EXTENDED REPORTING OPTIONS
                mLogix_ExtendedOn = 2
                Call tsCurrentSolutionText("Msg", "                                                     Msg:  PREDICTIVE ANALYTICS ON ... show comparative analysis of customer distribution costs and service level.")
            Else
                ' Any other state takes its next value from item 3: selected gives state 1 with
                ' detail on, and unselected gives state 0 with detail off. Item 3 is then cleared.
                ' Example: state 1 selects item 3 and moves to 2. On the next click item 3 is
                ' selected, so the state becomes 1 and the item is cleared, and on the click after
                ' that the state is 2 again. Starting from 0 with item 3 unselected, the state
                ' stays 0.
                If Me.cbxDisplayOptions.GetSelected(3) = False Then
                    mLogix_ExtendedDetail = False
                    mLogix_ExtendedOn = 0
                Else
                    mLogix_ExtendedDetail = True
                    mLogix_ExtendedOn = 1
                End If

                Me.cbxDisplayOptions.SetSelected(3, False)

                'ADD TOOL TIP TO CURRENT SOLUTION BOX TO DISPLAY EXTENDED REPORTING OPTIONS
                Call tsCurrentSolutionText("Msg", "                                                     Msg:  EXTENDED REPORTING ON ... highlight changes in customer distribution patterns and display Region ID.")

            End If

            'DISPLAY THE SOLUTION
            If TSBShow.Visible = True Then  ' back play solution
                ' Replays the solution with the new selection; when TSBShow is hidden, it is shown
                ' only for the click.
                Me.TSBShow.PerformClick()
            Else
                Me.TSBShow.Visible = True 'if visible the show dialog will popup
                Me.TSBShow.PerformClick()
                'RESET THE BUTTON VISIBLE STATUS
                Me.TSBShow.Visible = False
            End If

        Else
            MessageBox.Show("Premium version ProLogix Is required for this feature.", "Please contact Telvaren Solutions.")
        End If

        ' Runs even when access was denied. Its message replaces the one set above and follows the
        ' final selection of item 3.
        If cbxDisplayOptions.GetSelected(3) = True Then
            Call tsCurrentSolutionText("Msg", "                                                     Msg:  PREDICTIVE ANALYTICS ON ... show comparative analysis of customer distribution costs and service level.")
        Else
            Call tsCurrentSolutionText("Msg", "                                                     Msg:  EXTENDED REPORTING ON ... highlight changes in customer distribution patterns and display Region ID.")
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Opens the second tab (index 1) of objSiteList's analytics screen; access needs
    ''' mPremiumVersion, or mProLogix equal to 9 or 3.
    ''' </summary>
    Private Sub pbxMachineLearningANDMetricPerformance_Click()

        If mPremiumVersion = True Or mProLogix = 9 Or mProLogix = 3 Then
            Me.pnlDisplayParameters.Visible = False
            Me.pnlModeler.Visible = False


            ' With no objSiteList there is no screen to open, so the user is told to produce
            ' results first.
            If Not objSiteList Is Nothing Then
                ' If the screen is already visible, only the tab changes. Otherwise TSBCharts is
                ' clicked first, shown briefly when hidden, and the tab is chosen after that
                ' click.
                If objSiteList.AnalyticsScreen.Visible = True Then
                    objSiteList.AnalyticsScreen.SelectTab(1)
                Else
                    If TSBCharts.Visible = True Then
                        Call TSBCharts.PerformClick()
                        objSiteList.AnalyticsScreen.SelectTab(1)
                    Else
                        TSBCharts.Visible = True
                        Call TSBCharts.PerformClick()
                        TSBCharts.Visible = False
                        objSiteList.AnalyticsScreen.SelectTab(1)
                    End If
                End If
            Else
                MessageBox.Show("Click Show Data Listing or run an Optimization or Simulation first.", "No Results are Available.")
            End If
        Else
            MessageBox.Show("Premium version ProLogix Is required for this feature.", "Please contact Telvaren Solutions.")
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Runs the rate optimization menu item; access needs mPremiumVersion, or mProLogix equal to 9
    ''' or 1.
    ''' </summary>
    Private Sub pbxRateOptimization_Click()

        If mPremiumVersion = True Or mProLogix = 9 Or mProLogix = 1 Then
            If Me.RateOptimizationToolStripMenuItem.Visible = True Then
                Me.RateOptimizationToolStripMenuItem.PerformClick()
            Else
                ' The menu item is made visible only for PerformClick, then hidden again.
                Me.RateOptimizationToolStripMenuItem.Visible = True
                Me.RateOptimizationToolStripMenuItem.PerformClick()
                Me.RateOptimizationToolStripMenuItem.Visible = False
            End If

        Else
            MessageBox.Show("Premium version ProLogix Is required for this feature.", "Please contact Telvaren Solutions.")
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Works like the network visualization tile, but it selects tab index 3 of
    ''' MiscellaneousAnalyses and allows mProLogix 3 instead of 1.
    ''' </summary>
    Private Sub pbxFutureNetworkAssessment_Click()

        If mPremiumVersion = True Or mProLogix = 9 Or mProLogix = 3 Then
            If Not objWhatifAnalysis Is Nothing Then
                ' Reuses the existing what-if instance; the toolbar button is shown only for the
                ' click and ends hidden.
                Me.TSBWhatIfAnalysis.Visible = True
                Me.TSBWhatIfAnalysis.PerformClick()
                Me.objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(3)
                Me.TSBWhatIfAnalysis.Visible = False
            Else
                ' First use creates the shared what-if instance that the network visualization
                ' tile also reuses.
                objWhatifAnalysis = New WhatifAnalysis
                Me.TSBWhatIfAnalysis.Visible = True
                Me.TSBWhatIfAnalysis.PerformClick()
                Me.objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(3)
                Me.TSBWhatIfAnalysis.Visible = False
            End If
        Else
            MessageBox.Show("Premium version ProLogix Is required for this feature.", "Please contact Telvaren Solutions.")
        End If

        Exit Sub

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit dispose, not during
        ' finalization. The base Form dispose runs in both cases.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
