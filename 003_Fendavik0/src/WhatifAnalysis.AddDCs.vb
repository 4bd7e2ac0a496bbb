' Manages DC rows in the SiteLocation table for a what-if analysis, using the in-memory
' Top_DC_Data grid as the source of site names, coordinates and default rates. AddDCs and SaveDCs
' both find a "City State" key in Top_DC_Data. Both let non-empty text boxes override the stored
' labor rate, capacity, variable cost and fixed cost, and both write those overrides back into the
' grid. AddDCs then builds a new Sites record and passes it to AddSite, while SaveDCs edits the
' matching row already in the table. AddDCs keeps the site it used in the wLastAddedSite values,
' so a later call with i = 270 can delete that row first. Each table method fills its own adapter
' and data table and saves through Update, so no table state carries over between calls.
Imports System.Math
Imports System.Net.Mail
Imports System.Data.OleDb
Imports System.Data.SqlClient


Partial Public Class WhatifAnalysis
    Inherits UserControl

    ''' <summary>
    ''' Looks up CityState in Top_DC_Data, optionally removes the previously added DC row, then adds
    ''' a new site record built from the matched grid row and the what-if text boxes. The argument i
    ''' selects the removal pass (270) and picks the foundCityState entry that decides whether the
    ''' add runs.
    ''' </summary>
    Private Sub AddDCs(ByVal i As Integer, ByVal CityState As String, ByVal Region As String)
        Dim taSiteLocation As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter()
        Dim dtSiteLocation As New Database1DataSet.SiteLocationDataTable()
        ' The whole SiteLocation table is loaded into this local copy, and the deletion below is
        ' saved from it through Update.
        taSiteLocation.Fill(dtSiteLocation)

        Dim tmpSites As New Sites
        Dim tmpSiteName As String, tmpCity As String, tmpState As String
        Dim tmpLatitude As String, tmpLongitude As String
        Dim tmpCapacity As String, tmpVariableCost As String, tmpFixedCost As String

        Dim tmpLaborRate As String
        Dim found As Boolean = False

        tmpSiteName = ""
        tmpCity = ""
        tmpState = ""
        ' These placeholder defaults survive only when no Top_DC_Data row matches, and in that
        ' case found stays False and nothing is added.
        tmpLatitude = "000000"
        tmpLongitude = "0000000"
        tmpCapacity = "Unlimited"
        tmpVariableCost = "0"
        tmpFixedCost = "0"
        tmpLaborRate = "0"

        ' remove last AddDC if 2nd run
        If i = 270 Then
            ' With i = 270, only the first category 16 or 17 row that matches the last added
            ' centre is deleted. Both the city and the state must match.
            Dim DCco As Integer = 0
            For Each SiteLocationRow As Database1DataSet.SiteLocationRow In dtSiteLocation.Rows
                ' Only rows whose category, as read by ReadSiteCategory, is 16 or 17 are compared
                ' with the last added site.
                Dim siteType As Integer = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories")
                If siteType = 16 Or siteType = 17 Then
                    DCco += 1
                    ' The match is on the exact joined text of City, a space and State, so any
                    ' spelling or spacing difference from wLastAddedSiteCity and
                    ' wLastAddedSiteState means no row is deleted.
                    If SiteLocationRow.City & " " & SiteLocationRow.State = wLastAddedSiteCity & " " & wLastAddedSiteState Then
                        SiteLocationRow.Delete()
                        ' The deletion is written to the database at once, before the add that
                        ' follows.
                        taSiteLocation.Update(dtSiteLocation)
                        GoTo Data269
                    End If
                End If
            Next
        End If
