' Removes a stop from a route, or clears all of its route slots, and handles the buttons and
' double-click that close, minimise and move the site-list panels. DeleteStopfromRoute reads
' SiteLocation rows through the table adapter and edits the five "route-sequence" slot columns in
' memory. It keeps the shared arrays CWRoutes, CWDepot, CWSavings and sRouteSeq1..5 in step with
' those rows, then writes the table back once. It relies on selectedRoute, selectedSeq and
' intSelectedID being set, and on a row's 1-based position in the filled table matching its index
' in those arrays.
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' intvalue only matters when selectedRoute is empty. A value of 1 then reports that the stop
    ''' is not on a route; any other value clears every slot of the selected row ("Dispatch").
    ''' </summary>
    Private Sub DeleteStopfromRoute(ByVal intvalue As Integer)

        Dim varSites As Sites
        ' With nothing selected in the list the method does nothing, not even loading the table.
        If lstSites.SelectedItems.Count = 0 Then Exit Sub
        varSites = lstSites.SelectedItems(0)

        ' Fills a fresh table on each call, so all edits below work on this in-memory copy until
        ' the single Update call persists them.
        Dim SiteAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteTable As New Database1DataSet.SiteLocationDataTable
        SiteAdapter.Fill(SiteTable)

        Dim varstops1 As Integer
        Dim varSeq As Integer

        Dim Seq1Route As String = ""
        Dim strSeq1 As String
        Dim Seq2Route As String = ""
        Dim strSeq2 As String
        Dim Seq3Route As String = ""
        Dim strSeq3 As String
        Dim Seq4Route As String = ""
        Dim strSeq4 As String
        Dim Seq5Route As String = ""
        Dim strSeq5 As String
        strSeq1 = ""
        strSeq2 = ""
        strSeq3 = ""
        strSeq4 = ""
        strSeq5 = ""

        Dim Seq1Route2 As String
        Dim strSeq6 As String
        Dim Seq2Route2 As String
        Dim strSeq7 As String
        Dim Seq3Route2 As String
        Dim strSeq8 As String
        Dim Seq4Route2 As String
        Dim strSeq9 As String
        Dim Seq5Route2 As String
        Dim strSeq10 As String
        Dim varFirm As Integer = 0
        Dim varTruck As Integer = 0
        Dim strTruckstartDC As String = ""
        Dim strFirmstartDC As String = ""
        ' blnSlot1..5 record which of the removed stop's slots held a parsed route entry, so only
        ' those sRouteSeq cells are marked at the end.
        Dim blnSlot1, blnSlot2, blnSlot3, blnSlot4, blnSlot5 As Boolean


        ' A non-empty selectedRoute takes the removal path; otherwise the stop is treated as
        ' unrouted.
        If selectedRoute <> "" Then
            varSeq = 0
            ' varSeq counts rows from 1. After Exit For it holds the selected row's position,
            ' which is then used as the array index for that stop.
            For Each row As Database1DataSet.SiteLocationRow In SiteTable.Rows
                varSeq = varSeq + 1
                If intSelectedID = row.ID Then
                    ' A slot holds "route-sequence". Splitting at the last hyphen keeps hyphens in
                    ' the route name: "A-B-3" gives route "A-B" and sequence "3". A slot without a
                    ' hyphen, such as "0", is skipped.
                    If Not String.IsNullOrEmpty(row.SiteName1) And row.SiteName1.Contains("-") Then
                        Seq1Route = row.SiteName1.Remove(row.SiteName1.LastIndexOf("-"))
                        strSeq1 = row.SiteName1.Substring(row.SiteName1.LastIndexOf("-") + 1)
                        Seq1Route2 = CWDepot(0, varSeq)
                        strSeq6 = sRouteSeq1(varSeq)
                    End If
                    If Not String.IsNullOrEmpty(row.SiteName2) And row.SiteName2.Contains("-") Then
                        Seq2Route = row.SiteName2.Remove(row.SiteName2.LastIndexOf("-"))
                        strSeq2 = row.SiteName2.Substring(row.SiteName2.LastIndexOf("-") + 1)
                        Seq2Route2 = CWDepot(0, varSeq)
                        strSeq7 = sRouteSeq2(varSeq)
                    End If
                    If Not String.IsNullOrEmpty(row.SiteName3) And row.SiteName3.Contains("-") Then
                        Seq3Route = row.SiteName3.Remove(row.SiteName3.LastIndexOf("-"))
                        strSeq3 = row.SiteName3.Substring(row.SiteName3.LastIndexOf("-") + 1)
                        Seq3Route2 = CWDepot(0, varSeq)
                        strSeq8 = sRouteSeq3(varSeq)
                    End If
                    If Not String.IsNullOrEmpty(row.SiteName4) And row.SiteName4.Contains("-") Then
                        Seq4Route = row.SiteName4.Remove(row.SiteName4.LastIndexOf("-"))
                        strSeq4 = row.SiteName4.Substring(row.SiteName4.LastIndexOf("-") + 1)
                        Seq4Route2 = CWDepot(0, varSeq)
                        strSeq9 = sRouteSeq4(varSeq)
                    End If
                    If Not String.IsNullOrEmpty(row.SiteName5) And row.SiteName5.Contains("-") Then
                        Seq5Route = row.SiteName5.Remove(row.SiteName5.LastIndexOf("-"))
                        strSeq5 = row.SiteName5.Substring(row.SiteName5.LastIndexOf("-") + 1)
                        Seq5Route2 = CWDepot(0, varSeq)
                        strSeq10 = sRouteSeq5(varSeq)
                    End If
                    ' Only slots on the selected route are cleared, so the stop stays on its other
                    ' routes. Because the row is cleared in the same table, the renumbering pass
                    ' later sees no hyphen in it and skips it.
                    If Seq1Route = selectedRoute Then row.SiteName1 = "0"
                    If Seq2Route = selectedRoute Then row.SiteName2 = "0"
                    If Seq3Route = selectedRoute Then row.SiteName3 = "0"
                    If Seq4Route = selectedRoute Then row.SiteName4 = "0"
                    If Seq5Route = selectedRoute Then row.SiteName5 = "0"

                    ' Shows which stop is being removed.
                    lblTargetStop.Text = "Remove: "
                    tbxTargetStop.Text = row.SiteName.Trim()

                    Exit For
                End If
            Next
            ' This is tested after the loop, so it reflects whatever the matched row's slots
            ' parsed to, on any route.
            blnSlot1 = Seq1Route <> "" And strSeq1 <> ""
            blnSlot2 = Seq2Route <> "" And strSeq2 <> ""
            blnSlot3 = Seq3Route <> "" And strSeq3 <> ""
            blnSlot4 = Seq4Route <> "" And strSeq4 <> ""
            blnSlot5 = Seq5Route <> "" And strSeq5 <> ""

            ' Scans every route for one whose column 1 or column 2 entry equals the removed stop's
            ' position, so that entry can be repointed.
            For introutecnt = 1 To intmaxRoutes
                ' varFirm holds the route index, and strFirmstartDC takes the removed stop's own
                ' CWDepot value as the new start.
                If CWRoutes(1, introutecnt) = varSeq Then
                    varFirm = introutecnt
                    strFirmstartDC = CWDepot(0, varSeq)
                End If
                ' For column 2, the replacement is the position of the category-32-or-above row
                ' whose CWDepot value equals the removed stop's position. When several rows match,
                ' the last one wins.
                If CWRoutes(2, introutecnt) = varSeq Then
                    varTruck = introutecnt

                    varstops1 = 0
                    For Each row As Database1DataSet.SiteLocationRow In SiteTable.Rows

                        varstops1 = varstops1 + 1

                        If ReadSiteCategory(row.SiteCategories, "SiteCategories") >= 32 Then
                            If CWDepot(0, varstops1) = CStr(varSeq) Then
                                strTruckstartDC = varstops1
                            End If
                        End If
                    Next

                End If

            Next

            'RESET SEEDLOADS
            If varFirm <> 0 Then
                ' Repoints each matching route only if a replacement was found, so the old entry
                ' stays when the search came up empty.
                If strFirmstartDC <> "" Then CWRoutes(1, varFirm) = strFirmstartDC
            End If

            If varTruck <> 0 Then
                If strTruckstartDC <> "" Then CWRoutes(2, varTruck) = strTruckstartDC
            End If

            varstops1 = 0
            ' Second pass over rows at category 32 or above: renumbers the rest of the selected
            ' route and links the predecessor past the removed stop. varstops1 is the row's
            ' 1-based array index.
            For Each row As Database1DataSet.SiteLocationRow In SiteTable.Rows
                varstops1 = varstops1 + 1
                If ReadSiteCategory(row.SiteCategories, "SiteCategories") >= 32 Then
                    ' These are reset for each row so that a slot empty in this row does not reuse
                    ' values parsed from an earlier row.
                    Seq1Route = ""
                    Seq2Route = ""
                    Seq3Route = ""
                    Seq4Route = ""
                    Seq5Route = ""
                    strSeq1 = ""
                    strSeq2 = ""
                    strSeq3 = ""
                    strSeq4 = ""
                    strSeq5 = ""
                    Seq1Route2 = ""
                    strSeq6 = ""
                    Seq2Route2 = ""
                    strSeq7 = ""
                    Seq3Route2 = ""
                    strSeq8 = ""
                    Seq4Route2 = ""
                    strSeq9 = ""
                    Seq5Route2 = ""
                    strSeq10 = ""

                    If Not String.IsNullOrEmpty(row.SiteName1) And row.SiteName1.Contains("-") Then
                        Seq1Route = row.SiteName1.Remove(row.SiteName1.LastIndexOf("-"))
                        strSeq1 = row.SiteName1.Substring(row.SiteName1.LastIndexOf("-") + 1)
                        Seq1Route2 = CWDepot(0, varstops1)
                        strSeq6 = sRouteSeq1(varstops1)
                    End If
                    If Not String.IsNullOrEmpty(row.SiteName2) And row.SiteName2.Contains("-") Then
                        Seq2Route = row.SiteName2.Remove(row.SiteName2.LastIndexOf("-"))
                        strSeq2 = row.SiteName2.Substring(row.SiteName2.LastIndexOf("-") + 1)
                        Seq2Route2 = CWDepot(0, varstops1)
                        strSeq7 = sRouteSeq2(varstops1)
                    End If
                    If Not String.IsNullOrEmpty(row.SiteName3) And row.SiteName3.Contains("-") Then
                        Seq3Route = row.SiteName3.Remove(row.SiteName3.LastIndexOf("-"))
                        strSeq3 = row.SiteName3.Substring(row.SiteName3.LastIndexOf("-") + 1)
                        Seq3Route2 = CWDepot(0, varstops1)
                        strSeq8 = sRouteSeq3(varstops1)
                    End If
                    If Not String.IsNullOrEmpty(row.SiteName4) And row.SiteName4.Contains("-") Then
                        Seq4Route = row.SiteName4.Remove(row.SiteName4.LastIndexOf("-"))
                        strSeq4 = row.SiteName4.Substring(row.SiteName4.LastIndexOf("-") + 1)
                        Seq4Route2 = CWDepot(0, varstops1)
                        strSeq9 = sRouteSeq4(varstops1)
                    End If
                    If Not String.IsNullOrEmpty(row.SiteName5) And row.SiteName5.Contains("-") Then
                        Seq5Route = row.SiteName5.Remove(row.SiteName5.LastIndexOf("-"))
                        strSeq5 = row.SiteName5.Substring(row.SiteName5.LastIndexOf("-") + 1)
                        Seq5Route2 = CWDepot(0, varstops1)
                        strSeq10 = sRouteSeq5(varstops1)
                    End If

                    ' IsNumeric guards the CInt calls, so slots with a non-numeric suffix are left
                    ' alone. selectedSeq itself must convert with CInt.
                    If IsNumeric(strSeq1) Then

                        ' Later stops move up one place. With selectedSeq 3, "R2-5" becomes "R2-4"
                        ' and "R2-3" is untouched. Stops before the removed one keep their
                        ' numbers.
                        If Seq1Route = selectedRoute And CInt(strSeq1) > CInt(selectedSeq) And selectedRoute <> "" Then
                            row.SiteName1 = selectedRoute & "-" & (CInt(strSeq1) - 1)
                            Seq1Route2 = CWDepot(0, varstops1)
                            strSeq6 = sRouteSeq1(varstops1)
                        End If

                        ' The stop just before the removed one (selectedSeq 3 gives sequence 2)
                        ' inherits the removed stop's sRouteSeq1 and CWDepot values, joining the
                        ' predecessor to whatever followed the removed stop.
                        If Seq1Route = selectedRoute And CInt(strSeq1) = CInt(selectedSeq) - 1 And selectedRoute <> "" Then
                            sRouteSeq1(varstops1) = sRouteSeq1(varSeq)
                            Seq1Route2 = CWDepot(0, varstops1)
                            strSeq6 = sRouteSeq1(varstops1)
                            CWDepot(0, varstops1) = CWDepot(0, varSeq)

                        End If

                        ' Every stop left on the selected route gets the new start entries in
                        ' CWSavings row 0 and column 0, when those were found.
                        If Seq1Route = selectedRoute And strTruckstartDC <> "" Then CWSavings(varstops1, 0) = CInt(strTruckstartDC)
                        If Seq1Route = selectedRoute And strFirmstartDC <> "" Then CWSavings(0, varstops1) = CInt(strFirmstartDC)
                    End If

                    ' Same renumber, relink and CWSavings steps as slot 1, applied to slot 2 and
                    ' sRouteSeq2.
                    If IsNumeric(strSeq2) Then
                        If Seq2Route = selectedRoute And CInt(strSeq2) > CInt(selectedSeq) And selectedRoute <> "" Then
                            row.SiteName2 = selectedRoute & "-" & (CInt(strSeq2) - 1)
                            Seq2Route2 = CWDepot(0, varstops1)
                            strSeq7 = sRouteSeq2(varstops1)
                        End If

                        If Seq2Route = selectedRoute And CInt(strSeq2) = CInt(selectedSeq) - 1 And selectedRoute <> "" Then
                            sRouteSeq2(varstops1) = sRouteSeq2(varSeq)
                            Seq2Route2 = CWDepot(0, varstops1)
                            strSeq7 = sRouteSeq2(varstops1)
                            CWDepot(0, varstops1) = CWDepot(0, varSeq)

                        End If

                        If Seq2Route = selectedRoute And strTruckstartDC <> "" Then CWSavings(varstops1, 0) = CInt(strTruckstartDC)
                        If Seq2Route = selectedRoute And strFirmstartDC <> "" Then CWSavings(0, varstops1) = CInt(strFirmstartDC)
                    End If

                    ' Same steps for slot 3 and sRouteSeq3.
                    If IsNumeric(strSeq3) Then
                        If Seq3Route = selectedRoute And CInt(strSeq3) > CInt(selectedSeq) And selectedRoute <> "" Then
                            row.SiteName3 = selectedRoute & "-" & (CInt(strSeq3) - 1)
                            Seq3Route2 = CWDepot(0, varstops1)
                            strSeq8 = sRouteSeq3(varstops1)
                        End If

                        If Seq3Route = selectedRoute And CInt(strSeq3) = CInt(selectedSeq) - 1 And selectedRoute <> "" Then
                            sRouteSeq3(varstops1) = sRouteSeq3(varSeq)
                            Seq3Route2 = CWDepot(0, varstops1)
                            strSeq8 = sRouteSeq3(varstops1)
                            CWDepot(0, varstops1) = CWDepot(0, varSeq)

                        End If

                        If Seq3Route = selectedRoute And strTruckstartDC <> "" Then CWSavings(varstops1, 0) = CInt(strTruckstartDC)
                        If Seq3Route = selectedRoute And strFirmstartDC <> "" Then CWSavings(0, varstops1) = CInt(strFirmstartDC)
                    End If

                    ' Same steps for slot 4 and sRouteSeq4.
                    If IsNumeric(strSeq4) Then
                        If Seq4Route = selectedRoute And CInt(strSeq4) > CInt(selectedSeq) And selectedRoute <> "" Then
                            row.SiteName4 = selectedRoute & "-" & (CInt(strSeq4) - 1)
                            Seq4Route2 = CWDepot(0, varstops1)
                            strSeq9 = sRouteSeq4(varstops1)
                        End If

                        If Seq4Route = selectedRoute And CInt(strSeq4) = CInt(selectedSeq) - 1 And selectedRoute <> "" Then
                            sRouteSeq4(varstops1) = sRouteSeq4(varSeq)
                            Seq4Route2 = CWDepot(0, varstops1)
                            strSeq9 = sRouteSeq4(varstops1)
                            CWDepot(0, varstops1) = CWDepot(0, varSeq)
                        End If

                        If Seq4Route = selectedRoute And strTruckstartDC <> "" Then CWSavings(varstops1, 0) = CInt(strTruckstartDC)
                        If Seq4Route = selectedRoute And strFirmstartDC <> "" Then CWSavings(0, varstops1) = CInt(strFirmstartDC)
                    End If

                    ' Same steps for slot 5 and sRouteSeq5.
                    If IsNumeric(strSeq5) Then
                        If Seq5Route = selectedRoute And CInt(strSeq5) > CInt(selectedSeq) And selectedRoute <> "" Then
                            row.SiteName5 = selectedRoute & "-" & (CInt(strSeq5) - 1)
                            Seq5Route2 = CWDepot(0, varstops1)
                            strSeq10 = sRouteSeq5(varstops1)
                        End If

                        If Seq5Route = selectedRoute And CInt(strSeq5) = CInt(selectedSeq) - 1 And selectedRoute <> "" Then
                            sRouteSeq5(varstops1) = sRouteSeq5(varSeq)
                            Seq5Route2 = CWDepot(0, varstops1)
                            strSeq10 = sRouteSeq5(varstops1)
                            CWDepot(0, varstops1) = CWDepot(0, varSeq)
                        End If
                        If Seq5Route = selectedRoute And strTruckstartDC <> "" Then CWSavings(varstops1, 0) = CInt(strTruckstartDC)
                        If Seq5Route = selectedRoute And strFirmstartDC <> "" Then CWSavings(0, varstops1) = CInt(strFirmstartDC)
                    End If
                End If
            Next

            ' Marks the removed stop's sequence links with 9999999 in each slot that held a route
            ' entry. This runs after the relink pass, so the predecessor has already copied the
            ' old value.
            If blnSlot1 Then
                sRouteSeq1(varSeq) = 9999999
            End If
            If blnSlot2 Then
                sRouteSeq2(varSeq) = 9999999
            End If
            If blnSlot3 Then
                sRouteSeq3(varSeq) = 9999999
            End If
            If blnSlot4 Then
                sRouteSeq4(varSeq) = 9999999
            End If
            If blnSlot5 Then
                sRouteSeq5(varSeq) = 9999999
            End If

            ' One Update call writes every row change from both passes. The array changes above
            ' are in memory only.
            SiteAdapter.Update(SiteTable)
            Exit Sub
        ElseIf intvalue = 1 Then
            ' Reached only when no route is selected and intvalue is 1, so nothing is changed or
            ' saved.
            MessageBox.Show("Selected Stop is not on a route")
            Exit Sub
        Else
            ' Dispatch path: the matching row has all five slots set to "0" whatever route they
            ' held. No arrays are touched.
            varSeq = 0
            For Each row As Database1DataSet.SiteLocationRow In SiteTable.Rows
                varSeq = varSeq + 1
                If intSelectedID = row.ID Then
                    row.SiteName1 = "0"
                    row.SiteName2 = "0"
                    row.SiteName3 = "0"
                    row.SiteName4 = "0"
                    row.SiteName5 = "0"
                    lblTargetStop.Text = "Dispatch: "
                    tbxTargetStop.Text = row.SiteName.Trim()
                    Exit For
                End If
            Next
            SiteAdapter.Update(SiteTable)
        End If


    End Sub


    ''' <summary>
    ''' Hides the edit panel and drops the list selection.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        pnlEdit.Visible = False

        lstSites.ClearSelected()

    End Sub

    ''' <summary>
    ''' Clears the list selection and SelectedDC, then hides the graph panel and the site plot.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        lstSites.ClearSelected()
        SelectedDC = ""

        pnlGraph.Visible = False
        wbSitePlot.Visible = False

    End Sub

    ''' <summary>
    ''' Hides the metrics panel and the site plot together.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        pnlMetrics.Visible = False
        wbSitePlot.Visible = False
    End Sub

    ''' <summary>
    ''' Behaves the same as Button4.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        pnlEdit.Visible = False
        lstSites.ClearSelected()
    End Sub

    Private Sub lstSites_DoubleClick(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles lstSites.DoubleClick


        ' Analysis and edit panels are closed before any details are shown.
        AnalysisPanelOff()
        pnlEdit.Visible = False

        Dim varSelCount As Integer
        ' Acts only when exactly one site is selected. Zero or several selections skip the lookup
        ' but still set AnalyticsType.
        If lstSites.SelectedItems.Count = 1 Then

            Dim varSites As Sites
            varSites = lstSites.SelectedItems(0)

            Dim SiteAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            Dim SiteTable As New Database1DataSet.SiteLocationDataTable
            SiteAdapter.Fill(SiteTable)

            varSelCount = 0
            For Each row As Database1DataSet.SiteLocationRow In SiteTable.Rows
                varSelCount = varSelCount + 1
                ' Substring(0) returns the whole trimmed string, so this is a trimmed name match
                ' or an ID match. Each matching row triggers btnShowDetails once, so duplicate
                ' names cause several clicks.
                If row.SiteName.Trim().Substring(0) = varSites.SiteName.Trim().Substring(0) Or row.ID = varSites.ID Then
                    btnShowDetails.PerformClick()
                End If
            Next
        End If

        ' Set on every double-click, whether or not details were shown.
        AnalyticsType = 1

    End Sub

    ''' <summary>
    ''' Hides the statistics and plot views, then hands the remaining cleanup to btnEditCloseX.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseSelectedSite.Click

        wbsitestatistics.Visible = False
        wbSitePlot.Visible = False
        btnEditCloseX.PerformClick()

    End Sub

    ''' <summary>
    ''' Full close: clears the selection and the stored SelectedLat and Selectedlong, hides the
    ''' demand panel and selection controls, and resets the button colours.
    ''' </summary>
    Private Sub btnEditCloseX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCloseX.Click

        lstSites.ClearSelected()

        pnlEditDemand.Visible = False
        btnSelect.Visible = False
        PictureBox2.Visible = False
        Label8.Visible = False
        btnShowDetails.Visible = False
        btnDeleteSelected.Visible = False
        btnClearSelected.Visible = False
        lblSelected.Visible = False
        btnDeleteSelected.ForeColor = Color.Black
        btnClearSelected.ForeColor = Color.Black
        SelectedLat = ""
        Selectedlong = ""


    End Sub

    ''' <summary>
    ''' Hides the same controls as btnEditCloseX but keeps the list selection and the stored
    ''' coordinates, so the view can be brought back.
    ''' </summary>
    Private Sub btnEditMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditMin.Click

        pnlEditDemand.Visible = False
        btnSelect.Visible = False
        PictureBox2.Visible = False
        Label8.Visible = False
        btnShowDetails.Visible = False
        btnDeleteSelected.Visible = False
        btnClearSelected.Visible = False
        lblSelected.Visible = False
        btnDeleteSelected.ForeColor = Color.Black
        btnClearSelected.ForeColor = Color.Black

    End Sub

    ''' <summary>
    ''' Toggles pnlEditDemand sideways and keeps Y unchanged. If grpMonitor.X is 900 and the panel
    ''' sits at 900, it moves to 460. From any other X it returns to 900.
    ''' </summary>
    Private Sub btnEditDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditDetails.Click

        Dim varX As Integer = pnlEditDemand.Location.X
        Dim varY As Integer = pnlEditDemand.Location.Y

        If varX = grpMonitor.Location.X Then
            varX = grpMonitor.Location.X - 440
        Else
            varX = grpMonitor.Location.X
        End If

        Dim loc As Point = New Point(varX, varY)
        pnlEditDemand.Location = loc

    End Sub


End Class
