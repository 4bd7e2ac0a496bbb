Imports System.Math
Imports System.Data.SqlServerCe
Imports System.Text
Imports Fendavik._0.ListBuilder

Partial Public Class SiteList
    Inherits UserControl


#Region "DisplayonDataGridview"


    ''' <summary>
    ''' This rebuilds the whole cost view on any of the five clicks. The site table is re-read from
    ''' the database on every call, and each label is rewritten rather than updated.
    ''' </summary>
    Private Sub CostORSavings() Handles RTBSimSolution.Click, RTBOptSolution.Click, Label132.Click, Label137.Click, Label138.Click
        ' Database Connection
        Dim Database1DataSetSiteLocationTableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        ' A new table is filled on every click, so site names reflect the database at the moment
        ' of the click.
        Dim Database1DataSet1 As Database1DataSet.SiteLocationDataTable
        ' The table is filled before anything else so that the category 29 scan further down works
        ' on current rows. The adapter and table are locals, so nothing from them outlives the
        ' call except the texts copied into the Rts labels.
        Database1DataSet1 = New Database1DataSet.SiteLocationDataTable
        Database1DataSetSiteLocationTableAdapter.Fill(Database1DataSet1)

        ' The inbound and outbound labels are hidden and emptied on every call. Nothing later in
        ' this method sets them again.
        lblOptTransInb.Visible = False
        lblSimTransInb.Visible = False
        lblSimTransOutb.Visible = False
        lblOptTransOutb.Visible = False

        ' Clearing the text as well as hiding the labels means no figure from an earlier view
        ' stays in them if other code makes them visible again.
        lblOptTransInb.Text = ""
        lblSimTransInb.Text = ""
        lblSimTransOutb.Text = ""
        lblOptTransOutb.Text = ""

        ' Exactly one view flag is True: cost here, with service and CO2 off.
        mbtnSrv = False : mbtnCO2 = False : mbtnCost = True

        ' Captions for Product Section
        If frmMainForm.lblGettingStarted.ToString.Contains("Stops (Route Optimization)") Or frmMainForm.lblGettingStarted.ToString.Contains("Stops (Route Simulation)") Then
            ' The spacing inside these captions lines the words up over the value columns.
            ' Changing the spaces shifts the headings.
            Label47.Text = "Product     Trans$/Rte        #Rtes         AvgLd"
            ' The stops test is checked first here and again before both pie charts. A stops mode
            ' therefore overrides any solution ID, and both product captions read AvgLd in their
            ' last column.
            Label42.Text = "Product     Trans$/Rte        #Rtes         AvgLd"

        Else
            ' Because And binds tighter than Or, this reads as ID = 7 Or (ID = 8 And mRouting And
            ' routeCount > 0). Solution 7 enters this branch whatever mRouting and routeCount are.
            If mCurrentSolutionID = 7 Or mCurrentSolutionID = 8 And mRouting And routeCount > 0 Then

                ' CurrentTotalLoads(0) is the total over all products, and indexes 1 to 5 are
                ' products A to E. The load percentage caption only appears when the total is
                ' positive.
                If CurrentTotalLoads(0) > 0 And mCurrentSolutionID = 7 Then
                    ' With loads under solution 7, only Label47 switches its last heading to Load%
                    ' and Label42 keeps AvgLd. The solution 8 branch below swaps the two.
                    Label47.Text = "Product     Trans$/Rte        #Rtes         Load%"
                    Label42.Text = "Product     Trans$/Rte        #Rtes         AvgLd"
                ElseIf CurrentTotalLoads(0) > 0 And mCurrentSolutionID = 8 Then
                    Label42.Text = "Product     Trans$/Rte        #Rtes         Load%"
                    Label47.Text = "Product     Trans$/Rte        #Rtes         AvgLd"
                Else
                    ' This Else is reached for solution 7 with no loads, and for solution 8 with
                    ' routing and routes but no loads. Label47 copies Label42 so both read AvgLd.
                    ' A negative CurrentTotalLoads(0) also lands here because both tests require a
                    ' value above zero.
                    Label42.Text = "Product     Trans$/Rte        #Rtes         AvgLd"
                    Label47.Text = Label42.Text
                End If
            ElseIf mCurrentSolutionID = 8 And Not mRouting And routeCount > 0 Then
                ' Solution 8 without routing but with routes keeps the route headings. Its last
                ' column is filled later by the branch that divides each product's quantity by its
                ' route count.
                Label42.Text = "Product     Trans$/Rte        #Rtes         AvgLd"
                Label47.Text = Label42.Text
            ElseIf mCurrentSolutionID = 8 And Not mRouting And routeCount = 0 Then
                ' With no routes the headings switch to ship units. The later branch for this same
                ' case writes a ship unit count into the Rts labels, worked out from quantity,
                ' ship unit size and mLoadFactor.
                Label42.Text = "Product     Trans$/s.u.        #s.u.          AvgLd"
                Label47.Text = Label42.Text
            Else
                ' dotMiKm supplies the distance unit in the caption.
                Label42.Text = "Product     Trans$/s.u.        $/" & dotMiKm & "         Trans%"
                ' This default covers any solution ID other than 7 and 8, and the solution 8 cases
                ' the tests above miss, such as routing with no routes. For IDs other than 7 and
                ' 8, the Rts labels later hold cost per mile divided by AWD, the figure under the
                ' $/distance heading.
                Label47.Text = Label42.Text
            End If

        End If
        ' Captions for cost summary
        If CurrentTotalSourcingCost(0) - CurrentTotalProductCost(0) < 1_000 Then
            ' The differences of the running totals give the category amounts. With product
            ' 10,000, sourcing 12,500 and transport 20,000, sourcing shows 2,500, transport shows
            ' 7,500, and the footnote total shows 10,000. Values under 1,000, negatives included,
            ' keep two decimals. A zero difference prints as an empty label because every
            ' placeholder in the format is "#".
            Label151.Text = (CurrentTotalSourcingCost(0) - CurrentTotalProductCost(0)).ToString("###,###.##")
        Else
            ' From 1,000 up the format drops the decimals and rounds, so 12,345.67 shows as
            ' "12,346". Just under the threshold, 999.99 still shows "999.99".
            Label151.Text = (CurrentTotalSourcingCost(0) - CurrentTotalProductCost(0)).ToString("###,###")
        End If
        ' Transport minus sourcing is the transport figure for the total column. It follows the
        ' same 1,000 threshold, so 7,500.4 shows "7,500" and 250.25 shows "250.25".
        If CurrentTotalTransCost(0) - CurrentTotalSourcingCost(0) < 1_000 Then
            Label68.Text = (CurrentTotalTransCost(0) - CurrentTotalSourcingCost(0)).ToString("###,###.##")
        Else
            Label68.Text = (CurrentTotalTransCost(0) - CurrentTotalSourcingCost(0)).ToString("###,###")
        End If
        ' Indexes 1 to 5 feed Label152 to Label156 in product order A to E. Each product is
        ' checked against 1,000 on its own, so one product can show decimals while its neighbour
        ' does not.
        If CurrentTotalSourcingCost(1) - CurrentTotalProductCost(1) < 1_000 Then
            Label152.Text = (CurrentTotalSourcingCost(1) - CurrentTotalProductCost(1)).ToString("###,###.##")
        Else
            Label152.Text = (CurrentTotalSourcingCost(1) - CurrentTotalProductCost(1)).ToString("###,###")
        End If
        If CurrentTotalSourcingCost(2) - CurrentTotalProductCost(2) < 1_000 Then
            Label153.Text = (CurrentTotalSourcingCost(2) - CurrentTotalProductCost(2)).ToString("###,###.##")
        Else
            Label153.Text = (CurrentTotalSourcingCost(2) - CurrentTotalProductCost(2)).ToString("###,###")
        End If
        If CurrentTotalSourcingCost(3) - CurrentTotalProductCost(3) < 1_000 Then
            Label154.Text = (CurrentTotalSourcingCost(3) - CurrentTotalProductCost(3)).ToString("###,###.##")
        Else
            Label154.Text = (CurrentTotalSourcingCost(3) - CurrentTotalProductCost(3)).ToString("###,###")
        End If
        If CurrentTotalSourcingCost(4) - CurrentTotalProductCost(4) < 1_000 Then
            Label155.Text = (CurrentTotalSourcingCost(4) - CurrentTotalProductCost(4)).ToString("###,###.##")
        Else
            Label155.Text = (CurrentTotalSourcingCost(4) - CurrentTotalProductCost(4)).ToString("###,###")
        End If
        If CurrentTotalSourcingCost(5) - CurrentTotalProductCost(5) < 1_000 Then
            Label156.Text = (CurrentTotalSourcingCost(5) - CurrentTotalProductCost(5)).ToString("###,###.##")
        Else
            Label156.Text = (CurrentTotalSourcingCost(5) - CurrentTotalProductCost(5)).ToString("###,###")
        End If
        ' Label62 to Label66 repeat the transport difference for each product, index 1 for A
        ' through index 5 for E, with the same per-product threshold.
        If CurrentTotalTransCost(1) - CurrentTotalSourcingCost(1) < 1_000 Then
            Label62.Text = (CurrentTotalTransCost(1) - CurrentTotalSourcingCost(1)).ToString("###,###.##")
        Else
            Label62.Text = (CurrentTotalTransCost(1) - CurrentTotalSourcingCost(1)).ToString("###,###")
        End If
        If CurrentTotalTransCost(2) - CurrentTotalSourcingCost(2) < 1_000 Then
            Label63.Text = (CurrentTotalTransCost(2) - CurrentTotalSourcingCost(2)).ToString("###,###.##")
        Else
            Label63.Text = (CurrentTotalTransCost(2) - CurrentTotalSourcingCost(2)).ToString("###,###")
        End If
        If CurrentTotalTransCost(3) - CurrentTotalSourcingCost(3) < 1_000 Then
            Label64.Text = (CurrentTotalTransCost(3) - CurrentTotalSourcingCost(3)).ToString("###,###.##")
        Else
            Label64.Text = (CurrentTotalTransCost(3) - CurrentTotalSourcingCost(3)).ToString("###,###")
        End If
        If CurrentTotalTransCost(4) - CurrentTotalSourcingCost(4) < 1_000 Then
            Label65.Text = (CurrentTotalTransCost(4) - CurrentTotalSourcingCost(4)).ToString("###,###.##")
        Else
            Label65.Text = (CurrentTotalTransCost(4) - CurrentTotalSourcingCost(4)).ToString("###,###")
        End If
        If CurrentTotalTransCost(5) - CurrentTotalSourcingCost(5) < 1_000 Then
            Label66.Text = (CurrentTotalTransCost(5) - CurrentTotalSourcingCost(5)).ToString("###,###.##")
        Else
            Label66.Text = (CurrentTotalTransCost(5) - CurrentTotalSourcingCost(5)).ToString("###,###")
        End If

        ' The asterisk refers to the footnote written into Label160 just below.
        Label67.Text = "Trans$ I/O*"
        ' Transport total minus product total is sourcing plus transport together. That is the
        ' figure the asterisk on Label67 points to.
        If CurrentTotalTransCost(0) - CurrentTotalProductCost(0) < 1_000 Then
            ' Below 1,000 up to two decimals show, so 750.5 gives "Total = $750.5". From 1,000 up
            ' the figure is grouped and rounded, so 10,000.6 gives "Total = $10,001".
            Label160.Text = "* Transport$ Inbound/Outbound. Total = $" & (CurrentTotalTransCost(0) - CurrentTotalProductCost(0)).ToString("###,###.##")
        Else
            Label160.Text = "* Transport$ Inbound/Outbound. Total = $" & (CurrentTotalTransCost(0) - CurrentTotalProductCost(0)).ToString("###,###")
        End If

        ' The leading spaces are part of the layout that places the letters under the product
        ' columns.
        Label41.Text = "        A" : Label43.Text = "        B" : Label44.Text = "        C" : Label45.Text = "        D" : Label46.Text = "        E"
        ' The second row of letters heads the other product column. Both rows get identical text
        ' so the A to E letters line up in both columns.
        Label48.Text = "        A" : Label49.Text = "        B" : Label50.Text = "        C" : Label51.Text = "        D" : Label52.Text = "        E"

        ' The per-product sourcing and transport rows are dimmed. The total labels 151 and 68 keep
        ' their colour.
        Label152.ForeColor = Color.DimGray : Label153.ForeColor = Color.DimGray : Label154.ForeColor = Color.DimGray : Label155.ForeColor = Color.DimGray : Label156.ForeColor = Color.DimGray
        Label62.ForeColor = Color.DimGray : Label63.ForeColor = Color.DimGray : Label64.ForeColor = Color.DimGray : Label65.ForeColor = Color.DimGray : Label66.ForeColor = Color.DimGray

        ' Indexes 1 to 5 are products A to E. Index 0 is not used for the per-product labels.
        If OptCostperMile(1) <> "" Then
            ' Entries are copied as text with no numeric check. Later CDec calls on these labels
            ' need numeric text, so the array entries must hold numbers whenever those calls run.
            lblOptCostperMileA.Text = OptCostperMile(1)
        Else
            lblOptCostperMileA.Text = "0"
        End If
        ' The test above only catches "" and Nothing, because VB treats Nothing as equal to "". A
        ' value made only of spaces passes that test and is turned into "0" here. The CDec and
        ' IsNumeric steps later depend on this label never being blank.
        If String.IsNullOrEmpty(lblOptCostperMileA.Text.Trim) Then lblOptCostperMileA.Text = System.Convert.ToString(0)
        If OptCostperMile(2) <> "" Then
            lblOptCostperMileB.Text = OptCostperMile(2)
        Else
            lblOptCostperMileB.Text = "0"
        End If
        ' The trimmed test catches a label that holds only spaces. A text such as " 0" is not
        ' blank after trimming, so it stays as it is, and that is the case the later " 0"
        ' comparisons look for.
        If String.IsNullOrEmpty(lblOptCostperMileB.Text.Trim) Then lblOptCostperMileB.Text = System.Convert.ToString(0)
        If OptCostperMile(3) <> "" Then
            lblOptCostperMileC.Text = OptCostperMile(3)
        Else
            lblOptCostperMileC.Text = "0"
        End If
        If String.IsNullOrEmpty(lblOptCostperMileC.Text.Trim) Then lblOptCostperMileC.Text = System.Convert.ToString(0)
        If OptCostperMile(4) <> "" Then
            lblOptCostperMileD.Text = OptCostperMile(4)
        Else
            lblOptCostperMileD.Text = "0"
        End If
        If String.IsNullOrEmpty(lblOptCostperMileD.Text.Trim) Then lblOptCostperMileD.Text = System.Convert.ToString(0)
        If OptCostperMile(5) <> "" Then
            lblOptCostperMileE.Text = OptCostperMile(5)
        Else
            lblOptCostperMileE.Text = "0"
        End If
        If String.IsNullOrEmpty(lblOptCostperMileE.Text.Trim) Then lblOptCostperMileE.Text = System.Convert.ToString(0)

        ' The simulation column follows the same rule with SimCostperMile. After these steps all
        ' ten cost per mile labels hold either the array text or "0", never blank text.
        If SimCostperMile(1) <> "" Then
            lblSimCostperMileA.Text = SimCostperMile(1)
        Else
            lblSimCostperMileA.Text = "0"
        End If
        If String.IsNullOrEmpty(lblSimCostperMileA.Text.Trim) Then lblSimCostperMileA.Text = System.Convert.ToString(0)
        If SimCostperMile(2) <> "" Then
            lblSimCostperMileB.Text = SimCostperMile(2)
        Else
            lblSimCostperMileB.Text = "0"
        End If
        If String.IsNullOrEmpty(lblSimCostperMileB.Text.Trim) Then lblSimCostperMileB.Text = System.Convert.ToString(0)
        If SimCostperMile(3) <> "" Then
            lblSimCostperMileC.Text = SimCostperMile(3)
        Else
            lblSimCostperMileC.Text = "0"
        End If
        If String.IsNullOrEmpty(lblSimCostperMileC.Text.Trim) Then lblSimCostperMileC.Text = System.Convert.ToString(0)
        If SimCostperMile(4) <> "" Then
            lblSimCostperMileD.Text = SimCostperMile(4)
        Else
            lblSimCostperMileD.Text = "0"
        End If
        If String.IsNullOrEmpty(lblSimCostperMileD.Text.Trim) Then lblSimCostperMileD.Text = System.Convert.ToString(0)
        If SimCostperMile(5) <> "" Then
            lblSimCostperMileE.Text = SimCostperMile(5)
        Else
            lblSimCostperMileE.Text = "0"
        End If
        If String.IsNullOrEmpty(lblSimCostperMileE.Text.Trim) Then lblSimCostperMileE.Text = System.Convert.ToString(0)

        Dim row1 As Database1DataSet.SiteLocationRow

        ' Only the first row with category 29 is used. If there is none, the Rts labels keep
        ' whatever text they had from an earlier call.
        For Each row1 In Database1DataSet1.Rows
            ' ReadSiteCategory receives the category value and its column name for each row
            ' visited, before the test runs. The loop exits at the first match, so rows after it
            ' never reach that call.
            ReadSiteCategory(row1.SiteCategories, "SiteCategories")
            If row1.SiteCategories = 29 Then
                ' NewSiteName fields 1 to 5 go to the simulation labels and AddSiteName fields 1
                ' to 5 go to the optimum labels, A to E in order. Later steps convert these texts
                ' with CDec, so they need to hold numeric text wherever those steps run.
                lblSimRtsA.Text = row1.NewSiteName1
                lblSimRtsB.Text = row1.NewSiteName2
                lblSimRtsC.Text = row1.NewSiteName3
                lblSimRtsD.Text = row1.NewSiteName4
                lblSimRtsE.Text = row1.NewSiteName5

                lblOptRtsA.Text = row1.AddSiteName1
                lblOptRtsB.Text = row1.AddSiteName2
                lblOptRtsC.Text = row1.AddSiteName3
                lblOptRtsD.Text = row1.AddSiteName4
                lblOptRtsE.Text = row1.AddSiteName5
                Exit For
            End If

        Next

        ' Opt1 and Sim1 start at zero. Every percentage below shows "0" instead of dividing while
        ' they stay at zero.
        Dim Opt1 As Decimal = 0 : Dim Sim1 As Decimal = 0 : Dim Prdt As Decimal = 0
        ' Displayed on monitor form - Optimum and Simulation Solution Costs
        DisplayMonitorValidation(frmMainForm.txtOptTransCost.ToString, lblOptTrans.Text, 36, 11, CurrentTransCost, Opt1)
        ' Every optimum call passes 36 and 11 and the ToString of a main form control, which holds
        ' the type name before the text. Opt1 goes only to the transport call and decDummy only to
        ' the total call. The percentage code later tests and divides by Opt1, and the lines below
        ' read decDummy.
        DisplayMonitorValidation(frmMainForm.txtOptWhsFx.ToString, lblOptWhs.Text, 36, 11, CurrentWhsFixedCost, 0)
        DisplayMonitorValidation(frmMainForm.txtOptWhsVr.ToString, lblOptInv.Text, 36, 11, CurrentWhsVarCost, 0)
        DisplayMonitorValidation(frmMainForm.txtOptPrdtCost.ToString, lblOptPrdt.Text, 36, 11, Prdt, 0)
        DisplayMonitorValidation(frmMainForm.txtOptCost.ToString, lblOptSolutionCost.Text, 36, 11, decDummy, 0)
        ' The pie chart branch below tests mCurrentSolutionCost, so it has to be set from decDummy
        ' first. decDummy is then cleared, so the simulation read starts from zero rather than the
        ' optimum cost.
        mCurrentSolutionCost = decDummy
        ' Assigning Nothing to a Decimal gives its default value, so decDummy becomes 0 rather
        ' than a null reference.
        decDummy = Nothing

        ' Label55 and Label30 caption the optimum total. The simulation side uses Label56 and
        ' Label40 in the same way.
        Label55.Text = "Optimum Solution Total Cost"
        Label30.Text = "Total Cost"

        ' Control.ToString on a Windows Forms label returns the type name, then ", Text: ", then
        ' the text. Contains therefore matches the label's text inside that string.
        If frmMainForm.lblGettingStarted.ToString.Contains("Stops (Route Optimization)") Or frmMainForm.lblGettingStarted.ToString.Contains("Stops (Route Simulation)") Then
            ' The four pie chart cases are tested in order and the first match wins, so the stops
            ' test decides before any solution ID is looked at.
            If mCurrentSolutionCost > 0 Then
                ' The four values always go in the same order: fixed, variable, product,
                ' transport. Only the legend names change with the mode. A total cost that is not
                ' positive draws the chart with all zeros.
                PieChart("Opt", CurrentWhsFixedCost, CurrentWhsVarCost, Prdt, CurrentTransCost, "TransVr", "TransFx", "Wages", "Layovers")
            Else
                PieChart("Opt", 0, 0, 0, 0, "TransVr", "TransFx", "Wages", "Layovers")
            End If
        ElseIf mCurrentSolutionID = 8 And Not mRouting And Not Label16.Text = "Customers (Cross Dock Optimization)" Then
            ' Solution 8 without routing gets the cross dock legends unless Label16 reads exactly
            ' the cross dock optimization caption. In that case this test fails, and so does the
            ' next one because routing is off, so it falls to the final Else and gets the Facility
            ' legends.
            If mCurrentSolutionCost > 0 Then
                PieChart("Opt", CurrentWhsFixedCost, CurrentWhsVarCost, Prdt, CurrentTransCost, "Trans In", "Trans Out", "Whs/Prdt", "Layovers")
            Else
                PieChart("Opt", 0, 0, 0, 0, "Trans In", "Trans Out", "Whs/Prdt", "Layovers")
            End If
        ElseIf (mCurrentSolutionID = 7 Or mCurrentSolutionID = 8) And mRouting Then
            ' With routing on, solutions 7 and 8 reuse the legends of the stops modes.
            If mCurrentSolutionCost > 0 Then
                PieChart("Opt", CurrentWhsFixedCost, CurrentWhsVarCost, Prdt, CurrentTransCost, "TransVr", "TransFx", "Wages", "Layovers")
            Else
                PieChart("Opt", 0, 0, 0, 0, "TransVr", "TransFx", "Wages", "Layovers")
            End If
        Else
            ' Every remaining case, such as solution 7 without routing or any other solution ID,
            ' gets the legends Facility, Inventory, Product and Transport.
            If mCurrentSolutionCost > 0 Then
                PieChart("Opt", CurrentWhsFixedCost, CurrentWhsVarCost, Prdt, CurrentTransCost, "Facility", "Inventory", "Product", "Transport")
            Else
                PieChart("Opt", 0, 0, 0, 0, "Facility", "Inventory", "Product", "Transport")
            End If
        End If

        ' The simulation calls mirror the optimum ones, with 33 instead of 36 and the main form's
        ' simulation controls. They pass the same CurrentTransCost, CurrentWhsFixedCost,
        ' CurrentWhsVarCost and Prdt variables as before. The simulation pie chart below reads
        ' those variables after these calls, as the optimum chart did after its own.
        DisplayMonitorValidation(frmMainForm.lblSimTransCost.ToString, lblSimTrans.Text, 33, 11, CurrentTransCost, Sim1)
        DisplayMonitorValidation(frmMainForm.lblSimWhsFx.ToString, lblSimWhs.Text, 33, 11, CurrentWhsFixedCost, 0)
        DisplayMonitorValidation(frmMainForm.lblSimWhsVr.ToString, lblSimInv.Text, 33, 11, CurrentWhsVarCost, 0)
        DisplayMonitorValidation(frmMainForm.lblSimPrdtCost.ToString, lblSimPrdt.Text, 33, 11, Prdt, 0)
        ' decDummy was reset to 0 after the optimum read, so this call starts with 0 in that
        ' argument.
        DisplayMonitorValidation(frmMainForm.lblSimCost.ToString, lblSimSolutionCost.Text, 33, 11, decDummy, 0)

        ' mCurrentSolutionCost is overwritten with the simulation cost. After this method it holds
        ' the simulation figure, not the optimum.
        mCurrentSolutionCost = decDummy
        ' decDummy is reset once more, which leaves it at 0 when the method returns.
        decDummy = Nothing

        Label56.Text = "Simulation Solution Total Cost"
        Label40.Text = "Total Cost"

        ' This is the same four-way choice as for the optimum chart, now tested against the
        ' simulation total held in mCurrentSolutionCost. Each branch passes the same legends as
        ' its optimum counterpart, so the two pies always share their labels.
        If frmMainForm.lblGettingStarted.ToString.Contains("Stops (Route Optimization)") Or frmMainForm.lblGettingStarted.ToString.Contains("Stops (Route Simulation)") Then
            If mCurrentSolutionCost > 0 Then
                PieChart("Sim", CurrentWhsFixedCost, CurrentWhsVarCost, Prdt, CurrentTransCost, "TransVr", "TransFx", "Wages", "Layovers")
            Else
                PieChart("Sim", 0, 0, 0, 0, "TransVr", "TransFx", "Wages", "Layovers")
            End If
        ElseIf mCurrentSolutionID = 8 And Not mRouting And Not Label16.Text = "Customers (Cross Dock Optimization)" Then
            If mCurrentSolutionCost > 0 Then
                PieChart("Sim", CurrentWhsFixedCost, CurrentWhsVarCost, Prdt, CurrentTransCost, "Trans In", "Trans Out", "Whs/Prdt", "Layovers")
            Else
                PieChart("Sim", 0, 0, 0, 0, "Trans In", "Trans Out", "Whs/Prdt", "Layovers")
            End If
        ElseIf (mCurrentSolutionID = 7 Or mCurrentSolutionID = 8) And mRouting Then
            If mCurrentSolutionCost > 0 Then
                PieChart("Sim", CurrentWhsFixedCost, CurrentWhsVarCost, Prdt, CurrentTransCost, "TransVr", "TransFx", "Wages", "Layovers")
            Else
                PieChart("Sim", 0, 0, 0, 0, "TransVr", "TransFx", "Wages", "Layovers")
            End If
        Else
            If mCurrentSolutionCost > 0 Then
                PieChart("Sim", CurrentWhsFixedCost, CurrentWhsVarCost, Prdt, CurrentTransCost, "Facility", "Inventory", "Product", "Transport")
            Else
                PieChart("Sim", 0, 0, 0, 0, "Facility", "Inventory", "Product", "Transport")
            End If
        End If


        '' Populate % of Load for each option unless load is 0.
        If mCurrentSolutionID = 8 And mRouting Then

            ' Under solution 8 with routing, only the optimum column can show load percentages,
            ' and only when there are loads overall. The simulation column below always shows cost
            ' share. This matches the captions, where Label42 gets "Load%" for solution 8.
            If CurrentTotalLoads(0) > 0 Then
                ' The quantity and cube variants differ only in the numerator array. The
                ' denominator is always CurrentTotalLoads at the same product index. Each index is
                ' tested on its own, so a product with no loads shows "0" while the others show
                ' percentages.
                If mShowLoadsOn = 1 Or mShowLoadsOn = 2 Then
                    If CurrentTotalLoads(1) > 0 Then
                        ' Load percentage is the quantity moved over the load capacity. For
                        ' example, 1,850 of 2,000 shows "92.5%". A zero quantity formats as an
                        ' empty string under "###.#", so only "%" appears. Products with no loads
                        ' show "0" without a percent sign.
                        lblOptTransDaysA.Text = (100 * TotalQuantity(1) / CurrentTotalLoads(1)).ToString("###.#") & "%"
                    Else
                        lblOptTransDaysA.Text = "0"
                    End If
                    If CurrentTotalLoads(2) > 0 Then
                        lblOptTransDaysB.Text = (100 * TotalQuantity(2) / CurrentTotalLoads(2)).ToString("###.#") & "%"
                    Else
                        lblOptTransDaysB.Text = "0"
                    End If
                    If CurrentTotalLoads(3) > 0 Then
                        lblOptTransDaysC.Text = (100 * TotalQuantity(3) / CurrentTotalLoads(3)).ToString("###.#") & "%"
                    Else
                        lblOptTransDaysC.Text = "0"
                    End If
                    If CurrentTotalLoads(4) > 0 Then
                        lblOptTransDaysD.Text = (100 * TotalQuantity(4) / CurrentTotalLoads(4)).ToString("###.#") & "%"
                    Else
                        lblOptTransDaysD.Text = "0"
                    End If
                    If CurrentTotalLoads(5) > 0 Then
                        lblOptTransDaysE.Text = (100 * TotalQuantity(5) / CurrentTotalLoads(5)).ToString("###.#") & "%"
                    Else
                        lblOptTransDaysE.Text = "0"
                    End If
                Else
                    If CurrentTotalLoads(1) > 0 Then
                        ' In cube mode, 1,200 cube over 1,600 loads gives 75, shown as "75%". The
                        ' "###.#" format has no group separator, so 1,234.56 would show "1234.6%".
                        lblOptTransDaysA.Text = (100 * TotalCube(1) / CurrentTotalLoads(1)).ToString("###.#") & "%"
                    Else
                        lblOptTransDaysA.Text = "0"
                    End If
                    If CurrentTotalLoads(2) > 0 Then
                        lblOptTransDaysB.Text = (100 * TotalCube(2) / CurrentTotalLoads(2)).ToString("###.#") & "%"
                    Else
                        lblOptTransDaysB.Text = "0"
                    End If
                    If CurrentTotalLoads(3) > 0 Then
                        lblOptTransDaysC.Text = (100 * TotalCube(3) / CurrentTotalLoads(3)).ToString("###.#") & "%"
                    Else
                        lblOptTransDaysC.Text = "0"
                    End If
                    If CurrentTotalLoads(4) > 0 Then
                        lblOptTransDaysD.Text = (100 * TotalCube(4) / CurrentTotalLoads(4)).ToString("###.#") & "%"
                    Else
                        lblOptTransDaysD.Text = "0"
                    End If
                    If CurrentTotalLoads(5) > 0 Then
                        lblOptTransDaysE.Text = (100 * TotalCube(5) / CurrentTotalLoads(5)).ToString("###.#") & "%"
                    Else
                        lblOptTransDaysE.Text = "0"
                    End If
                End If
            Else
                ' When there are no loads overall, the optimum column falls back to each product's
                ' cost share instead of load percentages.
                If Opt1 > 0 Then
                    ' The CDec calls on the Rts labels need numeric text. At this point those
                    ' labels hold what the category 29 row supplied. The product's share of
                    ' transport cost is cost per route times routes over the total. For example,
                    ' 250 × 12 = 3,000 of 12,000 shows "25".
                    lblOptTransDaysA.Text = ((CDec(lblOptCostperMileA.Text) * CDec(lblOptRtsA.Text)) / CDbl(Opt1) * 100).ToString("###,###.#")
                Else
                    lblOptTransDaysA.Text = "0"
                End If
                If Opt1 > 0 Then
                    ' Dividing by CDbl(Opt1) turns the whole expression into Double arithmetic.
                    ' "###,###.#" then rounds to one decimal, so 33.333 shows "33.3", and a share
                    ' of exactly zero prints as an empty label.
                    lblOptTransDaysB.Text = ((CDec(lblOptCostperMileB.Text) * CDec(lblOptRtsB.Text)) / CDbl(Opt1) * 100).ToString("###,###.#")
                Else
                    lblOptTransDaysB.Text = "0"
                End If
                If Opt1 > 0 Then
                    lblOptTransDaysC.Text = ((CDec(lblOptCostperMileC.Text) * CDec(lblOptRtsC.Text)) / CDbl(Opt1) * 100).ToString("###,###.#")
                Else
                    lblOptTransDaysC.Text = "0"
                End If
                If Opt1 > 0 Then
                    lblOptTransDaysD.Text = ((CDec(lblOptCostperMileD.Text) * CDec(lblOptRtsD.Text)) / CDbl(Opt1) * 100).ToString("###,###.#")
                Else
                    lblOptTransDaysD.Text = "0"
                End If
                If Opt1 > 0 Then
                    lblOptTransDaysE.Text = ((CDec(lblOptCostperMileE.Text) * CDec(lblOptRtsE.Text)) / CDbl(Opt1) * 100).ToString("###,###.#")
                Else
                    lblOptTransDaysE.Text = "0"
                End If
            End If
            ' Each simulation share is computed on its own and none is scaled. The five therefore
            ' add up to 100 only if the route costs account for all of Sim1.
            If Sim1 > 0 Then
                lblSimTransDaysA.Text = ((CDec(lblSimCostperMileA.Text) * CDec(lblSimRtsA.Text)) / CDbl(Sim1) * 100).ToString("###,###.#")
            Else
                lblSimTransDaysA.Text = "0"
            End If
            If Sim1 > 0 Then
                lblSimTransDaysB.Text = ((CDec(lblSimCostperMileB.Text) * CDec(lblSimRtsB.Text)) / CDbl(Sim1) * 100).ToString("###,###.#")
            Else
                lblSimTransDaysB.Text = "0"
            End If
            If Sim1 > 0 Then
                lblSimTransDaysC.Text = ((CDec(lblSimCostperMileC.Text) * CDec(lblSimRtsC.Text)) / CDbl(Sim1) * 100).ToString("###,###.#")
            Else
                lblSimTransDaysC.Text = "0"
            End If
            If Sim1 > 0 Then
                lblSimTransDaysD.Text = ((CDec(lblSimCostperMileD.Text) * CDec(lblSimRtsD.Text)) / CDbl(Sim1) * 100).ToString("###,###.#")
            Else
                lblSimTransDaysD.Text = "0"
            End If
            If Sim1 > 0 Then
                lblSimTransDaysE.Text = ((CDec(lblSimCostperMileE.Text) * CDec(lblSimRtsE.Text)) / CDbl(Sim1) * 100).ToString("###,###.#")
            Else
                lblSimTransDaysE.Text = "0"
            End If

        Else

            ' This mirrors the solution 8 case. Here the simulation column shows load percentages
            ' and the optimum column shows cost share. It matches the captions, where Label47 gets
            ' "Load%" for solution 7.
            If mCurrentSolutionID = 7 And CurrentTotalLoads(0) > 0 Then
                ' Modes 1 and 2 measure loads by quantity. Any other value of mShowLoadsOn
                ' measures them by cube.
                If mShowLoadsOn = 1 Or mShowLoadsOn = 2 Then
                    ' With loads, solution 7 fills the simulation column with load percentages by
                    ' the same rule as the solution 8 case, each index checked against its own
                    ' CurrentTotalLoads entry.
                    If CurrentTotalLoads(1) > 0 Then
                        lblSimTransDaysA.Text = (100 * TotalQuantity(1) / CurrentTotalLoads(1)).ToString("###.#") & "%"
                    Else
                        lblSimTransDaysA.Text = "0"
                    End If
                    If CurrentTotalLoads(2) > 0 Then
                        lblSimTransDaysB.Text = (100 * TotalQuantity(2) / CurrentTotalLoads(2)).ToString("###.#") & "%"
                    Else
                        lblSimTransDaysB.Text = "0"
                    End If
                    If CurrentTotalLoads(3) > 0 Then
                        lblSimTransDaysC.Text = (100 * TotalQuantity(3) / CurrentTotalLoads(3)).ToString("###.#") & "%"
                    Else
                        lblSimTransDaysC.Text = "0"
                    End If
                    If CurrentTotalLoads(4) > 0 Then
                        lblSimTransDaysD.Text = (100 * TotalQuantity(4) / CurrentTotalLoads(4)).ToString("###.#") & "%"
                    Else
                        lblSimTransDaysD.Text = "0"
                    End If
                    If CurrentTotalLoads(5) > 0 Then
                        lblSimTransDaysE.Text = (100 * TotalQuantity(5) / CurrentTotalLoads(5)).ToString("###.#") & "%"
                    Else
                        lblSimTransDaysE.Text = "0"
                    End If
                Else
                    If CurrentTotalLoads(1) > 0 Then
                        lblSimTransDaysA.Text = (100 * TotalCube(1) / CurrentTotalLoads(1)).ToString("###.#") & "%"
                    Else
                        lblSimTransDaysA.Text = "0"
                    End If
                    If CurrentTotalLoads(2) > 0 Then
                        lblSimTransDaysB.Text = (100 * TotalCube(2) / CurrentTotalLoads(2)).ToString("###.#") & "%"
                    Else
                        lblSimTransDaysB.Text = "0"
                    End If
                    If CurrentTotalLoads(3) > 0 Then
                        lblSimTransDaysC.Text = (100 * TotalCube(3) / CurrentTotalLoads(3)).ToString("###.#") & "%"
                    Else
                        lblSimTransDaysC.Text = "0"
                    End If
                    If CurrentTotalLoads(4) > 0 Then
                        lblSimTransDaysD.Text = (100 * TotalCube(4) / CurrentTotalLoads(4)).ToString("###.#") & "%"
                    Else
                        lblSimTransDaysD.Text = "0"
                    End If
                    If CurrentTotalLoads(5) > 0 Then
                        lblSimTransDaysE.Text = (100 * TotalCube(5) / CurrentTotalLoads(5)).ToString("###.#") & "%"
                    Else
                        lblSimTransDaysE.Text = "0"
                    End If

                End If

                ' For solution 7 the optimum shares use the route counts straight from the
                ' category 29 row, because the follow-up branch below leaves the Rts labels
                ' untouched for this solution.
                If Opt1 > 0 Then
                    lblOptTransDaysA.Text = ((CDec(lblOptCostperMileA.Text) * CDec(lblOptRtsA.Text)) / CDbl(Opt1) * 100).ToString("###,###.#")
                Else
                    lblOptTransDaysA.Text = "0"
                End If
                If Opt1 > 0 Then
                    lblOptTransDaysB.Text = ((CDec(lblOptCostperMileB.Text) * CDec(lblOptRtsB.Text)) / CDbl(Opt1) * 100).ToString("###,###.#")
                Else
                    lblOptTransDaysB.Text = "0"
                End If
                If Opt1 > 0 Then
                    lblOptTransDaysC.Text = ((CDec(lblOptCostperMileC.Text) * CDec(lblOptRtsC.Text)) / CDbl(Opt1) * 100).ToString("###,###.#")
                Else
                    lblOptTransDaysC.Text = "0"
                End If
                If Opt1 > 0 Then
                    lblOptTransDaysD.Text = ((CDec(lblOptCostperMileD.Text) * CDec(lblOptRtsD.Text)) / CDbl(Opt1) * 100).ToString("###,###.#")
                Else
                    lblOptTransDaysD.Text = "0"
                End If
                If Opt1 > 0 Then
                    lblOptTransDaysE.Text = ((CDec(lblOptCostperMileE.Text) * CDec(lblOptRtsE.Text)) / CDbl(Opt1) * 100).ToString("###,###.#")
                Else
                    lblOptTransDaysE.Text = "0"
                End If
            Else
                ' Every case not handled above lands here, including solution 8 without routing.
                If Opt1 > 0 Then
                    ' This is the share of transport cost when no route figures apply. Cost per
                    ' ship unit times the number of ship units is divided by the total. For
                    ' example, 40 per unit × (5,000 / 100) units = 2,000, and 2,000 of 8,000 gives
                    ' "25". mDefaultShipUnit must be nonzero for every product shown.
                    lblOptTransDaysA.Text = ((CDec(lblOptCostperMileA.Text) * CurrentTotalQuantityAtoE(1)) / mDefaultShipUnit(1) / Opt1 * 100).ToString("###,###.#")
                Else
                    lblOptTransDaysA.Text = "0"
                End If
                If Opt1 > 0 Then
                    ' Solution 7 with no loads also reaches this branch, so its shares come from
                    ' ship unit quantities rather than from the category 29 route counts.
                    lblOptTransDaysB.Text = ((CDec(lblOptCostperMileB.Text) * CurrentTotalQuantityAtoE(2)) / mDefaultShipUnit(2) / Opt1 * 100).ToString("###,###.#")
                Else
                    lblOptTransDaysB.Text = "0"
                End If
                If Opt1 > 0 Then
                    lblOptTransDaysC.Text = ((CDec(lblOptCostperMileC.Text) * CurrentTotalQuantityAtoE(3)) / mDefaultShipUnit(3) / Opt1 * 100).ToString("###,###.#")
                Else
                    lblOptTransDaysC.Text = "0"
                End If
                If Opt1 > 0 Then
                    lblOptTransDaysD.Text = ((CDec(lblOptCostperMileD.Text) * CurrentTotalQuantityAtoE(4)) / mDefaultShipUnit(4) / Opt1 * 100).ToString("###,###.#")
                Else
                    lblOptTransDaysD.Text = "0"
                End If
                If Opt1 > 0 Then
                    lblOptTransDaysE.Text = ((CDec(lblOptCostperMileE.Text) * CurrentTotalQuantityAtoE(5)) / mDefaultShipUnit(5) / Opt1 * 100).ToString("###,###.#")
                Else
                    lblOptTransDaysE.Text = "0"
                End If
                ' The simulation shares use the same quantity and ship unit as the optimum ones;
                ' only the cost per mile label and the Sim1 total change. With cost per mile 40,
                ' quantity 5,000, ship unit 100 and Sim1 10,000, the label reads "20".
                If Sim1 > 0 Then
                    lblSimTransDaysA.Text = ((CDec(lblSimCostperMileA.Text) * CurrentTotalQuantityAtoE(1)) / mDefaultShipUnit(1) / Sim1 * 100).ToString("###,###.#")
                Else
                    lblSimTransDaysA.Text = "0"
                End If
                If Sim1 > 0 Then
                    lblSimTransDaysB.Text = ((CDec(lblSimCostperMileB.Text) * CurrentTotalQuantityAtoE(2)) / mDefaultShipUnit(2) / Sim1 * 100).ToString("###,###.#")
                Else
                    lblSimTransDaysB.Text = "0"
                End If
                If Sim1 > 0 Then
                    lblSimTransDaysC.Text = ((CDec(lblSimCostperMileC.Text) * CurrentTotalQuantityAtoE(3)) / mDefaultShipUnit(3) / Sim1 * 100).ToString("###,###.#")
                Else
                    lblSimTransDaysC.Text = "0"
                End If
                If Sim1 > 0 Then
                    lblSimTransDaysD.Text = ((CDec(lblSimCostperMileD.Text) * CurrentTotalQuantityAtoE(4)) / mDefaultShipUnit(4) / Sim1 * 100).ToString("###,###.#")
                Else
                    lblSimTransDaysD.Text = "0"
                End If
                If Sim1 > 0 Then
                    lblSimTransDaysE.Text = ((CDec(lblSimCostperMileE.Text) * CurrentTotalQuantityAtoE(5)) / mDefaultShipUnit(5) / Sim1 * 100).ToString("###,###.#")
                Else
                    lblSimTransDaysE.Text = "0"
                End If
            End If
            ' These follow-up branches run after the percentages, so counts or averages they write
            ' never feed back into the shares just computed. For solution 8 without routing, those
            ' shares came from quantities, not from the Rts labels.
            If mCurrentSolutionID = 8 And Not mRouting And routeCount = 0 Then
                ' Column1 of Dataview for Cross Dock solution is stops, hence a route equals a stop. 
                If Not lblOptCostperMileA.Text = "0" And Not lblOptCostperMileA.Text = " 0" And mLoadFactor > 0 Then
                    ' Each count is the quantity over an effective ship unit, which is the ship
                    ' unit scaled by mLoadFactor as a percentage. For example, 6,000 units with
                    ' ship unit 100 and load factor 80 give 6,000 / 80 = "75.0". The guard
                    ' compares text only, matching exactly "0" or " 0", and a zero mLoadFactor
                    ' skips every product.
                    lblOptRtsA.Text = (CurrentTotalQuantityAtoE(1) / (mDefaultShipUnit(1) * mLoadFactor / 100)).ToString("#,###.0")
                Else
                    lblOptRtsA.Text = "0"
                End If
                If Not lblOptCostperMileB.Text = "0" And Not lblOptCostperMileB.Text = " 0" And mLoadFactor > 0 Then
                    lblOptRtsB.Text = (CurrentTotalQuantityAtoE(2) / (mDefaultShipUnit(2) * mLoadFactor / 100)).ToString("#,###.0")
                Else
                    lblOptRtsB.Text = "0"
                End If
                If Not lblOptCostperMileC.Text = "0" And Not lblOptCostperMileC.Text = " 0" And mLoadFactor > 0 Then
                    lblOptRtsC.Text = (CurrentTotalQuantityAtoE(3) / (mDefaultShipUnit(3) * mLoadFactor / 100)).ToString("#,###.0")
                Else
                    lblOptRtsC.Text = "0"
                End If
                If Not lblOptCostperMileD.Text = "0" And Not lblOptCostperMileD.Text = " 0" And mLoadFactor > 0 Then
                    lblOptRtsD.Text = (CurrentTotalQuantityAtoE(4) / (mDefaultShipUnit(4) * mLoadFactor / 100)).ToString("#,###.0")
                Else
                    lblOptRtsD.Text = "0"
                End If
                If Not lblOptCostperMileE.Text = "0" And Not lblOptCostperMileE.Text = " 0" And mLoadFactor > 0 Then
                    lblOptRtsE.Text = (CurrentTotalQuantityAtoE(5) / (mDefaultShipUnit(5) * mLoadFactor / 100)).ToString("#,###.0")
                Else
                    lblOptRtsE.Text = "0"
                End If
                'Sim
                If Not lblSimCostperMileA.Text = "0" And Not lblSimCostperMileA.Text = " 0" And mLoadFactor > 0 Then
                    ' The simulation counts use their own cost per mile labels in the guard, but
                    ' the same quantity, ship unit and load factor. Whenever both guards pass, the
                    ' optimum and simulation counts are equal.
                    lblSimRtsA.Text = (CurrentTotalQuantityAtoE(1) / (mDefaultShipUnit(1) * mLoadFactor / 100)).ToString("#,###.0")
                Else
                    lblSimRtsA.Text = "0"
                End If
                If Not lblSimCostperMileB.Text = "0" And Not lblSimCostperMileB.Text = " 0" And mLoadFactor > 0 Then
                    lblSimRtsB.Text = (CurrentTotalQuantityAtoE(2) / (mDefaultShipUnit(2) * mLoadFactor / 100)).ToString("#,###.0")
                Else
                    lblSimRtsB.Text = "0"
                End If
                If Not lblSimCostperMileC.Text = "0" And Not lblSimCostperMileC.Text = " 0" And mLoadFactor > 0 Then
                    lblSimRtsC.Text = (CurrentTotalQuantityAtoE(3) / (mDefaultShipUnit(3) * mLoadFactor / 100)).ToString("#,###.0")
                Else
                    lblSimRtsC.Text = "0"
                End If
                If Not lblSimCostperMileD.Text = "0" And Not lblSimCostperMileD.Text = " 0" And mLoadFactor > 0 Then
                    lblSimRtsD.Text = (CurrentTotalQuantityAtoE(4) / (mDefaultShipUnit(4) * mLoadFactor / 100)).ToString("#,###.0")
                Else
                    lblSimRtsD.Text = "0"
                End If
                If Not lblSimCostperMileE.Text = "0" And Not lblSimCostperMileE.Text = " 0" And mLoadFactor > 0 Then
                    lblSimRtsE.Text = (CurrentTotalQuantityAtoE(5) / (mDefaultShipUnit(5) * mLoadFactor / 100)).ToString("#,###.0")
                Else
                    lblSimRtsE.Text = "0"
                End If

                ' # of Routes is really number of stops in this case.

            ElseIf mCurrentSolutionID = 8 And Not mRouting And routeCount > 0 Then
                ' Avg Ld/Rte for cross dock route optimization/simulation is essentially deliveries (stops in this case)
                If CDec(lblOptRtsA.Text) > 0 Then
                    ' This overwrites the cost shares just written to the TransDays labels, so in
                    ' this case the column shows average quantity per stop, matching the AvgLd
                    ' heading. For example, 4,500 units over "30" gives "150.0". The Rts labels
                    ' still hold the category 29 texts here, and CDec needs them to be numeric.
                    lblOptTransDaysA.Text = (CurrentTotalQuantityAtoE(1) / CDec(lblOptRtsA.Text)).ToString("#,###.0")
                Else
                    lblOptTransDaysA.Text = "0"
                End If
                If CDec(lblOptRtsB.Text) > 0 Then
                    lblOptTransDaysB.Text = (CurrentTotalQuantityAtoE(2) / CDec(lblOptRtsB.Text)).ToString("#,###.0")
                Else
                    lblOptTransDaysB.Text = "0"
                End If
                If CDec(lblOptRtsC.Text) > 0 Then
                    lblOptTransDaysC.Text = (CurrentTotalQuantityAtoE(3) / CDec(lblOptRtsC.Text)).ToString("#,###.0")
                Else
                    lblOptTransDaysC.Text = "0"
                End If
                If CDec(lblOptRtsD.Text) > 0 Then
                    lblOptTransDaysD.Text = (CurrentTotalQuantityAtoE(4) / CDec(lblOptRtsD.Text)).ToString("#,###.0")
                Else
                    lblOptTransDaysD.Text = "0"
                End If
                If CDec(lblOptRtsE.Text) > 0 Then
                    lblOptTransDaysE.Text = (CurrentTotalQuantityAtoE(5) / CDec(lblOptRtsE.Text)).ToString("#,###.0")
                Else
                    lblOptTransDaysE.Text = "0"
                End If
                'Sim
                If CDec(lblSimRtsA.Text) > 0 Then
                    ' The simulation averages divide the same product quantities by the simulation
                    ' stop counts, so the two columns differ only through those counts.
                    lblSimTransDaysA.Text = (CurrentTotalQuantityAtoE(1) / CDec(lblSimRtsA.Text)).ToString("#,###.0")
                Else
                    lblSimTransDaysA.Text = "0"
                End If
                If CDec(lblSimRtsB.Text) > 0 Then
                    lblSimTransDaysB.Text = (CurrentTotalQuantityAtoE(2) / CDec(lblSimRtsB.Text)).ToString("#,###.0")
                Else
                    lblSimTransDaysB.Text = "0"
                End If
                If CDec(lblSimRtsC.Text) > 0 Then
                    lblSimTransDaysC.Text = (CurrentTotalQuantityAtoE(3) / CDec(lblSimRtsC.Text)).ToString("#,###.0")
                Else
                    lblSimTransDaysC.Text = "0"
                End If
                If CDec(lblSimRtsD.Text) > 0 Then
                    lblSimTransDaysD.Text = (CurrentTotalQuantityAtoE(4) / CDec(lblSimRtsD.Text)).ToString("#,###.0")
                Else
                    lblSimTransDaysD.Text = "0"
                End If
                If CDec(lblSimRtsE.Text) > 0 Then
                    lblSimTransDaysE.Text = (CurrentTotalQuantityAtoE(5) / CDec(lblSimRtsE.Text)).ToString("#,###.0")
                Else
                    lblSimTransDaysE.Text = "0"
                End If

            Else
                ' Only solutions other than 7 overwrite the Rts labels. For solution 7 they keep
                ' the texts read from the category 29 row. Each label first takes the AWD value,
                ' then becomes cost per mile divided by it. For example, "2.50" / "500" gives
                ' 0.005, shown as ".005" because "##.####" drops the leading zero.
                If mCurrentSolutionID <> 7 Then
                    ' OptAWD entries are text. The Rts label first holds the raw entry, or "0"
                    ' when the entry is empty, and the next step replaces it with the quotient.
                    If OptAWD(1) <> "" Then
                        lblOptRtsA.Text = OptAWD(1)
                    Else
                        lblOptRtsA.Text = "0"
                    End If
                    ' Both texts must be numeric because CDec throws on anything else. A zero AWD
                    ' leaves the raw "0" in place and avoids a division by zero.
                    If IsNumeric(lblOptRtsA.Text) And IsNumeric(lblOptCostperMileA.Text) Then
                        If CDec(lblOptRtsA.Text) <> 0 Then lblOptRtsA.Text = (CDec(lblOptCostperMileA.Text) / CDec(lblOptRtsA.Text)).ToString("##.####")
                    Else
                        ' A non-numeric AWD or cost per mile text resets the label to "0". A
                        ' numeric quotient below 0.00005 rounds to zero under "##.####" and leaves
                        ' the label blank.
                        lblOptRtsA.Text = "0"
                    End If
                    If OptAWD(2) <> "" Then
                        lblOptRtsB.Text = OptAWD(2)
                    Else
                        lblOptRtsB.Text = "0"
                    End If
                    If IsNumeric(lblOptRtsB.Text) And IsNumeric(lblOptCostperMileB.Text) Then
                        If CDec(lblOptRtsB.Text) <> 0 Then lblOptRtsB.Text = (CDec(lblOptCostperMileB.Text) / CDec(lblOptRtsB.Text)).ToString("##.####")
                    Else
                        lblOptRtsB.Text = "0"
                    End If
                    If OptAWD(3) <> "" Then
                        lblOptRtsC.Text = OptAWD(3)
                    Else
                        lblOptRtsC.Text = "0"
                    End If
                    If IsNumeric(lblOptRtsC.Text) And IsNumeric(lblOptCostperMileC.Text) Then
                        If CDec(lblOptRtsC.Text) <> 0 Then lblOptRtsC.Text = (CDec(lblOptCostperMileC.Text) / CDec(lblOptRtsC.Text)).ToString("##.####")
                    Else
                        lblOptRtsC.Text = "0"
                    End If
                    If OptAWD(4) <> "" Then
                        lblOptRtsD.Text = OptAWD(4)
                    Else
                        lblOptRtsD.Text = "0"
                    End If
                    If IsNumeric(lblOptRtsD.Text) And IsNumeric(lblOptCostperMileD.Text) Then
                        If CDec(lblOptRtsD.Text) <> 0 Then lblOptRtsD.Text = (CDec(lblOptCostperMileD.Text) / CDec(lblOptRtsD.Text)).ToString("##.####")
                    Else
                        lblOptRtsD.Text = "0"
                    End If
                    If OptAWD(5) <> "" Then
                        lblOptRtsE.Text = OptAWD(5)
                    Else
                        lblOptRtsE.Text = "0"
                    End If
                    If IsNumeric(lblOptRtsE.Text) And IsNumeric(lblOptCostperMileE.Text) Then
                        If CDec(lblOptRtsE.Text) <> 0 Then lblOptRtsE.Text = (CDec(lblOptCostperMileE.Text) / CDec(lblOptRtsE.Text)).ToString("##.####")
                    Else
                        lblOptRtsE.Text = "0"
                    End If 'Sim
                    ' The simulation side repeats the same steps with SimAWD and the simulation
                    ' cost per mile labels.
                    If SimAWD(1) <> "" Then
                        lblSimRtsA.Text = SimAWD(1)
                    Else
                        lblSimRtsA.Text = "0"
                    End If
                    If IsNumeric(lblSimRtsA.Text) And IsNumeric(lblSimCostperMileA.Text) Then
                        If CDec(lblSimRtsA.Text) <> 0 Then lblSimRtsA.Text = (CDec(lblSimCostperMileA.Text) / CDec(lblSimRtsA.Text)).ToString("##.####")
                    Else
                        lblSimRtsA.Text = "0"
                    End If
                    If SimAWD(2) <> "" Then
                        lblSimRtsB.Text = SimAWD(2)
                    Else
                        lblSimRtsB.Text = "0"
                    End If
                    If IsNumeric(lblSimRtsB.Text) And IsNumeric(lblSimCostperMileB.Text) Then
                        If CDec(lblSimRtsB.Text) <> 0 Then lblSimRtsB.Text = (CDec(lblSimCostperMileB.Text) / CDec(lblSimRtsB.Text)).ToString("##.####")
                    Else
                        lblSimRtsB.Text = "0"
                    End If
                    If SimAWD(3) <> "" Then
                        lblSimRtsC.Text = SimAWD(3)
                    Else
                        lblSimRtsC.Text = "0"
                    End If
                    If IsNumeric(lblSimRtsC.Text) And IsNumeric(lblSimCostperMileC.Text) Then
                        If CDec(lblSimRtsC.Text) <> 0 Then lblSimRtsC.Text = (CDec(lblSimCostperMileC.Text) / CDec(lblSimRtsC.Text)).ToString("##.####")
                    Else
                        lblSimRtsC.Text = "0"
                    End If
                    If SimAWD(4) <> "" Then
                        lblSimRtsD.Text = SimAWD(4)
                    Else
                        lblSimRtsD.Text = "0"
                    End If
                    If IsNumeric(lblSimRtsD.Text) And IsNumeric(lblSimCostperMileD.Text) Then
                        If CDec(lblSimRtsD.Text) <> 0 Then lblSimRtsD.Text = (CDec(lblSimCostperMileD.Text) / CDec(lblSimRtsD.Text)).ToString("##.####")
                    Else
                        lblSimRtsD.Text = "0"
                    End If
                    If SimAWD(5) <> "" Then
                        lblSimRtsE.Text = SimAWD(5)
                    Else
                        lblSimRtsE.Text = "0"
                    End If
                    If IsNumeric(lblSimRtsE.Text) And IsNumeric(lblSimCostperMileE.Text) Then
                        If CDec(lblSimRtsE.Text) <> 0 Then lblSimRtsE.Text = (CDec(lblSimCostperMileE.Text) / CDec(lblSimRtsE.Text)).ToString("##.####")
                    Else
                        lblSimRtsE.Text = "0"
                    End If
                End If
            End If
        End If
        ' Every branch ends with the same colour and width on the percentage labels, whichever
        ' figures were written into them.
        lblSimTransDaysA.BackColor = Color.WhiteSmoke
        ' Width 70 and WhiteSmoke are applied to all ten labels after every branch, so any layout
        ' change here has to be made for each of them.
        lblSimTransDaysA.Width = 70
        lblSimTransDaysB.BackColor = Color.WhiteSmoke
        lblSimTransDaysB.Width = 70
        lblSimTransDaysC.BackColor = Color.WhiteSmoke
        lblSimTransDaysC.Width = 70
        lblSimTransDaysD.BackColor = Color.WhiteSmoke
        lblSimTransDaysD.Width = 70
        lblSimTransDaysE.BackColor = Color.WhiteSmoke
        lblSimTransDaysE.Width = 70
        lblOptTransDaysA.BackColor = Color.WhiteSmoke
        lblOptTransDaysA.Width = 70
        lblOptTransDaysB.BackColor = Color.WhiteSmoke
        lblOptTransDaysB.Width = 70
        lblOptTransDaysC.BackColor = Color.WhiteSmoke
        lblOptTransDaysC.Width = 70
        lblOptTransDaysD.BackColor = Color.WhiteSmoke
        lblOptTransDaysD.Width = 70
        lblOptTransDaysE.BackColor = Color.WhiteSmoke
        lblOptTransDaysE.Width = 70
    End Sub

#End Region

End Class
