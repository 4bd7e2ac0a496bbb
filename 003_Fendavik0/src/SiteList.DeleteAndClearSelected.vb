' Handles the site list's selection actions: deleting selected sites from the SiteLocation table,
' showing details for one site, clearing the selection, listing alternative sites, and cycling a
' transport mode for the selected site. The delete and mode handlers each fill a fresh
' SiteLocationTableAdapter and data table, then find rows by matching the ID of the Sites items in
' lstSites.SelectedItems. The delete handler writes changes back with Update and rebuilds the list
' through LoadListbox. The move button's hover and click handlers share intMoveEditDemand: the
' click sets it positive and moves pnlEditDemand, and each hover flips its sign to swap between up
' and down arrow images. Marker images are looked up under Data\Markers in the 32-bit folder, then
' the 64-bit folder, then the plain FilePath folder.
Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Each hover multiplies intMoveEditDemand by -1, so the arrow alternates: a negative value
    ''' shows the down image and a positive value shows the up image. A value of zero stays zero, so
    ''' no image is loaded.
    ''' </summary>
    Private Sub moveEditDemand_hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moveEditDemand.MouseHover
        Dim sPath_Up As String = "move--up_318-822.jpg"
        Dim sPath_Down As String = "move--down_318-822.jpg"
        ' The current image is kept so it can be released once a new one replaces it. If no marker
        ' file is found, the image is unchanged and nothing is disposed.
        Dim oldImage As System.Drawing.Image = moveEditDemand.BackgroundImage
        intMoveEditDemand = intMoveEditDemand * -1

        If intMoveEditDemand < 0 Then
            ' The first file that exists is used, searching the 32-bit path, then the 64-bit path,
            ' then FilePath.
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\Markers\" & sPath_Down) Then
                moveEditDemand.BackgroundImage = System.Drawing.Image.FromFile(FilePath_32bit & FilePathFolder & "Data\Markers\" & sPath_Down)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\Markers\" & sPath_Down) Then
                moveEditDemand.BackgroundImage = System.Drawing.Image.FromFile(FilePath_64bit & FilePathFolder & "Data\Markers\" & sPath_Down)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\Markers\" & sPath_Down) Then
                moveEditDemand.BackgroundImage = System.Drawing.Image.FromFile(FilePath & FilePathFolder & "Data\Markers\" & sPath_Down)
            End If
        ElseIf intMoveEditDemand > 0 Then
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\Markers\" & sPath_Up) Then
                moveEditDemand.BackgroundImage = System.Drawing.Image.FromFile(FilePath_32bit & FilePathFolder & "Data\Markers\" & sPath_Up)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\Markers\" & sPath_Up) Then
                moveEditDemand.BackgroundImage = System.Drawing.Image.FromFile(FilePath_64bit & FilePathFolder & "Data\Markers\" & sPath_Up)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\Markers\" & sPath_Up) Then
                moveEditDemand.BackgroundImage = System.Drawing.Image.FromFile(FilePath & FilePathFolder & "Data\Markers\" & sPath_Up)
            End If
        End If
        If oldImage IsNot Nothing AndAlso moveEditDemand.BackgroundImage IsNot oldImage Then oldImage.Dispose()
    End Sub

    Private Sub moveEditDemand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moveEditDemand.Click
        ' The button does nothing while sPin is True.
        If sPin = False Then
            Dim sPath_Up As String = "move--up_318-822.jpg"
            ' Setting the value to 1 means the next hover flips it to -1 and shows the down arrow,
            ' which matches the up image loaded below.
            If intMoveEditDemand <= 0 Then intMoveEditDemand = 1
            Dim x As Integer = Me.pnlEditDemand.Location.X
            Dim y As Integer = Me.pnlEditDemand.Location.Y
            Dim yMax As Integer = Me.txtTotals.Location.Y

            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\Markers\" & sPath_Up) Then
                moveEditDemand.BackgroundImage = System.Drawing.Image.FromFile(FilePath_32bit & FilePathFolder & "Data\Markers\" & sPath_Up)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\Markers\" & sPath_Up) Then
                moveEditDemand.BackgroundImage = System.Drawing.Image.FromFile(FilePath_64bit & FilePathFolder & "Data\Markers\" & sPath_Up)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\Markers\" & sPath_Up) Then
                moveEditDemand.BackgroundImage = System.Drawing.Image.FromFile(FilePath & FilePathFolder & "Data\Markers\" & sPath_Up)
            End If

            ' The panel moves up 100 pixels as long as it stays more than 5 pixels from the top;
            ' otherwise it wraps to 225 pixels above txtTotals. Example: Y 300 becomes 200. Y 90
            ' would give -10, so with txtTotals at Y 600 the panel goes to 375.
            If y - 100 > 5 Then
                y = y - 100
            Else
                y = txtTotals.Location.Y - 225
            End If
            Dim p As New System.Drawing.Point(x, y)
            pnlEditDemand.Location = p

        End If
    End Sub

    Private Sub btnDeleteSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteSelected.Click
        Dim SiteLoc As Sites
        Dim LowestID As Integer = 0
        Dim HighestID As Integer = 0
        Dim SiteID As Integer
        Dim dr As System.Windows.Forms.DialogResult

        If lstSites.SelectedItems.Count > 0 Then
            ' Only exactly two selected sites get the range-delete dialog. For one site, or three
            ' or more, the Yes/No answer is remapped below so that it reaches the same branches as
            ' the three-button dialog.
            If lstSites.SelectedItems.Count = 1 Or lstSites.SelectedItems.Count > 2 Then
                dr = MessageBox.Show("Delete selected site(s)?", "Delete Site Notification", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2)
                ' The order of these two lines matters. No becomes Cancel first, then Yes becomes
                ' No, which is the per-site delete branch. In the reverse order a Yes would be
                ' turned into No and then into Cancel.
                If dr = Windows.Forms.DialogResult.No Then dr = Windows.Forms.DialogResult.Cancel
                If dr = Windows.Forms.DialogResult.Yes Then dr = Windows.Forms.DialogResult.No
            Else
                dr = MessageBox.Show("Yes - Delete all sites in this range?  No - Delete only selected sites?  Cancel?", "Delete Site Notification", MessageBoxButtons.YesNoCancel, MessageBoxIcon.None, MessageBoxDefaultButton.Button3)
            End If

            ' Yes is reachable only from the two-site dialog. It deletes every row whose ID lies
            ' between the two selected IDs.
            If dr = Windows.Forms.DialogResult.Yes Then
                Dim adapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
                Dim ds As New Database1DataSet.SiteLocationDataTable
                Dim SiteID_Row As Integer

                adapter.Fill(ds)

                ' The first selected item's ID becomes LowestID and the second's becomes
                ' HighestID, in the order of SelectedItems, not by value. The first pass only sets
                ' LowestID; the second pass sets HighestID and leaves the loop.
                For Each SiteLoc In lstSites.SelectedItems
                    If LowestID <> 0 Then
                        HighestID = SiteLoc.ID
                    End If
                    If LowestID = 0 Then LowestID = SiteLoc.ID
                    If HighestID <> 0 Then Exit For
                Next

                ' Stopping early assumes the rows come in ascending ID order. With selected IDs 12
                ' and 15, rows 12 through 15 are marked deleted and the loop ends at the first row
                ' above 15. The else branch covers a LowestID of zero or below, with the bounds
                ' reversed.
                For Each r As Database1DataSet.SiteLocationRow In ds.Rows()
                    SiteID_Row = r.ID
                    If LowestID > 0 Then
                        If r.ID >= LowestID And r.ID <= HighestID Then
                            ' Delete only marks the row as Deleted in the table, so the For Each
                            ' over ds.Rows can continue; adapter.Update then sends the deletions
                            ' to the database.
                            r.Delete()
                        End If
                        If SiteID_Row > HighestID Then Exit For
                    Else
                        If r.ID <= LowestID And r.ID >= HighestID Then
                            r.Delete()
                        End If
                        If SiteID_Row < HighestID Then Exit For
                    End If
                Next

                ' After the update, the selection buttons and label are hidden, their colors are
                ' reset, and the list is rebuilt from the database with LoadListbox.
                adapter.Update(ds)
                btnClearSelected.Visible = False
                btnDeleteSelected.Visible = False
                btnShowDetails.Visible = False
                lblSelected.Visible = False
                btnClearSelected.ForeColor = System.Drawing.Color.Black
                btnShowDetails.ForeColor = System.Drawing.Color.Black
                LoadListbox("", 0)

                If Not adapter Is Nothing Then
                    adapter.Dispose()
                    adapter.Connection.Close()
                    adapter = Nothing
                    ds = Nothing
                End If
            ElseIf dr = Windows.Forms.DialogResult.No Then
                Dim adapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
                Dim ds As New Database1DataSet.SiteLocationDataTable

                adapter.Fill(ds)

                ' Every row is compared against every selected item. The inner Exit For stops at
                ' the first match, so each row is deleted at most once.
                For Each r As Database1DataSet.SiteLocationRow In ds.Rows()
                    For Each SiteLoc In lstSites.SelectedItems
                        If r.ID = SiteLoc.ID Then
                            r.Delete()
                            Exit For
                        End If
                    Next
                Next

                btnClearSelected.Visible = False
                btnDeleteSelected.Visible = False
                btnShowDetails.Visible = False
                lblSelected.Visible = False
                btnClearSelected.ForeColor = System.Drawing.Color.Black
                btnShowDetails.ForeColor = System.Drawing.Color.Black
                adapter.Update(ds)
                LoadListbox("", 0)

                If Not adapter Is Nothing Then
                    adapter.Dispose()
                    adapter.Connection.Close()
                    adapter = Nothing
                    ds = Nothing
                End If
            Else
                ' Cancel, including a No remapped from the single or many dialog, only reloads the
                ' list; nothing is deleted.
                LoadListbox("", 0)
            End If

        Else
            MessageBox.Show("You have not selected any site(s) to remove.")
        End If




    End Sub

    Private Sub btnShowDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowDetails.Click
        Dim SiteLoc As Sites
        Dim ShowDetails_Result As Boolean = False
        ' Details need exactly one selected site; zero or several selected sites only show a
        ' message.
        If lstSites.SelectedItems.Count = 1 Then
            SiteLoc = lstSites.SelectedItems(0)
            ' The button's prior visibility is saved, the button is shown while ShowSiteDetails is
            ' raised with the site ID, and then it is set back to the saved state.
            If Me.btnShowDetails.Visible = True Then ShowDetails_Result = True
            btnShowDetails.Visible = True
            btnClearSelected.Visible = False
            btnDeleteSelected.Visible = False
            btnClearSelected.ForeColor = System.Drawing.Color.Black
            btnShowDetails.ForeColor = System.Drawing.Color.Black
            RaiseEvent ShowSiteDetails(SiteLoc.ID)
            btnShowDetails.Visible = ShowDetails_Result
        ElseIf lstSites.SelectedItems.Count = 0 Then
            MessageBox.Show("You must first select or click on a site to display details.")
        Else
            MessageBox.Show("You have too many sites selected. Select only one.")
        End If
    End Sub

    Private Sub btnClearSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSelected.Click
        ' Resets all selection state: the list selection, both edit panels, the selection buttons
        ' and label, the selected and target DC strings, the target stop text, and the selected
        ' latitude and longitude strings.
        Me.lstSites.ClearSelected()
        Me.pnlEdit.Visible = False
        Me.pnlEditDemand.Visible = False
        Me.btnSelect.Visible = False
        Me.btnClearSelected.Visible = False
        Me.btnDeleteSelected.Visible = False
        Me.btnShowDetails.Visible = False
        Me.lblSelected.Visible = False
        SelectedDC = ""
        sTargetDC = ""
        lblTargetStop.Text = "Target: "
        tbxTargetStop.Text = ""
        sSelectedLat = ""
        sSelectedLong = ""
        btnClearSelected.ForeColor = System.Drawing.Color.Black
        btnShowDetails.ForeColor = System.Drawing.Color.Black

    End Sub

    ''' <summary>
    ''' Runs on btnAltSites clicks.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAltSites.Click
        Dim sMsg As String = ""


        ' Joins the ten entries txtAltSites(0) through txtAltSites(9) in order, skipping empty
        ' ones and adding no separator. If all ten are empty, the message reads Run Optimization.
        For x = 0 To 9

            If txtAltSites(x) <> "" Then
                sMsg = sMsg & txtAltSites(x)
            End If
        Next
        If sMsg = "" Then sMsg = "Run Optimization"
        MessageBox.Show(sMsg, "Alternative Sites (Total cost figures are approximate).")
        ' Afterwards btnAltSites is visible only when btnAnalytics is visible.
        If btnAnalytics.Visible = True Then
            Me.btnAltSites.Visible = True
        Else
            Me.btnAltSites.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Hover and leave switch the name box between a highlight (ButtonFace background, SteelBlue
    ''' text) and its normal ActiveCaption background with white text.
    ''' </summary>
    Private Sub tbxEditDemandSiteName_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxEditDemandSiteName.MouseHover
        Me.tbxEditDemandSiteName.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.tbxEditDemandSiteName.ForeColor = System.Drawing.Color.SteelBlue
    End Sub

    Private Sub tbxEditDemandSiteName_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxEditDemandSiteName.MouseLeave
        Me.tbxEditDemandSiteName.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.tbxEditDemandSiteName.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Each click advances txtEditDemandMode one step for the first selected site. The cycle used
    ''' depends on the site category read from that site's database row.
    ''' </summary>
    Private Sub lblpnlEditDemandMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblpnlEditDemandMode.Click

        Dim SiteLoc As Sites
        ' With no site selected there is nothing to show. Only the first selected site is used.
        If lstSites.SelectedItems.Count = 0 Then Exit Sub
        SiteLoc = lstSites.SelectedItems(0)
        Dim ShowDetails_Result As Boolean = False
        ' The whole SiteLocation table is filled on every click to find the row with the selected
        ' ID; the loop keeps going after the match.
        Dim Adapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim ds As New Database1DataSet.SiteLocationDataTable
        Dim j As Integer = 0
        Dim intSiteCategories As Integer
        Adapter.Fill(ds)
        For Each r As Database1DataSet.SiteLocationRow In ds.Rows()
            j = j + 1
            ' ReadSiteCategory converts the row's SiteCategories value into the integer tested
            ' below.
            intSiteCategories = ReadSiteCategory(r.SiteCategories, "SiteCategories")
            ' Categories 32 and up change mode only when the site name contains none of the listed
            ' words or codes and cbxStopType is none of the listed stop types. Most words are
            ' matched in lower case, but XX, DX, PX and BX are matched case-sensitively. Example:
            ' a name such as Central Dispatch contains dis, so its mode is left unchanged.
            If r.ID = SiteLoc.ID And (intSiteCategories = 32 Or intSiteCategories >= 33) Then
                'DC 
                If (Not (r.NewSiteName2.ToLower.Contains("cpu") Or _
                         r.NewSiteName2.ToLower.Contains("delivery") Or _
                         r.NewSiteName2.ToLower.Contains("pickup") Or _
                         r.NewSiteName2.ToLower.Contains("dispatch") Or _
                         r.NewSiteName2.ToLower.Contains("backhaul") Or _
                         r.NewSiteName2.ToLower.Contains("del") Or _
                         r.NewSiteName2.ToLower.Contains("pkup") Or _
                         r.NewSiteName2.ToLower.Contains("transfer") Or _
                         r.NewSiteName2.ToLower.Contains("xd") Or _
                         r.NewSiteName2.ToLower.Contains("bh") Or _
                         r.NewSiteName2.ToLower.Contains("dis") Or _
                         r.NewSiteName2.Contains("XX") Or _
                         r.NewSiteName2.Contains("DX") Or _
                         r.NewSiteName2.Contains("PX") Or _
                         r.NewSiteName2.Contains("BX") Or _
                         r.NewSiteName2.ToLower.Contains("no routes") Or _
                        (cbxStopType.Text = "Delivery") Or _
                        (cbxStopType.Text = "Pickup") Or _
                        (cbxStopType.Text = "Backhaul") Or _
                        (cbxStopType.Text = "Dispatch") Or _
                        (cbxStopType.Text = "Transfer") Or _
                        (cbxStopType.Text = "CPU") Or _
                        (cbxStopType.Text = "No Routes") Or _
                        (cbxStopType.Text = "None"))) Then
                    'keep switch road/parcel, rail, rnd trip, transit, intermodal, ltl/tl, ltl/mi, ltl/lb, ltl/ld
                    If txtEditDemandMode.Text = "Road" Or txtEditDemandMode.Text = "Road/Parcel" Then
                        ' The cycle runs Road or Road/Parcel, then Rail, Rnd Trip, Transit,
                        ' Intermodal, LTL/TL, LTL/MI, LTL/LB and LTL/LD. Any other text, including
                        ' LTL/LD, restarts at Road/Parcel.
                        txtEditDemandMode.Text = "Rail"
                    ElseIf txtEditDemandMode.Text = "Rail" Then
                        txtEditDemandMode.Text = "Rnd Trip"
                    ElseIf txtEditDemandMode.Text = "Rnd Trip" Then
                        txtEditDemandMode.Text = "Transit"
                    ElseIf txtEditDemandMode.Text = "Transit" Then
                        txtEditDemandMode.Text = "Intermodal"
                    ElseIf txtEditDemandMode.Text = "Intermodal" Then
                        txtEditDemandMode.Text = "LTL/TL"
                    ElseIf txtEditDemandMode.Text = "LTL/TL" Then
                        txtEditDemandMode.Text = "LTL/MI"
                    ElseIf txtEditDemandMode.Text = "LTL/MI" Then
                        txtEditDemandMode.Text = "LTL/LB"
                    ElseIf txtEditDemandMode.Text = "LTL/LB" Then
                        txtEditDemandMode.Text = "LTL/LD"
                    Else
                        txtEditDemandMode.Text = "Road/Parcel"
                    End If
                End If
                'Customer
            ElseIf r.ID = SiteLoc.ID And (intSiteCategories = 16 Or intSiteCategories = 17) Then
                'keep switch road/parcel, rail, rnd trip, transit, intermodal, ltl/tl, ltl/mi, ltl/lb, ltl/ld
                If txtEditDemandMode.Text = "Road" Or txtEditDemandMode.Text = "Road/Parcel" Then
                    ' Categories 16 and 17 use the same cycle with no name or stop-type filter.
                    txtEditDemandMode.Text = "Rail"
                ElseIf txtEditDemandMode.Text = "Rail" Then
                    txtEditDemandMode.Text = "Rnd Trip"
                ElseIf txtEditDemandMode.Text = "Rnd Trip" Then
                    txtEditDemandMode.Text = "Transit"
                ElseIf txtEditDemandMode.Text = "Transit" Then
                    txtEditDemandMode.Text = "Intermodal"
                ElseIf txtEditDemandMode.Text = "Intermodal" Then
                    txtEditDemandMode.Text = "LTL/TL"
                ElseIf txtEditDemandMode.Text = "LTL/TL" Then
                    txtEditDemandMode.Text = "LTL/MI"
                ElseIf txtEditDemandMode.Text = "LTL/MI" Then
                    txtEditDemandMode.Text = "LTL/LB"
                ElseIf txtEditDemandMode.Text = "LTL/LB" Then
                    txtEditDemandMode.Text = "LTL/LD"
                Else
                    txtEditDemandMode.Text = "Road/Parcel"
                End If
                'Supplier
            ElseIf r.ID = SiteLoc.ID And (intSiteCategories = 8 Or intSiteCategories = 9) Then
                'Switch Sea --> Air
                If txtEditDemandMode.Text = "Sea" Then
                    ' Categories 8 and 9 toggle between Sea and Air, and any other current text
                    ' becomes Sea. Rows in any other category leave the mode untouched.
                    txtEditDemandMode.Text = "Air"
                ElseIf txtEditDemandMode.Text = "Air" Then
                    txtEditDemandMode.Text = "Sea"
                Else
                    txtEditDemandMode.Text = "Sea"
                End If
            End If
        Next
    End Sub

   
End Class
