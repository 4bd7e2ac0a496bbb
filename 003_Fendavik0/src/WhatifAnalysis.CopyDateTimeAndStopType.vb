Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

#Region " Classvariables"
#End Region
#Region "CopyExpected Dates and Times"

    ''' <summary>
    ''' Walks every SiteLocation row in table order and uses blUpdate to decide whether to rewrite
    ''' each row whose category code is 32 or 33 and whose region matches mCurrentDisplayRegion. It
    ''' then copies the date boxes (subType "Dates") or the time boxes (subType "Times"). subStart
    ''' and subFinish are row IDs in either order. When both are zero, "modify All sites" takes
    ''' every eligible row and "modify only selected sites" takes only category 33 rows. All edits
    ''' stay in the in-memory table until the single Update at the end.
    ''' </summary>
    Private Sub CopyDates_Times(ByVal subStart As Integer, ByVal subFinish As Integer, ByVal subSelected As String, ByVal subType As String)
        ' 0 leaves the row alone, 1 and 2 rewrite it, and 3 rewrites it and then ends the loop
        ' once that row is done.
        Dim blUpdate As Integer
        Dim xtblSites As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtSiteLocationData As New Database1DataSet.SiteLocationDataTable
        Dim RowCount As Integer = 0
        Dim t2 As Integer
        Dim tString1 As String
        Dim tString2 As String
        Dim intSiteCat As Integer
        Dim TF As Integer = 0

        tString2 = "1"
        Call xtblSites.Fill(dtSiteLocationData)
        t2 = 0
        For Each si_Row As Database1DataSet.SiteLocationRow In dtSiteLocationData.Rows
            t2 = t2 + 1

            ' The category code is read afresh for each row; any code other than 32 or 33 skips
            ' the row entirely, so it is neither edited nor counted.
            intSiteCat = ReadSiteCategory(si_Row.SiteCategories, "SiteCategories")
                If intSiteCat = 32 Or intSiteCat = 33 Then
                    ' Per-row flags are reset here so the previous row's decision, stop-type digit
                    ' or write flag does not carry into this one.
                    blUpdate = 0
                    tString1 = ""
                    TF = 0
                    tString2 = "1"

                    ' Region filter. A trailing * on mCurrentDisplayRegion is dropped and the row
                    ' region must start with the rest, so "NE*" matches "NEW". A leading * means
                    ' the row region must contain the rest, so "*EAST" matches "NORTHEAST". A lone
                    ' * or a blank region matches every row.
                    If si_Row._Region.Trim.TrimEnd("*"c).StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"c)) _
                        Or (mCurrentDisplayRegion.Trim.StartsWith("*") And si_Row._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"c))) _
                        Or mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "" Then
                        ' Range mode marks every row whose ID lies between the two endpoints,
                        ' inclusive and in either order, with 1. So start 12 and finish 7 selects
                        ' IDs 7 through 12, and the loop is never cut short in this mode.
                        If subStart <> 0 And subFinish <> 0 And subSelected = "not a match" Then
                            If subStart <= subFinish Then

                                If si_Row.ID >= subStart And si_Row.ID <= subFinish Then
                                    blUpdate = 1
                                End If
                            Else
                                If subStart >= subFinish Then
                                If si_Row.ID >= subFinish And si_Row.ID <= subStart Then
                                    blUpdate = 1
                                End If
                                End If

                            End If
                        ElseIf subStart = 0 And subFinish = 0 And subSelected = "modify All sites" Then
                            ' This repeats the outer category test, so every row that passed the
                            ' region filter is marked.
                            If intSiteCat = 32 Or intSiteCat = 33 Then blUpdate = 1
                        ElseIf subStart = 0 And subFinish = 0 And subSelected = "modify only selected sites" Then
                            ' Only category 33 rows are marked when the user chose the selected
                            ' stops.
                            If intSiteCat = 33 Then blUpdate = 1
                        Else
                            ' Reached when subSelected names none of the three modes. Equal
                            ' endpoints mark just that one row with 3, so the loop stops right
                            ' after writing it.
                            If subStart = subFinish Then
                                If si_Row.ID = subFinish Then
                                    blUpdate = 3
                                End If
                            Else
                                ' For an ascending range the start row is marked 3 and the rest of
                                ' the range 1. Because 3 ends the loop, rows that come after the
                                ' start row in table order are not visited.
                                If subStart < subFinish Then
                                    If si_Row.ID >= subStart And si_Row.ID <= subFinish Then
                                        If si_Row.ID = subStart Then
                                            blUpdate = 3
                                        Else
                                            blUpdate = 1
                                        End If
                                    End If
                                End If
                                ' For a descending range the finish row, which has the lower ID,
                                ' is marked 3 and the others 2, with the same early exit after the
                                ' row marked 3.
                                If subFinish < subStart Then
                                    If si_Row.ID >= subFinish And si_Row.ID <= subStart Then
                                        If si_Row.ID = subFinish Then
                                            blUpdate = 3
                                        Else
                                            blUpdate = 2
                                        End If
                                    End If
                                End If

                            End If


                        End If

                        ' A marked row is rewritten below; TF records whether any field actually
                        ' changed, so the final count includes only rows that were written.
                        If blUpdate > 0 Then

                            ' NewSiteName5 is packed: character 0 is the stop-type digit,
                            ' characters 1 to 5 the early time, 6 to 10 the late time, and 11
                            ' onward a date. The existing digit is kept when it is 1, 2 or 3;
                            ' otherwise, or when the field is too short, the new text starts with
                            ' "1".
                            If si_Row.NewSiteName5.Length > 1 Then
                                tString2 = si_Row.NewSiteName5(0)
                                If tString2 <> "1" And tString2 <> "2" And tString2 <> "3" Then
                                    tString2 = "1"
                                End If
                            Else
                                tString2 = "1"
                            End If


                            ' The early date goes to Notes and the late date replaces everything
                            ' from character 11 of NewSiteName5. A box is copied only when it is
                            ' neither the placeholder nor empty and IsDate accepts its text.
                            If subType = "Dates" Then

                                ' Both the Notes assignment and TF = 1 belong to the inner
                                ' single-line If, so they run only when IsDate succeeds.
                                If tbxEarlyDate.Text <> "MM/DD/YYYY" And tbxEarlyDate.Text <> "" Then If IsDate(tbxEarlyDate.Text) Then si_Row.Notes = tbxEarlyDate.Text : TF = 1

                                If tbxLateDate.Text <> "MM/DD/YYYY" And tbxLateDate.Text <> "" Then
                                    If IsDate(tbxLateDate.Text) Then


                                        ' Lengths 19 to 21 are 11 characters of digit and times
                                        ' plus a date of 8 to 10 characters (M/D/YYYY up to
                                        ' MM/DD/YYYY). Such a field keeps its digit and times and
                                        ' gets the new date; any other field is rebuilt with a
                                        ' 00:00 to 23:59 window.
                                        If si_Row.NewSiteName5.Length = 19 Or si_Row.NewSiteName5.Length = 20 Or si_Row.NewSiteName5.Length = 21 Then
                                            si_Row.NewSiteName5 = si_Row.NewSiteName5.Remove(11)
                                            si_Row.NewSiteName5 = si_Row.NewSiteName5 + tbxLateDate.Text
                                        Else
                                            si_Row.NewSiteName5 = tString2 + "00:00" + "23:59" + tbxLateDate.Text
                                        End If
                                        TF = 1
                                    End If
                                End If


                            End If
                            ' Exactly one of three cases runs: only the early time filled, only
                            ' the late time filled, or both; with neither filled nothing changes.
                            ' Each case splices the new HH:MM into fixed 5-character slots, which
                            ' is why CopyTimes_Click pads and normalizes the boxes first.
                            If subType = "Times" Then
                            If tbxEarlyTime.Text <> "HH:MM" And tbxEarlyTime.Text <> "" And (tbxLateTime.Text = "HH:MM" Or tbxLateTime.Text = "") Then


                                    ' Substring(6) keeps the late time and the date. For an early
                                    ' time of 07:30, "208:0017:00" plus a date becomes
                                    ' "207:3017:00" plus the same date. A field of any other
                                    ' length is rebuilt with a 23:59 late time and today's date.
                                    If si_Row.NewSiteName5.Length = 19 Or si_Row.NewSiteName5.Length = 20 Or si_Row.NewSiteName5.Length = 21 Then
                                        tString1 = si_Row.NewSiteName5.Substring(6)
                                        si_Row.NewSiteName5 = tString2 + tbxEarlyTime.Text + tString1
                                    Else
                                        si_Row.NewSiteName5 = tString2 + tbxEarlyTime.Text + "23:59" + Today
                                    End If
                                    TF = 1
                            ElseIf tbxLateTime.Text <> "HH:MM" And tbxLateTime.Text <> "" And (tbxEarlyTime.Text = "HH:MM" Or tbxEarlyTime.Text = "") Then
                                    ' Characters 1 to 5 hold the current early time, which is kept
                                    ' while the new late time and the text from character 11 on
                                    ' are put after it. Fields of other lengths get 00:00 as the
                                    ' early time and today's date.
                                    If si_Row.NewSiteName5.Length = 19 Or si_Row.NewSiteName5.Length = 20 Or si_Row.NewSiteName5.Length = 21 Then
                                        tString1 = si_Row.NewSiteName5(1) + si_Row.NewSiteName5(2) + si_Row.NewSiteName5(3) + si_Row.NewSiteName5(4) + si_Row.NewSiteName5(5)
                                        si_Row.NewSiteName5 = tString2 + tString1 + tbxLateTime.Text + si_Row.NewSiteName5.Substring(11)
                                    Else
                                        si_Row.NewSiteName5 = tString2 + "00:00" + tbxLateTime.Text + Today
                                    End If
                                    TF = 1
                            ElseIf tbxLateTime.Text <> "HH:MM" And tbxLateTime.Text <> "" And tbxEarlyTime.Text <> "HH:MM" And tbxEarlyTime.Text <> "" Then
                                ' Both times replace their slots together. The stored date from
                                ' character 11 is kept, or today's date is used when the field is
                                ' not in the packed shape.
                                If si_Row.NewSiteName5.Length = 19 Or si_Row.NewSiteName5.Length = 20 Or si_Row.NewSiteName5.Length = 21 Then
                                    si_Row.NewSiteName5 = tString2 + tbxEarlyTime.Text + tbxLateTime.Text + si_Row.NewSiteName5.Substring(11)
                                Else
                                    si_Row.NewSiteName5 = tString2 + tbxEarlyTime.Text + tbxLateTime.Text + Today
                                End If
                                TF = 1
                            End If
                            End If


                            ' This counts rows, not fields: a row where both dates were copied
                            ' still adds one.
                            If TF > 0 Then
                                RowCount = RowCount + 1
                            End If

                        End If
                    End If
                End If

            ' Checked after the row's edits, so the row marked 3 is itself written before the loop
            ' ends.
            If blUpdate = 3 Then
                Exit For
            End If

        Next
        ' One Update sends every row modified above back to the database; untouched rows are not
        ' written.
        xtblSites.Update(dtSiteLocationData)
        MessageBox.Show("Updated " & RowCount.ToString & " records.")
        ' Releases the adapter and drops the local references once the save and the message are
        ' done.
        If Not xtblSites Is Nothing Then
            xtblSites.Dispose()
            xtblSites.Connection.Close()
            xtblSites = Nothing
            dtSiteLocationData = Nothing
        End If
    End Sub
#End Region

#Region "Show DateTimePicker"
    ''' <summary>
    ''' Clicking a box that holds its placeholder empties it so the user types into a blank field;
    ''' text the user already typed is left as is.
    ''' </summary>
    Private Sub tbxEarlyDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxEarlyDate.MouseClick
        If tbxEarlyDate.Text = "MM/DD/YYYY" Then tbxEarlyDate.Text = ""
        tbxEarlyDate.Focus()
    End Sub
    Private Sub tbxLateDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxLateDate.MouseClick
        If tbxLateDate.Text = "MM/DD/YYYY" Then tbxLateDate.Text = ""
        tbxLateDate.Focus()
    End Sub

    Private Sub tbxEarlyTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxEarlyTime.MouseClick
        If tbxEarlyTime.Text = "HH:MM" Then tbxEarlyTime.Text = ""
        tbxEarlyTime.Focus()
    End Sub
    Private Sub tbxLateTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxLateTime.MouseClick
        If tbxLateTime.Text = "HH:MM" Then tbxLateTime.Text = ""
        tbxLateTime.Focus()
    End Sub

    ''' <summary>
    ''' CStr renders the picked value in the current culture's short date and time. When the text
    ''' contains a slash it is cut four characters after the last slash, which keeps a four-digit
    ''' year and drops the time, so "MM/DD/YYYY hh:mm:ss" becomes "MM/DD/YYYY". If the text ends
    ''' right at the year the box is left unchanged, and a format with no slash shows a message
    ''' instead.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged

        If CStr(DateTimePicker1.Value).Contains("/") Then
            If CStr(DateTimePicker1.Value).Length > CStr(DateTimePicker1.Value).LastIndexOf("/") + 5 Then
                tbxEarlyDate.Text = CStr(DateTimePicker1.Value).Remove(CStr(DateTimePicker1.Value).LastIndexOf("/") + 5)
            End If
        Else

            MessageBox.Show("Enter a Date Value in the format MM/DD/YYYY")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Same trimming as DateTimePicker1, but it feeds the late date box that CopyDates_Times writes
    ''' into NewSiteName5.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        If CStr(DateTimePicker2.Value).Contains("/") Then
            If CStr(DateTimePicker2.Value).Length > CStr(DateTimePicker2.Value).LastIndexOf("/") + 5 Then
                tbxLateDate.Text = CStr(DateTimePicker2.Value).Remove(CStr(DateTimePicker2.Value).LastIndexOf("/") + 5)
            End If
        Else

            MessageBox.Show("Enter a Date Value in the format MM/DD/YYYY")
            Exit Sub
        End If

    End Sub
#End Region


    ''' <summary>
    ''' Normalizes both time boxes to 24-hour HH:MM, because CopyDates_Times splices them into fixed
    ''' 5-character slots. It then copies over the highlighted ID range or asks which sites to
    ''' change.
    ''' </summary>
    Private Sub CopyTimes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyTimes.Click
        Dim intRes As Integer

        Try
            ' A single-digit hour is padded, so "7:30" becomes "07:30". If the colon then sits
            ' anywhere but index 2 or 3, the box is reset to its placeholder, which
            ' CopyDates_Times treats as empty.
            If tbxEarlyTime.Text <> "HH:MM" And tbxEarlyTime.Text <> "" Then
                If tbxEarlyTime.Text.Length > 0 Then
                    If tbxEarlyTime.Text.Contains(":") Then
                        If tbxEarlyTime.Text.IndexOf(":") = 1 Then
                            tbxEarlyTime.Text = "0" & tbxEarlyTime.Text
                        End If
                    End If
                End If
                If tbxEarlyTime.Text.Length >= 3 Then
                    If tbxEarlyTime.Text.IndexOf(":") <> 2 And tbxEarlyTime.Text.IndexOf(":") <> 3 Then tbxEarlyTime.Text = "HH:MM"
                End If
            End If
            ' The suffix is cut at the first "a" of the lowered text and the rest is trimmed, so
            ' "07:30 am" becomes "07:30".
            If tbxEarlyTime.Text.ToLower.Contains("am") Then
                tbxEarlyTime.Text = tbxEarlyTime.Text.Remove(tbxEarlyTime.Text.ToLower.IndexOf("a"))
                tbxEarlyTime.Text = tbxEarlyTime.Text.Trim
                If tbxEarlyTime.Text.StartsWith("12:") Then tbxEarlyTime.Text = "00" & tbxEarlyTime.Text.Substring(2)
            End If
            If tbxEarlyTime.Text.ToLower.Contains("pm") Then
                tbxEarlyTime.Text = tbxEarlyTime.Text.Remove(tbxEarlyTime.Text.ToLower.IndexOf("p"))
                tbxEarlyTime.Text = tbxEarlyTime.Text.Trim
                ' A PM hour becomes hour Mod 12 + 12, e.g. "01:15 PM" gives "13:15" and "12:30 PM"
                ' gives "12:30". AM text loses its suffix and hour 12 becomes 00, so "12:30 AM" gives "00:30".
                tbxEarlyTime.Text = (CInt(tbxEarlyTime.Text(0) & tbxEarlyTime.Text(1)) Mod 12) + 12 & ":" & tbxEarlyTime.Text(3) & tbxEarlyTime.Text(4)
            End If
        Catch ex As Exception
            ' Any failure while parsing resets the box to its placeholder so the copy skips it.
            ' Examples are a non-digit hour reaching CInt, or text too short for the indexed
            ' characters.
            tbxEarlyTime.Text = "HH:MM"
        End Try

        ' The late box follows the same rules as the early box, except that its AM and PM handling
        ' runs only when the box is neither the placeholder nor empty.
        Try
            If tbxLateTime.Text <> "HH:MM" And tbxLateTime.Text <> "" Then
                If tbxLateTime.Text.Length > 0 Then
                    If tbxLateTime.Text.Contains(":") Then
                        If tbxLateTime.Text.IndexOf(":") = 1 Then

                            tbxLateTime.Text = "0" & tbxLateTime.Text
                        End If
                    End If
                    If tbxLateTime.Text.Length >= 3 Then
                        If tbxLateTime.Text.IndexOf(":") <> 2 And tbxLateTime.Text.IndexOf(":") <> 3 Then tbxLateTime.Text = "HH:MM"
                    End If
                End If
                If tbxLateTime.Text.ToLower.Contains("am") Then
                    tbxLateTime.Text = tbxLateTime.Text.Remove(tbxLateTime.Text.ToLower.IndexOf("a"))
                    tbxLateTime.Text = tbxLateTime.Text.Trim
                    If tbxLateTime.Text.StartsWith("12:") Then tbxLateTime.Text = "00" & tbxLateTime.Text.Substring(2)
                End If
                If tbxLateTime.Text.ToLower.Contains("pm") Then
                    tbxLateTime.Text = tbxLateTime.Text.Remove(tbxLateTime.Text.ToLower.IndexOf("p"))
                    tbxLateTime.Text = tbxLateTime.Text.Trim
                    tbxLateTime.Text = (CInt(tbxLateTime.Text(0) & tbxLateTime.Text(1)) Mod 12) + 12 & ":" & tbxLateTime.Text(3) & tbxLateTime.Text(4)
                End If
            End If
        Catch ex As Exception
            tbxLateTime.Text = "HH:MM"
        End Try

        ' intStart and intFinish are the highlighted row IDs; with both set, whether equal or not,
        ' the copy runs in range mode.
        If intStart <> 0 And intFinish <> 0 Then
            If intStart = intFinish Then
                CopyDates_Times(intStart, intFinish, "not a match", "Times")
            Else
                CopyDates_Times(intStart, intFinish, "not a match", "Times")
            End If
        Else
            ' With no range highlighted, Yes (result 6) copies to every category 32 or 33 site, No
            ' (7) only to category 33 sites, and Cancel copies nothing.
            intRes = MessageBox.Show(" Yes - Update ALL Stops?" & ControlChars.CrLf & " No - Update only 'Selected' Stops?" & ControlChars.CrLf & " Cancel", "No Stops have been highlighted", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If intRes = 6 Then
                CopyDates_Times(0, 0, "modify All sites", "Times")
            Else
                If intRes = 7 Then
                    CopyDates_Times(0, 0, "modify only selected sites", "Times")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the stop type chosen by the radio buttons on qualifying category 32 or 33 rows.
    ''' NewSiteName2 and Address get the word Delivery, Pickup or Backhaul, and the first character
    ''' of NewSiteName5 gets 1, 2 or 3, the digit CopyDates_Times keeps. Rows whose NewSiteName2
    ''' contains "Dispatched" are never changed. The radios are tested in the order Delivery,
    ''' Pickup, Backhaul, and with none checked no row changes.
    ''' </summary>
    Private Sub btnCopyStopType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyStopType.Click
        Dim intSiteCat As Integer

        Dim xtblSites As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtSiteLocationData As New Database1DataSet.SiteLocationDataTable
        Dim xtblSitesOriginal As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtSiteLocationDataOriginal As New Database1DataSet.SiteLocationDataTable
        Dim intRowCount As Integer = 0
        Dim result As Integer
        ' Only the table filled through xtblSitesOriginal is edited and saved; the other adapter
        ' and table are released at the end.
        Call xtblSitesOriginal.Fill(dtSiteLocationDataOriginal)
        Call xtblSites.Fill(dtSiteLocationData)

        ' Range mode covers rows between intStart and intFinish inclusive, in either order.
        If intStart <> 0 And intFinish <> 0 Then
            For Each SiteLocationRow As Database1DataSet.SiteLocationRow In dtSiteLocationDataOriginal.Rows
                Dim iSiteID As Integer = SiteLocationRow.ID

                intSiteCat = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories")

                If intStart <= intFinish Then
                    If SiteLocationRow.ID >= intStart And SiteLocationRow.ID <= intFinish Then


                        If intSiteCat = 32 Or intSiteCat = 33 Then
                            If radDelivery.Checked = True Then
                                If Not SiteLocationRow.NewSiteName2.Contains("Dispatched") Then
                                    SiteLocationRow.NewSiteName2 = "Delivery"
                                    SiteLocationRow.Address = "Delivery"
                                    ' Substring(1) keeps the times and date, so only the stop-type
                                    ' digit changes; a field of length 0 or 1 is left as is.
                                    If SiteLocationRow.NewSiteName5.Length > 1 Then
                                        SiteLocationRow.NewSiteName5 = "1" & SiteLocationRow.NewSiteName5.Substring(1)
                                    End If
                                    ' Counts each row written; dispatched rows are skipped and not
                                    ' counted.
                                    intRowCount = intRowCount + 1
                                End If

                            Else
                                If radPickUp.Checked = True Then
                                    If Not SiteLocationRow.NewSiteName2.Contains("Dispatched") Then
                                        SiteLocationRow.NewSiteName2 = "Pickup"
                                        SiteLocationRow.Address = "Pickup"
                                        If SiteLocationRow.NewSiteName5.Length > 1 Then
                                            SiteLocationRow.NewSiteName5 = "2" & SiteLocationRow.NewSiteName5.Substring(1)
                                        End If
                                        intRowCount = intRowCount + 1
                                    End If
                                Else
                                    If radBackhaul.Checked = True Then
                                        If Not SiteLocationRow.NewSiteName2.Contains("Dispatched") Then
                                            SiteLocationRow.NewSiteName2 = "Backhaul"
                                            SiteLocationRow.Address = "Backhaul"
                                            If SiteLocationRow.NewSiteName5.Length > 1 Then
                                                SiteLocationRow.NewSiteName5 = "3" & SiteLocationRow.NewSiteName5.Substring(1)
                                            End If
                                            intRowCount = intRowCount + 1
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If


                    ' The loop stops at the first ID beyond the upper end, intFinish, so rows
                    ' later in table order are not visited.
                    If iSiteID > intFinish Then
                        Exit For
                    End If

                Else
                    ' In a descending selection intStart is the upper bound and intFinish the
                    ' lower, with the same per-row edits as above.
                    If SiteLocationRow.ID <= intStart And SiteLocationRow.ID >= intFinish Then

                        If intSiteCat = 32 Or intSiteCat = 33 Then
                            If radDelivery.Checked = True Then
                                If Not SiteLocationRow.NewSiteName2.Contains("Dispatched") Then
                                    SiteLocationRow.NewSiteName2 = "Delivery"
                                    SiteLocationRow.Address = "Delivery"
                                    If SiteLocationRow.NewSiteName5.Length > 1 Then
                                        SiteLocationRow.NewSiteName5 = "1" & SiteLocationRow.NewSiteName5.Substring(1)
                                    End If
                                    intRowCount = intRowCount + 1
                                End If
                            Else
                                If radPickUp.Checked = True Then
                                    If Not SiteLocationRow.NewSiteName2.Contains("Dispatched") Then
                                        SiteLocationRow.NewSiteName2 = "Pickup"
                                        SiteLocationRow.Address = "Pickup"
                                        If SiteLocationRow.NewSiteName5.Length > 1 Then
                                            SiteLocationRow.NewSiteName5 = "2" & SiteLocationRow.NewSiteName5.Substring(1)
                                        End If
                                        intRowCount = intRowCount + 1
                                    End If
                                Else
                                    If radBackhaul.Checked = True Then
                                        If Not SiteLocationRow.NewSiteName2.Contains("Dispatched") Then
                                            SiteLocationRow.NewSiteName2 = "Backhaul"
                                            SiteLocationRow.Address = "Backhaul"
                                            If SiteLocationRow.NewSiteName5.Length > 1 Then
                                                SiteLocationRow.NewSiteName5 = "3" & SiteLocationRow.NewSiteName5.Substring(1)
                                            End If
                                            intRowCount = intRowCount + 1
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If


                    ' The upper bound here is intStart, so the loop stops at the first ID past it.
                    If iSiteID > intStart Then
                        Exit For
                    End If

                End If

            Next
            xtblSitesOriginal.Update(dtSiteLocationDataOriginal)
        Else
            ' Yes (6) edits every category 32 or 33 row and No (7) only category 33 rows, both
            ' scanning the whole table. Cancel leaves the table untouched, and the count message
            ' below then shows 0.
            result = MessageBox.Show("Yes - Update ALL Stops? " & ControlChars.CrLf & " No - Update only 'Selected' Stops?" & ControlChars.CrLf & " Cancel", "No Stops have been highlighted", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If result = 6 Then
                For Each SiteLocationRow As Database1DataSet.SiteLocationRow In dtSiteLocationDataOriginal.Rows
                    intSiteCat = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories")
                    If intSiteCat = 32 Or intSiteCat = 33 Then
                        If radDelivery.Checked = True Then
                            If Not SiteLocationRow.NewSiteName2.Contains("Dispatched") Then
                                SiteLocationRow.NewSiteName2 = "Delivery"
                                SiteLocationRow.Address = "Delivery"
                                If SiteLocationRow.NewSiteName5.Length > 1 Then
                                    SiteLocationRow.NewSiteName5 = "1" & SiteLocationRow.NewSiteName5.Substring(1)
                                End If
                                intRowCount = intRowCount + 1
                            End If
                        Else
                            If radPickUp.Checked = True Then
                                If Not SiteLocationRow.NewSiteName2.Contains("Dispatched") Then
                                    SiteLocationRow.NewSiteName2 = "Pickup"
                                    SiteLocationRow.Address = "Pickup"
                                    If SiteLocationRow.NewSiteName5.Length > 1 Then
                                        SiteLocationRow.NewSiteName5 = "2" & SiteLocationRow.NewSiteName5.Substring(1)
                                    End If
                                    intRowCount = intRowCount + 1
                                End If
                            Else
                                If radBackhaul.Checked = True Then
                                    If Not SiteLocationRow.NewSiteName2.Contains("Dispatched") Then
                                        SiteLocationRow.NewSiteName2 = "Backhaul"
                                        SiteLocationRow.Address = "Backhaul"
                                        If SiteLocationRow.NewSiteName5.Length > 1 Then
                                            SiteLocationRow.NewSiteName5 = "3" & SiteLocationRow.NewSiteName5.Substring(1)
                                        End If
                                        intRowCount = intRowCount + 1
                                    End If
                                End If
                            End If
                        End If

                    End If
                Next
                xtblSitesOriginal.Update(dtSiteLocationDataOriginal)
            Else
                If result = 7 Then
                    For Each SiteLocationRow As Database1DataSet.SiteLocationRow In dtSiteLocationDataOriginal.Rows
                        intSiteCat = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories")
                        ' Only category 33 rows, the same set as the "modify only selected sites"
                        ' mode of CopyDates_Times.
                        If intSiteCat = 33 Then
                            If radDelivery.Checked = True Then
                                If Not SiteLocationRow.NewSiteName2.Contains("Dispatched") Then
                                    SiteLocationRow.NewSiteName2 = "Delivery"
                                    SiteLocationRow.Address = "Delivery"
                                    If SiteLocationRow.NewSiteName5.Length > 1 Then
                                        SiteLocationRow.NewSiteName5 = "1" & SiteLocationRow.NewSiteName5.Substring(1)
                                    End If
                                    intRowCount = intRowCount + 1
                                End If
                            Else
                                If radPickUp.Checked = True Then
                                    If Not SiteLocationRow.NewSiteName2.Contains("Dispatched") Then
                                        SiteLocationRow.NewSiteName2 = "Pickup"
                                        SiteLocationRow.Address = "Pickup"
                                        If SiteLocationRow.NewSiteName5.Length > 1 Then
                                            SiteLocationRow.NewSiteName5 = "2" & SiteLocationRow.NewSiteName5.Substring(1)
                                        End If
                                        intRowCount = intRowCount + 1
                                    End If
                                Else
                                    If radBackhaul.Checked = True Then
                                        If Not SiteLocationRow.NewSiteName2.Contains("Dispatched") Then
                                            SiteLocationRow.NewSiteName2 = "Backhaul"
                                            SiteLocationRow.Address = "Backhaul"
                                            If SiteLocationRow.NewSiteName5.Length > 1 Then
                                                SiteLocationRow.NewSiteName5 = "3" & SiteLocationRow.NewSiteName5.Substring(1)
                                            End If
                                            intRowCount = intRowCount + 1
                                        End If
                                    End If
                                End If
                            End If

                        End If
                    Next
                    xtblSitesOriginal.Update(dtSiteLocationDataOriginal)
                End If
            End If

        End If
        ' Shown for every outcome, including Cancel; the copy-region box is cleared afterwards.
        MessageBox.Show("Updated " & intRowCount.ToString & " records.")
        tbxCopyRegion.Text = ""
        If Not xtblSites Is Nothing Then
            xtblSites.Dispose()
            xtblSites.Connection.Close()
            xtblSites = Nothing
            dtSiteLocationData = Nothing
        End If
    End Sub

#Region "FSC"

    ''' <summary>
    ''' Writes the FSC percentage text into the Latitude column of category 0 or 1 rows whose
    ''' NewSiteName does not contain "DEFAULTS". It works over the highlighted ID range or, after a
    ''' Yes confirmation, over the whole table. The box is checked only when the first qualifying
    ''' row is reached. If it is empty, whitespace or contains a % sign, a message is shown and the
    ''' loop ends, so no row changes and the count reads 0.
    ''' </summary>
    Private Sub btnFSC_Percent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFSC_Percent.Click

        Dim xtblSites As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtSiteLocationData As New Database1DataSet.SiteLocationDataTable

        Dim xtblSitesOriginal As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtSiteLocationDataOriginal As New Database1DataSet.SiteLocationDataTable

        Dim intStartCell, intSiteCat As Integer
        Dim intRowCount As Integer = 0

        Call xtblSitesOriginal.Fill(dtSiteLocationDataOriginal)
        Call xtblSites.Fill(dtSiteLocationData)


        objSiteList = New SiteList
        If intStart <> 0 And intFinish <> 0 Then
            For Each SiteLocationRow As Database1DataSet.SiteLocationRow In dtSiteLocationDataOriginal.Rows

                intStartCell = SiteLocationRow.ID
                intSiteCat = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories")
                ' Both orders of the range are accepted; unlike the stop-type copy there is no
                ' early exit, so every row is scanned.
                If intStart <= intFinish Then
                    If SiteLocationRow.ID >= intStart And SiteLocationRow.ID <= intFinish Then


                        If (intSiteCat = 1 Or intSiteCat = 0) And Not SiteLocationRow.NewSiteName.Contains("DEFAULTS") Then

                            If Not String.IsNullOrEmpty(tbxFSC_Percent.Text) And Not String.IsNullOrWhiteSpace(tbxFSC_Percent.Text) Then
                                If tbxFSC_Percent.Text.Contains("%") Then
                                    MessageBox.Show("Enter FSC Percentage.  DO NOT Enter a Percent Sign.")
                                    Exit For
                                Else
                                    ' The box text is stored as typed, for example 12.5, with no
                                    ' range check.
                                    SiteLocationRow.Latitude = tbxFSC_Percent.Text
                                    intRowCount = intRowCount + 1
                                End If
                            Else
                                MessageBox.Show("Enter FSC Percentage.  DO NOT Enter a Percent Sign.")
                                Exit For
                            End If
                        End If
                    End If
                Else
                    If SiteLocationRow.ID <= intStart And SiteLocationRow.ID >= intFinish Then
                        If (intSiteCat = 1 Or intSiteCat = 0) And Not SiteLocationRow.NewSiteName.Contains("DEFAULTS") Then
                            If Not String.IsNullOrEmpty(tbxFSC_Percent.Text) And Not String.IsNullOrWhiteSpace(tbxFSC_Percent.Text) Then

                                If tbxFSC_Percent.Text.Contains("%") Then
                                    MessageBox.Show("Enter FSC Percentage.  DO NOT Enter a Percent Sign.")
                                    Exit For
                                Else
                                    SiteLocationRow.Latitude = tbxFSC_Percent.Text
                                    intRowCount = intRowCount + 1
                                End If
                            Else
                                MessageBox.Show("Enter FSC Percentage.  DO NOT Enter a Percent Sign.")
                                Exit For
                            End If
                        End If
                    End If
                End If

            Next
            xtblSitesOriginal.Update(dtSiteLocationDataOriginal)
        Else
            ' Yes edits every qualifying row in the table; No skips both the edit and the save,
            ' and 0 is reported.
            If MessageBox.Show("You have not selected any rates.  Modify ALL rates?", "LogOff Message", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                For Each SiteLocationRow As Database1DataSet.SiteLocationRow In dtSiteLocationDataOriginal.Rows

                    intStartCell = SiteLocationRow.ID
                    intSiteCat = ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories")
                    If (intSiteCat = 1 Or intSiteCat = 0) And Not SiteLocationRow.NewSiteName.Contains("DEFAULTS") Then
                        If Not String.IsNullOrEmpty(tbxFSC_Percent.Text) And Not String.IsNullOrWhiteSpace(tbxFSC_Percent.Text) Then
                            If tbxFSC_Percent.Text.Contains("%") Then
                                MessageBox.Show("Enter FSC Percentage.  DO NOT Enter a Percent Sign.")
                                Exit For
                            Else
                                SiteLocationRow.Latitude = tbxFSC_Percent.Text
                                intRowCount = intRowCount + 1
                            End If
                        Else
                            MessageBox.Show("Enter FSC Percentage.  DO NOT Enter a Percent Sign.")
                            Exit For

                        End If
                    End If
                Next
                xtblSitesOriginal.Update(dtSiteLocationDataOriginal)
            End If
        End If
        ' Reports rows written, which is 0 when validation stopped the loop at the first
        ' qualifying row.
        MessageBox.Show("Updated " & intRowCount.ToString & " records.")
        If Not xtblSites Is Nothing Then
            xtblSites.Dispose()
            xtblSites.Connection.Close()
            xtblSites = Nothing
            dtSiteLocationData = Nothing
        End If
    End Sub
#End Region
End Class
