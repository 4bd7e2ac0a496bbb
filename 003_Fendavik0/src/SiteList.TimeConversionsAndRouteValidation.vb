' Helpers on the SiteList control that turn time strings into minutes and back, pick a travel
' speed, build delivery-time text, open a new route for the selected stop, report rating
' diagnostics and test whether two routes may be joined. ConvertDeliveryTime chooses a speed from
' ModeSpeed(4) and sMaxDriveHours, or from VariableSpeed, and formats the travel minutes with
' ConvertToTime. The methods share the form's arrays CWTime, CWRoutes, CWNotes and Fleet, the
' lbxDiagnostics list and the txtDisplaySolution text. The create-route handler claims a free slot
' in CWNotes and CWRoutes before renaming the matching SiteLocation row and saving it through the
' table adapter.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe


Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    Private Sub tmwindowdiagnostics(ByVal sitenamei As String, ByVal sitenamej As String)

    End Sub
    ''' <summary>
    ''' Returns the text that starts two characters after the last "@", trimmed, or the whole string
    ''' trimmed when there is no "@"; null or empty gives "". For example, "Route 5@ Depot" has "@"
    ''' at index 7, so the result is "Depot". Math.Min keeps Substring in range when "@" is one of
    ''' the last two characters, and then the result is "".
    ''' </summary>
    Private Function checkSitename(ByVal strCheck As String) As String
        Dim x As Integer

        If String.IsNullOrEmpty(strCheck) Then
            strCheck = ""
        Else

            x = strCheck.LastIndexOf("@"c)

            If x = -1 Then
                strCheck = strCheck.Trim()
            Else
                strCheck = strCheck.Substring(Math.Min(x + 2, strCheck.Length)).Trim()
            End If
        End If
        Return strCheck

    End Function
    ''' <summary>
    ''' Parses by fixed character positions, not by splitting on ":". "H:MM" (4 chars), "HH:MM" (5)
    ''' or a sign plus "HH:MM" (6) are read, and ":" positions are skipped. For example, "08:30"
    ''' gives 8*60 + 3*10 + 0 = 510, and "+01:15" gives 75. Any other length gives 0. A non-digit
    ''' makes CInt throw, which is logged to lbxDiagnostics, and the minutes summed before the
    ''' failing digit are returned.
    ''' </summary>
    Private Function ConvertHHMMToMinutes(ByVal strTime As String, ByVal stopi As Integer) As Integer

        Dim intConMin As Integer

        Try


            If Not String.IsNullOrEmpty(strTime) Then
                If strTime.Length = 4 Then
                    If strTime.Substring(0)(0) <> ":" Then intConMin += CInt(CStr((strTime.Substring(0))(0))) * 60
                    If strTime.Substring(0)(2) <> ":" Then intConMin += CInt(CStr((strTime.Substring(0))(2))) * 10
                    If strTime.Substring(0)(3) <> ":" Then intConMin += CInt(CStr((strTime.Substring(0))(3)))
                ElseIf strTime.Length = 5 Then
                    If strTime.Substring(0)(0) <> ":" Then intConMin += CInt(CStr((strTime.Substring(0))(0))) * 10 * 60
                    If strTime.Substring(0)(1) <> ":" Then intConMin += CInt(CStr((strTime.Substring(0))(1))) * 60
                    If strTime.Substring(0)(3) <> ":" Then intConMin += CInt(CStr((strTime.Substring(0))(3))) * 10
                    If strTime.Substring(0)(4) <> ":" Then intConMin += CInt(CStr((strTime.Substring(0))(4)))
                ElseIf strTime.Length = 6 Then
                    If strTime.Substring(0)(1) <> ":" Then intConMin += CInt(CStr((strTime.Substring(0))(1))) * 10 * 60
                    If strTime.Substring(0)(2) <> ":" Then intConMin += CInt(CStr((strTime.Substring(0))(2))) * 60
                    If strTime.Substring(0)(4) <> ":" Then intConMin += CInt(CStr((strTime.Substring(0))(4))) * 10
                    If strTime.Substring(0)(5) <> ":" Then intConMin += CInt(CStr((strTime.Substring(0))(5)))
                    ' The sign flag is written only after all four digits parse, so a parse
                    ' failure leaves CWTime(0, stopi) unchanged. "+" stores 1 and "-" stores 2.
                    ' Anything else, or stopi = 0, stores 0.
                    If strTime.Substring(0)(0) = "+" And stopi <> 0 Then
                        CWTime(0, stopi) = 1
                    ElseIf strTime.Substring(0)(0) = "-" And stopi <> 0 Then
                        CWTime(0, stopi) = 2
                    Else
                        CWTime(0, stopi) = 0
                    End If
                Else
                    intConMin = 0
                End If
            Else
                intConMin = 0
            End If
        Catch ex As Exception
            lbxDiagnostics.Items.Add(stopi.ToString() & " time window is incorrectly formatted.  Format is HH:MM")
        End Try
        Return intConMin

    End Function

    ''' <summary>
    ''' Builds the delivery text from the shared CurrentDistance. decDistance is used only to pick a
    ''' VariableSpeed band. When DeliveryTimeOnly is off, or no positive speed is found, it returns
    ''' CurrentSvcStd formatted "##.#".
    ''' </summary>
    Private Function ConvertDeliveryTime(ByVal CurrentSvcStd As Double, ByVal decDistance As Decimal, ByVal delPrdts As Integer) As String

        Dim datediff As Integer
        Dim avgSpeedOverStops As Decimal

        ' The average speed is ModeSpeed(4) per drive hour. For example, 550 over 11 hours gives
        ' 50. The guard avoids dividing by zero when either setting is 0.
        If ModeSpeed(4) > 0 And sMaxDriveHours > 0 Then
            avgSpeedOverStops = ModeSpeed(4) / sMaxDriveHours
        Else
            avgSpeedOverStops = 0

        End If
        If decDistance > 39 Then decDistance = decDistance

        ' Slow settings with exactly 11 drive hours replace the flat average with the
        ' distance-banded speed from VariableSpeed.
        If ModeSpeed(4) < 150 And sMaxDriveHours = 11 Then avgSpeedOverStops = VariableSpeed(decDistance, delPrdts)
        If DeliveryTimeOnly = True Then
            If avgSpeedOverStops > 0 Then
                ' Past ModeSpeed(4), the whole-day part of CurrentSvcStd is shown before chrDay,
                ' and 60*sMaxDriveHours minutes are taken off per day. For example, speed 50,
                ' distance 700, 11 hours and CurrentSvcStd 1.4 give 840 - 660 = 180 minutes, so
                ' the time part is "03:00".
                If CurrentDistance > ModeSpeed(4) Then
                    datediff = 60 * sMaxDriveHours * Int(CurrentSvcStd)

                    ConvertDeliveryTime = CStr(CurrentSvcStd - (CurrentSvcStd - Int(CurrentSvcStd))) & chrDay & ConvertToTime(CInt(60 * CDbl(CurrentDistance) / CDbl(avgSpeedOverStops)) - datediff)
                Else
                    ConvertDeliveryTime = ConvertToTime(CInt(60 * CDbl(CurrentDistance) / CDbl(avgSpeedOverStops)))
                End If
            Else
                ConvertDeliveryTime = CurrentSvcStd.ToString("##.#")
            End If
        Else
            ConvertDeliveryTime = CurrentSvcStd.ToString("##.#")
        End If

    End Function
    ''' <summary>
    ''' Formats minutes as "HH:MM" after folding the value into one day. Whole 1440-minute days are
    ''' added or removed, up to 99, and the day count is discarded.
    ''' </summary>
    Private Function ConvertToTime(ByVal intTime As Integer) As String

        Dim dayfactor As Integer = 0
        Dim dayi As Integer

        ConvertToTime = ""
        ' Adds the fewest days that make the value positive. For example, -90 becomes 1350
        ' ("22:30"). Exactly -1440 needs two days and ends at 1440, which prints "24:00".
        If intTime < 0 Then

            For dayi = 1 To 99
                If intTime + (1440 * dayi) > 0 Then
                    dayfactor = dayi
                    intTime += dayfactor * 1440
                    Exit For
                End If
            Next

        End If
        ' Removes dayi days, where dayi is the first value with (dayi+1)*1440 above the time. For
        ' example, 1500 becomes 60 ("01:00") and 2880 becomes 0. Exactly 1440 is left as is.
        If intTime > 1440 Then

            For dayi = 1 To 99
                If ((1440 * dayi) + 1440) > intTime Then
                    dayfactor = dayi
                    intTime -= dayfactor * 1440
                    Exit For
                End If
            Next

        End If


        Dim TimehrI As Integer
        Dim TimeMiI As Integer

        ' Int floors the hours and the remainder gives the minutes. For example, 510 gives 8 and
        ' 30. Each part below 10 gets a leading zero.
        TimehrI = Int(intTime / 60)
        TimeMiI = intTime - (TimehrI) * 60
        If TimehrI < 10 Then
            ConvertToTime &= "0" + CStr(TimehrI) + ":"
        Else
            ConvertToTime = CStr(TimehrI) + ":"
        End If
        If TimeMiI < 10 Then
            ConvertToTime &= "0" + CStr(TimeMiI)
        Else
            ConvertToTime &= (TimeMiI)
        End If

    End Function
    ''' <summary>
    ''' Returns a speed for a product and leg distance. The product's Fleet(9, intPrdt) value is
    ''' kept when it is numeric, nonzero and at most 75*dotAdj. Otherwise a band table chosen by
    ''' ModeSpeed(4) and VSDistance supplies it.
    ''' </summary>
    Private Function VariableSpeed(ByVal VSDistance As Decimal, ByVal intPrdt As Integer) As Decimal

        Dim dotAdj As Decimal
        Dim decPrdtOrd As Decimal


        dotAdj = 1

        'get order based on product type
        decPrdtOrd = 0
        If IsNumeric(Fleet(9, intPrdt)) = True Then
            decPrdtOrd = Fleet(9, intPrdt)
        End If


        ' When dotMiKm is "km.", every threshold and speed is scaled by 1.6, so the same table
        ' serves both units.
        If dotMiKm <> "km." Then
            dotAdj = 1
        Else
            dotAdj = 1.6
        End If

        If decPrdtOrd > 75 * dotAdj Or decPrdtOrd = 0 Then
            ' Example in miles with no Fleet value: ModeSpeed(4) = 80 falls in the "<= 100" band,
            ' and a 1.2 leg (at most 1.5) gets 10.
            If ModeSpeed(4) <= 25 Then

                If VSDistance <= 0.5 * dotAdj Then
                    decPrdtOrd = 2 * dotAdj
                ElseIf VSDistance <= 1 * dotAdj Then
                    decPrdtOrd = 2.5 * dotAdj
                ElseIf VSDistance <= 1.5 * dotAdj Then
                    decPrdtOrd = 3 * dotAdj
                ElseIf VSDistance <= 2 * dotAdj Then
                    decPrdtOrd = 3.5 * dotAdj
                ElseIf VSDistance <= 3 * dotAdj Then
                    decPrdtOrd = 4 * dotAdj
                ElseIf VSDistance <= 10 * dotAdj Then
                    decPrdtOrd = 10 * dotAdj
                ElseIf VSDistance <= 15 * dotAdj Then
                    decPrdtOrd = 15 * dotAdj
                Else
                    decPrdtOrd = 20 * dotAdj
                End If



            ElseIf ModeSpeed(4) <= 100 Then

                If VSDistance <= 0.5 * dotAdj Then
                    decPrdtOrd = 5 * dotAdj
                ElseIf VSDistance <= 1 * dotAdj Then
                    decPrdtOrd = 7.5 * dotAdj
                ElseIf VSDistance <= 1.5 * dotAdj Then
                    decPrdtOrd = 10 * dotAdj
                ElseIf VSDistance <= 2 * dotAdj Then
                    decPrdtOrd = 12.5 * dotAdj
                ElseIf VSDistance <= 3 * dotAdj Then
                    decPrdtOrd = 15 * dotAdj
                ElseIf VSDistance <= 10 * dotAdj Then
                    decPrdtOrd = 17.5 * dotAdj
                ElseIf VSDistance <= 15 * dotAdj Then
                    decPrdtOrd = 20 * dotAdj
                Else
                    decPrdtOrd = 22.5 * dotAdj
                End If


            ElseIf ModeSpeed(4) < 500 Then

                If VSDistance <= 1 * dotAdj Then
                    decPrdtOrd = 15 * dotAdj
                ElseIf VSDistance <= 2 * dotAdj Then
                    decPrdtOrd = 20 * dotAdj
                ElseIf VSDistance <= 5 * dotAdj Then
                    decPrdtOrd = 25 * dotAdj
                ElseIf VSDistance <= 10 * dotAdj Then
                    decPrdtOrd = 35 * dotAdj
                ElseIf VSDistance <= 20 * dotAdj Then
                    decPrdtOrd = 40 * dotAdj
                ElseIf VSDistance <= 35 * dotAdj Then
                    decPrdtOrd = 45 * dotAdj
                ElseIf VSDistance <= 50 * dotAdj Then
                    decPrdtOrd = 50 * dotAdj
                Else
                    decPrdtOrd = 50 * dotAdj
                End If


            Else

                If VSDistance <= 1 * dotAdj Then
                    decPrdtOrd = 15 * dotAdj
                ElseIf VSDistance <= 2 * dotAdj Then
                    decPrdtOrd = 20 * dotAdj
                ElseIf VSDistance <= 5 * dotAdj Then
                    decPrdtOrd = 25 * dotAdj
                ElseIf VSDistance <= 10 * dotAdj Then
                    decPrdtOrd = 35 * dotAdj
                ElseIf VSDistance <= 20 * dotAdj Then
                    decPrdtOrd = 45 * dotAdj
                ElseIf VSDistance <= 35 * dotAdj Then
                    decPrdtOrd = 50 * dotAdj
                ElseIf VSDistance <= 50 * dotAdj Then
                    decPrdtOrd = 55 * dotAdj
                ElseIf ModeSpeed(4) >= 500 * dotAdj And ModeSpeed(4) < 600 * dotAdj Then
                    decPrdtOrd = (55 * dotAdj) + ((100 - ((600 * dotAdj) - ModeSpeed(4))) / 20)
                ElseIf ModeSpeed(4) >= 600 * dotAdj Then
                    ' At 600 or more, a MileageFactor of 1.16 or less fixes the speed at 65.
                    ' Otherwise it is 60 + (ModeSpeed(4) - 600)/12, so 720 gives 70.
                    If CDec(MileageFactor) <= 1.16 Then
                        decPrdtOrd = 65 * dotAdj
                    Else
                        decPrdtOrd = (60 * dotAdj) + ((ModeSpeed(4) - (600 * dotAdj)) / 12)
                    End If
                Else
                    decPrdtOrd = 55 * dotAdj
                End If

            End If
        End If


        Return decPrdtOrd
    End Function


    ''' <summary>
    ''' Puts the selected stop on a new route. It requires a selected list item, no current
    ''' selectedRoute and a nonzero site ID.
    ''' </summary>
    Private Sub btnCreateNewRoute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateNewRoute.Click


        'Set connection
        If lstSites.SelectedItems.Count = 0 Then Exit Sub
        Dim Mysite1 As Sites = lstSites.SelectedItems(0)
        Dim sda As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtb As New Database1DataSet.SiteLocationDataTable


        Dim intRouteNumI As Integer
        Dim intSitenum As Integer
        Dim sNewRteName As String


        ' The whole SiteLocation table is loaded so that intSitenum counts rows by their 1-based
        ' position, and that position indexes the sNewSiteName arrays.
        sda.Fill(dtb)
        intRouteNumI = 0
        sNewRteName = ""
        intSelectedID = Mysite1.ID

        If (selectedRoute = "" Or selectedRoute Is Nothing) And intSelectedID <> 0 Then

            ' Takes the first route slot whose CWNotes(5, n) is empty, names it "XXX-n" and stores
            ' n in CWRoutes(7, n). If no slot is free, intRouteNumI stays 0.
            For routei = 1 To intMaxOrders
                'find next open Route Number
                If CWNotes(5, routei) = "" Then
                    intRouteNumI = routei
                    CWNotes(5, routei) = "XXX-" & routei.ToString
                    CWRoutes(7, routei) = routei
                    sNewRteName = CWNotes(5, routei)
                    Exit For
                End If

            Next

            If intRouteNumI = 0 Then
                MessageBox.Show("Maximum Number of Routes has been exceeded.")

            Else

                intSitenum = 0
                For Each Row As Database1DataSet.SiteLocationRow In dtb.Rows()
                    intSitenum += 1
                    If intSelectedID = Row.ID Then

                        ' Only product columns with a quantity other than "" or "0" are assigned
                        ' to the new route, as name & "-1".
                        If Row.Quantity1 <> "" And Row.Quantity1 <> "0" Then
                            Row.SiteName1 = sNewRteName & "-1"
                            sNewSiteName1(intSitenum) = sNewRteName
                        End If
                        If Row.Quantity2 <> "" And Row.Quantity2 <> "0" Then
                            Row.SiteName2 = sNewRteName & "-1"
                            sNewSiteName2(intSitenum) = sNewRteName
                        End If
                        If Row.Quantity3 <> "" And Row.Quantity3 <> "0" Then
                            Row.SiteName3 = sNewRteName & "-1"
                            sNewSiteName3(intSitenum) = sNewRteName
                        End If
                        If Row.Quantity4 <> "" And Row.Quantity4 <> "0" Then
                            Row.SiteName4 = sNewRteName & "-1"
                            sNewSiteName4(intSitenum) = sNewRteName
                        End If
                        If Row.Quantity5 <> "" And Row.Quantity5 <> "0" Then
                            Row.SiteName5 = sNewRteName & "-1"
                            sNewSiteName5(intSitenum) = sNewRteName
                        End If
                        lblTargetStop.Text = "Routed: "
                        tbxTargetStop.Text = Row.SiteName.Trim()
                        Exit For
                    End If

                Next
                ' Saves whatever changes were made to the table, which is none when no row has the
                ' selected ID.
                sda.Update(dtb)

            End If

        Else
            MessageBox.Show("Selected Stop is aleady on a route or is invalid.")
        End If

    End Sub


    ''' <summary>
    ''' Maps product 1–5 to letters A–E, and any other value to a space. It then writes one summary
    ''' line and, for multi-line addresses, extra lines for unrecognised codes.
    ''' </summary>
    Private Sub RatingDiagnostic(ByVal intPrdts As Integer, ByVal Sitename As String, ByVal PONumber As String, ByVal RowPosition As Integer, ByVal RowAddress As String, ByVal RowNewSiteName1 As String, ByVal TransCost As Double)

        Dim strPrdtsCode As String
        Dim transCodei As String

        strPrdtsCode = " "
        If intPrdts = 1 Then strPrdtsCode = "A"
        If intPrdts = 2 Then strPrdtsCode = "B"
        If intPrdts = 3 Then strPrdtsCode = "C"
        If intPrdts = 4 Then strPrdtsCode = "D"
        If intPrdts = 5 Then strPrdtsCode = "E"

        transCodei = ""
        ' Splits RowAddress on CR only. Each segment that ends in a CR and is not in the
        ' case-insensitive list of known codes is logged, appended to txtDisplaySolution and
        ' passed to DisplaySolution. Text after the last CR is never checked, and an LF stays as
        ' part of the next segment.
        If RowAddress.Contains(vbCr) Then
            For iAdd = 0 To RowAddress.Length - 1
                If RowAddress(iAdd) = ControlChars.Cr Then

                    If transCodei.ToLower <> "delivery" And transCodei.ToLower <> "pickup" And
                        transCodei.ToLower <> "backhaul" And transCodei.ToLower <> "del" And
                        transCodei.ToLower <> "pkup" And transCodei.ToLower <> "bh" And
                        transCodei.ToLower <> "dis" And transCodei.ToLower <> "dispatch" And
                        transCodei.ToLower <> "transfers" And transCodei.ToLower <> "xd" And
                        transCodei.ToLower <> "dx" And transCodei.ToLower <> "px" And
                        transCodei.ToLower <> "bx" And transCodei.ToLower <> "xx" And
                        transCodei.ToLower <> "no routes" Then

                        lbxDiagnostics.Items.Add(Sitename.Trim.PadRight(30) & "   " & PONumber.PadRight(20) & "   " & strPrdtsCode & ":   " & transCodei.PadLeft(20))

                        ' When sUnit3Label contains "$LTL", the line holds the code and the first
                        ' solution text. Otherwise it holds the padded site name, seven separators
                        ' and the code.
                        If sUnit3Label.Contains("$LTL") Then
                            txtDisplaySolution = txtDisplaySolution & vbCrLf & transCodei & chrSeparator & CurrentOptSolution_text(0, 0)

                        Else
                            txtDisplaySolution = txtDisplaySolution & vbCrLf & Sitename.PadRight(txtpad) & chrSeparator & chrSeparator & chrSeparator & chrSeparator & chrSeparator & chrSeparator & chrSeparator & transCodei

                        End If

                        DisplaySolution(False, "      ", Sitename, "   ", 1, 0, "  ", "   ", "  ", "  ", "  ", "  ", (chrDots & transCodei).PadLeft(50))

                    End If
                    transCodei = ""
                Else
                    transCodei = transCodei & RowAddress(iAdd)
                End If
            Next
            ' The summary pads the site to 30 and the PO to 20, and right-aligns the new name to
            ' 20. Cost uses "$###.##", so 12.5 shows "$12.5" and 0 shows "$".
            lbxDiagnostics.Items.Add(Sitename.Trim.PadRight(30) & "   " & PONumber.PadRight(20) & "   " & strPrdtsCode & ":   " & RowNewSiteName1.PadLeft(20) & "   " & TransCost.ToString("$###.##"))

        Else
            lbxDiagnostics.Items.Add(Sitename.Trim.PadRight(30) & "   " & PONumber.PadRight(20) & "   " & strPrdtsCode & ":   " & RowNewSiteName1.PadLeft(20) & "   " & TransCost.ToString("$###.##"))

        End If
    End Sub

    ''Route Validation
    Private Function RouteValidation(ByVal CW3StartRoute As Integer, ByVal CW3EndRoute As Integer, ByVal cw3timei As Decimal, ByVal cw3timej As Decimal, ByVal cw3timeij As Decimal, ByVal cw3HrsDay As Decimal, ByVal cw3DrvTm As Decimal, ByVal cwLayover As Boolean) As Integer

        ''Check if hours are exceeded

        If ((CDec(CWRoutes(4, CW3EndRoute)) + CWRoutes(4, CW3StartRoute)) / 60) + cw3timei + cw3timej + cw3timeij > cw3HrsDay And cw3HrsDay <> 24 And cwLayover = False Then
            ' Minutes in CWRoutes(4, ...) for both routes are turned into hours and added to the
            ' three extra times. The result fails against cw3HrsDay unless that is 24 or layover
            ' is allowed. For example, 240 + 180 minutes plus 0.5 + 0.5 + 1 is 9 hours.
            Return -1
        ElseIf ((CDec(CWRoutes(4, CW3EndRoute)) + CWRoutes(4, CW3StartRoute)) / 60) + cw3timei + cw3timej + cw3timeij > sMaxHoursRte Then
            ' sMaxHoursRte is checked even with layover. With the same 9 hours and a cap of 8, the
            ' join is rejected.
            Return -1
        ElseIf ((CDec(CWRoutes(7, CW3EndRoute)) + CWRoutes(7, CW3StartRoute)) / 60) + cw3timei + cw3timej + cw3timeij > cw3DrvTm And cw3DrvTm <> 24 And cwLayover = False Then
            ' Applies the same test to drive time, using CWRoutes(7, ...) against cw3DrvTm, with
            ' the same 24 and layover exemptions.
            Return -1
        ElseIf cwLayover = False AndAlso ((CDec(CWRoutes(4, CW3EndRoute)) + CWRoutes(4, CW3StartRoute)) / 60) + cw3timei + cw3timej + cw3timeij > Math.Min(CDec(CWRoutes(9, CW3EndRoute) / 60), CDec(CWRoutes(9, CW3StartRoute) / 60)) Then
            ' Without layover, the total must also fit within the smaller of the two routes'
            ' CWRoutes(9, ...) limits, converted from minutes to hours.
            Return -1
        Else
            ' Returns 1 only when every check passes. Any failure returns -1.
            Return 1
        End If

    End Function

End Class
