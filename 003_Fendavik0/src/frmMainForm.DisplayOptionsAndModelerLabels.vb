' Event handlers on the main form's display-options and modeler-label area turn clicks, check
' changes and mouse hovers into the form's shared mode fields and into control sizes, visibility
' and status-strip help text. The mode fields cover distance or time reporting, the map key,
' display scale, the site type to add and diagnostics settings. Most handlers only write those
' fields and hand the real work to other form methods such as Maps, AddTypes, AddDistanceFromTo
' and tsCurrentSolutionText. Panel sizing depends on DisplaySizeX and DisplaySizeY being set by
' the display-options handler before the slide button or a repaint recomputes
' DisplayParameterSizeX and DisplayParameterSizeY. The report and map-object checked lists act as
' single-choice lists because each selection change unchecks the other items.
Imports System.Math
Imports System.Double
Imports System.Data.SqlServerCe ' project | add reference | .Net | System.Data.SqlServerCE

Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports System.Text 'new 11.20.2016
Imports Fendavik._0.Database1DataSet

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unchecks each of the five customer boxes that is checked, then runs the menu command by its
    ''' text. Boxes that are already unchecked are left alone, so no extra CheckedChanged events are
    ''' raised for them.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles lblClearAllCustomers.Click
        If cbx1.Checked = True Then cbx1.Checked = False
        If cbx2.Checked = True Then cbx2.Checked = False
        If cbx3.Checked = True Then cbx3.Checked = False
        If cbx4.Checked = True Then cbx4.Checked = False
        If cbx5.Checked = True Then cbx5.Checked = False
        SelectToolStripMenuItem("Deselect ALL Customers")
    End Sub

    ''' <summary>
    ''' Every handled item is reread on each selection change and its flag reassigned, so the fields
    ''' follow the current check states and not just the item clicked. Item 0 is inverted: checking
    ''' it sets mShowCustomersWithNoDemand to False.
    ''' </summary>
    Private Sub cbxDisplayOptions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxDisplayOptions.SelectedIndexChanged
        If cbxDisplayOptions.GetItemChecked(0) = True Then mShowCustomersWithNoDemand = False Else mShowCustomersWithNoDemand = True 'added 8.14.2012
        If cbxDisplayOptions.GetItemChecked(1) = True Then mHideDCwithNoDemand = True Else mHideDCwithNoDemand = False 'added 5.6.2015
        ' Checking item 2 hides the modeler panel and its toolbar entries and triggers the Add
        ' toolbar action. Nothing in this block runs when item 2 is unchecked.
        If cbxDisplayOptions.GetItemChecked(2) = True Then
            pnlDisplayParameters.Visible = False 'pnlModeler
            TSBModeler.Visible = False
            tsSupplyChainModeler.Visible = False
            ' TSBAdd is made visible only for the PerformClick call, so the click is raised, and
            ' is then hidden again so it stays out of view.
            If TSBAdd.Visible = False Then
                TSBAdd.Visible = True
                TSBAdd.PerformClick()
                TSBAdd.Visible = False
            End If
        End If
        ' Extended detail turns on only with the premium flag or one of two mLannoTro values.
        ' Without them the requirement message appears and mLogix_ExtendedDetail keeps its
        ' previous value. Unchecking item 3 always clears the flag.
        If cbxDisplayOptions.GetItemChecked(3) = True Then
            If mPremiumVersion = True Or mLannoTro = 9 Or mLannoTro = 3 Then
                ' The 53-space prefix is shared by most status messages in this file, so their
                ' text starts at the same offset in the status strip.
                mLogix_ExtendedDetail = True : tsCurrentSolutionText("Msg", Space(53) & "Msg:  PREDICTIVE ANALYTICS ON ... show comparative analysis of customer distribution costs and service level.")
            Else
                tsCurrentSolutionText("Msg", Space(53) & "Msg:  PREDICTIVE ANALYTICS Detail Reporting requires LannoTro Premium Version or Predictive Analytics Version")
            End If
        Else
            mLogix_ExtendedDetail = False : tsCurrentSolutionText("Msg", Space(53) & "Msg:  EXTENDED REPORTING ON ... highlight changes in customer distribution patterns and display Region ID.")
        End If
        If cbxDisplayOptions.GetItemChecked(4) = True Then
            mCityStateFillON = True
        Else
            mCityStateFillON = False
        End If
        ' HomeToolStripMenuItem is clicked before the five site buttons are shown, and the site
        ' list's own buttons are then synced to btnNew.
        If cbxDisplayOptions.GetItemChecked(5) = True Then
            HomeToolStripMenuItem.PerformClick()
            btnNew.Visible = True
            btnShowList.Visible = True
            btnAddSites.Visible = True
            btnCopySites.Visible = True
            btnMaps.Visible = True
            ' objSiteList is only touched while pnlMain hosts it. Reading btnNew.Visible returns
            ' the effective state in WinForms, which is False while any parent is hidden, so the
            ' list's buttons follow what is really on screen.
            If pnlMain.Controls.Contains(objSiteList) = True Then
                If btnNew.Visible = True Then objSiteList.btnAnalysis.Visible = True Else objSiteList.btnAnalysis.Visible = False
                If btnNew.Visible = True Then objSiteList.btnShowDetails.Visible = True Else objSiteList.btnShowDetails.Visible = False
            End If

        Else
            btnNew.Visible = False
            btnShowList.Visible = False
            btnAddSites.Visible = False
            btnCopySites.Visible = False
            btnMaps.Visible = False
            If pnlMain.Controls.Contains(objSiteList) = True Then
                If btnNew.Visible = True Then objSiteList.btnAnalysis.Visible = True Else objSiteList.btnAnalysis.Visible = False
                If btnNew.Visible = True Then objSiteList.btnShowDetails.Visible = True Else objSiteList.btnShowDetails.Visible = False
            End If
        End If

        ' The refresh setting is stored both in mRefreshListingON and, when the site list is
        ' displayed, on the list itself, which keeps its own copy.
        If cbxDisplayOptions.GetItemChecked(9) = True Then
            mRefreshListingON = True
            If pnlMain.Controls.Contains(objSiteList) = True Then objSiteList.RefreshListingON = True
        Else
            mRefreshListingON = False
            If pnlMain.Controls.Contains(objSiteList) = True Then objSiteList.RefreshListingON = False
        End If
        ' AutoSaveON simply mirrors item 7 on every selection change.
        If cbxDisplayOptions.GetItemChecked(7) = True Then
            AutoSaveON = True
        Else
            AutoSaveON = False
        End If
        ' Item 8 enlarges the display by 133% horizontally and 123% vertically. Every size below
        ' is derived from DisplaySizeX and DisplaySizeY.
        If cbxDisplayOptions.GetItemChecked(8) = True Then 'New Window Display Size 133%x123%
            DisplaySizeX = 1.33D : DisplaySizeY = 1.23D : DisplaySizeON = True
            ' The values held in the fields are scaled, not fixed base sizes. Starting from 595 by
            ' 530, the result is 791 by 652, because Convert.ToInt32 rounds 791.35 and 651.9 to
            ' the nearest integer. The Else branch multiplies by 1, so it keeps whatever the
            ' fields already hold.
            DisplayParameterSizeX = Convert.ToInt32(DisplayParameterSizeX * DisplaySizeX) 'new 4.3.2013
            DisplayParameterSizeY = Convert.ToInt32(DisplayParameterSizeY * DisplaySizeY) 'new 4.3.2013
            ' The modeler panel uses fixed bases. 280 by 530 becomes 372 by 652 at this scale,
            ' from 372.4 and 651.9 rounded.
            pnlmodelerSizeX = Convert.ToInt32(280 * DisplaySizeX) 'new 4.3.2013
            pnlmodelerSizeY = Convert.ToInt32(530 * DisplaySizeY) 'new 4.3.2013
            ' At the larger scale Panel8 sits 5 pixels lower than in the normal layout, which uses
            ' y = 1.
            Dim p As New Point(-4, 6)
            Panel8.Location = p
            Dim s As New Size(DisplayParameterSizeX, DisplayParameterSizeY)
            pnlDisplayParameters.Size = s
            ' The wider letter spacing keeps the filter letters lined up over the enlarged
            ' controls. The Else branch restores three spaces per gap.
            lblProductFilter.Text = "A    B    C    D    E"
        Else
            DisplaySizeX = 1 : DisplaySizeY = 1 : DisplaySizeON = False
            DisplayParameterSizeX = Convert.ToInt32(DisplayParameterSizeX * DisplaySizeX) 'restore 4.3.2013
            DisplayParameterSizeY = Convert.ToInt32(DisplayParameterSizeY * DisplaySizeY) 'restore 4.3.2013
            pnlmodelerSizeX = Convert.ToInt32(280 * DisplaySizeX) 'restore 4.3.2013
            pnlmodelerSizeY = Convert.ToInt32(530 * DisplaySizeY) 'restore 4.3.2013
            Dim p As New Point(-4, 1)
            Panel8.Location = p
            Dim s As New Size(DisplayParameterSizeX, DisplayParameterSizeY)
            pnlDisplayParameters.Size = s
            lblProductFilter.Text = "A   B   C   D   E"
        End If
    End Sub

    ''' <summary>
    ''' Fills a new SiteLocation table from the database through the generated table adapter. Each
    ''' row's SiteCategories value is decoded with ReadSiteCategory.
    ''' </summary>
    Private Sub SourcingDiagnostics()
        ' *******  The flowing code formats the listing of Sites
        Dim SiteLocationTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter() 'generated code fills table
        Dim dsSitesMaster As Database1DataSet.SiteLocationDataTable = New Database1DataSet.SiteLocationDataTable() 'generated code fills table
        SiteLocationTableAdapter.Fill(dsSitesMaster) 'generated code fills table
        Dim r As Integer = 0
        For Each items As Database1DataSet.SiteLocationRow In dsSitesMaster.Rows
            ' Rows whose decoded category is 2 or 3 are listed as old and new site name joined by
            ' two spaces. Entries are appended to whatever lstbxMasterData already holds.
            Dim siteCategoriesValue As Integer = ReadSiteCategory(items.SiteCategories, "SiteCategories")
            If siteCategoriesValue = 2 Or siteCategoriesValue = 3 Then
                lstbxMasterData.Items.Add(items.SiteName & "  " & items.NewSiteName)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Each selected item unchecks the other four and sets a fixed flag combination. Item 0 shows
    ''' distance with stem miles. Item 1 shows time. Item 2 shows time plus mDeliveryTime. Item 3
    ''' shows distance plus mTotalNetwork. Item 4 shows distance with mStemDistance off. lblDist
    ''' shows a short tag for the active mode.
    ''' </summary>
    Private Sub cbxReportDisplay_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxReportDisplay.SelectedIndexChanged
        If cbxReportDisplay.GetSelected(0) = True Then
            cbxReportDisplay.SetItemChecked(1, False) : cbxReportDisplay.SetItemChecked(2, False) : cbxReportDisplay.SetItemChecked(3, False) : cbxReportDisplay.SetItemChecked(4, False)
            mShowDistance = True : mShowTime = False : mStemDistance = True : mDeliveryTime = False : mTotalNetwork = False
            cbxDist.BackColor = Background_Color_Green_or_Cyan : cbxDist.Checked = True : lblDist.Text = "Dist" : lblDist.Visible = True
            ' When lockDisplayON is set, the user's detail and inbound or outbound choices are
            ' kept. Otherwise this mode forces the detailed view with both directions.
            If lockDisplayON = False Then
                radDetail.Checked = True : cbxShowInbound.Checked = True : cbxShowOutbound.Checked = True
            End If
            radBrief.Enabled = True : tsCurrentSolutionText("Msg", Space(53) & "Msg:  Reports show Distance in miles or kilometers (eg., 720 miles). Rate Optimization includes additional stop route miles.")
        End If

        If cbxReportDisplay.GetSelected(1) = True Then
            cbxReportDisplay.SetItemChecked(0, False) : cbxReportDisplay.SetItemChecked(2, False) : cbxReportDisplay.SetItemChecked(3, False) : cbxReportDisplay.SetItemChecked(4, False)
            mShowDistance = False : mShowTime = True : mStemDistance = True : mDeliveryTime = False : mTotalNetwork = False
            cbxDist.BackColor = Background_Color_Green_or_Cyan : lblDist.Text = "Time" : lblDist.Visible = True : cbxDist.Checked = True
            tsCurrentSolutionText("Msg", Space(53) & "Msg:  Reports show Time in days or partial days (eg., 1.2 days).")
            If lockDisplayON = False Then
                radDetail.Checked = True : cbxShowInbound.Checked = True : cbxShowOutbound.Checked = True
            End If
            radBrief.Enabled = True
        End If

        ' Item 2 uses the same time and stem flags as item 1. Only mDeliveryTime differs, and the
        ' reports read it to format time as days plus hours and minutes.
        If cbxReportDisplay.GetSelected(2) = True Then
            cbxReportDisplay.SetItemChecked(0, False) : cbxReportDisplay.SetItemChecked(1, False) : cbxReportDisplay.SetItemChecked(3, False) : cbxReportDisplay.SetItemChecked(4, False)
            cbxDist.BackColor = Background_Color_Green_or_Cyan : lblDist.Text = "DelTm" : lblDist.Visible = True : cbxDist.Checked = True
            mTotalNetwork = False
            mDeliveryTime = True
            mShowDistance = False : mShowTime = True : mStemDistance = True
            If lockDisplayON = False Then
                radDetail.Checked = True : cbxShowInbound.Checked = True : cbxShowOutbound.Checked = True
            End If
            radBrief.Enabled = True : tsCurrentSolutionText("Msg", Space(53) & "Msg:  Reports show Time in Days + Hours and Minutes (eg., 1d 5:45).")
        End If
        ' Unlike items 0 to 2, this mode leaves radDetail and the inbound or outbound boxes as
        ' they are, whatever lockDisplayON holds.
        If cbxReportDisplay.GetSelected(3) = True Then 'network distances and delivery times
            cbxReportDisplay.SetItemChecked(0, False) : cbxReportDisplay.SetItemChecked(1, False) : cbxReportDisplay.SetItemChecked(2, False) : cbxReportDisplay.SetItemChecked(4, False) 'changed 6.5.2014
            mShowDistance = True : mShowTime = False : mStemDistance = True : mDeliveryTime = False : mTotalNetwork = True 'changed 6.5.2014
            cbxDist.BackColor = Background_Color_Green_or_Cyan : lblDist.Text = "Net" : lblDist.Visible = True : cbxDist.Checked = True
            radBrief.Enabled = True : tsCurrentSolutionText("Msg", Space(53) & "Msg:  Rate Optimization shows Multi-Stop Truckload rates from Origin to Final Destination Only excluding additional stop route miles.")
        End If
        ' This mode ignores lockDisplayON: it always forces detail with both directions and
        ' disables radBrief. It also marks cbxDist red instead of the shared background color.
        If cbxReportDisplay.GetSelected(4) = True Then
            cbxReportDisplay.SetItemChecked(0, False) : cbxReportDisplay.SetItemChecked(1, False) : cbxReportDisplay.SetItemChecked(2, False) : cbxReportDisplay.SetItemChecked(3, False)
            mShowDistance = True : mShowTime = False : mDeliveryTime = False : mStemDistance = False : mTotalNetwork = False 'changed 6.5.2014
            cbxDist.BackColor = Color.Red : lblDist.Text = "NoStem" : lblDist.Visible = True : cbxDist.Checked = True
            radDetail.Checked = True : cbxShowInbound.Checked = True : cbxShowOutbound.Checked = True : radBrief.Enabled = False
            tsCurrentSolutionText("Msg", Space(53) & "Msg:  Fleet Deployment shows Multi-Stop Truckload distances excluding Stem Miles from/to the Origin.")
        End If

    End Sub

    ''' <summary>
    ''' All eight checks are cleared first, so only the selected item ends up checked. MapKey is set
    ''' to that item's fixed code, and Maps is called to redraw with it.
    ''' </summary>
    Private Sub cbxDisplayObjects_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxDisplayObjects.SelectedIndexChanged
        cbxDisplayObjects.SetItemChecked(0, False) : cbxDisplayObjects.SetItemChecked(1, False) : cbxDisplayObjects.SetItemChecked(2, False) : cbxDisplayObjects.SetItemChecked(3, False) : cbxDisplayObjects.SetItemChecked(4, False) : cbxDisplayObjects.SetItemChecked(5, False) : cbxDisplayObjects.SetItemChecked(6, False) : cbxDisplayObjects.SetItemChecked(7, False) '4.15.2012
        If cbxDisplayObjects.GetSelected(0) = True Then
            cbxDisplayObjects.SetItemChecked(0, True) : MapKey = 0 : cbxDetail.BackColor = Background_Color_Green_or_Cyan : Maps() 'new showlabels 8.22.2012 - new 4.15.2012
        ElseIf cbxDisplayObjects.GetSelected(1) = True Then
            cbxDisplayObjects.SetItemChecked(1, True) : MapKey = 2 : cbxDetail.BackColor = Color.Yellow : Maps() 'showlabels
        ElseIf cbxDisplayObjects.GetSelected(2) = True Then
            cbxDisplayObjects.SetItemChecked(2, True) : MapKey = 16 : cbxDetail.BackColor = Color.Yellow : Maps() 'showlabels 'picturebox 
        ElseIf cbxDisplayObjects.GetSelected(3) = True Then
            cbxDisplayObjects.SetItemChecked(3, True) : MapKey = 32 : cbxDetail.BackColor = Color.Yellow : Maps() 'showlabels 'picturebox
        ElseIf cbxDisplayObjects.GetSelected(4) = True Then
            cbxDisplayObjects.SetItemChecked(4, True) : MapKey = 7 : cbxDetail.BackColor = Color.Yellow : Maps() 'showlabels 'picturebox
        ElseIf cbxDisplayObjects.GetSelected(5) = True Then
            cbxDisplayObjects.SetItemChecked(5, True) : MapKey = 21 : cbxDetail.BackColor = Color.Yellow : Maps() 'showlabels 'picturebox
        ElseIf cbxDisplayObjects.GetSelected(6) = True Then
            cbxDisplayObjects.SetItemChecked(6, True) : MapKey = 1 : cbxDetail.BackColor = Color.Yellow : Maps() 'showlabels
        ElseIf cbxDisplayObjects.GetSelected(7) = True Then
            cbxDisplayObjects.SetItemChecked(7, True) : MapKey = 48 : cbxDetail.BackColor = Color.Yellow : Maps() 'active sites 4.15.2012
        Else
            ' When nothing is selected, item 0 is selected and checked as the default. SetSelected
            ' raises SelectedIndexChanged again, and that nested call takes the first branch.
            cbxDisplayObjects.SetSelected(0, True) : cbxDisplayObjects.SetItemChecked(0, True) : MapKey = 0 : cbxDetail.BackColor = Background_Color_Green_or_Cyan : Maps() 'showlabels 8.22.2012 NEW 4.14.2012 
        End If
    End Sub

    ''' <summary>
    ''' Slides the parameters panel open: width becomes 595 scaled by DisplaySizeX, and height
    ''' follows pnlMain.
    ''' </summary>
    Private Sub Button5_Click_1(sender As Object, e As EventArgs) Handles Button5.Click
        'rightarrow_Click.gif
        Dim p As New Point(DisplayParameterSizeX - 30, 2)
        ' The arrow button is placed 30 pixels inside the width the panel had before this click,
        ' because DisplayParameterSizeX is read before it is recomputed.
        btnDisplayParametersX.Location = p
        DisplayParameterSizeX = Convert.ToInt32(595 * DisplaySizeX) 'restore 4.3.2013
        ' Panels taller than 700 pixels leave a 56-pixel margin; otherwise 516 is used. For
        ' example, a height of 800 gives 744, and at scale 1.23 that becomes 915 (915.12 rounded
        ' on assignment to Integer). A height of 700 gives 516, which becomes 635.
        If pnlMain.Height > 700 Then DisplayParameterSizeY = pnlMain.Height - 56 Else DisplayParameterSizeY = 516
        Dim DisplayParameterSizeY1 As Integer = DisplayParameterSizeY * DisplaySizeY
        Dim s As New Size(DisplayParameterSizeX, DisplayParameterSizeY1)
        pnlDisplayParameters.Size = s 'new 9.14.2013
        'end slide
    End Sub

    ''' <summary>
    ''' Every repaint resets both fields to the scaled base of 595 by 530, which is 791 by 652 at
    ''' the enlarged scale. A value stored by a click handler therefore lasts only until the panel
    ''' next paints.
    ''' </summary>
    Private Sub pnlDisplayParameters_Paint(sender As Object, e As PaintEventArgs) Handles pnlDisplayParameters.Paint
        DisplayParameterSizeX = Convert.ToInt32(595 * DisplaySizeX) 'restore 4.3.2013
        DisplayParameterSizeY = Convert.ToInt32(530 * DisplaySizeY) 'restore 4.3.2013
    End Sub

    Private Sub lblOptIterations_Click(sender As Object, e As EventArgs) Handles lblOptIterations.Click
        ' Toggles between values. A numeric iteration count is replaced with Auto. Otherwise the
        ' last computed count in lblIterations is copied, but only when it is numeric and not 99.
        If IsNumeric(txtOptIterations.Text) Then txtOptIterations.Text = "Auto" Else If IsNumeric(lblIterations.Text) AndAlso CInt(lblIterations.Text) <> 99 Then txtOptIterations.Text = lblIterations.Text
    End Sub

    Private Sub lblOptIterations_MouseHover(sender As Object, e As EventArgs) Handles lblOptIterations.MouseHover
        tsCurrentSolutionText("Msg", Space(53) & "Msg:  Click here to enter the AI computed optimum 'Task Parameters' from the last optimization.")
    End Sub

    Private Sub lblProximityLimit_Click(sender As Object, e As EventArgs) Handles lblProximityLimit.Click
        ' Toggles between values. When the limit already equals lblGMD, it is set to 99999.
        ' Otherwise a numeric lblGMD value is copied in, and a non-numeric one leaves the box
        ' unchanged.
        If lblGMD.Text = tbxProximityLimit.Text Then tbxProximityLimit.Text = "99999" Else If IsNumeric(lblGMD.Text) Then tbxProximityLimit.Text = lblGMD.Text 'new 10.21.2015
    End Sub

    Private Sub lblProximityLimit_MouseHover(sender As Object, e As EventArgs) Handles lblProximityLimit.MouseHover
        tsCurrentSolutionText("Msg", Space(53) & "Msg:  Click here to enter the AI computed or manually entered 'Minimum Distance' for the Proximity Limit.")
    End Sub

    ''' <summary>
    ''' Needs both a selected DC and a selected customer from objSiteList; if either name is empty,
    ''' nothing happens. Each answer chosen blocks a pathway by storing 999999 as its distance.
    ''' </summary>
    Private Sub DistanceFromToToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DistanceFromToToolStripMenuItem.Click
        Dim blockSiteNameFromTo As String = objSiteList.SelectedDCSiteName 'new 2.18.2014
        Dim selectedCustomer As String = objSiteList.SelectedCustomerSiteName 'changed 5.9.2015
        If blockSiteNameFromTo <> "" And selectedCustomer <> "" Then '5.9.2015  
            ' The first prompt offers both directions. Yes blocks both, No moves on to asking
            ' about each direction separately, and Cancel stops.
            Dim x As Integer = MessageBox.Show("   " & blockSiteNameFromTo & " to " & selectedCustomer & vbCrLf & vbCrLf & "     - - - - - - - - -   BOTH   - - - - - - - - -" & vbCrLf & vbCrLf & "   " & selectedCustomer & " to " & blockSiteNameFromTo, "BLOCK SUPPLY CHAIN PATHWAY", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            If x = vbYes Then ' text from
                tsCurrentSolutionText("Msg", Space(53) & "Msg:  Block " & blockSiteNameFromTo & " to " & selectedCustomer & "     - - - - - - - - -   AND   - - - - - - - - -" & selectedCustomer & " to " & blockSiteNameFromTo)
                AddDistanceFromTo(blockSiteNameFromTo, selectedCustomer, "999999")
                AddDistanceFromTo(selectedCustomer, blockSiteNameFromTo, "999999")
            ElseIf x = 7 Then '      - - - - - - - - -   BOTH   - - - - - - - - -
                x = MessageBox.Show("   " & blockSiteNameFromTo & " to " & selectedCustomer, "BLOCK SUPPLY CHAIN PATHWAY", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                If x = vbYes Then ' text from
                    tsCurrentSolutionText("Msg", Space(53) & "Msg:  Block " & blockSiteNameFromTo & " to " & selectedCustomer)
                    AddDistanceFromTo(blockSiteNameFromTo, selectedCustomer, "999999") 'changed 4.29.2015
                ElseIf x = 7 Then ' text from
                    ' This prompt is reached only after No to both directions and No to
                    ' DC-to-customer, so it offers the reverse direction alone.
                    x = MessageBox.Show("   " & selectedCustomer & " to " & blockSiteNameFromTo, "BLOCK SUPPLY CHAIN PATHWAY", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    If x = vbYes Then ' text from
                        tsCurrentSolutionText("Msg", Space(53) & "Msg: Block " & selectedCustomer & " to " & blockSiteNameFromTo)
                        AddDistanceFromTo(selectedCustomer, blockSiteNameFromTo, "999999")
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by the label and the LineWeight control. It uses a 48-space prefix, unlike the other
    ''' messages here.
    ''' </summary>
    Private Sub Label36_MouseHover(sender As Object, e As EventArgs) Handles Label36.MouseHover, LineWeight.MouseHover
        tsCurrentSolutionText("Msg", Space(48) & "Line Weight ...  Solid Outbound/Dashed Inbound   1: Light/Medium   2: Medium/Light   3: Dark/Dark    4: Light/Darker    5: Medium/Darkest")
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on every TextChanged of the diagnostics box. It stores the text
    ''' as the site name to check and sets the interval to 99999, then switches DiagnosticsOn on.
    ''' </summary>
    Private Sub DiagnosticCodeTSB_Click(sender As Object, e As EventArgs) Handles DiagnosticCodeTSB.TextChanged
        Try 'changed 11.1.2015 new 8.16.2015
            mcheckSiteName = DiagnosticCodeTSB.Text : mtimecheck = 99999 '8.11.2015
            ' The interval divided by 60 is shown as minutes: 99999 / 60 gives 1666.65.
            tsCurrentSolutionText("Msg", Space(53) & "Msg:  Status Check every " & (mtimecheck / 60).ToString & "  minutes") '8.11.2015  
            DiagnosticsOn = True '8.11.2015
        Catch ex As Exception
            DiagnosticsOn = False '8.11.2015
            mtimecheck = 30 : mcheckSiteName = "nothing"  '9.4.2015
        End Try '9.4.2015
    End Sub

    Private Sub DiagnosticCodeTSB_Click_1(sender As Object, e As EventArgs) Handles DiagnosticCodeTSB.Click
        ' Clearing the text raises TextChanged, so the handler above also runs with an empty site
        ' name and turns diagnostics on.
        DiagnosticCodeTSB.Text = String.Empty : DiagnosticCodeTSB.Focus() 'new 11.1.2015
    End Sub

    ''' <summary>
    ''' The layover explanation appears on both click and hover.
    ''' </summary>
    Private Sub lblMaxLayoverDays_Click(sender As Object, e As EventArgs) Handles lblMaxLayoverDays.Click, lblMaxLayoverDays.MouseHover
        tsCurrentSolutionText("Msg", Space(53) & "Msg:  Blank - Allow Layovers but Do Not Calculate Layover Cost, 0 - Do Not Allow Layovers, Greater than Zero - Maximum Layovers (may result in an infeasible solution)") 'added 10.21.2011 added cost of 1 layover is 10% of full truckload to compare Ops solutions 
    End Sub

    ''' <summary>
    ''' Each design-center button forwards to its matching radio button through PerformClick, so the
    ''' radio's own click handling and checked state do the work.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles btnDesignCenter_1.Click
        radDesignCenter_1.PerformClick()
    End Sub

    Private Sub btnDesignCenter_2_Click(sender As Object, e As EventArgs) Handles btnDesignCenter_2.Click
        radDesignCenter_2.PerformClick()
    End Sub

    Private Sub btnDesignCenter_3_Click(sender As Object, e As EventArgs) Handles btnDesignCenter_3.Click
        radDesignCenter_3.PerformClick()
    End Sub

    Private Sub btnDesignCenter_4_Click(sender As Object, e As EventArgs) Handles btnDesignCenter_4.Click
        radDesignCenter_4.PerformClick()
    End Sub

    Private Sub btnDesignCenter_5_Click(sender As Object, e As EventArgs) Handles btnDesignCenter_5.Click
        radDesignCenter_5.PerformClick()
    End Sub

    Private Sub lbxGeocodeErrors_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbxGeocodeErrors.SelectedIndexChanged, lbxGeocodeErrors.Click
        Try

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Each "add" label stores a site-type code in the shared addsiteType field and also passes it
    ''' to AddTypes. Code that reads the field later sees the last type chosen. The matching hover
    ''' handlers only show help text.
    ''' </summary>
    Private Sub lblSuppliers_Click(sender As Object, e As EventArgs) Handles lblSuppliers.Click
        addsiteType = 2
        AddTypes(addsiteType)
    End Sub

    Private Sub lblSuppliers_MouseHover(sender As Object, e As EventArgs) Handles lblSuppliers.MouseHover
        tsCurrentSolutionText("Msg", Space(53) & "Msg:  Add Suppliers ... Customize Your Supply Chain.")
    End Sub

    Private Sub lblPorts_Click(sender As Object, e As EventArgs) Handles lblPorts.Click
        addsiteType = 8
        AddTypes(addsiteType)
    End Sub

    Private Sub lblPorts_MouseHover(sender As Object, e As EventArgs) Handles lblPorts.MouseHover
        tsCurrentSolutionText("Msg", Space(53) & "Msg:  Add Ports ... Customize Your Supply Chain.")
    End Sub

    Private Sub lblWhses_Click(sender As Object, e As EventArgs) Handles lblWhses.Click
        addsiteType = 14
        AddTypes(addsiteType)
    End Sub

    Private Sub lblWhses_MouseHover(sender As Object, e As EventArgs) Handles lblWhses.MouseHover
        tsCurrentSolutionText("Msg", Space(53) & "Msg:  Add Centralized Warehouses and Pooling Centers ... Customize Your Supply Chain.")
    End Sub

    Private Sub lblDCs_Click(sender As Object, e As EventArgs) Handles lblDCs.Click
        addsiteType = 16 '11.21.2015
        AddTypes(addsiteType) '14-whse,4-xdock,8-port,16-dc,32-customer,2-factory 'new 1.18.2016
    End Sub

    Private Sub lblDCs_MouseHover(sender As Object, e As EventArgs) Handles lblDCs.MouseHover
        tsCurrentSolutionText("Msg", Space(53) & "Msg:  Add Distribution Centers ... Customize Your Supply Chain.")
    End Sub

    Private Sub lblCrossDocks_Click(sender As Object, e As EventArgs) Handles lblCrossDocks.Click
        addsiteType = 4
        AddTypes(addsiteType)
    End Sub

    Private Sub lblCrossDocks_MouseHover(sender As Object, e As EventArgs) Handles lblCrossDocks.MouseHover
        tsCurrentSolutionText("Msg", Space(53) & "Msg:  Add Cross Docks ... Customize Your Supply Chain.")
    End Sub

    Private Sub lblIntermodals_Click(sender As Object, e As EventArgs) Handles lblIntermodals.Click
        addsiteType = 10
        AddTypes(addsiteType)
    End Sub

    Private Sub lblIntermodals_MouseHover(sender As Object, e As EventArgs) Handles lblIntermodals.MouseHover
        tsCurrentSolutionText("Msg", Space(53) & "Msg:  Add Intermodal and Transit Points ... Customize Your Supply Chain.")
    End Sub

    Private Sub lblVehicles_Click(sender As Object, e As EventArgs) Handles lblVehicles.Click
        addsiteType = 24 'changed to include DTS Site Category 1.18.2016  nothing was listed added vehicles to ptlb
        AddTypes(addsiteType)
        '   8 - Transit Points(required),12 - Warehouses / Ports / Intermodal(required),24 - Customers(required),12 - Cross Docks Transportation Hubs(optional),24 - Distribution Centers(optional),2 - Factory Suppliers(optional) 'max xdok at 8/10/2010
    End Sub

    Private Sub lblVehicles_MouseHover(sender As Object, e As EventArgs) Handles lblVehicles.MouseHover
        tsCurrentSolutionText("Msg", Space(53) & "Msg:  Add Vehicles (Transport Optimization) ... Customize Your Supply Chain.")
    End Sub

    Private Sub lblCustomers_Click(sender As Object, e As EventArgs) Handles lblCustomers.Click
        addsiteType = 32 '11.21.2015
        AddTypes(addsiteType)
    End Sub

    Private Sub lblCustomers_MouseHover(sender As Object, e As EventArgs) Handles lblCustomers.MouseHover
        tsCurrentSolutionText("Msg", Space(53) & "Msg:  Add Customers and Demand Points ... Customize Your Supply Chain.")
    End Sub

    Private Sub lbl_radDesignCenter_6_MouseHover(sender As Object, e As EventArgs) Handles lbl_radDesignCenter_6.MouseHover
        tsCurrentSolutionText("Msg", Space(53) & "Msg:  Display ON/OFF Design Center Side Tabs.")
    End Sub

    ''' <summary>
    ''' Hovering reports the current link state and does not change it. When links are on, it also
    ''' makes lblSourcing visible with its tag; when off, it only clears the label text.
    ''' </summary>
    Private Sub SupplierRegionLink_MouseHover(sender As Object, e As EventArgs) Handles btnSupplierRegionLink.MouseHover
        If boolSupplierRegionLinks = True Then
            tsCurrentSolutionText("Msg", Space(53) & "Msg:  Supplier Region Links are turned ON. Suppliers are linked to corresponding DCs by matching Region IDs.")
            lblSourcing.Visible = True : lblSourcing.Text = "Supply/DC"
        Else
            tsCurrentSolutionText("Msg", Space(53) & "Msg:  Supplier Region Links are turned OFF. Suppliers are NOT linked to corresponding DCs by matching Region IDs.") : lblSourcing.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Flips boolSupplierRegionLinks. The button color and the lblSourcing text mark the new state,
    ''' using WhiteSmoke for off and the shared lime or cyan color for on.
    ''' </summary>
    Private Sub SupplierRegionLink(sender As Object, e As EventArgs) Handles btnSupplierRegionLink.Click
        If boolSupplierRegionLinks = True Then
            boolSupplierRegionLinks = False
            tsCurrentSolutionText("Msg", Space(53) & "Msg:  Supplier Region Links are turned OFF")
            btnSupplierRegionLink.BackColor = Color.WhiteSmoke : lblSourcing.Text = ""
        Else
            boolSupplierRegionLinks = True
            tsCurrentSolutionText("Msg", Space(53) & "Msg:  Supplier Region Links are turned ON")
            btnSupplierRegionLink.BackColor = Background_Color_Lime_or_Cyan : lblSourcing.Visible = True : lblSourcing.Text = "Supply/DC"
        End If
    End Sub

    ''' <summary>
    ''' Hovering expands the objects group to 199 by 201 and its list to 188 by 139, and collapses
    ''' the maps group to 413 by 84. The report, display-option and AI controls keep the same sizes
    ''' in all five hover handlers.
    ''' </summary>
    Private Sub gbxObjects_mousehover(sender As Object, e As EventArgs) Handles gbxObjects.MouseHover 'show list of reports objects available in data grid views
        Dim sizeGBXObjects As New Size(199, 201) : gbxObjects.Size = sizeGBXObjects : Dim sizeGBXObjects2 As New Size(188, 139) : cbxDisplayObjects.Size = sizeGBXObjects2
        Dim sizeCbxMaps As New Size(413, 84) : gbxMaps.Size = sizeCbxMaps : Dim sizegbxmaps2 As New Size(188, 52) : cbxMapDisplay.Size = sizegbxmaps2
        Dim sizegbxreports As New Size(188, 94) : cbxReportDisplay.Size = sizegbxreports
        Dim sizegbxDisplayOptions As New Size(188, 64) : cbxDisplayOptions.Size = sizegbxDisplayOptions
        Dim sizecbxArtificialIntelligence As New Size(200, 49) : cbxArtificialIntelligence.Size = sizecbxArtificialIntelligence
        Dim sizegrpAI_MachineLearningCenter As New Size(210, 84) : grpAI_MachineLearningCenter.Size = sizegrpAI_MachineLearningCenter
    End Sub

    ''' <summary>
    ''' Gives the same layout as hovering the objects group box, so moving the pointer onto the list
    ''' inside it keeps the group expanded.
    ''' </summary>
    Private Sub cbxdisplayobjects_mousehover(sender As Object, e As EventArgs) Handles cbxDisplayObjects.MouseHover
        Dim sizeGBXObjects As New Size(188, 139) : cbxDisplayObjects.Size = sizeGBXObjects : Dim sizeGBXObjects2 As New Size(199, 201) : gbxObjects.Size = sizeGBXObjects2
        Dim sizeCbxMaps As New Size(413, 84) : gbxMaps.Size = sizeCbxMaps : Dim sizegbxmaps2 As New Size(188, 52) : cbxMapDisplay.Size = sizegbxmaps2
        Dim sizegbxreports As New Size(188, 94) : cbxReportDisplay.Size = sizegbxreports
        Dim sizegbxDisplayOptions As New Size(188, 64) : cbxDisplayOptions.Size = sizegbxDisplayOptions
        Dim sizecbxArtificialIntelligence As New Size(200, 49) : cbxArtificialIntelligence.Size = sizecbxArtificialIntelligence
        Dim sizegrpAI_MachineLearningCenter As New Size(210, 84) : grpAI_MachineLearningCenter.Size = sizegrpAI_MachineLearningCenter
    End Sub
    ''' <summary>
    ''' Expands the maps group to 413 by 165, with its list at 188 by 133, and collapses the objects
    ''' group to 199 by 84. Only one of the two groups is expanded at a time.
    ''' </summary>
    Private Sub gbxMaps_mousehover(sender As Object, e As EventArgs) Handles gbxMaps.MouseHover
        Dim sizeCbxMaps As New Size(413, 165) : gbxMaps.Size = sizeCbxMaps : Dim sizegbxmaps2 As New Size(188, 133) : cbxMapDisplay.Size = sizegbxmaps2
        Dim sizeGBXObjects As New Size(199, 84) : gbxObjects.Size = sizeGBXObjects : Dim sizeGBXObjects2 As New Size(188, 49) : cbxDisplayObjects.Size = sizeGBXObjects2
        Dim sizegbxreports As New Size(188, 94) : cbxReportDisplay.Size = sizegbxreports
        Dim sizegbxDisplayOptions As New Size(188, 64) : cbxDisplayOptions.Size = sizegbxDisplayOptions
        Dim sizecbxArtificialIntelligence As New Size(200, 49) : cbxArtificialIntelligence.Size = sizecbxArtificialIntelligence
        Dim sizegrpAI_MachineLearningCenter As New Size(210, 84) : grpAI_MachineLearningCenter.Size = sizegrpAI_MachineLearningCenter
    End Sub

    Private Sub cbxMapDisplay_mousehover(sender As Object, e As EventArgs) Handles cbxMapDisplay.MouseHover
        Dim sizegbxmaps2 As New Size(188, 133) : cbxMapDisplay.Size = sizegbxmaps2 : Dim sizeCbxMaps As New Size(413, 165) : gbxMaps.Size = sizeCbxMaps
        Dim sizeGBXObjects As New Size(199, 84) : gbxObjects.Size = sizeGBXObjects : Dim sizeGBXObjects2 As New Size(188, 49) : cbxDisplayObjects.Size = sizeGBXObjects2
        Dim sizegbxreports As New Size(188, 94) : cbxReportDisplay.Size = sizegbxreports
        Dim sizegbxDisplayOptions As New Size(188, 64) : cbxDisplayOptions.Size = sizegbxDisplayOptions
        Dim sizecbxArtificialIntelligence As New Size(200, 49) : cbxArtificialIntelligence.Size = sizecbxArtificialIntelligence
        Dim sizegrpAI_MachineLearningCenter As New Size(210, 84) : grpAI_MachineLearningCenter.Size = sizegrpAI_MachineLearningCenter
    End Sub

    ''' <summary>
    ''' Hovering the reports group or its list collapses both the maps and objects groups to their
    ''' small sizes. The reports list keeps its fixed 188 by 94.
    ''' </summary>
    Private Sub cbxReportDisplay_MouseHover(sender As Object, e As EventArgs) Handles gbxReports.MouseHover, cbxReportDisplay.MouseHover
        Dim sizeCbxMaps As New Size(413, 84) : gbxMaps.Size = sizeCbxMaps : Dim sizegbxmaps2 As New Size(188, 52) : cbxMapDisplay.Size = sizegbxmaps2
        Dim sizeGBXObjects As New Size(199, 84) : gbxObjects.Size = sizeGBXObjects : Dim sizeGBXObjects2 As New Size(188, 49) : cbxDisplayObjects.Size = sizeGBXObjects2
        Dim sizegbxreports As New Size(188, 94) : cbxReportDisplay.Size = sizegbxreports
        Dim sizegbxDisplayOptions As New Size(188, 64) : cbxDisplayOptions.Size = sizegbxDisplayOptions
        Dim sizecbxArtificialIntelligence As New Size(200, 49) : cbxArtificialIntelligence.Size = sizecbxArtificialIntelligence
        Dim sizegrpAI_MachineLearningCenter As New Size(210, 84) : grpAI_MachineLearningCenter.Size = sizegrpAI_MachineLearningCenter
    End Sub
End Class
