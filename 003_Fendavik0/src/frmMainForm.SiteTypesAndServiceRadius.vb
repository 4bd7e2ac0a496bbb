' Event handlers behind the main form's site-type toolbar, search box, unit labels, capacity-limit
' and service-radius settings. Each handler turns control state into shared form fields such as
' mSrvMiles, CapLimitOverload, SrvRadiusConstraint, mtimecheck and intOpt100Pt, which the rest of
' the form reads later. The site-type menu items and picture boxes pass a numeric type code to
' AddTypes, which ticks the matching menu item, disposes any open site-details control and fires
' TSBAdd. The hover handlers only write instructions into txtModeler and the hint label. Several
' handlers work by setting text or clicking hidden toolstrip items, which raises other handlers,
' so the order of assignments inside them matters.
Option Explicit On

Imports System.Math

Imports System.Data.OleDb


Imports System.Data.SqlClient

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    'MAIN FORM APPLICATION
    'Supply chain and business process improvement
    'User Interface Code.  

    Private Sub TSBUnit2Label_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSize.TextChanged
        ' Keeps the size unit label in mUnit2Label and mirrors it, cut to at most 8 characters,
        ' onto lblQty and the Size menu item. For example "Kilograms" (9 characters) is shown as
        ' "Kilogram"; empty text leaves both displays as they were.
        Try
            mUnit2Label = txtSize.Text

            If txtSize.Text.Length > 0 And txtSize.Text.Length <= 8 Then lblQty.Text = txtSize.Text
            If txtSize.Text.Length > 8 Then
                lblQty.Text = txtSize.Text(0) & txtSize.Text(1) & txtSize.Text(2) & txtSize.Text(3) & _
                        txtSize.Text(4) & txtSize.Text(5) & txtSize.Text(6) & txtSize.Text(7)

                Me.SizeToolStripMenuItem.Text = lblQty.Text
            End If

            If txtSize.Text.Length > 0 And txtSize.Text.Length <= 8 Then SizeToolStripMenuItem.Text = txtSize.Text
            If txtSize.Text.Length > 8 Then SizeToolStripMenuItem.Text = txtSize.Text(0) & txtSize.Text(1) & txtSize.Text(2) & _
                    txtSize.Text(3) & txtSize.Text(4) & txtSize.Text(5) & txtSize.Text(6) & txtSize.Text(7)

        Catch ex As Exception
            ' Falls back to the literal unit name if anything in the block throws.
            mUnit2Label = "Size"
        End Try
    End Sub

    Private Sub TSBUnit3Label_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCount.TextChanged
        ' Same pattern for the count unit: the full text goes to mUnit3Label and at most 8
        ' characters go to lblQty, so whichever of the size or count boxes changed last owns
        ' lblQty.
        Try
            mUnit3Label = txtCount.Text

            If txtCount.Text.Length > 0 And txtCount.Text.Length <= 8 Then lblQty.Text = txtCount.Text
            If txtCount.Text.Length > 8 Then lblQty.Text = txtCount.Text(0) & txtCount.Text(1) & txtCount.Text(2) & txtCount.Text(3) & _
                        txtCount.Text(4) & txtCount.Text(5) & txtCount.Text(6) & txtCount.Text(7)

            ' Shown on every change, including when the box is cleared.
            Me.lblCountDescription.Visible = True
        Catch ex As Exception
            mUnit3Label = "Count"
        End Try

    End Sub

    Private Sub TSBUserDefinedsec_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBUserDefinedSec.TextChanged
        ' Sets mtimecheck from the seconds box; anything non-numeric, or a number CInt cannot
        ' hold, ends as 30. CInt rounds to even, so "2.5" gives 2 and "3.5" gives 4.
        Try
            If IsNumeric(TSBUserDefinedSec.Text) Then
                mtimecheck = CInt(TSBUserDefinedSec.Text)
            Else : mtimecheck = 30
            End If
        Catch ex As Exception
            mtimecheck = 30
        End Try
    End Sub

    'Search box - puts name in variable
    Private Sub Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click
        ' Both fields get the trimmed text before the click below, so they are in place when
        ' TSBShow's Click handlers run; mSearchName outlives the box being cleared.
        mName = SearchBox.Text.Trim
        mSearchName = SearchBox.Text.Trim

        ' PerformClick on a hidden toolstrip item does not raise Click, so a hidden TSBShow is
        ' shown just for the call and hidden again afterwards.
        If Not TSBShow.Visible = True Then
            TSBShow.Visible = True
            TSBShow.PerformClick()
            TSBShow.Visible = False
        Else
            TSBShow.PerformClick()
        End If

        ' Clears the box after the search; Search_Hover can put the last term back from
        ' mSearchName.
        SearchBox.Text = ""
    End Sub

    Private Sub Search_Hover(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSearch.MouseHover
        ' Moves the search box to a fixed spot and width each time the search icon is hovered,
        ' then refills it with the last search term only if the box is empty.
        Dim SearchBoxLocation As New Point(446, 3)
        SearchBox.Location = SearchBoxLocation
        SearchBox.Width = 182 'Default width
        If mSearchName <> "" And SearchBox.Text = "" Then
            SearchBox.Text = mSearchName
        End If
        SearchBox.Visible = True
    End Sub

    Private Sub SearchBox_Hover(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchBox.MouseHover
        ' Hovering the box itself shows the prompt and clears the text, which discards any term
        ' Search_Hover restored a moment before.
        tsCurrentSolutionText("Msg", "                                                  Msg:  ENTER  partial or complete Sitename, City or State in the Search Box and press the [Search] icon.")
        SearchBox.Focus()
        SearchBox.Text = ""
        tsbSearch.Visible = True
    End Sub

    Private Sub txtSrvRadius_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSrvRadius.TextChanged
        'Service Levels and Radius of Service
        Try
            ' Any non-empty text switches the form into service-radius mode: it shows the option
            ' controls, selects the service radio button and works out mSrvMiles. Empty text takes
            ' the Else branch, which restores the target-service-level styling and selects the
            ' other radio button.
            If txtSrvRadius.Text.Length > 0 Then
                Label4.Visible = True
                cbxOptOn.Visible = True
                TrackBar1.Visible = True
                lblConfidenceLevel.Visible = True
                Label3.Visible = True
                txtSrvRadius.BackColor = Color.White
                ' A leftover alert message is blanked once the user supplies a radius.
                If tsCurrentSolution.Text.Contains("Alert") Then
                    'End of Alerts - clear message
                    tsCurrentSolution.Text = "                    "
                End If

                radProLogix_AI_Service.Checked = True
                ' With no site list loaded the radius is not recomputed, so mSrvMiles keeps its
                ' previous value.
                If objSiteList IsNot Nothing Then
                    If txtSrvRadius.Text.Length > 0 Then
                        Dim strSrvRadius As String
                        strSrvRadius = txtSrvRadius.Text
                        ' A plain number is taken directly as miles, e.g. "150" gives mSrvMiles =
                        ' 150.
                        If IsNumeric(strSrvRadius) Then
                            mSrvMiles = Convert.ToDecimal(strSrvRadius.ToString)
                        ElseIf strSrvRadius.Contains(":") Then
                            'Time Based Service Level
                            If IsNumeric(strSrvRadius.Trim.Remove(strSrvRadius.Trim.IndexOf(":"c))) And IsNumeric(strSrvRadius.Trim.Substring(strSrvRadius.Trim.IndexOf(":") + 1)) Then
                                'Calculate mSrvMiles
                                mSrvMiles = CInt(strSrvRadius.Trim.Remove(strSrvRadius.Trim.IndexOf(":"c))) * 60 + _
                                    CInt(strSrvRadius.Trim.Substring(strSrvRadius.Trim.IndexOf(":") + 1))
                                ' Text in H:MM form is first turned into minutes, e.g. "2:30"
                                ' gives 2 * 60 + 30 = 150. A zero or negative total, or either
                                ' side not numeric, falls through to 9999999.
                                If mSrvMiles > 0 Then
                                    ' Compares miles per day with the service time in hours. With
                                    ' MilesPerDay 500 and "10:00" (600 minutes), 500 / 10 = 50 is
                                    ' at most 55, so the radius becomes one day's travel. With
                                    ' "2:30", 500 / 2.5 = 200 goes to the Else branch.
                                    If MilesPerDay <> 0 AndAlso ((MilesPerDay / (mSrvMiles / 60)) <= 55) Then
                                        'Use one days travel
                                        mMaxDriveHours = Convert.ToInt32(mSrvMiles / 60)
                                        ' The radius is the whole day's mileage, 500 in the
                                        ' example above.
                                        mSrvMiles = MilesPerDay
                                    Else
                                        'Calculate Miles using MilesPerDay and Max Drive time
                                        If mMaxDriveHours <> 0 And MilesPerDay <> 0 Then
                                            'Convert hours to miles
                                            mSrvMiles = Convert.ToInt32((((mSrvMiles * MilesPerDay) / mMaxDriveHours) * 1) / 60)
                                        Else
                                            ' The Else branch scales the minutes by miles per
                                            ' drive hour: with 150 minutes, MilesPerDay 500 and
                                            ' mMaxDriveHours 10, (150 * 500 / 10) / 60 = 125
                                            ' miles. If either value is zero, the radius falls
                                            ' back to 9999999.
                                            mSrvMiles = 9999999
                                        End If
                                    End If
                                Else
                                    mSrvMiles = 9999999
                                End If
                            Else
                                mSrvMiles = 9999999
                            End If
                        Else
                            mSrvMiles = 9999999
                        End If
                    Else
                        mSrvMiles = 9999999
                    End If
                End If
                If objSiteList IsNot Nothing Then
                    ' The computed radius, or the fallback, is pushed to the site list only when
                    ' one exists.
                    objSiteList.SrvRadius = mSrvMiles
                End If

                ' The display follows the input form. Plain miles are echoed into
                ' lblRadiusofService and the target fields get the red, bold style. Time input
                ' gets the same style but leaves lblRadiusofService unchanged, and it is also
                ' passed as raw text to the what-if analysis object. Any other text clears the
                ' label and restores the plain style.
                If IsNumeric(txtSrvRadius.Text) Then
                    'Radius of Service
                    lblRadiusofService.Text = txtSrvRadius.Text
                    tbxTargetSvcPerc.ForeColor = Color.Firebrick
                    tbxTargetSvcPerc.Font = New Font("Microsoft Sans Sarif", 6.75, FontStyle.Regular)
                    tbxTargetSvcPerc.TextAlign = HorizontalAlignment.Center
                    tbxTargetSvcPerc.BackColor = Color.White
                    txtTargetSvcLvl.ForeColor = Color.Firebrick
                    txtTargetSvcLvl.Font = New Font("Microsoft Sans Sarif", 8.45, FontStyle.Bold)

                ElseIf txtSrvRadius.Text.Contains(":") Then
                    tbxTargetSvcPerc.ForeColor = Color.Firebrick
                    tbxTargetSvcPerc.Font = New Font("Microsoft Sans Sarif", 6.75, FontStyle.Regular)
                    tbxTargetSvcPerc.TextAlign = HorizontalAlignment.Center
                    tbxTargetSvcPerc.BackColor = Color.White
                    txtTargetSvcLvl.ForeColor = Color.Firebrick
                    txtTargetSvcLvl.Font = New Font("Microsoft Sans Sarif", 8.45, FontStyle.Bold)

                    If objWhatifAnalysis IsNot Nothing Then
                        ' Receives the original H:MM text, not the computed mileage.
                        objWhatifAnalysis.SrvMiles = txtSrvRadius.Text
                    End If


                Else
                    ' Text that is neither a number nor contains ":" still led to 9999999 above;
                    ' here it only resets the display.
                    lblRadiusofService.Text = ""
                    tbxTargetSvcPerc.ForeColor = Color.White
                    tbxTargetSvcPerc.Font = New Font("Microsoft Sans Sarif", 6.75, FontStyle.Regular)
                    tbxTargetSvcPerc.BackColor = Color.SteelBlue
                    txtTargetSvcLvl.ForeColor = Color.Black
                    txtTargetSvcLvl.Font = New Font("Microsoft Sans Sarif", 6.75, FontStyle.Regular)
                End If
            Else
                'Targeted Service Level
                tbxTargetSvcPerc.ForeColor = Color.White
                tbxTargetSvcPerc.Font = New Font("Microsoft Sans Sarif", 6.75, FontStyle.Regular)
                tbxTargetSvcPerc.BackColor = Color.SteelBlue
                txtTargetSvcLvl.ForeColor = Color.Black
                txtTargetSvcLvl.Font = New Font("Microsoft Sans Sarif", 6.75, FontStyle.Regular)
                radProLogix_AI_1.Checked = True
            End If
        Catch ex As Exception
            ' Any exception in the block above leaves the same targeted-service-level state as an
            ' empty box, after blanking the status text.
            tsCurrentSolution.Text = "                        "

            'Targeted Service Level
            tbxTargetSvcPerc.ForeColor = Color.White
            tbxTargetSvcPerc.Font = New Font("Microsoft Sans Sarif", 6.75, FontStyle.Regular)
            tbxTargetSvcPerc.BackColor = Color.SteelBlue
            txtTargetSvcLvl.ForeColor = Color.Black
            txtTargetSvcLvl.Font = New Font("Microsoft Sans Sarif", 6.75, FontStyle.Regular)
            radProLogix_AI_1.Checked = True
        End Try

    End Sub

    Private Sub DefaultsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultsToolStripMenuItem.Click
        ' Each menu item or picture box passes its own site-type code to AddTypes: 0 defaults, 1
        ' freight rates, 2 suppliers, 4 cross docks, 8 ports, 10 intermodal, 14 warehouses, 16
        ' DCs, 24 vehicles, 32 customers. addsiteType keeps the last code chosen.
        addsiteType = 0
        Call AddTypes(addsiteType)
    End Sub

    Private Sub FreightRatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreightRatesToolStripMenuItem.Click, AddAFreightRateToolStripMenuItem.Click
        addsiteType = 1
        Call AddTypes(addsiteType)
    End Sub

    Private Sub VehiclesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VehiclesToolStripMenuItem.Click, pbFleet.Click
        addsiteType = 24
        Call AddTypes(addsiteType)
    End Sub

    Private Sub SuppliersPlantsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuppliersPlantsToolStripMenuItem.Click, pbSuppliers.Click, AddASupplierToolStripMenuItem.Click
        addsiteType = 2
        Call AddTypes(addsiteType)
    End Sub

    Private Sub PortsInTransitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortsInTransitToolStripMenuItem.Click, pbPorts.Click
        addsiteType = 8
        Call AddTypes(addsiteType)
    End Sub


    Private Sub IntermodalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntermodalToolStripMenuItem.Click, pbIntermodal.Click
        addsiteType = 10
        Call AddTypes(addsiteType)
    End Sub

    Private Sub WhseRDCsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhseRDCsToolStripMenuItem.Click, pbWhses.Click
        addsiteType = 14
        Call AddTypes(addsiteType)
    End Sub

    Private Sub XDockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XDockToolStripMenuItem.Click, pbCrossDocks.Click
        addsiteType = 4
        Call AddTypes(addsiteType)
    End Sub

    Private Sub DistributionCentersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DistributionCentersToolStripMenuItem.Click, pbDCs.Click, AddADistributionCenterToolStripMenuItem.Click
        addsiteType = 16
        Call AddTypes(addsiteType)
    End Sub

    Private Sub CustomersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomersToolStripMenuItem.Click, pbCustomers.Click, AddACustomerToolStripMenuItem.Click
        addsiteType = 32
        Call AddTypes(addsiteType)
    End Sub

    Private Sub lblSCMSupplierVisible(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbSuppliers.MouseHover
        ' Each picture-box hover hides the inbound and outbound cross-dock radio buttons, shows
        ' the click hint and writes step-by-step instructions for that site type into txtModeler.
        lblSCMHint.Visible = True
        lblSCMHint.Text = "Click to Enter"

        Me.RadInbXDock.Visible = False
        Me.RadOutbXDock.Visible = False

        txtModeler.Text = "HOW TO ADD SUPPLIERS" & vbCrLf & _
                          "  o Enter Suppliers including Source %, Ship Unit, Mode ..." & vbCrLf & _
                          "  o Enter Max Quantity to Optimize Inbound or '999999999'" & vbCrLf & _
                          "  o Enter any Ports or Intermodal Facilities (optional)" & vbCrLf & _
                          "  o Select 'Inbound Optimization' option to Optimize Sourcing" & vbCrLf & _
                          "      otherwise, Logix will use Source % to calculate sourcing." & vbCrLf & _
                          "  o Run Network Optimization."
    End Sub

    ''' <summary>
    ''' Ports hover: same pattern as the supplier hover, with port and terminal instructions.
    ''' </summary>
    Private Sub lblSCMPortsVisible(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbPorts.MouseHover
        lblSCMHint.Visible = True
        lblSCMHint.Text = "Click to Enter"

        Me.RadInbXDock.Visible = False
        Me.RadOutbXDock.Visible = False

        txtModeler.Text = "PORTS AND TERMINAL FACILITIES" & vbCrLf & _
                          "  o Enter Ports and Terminal Sites, Fees and Rates" & vbCrLf & _
                          "  o Mode can be Port, Sea, Air, Rail or Intermodal" & vbCrLf & _
                          "  o Select Network Optimization" & vbCrLf & _
                          "  o Follow Supplier Sourcing Rules for Inbound Optimization"
    End Sub

    ''' <summary>
    ''' Warehouse hover: instructions for modelling warehouses and pooling centres.
    ''' </summary>
    Private Sub lblSCMWhsesVisible(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbWhses.MouseHover
        lblSCMHint.Visible = True
        lblSCMHint.Text = "Click to Enter"

        Me.RadInbXDock.Visible = False
        Me.RadOutbXDock.Visible = False

        txtModeler.Text = "HOW TO MODEL WHSES/POOLING CTRs" & vbCrLf & _
                          "  o Enter DCs and Candidate/Selected Whse/Pooling CTRs" & vbCrLf & _
                          "  o Select Cross Dock Optimization Option" & vbCrLf & _
                          "  o Enter 'Number of Sites' = Number of DCs" & vbCrLf & _
                          "  o Run Network Optimization for POOLING or DCDirect" & vbCrLf & _
                          "  o Check 'Solve/Cross Dock/Forced' for All WHSES"
    End Sub
    ''' <summary>
    ''' Intermodal hover: instructions for intermodal and transit sites.
    ''' </summary>
    Private Sub lblSCMIntermodalVisible(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbIntermodal.MouseHover
        lblSCMHint.Visible = True
        lblSCMHint.Text = "Click to Enter"

        Me.RadInbXDock.Visible = False
        Me.RadOutbXDock.Visible = False

        txtModeler.Text = "INTERMODAL FACILITIES AND TRANSIT SITES" & vbCrLf & _
                          "  o Enter Rail, Air, Port Facilities OR Transit Sites" & vbCrLf & _
                          "  o Intermodal/Transit Site 'Mode' can be Road or Rail" & vbCrLf & _
                          "  o DC/Supplier 'Mode' must be Intermodal/Transit" & vbCrLf & _
                          "  o Run Network Optimization" & vbCrLf & _
                          "  o Link Intermodal Site to DC/Supplier using Region Code" & vbCrLf & _
                          "      otherwise, Logix Selects Optimal Site if Region blank or '*'"
    End Sub

    ''' <summary>
    ''' Cross-dock hover: instructions for modelling cross docks.
    ''' </summary>
    Private Sub lblSCMCrossDocksVisible(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbCrossDocks.MouseHover
        lblSCMHint.Visible = True
        lblSCMHint.Text = "Click to Enter"

        Me.RadInbXDock.Visible = False
        Me.RadOutbXDock.Visible = False

        txtModeler.Text = "HOW TO MODEL CROSS DOCKS" & vbCrLf & _
                          "  o Enter DCS and Candidate/Selected Cross Docks" & vbCrLf & _
                          "  o Select Cross Dock Optimization Option" & vbCrLf & _
                          "  o Enter 'Number of Sites' = DCs + Selected Cross Docks" & vbCrLf & _
                          "  o Run Network Optimization for XDOCK or DC/Direct" & vbCrLf & _
                          "  o Check 'Solve/Cross Dock/Forced' for All XDOCK"
    End Sub

    ''' <summary>
    ''' The DC text embeds txtSize.Text as it is at hover time, so it follows the current size unit
    ''' name.
    ''' </summary>
    Private Sub lblSCMDCsVisible(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbDCs.MouseHover
        lblSCMHint.Visible = True
        lblSCMHint.Text = "Click to Enter"

        Me.RadInbXDock.Visible = False
        Me.RadOutbXDock.Visible = False

        txtModeler.Text = "HOW TO ADD DCs" & vbCrLf & _
                          "  o Enter Any Existing and Candidate Distribution Centers" & vbCrLf & _
                          "  o Enter DC Capacity by Product in '" & txtSize.Text & "' Units" & vbCrLf & _
                          "  o 'Select' Any DCs you want in the solution or model" & vbCrLf & _
                          "  o Enter Number of Sites OR Optimize Number AND Location" & vbCrLf & _
                          "  o Link DCs/Customers using Region Codes (Sim only)" & vbCrLf & _
                          "  o Run Any Optimization or Simulation Model." & vbCrLf & _
                          "  o Use Greenfield or Proximity Option to Fine Tune Solution."
    End Sub
    ''' <summary>
    ''' pbFleet.MouseHover is also handled by txtSCMFleetVisible, so both handlers run on the same
    ''' hover.
    ''' </summary>
    Private Sub lblSCMFleetVisible(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbFleet.MouseHover
        lblSCMHint.Visible = True
        lblSCMHint.Text = "Click to Enter"

        Me.RadInbXDock.Visible = False
        Me.RadOutbXDock.Visible = False

        txtModeler.Text = "TRANSPORTATION OPTIMIZATION" & vbCrLf & _
                          "  o Enter all Vehicle Types and Specifications" & vbCrLf & _
                          "  o Enter AND 'Select' Distribution Centers/Depots" & vbCrLf & _
                          "  o Link Vehicle Type and DC/Depot Vehicle Type codes." & vbCrLf & _
                          "  o Link Customer/Orders to DC/Depots using Region Code" & vbCrLf & _
                          "  o Run Transport Simulation or Transport/Route Optimization"
    End Sub

    ''' <summary>
    ''' Like the DC text, the customer instructions embed the current size unit from txtSize.
    ''' </summary>
    Private Sub lblSCMCustomersVisible(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbCustomers.MouseHover
        lblSCMHint.Visible = True
        lblSCMHint.Text = "Click to Enter"

        Me.RadInbXDock.Visible = False
        Me.RadOutbXDock.Visible = False

        txtModeler.Text = "HOW TO ADD CUSTOMERS" & vbCrLf & _
                          "  o Enter Customers, Demand, Size and Count by Product" & vbCrLf & _
                          "  o Enter 'Size' Data in '" & txtSize.Text & "' Units" & vbCrLf & _
                          "  o Filter data by Region, Product, Boundary or Group" & vbCrLf & _
                          "  o Run Optimization Option" & vbCrLf & _
                          "  o 'Select' only those Customers you want in the model" & vbCrLf & _
                          "       otherwise, all Customers will be included."
    End Sub

    ''' <summary>
    ''' One handler for leaving any of the eight picture boxes: it hides the hint and keeps the
    ''' cross-dock radio buttons hidden; txtModeler keeps the last instructions.
    ''' </summary>
    Private Sub lblSCMHintHide(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbSuppliers.MouseLeave, pbPorts.MouseLeave, pbWhses.MouseLeave, pbIntermodal.MouseLeave, _
                                                                                            pbCrossDocks.MouseLeave, pbDCs.MouseLeave, pbFleet.MouseLeave, pbCustomers.MouseLeave
        lblSCMHint.Visible = False

        Me.RadInbXDock.Visible = False
        Me.RadOutbXDock.Visible = False
    End Sub

    ''' <summary>
    ''' Runs alongside lblSCMFleetVisible for pbFleet and also covers the vehicles menu item; it
    ''' only hides the two cross-dock radio buttons.
    ''' </summary>
    Private Sub txtSCMFleetVisible(ByVal sender As Object, ByVal e As System.EventArgs) Handles VehiclesToolStripMenuItem.MouseHover, pbFleet.MouseHover
        Me.RadInbXDock.Visible = False
        Me.RadOutbXDock.Visible = False

    End Sub

    ''' <summary>
    ''' Paired with the leave handlers; it hides the same two radio buttons when the pointer leaves
    ''' the fleet box or vehicles menu item.
    ''' </summary>
    Private Sub txtSCMFleetHide(ByVal sender As Object, ByVal e As System.EventArgs) Handles VehiclesToolStripMenuItem.MouseLeave, pbFleet.MouseLeave
        Me.RadInbXDock.Visible = False
        Me.RadOutbXDock.Visible = False

    End Sub

    'DOES THE SCM Actions
    Private Sub AddTypes(ByVal intType As Integer)
        ' Remembers whether the add button was visible so it can be restored after the forced
        ' click below.
        Dim blnAddtoolbaron As Boolean

        If TSBAdd.Visible = True Then
            blnAddtoolbaron = True
        Else
            blnAddtoolbaron = False
        End If

        ' Ticks only the menu item whose code equals intType and unticks the rest. Code 10
        ' (intermodal) matches none of these checks, so it leaves every item unticked.
        If Not intType = 1 Then
            FreightRatesToolStripMenuItem.Checked = False
        Else
            FreightRatesToolStripMenuItem.Checked = True
        End If
        If Not intType = 24 Then
            VehiclesToolStripMenuItem.Checked = False
        Else
            VehiclesToolStripMenuItem.Checked = True
        End If
        If Not intType = 2 Then
            SuppliersPlantsToolStripMenuItem.Checked = False
        Else
            SuppliersPlantsToolStripMenuItem.Checked = True
        End If
        If Not intType = 8 Then
            PortsInTransitToolStripMenuItem.Checked = False
        Else
            PortsInTransitToolStripMenuItem.Checked = True
        End If
        If Not intType = 4 Then
            XDockToolStripMenuItem.Checked = False
        Else
            XDockToolStripMenuItem.Checked = True
        End If
        If Not intType = 14 Then
            WhseRDCsToolStripMenuItem.Checked = False
        Else
            WhseRDCsToolStripMenuItem.Checked = True
        End If
        If Not intType = 16 Then
            DistributionCentersToolStripMenuItem.Checked = False
        Else
            DistributionCentersToolStripMenuItem.Checked = True
        End If
        If Not intType = 32 Then
            CustomersToolStripMenuItem.Checked = False
        Else
            CustomersToolStripMenuItem.Checked = True
        End If
        If Not intType = 0 Then
            DefaultsToolStripMenuItem.Checked = False
        Else
            DefaultsToolStripMenuItem.Checked = True
        End If

        ' Any open site-details control is taken off pnlMain and disposed before TSBAdd is
        ' clicked, and the field is set to Nothing.
        If Not objSiteDetails Is Nothing Then
            Me.pnlMain.Controls.Remove(objSiteDetails)
            objSiteDetails.Dispose()
            objSiteDetails = Nothing
        End If

        ' Like TSBShow in the search, TSBAdd must be visible for PerformClick to raise its Click
        ' handlers.
        TSBAdd.Visible = True
        TSBAdd.PerformClick()

        'Backto Original State
        TSBAdd.Visible = blnAddtoolbaron
    End Sub

    Private Sub CapacityLimitsONToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxCapLimits.CheckedChanged
        ' Turning limits off sets CapLimitsOn, disables the overload choices, recolours the
        ' quantity box and, in the Sourcing design view, swaps in the matching picture.
        If Not cbxCapLimits.Checked Then

            CapLimitsOn = False
            cbxCapLimits.Text = "Capacity Limits OFF"
            tsCurrentSolutionText("Msg", "                                                  Msg: DC 'Capacity Limits' is OFF")

            rad0_Overload.Enabled = False
            rad10_Overload.Enabled = False
            rad20_Overload.Enabled = False
            rad_CapLimit.Enabled = False
            tbxCapOverload.Enabled = False

            cbxQty.BackColor = Background_Color_Green_or_Cyan

            'SHOW PICTURE
            If lblShow_DesignCenter = "Sourcing" Then
                ' The picture is looked up under the 32-bit path, then the 64-bit path, then
                ' FilePath, and the first match wins.
                strfile = "DC Capacity Limits_OFF.png"
                Dim oldImage As Image = pnlLogixDesign_Simulation.BackgroundImage
                If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) = True Then
                    pnlLogixDesign_Simulation.BackgroundImage = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) = True Then
                    pnlLogixDesign_Simulation.BackgroundImage = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) = True Then
                    pnlLogixDesign_Simulation.BackgroundImage = Image.FromFile(FilePath & FilePathFolder & "Data\" & strfile)
                End If
                ' The previous image is disposed only if it was actually replaced; when no file
                ' exists, BackgroundImage is still the old image and stays in use.
                If oldImage IsNot Nothing AndAlso oldImage IsNot pnlLogixDesign_Simulation.BackgroundImage Then oldImage.Dispose()
            End If
        ElseIf cbxCapLimits.Checked Then
            ' Turning limits on re-enables the overload radio buttons and percentage box so one of
            ' them can set CapLimitOverload.
            CapLimitsOn = True
            cbxCapLimits.Text = "Capacity Limits ON"
            rad0_Overload.Enabled = True
            rad10_Overload.Enabled = True
            rad20_Overload.Enabled = True
            rad_CapLimit.Enabled = True
            tbxCapOverload.Enabled = True
            cbxQty.BackColor = Color.Yellow

            tsCurrentSolutionText("Msg", "                                                  Msg: DC 'Capacity Limits' is ON")

            'SHOW PICTURE
            If lblShow_DesignCenter = "Sourcing" Then
                ' Same three-location lookup and old-image disposal as the OFF picture above.
                strfile = "DC Capacity Limits_ON.png"
                Dim oldImage As Image = pnlLogixDesign_Simulation.BackgroundImage
                If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) = True Then
                    pnlLogixDesign_Simulation.BackgroundImage = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) = True Then
                    pnlLogixDesign_Simulation.BackgroundImage = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strfile)
                ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) = True Then
                    pnlLogixDesign_Simulation.BackgroundImage = Image.FromFile(FilePath & FilePathFolder & "Data\" & strfile)
                End If
                If oldImage IsNot Nothing AndAlso oldImage IsNot pnlLogixDesign_Simulation.BackgroundImage Then oldImage.Dispose()
            End If
        End If
        ' The button colour mirrors the checkbox state after either branch.
        If cbxCapLimits.Checked Then
            btnDCCapacityLimits.BackColor = Background_Color_Lime_or_Cyan
        Else
            btnDCCapacityLimits.BackColor = Color.WhiteSmoke
        End If

    End Sub

    ''' <summary>
    ''' Handles CheckedChanged for all four radio buttons, so it runs for both the button being
    ''' cleared and the one being checked. Reading the Checked properties in order settles on the
    ''' checked one.
    ''' </summary>
    Private Sub radOverload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad0_Overload.CheckedChanged, rad10_Overload.CheckedChanged, rad20_Overload.CheckedChanged, rad_CapLimit.CheckedChanged
        If rad0_Overload.Checked Then
            'Logix Default is 0-10% Capacity Window
            Me.tbxCapOverload.Text = "User Defined %"
            CapLimitOverload = 0

        ElseIf rad10_Overload.Checked Then
            'Logix is allowed to "Try" to exceed usable capacity by 10%
            'e.g. if DC has 1000 usuable capacity we can exceed it by 10%
            Me.tbxCapOverload.Text = "User Defined %"
            CapLimitOverload = 10

        ElseIf rad20_Overload.Checked Then
            'Logix is allowed to "Try" to exceed usable capacity by 20%
            'e.g. if DC has 1000 usuable capacity we can exceed it by 20%
            Me.tbxCapOverload.Text = "User Defined %"
            CapLimitOverload = 20

        ElseIf rad_CapLimit.Checked Then
            ' Clearing the box also raises TextChanged, so CapLimitOverload is 30 until the user
            ' types a number.
            Me.tbxCapOverload.Text = String.Empty
            'Logix is allowed to "TRY" to exceed usable capacity by some given percentage
            'e.g. if DC has 1000 usuable capacity we can exceed it by 0-30%
            Me.tbxCapOverload.Focus()
        End If
    End Sub

    Private Sub TSBCapLimit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxCapOverload.TextChanged
        ' A typed percentage becomes CapLimitOverload; text that is not numeric, or a number CInt
        ' cannot hold, gives 30.
        Try
            If IsNumeric(tbxCapOverload.Text) Then
                CapLimitOverload = CInt(tbxCapOverload.Text)
            Else
                CapLimitOverload = 30
            End If

        Catch ex As Exception
            CapLimitOverload = 30
        End Try
    End Sub

    Private Sub Label_RadiusofService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label26.Click, btnSvcRadius_Options.Click
        ' The hover handler sets Label26 to "Info OR Limits", so a click right after hovering
        ' always takes this first branch. Clicking again toggles between Info Only (constraint 1,
        ' options checkbox ticked) and Strict Limits (constraint 3, checkbox cleared).
        If Label26.Text = "Radius of Service" Or Label26.Text = "Strict Limits" Or Label26.Text = "Info OR Limits" Then
            Label26.Text = "Info Only"

            Me.cbxSvcRadius_Options.Checked = True
            SrvRadiusConstraint = 1

            lblMaxSrvRadius.Text = "Info Only"

        ElseIf Label26.Text = "Info Only" Then
            Label26.Text = "Strict Limits"

            Me.cbxSvcRadius_Options.Checked = False
            SrvRadiusConstraint = 3

            lblMaxSrvRadius.Text = "Svc Radius"

        End If
    End Sub

    Private Sub Label_RadiusofService_Hover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label26.MouseHover
        ' Hovering changes the label text that the click handler above tests.
        Label26.Text = "Info OR Limits"
    End Sub

    Private Sub InfoOnlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSvcInfoOnly.Click
        ' Each service-radius radio button sets one SrvRadiusConstraint code and a short label: 1
        ' info only, 2 closest site, 3 strict limits, 4 omit violations. The options checkbox is
        ' ticked only for code 1.
        Me.cbxSvcRadius_Options.Checked = True
        SrvRadiusConstraint = 1

        lblMaxSrvRadius.Text = "Info Only"

    End Sub

    Private Sub SrvRadiusStrictLimits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSvcStrictLimits.Click
        ' Strict limits: constraint code 3, options checkbox cleared.
        Me.cbxSvcRadius_Options.Checked = False
        SrvRadiusConstraint = 3

        lblMaxSrvRadius.Text = "Svc Radius"

    End Sub

    Private Sub SrvRadiusClosestSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSvcClosestSite.Click
        ' Closest site: constraint code 2, options checkbox cleared.
        Me.cbxSvcRadius_Options.Checked = False
        SrvRadiusConstraint = 2

        lblMaxSrvRadius.Text = "Closest"

    End Sub

    Private Sub OmitSvcViolationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSvcOmitSvcViolations.Click
        ' Omit violations: constraint code 4, options checkbox cleared.
        Me.cbxSvcRadius_Options.Checked = False
        SrvRadiusConstraint = 4

        lblMaxSrvRadius.Text = "Omit"

    End Sub


    Private Sub cbxOptOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxOptOn.CheckedChanged

        ' intOpt100Pt is 100 when the box is checked and 99 when it is not. Label4 then reads "AI
        ' Assist" or "Optimum" to match.
        If cbxOptOn.Checked Then            'Optimum Solution Flag is on
            intOpt100Pt = 100

            ' The load-factor fields are shown only for solutions 7 and 8; this handler never
            ' hides them again.
            If (mCurrentSolution = 7) Or (mCurrentSolution = 8) Then
                Me.tbxLoadFactor.Visible = True
                Me.lblLoadFactor.Visible = True
            End If
            Me.Label4.Text = "AI Assist"
        Else
            intOpt100Pt = 99
            Me.Label4.Text = "Optimum"
        End If
        ' mSite starts at 9999 and is shown in lblIterations after PreOpt_Sort_Routine returns, so
        ' the label reads 9999 unless the routine changes it through its parameter.
        Dim mSite As Integer = 9999

        Call PreOpt_Sort_Routine(mSite)

        Me.lblIterations.Text = mSite.ToString
    End Sub

End Class
