' Handles mouse-hover, mouse-leave and option events on the main form's toolbar and optimization
' controls, and turns them into status-strip guidance, flag changes and button highlights. Most
' hover handlers pass a type code to HoverCount. HoverCount loads every site-location row, filters
' the rows by category, coordinates, display region and boundary, counts suppliers, candidate DCs
' and selected sites, and reports one summary or alert through tsCurrentSolutionText. While it
' counts, HoverCount can also change form state: it may switch Presort B on or set the
' selected-site flags. Toolbar highlighting pairs each MouseHover handler that copies
' BackgroundImage into Image with UnHover, which clears every Image on MouseLeave.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.IO
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports System.Threading.Thread

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form 'Changes made 3/24/2009 in v2.0

    'Commune with DATA MANAGEMENT FORM_____________________________________

    'Commune with OTHER FORMS___________________________________________________
    'Commune with frmSelectSites:___________________________________________
    'Commune with frmDataManagement:___________________________________________

    'Public Property Routing As Boolean ' duplicate: the full property is declared with the other form properties


    Private Sub radFleetDeploy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFleetDeploy.CheckedChanged
        ' Runs on both checking and unchecking the option. The visibility changes and
        ' mCurrentSolution = 8 apply either way, while the warning and the solution flags apply
        ' only when the option becomes checked. If mLogix_ExtendedOn is below 1, a message box is
        ' shown and nothing else changes.
        If mLogix_ExtendedOn >= 1 Then
            tbxLoadFactor.Visible = True
            lblLoadFactor.Visible = True
            llblDataMgmtNext.Visible = False
            PictureBox2.Visible = False
            RLSOn = False
            btnShowList.Text = "Optimize"
            If radFleetDeploy.Checked = True Then
                tsCurrentSolutionText("Warning", "                                                          * * *   Fleet Deployment and Route Optimization may result in modification of your original data.  Save the the original and results under different file names so the original is not altered. * * *")
                ' The outbound-network button's back colour acts as its on/off state. When it
                ' shows the green/lime colour, sourcing is left out of the solution; any other
                ' colour includes it.
                If btnOutboundNetworkOnly.BackColor = Background_Color_Green_or_Cyan Or btnOutboundNetworkOnly.BackColor = Background_Color_Lime_or_Cyan Then
                    mSourcingSolution = False
                Else
                    mSourcingSolution = True
                End If
                mHubandSpokeSolution = True
                OptRoutingOn = False
            End If
            mCurrentSolution = 8
        Else
            MessageBox.Show("THIS FEATURE REQUIRES THE TRANSPORTATION OPTIMIZATION PACKAGE." & vbCrLf & vbCrLf & "CALL TELVAREN SOLUTIONS AT 555.010.0199 FOR DETAILS")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Shared by two menu items. It puts the form into optimize mode, warns when default vehicles
    ''' leave the consolidated order size unset, and then runs the optimize button with
    ''' mCurrentSolution set to 10.
    ''' </summary>
    Private Sub ConsolidateOrdersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsolidateOrdersToolStripMenuItem.Click, OrdersOnlyToolStripMenuItem.Click
        btnShowList.Text = "Optimize"
        radOptimize.PerformClick()
        If radDefVehicles.Checked = True Then
            tsCurrentSolutionText("Alert", "                                                    Alert:   Order Consolidation   . . .    Maximum Consolidated Order Size is not set.  Set Vehicle Capacity (Default) in 'Parameters/Transport Optimization'")
            ' Item 6 of cbxDisplayOptions gates every system sound in this file, so clearing it
            ' silences all the alert beeps.
            If cbxDisplayOptions.GetItemChecked(6) = True Then
                My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
            End If
        End If
        mCurrentSolution = 10
        ' Button.PerformClick raises Click only when the button can be selected, so a hidden
        ' optimize button is made visible just long enough for the click to register and is then
        ' hidden again.
        If btnShowList.Visible = False Then
            btnShowList.Visible = True
            btnShowList.PerformClick()
            btnShowList.Visible = False
        Else
            btnShowList.PerformClick()
        End If
        ' Resetting to 0 means the consolidation code 10 is in effect only during the click above,
        ' and no later action runs under it.
        mCurrentSolution = 0
    End Sub

    ''' <summary>
    ''' TSBFleetDeploy has a second MouseHover handler (TSBFleetDeployHover) that does the
    ''' highlighting, so both run on each hover. This one checks that the parameters fleet
    ''' optimization needs are set up.
    ''' </summary>
    Private Sub ToolStripButtonFleetDeploy_Hover(sender As Object, e As EventArgs) Handles TSBFleetDeploy.MouseHover
        If cbxOptimizeDepots.Checked = False Then
            If cbxDisplayOptions.GetItemChecked(6) = True Then
                My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
            End If
            tsCurrentSolutionText("Alert", "                                                    Alert:   Fleet/Transport Optimization   . . .    Optimize Depot Assignments is Turned OFF. > > >  Go to Tools/Parameters/Transportation Optimization/Routing Options to Turn ON.")
            If cbxDisplayOptions.GetItemChecked(6) = True Then
                My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
            End If
        Else
            ' Both boxes must be non-empty to reach the zero test. A value of "0" in either box
            ' gives the alert with a sound, and any other non-empty pair shows the same guidance
            ' with no sound.
            If Not String.IsNullOrEmpty(tbxLoadFactor.Text) And Not String.IsNullOrEmpty(txtOutofRouteMileage.Text) Then
                If tbxLoadFactor.Text = "" Or txtOutofRouteMileage.Text = "" Or tbxLoadFactor.Text = "0" Or txtOutofRouteMileage.Text = "0" Then
                    tsCurrentSolutionText("Alert", "                                                    Alert:   Fleet/Transport Optimization   . . .    Set Out of Route Mileage and/or Load Factor Parameters under Tools/Parameters/Transportation Optimization")
                    If cbxDisplayOptions.GetItemChecked(6) = True Then
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                    End If
                Else
                    tsCurrentSolutionText("Alert", "                                                    Msg:   Fleet/Transport Optimization   . . .    Set Out of Route Mileage and/or Load Factor Parameters under Tools/Parameters/Transportation Optimization")
                End If
            Else
                tsCurrentSolutionText("Alert", "                                                    Alert:   Fleet/Transport Optimization   . . .    Set Out of Route Mileage and/or Load Factor Parameters under Tools/Parameters/Transportation Optimization")
                If cbxDisplayOptions.GetItemChecked(6) = True Then
                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the fleet-size checkbox state into OptRoutingEdit so other code can read the option
    ''' without touching the control.
    ''' </summary>
    Private Sub cbxDepotEditor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxOptFleetSize.CheckedChanged
        If cbxOptFleetSize.Checked = True Then
            OptRoutingEdit = True
        Else
            OptRoutingEdit = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps OptSplitLoads in step with the split/consolidate checkbox on every change.
    ''' </summary>
    Private Sub cbxSplitORConsolidateLoads_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxSplitORConsolidateLoads.CheckedChanged
        If cbxSplitORConsolidateLoads.Checked = True Then
            OptSplitLoads = True
        Else
            OptSplitLoads = False
        End If
    End Sub

    ''' <summary>
    ''' Hovering the service radius box dismisses a pending alert. It clears the strip and resets
    ''' the box colour, which is presumably highlighted elsewhere when the radius needs input.
    ''' </summary>
    Private Sub txtSrvRadius_Hover(sender As Object, e As EventArgs) Handles txtSrvRadius.MouseHover
        If tsCurrentSolution.Text.Contains("Alert") Then
            tsCurrentSolution.Text = "    "
            txtSrvRadius.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Type 1 is the supply-chain network count. The code values used across this file are 1
    ''' network, 2 distribution, 3 simulation, 4 selected sites, 5 service, 6 routing and 7 select
    ''' sites.
    ''' </summary>
    Private Sub MultiEchelonHover(ByVal sender As Object, ByVal e As EventArgs) Handles TSBSupplyChainOptimization.MouseHover
        Call HoverCount(1)
    End Sub

    Private Sub DC_CustomerSources(ByVal sender As Object, ByVal e As EventArgs) Handles tsbDistributionOptimization.MouseHover
        Call HoverCount(2)
    End Sub

    ''' <summary>
    ''' Shows the selected-sites hint first and then runs the type-4 count, which reports selected
    ''' DCs and may set mUseSelectedSitesAsCandidateDCs.
    ''' </summary>
    Private Sub SelectedSites_Hover(ByVal sender As Object, ByVal e As EventArgs) Handles TSBSelected.MouseHover
        tsCurrentSolutionText("Msg", "                                                   Msg:  Include 'Selected' Sites as Starting Points Only in the optimization.")
        Call HoverCount(4)
    End Sub

    Private Sub SelectSites_Hover(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSelect.MouseHover
        Call HoverCount(7)
    End Sub

    ''' <summary>
    ''' TSBRouting also has TSBRoutingHover attached, so this count and the icon highlight both run
    ''' on one hover.
    ''' </summary>
    Private Sub Routing_Hover(ByVal sender As Object, ByVal e As EventArgs) Handles TSBRouting.MouseHover
        Call HoverCount(6)
    End Sub

    Private Sub Services_TargetLevel(ByVal sender As Object, ByVal e As EventArgs) Handles TSBService.MouseHover
        ' The current target service level is put into the alert text as typed. The IsNumeric
        ' guard keeps CDec from failing on non-numeric text, and a beep is played only when the
        ' level is exactly 100.
        tsCurrentSolutionText("Alert", "                                                   Alert:  Enter Service Radius in Km/Mi or HH:MM ... 'Target Service Level' is " & txtTargetSvcLvl.Text & ". To Change enter a New 'Target Svc%'.")
        If IsNumeric(txtTargetSvcLvl.Text) Then
            If CDec(txtTargetSvcLvl.Text) = 100 Then
                If cbxDisplayOptions.GetItemChecked(6) = True Then
                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reports counts only while the button reads "Optimize". The selected mode radio picks the
    ''' HoverCount type, and type 1 is used when none of the listed radios is checked.
    ''' </summary>
    Private Sub OptimizeButton(ByVal sender As Object, ByVal e As EventArgs) Handles btnShowList.MouseHover
        If btnShowList.Text.Trim = "Optimize" Then
            If radNetworkOptimization.Checked = True Then
                Call HoverCount(1)
            ElseIf radCrossDockPooling.Checked = True Then
                Call HoverCount(2)
            ElseIf radSimulation.Checked = True Then
                Call HoverCount(3)
            ElseIf radDemoProjects.Checked = True Then
                Call HoverCount(4)
            ElseIf radService.Checked = True Then
                Call HoverCount(5)
            Else
                Call HoverCount(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every toolbar button's MouseLeave ends up here, and all the listed highlight images are
    ''' cleared, not just the one the mouse left. This undoes the Image = BackgroundImage swap done
    ''' by the hover handlers below.
    ''' </summary>
    Private Sub UnHover(ByVal sender As Object, ByVal e As EventArgs) Handles TSBDelete.MouseLeave, TSBSupplyChainOptimization.MouseLeave, tsbDistributionOptimization.MouseLeave, TSBSimulation.MouseLeave, TSBSelected.MouseLeave, TSBService.MouseLeave, TSBGeocode.MouseLeave, TSBFleetSimulation.MouseLeave, TSBFleetDeploy.MouseLeave, TSBGreenfield.MouseLeave, TSBMaps.MouseLeave, TSBOptInb.MouseLeave, TSBProximity.MouseLeave, TSBRouting.MouseLeave, tsbInsertRouter.MouseLeave, tsbDriverSchedule.MouseLeave, tsbDisplayParameters.MouseLeave, tsbAnalytics.MouseLeave, TSBCrossDock.MouseLeave

        Me.TSBSupplyChainOptimization.Image = Nothing
        Me.tsbDistributionOptimization.Image = Nothing
        Me.TSBSimulation.Image = Nothing
        Me.tsbDisplayParameters.Image = Nothing
        Me.TSBService.Image = Nothing
        Me.TSBSelected.Image = Nothing
        Me.TSBDelete.Image = Nothing
        Me.TSBFleetDeploy.Image = Nothing
        Me.TSBFleetSimulation.Image = Nothing
        Me.TSBRouting.Image = Nothing
        Me.TSBGreenfield.Image = Nothing
        Me.TSBProximity.Image = Nothing
        Me.TSBMaps.Image = Nothing
        Me.tsbDriverSchedule.Image = Nothing
        Me.tsbInsertRouter.Image = Nothing
        Me.TSBCrossDock.Image = Nothing
        Me.TSBOptInb.Image = Nothing
        Me.TSBGeocode.Image = Nothing
        Me.tsbAnalytics.Image = Nothing
    End Sub

    Private Sub tsbDisplayParametersHover(ByVal sender As Object, ByVal e As EventArgs) Handles tsbDisplayParameters.MouseHover
        ' Highlighting works by showing the button's BackgroundImage as its foreground Image;
        ' UnHover removes it again.
        Me.tsbDisplayParameters.Image = Me.tsbDisplayParameters.BackgroundImage
    End Sub

    Private Sub Simulation_Hover(ByVal sender As Object, ByVal e As EventArgs) Handles TSBSimulation.MouseHover
        ' Clears the strip before the simulation count so no earlier alert is left showing if the
        ' count produces no message.
        tsCurrentSolution.Text = ""
        Call HoverCount(3)
    End Sub

    Private Sub TSBFleetDeployHover(ByVal sender As Object, ByVal e As EventArgs) Handles TSBFleetDeploy.MouseHover
        Me.TSBFleetDeploy.Image = Me.TSBFleetDeploy.BackgroundImage
    End Sub

    Private Sub TSBFleetSimulationHover(ByVal sender As Object, ByVal e As EventArgs) Handles TSBFleetSimulation.MouseHover
        Me.TSBFleetSimulation.Image = Me.TSBFleetSimulation.BackgroundImage
    End Sub

    Private Sub TSBRoutingHover(ByVal sender As Object, ByVal e As EventArgs) Handles TSBRouting.MouseHover
        Me.TSBRouting.Image = Me.TSBRouting.BackgroundImage
    End Sub

    Private Sub TSBMapsHover(ByVal sender As Object, ByVal e As EventArgs) Handles TSBMaps.MouseHover
        Me.TSBMaps.Image = Me.TSBMaps.BackgroundImage
    End Sub

    Private Sub tsbDriverScheduleHover(ByVal sender As Object, ByVal e As EventArgs) Handles tsbDriverSchedule.MouseHover
        Me.tsbDriverSchedule.Image = Me.tsbDriverSchedule.BackgroundImage
    End Sub

    Private Sub tsbInsertRouterHover(ByVal sender As Object, ByVal e As EventArgs) Handles tsbInsertRouter.MouseHover
        Me.tsbInsertRouter.Image = Me.tsbInsertRouter.BackgroundImage
    End Sub

    Private Sub TSBGeocodeHover(ByVal sender As Object, ByVal e As EventArgs) Handles TSBGeocode.MouseHover
        Me.TSBGeocode.Image = Me.TSBGeocode.BackgroundImage
    End Sub

    Private Sub TSBAnalyticsHover(ByVal sender As Object, ByVal e As EventArgs) Handles tsbAnalytics.MouseHover
        Me.tsbAnalytics.Image = Me.tsbAnalytics.BackgroundImage
    End Sub


    ''' <summary>
    ''' Counts the sites that apply to the toolbar action given by type and reports them in the
    ''' status strip. It re-reads the SiteLocation table on each call, so the counts reflect the
    ''' current data. Type 9 skips all work. Type 0 only gets a header. Type 7 counts only
    ''' category-17 and category-33 sites.
    ''' </summary>
    Private Sub HoverCount(ByVal type As Integer) 'New And Modified 3/2009
        Dim taSiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dsSiteLocation As New Database1DataSet.SiteLocationDataTable
        taSiteLocation.Fill(dsSiteLocation)
        Dim intCandidate As Integer
        Dim intCustomerReg As Integer
        Dim intSource As Integer
        Dim intSelectedCusts As Integer = 0
        Dim intIsWithin As Integer
        Dim sCategory As Integer
        Dim msgLeader As String
        Dim msgText As String = ""
        msgLeader = ""
        If type <> 9 Then
            ' A blank Number of Sites raises an alert only for the optimizing types 1, 2 and 5
            ' (and any code other than 0, 3, 4, 6, 7 and 9). The alert text is kept in msgText so
            ' it can be added to the count message later.
            If txtNumberSites.Text.Trim = "" And type <> 0 And type <> 3 And type <> 6 And type <> 7 And type <> 4 Then
                msgLeader = "Alert:    "
                msgText = "  . . .   'Number of Sites' is BLANK   > > >  Continue or enter 'Number of Sites'"
                If cbxDisplayOptions.GetItemChecked(6) = True Then
                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                End If
            ElseIf IsNumeric(txtNumberSites.Text) And type <> 3 And type <> 6 And type <> 4 Then
                ' If presort is not OFF and the site count is above intPreSortA_B, Presort B is
                ' switched on unless Presort A is already chosen. If presort is OFF, the user is
                ' only advised. For example, with a threshold of 500 and 600 sites typed, Presort
                ' B is turned on.
                If Not radPreSortOFF.Checked = True And CInt(txtNumberSites.Text) > intPreSortA_B Then
                    If Not radPreSortA.Checked = True Then
                        radPreSortB.Checked = True
                        tsCurrentSolutionText("Alert", "                                                  Alert:  'Number of Sites' is greater than " & intPreSortA_B.ToString & " 'Presort B'. 'Presort B' automatically turned ON in the Parameters/Network Optimization tab which may result in a faster, more accurate solution.")
                    End If
                ElseIf CInt(txtNumberSites.Text) > intPreSortA_B Then
                    tsCurrentSolutionText("Alert", "                                                  Alert:  'Number of Sites' is greater than " & intPreSortA_B.ToString & " Checking 'Presort A or B' in the Parameters/Network Optimization tab may result in a faster, more accurate solution.")
                    If cbxDisplayOptions.GetItemChecked(6) = True Then
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                    End If
                End If
            Else
                ' This fallback also catches non-numeric text for types 1, 2 and 5, and any text
                ' for types 3, 4 and 6.
                msgLeader = "Msg"
                msgText = ""
            End If
            For Each dr As Database1DataSet.SiteLocationRow In dsSiteLocation.Rows
                ' Categories 24 to 27 and category 1 or lower are never counted. A row also needs
                ' non-blank latitude and longitude, so sites that are not geocoded drop out.
                sCategory = ReadSiteCategory(dr.SiteCategories, "SiteCategories")
                If sCategory > 1 And sCategory <> 24 And sCategory <> 25 And sCategory <> 26 And sCategory <> 27 And dr.Latitude.Trim <> "" And dr.Longitude.Trim <> "" Then 'Added "sCategory <> 26 And" 9/20/2010
                    intIsWithin = 0
                    If mradBoundaryOn = True Then
                        ' testBoundaryArea returns 1 for a site inside the boundary circle.
                        ' intIsWithin is reset to 0 for each row, so a row is inside only when the
                        ' boundary is on and the test passes.
                        intIsWithin = testBoundaryArea(0, dr.Latitude, dr.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)
                    End If
                    ' Region matching: a trailing "*" is a prefix match ("NE*" accepts "NE1"), a
                    ' leading "*" is a contains match, an exact match passes, and "*" or blank
                    ' accepts all regions. Because And binds tighter than Or, categories 16, 17
                    ' and 33 pass whatever their region, and category 32 passes on a blank or "0"
                    ' region only when GreenfieldOn.
                    If mCurrentDisplayRegion.Contains("*") And dr._Region.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or dr._Region.Trim = mCurrentDisplayRegion.Trim Or mCurrentDisplayRegion.Trim.StartsWith("*") And dr._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"c)) Or mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "" Or (sCategory = 16 Or sCategory = 17 Or sCategory = 33 Or sCategory = 32 And GreenfieldOn = True And (dr._Region.Trim = "" Or dr._Region.Trim = "0")) Then
                        If (mradBoundaryNone = True Or (mradBoundaryOn = True And intIsWithin = 1)) Then 'Problem with mradBoundaryOn being TRUE at startup - SOLVED 04/23/2014
                            ' The first selected customer (category 33) seen on a type-4 hover
                            ' turns on mUseSelectedSitesAsCandidateDCs in the middle of the loop.
                            ' That row and every later category-33 row are then counted as both
                            ' candidates and selected sites below.
                            If type = 4 And (sCategory = 33 And Not mUseSelectedSitesAsCandidateDCs And Not mModelOnlySelectedSites) Then
                                msgText = "  . . .  Customer Sites are SELECTED!   >  >  >   Use 'Selected Sites' Optimization"
                                mUseSelectedSitesAsCandidateDCs = True
                            End If
                            If type = 4 And (sCategory = 33 And mUseSelectedSitesAsCandidateDCs) Then
                                msgText = "  . . .  Customer Sites are SELECTED!   >  >  >   Use 'Selected Sites' Optimization"
                            End If
                            ' For the optimizing types, the first selected customer switches the
                            ' model to selected sites only. ModelSelectedSitesOnly is called at
                            ' most once per hover because the flag set here blocks this branch for
                            ' later rows.
                            If (type = 1 Or type = 2 Or type = 3 Or type = 5 Or type = 6) And (sCategory = 33 And Not mUseSelectedSitesAsCandidateDCs And Not mModelOnlySelectedSites) Then
                                msgText = "  . . .  Customer Sites are SELECTED!   >  >  >   Include ONLY 'Selected' Customers in the Model."
                                mModelOnlySelectedSites = True
                                Call ModelSelectedSitesOnly()
                            End If
                            If (type = 1 Or type = 2 Or type = 3 Or type = 5 Or type = 6) And (sCategory = 33 And Not mUseSelectedSitesAsCandidateDCs And Not mModelOnlySelectedSites) And msgText = "  . . .   'Number of Sites' is BLANK   > > >  Continue or enter 'Number of Sites'" Then
                                mModelOnlySelectedSites = True
                                Call ModelSelectedSitesOnly()
                            End If
                            If type <> 7 Then
                                ' Category 33 counts as a candidate DC when selected sites are
                                ' used as candidates, and categories 32 and 33 count when
                                ' greenfield is on. These counts do not depend on demand
                                ' quantities.
                                If (sCategory = 33 And mUseSelectedSitesAsCandidateDCs) Or ((sCategory = 32 Or sCategory = 33) And GreenfieldOn = True) Then
                                    intCandidate = intCandidate + 1
                                End If
                                If sCategory = 33 And mUseSelectedSitesAsCandidateDCs Then
                                    intSelectedCusts = intSelectedCusts + 1
                                End If
                                ' A row counts as having demand if any of Quantity1 to Quantity5
                                ' is non-blank and non-zero for a product the display filter
                                ' allows. The letters A to E map to quantities 1 to 5, and a blank
                                ' or "*" filter allows all of them. For example, filter "AC" with
                                ' only Quantity2 set excludes the row.
                                If (dr.Quantity1.Trim <> "" And dr.Quantity1.Trim <> "0" And (mCurrentDisplayProduct.Trim.Contains("A") Or mCurrentDisplayProduct.Trim = "" Or mCurrentDisplayProduct.Trim = "*")) Or (dr.Quantity2.Trim <> "" And dr.Quantity2.Trim <> "0" And (mCurrentDisplayProduct.Trim.Contains("B") Or mCurrentDisplayProduct.Trim = "" Or mCurrentDisplayProduct.Trim = "*")) Or (dr.Quantity3.Trim <> "" And dr.Quantity3.Trim <> "0" And (mCurrentDisplayProduct.Trim.Contains("C") Or mCurrentDisplayProduct.Trim = "" Or mCurrentDisplayProduct.Trim = "*")) Or (dr.Quantity4.Trim <> "" And dr.Quantity4.Trim <> "0" And (mCurrentDisplayProduct.Trim.Contains("D") Or mCurrentDisplayProduct.Trim = "" Or mCurrentDisplayProduct.Trim = "*")) Or (dr.Quantity5.Trim <> "" And dr.Quantity5.Trim <> "0" And (mCurrentDisplayProduct.Trim.Contains("E") Or mCurrentDisplayProduct.Trim = "" Or mCurrentDisplayProduct.Trim = "*")) Then
                                    If sCategory = 17 Then
                                        intSelectedCusts = intSelectedCusts + 1
                                    End If
                                    ' Categories 16 and 17 are candidate DCs. Category-3 sites
                                    ' also become candidates when direct shipping is on.
                                    If sCategory = 16 Or sCategory = 17 Or (sCategory = 3 And DirectshipOn = True) Then
                                        intCandidate = intCandidate + 1
                                    End If
                                    If sCategory = 3 Then
                                        intSource = intSource + 1
                                        intCustomerReg = intCustomerReg + 1
                                    End If
                                    ' A category-2 site always counts toward intCustomerReg but
                                    ' counts as a source only when its Notes field is non-blank
                                    ' and not "0".
                                    If sCategory = 2 Then
                                        If dr.Notes.Trim <> "0" And dr.Notes.Trim <> "" Then
                                            intSource = intSource + 1
                                        End If
                                        intCustomerReg = intCustomerReg + 1
                                    End If
                                    ' With hub-and-spoke on, category-17 sites are counted a
                                    ' second time, as sources and as customers, in addition to
                                    ' being candidates.
                                    If sCategory = 17 And HubandSpokeOn = True Then
                                        intSource = intSource + 1
                                        intCustomerReg = intCustomerReg + 1
                                    End If
                                End If
                            Else
                                'Selected Sites
                                If sCategory = 17 Then
                                    intCandidate = intCandidate + 1
                                End If
                                If sCategory = 33 Then
                                    intSelectedCusts = intSelectedCusts + 1
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            ' The header replaces any "Alert:" or "Msg" leader set earlier for types 0 to 6. The
            ' header then becomes the prefix of the strip message.
            If type = 0 Then
                msgLeader = "Supply Chain Modeler"
            End If
            If type = 1 Then
                msgLeader = "Supply Chain Network"
            End If
            If type = 2 Then
                msgLeader = "Distribution"
            End If
            If type = 3 Then
                msgLeader = "Simulation"
            End If
            If type = 4 Then
                msgLeader = "Selected Sites"
            End If
            If type = 5 Then
                msgLeader = "Service"
            End If
            If type = 6 Then
                msgLeader = "Routing"
            End If
            ' The messages are tried in order and the first matching one is shown. For routing,
            ' only the zero-selected and model-only alerts can show, because the general message
            ' block below skips type 6.
            If (type = 6 Or type = 4) And intSelectedCusts = 0 Then
                tsCurrentSolutionText("Alert", "                                                    Alert:   " & msgLeader & "  . . .   Number of 'Selected DCs' is equal to  0.")
                If cbxDisplayOptions.GetItemChecked(6) = True Then
                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                End If
            ElseIf type = 6 And mModelOnlySelectedSites = True Then
                tsCurrentSolutionText("Alert", "                                                    Alert:   " & msgLeader & "  . . .  " & msgText)
            Else
                If type <> 6 Then
                    If type = 3 Then
                        tsCurrentSolutionText("Msg", "                                                    Msg:   " & msgLeader & "  . . .   Number of 'Available Suppliers': " & intSource & "   /   Number of 'DCs': " & intCandidate & msgText)
                    ElseIf type = 7 Then
                        tsCurrentSolutionText("Msg", "                                                    Msg:   " & msgLeader & "  . . .   Number of 'Selected DCs': " & intCandidate & "   /   Number of 'Selected Stops or Customers ': " & intSelectedCusts)
                    ElseIf intCandidate + intSelectedCusts = 0 Then
                        tsCurrentSolutionText("Alert", "                                                    Alert:   " & msgLeader & "  . . .   Number of 'Available DCs' is equal to  0   > > >  USE GREENFIELD OPTION or Add DCs")
                        If cbxDisplayOptions.GetItemChecked(6) = True Then
                            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                        End If
                    ElseIf msgLeader = "Alert:    " And msgText <> "" Then
                        tsCurrentSolutionText("Alert", "                                                    Alert:   " & msgLeader & "  . . .  Number of 'Candidate DCs': " & intCandidate & "   /   'User Selected DCs': " & intSelectedCusts & msgText)
                    ElseIf msgLeader <> "Msg" And msgText <> "" Then
                        tsCurrentSolutionText("Alert", "                                                    Alert:   " & msgLeader & "  . . .  Number of 'Candidate DCs': " & intCandidate & "   /   'User Selected DCs': " & intSelectedCusts & msgText)
                    ElseIf intSource = 0 And intCustomerReg > 0 And (type = 1 Or type = 4 Or type = 5) Then
                        tsCurrentSolutionText("Msg", "                                                    Msg:   " & msgLeader & "  . . .   Number of 'Available Sources' is equal to  " & intSource & ".  To include inbound supply chain MODIFY Supplier Region(s), Source Percentage(s) OR SELECT Individual Suppliers.")
                    ElseIf type = 4 And intSelectedCusts > 0 Then
                        tsCurrentSolutionText("Msg", "                                                    Msg:   " & msgLeader & "  . . .   Number of 'Candidate DCs': " & intCandidate & "   /   'User Selected DCs': " & intSelectedCusts & "   ... 'Selected' Sites used as Starting Points Only in the optimization.")
                    Else
                        tsCurrentSolutionText("Msg", "                                                    Msg:   " & msgLeader & "  . . .   Number of 'Available Suppliers': " & intSource & "   /   Number of 'Candidate DCs': " & intCandidate & "   /   'User Selected DCs': " & intSelectedCusts)
                    End If
                End If
            End If
            ' Re-applies the presort rule using the counted candidate DCs instead of the typed
            ' Number of Sites. It is skipped for routing, when Presort B is already on, and when
            ' greenfield is on. It runs after the count message has been sent.
            If type <> 6 And intCandidate > intPreSortA_B And Not radPreSortB.Checked = True And GreenfieldOn <> True Then
                If Not radPreSortOFF.Checked = True Then
                    If Not radPreSortA.Checked = True Then
                        radPreSortB.Checked = True
                        tsCurrentSolutionText("Alert", "                                                  Alert:  'Number of Sites' is greater than " & intPreSortA_B.ToString & " 'Presort B'. 'Presort B' automatically turned ON in the Parameters/Network Optimization tab which may result in a faster, more accurate solution.")
                    End If
                Else
                    tsCurrentSolutionText("Alert", "                                                  Alert:  'Number of Sites' is greater than " & intPreSortA_B.ToString & " Checking 'Presort A or B' in the Parameters/Network Optimization tab may result in a faster, more accurate solution.")
                    If cbxDisplayOptions.GetItemChecked(6) = True Then
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                    End If
                End If
            End If
            ' Releases the adapter and closes its connection, and drops both references, so each
            ' hover does not keep a database connection open.
            If Not taSiteLocation Is Nothing Then
                taSiteLocation.Dispose()
                taSiteLocation.Connection.Close()
                taSiteLocation = Nothing
                dsSiteLocation = Nothing
            End If
        End If
    End Sub


End Class
