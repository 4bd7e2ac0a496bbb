' Loads the site table when the control opens, resets the analytics panel and many fields declared
' outside this method, then runs the analysis chosen by mCurrentSolutionID. When the ID is
' nonzero, customer rows of category 16 or 17 whose five quantities are all empty or "0" first
' have their stored category raised by 2, and the block before the adapter is disposed lowers rows
' that read as 18 or 19 again. The counting loop filters rows by a region pattern and an optional
' bounded area, producing customerCount, SiteCount, the depot count m used by ID 8, default
' vehicle capacities and rush-hour windows. The latitude and longitude spread from CandidateSites
' becomes maxDist and the area figure given to OptIterations_Calculation. The Select then calls
' simulation(), a single OptimumSolution() run, a consolidation step, or a sweep that runs
' OptimumSolution() over site counts from z to m with display off, tracks the cheapest cost in
' mincost and reruns the chosen count with display on.
Imports Fendavik._0.clsUtility1
Imports Fendavik._0.DBA

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The order of steps matters: the category pass must run before the counting loop, the
    ''' counting loop must fill SiteCount, customerCount, m and defVehCap before the Select reads
    ''' them, and the restore pass must run after the Select. Almost every result goes into fields
    ''' declared outside this method rather than locals, so the routines called from the Select work
    ''' from the values set here.
    ''' </summary>
    Private Sub SiteList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '** Update file structures for new or deleted columns or data tables.

        Dim adaSiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter

        ' dTableSite holds every SiteLocation row; it is filled here, may be saved and refilled by
        ' the category pass, is walked by the counting loop, and is walked once more by the
        ' restore pass at the end.
        Dim dTableSite As New Database1DataSet.SiteLocationDataTable
        ' nCount is the row count taken before any save and refill; the counting loop writes
        ' sNewSiteName by a 1-based position that reaches nCount on the last row.
        Dim nCount As Integer

        adaSiteLocation.Fill(dTableSite)
        nCount = dTableSite.Count

        ' **** Some Variable Declarations for Optimum and Display routines 

        Dim zz, m, q, z As Integer
        ' i starts as the top coordinate of the button row below; the rate reset and the array
        ' reset loops reuse it as a counter, so it holds 5 only until the buttons are placed.
        Dim i As Integer = 5

        ' tempmDemandWeight keeps the best site count once a sweep sees its first non-improving
        ' count, so it can be rerun when a second one follows.
        Dim tempmDemandWeight As Integer

        ' intmOptIterations keeps the iteration setting as it was on entry, because OptIterations
        ' is overwritten by every call to OptIterations_Calculation during a sweep.
        Dim intmOptIterations As Integer
        Dim strMatch As String = ""
        ' X1 is the column counter of the rate reset loop and is tested before saving in the
        ' category pass.
        Dim X1 As Integer = 0
        ' Identifier becomes 3 as soon as any row's category is raised or lowered, and that value
        ' is what decides whether the table is saved.
        Dim Identifier As Integer = 0

        ' The arrays written by row position in the counting loop must already reach index nCount
        ' when that loop runs, so this call comes before it.
        ReDim_Preserve(1, nCount)

        '***  Set Location of Tool Strip Progress Bar
        Dim p As New Point(1, 1)
        tsProgress.Location = p
        '***  Set Location of Tool Strip needed for Optimum and Diagnostic Calculations
        Dim p2 As New Point(389, i)
        ' The analysis buttons sit in one row at y = 5, at x positions 389, 465, 531, 598 and 677
        ' from left to right.
        btnAnalysis.Location = p2
        Dim p3 As New Point(465, i)
        btnShowDetails.Location = p3

        Dim p4 As New Point(531, i)
        btnClearSelected.Location = p4

        Dim p5 As New Point(598, i)
        btnDeleteSelected.Location = p5

        Dim p6 As New Point(677, i)
        btnAltSites.Location = p6

        ' lasttime is taken only when TimeDiagnostics is on, while beginTime is taken on every
        ' load.
        If TimeDiagnostics = True Then
            lasttime = My.Computer.Clock.TickCount
        End If
        beginTime = My.Computer.Clock.TickCount ' this defines the begin time

        ' ******** Minimum and Maximum analytics declarations
        Dim mincost As Double

        ' mincost starts at 9999999999999, the same value the sweeps compare against to tell
        ' whether any cheaper run has been recorded yet; a sweep that never drops below it ends on
        ' an infeasible branch.
        mincost = 9999999999999
        ' Each OptIterations_Calculation call in the sweeps is handed this saved value rather than
        ' the current OptIterations, so one pass's result does not feed into the next.
        intmOptIterations = OptIterations
        sOpt_nTasks = OptIterations
        ' DisplayOn starts True; every sweep sets it False before its first run and back to True
        ' just before the one run that is meant to be shown.
        DisplayOn = True
        ' q is 0 while the sweep is still improving and becomes 1 after the first count that fails
        ' to beat mincost; a second such count ends the sweep.
        q = 0
        ' Both counters start at zero here and are raised only by the counting loop, one per
        ' qualifying row.
        customerCount = 0
        SiteCount = 0
        Dim blnCheckDefaults As Boolean = False
        ' maxDist keeps this preset when the ID is 0, because the distance step further down runs
        ' only for a nonzero ID.
        maxDist = 9999999
        ' m has two uses: the counting loop adds one per matching depot row under ID 8, and every
        ' sweep then overwrites it with its upper site count.
        m = 0
        ' z is the first site count a sweep tries; it stays 1 unless the incoming
        ' mCurrentNumberSites is coded as 1000 plus a start count.
        z = 1
        intStartSites = 0

        ' LikeDCSvcLvL receives the answer of every Yes/No dialog below; it starts at None so no
        ' branch acts on a stale answer.
        Dim LikeDCSvcLvL As DialogResult = System.Windows.Forms.DialogResult.None

        mbtnCost = True
        mbtnSrv = False
        mbtnCO2 = False
        btnTextLeft.Visible = False
        btnTextRight.Visible = False
        Label187.Visible = False
        ' int8FDefault turns True once the category pass sees a category 25 row; from then on
        ' category 24 rows no longer supply default capacities. The category pass runs only for a
        ' nonzero ID, so with ID 0 it stays False.
        Dim int8FDefault As Boolean = False
        Label187.Visible = False
        mInsertedRoutesDisplay = False
        ' lbltFactor shows whatever tDistribution returns.
        lbltFactor.Text = tDistribution()

        'GET SRVC CONSTRAINT
        OriginalSrvRadius = 0
        ' The four rush-hour values are cleared here; only a DEFAULTS row in the counting loop
        ' sets them again, so without one they stay 0.
        intRushHourStart = 0
        intRushHourEnd = 0
        intRushHourStart2 = 0
        intRushHourEnd2 = 0
        ' LayoverDaysExceeded is cleared on every load.
        LayoverDaysExceeded = 0

        ComputerLanguage()

        ' Only "8.0/" and "9.0/" are copied from sFileFolderPath; otherwise strInstallFolder is
        ' used unless it still holds the text "Install Folder/". When no branch matches,
        ' FilePathFolder keeps whatever value it already had.
        If sFileFolderPath = "8.0/" Then
            FilePathFolder = "8.0/"
        ElseIf sFileFolderPath = "9.0/" Then

            FilePathFolder = "9.0/"
        ElseIf Not strInstallFolder = "Install Folder/" Then
            FilePathFolder = strInstallFolder
        End If

        Dim colA As Drawing.Color
        ' This one colour is used for every metric label, group and panel below, so they all match
        ' pnlAnalyticsHorizontalMask, which is set to the same WhiteSmoke.
        colA = Drawing.Color.WhiteSmoke

        lblOptCostperMileA.BackColor = colA
        lblOptCostperMileB.BackColor = colA
        lblOptCostperMileC.BackColor = colA
        lblOptCostperMileD.BackColor = colA
        lblOptCostperMileE.BackColor = colA

        lblOptRtsA.BackColor = colA
        lblOptRtsB.BackColor = colA
        lblOptRtsC.BackColor = colA
        lblOptRtsD.BackColor = colA
        lblOptRtsE.BackColor = colA

        lblOptTransDaysA.BackColor = colA
        lblOptTransDaysB.BackColor = colA
        lblOptTransDaysC.BackColor = colA
        lblOptTransDaysD.BackColor = colA
        lblOptTransDaysE.BackColor = colA

        ' Borders are removed from all fifteen optimization metric labels so they blend into the
        ' background set just above.
        lblOptCostperMileA.BorderStyle = BorderStyle.None
        lblOptCostperMileB.BorderStyle = BorderStyle.None
        lblOptCostperMileC.BorderStyle = BorderStyle.None
        lblOptCostperMileD.BorderStyle = BorderStyle.None
        lblOptCostperMileE.BorderStyle = BorderStyle.None

        lblOptRtsA.BorderStyle = BorderStyle.None
        lblOptRtsB.BorderStyle = BorderStyle.None
        lblOptRtsC.BorderStyle = BorderStyle.None
        lblOptRtsD.BorderStyle = BorderStyle.None
        lblOptRtsE.BorderStyle = BorderStyle.None

        lblOptTransDaysA.BorderStyle = BorderStyle.None
        lblOptTransDaysB.BorderStyle = BorderStyle.None
        lblOptTransDaysC.BorderStyle = BorderStyle.None
        lblOptTransDaysD.BorderStyle = BorderStyle.None
        lblOptTransDaysE.BorderStyle = BorderStyle.None

        ' Each label gets its own new Font object at 7 points, regular style.
        lblOptCostperMileA.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblOptCostperMileB.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblOptCostperMileC.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblOptCostperMileD.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblOptCostperMileE.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)

        lblOptRtsA.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblOptRtsB.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblOptRtsC.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblOptRtsD.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblOptRtsE.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)

        lblOptTransDaysA.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblOptTransDaysB.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblOptTransDaysC.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblOptTransDaysD.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblOptTransDaysE.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)

        ' The simulation labels A to E take the same colour, border and font as the optimization
        ' labels above, so the two columns look alike.
        lblSimCostperMileA.BackColor = colA
        lblSimCostperMileB.BackColor = colA
        lblSimCostperMileC.BackColor = colA
        lblSimCostperMileD.BackColor = colA
        lblSimCostperMileE.BackColor = colA

        lblSimRtsA.BackColor = colA
        lblSimRtsB.BackColor = colA
        lblSimRtsC.BackColor = colA
        lblSimRtsD.BackColor = colA
        lblSimRtsE.BackColor = colA

        lblSimTransDaysA.BackColor = colA
        lblSimTransDaysB.BackColor = colA
        lblSimTransDaysC.BackColor = colA
        lblSimTransDaysD.BackColor = colA
        lblSimTransDaysE.BackColor = colA

        lblSimCostperMileA.BorderStyle = BorderStyle.None
        lblSimCostperMileB.BorderStyle = BorderStyle.None
        lblSimCostperMileC.BorderStyle = BorderStyle.None
        lblSimCostperMileD.BorderStyle = BorderStyle.None
        lblSimCostperMileE.BorderStyle = BorderStyle.None

        lblSimRtsA.BorderStyle = BorderStyle.None
        lblSimRtsB.BorderStyle = BorderStyle.None
        lblSimRtsC.BorderStyle = BorderStyle.None
        lblSimRtsD.BorderStyle = BorderStyle.None
        lblSimRtsE.BorderStyle = BorderStyle.None

        lblSimTransDaysA.BorderStyle = BorderStyle.None
        lblSimTransDaysB.BorderStyle = BorderStyle.None
        lblSimTransDaysC.BorderStyle = BorderStyle.None
        lblSimTransDaysD.BorderStyle = BorderStyle.None
        lblSimTransDaysE.BorderStyle = BorderStyle.None

        lblSimCostperMileA.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblSimCostperMileB.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblSimCostperMileC.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblSimCostperMileD.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblSimCostperMileE.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)

        lblSimRtsA.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblSimRtsB.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblSimRtsC.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblSimRtsD.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblSimRtsE.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)

        lblSimTransDaysA.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblSimTransDaysB.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblSimTransDaysC.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblSimTransDaysD.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)
        lblSimTransDaysE.Font = New Font("Microsoft Sans Sarif", 7, FontStyle.Regular)

        '*** Set size of Analytics Screens
        Dim size As Size
        ' The mask panel is stretched to AnalyticsScreen's width while keeping its own height.
        size = New Size(AnalyticsScreen.Width, pnlAnalyticsHorizontalMask.Height)
        pnlAnalyticsHorizontalMask.Size = size
        Dim lblOptSolutionCostSize As New Size(125, 48)
        ' Both solution-cost labels get the same size and the same position within their parents.
        lblOptSolutionCost.Size = lblOptSolutionCostSize
        lblSimSolutionCost.Size = lblOptSolutionCostSize
        Dim lblOptSolutionCostLoc As New Point(160, 300)
        lblOptSolutionCost.Location = lblOptSolutionCostLoc
        lblSimSolutionCost.Location = lblOptSolutionCostLoc
        Dim lblNodesCostLoc As New Point(205, 310)
        Label132.Location = lblNodesCostLoc
        '*** Set chart colors
        ChartColors("Facility")
        ' *** Set the Charts (Display Areas)

        SimChart.Refresh()
        ' Both charts are refreshed before being resized below.
        OptChart.Refresh()

        Dim ChartSize As New Size(190, 80)
        Dim ChartSvcSize As New Size(175, 90)
        ' The two cost charts share one size and the two service charts another.
        OptChart.Size = ChartSize
        SimChart.Size = ChartSize
        OptChartService.Size = ChartSvcSize
        SimChartService.Size = ChartSvcSize

        grpOptimum.BackColor = colA
        grpSimSolution.BackColor = colA
        grpDataSetComponents.BackColor = colA
        pnlAnalyticsHorizontalMask.BackColor = Color.WhiteSmoke
        pnlOptimizationMetrics.BackColor = colA
        pnlSimulationMetrics.BackColor = colA
        pnlDataMetrics.BackColor = colA

        lblOptCustomers.BackColor = colA
        lblOptDCs.BackColor = colA
        lblSimCustomers.BackColor = colA
        lblSimDCs.BackColor = colA
        lblCustomerSites.BackColor = colA
        lblDCs.BackColor = colA
        lblSuppliers.BackColor = colA
        lblWhseSites.BackColor = colA
        lblInTransPts.BackColor = colA
        tbxSelectedSites.BackColor = colA
        lblVehicleRecords.BackColor = colA
        lblFreightRateRecords.BackColor = colA
        tbxExternalRates.BackColor = colA

        Label68.BackColor = colA
        Label62.BackColor = colA
        Label63.BackColor = colA
        Label64.BackColor = colA
        Label65.BackColor = colA
        Label66.BackColor = colA

        Label151.BackColor = colA
        Label152.BackColor = colA
        Label153.BackColor = colA
        Label154.BackColor = colA
        Label155.BackColor = colA
        Label156.BackColor = colA

        OptChart.BackColor = colA
        SimChart.BackColor = colA

        pnlOptimizationServiceLevel.BackColor = colA
        pnlSimulationServiceLevel.BackColor = colA
        lblCompareSolutions.BackColor = colA
        ' REGION: Display the Logix Extended Details by checking them on
        If mLogixExtendedDetailOn = True Then
            ' The extended-detail flag switches all three chart colour flags together, on or off.
            ColorAnalyticsChart1 = True
            ColorAnalyticsChart2 = True
            ColorAnalyticsChart3 = True

        Else
            ColorAnalyticsChart1 = False
            ColorAnalyticsChart2 = False
            ColorAnalyticsChart3 = False
        End If
        'END REGION
        If String.IsNullOrEmpty(sUnit1Label) Then
            ' Unit labels that are Nothing or empty fall back to fixed names; the default "Count"
            ' for the third label is one of the words that later sets sUnit3Label_test.
            sUnit1Label = "Quantity"
        End If
        If String.IsNullOrEmpty(sUnit2Label) Then
            sUnit2Label = "Size"
        End If
        If String.IsNullOrEmpty(sUnit3Label) Then
            sUnit3Label = "Count"
        End If


        ' SvcMethod is reset to 0 on every load.
        SvcMethod = 0

        ' Empty bounded-area strings become "9999", so testBoundaryArea never receives an empty
        ' latitude, longitude or radius.
        If BoundedAreaLat = "" Then BoundedAreaLat = "9999"
        If BoundedAreaLong = "" Then BoundedAreaLong = "9999"
        If BoundedAreaRadius = "" Then BoundedAreaRadius = "9999"
        ' StopNow 0 lets the optimization cases proceed; only the conflict dialogs set it to 1
        ' before a sweep starts, and each sweep sets it to 1 itself.
        StopNow = 0
        ' *** RESET THE MAX RATES TO BE FIT INTO THE IMPLEMENTED VERSION
        If Demo Or Basic = True Then
            ' The demo limits are applied here using the flags as they stood on entry, and again
            ' below after the flags are recomputed from UserID.
            intmaxRates = intMaxDemoRates
            intmaxDCs = intMaxDemoDCs
            intmaxStops = intMaxDemoCustomers
        ElseIf PremiumVersion = False Then

            intmaxRates = intmaxRates_Logix
        End If

        ' These fields become "" when Nothing, so the Trim, Contains, StartsWith and Length calls
        ' below do not throw a NullReferenceException.
        If IsNothing(mRegionID) Then mRegionID = ""
        If IsNothing(mProductID) Then mProductID = ""
        If IsNothing(mProductGrp) Then mProductGrp = ""
        If IsNothing(mRegionDefault) Then mRegionDefault = ""
        ' A default region of fewer than two characters is cleared; a longer one loses a single
        ' leading ">" or "?". For example ">East" becomes "East", "?N" becomes "N" and "X" becomes
        ' "".
        If mRegionDefault.Length > 1 Then
            If mRegionDefault.StartsWith(">") Or mRegionDefault.StartsWith("?") Then
                mRegionDefault = mRegionDefault.Substring(1)
            End If
        Else
            mRegionDefault = ""
        End If
        ' The bounded-area values are copied after their empty-string defaults have been applied.
        tempBoundedAreaLat = BoundedAreaLat
        tempBoundedAreaLong = BoundedAreaLong
        If mCurrentSolutionID = 2 Or
            mCurrentSolutionID = 4 Or
            mCurrentSolutionID = 8 Or
            mCurrentSolutionID = 12 Then
            ' IDs 2, 4, 8 and 12 call SelectedSites before the rows are counted; Cases 2, 4 and 8
            ' call it once more inside the Select.
            SelectedSites()
        End If

        ' The diagnostics list and the target-stop autocomplete list are emptied so the counting
        ' loop adds depot names to an empty list.
        lbxDiagnostics.Items.Clear()

        tbxTargetStop.AutoCompleteCustomSource.Clear()
        'IF ANALYSIS BUTTON THEN RESET THE REGION ID AND OTHER OPTIMIZATION VARIABLES INITITIALIZED IN READ SITE DATA OR
        If mCurrentSolutionID = 111 Then
            'You must reset the Rates spreadsheet for the various analytics
            For X1 = 0 To intmaxRates
                ' For every rate column 0 to intmaxRates, rows 0 to 4 of RateArray are cleared to
                ' "" and rows 0 to 28 of Rates are set to 0. On exit X1 holds intmaxRates + 1.
                For i = 0 To 28
                    If i <= 4 Then
                        RateArray(i, X1) = ""
                    End If
                    Rates(i, X1) = 0
                Next
            Next
            ' Setting the ID to 0 here means the category pass, the distance step and the restore
            ' pass are all skipped, and the Select runs Case 0.
            mCurrentSolutionID = 0

        ElseIf mCurrentSolutionID = 0 Then
            ' ID 0 jumps past the SetRates calls, so no rates are reloaded.
            GoTo PassThru
        Else
            'IF ERROR EXISTS IN LOADING THE REGION THEN DON'T RELOAD RATE DATA FOR THE REGION ... REFER TO LOADING FILES
            If sMaxMatch <> 999 Then
                ' The call with -1 is skipped when sMaxMatch is 999, but the call with -2 below
                ' depends only on sGetExternalRatesOn, so external rates can still be loaded then.
                strGet = SetRates(0, "", "", "", "", "", "", "", "", "", "", "", "0", "0", "1", "0", "0", "Nothing", 0, -1)
            End If
            If sGetExternalRatesOn = True Then
                strGet = SetRates(0, "", "", "", "", "", "", "", "", "", "", "", "0", "0", "1", "0", "0", "Nothing", 0, -2)
            End If
        End If
PassThru:
        'SET linked SITES DESCRIPTION OF TRANSPORTATION MODE
        If sMaxMatch = 8 Then
            ' Only exactly 8 reads "Most Accurate", 4 to 7 read "Faster", and every other value,
            ' including those above 8 and 999, reads "Fastest".
            lblRatesMatch.Text = "Most Accurate"
        ElseIf sMaxMatch >= 4 And sMaxMatch < 8 Then
            lblRatesMatch.Text = "Faster"
        Else
            lblRatesMatch.Text = "Fastest"
        End If
        For i = 0 To 5
            ' Slots 0 to 5 of the six rate and size arrays are zeroed. defVehCap gets 35000 in
            ' every slot; category 24 and 25 rows may replace slots 1 to 5, so slot 0 stays 35000.
            mInTransRate(i) = 0 ' Inbound (Truck/Van) Rate
            mOutTransRate(i) = 0 'Outbound (Truck/Van) Rate
            mDefaultShipUnit(i) = 0 'Inbound (Truck/Van) Load Size
            mPrdtRate(i) = 0 'Production Labor Cost
            mDefaultSizeFactor(i) = 0 'Load Size
            defVehCap(i) = 35000
        Next i
        ' The three fixed facility rates start at 0; the unbounded check in the sweeps looks for
        ' both mWhsFixedRate1 and mWhsFixedRate2 still at 0.
        mWhsFixedRateBreak = 0 ' Fixed Facility Cost
        mWhsFixedRate1 = 0 ' Fixed Facility Cost
        mWhsFixedRate2 = 0 ' Fixed Facility Cost

        ' GetParameters is called after the zeroing, so any slot or rate it leaves unset reads 0
        ' here.
        GetParameters(mInTransRate, mOutTransRate, mDefaultShipUnit, mPrdtRate, _
                                                 mWhsFixedRateBreak, mWhsFixedRate1, mWhsFixedRate2, mDefaultSizeFactor)

        If mShowDetailsClicked = True Then
            ' The details button is shown only when mShowDetailsClicked is set.
            btnShowDetails.Visible = True
        Else
            btnShowDetails.Visible = False
        End If
        ' UserID 9 means Demo, 16 Basic and 11 Trial; each flag is set False for any other ID, so
        ' the values held on entry are replaced.
        If UserID = 9 Then
            Demo = True
        Else
            Demo = False
        End If

        If UserID = 16 Then
            Basic = True
        Else
            Basic = False

        End If
        If UserID = 11 Then
            Trial = True
        Else
            Trial = False
        End If

        ' The limits are applied again with the new flags. Demo or Basic caps rates, DCs and
        ' stops; otherwise a non-premium setup caps only the rates, and premium keeps all three.
        If Demo = True Or Basic = True Then
            intmaxRates = intMaxDemoRates
            intmaxDCs = intMaxDemoDCs
            intmaxStops = intMaxDemoCustomers
        ElseIf PremiumVersion = False Then
            intmaxRates = intmaxRates_Logix
        End If
        ' The rest-break setting is copied into tempRestBreakMn.
        tempRestBreakMn = sRestBreakMn

        '**** REGION: Solution ID <> 0

        If mCurrentSolutionID <> 0 Then
            Dim mrow1 As Database1DataSet.SiteLocationRow
            ' This pass runs only for a nonzero ID and is the only place int8FDefault is set
            ' before counting.
            For Each mrow1 In dTableSite.Rows
                zz = ReadSiteCategory(mrow1.SiteCategories, "SiteCategories")
                If zz = 25 Then
                    int8FDefault = True
                End If
                If zz = 16 Or zz = 17 Then
                    ' A category 16 or 17 row is raised by 2 only when all five quantities are ""
                    ' or "0"; for example quantities "", "0", "", "0", "" qualify, while a single
                    ' "12" leaves the row alone. The restore pass lowers rows that read as 18 or
                    ' 19 by 2, so the raise lasts only for this load.
                    If (mrow1.Quantity1 = "" Or mrow1.Quantity1 = "0") And (mrow1.Quantity2 = "" Or mrow1.Quantity2 = "0") _
                        And (mrow1.Quantity3 = "" Or mrow1.Quantity3 = "0") And (mrow1.Quantity4 = "" Or mrow1.Quantity4 = "0") _
                        And (mrow1.Quantity5 = "" Or mrow1.Quantity5 = "0") Then
                        mrow1.SiteCategories = mrow1.SiteCategories + 2
                        Identifier = 3
                    End If
                End If

            Next
            ' Rows are saved and then refilled when a product group is set, or when any row was
            ' raised; with no product group and no raise the table stays exactly as filled. X1 is
            ' still 0 here because the reset that moves it also sets the ID to 0, which skips this
            ' block.
            If ProductGrp = "" Then
                If (X1 = 2 Or Identifier = 3) Then
                    ' Refilling after Update means the counting loop reads what was stored,
                    ' including the raised categories.
                    adaSiteLocation.Update(dTableSite)
                    adaSiteLocation.Fill(dTableSite)
                End If
            Else
                If Identifier = 3 Then
                    adaSiteLocation.Update(dTableSite)
                    adaSiteLocation.Fill(dTableSite)
                Else
                    adaSiteLocation.Update(dTableSite)
                    adaSiteLocation.Fill(dTableSite)
                End If
            End If
        End If

        ' ********* Loop A for Counting number of Customers, Vendors, DCs ************

        Dim nindex As Integer = 0

        ' The counting loop visits every row once; nindex is its 1-based position and is used only
        ' to store the row's new name.
        For Each mrow1 As Database1DataSet.SiteLocationRow In dTableSite.Rows
            nindex = nindex + 1
            zz = ReadSiteCategory(mrow1.SiteCategories, "SiteCategories")
            ' Categories 0 and 1 and 24 to 27 skip region matching and counting; 24 and 25 go to
            ' the depot branches below, and only category 1 can be the DEFAULTS row.
            If zz > 1 And zz <> 24 And zz <> 25 And zz <> 26 And zz <> 27 Then
                ' Rows of category 32 and above are matched on mRegionDefault when it is set,
                ' otherwise on their own region; all other rows are always matched on their own
                ' region.
                If zz = 32 Or zz >= 33 Then
                    If Not mRegionDefault = "" Then
                        strMatch = mRegionDefault
                    Else
                        strMatch = mrow1._Region
                    End If
                Else
                    strMatch = mrow1._Region
                End If

                ' Region rules: "NE*" matches any row region starting with "NE"; "*Boston" matches
                ' any region containing "Boston"; an exact trimmed match counts; a filter of "" or
                ' "*" matches every row; and a row whose region is "", "*" or "all" in any case
                ' matches every filter.
                If (mRegionID.Contains("*") And
                    strMatch.Trim.TrimEnd("*"c).StartsWith(mRegionID.Trim.TrimEnd("*"c))) _
                        Or strMatch.Trim = mRegionID.Trim _
                            Or (mRegionID.Trim.StartsWith("*") And
                                strMatch.Trim.Contains(mRegionID.Trim.TrimStart("*"c))) _
                            Or mRegionID.Trim = "*" Or mRegionID.Trim = "" Or strMatch.Trim = "" Or strMatch.Trim = "*" _
                                Or strMatch.Trim.ToLower = "all" Then
                    ' No geographic filter is applied when None is selected or when neither option
                    ' is selected; if both are set, None wins.
                    If radBoundedAreaNone = True Or (radBoundedAreaNone = False And radBoundedAreaOn = False) Then

                        If zz >= 33 Then
                            ' ModelOnlySelectedSitesOn is set by any counted row of category 33 or
                            ' above and is never cleared here.
                            ModelOnlySelectedSitesOn = True
                        End If
                        If zz >= 16 Or (zz = 3 And ShipDirect = True) Then
                            ' Every counted row of category 16 or above is a customer, as is
                            ' category 3 when ShipDirect is on. For example a category 33 row adds
                            ' to customerCount even though it is also a candidate site.
                            customerCount += 1
                        End If

                        If mCurrentSolutionID <> 4 And mCurrentSolutionID <> 8 Then
                            ' SiteCount takes categories 16 and 17, category 3 under ShipDirect,
                            ' categories 32 and up under greenfield when sGreenfield is off, only
                            ' categories above 32 when it is on, and under hub and spoke
                            ' categories 5 and 15 plus 4 and 14 unless cross docks or warehouses
                            ' are selected.
                            If zz = 16 Or zz = 17 Or (zz = 3 And ShipDirect = True) _
                                Or (zz >= 32 And mGreenfield = True And Not sGreenfield) _
                                Or (zz > 32 And mGreenfield = True And sGreenfield = True) _
                                Or (((zz = 4 And XDocksSelected = False) Or zz = 5 _
                                   Or ((zz = 14 And WhsesSelected = False) Or zz = 15)) _
                                        And mHubandSpokeClicked = True) Then
                                SiteCount += 1
                            End If
                        End If

                        ' Exactly one of this block and the one above runs, and both test the same
                        ' condition, so a qualifying row adds one to SiteCount whatever the ID. A
                        ' category 32 row under greenfield with sGreenfield on adds to
                        ' customerCount only.
                        If mCurrentSolutionID = 4 Or mCurrentSolutionID = 8 Then
                            If zz = 16 Or zz = 17 Or (zz = 3 And ShipDirect = True) _
                                Or (zz >= 32 And mGreenfield = True And Not sGreenfield) _
                                Or (zz > 32 And mGreenfield = True And sGreenfield = True) _
                                Or (((zz = 4 And XDocksSelected = False) Or zz = 5 _
                                       Or ((zz = 14 And WhsesSelected = False) Or zz = 15)) _
                                           And mHubandSpokeClicked = True) Then
                                SiteCount += 1
                            End If
                        End If
                    ElseIf radBoundedAreaOn = True Then
                        Dim SiteInBoundedArea As Integer
                        SiteInBoundedArea = 0
                        If radBoundedAreaOn = True Then
                            ' testBoundaryArea is given the row's position and the area strings;
                            ' only a result of 1 counts the row, and any other result leaves it
                            ' out of both counters.
                            SiteInBoundedArea = testBoundaryArea(1, mrow1.Latitude,
                                mrow1.Longitude, BoundedAreaLat, BoundedAreaLong, BoundedAreaRadius)
                        End If

                        If radBoundedAreaOn = True And SiteInBoundedArea = 1 Then
                            If zz >= 33 Then
                                ModelOnlySelectedSitesOn = True
                            End If
                            If zz >= 16 Or (zz = 3 And ShipDirect = True) Then
                                ' Inside the area the counting rules are the same as in the
                                ' unfiltered path above.
                                customerCount += 1
                            End If
                            If mCurrentSolutionID <> 4 And mCurrentSolutionID <> 8 Then
                                If zz = 16 Or zz = 17 Or (zz = 3 And ShipDirect = True) _
                                   Or (zz >= 32 And mGreenfield = True And Not sGreenfield) _
                                   Or (zz > 32 And mGreenfield = True And sGreenfield = True) _
                                        Or (((zz = 4 And XDocksSelected = False) Or zz = 5 _
                                            Or ((zz = 14 And WhsesSelected = False) Or zz = 15)) _
                                                And mHubandSpokeClicked = True) Then
                                    SiteCount += 1
                                End If
                            End If
                            If mCurrentSolutionID = 4 Or mCurrentSolutionID = 8 Then
                                If zz = 16 Or zz = 17 Or (zz = 3 And ShipDirect = True) _
                                   Or (zz >= 32 And mGreenfield = True And Not sGreenfield) _
                                   Or (zz > 32 And mGreenfield = True And sGreenfield = True) _
                                        Or (((zz = 4 And XDocksSelected = False) Or zz = 5 _
                                            Or ((zz = 14 And WhsesSelected = False) Or zz = 15)) _
                                                And mHubandSpokeClicked = True) Then
                                    SiteCount += 1
                                End If
                            End If
                        End If
                    End If
                End If
            ElseIf (mCurrentSolutionID = 7 Or mCurrentSolutionID = 8) And
                (zz = 24 And int8FDefault = False Or zz = 25) Then ' 24 = Transfer Facilities 25 = DEFAULT site Depots
                ' Reached only by rows the first test skipped, that is categories 0 and 1 or 24 to
                ' 27. With ID 7 or 8, every category 25 row, and every 24 row while no 25 row was
                ' seen, is offered as a target stop without any region check. And binds tighter
                ' than Or, so int8FDefault applies only to category 24.
                tbxTargetStop.AutoCompleteCustomSource.Add(mrow1.SiteName)

                ' Under ID 8 the depot rows are also region matched, counted into m and used for
                ' default capacities; under ID 7 this branch sets no capacities.
                If mCurrentSolutionID = 8 Then ' select site to 8F Planning and Replenishment optimization
                    If zz = 24 And int8FDefault = False Or zz = 25 _
                        Then ' 24 = Transfer Facilities 25 = DEFAULT site Depots
                        If zz = 24 Or zz = 25 Then ' Whse Site Category
                            ' Depot rows are matched on mRegionDefault when it is set, otherwise
                            ' on their own region.
                            If Not mRegionDefault = "" Then
                                strMatch = mRegionDefault
                            Else
                                strMatch = mrow1._Region
                            End If
                        Else
                            strMatch = mrow1._Region
                        End If

                        ' On top of the customer rules, a depot also matches when the filter
                        ' starts with the depot's region, so filter "NE-Boston" matches a depot
                        ' whose region is "NE".
                        If mRegionID.Trim.TrimEnd("*"c).StartsWith(strMatch.Trim.TrimEnd("*"c)) Or mRegionID.Trim = "*" _
                                Or mRegionID.Trim = "" Or mRegionID.Trim = "*" Or strMatch.Trim = "" _
                                    Or strMatch.Trim = "*" Or strMatch.Trim.ToLower = "all" _
                                        Or (mRegionID.Contains("*") And strMatch.Trim.TrimEnd("*"c).StartsWith(mRegionID.Trim.TrimEnd("*"c))) _
                                            Or strMatch.Trim = mRegionID.Trim _
                                                Or (mRegionID.Trim.StartsWith("*") And strMatch.Trim.Contains(mRegionID.Trim.TrimStart("*"c))) Then
                            ' m counts matching depots; Case 8 needs m above 0, or VehCap 10 or
                            ' 20, to run its routing branch.
                            m += 1

                            ' if the default vehicle capacity is set for the 8F operation then set to the user defined capacity
                            If Not mrow1.Quantity1 = "" And Not mrow1.Quantity1 = "0" _
                            AndAlso CLng(mrow1.Quantity1) < 99999 Then defVehCap(1) = mrow1.Quantity1
                            ' Quantities 1 to 5 replace capacity slots 1 to 5. And and AndAlso
                            ' share one precedence and group left to right, so CLng runs only
                            ' after the "" and "0" tests pass. For example "26000" sets 26000,
                            ' while "150000" leaves the slot as it was. A later matching depot
                            ' overrides an earlier one slot by slot.
                            If Not mrow1.Quantity2 = "" And Not mrow1.Quantity2 = "0" _
                            AndAlso CLng(mrow1.Quantity2) < 99999 Then defVehCap(2) = mrow1.Quantity2
                            If Not mrow1.Quantity3 = "" And Not mrow1.Quantity3 = "0" _
                            AndAlso CLng(mrow1.Quantity3) < 99999 Then defVehCap(3) = mrow1.Quantity3
                            If Not mrow1.Quantity4 = "" And Not mrow1.Quantity4 = "0" _
                            AndAlso CLng(mrow1.Quantity4) < 99999 Then defVehCap(4) = mrow1.Quantity4
                            If Not mrow1.Quantity5 = "" And Not mrow1.Quantity5 = "0" _
                            AndAlso CLng(mrow1.Quantity5) < 99999 Then defVehCap(5) = mrow1.Quantity5

                        End If

                    End If

                End If
            ElseIf (zz = 24 And int8FDefault = False Or zz = 25) Then ' transfer facility 
                ' Under any ID other than 7 or 8, category 25 rows, and 24 rows while no 25 row
                ' was seen, set default capacities with no region check, by the same rules as
                ' above.
                If Not mrow1.Quantity1 = "" And Not mrow1.Quantity1 = "0" _
                        AndAlso CLng(mrow1.Quantity1) < 99999 Then defVehCap(1) = mrow1.Quantity1
                If Not mrow1.Quantity2 = "" And Not mrow1.Quantity2 = "0" _
                        AndAlso CLng(mrow1.Quantity2) < 99999 Then defVehCap(2) = mrow1.Quantity2
                If Not mrow1.Quantity3 = "" And Not mrow1.Quantity3 = "0" _
                        AndAlso CLng(mrow1.Quantity3) < 99999 Then defVehCap(3) = mrow1.Quantity3
                If Not mrow1.Quantity4 = "" And Not mrow1.Quantity4 = "0" _
                        AndAlso CLng(mrow1.Quantity4) < 99999 Then defVehCap(4) = mrow1.Quantity4
                If Not mrow1.Quantity5 = "" And Not mrow1.Quantity5 = "0" _
                        AndAlso CLng(mrow1.Quantity5) < 99999 Then defVehCap(5) = mrow1.Quantity5

            End If

            ' The DEFAULTS row must have category 1 and a name containing "DEFAULTS" in capitals,
            ' since Contains compares case-sensitively. If several rows qualify, the last one in
            ' table order sets the rush hours.
            If zz = 1 And mrow1.NewSiteName.Contains("DEFAULTS") Then
                blnCheckDefaults = True
                If mrow1.City.Length >= 21 Then
                    ' When City has at least 21 characters, its first character picks the windows:
                    ' "1" 6-9, "2" 9-12, "3" 12-15, "4" 15-18 and "5" 18-21, with the second
                    ' window equal to the first.
                    If mrow1.City.Substring(0)(0) = "1" Then
                        intRushHourStart = 6
                        intRushHourEnd = 9
                        intRushHourStart2 = 6
                        intRushHourEnd2 = 9
                    End If

                    If mrow1.City.Substring(0)(0) = "2" Then
                        intRushHourStart = 9
                        intRushHourEnd = 12
                        intRushHourStart2 = 9
                        intRushHourEnd2 = 12
                    End If

                    If mrow1.City.Substring(0)(0) = "3" Then
                        intRushHourStart = 12
                        intRushHourEnd = 15
                        intRushHourStart2 = 12
                        intRushHourEnd2 = 15
                    End If

                    If mrow1.City.Substring(0)(0) = "4" Then
                        intRushHourStart = 15
                        intRushHourEnd = 18
                        intRushHourStart2 = 15
                        intRushHourEnd2 = 18
                    End If

                    If mrow1.City.Substring(0)(0) = "5" Then
                        intRushHourStart = 18
                        intRushHourEnd = 21
                        intRushHourStart2 = 18
                        intRushHourEnd2 = 21
                    End If

                    ' "6" gives two separate windows, 6-9 and 15-18.
                    If mrow1.City.Substring(0)(0) = "6" Then
                        intRushHourStart = 6
                        intRushHourEnd = 9
                        intRushHourStart2 = 15
                        intRushHourEnd2 = 18
                    End If

                    ' "7" gives one wide window, 9-15, in both pairs.
                    If mrow1.City.Substring(0)(0) = "7" Then
                        intRushHourStart = 9
                        intRushHourEnd = 15
                        intRushHourStart2 = 9
                        intRushHourEnd2 = 15
                    End If

                    ' "9" zeroes all four values; any other first character, such as "0", "8" or a
                    ' letter, leaves them as they were, which is 0 unless an earlier DEFAULTS row
                    ' set them.
                    If mrow1.City.Substring(0)(0) = "9" Then
                        intRushHourStart = 0
                        intRushHourEnd = 0
                        intRushHourStart2 = 0
                        intRushHourEnd2 = 0
                    End If
                Else
                    ' A City shorter than 21 characters zeroes all four values.
                    intRushHourStart = 0
                    intRushHourEnd = 0
                    intRushHourStart2 = 0
                    intRushHourEnd2 = 0
                End If
            End If

            ' Every row's new name is stored by position, whatever its category or region.
            sNewSiteName(nindex) = mrow1.NewSiteName
            If zz = 32 Or zz >= 33 Then
                If sNewSiteName1(nindex) = "" Then
                End If
                If sNewSiteName2(nindex) = "" Then
                End If
                If sNewSiteName3(nindex) = "" Then
                End If
                If sNewSiteName4(nindex) = "" Then
                End If
                If sNewSiteName5(nindex) = "" Then
                End If
            End If

        Next

        ' The test is case-insensitive, so labels such as "Orders" or "Truck Loads" set the flag.
        ' It is never set back to False here.
        If sUnit3Label.ToLower.Contains("shipment") Or
            sUnit3Label.ToLower.Contains("count") Or
            sUnit3Label.ToLower.Contains("order") Or
            sUnit3Label.ToLower.Contains("load") Then
            sUnit3Label_test = True

        End If

        ' A level above 100 is clamped to 100, shown as "100%", and both timer flags are switched
        ' off.
        If mConfidenceLevel > 100 Then
            mConfidenceLevel = 100
            lblAlpha.Text = mConfidenceLevel.ToString + "%"
            mTimerON = False
            tempTimerON = False
        Else
            ' Alpha display range limit
            If mConfidenceLevel = 100 Then
                ' A level of exactly 100 on entry is shown as "99.9%"; any level below it is shown
                ' as it stands, for example "95%".
                lblAlpha.Text = "99.9%"
            Else : lblAlpha.Text = mConfidenceLevel.ToString + "%"
            End If
            ' The timer runs when more than 99 iterations are set or greenfield is on, and
            ' tempTimerON keeps a copy of that choice.
            If OptIterations > 99 Or mGreenfield = True Then
                mTimerON = True
            Else
                mTimerON = False
            End If
            tempTimerON = mTimerON
        End If
        '***** PRESET DISTANCES WITH THE MAXIMUM LATITUDE AND LONGITUDE DIFFERENCE BETWEEN SITES
        If blnCheckDefaults = False And (mGreenfield = True Or Proximity = True) Then
            'Do nothing
        Else
            If mSrvRadius = 99999 And mCurrentSolutionID <> 3 And mCurrentSolutionID <> 8 Then
                mSrvRadius = 99999
            End If
        End If
        'Called to calculate values for strMaxLat, strMinLat, strMaxLong, strMinLong
        CandidateSites(strMaxLat, strMinLat, strMaxLong, strMinLong)
        ' The latitude span and the longitude span are each multiplied by 60 × 1.15 = 69 and by
        ' MileageFactor, and then multiplied together. For spans of 2 and 3 degrees with
        ' MileageFactor 1 this gives 138 × 207 = 28566. The result is passed to every
        ' OptIterations_Calculation call.
        Dim maxSrvCstPerMiMiUsed As Decimal =
            Math.Abs(CDec(strMaxLat) - CDec(strMinLat)) * 60 * CDec(MileageFactor) * 1.15 *
            (Math.Abs(CDec(strMaxLong) - CDec(strMinLong)) * 60 * CDec(MileageFactor) * 1.15)

        If mCurrentSolutionID <> 0 Then
            Try
                ' The four bounds must all be numeric; otherwise the message is shown and maxDist
                ' keeps its preset.
                If IsNumeric(strMaxLong) = True And
                   IsNumeric(strMaxLat) = True And
                   IsNumeric(strMinLong) = True And
                   IsNumeric(strMinLat) = True Then
                    ' The first maxDist adds the two spans, latitude at 69 per degree and
                    ' longitude at 60 × decProx per degree, both times MileageFactor. For spans of
                    ' 2 and 3 with MileageFactor 1 this is 138 + 180 × decProx.
                    maxDist = Math.Abs(CDec(strMaxLat.Trim()) - CDec(strMinLat.Trim())) * 60 * CDec(MileageFactor) * 1.15 _
                        + Math.Abs(CDec(strMaxLong.Trim()) - CDec(strMinLong.Trim())) * 60 * CDec(MileageFactor) * decProx

                Else
                    MessageBox.Show("Msg:  No Distribution Centers match your criteria.  Enter or Import a non-zero data set or Redefine your parameters to include a non-zero number of sites.")
                End If
                ' 11 / 09 / 2005 added minimum Dist

                'Set MinGreenfield Distance to use for GH alg.
                If minGreenfieldDistance = 0 And mCurrentNumberSites > 0 _
                    And mCurrentNumberSites < 1000 Then
                    ' Uses the first maxDist before it is replaced. With maxDist 345 and 5 sites:
                    ' 345 / 5 / π ≈ 21.96, / 5 ≈ 4.39, square root ≈ 2.096, / π ≈ 0.667. It runs
                    ' only while the value is 0 and the site count is 1 to 999, so a count coded
                    ' as 1000 or more skips it.
                    minGreenfieldDistance = (Math.Sqrt((maxDist / mCurrentNumberSites / Math.PI) / mCurrentNumberSites)) / Math.PI

                End If

                ' maxDist is then replaced by the straight-line span times 69 × MileageFactor;
                ' spans of 2 and 3 give √13 ≈ 3.606, times 69 ≈ 248.8. All code after this point
                ' sees this value.
                maxDist = CDec(Math.Sqrt((CDec(strMaxLat.Trim()) - CDec(strMinLat.Trim())) * (CDec(strMaxLat.Trim()) - CDec(strMinLat.Trim())) +
                    (CDec(strMaxLong.Trim()) - CDec(strMinLong.Trim())) * (CDec(strMaxLong.Trim()) - CDec(strMinLong.Trim())))) * 60 * CDec(MileageFactor) * 1.15
            Catch ex As Exception
                ' Any failure in the block, such as a bound that CDec cannot convert, shows the
                ' same message and leaves maxDist at whatever it was last given.
                MessageBox.Show("Msg:  No Distribution Centers match your criteria.  Enter or Import a non-zero data set or Redefine your parameters to include a non-zero number of sites.")
            End Try
        End If
        ' ID 12 is run by the Case 2 path, which calls SelectedSites again.
        If mCurrentSolutionID = 12 Then mCurrentSolutionID = 2

        ' Sweep cases read mCurrentNumberSites as a code: 0 or 1999 sweeps from 1, 1001 to 1998
        ' sweeps from the value minus 1000, other values of 1000 or more are used as 1000 plus the
        ' top count, and smaller values are a single run at that count.
        Select Case mCurrentSolutionID

            ' ID 0 is also what the rate reset above leaves behind, so after a reset only the list
            ' is reloaded.
            Case 0

                'THIS IS A DO NOTHING CASE SINCE ANALYTICS HAS BEEN TURNED OFF

                LoadListbox("", 0)

            Case 1
                ' If inbound optimization is on, the user must agree to turn it off; answering No
                ' skips the simulation entirely.
                If OptInbound = True And (mCurrentSolutionID = 1 Or mCurrentSolutionID = 11) Then

                    LikeDCSvcLvL = MessageBox.Show("Turn OFF Sourcing Optimization and Continue - Yes OR Stop Simulation - NO.", "Simulation AND Sourcing Optimization are not allowed!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

                    If LikeDCSvcLvL = DialogResult.Yes Then
                        OptInbound = False
                        Call simulation()
                    End If
                Else
                    Call simulation()
                End If
            ' Case 2 sweeps site counts with a cost-only rule: stop after two counts in a row fail
            ' to beat the best cost and show the count just before them.
            Case 2

                '*** MODEL ONLY SELECTED SITES AND LOAD DATA VECTORS FOR REQUIRED SITES

                '*** Prior to Runing Simultaneous Inb/Outb AND Sourcing Optimization Turn OFF
                If OptInbound = True And mOptimizeOutboundANDInboundSimultaneously = True Then
                    ' Yes turns off the simultaneous mode and lets the case run; No sets StopNow
                    ' to 1, which skips the whole case. Without the conflict, StopNow is still 0
                    ' from the reset above.
                    LikeDCSvcLvL = MessageBox.Show("Turn OFF Simultaneous Inbound and Outbound Optimization and Continue - Yes OR Stop Optimization - NO.", "Simultaneous Inb/Outb AND Sourcing Optimization are not allowed!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    If LikeDCSvcLvL = DialogResult.Yes Then
                        mOptimizeOutboundANDInboundSimultaneously = False
                        StopNow = 0

                    Else
                        StopNow = 1
                    End If
                End If
                If StopNow = 0 Then
                    ' For example mCurrentNumberSites 1003 with SiteCount 7 gives z = 3 and then
                    ' 1007, so counts 3 to 7 are tried. Exactly 1000 is not recoded and yields m =
                    ' 0. A value above 1999 is not recoded either: m becomes that value minus 1000
                    ' and z stays 1.
                    If mCurrentNumberSites = 0 Or (mCurrentNumberSites > 1000 And mCurrentNumberSites <= 1999) Then
                        If mCurrentNumberSites = 0 Or mCurrentNumberSites = 1999 Then
                            z = 1
                            intStartSites = 1
                        Else
                            z = mCurrentNumberSites - 1000
                        End If
                        mCurrentNumberSites = 1000 + SiteCount
                    End If
                    ' When the user has selected sites the ID becomes 4 for everything after this,
                    ' including the restore pass at the end.
                    SelectedSites()
                    If intNumberUserSelectedSites > 0 Then mCurrentSolutionID = 4

                    If mCurrentNumberSites >= 1000 Then
                        Dim SvcLvL As Integer = mConfidenceLevel
                        ' m is now the top site count, replacing any depot count from the row
                        ' loop; z is pulled down to m so the loop always runs at least once.
                        m = mCurrentNumberSites - 1000
                        If z > m Then
                            z = m
                        End If

                        ' With DisplayOn False the trial runs of the sweep are not shown; StopNow
                        ' 1 is the value the checks after each run treat as "keep going".
                        DisplayOn = False
                        StopNow = 1
                        '**** then robust optimunm solution

                        If m = 0 Then
                            '*** Determine if no Selected Sites have been defined and return a MessageBox
                            If errorcode <> -1 Then
                                ' An errorcode of -1 is kept as it is; any other value becomes 1
                                ' before MessageCode reports that no sites were found.
                                errorcode = 1
                            End If
                            MessageCode(errorcode, 5)
                            DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                            mCurrentNumberSites = 0
                        Else
                            ' With greenfield on, both fixed rates at 0 and the service radius at
                            ' 99999 or more, nothing limits the count, so the sweep is refused and
                            ' the count reset.
                            If mGreenfield = True And mWhsFixedRate1 = 0 And mWhsFixedRate2 = 0 And mSrvRadius >= 99999 Then
                                MessageBox.Show("Solution is Unbounded ... enter:" & ControlChars.CrLf & _
                                                            "  > 'Maximum' Number of Sites and/or" & ControlChars.CrLf & _
                                                            "  >  Default Fixed Facility Cost")
                                mCurrentNumberSites = 0
                            Else

                                ' The For bounds z and m are read once when the loop starts, so
                                ' changes to z or m inside the loop do not change which counts are
                                ' tried.
                                For zz = z To m
                                    mCurrentNumberSites = zz
                                    mConfidenceLevel = SvcLvL
                                    ' The iteration count is recomputed for each site count tried,
                                    ' starting from the saved entry setting.
                                    OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, zz, maxSrvCstPerMiMiUsed)
                                    ' Initialize capacity Violation 1/16/2015
                                    intViolations(0) = 0
                                    ' The violation counters and their labels on the main form are
                                    ' cleared before every run so each run reports its own
                                    ' violations.
                                    intViolations(1) = 0
                                    intViolations(2) = 0
                                    intViolations(3) = 0
                                    intViolations(4) = 0
                                    intViolations(5) = 0
                                    frmMainForm.lblOptDCViolation.Text = "0"
                                    frmMainForm.lblOptSrcViolation.Text = "0"
                                    capacityViolation = False
                                    sourceViolation = False
                                    OptimumSolution()

                                    ' StopNow values 2, 3 and 4 are not written anywhere in this
                                    ' handler, so they can only come from the routines or events
                                    ' that run during OptimumSolution.
                                    If StopNow = 2 Then

                                        ' Yes ends with a terminate summary; No reruns a count
                                        ' with display on and then ends the sweep.
                                        LikeDCSvcLvL = MessageBox.Show("YES - Quit, NO - Display Current Best Solution ... Please Wait.", "Terminate Immediately?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                                        If LikeDCSvcLvL = DialogResult.Yes Then
                                            DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                            Exit For
                                        ElseIf LikeDCSvcLvL = DialogResult.No Then
                                            ' A current cost no better than mincost means the
                                            ' previous count zz - 1 is shown; a lower current cost
                                            ' means this count zz is shown, since
                                            ' mCurrentNumberSites still holds zz.
                                            If mCurrentSolutionCost >= mincost Then
                                                mCurrentNumberSites = zz - 1
                                                DisplayOn = True
                                                mConfidenceLevel = SvcLvL
                                                OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                                OptimumSolution()
                                            ElseIf mCurrentSolutionCost < mincost Then
                                                DisplayOn = True
                                                mConfidenceLevel = SvcLvL
                                                OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                                OptimumSolution()
                                            Else
                                                DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                            End If
                                            Exit For
                                        End If
                                    End If
                                    ' StopNow 3 ends the sweep with a terminate summary and no
                                    ' rerun.
                                    If StopNow = 3 Then
                                        DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                        Exit For
                                    End If

                                    ' StopNow 4 keeps the current count as the result and ends the
                                    ' sweep without a display run.
                                    If StopNow = 4 Then
                                        mCurrentNumberSites = zz
                                        Exit For
                                    End If

                                    ' A failed run after a cheaper run has been recorded shows the
                                    ' previous count. For example, count 2 costs 500 and is
                                    ' recorded, count 3 returns 9999999999999, so count 2 is rerun
                                    ' and shown.
                                    If mCurrentSolutionCost >= 9999999999999 And mincost < 9999999999999 Then
                                        mCurrentNumberSites = zz - 1
                                        DisplayOn = True
                                        '*** Initialize the capacity violations before displaying the optimum solution
                                        intViolations(0) = 0
                                        intViolations(1) = 0
                                        intViolations(2) = 0
                                        intViolations(3) = 0
                                        intViolations(4) = 0
                                        intViolations(5) = 0
                                        frmMainForm.lblOptDCViolation.Text = "0"
                                        frmMainForm.lblOptSrcViolation.Text = "0"
                                        capacityViolation = False
                                        sourceViolation = False

                                        mConfidenceLevel = SvcLvL
                                        OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                        OptimumSolution()
                                        Exit For

                                    End If

                                    ' An exact 10000000000009 ends the sweep as infeasible; this
                                    ' test comes after the one above, so it fires only while no
                                    ' cost has been recorded yet.
                                    If mCurrentSolutionCost = 10000000000009 Then

                                        DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                                        Exit For
                                    End If


                                    ' A failed run with nothing recorded yet is skipped while
                                    ' counts remain; the empty branch lets the loop move on to the
                                    ' next count.
                                    If mCurrentSolutionCost >= 9999999999999 _
                                        And mincost = 9999999999999 And zz <> m Then

                                    ElseIf ((mCurrentSolutionCost = 10000000000000 Or
                                      (mCurrentSolutionCost >= 9999999999999 And
                                       mincost = 9999999999999 And zz = m))) Then
                                        ' On the last count with nothing ever recorded, or on an
                                        ' exact 10000000000000, the sweep reports infeasible
                                        ' through MessageCode and resets the count.
                                        DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")

                                        If errorcode <> -1 Then
                                            errorcode = 1
                                        End If
                                        MessageCode(errorcode, 6)
                                        DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                                        mCurrentNumberSites = 0
                                        Exit For
                                    ElseIf mCurrentSolutionCost = -99999999999 Then

                                        ' A cost of -99999999999 resets the count and ends the
                                        ' sweep without any message.
                                        mCurrentNumberSites = 0
                                        Exit For
                                    ElseIf mCurrentSolutionCost < mincost Then
                                        ' A new lowest cost on the last count is shown directly;
                                        ' on earlier counts it is recorded and q is cleared, so a
                                        ' dip after a rise starts a fresh search.
                                        If zz = m Then

                                            mCurrentNumberSites = zz

                                            DisplayOn = True
                                            mConfidenceLevel = SvcLvL
                                            '*** Initialize the capacity violations before displaying the optimum solution
                                            intViolations(0) = 0
                                            intViolations(1) = 0
                                            intViolations(2) = 0
                                            intViolations(3) = 0
                                            intViolations(4) = 0
                                            intViolations(5) = 0
                                            frmMainForm.lblOptDCViolation.Text = "0"
                                            frmMainForm.lblOptSrcViolation.Text = "0"
                                            capacityViolation = False
                                            sourceViolation = False
                                            OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                            OptimumSolution()

                                            Exit For
                                        Else
                                            ' Only counts before the last update mincost, so the
                                            ' stored best always belongs to a count that may still
                                            ' be compared against.
                                            mincost = mCurrentSolutionCost
                                            q = 0
                                        End If
                                    ElseIf mCurrentSolutionCost >= mincost And q = 0 Then

                                        ' On the last count, a first non-improving result means
                                        ' the count before it was best, so zz - 1 is shown.
                                        If zz = m Then
                                            mCurrentNumberSites = zz - 1

                                            DisplayOn = True
                                            mConfidenceLevel = SvcLvL
                                            '*** Initialize the capacity violations before displaying the optimum solution
                                            intViolations(0) = 0
                                            intViolations(1) = 0
                                            intViolations(2) = 0
                                            intViolations(3) = 0
                                            intViolations(4) = 0
                                            intViolations(5) = 0
                                            frmMainForm.lblOptDCViolation.Text = "0"
                                            frmMainForm.lblOptSrcViolation.Text = "0"
                                            capacityViolation = False
                                            sourceViolation = False
                                            OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                            OptimumSolution()
                                        Else
                                            q = 1
                                            ' The first non-improving count stores zz - 1, the
                                            ' last count that lowered mincost, for use by the
                                            ' branch below.
                                            tempmDemandWeight = mCurrentNumberSites - 1
                                        End If
                                    Else
                                        ' A second non-improving count in a row shows the stored
                                        ' best. For example costs 900, 700, 750, 720 for counts 1
                                        ' to 4: count 3 stores 2 and count 4 shows count 2. Had
                                        ' count 4 cost 650, mincost would become 650, q would
                                        ' return to 0 and the sweep would continue.
                                        mCurrentNumberSites = tempmDemandWeight

                                        DisplayOn = True
                                        mConfidenceLevel = SvcLvL
                                        '*** Initialize the capacity violations before displaying the optimum solution
                                        intViolations(0) = 0
                                        intViolations(1) = 0
                                        intViolations(2) = 0
                                        intViolations(3) = 0
                                        intViolations(4) = 0
                                        intViolations(5) = 0
                                        frmMainForm.lblOptDCViolation.Text = "0"
                                        frmMainForm.lblOptSrcViolation.Text = "0"
                                        capacityViolation = False
                                        sourceViolation = False
                                        OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                        OptimumSolution()
                                        Exit For

                                    End If

                                Next zz
                            End If
                        End If

                    ElseIf mCurrentNumberSites = 0 Then
                        LoadListbox("", 0)
                    Else

                        ' A count below 1000 is run once with display on; only the exact value
                        ' 10000000000009 adds an infeasible summary.
                        DisplayOn = True

                        OptimumSolution()

                        If mCurrentSolutionCost = 10000000000009 Then

                            DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")

                        End If
                    End If

                End If
            ' Case 3 sweeps counts until one meets the target service level at the lowest cost,
            ' judging service by the share of customers without a violation.
            Case 3

                '  ****** For Customer, Selected Site and DC Optimization Run  *************************


                If OptInbound = True And mOptimizeOutboundANDInboundSimultaneously = True Then
                    ' Same conflict dialog as Case 2: No sets StopNow to 1 and skips the whole
                    ' case.
                    LikeDCSvcLvL = MessageBox.Show("Turn OFF Simultaneous Inbound and Outbound Optimization and Continue - Yes OR Stop Optimization - NO.", "Simultaneous Inb/Outb AND Sourcing Optimization are not allowed!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    If LikeDCSvcLvL = DialogResult.Yes Then
                        mOptimizeOutboundANDInboundSimultaneously = False
                        StopNow = 0

                    Else
                        StopNow = 1
                    End If
                End If

                If StopNow = 0 Then

                    '  ******* DCS get Model Constraints from Default Network data  **********

                    If mCurrentNumberSites = 0 Or (mCurrentNumberSites > 1000 And mCurrentNumberSites <= 1999) Then
                        If mCurrentNumberSites = 0 Or mCurrentNumberSites = 1999 Then
                            z = 1
                            intStartSites = 1
                        Else
                            z = mCurrentNumberSites - 1000
                        End If
                        mCurrentNumberSites = 1000 + SiteCount
                    End If
                    SelectedSites()
                    If intNumberUserSelectedSites > 0 Then mCurrentSolutionID = 4
                    ' OriginalSrvRadius keeps the caller's constraint because mSrvRadiusConstraint
                    ' is forced to 1 for the sweep runs, and the service tests below read the
                    ' saved value.
                    OriginalSrvRadius = mSrvRadiusConstraint
                    If mCurrentNumberSites >= 1000 Then
                        Dim SvcLvL As Integer = mConfidenceLevel
                        mSrvRadiusConstraint = 1
                        m = mCurrentNumberSites - 1000
                        If z > m Then
                            z = m

                        End If
                        ' Trial runs are hidden; StopNow 1 means "continue" to the checks after
                        ' each run.
                        DisplayOn = False
                        StopNow = 1
                        '*** Then greenfield and Hybrid Dist./Loc

                        If m = 0 Then
                            '*** Determine if no Selected Sites have been defined and return a MessageBox
                            If errorcode <> -1 Then
                                errorcode = 1
                            End If
                            ' The message index passed here is 5, as in Case 2.
                            MessageCode(errorcode, 5)
                            DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                            mCurrentNumberSites = 0
                        Else
                            ' Same unbounded refusal as in Case 2.
                            If mGreenfield = True And mWhsFixedRate1 = 0 And mWhsFixedRate2 = 0 And mSrvRadius >= 99999 Then

                                MessageBox.Show("Solution is Unbounded ... enter:" & ControlChars.CrLf & _
                                                                "  > 'Maximum' Number of Sites and/or" & ControlChars.CrLf & _
                                                                "  >  Default Fixed Facility Cost")
                                mCurrentNumberSites = 0
                            Else

                                '   Select solution by service constraint radius
                                For zz = z To m

                                    mCurrentNumberSites = zz
                                    mConfidenceLevel = SvcLvL
                                    ' The ID is set to 3 on every pass, so the switch to 4 made
                                    ' after SelectedSites does not carry into these runs.
                                    mCurrentSolutionID = 3
                                    intViolations(0) = 0
                                    intViolations(1) = 0
                                    intViolations(2) = 0
                                    intViolations(3) = 0
                                    intViolations(4) = 0
                                    intViolations(5) = 0
                                    frmMainForm.lblOptDCViolation.Text = "0"
                                    frmMainForm.lblOptSrcViolation.Text = "0"
                                    capacityViolation = False
                                    sourceViolation = False
                                    ' Each pass computes its own iteration count; the
                                    ' self-assignment below leaves it unchanged.
                                    OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, zz, maxSrvCstPerMiMiUsed)

                                    OptIterations = OptIterations 'This is a non op statement but basically reprints the iterations required

                                    OptimumSolution()
                                    ' A customer total of 0 is turned into 1 so the service-level
                                    ' division below cannot divide by zero.
                                    If dblCustomers(1, 0) = 0 Then
                                        dblCustomers(1, 0) = 1
                                    End If
                                    If StopNow = 2 Then

                                        ' Unlike Case 2, No here always reruns the current count
                                        ' zz with display on.
                                        LikeDCSvcLvL = MessageBox.Show("YES - Quit, NO - Display Current Best Solution ... Please Wait.", "Terminate Immediately?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

                                        If LikeDCSvcLvL = System.Windows.Forms.DialogResult.Yes Then
                                            DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                            Exit For
                                        ElseIf LikeDCSvcLvL = System.Windows.Forms.DialogResult.No Then

                                            mCurrentNumberSites = zz
                                            DisplayOn = True
                                            mConfidenceLevel = SvcLvL
                                            OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                            OptimumSolution()
                                            Exit For
                                        End If

                                    End If

                                    ' StopNow 3 ends with a terminate summary; 4 keeps the current
                                    ' count without a display run.
                                    If StopNow = 3 Then

                                        DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                        Exit For
                                    End If

                                    If StopNow = 4 Then
                                        mCurrentNumberSites = zz
                                        Exit For
                                    End If
                                    '*** Select the minimum cost solution that has the required % of Allocated Demand < m Constraint
                                    If mCurrentSolutionCost >= 9999999999999 Then

                                    ElseIf 100 - intViolations(1) / dblCustomers(1, 0) * 100 >= CDec(sTargetSvcLvl) And
                                        mCurrentSolutionCost <> 9999999999999 And
                                        (OriginalSrvRadius = 2 Or OriginalSrvRadius = 3) Then
                                        ' Service is 100 minus violations over customers times
                                        ' 100; 3 violations among 60 customers gives 95, which
                                        ' meets a target of 90. Under constraint modes 2 and 3 the
                                        ' first count that meets the target is shown straight
                                        ' away.
                                        mincost = mCurrentSolutionCost
                                        ' Reassigning z inside the loop does not change the counts
                                        ' tried, because the For bounds were read when the loop
                                        ' began.
                                        z = mCurrentNumberSites
                                        mCurrentSolutionID = 3
                                        mCurrentNumberSites = zz

                                        DisplayOn = True
                                        mConfidenceLevel = SvcLvL
                                        '*** Initialize the capacity violations before displaying the optimum solution
                                        intViolations(0) = 0
                                        intViolations(1) = 0
                                        intViolations(2) = 0
                                        intViolations(3) = 0
                                        intViolations(4) = 0
                                        intViolations(5) = 0
                                        frmMainForm.lblOptDCViolation.Text = "0"
                                        frmMainForm.lblOptSrcViolation.Text = "0"
                                        capacityViolation = False
                                        sourceViolation = False
                                        OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                        OptimumSolution()
                                        Exit For

                                    ElseIf 100 - intViolations(1) / dblCustomers(1, 0) * 100 >= CDec(sTargetSvcLvl) And
                                        mCurrentSolutionCost < mincost Then

                                        ' In the other modes a count meeting the target at a lower
                                        ' cost is recorded, and z holds its count for the branch
                                        ' below.
                                        mincost = mCurrentSolutionCost
                                        z = mCurrentNumberSites

                                        mCurrentSolutionID = 3
                                        mConfidenceLevel = SvcLvL
                                        ' At the last count, the recorded count is displayed.
                                        If zz = m Then
                                            DisplayOn = True
                                            intViolations(0) = 0
                                            intViolations(1) = 0
                                            intViolations(2) = 0
                                            intViolations(3) = 0
                                            intViolations(4) = 0
                                            intViolations(5) = 0
                                            frmMainForm.lblOptDCViolation.Text = "0"
                                            frmMainForm.lblOptSrcViolation.Text = "0"
                                            capacityViolation = False
                                            sourceViolation = False
                                            OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                            OptimumSolution()
                                        End If
                                    ElseIf mCurrentSolutionCost >= mincost And mincost <> 9999999999999 Then

                                        ' Once a cost has been recorded, any count that costs no
                                        ' less ends the sweep and shows the recorded count z, even
                                        ' if this count missed the target. For example: count 1
                                        ' misses, count 2 meets at 700, count 3 costs 750, so
                                        ' count 2 is shown.
                                        mCurrentSolutionID = 3
                                        mCurrentNumberSites = z

                                        DisplayOn = True
                                        mConfidenceLevel = SvcLvL
                                        '*** Initialize the capacity violations before displaying the optimum solution
                                        intViolations(0) = 0
                                        intViolations(1) = 0
                                        intViolations(2) = 0
                                        intViolations(3) = 0
                                        intViolations(4) = 0
                                        intViolations(5) = 0
                                        frmMainForm.lblOptDCViolation.Text = "0"
                                        frmMainForm.lblOptSrcViolation.Text = "0"
                                        capacityViolation = False
                                        sourceViolation = False
                                        OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                        OptimumSolution()

                                        Exit For


                                    ElseIf mCurrentNumberSites = m Then
                                        ' Reaching the last count without any earlier branch
                                        ' firing means no count met the target, so the result is
                                        ' infeasible and the count is reset.
                                        DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                                        mCurrentNumberSites = 0
                                        Exit For
                                    End If

                                Next zz

                            End If
                        End If
                    ElseIf mCurrentNumberSites = 0 Then
                        LoadListbox("", 0)

                    Else

                        ' A single run under this case clears boolFindAnyOne and sets
                        ' mSrvRadiusConstraint to 1 unless it is 4.
                        boolFindAnyOne = False
                        mCurrentSolutionID = 3
                        If mSrvRadiusConstraint <> 4 Then mSrvRadiusConstraint = 1

                        DisplayOn = True
                        OptimumSolution()
                        If mCurrentSolutionCost = 10000000000009 Then

                            DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")

                        End If
                    End If
                    'RELOAD feasilbe data points for single location optimization

                    mCurrentSolutionID = 3
                End If
            ' Case 4 uses Case 2's cost rule, but calls SelectedSites before recoding the count,
            ' does not clear the violation counters between runs, and reports with message indexes
            ' 7 and 8.
            Case 4

                '*** MODEL ONLY SELECTED SITES AND LOAD DATA VECTORS FOR REQUIRED SITES

                '*** Prior to Runing Simultaneous Inb/Outb AND Sourcing Optimization turn OFF
                If OptInbound = True And mOptimizeOutboundANDInboundSimultaneously = True Then
                    ' Same conflict dialog as Case 2: No skips the whole case.
                    LikeDCSvcLvL = MessageBox.Show("Turn OFF Simultaneous Inbound and Outbound Optimization and Continue - Yes OR Stop Optimization - NO.", "Simultaneous Inb/Outb AND Sourcing Optimization are not allowed!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    If LikeDCSvcLvL = DialogResult.Yes Then
                        mOptimizeOutboundANDInboundSimultaneously = False
                        StopNow = 0
                    Else
                        StopNow = 1
                    End If
                End If
                If StopNow = 0 Then

                    SelectedSites()
                    If mCurrentNumberSites = 0 Or (mCurrentNumberSites > 1000 And mCurrentNumberSites <= 1999) Then
                        If mCurrentNumberSites = 0 Or mCurrentNumberSites = 1999 Then
                            z = 1
                            intStartSites = 1
                        Else
                            z = mCurrentNumberSites - 1000
                        End If
                        mCurrentNumberSites = 1000 + SiteCount
                    End If

                    If mCurrentNumberSites >= 1000 Then
                        Dim SvcLvL As Integer = mConfidenceLevel
                        ' m is the top count from SiteCount; z is pulled down to m so the loop
                        ' runs at least once.
                        m = mCurrentNumberSites - 1000

                        If z > m Then
                            z = m
                        End If
                        DisplayOn = False
                        StopNow = 1
                        '*** Then loop
                        If m = 0 Then
                            '*** Determine if no Selected Sites have been defined and return a MessageBox
                            If errorcode <> -1 Then
                                errorcode = 1
                            End If
                            MessageCode(errorcode, 7)
                            DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                            mCurrentNumberSites = 0
                        Else
                            ' Same unbounded refusal as in the other sweeps.
                            If mGreenfield = True And mWhsFixedRate1 = 0 And mWhsFixedRate2 = 0 And mSrvRadius >= 99999 Then

                                MessageBox.Show("Solution is Unbounded ... enter:" & ControlChars.CrLf &
                                                                "  > 'Maximum' Number of Sites and/or" & ControlChars.CrLf & _
                                                                "  >  Default Fixed Facility Cost")
                                mCurrentNumberSites = 0
                            Else
                                For zz = z To m
                                    mCurrentNumberSites = zz
                                    mConfidenceLevel = SvcLvL
                                    ' The iteration count is recomputed for each count tried, from
                                    ' the saved entry setting.
                                    OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)

                                    OptimumSolution()

                                    If StopNow = 2 Then

                                        ' Yes ends with a terminate summary; No shows zz - 1 when
                                        ' this run did not beat mincost, otherwise zz.
                                        LikeDCSvcLvL = MessageBox.Show("YES - Quit, NO - Display Current Best Solution ... Please Wait.", "Terminate Immediately?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

                                        If LikeDCSvcLvL = DialogResult.Yes Then
                                            DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                            Exit For
                                        ElseIf LikeDCSvcLvL = DialogResult.No Then
                                            If mCurrentSolutionCost >= mincost Then
                                                mCurrentNumberSites = zz - 1
                                                DisplayOn = True
                                                mConfidenceLevel = SvcLvL
                                                OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                                OptimumSolution()
                                            ElseIf mCurrentSolutionCost < mincost Then
                                                DisplayOn = True
                                                mConfidenceLevel = SvcLvL
                                                OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                                OptimumSolution()
                                            Else
                                                DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                            End If
                                            Exit For
                                        End If
                                    End If
                                    If StopNow = 3 Then
                                        DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                        Exit For
                                    End If
                                    If StopNow = 4 Then
                                        mCurrentNumberSites = zz
                                        Exit For
                                    End If
                                    ' A failed run after a recorded cost shows the previous count
                                    ' and ends the sweep.
                                    If mCurrentSolutionCost >= 9999999999999 And mincost < 9999999999999 Then
                                        mCurrentNumberSites = zz - 1
                                        DisplayOn = True
                                        mConfidenceLevel = SvcLvL
                                        OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                        OptimumSolution()
                                        Exit For
                                    End If

                                    ' A failed run with nothing recorded is skipped while counts
                                    ' remain; on the last count it reports infeasible through
                                    ' MessageCode with index 8.
                                    If mCurrentSolutionCost >= 9999999999999 And mincost = 9999999999999 And zz <> m Then
                                    ElseIf mCurrentSolutionCost >= 9999999999999 And zz = m Then

                                        If errorcode <> -1 Then
                                            errorcode = 1
                                        End If
                                        MessageCode(errorcode, 8)
                                        DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                                        mCurrentNumberSites = 0
                                        Exit For


                                    ElseIf mCurrentSolutionCost = -99999999999 Then

                                        ' A cost of -99999999999 resets the count and ends the
                                        ' sweep silently.
                                        mCurrentNumberSites = 0
                                        Exit For
                                    ElseIf mCurrentSolutionCost < mincost Then
                                        ' On the last count the lower-cost run is shown; the loop
                                        ' ends there anyway because it is the last count.
                                        If zz = m Then

                                            mCurrentNumberSites = zz

                                            DisplayOn = True
                                            mConfidenceLevel = SvcLvL
                                            OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                            OptimumSolution()

                                        Else
                                            mincost = mCurrentSolutionCost
                                            q = 0
                                        End If
                                    ElseIf mCurrentSolutionCost >= mincost And q = 0 Then

                                        If zz = m Then
                                            mCurrentNumberSites = zz - 1

                                            DisplayOn = True
                                            mConfidenceLevel = SvcLvL
                                            OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                            OptimumSolution()
                                        Else
                                            ' The first non-improving count stores the last
                                            ' improving count, zz - 1.
                                            q = 1
                                            tempmDemandWeight = mCurrentNumberSites - 1
                                        End If
                                    Else
                                        ' A second non-improving count in a row shows the stored
                                        ' count and ends the sweep.
                                        mCurrentNumberSites = tempmDemandWeight
                                        DisplayOn = True
                                        mConfidenceLevel = SvcLvL
                                        OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                        OptimumSolution()
                                        Exit For

                                    End If

                                Next zz

                            End If
                        End If
                    ElseIf mCurrentNumberSites = 0 Then
                        LoadListbox("", 0)

                    Else
                        ' A count below 1000 is run once with display on, without an infeasibility
                        ' check.
                        DisplayOn = True
                        OptimumSolution()

                    End If

                End If


            ' Case 5 runs the simulation; under constraint mode 4 it also keeps the optimization's
            ' distance-violation count.
            Case 5

                '*** For Round Trip Fleet Size Comparison with Simulation MODEL     

                If mSrvRadiusConstraint = 4 Then
                    ' The optimization value is copied into Label129, Label126 and the simulation
                    ' label before simulation() runs, and written back from Label129 afterwards,
                    ' so whatever simulation() leaves in those labels is replaced by the
                    ' optimization value.
                    Label129.Text = frmMainForm.lblOptDisViolNo.Text
                    frmMainForm.lblSimDisViolNo.Text = frmMainForm.lblOptDisViolNo.Text
                    Label126.Text = frmMainForm.lblOptDisViolNo.Text
                    simulation()
                    frmMainForm.lblOptDisViolNo.Text = Label129.Text
                    Label126.Text = Label129.Text
                    frmMainForm.lblSimDisViolNo.Text = frmMainForm.lblOptDisViolNo.Text
                Else
                    simulation()
                End If

            ' Case 7 runs only the simulation.
            Case 7

                '*** For Rounding Solution carried out in Customer, Selected Site and DC Optimization
                simulation()


            Case 8
                ' The routing branch needs a positive site count and either routing on or
                ' mOpt100Pt equal to 100.
                If mCurrentNumberSites > 0 And (mRouting = True _
                    Or mOpt100Pt = 100) Then

                    ' m here is still the number of matching depots from the row loop under ID 8;
                    ' VehCap 10 or 20 lets the branch run without any.
                    If m > 0 Or VehCap = 10 Or VehCap = 20 Then

                        SelectedSites()
                        '*** Then loop
                        Dim RoutingCost As Boolean
                        ' RoutingCost keeps the routing setting so it can be put back after the
                        ' first OptimumSolution run.
                        RoutingCost = mRouting
                        multistop = False
                        ' This local StopNow hides the shared field within this block only, so
                        ' nothing here changes the shared value.
                        Dim StopNow As Integer = 0

                        ' maxConfidenceLevel takes the current confidence level before the runs.
                        maxConfidenceLevel = mConfidenceLevel
                        Dim tempCapLimits As Boolean
                        Dim inttempResponse As Boolean

                        ' tempCapLimits keeps the capacity-limit setting, which is switched off
                        ' for the run unless the user chooses to optimize depot assignments.
                        If CapLimits = True Then
                            tempCapLimits = True
                        Else
                            tempCapLimits = False
                        End If
                        CapLimits = False

                        If OptimizeDepotsOn = True Then
                            ' Yes restores the capacity limits and keeps depot optimization on; No
                            ' runs with it off. Either way inttempResponse records that it was on.
                            LikeDCSvcLvL = (MessageBox.Show("YES - Optimize Assignments or NO - Use Current Assignments?", "Optimize Depot Assignments is ON",
                                                       MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1))

                            If LikeDCSvcLvL = DialogResult.Yes Then
                                CapLimits = tempCapLimits
                                inttempResponse = True
                                OptimizeDepotsOn = True
                            Else
                                inttempResponse = True
                                OptimizeDepotsOn = False
                            End If
                        Else
                            inttempResponse = False
                            OptimizeDepotsOn = False

                        End If
                        If mCurrentNumberSites = 0 Then
                            '*** Determine if no Selected Sites have been defined and return a MessageBox

                            LoadListbox("", 0)
                        Else

                            intOptSites = 0
                            ' multistop was set False above, so the display flags here depend only
                            ' on mRouting, which on entry to this branch is off only when
                            ' mOpt100Pt is 100.
                            If multistop = False And mRouting = False Then
                                DisplayOn = True
                                Displayon8 = True
                            End If
                            OptimumSolution()
                        End If

                        ' CurrentSolutionInfeasible 0 marks a feasible result; only then is the
                        ' load factor shown and the second step run.
                        If CurrentSolutionInfeasible = 0 Then
                            lblDelta.Text = mLoadFactor

                            ' mRouting is put back from RoutingCost, since the existing comment
                            ' below treats a False value from OptimumSolution as a signal.
                            mRouting = RoutingCost

                            ' With both multistop and routing off the solution is run once more
                            ' with display on; otherwise the routing simulation runs.
                            If multistop = False And mRouting = False Then
                                'Reset Dispaly to True
                                DisplayOn = True
                                Displayon8 = True
                                OptimumSolution() ' Took the mRouting value set to false as signal to recurse and display one more time

                            Else
                                '**** SIMULATION MODEL CALLED FOR SIMULATION AND ROUTING 
                                simulation()
                            End If

                            ' mRoutingEdit is cleared after a feasible result only.
                            mRoutingEdit = False


                        Else
                            'Housekeeping Details and Routing Display if infeasible

                            DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                        End If

                        ' Both settings are put back after the run. Answering No above ran without
                        ' depot optimization but still restores OptimizeDepotsOn to True, because
                        ' inttempResponse was set True for either answer.
                        CapLimits = tempCapLimits ' OPTIMUM SOLUTION RESETS IT
                        OptimizeDepotsOn = inttempResponse ' OPTIMUM SOLUTION RESETS IT

                    Else
                        If errorcode <> -1 Then
                            ' With no matching depots and VehCap not 10 or 20, errorcode becomes 2
                            ' unless it is -1, and message index 9 is reported.
                            errorcode = 2
                        End If
                        MessageCode(errorcode, 9)
                        DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                    End If
                ElseIf m > 0 _
                    Or ((m = 0 And mCurrentSolutionID = 8 And mRouting = False And mHubandSpokeClicked = True) _
                       Or (m = 0 And mCurrentSolutionID = 8 And mRouting = False And VehCap <> 0 _
                          And VehCap <> 10 And VehCap <> 20 _
                               )) Then
                    ' This branch is reached when the count is not positive or when neither
                    ' routing nor mOpt100Pt = 100 applies; it then needs depots, or hub and spoke,
                    ' or a VehCap other than 0, 10 and 20.
                    multistop = False
                    SelectedSites()
                    ' LoadFactor takes mLoadFactor and intdummy the confidence level before the
                    ' count is recoded.
                    LoadFactor = mLoadFactor
                    intdummy = mConfidenceLevel
                    If mCurrentNumberSites = 0 Or (mCurrentNumberSites > 1000 And mCurrentNumberSites <= 1999) Then
                        If mCurrentNumberSites = 0 Or mCurrentNumberSites = 1999 Then
                            z = 1
                            intStartSites = 1
                        Else
                            z = mCurrentNumberSites - 1000
                        End If
                        mCurrentNumberSites = 1000 + SiteCount
                    End If
                    If mCurrentNumberSites >= 1000 Then
                        Dim SvcLvL As Integer = mConfidenceLevel
                        ' m now becomes the top site count from SiteCount, replacing the depot
                        ' count.
                        m = mCurrentNumberSites - 1000
                        If z > m Then
                            z = m
                        End If
                        DisplayOn = False
                        StopNow = 1
                        '**** Then robust optimunm solution
                        If m = 0 Then


                            '*** Determine if no Selected Sites have been defined and return a MessageBox
                            If errorcode <> -1 Then
                                errorcode = 2
                            End If
                            ' No sites to try: errorcode becomes 2 unless it is -1, and message
                            ' index 10 is reported.
                            MessageCode(errorcode, 10)
                            DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                            mCurrentNumberSites = 0
                        Else

                            ' Same unbounded refusal as in the other sweeps.
                            If mGreenfield = True And mWhsFixedRate1 = 0 And mWhsFixedRate2 = 0 And mSrvRadius >= 99999 Then

                                MessageBox.Show("Solution is Unbounded ... enter:" & ControlChars.CrLf & _
                                                            "  > 'Maximum' Number of Sites and/or" & ControlChars.CrLf & _
                                                            "  >  Default Fixed Facility Cost")
                                mCurrentNumberSites = 0
                            Else

                                For zz = z To m

                                    mCurrentNumberSites = zz

                                    ' Unlike the other sweeps, this one does not reset
                                    ' mConfidenceLevel or the violation counters before each run.
                                    OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                    OptimumSolution()

                                    ' When routing is off and the run did not fail, the same count
                                    ' is run again with Displayon8 set.
                                    If mRouting = False And mCurrentSolutionCost <> 9999999999999 Then
                                        Displayon8 = True
                                        OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                        OptimumSolution()


                                    End If

                                    '*** Routing and Costs for all solutions
                                    If StopNow = 2 Then

                                        ' Yes ends with a terminate summary; No shows zz - 1 when
                                        ' this run did not beat mincost, otherwise zz.
                                        LikeDCSvcLvL = MessageBox.Show("YES - Quit, NO - Display Current Best Solution ... Please Wait.", "Terminate Immediately?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

                                        If LikeDCSvcLvL = DialogResult.Yes Then
                                            DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                            Exit For
                                        ElseIf LikeDCSvcLvL = DialogResult.No Then

                                            If mCurrentSolutionCost >= mincost Then
                                                mCurrentNumberSites = zz - 1
                                                DisplayOn = True
                                                OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                                OptimumSolution()
                                            ElseIf mCurrentSolutionCost < mincost Then
                                                DisplayOn = True
                                                OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                                OptimumSolution()
                                            Else
                                                DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                            End If
                                            Exit For
                                        End If
                                    End If

                                    ' StopNow 3 ends with a terminate summary; 4 keeps the current
                                    ' count without another run.
                                    If StopNow = 3 Then

                                        DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                        Exit For
                                    End If
                                    If StopNow = 4 Then
                                        mCurrentNumberSites = zz
                                        Exit For
                                    End If

                                    ' An exact 10000000000009 ends the sweep as infeasible while
                                    ' no cost has been recorded; once a cost is recorded, the next
                                    ' test does not get the chance.
                                    If mCurrentSolutionCost = 10000000000009 Then

                                        DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                                        Exit For
                                    End If
                                    ' A failed run after a recorded cost reruns the previous
                                    ' count; DisplayOn is not set back to True before this rerun.
                                    If mCurrentSolutionCost >= 9999999999999 And mincost < 9999999999999 Then
                                        mCurrentNumberSites = zz - 1
                                        OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                        OptimumSolution()
                                        Exit For


                                    ElseIf mCurrentSolutionCost >= 9999999999999 And mincost = 9999999999999 Then
                                        ' A failed run with nothing recorded is skipped while
                                        ' counts remain; on the last count it reports infeasible
                                        ' with message index 11.
                                        If zz = m Then
                                            If errorcode <> -1 Then
                                                errorcode = 2
                                            End If
                                            MessageCode(errorcode, 11)
                                            DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                                            mCurrentNumberSites = 0
                                            Exit For
                                        End If


                                    ElseIf mCurrentSolutionCost = 10000000000000 And zz = m Then

                                        If errorcode <> -1 Then
                                            errorcode = 2
                                        End If
                                        MessageCode(errorcode, 12)
                                        DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                                        mCurrentNumberSites = 0
                                        Exit For
                                    ElseIf mCurrentSolutionCost = -99999999999 Then

                                        ' A cost of -99999999999 resets the count and ends the
                                        ' sweep silently.
                                        mCurrentNumberSites = 0
                                        Exit For
                                    ElseIf mCurrentSolutionCost < mincost Then
                                        ' A lower cost on the last count is rerun for the result;
                                        ' on earlier counts it is recorded and q cleared.
                                        If zz = m Then

                                            mCurrentNumberSites = zz

                                            OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                            OptimumSolution()

                                        Else
                                            mincost = mCurrentSolutionCost
                                            q = 0
                                        End If
                                    ElseIf mCurrentSolutionCost >= mincost And q = 0 Then

                                        If zz = m Then
                                            mCurrentNumberSites = zz - 1

                                            OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                            OptimumSolution()

                                        Else
                                            ' The first non-improving count stores the last
                                            ' improving count, zz - 1.
                                            q = 1
                                            tempmDemandWeight = mCurrentNumberSites - 1
                                        End If
                                    Else
                                        ' A second non-improving count in a row reruns the stored
                                        ' count without recomputing OptIterations, so it uses the
                                        ' iteration count of the last count tried.
                                        mCurrentNumberSites = tempmDemandWeight

                                        OptimumSolution()
                                        Exit For

                                    End If

                                Next zz

                            End If

                        End If
                    ElseIf mCurrentNumberSites = 0 Then
                        LoadListbox("", 0)
                    Else
                        ' A count below 1000 takes this single-run path; m is still the depot
                        ' count from the row loop, because the sweep that reassigns it was not
                        ' entered.
                        DisplayOn = True
                        '** Depot Assignments

                        If OptimizeDepotsOn = True And OptimizeSplitLoadsOn = False Then
                            ' Depot optimization without split loads: the run comes first, then
                            ' either a routing-edit simulation or a choice between fleet
                            ' optimization and a depot report.
                            Displayon8 = True
                            OptimizeDepotsOn = True
                            OptimizeSplitLoadsOn = False ' (Prior to Displaying Vehicle Assignments)

                            OptimumSolution() ' Run Simulation first to Determine Operating Costs

                            ' In routing-edit mode the simulation runs with mRoutingEdit cleared
                            ' and the flag is set again afterwards, so the edit mode outlasts this
                            ' call.
                            If mRoutingEdit = True Then
                                lstSites.Items.Clear()
                                DisplayOn = True
                                mRoutingEdit = False
                                simulation()
                                mRoutingEdit = True

                            Else
                                ' Yes runs fleet optimization through simulation(); No writes the
                                ' routes report into txtDisplaySolution and turns split loads off.
                                LikeDCSvcLvL = MessageBox.Show("YES - Optimize Fleet Size, NO - Display Depot Assignments" & ControlChars.CrLf & ControlChars.CrLf & _
                                                                            "   Note: Fleet Optimization does not work with LTL rates.", "Depot Assignments Completed ... Continue?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

                                If LikeDCSvcLvL = DialogResult.Yes Then
                                    lstSites.Items.Clear()
                                    DisplayOn = True
                                    simulation()

                                Else
                                    Reports("LS_OptRoutes.txt", txtDisplaySolution)
                                    OptimizeSplitLoadsOn = False
                                End If
                            End If


                        ElseIf OptimizeDepotsOn = False And OptimizeSplitLoadsOn = True Then
                            ' Split loads without depot optimization: split loading is turned off
                            ' for the first run so it can be offered by the dialog that follows.
                            Displayon8 = True ' Run Simulation first to Determine Operating Costs
                            OptimizeSplitLoadsOn = False
                            OptimumSolution()

                            ' Yes runs the simulation with split loads on and then turns them off
                            ' again; No consolidates loads; Cancel only turns split loads off.
                            LikeDCSvcLvL = MessageBox.Show("YES - Optimize Split Loads OR NO - Consolidate Loads OR Cancel - Display Depot Assignments", "Depot Assignments Completed ... Continue?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

                            If LikeDCSvcLvL = DialogResult.Yes Then
                                OptimizeSplitLoadsOn = True
                                simulation()
                                OptimizeSplitLoadsOn = False
                                lstSites.Items.Clear()
                                DisplayOn = True
                                LoadListbox("", 0)

                            ElseIf LikeDCSvcLvL = DialogResult.No Then
                                lstSites.Items.Clear()
                                DisplayOn = True
                                ' With no vehicle capacity set, an alert goes to the main form's
                                ' status text, and a sound plays only when display option 6 is
                                ' selected, before consolidation still runs.
                                If intVehCap = 0 Then

                                    frmMainForm.tsCurrentSolution.Text = "                                                    Alert:   Order Consolidation   . . .    Maximum Consolidated Order is not set.  Set Vehicle Capacity (Default) in 'Display Parameters/Fleet Optimization'"

                                    If frmMainForm.cbxDisplayOptions.GetSelected(6) = True Then
                                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                                    End If
                                End If
                                LoadConsolidation(1, 1)
                                simulation()
                            Else
                                OptimizeSplitLoadsOn = False

                            End If

                        ElseIf OptimizeDepotsOn = True And OptimizeSplitLoadsOn = True Then
                            ' Both options on: the run comes first, and the follow-up dialog is
                            ' offered only for a feasible result.
                            Displayon8 = True ' Run Simulation first to Determine Operating Costs
                            OptimumSolution()
                            If CurrentSolutionInfeasible = 0 Then
                                ' With the driver and vehicle schedule on under ID 8 without
                                ' routing, the split checkbox is unchecked and depot optimization
                                ' is turned off.
                                If DriverVehicleScheduleOn = True And mCurrentSolutionID = 8 And mRouting = False Then
                                    frmMainForm.cbxSplitORConsolidateLoads.Checked = False
                                    OptimizeDepotsOn = False
                                End If
                                ' The dialog appears only if split loads, depot optimization or
                                ' mTLFleetOn = 3 still apply; otherwise the Cancel path runs.
                                If OptimizeSplitLoadsOn = True Or mTLFleetOn = 3 Or OptimizeDepotsOn = True Then
                                    LikeDCSvcLvL = MessageBox.Show("YES - Optimize Fleet Size, NO - Fix/Split OverSized Loads OR CANCEL - Display Depot Assignments", "Depot Assignments Completed ... Continue?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                                Else
                                    LikeDCSvcLvL = DialogResult.Cancel
                                End If
                                If LikeDCSvcLvL = DialogResult.Yes Then
                                    lstSites.Items.Clear()
                                    DisplayOn = True
                                    simulation()

                                ElseIf LikeDCSvcLvL = DialogResult.No Then
                                    OptimizeSplitLoadsOn = True
                                    simulation()
                                    OptimizeSplitLoadsOn = False
                                    lstSites.Items.Clear()
                                    DisplayOn = True
                                    LoadListbox("", 0)

                                Else
                                    ' Cancel unchecks the split option on the main form and turns
                                    ' split loads off.
                                    frmMainForm.cbxSplitORConsolidateLoads.Checked = False
                                    OptimizeSplitLoadsOn = False

                                End If
                            End If
                        Else
                            ' Neither option: both are forced off for the run.
                            Displayon8 = True ' Run Simulation first to Determine Operating Costs
                            OptimizeDepotsOn = False
                            OptimizeSplitLoadsOn = False

                            OptimumSolution()
                            ' The fleet follow-up is offered only when matching depots were found
                            ' and hub and spoke is off; otherwise split loads are just turned off.
                            If m > 0 And mHubandSpokeClicked = False Then
                                If mRoutingEdit = True Then
                                    lstSites.Items.Clear()
                                    DisplayOn = True
                                    mRoutingEdit = False
                                    simulation()
                                    mRoutingEdit = True
                                Else
                                    LikeDCSvcLvL = MessageBox.Show("YES - Optimize Fleet Size, NO - Display Depot Assignments" & ControlChars.CrLf & ControlChars.CrLf & _
                                                                   "   Note: Fleet Optimization does not work with LTL rates.", "Depot Assignments Completed ... Continue?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                                    If LikeDCSvcLvL = DialogResult.Yes Then
                                        lstSites.Items.Clear()
                                        DisplayOn = True
                                        simulation()
                                    Else
                                        Reports("LS_OptRoutes.txt", txtDisplaySolution)
                                        OptimizeSplitLoadsOn = False
                                    End If
                                End If
                            Else
                                OptimizeSplitLoadsOn = False ' LTL ROUTES CANT BE OPTIMIZED
                            End If
                            ' With sRoutingRefresh set, the simulation cost label shows the cost
                            ' of the run just made.
                            If sRoutingRefresh = True Then
                                lblSimSolutionCost.Text = mCurrentSolutionCost
                            End If
                        End If

                    End If
                Else
                    If errorcode <> -1 Then
                        ' Neither branch applies: errorcode becomes 2 unless it is -1, and message
                        ' index 13 is reported.
                        errorcode = 2
                    End If
                    MessageCode(errorcode, 13)
                    DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")

                End If

            Case 9

                'Consolidate Orders Only revert back to simulation (OptPt = 4) results

                LoadConsolidation(2, 0)
                ' After consolidation the analytics type is set to 3 and the site list is cleared
                ' before it is reloaded.
                AnalyticsType = 3
                lstSites.Items.Clear()
                intOptSites = 0

                ' ID 0 turns analysis off for the rest of this load; the category restore after
                ' the Select still runs when categories were raised.
                mCurrentSolutionID = 0
                LoadListbox("", 0)

            ' Case 10 consolidates with arguments 1 and 1 and then, like Case 9, sets the ID to 0
            ' and reloads the list.
            Case 10

                'Consolidate Orders AND Determine Cost Savings

                LoadConsolidation(1, 1)
                AnalyticsType = 3
                lstSites.Items.Clear()
                intOptSites = 0

                mCurrentSolutionID = 0
                LoadListbox("", 0)

            ' Case 11 matches Case 1 except for the dialog text: if inbound optimization is on the
            ' user must agree to turn it off, and No skips the simulation.
            Case 11

                '*** MODEL ONLY SELECTED SITES AND LOAD DATA VECTORS FOR REQUIRED SITES

                If OptInbound = True And (mCurrentSolutionID = 1 Or mCurrentSolutionID = 11) Then

                    LikeDCSvcLvL = MessageBox.Show("Turn OFF Inbound Optimization and Continue - Yes OR Stop Simulation - NO.", "Simulation AND Inbound Optimization are not allowed!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    If LikeDCSvcLvL = DialogResult.Yes Then
                        OptInbound = False
                        Call simulation()
                    End If
                Else
                    Call simulation()

                End If

            Case 12
                If OptInbound = True And mOptimizeOutboundANDInboundSimultaneously = True Then
                    LikeDCSvcLvL = MessageBox.Show("Turn OFF Simultaneous Inbound and Outbound Optimization and Continue - Yes OR Stop Optimization - NO.", "Simultaneous Inb/Outb AND Sourcing Optimization are not allowed!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    If LikeDCSvcLvL = DialogResult.Yes Then
                        mOptimizeOutboundANDInboundSimultaneously = False
                        StopNow = 0
                    Else
                        StopNow = 1
                    End If
                End If
                If StopNow = 0 Then
                    If mDeselectedClicked = True Then SelectedSites()
                    If mCurrentNumberSites = 0 Or (mCurrentNumberSites > 1000 And mCurrentNumberSites <= 1999) Then
                        If mCurrentNumberSites = 0 Or mCurrentNumberSites = 1999 Then
                            z = 1
                            intStartSites = 1
                        Else
                            z = mCurrentNumberSites - 1000
                        End If
                        mCurrentNumberSites = 1000 + SiteCount
                    End If

                    If mCurrentNumberSites >= 1000 Then
                        Dim SvcLvL As Integer = mConfidenceLevel

                        m = mCurrentNumberSites - 1000

                        If z > m Then
                            z = m
                        End If

                        DisplayOn = False
                        StopNow = 1

                        If m = 0 Then
                            '*** Determine if no Selected Sites have been defined and return a MessageBox
                            If errorcode <> -1 Then
                                errorcode = 1
                            End If
                            MessageCode(errorcode, 14)
                            DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                            mCurrentNumberSites = 0
                        Else
                            If mGreenfield = True And mWhsFixedRate1 = 0 And mWhsFixedRate2 = 0 And mSrvRadius >= 99999 Then

                                MessageBox.Show("Solution is Unbounded ... enter:" & ControlChars.CrLf & _
                                                            "  > 'Maximum' Number of Sites and/or" & ControlChars.CrLf & _
                                                            "  >  Default Fixed Facility Cost")
                                mCurrentNumberSites = 0
                            Else

                                For zz = z To m
                                    mCurrentNumberSites = zz
                                    mConfidenceLevel = SvcLvL
                                    OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, zz, maxSrvCstPerMiMiUsed)
                                    OptimumSolution()

                                    If StopNow = 2 Then


                                        LikeDCSvcLvL = MessageBox.Show("YES - Quit, NO - Display Current Best Solution ... Please Wait.", "Terminate Immediately?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

                                        If LikeDCSvcLvL = DialogResult.Yes Then

                                            DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                            Exit For

                                        ElseIf LikeDCSvcLvL = DialogResult.No Then

                                            If mCurrentSolutionCost >= mincost Then
                                                mCurrentNumberSites = zz - 1
                                                DisplayOn = True
                                                mConfidenceLevel = SvcLvL
                                                OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                                OptimumSolution()
                                                Exit For
                                            ElseIf mCurrentSolutionCost < mincost Then
                                                DisplayOn = True
                                                mConfidenceLevel = SvcLvL
                                                OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                                OptimumSolution()
                                                Exit For
                                            Else
                                                DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                            End If
                                            Exit For
                                        End If
                                    End If

                                    If StopNow = 3 Then
                                        DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                        Exit For
                                    End If

                                    If StopNow = 4 Then
                                        mCurrentNumberSites = zz
                                        Exit For
                                    End If

                                    If mCurrentSolutionCost >= 9999999999999 And mincost < 9999999999999 Then
                                        mCurrentNumberSites = zz - 1
                                        DisplayOn = True
                                        mConfidenceLevel = SvcLvL
                                        OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                        OptimumSolution()
                                        Exit For
                                    End If


                                    If mCurrentSolutionCost = 10000000000009 Then
                                        DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                                        Exit For
                                    End If

                                    If mCurrentSolutionCost >= 9999999999999 And mincost = 9999999999999 And zz <> m Then

                                    ElseIf (mCurrentSolutionCost = 10000000000000 Or
                                      (mCurrentSolutionCost >= 9999999999999 And mincost = 9999999999999 And zz = m)) Then
                                        DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                                        If errorcode <> -1 Then
                                            errorcode = 1
                                        End If
                                        MessageCode(errorcode, 15)
                                        DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                                        mCurrentNumberSites = 0
                                        Exit For

                                    ElseIf mCurrentSolutionCost = -99999999999 Then

                                        mCurrentNumberSites = 0
                                        Exit For
                                    ElseIf mCurrentSolutionCost < mincost Then
                                        If zz = m Then

                                            mCurrentNumberSites = zz
                                            DisplayOn = True
                                            mConfidenceLevel = SvcLvL
                                            OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                            OptimumSolution()
                                            Exit For


                                        Else
                                            mincost = mCurrentSolutionCost
                                            q = 0
                                        End If
                                    ElseIf mCurrentSolutionCost >= mincost And q = 0 Then

                                        If zz = m Then
                                            mCurrentNumberSites = zz - 1
                                            DisplayOn = True
                                            mConfidenceLevel = SvcLvL
                                            OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                            OptimumSolution()
                                            Exit For
                                        Else
                                            q = 1
                                            tempmDemandWeight = mCurrentNumberSites - 1
                                        End If
                                    Else
                                        mCurrentNumberSites = tempmDemandWeight
                                        DisplayOn = True
                                        mConfidenceLevel = SvcLvL
                                        OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                        OptimumSolution()
                                        Exit For

                                    End If

                                Next zz
                            End If
                        End If
                    ElseIf mCurrentNumberSites = 0 Then
                        LoadListbox("", 0)
                    Else
                        DisplayOn = True
                        OptimumSolution()


                        If mCurrentSolutionCost = 10000000000009 Then
                            DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                        End If
                    End If

                End If
            ' Case 15 runs only the simulation.
            Case 15

                simulation()
            ' Case 22 uses Case 2's cost sweep, but does not call SelectedSites, does not clear
            ' violation counters between runs, and reports with message indexes 16 and 17.
            Case 22

                If OptInbound = True And mOptimizeOutboundANDInboundSimultaneously = True Then
                    ' Same conflict dialog as Case 2: No skips the whole case.
                    LikeDCSvcLvL = MessageBox.Show("Turn OFF Simultaneous Inbound and Outbound Optimization and Continue - Yes OR Stop Optimization - NO.", "Simultaneous Inb/Outb AND Sourcing Optimization are not allowed!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    If LikeDCSvcLvL = DialogResult.Yes Then
                        mOptimizeOutboundANDInboundSimultaneously = False
                        StopNow = 0

                    Else
                        StopNow = 1
                    End If
                End If
                If StopNow = 0 Then

                    If mCurrentNumberSites = 0 Or (mCurrentNumberSites > 1000 And mCurrentNumberSites <= 1999) Then
                        If mCurrentNumberSites = 0 Or mCurrentNumberSites = 1999 Then
                            z = 1
                            intStartSites = 1
                        Else
                            z = mCurrentNumberSites - 1000
                        End If
                        mCurrentNumberSites = 1000 + SiteCount

                    End If
                    If mCurrentNumberSites >= 1000 Then
                        Dim SvcLvL As Integer = mConfidenceLevel

                        ' m becomes the top site count from SiteCount, and z is pulled down to it.
                        m = mCurrentNumberSites - 1000
                        If z > m Then
                            z = m
                        End If

                        StopNow = 1
                        DisplayOn = False
                        StopNow = 1

                        If m = 0 Then
                            '*** Determine if no Selected Sites have been defined and return a MessageBox
                            If errorcode <> -1 Then
                                errorcode = 1
                            End If
                            ' No sites to try: errorcode becomes 1 unless it is -1, and message
                            ' index 16 is reported.
                            MessageCode(errorcode, 16)
                            DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                            mCurrentNumberSites = 0
                        Else

                            ' Same unbounded refusal as in the other sweeps.
                            If mGreenfield = True And mWhsFixedRate1 = 0 And mWhsFixedRate2 = 0 And mSrvRadius >= 99999 Then

                                MessageBox.Show("Solution is Unbounded ... enter:" & ControlChars.CrLf & _
                                                            "  > 'Maximum' Number of Sites and/or" & ControlChars.CrLf & _
                                                            "  >  Default Fixed Facility Cost")
                                mCurrentNumberSites = 0

                            Else
                                For zz = z To m

                                    mCurrentNumberSites = zz
                                    mConfidenceLevel = SvcLvL
                                    ' The iteration count is recomputed for each count tried, from
                                    ' the saved entry setting.
                                    OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, zz, maxSrvCstPerMiMiUsed)
                                    OptimumSolution()

                                    If StopNow = 2 Then
                                        ' Yes ends with a terminate summary; No shows zz - 1 when
                                        ' this run did not beat mincost, otherwise zz.
                                        LikeDCSvcLvL = MessageBox.Show("YES - Quit, NO - Display Current Best Solution ... Please Wait.", "Terminate Immediately?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                                        If LikeDCSvcLvL = DialogResult.Yes Then
                                            DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                            Exit For
                                        ElseIf LikeDCSvcLvL = DialogResult.No Then

                                            If mCurrentSolutionCost >= mincost Then
                                                mCurrentNumberSites = zz - 1
                                                DisplayOn = True
                                                mConfidenceLevel = SvcLvL
                                                OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                                OptimumSolution()
                                                Exit For
                                            ElseIf mCurrentSolutionCost < mincost Then
                                                DisplayOn = True
                                                mConfidenceLevel = SvcLvL
                                                OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                                OptimumSolution()
                                                Exit For
                                            Else
                                                DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                            End If
                                            Exit For
                                        End If
                                    End If
                                    If StopNow = 3 Then
                                        DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")
                                        Exit For
                                    End If
                                    If StopNow = 4 Then
                                        mCurrentNumberSites = zz
                                        Exit For
                                    End If
                                    ' A failed run after a recorded cost shows the previous count
                                    ' and ends the sweep.
                                    If mCurrentSolutionCost >= 9999999999999 And mincost < 9999999999999 Then
                                        mCurrentNumberSites = zz - 1
                                        DisplayOn = True
                                        mConfidenceLevel = SvcLvL
                                        OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                        OptimumSolution()
                                        Exit For
                                    End If

                                    ' A failed run with nothing recorded is skipped while counts
                                    ' remain; on the last count it reports infeasible with message
                                    ' index 17.
                                    If mCurrentSolutionCost >= 9999999999999 And mincost = 9999999999999 And zz <> m Then

                                    ElseIf mCurrentSolutionCost >= 9999999999999 And zz = m Then

                                        If errorcode <> -1 Then
                                            errorcode = 1
                                        End If
                                        MessageCode(errorcode, 17)
                                        DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
                                        mCurrentNumberSites = 0
                                        Exit For

                                    ElseIf mCurrentSolutionCost = -99999999999 Then

                                        ' A cost of -99999999999 resets the count and ends the
                                        ' sweep silently.
                                        mCurrentNumberSites = 0
                                        Exit For
                                    ElseIf mCurrentSolutionCost < mincost Then
                                        ' A lower cost on the last count is shown; on earlier
                                        ' counts it is recorded and q is cleared.
                                        If zz = m Then
                                            mCurrentNumberSites = zz

                                            DisplayOn = True
                                            mConfidenceLevel = SvcLvL
                                            OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                            OptimumSolution()
                                            Exit For

                                        Else
                                            mincost = mCurrentSolutionCost
                                            q = 0
                                        End If
                                    ElseIf mCurrentSolutionCost >= mincost And q = 0 Then

                                        If zz = m Then
                                            mCurrentNumberSites = zz - 1
                                            DisplayOn = True
                                            mConfidenceLevel = SvcLvL
                                            OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                            OptimumSolution()
                                            Exit For

                                        Else
                                            ' The first non-improving count stores the last
                                            ' improving count, zz - 1.
                                            q = 1
                                            tempmDemandWeight = mCurrentNumberSites - 1
                                        End If
                                    Else
                                        ' A second non-improving count in a row shows the stored
                                        ' count and ends the sweep.
                                        mCurrentNumberSites = tempmDemandWeight
                                        DisplayOn = True
                                        mConfidenceLevel = SvcLvL
                                        OptIterations = OptIterations_Calculation("Auto", intmOptIterations, intNumberDCs, customerCount, intNumberUserSelectedSites, mCurrentNumberSites, maxSrvCstPerMiMiUsed)
                                        OptimumSolution()
                                        Exit For

                                    End If

                                Next zz
                            End If
                        End If

                    ElseIf mCurrentNumberSites = 0 Then
                        LoadListbox("", 0)
                    Else
                        ' A count below 1000 is run once with display on.
                        DisplayOn = True
                        OptimumSolution()

                    End If


                End If
            ' Case 23 consolidates with arguments 1 and 3, then clears the list, sets the ID to 0
            ' and reloads the list, as Case 9 does.
            Case 23

                LoadConsolidation(1, 3)
                AnalyticsType = 3
                lstSites.Items.Clear()
                intOptSites = 0
                mCurrentSolutionID = 0
                LoadListbox("", 0)
            ' Case 25 follows the same steps as Case 23 with consolidation arguments 1 and 5.
            Case 25     '' Bypass 9FBlock on Network Optimization Pt.

                LoadConsolidation(1, 5)
                AnalyticsType = 3
                lstSites.Items.Clear()
                intOptSites = 0
                mCurrentSolutionID = 0
                LoadListbox("", 0)
            ' Any ID without its own case only reloads the site list.
            Case Else
                LoadListbox("", 0)
        End Select


        ' This undoes the raise made before counting. Rows read as 18 or 19 go down by 2 and are
        ' saved. The restore runs while the ID is still nonzero, or when rows were raised before
        ' counting, even if a branch set the ID to 0. X1 stays 0 in this loop, so whether the rows
        ' are saved depends on Identifier alone.
        If mCurrentSolutionID <> 0 Or Identifier = 3 Then


            X1 = 0
            Dim mrow1 As Database1DataSet.SiteLocationRow
            For Each mrow1 In dTableSite.Rows
                zz = ReadSiteCategory(mrow1.SiteCategories, "SiteCategories")
                If zz = 25 Then
                    int8FDefault = True
                End If
                If zz = 18 Or zz = 19 Then
                    mrow1.SiteCategories = mrow1.SiteCategories - 2
                    Identifier = 3
                End If
            Next
            If X1 <> 0 Or Identifier = 3 Then
                adaSiteLocation.Update(dTableSite)
            End If

        End If

        ' Note -- Dispose of the table adapter
        If adaSiteLocation IsNot Nothing Then
            ' The adapter is disposed and its connection closed, and both the adapter and table
            ' references are cleared; nothing later in the handler uses them.
            adaSiteLocation.Dispose()
            adaSiteLocation.Connection.Close()
            adaSiteLocation = Nothing
            dTableSite = Nothing


        End If

    End Sub

End Class
