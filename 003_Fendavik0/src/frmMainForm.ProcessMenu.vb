' Handles the main form's menu and toolbar commands: exiting, showing the site list, toggling
' toolbar buttons, deleting sites, bulk select/deselect by site category, exporting selected data,
' and opening analytics, charts, maps and optimizers. Most handlers do little work themselves and
' instead set shared form fields (mCurrentSolution, addsiteClicked, MapsSourceOn, DisplayMaps,
' mAnalytics and others), then forward through PerformClick to a hidden or visible button. A
' hidden Button ignores PerformClick, so the handlers make it visible for the click and hide it
' again. Many handlers only act when objSiteList is currently in pnlMain's controls. Database
' changes fill a SiteLocation or Rates table, edit or delete rows in memory, and write them back
' with one Update call.
Partial Public Class frmMainForm
    Inherits Form

#Region " Process Menu "

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click

        ' result keeps its default (DialogResult.None) when mDemo is not 0, so those users skip
        ' the prompt and fall through to Case Else, exiting as if they had answered No.
        Dim result As DialogResult

        If mDemo = 0 Then
            result = MessageBox.Show("Save your data before exiting?", "LogOff Message", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If

        ' Yes saves the project through Save first; Yes and No then both go on to exit.
        If result = Windows.Forms.DialogResult.Yes Then SaveToolStripMenuItem.PerformClick()

        ' Only Cancel aborts; Yes, No and the unprompted None all run the shutdown steps below.
        Select Case result
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
            Case Else
                ' mRememberMe is taken from the checkbox at exit time, so the later export depends
                ' on the checkbox's final state, not on its state at login.
                If cbxMainRememberMe.Checked = True Then
                    mRememberMe = True
                Else
                    mRememberMe = False
                End If

                ' When external rates were imported, every Rates row is marked deleted and written
                ' back, so the imported rates are cleared before exit.
                If ImportExternalRatesData = True Then
                    Dim taRates As New Database1DataSetTableAdapters.RatesTableAdapter
                    Dim RatesData As New Database1DataSet.RatesDataTable

                    taRates.Fill(RatesData)

                    If RatesData.Count > 0 Then

                        For Each adrRow As Database1DataSet.RatesRow In RatesData.Rows
                            adrRow.Delete()
                        Next

                        Try
                            ' Any exception from Update is caught and ignored here, so a failed
                            ' clear of the rates never stops the exit.
                            taRates.Update(RatesData)
                        Catch ex As Exception
                        End Try

                    End If

                End If

                If mRememberMe = True Then

                    ' Saves model parameters first, then refreshes the user ID and the sysl.der
                    ' file used by ExportLSData below.
                    ModelParameters("Save")

                    ' mCurrentUserID is replaced only when the label holds a positive number; 0 or
                    ' a negative value leaves the current ID in place.
                    If CInt(lblUserID2.Text) > 0 Then
                        mCurrentUserID = CInt(lblUserID2.Text)
                    End If

                    ' Runs only when sysl.der is missing from LSFileFolder. It checks the Program
                    ' Files (x86) install path, then the Program Files path, then
                    ' strInstallFolder, and acts on the first one where the file exists.
                    If My.Computer.FileSystem.FileExists(LSFileFolder & "sysl.der") = False Then
                        If My.Computer.FileSystem.FileExists("c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/sysl.der") = True Then
                            My.Computer.FileSystem.CopyFile("c:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/sysl.der", LSFileFolder & "sysl.der")
                            My.Computer.FileSystem.DeleteFile(LSFileFolder & "sysl.der")
                        ElseIf My.Computer.FileSystem.FileExists("c:/Program Files/Lanlerix" & FilePathFolder & "Data/sysl.der") = True Then
                            My.Computer.FileSystem.CopyFile("c:/Program Files/Lanlerix" & FilePathFolder & "Data/sysl.der", LSFileFolder & "sysl.der")
                            My.Computer.FileSystem.DeleteFile(LSFileFolder & "sysl.der")
                        ElseIf My.Computer.FileSystem.FileExists(strInstallFolder & "Data/sysl.der") = True Then
                            My.Computer.FileSystem.CopyFile(strInstallFolder & "Data/sysl.der", LSFileFolder & "sysl.der")
                            My.Computer.FileSystem.DeleteFile(LSFileFolder & "sysl.der")
                        End If
                    End If

                    ' Exports the current user's ID, name and password with the file path and
                    ' mZipLocDB; a False return only warns and does not cancel the exit.
                    If ExportLSData(mCurrentUserID, lblUserName.Text, lblPassword.Text, LSFileFolder & "sysl.der", mZipLocDB) = False Then
                        MessageBox.Show("Blank Project File ... you may need to reenter your password next time you log in.", "LogOff Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If

                ' End terminates the application at once, without raising the form's closing
                ' events, so all saving must finish before this line.
                If result <> DialogResult.Cancel Then
                    End
                End If
        End Select

    End Sub

#End Region

#Region "  Toolstrip Menu Items "

    ''' <summary>
    ''' Bound to the Show toolbar button, the site-list menu item and two picture boxes, so every
    ''' one of them produces the same reset-and-show sequence.
    ''' </summary>
    Private Sub ToolStripButtonShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSBShow.Click, siteListToolStripMenuItem.Click, PBShow.Click, pbCurrentProject.Click

        Dim strShowList As String

        ' If the navigation panel was hidden, NavigationOn is cleared and the panel is shown for
        ' this work; the check at the end hides it again.
        If pnlNavigation.Visible = False Then
            NavigationOn = False
            showNavigation()
        End If

        ' The solution is reset to 0 and saved in lnCurrentSolution, so after the Show click below
        ' it can be put back to 0 even if that click changes it.
        mCurrentSolution = 0
        Dim lnCurrentSolution As Integer = mCurrentSolution

        PbxLogin.Visible = False
        pnlMain.BackColor = Color.Transparent

        radDataMgmt.PerformClick()

        grpParameters.Visible = True
        gbxModelOptions.Visible = True
        grpConfidenceLevel.Visible = True

        ' "SPA", "MEX" and "SAM" in lblZip select the Spanish caption; every other value uses
        ' English.
        If lblZip.Text = "SPA" Or lblZip.Text = "MEX" Or lblZip.Text = "SAM" Then
            grpDistModel.Text = "Opciones"
        Else
            grpDistModel.Text = "Model Options"
        End If


        pnlResults.Visible = False
        addsiteClicked = False

        radNetworkOptimization.Checked = True

        strShowList = btnShowList.Text
        gbxModelOptions.Visible = True
        pnlResults.Visible = False
        ' A hidden btnShowList is made visible only for the click. Afterwards the site list's
        ' Analysis button is hidden, because the toolbar is in its hidden state.
        If btnShowList.Visible = False Then
            btnShowList.Visible = True
            btnShowList.PerformClick()
            btnShowList.Visible = False
            If pnlMain.Controls.Contains(objSiteList) Then
                objSiteList.btnAnalysis.Visible = False
            End If
        Else
            ' The caption is forced to "Show" for the click and then restored. The button's
            ' handler therefore always takes its show path, even when its text currently reads
            ' something else.
            btnShowList.Text = "Show"
            btnShowList.PerformClick()
            btnShowList.Text = strShowList
            mCurrentSolution = lnCurrentSolution
            SearchBox.Text = ""
        End If

        ' Still False only when the panel started hidden and NavigationOn was cleared above, so
        ' the earlier navigation state is restored.
        If NavigationOn = False Then
            btnHideNavigation.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Toggles the display-parameters panel. When it opens, the first tab is selected and the panel
    ''' is brought up through its menu item; then the usual side groups are hidden and Home is
    ''' clicked.
    ''' </summary>
    Private Sub tsbDisplayParameters_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pbxDisplayParameters.Click, tsbDisplayParameters.Click
        ' The button's visibility is saved before the calls below and restored afterwards, so
        ' whatever Menu_Items and DesignCenter_Show_Settings do to it is undone.
        Dim displayParamChecked As Boolean = tsbDisplayParameters.Visible

        gbxModelSettings.ForeColor = Color.Black
        lblMaxSrvRadius.ForeColor = Color.White

        If pnlDisplayParameters.Visible = True Then
            pnlDisplayParameters.Visible = False
        Else
            DisplayParameters.SelectTab(0)
            DisplayParametersToolStripMenuItem.PerformClick()
        End If

        Menu_Items()

        DesignCenter_Show_Settings(False)
        grpSolution.Visible = False
        lbxProjects.Visible = False
        grpDistModel.Visible = False

        If displayParamChecked = True Then
            tsbDisplayParameters.Visible = True
        Else
            tsbDisplayParameters.Visible = False
        End If

        HomeToolStripMenuItem.PerformClick()

    End Sub

#End Region

#Region " Show Current Solution "

#End Region

#Region "  Map Analytics "

    Private Sub pbxModelOptions_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles pbxModelOptions.MouseHover

        ' The leading spaces push the hint text right within the status area that
        ' tsCurrentSolutionText writes to.
        tsCurrentSolutionText("Msg", "                                                  Msg:  TOGGLE BETWEEN ...  [1] 'MODEL OPTIONS'  AND  [2] 'MODEL RESULTS'.")

    End Sub

    ''' <summary>
    ''' Copies the site list's new-site names and LSZipLocid into the form fields before forwarding
    ''' to btnMaps, so the map code sees the current list's selection.
    ''' </summary>
    Private Sub ToolStripButtonMaps_Click_1(ByVal sender As Object, ByVal e As EventArgs)

        If pnlMain.Controls.Contains(objSiteList) Then

            mnewSiteName0 = objSiteList.newsitename0
            mnewSiteName1 = objSiteList.newsitename1
            mnewSiteName2 = objSiteList.newsitename2
            mnewSiteName3 = objSiteList.newsitename3
            mnewSiteName4 = objSiteList.newSiteName4
            mnewSiteName5 = objSiteList.newSiteName5

            mLSZipLocID = objSiteList.LSZipLocid

            ' MapsSourceOn is forced True for the btnMaps click. Afterwards it is set from the
            ' fifth entry (index 4) of cbxMapDisplay, so the user's map-display choice takes
            ' effect after the map is drawn.
            MapsSourceOn = True
            If btnMaps.Visible = False Then
                btnMaps.Visible = True
                btnMaps.PerformClick()
                btnMaps.Visible = False
            Else
                btnMaps.PerformClick()
            End If

            mAnalytics = 1

            If cbxMapDisplay.GetItemChecked(4) Then
                MapsSourceOn = True
            Else
                MapsSourceOn = False
            End If

        Else
            tsCurrentSolutionText("Msg", "                                                  Msg   >>  >    Press Show Or Optimize To display a listing Of your data Or solution before you press Map Key")

        End If

    End Sub

#End Region

    ''' <summary>
    ''' CopySite is cleared and addsiteClicked set before btnAddSites is clicked, so its handler
    ''' runs as a plain add rather than a copy.
    ''' </summary>
    Private Sub ToolStripButtonAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSBAdd.Click, AddSiteToolStripMenuItem.Click, PBAddSites.Click

        CopySite = False

        addsiteClicked = True

        If btnAddSites.Visible = False Then
            btnAddSites.Visible = True
            btnAddSites.PerformClick()
            btnAddSites.Visible = False
        Else
            btnAddSites.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Each of the five toolbar buttons flips its own visibility independently, so buttons that
    ''' started out of step stay out of step.
    ''' </summary>
    Private Sub ToolStripButtonHide_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHide.Click, ToolbarToolStripMenuItem.Click
        If btnNew.Visible = True Then
            btnNew.Visible = False
        Else
            btnNew.Visible = True

        End If

        If btnShowList.Visible = True Then
            btnShowList.Visible = False
        Else
            btnShowList.Visible = True
        End If

        If btnAddSites.Visible = True Then
            btnAddSites.Visible = False

        Else
            btnAddSites.Visible = True

        End If
        If btnCopySites.Visible = True Then
            btnCopySites.Visible = False

        Else
            btnCopySites.Visible = True

        End If
        If btnMaps.Visible = True Then
            btnMaps.Visible = False
        Else
            btnMaps.Visible = True

        End If

        ' mShowDetails follows btnAddSites' new visibility, and the site-list buttons below follow
        ' btnNew's new visibility.
        If btnAddSites.Visible = True Then
            mShowDetails = True
        Else
            mShowDetails = False
        End If

        If pnlMain.Controls.Contains(objSiteList) Then
            If btnNew.Visible = True Then
                objSiteList.btnAnalysis.Visible = True
            Else
                objSiteList.btnAnalysis.Visible = False
            End If

            If btnNew.Visible = True Then
                objSiteList.btnShowDetails.Visible = True
            Else
                objSiteList.btnShowDetails.Visible = False
            End If

            If btnNew.Visible = True Then
                objSiteList.btnClearSelected.Visible = True
            Else
                objSiteList.btnClearSelected.Visible = False
            End If

            If btnNew.Visible = True Then
                objSiteList.btnDeleteSelected.Visible = True
            Else
                objSiteList.btnDeleteSelected.Visible = False
            End If

            If btnNew.Visible = True Then
                objSiteList.btnAltSites.Visible = True
            Else
                objSiteList.btnAltSites.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes sites from the SiteLocation table based on the site list's selection, then rebuilds
    ''' the list by removing objSiteList and clicking Show again.
    ''' </summary>
    Private Sub DeleteToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSBDelete.Click, deleteSiteToolStripMenuItem.Click

        If pnlMain.Controls.Contains(objSiteList) = True Then
            If objSiteList.lstSites.SelectedItems.Count > 0 Then
                Dim result As DialogResult

                ' With one or three or more sites selected, only a Yes/No question is asked.
                ' Exactly two selected sites get the Yes/No/Cancel question, where Yes deletes the
                ' whole ID range between them.
                If objSiteList.lstSites.SelectedItems.Count = 1 Or objSiteList.lstSites.SelectedItems.Count > 2 Then
                    result = MessageBox.Show("Delete selected site(s)?", "Delete Site Notification", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2)
                    ' Answers are remapped so this dialog never reaches the range branch: No
                    ' becomes Cancel (do nothing) and Yes becomes No (delete only the selected
                    ' sites).
                    If result = Windows.Forms.DialogResult.No Then
                        result = Windows.Forms.DialogResult.Cancel
                    End If
                    If result = Windows.Forms.DialogResult.Yes Then
                        result = Windows.Forms.DialogResult.No
                    End If
                Else

                    result = MessageBox.Show("Yes - Delete all sites In this range?  No - Delete only selected sites?  Cancel?", "Delete Site Notification", MessageBoxButtons.YesNoCancel, MessageBoxIcon.None, MessageBoxDefaultButton.Button3)
                End If

                Dim locID As Integer
                Dim sitecat As Integer

                If result = Windows.Forms.DialogResult.Yes Then

                    Dim taSiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter
                    Dim SiteLocationData As New Database1DataSet.SiteLocationDataTable

                    taSiteLocation.Fill(SiteLocationData)

                    Dim cat As Integer = 0
                    Dim ID2 As Integer = 0

                    ' cat receives the first selected site's ID and category. Each later site
                    ' overwrites ID2, so with exactly two selected, ID2 is the second site's ID.
                    For Each objSite As Sites In objSiteList.lstSites.SelectedItems
                        If cat <> 0 Then
                            ID2 = objSite.ID
                        End If
                        If cat = 0 Then
                            cat = objSite.ID
                            sitecat = ReadSiteCategory(objSite.SiteCategories, "SiteCategories")
                        End If
                    Next

                    ' Example: with cat=10 and ID2=15, rows with IDs 10 through 15 whose category
                    ' equals the first site's are deleted. If ID2 is smaller than cat, the else
                    ' branch deletes the same kind of range between ID2 and cat.
                    For Each SiteLocationRow As Database1DataSet.SiteLocationRow In SiteLocationData.Rows
                        locID = SiteLocationRow.ID
                        If ID2 >= cat Then
                            If SiteLocationRow.ID >= cat And SiteLocationRow.ID <= ID2 Then
                                If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = sitecat Then
                                    SiteLocationRow.Delete()
                                End If
                            End If
                            ' In the ascending case, the scan stops at the first row whose ID is
                            ' above ID2, so rows after it are not examined.
                            If locID > ID2 Then
                                Exit For
                            End If

                        Else
                            If SiteLocationRow.ID <= cat And SiteLocationRow.ID >= ID2 Then
                                If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = sitecat Then
                                    SiteLocationRow.Delete()
                                End If
                            End If
                        End If
                    Next

                    taSiteLocation.Update(SiteLocationData)
                Else

                    If result = Windows.Forms.DialogResult.No Then
                        Dim taSiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter
                        Dim SiteLocationData As New Database1DataSet.SiteLocationDataTable

                        taSiteLocation.Fill(SiteLocationData)

                        ' Each table row is compared against every selected site and deleted on
                        ' the first ID match. Inner Exit For stops a row from being deleted twice.
                        For Each SiteLocationRow As Database1DataSet.SiteLocationRow In SiteLocationData.Rows
                            For Each objSite As Sites In objSiteList.lstSites.SelectedItems

                                If SiteLocationRow.ID = objSite.ID Then
                                    SiteLocationRow.Delete()
                                    Exit For
                                End If

                            Next
                        Next

                        taSiteLocation.Update(SiteLocationData)
                    End If


                End If



                ' The site list is removed and set to Nothing whether or not anything was deleted,
                ' then recreated through Show so it reflects the database.
                radDataMgmt.Checked = True
                If pnlMain.Controls.Contains(objSiteList) Then
                    pnlMain.Controls.Remove(objSiteList)
                    objSiteList = Nothing

                    If btnShowList.Visible = False Then
                        btnShowList.Visible = True
                        btnShowList.PerformClick()
                        btnShowList.Visible = False
                    Else
                        btnShowList.PerformClick()
                    End If
                End If
            Else

                MessageBox.Show("You have Not selected any sites To delete.")

            End If
        End If
    End Sub

    Private Sub SelectAllRatesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectAllFreightRatesToolStripMenuItem.Click
        SelectToolStripMenuItem("Select Freight Rates")
    End Sub

    Private Sub SelectAllVehiclesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectAllVehiclesToolStripMenuItem.Click
        SelectToolStripMenuItem("Select Vehicles")
    End Sub

    Private Sub SelectAllSuppliersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectAllSuppliersToolStripMenuItem.Click
        SelectToolStripMenuItem("Select Suppliers")
    End Sub

    Private Sub SelectAllPortsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectAllPortsToolStripMenuItem.Click
        SelectToolStripMenuItem("Select Ports")
    End Sub

    Private Sub SelectAllCrossDocksToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectAllCrossDocksToolStripMenuItem.Click
        SelectToolStripMenuItem("Select CrossDocks")
    End Sub

    Private Sub SelectAllIntermodalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectAllIntermodalToolStripMenuItem.Click
        SelectToolStripMenuItem("Select Intermodal")
    End Sub

    Private Sub SelectAllCustomersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectAllCustomersToolStripMenuItem.Click
        SelectToolStripMenuItem("Select Customers")
    End Sub

    Private Sub SelectAllDistributionCentersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectAllDistributionCentersToolStripMenuItem.Click
        SelectToolStripMenuItem("Select Distribution Centers")
    End Sub

    Private Sub DeSelectAllVehiclesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeselectAllVehiclesToolStripMenuItem.Click
        SelectToolStripMenuItem("Deselect Vehicles")
    End Sub
    Private Sub DeSelectAllSuppliersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeselectAllSuppliersToolStripMenuItem1.Click
        SelectToolStripMenuItem("Deselect Suppliers")
    End Sub
    Private Sub DeSelectAllPortsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeselectAllPortsToolStripMenuItem.Click
        SelectToolStripMenuItem("Deselect Ports")
    End Sub

    Private Sub DeSelectAllCrossDocksToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeselectAllCrossDocksToolStripMenuItem.Click
        SelectToolStripMenuItem("Deselect CrossDocks")
    End Sub
    Private Sub DeSelectAllIntermodalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeselectAllIntermodalToolStripMenuItem1.Click
        SelectToolStripMenuItem("Deselect Intermodal")
    End Sub
    Private Sub DeSelectAllCustomersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeselectAllCustomersToolStripMenuItem.Click
        SelectToolStripMenuItem("Deselect Customers")
    End Sub

    Private Sub DeSelectAllDistributionCentersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeselectAllDistributionCentersToolStripMenuItem.Click
        SelectToolStripMenuItem("Deselect Distribution Centers")
    End Sub
    Private Sub DeSelectAllRatesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeselectAllFreightRatesToolStripMenuItem.Click
        SelectToolStripMenuItem("Deselect Freight Rates")
    End Sub

    ''' <summary>
    ''' Sets or clears the "selected" state of sites in one category. The category is picked from
    ''' words in strItem, and a site counts as selected when its category code is one above the base
    ''' code.
    ''' </summary>
    Private Sub SelectToolStripMenuItem(ByVal strItem As String)

        Dim taSiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationData As New Database1DataSet.SiteLocationDataTable
        Dim intNew As Integer = 0
        Dim BoundaryOn As Integer
        Dim intSiteCategory As Integer
        Dim intModifySite As Integer = 0

        ' The checks run in order, and a later match overrides an earlier one. If no keyword
        ' matches, intSiteCategory keeps its default of 0, the same code used for freight rates.
        If strItem.Contains("Freight Rates") Then
            intSiteCategory = 0
        End If
        If strItem.Contains("Distribution Centers") Then
            intSiteCategory = 16
        End If
        If strItem.Contains("Customers") Then
            intSiteCategory = 32
        End If

        If strItem.Contains("Vehicles") Then
            intSiteCategory = 24
        End If

        If strItem.Contains("Suppliers") Then
            intSiteCategory = 2
        End If

        If strItem.Contains("Warehouses") Then
            intSiteCategory = 14
        End If

        If strItem.Contains("CrossDocks") Then
            intSiteCategory = 4
        End If

        If strItem.Contains("Intermodal") Then
            intSiteCategory = 10
        End If
        If strItem.Contains("Transit") Then
            intSiteCategory = 10
        End If

        If strItem.Contains("Ports") Then
            intSiteCategory = 8
        End If

        taSiteLocation.Fill(SiteLocationData)

        For Each SiteLocationRow As Database1DataSet.SiteLocationRow In SiteLocationData.Rows


            ' A row qualifies when its category is the base code or the base plus one. For
            ' customers (32), codes 34 and 35 also qualify. Rows whose NewSiteName contains
            ' "DEFAULTS" are always skipped.
            If (ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = intSiteCategory Or ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = intSiteCategory + 1 Or _
            (ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = 34 And intSiteCategory = 32) Or _
            (ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = 35 And intSiteCategory = 32)) And _
                SiteLocationRow.NewSiteName.Contains("DEFAULTS") = False Then

                ' BoundaryOn is an Integer, so False stores 0; it becomes nonzero only through
                ' testBoundaryArea when boundary filtering is on.
                BoundaryOn = False
                If mradBoundaryOn = True Then
                    BoundaryOn = testBoundaryArea(0, SiteLocationRow.Latitude, SiteLocationRow.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)
                End If
                ' Region filter: a trailing "*" matches by prefix, a leading "*" matches by
                ' substring, and an exact match always passes. A lone "*" or a blank region passes
                ' every row. Example: "NE*" matches "NEW ENGLAND".
                If ((mCurrentDisplayRegion.Contains("*") = True And SiteLocationRow._Region.Trim().TrimEnd(CChar("*")).StartsWith(mCurrentDisplayRegion.Trim().TrimEnd(CChar("*")))) Or _
                SiteLocationRow._Region.Trim() = mCurrentDisplayRegion.Trim Or (mCurrentDisplayRegion.Trim().StartsWith("*") = True And _
                SiteLocationRow._Region.Trim().Contains(mCurrentDisplayRegion.Trim().TrimStart(CChar("*")))) Or (mCurrentDisplayRegion.Trim = "*") Or (mCurrentDisplayRegion.Trim = "")) And _
                (mradBoundaryNone = True Or (mradBoundaryOn = True And BoundaryOn = 1)) Then

                    If String.IsNullOrEmpty(mName) Then mName = ""

                    ' An empty name or the search box's placeholder text matches every row.
                    ' Otherwise the site name must contain mName, ignoring case and surrounding
                    ' spaces.
                    If mName = "" Or mName = "Search (Ctrl+F)" Or (mName <> "" And SiteLocationRow.SiteName.Trim().ToLower().Contains(mName.Trim().ToLower())) Then

                        ' intNew counts every row that passed all filters, even when its category
                        ' needs no change; intModifySite counts only the rows actually changed.
                        intNew += 1

                        ' Deselect lowers codes to the base: base+1 drops by 1, and customer codes
                        ' 34 and 35 both become 32. Example: 35 matches neither earlier test, so
                        ' 35-3 gives 32.
                        If strItem.Contains("Deselect") Then
                            If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = intSiteCategory + 1 Then
                                SiteLocationRow.SiteCategories = SiteLocationRow.SiteCategories - 1
                                intModifySite += 1
                            End If
                            If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = 34 And intSiteCategory = 32 Then
                                SiteLocationRow.SiteCategories = SiteLocationRow.SiteCategories - 2
                                intModifySite += 1
                            End If
                            If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = 35 And intSiteCategory = 32 Then
                                SiteLocationRow.SiteCategories = SiteLocationRow.SiteCategories - 3
                                intModifySite += 1
                            End If

                        Else
                            ' Select raises codes to base+1: base rises by 1, and customer codes
                            ' 34 and 35 both become 33. Example: 32 becomes 33, and the 34 and 35
                            ' tests then no longer match.
                            If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = intSiteCategory Then
                                SiteLocationRow.SiteCategories = SiteLocationRow.SiteCategories + 1
                                intModifySite += 1
                            End If
                            If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = 34 And intSiteCategory = 32 Then
                                SiteLocationRow.SiteCategories = SiteLocationRow.SiteCategories - 1
                                intModifySite += 1
                            End If
                            If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = 35 And intSiteCategory = 32 Then
                                SiteLocationRow.SiteCategories = SiteLocationRow.SiteCategories - 2
                                intModifySite += 1
                            End If
                        End If

                    End If
                End If
            End If


        Next

        ' All changed rows are written back in a single Update after the loop.
        taSiteLocation.Update(SiteLocationData)

        ' The count message is shown for every call except one whose text is exactly "Deselect ALL
        ' Customers".
        If strItem <> "Deselect ALL Customers" Then
            MessageBox.Show("Updated " & intNew.ToString & " records  ...  " & "Changed " & intModifySite.ToString)
        End If

        If Not taSiteLocation Is Nothing Then
            taSiteLocation.Dispose()
            taSiteLocation.Connection.Close()
            taSiteLocation = Nothing
            SiteLocationData = Nothing

        End If

    End Sub

    Private Sub ToolStripButtonSaveSelected_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveSelectedOnlyToolStripMenuItem.Click

        ' mDemo values 1 and 3 block this export; every other value continues.
        If mDemo = 1 Or mDemo = 3 Then
            MessageBox.Show("The Demo And Basic Versions Do Not support this feature")
            Exit Sub
        End If

        With ExportDataLocationDialog
            ' The file name box is prefilled with a warning instead of a name, reminding the user
            ' that only selected data is written.
            .FileName = "Enter File Name _ WARNING _ Save Selected Data ONLY"
            .Filter = "LS files (*.per)|*.per|All Files (*.*)|*.*"
            .FilterIndex = 1

            If .ShowDialog() = DialogResult.OK Then
                ' ExportSelectedLSData receives the current user ID and the chosen path; a False
                ' return only shows a retry message.
                If ExportSelectedLSData(mCurrentUserID, .FileName) = False Then
                    MessageBox.Show("Export Failed ... Try Again?")
                End If
            End If
        End With
    End Sub

#Region "Show Analytics and Charts"
    ''' <summary>
    ''' Opens the analytics view: the results group and panel are brought forward, and the site
    ''' list's Analysis button is driven with its text set to "Analytics". The Charts handler below
    ''' uses the same button with "Charts" and a different tab.
    ''' </summary>
    Private Sub ToolStripButtonAnalytics_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbAnalytics.Click, AnalysisToolStripMenuItem.Click

        ' objSiteList may be Nothing, in which case reading SolutionID throws and the solution ID
        ' falls back to 0.
        Try
            mCurrentSolutionID = objSiteList.SolutionID
        Catch ex As Exception
            mCurrentSolutionID = 0
        End Try
        gbxModelOptions.Visible = True
        If lblZip.Text = "SPA" Or lblZip.Text = "MEX" Or lblZip.Text = "SAM" Then
            grpDistModel.Text = "Resultados"
        Else
            grpDistModel.Text = "Model Results"
        End If

        grpDistModel.Visible = True
        grpDistModel.BringToFront()

        pnlResults.Visible = True
        pnlResults.BringToFront()

        If pnlMain.Controls.Contains(objSiteList) Then
            ' A hidden Analysis button is shown for the click and hidden again. Before the click,
            ' the analytics screen is made visible and the metrics and graph panels are hidden.
            If objSiteList.btnAnalysis.Visible = False Then
                objSiteList.btnAnalysis.Visible = True
                objSiteList.AnalyticsScreen.Visible = True
                objSiteList.pnlMetrics.Visible = False
                objSiteList.pnlGraph.Visible = False
                objSiteList.btnAnalysis.Text = "Analytics"

                ' Both paths select tab 0. When mShowDistance is off, btnSrv is also clicked.
                If mShowDistance Then
                    objSiteList.AnalyticsScreen.SelectTab(0)
                Else
                    objSiteList.AnalyticsScreen.SelectTab(0)
                    objSiteList.btnSrv.PerformClick()
                End If

                objSiteList.btnAnalysis.PerformClick()

                objSiteList.btnAnalysis.Visible = False
            Else
                objSiteList.btnAnalysis.Text = "Analytics"
                objSiteList.btnAnalysis.PerformClick()

                If mShowDistance Then
                    objSiteList.AnalyticsScreen.SelectTab(0)
                Else
                    objSiteList.AnalyticsScreen.SelectTab(0)
                    objSiteList.btnSrv.PerformClick()
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the Analytics handler, but the text is set to "Charts" and tab 1 is selected
    ''' before the Analysis click. Nothing is done when the site list is not displayed.
    ''' </summary>
    Private Sub ToolStripButtonCharts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSBCharts.Click

        Try
            mCurrentSolutionID = objSiteList.SolutionID
        Catch ex As Exception
            mCurrentSolutionID = 0
        End Try


        If pnlMain.Controls.Contains(objSiteList) Then
            If objSiteList.btnAnalysis.Visible = False Then
                objSiteList.btnAnalysis.Visible = True
                objSiteList.AnalyticsScreen.Visible = True
                objSiteList.pnlMetrics.Visible = False
                objSiteList.pnlGraph.Visible = False
                objSiteList.btnAnalysis.Text = "Charts"

                objSiteList.AnalyticsScreen.SelectTab(1)

                objSiteList.btnAnalysis.PerformClick()

                objSiteList.btnAnalysis.Visible = False
            Else
                objSiteList.btnAnalysis.Text = "Charts"
                objSiteList.AnalyticsScreen.SelectTab(1)
                objSiteList.btnAnalysis.PerformClick()
            End If
        End If
    End Sub

#End Region


    Private Sub AllSitesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

#Region "Show Maps"

    ''' <summary>
    ''' Like the other maps handler, it copies the site list's new-site names and LSZipLocid first.
    ''' It then sets DisplayMaps to 1 before forwarding to btnMaps, and marks mAnalytics afterwards.
    ''' </summary>
    Private Sub ToolStripButtonMaps_US_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSBMaps.Click, PBMaps.Click

        If pnlMain.Controls.Contains(objSiteList) Then

            mnewSiteName0 = objSiteList.newsitename0
            mnewSiteName1 = objSiteList.newsitename1
            mnewSiteName2 = objSiteList.newsitename2
            mnewSiteName3 = objSiteList.newsitename3
            mnewSiteName4 = objSiteList.newSiteName4
            mnewSiteName5 = objSiteList.newSiteName5

            mLSZipLocID = objSiteList.LSZipLocid

            DisplayMaps = 1
            If btnMaps.Visible = False Then
                btnMaps.Visible = True
                btnMaps.PerformClick()
                btnMaps.Visible = False
            Else
                btnMaps.PerformClick()
            End If

            mAnalytics = 1

        Else
            tsCurrentSolutionText("Msg", "                                                  Msg   >  >  >    Press Show Or Optimize To display a listing Of your data Or solution before you press Map Key")

        End If

    End Sub

    ''' <summary>
    ''' Forwards to the Greenfield toolbar button, making it visible only for the click when it is
    ''' hidden and then restoring that hidden state.
    ''' </summary>
    Private Sub OptimizeGreenfieldOperationsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptimizeGreenfieldOperationsToolStripMenuItem.Click

        If TSBGreenfield.Visible = True Then
            TSBGreenfield.PerformClick()
        Else
            TSBGreenfield.Visible = True
            TSBGreenfield.PerformClick()
            TSBGreenfield.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same forwarding pattern as the Greenfield item, applied to the cross-dock toolbar button.
    ''' </summary>
    Private Sub CrossDockPoolPointOptimizationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CrossDockPoolPointOptimizationToolStripMenuItem.Click

        If TSBCrossDock.Visible = True Then
            TSBCrossDock.PerformClick()
        Else
            TSBCrossDock.Visible = True
            TSBCrossDock.PerformClick()
            TSBCrossDock.Visible = False
        End If
    End Sub

#End Region


End Class
