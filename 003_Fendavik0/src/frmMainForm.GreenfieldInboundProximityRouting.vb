' Handles the main form's toolbar and menu clicks that switch the greenfield, greenfield freight
' rates, sourcing (inbound) optimization, proximity, route optimization and brief/detail report
' options. Most toggles flip a shared form-level flag (GreenfieldOn, OptInboundOn, ProximityOn and
' so on), recolor the matching checkbox, button and label, post a status line through
' tsCurrentSolutionText, and, when the design-center view is "Sourcing" (or "Source Opt" for
' inbound), swap an ON/OFF picture through SetPanelBackgroundImage. Menu items forward to toolbar
' buttons with PerformClick, so each option's logic lives in one handler. The routing handler
' saves the rate display choice, fires a fixed chain of programmatic clicks, copies figures from
' objSiteList into the result labels, and then restores the saved rate choice.
Imports Fendavik._0.Definitions
Imports Fendavik._0.GeneralFunctions
Imports Fendavik._0.db_ConnectionString_Definitions
Imports Fendavik._0.db_OptInbound_Functions
Imports Fendavik._0.db_PlantCapacity_Functions
Imports Fendavik._0.frmMain_Functions_Display_Options
Imports Fendavik._0.frmMain_PopulateTables

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Path
Imports System.Math
Imports System.Threading

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region " GreenfieldOn...."
    ''' <summary>
    ''' Each click inverts GreenfieldOn; the first branch turns the option off and the Else branch
    ''' turns it on, and the status message at the end reads the flag after the switch.
    ''' </summary>
    Private Sub ToolStripButton4_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBGreenfield.Click
        If GreenfieldOn = True Then
            GreenfieldOn = False 'turning off  
            lblGreenfieldOn.Visible = False
            cbxGreenfield.Checked = False
            cbxGreenfield.BackColor = System.Drawing.Color.Silver
            btnGreenfieldAnalysis.BackColor = System.Drawing.Color.WhiteSmoke

            ' Confidence display rule: values above 100 show "100", exactly 100 shows "99.9", and
            ' anything lower is shown as is, so 85 shows "85".
            If mConfidenceLevel > 100 Then lblConfidenceLevel.Text = "100" Else If mConfidenceLevel = 100 Then lblConfidenceLevel.Text = "99.9" Else lblConfidenceLevel.Text = mConfidenceLevel.ToString

            ' The label shows whatever objValue holds once PreOpt_Sort_Routine returns; that is
            ' 9999 unless the routine changes it through a reference parameter.
            Dim objValue As Integer = 9999
            PreOpt_Sort_Routine(objValue)
            lblIterations.Text = objValue.ToString

            ' mMaxMatch from 1 to 998 means rates are available, so the rates checkbox is checked
            ' and its label shown.
            If (mMaxMatch >= 1 And mMaxMatch < 999) Then
                cbxRatesDistances.Checked = True
                cbxRatesDistances.BackColor = Background_Color_Lime_or_Cyan
                lblRates.Visible = True
                cbxRatesDistances.Checked = True
                If mMaxMatch = 999 Then lblRates.Text = "Rates0" : cbxRatesDistances.BackColor = System.Drawing.Color.Red
                ' Codes 4 or 5 give "Rates>", 6 or 7 give "Rates<" and 8 gives "Rates="; another
                ' available code such as 2 leaves lblRates with its earlier text on a lime/cyan
                ' box.
                If mMaxMatch = 4 Or mMaxMatch = 5 Then lblRates.Text = "Rates>" : cbxRatesDistances.BackColor = Background_Color_Green_or_Cyan
                If mMaxMatch = 6 Or mMaxMatch = 7 Then lblRates.Text = "Rates<" : cbxRatesDistances.BackColor = System.Drawing.Color.Yellow
                If mMaxMatch = 8 Then lblRates.Text = "Rates=" : cbxRatesDistances.BackColor = System.Drawing.Color.Yellow
            End If

            cbxDiagnostics.ForeColor = System.Drawing.Color.Black

            ' The picture is swapped only while the design center shows the "Sourcing" view.
            If lblShow_DesignCenter = "Sourcing" Then
                strfile = "Greenfield_OFF.png"
                ' The image is looked up under the 32-bit root, then the 64-bit root, then
                ' FilePath, and the first existing file wins; if none exists the panel keeps its
                ' current image and no error is raised.
                If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Optimization, FilePath_32bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Optimization, FilePath_64bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Optimization, FilePath & FilePathFolder & "Data\" & strfile)
                End If
            End If

        Else
            ' Turning greenfield on.
            GreenfieldOn = True
            lblGreenfieldOn.Visible = True
            cbxGreenfield.Checked = True
            cbxGreenfield.BackColor = Background_Color_Green_or_Cyan

            cbxDiagnostics.ForeColor = Background_Color_Green_or_Cyan
            btnGreenfieldAnalysis.BackColor = Background_Color_Lime_or_Cyan

            Dim objValue As Integer = 9999
            PreOpt_Sort_Routine(objValue)
            lblIterations.Text = objValue.ToString

            If lblShow_DesignCenter = "Sourcing" Then
                strfile = "Greenfield_ON.png"
                If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Optimization, FilePath_32bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Optimization, FilePath_64bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Optimization, FilePath & FilePathFolder & "Data\" & strfile)
                End If
            End If

            ' With rates available but freight rates for greenfield sites not selected, the rates
            ' box turns yellow with "Rates?" to flag that greenfield site rates are not drawn from
            ' the rates matrix.
            If (mMaxMatch >= 1 And mMaxMatch < 999 AndAlso cbxGreenfieldRates.Checked = False) Then
                cbxRatesDistances.Checked = True
                cbxRatesDistances.BackColor = System.Drawing.Color.Yellow
                lblRates.Visible = True
                lblRates.Text = "Rates?"
            End If
        End If

        ' Placed after both branches, so the message always matches the new state of GreenfieldOn.
        If GreenfieldOn = True Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Greenfield option ON  . . . . . Select a Distribution Model  (i.e., Network or Transport Optimization)  and Optimize. For large problems, you may turn on Task Monitor or Diagnostic Status Check.")
        Else
            tsCurrentSolutionText("Msg", "                                                  Msg: Greenfield option OFF.")
        End If

    End Sub

    ''' <summary>
    ''' Also runs when btnGreenfieldRates_click sets Checked, so GreenfieldRatesOn and the button
    ''' color are kept in step from both the checkbox and the button.
    ''' </summary>
    Private Sub cbxGreenfieldRates_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxGreenfieldRates.CheckedChanged
        'Greenfield for Supplier and Customer sites ONLY use rates matrix (do not use proximity to generate rates) or Use Freight Rates for Greenfield Sites . Adjust the maximum iterations to a three site proximity rule (closest 3 sites to customer or supplier site)
        If cbxGreenfieldRates.Checked = True Then
            GreenfieldRatesOn = True
            btnUseFreightRatesforGreenfieldSites.BackColor = Background_Color_Lime_or_Cyan
            'set rates button to show 
            If (mMaxMatch >= 1 And mMaxMatch < 999) Then   'rates available
                cbxRatesDistances.Checked = True
                cbxRatesDistances.BackColor = Background_Color_Green_or_Cyan
                lblRates.Visible = True
                If mMaxMatch = 999 Then lblRates.Text = "Rates0" : cbxRatesDistances.BackColor = System.Drawing.Color.Red
                If mMaxMatch = 4 Or mMaxMatch = 5 Then lblRates.Text = "Rates>" : cbxRatesDistances.BackColor = Background_Color_Green_or_Cyan
                If mMaxMatch = 6 Or mMaxMatch = 7 Then lblRates.Text = "Rates<" : cbxRatesDistances.BackColor = System.Drawing.Color.Yellow
                If mMaxMatch = 8 Then lblRates.Text = "Rates=" : cbxRatesDistances.BackColor = System.Drawing.Color.Yellow
                Exit Sub
            End If
        Else
            ' Unchecking while greenfield is on brings back the same yellow "Rates?" prompt the
            ' greenfield toggle shows.
            GreenfieldRatesOn = False
            btnUseFreightRatesforGreenfieldSites.BackColor = System.Drawing.Color.Gainsboro
            If GreenfieldOn = True Then
                cbxRatesDistances.Checked = True
                cbxRatesDistances.BackColor = System.Drawing.Color.Yellow
                lblRates.Visible = True
                lblRates.Text = "Rates?"
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles the checkbox from the button; assigning Checked raises
    ''' cbxGreenfieldRates_CheckedChanged, which sets GreenfieldRatesOn and applies the same button
    ''' color again.
    ''' </summary>
    Private Sub btnGreenfieldRates_click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUseFreightRatesforGreenfieldSites.Click
        If cbxGreenfieldRates.Checked = True Then
            btnUseFreightRatesforGreenfieldSites.BackColor = System.Drawing.Color.Gainsboro
            cbxGreenfieldRates.Checked = False
        Else
            btnUseFreightRatesforGreenfieldSites.BackColor = Background_Color_Lime_or_Cyan
            cbxGreenfieldRates.Checked = True
        End If
    End Sub

#End Region

#Region "CHECK OPTIMIZE INBOUND"

    ''' <summary>
    ''' Toggles sourcing and supplier inbound optimization on OptInboundOn, in the same off/on
    ''' pattern as the greenfield toggle.
    ''' </summary>
    Private Sub TSBOptInb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBOptInb.Click
        If OptInboundOn = True Then

            OptInboundOn = False
            lblOptInbound.Visible = False
            cbxInbound.Checked = False
            cbxInbound.BackColor = System.Drawing.Color.Silver
            btnSourcingOptimization.BackColor = System.Drawing.Color.WhiteSmoke
            lblOptInbound.Text = ""

            ' With simultaneous inbound and outbound optimization still on, turning sourcing off
            ' leaves the label showing "Inb+Outb", sets InbProximityOn and keeps the checkbox
            ' green, even though OptInboundOn is now False.
            If OptimizeOutboundANDInboundSimultaneouslyON = True Then
                lblOptInbound.Text = "Inb+Outb"
                lblOptInbound.Visible = True
                InbProximityOn = True
                cbxInbound.BackColor = Background_Color_Green_or_Cyan
                btnSourcingOptimization.BackColor = System.Drawing.Color.WhiteSmoke
            End If

            tsCurrentSolutionText("Msg", "                                                  Msg: Sourcing and Supplier Inbound Optimization is OFF")

            ' The inbound pictures go on the maps panel and are swapped for either the "Sourcing"
            ' or the "Source Opt" view.
            If lblShow_DesignCenter = "Sourcing" Or lblShow_DesignCenter = "Source Opt" Then
                strfile = "Supplier Inbound Optimization_OFF.png"
                If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Maps, FilePath_32bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Maps, FilePath_64bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Maps, FilePath & FilePathFolder & "Data\" & strfile)
                End If
            End If

        Else

            OptInboundOn = True
            lblOptInbound.Visible = True
            lblOptInbound.Text = "SourceOpt"

            cbxInbound.Checked = True
            ' The status text is blanked before the new message is posted.
            tsCurrentSolution.Text = " "

            btnSourcingOptimization.BackColor = Background_Color_Lime_or_Cyan
            ' A forced inbound setting marks the checkbox yellow rather than green.
            If mInboundForced = True Then
                cbxInbound.BackColor = System.Drawing.Color.Yellow
            Else : cbxInbound.BackColor = Background_Color_Green_or_Cyan
            End If

            tsCurrentSolutionText("Msg", "                                                  Msg: Sourcing and Supplier Inbound Optimization is ON")

            If lblShow_DesignCenter = "Sourcing" Or lblShow_DesignCenter = "Source Opt" Then
                strfile = "Supplier Inbound Optimization_ON.png"
                If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Maps, FilePath_32bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Maps, FilePath_64bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Maps, FilePath & FilePathFolder & "Data\" & strfile)
                End If
            End If

            ' OptInboundOn is always True at this point, so the warning depends only on
            ' simultaneous optimization or inbound proximity being on; sourcing stays on, and only
            ' the label and colors change to "Warning" and yellow.
            If OptInboundOn = True And (OptimizeOutboundANDInboundSimultaneouslyON = True Or InbProximity = True) Then
                tsCurrentSolutionText("Alert", "                                                  Alert: Simultaneous Inb/Outbound Optimization and Sourcing Optimization is not available.  Turn OFF Sourcing Optimization OR Simultaneous Inb/Outb Optimization?")
                ' Item 6 of cbxDisplayOptions controls whether the alert also beeps.
                If cbxDisplayOptions.GetItemChecked(6) = True Then
                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                End If

                lblOptInbound.Text = "Warning"
                cbxInbound.BackColor = System.Drawing.Color.Yellow
                btnSourcingOptimization.BackColor = System.Drawing.Color.Yellow
                lblOptInbound.Visible = True
            End If

        End If

    End Sub

#End Region


#Region "PROXIMITY CODE"

    ''' <summary>
    ''' Toggles proximity optimization on ProximityOn and keeps the menu item text, toolbar check
    ''' state and confidence display in step with it.
    ''' </summary>
    Private Sub TSBProximity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBProximity.Click
        ' Cleared on every click, in both directions.
        LogixDesignCenter_ProximityON = False

        If ProximityOn = True Then

            ProximityOn = False
            cbxProximity.BackColor = System.Drawing.Color.Silver
            cbxProximity.Checked = False
            lblProximity.Visible = False
            ShowProximityToolStripMenuItem.Text = "Proximity Optimization OFF"
            TSBProximity.Checked = False

            If mConfidenceLevel > 100 Then lblConfidenceLevel.Text = "100" Else If mConfidenceLevel = 100 Then lblConfidenceLevel.Text = "99.9" Else lblConfidenceLevel.Text = mConfidenceLevel.ToString

            tsCurrentSolutionText("Msg", "                                                  Msg: Proximity option OFF")

            If lblShow_DesignCenter = "Sourcing" Then
                strfile = "Proximity_OFF.png"
                If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Proximity, FilePath_32bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Proximity, FilePath_64bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Proximity, FilePath & FilePathFolder & "Data\" & strfile)
                End If
            End If

        Else

            ProximityOn = True
            lblProximity.Text = "Proximity"
            ' InbProximityOn chooses between the inbound and outbound message and the
            ' outbound-only message; the coloring rule is the same in both.
            If InbProximityOn Then
                ' A proximity limit of exactly "99999" shows green; any other text, for example
                ' "500", shows yellow.
                If tbxProximityLimit.Text <> "99999" Then
                    cbxProximity.BackColor = System.Drawing.Color.Yellow
                Else : cbxProximity.BackColor = Background_Color_Green_or_Cyan : cbxProximity.Checked = True
                End If
                cbxProximity.Checked = True
                tsCurrentSolutionText("Msg", "                                                  Msg: Proximity option ON (Inbound and Outbound) . . . . . NEXT  select one of the Distribution Models  (i.e., Network or Transport Optimization)  and Optimize.")
            Else
                If tbxProximityLimit.Text <> "99999" Then
                    cbxProximity.BackColor = System.Drawing.Color.Yellow
                Else : cbxProximity.BackColor = Background_Color_Green_or_Cyan : cbxProximity.Checked = True
                End If
                tsCurrentSolutionText("Msg", "                                                  Msg: Proximity option ON (Outbound Only) . . . . . NEXT  select one of the Distribution Models  (i.e., Network or Transport Optimization)  and Optimize.")
            End If

            If lblShow_DesignCenter = "Sourcing" Then
                strfile = "Proximity_ON.png"
                If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Proximity, FilePath_32bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Proximity, FilePath_64bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                    SetPanelBackgroundImage(pnlLogixDesign_Proximity, FilePath & FilePathFolder & "Data\" & strfile)
                End If
            End If

            ' Set for both branches, so the checkbox ends checked whichever color it was given.
            cbxProximity.Checked = True
            lblProximity.Visible = True
            ShowProximityToolStripMenuItem.Text = "Proximity Optimization ON"

            ' While proximity is on the confidence display drops by one: 100 or more shows "99",
            ' and 95 shows "94"; turning proximity off restores the normal display.
            If mConfidenceLevel >= 100 Then lblConfidenceLevel.Text = "99" Else lblConfidenceLevel.Text = (mConfidenceLevel - 1).ToString
        End If

        ' Runs after either branch, so it sees the updated ProximityOn.
        InbProximity_CheckedChanged()

    End Sub
#End Region

#Region "Standard ROUTING RADIO BUTTONS"

    ''' <summary>
    ''' Runs route optimization from the toolbar button or the menu item; all of it needs
    ''' mLogix_ExtendedOn of 1 or more.
    ''' </summary>
    Private Sub TSBRouting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRouting.Click, RouteOptimizationToolStripMenuItem.Click
        ' The rate display choice is saved here so it can be put back at the end of the handler.
        Dim strTypeOfDataRates As String = "" 'rates
        Dim strTypeOfDataRate As String = "" 'rate

        ' Only while rate optimization is active is the current radio choice and txtCount text
        ' recorded.
        If mRateOptimization = True Then
            strTypeOfDataRates = ""
            strTypeOfDataRate = ""
            If RadQuantity.Checked Then
                strTypeOfDataRates = "Quantity"
            ElseIf radSize.Checked Then
                strTypeOfDataRates = "Size"
            ElseIf radCount.Checked Then
                strTypeOfDataRates = "Count"
            End If
            strTypeOfDataRate = txtCount.Text
            ' With mProLogix 9 and transportation optimization on, the display is forced to count
            ' with "$LTL"; otherwise the rate optimization menu item is clicked and the current
            ' solution is reset to 0.
            If mProLogix = 9 And TransportationOptimizationON = True Then
                radCount.Checked = True
                txtCount.Text = "$LTL"
            Else
                RateOptimizationToolStripMenuItem.PerformClick()
                GeneralFunctions.mCurrentSolutionID = 0
                mCurrentSolution = 0
                btnShowList.Text = "Show"
            End If
        End If

        ' mLogix_ExtendedOn of 1 or more unlocks transportation optimization; below that only the
        ' message box in the Else branch appears.
        If mLogix_ExtendedOn >= 1 Then 'Transportation Optimization
            ManifestReportToolStripMenuItem.Checked = True 'Manifest Summary Report Default
            SimulationSummaryToolStripMenuItem.Checked = False
            OptimizationSummaryToolStripMenuItem.Checked = False
            SimulationDetailToolStripMenuItem.Checked = False
            OptimizationDetailToolStripMenuItem.Checked = False

            ' NavigationOn is cleared before showNavigation so the navigation panel slides out and
            ' the route edit controls can be seen.
            If pnlNavigation.Visible = False Then 'the navigation is not visible; hence, slide out the navigation panel so the route edit is visible 
                NavigationOn = False
                showNavigation()
            End If
            grpSolution.Visible = False

            If pnlLogixDesign.Visible = True Then
                grpDistModel.Visible = False
            Else
                grpDistModel.Visible = True
            End If
            btnShowList.Text = "Optimize"
            ' The fleet size checkbox decides whether route editing is on for this run.
            If cbxOptFleetSize.Checked = True Then
                OptRoutingEdit = True
            Else
                OptRoutingEdit = False
            End If
            OptRoutingOn = True
            OptRoutingPrint = True
            RadRouteOpt.Checked = True
            tbxLoadFactor.Visible = True
            lblLoadFactor.Visible = True

            ' These programmatic clicks run in a fixed order: try another solution, clear all
            ' routes with ClearAllRoutes set, then optimize; mCurrentSolution is set to 8
            ' afterwards, and the result checks below look for that value.
            radTryAnotherSolution.PerformClick()

            ClearAllRoutes = True
            ClearAllRoutesToolStripMenuItem.PerformClick()

            radOptimize.PerformClick()
            mCurrentSolution = 8

            If radFleetDeploy.Checked = True Then tsCurrentSolutionText("Msg", "                                                          * * *   Fleet Deployment and Route Optimization may result in modification of your original data.  Save the the original and results under different file names so the original is not altered. * * *")
            ' A hidden button is shown just long enough for PerformClick to raise Click, which it
            ' skips for a button that is not visible, and is then hidden again.
            If btnShowList.Visible = False Then
                btnShowList.Visible = True
                btnShowList.PerformClick()
                btnShowList.Visible = False
            Else
                btnShowList.PerformClick()
            End If
            ' Results are copied only when the site list control is hosted in pnlMain.
            If pnlMain.Controls.Contains(objSiteList) = True Then
                lblOptNumberSites.Text = objSiteList.NumberSites
                lblMainSolutionTime.Text = objSiteList.lblSolutionTime.Text
                If IsNumeric(objSiteList.lblOptSolutionCost.Text) Then
                    ' The cost is formatted with "$###,###" and padded to 30 characters, so
                    ' 1234567 becomes "$1,234,567" preceded by spaces.
                    lblOptResults.Text = CLng(objSiteList.lblOptSolutionCost.Text).ToString("$###,###").PadLeft(30)
                    If Not [String].IsNullOrEmpty(lblOptResults.Text) And Not [String].IsNullOrEmpty(lblSimResults.Text) Then
                        If lblOptResults.Text.Contains("$") And lblSimResults.Text.Contains("$") Then
                            ' Taking the substring from "$" onward removes the padding before the
                            ' numeric checks.
                            If IsNumeric(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) And IsNumeric(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) Then
                                If CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) > 0 And CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) > 0 Then
                                    ' Savings percent is (simulated minus optimized) divided by
                                    ' simulated, times 100; a simulated cost of 200,000 and an
                                    ' optimized cost of 175,000 give "12.5%".
                                    tbxCurrentSavings.Text = (((CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) - CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$")))) / CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$")))) * 100).ToString("###.#") & "%"
                                End If
                            Else
                                tbxCurrentSavings.Text = ""
                            End If
                        End If
                    End If
                    ' The savings box stays hidden only while it still holds the "Savings"
                    ' caption.
                    If tbxCurrentSavings.Text <> "Savings" Then
                        tbxCurrentSavings.Visible = True
                    Else
                        tbxCurrentSavings.Visible = False
                    End If
                End If

                If Not IsNothing(objSiteList.Label53.Text) Then
                    lblModelresultsOptServiceLevel.Text = objSiteList.Label53.Text
                End If

                ' lblZip values "SPA", "MEX" and "SAM" select the Spanish heading for the results
                ' group.
                If lblZip.Text = "SPA" Or lblZip.Text = "MEX" Or lblZip.Text = "SAM" Then 'Spanish Grid
                    grpDistModel.Text = "Resultados" 'change from  MODEL RECOMMENDATION)
                Else
                    grpDistModel.Text = "Model Results"
                End If


                grpDistModel.Visible = True
                grpDistModel.BringToFront()
                pnlResults.Visible = True
                pnlResults.BringToFront()

                ' When routing is on and solution 8 was run, the load factor from the site list is
                ' copied.
                If OptRoutingOn = False And mCurrentSolution = 8 Then
                    'do nothing
                ElseIf OptRoutingOn = True And mCurrentSolution = 8 Then
                    tbxOptLoadFactor.Text = objSiteList.LoadFactor
                End If
            End If

            ' RoutingOptimizationON is True only when routing was on and the solution is 7 or 8;
            ' OptRoutingOn is then cleared, so the next call starts with it off.
            If OptRoutingOn = True And (mCurrentSolution = 7 Or mCurrentSolution = 8) Then
                RoutingOptimizationON = True
            ElseIf OptRoutingOn = False And (mCurrentSolution = 7 Or mCurrentSolution = 8) Then
                RoutingOptimizationON = False
            Else
                RoutingOptimizationON = False
            End If

            OptRoutingOn = False

        Else
            MessageBox.Show("THIS FEATURE REQUIRES THE TRANSPORTATION OPTIMIZATION PACKAGE." & vbCrLf & vbCrLf & _
                   "CONTACT THE VENDOR AT sales@vendor.example FOR DETAILS")
        End If

        ' If navigation ended up off, the hide button is clicked to bring the panel to its hidden
        ' state.
        If NavigationOn = False Then
            btnHideNavigation.PerformClick()
        End If

        'RESET THE BUTTON BACK TO MODEL RESULTS.
        If (mRateOptimization = True AndAlso (mProLogix = 9 And TransportationOptimizationON = True)) Then
            ' The saved radio is restored; any saved value other than "Quantity" or "Size",
            ' including an empty one, selects count.
            If strTypeOfDataRates = "Quantity" Then
                RadQuantity.Checked = True
            ElseIf strTypeOfDataRates = "Size" Then
                radSize.Checked = True
            Else
                radCount.Checked = True
            End If

            ' The saved txtCount text is put back unless it was "Linehaul".
            If strTypeOfDataRate <> "Linehaul" Then txtCount.Text = strTypeOfDataRate

            GeneralFunctions.mCurrentSolutionID = 0
            mCurrentSolution = 0
            btnShowList.Text = "Show"
        End If
    End Sub

#End Region

#Region "CHECK DISPLAY DETAIL...."

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so switching between radBrief and
    ''' radDetail runs this handler as well as DisplayDetailOffClicked.
    ''' </summary>
    Private Sub DisplayDetailOnClicked(ByVal sender As Object, ByVal e As EventArgs) Handles radBrief.CheckedChanged
        cbxDetail.Checked = True
        ' MapKey of 0 gives the green/cyan color; any other value gives yellow.
        If MapKey = 0 Then cbxDetail.BackColor = Background_Color_Green_or_Cyan Else : cbxDetail.BackColor = System.Drawing.Color.Yellow
        lblDetail.Visible = True
        lblDetail.Text = "Brief"
        mShowDistance = True
        mShowTime = False
        ' mshowLoads encodes the unit radio: quantity is 1, size is 0, and anything else (count)
        ' is 2.
        If RadQuantity.Checked = True Then
            mshowLoads = 1
        ElseIf radSize.Checked = True Then
            mshowLoads = 0
        Else
            mshowLoads = 2
        End If

        ' Brief mode always shows distance, never time, and clears both show inbound and show
        ' outbound.
        DisplayDetailOn = False
        pnlBrief.Enabled = True

        cbxShowInbound.Checked = False
        cbxShowOutbound.Checked = False
    End Sub

    ''' <summary>
    ''' The hover message describes what the lock display setting does in its current state.
    ''' </summary>
    Private Sub btnlockDisplayMouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnlockDisplay.MouseHover
        If lockDisplayON = True Then
            tsCurrentSolutionText("Msg", "                                                   Msg:  Lock Display is ON.   Show 'DETAILED' OR 'SUMMARY' Optimization or Simulation Reports.")
        Else
            tsCurrentSolutionText("Msg", "                                                   Msg:  Lock Display is OFF.  Resets 'DETAILED',  'SHOW OUTBOUND' and 'SHOW INBOUND' report options.")
        End If
    End Sub

    Private Sub radBriefMouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles radBrief.MouseHover
        tsCurrentSolutionText("Msg", "                                                   Msg:  Display 'SUMMARY' (BRIEF)  Reports.  Turn  ON  'SHOW OUTBOUND' for Product Category or 'SHOW INBOUND' for Supplier summary.")
    End Sub

    Private Sub radDetailMouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles radDetail.MouseHover
        tsCurrentSolutionText("Msg", "                                                   Msg:  Display 'DETAILED' Optimization or Simulation Reports.  Turn  OFF  'SHOW OUTBOUND' or 'SHOW INBOUND' for brief report.")
    End Sub

    ''' <summary>
    ''' The message follows the selected report radio; if neither radio is checked, no message is
    ''' shown.
    ''' </summary>
    Private Sub cbxShowInboundMouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles cbxShowInbound.MouseHover
        If radBrief.Checked = True Then
            tsCurrentSolutionText("Msg", "                                                   Msg:  Display 'SUMMARY' Optimization or Simulation Reports.  Turn  ON  'SHOW OUTBOUND' for Product Category or 'SHOW INBOUND' for Supplier summary.")
            Exit Sub
        End If
        If radDetail.Checked = True Then
            tsCurrentSolutionText("Msg", "                                                   Msg:  Display 'DETAILED' Optimization or Simulation Reports.  Turn  OFF  'SHOW OUTBOUND' or 'SHOW INBOUND' for brief report.")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same messages as the inbound hover, chosen by the selected report radio.
    ''' </summary>
    Private Sub cbxShowOutboundMouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles cbxShowOutbound.MouseHover
        If radBrief.Checked = True Then
            tsCurrentSolutionText("Msg", "                                                   Msg:  Display 'SUMMARY' Optimization or Simulation Reports.  Turn  ON  'SHOW OUTBOUND' for Product Category or 'SHOW INBOUND' for Supplier summary.")
            Exit Sub
        End If
        If radDetail.Checked = True Then
            tsCurrentSolutionText("Msg", "                                                   Msg:  Display 'DETAILED' Optimization or Simulation Reports.  Turn  OFF  'SHOW OUTBOUND' or 'SHOW INBOUND' for brief report.")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Switches reports to detail mode and turns on both show inbound and show outbound.
    ''' </summary>
    Private Sub DisplayDetailOffClicked(ByVal sender As Object, ByVal e As EventArgs) Handles radDetail.CheckedChanged
        cbxDetail.Checked = True
        If MapKey = 0 Then cbxDetail.BackColor = Background_Color_Green_or_Cyan Else : cbxDetail.BackColor = System.Drawing.Color.Yellow
        lblDetail.Visible = True
        lblDetail.Text = "Detail"
        If RadQuantity.Checked = True Then
            mshowLoads = 1
        ElseIf radSize.Checked = True Then
            mshowLoads = 0
        Else
            mshowLoads = 2
        End If

        DisplayDetailOn = True
        Try
            ' Any of report display items 0, 3 or 4 selects distance; if none is checked, time is
            ' shown instead of distance.
            If cbxReportDisplay.GetItemChecked(0) = True Or cbxReportDisplay.GetItemChecked(4) = True Or cbxReportDisplay.GetItemChecked(3) = True Then
                mShowDistance = True
            Else
                mShowDistance = False
                mShowTime = True
            End If
        Catch ex As Exception
            ' If reading the items fails, for example because an index is beyond the item count,
            ' distance is used and mShowTime is left unchanged.
            mShowDistance = True
        End Try


        pnlBrief.Enabled = True

        cbxShowInbound.Checked = True 'automatically check the Show Outbound and Show Inbound check boxes when the user clicks the Show Detail report
        cbxShowOutbound.Checked = True


    End Sub

