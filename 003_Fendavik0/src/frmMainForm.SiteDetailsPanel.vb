Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Add Site: an empty SiteDetails in add mode. TSBAdd, the Add Site menu item and the start
    ''' page picture reach this through ToolStripButtonAdd_Click.
    ''' </summary>
    Private Sub btnAddSites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddSites.Click
        ' Add mode gets a fresh Sites object, so the panel opens with nothing filled in.
        ShowSiteDetailsPanel(New Sites, True)
    End Sub

    ''' <summary>
    ''' The site list's Show Details button raises this with the one selected site's ID.
    ''' </summary>
    Private Sub objSiteList_ShowSiteDetails(ByVal SiteID As Integer) Handles objSiteList.ShowSiteDetails
        Dim site As Sites = GeneralFunctions.GetSite(SiteID)
        ' If GetSite finds no site for the ID, the current panel and the window title are left as
        ' they are.
        If site IsNot Nothing Then ShowSiteDetailsPanel(site, False)
    End Sub

    ''' <summary>
    ''' Details from the toolbar, the menu or the start page: the first site selected in the list.
    ''' </summary>
    Private Sub DisplaySiteDetail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBDetails.Click, DisplaySiteDetailToolStripMenuItem.Click, PBDetails.Click
        ' The list must be on pnlMain as well as have a selection. Once ShowSiteDetailsPanel has
        ' run, objSiteList is Nothing, so the details are not shown again from a details view.
        If pnlMain.Controls.Contains(objSiteList) AndAlso objSiteList.lstSites.SelectedItems.Count > 0 Then
            ' Only the first selected item is used. It is turned into an ID so that the site is
            ' loaded again through objSiteList_ShowSiteDetails.
            Dim objSite As Sites = objSiteList.lstSites.SelectedItems(0)
            objSiteList_ShowSiteDetails(objSite.ID)
        Else
            MessageBox.Show("You must first Select a site")
        End If
    End Sub

    Private Sub SaveSiteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveSiteToolStripMenuItem.Click
        If pnlMain.Controls.Contains(objSiteDetails) Then
            ' Saving from the menu clicks the panel's own Save button, so it goes down the same
            ' save path as pressing that button.
            objSiteDetails.btnSave.PerformClick()
        Else
            MessageBox.Show("You must first Select a site")
        End If
    End Sub

    ''' <summary>
    ''' Puts a new SiteDetails for site on pnlMain in place of the list, browser or what-if panel.
    ''' </summary>
    Private Sub ShowSiteDetailsPanel(ByVal site As Sites, ByVal addMode As Boolean)
        ' Each other main panel is removed from pnlMain and its field set to Nothing, so none of
        ' them is left underneath the new details panel.
        If objSiteList IsNot Nothing Then
            pnlMain.Controls.Remove(objSiteList)
            objSiteList = Nothing
        End If
        If objLSWebBrowser IsNot Nothing Then
            pnlMain.Controls.Remove(objLSWebBrowser)
            objLSWebBrowser = Nothing
        End If
        If objWhatifAnalysis IsNot Nothing Then
            pnlMain.Controls.Remove(objWhatifAnalysis)
            objWhatifAnalysis = Nothing
        End If
        ' The previous details panel is removed and disposed before objSiteDetails is given the
        ' new instance on the next line.
        If objSiteDetails IsNot Nothing Then
            pnlMain.Controls.Remove(objSiteDetails)
            objSiteDetails.Dispose()
        End If

        ' A new control is built on every call. Sites and AddMode are set before it is added to
        ' pnlMain.
        objSiteDetails = New SiteDetails
        objSiteDetails.Sites = site
        objSiteDetails.AddMode = addMode
        ' A unit label is passed on only when it is not empty. Otherwise SiteDetails keeps its own
        ' label text.
        If String.IsNullOrEmpty(mUnit1Label) = False Then objSiteDetails.Unit1Label = mUnit1Label
        If String.IsNullOrEmpty(mUnit2Label) = False Then objSiteDetails.Unit2Label = mUnit2Label
        If String.IsNullOrEmpty(mUnit3Label) = False Then objSiteDetails.Unit3Label = mUnit3Label
        pnlMain.Controls.Add(objSiteDetails)
        ' Dock is set after the add, and BringToFront puts the panel above any other control still
        ' on pnlMain.
        objSiteDetails.Dock = DockStyle.Fill
        objSiteDetails.BringToFront()

        ' A site whose SiteName is empty leaves the window title unchanged.
        If Not String.IsNullOrEmpty(site.SiteName) Then
            ' Or evaluates both sides. For example, mPremiumVersion False with mProLogix 1 still
            ' gives the "ProLogix" title.
            If mPremiumVersion Or mProLogix > 0 Then
                Me.Text = "ProLogix " & LogixVersion & " - Viewing " & site.SiteName
            Else
                Me.Text = "Logix " & LogixVersion & " - Viewing " & site.SiteName
            End If
        End If
    End Sub

    ''' <summary>
    ''' Save stores the panel's site (AddSite in add mode, else UpdateSite) and reports as the
    ''' geocode path does; after an add the panel is emptied for the next site. Close puts the
    ''' site list back.
    ''' </summary>
    Private Sub objSiteDetails_ButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles objSiteDetails.ButtonClicked
        ' This starts at 0, which picks the plain success message unless the save call changes it.
        Dim intZipErrType As Integer
        If sender Is objSiteDetails.btnSave Then
            If objSiteDetails.AddMode = True Then
                If GeneralFunctions.AddSite(strInstallFolder, mCurrentUserID, objSiteDetails.Sites, True, intZipErrType) = True Then
                    ' Codes 5, 3, 2 and -1 each have their own message. Any other value, including
                    ' 0, gets the plain success message.
                    If intZipErrType = 5 Then
                        tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS ADDED SUCCESSFULLY ... 5-digit Zip Match. Enter next Site or Press CLOSE to continue.")
                    ElseIf intZipErrType = 3 Then
                        tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS ADDED SUCCESSFULLY ... 3-digit Zip Match. Enter next Site or Press CLOSE to continue.")
                    ElseIf intZipErrType = 2 Then
                        tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS ADDED SUCCESSFULLY ... City/State Match. Enter next Site or Press CLOSE to continue.")
                    ElseIf intZipErrType = -1 Then
                        tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS ADDED ... No Lat/Long Match. Enter next Site or Press CLOSE to continue.")
                    Else
                        tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS ADDED SUCCESSFULLY. Enter next Site or Press CLOSE to continue.")
                    End If
                    ' AddMode stays True, so giving the panel a new Sites object lets the user
                    ' enter the next site straight away.
                    objSiteDetails.Sites = New Sites
                Else
                    MessageBox.Show("Site was not added successfully.")
                End If
            Else
                If GeneralFunctions.UpdateSite(strInstallFolder, mCurrentUserID, objSiteDetails.Sites, intZipErrType) = True Then
                    ' The update path has no -1 case, so -1 gets the plain "UPDATED SUCCESSFULLY"
                    ' message.
                    If intZipErrType = 5 Then
                        tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS UPDATED SUCCESSFULLY ... 5-digit Zip Match. Press CLOSE to continue.")
                    ElseIf intZipErrType = 3 Then
                        tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS UPDATED SUCCESSFULLY ... 3-digit Zip Match. Press CLOSE to continue.")
                    ElseIf intZipErrType = 2 Then
                        tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS UPDATED SUCCESSFULLY ... City/State Match. Press CLOSE to continue.")
                    Else
                        tsCurrentSolutionText("Msg", "                                                  Msg:  SITE WAS UPDATED SUCCESSFULLY. Press CLOSE to continue.")
                    End If
                Else
                    MessageBox.Show("Site was not updated successfully.")
                End If
            End If
        ElseIf sender Is objSiteDetails.btnClose Then
            ' The panel is disposed after its Click has returned.
            Dim oldDetails As SiteDetails = objSiteDetails
            pnlMain.Controls.Remove(oldDetails)
            ' Clearing the field stops ShowSiteDetailsPanel and AddTypes from removing or
            ' disposing this panel a second time.
            objSiteDetails = Nothing
            ' Disposing inside the panel's own ButtonClicked event would tear down a control whose
            ' handler is still running. BeginInvoke runs Dispose after this handler has returned.
            Me.BeginInvoke(New MethodInvoker(AddressOf oldDetails.Dispose))
            ' This runs only after the details panel is off pnlMain and the field is Nothing.
            UpdateDisplay()
        End If
    End Sub

End Class
