Imports System.Xml.Linq
Imports System.Drawing.Printing
Imports System.Data.SqlServerCe
Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Moves the selected site's stop to directly after targetRoute-targetSeq. The first loop
    ''' renumbers the other stops, opening a gap on the new route and closing one on the old route.
    ''' The second loop puts the moved row into the gap. Nothing reaches the database until the
    ''' final Update.
    ''' </summary>
    Private Sub btnMoveStopAfter_Click(sender As Object, e As EventArgs) Handles btnMoveStopAfter.Click


        If lstSites.SelectedItems.Count = 0 Then Exit Sub
        Dim selectedsite1 As Sites = CType(lstSites.SelectedItems.Item(0), Sites)

        ' A fresh adapter and table load the whole SiteLocation table, so stops on every route can
        ' be renumbered in one pass.
        Dim ta2 As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dt2 As New Database1DataSet.SiteLocationDataTable
        ta2.Fill(dt2)

        'do a sequence update
        If IsNumeric(selectedSeq) = False Then
            selectedSeq = "0" 'if the sequencename.text cell has no value default to current item then it removes
            'it as it tests false below
        End If
        Dim i As Integer = 0
        For Each seq As Database1DataSet.SiteLocationRow In dt2.Rows
            i += 1
            ' Only rows whose ReadSiteCategory value is 32 or more are renumbered here. The moved
            ' row is placed in the second loop without this check.
            If ReadSiteCategory(seq.SiteCategories, "SiteCategories") >= 32 Then

                'if the new sequence number is less then current sequence number + 1 then insert it at the point of inserting
                'and increment all others by 1 that have a sequence number > the target sequence number except for the one being edited.
                Dim strSeq1 As String = ""
                Dim strSeq1SeqNum As String = ""
                Dim strSeq2 As String = ""
                Dim strSeq2SeqNum As String = ""
                Dim strSeq3 As String = ""
                Dim strSeq3SeqNum As String = ""
                Dim strSeq4 As String = ""
                Dim strSeq4SeqNum As String = ""
                Dim strSeq5 As String = ""
                Dim strSeq5SeqNum As String = ""
                ' Each of the five SiteName slots holds "route-stop". The split is at the last
                ' hyphen, so a route name may itself contain hyphens: "A-1-12" gives route "A-1"
                ' and stop "12". A slot with no hyphen leaves both parts empty and is skipped by
                ' both passes.
                If Not String.IsNullOrEmpty(seq.SiteName1) And seq.SiteName1.Contains("-") Then
                    strSeq1 = seq.SiteName1.Remove(seq.SiteName1.LastIndexOf("-"))
                    strSeq1SeqNum = seq.SiteName1.Substring(seq.SiteName1.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(seq.SiteName2) And seq.SiteName2.Contains("-") Then
                    strSeq2 = seq.SiteName2.Remove(seq.SiteName2.LastIndexOf("-"))
                    strSeq2SeqNum = seq.SiteName2.Substring(seq.SiteName2.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(seq.SiteName3) And seq.SiteName3.Contains("-") Then
                    strSeq3 = seq.SiteName3.Remove(seq.SiteName3.LastIndexOf("-"))
                    strSeq3SeqNum = seq.SiteName3.Substring(seq.SiteName3.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(seq.SiteName4) And seq.SiteName4.Contains("-") Then
                    strSeq4 = seq.SiteName4.Remove(seq.SiteName4.LastIndexOf("-"))
                    strSeq4SeqNum = seq.SiteName4.Substring(seq.SiteName4.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(seq.SiteName5) And seq.SiteName5.Contains("-") Then
                    strSeq5 = seq.SiteName5.Remove(seq.SiteName5.LastIndexOf("-"))
                    strSeq5SeqNum = seq.SiteName5.Substring(seq.SiteName5.LastIndexOf("-") + 1)
                End If

                ' Upper pass: stops on the target route after targetSeq move up by one, which
                ' frees targetSeq + 1 for the moved stop. On the same route, only stops before the
                ' old position move. With stops 1 to 6, moving stop 5 after stop 2 turns stops 3
                ' and 4 into 4 and 5. Stop 6 keeps its number, and stop 5 becomes 3 in the second
                ' loop.
                If Not String.IsNullOrEmpty(strSeq1SeqNum) And Not String.IsNullOrEmpty(targetSeq) Then 'If this cell has a seq number and the cell being moved has a sequence number then
                    If strSeq1 = targetRoute And CInt(strSeq1SeqNum) > CInt(targetSeq) And targetRoute <> "" Then 'if the routes match and the sequence number is > the newly targeted sequence number then increment.
                        If selectedRoute = targetRoute And CInt(strSeq1SeqNum) < CInt(selectedSeq) Then
                            ' The + is evaluated before &, so "R-3" becomes "R-4", not "R-31".
                            seq.SiteName1 = targetRoute & "-" & CInt(strSeq1SeqNum) + 1
                        ElseIf selectedRoute <> targetRoute And selectedRoute <> "" Then
                            seq.SiteName1 = targetRoute & "-" & CInt(strSeq1SeqNum) + 1
                        ElseIf selectedRoute = "" Then
                            seq.SiteName1 = targetRoute & "-" & CInt(strSeq1SeqNum) + 1
                        End If
                    End If
                End If
                If Not String.IsNullOrEmpty(strSeq2SeqNum) And Not String.IsNullOrEmpty(targetSeq) Then 'If this cell has a seq number and the cell being moved has a sequence number then
                    If strSeq2 = targetRoute And CInt(strSeq2SeqNum) > CInt(targetSeq) And targetRoute <> "" Then
                        If selectedRoute = targetRoute And CInt(strSeq2SeqNum) < CInt(selectedSeq) Then
                            seq.SiteName2 = targetRoute & "-" & CInt(strSeq2SeqNum) + 1
                        ElseIf selectedRoute <> targetRoute And selectedRoute <> "" Then
                            seq.SiteName2 = targetRoute & "-" & CInt(strSeq2SeqNum) + 1
                        ElseIf selectedRoute = "" Then
                            seq.SiteName2 = targetRoute & "-" & CInt(strSeq2SeqNum) + 1
                        End If
                    End If
                End If
                If Not String.IsNullOrEmpty(strSeq3SeqNum) And Not String.IsNullOrEmpty(targetSeq) Then 'If this cell has a seq number and the cell being moved has a sequence number then
                    If strSeq3 = targetRoute And CInt(strSeq3SeqNum) > CInt(targetSeq) And targetRoute <> "" Then
                        If selectedRoute = targetRoute And CInt(strSeq3SeqNum) < CInt(selectedSeq) Then
                            seq.SiteName3 = targetRoute & "-" & CInt(strSeq3SeqNum) + 1
                        ElseIf selectedRoute <> targetRoute And selectedRoute <> "" Then
                            seq.SiteName3 = targetRoute & "-" & CInt(strSeq3SeqNum) + 1
                        ElseIf selectedRoute = "" Then
                            seq.SiteName3 = targetRoute & "-" & CInt(strSeq3SeqNum) + 1
                        End If
                    End If
                End If
                If Not String.IsNullOrEmpty(strSeq4SeqNum) And Not String.IsNullOrEmpty(targetSeq) Then 'If this cell has a seq number and the cell being moved has a sequence number then
                    If strSeq4 = targetRoute And CInt(strSeq4SeqNum) > CInt(targetSeq) And targetRoute <> "" Then
                        If selectedRoute = targetRoute And CInt(strSeq4SeqNum) < CInt(selectedSeq) Then
                            seq.SiteName4 = targetRoute & "-" & CInt(strSeq4SeqNum) + 1
                        ElseIf selectedRoute <> targetRoute And selectedRoute <> "" Then
                            seq.SiteName4 = targetRoute & "-" & CInt(strSeq4SeqNum) + 1
                        ElseIf selectedRoute = "" Then
                            seq.SiteName4 = targetRoute & "-" & CInt(strSeq4SeqNum) + 1
                        End If
                    End If
                End If
                If Not String.IsNullOrEmpty(strSeq5SeqNum) And Not String.IsNullOrEmpty(targetSeq) Then 'If this cell has a seq number and the cell being moved has a sequence number then
                    If strSeq5 = targetRoute And CInt(strSeq5SeqNum) > CInt(targetSeq) And targetRoute <> "" Then
                        If selectedRoute = targetRoute And CInt(strSeq5SeqNum) < CInt(selectedSeq) Then
                            seq.SiteName5 = targetRoute & "-" & CInt(strSeq5SeqNum) + 1
                        ElseIf selectedRoute <> targetRoute And selectedRoute <> "" Then
                            seq.SiteName5 = targetRoute & "-" & CInt(strSeq5SeqNum) + 1
                        ElseIf selectedRoute = "" Then
                            seq.SiteName5 = targetRoute & "-" & CInt(strSeq5SeqNum) + 1
                        End If
                    End If
                End If
                'add lower update - when selected route <> targetRoute (targetroute will only be '' if we are removing it from a route)
                If selectedRoute <> "" Then
                    If Not String.IsNullOrEmpty(strSeq1SeqNum) And Not String.IsNullOrEmpty(targetSeq) Then 'This tells me if one cell already has something then they are in seqs
                        ' On a different target route, every later stop on the old route moves
                        ' down by one. For example, "R-5" becomes "R-4" when stop 3 leaves route
                        ' R.
                        If strSeq1 = selectedRoute And CInt(strSeq1SeqNum) > CInt(selectedSeq) And selectedRoute <> targetRoute And selectedRoute <> "" Then 'stops after the original one on the old route move down by one
                            seq.SiteName1 = selectedRoute & "-" & CInt(strSeq1SeqNum) - 1

                        ElseIf strSeq1 = selectedRoute And selectedRoute = targetRoute And selectedRoute <> "" And CInt(strSeq1SeqNum) > CInt(selectedSeq) And CInt(strSeq1SeqNum) <= CInt(targetSeq) Then
                            ' On the same route, moving later, stops after the old position up to
                            ' and including targetSeq move down. With stops 1 to 6, moving stop 2
                            ' after stop 5 turns stops 3, 4 and 5 into 2, 3 and 4, and the moved
                            ' stop takes 5.
                            seq.SiteName1 = selectedRoute & "-" & CInt(strSeq1SeqNum) - 1
                        End If
                    End If
                    If Not String.IsNullOrEmpty(strSeq2SeqNum) And Not String.IsNullOrEmpty(targetSeq) Then 'This tells me if one cell already has something then they are in seqs
                        If strSeq2 = selectedRoute And CInt(strSeq2SeqNum) > CInt(selectedSeq) And selectedRoute <> targetRoute And selectedRoute <> "" Then 'stops after the original one on the old route move down by one
                            seq.SiteName2 = selectedRoute & "-" & CInt(strSeq2SeqNum) - 1

                        ElseIf strSeq2 = selectedRoute And selectedRoute = targetRoute And selectedRoute <> "" And CInt(strSeq2SeqNum) > CInt(selectedSeq) And CInt(strSeq2SeqNum) <= CInt(targetSeq) Then
                            seq.SiteName2 = selectedRoute & "-" & CInt(strSeq2SeqNum) - 1
                        End If
                    End If
                    If Not String.IsNullOrEmpty(strSeq3SeqNum) And Not String.IsNullOrEmpty(targetSeq) Then 'This tells me if one cell already has something then they are in seqs
                        If strSeq3 = selectedRoute And CInt(strSeq3SeqNum) > CInt(selectedSeq) And selectedRoute <> targetRoute And selectedRoute <> "" Then 'stops after the original one on the old route move down by one
                            seq.SiteName3 = selectedRoute & "-" & CInt(strSeq3SeqNum) - 1

                        ElseIf strSeq3 = selectedRoute And selectedRoute = targetRoute And selectedRoute <> "" And CInt(strSeq3SeqNum) > CInt(selectedSeq) And CInt(strSeq3SeqNum) <= CInt(targetSeq) Then
                            seq.SiteName3 = selectedRoute & "-" & CInt(strSeq3SeqNum) - 1
                        End If
                    End If
                    If Not String.IsNullOrEmpty(strSeq4SeqNum) And Not String.IsNullOrEmpty(targetSeq) Then 'This tells me if one cell already has something then they are in seqs
                        If strSeq4 = selectedRoute And CInt(strSeq4SeqNum) > CInt(selectedSeq) And selectedRoute <> targetRoute And selectedRoute <> "" Then 'stops after the original one on the old route move down by one
                            seq.SiteName4 = selectedRoute & "-" & CInt(strSeq4SeqNum) - 1

                        ElseIf strSeq4 = selectedRoute And selectedRoute = targetRoute And selectedRoute <> "" And CInt(strSeq4SeqNum) > CInt(selectedSeq) And CInt(strSeq4SeqNum) <= CInt(targetSeq) Then
                            seq.SiteName4 = selectedRoute & "-" & CInt(strSeq4SeqNum) - 1
                        End If
                    End If
                    If Not String.IsNullOrEmpty(strSeq5SeqNum) And Not String.IsNullOrEmpty(targetSeq) Then 'This tells me if one cell already has something then they are in seqs
                        If strSeq5 = selectedRoute And CInt(strSeq5SeqNum) > CInt(selectedSeq) And selectedRoute <> targetRoute And selectedRoute <> "" Then 'stops after the original one on the old route move down by one
                            seq.SiteName5 = selectedRoute & "-" & CInt(strSeq5SeqNum) - 1

                        ElseIf strSeq5 = selectedRoute And selectedRoute = targetRoute And selectedRoute <> "" And CInt(strSeq5SeqNum) > CInt(selectedSeq) And CInt(strSeq5SeqNum) <= CInt(targetSeq) Then
                            seq.SiteName5 = selectedRoute & "-" & CInt(strSeq5SeqNum) - 1
                        End If
                    End If
                End If
            End If
        Next
        i = 0
        For Each seq As Database1DataSet.SiteLocationRow In dt2.Rows
            i += 1
            ' Second loop: only the moved row changes here, and the loop stops at the first match.
            If intSelectedID = seq.ID Then

                Dim strSeq1 As String = ""
                Dim strSeq1SeqNum As String = ""
                Dim strSeq2 As String = ""
                Dim strSeq2SeqNum As String = ""
                Dim strSeq3 As String = ""
                Dim strSeq3SeqNum As String = ""
                Dim strSeq4 As String = ""
                Dim strSeq4SeqNum As String = ""
                Dim strSeq5 As String = ""
                Dim strSeq5SeqNum As String = ""
                If Not String.IsNullOrEmpty(seq.SiteName1) And seq.SiteName1.Contains("-") Then
                    strSeq1 = seq.SiteName1.Remove(seq.SiteName1.LastIndexOf("-"))
                    strSeq1SeqNum = seq.SiteName1.Substring(seq.SiteName1.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(seq.SiteName2) And seq.SiteName2.Contains("-") Then
                    strSeq2 = seq.SiteName2.Remove(seq.SiteName2.LastIndexOf("-"))
                    strSeq2SeqNum = seq.SiteName2.Substring(seq.SiteName2.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(seq.SiteName3) And seq.SiteName3.Contains("-") Then
                    strSeq3 = seq.SiteName3.Remove(seq.SiteName3.LastIndexOf("-"))
                    strSeq3SeqNum = seq.SiteName3.Substring(seq.SiteName3.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(seq.SiteName4) And seq.SiteName4.Contains("-") Then
                    strSeq4 = seq.SiteName4.Remove(seq.SiteName4.LastIndexOf("-"))
                    strSeq4SeqNum = seq.SiteName4.Substring(seq.SiteName4.LastIndexOf("-") + 1)
                End If
                If Not String.IsNullOrEmpty(seq.SiteName5) And seq.SiteName5.Contains("-") Then
                    strSeq5 = seq.SiteName5.Remove(seq.SiteName5.LastIndexOf("-"))
                    strSeq5SeqNum = seq.SiteName5.Substring(seq.SiteName5.LastIndexOf("-") + 1)
                End If

                ' An empty targetSeq also made both passes above skip every slot, so the table is
                ' saved unchanged.
                If String.IsNullOrEmpty(targetSeq) Then Exit For

                If Not IsNumeric(targetSeq) Then Exit For


                ' A later move on the same route takes targetSeq itself, because the lower pass
                ' already shifted the target stop down one place. Every other case takes targetSeq
                ' + 1, the gap opened by the upper pass.
                If targetRoute = selectedRoute And CInt(targetSeq) > CInt(selectedSeq) And targetRoute <> "" Then

                    If strSeq1 = selectedRoute And strSeq1 <> "" Then                    ' I need to test to see if the current sequence number is equal to the unique route in that cell
                        seq.SiteName1 = targetRoute & "-" & CInt(targetSeq)
                    End If
                    If strSeq2 = selectedRoute And strSeq2 <> "" Then
                        seq.SiteName2 = targetRoute & "-" & CInt(targetSeq)
                    End If
                    If strSeq3 = selectedRoute And strSeq3 <> "" Then
                        seq.SiteName3 = targetRoute & "-" & CInt(targetSeq)
                    End If
                    If strSeq4 = selectedRoute And strSeq4 <> "" Then
                        seq.SiteName4 = targetRoute & "-" & CInt(targetSeq)
                    End If
                    If strSeq5 = selectedRoute And strSeq5 <> "" Then
                        seq.SiteName5 = targetRoute & "-" & CInt(targetSeq)
                    End If
                    lblTargetStop.Text = "Move: "
                    tbxTargetStop.Text = seq.SiteName.Trim & "  to Stop: " & CInt(targetSeq)
                    Exit For
                Else
                    'add to all targets and all non current selected cells
                    If strSeq1 = selectedRoute And strSeq1 <> "" Or selectedRoute = "" And seq.Quantity1 > 0 Then
                        ' And binds tighter than Or. A slot is therefore moved when it is on the
                        ' old route, or when the site has no route and that slot's quantity is
                        ' above zero.
                        seq.SiteName1 = targetRoute & "-" & CInt(targetSeq) + 1 ' if its the current cell then update to the targetroute again and use targetseq but add +1 because its + above
                    End If
                    If strSeq2 = selectedRoute And strSeq2 <> "" Or selectedRoute = "" And seq.Quantity2 > 0 Then
                        seq.SiteName2 = targetRoute & "-" & CInt(targetSeq) + 1
                    End If
                    If strSeq3 = selectedRoute And strSeq3 <> "" Or selectedRoute = "" And seq.Quantity3 > 0 Then
                        seq.SiteName3 = targetRoute & "-" & CInt(targetSeq) + 1
                    End If
                    If strSeq4 = selectedRoute And strSeq4 <> "" Or selectedRoute = "" And seq.Quantity4 > 0 Then
                        seq.SiteName4 = targetRoute & "-" & CInt(targetSeq) + 1
                    End If
                    If strSeq5 = selectedRoute And strSeq5 <> "" Or selectedRoute = "" And seq.Quantity5 > 0 Then
                        seq.SiteName5 = targetRoute & "-" & CInt(targetSeq) + 1
                    End If
                    lblTargetStop.Text = "Move: "
                    ' The stop shown is the one the row was given: targetSeq + 1 here, and
                    ' targetSeq in the branch above.
                    tbxTargetStop.Text = seq.SiteName.Trim & "  to Stop: " & CInt(targetSeq) + 1
                    Exit For
                End If
            End If
        Next


        ' All rows edited in dt2 are written back in one Update. Until this point every change
        ' exists only in the in-memory table.
        ta2.Update(dt2)


    End Sub
End Class