Data269:
        ' preset data for As-Is record.
        Dim j As Integer = 0
        ' Linear search over grid indexes 0 to 270. The key is column 1 and column 2 joined by one
        ' space, so "Springfield IL" matches City "Springfield" and State "IL".
        Do
            If CityState = Top_DC_Data(1, j) & " " & Top_DC_Data(2, j) Then
                tmpSiteName = Top_DC_Data(0, j)
                tmpCity = Top_DC_Data(1, j)
                tmpState = Top_DC_Data(2, j)
                tmpLatitude = Top_DC_Data(3, j)
                tmpLongitude = Top_DC_Data(4, j)

                ' Columns 5 to 8 hold the labor rate, capacity, variable cost and fixed cost. A
                ' non-empty text box overrides the column and is also written back into
                ' Top_DC_Data, so the override persists for later lookups of this row. An empty
                ' box falls back to the stored value.
                If tbxNewLaborRate.Text <> "" Then
                    tmpLaborRate = tbxNewLaborRate.Text
                    Top_DC_Data(5, j) = tmpLaborRate
                Else
                    tmpLaborRate = Top_DC_Data(5, j)
                End If
                ' The text "Unlimited" is treated like an empty box, so typing Unlimited never
                ' overwrites a stored capacity.
                If tbxNewCapacity.Text <> "Unlimited" And tbxNewCapacity.Text <> "" Then
                    tmpCapacity = tbxNewCapacity.Text
                    Top_DC_Data(6, j) = tmpCapacity
                Else
                    tmpCapacity = Top_DC_Data(6, j)
                End If
                If tbxNewVariableRate.Text <> "" Then
                    tmpVariableCost = tbxNewVariableRate.Text
                    Top_DC_Data(7, j) = tmpVariableCost
                Else
                    tmpVariableCost = Top_DC_Data(7, j)
                End If
                If tbxNewFixedCost.Text <> "" Then
                    tmpFixedCost = tbxNewFixedCost.Text
                    Top_DC_Data(8, j) = tmpFixedCost
                Else
                    tmpFixedCost = Top_DC_Data(8, j)
                End If
                found = True
                Exit Do
            End If
            ' If nothing matches, j ends at 271 and found stays False, so none of the code below
            ' runs.
            j += 1
        Loop Until j > 270

        ' j still indexes the matched row here, because Exit Do left the loop before the
        ' increment.
        If found Then
            ' The last added centre is taken from the matched row j for every region. The removal
            ' step above looks for these values.
            If Region = "US" Then
                wLastAddedSiteCity = Top_DC_Data(1, j)
                wLastAddedSiteState = Top_DC_Data(2, j)
                wLastAddedSiteLatitude = Top_DC_Data(3, j)
                wLastAddedSiteLongitude = Top_DC_Data(4, j)
            ElseIf Region = "EU" Then
                wLastAddedSiteCity = Top_DC_Data(1, j)
                wLastAddedSiteState = Top_DC_Data(2, j)
                wLastAddedSiteLatitude = Top_DC_Data(3, j)
                wLastAddedSiteLongitude = Top_DC_Data(4, j)
            Else
                wLastAddedSiteCity = Top_DC_Data(1, j)
                wLastAddedSiteState = Top_DC_Data(2, j)
                wLastAddedSiteLatitude = Top_DC_Data(3, j)
                wLastAddedSiteLongitude = Top_DC_Data(4, j)
            End If
            ' Every field of the Sites record gets a default first. The values from the matched
            ' row and the text boxes then replace those defaults.
            With tmpSites
                ' In a single-line If, all colon-separated statements after Else belong to the
                ' Else. An empty name, city, state, latitude or longitude therefore clears found
                ' and jumps past the add.
                If Not String.IsNullOrEmpty(tmpSiteName) Then .SiteName = tmpSiteName Else .SiteName = "" : found = False : GoTo ItemExit3
                If Not String.IsNullOrEmpty(tmpCity) Then .City = tmpCity Else .City = "" : found = False : GoTo ItemExit3
                If Not String.IsNullOrEmpty(tmpState) Then .State = tmpState Else .State = "" : found = False : GoTo ItemExit3
                .Zip = ""
                .Region = ""
                If Not String.IsNullOrEmpty(tmpLatitude) Then .Latitude = tmpLatitude Else .Latitude = "" : found = False : GoTo ItemExit3
                If Not String.IsNullOrEmpty(tmpLongitude) Then .Longitude = tmpLongitude Else .Longitude = "" : found = False : GoTo ItemExit3
                .NewSiteName = ""

                .Country = ""
                .Cost = ""
                .Notes = ""
                ' The new record is always added with SiteType.DC, whatever category the deleted
                ' row had.
                .SiteCategories = SiteType.DC
                .Quantity1 = "999999999" '<<< Capacity
                .Quantity2 = "999999999"
                .Quantity3 = "999999999"
                .Quantity4 = "999999999"
                .Quantity5 = "999999999"
                .Prdt1 = "0" '<<< Variable Cost
                .Prdt2 = "0"
                .Prdt3 = "0"
                .Prdt4 = "0"
                .Prdt5 = "0"
                .SiteName1 = "0"
                .SiteName2 = "0"
                .SiteName3 = "0"
                .SiteName4 = "0"
                .SiteName5 = "0"
                .NewSiteName1 = "0"
                .NewSiteName2 = "0"
                .NewSiteName3 = "0"
                .NewSiteName4 = "0"
                .NewSiteName5 = "0"
                .AddSiteName1 = "0"
                .AddSiteName2 = "0"
                .AddSiteName3 = "0"
                .AddSiteName4 = "0"
                .AddSiteName5 = "0"

                ' Capacity maps to Cost and to Quantity1 through Quantity5. "Unlimited" or empty
                ' gives 999999999 everywhere. Other text except "999999999" is copied, so "5000"
                ' gives Cost "5000" and each Quantity "5000". With exactly "999999999" neither
                ' branch runs, so Cost stays "" while the quantities keep 999999999.
                If tmpCapacity = "Unlimited" Or tmpCapacity = "" Then
                    .Cost = "999999999"
                    .Quantity1 = "999999999"
                    .Quantity2 = "999999999"
                    .Quantity3 = "999999999"
                    .Quantity4 = "999999999"
                    .Quantity5 = "999999999"
                ElseIf tmpCapacity <> "Unlimited" And tmpCapacity <> "999999999" Then
                    .Cost = tmpCapacity
                    .Quantity1 = tmpCapacity
                    .Quantity2 = tmpCapacity
                    .Quantity3 = tmpCapacity
                    .Quantity4 = tmpCapacity
                    .Quantity5 = tmpCapacity
                End If
                ' Variable cost goes to Prdt1 through Prdt5, fixed cost to Notes and labor rate to
                ' AddSiteName1 through AddSiteName5. An empty value keeps the "0" or "" default
                ' set above.
                If tmpVariableCost <> "" Then
                    .Prdt1 = tmpVariableCost
                    .Prdt2 = tmpVariableCost
                    .Prdt3 = tmpVariableCost
                    .Prdt4 = tmpVariableCost
                    .Prdt5 = tmpVariableCost
                End If
                If tmpFixedCost <> "" Then
                    .Notes = tmpFixedCost
                End If
                .SiteName1 = "0"
                .SiteName2 = "0"
                .SiteName3 = "0"
                .SiteName4 = "0"
                .SiteName5 = "0"
                If tmpLaborRate <> "" Then
                    .AddSiteName1 = tmpLaborRate
                    .AddSiteName2 = tmpLaborRate
                    .AddSiteName3 = tmpLaborRate
                    .AddSiteName4 = tmpLaborRate
                    .AddSiteName5 = tmpLaborRate
                End If
                .NewSiteName1 = "0"
                .NewSiteName2 = "0"
                .NewSiteName3 = "0"
            End With

            ' The add happens when foundCityState(i) is False, and always on the i = 270 pass that
            ' has just removed the previous row.
            If foundCityState(i) = False Or i = 270 Then
                Try
                    ' Any exception from AddSite is reported only as a prompt to click 'Show All
                    ' DCs' first, and the method then carries on.
                    AddSite(strInstallFolder, 15, tmpSites, True, 1)
                Catch ex As Exception
                    MessageBox.Show("Click 'Show All DCs' first.")
                End Try

                ' PerformClick runs the Show All DCs click handler whether or not AddSite
                ' succeeded, so the view reloads after every attempted add.
                btnShowAllDCs.PerformClick()

            End If
        End If
