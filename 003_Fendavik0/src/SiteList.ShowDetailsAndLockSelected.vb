' Handles the site list's buttons and hovers for showing detail sections, plotting the site map,
' marking whole ranges of sites as selected, locking single sites, and nudging the edit panels up
' and down the control. Database edits load the whole SiteLocation table into a typed data table,
' change rows in memory, and write them back with the adapter's Update. The list is then rebuilt
' through LoadListbox at the same scroll position. Hover handlers prepare state that the click
' handlers later read: btnSelect.Text picks Select or DeSelect mode, the sign of
' intMoveEditResults sets the nudge direction, and a Chr(167) suffix on lblpnlEditDemandRegion
' marks a locked site.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Runs btnShowDetails' click handler even while that button is hidden, then puts its
    ''' visibility back as it was.
    ''' </summary>
    Private Sub btnEditMore_Click(sender As Object, e As EventArgs) _
    Handles btnEditMore.Click

        ' Records whether btnShowDetails was visible beforehand so the final line can restore it.
        Dim bShowDetails As Boolean = False
        If btnShowDetails.Visible Then bShowDetails = True

        ' Button.PerformClick raises Click only when the button can be selected, so a hidden
        ' button has to be made visible for the call to do anything.
        btnShowDetails.Visible = True
        btnShowDetails.PerformClick()

        btnShowDetails.Visible = bShowDetails

    End Sub

    ''' <summary>
    ''' Closes the graph view by clearing the list selection, hiding the graph, metrics and browser
    ''' panels, forgetting the selected site, and resetting the selection buttons.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles btnGraphClose.Click

        lstSites.ClearSelected()
        pnlGraph.Visible = False
        pnlMetrics.Visible = False
        wbSitePlot.Visible = False
        ' An empty SelectedDC leaves no site or route selected for the handlers that read it.
        SelectedDC = ""

        btnClearSelected.ForeColor = Color.Black

        btnShowDetails.ForeColor = Color.Black

        btnClearSelected.Visible = False
        btnDeleteSelected.Visible = False

    End Sub

    ''' <summary>
    ''' PopUpMap picks the output: when it is False the map shows in the embedded browser wbSitePlot
    ''' and the analysis group is hidden; when it is True the file opens through RunMaps and the
    ''' analysis group stays visible.
    ''' </summary>
    Private Sub btnGraphPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnPlot.Click
        ' Creates local Google Map(s) *.html file with a listing of Sites

        pnlMetrics.Visible = True
        If Not PopUpMap Then
            grpAnalysis.Visible = False
            wbSitePlot.BringToFront()
            wbSitePlot.Visible = True
        Else
            grpAnalysis.Visible = True
        End If

        ' The map file has to be written before it is opened below, because both branches read
        ' MapFile.html from LSFileFolder.
        createroutemap(1)

        ' Any exception from navigation or from RunMaps ends the handler after posting a notice in
        ' the main form's status text, so no error dialog appears.
        Try
            If PopUpMap Then
                RunMaps(LSFileFolder & "MapFile.html")
            Else
                wbSitePlot.Navigate(LSFileFolder & "MapFile.html")
            End If
        Catch ex As Exception ' checks for an internet Connection
            frmMainForm.tsCurrentSolution.Text = "                                                  Msg:  Google Maps may not be available in your area or the Google Maps website may not be available at this time."
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Maps a list heading to a detail-section index and toggles that section between shown and
    ''' hidden, both in the ShowDetail array and in the matching character of the main form's
    ''' lblShowOrHide text. boolShow tells the caller whether the name matched any heading.
    ''' </summary>
    Private Sub ShowDetails(ByVal Displayname As String, ByRef boolShow As Boolean)

        Dim ShowDetailIndex As Int32 = 0
        ' Starts as False so that a name matching no heading reports False. In that case the index
        ' stays 0, and slot 0 is toggled without the list being reloaded.
        boolShow = False

        ' The checks run in order and none of them exits early, so a name containing several keys
        ' takes the index of the last one that matches. Several keys end in a space, and
        ' Displayname is trimmed first, so such a key matches only when more text follows it in
        ' the name.
        If Displayname.Trim.Contains("RATES/DISTANCES") Then
            ShowDetailIndex = 8
            boolShow = True
        End If
        If Displayname.Trim.Contains("VEHICLE & FLEET SPECS ") Then
            ShowDetailIndex = 7
            boolShow = True
        End If
        If Displayname.Trim.Contains("SUPPLIERS & PLANTS ") Then
            ShowDetailIndex = 1
            boolShow = True
        End If
        If Displayname.Trim.Contains("WHSES/POOLING CENTER ") Then
            ShowDetailIndex = 2
            boolShow = True
        End If
        If Displayname.Trim.Contains("PORTS INT~MODAL TRANSIT") Then
            ShowDetailIndex = 3
            boolShow = True
        End If
        If Displayname.Trim.Contains("DISTRIBUTION CENTERS ") Then
            ShowDetailIndex = 4
            boolShow = True
        End If
        If Displayname.Trim.Contains("CROSS-DOCKS ") Then
            ShowDetailIndex = 5
            boolShow = True
        End If
        If Displayname.Trim.Contains("CUSTOMERS & MARKETS ") Then
            ShowDetailIndex = 6
            boolShow = True
        End If


        ' lblShowOrHide holds one '0' or '1' character per section index, kept in step with
        ' ShowDetail. For example, if index 4 is on and the text is "011111111", it becomes
        ' "011101111". The text must be longer than the index, or Remove throws.
        If ShowDetail(ShowDetailIndex) Then
            ShowDetail(ShowDetailIndex) = False
            Dim sDetail As String = frmMainForm.lblShowOrHide.Text
            sDetail = sDetail.Remove(ShowDetailIndex, 1)
            sDetail = sDetail.Insert(ShowDetailIndex, "0")
            frmMainForm.lblShowOrHide.Text = sDetail
        Else
            ShowDetail(ShowDetailIndex) = True
            Dim sDetail As String = frmMainForm.lblShowOrHide.Text
            sDetail = sDetail.Remove(ShowDetailIndex, 1)

            sDetail = sDetail.Insert(ShowDetailIndex, "1")
            frmMainForm.lblShowOrHide.Text = sDetail
        End If


        ' The list is rebuilt only when a real heading matched, so the toggled section appears or
        ' disappears at once.
        If ShowDetailIndex > 0 Then LoadListbox("", 0)

    End Sub

    ''' <summary>
    ''' Deletes the selected sites first and then closes the site view. The order lets the delete
    ''' handler still see the selection before the close handler runs.
    ''' </summary>
    Private Sub btnDeleteThisSite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDeleteThisSite.Click

        btnDeleteSelected.PerformClick()
        btnCloseSelectedSite.PerformClick()

    End Sub

    ''' <summary>
    ''' A selection whose text contains "Rte" or "R/TL" counts as a route and goes through
    ''' createroutemap. Anything else counts as a single stop. Both Contains calls run, because VB's
    ''' Or does not short-circuit.
    ''' </summary>
    Private Sub btnDispatch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDispatch.Click
        ' Drops Site from its Route to the outerloop

        If sSelectedDC.Contains("Rte") Or sSelectedDC.Contains("R/TL") Then
            createroutemap(2)  ' Dispatch selected Site from the Route
        Else
            DeleteStopfromRoute(2)  ' Dispatch selected Site from the Route
        End If

    End Sub

    ''' <summary>
    ''' Mode 3 of createroutemap changes the route's vehicle. When no route is selected, the
    ''' target-stop fields show a hint instead.
    ''' </summary>
    Private Sub btnChangeCarrier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pbChangeCarrier.Click
        ' Changes the Vehicle Type of the Route selected

        If sSelectedDC.Contains("Rte") Or sSelectedDC.Contains("R/TL") Then
            createroutemap(3)
        Else
            lblTargetStop.Text = "Note: "
            tbxTargetStop.Text = "Select a Route by clicking on Rte ..."
        End If

    End Sub

    ''' <summary>
    ''' With more than one site selected, this marks or unmarks every site whose ID lies between the
    ''' first and last selected IDs and that shares the first site's category family. With one site
    ''' or none selected, it toggles the Select Demand checkbox and saves through the edit-save
    ''' handler.
    ''' </summary>
    Private Sub btnSaveSelected_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btnSelect.Click, PBxSites.Click

        Dim siteidtop As Integer
        Dim siteidbot As Integer
        Dim iSiteCategoryTop As Int32
        Dim iSiteCategoryBot As Int32
        Dim iCountAdded As Int32

        ' The whole SiteLocation table is loaded because the range is matched on row IDs, and the
        ' rows may include sites the list does not currently show.
        If lstSites.SelectedItems.Count > 1 Then

            ' Open a Connection and Create SitesLocation DataSet
            Dim SiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            Dim ds As New Database1DataSet.SiteLocationDataTable

            SiteLocation.Fill(ds)

            ' Select all Sites between two selected Sites at the top and bot of a Category
            '   Set all Selected = True
            For Each cA As Sites In lstSites.SelectedItems
                ' The first item with a nonzero ID becomes siteidtop, and each later item
                ' overwrites siteidbot. siteidbot therefore ends as the last selected item's ID,
                ' and only the first item's category is read.
                If siteidtop <> 0 Then
                    siteidbot = cA.ID
                End If
                If siteidtop = 0 Then
                    siteidtop = cA.ID
                    iSiteCategoryTop = ReadSiteCategory(cA.SiteCategories, "SiteCategories")
                End If
            Next

            ' The three empty branches leave everything unchanged when no usable pair of distinct
            ' IDs was found.
            If siteidbot = 0 Then
            ElseIf siteidtop = 0 Then
            ElseIf siteidtop = siteidbot Then
            Else

                ' find min and Max indexes of Sites selected which are of the same 
                ' Selected Category
                For Each searchrow As Database1DataSet.SiteLocationRow In ds.Rows
                    ' VB's And binds tighter than Or, so this reads as (ID between top and bot
                    ' with top < bot) Or (ID between bot and top with top > bot). The range is
                    ' inclusive whichever way it was selected. For example, top 40 and bot 25 take
                    ' IDs 25 to 40.
                    If searchrow.ID >= siteidtop And searchrow.ID <= siteidbot And siteidtop < siteidbot Or _
                        searchrow.ID >= siteidbot And searchrow.ID <= siteidtop And siteidtop > siteidbot Then
                        ' Rows are also filtered by the current search text sName on site name,
                        ' city or state, ignoring case. An empty search, the placeholder text
                        ' "Search (Ctrl+F)", or "*" lets every row in range through.
                        If sName = "" Or
                            sName = "Search (Ctrl+F)" Or
                            (sName <> "" And sName <> "*" And (searchrow.SiteName.ToLower.Contains(sName.ToLower) Or
                                                               searchrow.City.ToLower.Contains(sName.ToLower) Or
                                                               searchrow.State.ToLower.Contains(sName.ToLower))) Then


                            ' Determine if Supplier category
                            If (ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 32 Or
                                ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") >= 33) And
                                (iSiteCategoryTop = 32 Or iSiteCategoryTop >= 33) Then
                                ' Each category family is a pair: the lower, even code is
                                ' unselected and the code one above is selected. In Select mode an
                                ' even code is raised by 1, and in DeSelect mode the odd code is
                                ' lowered by 1. Suppliers are the exception: 32 is unselected and
                                ' any value of 33 or more is treated as selected. A row joins only
                                ' when its family matches the first selected site's family.
                                If btnSelect.Text = "Select" Then
                                    If ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 32 Then
                                        ' For example, with the top site at 16 and the button
                                        ' reading "Select", a row in range at 16 becomes 17. A row
                                        ' already at 17 is left alone, and so is a row at 24,
                                        ' because it belongs to another family.
                                        searchrow.SiteCategories += 1
                                        iCountAdded += 1
                                    End If
                                ElseIf ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") >= 33 Then
                                    ' Any supplier code of 33 or more drops by exactly 1, so a
                                    ' value above 33 moves down one step each time rather than
                                    ' straight to 32.
                                    searchrow.SiteCategories -= 1
                                    iCountAdded += 1
                                End If

                                ' Determine if WarehousePool category
                            ElseIf (ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 16 Or
                                ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 17) And
                                   (iSiteCategoryTop = 16 Or iSiteCategoryTop = 17) Then
                                If btnSelect.Text = "Select" Then
                                    If ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 16 Then
                                        searchrow.SiteCategories += 1
                                        iCountAdded += 1
                                    End If
                                ElseIf ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 17 Then
                                    searchrow.SiteCategories -= 1
                                    iCountAdded += 1
                                End If

                                ' Determine if Plant category
                            ElseIf (ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 24 Or
                                   ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 25) And
                                   (iSiteCategoryTop = 24 Or iSiteCategoryTop = 25) Then
                                If btnSelect.Text = "Select" Then
                                    If ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 24 Then
                                        searchrow.SiteCategories += 1
                                        iCountAdded += 1
                                    End If
                                ElseIf ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 25 Then
                                    searchrow.SiteCategories -= 1
                                    iCountAdded += 1
                                End If

                                ' Determine if Port category
                            ElseIf (ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 14 Or
                                    ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 15) And
                                   (iSiteCategoryTop = 14 Or iSiteCategoryTop = 15) Then
                                If btnSelect.Text = "Select" Then
                                    If ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 14 Then
                                        searchrow.SiteCategories += 1
                                        iCountAdded += 1
                                    End If
                                ElseIf ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 15 Then
                                    searchrow.SiteCategories -= 1
                                    iCountAdded += 1
                                End If

                                ' Determine if Industrial category
                            ElseIf (ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 12 Or
                                    ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 13) And
                                   (iSiteCategoryTop = 12 Or iSiteCategoryTop = 13) Then
                                If btnSelect.Text = "Select" Then
                                    If ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 12 Then
                                        searchrow.SiteCategories += 1
                                        iCountAdded += 1
                                    End If
                                ElseIf ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 13 Then
                                    searchrow.SiteCategories -= 1
                                    iCountAdded += 1
                                End If

                                ' Determine if External Distribution category
                            ElseIf (ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 10 Or
                                    ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 11) And
                                   (iSiteCategoryTop = 10 Or iSiteCategoryTop = 11) Then
                                If btnSelect.Text = "Select" Then
                                    If ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 10 Then
                                        searchrow.SiteCategories += 1
                                        iCountAdded += 1
                                    End If
                                ElseIf ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 11 Then
                                    searchrow.SiteCategories -= 1
                                    iCountAdded += 1
                                End If

                                ' Determine if InternalCrossDock center category
                            ElseIf (ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 8 Or
                                    ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 9) And
                                   (iSiteCategoryTop = 8 Or iSiteCategoryTop = 9) Then
                                If btnSelect.Text = "Select" Then
                                    If ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 8 Then
                                        searchrow.SiteCategories += 1
                                        iCountAdded += 1
                                    End If
                                ElseIf ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 9 Then
                                    searchrow.SiteCategories -= 1
                                    iCountAdded += 1
                                End If

                                ' Determine if Internal Distribution Potential center category
                            ElseIf (ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 6 Or
                                    ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 7) And
                                   (iSiteCategoryTop = 6 Or iSiteCategoryTop = 7) Then
                                If btnSelect.Text = "Select" Then
                                    If ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 6 Then
                                        searchrow.SiteCategories += 1
                                        iCountAdded += 1
                                    End If
                                ElseIf ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 7 Then
                                    searchrow.SiteCategories -= 1
                                    iCountAdded += 1
                                End If

                                ' Determine if Distribution Center center category
                            ElseIf (ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 4 Or
                                    ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 5) And
                                   (iSiteCategoryTop = 4 Or iSiteCategoryTop = 5) Then
                                If btnSelect.Text = "Select" Then
                                    If ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 4 Then
                                        searchrow.SiteCategories += 1
                                        iCountAdded += 1
                                    End If
                                ElseIf ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 5 Then
                                    searchrow.SiteCategories -= 1
                                    iCountAdded += 1
                                End If

                                ' Determine if Direct Customer category
                            ElseIf (ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 2 Or
                                    ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 3) And
                                   (iSiteCategoryTop = 2 Or iSiteCategoryTop = 3) Then
                                If btnSelect.Text = "Select" Then
                                    If ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 2 Then
                                        searchrow.SiteCategories += 1
                                        iCountAdded += 1
                                    End If
                                ElseIf ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 3 Then
                                    searchrow.SiteCategories -= 1
                                    iCountAdded += 1
                                End If

                                ' Determine if Customer category
                            ElseIf (ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 0 Or
                                    ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 1) And
                                    (iSiteCategoryTop = 0 Or iSiteCategoryTop = 1) And
                                   Not searchrow.NewSiteName.Contains("DEFAULTS") Then
                                ' Customer rows (0 and 1) whose NewSiteName contains "DEFAULTS"
                                ' are never changed by a range select.
                                If btnSelect.Text = "Select" Then
                                    If ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 0 Then
                                        searchrow.SiteCategories += 1
                                        iCountAdded += 1
                                    End If
                                ElseIf ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 1 Then
                                    searchrow.SiteCategories -= 1
                                    iCountAdded += 1
                                End If
                            End If
                        End If
                    End If
                Next

                ' One Update call writes every row changed in the loop back to the database.
                SiteLocation.Update(ds)

                ' Set visibility status off for Edit Demand controls
                pnlEditDemand.Visible = False

                ' The display name and index of the item at the top of the visible list are
                ' captured before Clear, so LoadListbox can restore the same scroll position after
                ' the rebuild.
                Dim FirstSiteName As Sites = lstSites.Items.Item(lstSites.TopIndex)

                AnalyticsType = 3

                Dim DisplayName As String = FirstSiteName.DisplayName
                Dim itopindex As Int32 = lstSites.TopIndex
                ' intOptSites and mCurrentSolutionID are reset to 0 with the list, before
                ' LoadListbox runs.
                lstSites.Items.Clear()
                intOptSites = 0
                mCurrentSolutionID = 0

                LoadListbox(DisplayName, itopindex)

                Exit Sub
            End If
        Else
            ' Unchecking also blanks the stored selected latitude and longitude. The edit-save
            ' handler then runs with the new checkbox state.
            If chboxSelectDemand.Checked Then
                chboxSelectDemand.Checked = False
                sSelectedLat = ""
                sSelectedLong = ""
            Else
                chboxSelectDemand.Checked = True
            End If

            btnEditSave.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' On hover, swaps the marker picture for Selected_Site2.png, shows the hint label, and sets
    ''' btnSelect's text. That text later decides whether a range click selects or deselects.
    ''' </summary>
    Private Sub PBxSites_Hover(sender As Object, e As EventArgs) Handles PBxSites.MouseHover

        Label171.Visible = True
        ' strFileName is shared with the unhover handler, which reloads whatever name it holds, so
        ' it is put back before this handler ends.
        Dim strFileNameOriginal As String = strFileName

        strFileName = "Selected_Site2.png"
        Dim oldImage As Image = PBxSites.Image
        ' The image is taken from the first of three base folders that holds the file. If none
        ' does, the picture stays as it was.
        If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\Markers\" & strFileName) Then
            PBxSites.Image = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\Markers\" & strFileName)
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\Markers\" & strFileName) Then
            PBxSites.Image = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\Markers\" & strFileName)
        ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\Markers\" & strFileName) Then
            PBxSites.Image = Image.FromFile(FilePath & FilePathFolder & "Data\Markers\" & strFileName)
        End If
        ' The old bitmap is disposed only when a new one actually replaced it. This releases the
        ' file handle that Image.FromFile keeps.
        If oldImage IsNot Nothing AndAlso oldImage IsNot PBxSites.Image Then oldImage.Dispose()
        strFileName = strFileNameOriginal
        ' Display option 6 on the main form turns on a sound on hover.
        If frmMainForm.cbxDisplayOptions.GetSelected(6) Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
        ' The checkbox state picks the mode: checked gives "DeSelect", and unchecked gives
        ' "Select", the exact text the range loop compares against.
        If chboxSelectDemand.Checked Then
            Label171.Text = "...  DeSelect and Save"
            btnSelect.Text = "DeSelect"
        Else
            Label171.Text = "...  Select and Save"
            btnSelect.Text = "Select"
        End If


    End Sub
    ' Hover and Unhover over Map Site Button "Select and Save"
    Private Sub btnSaveSelected_Hover(sender As Object, e As EventArgs) Handles btnSelect.MouseHover
        Label171.Visible = True

        If frmMainForm.cbxDisplayOptions.GetSelected(6) Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
        If chboxSelectDemand.Checked Then
            Label171.Text = "...  DeSelect and Save"
            ' A button reading "Details>" keeps that text while the checkbox is checked.
            If btnSelect.Text <> "Details>" Then btnSelect.Text = "DeSelect"
        Else
            Label171.Text = "...  Select and Save"
            btnSelect.Text = "Select"
        End If


    End Sub
    ''' <summary>
    ''' Hides the hint and reloads the marker named in strFileName, which the PBxSites hover handler
    ''' restored to its earlier value.
    ''' </summary>
    Private Sub btnSaveSelected_UnHover(sender As Object, e As EventArgs) Handles btnSelect.MouseLeave, PBxSites.MouseLeave
        Label171.Visible = False
        Dim oldImage As Image = PBxSites.Image

        ' The same three-folder lookup and dispose-on-replace pattern as the hover handler.
        If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\Markers\" & strFileName) Then
            PBxSites.Image = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\Markers\" & strFileName)
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\Markers\" & strFileName) Then
            PBxSites.Image = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\Markers\" & strFileName)
        ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\Markers\" & strFileName) Then
            PBxSites.Image = Image.FromFile(FilePath & FilePathFolder & "Data\Markers\" & strFileName)
        End If
        If oldImage IsNot Nothing AndAlso oldImage IsNot PBxSites.Image Then oldImage.Dispose()
    End Sub

    ''' <summary>
    ''' On hover, shows whether a click will lock or unlock the site, and fills the region textbox's
    ''' autocomplete list the first time.
    ''' </summary>
    Private Sub btnLockSelected_Hover(sender As Object, e As EventArgs) Handles btnLockSelected.MouseHover
        Label171.Visible = True


        ' The lock click adds a Chr(167) suffix to this label when it locks a supplier, so the
        ' suffix marks the current site as locked.
        If lblpnlEditDemandRegion.Text = "Region:  " & Chr(167) Then
            Label171.Text = "< <   UnLock and Save   > >"
        Else
            Label171.Text = "< <    Lock and Save    > >"
        End If

        ' The autocomplete list is filled only while it is empty, so the table is read once rather
        ' than on every hover.
        If tbxEditDemandRegion.AutoCompleteCustomSource.Count = 0 Then

            Dim SiteLocationAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            Dim SiteLocationDS As New Database1DataSet.SiteLocationDataTable

            SiteLocationAdapter.Fill(SiteLocationDS)

            For Each searchrow As Database1DataSet.SiteLocationRow In SiteLocationDS.Rows
                ' Only regions of category 16 and 17 rows are offered as suggestions. Blank
                ' regions and "0" are skipped.
                If (ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 16 Or
                    ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 17) Then
                    If searchrow._Region <> "" And searchrow._Region <> "0" Then
                        tbxEditDemandRegion.AutoCompleteCustomSource.Add(searchrow._Region)
                    End If
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Fills the region autocomplete in the same way as the lock button's hover, so the suggestions
    ''' exist whichever control the pointer reaches first.
    ''' </summary>
    Private Sub tbxEditDemandRegion_Hover(sender As Object, e As EventArgs) _
    Handles tbxEditDemandRegion.MouseHover

        If tbxEditDemandRegion.AutoCompleteCustomSource.Count = 0 Then

            Dim SiteLocationAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            Dim SiteLocationDS As New Database1DataSet.SiteLocationDataTable

            SiteLocationAdapter.Fill(SiteLocationDS)

            For Each searchrow As Database1DataSet.SiteLocationRow In SiteLocationDS.Rows
                If (ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 16 Or
                    ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 17) Then
                    If searchrow._Region <> "" And searchrow._Region <> "0" Then
                        tbxEditDemandRegion.AutoCompleteCustomSource.Add(searchrow._Region)
                    End If
                End If

            Next

        End If

    End Sub

    Private Sub btnLockSelected_UnHover(sender As Object, e As EventArgs) Handles btnLockSelected.MouseLeave

        Label171.Visible = False

    End Sub

    ''' <summary>
    ''' Toggles a lock on the single selected site and saves it. Suppliers use NewSiteName as a
    ''' "1"/"0" flag, while categories 16, 17, 4 and 5 move LSZipLocID up or down by 100. Nothing
    ''' happens unless exactly one item is selected.
    ''' </summary>
    Private Sub btnLockSelected_Click_1(sender As Object, e As EventArgs) Handles btnLockSelected.Click

        Dim Siteid As Integer

        If lstSites.SelectedItems.Count = 1 Then
            For Each cA As Sites In lstSites.SelectedItems
                Siteid = cA.ID
            Next

            Dim SiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            Dim ds As New Database1DataSet.SiteLocationDataTable

            ' Because the full table is loaded, the matching row is found by a linear scan on ID.
            SiteLocation.Fill(ds)

            For Each searchrow As Database1DataSet.SiteLocationRow In ds.Rows
                If Siteid = searchrow.ID Then
                    If ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 32 Or
                        ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") >= 33 Then 'supplier categories
                        ' "1" means locked. Unlocking sets the flag to "0" and always copies the
                        ' textbox into the region. Locking copies the textbox only when it is not
                        ' empty and not "0".
                        If searchrow.NewSiteName = "1" Then
                            searchrow._Region = tbxEditDemandRegion.Text
                            searchrow.NewSiteName = "0"
                            lblpnlEditDemandRegion.Text = "Region:"
                            SiteLocation.Update(ds)
                        Else
                            searchrow.NewSiteName = "1"
                            If tbxEditDemandRegion.Text <> "" And tbxEditDemandRegion.Text <> "0" Then
                                searchrow._Region = tbxEditDemandRegion.Text
                            End If
                            ' The Chr(167) suffix is what the lock hover reads to offer "UnLock"
                            ' next time.
                            lblpnlEditDemandRegion.Text = "Region:  " & Chr(167)
                            SiteLocation.Update(ds)
                        End If

                        Exit For

                    ElseIf (ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 16 Or
                        ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 17 Or
                        ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 4 Or
                        ReadSiteCategory(searchrow.SiteCategories, "SiteCategories") = 5) Then

                        ' Adding or removing 100 is the toggle. For example, 7 becomes 107, and
                        ' 107 goes back to 7. Values of 0 or less, and exactly 100, are set to
                        ' 104.
                        If searchrow.LSZipLocID > 100 Then
                            searchrow.LSZipLocID = searchrow.LSZipLocID - 100
                        ElseIf searchrow.LSZipLocID < 100 And searchrow.LSZipLocID > 0 Then
                            searchrow.LSZipLocID = searchrow.LSZipLocID + 100
                        Else
                            searchrow.LSZipLocID = 104
                        End If

                        SiteLocation.Update(ds)
                        Exit For

                    End If
                    ' A matched row in any other category ends the scan without a change.
                    Exit For
                End If
            Next

            ' The list is rebuilt at the same top item, in the same way as after a range select,
            ' and then the edit panel and btnSelect are hidden.
            Dim FirstSiteName As Sites = lstSites.Items.Item(lstSites.TopIndex)

            AnalyticsType = 3

            Dim DisplayName As String = FirstSiteName.DisplayName
            Dim itopindex As Int32 = lstSites.TopIndex
            lstSites.Items.Clear()
            intOptSites = 0
            mCurrentSolutionID = 0

            LoadListbox(DisplayName, itopindex)

            ' Set btnselect to invisible
            pnlEditDemand.Visible = False
            btnSelect.Visible = False

        End If
    End Sub
    ' Edit Results Movement
    Private Sub moveEditResults_Move(sender As Object, e As EventArgs) Handles btnMoveEditResults.KeyPress

        ' Each key press on the move button nudges pnlEdit by 2 pixels. A positive
        ' intMoveEditResults moves it up and a negative one moves it down. At zero the panel stays
        ' put.
        Dim x As Int32 = pnlEdit.Location.X
        Dim y As Int32 = pnlEdit.Location.Y

        If intMoveEditResults > 0 Then


            If y - 2 > 5 Then
                y = (y - 2)
            Else
                ' Moving up past y = 5 wraps the panel to the lowest position, 487 pixels above
                ' txtTotals. For example, y = 6 would give 4, so the panel jumps to txtTotals.Y -
                ' 487.
                y = txtTotals.Location.Y - 487
            End If
        ElseIf intMoveEditResults < 0 Then
            ' Moving down stops at that same lowest position, txtTotals.Y - 487.
            If y + 2 <= txtTotals.Location.Y - 487 Then
                y = (y + 2)
            Else
                y = txtTotals.Location.Y - 487
            End If
        End If

        Dim loc As Drawing.Point = New Drawing.Point(x, y)
        pnlEdit.Location = loc

    End Sub

    ''' <summary>
    ''' Each hover reverses the sign of intMoveEditResults and shows the matching arrow picture:
    ''' down when negative, up when positive. A value of 0 stays 0, so the picture does not change
    ''' until a click has set it to 1.
    ''' </summary>
    Private Sub moveEditResults_hover(sender As Object, e As EventArgs) Handles btnMoveEditResults.MouseHover
        Dim strfile As String = "move--up_318-822.jpg"
        Dim strfile2 As String = "move--down_318-822.jpg"

        intMoveEditResults *= -1
        If intMoveEditResults < 0 Then
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\Markers\" & strfile2) Then
                btnMoveEditResults.BackgroundImage = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\Markers\" & strfile2)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\Markers\" & strfile2) Then
                btnMoveEditResults.BackgroundImage = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\Markers\" & strfile2)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\Markers\" & strfile2) Then
                btnMoveEditResults.BackgroundImage = Image.FromFile(FilePath & FilePathFolder & "Data\Markers\" & strfile2)
            Else
                ' leave as is
            End If

        ElseIf intMoveEditResults > 0 Then
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\Markers\" & strfile) Then
                btnMoveEditResults.BackgroundImage = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\Markers\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\Markers\" & strfile) Then
                btnMoveEditResults.BackgroundImage = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\Markers\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\Markers\" & strfile) Then
                btnMoveEditResults.BackgroundImage = Image.FromFile(FilePath & FilePathFolder & "Data\Markers\" & strfile)
            Else
                ' leave as is
            End If
        End If

    End Sub

    ''' <summary>
    ''' A click forces upward mode, shows the up arrow, and moves pnlEdit 100 pixels up at once.
    ''' </summary>
    Private Sub moveEditResults_Click(sender As Object, e As EventArgs) Handles btnMoveEditResults.Click

        Dim strfile As String = "move--up_318-822.jpg"

        ' Setting the value to 1 gives later hovers a nonzero sign to flip.
        If intMoveEditResults <= 0 Then
            intMoveEditResults = 1
        End If
        Dim x As Int32 = pnlEdit.Location.X
        Dim y As Int32 = pnlEdit.Location.Y
        Dim z As Int32 = txtTotals.Location.Y

        If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\Markers\" & strfile) Then
            btnMoveEditResults.BackgroundImage = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\Markers\" & strfile)
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\Markers\" & strfile) Then
            btnMoveEditResults.BackgroundImage = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\Markers\" & strfile)
        ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\Markers\" & strfile) Then
            btnMoveEditResults.BackgroundImage = Image.FromFile(FilePath & FilePathFolder & "Data\Markers\" & strfile)
        Else
            ' leave as is
        End If


        ' For example, y = 80 would give -20, which is not above 5, so the panel wraps to
        ' txtTotals.Y - 487.
        If y - 100 > 5 Then   ' form text box height is 487
            y = (y - 100)
        Else
            y = txtTotals.Location.Y - 487
        End If

        Dim loc As Drawing.Point = New Drawing.Point(x, y)
        pnlEdit.Location = loc

    End Sub
    ' Edit Demand Movement
    Private Sub moveEditDemand_Move(sender As Object, e As EventArgs) Handles moveEditDemand.KeyDown

        ' Edit demand
        Dim xDemand As Int32 = pnlEditDemand.Location.X
        ' The same 2-pixel nudge as moveEditResults_Move, but driven by KeyDown and by
        ' intMoveEditDemand, with its lowest position 215 pixels above txtTotals.
        Dim yDemand As Int32 = pnlEditDemand.Location.Y

        If intMoveEditDemand > 0 Then
            If yDemand - 2 > 5 Then
                yDemand = (yDemand - 2)
            Else
                ' Going above y = 5 wraps to the lowest position, and going down is clamped there.
                yDemand = txtTotals.Location.Y - 215
            End If
        ElseIf intMoveEditDemand < 0 Then
            If yDemand + 2 <= txtTotals.Location.Y - 215 Then
                yDemand = (yDemand + 2)
            Else
                yDemand = txtTotals.Location.Y - 215
            End If
        End If


        Dim locDemand As Drawing.Point = New Drawing.Point(xDemand, yDemand)
        pnlEditDemand.Location = locDemand

    End Sub

End Class
