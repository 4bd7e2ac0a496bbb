' Reorders the route stops kept in the SiteLocation table, where each of a site's five SiteName
' slots holds a route and stop number written as "route-stop". The move-before handler loads the
' rows into a new data table and shifts stops on the target route up from the target stop. It then
' closes the gap the selected site leaves on its own route, gives the selected site its new stop,
' and writes everything back with one Update call. It reads form state (selectedRoute,
' selectedSeq, targetRoute, targetSeq, intSelectedID) that must be set before the button is
' clicked. Two smaller handlers show a hint in the same label and text box the move reports into,
' and hand stop deletion to DeleteStopfromRoute.
Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Places the selected site just before the site that now holds the target stop. The work is
    ''' done in two passes over one in-memory table: the first renumbers the other sites and the
    ''' second renumbers the selected site itself. Nothing reaches the database until the single
    ''' Update at the end, so an exception part way leaves the stored rows as they were.
    ''' </summary>
    Private Sub btnMoveBefore_Click(ByVal sender As System.Object,
                                    ByVal e As System.EventArgs) _
                              Handles btnMoveBefore.Click

        'a Sub added 29.08/2012 Move selected site to the left such that it is the same as the site to the left.
        'The site to the left will then move over to the right one position in the stop number. 

        Dim objSelected As Sites
        ' With no site selected there is nothing to move.
        If lstSites.SelectedItems.Count = 0 Then Exit Sub
        objSelected = lstSites.SelectedItems.Item(0)

        ' A fresh adapter and table are used, so the renumbering works on rows read from the
        ' database now rather than on what the list control shows.
        Dim ta = New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dt = New Database1DataSet.SiteLocationDataTable
        ta.Fill(dt)

        ' selectedSeq goes through CInt in both passes. Forcing a non-numeric value to "0" keeps
        ' those conversions from throwing.
        If Not IsNumeric(selectedSeq) Then selectedSeq = "0"
        Dim lngCount As Integer = 0
        For Each row As Database1DataSet.SiteLocationRow In dt.Rows
            lngCount += 1
            ' Only rows whose ReadSiteCategory value is 32 or more take part in the shifting. The
            ' selected row is still handled by the second pass whatever its category.
            If ReadSiteCategory(row.SiteCategories, "SiteCategories") >= 32 Then
                ' The five route/stop pairs mirror the five SiteName columns. A slot whose name
                ' has no hyphen keeps both parts empty and so never matches a route below, since
                ' each test also requires a non-empty route.
                Dim selectedSiteRoute1 As String = ""
                Dim selectedSiteRoute2 As String = ""
                Dim selectedSiteRoute3 As String = ""
                Dim selectedSiteRoute4 As String = ""
                Dim selectedSiteRoute5 As String = ""
                Dim selectedSiteSeq1 As String = ""
                Dim selectedSiteSeq2 As String = ""
                Dim selectedSiteSeq3 As String = ""
                Dim selectedSiteSeq4 As String = ""
                Dim selectedSiteSeq5 As String = ""

                ' Each name is split at its last hyphen, so the route part may itself contain
                ' hyphens: "R-A-7" gives route "R-A" and stop "7". A trailing hyphen leaves an
                ' empty stop, which fails IsNumeric, so the slot is skipped.
                If Not String.IsNullOrEmpty(row.SiteName1) And row.SiteName1.Contains("-") Then
                    selectedSiteRoute1 = row.SiteName1.Remove(row.SiteName1.LastIndexOf("-"))
                    selectedSiteSeq1 = row.SiteName1.Substring(row.SiteName1.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(row.SiteName2) And row.SiteName2.Contains("-") Then
                    selectedSiteRoute2 = row.SiteName2.Remove(row.SiteName2.LastIndexOf("-"))
                    selectedSiteSeq2 = row.SiteName2.Substring(row.SiteName2.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(row.SiteName3) And row.SiteName3.Contains("-") Then
                    selectedSiteRoute3 = row.SiteName3.Remove(row.SiteName3.LastIndexOf("-"))
                    selectedSiteSeq3 = row.SiteName3.Substring(row.SiteName3.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(row.SiteName4) And row.SiteName4.Contains("-") Then
                    selectedSiteRoute4 = row.SiteName4.Remove(row.SiteName4.LastIndexOf("-"))
                    selectedSiteSeq4 = row.SiteName4.Substring(row.SiteName4.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(row.SiteName5) And row.SiteName5.Contains("-") Then
                    selectedSiteRoute5 = row.SiteName5.Remove(row.SiteName5.LastIndexOf("-"))
                    selectedSiteSeq5 = row.SiteName5.Substring(row.SiteName5.LastIndexOf("-") + 1)
                End If

                ' First pass: make room on the target route. A slot on targetRoute at or after
                ' targetSeq gains one stop. On the same route this applies only to stops before
                ' the selected one, because those after it already lie beyond the gap it leaves.
                ' On a different route, or when the selected site has no route, it applies to
                ' every stop from the target on. Example, same route, selected 5, target 2: stops
                ' 2, 3 and 4 become 3, 4 and 5, and stops 5 and above stay.
                If IsNumeric(selectedSiteSeq1) And IsNumeric(targetSeq) Then
                    If selectedSiteRoute1 = targetRoute And CInt(selectedSiteSeq1) >= CInt(targetSeq) And targetRoute <> ""
                        If selectedRoute = targetRoute And CInt(selectedSiteSeq1) < CInt(selectedSeq) Then
                            ' Because & binds looser than +, the stop is added numerically before
                            ' concatenation: "R-3" becomes "R-4", not "R-31".
                            row.SiteName1 = targetRoute & "-" & CInt(selectedSiteSeq1) + 1
                        ElseIf selectedRoute <> targetRoute And selectedRoute <> "" Then 'btnSiteUp must move any stop one up that has a stop number >= the target up one.
                            row.SiteName1 = targetRoute & "-" & CInt(selectedSiteSeq1) + 1
                        ElseIf selectedRoute = "" Then
                            row.SiteName1 = targetRoute & "-" & CInt(selectedSiteSeq1) + 1
                        End If
                    End If
                End If
                ' Slots 2 to 5 apply the same rule, each to its own SiteName column.
                If IsNumeric(selectedSiteSeq2) And IsNumeric(targetSeq) Then
                    If selectedSiteRoute2 = targetRoute And CInt(selectedSiteSeq2) >= CInt(targetSeq) And targetRoute <> "" Then
                        If selectedRoute = targetRoute And CInt(selectedSiteSeq2) < CInt(selectedSeq) Then
                            row.SiteName2 = targetRoute & "-" & CInt(selectedSiteSeq2) + 1
                        ElseIf selectedRoute <> targetRoute And selectedRoute <> "" Then
                            row.SiteName2 = targetRoute & "-" & CInt(selectedSiteSeq2) + 1
                        ElseIf selectedRoute = "" Then
                            row.SiteName2 = targetRoute & "-" & CInt(selectedSiteSeq2) + 1
                        End If
                    End If
                End If
                If IsNumeric(selectedSiteSeq3) And IsNumeric(targetSeq) Then
                    If selectedSiteRoute3 = targetRoute And CInt(selectedSiteSeq3) >= CInt(targetSeq) And targetRoute <> "" Then
                        If selectedRoute = targetRoute And CInt(selectedSiteSeq3) < CInt(selectedSeq) Then
                            row.SiteName3 = targetRoute & "-" & CInt(selectedSiteSeq3) + 1
                        ElseIf selectedRoute <> targetRoute And selectedRoute <> "" Then
                            row.SiteName3 = targetRoute & "-" & CInt(selectedSiteSeq3) + 1
                        ElseIf selectedRoute = "" Then
                            row.SiteName3 = targetRoute & "-" & CInt(selectedSiteSeq3) + 1
                        End If
                    End If
                End If
                If IsNumeric(selectedSiteSeq4) And IsNumeric(targetSeq) Then
                    If selectedSiteRoute4 = targetRoute And CInt(selectedSiteSeq4) >= CInt(targetSeq) And targetRoute <> "" Then
                        If selectedRoute = targetRoute And CInt(selectedSiteSeq4) < CInt(selectedSeq) Then
                            row.SiteName4 = targetRoute & "-" & CInt(selectedSiteSeq4) + 1
                        ElseIf selectedRoute <> targetRoute And selectedRoute <> "" Then
                            row.SiteName4 = targetRoute & "-" & CInt(selectedSiteSeq4) + 1
                        ElseIf selectedRoute = "" Then
                            row.SiteName4 = targetRoute & "-" & CInt(selectedSiteSeq4) + 1
                        End If
                    End If
                End If
                If IsNumeric(selectedSiteSeq5) And IsNumeric(targetSeq) Then
                    If selectedSiteRoute5 = targetRoute And CInt(selectedSiteSeq5) >= CInt(targetSeq) And targetRoute <> "" Then
                        If selectedRoute = targetRoute And CInt(selectedSiteSeq5) < CInt(selectedSeq) Then
                            row.SiteName5 = targetRoute & "-" & CInt(selectedSiteSeq5) + 1
                        ElseIf selectedRoute <> targetRoute And selectedRoute <> "" Then
                            row.SiteName5 = targetRoute & "-" & CInt(selectedSiteSeq5) + 1
                        ElseIf selectedRoute = "" Then
                            row.SiteName5 = targetRoute & "-" & CInt(selectedSiteSeq5) + 1
                        End If
                    End If
                End If
                ' Second step: close the gap the selected site leaves on its own route. When the
                ' site changes route, every later stop drops by one. On the same route only stops
                ' strictly between selectedSeq and targetSeq drop. Example, selected 2, target 5:
                ' stops 3 and 4 become 2 and 3, and stop 5 stays. With no selected route there is
                ' no gap, so the block is skipped.
                If selectedRoute <> "" Then
                    If IsNumeric(selectedSiteSeq1) And IsNumeric(targetSeq) Then
                        ' Both steps test stop numbers parsed before either one wrote, and their
                        ' conditions never pick the same slot. On a shared route the first needs a
                        ' stop below selectedSeq and the second one above it, and across routes
                        ' they test different route names, so no slot is renumbered twice.
                        If selectedSiteRoute1 = selectedRoute And CInt(selectedSiteSeq1) > CInt(selectedSeq) And selectedRoute <> targetRoute And selectedRoute <> "" Then
                            row.SiteName1 = selectedRoute & "-" & CInt(selectedSiteSeq1) - 1
                        ElseIf selectedSiteRoute1 = selectedRoute And selectedRoute = targetRoute And selectedRoute <> "" And CInt(selectedSiteSeq1) > CInt(selectedSeq) And CInt(selectedSiteSeq1) < CInt(targetSeq) Then
                            row.SiteName1 = selectedRoute & "-" & CInt(selectedSiteSeq1) - 1
                        End If
                    End If
                    If IsNumeric(selectedSiteSeq2) And IsNumeric(targetSeq) Then
                        If selectedSiteRoute2 = selectedRoute And CInt(selectedSiteSeq2) > CInt(selectedSeq) And selectedRoute <> targetRoute And selectedRoute <> "" Then
                            row.SiteName2 = selectedRoute & "-" & CInt(selectedSiteSeq2) - 1
                        ElseIf selectedSiteRoute2 = selectedRoute And selectedRoute = targetRoute And selectedRoute <> "" And CInt(selectedSiteSeq2) > CInt(selectedSeq) And CInt(selectedSiteSeq2) < CInt(targetSeq) Then
                            row.SiteName2 = selectedRoute & "-" & CInt(selectedSiteSeq2) - 1
                        End If
                    End If
                    If IsNumeric(selectedSiteSeq3) And IsNumeric(targetSeq) Then
                        If selectedSiteRoute3 = selectedRoute And CInt(selectedSiteSeq3) > CInt(selectedSeq) And selectedRoute <> targetRoute And selectedRoute <> "" Then
                            row.SiteName3 = selectedRoute & "-" & CInt(selectedSiteSeq3) - 1
                        ElseIf selectedSiteRoute3 = selectedRoute And selectedRoute = targetRoute And selectedRoute <> "" And CInt(selectedSiteSeq3) > CInt(selectedSeq) And CInt(selectedSiteSeq3) < CInt(targetSeq) Then
                            row.SiteName3 = selectedRoute & "-" & CInt(selectedSiteSeq3) - 1
                        End If
                    End If
                    If IsNumeric(selectedSiteSeq4) And IsNumeric(targetSeq) Then
                        If selectedSiteRoute4 = selectedRoute And CInt(selectedSiteSeq4) > CInt(selectedSeq) And selectedRoute <> targetRoute And selectedRoute <> "" Then
                            row.SiteName4 = selectedRoute & "-" & CInt(selectedSiteSeq4) - 1
                        ElseIf selectedSiteRoute4 = selectedRoute And selectedRoute = targetRoute And selectedRoute <> "" And CInt(selectedSiteSeq4) > CInt(selectedSeq) And CInt(selectedSiteSeq4) < CInt(targetSeq) Then
                            row.SiteName4 = selectedRoute & "-" & CInt(selectedSiteSeq4) - 1
                        End If
                    End If
                    If IsNumeric(selectedSiteSeq5) And IsNumeric(targetSeq) Then
                        If selectedSiteRoute5 = selectedRoute And CInt(selectedSiteSeq5) > CInt(selectedSeq) And selectedRoute <> targetRoute And selectedRoute <> "" Then
                            row.SiteName5 = selectedRoute & "-" & CInt(selectedSiteSeq5) - 1
                        ElseIf selectedSiteRoute5 = selectedRoute And selectedRoute = targetRoute And selectedRoute <> "" And CInt(selectedSiteSeq5) > CInt(selectedSeq) And CInt(selectedSiteSeq5) < CInt(targetSeq) Then
                            row.SiteName5 = selectedRoute & "-" & CInt(selectedSiteSeq5) - 1
                        End If
                    End If 'lngcount is the record being worked on selectedroute is selectedsite.routeno, all routes and stops are revised per cases
                End If

            End If 'end of ReadSiteCategory>=32 loop  

        Next
        lngCount = 0

        ' Second pass: find the selected site by ID and give its matching slots the new stop. Its
        ' slots are parsed again from the row as it now stands.
        For Each row As Database1DataSet.SiteLocationRow In dt.Rows
            lngCount += 1

            If intSelectedID = row.ID Then
                Dim selectedSiteRoute1 As String = ""
                Dim selectedSiteRoute2 As String = ""
                Dim selectedSiteRoute3 As String = ""
                Dim selectedSiteRoute4 As String = ""
                Dim selectedSiteRoute5 As String = ""
                Dim selectedSiteSeq1 As String = ""
                Dim selectedSiteSeq2 As String = ""
                Dim selectedSiteSeq3 As String = ""
                Dim selectedSiteSeq4 As String = ""
                Dim selectedSiteSeq5 As String = ""
                If Not String.IsNullOrEmpty(row.SiteName1) And row.SiteName1.Contains("-") Then
                    selectedSiteRoute1 = row.SiteName1.Remove(row.SiteName1.LastIndexOf("-"))
                    selectedSiteSeq1 = row.SiteName1.Substring(row.SiteName1.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(row.SiteName2) And row.SiteName2.Contains("-") Then
                    selectedSiteRoute2 = row.SiteName2.Remove(row.SiteName2.LastIndexOf("-"))
                    selectedSiteSeq2 = row.SiteName2.Substring(row.SiteName2.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(row.SiteName3) And row.SiteName3.Contains("-") Then
                    selectedSiteRoute3 = row.SiteName3.Remove(row.SiteName3.LastIndexOf("-"))
                    selectedSiteSeq3 = row.SiteName3.Substring(row.SiteName3.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(row.SiteName4) And row.SiteName4.Contains("-") Then
                    selectedSiteRoute4 = row.SiteName4.Remove(row.SiteName4.LastIndexOf("-"))
                    selectedSiteSeq4 = row.SiteName4.Substring(row.SiteName4.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(row.SiteName5) And row.SiteName5.Contains("-") Then
                    selectedSiteRoute5 = row.SiteName5.Remove(row.SiteName5.LastIndexOf("-"))
                    selectedSiteSeq5 = row.SiteName5.Substring(row.SiteName5.LastIndexOf("-") + 1)
                End If

                ' Without a numeric target stop the selected row is left unchanged, but the
                ' first-pass changes are still written by the Update below.
                If Not IsNumeric(targetSeq) Then Exit For
                'If we are moving the selected site stop number to a route place later in the route, then resequence all hte stop numbers after the selected site back one place to close up the seq numbers
                If targetRoute = selectedRoute And CInt(targetSeq) > CInt(selectedSeq) And targetRoute <> "" Then
                    'resequence all stop numbers after the selecte site stop number back 1 count
                    If selectedSiteRoute1 = selectedRoute And selectedSiteRoute1 <> "" Then
                        ' Moving later on the same route: the stops in between were closed up, so
                        ' the site takes targetSeq - 1 and lands just before the site at
                        ' targetSeq. Example: selected 2, target 5 gives stop 4, with old stops 3
                        ' and 4 now at 2 and 3, and stop 5 unchanged.
                        row.SiteName1 = targetRoute & "-" & CInt(targetSeq) - 1
                    End If
                    If selectedSiteRoute2 = selectedRoute And selectedSiteRoute2 <> "" Then
                        row.SiteName2 = targetRoute & "-" & CInt(targetSeq) - 1
                    End If
                    If selectedSiteRoute3 = selectedRoute And selectedSiteRoute3 <> "" Then
                        row.SiteName3 = targetRoute & "-" & CInt(targetSeq) - 1
                    End If
                    If selectedSiteRoute4 = selectedRoute And selectedSiteRoute4 <> "" Then
                        row.SiteName4 = targetRoute & "-" & CInt(targetSeq) - 1
                    End If
                    If selectedSiteRoute5 = selectedRoute And selectedSiteRoute5 <> "" Then
                        row.SiteName5 = targetRoute & "-" & CInt(targetSeq) - 1
                    End If
                    ' The result message goes into the same label and box that
                    ' pbxRefreshRoutes_Click writes its hint into. Here it shows the adjusted
                    ' stop.
                    lblTargetStop.Text = "Move: "
                    tbxTargetStop.Text = row.SiteName.Trim & "  to Stop: " & CInt(targetSeq) - 1
                    Exit For
                Else
                    ' Moving earlier or to another route: the first pass already pushed the target
                    ' site up, so the selected site takes targetSeq itself. And binds tighter than
                    ' Or, so a slot qualifies if it is on the selected route, or if it has no
                    ' route yet but a Quantity above zero in the same position. That second case
                    ' is how a site without a route is placed on one.
                    If selectedSiteRoute1 = selectedRoute And selectedSiteRoute1 <> "" Or selectedSiteRoute1 = "" And row.Quantity1 > 0 Then
                        row.SiteName1 = targetRoute & "-" & CInt(targetSeq)
                    End If
                    If selectedSiteRoute2 = selectedRoute And selectedSiteRoute2 <> "" Or selectedSiteRoute2 = "" And row.Quantity2 > 0 Then
                        row.SiteName2 = targetRoute & "-" & CInt(targetSeq)
                    End If
                    If selectedSiteRoute3 = selectedRoute And selectedSiteRoute3 <> "" Or selectedSiteRoute3 = "" And row.Quantity3 > 0 Then
                        row.SiteName3 = targetRoute & "-" & CInt(targetSeq)
                    End If
                    If selectedSiteRoute4 = selectedRoute And selectedSiteRoute4 <> "" Or selectedSiteRoute4 = "" And row.Quantity4 > 0 Then
                        row.SiteName4 = targetRoute & "-" & CInt(targetSeq)
                    End If
                    If selectedSiteRoute5 = selectedRoute And selectedSiteRoute5 <> "" Or selectedSiteRoute5 = "" And row.Quantity5 > 0 Then
                        row.SiteName5 = targetRoute & "-" & CInt(targetSeq)
                    End If
                    lblTargetStop.Text = "Move: "
                    tbxTargetStop.Text = row.SiteName.Trim & "  to Stop: " & CInt(targetSeq)
                End If

                ' Only the first row with the selected ID is changed.
                Exit For

            End If
        Next
        ' One Update sends every row changed by either pass back through the adapter's commands.
        ta.Update(dt)

        If mRouteDisplay Then


        End If
    End Sub
    ''' <summary>
    ''' Handles MouseHover as well as Click, so just hovering over the icon replaces any move result
    ''' shown in the label and text box with this hint.
    ''' </summary>
    Private Sub pbxRefreshRoutes_Click(ByVal sender As System.Object,
                                   ByVal e As System.EventArgs) _
                              Handles pbxRefreshRoutes.Click, pbxRefreshRoutes.MouseHover

        lblTargetStop.Text = "Note: "
        tbxTargetStop.Text = "Press Refresh Routes/Transport Simulation or 'Sim Routes' icon"

    End Sub
    ''' <summary>
    ''' Does no renumbering of its own; all the work is left to DeleteStopfromRoute, called with the
    ''' constant 1.
    ''' </summary>
    Private Sub btnDeleteStopfromRoute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteStopfromRoute.Click

        'a sub added 29.08/2012. Add the selected 'sites' stop number to the route. If adding a stop to the route, all stop numbers from the selected stop must be incremented by one. 
        'if terminating a stop from the route numbering, otherwise if the selected stop index number is empty, add it to the end of the route.
        'All stops with stop number greater than the seleted site stop number must be reduced by one.
        DeleteStopfromRoute(1)
        If mRouteDisplay Then


        End If
    End Sub


End Class
