' Event handlers on the main form that edit the order rows of the SiteLocation table, switch
' panels and list contents, set the project title, and shift panels sideways on the form. The
' delete routine loads the whole table, marks matching rows, writes the changes back in one
' Update, then refreshes the display by clicking TSBShow. The panel-moving handlers share
' intMoveModeler: its sign is the direction, hover flips it, and key presses and clicks read it.
' The project title is held in strProjectName, which both the title label click and every edit of
' tbxProjectTitle overwrite.
Imports System.Math
Imports System.Drawing
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports Microsoft.Win32
Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    'Public Property Routing As Boolean ' duplicate: the full property is declared with the other form properties

    Private Sub DeleteOrdersToolStripMenuItem(ByVal strItem As String)

        '<DeleteOrdersToolStripMenuItem_Click>
        Dim response As DialogResult
        Dim i As Integer
        Dim intOrderCount As Integer
        Dim SiteLocation1Adapter As Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationData As Database1DataSet.SiteLocationDataTable
        Dim intSiteCategory As Integer
        Dim intBoundary As Integer
        Dim strRelationship As String

        ' Button1 (Yes) is the default, so pressing Enter confirms. Any answer other than Yes
        ' leaves the table untouched.
        response = MessageBox.Show("Delete " & strItem & "?", _
                                   "Warning ...", _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Warning, _
                                   MessageBoxDefaultButton.Button1)
        '-----delete all ORDERS --------------------------------
        If (response = DialogResult.Yes) Then
            ' A new adapter and table are built on each call, so every run works on a fresh copy
            ' of the database rows.
            SiteLocation1Adapter = New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter

            SiteLocationData = New Database1DataSet.SiteLocationDataTable
            SiteLocation1Adapter.Fill(SiteLocationData)

            i = 0
            intOrderCount = 0

            For Each drData As Database1DataSet.SiteLocationRow In SiteLocationData.Rows
                i += 1
                ' ReadSiteCategory turns the stored SiteCategories value into an integer code.
                ' Rows with any code other than 32 or 33 are skipped without further checks.
                intSiteCategory = ReadSiteCategory(drData.SiteCategories, "SiteCategories")
                If intSiteCategory = 32 Or
                       intSiteCategory = 33 Then

                    ' intBoundary is reset for each row. When the boundary option is off it stays
                    ' 0, and only the mradBoundaryNone branch below can pass the row.
                    intBoundary = 0
                    strRelationship = "1"
                    If mradBoundaryOn Then
                        ' testBoundaryArea checks the row's latitude and longitude against the
                        ' saved centre and radius. A result of 1 means the row is inside and may
                        ' be deleted.
                        intBoundary = testBoundaryArea(0, drData.Latitude, drData.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)
                    End If

                    ' Region match, with both sides trimmed. "TX*" matches any row region starting
                    ' with "TX", such as "TX-North". "*TX" matches any region containing "TX". A
                    ' plain "TX" matches only "TX". "*" or blank matches every row. If neither
                    ' mradBoundaryNone nor mradBoundaryOn is True, no row qualifies.
                    If ((mCurrentDisplayRegion.Contains("*") And drData._Region.Trim.TrimEnd("*").StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"))) Or
                                        drData._Region.Trim = mCurrentDisplayRegion.Trim Or
                                        (mCurrentDisplayRegion.Trim.StartsWith("*") And drData._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"))) Or
                                        mCurrentDisplayRegion.Trim = "*" Or mCurrentDisplayRegion.Trim = "") And
                    (mradBoundaryNone Or
                    (mradBoundaryOn And intBoundary = 1)) Then
                        ' Dispatched mode reads the first character of NewSiteName5. The value
                        ' must be at least two characters long, so "6A" is deleted but a lone "6"
                        ' is kept.
                        If strItem.Contains("Dispatched") Then
                            If drData.NewSiteName5.Length > 1 Then
                                strRelationship = drData.NewSiteName5(0)
                                If strRelationship = "5" Or
                                        strRelationship = "6" Or
                                        strRelationship = "7" Or
                                        strRelationship = "8" Then
                                    intOrderCount += 1
                                    ' Delete only marks the row as Deleted, because rows loaded by
                                    ' Fill are Unchanged; the For Each over Rows is therefore not
                                    ' disturbed. The row leaves the database at Update below.
                                    drData.Delete()
                                End If
                            End If
                        Else
                            intOrderCount += 1
                            drData.Delete()
                        End If
                    End If

                End If

            Next

            ' Update sends one delete for each marked row. The count shown next is the number of
            ' rows marked here, not a figure returned by the database.
            SiteLocation1Adapter.Update(SiteLocationData)
            MessageBox.Show("Deleted " & intOrderCount.ToString & " Demand/Orders.")

            ' PerformClick on a hidden ToolStrip item does not raise Click. The button is shown
            ' just long enough to run the map refresh, then hidden again.
            If Not Me.TSBShow.Visible Then
                TSBShow.Visible = True
                TSBShow.PerformClick()
                TSBShow.Visible = False
            Else
                TSBShow.PerformClick()
            End If

            ' Frees the adapter and its connection and drops both references once the refresh has
            ' run.
            If Not (SiteLocation1Adapter Is Nothing) Then
                SiteLocation1Adapter.Dispose()
                SiteLocation1Adapter.Connection.Close()
                SiteLocation1Adapter = Nothing
                SiteLocationData = Nothing
            End If

        End If
    End Sub

    ''' <summary>
    ''' Puts a help line for the parameters picture in the message area. The leading spaces pad the
    ''' text across the status strip.
    ''' </summary>
    Private Sub grpParameters_Hover(sender As Object, e As EventArgs) Handles pbxDisplayParameters.MouseHover
        Dim strMsg As String

        strMsg = "                                                      SHOW:  [1] DISPLAY AND OPTIMIZATION PARAMETERS  [2] MODEL OPTIONS."
        tsCurrentSolutionText("Msg", strMsg)

    End Sub

    ''' <summary>
    ''' Toggles the model group between an options state and a results state, keyed on the caption
    ''' of grpDistModel and on whether pnlResults is visible. Before that, the group is placed with
    ''' mode 1 and adjDistributionModelResults_Y while the design panel is open, or with mode 2 and
    ''' a Y of 97 otherwise.
    ''' </summary>
    Private Sub PictureBox6_Click(sender As Object, e As EventArgs) Handles lblLogixDesignCenter_Label.Click, pbxModelOptions.Click

        'Model Options Object

        If pnlLogixDesign.Visible Then
            locgrpdistmodel_location(1, adjDistributionModelResults_Y)

        Else
            locgrpdistmodel_location(2, 97)

        End If

        ' Results are showing, so hide them and return to the settings view. The Home menu click
        ' restores the main layout, and the caption reverts so the next click opens results again.
        If (grpDistModel.Text = "Model Results") And pnlResults.Visible() Then
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            Menu_Items()
            DesignCenter_Show_Settings(False)
            grpSolution.Visible = False
            lbxProjects.Visible = False
            grpDistModel.Visible = False
            tsbDisplayParameters.Visible = True

            HomeToolStripMenuItem.PerformClick()
            pnlResults.Visible = False
            grpDistModel.Text = "Model Options"
            lblLogixDesignCenter_Label.Text = "_______________"

        ElseIf (grpDistModel.Text = "Resultados") And pnlResults.Visible() Then
            gbxModelSettings.ForeColor = Color.Black
            lblMaxSrvRadius.ForeColor = Color.White
            Menu_Items()
            DesignCenter_Show_Settings(False)
            grpSolution.Visible = False
            lbxProjects.Visible = False
            grpDistModel.Visible = False
            tsbDisplayParameters.Visible = True

            HomeToolStripMenuItem.PerformClick()
            pnlResults.Visible = False
            grpDistModel.Text = "Model Options"
            lblLogixDesignCenter_Label.Text = "_______________"

        ElseIf (grpDistModel.Text = "Model Results") And (pnlResults.Visible = False) Then
            grpDistModel.Visible = True
            grpDistModel.BringToFront()
            pnlResults.Visible = True
            pnlResults.BringToFront()
            grpDistModel.Text = "Model Results"
            lblLogixDesignCenter_Label.Text = "___________"

        ElseIf (grpDistModel.Text = "Resultados") And (pnlResults.Visible = False) Then
            grpDistModel.Visible = True
            grpDistModel.BringToFront()
            pnlResults.Visible = True
            pnlResults.BringToFront()
            grpDistModel.Text = "Resultados"
            lblLogixDesignCenter_Label.Text = "___________"

        ElseIf (grpDistModel.Text = "Model Options") Then
            grpDistModel.Visible = True
            grpDistModel.BringToFront()
            pnlResults.Visible = True
            pnlResults.BringToFront()
            grpDistModel.Text = "Model Results"
            lblLogixDesignCenter_Label.Text = "___________"

        ElseIf (grpDistModel.Text = "Model Options") Then
            grpDistModel.Visible = True
            grpDistModel.BringToFront()
            pnlResults.Visible = True
            pnlResults.BringToFront()
            grpDistModel.Text = "Resultados"
            lblLogixDesignCenter_Label.Text = "___________"

        End If

    End Sub
    ''' <summary>
    ''' Swaps the project list between two item sets, keyed on the group caption including its
    ''' "&amp;" access-key prefix. Each set ends with a blank line and then the name of the other
    ''' set. A caption with any other text leaves the list unchanged.
    ''' </summary>
    Private Sub btnRecentProjects_Click(sender As Object, e As EventArgs) Handles pbxProjects.Click, grpSolution.Click

        If grpSolution.Text = "&Projects and Demos" Then
            grpSolution.Text = "&Sample Data"

            lbxProjects.Items.Clear()
            lbxProjects.Items.Add("US Top DCs")
            lbxProjects.Items.Add("US Top Ports")
            lbxProjects.Items.Add("US Top Whse Ctrs")
            lbxProjects.Items.Add("US Top 250 Markets")
            lbxProjects.Items.Add("US Major Cities")
            lbxProjects.Items.Add("US ZIP_3 Cities")
            lbxProjects.Items.Add("WORLD Major Cities")
            lbxProjects.Items.Add("WORLD Top Ports")
            lbxProjects.Items.Add("EUROPE Major Cities")
            lbxProjects.Items.Add("MEXICO Major Cities")
            lbxProjects.Items.Add("CHINA Major Cities")
            lbxProjects.Items.Add("AUS_NZ Major Cities")
            lbxProjects.Items.Add("")
            lbxProjects.Items.Add("Projects and Demos")

        ElseIf grpSolution.Text = "&Sample Data" Then
            grpSolution.Text = "&Projects and Demos"

            lbxProjects.Items.Clear()
            lbxProjects.Items.Add("Demo")
            lbxProjects.Items.Add("How to Add Customers")
            lbxProjects.Items.Add("How to Add DCs")
            lbxProjects.Items.Add("How to Add Suppliers")
            lbxProjects.Items.Add("How to Add Whses Pooling Ctrs")
            lbxProjects.Items.Add("How to Model Cross Docks")
            lbxProjects.Items.Add("How to Use Freight Rates")
            lbxProjects.Items.Add("How to Model Offshoring")
            lbxProjects.Items.Add("How to Model CO2")
            lbxProjects.Items.Add("How to Model Service Levels")
            lbxProjects.Items.Add("How to Routing/Transport")
            lbxProjects.Items.Add("Recent Projects")
            lbxProjects.Items.Add("")
            lbxProjects.Items.Add("Sample Data")
        End If
    End Sub
    ''' <summary>
    ''' Builds a title from the last file name chosen in the import dialog. Example:
    ''' "C:\Runs\Plan.per" becomes "Plan.per", then "Plan".
    ''' </summary>
    Private Sub lblProjectTitle_Click(sender As Object, e As EventArgs) Handles lblProjectTitle.Click
        Dim strProjTitle As String 'removes the period number extension

        If ImportDataLocationDialog.FileName.Contains("\") Then
            ' A name ending in "\" has nothing after the separator, so the full string is kept.
            If Len(ImportDataLocationDialog.FileName) > ImportDataLocationDialog.FileName.LastIndexOf("\") + 1 Then
                strProjTitle = ImportDataLocationDialog.FileName.Substring(ImportDataLocationDialog.FileName.LastIndexOf("\") + 1)
            Else
                strProjTitle = ImportDataLocationDialog.FileName
            End If
        Else
            strProjTitle = ImportDataLocationDialog.FileName
        End If

        ' The test is Contains, so the last four characters are cut whenever ".per" appears
        ' anywhere in the name.
        If strProjTitle.Contains(".per") Then
            strProjTitle = strProjTitle.Remove(Len(strProjTitle) - 4)
        End If

        ' A blank name or the "EnterFileName" placeholder leaves the current title alone. Setting
        ' tbxProjectTitle also fires its TextChanged handler, which writes strProjectName again
        ' with the same value.
        If ((strProjTitle <> "") And (strProjTitle <> "EnterFileName")) Then
            Login.txtProjectName.Text = strProjTitle
            tbxProjectTitle.Text = strProjTitle
            strProjectName = strProjTitle
        End If

    End Sub
    ''' <summary>
    ''' Runs on every text change, so strProjectName follows each keystroke typed into the title
    ''' box.
    ''' </summary>
    Private Sub TBXProjectTitle_Click(sender As Object, e As EventArgs) Handles tbxProjectTitle.TextChanged
        strProjectName = tbxProjectTitle.Text
    End Sub

    ''' <summary>
    ''' Each key press moves pnlModeler 2 pixels in the direction given by the sign of
    ''' intMoveModeler, keeping it between X = 240 and pnlMain.Width - 297. With a width of 1000 the
    ''' right limit is 703, so X 702 snaps to 703. A value of 0 leaves the panel where it is.
    ''' </summary>
    Private Sub moveModeler_Move(sender As Object, e As EventArgs) Handles moveModeler.KeyPress
        Dim intXloc As Integer
        Dim intYloc As Integer

        intXloc = pnlModeler.Location.X 'same
        intYloc = pnlModeler.Location.Y 'same

        If intMoveModeler > 0 Then
            If Not intXloc + 2 >= pnlMain.Width - 297 Then
                intXloc = intXloc + 2
            Else
                intXloc = pnlMain.Width - 297
            End If
        ElseIf intMoveModeler < 0 Then
            If Not intXloc - 2 < 240 Then
                intXloc = intXloc - 2
            Else
                intXloc = 240
            End If
        End If

        Dim p As New Point(intXloc, intYloc)
        pnlModeler.Location = p

    End Sub

    ''' <summary>
    ''' Each hover flips the sign of intMoveModeler, so directions alternate between hovers, and
    ''' loads the arrow image for the new direction. While the value is 0 it stays 0 and the image
    ''' does not change.
    ''' </summary>
    Private Sub moveModeler_hover(sender As Object, e As EventArgs) Handles moveModeler.MouseHover

        Dim strFile As String = "move--left_318-822.jpg"
        Dim strFile2 As String = "move--right_318-822.jpg"
        Dim oldImage As Image = moveModeler.BackgroundImage
        intMoveModeler = intMoveModeler * -1

        If intMoveModeler > 0 Then
            ' Image lookup order is the 32-bit path, then the 64-bit path, then FilePath. The
            ' first existing file wins; if none exists, the old image stays.
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\Markers\" & strFile2) Then
                moveModeler.BackgroundImage = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\Markers\" & strFile2)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\Markers\" & strFile2) Then
                moveModeler.BackgroundImage = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\Markers\" & strFile2)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\Markers\" & strFile2) Then
                moveModeler.BackgroundImage = Image.FromFile(FilePath & FilePathFolder & "Data\Markers\" & strFile2)
            End If
        ElseIf intMoveModeler < 0 Then
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\Markers\" & strFile) Then
                moveModeler.BackgroundImage = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\Markers\" & strFile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\Markers\" & strFile) Then
                moveModeler.BackgroundImage = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\Markers\" & strFile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\Markers\" & strFile) Then
                moveModeler.BackgroundImage = Image.FromFile(FilePath & FilePathFolder & "Data\Markers\" & strFile)
            End If
        End If
        ' Image.FromFile keeps the file open until disposal, so the replaced image is released.
        ' The one still on display is kept.
        If oldImage IsNot Nothing AndAlso oldImage IsNot moveModeler.BackgroundImage Then oldImage.Dispose()

    End Sub
    ''' <summary>
    ''' A click forces the direction to the right and sets the right arrow. It then jumps 65 pixels,
    ''' clamps at the right limit, and wraps to 240 when already at the limit.
    ''' </summary>
    Private Sub moveModeler_Click(sender As Object, e As EventArgs) Handles moveModeler.Click
        Dim intXloc As Integer
        Dim intYloc As Integer
        Dim strFile As String = "move--right_318-822.jpg"
        If intMoveModeler <= 0 Then
            intMoveModeler = 1
        End If
        intXloc = pnlModeler.Location.X 'same
        intYloc = pnlModeler.Location.Y 'same

        If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\Markers\" & strFile) Then
            moveModeler.BackgroundImage = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\Markers\" & strFile)
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\Markers\" & strFile) Then
            moveModeler.BackgroundImage = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\Markers\" & strFile)
        ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\Markers\" & strFile) Then
            moveModeler.BackgroundImage = Image.FromFile(FilePath & FilePathFolder & "Data\Markers\" & strFile)
        End If
        'always right
        If intXloc + 65 < pnlMain.Width - 297 Then
            intXloc = intXloc + 65
        ElseIf intXloc = pnlMain.Width - 297 Then
            intXloc = 240
        Else
            intXloc = pnlMain.Width - 297
        End If

        Dim p As New Point(intXloc, intYloc)
        pnlModeler.Location = p
    End Sub

    ''' <summary>
    ''' Steps the parameters panel 250 pixels right and wraps to X = 4 when the next step would
    ''' reach pnlMain.Width - 596. With a width of 1200 the path is 4, 254, 504, then back to 4.
    ''' </summary>
    Private Sub moveDisplayParameters_Click(sender As Object, e As EventArgs) Handles btnMoveDisplayParameters.Click
        Dim intXloc As Integer
        Dim intYloc As Integer

        intXloc = pnlDisplayParameters.Location.X 'same
        intYloc = pnlDisplayParameters.Location.Y 'same

        If intXloc + 250 < pnlMain.Width - 596 Then
            intXloc = intXloc + 250
        Else
            intXloc = 4
        End If

        Dim p As New Point(intXloc, intYloc)
        pnlDisplayParameters.Location = p
    End Sub

    ''' <summary>
    ''' Shows the feature picture, first removing the site list control from pnlMain so the picture
    ''' is not covered. Any error during removal is ignored. The first color group is set to red and
    ''' the second to green.
    ''' </summary>
    Private Sub WebsiteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PremiumToolStripMenuItem.Click, ProLogixPremiumVersionToolStripMenuItem.Click
        'have to close other pX_Size for it to work - subprocedure needed for others

        Try
            If Me.pnlMain.Controls.Contains(objSiteList) Then
                pnlMain.Controls.Remove(objSiteList)
                objSiteList = Nothing
            End If
        Catch ex As Exception
        End Try
        PictureBox2.Visible = True
        ' The other handler below sets the same list of controls; keep the two lists in step when
        ' adding a control.
        Dim strFile As String = "About ProLogix AI.jpg"
        Dim lblGroup1 As Color = Color.Red
        Dim lblGroup2 As Color = Color.Green

        gbxPredictiveAnalytics.ForeColor = lblGroup1
        grpAI_MachineLearningCenter.ForeColor = lblGroup2
        gbxMasterAI_Database.ForeColor = lblGroup2
        lblInventoryOptimization.ForeColor = lblGroup1
        cbxOptimizeDepots.ForeColor = lblGroup1
        cbxDriverVehicleSchedule.ForeColor = lblGroup1
        lblRushHourFactor.ForeColor = lblGroup1
        lblRateOptimization.ForeColor = lblGroup1
        gbxDistanceTable.ForeColor = lblGroup2
        radGeocodeDB_China.ForeColor = lblGroup1
        radGeocodeDB_France.ForeColor = lblGroup1
        radGeocodeDB_Italy.ForeColor = lblGroup1
        radGeocodeDB_Spain.ForeColor = lblGroup1
        radGeocodeDB_Japan.ForeColor = lblGroup1
        radGeocodeDB_Romania.ForeColor = lblGroup1
        radGeocodeDB_Germany.ForeColor = lblGroup1
        radGeocodeDB_Mexico.ForeColor = lblGroup1
        radGeocode_DB_Africa.ForeColor = lblGroup1
        lblDisplayGroup.ForeColor = lblGroup1
        Label52.ForeColor = lblGroup1
        DriverAndFleetScheduleToolStripMenuItem.ForeColor = lblGroup1
        UpdateOrdersToolStripMenuItem.ForeColor = lblGroup1
        ContinuousMovesUpdateToolStripMenuItem.ForeColor = lblGroup1
        CrossDockPoolPointOptimizationToolStripMenuItem.ForeColor = lblGroup1
        OptimizeInboundToolStripMenuItem.ForeColor = lblGroup1
        ContinuousMoveOptimizationToolStripMenuItem.ForeColor = lblGroup1
        RLS_Solve.ForeColor = lblGroup2
        FleetOptimizationToolStripMenuItem.ForeColor = lblGroup1
        BestServiceToolStripMenuItem.ForeColor = lblGroup1
        ImportItemMasterDataToolStripMenuItem.ForeColor = lblGroup2
        UploadDistanceMasterDataToolStripMenuItem.ForeColor = lblGroup2
        EraseExternalDistanceDataToolStripMenuItem.ForeColor = lblGroup2

        Dim oldPicture As Image = PictureBox2.Image
        ' Tries the main picture in the 32-bit and 64-bit folders, then LSLogo3.jpg in the 64-bit
        ' folder, and only then the main picture under FilePath.
        If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strFile) Then
            PictureBox2.Image = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strFile)
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strFile) Then
            PictureBox2.Image = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strFile)
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & "LSLogo3.jpg") Then
            PictureBox2.Image = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & "LSLogo3.jpg")
        ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strFile) Then
            PictureBox2.Image = Image.FromFile(FilePath & FilePathFolder & "Data\" & strFile)
        End If
        ' Releases the previous picture's file handle unless the same image object is still shown.
        If oldPicture IsNot Nothing AndAlso oldPicture IsNot PictureBox2.Image Then oldPicture.Dispose()

    End Sub

    ''' <summary>
    ''' Same steps as the handler above, but every listed control is set to black and a different
    ''' picture is loaded.
    ''' </summary>
    Private Sub Logix_ExtendedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Logix_ExtendedToolStripMenuItem.Click, Logix_ExtendedDetailToolStripMenuItem.Click
        'have to close other pX_Size for it to work - subprocedure needed for others

        Try
            If Me.pnlMain.Controls.Contains(objSiteList) Then
                pnlMain.Controls.Remove(objSiteList)
                objSiteList = Nothing
            End If
        Catch ex As Exception
        End Try

        PictureBox2.Visible = True
        Dim strFile As String = "About Logix8.2_Standard Version.jpg"
        Dim lblGroup1 As Color = Color.Black
        Dim lblGroup2 As Color = Color.Black

        gbxPredictiveAnalytics.ForeColor = lblGroup1
        grpAI_MachineLearningCenter.ForeColor = lblGroup2
        gbxMasterAI_Database.ForeColor = lblGroup2
        lblInventoryOptimization.ForeColor = lblGroup1
        cbxOptimizeDepots.ForeColor = lblGroup1
        cbxDriverVehicleSchedule.ForeColor = lblGroup1
        lblRushHourFactor.ForeColor = lblGroup1
        lblRateOptimization.ForeColor = lblGroup1
        gbxDistanceTable.ForeColor = lblGroup2
        radGeocodeDB_China.ForeColor = lblGroup1
        radGeocodeDB_France.ForeColor = lblGroup1
        radGeocodeDB_Italy.ForeColor = lblGroup1
        radGeocodeDB_Spain.ForeColor = lblGroup1
        radGeocodeDB_Japan.ForeColor = lblGroup1
        radGeocodeDB_Romania.ForeColor = lblGroup1
        radGeocodeDB_Germany.ForeColor = lblGroup1
        radGeocodeDB_Mexico.ForeColor = lblGroup1
        radGeocode_DB_Africa.ForeColor = lblGroup1
        lblDisplayGroup.ForeColor = lblGroup2
        Label52.ForeColor = lblGroup2
        DriverAndFleetScheduleToolStripMenuItem.ForeColor = lblGroup1
        UpdateOrdersToolStripMenuItem.ForeColor = lblGroup1
        ContinuousMovesUpdateToolStripMenuItem.ForeColor = lblGroup1
        CrossDockPoolPointOptimizationToolStripMenuItem.ForeColor = lblGroup1
        OptimizeInboundToolStripMenuItem.ForeColor = lblGroup1
        ContinuousMoveOptimizationToolStripMenuItem.ForeColor = lblGroup1
        RLS_Solve.ForeColor = lblGroup2
        FleetOptimizationToolStripMenuItem.ForeColor = lblGroup1
        BestServiceToolStripMenuItem.ForeColor = lblGroup1
        ImportItemMasterDataToolStripMenuItem.ForeColor = lblGroup2
        UploadDistanceMasterDataToolStripMenuItem.ForeColor = lblGroup2
        EraseExternalDistanceDataToolStripMenuItem.ForeColor = lblGroup2

        ' Same lookup order and fallback logo as the other picture handler.
        Dim oldPicture As Image = PictureBox2.Image
        If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strFile) Then
            PictureBox2.Image = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strFile)
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strFile) Then
            PictureBox2.Image = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strFile)
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & "LSLogo3.jpg") Then
            PictureBox2.Image = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & "LSLogo3.jpg")
        ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strFile) Then
            PictureBox2.Image = Image.FromFile(FilePath & FilePathFolder & "Data\" & strFile)
        End If
        If oldPicture IsNot Nothing AndAlso oldPicture IsNot PictureBox2.Image Then oldPicture.Dispose()

    End Sub
    ''' <summary>
    ''' Reads the check on item 2 of cbxMapDisplay. When it is checked, pop-up maps are on. When it
    ''' is cleared, they turn off only if mPremiumVersion is True or mProLogix is 9; otherwise they
    ''' stay on and an upgrade message is shown.
    ''' </summary>
    Private Sub cbxPopUpMaps_CheckedChanged(sender As Object, e As EventArgs)

        'check whether browser, site has IE default

        If cbxMapDisplay.GetItemChecked(2) Then

            mPopUpMaps = True
            cbxMapDisplay.SelectedValue = "Show Current Maps"
        Else
            If mPremiumVersion Or mProLogix = 9 Then  'premium -> plus, ProLogix
                mPopUpMaps = False
                cbxMapDisplay.SelectedValue = "Show Saved Maps"  'automatically make store maps
            Else
                mPopUpMaps = True   'default
                tsCurrentSolutionText("Msg", "                                                  Msg: 'Show Saved Maps' is a feature of the ProLogix system.  Please contact Telvaren Solutions to upgrade your system.")
            End If
        End If
        ' The browser notice appears only when pop-up maps ended up off.
        If Not mPopUpMaps Then
            tsCurrentSolutionText("Msg", "                                                  Msg: Google Maps no longer supports Internet Explorer.  Logix now supports Pop Up Maps using Chrome, MS Edge, Firefox and Safari as your default browser.")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the check on item 3 of cbxMapDisplay into boolShapesON.
    ''' </summary>
    Private Sub cbxShapes_CheckedChanged(sender As Object, e As EventArgs)
        If cbxMapDisplay.GetItemChecked(3) Then
            boolShapesON = True
        Else
            boolShapesON = False
        End If
    End Sub

End Class
