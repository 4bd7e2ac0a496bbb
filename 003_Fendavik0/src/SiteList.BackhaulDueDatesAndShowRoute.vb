' Updates the open route's running totals and checks whether two day windows can be joined, for
' the route builder on the SiteList control, and adds the handlers behind the route-map button.
' PickupBackhaulViolation reads type codes from row 0 of CWTime and link entries from CWSavings,
' and adjusts rows 4 and 2 of CWQuantity for the open route. checkDueDates returns 1 or -1. On
' several paths it also writes fitted bounds into the shared CWTime3i, CWTime4i, CWTime3j and
' CWTime4j fields, so a caller should read them straight after the call. Both handlers act only
' when PremiumVersionOn is True or ProLogixVersion is 9.
Imports System.Data.SqlServerCe
Imports Microsoft.VisualBasic

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Changes only column CWOpenRoute of CWQuantity: row 4 by the quantity strings and row 2 by
    ''' the product strings, always by the same pattern of signs. The net change is one of j minus
    ''' i, i minus j, minus j, plus j, or i plus j. For example, with row 4 at 10, RowQuantityi "3"
    ''' and RowQuantityj "5", the j-minus-i case leaves 12. Any pair of codes or links not matched
    ''' below leaves both totals as they were.
    ''' </summary>
    Private Sub PickupBackhaulViolation(ByVal CWOpenRoute As Integer, ByVal maxCWi As Integer, ByVal maxCWj As Integer,
                                        ByVal RowQuantityi As String, ByVal RowQuantityj As String, ByVal RowPrdti As String,
                                        ByVal RowPrdtj As String)
        ' Code 1 for maxCWi is handled here. The group with codes above 1 other than 5 to 9 is
        ' handled in the ElseIf below. A code of 0 or less, or 5 to 9, for maxCWi changes nothing.
        If CWTime(0, maxCWi) = 1 Then
            ' maxCWj is in the group of codes above 1 that excludes 5 to 9, so 2, 3, 4 or 10 and
            ' up qualify.
            If CWTime(0, maxCWj) > 1 And CWTime(0, maxCWj) <> 5 And CWTime(0, maxCWj) <> 6 _
                            And CWTime(0, maxCWj) <> 7 And CWTime(0, maxCWj) <> 8 And CWTime(0, maxCWj) <> 9 Then
                ' Only the first matching link test is applied. If CWSavings(maxCWi, 0) equals
                ' maxCWi and CWSavings(0, maxCWj) equals maxCWj, only the first adjustment runs.
                ' The last arm needs all four link cells to be zero.
                If CWSavings(maxCWi, 0) = maxCWi Then
                    'Add maxCWj PU Quan to maxCWi Pick Up
                    CWQuantity(4, CWOpenRoute) = CWQuantity(4, CWOpenRoute) + RowQuantityj - RowQuantityi
                    'Add maxCWj PU Prdt to maxCWi Pick Up
                    CWQuantity(2, CWOpenRoute) = CWQuantity(2, CWOpenRoute) + RowPrdtj - RowPrdti
                ElseIf CWSavings(0, maxCWj) = maxCWj Then
                    'Remove maxCWj Del from CWQuantity(4, CWOpenRoute) open route
                    CWQuantity(4, CWOpenRoute) = CWQuantity(4, CWOpenRoute) - RowQuantityj
                    'Remove maxCWj Del Prdt from CWQuantity(2, CWOpenRoute) open route
                    CWQuantity(2, CWOpenRoute) = CWQuantity(2, CWOpenRoute) - RowPrdtj
                ElseIf CWSavings(maxCWi, 0) = 0 And CWSavings(maxCWj, 0) = 0 _
                            And CWSavings(0, maxCWi) = 0 And CWSavings(0, maxCWj) = 0 Then
                    'Move maxCWj to essential circuit
                    'Move open route maxCWj open route depot -> maxCWj Pick Up
                    CWQuantity(4, CWOpenRoute) = CWQuantity(4, CWOpenRoute) + RowQuantityj
                    'Move open route maxCWj open route depot -> maxCWj Del Prdt
                    CWQuantity(2, CWOpenRoute) = CWQuantity(2, CWOpenRoute) + RowPrdtj
                End If
            ElseIf CWTime(0, maxCWj) = 1 Then
                ' Both ends carry code 1. The first two arms are mirror images, so which end is
                ' linked decides the sign of the swap.
                If CWSavings(maxCWi, 0) = maxCWi Then
                    'Add maxCWj Del to maxCWi Pick Up
                    CWQuantity(4, CWOpenRoute) = CWQuantity(4, CWOpenRoute) + RowQuantityj - RowQuantityi
                    'Add maxCWj Del Prdt to maxCWi Pick Up
                    CWQuantity(2, CWOpenRoute) = CWQuantity(2, CWOpenRoute) + RowPrdtj - RowPrdti
                ElseIf CWSavings(0, maxCWj) = maxCWj Then
                    'Add maxCWi PU Quan to maxCWj Pick Up
                    CWQuantity(4, CWOpenRoute) = CWQuantity(4, CWOpenRoute) + RowQuantityi - RowQuantityj
                    'Add maxCWi PU Prdt to maxCWj Pick Up
                    CWQuantity(2, CWOpenRoute) = CWQuantity(2, CWOpenRoute) + RowPrdti - RowPrdtj
                ElseIf CWSavings(maxCWi, 0) = 0 And CWSavings(maxCWj, 0) = 0 _
                            And CWSavings(0, maxCWi) = 0 And CWSavings(0, maxCWj) = 0 Then
                    'Move maxCWi and maxCWj to essential circuit
                    'Move open route maxCWi open route depot -> maxCWi Pick Up
                    CWQuantity(4, CWOpenRoute) = CWQuantity(4, CWOpenRoute) + RowQuantityi + RowQuantityj
                    'Move open route maxCWi open route depot -> maxCWi Del Prdt
                    CWQuantity(2, CWOpenRoute) = CWQuantity(2, CWOpenRoute) + RowPrdti + RowPrdtj
                End If
            End If
        ElseIf CWTime(0, maxCWi) > 1 And CWTime(0, maxCWi) <> 5 And CWTime(0, maxCWi) <> 6 And CWTime(0, maxCWi) <> 7 _
                        And CWTime(0, maxCWi) <> 8 And CWTime(0, maxCWi) <> 9 Then
            ' maxCWi is in the above-1 group and maxCWj has code 1. The three arms have the same
            ' amounts as in the case where both codes are 1.
            If CWTime(0, maxCWj) = 1 Then 'maxCWi --> maxCWj
                If CWSavings(maxCWi, 0) = maxCWi Then
                    'Add maxCWj Del to maxCWi Pick Up
                    CWQuantity(4, CWOpenRoute) = CWQuantity(4, CWOpenRoute) + RowQuantityj - RowQuantityi
                    'Add maxCWj Del Prdt to maxCWi Pick Up
                    CWQuantity(2, CWOpenRoute) = CWQuantity(2, CWOpenRoute) + RowPrdtj - RowPrdti
                ElseIf CWSavings(0, maxCWj) = maxCWj Then
                    'Add maxCWi Pick Up to maxCWj Pick Up   
                    CWQuantity(4, CWOpenRoute) = CWQuantity(4, CWOpenRoute) + RowQuantityi - RowQuantityj
                    'Add maxCWi Pick Up Prdt to maxCWj Del Prdt
                    CWQuantity(2, CWOpenRoute) = CWQuantity(2, CWOpenRoute) + RowPrdti - RowPrdtj
                ElseIf CWSavings(maxCWi, 0) = 0 And CWSavings(maxCWj, 0) = 0 And CWSavings(0, maxCWi) = 0 And CWSavings(0, maxCWj) = 0 Then
                    'Move open route maxCWi open route depot -> maxCWi pick up
                    CWQuantity(4, CWOpenRoute) = CWQuantity(4, CWOpenRoute) + RowQuantityi + RowQuantityj
                    'Move open route maxCWi open route depot -> maxCWi PU Prdt
                    CWQuantity(2, CWOpenRoute) = CWQuantity(2, CWOpenRoute) + RowPrdti + RowPrdtj
                End If
            ElseIf CWTime(0, maxCWj) > 1 And CWTime(0, maxCWj) <> 5 And CWTime(0, maxCWj) <> 6 And CWTime(0, maxCWj) <> 7 And _
                        CWTime(0, maxCWj) <> 8 And CWTime(0, maxCWj) <> 9 Then
                ' Unlike the other blocks, the maxCWj link is tested before the maxCWi link. So
                ' when both hold, the total moves by i minus j rather than by j minus i.
                If CWSavings(0, maxCWj) = maxCWj Then
                    'Add maxCW(0,maxCWj) PU Quan to CWQuanity(4,CWOpen route)
                    CWQuantity(4, CWOpenRoute) = CWQuantity(4, CWOpenRoute) + RowQuantityi - RowQuantityj
                    'Add maxCW(0,maxCWj) PU Prt to CWQuan(2, CWOpen Route)
                    CWQuantity(2, CWOpenRoute) = CWQuantity(2, CWOpenRoute) + RowPrdti - RowPrdtj
                ElseIf CWSavings(maxCWi, 0) = maxCWi Then
                    'Remove maxCW(maxCWi, 0) PU Quan From CWQuanity(4,CWOpen route)
                    CWQuantity(4, CWOpenRoute) = CWQuantity(4, CWOpenRoute) - RowQuantityi + RowQuantityj
                    'Remove maxCW(maxCWi, 0) PU Prt From CWQuan(2, CWOpen Route)
                    CWQuantity(2, CWOpenRoute) = CWQuantity(2, CWOpenRoute) - RowPrdti + RowPrdtj
                ElseIf CWSavings(maxCWi, 0) = 0 And CWSavings(maxCWj, 0) = 0 _
                        And CWSavings(0, maxCWi) = 0 And CWSavings(0, maxCWj) = 0 Then
                    ' Neither end is linked, so both rows are added to the open route in full. For
                    ' example, 10 plus "3" plus "5" gives 18.
                    CWQuantity(4, CWOpenRoute) = CWQuantity(4, CWOpenRoute) + RowQuantityi + RowQuantityj
                    CWQuantity(2, CWOpenRoute) = CWQuantity(2, CWOpenRoute) + RowPrdti + RowPrdtj
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 when the window Ei to Li and the window Ej to Lj can be fitted together with a
    ''' shift of newDay, and -1 when they cannot. The bounds are passed ByVal, so the in-place
    ''' narrowing below stays local. The results reach the caller only through the CWTime3i,
    ''' CWTime4i, CWTime3j and CWTime4j fields. Those fields are left untouched on the early
    ''' returns, on the zero-bound path and on the final Else.
    ''' </summary>
    Public Function checkDueDates(ByVal Ei As Integer, ByVal Li As Integer, ByVal Ej As Integer, ByVal Lj As Integer, _
                            ByVal checkNewDay As Integer, ByVal checkIndicator As Integer) As Integer

        ' On every path that gets past the early returns, newDay ends up as checkNewDay clamped to
        ' no less than 0. checkIndicator matters only for the first return and for the last
        ' overlap case.
        Dim newDay As Integer

        ' A negative checkIndicator rejects any shift larger than sMaxLayoverdays.
        If checkIndicator < 0 Then
            If checkNewDay > sMaxLayoverdays Then
                checkDueDates = -1
                Return checkDueDates
            Else
                newDay = 0
            End If
        Else
            newDay = checkNewDay
        End If

        ' With no layover allowed, disjoint windows fail at once. For example, Li 3 and Ej 5 gives
        ' -1. This test runs even when a bound is 0.
        If sMaxLayoverdays = 0 Then
            If Li < Ej Then
                checkDueDates = -1
                Return checkDueDates
            ElseIf Lj < Ei Then
                checkDueDates = -1
                Return checkDueDates
            End If
        End If

        ' With no layover allowed, any positive shift fails. Otherwise a positive checkNewDay
        ' replaces the 0 set above.
        If sMaxLayoverdays = 0 AndAlso checkNewDay > 0 Then
            checkDueDates = -1
            Return checkDueDates
        Else
            If checkNewDay > 0 Then
                newDay = checkNewDay
            End If
            If newDay < 0 Then
                newDay = 0
            End If

            ' A zero in any bound accepts the pair without writing any CWTime field.
            If Ei = 0 Or Li = 0 Or Ej = 0 Or Lj = 0 Then
                checkDueDates = 1
            ElseIf Ei = Ej And Li = Lj And Lj = Ei And Ej = Li Then
                If newDay = 0 Then
                    CWTime3i = Ei
                    CWTime4i = Li
                    CWTime3j = Ej
                    CWTime4j = Lj
                    checkDueDates = 1
                Else
                    CWTime3i = 0
                    CWTime4i = 0
                    CWTime3j = 0
                    CWTime4j = 0
                    checkDueDates = -1
                End If
            ElseIf Ei <= Ej And Li >= Lj And Lj >= Ei And Ej <= Li Then
                ' Each of the four steps shifts one bound by newDay and keeps it only if it lands
                ' inside the other window. Bounds kept by earlier steps narrow the later tests.
                ' For example, Ei 1, Li 5, Ej 2, Lj 4 and newDay 1 give CWTime3j 2, CWTime4j 0,
                ' CWTime3i 1 and CWTime4i 3, and the result is 1.
                If Ei + newDay >= Ej And Ei + newDay <= Lj Then
                    CWTime3j = Ei + newDay
                    ' The narrowed Ej is what the next test and the Ej-minus-newDay step use.
                    Ej = CWTime3j
                Else
                    CWTime3j = 0
                End If
                If Li + newDay >= Ej And Li + newDay <= Lj Then
                    CWTime4j = Li + newDay
                    Lj = CWTime4j
                Else
                    CWTime4j = 0
                End If
                If Ej - newDay >= Ei And Ej - newDay <= Li Then
                    CWTime3i = Ej - newDay
                    Ei = CWTime3i
                Else
                    CWTime3i = 0
                End If
                If Lj - newDay >= Ei And Lj - newDay <= Li Then
                    CWTime4i = Lj - newDay
                    Li = CWTime4i
                Else
                    CWTime4i = 0
                End If
                ' The pair fails only when no shifted bound landed inside, since 0 marks a
                ' rejected step.
                If CWTime3j = 0 And CWTime4j = 0 And CWTime3i = 0 And CWTime4i = 0 Then
                    checkDueDates = -1
                Else
                    checkDueDates = 1
                End If
            ElseIf Ei >= Ej And Ei <= Li And Li >= Ej And Li <= Lj Then
                ' i's window lies inside j's. The same four steps follow.
                If Ei + newDay >= Ej And Ei + newDay <= Lj Then
                    CWTime3j = Ei + newDay
                    Ej = CWTime3j
                Else
                    CWTime3j = 0
                End If
                If Li + newDay >= Ej And Li + newDay <= Lj Then
                    CWTime4j = Li + newDay
                    Lj = CWTime4j
                Else
                    CWTime4j = 0
                End If
                If Ej - newDay >= Ei And Ej - newDay <= Li Then
                    CWTime3i = Ej - newDay
                    Ei = CWTime3i
                Else
                    CWTime3i = 0
                End If
                If Lj - newDay >= Ei And Lj - newDay <= Li Then
                    CWTime4i = Lj - newDay
                    Li = CWTime4i
                Else
                    CWTime4i = 0
                End If
                If CWTime3j = 0 And CWTime4j = 0 And CWTime3i = 0 And CWTime4i = 0 Then
                    checkDueDates = -1
                Else
                    checkDueDates = 1
                End If
            ElseIf Ei <= Ej And Ei <= Lj And Li >= Ej And Li <= Lj Then
                ' The windows overlap with i starting first, which includes Li equal to Ej. That
                ' edge is caught here before the disjoint case below.
                If Ei + newDay >= Ej And Ei + newDay <= Lj Then
                    CWTime3j = Ei + newDay
                    Ej = CWTime3j
                Else
                    CWTime3j = 0
                End If
                If Li + newDay >= Ej And Li + newDay <= Lj Then
                    CWTime4j = Li + newDay
                    Lj = CWTime4j
                Else
                    CWTime4j = 0
                End If
                If Ej - newDay >= Ei And Ej - newDay <= Li Then
                    CWTime3i = Ej - newDay
                    Ei = CWTime3i
                Else
                    CWTime3i = 0
                End If
                If Lj - newDay >= Ei And Lj - newDay <= Li Then
                    CWTime4i = Lj - newDay
                    Li = CWTime4i
                Else
                    CWTime4i = 0
                End If
                If CWTime3j = 0 And CWTime4j = 0 And CWTime3i = 0 And CWTime4i = 0 Then
                    checkDueDates = -1
                Else
                    checkDueDates = 1
                End If
            ElseIf Ei >= Ej And Ei <= Lj And Li >= Ej And Li >= Lj Then
                ' The windows overlap with j starting first.
                If Ei + newDay >= Ej And Ei + newDay <= Lj Then
                    CWTime3j = Ei + newDay
                    Ej = CWTime3j
                Else
                    CWTime3j = 0
                End If
                If Li + newDay >= Ej And Li + newDay <= Lj Then
                    CWTime4j = Li + newDay
                    Lj = CWTime4j
                Else
                    CWTime4j = 0
                End If
                If Ej - newDay >= Ei And Ej - newDay <= Li Then
                    CWTime3i = Ej - newDay
                    Ei = CWTime3i
                Else
                    CWTime3i = 0
                End If
                If Lj - newDay >= Ei And Lj - newDay <= Li Then
                    CWTime4i = Lj - newDay
                    Li = CWTime4i
                Else
                    CWTime4i = 0
                End If
                If CWTime3j = 0 And CWTime4j = 0 And CWTime3i = 0 And CWTime4i = 0 Then
                    checkDueDates = -1
                Else
                    checkDueDates = 1
                End If
            ElseIf Ei <= Ej And Ei <= Lj And Li <= Ej And Li <= Lj Then
                'No savings route up by day in existing route
                If newDay = 0 And checkIndicator < 0 Then
                    ' i ends before j starts. With no shift and a negative checkIndicator, the
                    ' windows are copied unchanged and accepted. This is reachable only when
                    ' sMaxLayoverdays is not 0, because otherwise the disjoint test above has
                    ' already returned -1.
                    CWTime3i = Ei
                    CWTime4i = Li
                    CWTime3j = Ej
                    CWTime4j = Lj
                    checkDueDates = 1
                Else
                    ' Here a shift can bridge the gap. For example, Ei 1, Li 2, Ej 4, Lj 6 and
                    ' newDay 3 give 4, 5, 1 and 2 in the four fields, and the result is 1.
                    If Ei + newDay >= Ej And Ei + newDay <= Lj Then
                        CWTime3j = Ei + newDay
                        Ej = CWTime3j
                    Else
                        CWTime3j = 0
                    End If
                    If Li + newDay >= Ej And Li + newDay <= Lj Then
                        CWTime4j = Li + newDay
                        Lj = CWTime4j
                    Else
                        CWTime4j = 0
                    End If
                    If Ej - newDay >= Ei And Ej - newDay <= Li Then
                        CWTime3i = Ej - newDay
                        Ei = CWTime3i
                    Else
                        CWTime3i = 0
                    End If
                    If Lj - newDay >= Ei And Lj - newDay <= Li Then
                        CWTime4i = Lj - newDay
                        Li = CWTime4i
                    Else
                        CWTime4i = 0
                    End If
                    If CWTime3j = 0 And CWTime4j = 0 And CWTime3i = 0 And CWTime4i = 0 Then
                        checkDueDates = -1
                    Else
                        checkDueDates = 1
                    End If
                End If
            Else
                ' What is left is j's window ending before i's starts, or bounds out of order, and
                ' both fail.
                checkDueDates = -1
            End If
        End If

    End Function

    ''' <summary>
    ''' Builds the map file first and then opens it. Only the opening is inside the Try, so a
    ''' failure in createroutemap is not caught here.
    ''' </summary>
    Private Sub btnShowRoute_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pbPlotRoute.Click

        ' The same gate as the hover handler, so the hint and the map appear together.
        If PremiumVersionOn = True Or ProLogixVersion = 9 Then
            Call createroutemap(5)

            ' The path is plain concatenation, so any separator must already be at the end of
            ' LSFileFolder.
            Try
                Call RunMaps(LSFileFolder & "MapFile.html")
            Catch ex As Exception
                ' A failure here is reported on the main form's status text, not in a dialog, and
                ' the click does nothing more.
                frmMainForm.tsCurrentSolution.Text = "                                                  Msg:  Google Maps may not be available in your area or the Google Maps website may not be available at this time."
            End Try
        Else
            ' Without the gate, a message box is shown and no map is built.
            MessageBox.Show("Please contact Telvaren Solutions for an upgrade.", "This features requires ProLogix.")
        End If

    End Sub

    ''' <summary>
    ''' One handler serves both the refresh and plot boxes, and it writes a hint into the
    ''' target-stop label and text box.
    ''' </summary>
    Private Sub btnShowRoute_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles pbRefreshMaps.MouseHover, pbPlotRoute.MouseHover
        If PremiumVersionOn = True Or ProLogixVersion = 9 Then
            ' The mRouting test comes first, so its note wins. When UpdateRouteDataOn is True, the
            ' label and text box keep whatever they showed before.
            If UpdateRouteDataOn = False And mRouting = True Then
                lblTargetStop.Text = "Note:"
                tbxTargetStop.Text = "Turn ON 'Save Route-Seq/Depot Data' to show map detail."
            ElseIf UpdateRouteDataOn = False Then
                lblTargetStop.Text = "Note:"
                tbxTargetStop.Text = "Map detail shows saved Route-Seq/Depot Data."
            End If
        End If

    End Sub

End Class
