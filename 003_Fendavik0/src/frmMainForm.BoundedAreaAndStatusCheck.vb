' Event handlers on the main form that control the bounded-area (radius) filter, rate
' optimization, report display mode, map display options, status-check timing and bulk site
' selection. The bounded-area panel records a center and radius into form fields and onto
' objSiteList. The Select All and DeSelect All handlers then read those fields to decide which
' SiteLocation rows fall inside the boundary, and write the changed rows back to the database.
' Menu and list handlers mainly translate checked states into shared flags such as mShowDistance,
' mSiteInformation and DiagnosticsOn, which other parts of the form read. The status-check menu
' items share one helper that resets the interval check marks before each caller marks its own
' item.
Option Explicit On

Imports System.Data.SqlServerCe
Imports System.Math
Partial Public Class frmMainForm
    Inherits Form

    ''' <summary>
    ''' The two zip-code menu items act as a pair: each click sets m3DigitZipDefault and checks only
    ''' the clicked item.
    ''' </summary>
    Private Sub DigitZipCodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DigitZipCodeToolStripMenuItem.Click
        m3DigitZipDefault = False
        DigitZipCodeToolStripMenuItem.Checked = True
        DigitZipCodeDefaultToolStripMenuItem.Checked = False
    End Sub

    Private Sub DigitZipCodeDefaultToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DigitZipCodeDefaultToolStripMenuItem.Click
        m3DigitZipDefault = True
        DigitZipCodeToolStripMenuItem.Checked = False
        DigitZipCodeDefaultToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' With mProLogix 9 or 1 this toggles rate optimization and restyles the rates checkbox; with
    ''' any other value it flips the boundary group and the bounded-area panel, each on its own.
    ''' </summary>
    Private Sub BoundedAreaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If mProLogix = 9 Or mProLogix = 1 Then 'RO on
            If mRateOptimization = False Then
                lblRateOptimization.Text = "Rate Optimization ON"
                RateOptimizationToolStripMenuItem.Text = "Rate Optimization ON"
                mRateOptimization = True
                lblRates.Text = "Rates+"
                cbxRatesDistances.Visible = True
                cbxRatesDistances.Checked = True
                cbxRatesDistances.BackColor = Color.Orange
                tsCurrentSolutionText("Msg", "                                                  Msg: Rate Optimization is turned ON  . . . . . Select a Distribution Model  (i.e., Supply Chain Network Optimization or Transport/Route Optimization) and Optimize. ")

            Else 'rate optimization is on
                lblRateOptimization.Text = "Rate Optimization OFF"
                RateOptimizationToolStripMenuItem.Text = "Rate Optimization OFF"
                mRateOptimization = False
                cbxRatesDistances.Checked = True
                cbxRatesDistances.Visible = True
                cbxRatesDistances.Checked = True
                ' With rate optimization off, the rates label and color follow mMaxMatch: 999
                ' gives "Rates0", 4 or 5 gives "Rates>", 6 or 7 gives "Rates<", and 8 gives
                ' "Rates=". Any other value leaves the label as it was.
                If mMaxMatch = 999 Then
                    lblRates.Text = "Rates0"
                    cbxRatesDistances.BackColor = Color.Red
                End If
                If mMaxMatch = 4 Or mMaxMatch = 5 Then
                    lblRates.Text = "Rates>"
                    cbxRatesDistances.BackColor = Background_Color_Green_or_Cyan
                End If
                If mMaxMatch = 6 Or mMaxMatch = 7 Then
                    lblRates.Text = "Rates<"
                    cbxRatesDistances.BackColor = Color.Yellow
                End If
                If mMaxMatch = 8 Then  'experimental selection none
                    lblRates.Text = "Rates="
                    cbxRatesDistances.BackColor = Color.Yellow
                End If

                tsCurrentSolutionText("Msg", "                                                  Msg: Rate Optimization is turned OFF")
            End If
        Else 'not proL9 or 1
            If grpBoundary.Visible = True Then
                grpBoundary.Visible = False
            Else
                grpBoundary.Visible = True
            End If

            If pnlBoundedArea.Visible = True Then
                pnlBoundedArea.Visible = False
            Else
                pnlBoundedArea.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles the boundary group and then makes the bounded-area panel match its visibility, so
    ''' the two are always shown or hidden together from this menu item.
    ''' </summary>
    Private Sub TBDToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles BoundaryAreaToolStripMenuItem.Click
        If grpBoundary.Visible = True Then
            grpBoundary.Visible = False
        Else
            grpBoundary.Visible = True
            grpBoundary.BringToFront()
        End If
        If grpBoundary.Visible = True Then
            pnlBoundedArea.Visible = True
        Else
            pnlBoundedArea.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Hides the boundary UI. If no positive radius was entered, it turns the boundary filter back
    ''' to "none". It then re-clicks the data-management controls so the site list is rebuilt.
    ''' </summary>
    Private Sub btnBoundedAreaClose_Click(sender As Object, e As EventArgs) Handles btnBoundedAreaClose.Click
        pnlBoundedArea.Visible = False
        grpBoundary.Visible = False
        TSBRateOptimization.CheckOnClick = False
        Try
            ' The text is converted to a number for the comparison. For empty or non-numeric text
            ' the conversion throws, and the Catch applies the same reset to "none" as a radius of
            ' 0 or less.
            If Not txtBoundedAreaRadius.Text > 0 Then
                lblBoundary.Visible = False
                radBoundedAreaRadius.Checked = False
                radBoundedAreaNone.Checked = True
                cbxBoundary.BackColor = Color.Gray
            End If
        Catch ex As Exception
            lblBoundary.Visible = False
            radBoundedAreaRadius.Checked = False
            radBoundedAreaNone.Checked = True
            cbxBoundary.BackColor = Color.Gray
        End Try
        ' Replaying these clicks rebuilds the data-management view and the site list with the
        ' boundary settings now in effect.
        radTryAnotherSolution.PerformClick()
        radDataMgmt.PerformClick()
        ' Button.PerformClick raises Click only when the button can be selected, so a hidden
        ' button is made visible just long enough for the click and then hidden again.
        If btnShowList.Visible = False Then
            btnShowList.Visible = True
            btnShowList.PerformClick()
            btnShowList.Visible = False
        Else
            btnShowList.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the radius radio button into mradBoundaryOn. The Select and DeSelect All handlers
    ''' test only the rows inside the radius when this flag is set.
    ''' </summary>
    Private Sub radBoundedAreaRadius_CheckedChanged(sender As Object, e As EventArgs) Handles radBoundedAreaRadius.CheckedChanged
        If radBoundedAreaRadius.Checked = True Then
            mradBoundaryOn = True
            lblBoundary.Visible = True
        Else
            mradBoundaryOn = False
            lblBoundary.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the "none" radio button into mradBoundaryNone. When it is set, Select and DeSelect
    ''' All apply no distance test at all.
    ''' </summary>
    Private Sub radBoundedAreaNone_CheckedChanged(sender As Object, e As EventArgs) Handles radBoundedAreaNone.CheckedChanged
        If radBoundedAreaNone.Checked = True Then
            mradBoundaryNone = True
        Else
            mradBoundaryNone = False
        End If
    End Sub

    ''' <summary>
    ''' Editing the radius marks the entry as unsaved (red Save text, dimmed label). A successful
    ''' Save reverses both colors.
    ''' </summary>
    Private Sub txtBoundedAreaRadius_TextChanged(sender As Object, e As EventArgs) Handles txtBoundedAreaRadius.TextChanged
        lblBoundedAreaRadius.ForeColor = Color.WhiteSmoke
        btnBoundedAreaSave.Text = "Save"
        btnBoundedAreaSave.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' The center comes from the site currently chosen in the objSiteList view. Without that view
    ''' in pnlMain there is no center, so the method stops before changing anything.
    ''' </summary>
    Private Sub btnBoundedAreaSave_Click(sender As Object, e As EventArgs) Handles btnBoundedAreaSave.Click
        If pnlMain.Controls.Contains(objSiteList) Then 'data mgmt objSiteList contains the bounded location center
            txtBoundedAreaLat.Text = objSiteList.BoundaryLat
            txtBoundedAreaLong.Text = objSiteList.BoundaryLong
            txtBoundedAreaCity.Text = objSiteList.BoundaryCity
            txtBoundedAreaState.Text = objSiteList.BoundaryState
        Else
            MessageBox.Show("Select a Site from the Summary Listing as a Boundary Center first")
            Return
        End If

        ' Blank latitude, longitude or radius fields are stored as "9999" rather than as empty
        ' text.
        If Not String.IsNullOrWhiteSpace(txtBoundedAreaLat.Text) Then
            mBoundaryLat = txtBoundedAreaLat.Text
        Else
            mBoundaryLat = "9999"
        End If
        If Not String.IsNullOrWhiteSpace(txtBoundedAreaLong.Text) Then
            mBoundaryLong = txtBoundedAreaLong.Text
        Else
            mBoundaryLong = "9999"
        End If
        If Not String.IsNullOrWhiteSpace(txtBoundedAreaRadius.Text) Then
            mBoundaryRadius = txtBoundedAreaRadius.Text
        Else
            mBoundaryRadius = "9999"
        End If

        lblBoundedAreaRadius.ForeColor = Color.Red
        btnBoundedAreaSave.ForeColor = Color.Black

        ' Pushes the center, radius and both radio flags back onto objSiteList. If this fails, the
        ' user is prompted to pick a center and the rate-optimization menu item is clicked.
        Try
            objSiteList.BoundaryLat = mBoundaryLat
            objSiteList.BoundaryLong = mBoundaryLong
            objSiteList.BoundaryRadius = mBoundaryRadius

            objSiteList.BoundaryAreaNone = mradBoundaryNone
            objSiteList.BoundaryAreaOn = mradBoundaryOn
        Catch ex As Exception
            MessageBox.Show("Select a Site from the Summary Listing as a Boundary Center first")
            RateOptimizationToolStripMenuItem.PerformClick()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the first checked item of cbxReportDisplay (0 Dist, 1 Time, 2 DelTm, 3 Net, 4 NoStem)
    ''' to set the report flags. Only one branch runs, so if items 1 and 3 are both checked, item 1
    ''' wins.
    ''' </summary>
    Private Sub RouteMilesToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            If cbxReportDisplay.GetItemChecked(0) = True Then 'for route distances: bold and checked in list, not checked in display
                mShowDistance = True
                mShowTime = False
                mStemDistance = True
                mDeliveryTime = False
                mTotalNetwork = False
                cbxDist.BackColor = Background_Color_Green_or_Cyan
                cbxDist.Checked = True
                lblDist.Text = "Dist"
                lblDist.Visible = True
                If lockDisplayON = False Then
                    radDetail.Checked = True
                    cbxShowInbound.Checked = True
                    cbxShowOutbound.Checked = True
                End If
                radBrief.Enabled = True
                tsCurrentSolutionText("Msg", "                                                     Msg:  Reports show Distance in miles or kilometers (eg., 720 miles). Rate Optimization includes additional stop route miles.")

            ElseIf cbxReportDisplay.GetItemChecked(1) = True Then 'for route time: bold and checked in list, not checked in display
                mShowDistance = False
                mShowTime = True
                mStemDistance = True
                mDeliveryTime = False
                mTotalNetwork = False
                cbxDist.BackColor = Background_Color_Green_or_Cyan
                lblDist.Text = "Time"
                lblDist.Visible = True
                cbxDist.Checked = True
                tsCurrentSolutionText("Msg", "                                                     Msg:  Reports show Time in days or partial days (eg., 1.2 days).")
                If lockDisplayON = False Then
                    radDetail.Checked = True
                    cbxShowInbound.Checked = True
                    cbxShowOutbound.Checked = True
                End If
                radBrief.Enabled = True

            ElseIf cbxReportDisplay.GetItemChecked(2) = True Then 'for delivery time only: bold and checked in list, not checked in display
                cbxDist.BackColor = Background_Color_Green_or_Cyan
                lblDist.Text = "DelTm"
                lblDist.Visible = True
                cbxDist.Checked = True
                mTotalNetwork = False
                mDeliveryTime = True
                mShowDistance = False
                mShowTime = True
                mStemDistance = True
                If lockDisplayON = False Then
                    radDetail.Checked = True
                    cbxShowInbound.Checked = True
                    cbxShowOutbound.Checked = True
                End If
                radBrief.Enabled = True
                tsCurrentSolutionText("Msg", "                                                     Msg:  Reports show Time in Days + Hours and Minutes (eg., 1d 5:45).")

            ElseIf cbxReportDisplay.GetItemChecked(3) = True Then 'for route display: bold and checked in list, not checked in display
                mShowDistance = True
                mShowTime = False
                mStemDistance = True
                mDeliveryTime = False
                mTotalNetwork = True
                cbxDist.BackColor = Background_Color_Green_or_Cyan
                lblDist.Text = "Net"
                lblDist.Visible = True
                cbxDist.Checked = True
                radBrief.Enabled = True
                tsCurrentSolutionText("Msg", "                                                     Msg:  Rate Optimization shows Multi-Stop Truckload rates from Origin to Final Destination Only excluding additional stop route miles.")

            ElseIf cbxReportDisplay.GetItemChecked(4) = True Then 'no main stem included
                mShowDistance = True
                mShowTime = False
                mDeliveryTime = False
                mStemDistance = False
                mTotalNetwork = False
                cbxDist.BackColor = Color.Red
                lblDist.Text = "NoStem"
                lblDist.Visible = True
                cbxDist.Checked = True
                radDetail.Checked = True
                cbxShowInbound.Checked = True
                cbxShowOutbound.Checked = True
                radBrief.Enabled = False
                tsCurrentSolutionText("Msg", "                                                     Msg:  Fleet Deployment shows Multi-Stop Truckload distances excluding Stem Miles from/to the Origin.")

            End If

        Catch ex As Exception
            mShowDistance = True
            mShowTime = False
            mStemDistance = True
            mDeliveryTime = False
            mTotalNetwork = False
            cbxDist.BackColor = Background_Color_Green_or_Cyan
            cbxDist.Checked = True
            lblDist.Text = "Dist"
            lblDist.Visible = True
            If lockDisplayON = False Then
                radDetail.Checked = True
                cbxShowInbound.Checked = True
                cbxShowOutbound.Checked = True
            End If
            radBrief.Enabled = True
            tsCurrentSolutionText("Msg", "                                                     Msg:  Reports show Distance in miles or kilometers (eg., 720 miles). Rate Optimization includes additional stop route miles.")

        End Try
    End Sub

    ''' <summary>
    ''' Toggles DiagnosticsOn, updates the menu text and checkbox color, and shows the current
    ''' mtimecheck interval when switched on.
    ''' </summary>
    Private Sub DiagnosticsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatusToolStripMenuItem.Click

        If Not DiagnosticsOn Then
            DiagnosticsOn = True
            cbxDiagnostics.BackColor = Background_Color_Green_or_Cyan
            tsCurrentSolutionText("Msg", "                                                     Msg:  Status Check every " & mtimecheck.ToString & "  seconds")
            StatusToolStripMenuItem.Text = "Status Check  ON"
        Else
            DiagnosticsOn = False
            cbxDiagnostics.BackColor = Color.Silver
            tsCurrentSolutionText("Msg", "                                                     ")
            StatusToolStripMenuItem.Text = "Status Check  OFF"
        End If
    End Sub

    ''' <summary>
    ''' Copies each checked state of cbxMapDisplay into its flag: item 0 connections, 3 shapes, 4
    ''' map source, 5 outbound, 6 all DCs.
    ''' </summary>
    Private Sub cbxMapDisplay_Clicked(sender As Object, e As EventArgs) Handles cbxMapDisplay.SelectedIndexChanged
        If cbxMapDisplay.GetItemChecked(0) = True Then
            ConnectionsOn = True
        Else
            ConnectionsOn = False
        End If

        ' mSiteInformation combines items 1 and 7 like bits: item 1 alone gives 1, item 7 alone
        ' gives 2, both give 3, and neither gives 0.
        If cbxMapDisplay.GetItemChecked(1) = True Then  'original script load
            If cbxMapDisplay.GetItemChecked(7) = True Then
                mSiteInformation = 3
            Else
                mSiteInformation = 1
            End If
        ElseIf cbxMapDisplay.GetItemChecked(7) = True Then
            mSiteInformation = 2
        Else
            mSiteInformation = 0
        End If

        If cbxMapDisplay.GetItemChecked(2) = True Then
            tsCurrentSolutionText("Msg", "                                                  Msg:  Google Maps no longer supports Internet Explorer.  Logix now supports Pop Up Maps using Chrome, MS Edge, Firefox and Safari as your default browser.")
            ' With mPremiumVersion set or mProLogix 9, pop-up maps follow item 2. In all other
            ' cases mPopUpMaps ends up True either way, and the upgrade message is shown.
            If mPremiumVersion Or mProLogix = 9 Then
                mPopUpMaps = True
            Else
                mPopUpMaps = True
                tsCurrentSolutionText("Msg", "                                                  Msg: 'Show Saved Maps' is a feature of the ProLogix system.  Please contact Telvaren Solutions to upgrade your system.")
            End If
        Else
            If mPremiumVersion Or mProLogix = 9 Then
                mPopUpMaps = False
            Else
                mPopUpMaps = True
                tsCurrentSolutionText("Msg", "                                                  Msg: 'Show Saved Maps' is a feature of the ProLogix system.  Please contact Telvaren Solutions to upgrade your system.")
            End If
        End If

        If cbxMapDisplay.GetItemChecked(3) = True Then
            boolShapesON = True
        Else
            boolShapesON = False
        End If

        If cbxMapDisplay.GetItemChecked(4) = True Then
            MapsSourceOn = True
        Else
            MapsSourceOn = False
        End If

        If cbxMapDisplay.GetItemChecked(5) = True Then
            mMapDisplay_Outbound = True
        Else
            mMapDisplay_Outbound = False
        End If

        If cbxMapDisplay.GetItemChecked(6) = True Then
            displayAllDCs = True
        Else
            displayAllDCs = False
        End If

        ' Recomputes mSiteInformation with the same mapping as above, so the result is unchanged:
        ' for example, items 1 and 7 checked still give 3.
        If cbxMapDisplay.GetItemChecked(7) = True Then
            If cbxMapDisplay.GetItemChecked(1) = True Then
                mSiteInformation = 3
            Else : mSiteInformation = 2
            End If
        Else
            If cbxMapDisplay.GetItemChecked(1) = True Then
                mSiteInformation = 1
            Else : mSiteInformation = 0
            End If
        End If

    End Sub
    ''' <summary>
    ''' Unlike cbxMapDisplay_Clicked, this reads the selected index rather than the checked state,
    ''' so connections are on only while item 0 is highlighted.
    ''' </summary>
    Private Sub ShowConnectionsToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If cbxMapDisplay.SelectedIndex = 0 Then
            ConnectionsOn = True
        Else
            ConnectionsOn = False
        End If

    End Sub
    ''' <summary>
    ''' tsbSelectDeselect holds "Select" only while the synchronous PerformClick runs, and is reset
    ''' to empty afterward.
    ''' </summary>
    Private Sub tsbSelect_Click(sender As Object, e As EventArgs) Handles tsbSelect.Click, SelectSitesToolStripMenuItem.Click
        tsbSelectDeselect = "Select"
        SelectAllClickedRecordsToolStripMenuItem.PerformClick()
        tsbSelectDeselect = ""
    End Sub

    ''' <summary>
    ''' Marks as selected every site that passes the region filter, and, for categories 2–33, the
    ''' boundary filter as well. Selection is done by moving the stored SiteCategories value from
    ''' its even code to the odd one just above it. Changed rows are written back in one Update.
    ''' </summary>
    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click, SelectAllRecordsToolStripMenuItem.Click
        Dim daSiteDefaults As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtSiteDefaults As New Database1DataSet.SiteLocationDataTable
        Dim SiteDefaultsrow As Database1DataSet.SiteLocationRow
        Dim intcount As Integer = 0
        daSiteDefaults.Fill(dtSiteDefaults)
        Dim intBoundary As Integer
        Dim intSiteCategory As Integer
        For Each SiteDefaultsrow In dtSiteDefaults.Rows
            intSiteCategory = ReadSiteCategory(SiteDefaultsrow.SiteCategories, "SiteCategories")
            ' Categories 2–33, except the 24/25 pair, are the only ones subject to the radius
            ' test. Categories 24/25 and 0/1 are handled separately below without it.
            If intSiteCategory > 1 And intSiteCategory <= 33 And intSiteCategory <> 24 And intSiteCategory <> 25 Then
                intBoundary = 0
                If mradBoundaryOn Then
                    ' testBoundaryArea returns 1 when the site is inside the saved circle.
                    ' intBoundary stays 0 when the radius option is off, so rows then pass only if
                    ' mradBoundaryNone is set.
                    intBoundary = testBoundaryArea(0, SiteDefaultsrow.Latitude, SiteDefaultsrow.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)
                End If
                ' A display region ending in "*" matches by prefix, one starting with "*" matches
                ' by substring, and "*" or empty matches everything. For example, "NE*" matches a
                ' row region "NEW", and "*East" matches "SouthEast".
                If ((mCurrentDisplayRegion.Contains("*") And SiteDefaultsrow._Region.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c))) Or SiteDefaultsrow._Region.Trim = mCurrentDisplayRegion.Trim Or (mCurrentDisplayRegion.Trim.StartsWith("*") And SiteDefaultsrow._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"c))) Or mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "") And (mradBoundaryNone = True Or (mradBoundaryOn = True And intBoundary = 1)) Then
                    intcount = intcount + 1
                    ' This test is true only for even values. Odd values fail: for 5, 5/2*2 is 5
                    ' but CInt(2.5)*2 is 4. So category 4 becomes 5, while an already-selected 5
                    ' is left alone.
                    If intSiteCategory / 2 * 2 = CInt(intSiteCategory / 2) * 2 Then
                        SiteDefaultsrow.SiteCategories = SiteDefaultsrow.SiteCategories + 1
                    End If
                End If
            End If
            ' In VB, And binds tighter than Or, so this unparenthesised condition groups the same
            ' way as the region test above. Selection here turns 24 into 25.
            If intSiteCategory = 24 Or intSiteCategory = 25 Then
                If mCurrentDisplayRegion.Contains("*") And SiteDefaultsrow._Region.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or SiteDefaultsrow._Region.Trim = mCurrentDisplayRegion.Trim Or mCurrentDisplayRegion.Trim.StartsWith("*") And SiteDefaultsrow._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"c)) Or mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "" Then
                    intcount = intcount + 1
                    If intSiteCategory = 24 Then
                        SiteDefaultsrow.SiteCategories = SiteDefaultsrow.SiteCategories + 1
                    End If
                End If
            End If
            ' Customer rows (0/1) whose name contains "DEFAULTS" are skipped. Selection turns 0
            ' into 1.
            If (intSiteCategory = 0 Or intSiteCategory = 1) And (Not SiteDefaultsrow.NewSiteName.Contains("DEFAULTS")) Then 'Include all CUSTOMER BUT not defaults
                intcount = intcount + 1
                If intSiteCategory = 0 Then
                    SiteDefaultsrow.SiteCategories = SiteDefaultsrow.SiteCategories + 1
                End If
            End If
        Next SiteDefaultsrow
        ' intcount counts every row that passed the filters, including rows that were already
        ' selected, so it can be larger than the number of rows actually changed.
        daSiteDefaults.Update(dtSiteDefaults)
        MessageBox.Show("Updated " + intcount.ToString + " records.")

        If daSiteDefaults IsNot Nothing Then
            daSiteDefaults.Dispose()
            daSiteDefaults.Connection.Close()
            daSiteDefaults = Nothing
            dtSiteDefaults = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Mirror image of Select All: the same filters are applied, but the odd (selected) code is
    ''' moved down to the even code below it. For example, 7 becomes 6, 25 becomes 24 and 1 becomes
    ''' 0.
    ''' </summary>
    Private Sub DeSelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeSelectToolStripMenuItem.Click, DeSelectAllRecordsToolStripMenuItem.Click
        Dim daSiteDefaults As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtSiteDefaults As New Database1DataSet.SiteLocationDataTable
        Dim SiteDefaultsrow As Database1DataSet.SiteLocationRow
        Dim intcount As Integer = 0
        daSiteDefaults.Fill(dtSiteDefaults)
        Dim intBoundary As Integer
        Dim intSiteCategory As Integer
        For Each SiteDefaultsrow In dtSiteDefaults.Rows
            intSiteCategory = ReadSiteCategory(SiteDefaultsrow.SiteCategories, "SiteCategories")
            If intSiteCategory > 1 And intSiteCategory <= 33 And intSiteCategory <> 24 And intSiteCategory <> 25 Then   'additional shape categories
                intBoundary = 0
                If mradBoundaryOn Then
                    intBoundary = testBoundaryArea(0, SiteDefaultsrow.Latitude, SiteDefaultsrow.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)
                End If
                If ((mCurrentDisplayRegion.Contains("*") And SiteDefaultsrow._Region.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c))) Or SiteDefaultsrow._Region.Trim = mCurrentDisplayRegion.Trim Or (mCurrentDisplayRegion.Trim.StartsWith("*") And SiteDefaultsrow._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"c))) Or mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "") And (mradBoundaryNone = True Or (mradBoundaryOn = True And intBoundary = 1)) Then
                    intcount = intcount + 1
                    ' True only for odd values, so category 7 is decremented to 6 and an even 6
                    ' stays as it is.
                    If intSiteCategory / 2 * 2 <> CInt(intSiteCategory / 2) * 2 Then
                        SiteDefaultsrow.SiteCategories = SiteDefaultsrow.SiteCategories - 1
                    End If
                End If
            End If
            If intSiteCategory = 24 Or intSiteCategory = 25 Then
                If mCurrentDisplayRegion.Contains("*") And SiteDefaultsrow._Region.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) Or SiteDefaultsrow._Region.Trim = mCurrentDisplayRegion.Trim Or mCurrentDisplayRegion.Trim.StartsWith("*") And SiteDefaultsrow._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"c)) Or mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "" Then
                    intcount = intcount + 1
                    If intSiteCategory = 25 Then 'DC
                        SiteDefaultsrow.SiteCategories = SiteDefaultsrow.SiteCategories - 1
                    End If
                End If
            End If
            If (intSiteCategory = 0 Or intSiteCategory = 1) And (Not SiteDefaultsrow.NewSiteName.Contains("DEFAULTS")) Then ' 0 count for Customer and 1 for Ultimate Customer 'but not defaults
                intcount = intcount + 1
                If intSiteCategory = 1 Then
                    SiteDefaultsrow.SiteCategories = SiteDefaultsrow.SiteCategories - 1
                End If
            End If
        Next SiteDefaultsrow
        daSiteDefaults.Update(dtSiteDefaults)
        MessageBox.Show("Updated " + intcount.ToString + " records.")

        If daSiteDefaults IsNot Nothing Then
            daSiteDefaults.Dispose()
            daSiteDefaults.Connection.Close()
            daSiteDefaults = Nothing
            dtSiteDefaults = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Shared helper for the interval items: it unchecks all three, stores the interval and
    ''' switches status checks on if they were off. Callers must check their own item afterwards, or
    ''' it would be cleared.
    ''' </summary>
    Private Sub TSBEvery_n_Sec_Click(intTime As Integer)
        Every30SecToolStripMenuItem.Checked = False
        Every60SecToolStripMenuItem.Checked = False
        Every120SecToolStripMenuItem.Checked = False
        mtimecheck = intTime
        tsCurrentSolutionText("Msg", "                                                     Msg:  Status Check every " & mtimecheck.ToString & "  seconds")
        If Not DiagnosticsOn Then
            DiagnosticsOn = True
            StatusToolStripMenuItem.Text = "Status Check  ON"
            cbxDiagnostics.BackColor = Background_Color_Green_or_Cyan
        End If
    End Sub
    Private Sub TSBEvery30Sec_Click(sender As Object, e As EventArgs) Handles Every30SecToolStripMenuItem.Click
        TSBEvery_n_Sec_Click(30)
        Every30SecToolStripMenuItem.Checked = True
    End Sub
    Private Sub TSBEvery60Sec_Click(sender As Object, e As EventArgs) Handles Every60SecToolStripMenuItem.Click
        TSBEvery_n_Sec_Click(60)
        Every60SecToolStripMenuItem.Checked = True
    End Sub
    Private Sub TSBEvery120Sec_Click(sender As Object, e As EventArgs) Handles Every120SecToolStripMenuItem.Click
        TSBEvery_n_Sec_Click(120)
        Every120SecToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' Turns status checks off and resets the interval to the 30-second default, with that item
    ''' checked, so the next switch-on starts from 30 seconds.
    ''' </summary>
    Private Sub TSBNoStatusCheck_Click(sender As Object, e As EventArgs) Handles TSBNoStatusCheck.Click
        Every30SecToolStripMenuItem.Checked = True
        Every60SecToolStripMenuItem.Checked = False
        Every120SecToolStripMenuItem.Checked = False
        mtimecheck = 30
        StatusToolStripMenuItem.Text = "Status Check"
        tsCurrentSolutionText("Msg", "                                                     Msg:  Status Check  OFF")
        DiagnosticsOn = False
        cbxDiagnostics.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Leaves mtimecheck unchanged and clears the text box so the user can type a custom interval;
    ''' the message shows the interval currently in force.
    ''' </summary>
    Private Sub TSBUserDefinedsec_Click(sender As Object, e As EventArgs) Handles TSBUserDefinedSec.Click
        Every30SecToolStripMenuItem.Checked = False
        Every60SecToolStripMenuItem.Checked = False
        Every120SecToolStripMenuItem.Checked = False
        tsCurrentSolutionText("Msg", "                                                     Msg:  Status Check every " & mtimecheck.ToString & "  seconds")
        If Not DiagnosticsOn Then
            DiagnosticsOn = True
            StatusToolStripMenuItem.Text = "Status Check  ON"
            cbxDiagnostics.BackColor = Background_Color_Green_or_Cyan
        End If
        TSBUserDefinedSec.Text = String.Empty
        TSBUserDefinedSec.Focus()
    End Sub

    ''' <summary>
    ''' Sets a 600-second interval and fills the text box with the selected DC and customer names.
    ''' Through the TextChanged handler below, this also sets mcheckSiteName.
    ''' </summary>
    Private Sub TSBShowCalculations_Click(sender As Object, e As EventArgs) Handles TSBShowCalculations.Click
        Every30SecToolStripMenuItem.Checked = False
        Every60SecToolStripMenuItem.Checked = False
        Every120SecToolStripMenuItem.Checked = False
        tsCurrentSolutionText("Msg", "                                                     Msg:  Status Check every " & mtimecheck.ToString & "  seconds")
        If Not DiagnosticsOn Then
            DiagnosticsOn = True
            StatusToolStripMenuItem.Text = "Status Check  ON"
            cbxDiagnostics.BackColor = Background_Color_Green_or_Cyan
        End If
        TSBUserDefinedSec.Text = "600"
        mtimecheck = 600
        TSBShowCalculations.Text = String.Empty
        TSBShowCalculations.Focus()
        Dim tsDC As String = objSiteList.SelectedDCSiteName
        Dim tsCust As String = objSiteList.SelectedCustomerSiteName
        ' Both names give "DC/Customer", a single name is used alone, and if neither is set the
        ' box stays empty.
        If Not tsDC = "" And Not tsCust = "" Then
            TSBShowCalculations.Text = tsDC + "/" + tsCust
        ElseIf Not tsDC = "" Then
            TSBShowCalculations.Text = tsDC
        ElseIf Not tsCust = "" Then
            TSBShowCalculations.Text = tsCust
        End If
    End Sub
    ''' <summary>
    ''' Every change to the text, including the ones made in TSBShowCalculations_Click, is copied
    ''' into mcheckSiteName.
    ''' </summary>
    Private Sub TSBShowCalculations_Enter(sender As Object, e As EventArgs) Handles TSBShowCalculations.TextChanged
        Try
            mcheckSiteName = TSBShowCalculations.Text
        Catch ex As Exception
            mcheckSiteName = "nothing"
        End Try
    End Sub

    ''' <summary>
    ''' mUnit1Label keeps the full text, while the label and menu item show at most the first 8
    ''' characters. For example, "Cartons per pallet" displays as "Cartons ". Empty text leaves both
    ''' displays unchanged.
    ''' </summary>
    Private Sub TSBUnit1Label_Enter(sender As Object, e As EventArgs) Handles txtQuantity.TextChanged
        Try
            mUnit1Label = txtQuantity.Text
            If txtQuantity.Text.Length > 0 And txtQuantity.Text.Length <= 8 Then
                lblQty.Text = txtQuantity.Text
            End If
            If txtQuantity.Text.Length > 8 Then
                lblQty.Text = txtQuantity.Text(0) & txtQuantity.Text(1) & txtQuantity.Text(2) & txtQuantity.Text(3) & txtQuantity.Text(4) & txtQuantity.Text(5) & txtQuantity.Text(6) & txtQuantity.Text(7)
            End If
            If txtQuantity.Text.Length > 0 And txtQuantity.Text.Length <= 8 Then
                QuantityToolStripMenuItem.Text = txtQuantity.Text
            End If
            If txtQuantity.Text.Length > 8 Then
                QuantityToolStripMenuItem.Text = txtQuantity.Text(0) & txtQuantity.Text(1) & txtQuantity.Text(2) & txtQuantity.Text(3) & txtQuantity.Text(4) & txtQuantity.Text(5) & txtQuantity.Text(6) & txtQuantity.Text(7)
            End If
        Catch ex As Exception
            mUnit1Label = "Quantity"

        End Try
    End Sub

End Class
