' Event handlers and helpers for the main form's parameter and report controls. The quick-label
' handlers open the display-parameters panel on a chosen tab, and some also step a setting. The
' TextChanged handlers check typed text before copying it into the form's m-prefixed fields. The
' report buttons either replay whichever report menu item is checked or build a fallback report
' through GenerateReport, Reports and SummaryReports, setting mAnalytics to 1003 for the call and
' back to 1 afterwards. The remaining routines clear toolbar check states, switch labels to
' Spanish and toggle simultaneous inbound/outbound optimization.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.OleDb
Imports System.Math
Imports System.Security.Permissions
Imports System.Data.SqlServerCe
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Windows.Forms.VisualStyles
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    'Public Property Sourcing As Boolean ' duplicate: the full property is declared with the other form properties
    'Public Property InbProximity As Boolean ' duplicate: the full property is declared with the other form properties
    'Public Property MatchCaseON As Boolean ' duplicate: the full property is declared with the other form properties

    Private Sub DisplayParametersQuick_Click_Display(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDist.Click
        ' Each quick handler places the panel the same way, using the form's DisplayParameterSize
        ' and DisplayParameterLoc fields, and differs only in the tab it selects and any extra
        ' step.
        pnlDisplayParameters.Visible = True
        Dim DisplayParameterSize As New Size(DisplayParameterSizeX, DisplayParameterSizeY)
        Dim DisplayParameterLoc As New Point(DisplayParameterLocX, DisplayParameterLocY)
        ' The panel's close button is pinned at (565, 2) each time, so it sits at a fixed spot
        ' whatever size the fields give the panel.
        Dim btnDisplayParametersLoc As New Point(565, 2)
        btnDisplayParametersX.Location = btnDisplayParametersLoc
        pnlDisplayParameters.Size = DisplayParameterSize
        pnlDisplayParameters.Location = DisplayParameterLoc
        DisplayParameters.SelectTab(0)
        ' Steps the report display list: the lowest-indexed checked item among 0 to 4 causes the
        ' next one to be checked, and 4 wraps to 0. For example, if item 2 is the first checked
        ' item, item 3 becomes checked. Nothing unchecks the earlier item here, and if none of
        ' items 0 to 4 is checked, nothing changes.
        If cbxReportDisplay.GetItemChecked(0) Then
            cbxReportDisplay.SetItemChecked(1, True)
        ElseIf cbxReportDisplay.GetItemChecked(1) Then
            cbxReportDisplay.SetItemChecked(2, True)
        ElseIf cbxReportDisplay.GetItemChecked(2) Then
            cbxReportDisplay.SetItemChecked(3, True)
        ElseIf cbxReportDisplay.GetItemChecked(3) Then
            cbxReportDisplay.SetItemChecked(4, True)
        ElseIf cbxReportDisplay.GetItemChecked(4) Then
            cbxReportDisplay.SetItemChecked(0, True)
        End If
    End Sub

    Private Sub DisplayParametersQuick_Click3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRates.Click
        pnlDisplayParameters.Visible = True
        Dim DisplayParameterSize As New Size(DisplayParameterSizeX, DisplayParameterSizeY)
        Dim DisplayParameterLoc As New Point(DisplayParameterLocX, DisplayParameterLocY)
        Dim btnDisplayParametersLoc As New Point(565, 2)
        btnDisplayParametersX.Location = btnDisplayParametersLoc
        pnlDisplayParameters.Size = DisplayParameterSize
        pnlDisplayParameters.Location = DisplayParameterLoc
        ' Tab 3 is the one opened from the rates label.
        DisplayParameters.SelectTab(3)
    End Sub
    Private Sub DisplayParametersQuick_Click4(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblZip.Click
        pnlDisplayParameters.Visible = True
        Dim DisplayParameterSize As New Size(DisplayParameterSizeX, DisplayParameterSizeY)
        Dim DisplayParameterLoc As New Point(DisplayParameterLocX, DisplayParameterLocY)
        Dim btnDisplayParametersLoc As New Point(565, 2)
        btnDisplayParametersX.Location = btnDisplayParametersLoc
        pnlDisplayParameters.Size = DisplayParameterSize
        pnlDisplayParameters.Location = DisplayParameterLoc
        DisplayParameters.SelectTab(4)
        ' Switches between the Zip5 and Zip3 geocode radios through PerformClick, so the clicked
        ' radio's own handlers run. If neither radio is checked, only the tab changes.
        If radGeocodeDB_Zip5.Checked = True Then
            radGeocodeDB_Zip3.PerformClick()
        ElseIf radGeocodeDB_Zip3.Checked = True Then
            radGeocodeDB_Zip5.PerformClick()
        End If
    End Sub
    Private Sub DisplayParametersQuick_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMaxSrvRadius.Click
        pnlDisplayParameters.Visible = True
        Dim DisplayParameterSize As New Size(DisplayParameterSizeX, DisplayParameterSizeY)
        Dim DisplayParameterLoc As New Point(DisplayParameterLocX, DisplayParameterLocY)
        Dim btnDisplayParametersLoc As New Point(565, 2)
        btnDisplayParametersX.Location = btnDisplayParametersLoc
        pnlDisplayParameters.Size = DisplayParameterSize
        pnlDisplayParameters.Location = DisplayParameterLoc
        ' Tab 1 is the one opened from the service-radius label.
        DisplayParameters.SelectTab(1)
    End Sub

    Private Sub tbxPUpDeliveryAllowance_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxPUpDeliveryAllowance.TextChanged
        Try
            ' Empty text is skipped and mPupDeliveryAllowance keeps its value, which lets the user
            ' clear the box before typing a new digit.
            If tbxPUpDeliveryAllowance.Text.Length > 0 Then
                ' Only one digit from 1 to 9 is accepted. Text such as "10", "0" or " 5" goes to
                ' the Else branch.
                If tbxPUpDeliveryAllowance.Text = "1" Or tbxPUpDeliveryAllowance.Text = "2" Or tbxPUpDeliveryAllowance.Text = "3" Or tbxPUpDeliveryAllowance.Text = "4" Or tbxPUpDeliveryAllowance.Text = "5" Or tbxPUpDeliveryAllowance.Text = "6" Or tbxPUpDeliveryAllowance.Text = "7" Or tbxPUpDeliveryAllowance.Text = "8" Or tbxPUpDeliveryAllowance.Text = "9" Then
                    ' The digit string is converted implicitly to the field's type, so "7" stores
                    ' 7.
                    mPupDeliveryAllowance = tbxPUpDeliveryAllowance.Text
                Else
                    mPupDeliveryAllowance = 0
                    ' Writing "0" back raises TextChanged again. That nested call also takes this
                    ' branch, but the text is already "0", so the chain stops there.
                    tbxPUpDeliveryAllowance.Text = "0"
                End If
            End If
        Catch ex As Exception
            ' If the conversion fails, the field is reset to 0 and the box text is left as it is.
            mPupDeliveryAllowance = 0
        End Try

    End Sub

    Private Sub tbxMaxMilesStops_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxMaxMilesStops.TextChanged
        ' A value is stored when the text is numeric and strictly below 999999999, so zero and
        ' negative numbers are also accepted. Otherwise the message appears and the previous
        ' mMaxMilesStops is kept. This runs on every keystroke, so clearing the box shows the
        ' message once.
        If IsNumeric(tbxMaxMilesStops.Text) Then
            If CDbl(tbxMaxMilesStops.Text) < 999999999 Then
                mMaxMilesStops = tbxMaxMilesStops.Text
            Else
                MessageBox.Show("Entry must be between 1 and 999999999")
            End If
        Else
            MessageBox.Show("Entry must be between 1 and 999999999")
        End If

    End Sub

    Private Sub tbxMaxHoursRte_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxMaxHoursRte.TextChanged
        ' Same rule as the miles box: any numeric text below 999999999 is copied into
        ' mMaxHoursRte, and anything else shows the message and keeps the old value.
        If IsNumeric(tbxMaxHoursRte.Text) Then
            If CDbl(tbxMaxHoursRte.Text) < 999999999 Then
                mMaxHoursRte = tbxMaxHoursRte.Text
            Else
                MessageBox.Show("Entry must be between 1 and 999999999")
            End If
        Else
            MessageBox.Show("Entry must be between 1 and 999999999")
        End If

    End Sub

    ''' <summary>
    ''' Hides the side and design panels, calls Restore_Menu, then sets the parameters group to
    ''' 128×370 at (1, 295) and moves the solution group to (2, 97).
    ''' </summary>
    Private Sub pbxOptions_Settings()
        MainForm_SidePanel.Visible = False
        pnlLogixDesign.Visible = False
        Restore_Menu()
        Dim grpSize As New Size(128, 370)
        Dim grpLoc As New Point(1, 295)
        grpParameters.Location = grpLoc
        grpParameters.Size = grpSize

        Dim grpSolutionLoc As New Point(2, 97)
        grpSolution.Location = grpSolutionLoc

        pbxModelOptions.Visible = True

        grpParameters.Visible = True
        ' The parameters group is made visible before radDataMgmt is clicked, so that radio's
        ' handler runs while the group is showing and before the solution group and project list
        ' are shown.
        radDataMgmt.PerformClick()
        grpSolution.Visible = True
        lbxProjects.Visible = True
    End Sub
    Private Sub tsbDeSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDeSelect.Click, DeSelectSitesToolStripMenuItem.Click
        ' The shared flag makes the select-all menu handler deselect instead. PerformClick runs
        ' that handler at once, so the flag can be cleared straight after and later select-all
        ' clicks still select.
        tsbSelectDeselect = "Deselect"
        SelectAllClickedRecordsToolStripMenuItem.PerformClick()
        tsbSelectDeselect = ""
    End Sub

    Private Sub tbxMaxStopsRT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxMaxStopsRT.TextChanged
        If IsNumeric(tbxMaxStopsRT.Text) Then
            ' This bound includes its limit: "9999" is stored, while "10000" or non-numeric text
            ' shows the message and leaves mMaxStopsRT unchanged.
            If CDbl(tbxMaxStopsRT.Text) <= 9999 Then
                mMaxStopsRT = tbxMaxStopsRT.Text
            Else
                MessageBox.Show("Entry must be between 1 and 9999")
            End If
        Else
            MessageBox.Show("Entry must be between 1 and 9999")
        End If
    End Sub

    ''' <summary>
    ''' All three radios share this handler, so it also runs when a radio is unchecked. It reads the
    ''' current states each time rather than relying on the sender.
    ''' </summary>
    Private Sub radPreSortOFF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPreSortOFF.CheckedChanged, radPreSortA.CheckedChanged, radPreSortB.CheckedChanged
        tsCurrentSolution.Visible = True
        If radPreSortOFF.Checked = True Then
            tsCurrentSolutionText("Msg", "                                                  Msg:  PreSort turned OFF")
            Presort = False
        ElseIf radPreSortA.Checked = True Then
            tsCurrentSolutionText("Msg", "                                                  Msg:  PreSort all Candidate Distribution Sites. This may enable a faster and more accurate solution.")
            Presort = False
        ElseIf radPreSortB.Checked = True Then
            tsCurrentSolutionText("Msg", "                                                  Msg:  PreSort all Candidate Distribution Sites from East to West. This may enable a faster and more accurate solution for larger problems.")
            ' Only the East-to-West option sets Presort to True; option A changes just the message
            ' and leaves Presort False.
            Presort = True
        End If
    End Sub

    Private Sub tsbDetailed_ModelResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDetailedModelResults.Click, ClipboardDetailReport.Click
        ' When a report menu item is checked, its detail version is clicked: simulation summary or
        ' detail goes to simulation detail, and optimization summary or detail goes to
        ' optimization detail.
        If SimulationSummaryToolStripMenuItem.Checked = True Then
            SimulationDetailToolStripMenuItem.PerformClick()
        ElseIf OptimizationSummaryToolStripMenuItem.Checked = True Then
            OptimizationDetailToolStripMenuItem.PerformClick()
        ElseIf SimulationDetailToolStripMenuItem.Checked = True Then
            SimulationDetailToolStripMenuItem.PerformClick()
        ElseIf OptimizationDetailToolStripMenuItem.Checked = True Then
            OptimizationDetailToolStripMenuItem.PerformClick()
        ElseIf ManifestReportToolStripMenuItem.Checked Then
            ' With the manifest report checked, mCurrentSolution picks the detail report: 8 gives
            ' optimization detail, 7 gives simulation detail, and any other value does nothing.
            If mCurrentSolution = 8 Then
                OptimizationDetailToolStripMenuItem.PerformClick()
            ElseIf mCurrentSolution = 7 Then
                SimulationDetailToolStripMenuItem.PerformClick()
            End If
        Else
            ' These locals go to GenerateReport as zeros, together with a 2001-element array of
            ' zeros.
            Dim mCandEndBegins, mCandEndEnds As Integer
            Dim vSitesChecked(2000) As Integer


            ReportString = Nothing
            ' mAnalytics is 1003 only while this fallback report is built, and is set back to 1
            ' after the file is written.
            mAnalytics = 1003

            ' The three True arguments just before mCandEndBegins are what differ from the summary
            ' handler, which passes False in those places.
            ReportString = GenerateReport(mNumberSites, mCurrentUserID, 0, mAnalytics, mCurrentDisplayRegion, mCurrentSolution, mWhsFx, 0, mCurrentLoadFactor, GreenfieldOn, GreenfieldRatesOn, mMaxMatch, OptInboundOn, ProximityOn, ShowRatesOn, ShowVehiclesOn, HubandSpokeOn, mCrossDockForced, mInboundForced, mSourcingSolution, mCurrentDisplayProduct, mProductCostOn, mLogix_ExtendedOn, intOpt100Pt, mWhsCost1, mWhsCost2, mWhsCost3, mWhsCost4, mWhsCost5, mTransCost1, mTransCost2, mTransCost3, mTransCost4, mTransCost5, mTransCost6, mTransCost7, mnewSiteName0, mnewSiteName1, mnewSiteName2, mnewSiteName3, mnewSiteName4, mnewSiteName5, mshowLoads, mBoundaryRadius, mBoundaryLat, mBoundaryLong, mradBoundaryOn, mradBoundaryNone, True, True, True, mCandEndBegins, mCandEndEnds, vSitesChecked, DirectshipOn, InbProximity, MatchCaseON, mTLFleet, GetDistanceMasterDataON, mMinTimeBtwnStops, defVehCap)
            ' The report text is written to LS_DataDetail.txt, and that same file name is then
            ' passed to SummaryReports.
            Reports("LS_DataDetail.txt", ReportString)
            SummaryReports("LS_DataDetail.txt")
            mAnalytics = 1
            tsCurrentSolution.ForeColor = Color.White
            ' Display option 6 controls whether a sound plays with alerts.
            If cbxDisplayOptions.GetItemChecked(6) = True Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
            ' The alert shows after the fallback report, telling the user that no simulation or
            ' optimization results were available.
            tsCurrentSolutionText("Alert", "                                                  Alert:  Clipboard does not contain Distribution Model results. Run Simulation or Optimization.")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the detail handler but goes to summary versions: a checked detail item goes to its
    ''' matching summary item.
    ''' </summary>
    Private Sub tsbSummary_ModelResults(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSummaryModelResults.Click
        If SimulationSummaryToolStripMenuItem.Checked = True Then
            SimulationSummaryToolStripMenuItem.PerformClick()
        ElseIf OptimizationSummaryToolStripMenuItem.Checked = True Then
            OptimizationSummaryToolStripMenuItem.PerformClick()
        ElseIf SimulationDetailToolStripMenuItem.Checked = True Then
            SimulationSummaryToolStripMenuItem.PerformClick()
        ElseIf OptimizationDetailToolStripMenuItem.Checked = True Then
            OptimizationSummaryToolStripMenuItem.PerformClick()
        ElseIf ManifestReportToolStripMenuItem.Checked = True Then
            ' With the manifest report checked, simulation summary is clicked, and then the check
            ' marks are set back so the manifest item stays selected and simulation summary does
            ' not.
            SimulationSummaryToolStripMenuItem.PerformClick()
            ManifestReportToolStripMenuItem.Checked = True
            SimulationSummaryToolStripMenuItem.Checked = False
        Else

            Dim mCandEndBegins, mCandEndEnds As Integer
            Dim vSitesChecked(2000) As Integer

            ReportString = Nothing
            mAnalytics = 1003

            ' The same call as in the detail handler, but with False in the three places before
            ' mCandEndBegins, and the output goes to LS_DataSummary.txt.
            ReportString = GenerateReport(mNumberSites, mCurrentUserID, 0, mAnalytics, mCurrentDisplayRegion, mCurrentSolution, mWhsFx, 0, mCurrentLoadFactor, GreenfieldOn, GreenfieldRatesOn, mMaxMatch, OptInboundOn, ProximityOn, ShowRatesOn, ShowVehiclesOn, HubandSpokeOn, mCrossDockForced, mInboundForced, mSourcingSolution, mCurrentDisplayProduct, mProductCostOn, mLogix_ExtendedOn, intOpt100Pt, mWhsCost1, mWhsCost2, mWhsCost3, mWhsCost4, mWhsCost5, mTransCost1, mTransCost2, mTransCost3, mTransCost4, mTransCost5, mTransCost6, mTransCost7, mnewSiteName0, mnewSiteName1, mnewSiteName2, mnewSiteName3, mnewSiteName4, mnewSiteName5, mshowLoads, mBoundaryRadius, mBoundaryLat, mBoundaryLong, mradBoundaryOn, mradBoundaryNone, False, False, False, mCandEndBegins, mCandEndEnds, vSitesChecked, DirectshipOn, InbProximity, MatchCaseON, mTLFleet, GetDistanceMasterDataON, mMinTimeBtwnStops, defVehCap)
            Reports("LS_DataSummary.txt", ReportString)
            SummaryReports("LS_DataSummary.txt")
            mAnalytics = 1
            If cbxDisplayOptions.GetItemChecked(6) = True Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
            tsCurrentSolution.ForeColor = Color.White
            tsCurrentSolutionText("Alert", "                                                  Alert:  Clipboard does not contain Distribution Model results. Run Simulation or Optimization.")
        End If
    End Sub

    ''' <summary>
    ''' Unchecks all fourteen solution-mode toolbar buttons.
    ''' </summary>
    Private Sub check_state()
        TSBSupplyChainOptimization.CheckState = CheckState.Unchecked
        tsbDistributionOptimization.CheckState = CheckState.Unchecked
        TSBSimulation.CheckState = CheckState.Unchecked
        TSBService.CheckState = CheckState.Unchecked
        TSBSelected.CheckState = CheckState.Unchecked
        TSBFleetDeploy.CheckState = CheckState.Unchecked
        TSBRouting.CheckState = CheckState.Unchecked
        TSBFleetSimulation.CheckState = CheckState.Unchecked
        TSBProximity.CheckState = CheckState.Unchecked
        TSBGreenfield.CheckState = CheckState.Unchecked
        TSBRateOptimization.CheckState = CheckState.Unchecked
        TSBOptInb.CheckState = CheckState.Unchecked
        TSBCrossDock.CheckState = CheckState.Unchecked
        TSBGeocode.CheckState = CheckState.Unchecked
    End Sub

    Private Sub translation()
        ' lblZip's text is used as a region code. For "SAM", "MEX" or "SPA", the menu, toolbar and
        ' label captions are set to Spanish. For any other code nothing changes, because this
        ' routine never sets English text back.
        If lblZip.Text = "SAM" Or lblZip.Text = "MEX" Or lblZip.Text = "SPA" Then
            llblNew.Text = "Proyecto" & vbCrLf & " Nuevo"
            llblCurrentProject.Text = "Proyecto" & vbCrLf & " Actual"
            llblRecentProject.Text = "Proyecto" & vbCrLf & "Reciente"
            HomeToolStripMenuItem.Text = "Base"
            ProjectToolStripMenuItem.Text = "Projectos"
            EditToolStripMenuItem.Text = "Editar"
            DataToolStripMenuItem.Text = "Datos"
            ViewToolStripMenuItem.Text = "Visualizar"
            ReportsToolStripMenuItem.Text = "Informes"
            ToolsToolStripMenuItem.Text = "Herramientes"
            SolveToolStripMenuItem.Text = "Soluciones"
            HelpToolStripMenuItem.Text = "Help"
            TSBNew.Text = "Proyecto Nuevo"
            TSBOpen.Text = "Abrir Proyecto"
            TSBSave.Text = "Guardar Proyecto"
            tsbSaveWork.Text = "Guardar Trabajo"
            TSBShow.Text = "Presentar los datos"
            TSBDetails.Text = "Mostrar detalles"
            TSBAdd.Text = "Entrada de datos"
            tsbSelect.Text = "Seleccionar"
            tsbDeSelect.Text = "Deseleccionar"
            TSBCopySites.Text = "Copiar"
            TSBDelete.Text = "Borrar"
            TSBSupplyChainOptimization.Text = "Optimizar la cadena de suministro"
            TSBSelected.Text = "Optimizar sitios seleccionados"
            TSBSimulation.Text = "Simulacion"
            TSBService.Text = "Optimizar el servicio"
            tsbDistributionOptimization.Text = "Optimizar la distribucion"
            TSBOptInb.Text = "Optimizar proveedores"
            TSBRouting.Text = "Optimizar rutas"
            tsbDriverSchedule.Text = "Recorrido conductor"
            TSBFleetSimulation.Text = "Simulacion de rutas"
            tsbInsertRouter.Text = "Insertar rutas"
            TSBFleetDeploy.Text = "Optimizar la flota"
            tsbAnalytics.Text = "Analisis"
            TSBCharts.Text = "Diagrammas"
            tsbSummaryModelResults.Text = "Resumen de los resultados"
            tsbDetailedModelResults.Text = "Resultados detallados"
            tsbLogixDesignCenter.Text = "Centro de Diseno"
            tsbDisplayParameters.Text = "Parametros"
            TSBMaps.Text = "Mapas"
            TSBModeler.Text = "Modelar"
            tsbSearch.Text = "Buscar"
            Label19.Text = "Parametros de Optimizacion y Visualizacion"
            Label20.Text = "Configuracion"
            grpParameters.Text = "Parametros"
            lblNoSites.Text = "Numero de Sitios"
            lblMaxSrvRadius.Text = "Limite de Svc"
            lblDisplayRegion.Text = "Region"
            lblDisplayProduct.Text = "Productos"
            lblGettingStarted.Text = "Empezando"
            lblOptimizingYourSupplyChain.Text = "Optimizando Su Cadena de Suministro"
            lblManagingYourData.Text = "Administrandos Tus Datos"
        End If
    End Sub

    Private Sub OptimizeOutboundANDInboundSimultaneously()
        ' A toggle driven by OptimizeOutboundANDInboundSimultaneouslyON, with InbProximity always
        ' set to the same value.
        If OptimizeOutboundANDInboundSimultaneouslyON = False Then
            OptimizeOutboundANDInboundSimultaneouslyON = True
            InbProximity = True
            ' Label and checkbox changes happen only when objSiteList is hosted in pnlMain. The
            ' flags are changed either way.
            If pnlMain.Controls.Contains(objSiteList) Then
                lblOptInbound.Text = "Inb+Outb"
                lblOptInbound.Visible = True
                cbxInbound.Checked = True
                cbxInbound.BackColor = Background_Color_Green_or_Cyan
                btnSourcingOptimization.BackColor = Color.WhiteSmoke
                tsCurrentSolutionText("Msg", "                                                  Msg   >  >  >    You must run Network Optimization in order for this option to take effect.")
            End If
            ' A conflict with sourcing optimization or cross dock only shows a warning and yellow
            ' colours; the simultaneous mode stays on. Each check runs separately, so both
            ' warnings can appear, and the later message replaces the earlier one.
            If OptInboundOn = True Then
                tsCurrentSolutionText("Alert", "                                                  Alert: Simultaneous Inbound and Outbound Optimization and Sourcing Optimization is not available.  Turn OFF Sourcing OR Simultaneous Inb/Outb Optimization?")
                If cbxDisplayOptions.GetItemChecked(6) = True Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                lblOptInbound.Text = "Warning"
                cbxInbound.BackColor = Color.Yellow
                btnSourcingOptimization.BackColor = Color.Yellow
            End If
            If cbxCrossDock.Checked = True Then
                tsCurrentSolutionText("Alert", "                                                  Alert: Simultaneous Inbound/Outbound Optimization and Cross Dock is not available.  Use Transit Point Optimization or Turn OFF Simultaneous Inb/Outb Optimization.")
                If cbxDisplayOptions.GetItemChecked(6) = True Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                lblOptInbound.Text = "Warning"
                cbxCrossDock.BackColor = Color.Yellow
            End If
        Else
            ' When the mode is turned off, the inbound label, checkbox and sourcing button colour
            ' return to the sourcing-optimization look if OptInboundOn is set, and are cleared
            ' otherwise.
            OptimizeOutboundANDInboundSimultaneouslyON = False
            InbProximity = False
            If pnlMain.Controls.Contains(objSiteList) Then
                tsCurrentSolutionText("Msg", "                                                  Msg   >  >  >    You must run Network Optimization in order for this option to take effect.")
                If OptInboundOn = True Then
                    lblOptInbound.Text = "SourceOpt"
                    cbxInbound.Checked = True
                    cbxInbound.BackColor = Background_Color_Green_or_Cyan
                    btnSourcingOptimization.BackColor = Background_Color_Lime_or_Cyan
                Else
                    lblOptInbound.Text = ""
                    cbxInbound.Checked = False
                    cbxInbound.BackColor = Color.Silver
                    btnSourcingOptimization.BackColor = Color.WhiteSmoke
                End If
            End If
        End If
    End Sub

End Class