#End Region


#Region "Show Proximity"
    ''' <summary>
    ''' Forwards to the proximity toolbar button so the toggle logic stays in TSBProximity_Click.
    ''' </summary>
    Private Sub ShowProximityToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowProximityToolStripMenuItem.Click
        If TSBProximity.Visible = True Then

            TSBProximity.PerformClick()
        Else

            ' The button is made visible only for the click, because PerformClick does nothing on
            ' an item that is not available, and is hidden again afterwards.
            TSBProximity.Visible = True
            TSBProximity.PerformClick()
            TSBProximity.Visible = False
        End If
    End Sub


#End Region


#Region "Optimize Inbound"

    ''' <summary>
    ''' Forwards to the inbound toolbar button so both entry points share one handler.
    ''' </summary>
    Private Sub OptimizeInboundToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptimizeInboundToolStripMenuItem.Click
        TSBOptInb.PerformClick()
    End Sub

#End Region


    ''' <summary>
    ''' Forwards to the summary model results toolbar button.
    ''' </summary>
    Private Sub ClipboardToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClipboardSummaryReport.Click
        tsbSummaryModelResults.PerformClick()
    End Sub

    ''' <summary>
    ''' Forwards to the maps toolbar button.
    ''' </summary>
    Private Sub MapsOutboundToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        TSBMaps.PerformClick()
    End Sub

    ''' <summary>
    ''' The new image is loaded before the old one is disposed, so the control never holds a
    ''' disposed image; if loading fails, the old image stays in place and is not disposed.
    ''' Disposing also releases the lock Image.FromFile keeps on the earlier file.
    ''' </summary>
    Private Sub SetPanelBackgroundImage(ByVal target As System.Windows.Forms.Control, ByVal imagePath As String)
        Dim oldImage As System.Drawing.Image = target.BackgroundImage
        target.BackgroundImage = System.Drawing.Image.FromFile(imagePath)
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

End Class