ItemExit3:
    End Sub
    ''' <summary>
    ''' For each row whose category reads as 17, the stored SiteCategories value is lowered by one.
    ''' Rows in other categories are left untouched.
    ''' </summary>
    Private Sub UnSelectDCs()
        Dim taSiteLocation As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter()
        Dim dtSiteLocation As New Database1DataSet.SiteLocationDataTable()
        taSiteLocation.Fill(dtSiteLocation)

        Dim i As Integer
        Dim found As Boolean = False
        i = 0
        For Each SiteLocationRow As Database1DataSet.SiteLocationRow In dtSiteLocation.Rows
            Dim siteType As Integer = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories")
            i += 1
            If siteType = 17 Then
                SiteLocationRow.SiteCategories = SiteLocationRow.SiteCategories - 1
                found = True
            End If
        Next
        ' Update is skipped when no row changed, so a table with no category 17 rows causes no
        ' database write.
        If found Then taSiteLocation.Update(dtSiteLocation)
    End Sub

    ''' <summary>
    ''' Applies the what-if text boxes to the Top_DC_Data row for CityState. It then copies the
    ''' resulting values onto the first category 16 or 17 SiteLocation row with the same city and
    ''' state, and adds or deletes no rows.
    ''' </summary>
    Private Sub SaveDCs(ByVal i As Integer, ByVal CityState As String)
        Dim taSiteLocation As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter()
        Dim dtSiteLocation As New Database1DataSet.SiteLocationDataTable()
        taSiteLocation.Fill(dtSiteLocation)

        Dim tmpSiteName As String, tmpCity As String, tmpState As String
        Dim tmpLatitude As String, tmpLongitude As String
        Dim tmpCapacity As String = "Unlimited", tmpVariableCost As String = "0", tmpFixedCost As String = "0"

        Dim tmpLaborRate As String = "0"
        Dim found As Boolean = False

        ' update Top_DC_Data() <<<<<<<<<
        Dim j As Integer = 0
        Do
            ' This is the same lookup and text-box write-back as in AddDCs, so calling either
            ' method stores the overrides in Top_DC_Data.
            If CityState = Top_DC_Data(1, j) & " " & Top_DC_Data(2, j) Then
                tmpSiteName = Top_DC_Data(0, j)
                tmpCity = Top_DC_Data(1, j)
                tmpState = Top_DC_Data(2, j)
                tmpLatitude = Top_DC_Data(3, j)
                tmpLongitude = Top_DC_Data(4, j)

                If tbxNewLaborRate.Text <> "" Then
                    tmpLaborRate = tbxNewLaborRate.Text
                    Top_DC_Data(5, j) = tmpLaborRate
                Else
                    tmpLaborRate = Top_DC_Data(5, j)
                End If
                If tbxNewCapacity.Text <> "Unlimited" And tbxNewCapacity.Text <> "" Then
                    tmpCapacity = tbxNewCapacity.Text
                    Top_DC_Data(6, j) = tmpCapacity
                Else
                    tmpCapacity = Top_DC_Data(6, j)
                End If
                If tbxNewVariableRate.Text <> "" Then
                    tmpVariableCost = tbxNewVariableRate.Text
                    Top_DC_Data(7, j) = tmpVariableCost
                Else
                    tmpVariableCost = Top_DC_Data(7, j)
                End If
                If tbxNewFixedCost.Text <> "" Then
                    tmpFixedCost = tbxNewFixedCost.Text
                    Top_DC_Data(8, j) = tmpFixedCost
                Else
                    tmpFixedCost = Top_DC_Data(8, j)
                End If
                i = j
                found = True
                Exit Do
            End If
            j += 1
        Loop Until j > 270

        ' If CityState is not in Top_DC_Data, the table is neither changed nor saved, though no
        ' message is shown.
        If found Then

            ' found is reused here: from this point on it means that a matching SiteLocation row
            ' was edited.
            found = False
            Dim DCco As Integer = 0
            For Each SiteLocationRow As Database1DataSet.SiteLocationRow In dtSiteLocation.Rows
                Dim siteType As Integer = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories")
                If siteType = 16 Or siteType = 17 Then
                    DCco += 1
                    ' The key here is the CityState argument itself, compared with the row's City
                    ' and State joined by a space.
                    If SiteLocationRow.City & " " & SiteLocationRow.State = CityState Then
                        found = True
                        ' Capacity is written only when it is a real number. "Unlimited", "" and
                        ' "999999999" leave Address and the quantities as they were. This method
                        ' stores capacity in Address, whereas AddDCs puts it in Cost.
                        If tmpCapacity <> "Unlimited" And tmpCapacity <> "" Then
                            If tmpCapacity <> "Unlimited" And tmpCapacity <> "999999999" Then
                                SiteLocationRow.Address = tmpCapacity
                                SiteLocationRow.Quantity1 = tmpCapacity
                                SiteLocationRow.Quantity2 = tmpCapacity
                                SiteLocationRow.Quantity3 = tmpCapacity
                                SiteLocationRow.Quantity4 = tmpCapacity
                                SiteLocationRow.Quantity5 = tmpCapacity
                            End If
                        End If
                        ' Variable cost, fixed cost and labor rate go to the same fields AddDCs
                        ' uses: Prdt1 through Prdt5, Notes, and AddSiteName1 through AddSiteName5.
                        ' An empty value leaves the row's field unchanged.
                        If tmpVariableCost <> "" Then
                            SiteLocationRow.Prdt1 = tmpVariableCost
                            SiteLocationRow.Prdt2 = tmpVariableCost
                            SiteLocationRow.Prdt3 = tmpVariableCost
                            SiteLocationRow.Prdt4 = tmpVariableCost
                            SiteLocationRow.Prdt5 = tmpVariableCost
                        End If
                        If tmpFixedCost <> "" Then
                            SiteLocationRow.Notes = tmpFixedCost
                        End If
                        If tmpLaborRate <> "" Then
                            SiteLocationRow.AddSiteName1 = tmpLaborRate
                            SiteLocationRow.AddSiteName2 = tmpLaborRate
                            SiteLocationRow.AddSiteName3 = tmpLaborRate
                            SiteLocationRow.AddSiteName4 = tmpLaborRate
                            SiteLocationRow.AddSiteName5 = tmpLaborRate
                        End If
                        ' found is always True at this point, so the first matching row ends the
                        ' scan and any later duplicate row is not edited.
                        If found Then
                            GoTo Data260
                        End If
                    End If
                End If
            Next
Data260:
            ' The row is saved and btnAddSite shows "Saved" only when a row was edited. If the
            ' site is in Top_DC_Data but not in the table, the caption stays as it was.
            If found = True Then
                taSiteLocation.Update(dtSiteLocation)
                btnAddSite.Text = "Saved"
            End If

        End If

    End Sub

    ''' <summary>
    ''' Hides the other analysis labels and controls, shows AIChart, and plots wModelResults(0)
    ''' through wModelResults(10) onto the points of Series(0) at X values 0 to 10. Points are
    ''' addressed by index rather than added, so Series(0) must already hold at least 11 points.
    ''' </summary>
    Private Sub btnAIChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAIChart.Click
        Dim PointValues(10) As Long
        Dim X2 As Long
        Dim NoDistsPct As Decimal
        Dim curData As Decimal
        Dim decMilesShipped_Adj As Decimal

        lblDemandAdjustment.Visible = False
        lblRateAnalysis.Visible = False
        lblEOQ.Visible = False
        lblMultiYearInstr.Visible = False
        cbxTransFixedRate.Visible = False
        cbxTransVarRate.Visible = False
        cbxLaborRate.Visible = False
        cbxTariffRate.Visible = False

        AIChart.Visible = True
        lblInstructions.Visible = True
        lblInstructions.Text = "What-if ... Results Analysis"

        NoDistsPct = 0

        decMilesShipped_Adj = wModelResults(0)

        ' this curData is variable so the chart is not distorted.
        If wConfidenceLevel > 100 Then
            curData = 100
        ElseIf wConfidenceLevel = 100 Then
            curData = 99.9D
        Else
            curData = wConfidenceLevel
        End If
        ' The second Y value is built with curData = 0.5. For example, a result of 1201 gives X2 =
        ' CLng(600.5) = 600, because CLng rounds halves to the even integer.
        curData = 0.5D
        ' A zero result skips its point, so that point keeps whatever X and Y values it already
        ' had.
        For i As Integer = 0 To 10
            If i = 0 Then
                If wModelResults(0) <> 0 Then
                    AIChart.Series(0).Points(i).XValue = i
                    X2 = CLng(wModelResults(i) * curData)
                    ' Write the modeling result to the chart.
                    AIChart.Series(0).Points(0).SetValueY(wModelResults(0), X2)
                End If
            Else
                If wModelResults(i) <> 0 Then
                    AIChart.Series(0).Points(i).XValue = i
                    X2 = CLng(wModelResults(i) * curData)
                    ' Write the modeling result to the chart.
                    AIChart.Series(0).Points(i).SetValueY(wModelResults(i), X2)
                End If
            End If
        Next
        ' ResetAutoValues makes the chart recompute its automatic values, such as axis ranges, for
        ' the new data before Refresh redraws it.
        AIChart.ResetAutoValues()
        AIChart.Refresh()
    End Sub

    ''' <summary>
    ''' Sets Visible to test on PictureBox0 through PictureBox60 and PictureBox200 through
    ''' PictureBox265. False hides all of them and True shows all of them, so this one method both
    ''' clears and restores the display.
    ''' </summary>
    Private Sub ClearAllDCs(ByVal test As Boolean)
        PictureBox0.Visible = test
        PictureBox1.Visible = test
        PictureBox2.Visible = test
        PictureBox3.Visible = test
        PictureBox4.Visible = test
        PictureBox5.Visible = test
        PictureBox6.Visible = test
        PictureBox7.Visible = test
        PictureBox8.Visible = test
        PictureBox9.Visible = test
        PictureBox10.Visible = test
        PictureBox11.Visible = test
        PictureBox12.Visible = test
        PictureBox13.Visible = test
        PictureBox14.Visible = test
        PictureBox15.Visible = test
        PictureBox16.Visible = test
        PictureBox17.Visible = test
        PictureBox18.Visible = test
        PictureBox19.Visible = test
        PictureBox20.Visible = test

        PictureBox21.Visible = test
        PictureBox22.Visible = test
        PictureBox23.Visible = test
        PictureBox24.Visible = test
        PictureBox25.Visible = test
        PictureBox26.Visible = test
        PictureBox27.Visible = test
        PictureBox28.Visible = test
        PictureBox29.Visible = test
        PictureBox30.Visible = test
        PictureBox31.Visible = test
        PictureBox32.Visible = test
        PictureBox33.Visible = test
        PictureBox34.Visible = test
        PictureBox35.Visible = test
        PictureBox36.Visible = test
        PictureBox37.Visible = test
        PictureBox38.Visible = test
        PictureBox39.Visible = test
        PictureBox40.Visible = test

        PictureBox41.Visible = test
        PictureBox42.Visible = test
        PictureBox43.Visible = test
        PictureBox44.Visible = test
        PictureBox45.Visible = test
        PictureBox46.Visible = test
        PictureBox47.Visible = test
        PictureBox48.Visible = test
        PictureBox49.Visible = test
        PictureBox50.Visible = test
        PictureBox51.Visible = test
        PictureBox52.Visible = test
        PictureBox53.Visible = test
        PictureBox54.Visible = test
        PictureBox55.Visible = test
        PictureBox56.Visible = test
        PictureBox57.Visible = test
        PictureBox58.Visible = test
        PictureBox59.Visible = test
        PictureBox60.Visible = test

        'EUROPE
        PictureBox200.Visible = test
        PictureBox201.Visible = test
        PictureBox202.Visible = test
        PictureBox203.Visible = test
        PictureBox204.Visible = test
        PictureBox205.Visible = test
        PictureBox206.Visible = test
        PictureBox207.Visible = test
        PictureBox208.Visible = test
        PictureBox209.Visible = test
        PictureBox210.Visible = test

        PictureBox211.Visible = test
        PictureBox212.Visible = test
        PictureBox213.Visible = test
        PictureBox214.Visible = test
        PictureBox215.Visible = test
        PictureBox216.Visible = test
        PictureBox217.Visible = test
        PictureBox218.Visible = test
        PictureBox219.Visible = test
        PictureBox220.Visible = test
        PictureBox221.Visible = test

        PictureBox222.Visible = test
        PictureBox223.Visible = test
        PictureBox224.Visible = test
        PictureBox225.Visible = test
        PictureBox226.Visible = test
        PictureBox227.Visible = test
        PictureBox228.Visible = test
        PictureBox229.Visible = test
        PictureBox230.Visible = test
        PictureBox231.Visible = test

        PictureBox232.Visible = test
        PictureBox233.Visible = test
        PictureBox234.Visible = test
        PictureBox235.Visible = test
        PictureBox236.Visible = test
        PictureBox237.Visible = test
        PictureBox238.Visible = test
        PictureBox239.Visible = test
        PictureBox240.Visible = test
        PictureBox241.Visible = test
        PictureBox242.Visible = test

        PictureBox243.Visible = test
        PictureBox244.Visible = test
        PictureBox245.Visible = test
        PictureBox246.Visible = test
        PictureBox247.Visible = test
        PictureBox248.Visible = test
        PictureBox249.Visible = test
        PictureBox250.Visible = test
        PictureBox251.Visible = test
        PictureBox252.Visible = test

        PictureBox253.Visible = test
        PictureBox254.Visible = test
        PictureBox255.Visible = test
        PictureBox256.Visible = test
        PictureBox257.Visible = test
        PictureBox258.Visible = test
        PictureBox259.Visible = test
        PictureBox260.Visible = test
        PictureBox261.Visible = test
        PictureBox262.Visible = test

        PictureBox263.Visible = test
        PictureBox264.Visible = test
        PictureBox265.Visible = test

    End Sub


End Class
