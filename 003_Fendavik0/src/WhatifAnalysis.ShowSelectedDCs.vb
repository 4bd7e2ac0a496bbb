Imports Fendavik._0.Database1DataSetTableAdapters
Imports Microsoft.VisualBasic.FileIO
Imports Fendavik._0.DatabaseDataSetTableAdapters
Imports Fendavik._0.DatabaseDataSet
Imports Fendavik._0.Database1DataSet

Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

#Region "Show DC Locations"

    ''' <summary>
    ''' Reads every site row. For each row whose status is 16 or 17, it shows and colours the marker
    ''' of every box whose text names that site, ticking the box where the rule below requires. It
    ''' writes 817 for a ticked match and 816 for an unticked one back into the row, shows the
    ''' number of ticked matches on the main form, and saves all rows with one Update call. It sets
    ''' control properties directly, so it has to run on the thread that owns the controls.
    ''' </summary>
    Private Sub ShowSelectedDCs()
        ' The adapter and table are created fresh on each call, so no rows or pending changes
        ' carry over between passes. The final Update saves through this adapter only.
        Dim SiteLocationTableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        ' Rows are typed SiteLocationRow objects in this table. Assigning SiteCategories changes
        ' the row in place, and that is what the later Update sends to the database.
        Dim SiteLocationData As New Database1DataSet.SiteLocationDataTable
        ' i only drives the flag-reset loop. CheckBoxStatus is overwritten for every row before it
        ' is tested, so no value carries from one row to the next.
        Dim i, CheckBoxStatus, TempCurrentDC As Integer

        ' FilePath is not declared in this method, so this assignment changes a value seen outside
        ' it. The same value is the prefix for both marker images loaded below.
        FilePath = FilePath_Definition(BlueColor)

        ' An empty result skips everything: no read, no markers, no count and no save.
        ' txtNumberSites then keeps whatever text it had before.
        If FilePath <> "" Then

            ' Fill loads the whole table into the new, empty DataTable. Markers therefore follow
            ' the database as it stands at this call, not the state left by an earlier pass.
            SiteLocationTableAdapter.Fill(SiteLocationData)

            ' Every found flag from 0 to 270 is cleared before the scan, so afterwards a True
            ' means that box matched a row during this pass. foundCityState needs an upper bound
            ' of at least 270, or this loop throws IndexOutOfRangeException.
            For i = 0 To 270
                ' Only the flags are reset here; markers and ticks are left as they are. After
                ' this loop a marker can be visible while its flag is False, until a row matches
                ' that box again in the scan below.
                foundCityState(i) = False
            Next

            ' The count is reset on each call, so the number shown covers this pass only.
            CurrentDCCount = 0
            ' TempCurrentDC counts every row with status 16 or 17, whether or not a box matches
            ' it. CurrentDCCount only counts ticked matches. Example: 5 qualifying rows, 2 of them
            ' matched by ticked boxes, give 5 here and 2 there.
            TempCurrentDC = 0

            ' Each qualifying row is tested against all 127 boxes (0 to 60 and 200 to 265). Work
            ' therefore grows as rows times boxes, plus one image load per match.
            For Each UpdateRow As Database1DataSet.SiteLocationRow In SiteLocationData.Rows

                ' The result is only compared with 16 and 17. Matched rows then have
                ' SiteCategories overwritten with 816 or 817, and that stored value is what the
                ' next call reads back.
                CheckBoxStatus = ReadSiteCategory(UpdateRow.SiteCategories, "SiteCategories")

                ' Only rows whose status reads as 16 or 17 take part. Any other row is skipped
                ' entirely: it is not counted, no marker is touched, and its SiteCategories is
                ' saved as it was read.
                If CheckBoxStatus = 16 Or CheckBoxStatus = 17 Then
                    ' The increment happens before any matching, so a qualifying row that no box
                    ' names still adds one.
                    TempCurrentDC += 1
                    ' A row matches when City and State joined by a single space equal the box
                    ' text, or when City alone equals it. Example: City "Alpha" with State "BC"
                    ' matches a box reading "Alpha BC" or "Alpha", but not "Alpha, BC" or "Alpha
                    ' BC" with two spaces. Case handling follows the file's Option Compare
                    ' setting. VB's Or does not short-circuit, so both comparisons run every time.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox0.Text Or UpdateRow.City = CheckBox0.Text Then
                        ' The flag is set before the tick decision, so it is True for a matched
                        ' box whether that box ends ticked or unticked.
                        foundCityState(0) = True
                        ' Markers are only ever made visible here, never hidden. A marker shown on
                        ' an earlier pass stays visible even if its row no longer matches or no
                        ' longer reads as 16 or 17.
                        PictureBox0.Visible = True
                        ' Read together, this condition is true when the box is already ticked, or
                        ' when the row's status is 17 and CheckBox_Checked is False. While
                        ' CheckBox_Checked is True, a status of 17 cannot tick a box on its own,
                        ' so an untick made on screen survives and is written back as 816.
                        ' Example: status 17, box unticked and flag False gives a tick, 817 and a
                        ' green marker. The same row with the flag True gives 816 and a blue
                        ' marker.
                        If CheckBox0.Checked Or (CheckBoxStatus = 17 And Not CheckBox0.Checked And CheckBox_Checked = False) Then
                            ' Assigning Checked raises the box's CheckedChanged event when the
                            ' value actually changes. Any handler on that event therefore runs
                            ' inside this loop, before the row is updated and before Update is
                            ' called. A box that is already ticked gets the same value and raises
                            ' nothing.
                            CheckBox0.Checked = True
                            ' Every matching block overwrites the row's SiteCategories. If two
                            ' boxes carry the same text, the block further down this method
                            ' decides what is saved, and each ticked one still adds one to
                            ' CurrentDCCount. A qualifying row that matches no box keeps the
                            ' SiteCategories it was read with.
                            UpdateRow.SiteCategories = 817
                            ' CurrentDCCount counts ticked matches, not distinct rows. One row
                            ' matched by two ticked boxes adds 2, and a row that matches no box
                            ' adds nothing. Example: rows matching CheckBox0, CheckBox5 and
                            ' CheckBox200, all ticked, leave it at 3.
                            CurrentDCCount += 1
                            ' The image path is FilePath and GreenColor joined with nothing
                            ' between them, so any path separator has to be inside one of the two
                            ' strings. Image.FromFile throws when the file is missing or is not a
                            ' readable image. That leaves the method before the count, the flag
                            ' reset and the save.
                            SetMarkerImage(PictureBox0, FilePath & GreenColor)
                        Else
                            ' An unticked match always stores 816, replacing whatever value the
                            ' row was read with, including 17 rows.
                            UpdateRow.SiteCategories = 816
                            ' Blue marks a site that is shown but not ticked. BlueColor is also
                            ' the value passed to FilePath_Definition at the top, so both depend
                            ' on it.
                            SetMarkerImage(PictureBox0, FilePath & BlueColor)
                        End If
                    End If
                    ' Each block is a separate If, not ElseIf, so a row keeps being tested against
                    ' later boxes after it has matched one. This is what lets one row drive
                    ' several boxes that share the same text.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox1.Text Or UpdateRow.City = CheckBox1.Text Then
                        foundCityState(1) = True
                        PictureBox1.Visible = True
                        If CheckBox1.Checked Or (CheckBoxStatus = 17 And Not CheckBox1.Checked And CheckBox_Checked = False) Then
                            ' A tick set here holds for the rest of the pass. A later row that
                            ' also matches CheckBox1 finds Checked already True, so it takes the
                            ' green branch whatever its status. Example: two rows with City Birch,
                            ' read as 17 and then 16, against a box reading Birch both store 817
                            ' and add 2 to the count.
                            CheckBox1.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            ' The file is loaded from disk again on every match, so a box matched
                            ' by three rows loads an image three times. The colour left on
                            ' PictureBox1 comes from the last matching row. A blue load from an
                            ' unticked row is replaced by green once a later row ticks the box.
                            SetMarkerImage(PictureBox1, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox1, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox2.Text Or UpdateRow.City = CheckBox2.Text Then
                        ' Box, marker and flag in each block share one index, here 2. A block that
                        ' mixed indexes would flag or show a different site from the one whose
                        ' text it compared, and nothing in the method would notice.
                        foundCityState(2) = True
                        PictureBox2.Visible = True
                        If CheckBox2.Checked Or (CheckBoxStatus = 17 And Not CheckBox2.Checked And CheckBox_Checked = False) Then
                            CheckBox2.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox2, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox2, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox3.Text Or UpdateRow.City = CheckBox3.Text Then
                        foundCityState(3) = True
                        ' The marker is made visible before its image is loaded. If the load for
                        ' PictureBox3 throws, the marker is already visible and keeps its previous
                        ' background, because SetMarkerImage only replaces the image after a
                        ' successful load.
                        PictureBox3.Visible = True
                        If CheckBox3.Checked Or (CheckBoxStatus = 17 And Not CheckBox3.Checked And CheckBox_Checked = False) Then
                            CheckBox3.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox3, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox3, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox4.Text Or UpdateRow.City = CheckBox4.Text Then
                        foundCityState(4) = True
                        PictureBox4.Visible = True
                        ' A status of 16 can never satisfy the bracketed part, so for such a row
                        ' only an existing tick on CheckBox4 leads to 817. Example: status 16 with
                        ' the box unticked gives 816 and a blue marker, whatever CheckBox_Checked
                        ' holds.
                        If CheckBox4.Checked Or (CheckBoxStatus = 17 And Not CheckBox4.Checked And CheckBox_Checked = False) Then
                            CheckBox4.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox4, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox4, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox5.Text Or UpdateRow.City = CheckBox5.Text Then
                        foundCityState(5) = True
                        PictureBox5.Visible = True
                        ' When the box is already ticked, the left operand alone makes the
                        ' condition true and CheckBox_Checked has no effect. Example: status 17,
                        ' CheckBox5 ticked and the flag True still give 817 and a green marker.
                        If CheckBox5.Checked Or (CheckBoxStatus = 17 And Not CheckBox5.Checked And CheckBox_Checked = False) Then
                            CheckBox5.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox5, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox5, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox6.Text Or UpdateRow.City = CheckBox6.Text Then
                        foundCityState(6) = True
                        PictureBox6.Visible = True
                        If CheckBox6.Checked Or (CheckBoxStatus = 17 And Not CheckBox6.Checked And CheckBox_Checked = False) Then
                            ' This method never clears a tick, so ticks last between calls. A box
                            ' left ticked by an earlier pass, or ticked on screen, turns every
                            ' qualifying row that matches it into 817 on this pass.
                            CheckBox6.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox6, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox6, FilePath & BlueColor)
                        End If
                    End If
                    ' A box that names the city with a different state does not match. Example: a
                    ' box reading Cedar DE against City Cedar with State BC fails the joined test,
                    ' since Cedar BC differs, and fails the City test, since Cedar DE is not
                    ' Cedar. That row leaves CheckBox7 and its marker untouched.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox7.Text Or UpdateRow.City = CheckBox7.Text Then
                        foundCityState(7) = True
                        PictureBox7.Visible = True
                        If CheckBox7.Checked Or (CheckBoxStatus = 17 And Not CheckBox7.Checked And CheckBox_Checked = False) Then
                            CheckBox7.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox7, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox7, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox8.Text Or UpdateRow.City = CheckBox8.Text Then
                        foundCityState(8) = True
                        PictureBox8.Visible = True
                        ' One qualifying row with status 17 ticks every unticked box it matches
                        ' while CheckBox_Checked is False. Example: City Dune, State BC against
                        ' CheckBox8 reading Dune BC and another box reading Dune adds 2 to the
                        ' count and leaves 817 in the row.
                        If CheckBox8.Checked Or (CheckBoxStatus = 17 And Not CheckBox8.Checked And CheckBox_Checked = False) Then
                            CheckBox8.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox8, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox8, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox9.Text Or UpdateRow.City = CheckBox9.Text Then
                        foundCityState(9) = True
                        PictureBox9.Visible = True
                        If CheckBox9.Checked Or (CheckBoxStatus = 17 And Not CheckBox9.Checked And CheckBox_Checked = False) Then
                            CheckBox9.Checked = True
                            UpdateRow.SiteCategories = 817
                            ' CurrentDCCount is not declared in this method. If the image load
                            ' right after this increment throws, the field keeps the partial count
                            ' of this pass, while the text box still shows the count from the last
                            ' pass that finished.
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox9, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox9, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox10.Text Or UpdateRow.City = CheckBox10.Text Then
                        foundCityState(10) = True
                        PictureBox10.Visible = True
                        If CheckBox10.Checked Or (CheckBoxStatus = 17 And Not CheckBox10.Checked And CheckBox_Checked = False) Then
                            CheckBox10.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox10, FilePath & GreenColor)
                        Else
                            ' With CheckBox_Checked True, a status 17 row that matches an unticked
                            ' CheckBox10 lands here. The row value becomes 816, the box stays
                            ' unticked, and the save at the end writes that 816.
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox10, FilePath & BlueColor)
                        End If
                    End If
                    ' The box text is read at each comparison. If CheckBox11.Text differs between
                    ' calls, the box matches different rows: a row that matched the old text no
                    ' longer sets flag 11 or touches this marker.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox11.Text Or UpdateRow.City = CheckBox11.Text Then
                        foundCityState(11) = True
                        PictureBox11.Visible = True
                        If CheckBox11.Checked Or (CheckBoxStatus = 17 And Not CheckBox11.Checked And CheckBox_Checked = False) Then
                            CheckBox11.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox11, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox11, FilePath & BlueColor)
                        End If
                    End If
                    ' Rows are visited in the order the table holds them after Fill. When a status
                    ' 17 row and a status 16 row both match an unticked CheckBox12, that order
                    ' decides the outcome: 17 first ticks the box and both store 817, while 16
                    ' first stores 816 for that row before the tick.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox12.Text Or UpdateRow.City = CheckBox12.Text Then
                        foundCityState(12) = True
                        PictureBox12.Visible = True
                        If CheckBox12.Checked Or (CheckBoxStatus = 17 And Not CheckBox12.Checked And CheckBox_Checked = False) Then
                            CheckBox12.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox12, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox12, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox13.Text Or UpdateRow.City = CheckBox13.Text Then
                        foundCityState(13) = True
                        PictureBox13.Visible = True
                        If CheckBox13.Checked Or (CheckBoxStatus = 17 And Not CheckBox13.Checked And CheckBox_Checked = False) Then
                            CheckBox13.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            ' SetMarkerImage disposes the previous background of PictureBox13 once
                            ' the new bitmap is in place. Repeated matches in one pass therefore
                            ' replace the marker image several times without piling up bitmaps on
                            ' this box.
                            SetMarkerImage(PictureBox13, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox13, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox14.Text Or UpdateRow.City = CheckBox14.Text Then
                        foundCityState(14) = True
                        PictureBox14.Visible = True
                        If CheckBox14.Checked Or (CheckBoxStatus = 17 And Not CheckBox14.Checked And CheckBox_Checked = False) Then
                            CheckBox14.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox14, FilePath & GreenColor)
                        Else
                            ' Writing 816 neither unticks CheckBox14 nor hides PictureBox14. The
                            ' row value and the blue marker are the only record that the site is
                            ' shown but not selected.
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox14, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox15.Text Or UpdateRow.City = CheckBox15.Text Then
                        foundCityState(15) = True
                        PictureBox15.Visible = True
                        ' Worked case for CheckBox15: status 16, box unticked and CheckBox_Checked
                        ' False give False Or (False And True And True), which is False, so the
                        ' row takes the Else branch and stores 816.
                        If CheckBox15.Checked Or (CheckBoxStatus = 17 And Not CheckBox15.Checked And CheckBox_Checked = False) Then
                            CheckBox15.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox15, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox15, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox16.Text Or UpdateRow.City = CheckBox16.Text Then
                        foundCityState(16) = True
                        PictureBox16.Visible = True
                        If CheckBox16.Checked Or (CheckBoxStatus = 17 And Not CheckBox16.Checked And CheckBox_Checked = False) Then
                            CheckBox16.Checked = True
                            ' Assigning a value marks the row as modified in the DataTable. Rows
                            ' that no block touches stay unchanged, and the single Update at the
                            ' end only issues commands for rows whose state shows a change.
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox16, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox16, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox17.Text Or UpdateRow.City = CheckBox17.Text Then
                        ' foundCityState is not declared in this method, so flag 17 stays True
                        ' after the method returns until the next call's reset loop clears it.
                        ' Code reading the flags sees the last scan, or a partial one if an image
                        ' load threw.
                        foundCityState(17) = True
                        PictureBox17.Visible = True
                        If CheckBox17.Checked Or (CheckBoxStatus = 17 And Not CheckBox17.Checked And CheckBox_Checked = False) Then
                            CheckBox17.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox17, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox17, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox18.Text Or UpdateRow.City = CheckBox18.Text Then
                        foundCityState(18) = True
                        PictureBox18.Visible = True
                        If CheckBox18.Checked Or (CheckBoxStatus = 17 And Not CheckBox18.Checked And CheckBox_Checked = False) Then
                            CheckBox18.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            ' FilePath is assigned once at the top of this method, so every green
                            ' and blue load in the scan uses the same prefix. Only the file name
                            ' appended to it differs between the two branches.
                            SetMarkerImage(PictureBox18, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox18, FilePath & BlueColor)
                        End If
                    End If
                    ' A row can reach several boxes through different tests. Example: City Elm
                    ' with State BC matches CheckBox19 reading Elm BC through the joined test, and
                    ' a box reading Elm through the City test, so both blocks run for that row.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox19.Text Or UpdateRow.City = CheckBox19.Text Then
                        foundCityState(19) = True
                        PictureBox19.Visible = True
                        If CheckBox19.Checked Or (CheckBoxStatus = 17 And Not CheckBox19.Checked And CheckBox_Checked = False) Then
                            CheckBox19.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox19, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox19, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox20.Text Or UpdateRow.City = CheckBox20.Text Then
                        foundCityState(20) = True
                        PictureBox20.Visible = True
                        If CheckBox20.Checked Or (CheckBoxStatus = 17 And Not CheckBox20.Checked And CheckBox_Checked = False) Then
                            ' Once set here, the tick carries into later calls. From then on any
                            ' qualifying row matching CheckBox20 takes the green branch on the
                            ' left operand alone, even while CheckBox_Checked is True.
                            CheckBox20.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox20, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox20, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox21.Text Or UpdateRow.City = CheckBox21.Text Then
                        foundCityState(21) = True
                        PictureBox21.Visible = True
                        If CheckBox21.Checked Or (CheckBoxStatus = 17 And Not CheckBox21.Checked And CheckBox_Checked = False) Then
                            CheckBox21.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox21, FilePath & GreenColor)
                        Else
                            ' Reaching this branch after an earlier block wrote 817 into the same
                            ' row replaces it with 816. Example: a status 16 row matching a ticked
                            ' CheckBox3 and an unticked CheckBox21 is saved as 816 and still adds
                            ' 1 to the count.
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox21, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox22.Text Or UpdateRow.City = CheckBox22.Text Then
                        foundCityState(22) = True
                        PictureBox22.Visible = True
                        If CheckBox22.Checked Or (CheckBoxStatus = 17 And Not CheckBox22.Checked And CheckBox_Checked = False) Then
                            CheckBox22.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            ' Green is loaded after the tick, the row value and the count have
                            ' already changed. A failed load here leaves CheckBox22 ticked on
                            ' screen while the database keeps its earlier value, since the save at
                            ' the end is not reached.
                            SetMarkerImage(PictureBox22, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox22, FilePath & BlueColor)
                        End If
                    End If
                    ' Equality is exact, not a prefix or substring test. A box reading Fir does
                    ' not match City Fir Hill, while a box reading Fir Hill matches that row
                    ' through the City test.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox23.Text Or UpdateRow.City = CheckBox23.Text Then
                        foundCityState(23) = True
                        PictureBox23.Visible = True
                        If CheckBox23.Checked Or (CheckBoxStatus = 17 And Not CheckBox23.Checked And CheckBox_Checked = False) Then
                            CheckBox23.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox23, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox23, FilePath & BlueColor)
                        End If
                    End If
                    ' Spaces in the data are compared as stored. City Gale with a trailing space
                    ' and State BC joins to Gale, two spaces, BC, which matches neither a box
                    ' reading Gale BC nor one reading Gale.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox24.Text Or UpdateRow.City = CheckBox24.Text Then
                        foundCityState(24) = True
                        PictureBox24.Visible = True
                        If CheckBox24.Checked Or (CheckBoxStatus = 17 And Not CheckBox24.Checked And CheckBox_Checked = False) Then
                            CheckBox24.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox24, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox24, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox25.Text Or UpdateRow.City = CheckBox25.Text Then
                        foundCityState(25) = True
                        PictureBox25.Visible = True
                        ' Worked case with CheckBox_Checked True: status 17 and CheckBox25
                        ' unticked give False Or (True And True And False), which is False, so the
                        ' row takes the Else branch.
                        If CheckBox25.Checked Or (CheckBoxStatus = 17 And Not CheckBox25.Checked And CheckBox_Checked = False) Then
                            CheckBox25.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox25, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox25, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox26.Text Or UpdateRow.City = CheckBox26.Text Then
                        foundCityState(26) = True
                        PictureBox26.Visible = True
                        If CheckBox26.Checked Or (CheckBoxStatus = 17 And Not CheckBox26.Checked And CheckBox_Checked = False) Then
                            CheckBox26.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox26, FilePath & GreenColor)
                        Else
                            ' When every matching box ends in this branch, the pass can show a
                            ' count of 0 while markers such as PictureBox26 are visible in blue. A
                            ' zero count does not mean that no site was matched.
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox26, FilePath & BlueColor)
                        End If
                    End If
                    ' The joined string is built afresh in every block, so one qualifying row
                    ' costs 127 concatenations and 254 comparisons even when it matches nothing.
                    ' Rows with any other status skip all of them.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox27.Text Or UpdateRow.City = CheckBox27.Text Then
                        foundCityState(27) = True
                        PictureBox27.Visible = True
                        If CheckBox27.Checked Or (CheckBoxStatus = 17 And Not CheckBox27.Checked And CheckBox_Checked = False) Then
                            CheckBox27.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox27, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox27, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox28.Text Or UpdateRow.City = CheckBox28.Text Then
                        foundCityState(28) = True
                        PictureBox28.Visible = True
                        ' A ticked CheckBox28 matched by several rows adds one per row. Example:
                        ' three qualifying rows with City Hale against a ticked box reading Hale
                        ' add 3 to the count and store 817 in all three.
                        If CheckBox28.Checked Or (CheckBoxStatus = 17 And Not CheckBox28.Checked And CheckBox_Checked = False) Then
                            CheckBox28.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox28, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox28, FilePath & BlueColor)
                        End If
                    End If
                    ' For one row the blocks run in index order, 0 to 60 and then 200 to 265. When
                    ' a row matches several boxes, the one reached last in that order sets the
                    ' value that is saved.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox29.Text Or UpdateRow.City = CheckBox29.Text Then
                        foundCityState(29) = True
                        PictureBox29.Visible = True
                        If CheckBox29.Checked Or (CheckBoxStatus = 17 And Not CheckBox29.Checked And CheckBox_Checked = False) Then
                            CheckBox29.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox29, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox29, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox30.Text Or UpdateRow.City = CheckBox30.Text Then
                        foundCityState(30) = True
                        PictureBox30.Visible = True
                        If CheckBox30.Checked Or (CheckBoxStatus = 17 And Not CheckBox30.Checked And CheckBox_Checked = False) Then
                            CheckBox30.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox30, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' The blue branch also goes through SetMarkerImage. A marker that
                            ' turns from green to blue between passes has its green bitmap
                            ' disposed once the blue one is in place.
                            SetMarkerImage(PictureBox30, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox31.Text Or UpdateRow.City = CheckBox31.Text Then
                        foundCityState(31) = True
                        PictureBox31.Visible = True
                        ' Example over two calls: status 17, CheckBox31 unticked and the flag
                        ' False tick the box and store 817. If the box is then unticked and
                        ' CheckBox_Checked is True when the next call starts, a row that still
                        ' reads as 16 or 17 stores 816 and shows blue.
                        If CheckBox31.Checked Or (CheckBoxStatus = 17 And Not CheckBox31.Checked And CheckBox_Checked = False) Then
                            CheckBox31.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox31, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox31, FilePath & BlueColor)
                        End If
                    End If
                    ' A city whose name holds several words matches only in full. City Ivy Hill
                    ' with State BC matches boxes reading Ivy Hill or Ivy Hill BC, but never a box
                    ' reading Ivy.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox32.Text Or UpdateRow.City = CheckBox32.Text Then
                        foundCityState(32) = True
                        PictureBox32.Visible = True
                        If CheckBox32.Checked Or (CheckBoxStatus = 17 And Not CheckBox32.Checked And CheckBox_Checked = False) Then
                            CheckBox32.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox32, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox32, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox33.Text Or UpdateRow.City = CheckBox33.Text Then
                        foundCityState(33) = True
                        PictureBox33.Visible = True
                        ' Worked case for CheckBox33 with CheckBox_Checked True: status 16 and the
                        ' box ticked give True Or (False And False And False), which is True, so
                        ' the row stores 817 and the marker turns green.
                        If CheckBox33.Checked Or (CheckBoxStatus = 17 And Not CheckBox33.Checked And CheckBox_Checked = False) Then
                            CheckBox33.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox33, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox33, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox34.Text Or UpdateRow.City = CheckBox34.Text Then
                        foundCityState(34) = True
                        PictureBox34.Visible = True
                        If CheckBox34.Checked Or (CheckBoxStatus = 17 And Not CheckBox34.Checked And CheckBox_Checked = False) Then
                            CheckBox34.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            ' Green and blue files share the FilePath prefix. A prefix under which
                            ' the blue file exists but the green one does not only fails on ticked
                            ' matches such as this one.
                            SetMarkerImage(PictureBox34, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox34, FilePath & BlueColor)
                        End If
                    End If
                    ' Text on the box is not trimmed either. A box reading Jade with a leading
                    ' space matches neither City Jade nor Jade BC, since both sides are compared
                    ' exactly as they are written.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox35.Text Or UpdateRow.City = CheckBox35.Text Then
                        foundCityState(35) = True
                        PictureBox35.Visible = True
                        If CheckBox35.Checked Or (CheckBoxStatus = 17 And Not CheckBox35.Checked And CheckBox_Checked = False) Then
                            CheckBox35.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox35, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox35, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox36.Text Or UpdateRow.City = CheckBox36.Text Then
                        foundCityState(36) = True
                        PictureBox36.Visible = True
                        If CheckBox36.Checked Or (CheckBoxStatus = 17 And Not CheckBox36.Checked And CheckBox_Checked = False) Then
                            ' Checked is the only property this method writes on CheckBox36. Its
                            ' Text is read for matching but not changed here.
                            CheckBox36.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox36, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox36, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox37.Text Or UpdateRow.City = CheckBox37.Text Then
                        foundCityState(37) = True
                        PictureBox37.Visible = True
                        If CheckBox37.Checked Or (CheckBoxStatus = 17 And Not CheckBox37.Checked And CheckBox_Checked = False) Then
                            CheckBox37.Checked = True
                            UpdateRow.SiteCategories = 817
                            ' CurrentDCCount is reset before the loop and only grows on lines like
                            ' this one. After a full pass it equals the number of times a ticked
                            ' box, CheckBox37 included, was matched by a qualifying row.
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox37, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox37, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox38.Text Or UpdateRow.City = CheckBox38.Text Then
                        foundCityState(38) = True
                        PictureBox38.Visible = True
                        If CheckBox38.Checked Or (CheckBoxStatus = 17 And Not CheckBox38.Checked And CheckBox_Checked = False) Then
                            CheckBox38.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox38, FilePath & GreenColor)
                        Else
                            ' Example: a status 16 row and a status 17 row both matching an
                            ' unticked CheckBox38 while CheckBox_Checked is True both store 816.
                            ' The box stays unticked and the count does not change.
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox38, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox39.Text Or UpdateRow.City = CheckBox39.Text Then
                        foundCityState(39) = True
                        PictureBox39.Visible = True
                        ' While CheckBox_Checked is True, no row can tick CheckBox39 in this
                        ' block. Each matching row stores 817 only if the box was ticked before
                        ' the scan reached it.
                        If CheckBox39.Checked Or (CheckBoxStatus = 17 And Not CheckBox39.Checked And CheckBox_Checked = False) Then
                            CheckBox39.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox39, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox39, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox40.Text Or UpdateRow.City = CheckBox40.Text Then
                        ' Flag 40 only records a match during this pass, including matches that
                        ' end blue. It says nothing about the tick, which has to be read from
                        ' CheckBox40 itself.
                        foundCityState(40) = True
                        PictureBox40.Visible = True
                        If CheckBox40.Checked Or (CheckBoxStatus = 17 And Not CheckBox40.Checked And CheckBox_Checked = False) Then
                            CheckBox40.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox40, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox40, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox41.Text Or UpdateRow.City = CheckBox41.Text Then
                        foundCityState(41) = True
                        PictureBox41.Visible = True
                        ' If the row is read as 17 and CheckBox40 already ticked CheckBox41's twin
                        ' text in the block above, this block still evaluates on its own, so it
                        ' can tick CheckBox41 too and add a second count.
                        If CheckBox41.Checked Or (CheckBoxStatus = 17 And Not CheckBox41.Checked And CheckBox_Checked = False) Then
                            CheckBox41.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox41, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' A marker left green from an earlier pass turns blue here only when a
                            ' qualifying row matches CheckBox41 and the box is unticked at that
                            ' moment. Without such a row the old green image stays.
                            SetMarkerImage(PictureBox41, FilePath & BlueColor)
                        End If
                    End If
                    ' Only status 16 and 17 rows reach this test, so a site whose row holds some
                    ' other status never shows through CheckBox42 even when its City equals the
                    ' box text exactly.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox42.Text Or UpdateRow.City = CheckBox42.Text Then
                        foundCityState(42) = True
                        PictureBox42.Visible = True
                        If CheckBox42.Checked Or (CheckBoxStatus = 17 And Not CheckBox42.Checked And CheckBox_Checked = False) Then
                            CheckBox42.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox42, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox42, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox43.Text Or UpdateRow.City = CheckBox43.Text Then
                        foundCityState(43) = True
                        PictureBox43.Visible = True
                        ' Example where the flag decides: two calls with the same unticked
                        ' CheckBox43 and a status 17 row. With CheckBox_Checked False the box is
                        ' ticked and 817 stored; with it True, 816 is stored and the box stays
                        ' unticked.
                        If CheckBox43.Checked Or (CheckBoxStatus = 17 And Not CheckBox43.Checked And CheckBox_Checked = False) Then
                            CheckBox43.Checked = True
                            UpdateRow.SiteCategories = 817
                            ' The count rises by one here for each matching row. Example:
                            ' CheckBox44 ticked and matched by two rows, CheckBox43 ticked and
                            ' matched by one, give 3 from these two boxes.
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox43, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox43, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox44.Text Or UpdateRow.City = CheckBox44.Text Then
                        foundCityState(44) = True
                        PictureBox44.Visible = True
                        If CheckBox44.Checked Or (CheckBoxStatus = 17 And Not CheckBox44.Checked And CheckBox_Checked = False) Then
                            CheckBox44.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            ' The green image goes onto PictureBox44 only, the marker with the
                            ' same index as the box just ticked. Other markers showing the same
                            ' site through duplicate box texts get their own load in their own
                            ' block.
                            SetMarkerImage(PictureBox44, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox44, FilePath & BlueColor)
                        End If
                    End If
                    ' The comparisons read UpdateRow.City and UpdateRow.State through the typed
                    ' row. Both values stay the same across all blocks for one row, because no
                    ' block writes them; only SiteCategories changes.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox45.Text Or UpdateRow.City = CheckBox45.Text Then
                        foundCityState(45) = True
                        PictureBox45.Visible = True
                        If CheckBox45.Checked Or (CheckBoxStatus = 17 And Not CheckBox45.Checked And CheckBox_Checked = False) Then
                            CheckBox45.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox45, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox45, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox46.Text Or UpdateRow.City = CheckBox46.Text Then
                        foundCityState(46) = True
                        PictureBox46.Visible = True
                        ' The bracketed part only decides rows whose box is unticked. Example:
                        ' CheckBox46 unticked, status 17, flag False gives True and ticks the box;
                        ' the same row on a second, later match of CheckBox46 then goes green on
                        ' the left operand.
                        If CheckBox46.Checked Or (CheckBoxStatus = 17 And Not CheckBox46.Checked And CheckBox_Checked = False) Then
                            CheckBox46.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox46, FilePath & GreenColor)
                        Else
                            ' Whatever value the row was read with, such as 17, this line replaces
                            ' it, so the original status is no longer in the table once the save
                            ' runs.
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox46, FilePath & BlueColor)
                        End If
                    End If
                    ' Rows are only compared with boxes, never with each other. Two rows with the
                    ' same City and State are two separate matches for CheckBox47, each writing
                    ' its own SiteCategories.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox47.Text Or UpdateRow.City = CheckBox47.Text Then
                        foundCityState(47) = True
                        PictureBox47.Visible = True
                        If CheckBox47.Checked Or (CheckBoxStatus = 17 And Not CheckBox47.Checked And CheckBox_Checked = False) Then
                            CheckBox47.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox47, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox47, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox48.Text Or UpdateRow.City = CheckBox48.Text Then
                        foundCityState(48) = True
                        PictureBox48.Visible = True
                        ' A status 17 row that matches CheckBox48 after another row already ticked
                        ' it in this pass follows the left operand, so the result is the same as
                        ' on a first match: 817 and green.
                        If CheckBox48.Checked Or (CheckBoxStatus = 17 And Not CheckBox48.Checked And CheckBox_Checked = False) Then
                            CheckBox48.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox48, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' When the blue load fails, the row has already been set to 816 in
                            ' memory, but the method leaves before the save, so the database keeps
                            ' the value the row had before this pass.
                            SetMarkerImage(PictureBox48, FilePath & BlueColor)
                        End If
                    End If
                    ' Both tests use the same City value. A row can therefore match a box reading
                    ' just its city and another reading city and state, with no way for one test
                    ' to exclude the other.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox49.Text Or UpdateRow.City = CheckBox49.Text Then
                        foundCityState(49) = True
                        PictureBox49.Visible = True
                        If CheckBox49.Checked Or (CheckBoxStatus = 17 And Not CheckBox49.Checked And CheckBox_Checked = False) Then
                            CheckBox49.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox49, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox49, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox50.Text Or UpdateRow.City = CheckBox50.Text Then
                        foundCityState(50) = True
                        PictureBox50.Visible = True
                        ' Worked case for CheckBox50: status 17, box unticked, flag False give
                        ' False Or (True And True And True), which is True, so the box is ticked,
                        ' 817 stored and the count raised.
                        If CheckBox50.Checked Or (CheckBoxStatus = 17 And Not CheckBox50.Checked And CheckBox_Checked = False) Then
                            CheckBox50.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox50, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox50, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox51.Text Or UpdateRow.City = CheckBox51.Text Then
                        foundCityState(51) = True
                        PictureBox51.Visible = True
                        If CheckBox51.Checked Or (CheckBoxStatus = 17 And Not CheckBox51.Checked And CheckBox_Checked = False) Then
                            CheckBox51.Checked = True
                            UpdateRow.SiteCategories = 817
                            ' Because one row can add more than one to the count, txtNumberSites
                            ' can exceed the number of qualifying rows. Example: 2 rows, each
                            ' matched by two ticked boxes including CheckBox51, show 4.
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox51, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox51, FilePath & BlueColor)
                        End If
                    End If
                    ' This test runs for a row even after earlier blocks matched it, so later
                    ' boxes with the same text as earlier ones, CheckBox52 included, are still
                    ' updated for that row.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox52.Text Or UpdateRow.City = CheckBox52.Text Then
                        foundCityState(52) = True
                        PictureBox52.Visible = True
                        If CheckBox52.Checked Or (CheckBoxStatus = 17 And Not CheckBox52.Checked And CheckBox_Checked = False) Then
                            CheckBox52.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox52, FilePath & GreenColor)
                        Else
                            ' An unticked match keeps the site visible but stores 816, so after
                            ' the save the database separates shown-only sites (816) from ticked
                            ' ones (817).
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox52, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox53.Text Or UpdateRow.City = CheckBox53.Text Then
                        foundCityState(53) = True
                        PictureBox53.Visible = True
                        ' The left operand reads CheckBox53.Checked as it is now, after any
                        ' earlier rows in this pass. The result for one row can therefore depend
                        ' on rows that came before it.
                        If CheckBox53.Checked Or (CheckBoxStatus = 17 And Not CheckBox53.Checked And CheckBox_Checked = False) Then
                            CheckBox53.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox53, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox53, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox54.Text Or UpdateRow.City = CheckBox54.Text Then
                        foundCityState(54) = True
                        PictureBox54.Visible = True
                        If CheckBox54.Checked Or (CheckBoxStatus = 17 And Not CheckBox54.Checked And CheckBox_Checked = False) Then
                            CheckBox54.Checked = True
                            UpdateRow.SiteCategories = 817
                            ' One pass adds at most one to the count per box and row, so the
                            ' largest possible value is the number of qualifying rows times 127
                            ' when every box is ticked and matches every row.
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox54, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' The marker goes blue even when an earlier row in the same pass made
                            ' it green, as long as the box is still unticked when this row is
                            ' tested; only a tick in between keeps it green.
                            SetMarkerImage(PictureBox54, FilePath & BlueColor)
                        End If
                    End If
                    ' A City matched through the City-only test also matches boxes written as city
                    ' plus state for its own state. A box reading the city with another state
                    ' matches nothing for this row.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox55.Text Or UpdateRow.City = CheckBox55.Text Then
                        foundCityState(55) = True
                        PictureBox55.Visible = True
                        If CheckBox55.Checked Or (CheckBoxStatus = 17 And Not CheckBox55.Checked And CheckBox_Checked = False) Then
                            CheckBox55.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox55, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox55, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox56.Text Or UpdateRow.City = CheckBox56.Text Then
                        foundCityState(56) = True
                        PictureBox56.Visible = True
                        ' Example: with CheckBox56 unticked, a status 16 row followed by a status
                        ' 17 row stores 816 for the first and 817 for the second, leaves the box
                        ' ticked, and adds 1 to the count.
                        If CheckBox56.Checked Or (CheckBoxStatus = 17 And Not CheckBox56.Checked And CheckBox_Checked = False) Then
                            CheckBox56.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox56, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' Markers never go back from blue to hidden in this method. A blue
                            ' PictureBox56 remains on screen after its row has gone to another
                            ' status, until some other code changes it.
                            SetMarkerImage(PictureBox56, FilePath & BlueColor)
                        End If
                    End If
                    ' A qualifying row that matches none of the 127 boxes still passes through
                    ' every test here; only its TempCurrentDC increment and untouched
                    ' SiteCategories remain from the scan.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox57.Text Or UpdateRow.City = CheckBox57.Text Then
                        foundCityState(57) = True
                        PictureBox57.Visible = True
                        If CheckBox57.Checked Or (CheckBoxStatus = 17 And Not CheckBox57.Checked And CheckBox_Checked = False) Then
                            CheckBox57.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox57, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox57, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox58.Text Or UpdateRow.City = CheckBox58.Text Then
                        foundCityState(58) = True
                        PictureBox58.Visible = True
                        ' While CheckBox_Checked is False, status 17 rows act as ticks: every
                        ' unticked box they match is ticked. Status 16 rows never tick; they
                        ' follow whatever the box already shows.
                        If CheckBox58.Checked Or (CheckBoxStatus = 17 And Not CheckBox58.Checked And CheckBox_Checked = False) Then
                            CheckBox58.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox58, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox58, FilePath & BlueColor)
                        End If
                    End If
                    ' Box 59 is the third from last of the first range. After box 60 the scan
                    ' moves to CheckBox200; boxes numbered between them are not tested here.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox59.Text Or UpdateRow.City = CheckBox59.Text Then
                        foundCityState(59) = True
                        PictureBox59.Visible = True
                        If CheckBox59.Checked Or (CheckBoxStatus = 17 And Not CheckBox59.Checked And CheckBox_Checked = False) Then
                            CheckBox59.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox59, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox59, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox60.Text Or UpdateRow.City = CheckBox60.Text Then
                        foundCityState(60) = True
                        PictureBox60.Visible = True
                        ' Worked case for CheckBox60 ticked on an earlier pass: any status, any
                        ' flag gives True Or (...), which is True, so a qualifying match always
                        ' stores 817 here.
                        If CheckBox60.Checked Or (CheckBoxStatus = 17 And Not CheckBox60.Checked And CheckBox_Checked = False) Then
                            CheckBox60.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox60, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox60, FilePath & BlueColor)
                        End If
                    End If
                    ' Numbering continues at 200 after 60. Box, marker and flag still share one
                    ' index, so CheckBox200 goes with PictureBox200 and foundCityState(200). Flags
                    ' 61 to 199 are cleared by the reset loop and are not set anywhere in this
                    ' method.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox200.Text Or UpdateRow.City = CheckBox200.Text Then
                        ' Flag 200 begins the second range of flags set in this method. Its marker
                        ' and box share the index, so flag 200 True means PictureBox200 was made
                        ' visible during this pass.
                        foundCityState(200) = True
                        PictureBox200.Visible = True
                        If CheckBox200.Checked Or (CheckBoxStatus = 17 And Not CheckBox200.Checked And CheckBox_Checked = False) Then
                            ' A tick on CheckBox200 here affects every later row in this pass and
                            ' every later call, because nothing in the method resets ticks.
                            CheckBox200.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox200, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' Both images for PictureBox200 come from the same prefix, so a change
                            ' of FilePath at the top moves the green and blue lookups together.
                            SetMarkerImage(PictureBox200, FilePath & BlueColor)
                        End If
                    End If
                    ' Matching depends on the box text being set before the scan. A box whose text
                    ' names no row is tested for every qualifying row and never changes.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox201.Text Or UpdateRow.City = CheckBox201.Text Then
                        foundCityState(201) = True
                        PictureBox201.Visible = True
                        If CheckBox201.Checked Or (CheckBoxStatus = 17 And Not CheckBox201.Checked And CheckBox_Checked = False) Then
                            CheckBox201.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox201, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox201, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox202.Text Or UpdateRow.City = CheckBox202.Text Then
                        foundCityState(202) = True
                        PictureBox202.Visible = True
                        ' Example for CheckBox202: status 16, box unticked, flag True gives False
                        ' Or (False And True And False), which is False, so 816 and blue.
                        If CheckBox202.Checked Or (CheckBoxStatus = 17 And Not CheckBox202.Checked And CheckBox_Checked = False) Then
                            CheckBox202.Checked = True
                            UpdateRow.SiteCategories = 817
                            ' Each ticked match adds 1 here, even if this box is one of several
                            ' that carry the same site text.
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox202, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox202, FilePath & BlueColor)
                        End If
                    End If
                    ' Same-city rows in different states both match a box reading only the city.
                    ' Example: Kell BC and Kell DE both match a box reading Kell, and both are
                    ' written by this block.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox203.Text Or UpdateRow.City = CheckBox203.Text Then
                        foundCityState(203) = True
                        PictureBox203.Visible = True
                        If CheckBox203.Checked Or (CheckBoxStatus = 17 And Not CheckBox203.Checked And CheckBox_Checked = False) Then
                            CheckBox203.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox203, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox203, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox204.Text Or UpdateRow.City = CheckBox204.Text Then
                        foundCityState(204) = True
                        PictureBox204.Visible = True
                        ' When two rows match CheckBox204 and the first ticks it, the second row
                        ' is decided by the tick even if its own status is 16.
                        If CheckBox204.Checked Or (CheckBoxStatus = 17 And Not CheckBox204.Checked And CheckBox_Checked = False) Then
                            CheckBox204.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox204, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' A qualifying row whose only match is an unticked box ends the scan
                            ' with 816, whatever status it was read with.
                            SetMarkerImage(PictureBox204, FilePath & BlueColor)
                        End If
                    End If
                    ' The joined test needs exactly one space between City and State, which this
                    ' concatenation always adds; a box reading Lark  BC with two spaces cannot
                    ' match.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox205.Text Or UpdateRow.City = CheckBox205.Text Then
                        foundCityState(205) = True
                        PictureBox205.Visible = True
                        If CheckBox205.Checked Or (CheckBoxStatus = 17 And Not CheckBox205.Checked And CheckBox_Checked = False) Then
                            CheckBox205.Checked = True
                            UpdateRow.SiteCategories = 817
                            ' The count grows inside the loop, so a CheckedChanged handler that
                            ' runs during the scan sees it only partly filled.
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox205, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox205, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox206.Text Or UpdateRow.City = CheckBox206.Text Then
                        foundCityState(206) = True
                        PictureBox206.Visible = True
                        ' Worked case for CheckBox206 with CheckBox_Checked False: status 17 and
                        ' the box ticked gives True Or (False), which is True, so 817 and green
                        ' without changing the tick.
                        If CheckBox206.Checked Or (CheckBoxStatus = 17 And Not CheckBox206.Checked And CheckBox_Checked = False) Then
                            CheckBox206.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox206, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' Blue replaces whatever background PictureBox206 had, including an
                            ' earlier green from this pass, because SetMarkerImage always swaps
                            ' the image.
                            SetMarkerImage(PictureBox206, FilePath & BlueColor)
                        End If
                    End If
                    ' Any difference in case is compared under the file's Option Compare setting.
                    ' With the default binary compare, Mare BC and MARE BC would not match.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox207.Text Or UpdateRow.City = CheckBox207.Text Then
                        foundCityState(207) = True
                        PictureBox207.Visible = True
                        If CheckBox207.Checked Or (CheckBoxStatus = 17 And Not CheckBox207.Checked And CheckBox_Checked = False) Then
                            CheckBox207.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox207, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox207, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox208.Text Or UpdateRow.City = CheckBox208.Text Then
                        foundCityState(208) = True
                        PictureBox208.Visible = True
                        ' Example: three rows all read as 17 matching CheckBox208 with the flag
                        ' False: the first ticks the box, all three store 817, and the count rises
                        ' by 3.
                        If CheckBox208.Checked Or (CheckBoxStatus = 17 And Not CheckBox208.Checked And CheckBox_Checked = False) Then
                            CheckBox208.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            ' A failed green load here stops the scan after the tick, so later
                            ' boxes and rows are not processed and their markers keep the state of
                            ' the previous pass.
                            SetMarkerImage(PictureBox208, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox208, FilePath & BlueColor)
                        End If
                    End If
                    ' A row matching both CheckBox209 and a box with a higher index ends with the
                    ' value set by the higher one, which runs later for that row.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox209.Text Or UpdateRow.City = CheckBox209.Text Then
                        foundCityState(209) = True
                        PictureBox209.Visible = True
                        If CheckBox209.Checked Or (CheckBoxStatus = 17 And Not CheckBox209.Checked And CheckBox_Checked = False) Then
                            CheckBox209.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox209, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox209, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox210.Text Or UpdateRow.City = CheckBox210.Text Then
                        foundCityState(210) = True
                        PictureBox210.Visible = True
                        ' CheckBox_Checked only changes the bracketed part of the condition, so it
                        ' can stop a tick but never remove one already on the box.
                        If CheckBox210.Checked Or (CheckBoxStatus = 17 And Not CheckBox210.Checked And CheckBox_Checked = False) Then
                            CheckBox210.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox210, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' The blue load happens on every unticked match, even when
                            ' PictureBox210 already shows blue from an earlier row, so each match
                            ' costs one file read.
                            SetMarkerImage(PictureBox210, FilePath & BlueColor)
                        End If
                    End If
                    ' No block tests whether a row was already matched, so duplicate box texts,
                    ' such as CheckBox211 and another box with the same text, are all updated for
                    ' that row.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox211.Text Or UpdateRow.City = CheckBox211.Text Then
                        foundCityState(211) = True
                        PictureBox211.Visible = True
                        If CheckBox211.Checked Or (CheckBoxStatus = 17 And Not CheckBox211.Checked And CheckBox_Checked = False) Then
                            CheckBox211.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox211, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox211, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox212.Text Or UpdateRow.City = CheckBox212.Text Then
                        foundCityState(212) = True
                        PictureBox212.Visible = True
                        ' Example: CheckBox212 ticked and CheckBox_Checked True, with a status 16
                        ' row: True Or (False And False And False) is True, so 817 and green.
                        If CheckBox212.Checked Or (CheckBoxStatus = 17 And Not CheckBox212.Checked And CheckBox_Checked = False) Then
                            CheckBox212.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox212, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' The 816 here and the 817 in the branch above are the only values
                            ' this method writes into SiteCategories.
                            SetMarkerImage(PictureBox212, FilePath & BlueColor)
                        End If
                    End If
                    ' Rows are tested in table order against boxes in index order, so the same row
                    ' is finished with all boxes before the next row starts.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox213.Text Or UpdateRow.City = CheckBox213.Text Then
                        foundCityState(213) = True
                        PictureBox213.Visible = True
                        If CheckBox213.Checked Or (CheckBoxStatus = 17 And Not CheckBox213.Checked And CheckBox_Checked = False) Then
                            CheckBox213.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox213, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox213, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox214.Text Or UpdateRow.City = CheckBox214.Text Then
                        foundCityState(214) = True
                        PictureBox214.Visible = True
                        ' Example with CheckBox214 unticked and flag False: one status 17 row
                        ' ticks it, and a later status 16 row matching the same box then stores
                        ' 817 rather than 816.
                        If CheckBox214.Checked Or (CheckBoxStatus = 17 And Not CheckBox214.Checked And CheckBox_Checked = False) Then
                            CheckBox214.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox214, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' Markers for unticked matches stay blue after the save, and the
                            ' database holds 816 for their rows unless a later block for the same
                            ' row wrote 817.
                            SetMarkerImage(PictureBox214, FilePath & BlueColor)
                        End If
                    End If
                    ' A row with City Nook and State BC is compared with CheckBox215 as Nook BC
                    ' and as Nook; any other text on the box leaves this block skipped.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox215.Text Or UpdateRow.City = CheckBox215.Text Then
                        foundCityState(215) = True
                        PictureBox215.Visible = True
                        If CheckBox215.Checked Or (CheckBoxStatus = 17 And Not CheckBox215.Checked And CheckBox_Checked = False) Then
                            CheckBox215.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox215, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox215, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox216.Text Or UpdateRow.City = CheckBox216.Text Then
                        foundCityState(216) = True
                        PictureBox216.Visible = True
                        ' A status 17 row that matches CheckBox216 after the flag was set True
                        ' stays unticked here and is saved as 816 at the end of the pass.
                        If CheckBox216.Checked Or (CheckBoxStatus = 17 And Not CheckBox216.Checked And CheckBox_Checked = False) Then
                            CheckBox216.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            ' The image path uses the same FilePath for every marker; changing
                            ' GreenColor changes the green image for all 127 markers at once.
                            SetMarkerImage(PictureBox216, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox216, FilePath & BlueColor)
                        End If
                    End If
                    ' Flags for matched boxes become True during the row loop, so a box matched
                    ' only by the last row has its flag set late in the pass.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox217.Text Or UpdateRow.City = CheckBox217.Text Then
                        foundCityState(217) = True
                        PictureBox217.Visible = True
                        If CheckBox217.Checked Or (CheckBoxStatus = 17 And Not CheckBox217.Checked And CheckBox_Checked = False) Then
                            CheckBox217.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox217, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox217, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox218.Text Or UpdateRow.City = CheckBox218.Text Then
                        foundCityState(218) = True
                        PictureBox218.Visible = True
                        ' Example: rows with statuses 16, 16 and 17 matching an unticked
                        ' CheckBox218, in that order, store 816, 816 and 817, and the count rises
                        ' by 1.
                        If CheckBox218.Checked Or (CheckBoxStatus = 17 And Not CheckBox218.Checked And CheckBox_Checked = False) Then
                            CheckBox218.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox218, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' When a row matches several unticked boxes, each of their markers
                            ' turns blue, and the row is saved with 816.
                            SetMarkerImage(PictureBox218, FilePath & BlueColor)
                        End If
                    End If
                    ' Example of cost: 50 qualifying rows give 6,350 box tests, each with two
                    ' comparisons, whether or not any box matches.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox219.Text Or UpdateRow.City = CheckBox219.Text Then
                        foundCityState(219) = True
                        PictureBox219.Visible = True
                        If CheckBox219.Checked Or (CheckBoxStatus = 17 And Not CheckBox219.Checked And CheckBox_Checked = False) Then
                            CheckBox219.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox219, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox219, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox220.Text Or UpdateRow.City = CheckBox220.Text Then
                        foundCityState(220) = True
                        PictureBox220.Visible = True
                        ' Worked case for CheckBox220 after a tick in this pass: the left operand
                        ' is True for every later matching row, so the flag is ignored for it.
                        If CheckBox220.Checked Or (CheckBoxStatus = 17 And Not CheckBox220.Checked And CheckBox_Checked = False) Then
                            CheckBox220.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox220, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' A blue marker here does not mean the row's status was 16; with
                            ' CheckBox_Checked True a status 17 row also reaches this branch.
                            SetMarkerImage(PictureBox220, FilePath & BlueColor)
                        End If
                    End If
                    ' A row only reaches the tests while its status reads as 16 or 17, so changing
                    ' a row to another value in the database removes it from all 127 blocks on the
                    ' next call.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox221.Text Or UpdateRow.City = CheckBox221.Text Then
                        foundCityState(221) = True
                        PictureBox221.Visible = True
                        If CheckBox221.Checked Or (CheckBoxStatus = 17 And Not CheckBox221.Checked And CheckBox_Checked = False) Then
                            CheckBox221.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox221, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox221, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox222.Text Or UpdateRow.City = CheckBox222.Text Then
                        foundCityState(222) = True
                        PictureBox222.Visible = True
                        ' Example for CheckBox222: status 17, flag False, box ticked by the user
                        ' before the call: the left operand is True, so the row stores 817 and the
                        ' count rises by 1.
                        If CheckBox222.Checked Or (CheckBoxStatus = 17 And Not CheckBox222.Checked And CheckBox_Checked = False) Then
                            CheckBox222.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox222, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' Saving 816 for a row whose status was read as 17 is the way this
                            ' method records an untick made on screen, as long as CheckBox_Checked
                            ' is True at the time.
                            SetMarkerImage(PictureBox222, FilePath & BlueColor)
                        End If
                    End If
                    ' Boxes are compared by their Text only, so two boxes showing the same site
                    ' both match every row for that site.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox223.Text Or UpdateRow.City = CheckBox223.Text Then
                        foundCityState(223) = True
                        PictureBox223.Visible = True
                        If CheckBox223.Checked Or (CheckBoxStatus = 17 And Not CheckBox223.Checked And CheckBox_Checked = False) Then
                            CheckBox223.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox223, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox223, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox224.Text Or UpdateRow.City = CheckBox224.Text Then
                        foundCityState(224) = True
                        PictureBox224.Visible = True
                        ' Example: CheckBox224 unticked and a status 16 row first, then a status
                        ' 17 row: the first stores 816 and shows blue, the second ticks the box,
                        ' stores 817 and shows green.
                        If CheckBox224.Checked Or (CheckBoxStatus = 17 And Not CheckBox224.Checked And CheckBox_Checked = False) Then
                            CheckBox224.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox224, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' A failed blue load leaves PictureBox224 visible with its earlier
                            ' image, and the method leaves before the count is shown or the table
                            ' is saved.
                            SetMarkerImage(PictureBox224, FilePath & BlueColor)
                        End If
                    End If
                    ' Each comparison reads the State of the row as stored; a row with the same
                    ' City but a State written differently, such as lowercase, only matches
                    ' through the City test.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox225.Text Or UpdateRow.City = CheckBox225.Text Then
                        foundCityState(225) = True
                        PictureBox225.Visible = True
                        If CheckBox225.Checked Or (CheckBoxStatus = 17 And Not CheckBox225.Checked And CheckBox_Checked = False) Then
                            CheckBox225.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox225, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox225, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox226.Text Or UpdateRow.City = CheckBox226.Text Then
                        foundCityState(226) = True
                        PictureBox226.Visible = True
                        ' While CheckBox_Checked is False, a status 17 row that matches
                        ' CheckBox226 ticks it even if the box was unticked on screen before this
                        ' call.
                        If CheckBox226.Checked Or (CheckBoxStatus = 17 And Not CheckBox226.Checked And CheckBox_Checked = False) Then
                            CheckBox226.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            ' Green here is the last step of the ticked branch, after the count
                            ' has risen; an exception from the load stops the scan at this box.
                            SetMarkerImage(PictureBox226, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox226, FilePath & BlueColor)
                        End If
                    End If
                    ' A box text that equals both a City on its own and a City plus State of
                    ' another row matches both rows, each through its own test.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox227.Text Or UpdateRow.City = CheckBox227.Text Then
                        foundCityState(227) = True
                        PictureBox227.Visible = True
                        If CheckBox227.Checked Or (CheckBoxStatus = 17 And Not CheckBox227.Checked And CheckBox_Checked = False) Then
                            CheckBox227.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox227, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox227, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox228.Text Or UpdateRow.City = CheckBox228.Text Then
                        foundCityState(228) = True
                        PictureBox228.Visible = True
                        ' The tick set here on CheckBox228 stays for the rest of the pass, so it
                        ' also affects rows further down the table that match this box.
                        If CheckBox228.Checked Or (CheckBoxStatus = 17 And Not CheckBox228.Checked And CheckBox_Checked = False) Then
                            CheckBox228.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox228, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' An unticked match leaves foundCityState(228) True and the row at
                            ' 816, so flag and row value agree on a shown but unselected site.
                            SetMarkerImage(PictureBox228, FilePath & BlueColor)
                        End If
                    End If
                    ' Rows and boxes are compared without any lookup table, so the scan's cost is
                    ' rows times boxes for every call of this method.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox229.Text Or UpdateRow.City = CheckBox229.Text Then
                        foundCityState(229) = True
                        PictureBox229.Visible = True
                        If CheckBox229.Checked Or (CheckBoxStatus = 17 And Not CheckBox229.Checked And CheckBox_Checked = False) Then
                            CheckBox229.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox229, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox229, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox230.Text Or UpdateRow.City = CheckBox230.Text Then
                        foundCityState(230) = True
                        PictureBox230.Visible = True
                        ' Worked case for CheckBox230 unticked, status 16, flag False: False Or
                        ' (False And True And True) is False, so 816.
                        If CheckBox230.Checked Or (CheckBoxStatus = 17 And Not CheckBox230.Checked And CheckBox_Checked = False) Then
                            CheckBox230.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox230, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' Each blue load reads the file from disk, so 10 unticked matches on
                            ' one box in a pass read the blue file 10 times.
                            SetMarkerImage(PictureBox230, FilePath & BlueColor)
                        End If
                    End If
                    ' Both tests use plain string equality after concatenation, so numeric or
                    ' special characters in City or State are compared as text.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox231.Text Or UpdateRow.City = CheckBox231.Text Then
                        foundCityState(231) = True
                        PictureBox231.Visible = True
                        If CheckBox231.Checked Or (CheckBoxStatus = 17 And Not CheckBox231.Checked And CheckBox_Checked = False) Then
                            CheckBox231.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox231, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox231, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox232.Text Or UpdateRow.City = CheckBox232.Text Then
                        foundCityState(232) = True
                        PictureBox232.Visible = True
                        ' Example: CheckBox232 unticked, rows read as 17 and 17 with flag True:
                        ' both store 816 and the box stays unticked.
                        If CheckBox232.Checked Or (CheckBoxStatus = 17 And Not CheckBox232.Checked And CheckBox_Checked = False) Then
                            CheckBox232.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            ' After this load, PictureBox232 shows green until a later unticked
                            ' match for this box in this or a later pass turns it blue.
                            SetMarkerImage(PictureBox232, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox232, FilePath & BlueColor)
                        End If
                    End If
                    ' Row order decides only where boxes are unticked at first; once a box is
                    ' ticked, every later match in the pass takes the green branch.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox233.Text Or UpdateRow.City = CheckBox233.Text Then
                        foundCityState(233) = True
                        PictureBox233.Visible = True
                        If CheckBox233.Checked Or (CheckBoxStatus = 17 And Not CheckBox233.Checked And CheckBox_Checked = False) Then
                            CheckBox233.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox233, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox233, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox234.Text Or UpdateRow.City = CheckBox234.Text Then
                        foundCityState(234) = True
                        PictureBox234.Visible = True
                        ' Example: CheckBox234 ticked, statuses 16 and 17 both matching: both
                        ' store 817 and the count rises by 2.
                        If CheckBox234.Checked Or (CheckBoxStatus = 17 And Not CheckBox234.Checked And CheckBox_Checked = False) Then
                            CheckBox234.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox234, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' An unticked match here replaces an 817 from an earlier block for
                            ' this row, so the row's saved value depends on this box as well.
                            SetMarkerImage(PictureBox234, FilePath & BlueColor)
                        End If
                    End If
                    ' City values that contain extra spaces, such as Oak  Park with two spaces,
                    ' only match a box with the same spacing.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox235.Text Or UpdateRow.City = CheckBox235.Text Then
                        foundCityState(235) = True
                        PictureBox235.Visible = True
                        If CheckBox235.Checked Or (CheckBoxStatus = 17 And Not CheckBox235.Checked And CheckBox_Checked = False) Then
                            CheckBox235.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox235, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox235, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox236.Text Or UpdateRow.City = CheckBox236.Text Then
                        foundCityState(236) = True
                        PictureBox236.Visible = True
                        ' CheckBox_Checked True keeps CheckBox236 unticked for this row, so the
                        ' tick set on screen stays the deciding value for later rows in this pass.
                        If CheckBox236.Checked Or (CheckBoxStatus = 17 And Not CheckBox236.Checked And CheckBox_Checked = False) Then
                            CheckBox236.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox236, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' Blue is the colour for any matched box that is unticked when its row
                            ' is tested, whatever status that row was read with.
                            SetMarkerImage(PictureBox236, FilePath & BlueColor)
                        End If
                    End If
                    ' The test for CheckBox237 runs for every qualifying row, so a single matching
                    ' row anywhere in the table is enough to show PictureBox237.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox237.Text Or UpdateRow.City = CheckBox237.Text Then
                        foundCityState(237) = True
                        PictureBox237.Visible = True
                        If CheckBox237.Checked Or (CheckBoxStatus = 17 And Not CheckBox237.Checked And CheckBox_Checked = False) Then
                            CheckBox237.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox237, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox237, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox238.Text Or UpdateRow.City = CheckBox238.Text Then
                        foundCityState(238) = True
                        PictureBox238.Visible = True
                        ' Example: status 17 rows A and B, flag False, both matching an unticked
                        ' CheckBox238: A ticks the box, B uses the tick, and both store 817.
                        If CheckBox238.Checked Or (CheckBoxStatus = 17 And Not CheckBox238.Checked And CheckBox_Checked = False) Then
                            CheckBox238.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox238, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' A row matched only by unticked boxes keeps 816 after the scan, even
                            ' if other rows with the same City are saved as 817.
                            SetMarkerImage(PictureBox238, FilePath & BlueColor)
                        End If
                    End If
                    ' A box matched by no qualifying row in this pass keeps its tick and marker,
                    ' but its flag ends False after the reset loop at the top.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox239.Text Or UpdateRow.City = CheckBox239.Text Then
                        foundCityState(239) = True
                        PictureBox239.Visible = True
                        If CheckBox239.Checked Or (CheckBoxStatus = 17 And Not CheckBox239.Checked And CheckBox_Checked = False) Then
                            CheckBox239.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox239, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox239, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox240.Text Or UpdateRow.City = CheckBox240.Text Then
                        foundCityState(240) = True
                        PictureBox240.Visible = True
                        ' Worked case for CheckBox240 unticked, status 17, flag True: False Or
                        ' (True And True And False) is False, so the row stores 816.
                        If CheckBox240.Checked Or (CheckBoxStatus = 17 And Not CheckBox240.Checked And CheckBox_Checked = False) Then
                            CheckBox240.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox240, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' Each blue or green load replaces the previous background of
                            ' PictureBox240, disposing the old one inside SetMarkerImage.
                            SetMarkerImage(PictureBox240, FilePath & BlueColor)
                        End If
                    End If
                    ' A row whose City equals the box text matches here even if its State is one
                    ' the box text does not mention.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox241.Text Or UpdateRow.City = CheckBox241.Text Then
                        foundCityState(241) = True
                        PictureBox241.Visible = True
                        If CheckBox241.Checked Or (CheckBoxStatus = 17 And Not CheckBox241.Checked And CheckBox_Checked = False) Then
                            CheckBox241.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox241, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox241, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox242.Text Or UpdateRow.City = CheckBox242.Text Then
                        foundCityState(242) = True
                        PictureBox242.Visible = True
                        ' Example: status 16 row, CheckBox242 ticked from an earlier call: the row
                        ' stores 817 and adds 1 to the count, even though its own status alone
                        ' would not tick a box.
                        If CheckBox242.Checked Or (CheckBoxStatus = 17 And Not CheckBox242.Checked And CheckBox_Checked = False) Then
                            CheckBox242.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox242, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' The row is rewritten as 816 here even when it was already 816, so
                            ' every matched row is assigned a value during the scan.
                            SetMarkerImage(PictureBox242, FilePath & BlueColor)
                        End If
                    End If
                    ' The second range of boxes starts at 200, so a box with index 243 here still
                    ' pairs with flag 243 and marker 243.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox243.Text Or UpdateRow.City = CheckBox243.Text Then
                        foundCityState(243) = True
                        PictureBox243.Visible = True
                        If CheckBox243.Checked Or (CheckBoxStatus = 17 And Not CheckBox243.Checked And CheckBox_Checked = False) Then
                            CheckBox243.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox243, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox243, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox244.Text Or UpdateRow.City = CheckBox244.Text Then
                        foundCityState(244) = True
                        PictureBox244.Visible = True
                        ' Once CheckBox244 is ticked, the green path here also runs for rows read
                        ' as 16 that match it later in this pass.
                        If CheckBox244.Checked Or (CheckBoxStatus = 17 And Not CheckBox244.Checked And CheckBox_Checked = False) Then
                            CheckBox244.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox244, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' A failed blue load stops the scan here; the rows of this pass keep
                            ' their in-memory changes but none of them is saved.
                            SetMarkerImage(PictureBox244, FilePath & BlueColor)
                        End If
                    End If
                    ' Box texts are compared in full, so a box reading a state alone, such as BC,
                    ' matches no row through the joined test.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox245.Text Or UpdateRow.City = CheckBox245.Text Then
                        foundCityState(245) = True
                        PictureBox245.Visible = True
                        If CheckBox245.Checked Or (CheckBoxStatus = 17 And Not CheckBox245.Checked And CheckBox_Checked = False) Then
                            CheckBox245.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox245, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox245, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox246.Text Or UpdateRow.City = CheckBox246.Text Then
                        foundCityState(246) = True
                        PictureBox246.Visible = True
                        ' Example: CheckBox246 unticked, flag False, rows read as 16 and 17, in
                        ' that order: 816 then 817, the box ends ticked, count 1.
                        If CheckBox246.Checked Or (CheckBoxStatus = 17 And Not CheckBox246.Checked And CheckBox_Checked = False) Then
                            CheckBox246.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox246, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' A blue marker on PictureBox246 after a pass means the box was
                            ' unticked when its last matching row was tested.
                            SetMarkerImage(PictureBox246, FilePath & BlueColor)
                        End If
                    End If
                    ' All 127 blocks test the same row in turn, so a row matching many boxes can
                    ' rewrite SiteCategories several times before the next row starts.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox247.Text Or UpdateRow.City = CheckBox247.Text Then
                        foundCityState(247) = True
                        PictureBox247.Visible = True
                        If CheckBox247.Checked Or (CheckBoxStatus = 17 And Not CheckBox247.Checked And CheckBox_Checked = False) Then
                            CheckBox247.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox247, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox247, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox248.Text Or UpdateRow.City = CheckBox248.Text Then
                        foundCityState(248) = True
                        PictureBox248.Visible = True
                        ' Example: CheckBox248 ticked, CheckBox_Checked True, row read as 17: the
                        ' left operand gives True, so 817 and green.
                        If CheckBox248.Checked Or (CheckBoxStatus = 17 And Not CheckBox248.Checked And CheckBox_Checked = False) Then
                            CheckBox248.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox248, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' Shown-but-unticked sites stay at 816 in the database after the save,
                            ' while ticked ones stay at 817.
                            SetMarkerImage(PictureBox248, FilePath & BlueColor)
                        End If
                    End If
                    ' Matching never changes a box's text, so the same rows keep matching
                    ' CheckBox249 in later calls unless its text is changed elsewhere.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox249.Text Or UpdateRow.City = CheckBox249.Text Then
                        foundCityState(249) = True
                        PictureBox249.Visible = True
                        If CheckBox249.Checked Or (CheckBoxStatus = 17 And Not CheckBox249.Checked And CheckBox_Checked = False) Then
                            CheckBox249.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox249, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox249, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox250.Text Or UpdateRow.City = CheckBox250.Text Then
                        foundCityState(250) = True
                        PictureBox250.Visible = True
                        ' Worked case for CheckBox250 unticked, status 16, flag True: False Or
                        ' (False And True And False) is False, so 816 and blue.
                        If CheckBox250.Checked Or (CheckBoxStatus = 17 And Not CheckBox250.Checked And CheckBox_Checked = False) Then
                            CheckBox250.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox250, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' The blue image for PictureBox250 is a fresh copy of the file, so
                            ' each marker owns its own bitmap.
                            SetMarkerImage(PictureBox250, FilePath & BlueColor)
                        End If
                    End If
                    ' Rows that match no box at all still count in TempCurrentDC, so that number
                    ' is at least the count of rows matched here.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox251.Text Or UpdateRow.City = CheckBox251.Text Then
                        foundCityState(251) = True
                        PictureBox251.Visible = True
                        If CheckBox251.Checked Or (CheckBoxStatus = 17 And Not CheckBox251.Checked And CheckBox_Checked = False) Then
                            CheckBox251.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox251, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox251, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox252.Text Or UpdateRow.City = CheckBox252.Text Then
                        foundCityState(252) = True
                        PictureBox252.Visible = True
                        ' A status 17 row with CheckBox_Checked False ticks CheckBox252 here; with
                        ' the flag True the same row leaves the box as it is.
                        If CheckBox252.Checked Or (CheckBoxStatus = 17 And Not CheckBox252.Checked And CheckBox_Checked = False) Then
                            CheckBox252.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox252, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' An Else here after a ticked match in a lower-indexed block for the
                            ' same row brings the saved value back to 816.
                            SetMarkerImage(PictureBox252, FilePath & BlueColor)
                        End If
                    End If
                    ' Example: City Pike, State BC, with CheckBox253 reading Pike BC and
                    ' CheckBox254 reading Pike: both blocks run for this row.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox253.Text Or UpdateRow.City = CheckBox253.Text Then
                        foundCityState(253) = True
                        PictureBox253.Visible = True
                        If CheckBox253.Checked Or (CheckBoxStatus = 17 And Not CheckBox253.Checked And CheckBox_Checked = False) Then
                            CheckBox253.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox253, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox253, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox254.Text Or UpdateRow.City = CheckBox254.Text Then
                        foundCityState(254) = True
                        PictureBox254.Visible = True
                        ' Example: CheckBox254 unticked, status 17, flag False: the box is ticked,
                        ' the row stores 817, and PictureBox254 turns green.
                        If CheckBox254.Checked Or (CheckBoxStatus = 17 And Not CheckBox254.Checked And CheckBox_Checked = False) Then
                            CheckBox254.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox254, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' The blue branch for CheckBox254 runs for every unticked match, even
                            ' of rows whose status was read as 17, as long as the flag is True.
                            SetMarkerImage(PictureBox254, FilePath & BlueColor)
                        End If
                    End If
                    ' Blocks after this one, up to 265, still run for the same row, so later boxes
                    ' can still change its saved value.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox255.Text Or UpdateRow.City = CheckBox255.Text Then
                        foundCityState(255) = True
                        PictureBox255.Visible = True
                        If CheckBox255.Checked Or (CheckBoxStatus = 17 And Not CheckBox255.Checked And CheckBox_Checked = False) Then
                            CheckBox255.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox255, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox255, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox256.Text Or UpdateRow.City = CheckBox256.Text Then
                        foundCityState(256) = True
                        PictureBox256.Visible = True
                        ' A tick on CheckBox256 set by an earlier row makes this condition true
                        ' for every later row that matches it in this pass.
                        If CheckBox256.Checked Or (CheckBoxStatus = 17 And Not CheckBox256.Checked And CheckBox_Checked = False) Then
                            CheckBox256.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox256, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' When this branch runs for CheckBox256, the count is not touched, so
                            ' a pass where only unticked boxes match shows 0.
                            SetMarkerImage(PictureBox256, FilePath & BlueColor)
                        End If
                    End If
                    ' A row whose City or State differs in spelling from the box text by even one
                    ' character does not match CheckBox257.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox257.Text Or UpdateRow.City = CheckBox257.Text Then
                        foundCityState(257) = True
                        PictureBox257.Visible = True
                        If CheckBox257.Checked Or (CheckBoxStatus = 17 And Not CheckBox257.Checked And CheckBox_Checked = False) Then
                            CheckBox257.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox257, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox257, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox258.Text Or UpdateRow.City = CheckBox258.Text Then
                        foundCityState(258) = True
                        PictureBox258.Visible = True
                        ' Worked case for CheckBox258 ticked, status 17, flag True: True Or (...)
                        ' is True, so 817 and green, and the tick stays.
                        If CheckBox258.Checked Or (CheckBoxStatus = 17 And Not CheckBox258.Checked And CheckBox_Checked = False) Then
                            CheckBox258.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox258, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' A row set to 816 here is saved with that value unless a later block
                            ' for the same row writes 817.
                            SetMarkerImage(PictureBox258, FilePath & BlueColor)
                        End If
                    End If
                    ' The scan has no early exit, so even after a row matches CheckBox259 it is
                    ' still tested against every later box.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox259.Text Or UpdateRow.City = CheckBox259.Text Then
                        foundCityState(259) = True
                        PictureBox259.Visible = True
                        If CheckBox259.Checked Or (CheckBoxStatus = 17 And Not CheckBox259.Checked And CheckBox_Checked = False) Then
                            CheckBox259.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox259, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox259, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox260.Text Or UpdateRow.City = CheckBox260.Text Then
                        foundCityState(260) = True
                        PictureBox260.Visible = True
                        ' Example: CheckBox260 unticked, flag False, a status 17 row: the box is
                        ' ticked and the count rises by 1, with 817 stored.
                        If CheckBox260.Checked Or (CheckBoxStatus = 17 And Not CheckBox260.Checked And CheckBox_Checked = False) Then
                            CheckBox260.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox260, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' A blue marker on PictureBox260 remains after the pass even if the
                            ' site's row later reads as a status this method skips.
                            SetMarkerImage(PictureBox260, FilePath & BlueColor)
                        End If
                    End If
                    ' CheckBox261 is tested for every qualifying row, and only rows with status 16
                    ' or 17 can show PictureBox261.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox261.Text Or UpdateRow.City = CheckBox261.Text Then
                        foundCityState(261) = True
                        PictureBox261.Visible = True
                        If CheckBox261.Checked Or (CheckBoxStatus = 17 And Not CheckBox261.Checked And CheckBox_Checked = False) Then
                            CheckBox261.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox261, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox261, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox262.Text Or UpdateRow.City = CheckBox262.Text Then
                        foundCityState(262) = True
                        PictureBox262.Visible = True
                        ' Example: CheckBox262 ticked, status 16 row: the row stores 817 and the
                        ' count rises by 1 even with CheckBox_Checked True.
                        If CheckBox262.Checked Or (CheckBoxStatus = 17 And Not CheckBox262.Checked And CheckBox_Checked = False) Then
                            CheckBox262.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox262, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' An unticked match on CheckBox262 stores 816 and loads the blue
                            ' image, whatever the row was read with.
                            SetMarkerImage(PictureBox262, FilePath & BlueColor)
                        End If
                    End If
                    ' Two blocks from the end: a row matching CheckBox263 and CheckBox265 is saved
                    ' with the result of CheckBox265.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox263.Text Or UpdateRow.City = CheckBox263.Text Then
                        foundCityState(263) = True
                        PictureBox263.Visible = True
                        If CheckBox263.Checked Or (CheckBoxStatus = 17 And Not CheckBox263.Checked And CheckBox_Checked = False) Then
                            CheckBox263.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox263, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            SetMarkerImage(PictureBox263, FilePath & BlueColor)
                        End If
                    End If
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox264.Text Or UpdateRow.City = CheckBox264.Text Then
                        foundCityState(264) = True
                        PictureBox264.Visible = True
                        ' Worked case for CheckBox264 unticked, status 17, flag False: False Or
                        ' (True And True And True) is True, so 817 and green.
                        If CheckBox264.Checked Or (CheckBoxStatus = 17 And Not CheckBox264.Checked And CheckBox_Checked = False) Then
                            CheckBox264.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            SetMarkerImage(PictureBox264, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' A row that reaches this branch and matches no later box is saved as
                            ' 816.
                            SetMarkerImage(PictureBox264, FilePath & BlueColor)
                        End If
                    End If
                    ' This is the last block in the scan. When it matches a row that an earlier
                    ' block also matched, its outcome is the value left in SiteCategories for
                    ' saving.
                    If UpdateRow.City & " " & UpdateRow.State = CheckBox265.Text Or UpdateRow.City = CheckBox265.Text Then
                        ' 265 is the highest flag set here. Flags 266 to 270 are cleared by the
                        ' reset loop and stay False after this method.
                        foundCityState(265) = True
                        ' Visibility is set even if the image load for PictureBox265 below throws,
                        ' in which case the marker shows its previous image.
                        PictureBox265.Visible = True
                        ' Worked case for CheckBox265 unticked, status 16, flag False: False Or
                        ' (False And True And True) is False, so 816 and blue.
                        If CheckBox265.Checked Or (CheckBoxStatus = 17 And Not CheckBox265.Checked And CheckBox_Checked = False) Then
                            CheckBox265.Checked = True
                            UpdateRow.SiteCategories = 817
                            CurrentDCCount += 1
                            ' A throw here is the last place in the scan where an image load can
                            ' end the method before the count is shown and the table saved.
                            SetMarkerImage(PictureBox265, FilePath & GreenColor)
                        Else
                            UpdateRow.SiteCategories = 816
                            ' As the final block, a blue result here is the value the row keeps
                            ' for the save whenever CheckBox265 matched it.
                            SetMarkerImage(PictureBox265, FilePath & BlueColor)
                        End If
                    End If
                End If
            Next

            ' The Integer is converted to its decimal text on assignment. Because it counts ticked
            ' matches, duplicate box texts can push it above the number of qualifying rows.
            frmMainForm.txtNumberSites.Text = CurrentDCCount
            ' The flag only shapes the pass that just finished. The next call starts with it
            ' False, so a stored status of 17 can tick boxes again unless it is set to True before
            ' that call.
            CheckBox_Checked = False
            ' Saving comes after the count is shown and the flag is cleared. If Update throws, the
            ' screen already shows the new count and CheckBox_Checked is already False, while the
            ' database still holds the earlier values. An exception from an image load inside the
            ' loop leaves the method before this line, so nothing from that pass is saved.
            SiteLocationTableAdapter.Update(SiteLocationData)
        End If

    End Sub

    ''' <summary>
    ''' Replaces a PictureBox's background with a fresh copy of the image file at ImagePath. The
    ''' file is decoded, copied into an independent Bitmap, and the decoded original is disposed at
    ''' once. The box's previous background is disposed only after the new one is in place. Every
    ''' call reads the file again, so ShowSelectedDCs reads from disk once for each matched box and
    ''' row.
    ''' </summary>
    Private Sub SetMarkerImage(ByVal Box As System.Windows.Forms.PictureBox, ByVal ImagePath As String)
        ' The old image is captured before the assignment, because afterwards BackgroundImage
        ' points at the new bitmap and the old one could no longer be reached to dispose it.
        Dim OldImage As System.Drawing.Image = Box.BackgroundImage
        ' Image.FromFile throws FileNotFoundException for a missing file and OutOfMemoryException
        ' for a file GDI+ cannot read as an image. Either way the exception leaves before the
        ' assignment, so the box keeps its old image and nothing is disposed.
        Using Loaded As System.Drawing.Image = System.Drawing.Image.FromFile(ImagePath)
            ' An image from Image.FromFile keeps its file locked until it is disposed. Copying
            ' into a new Bitmap lets the Using block dispose the loaded image and release the
            ' file, while the copy shown in the box holds no link to it.
            Box.BackgroundImage = New System.Drawing.Bitmap(Loaded)
        End Using
        ' Disposing after the assignment means the box never holds a disposed image. When the box
        ' had no background yet, OldImage is Nothing and there is nothing to release.
        If OldImage IsNot Nothing Then OldImage.Dispose()
    End Sub

#End Region

End Class
