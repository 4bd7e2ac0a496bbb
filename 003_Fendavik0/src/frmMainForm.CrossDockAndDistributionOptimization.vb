' Two toolbar handlers on the main form drive the distribution workflow: one switches a cross dock
' (hub-and-spoke) mode on or off, the other runs the network optimization and shows its results.
' The cross dock handler flips on the form-level flag HubandSpokeOn. When switching on, it loads
' the site table and counts sites by category, using the current region filter and an optional
' boundary circle. It then sets the count labels, checkboxes, guidance text and inbound/outbound
' radios. The optimization handler sets menus and radios, clicks btnShowList, then reads cost,
' violation and service-level results from objSiteList, which both handlers dock into pnlMain.
Imports System.Net.Mail
Imports System.Data.SqlServerCe


Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region "Distribution Methods and Routines"

    ''' <summary>
    ''' Each click flips the mode: a True HubandSpokeOn takes the OFF branch and clears it,
    ''' otherwise the ON branch runs and sets it.
    ''' </summary>
    Private Sub ToolStripButtonOptimize_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBCrossDock.Click
        'Invoke Cross Dock options

        Dim tasSiteList As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        ' The site table is filled on both branches but only the ON branch reads it; the adapter
        ' and table are released at the end of the handler.
        Dim tdsSiteList As New Database1DataSet.SiteLocationDataTable
        tasSiteList.Fill(tdsSiteList)

        'Set Hub-n-Spoke options for CrossDock or Whses 
        Dim w1, w2, s, p, i, k, c, v As Integer
        w1 = 0
        w2 = 0
        s = 0
        p = 0
        i = 0
        k = 0
        c = 0
        v = 0

        ' XDock and Whses snapshot the checkboxes as they were when the click came in, before the
        ' branches below change cbxWhses, and label visibility uses this snapshot.
        Dim XDock, Whses As Boolean
        If cbxXdock.Checked Then
            XDock = True
        Else
            XDock = False
        End If

        If cbxWhses.Checked Then
            Whses = True
        Else
            Whses = False
        End If

        If HubandSpokeOn Then
            'Switch OFF Cross Dock option
            pnlModeler.Visible = False
            WebBrowserSCM.Visible = False
            lblModeler.Visible = False
            txtModeler.Visible = False

            btnPrevDemo.Visible = False
            btnNextDemo.Visible = False

            HubandSpokeOn = False
            TSBCrossDock.CheckState = CheckState.Unchecked

            lblHubandSpoke.Visible = False
            cbxCrossDock.Checked = False
            cbxCrossDock.BackColor = Color.Silver
            radCrossDockPooling.Checked = False
            mHubandSpokeSolution = False

            btnShowList.Text = "Optimize"
            Label3.Text = "Quick"
            Label4.Text = "Optimum"
            tsCurrentSolutionText("Msg", "                                                  Msg: Cross Dock option OFF")
            ' Fleet deployment is disabled only when routing is also disabled, so turning cross
            ' dock off leaves it alone while routing is available.
            If Not TSBRouting.Enabled Then TSBFleetDeploy.Enabled = False
            cbxWhses.Checked = False
            cbxCrossDock.Checked = False


        Else

            ' The modeler panel is placed at the top of the display-parameters panel, shifted
            ' right by DisplayParameterSizeX, and sized from the stored modeler dimensions.
            Dim pnlDisplayParameters_Location As New Point(pnlDisplayParameters.Left + DisplayParameterSizeX, pnlDisplayParameters.Top)
            Dim pnlmodelerLinehaul_Size As New Size(pnlmodelerSizeX, pnlmodelerSizeY)
            pnlModeler.Visible = True
            pnlModeler.Size = pnlmodelerLinehaul_Size
            pnlModeler.Location = pnlDisplayParameters_Location

            lblModeler.Visible = True
            txtModeler.Visible = True

            btnPrevDemo.Visible = True
            btnNextDemo.Visible = True

            For Each siterow As Database1DataSet.SiteLocationRow In tdsSiteList.Rows
                Dim boundbox As Integer = 0
                ' boundbox stays 0 when the boundary is off; when it is on, only a result of 1
                ' from testBoundaryArea lets the site be counted below.
                If mradBoundaryOn = True Then boundbox = testBoundaryArea(0, siterow.Latitude, siterow.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)

                ' A site passes the region filter in one of four ways. With a trailing star, "NE*"
                ' matches region "NE-01" as a prefix. With a leading star, "*East" matches any
                ' region containing "East". Without a star, "NE" matches only "NE" exactly after
                ' trimming. A bare "*" or a blank filter matches every site.
                If (mCurrentDisplayRegion.Contains("*") And siterow._Region.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c))) Or _
                    (siterow._Region.Trim = mCurrentDisplayRegion.Trim) Or _
                    (mCurrentDisplayRegion.Trim.StartsWith("*") And siterow._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"c))) Or _
                    mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "" Then

                    If mradBoundaryNone Or (mradBoundaryOn And boundbox = 1) Then
                        ' Each counter below accepts a pair of adjacent category codes returned by
                        ' ReadSiteCategory, e.g. 2 or 3 for suppliers; a code outside all pairs is
                        ' simply not counted.
                        Dim rvalue As Integer = ReadSiteCategory(siterow.SiteCategories, "SiteCategories")

                        If (rvalue = 2 Or rvalue = 3) Then 'Suppliers
                            s = s + 1
                        End If

                        If (rvalue = 14 Or rvalue = 15) Then 'Production Plants
                            w1 = w1 + 1
                        End If

                        If (rvalue = 8 Or rvalue = 9) Then 'Ports
                            p = p + 1
                        End If

                        If (rvalue = 16 Or rvalue = 17) Then 'DCs 
                            w2 = w2 + 1
                        End If

                        If (rvalue = 8 Or rvalue = 9) Then 'Intermodal Rail
                            i = i + 1
                        End If

                        If (rvalue = 32 Or rvalue = 33) Then 'Markets/Customers
                            c = c + 1
                        End If

                        If (rvalue = 24 Or rvalue = 25) Then 'Transit Points/Customers
                            v = v + 1
                        End If

                        If (rvalue = 4 Or rvalue = 5) Then 'CrossDocks
                            k = k + 1
                        End If

                    End If
                End If


            Next

            'Show Suppliers
            lblSuppliers.Text = "_______" & s
            If s > 0 Then
                cbxSuppliers.Checked = True
                lblSuppliers.Visible = True
            Else
                cbxSuppliers.Checked = False
                lblSuppliers.Visible = False
            End If

            'Show Ports
            lblPorts.Text = "___" & p
            If p > 0 Then
                cbxPorts.Checked = True
                lblPorts.Visible = True
            Else
                cbxPorts.Checked = False
                lblPorts.Visible = False
            End If

            'Show Whses
            lblWhses.Text = "__" & w1
            If (cbxWhses.Checked = True) And lblWhses.Text <> "__0" Then
                lblWhses.Visible = True

            Else
                lblWhses.Visible = False

            End If
            ' With the entry snapshot, this condition reduces to "Whses Or Not XDock". For
            ' example, only cross docks checked hides the label. When w1 is 0 the text is "__0",
            ' so the label is hidden in every case.
            If ((XDock And Whses) Or (Not XDock And Not Whses)) Or (Whses And Not XDock) Then
                If lblWhses.Text <> "__0" Then
                    lblWhses.Visible = True
                Else
                    lblWhses.Visible = False
                End If
            Else
                lblWhses.Visible = False
            End If


            'Show DCs
            lblDCs.Text = "____" & w2
            If w2 > 0 Then
                cbxDCs.Checked = True
                lblDCs.Visible = True
            Else
                cbxDCs.Checked = False
                lblDCs.Visible = False
            End If


            'Show CrossDocks
            lblCrossDocks.Text = "____" & k
            If (cbxXdock.Checked = True) And lblCrossDocks.Text <> "____0" Then
                lblCrossDocks.Visible = True

            Else
                lblCrossDocks.Visible = False

            End If
            ' Mirror of the warehouse rule: this reduces to "XDock Or Not Whses", and a zero count
            ' ("____0") keeps the label hidden.
            If (XDock And Whses) Or (Not XDock And Not Whses) Or (XDock And Not Whses) Then
                If lblCrossDocks.Text <> "____0" Then
                    lblCrossDocks.Visible = True
                Else
                    lblCrossDocks.Visible = False
                End If
            Else
                lblCrossDocks.Visible = False
            End If

            'Show Intermodals
            lblIntermodals.Text = "__" & i
            If i > 0 Then
                cbxIntermodal.Checked = True
                lblIntermodals.Visible = True
            Else
                cbxIntermodal.Checked = False
                lblIntermodals.Visible = False
            End If

            'Show Customers/Markets 
            If c > 9999 Then
                lblCustomers.Text = "_" & c
            Else
                lblCustomers.Text = "__" & c

            End If

            If c > 0 Then
                cbxCustomers.Checked = True
                lblCustomers.Visible = True
            Else
                cbxCustomers.Checked = False
                lblCustomers.Visible = False
            End If

            'Show Transit Points/Customers 
            lblVehicles.Text = "_______" & v
            If v > 0 Then
                cbxVehicles.Checked = True
                lblVehicles.Visible = True
            Else
                cbxVehicles.Checked = False
                lblVehicles.Visible = False
            End If

            RadInbXDock.Visible = True
            RadOutbXDock.Visible = True

            ' Guidance text depends on counts. More than one cross dock shows the cross dock
            ' steps; otherwise more than one plant shows the warehouse pooling steps. With at most
            ' one of each, the text is left as it was.
            If k > 1 Then
                txtModeler.Text = "HOW TO MODEL CROSS DOCKS" & Chr(13) & Chr(10) & _
                "  o Enter DCs and Candidate/Selected Cross Docks" & Chr(13) & Chr(10) & _
                "  o Select Cross Dock Optimization Option" & Chr(13) & Chr(10) & _
                "  o Enter 'Number of Sites' = DCs + Selected Cross Docks" & Chr(13) & Chr(10) & _
                "  o Run Network Optimization for XDOCK or DC/Direct" & Chr(13) & Chr(10) & _
                "  o Check 'Solve/Cross Dock/Forced' for All XDOCK"

            ElseIf w1 > 1 Then

                txtModeler.Text = "HOW TO ADD WHSES POOLING CTRS" & Chr(13) & Chr(10) & _
                "  o Enter DCs and Candidate/Selected Whses" & Chr(13) & Chr(10) & _
                "  o Select Cross Dock Optimization Option" & Chr(13) & Chr(10) & _
                "  o Enter 'Number of Sites' = DCs only" & Chr(13) & Chr(10) & _
                "  o Run Network Optimization for WHSE or DC/Direct" & Chr(13) & Chr(10) & _
                "  o Check 'Solve/Cross Dock/Forced' for All WHSE"


            End If

            ' The radio is chosen first from the checkboxes, then from the counts. For example,
            ' with both boxes checked, k = 3 and w1 = 2, no branch matches and the "CHECK EITHER"
            ' instructions are shown instead.
            If cbxWhses.Checked = True And cbxXdock.Checked = False Then
                RadInbXDock.Checked = True
            ElseIf cbxWhses.Checked = False And cbxXdock.Checked = True Then
                RadOutbXDock.Checked = True

            ElseIf k > 0 And w1 = 0 Then
                RadOutbXDock.Checked = True
                XDock = True

            ElseIf w1 > 0 And k = 0 Then
                RadInbXDock.Checked = True
                Whses = True

            Else
                txtModeler.Visible = True

                btnPrevDemo.Visible = True
                btnNextDemo.Visible = True

                txtModeler.Text = "CHECK EITHER ... " & Chr(13) & Chr(10) & _
                "        Whses/RDCs - Inbound consolidation from Suppliers" & Chr(13) & Chr(10) & _
                "        OR " & Chr(13) & Chr(10) & _
                "       Cross Docks - Outbound consolidation from DCs" & Chr(13) & Chr(10) & _
                "  o    Run Network or Other Distribution Model" & Chr(13) & Chr(10) & _
                "  o    Check 'Solve/Cross Dock/Forced' for All XDOCK"
            End If

            HubandSpokeOn = True
            lblHubandSpoke.Visible = True
            ' HubandSpokeSwitch is True only while radCrossDockPooling is being checked; WinForms
            ' raises CheckedChanged synchronously, so any handler reacting to that change sees it
            ' set.
            HubandSpokeSwitch = True
            radCrossDockPooling.Checked = True
            HubandSpokeSwitch = False
            mHubandSpokeSolution = True
            cbxCrossDock.Checked = True

            ' Yellow marks the forced cross dock mode; otherwise the form's standard green/cyan
            ' "on" color is used.
            If mCrossDockForced Then
                cbxCrossDock.BackColor = Color.Yellow
            Else
                cbxCrossDock.BackColor = Background_Color_Green_or_Cyan
            End If

            ' Cross dock mode pins the confidence slider at 100 and raises mConfidenceLevel to at
            ' least 100.
            TrackBar1.Value = 100
            lblConfidenceLevel.Text = TrackBar1.Value.ToString
            If mConfidenceLevel < 100 Then mConfidenceLevel = 100
            grpConfidenceLevel.Visible = True

            ' With simultaneous inbound/outbound optimization on, the mode is still switched on
            ' but flagged. The flag is a status alert, "Warning" on lblOptInbound, a yellow
            ' checkbox, and a beep when display option 6 is checked.
            If OptimizeOutboundANDInboundSimultaneouslyON Then
                tsCurrentSolutionText("Alert", "                                                  Alert: Simultaneous Inbound/Outbound Optimization and Cross Dock is not available.  Use Transit Point Optimization or Turn OFF Simultaneous Inb/Outb Optimization.")
                If cbxDisplayOptions.GetItemChecked(6) Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                lblOptInbound.Text = "Warning"
                cbxCrossDock.BackColor = Color.Yellow
            Else
                tsCurrentSolutionText("Msg", "                                                  Msg: Cross Dock option ON  . . . . . NEXT  select one of the Distribution Models  (i.e., Network or Transportation Optimization)  and Optimize.")
            End If
            ' After the mode is on, the checkboxes are ticked again from the counts, so a nonzero
            ' plant count checks cbxWhses even if the user had not.
            If w1 > 0 Then cbxWhses.Checked = True
            If k > 0 Then cbxCrossDock.Checked = True

        End If

        ' Only in the Sourcing design view, the diagram switches between the ON and OFF images.
        ' Three base folders are tried in order and the first existing file wins; if none exists,
        ' the current image stays.
        If lblShow_DesignCenter = "Sourcing" Then
            'Display Logix AI Design Center
            If HubandSpokeOn Then
                strfile = "cross dock ON.png"
            Else
                strfile = "cross dock OFF.png"
            End If
            Dim oldBackgroundImage As Image = pnlLogixDesign_LogixAI.BackgroundImage
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                pnlLogixDesign_LogixAI.BackgroundImage = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                pnlLogixDesign_LogixAI.BackgroundImage = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                pnlLogixDesign_LogixAI.BackgroundImage = Image.FromFile(FilePath & FilePathFolder & "Data\" & strfile)
            End If
            ' The old image is disposed only when a new one replaced it; Image.FromFile keeps its
            ' file open until disposal, so this also releases that file.
            If oldBackgroundImage IsNot Nothing AndAlso oldBackgroundImage IsNot pnlLogixDesign_LogixAI.BackgroundImage Then oldBackgroundImage.Dispose()
        End If

      

        ' Docks the site list control so it fills the main panel after either branch.
        If Not objSiteList Is Nothing Then
            pnlMain.Controls.Add(objSiteList)
            objSiteList.Dock = DockStyle.Fill
        End If



        ' Releases the adapter and its connection and drops the references to the loaded table.
        If Not (tasSiteList Is Nothing) Then
            tasSiteList.Dispose()
            tasSiteList.Connection.Close()
            tasSiteList = Nothing
            tdsSiteList = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Switches the form to DC-to-customer network optimization and clicks btnShowList. When
    ''' objSiteList is then docked in pnlMain, its costs, violations and service level are copied
    ''' into the results group.
    ''' </summary>
    Private Sub ToolStripButtonDC_Customer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDistributionOptimization.Click, DCCustomerToolStripMenuItem.Click
        'This subroute is associated with the Distribution/DC to Customer Network Optimization
        '/////////////////////////////////////////////////////////////////////////////////////////////////////////
        'Use transportation menu options
        '
        'Turn off Sourcing Optimization options
        mSourcingSolution = False
        RLSOn = False

        'Turn off any active side menu options in the Modeler Solution window 
        ManifestReportToolStripMenuItem.Checked = False
        SimulationSummaryToolStripMenuItem.Checked = False

        'Switch to Optimization verses Simulation Solution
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

        'If navigation is turned off then turn on to show model inputs. in the left side of the window.
        If Not pnlNavigation.Visible Then
            ' NavigationOn is cleared before showNavigation runs; the handler's last line clicks
            ' btnHideNavigation whenever NavigationOn is still False at that point.
            NavigationOn = False
            Call showNavigation()
        End If

        grpSolution.Visible = False

        ' While the design panel is visible, the results group is hidden here and re-shown at its
        ' design-view position at the end.
        If pnlLogixDesign.Visible Then
            grpDistModel.Visible = False
        Else
            grpDistModel.Visible = True
        End If


        OptRoutingPrint = False            'Do not print reports used in determing least cost routing

        radNetworkOptimization.Checked = True


        btnShowList.Text = "Optimize"
        Label3.Text = "Quick"
        Label4.Text = "Optimum"
        ' The radio clicks set the solve mode before the model choice and the btnShowList click,
        ' which runs with these settings.
        Call radTryAnotherSolution.PerformClick()
        Call radOptimize.PerformClick()
        radModel3.Checked = True

        ' PerformClick does nothing on a hidden button, so a hidden btnShowList is shown just long
        ' enough for the click and then hidden again.
        If btnShowList.Visible = False Then
            btnShowList.Visible = True
            Call btnShowList.PerformClick()
            btnShowList.Visible = False
        Else
            Call btnShowList.PerformClick()
        End If

        ' Results are read only when the site list control is docked in the main panel.
        If pnlMain.Controls.Contains(objSiteList) Then
            'Add warnings to distribution model indicators for Demand/Supply violations 
            'For Sourcing Inbound
            If objSiteList.ShowSourceViolation = True Then
                cbxInbound.BackColor = Color.Red
                cbxInbound.Checked = True
                tsCurrentSolutionText("Msg", "                                                  Msg:  Sourcing Supply Violation ... Insufficient supply to meet demand for one or more product categories and distribution facilities.")
            ElseIf OptInboundOn = False Then
                cbxInbound.Checked = False
                cbxInbound.BackColor = Color.Silver
                btnSourcingOptimization.BackColor = Color.WhiteSmoke
            Else
                cbxInbound.Checked = True
                cbxInbound.BackColor = Background_Color_Green_or_Cyan
                btnSourcingOptimization.BackColor = Background_Color_Lime_or_Cyan
            End If

            'Add warnings to distribution model indicators for Demand/Supply violations 
            'For Procurement and Make/Consolidate 
            If lblOptSrcViolation.Text = "1" Or lblSimSrcViolation.Text = "1" Then
                cbxInbound.BackColor = Color.Red
                cbxInbound.Checked = True
                tsCurrentSolutionText("Msg", "                                                  Msg:  Total Demand exceeds Max Supply Quantity. Final solution may be suboptimal.")
            ElseIf OptInboundOn = False Then
                cbxInbound.Checked = False
                cbxInbound.BackColor = Color.Silver
                btnSourcingOptimization.BackColor = Color.WhiteSmoke
            Else
                cbxInbound.Checked = True
                cbxInbound.BackColor = Background_Color_Green_or_Cyan
                btnSourcingOptimization.BackColor = Background_Color_Lime_or_Cyan
            End If

            'For Capacity .
            If objSiteList.scapViolationON Then
                If cbxDisplayOptions.GetItemChecked(6) Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                tsCurrentSolutionText("Msg", "                                                  Msg:  'CAPACITY LIMITS' IS ON AND NO 'SIZE' DATA HAS BEEN ENTERED ... Enter 'SIZE' for each Customer/Demand record or Enter 'Size/Q' Conversion Factor in the Default Record.")
            ElseIf objSiteList.ShowCapacityViolation Then
                cbxQty.BackColor = Color.Red
                cbxQty.Checked = True 'Bring the Capacity options when Capacity is violated and cannot be resolved for suppliers, RDCs, DCs or cross docks.
                tsCurrentSolutionText("Msg", "                                                  Msg:  DC CAPACITY VIOLATION ... Insufficient capacity to meet demand for one or more product categories. Capacity Overload Factor is set at " & CapLimitOverload.ToString & "%.")
            ElseIf CapLimitsOn Then
                cbxQty.BackColor = Color.Yellow
            Else
                cbxQty.Checked = True
                cbxQty.BackColor = Background_Color_Green_or_Cyan
            End If

            lblOptNumberSites.Text = objSiteList.NumberSites
            lblMainSolutionTime.Text = objSiteList.lblSolutionTime.Text

            'Update Solution Costs in Results Dialog Only for Distribution Model Results (i.e., SiteListLocation)
            If IsNumeric(objSiteList.lblOptSolutionCost.Text) Then
                lblOptResults.Text = CLng(objSiteList.lblOptSolutionCost.Text).ToString("$###,###").PadLeft(30)
                If Not String.IsNullOrEmpty(lblOptResults.Text) And Not String.IsNullOrEmpty(lblSimResults.Text) Then
                    If lblOptResults.Text.Contains("$") And lblSimResults.Text.Contains("$") Then
                        If IsNumeric(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) And IsNumeric(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) Then
                            If CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) > 0 And CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) > 0 Then
                                tbxCurrentSavings.Text = ((CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) - CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$")))) / CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) * 100).ToString("###.#") + "%"
                            End If
                        Else
                            tbxCurrentSavings.Text = ""
                        End If
                    End If
                End If

                ' "Savings" is the box's placeholder text; any computed value makes it visible.
                If tbxCurrentSavings.Text <> "Savings" Then
                    tbxCurrentSavings.Visible = True
                Else
                    tbxCurrentSavings.Visible = False
                End If

            End If

            If Not IsNothing(objSiteList.Label53.Text) Then
                lblModelresultsOptServiceLevel.Text = objSiteList.Label53.Text
            End If


            'Update Solution Costs in Results Dialog Only for Distribution Model Results (i.e., SiteListLocation)
            If IsNumeric(objSiteList.lblOptSolutionCost.Text) Then
                lblOptResults.Text = CLng(objSiteList.lblOptSolutionCost.Text).ToString("$###,###").PadLeft(30)
                If Not String.IsNullOrEmpty(lblOptResults.Text) And Not String.IsNullOrEmpty(lblSimResults.Text) Then
                    If lblOptResults.Text.Contains("$") And lblSimResults.Text.Contains("$") Then
                        If IsNumeric(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) And IsNumeric(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) Then
                            If CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) > 0 And CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$"))) > 0 Then
                                tbxCurrentSavings.Text = ((CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) - CDec(lblOptResults.Text.Substring(lblOptResults.Text.IndexOf("$")))) / CDec(lblSimResults.Text.Substring(lblSimResults.Text.IndexOf("$"))) * 100).ToString("###.#") + "%"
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

                txtModeler.Text = "OPTIMIZATION RESULTS: " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                                  "Total Cost:    " & CLng(objSiteList.lblOptSolutionCost.Text).ToString("$###,###") & Chr(13) & Chr(10)

            End If

            If Not IsNothing(objSiteList.Label53.Text) Then
                ' "..........", "#", "", and "0" count as no service level, so those values leave
                ' the service-level box unchanged.
                If objSiteList.Label53.Text <> ".........." And objSiteList.Label53.Text <> "#" And objSiteList.Label53.Text <> "" And objSiteList.Label53.Text <> "0" Then
                    lblModelresultsOptServiceLevel.Text = objSiteList.Label53.Text
                    tbxCurrentServiceLevel.Text = lblModelresultsOptServiceLevel.Text

                    If tbxCurrentServiceLevel.Text <> "Service" Then
                        tbxCurrentServiceLevel.Visible = True
                    Else
                        tbxCurrentServiceLevel.Visible = False
                    End If
                End If
            End If

            ' After SvcLevel(2), the service level is appended to txtModeler once, only when it
            ' holds a results header and has no service level line yet.
            Call SvcLevel(2)
            If Not IsNothing(lblModelresultsOptServiceLevel.Text) Then
                If lblModelresultsOptServiceLevel.Text <> ".........." And lblModelresultsOptServiceLevel.Text <> "#" And lblModelresultsOptServiceLevel.Text <> "" And lblModelresultsOptServiceLevel.Text <> "0" Then
                    If (txtModeler.Text.Contains("OPTIMIZATION RESULTS:") Or txtModeler.Text.Contains("SIMULATION RESULTS:")) And Not txtModeler.Text.Contains("Service Level") Then
                        txtModeler.Text = txtModeler.Text & "Service Level: " & lblModelresultsOptServiceLevel.Text
                    End If
                    tbxCurrentServiceLevel.Text = lblModelresultsOptServiceLevel.Text

                    If tbxCurrentServiceLevel.Text <> "Service" Then
                        tbxCurrentServiceLevel.Visible = True
                    Else
                        tbxCurrentServiceLevel.Visible = False
                    End If
                End If
            End If

            'Update Menu Title Labels associated with " Model Results"
            If lblZip.Text = "SPA" Or lblZip.Text = "MEX" Or lblZip.Text = "SAM" Then
                grpDistModel.Text = "Resultados"
            Else
                grpDistModel.Text = "Model Results"
            End If

            pnlResults.Visible = True


            ' The results group is placed by its design-view offset when the design panel is
            ' visible, otherwise at a fixed vertical position of 97.
            If pnlLogixDesign.Visible Then
                Call locgrpdistmodel_location(1, adjDistributionModelResults_Y)
                grpDistModel.BringToFront()
                grpDistModel.Visible = True
            Else
                Call locgrpdistmodel_location(2, 97)
                grpDistModel.BringToFront()
                grpDistModel.Visible = True
            End If

        End If

        ' Hides the navigation panel again if it was off when the handler began, leaving the
        ' results window unobstructed.
        If Not NavigationOn Then btnHideNavigation.PerformClick() 'shut off the side menu options to show solution in the Modeler Solution Window.

    End Sub



#End Region

End Class
