' Drives the supply-chain modeler panel of the main form. Checking a site-type box shows that
' type's icon and label through pbModelDisplay, writes how-to text into txtModeler and puts a row
' count from SCMCounter into the label. SCModeler_Show and btnMapSCM_Display pick one item of
' cbxDisplayObjects from the mix of DC, supplier and customer boxes plus whether a secondary site
' type has a count. btnMapSCM_Display also sizes and places pnlModeler and WebBrowserSCM from
' pnlMain's size. Label texts such as "___0" are read back to make choices, and form fields such
' as DisplayMaps, ModelerVisible, PopUpON and objSiteList carry the mode between handlers.
Imports System.Drawing.Bitmap
Imports System.Data.SqlClient
Imports System.Environment
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlServerCe
Imports System.Data.OleDb


Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the cbxDisplayObjects item for the current box mix. With DCs only, or suppliers only,
    ''' a checked secondary type (ports, intermodal, whses or cross docks) whose label has text
    ''' moves the choice from item 2 to 5, or from 1 to 4. Example: DCs checked, suppliers and
    ''' customers unchecked, ports checked with lblPorts reading "___3" gives item 5. The label test
    ''' here only needs some text, so a label reading a zero count still counts; btnMapSCM_Display
    ''' also rules out the zero texts.
    ''' </summary>
    Private Sub SCModeler_Show()
        If (cbxDCs.Checked = True And cbxSuppliers.Checked = True And cbxCustomers.Checked = False) Then
            cbxDisplayObjects.SetSelected(0, True)
        ElseIf (cbxDCs.Checked = True And cbxSuppliers.Checked = False And cbxCustomers.Checked = False) Then
            If (cbxPorts.Checked = True And lblPorts.Text.Length > 0) Or _
            (cbxIntermodal.Checked = True And lblIntermodals.Text.Length > 0) Or _
                        (cbxWhses.Checked = True And lblWhses.Text.Length > 0) Or (cbxXdock.Checked = True And lblCrossDocks.Text.Length > 0) Then
                cbxDisplayObjects.SetSelected(5, True)
                cbxDisplayObjects.SetItemChecked(5, True)
            Else
                cbxDisplayObjects.SetSelected(2, True)
                cbxDisplayObjects.SetItemChecked(2, True)
            End If
        ElseIf (cbxDCs.Checked = False And cbxSuppliers.Checked = True And cbxCustomers.Checked = False) Then
            If (cbxPorts.Checked = True And lblPorts.Text.Length > 0) Or _
                        (cbxIntermodal.Checked = True And lblIntermodals.Text.Length > 0) Or _
                                  (cbxWhses.Checked = True And lblWhses.Text.Length > 0) Or (cbxXdock.Checked = True And lblCrossDocks.Text.Length > 0) Then
                cbxDisplayObjects.SetSelected(4, True)
                cbxDisplayObjects.SetItemChecked(4, True)
            Else
                cbxDisplayObjects.SetSelected(1, True)
                cbxDisplayObjects.SetItemChecked(1, True)
            End If
        ElseIf (cbxDCs.Checked = True And cbxSuppliers.Checked = False And cbxCustomers.Checked = True) Then
            If (cbxPorts.Checked = True And lblPorts.Text.Length > 0) Or _
            (cbxIntermodal.Checked = True And lblIntermodals.Text.Length > 0) Or _
                        (cbxWhses.Checked = True And lblWhses.Text.Length > 0) Or (cbxXdock.Checked = True And lblCrossDocks.Text.Length > 0) Then
                cbxDisplayObjects.SetSelected(0, True)
                cbxDisplayObjects.SetItemChecked(0, True)
            ElseIf (cbxDCs.Checked = True And lblSuppliers.Text = "_______0" And cbxCustomers.Checked = True) Then
                cbxDisplayObjects.SetSelected(0, True)
                cbxDisplayObjects.SetItemChecked(0, True)
            Else
                cbxDisplayObjects.SetSelected(7, True)
                cbxDisplayObjects.SetItemChecked(7, True)
            End If
        ElseIf (cbxDCs.Checked = False And cbxSuppliers.Checked = False And cbxCustomers.Checked = True) Then
            cbxDisplayObjects.SetSelected(3, True)
            cbxDisplayObjects.SetItemChecked(3, True)
        Else
            cbxDisplayObjects.SetSelected(0, True)
            cbxDisplayObjects.SetItemChecked(0, True)
        End If
        ' Brings back the project links and the optimize-next option when the display-items view
        ' is flagged open.
        If DisplayItemsOpen = True Then
            llblCurrentProject.Visible = True
            llblDemo.Visible = True
            llblNew.Visible = True
            llblRecentProject.Visible = True
            RadOptimizeNext.Visible = True
        End If

        pnlDisplayParameters.Visible = False
        ' PerformClick raises Click only when the button can be selected, so a hidden button is
        ' made visible just long enough to fire it and then hidden again.
        If btnShowList.Visible = False Then
            btnShowList.Visible = True
            btnShowList.PerformClick()
            btnShowList.Visible = False
        Else
            btnShowList.PerformClick()
        End If
        If ModelerVisible = True Then
            pnlModeler.Visible = True
        End If
        ' DisplayMaps 2 means the map was last shown in "Show" mode, so it is redrawn. Passing 0
        ' lets the current btnMapsRight state choose the layout and skips the btnMaps click.
        If DisplayMaps = 2 Then
            Dim currentvalue As Integer = 0
            btnMapSCM_Display(currentvalue)
        End If
    End Sub

    ''' <summary>
    ''' Checking shows the port icon and label, the port how-to text and the port count. Unchecking
    ''' hides the label, the how-to text and the demo buttons, and empties txtModeler.
    ''' </summary>
    Private Sub cbxPorts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxPorts.CheckedChanged
        If cbxPorts.Checked = True Then
            pbModelDisplay(8)
            txtModeler.Text = "PORTS AND TERMINAL FACILITIES" _
                              + vbCrLf + "  o Enter Ports and Terminal Sites, Fees and Rates" _
                              + vbCrLf + "  o Mode can be Road or Rail" _
                              + vbCrLf + "  o Run Network Optimization" _
                              + vbCrLf + "  o Follow Supplier Sourcing Rules for Inbound Optimization"
            ' Three underscores plus the count, so no ports gives "___0", the exact text
            ' btnMapSCM_Display compares against to treat ports as absent.
            lblPorts.Text = "___" & SCMCounter("Ports")
        Else
            lblPorts.Visible = False
            txtModeler.Visible = False
            btnPrevDemo.Visible = False
            btnNextDemo.Visible = False
            txtModeler.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Works like the ports handler for intermodal/transit sites, using icon code 10 and a
    ''' two-underscore prefix.
    ''' </summary>
    Private Sub cbxIntermodal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxIntermodal.CheckedChanged
        If cbxIntermodal.Checked = True Then
            pbModelDisplay(10)
            txtModeler.Text = "INTERMODAL FACILITIES AND TRANSIT SITES" _
                        + vbCrLf + "  o Enter Rail, Air, Port Facilities OR Transit Sites" _
                        + vbCrLf + "  o Intermodal/Transit Site 'Mode' can be Road or Rail" _
                        + vbCrLf + "  o DC/Supplier 'Mode' must be Intermodal/Transit" _
                        + vbCrLf + "  o Run Network Optimization" _
                        + vbCrLf + "  o Link Intermodal Site to DC/Supplier using Region Code" _
                        + vbCrLf + "      otherwise, Logix Selects Optimal Site if Region blank or '*'"
            ' A zero count gives "__0", which btnMapSCM_Display treats as no intermodal sites.
            lblIntermodals.Text = "__" & SCMCounter("Intermodals")
        Else
            lblIntermodals.Visible = False
            txtModeler.Visible = False
            btnPrevDemo.Visible = False
            btnNextDemo.Visible = False
            txtModeler.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' intType picks which label and picture box become visible. The codes follow SCMCounter's
    ''' category pairs at their lower value (2 suppliers, 4 cross docks, 8 ports, 10 intermodal, 14
    ''' whses, 16 DCs, 32 customers), while vehicles use 1. An unmatched code only does the steps
    ''' before the first test.
    ''' </summary>
    Private Sub pbModelDisplay(ByVal intType As Integer)
        ' The inbound and outbound cross-dock radios stay hidden while the cross-dock box is
        ' unchecked.
        If cbxXdock.Checked = False Then
            RadInbXDock.Visible = False
            RadOutbXDock.Visible = False
        End If
        btnPrevDemo.Visible = True
        btnNextDemo.Visible = True
        If intType = 1 Then
            lblVehicles.Visible = True
            pbFleet.Visible = True
        End If

        If intType = 2 Then
            lblSuppliers.Visible = True
            pbSuppliers.Visible = True
        End If

        If intType = 4 Then
            lblCrossDocks.Visible = True
            pbCrossDocks.Visible = True
        End If

        If intType = 8 Then
            lblPorts.Visible = True
            pbPorts.Visible = True
        End If

        If intType = 10 Then
            lblIntermodals.Visible = True
            pbIntermodal.Visible = True
        End If

        If intType = 14 Then
            lblWhses.Visible = True
            pbWhses.Visible = True
        End If

        If intType = 16 Then
            lblDCs.Visible = True
            pbDCs.Visible = True
        End If

        If intType = 32 Then
            lblCustomers.Visible = True
            pbCustomers.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Loads every SiteLocation row into a new table and counts those that pass the region filter
    ''' and, when enabled, the boundary test. A row is counted if its category code is one of the
    ''' two values tied to SCtype. Example: for "Ports", passing rows with codes 8, 9 and 16 give 2.
    ''' An SCtype matching none of the tests returns 0.
    ''' </summary>
    Private Function SCMCounter(ByVal SCtype As String) As Integer
        Dim SCMCounterAdapter As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SCMCounterData As New Database1DataSet.SiteLocationDataTable
        SCMCounterAdapter.Fill(SCMCounterData)
        Dim SCMCounterValue As Integer = 0
        For Each CRow As Database1DataSet.SiteLocationRow In SCMCounterData.Rows
            Dim value2 As Integer
            Dim regionvalue As Integer
            value2 = 0
            ' value2 stays 0 when the boundary option is off, so a row can then pass only through
            ' mradBoundaryNone. With neither flag set, no row is counted.
            If mradBoundaryOn = True Then 'ANALYTICS electing to display boundary area
                ' ANALYTICS BOUNDARY AREA CHECK
                value2 = testBoundaryArea(0, CRow.Latitude, CRow.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)

            End If

            ' Region match rules against mCurrentDisplayRegion. "NE*" drops trailing stars from
            ' both sides and matches regions starting with "NE", such as "NE12". "*East" matches
            ' regions containing "East". A plain value needs an equal trimmed region, and "*" or
            ' an empty value matches every row. VB's And/Or evaluate every clause; they do not
            ' short-circuit.
            If (((mCurrentDisplayRegion.Contains("*")) And (CRow._Region.Trim.TrimEnd(New Char() {"*"c}).StartsWith _
                        (mCurrentDisplayRegion.Trim.TrimEnd(New Char() {"*"c})))) Or (CRow._Region.Trim = mCurrentDisplayRegion.Trim) Or _
                        (mCurrentDisplayRegion.Trim.StartsWith("*") And CRow._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart(New Char() {"*"c}))) Or (mCurrentDisplayRegion.Trim = "*") Or _
                        (mCurrentDisplayRegion.Trim = "")) And (mradBoundaryNone = True Or (mradBoundaryOn = True And value2 = 1)) Then
                ' Each type accepts a pair of adjacent codes from ReadSiteCategory, for example 2
                ' or 3 for suppliers and 32 or 33 for customers.
                regionvalue = ReadSiteCategory(CRow.SiteCategories, "SiteCategories")
                If SCtype = "Suppliers" And (regionvalue = 2 Or regionvalue = 3) Then
                    SCMCounterValue = SCMCounterValue + 1
                End If
                If SCtype = "Whses" And (regionvalue = 14 Or regionvalue = 15) Then
                    SCMCounterValue = SCMCounterValue + 1
                End If
                If SCtype = "Ports" And (regionvalue = 8 Or regionvalue = 9) Then
                    SCMCounterValue = SCMCounterValue + 1
                End If
                If SCtype = "DCs" And (regionvalue = 16 Or regionvalue = 17) Then
                    SCMCounterValue = SCMCounterValue + 1
                End If
                If SCtype = "Intermodals" And (regionvalue = 10 Or regionvalue = 11) Then
                    SCMCounterValue = SCMCounterValue + 1
                End If
                If SCtype = "Customers" And (regionvalue = 32 Or regionvalue = 33) Then
                    SCMCounterValue = SCMCounterValue + 1
                End If
                If SCtype = "Vehicles" And (regionvalue = 24 Or regionvalue = 25) Then
                    SCMCounterValue = SCMCounterValue + 1
                End If
                If SCtype = "Cross Docks" And (regionvalue = 4 Or regionvalue = 5) Then
                    SCMCounterValue = SCMCounterValue + 1
                End If
            End If
        Next
        ' Releases the adapter and closes its connection once counting ends, because a new adapter
        ' is built on every call.
        If Not SCMCounterAdapter Is Nothing Then
            SCMCounterAdapter.Dispose()
            SCMCounterAdapter.Connection.Close()
            SCMCounterAdapter = Nothing
            SCMCounterData = Nothing
        End If
        Return SCMCounterValue
    End Function

    ''' <summary>
    ''' Shared by both close buttons and puts the modeler back to its starting state. Setting
    ''' Checked to False raises CheckedChanged for boxes that were checked, so the ports and
    ''' intermodal handlers also hide their parts and clear txtModeler. DisplayMaps goes back to 1
    ''' so SCModeler_Show will not redraw the map, and MapKey is reset to 0.
    ''' </summary>
    Private Sub btncloseSCModeler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncloseSCModeler.Click, btnSCModelerClose.Click
        pnlModeler.Visible = False
        lblSuppliers.Visible = False
        lblPorts.Visible = False
        lblWhses.Visible = False
        lblDCs.Visible = False
        lblIntermodals.Visible = False
        lblVehicles.Visible = False
        lblCustomers.Visible = False
        lblCrossDocks.Visible = False
        cbxSuppliers.Checked = False
        cbxPorts.Checked = False
        cbxWhses.Checked = False
        cbxDCs.Checked = False
        cbxPorts.Checked = False
        cbxVehicles.Checked = False
        cbxCustomers.Checked = False
        cbxXdock.Checked = False
        cbxIntermodal.Checked = False
        WebBrowserSCM.Visible = False
        btnmapsleft.Visible = False
        btnMapsRight.Visible = False
        btnPrevDemo.Visible = False
        btnNextDemo.Visible = False
        txtModeler.Text = ""
        DisplayMaps = 1
        MapKey = 0
        cbxDisplayObjects.SetSelected(0, True)
        check_state()
    End Sub

    ''' <summary>
    ''' Sizes the modeler panel to pnlMain's height less a margin: 40 px up to 600 px tall,
    ''' otherwise 55. Example: an 800 px pnlMain gives 745. The width comes from pnlmodelerSizeX.
    ''' </summary>
    Private Sub Modeler(ByVal sender As Object, ByVal e As EventArgs) Handles TSBModeler.Click
        If pnlMain.Height <= 600 Then
            pnlmodelerSizeY = Me.pnlMain.Height - 40
        Else
            pnlmodelerSizeY = Me.pnlMain.Height - 55
        End If
        Dim newmodelersize As New System.Drawing.Size(pnlmodelerSizeX, pnlmodelerSizeY)
        intMoveModeler = 0
        ' The move-handle image is tried under the 32-bit, then the 64-bit, then the plain base
        ' path, and the first that exists is used. If none is found, the panel keeps its current
        ' background.
        If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\Markers\move--left--down--right-and-up_318-822.jpg") Then
            SetPanelBackgroundImage(moveModeler, FilePath_32bit & FilePathFolder & "Data\Markers\move--left--down--right-and-up_318-822.jpg")
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\Markers\move--left--down--right-and-up_318-822.jpg") Then
            SetPanelBackgroundImage(moveModeler, FilePath_64bit & FilePathFolder & "Data\Markers\move--left--down--right-and-up_318-822.jpg")
        ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\Markers\move--left--down--right-and-up_318-822.jpg") Then
            SetPanelBackgroundImage(moveModeler, FilePath & FilePathFolder & "Data\Markers\move--left--down--right-and-up_318-822.jpg")
        End If
        pnlModeler.Size = newmodelersize
        btnmapsleft.Visible = False
        cbxDisplayObjects.SetSelected(0, True)
        btnMapsRight.Visible = True
        btnPrevDemo.Visible = False
        btnNextDemo.Visible = False
        ' The site list's select button is only touched while the list is placed in pnlMain.
        If pnlMain.Controls.Contains(objSiteList) Then
            objSiteList.btnSelect.Visible = False
        End If
        ' Opens the supply-chain modeler view through its menu item, then passes the hover count
        ' to HoverCount and clears it so the next count starts from zero.
        tsSupplyChainModeler.PerformClick()
        HoverCount(DoHoverCount)
        DoHoverCount = 0
    End Sub

    ''' <summary>
    ''' Passes 1 so btnMapSCM_Display puts the browser at the panel's left edge and also fires
    ''' btnMaps.
    ''' </summary>
    Private Sub btnMapSCM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMapSCM.Click
        btnmapsleft.Visible = False
        btnMapsRight.Visible = True
        Dim currentvalue As Integer = 1
        btnMapSCM_Display(currentvalue)
        btnPrevDemo.Visible = False
        btnNextDemo.Visible = False
    End Sub

    ''' <summary>
    ''' value 1 forces the browser to x = 0. Otherwise a hidden btnMapsRight puts it at x = 288 with
    ''' the left button shown. Width is 215 in that offset state or when pnlMain is under 1000 px
    ''' wide, else 710. Example, unscaled right state, 1400x900 pnlMain, no site list: RightX = 1400
    ''' - 811 = 589, so the panel sits at (589,0) with size 775x846 and the browser at (0,24) is
    ''' 775x846.
    ''' </summary>
    Private Sub btnMapSCM_Display(ByRef value As Integer)
        Dim sizeCoefficient As Decimal = 1.0
        Dim sizeCoefficientY As Decimal = 1.0
        Dim xCoordinate As Integer
        Dim yCoordinate As Integer
        Dim mapbusy As Boolean
        Dim xAreaEndMaps As Integer = 746
        ' Map-list item 0 sets the busy flag and item 2 sets PopUpON, read once on entry and
        ' written back as selections near the end.
        If cbxMapDisplay.GetItemChecked(0) Then
            mapbusy = True
        Else
            mapbusy = False
        End If
        If cbxMapDisplay.GetItemChecked(2) Then
            PopUpON = True
        Else
            PopUpON = False
        End If
        ' Display scaling multiplies x and width by 1.33 and height by 1.23. CInt rounds, so a 775
        ' px width becomes 1031.
        If DisplaySizeON = True Then
            sizeCoefficient = 1.33
            sizeCoefficientY = 1.23
        End If
        If ModelerVisible = True Then
            pnlModeler.Visible = True
        End If
        intMoveModeler = 0
        If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\Markers\move--left--down--right-and-up_318-822.jpg") Then
            SetPanelBackgroundImage(moveModeler, FilePath_32bit & FilePathFolder & "Data\Markers\move--left--down--right-and-up_318-822.jpg")
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\Markers\move--left--down--right-and-up_318-822.jpg") Then
            SetPanelBackgroundImage(moveModeler, FilePath_64bit & FilePathFolder & "Data\Markers\move--left--down--right-and-up_318-822.jpg")
        ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\Markers\move--left--down--right-and-up_318-822.jpg") Then
            SetPanelBackgroundImage(moveModeler, FilePath & FilePathFolder & "Data\Markers\move--left--down--right-and-up_318-822.jpg")
        End If
        'Find if we are pressing MapKey from Supply Chain Modeler
        If btnMapsRight.Visible = True Or value = 1 Then
            btnMapsRight.Visible = True
            btnmapsleft.Visible = False
            ' Position browser at 0,24
            xCoordinate = 0
            yCoordinate = 24
        Else
            btnmapsleft.Visible = True
            xCoordinate = 0 + 288
            yCoordinate = 24
        End If
        Dim width As Integer

        If btnmapsleft.Visible = True Or pnlMain.Width < 1000 Then
            width = 215
        Else
            width = 710
        End If

        ' With no site list yet, the panel is anchored 811 px (746 + 65) in from pnlMain's right
        ' edge. An enabled pop-up hides the embedded browser in all three layouts.
        If IsNothing(objSiteList) Then
            Dim RightX As Integer = Me.pnlMain.Width - (xAreaEndMaps + 65)
            Dim RightY As Integer = Me.pnlMain.Size.Height - 54
            Dim PnlModLoc As Point = New Point(CInt(RightX * sizeCoefficient), 0)
            Dim NewPnlMapSize As Size = New System.Drawing.Size(CInt((width + 65) * sizeCoefficient), CInt(RightY * sizeCoefficientY))
            Dim NewBrowserMapLoc As Point = New Point(xCoordinate, yCoordinate)
            Dim NewBrowserMapSize As Size = New Size(CInt((width - xCoordinate + 65) * sizeCoefficient), CInt(RightY * sizeCoefficientY))

            If Not PopUpON Then
                WebBrowserSCM.Visible = True
            Else
                WebBrowserSCM.Visible = False
            End If
            pnlModeler.Size = NewPnlMapSize
            WebBrowserSCM.Size = NewBrowserMapSize
            WebBrowserSCM.Location = NewBrowserMapLoc
            pnlModeler.Location = PnlModLoc
        ElseIf objSiteList.SelectedLat <> "" And objSiteList.Selectedlong <> "" And _
            (objSiteList.SelectedLat <> "9999" And objSiteList.Selectedlong <> "9999") And objSiteList.pnlEditDemand.Visible Then
            Dim RightX As Integer = Me.pnlMain.Width - xAreaEndMaps
            Dim RightY As Integer = Me.pnlMain.Size.Height - 275
            Dim PnlModLoc As Point = New Point(CInt((RightX + xCoordinate) * sizeCoefficient), 0)
            Dim NewPnlMapSize As Size = New System.Drawing.Size(CInt((width) * sizeCoefficient), CInt(RightY * sizeCoefficientY))
            Dim NewBrowserMapLoc As Point = New Point(xCoordinate, yCoordinate)
            Dim NewBrowserMapSize As Size = New Size(CInt((width) * sizeCoefficient), CInt(RightY * sizeCoefficientY))
            If Not PopUpON Then
                WebBrowserSCM.Visible = True
            Else
                WebBrowserSCM.Visible = False
            End If

            pnlModeler.Size = NewPnlMapSize
            WebBrowserSCM.Size = NewBrowserMapSize
            WebBrowserSCM.Location = NewBrowserMapLoc
            pnlModeler.Location = PnlModLoc

        Else

            Dim RightX As Integer
            Dim RightY As Integer

            ' In the offset state on a wide panel, the anchor moves 486 px nearer the right edge.
            ' Narrow panels use a fixed 310 px inset instead.
            If btnmapsleft.Visible = True And pnlMain.Width > 1000 Then
                RightX = Me.pnlMain.Width - (xAreaEndMaps + 65 - 486)
                RightY = Me.pnlMain.Size.Height - 54
            ElseIf pnlMain.Width > 1000 Then
                RightX = Me.pnlMain.Width - (xAreaEndMaps + 65)
                RightY = Me.pnlMain.Size.Height - 54
            Else
                RightX = Me.pnlMain.Width - 310
                RightY = Me.pnlMain.Size.Height - 54
            End If

            Dim PnlModLoc As Point = New Point(CInt(RightX * sizeCoefficient), 0)
            Dim NewPnlMapSize As Size = New System.Drawing.Size(CInt((width + 65) * sizeCoefficient), CInt(RightY * sizeCoefficientY))
            Dim NewBrowserMapLoc As Point = New Point(xCoordinate, yCoordinate)
            Dim NewBrowserMapSize As Size = New Size(CInt((width - xCoordinate + 65) * sizeCoefficient), CInt(RightY * sizeCoefficientY))
            If Not PopUpON Then
                WebBrowserSCM.Visible = True
            Else
                WebBrowserSCM.Visible = False
            End If

            pnlModeler.Size = NewPnlMapSize
            WebBrowserSCM.Size = NewBrowserMapSize
            WebBrowserSCM.Location = NewBrowserMapLoc
            pnlModeler.Location = PnlModLoc
        End If
        ' The map can be tied to data only while the site list is inside pnlMain. Its new site
        ' names and zip location id are copied into form fields first.
        If pnlMain.Controls.Contains(objSiteList) Then
            mnewSiteName0 = objSiteList.newsitename0
            mnewSiteName1 = objSiteList.newsitename1
            mnewSiteName2 = objSiteList.newsitename2
            mnewSiteName3 = objSiteList.newsitename3
            mnewSiteName4 = objSiteList.newSiteName4
            mnewSiteName5 = objSiteList.newSiteName5
            mLSZipLocID = objSiteList.LSZipLocid
            ' Optimize mode sets DisplayMaps 3 and relabels the show button. Otherwise Show mode
            ' sets DisplayMaps 2, resets mCurrentSolution to 0 and picks the display item with the
            ' same rules as SCModeler_Show.
            If radOptimize.Checked Then
                DisplayMaps = 3
                btnShowList.Text = "Optimize"
            Else
                DisplayMaps = 2
                btnShowList.Text = "Show"
                mCurrentSolution = 0
                If cbxDCs.Checked = True And cbxSuppliers.Checked = True And _
                    cbxCustomers.Checked = False Then
                    cbxDisplayObjects.SetItemChecked(0, True)
                    cbxDisplayObjects.SetSelected(0, True)
                    cbxDisplayObjects.SetItemChecked(0, True)
                ElseIf cbxDCs.Checked = True And cbxSuppliers.Checked = False And _
                    cbxCustomers.Checked = False Then
                    ' Unlike SCModeler_Show, a label reading a zero count ("___0", "__0", "____0")
                    ' does not count as having that secondary site type.
                    If (cbxPorts.Checked = True And lblPorts.Text.Length > 0 And lblPorts.Text <> "___0") Or _
                        (cbxIntermodal.Checked = True And lblIntermodals.Text.Length > 0 And lblIntermodals.Text <> "__0") Or _
                                   (cbxWhses.Checked = True And lblWhses.Text.Length > 0 And lblWhses.Text <> "__0") Or (cbxXdock.Checked = True And _
                                                                                             lblCrossDocks.Text.Length > 0 And lblCrossDocks.Text <> "____0") _
                                                                                             Then
                        cbxDisplayObjects.SetItemChecked(5, True)
                        cbxDisplayObjects.SetSelected(5, True)
                        cbxDisplayObjects.SetItemChecked(5, True)
                    Else
                        If cbxDisplayObjects.CanSelect Then
                            cbxDisplayObjects.SetSelected(2, True)
                            cbxDisplayObjects.SetItemChecked(2, True)
                        Else
                            cbxDisplayObjects.SetSelected(2, True)
                            cbxDisplayObjects.SetItemChecked(2, True)
                        End If
                    End If
                ElseIf cbxDCs.Checked = False And cbxSuppliers.Checked = True And _
                    cbxCustomers.Checked = False Then
                    If (cbxPorts.Checked = True And lblPorts.Text.Length > 0 And lblPorts.Text <> "___0") Or _
                        (cbxIntermodal.Checked = True And lblIntermodals.Text.Length > 0 And lblIntermodals.Text <> "__0") Or _
                        (cbxWhses.Checked = True And lblWhses.Text.Length > 0 And lblWhses.Text <> "__0") Or (cbxXdock.Checked = True And _
                                                                        lblCrossDocks.Text.Length > 0 And lblCrossDocks.Text <> "____0") _
                                                                                      Then
                        cbxDisplayObjects.SetItemChecked(4, True)
                        cbxDisplayObjects.SetSelected(4, True)
                        cbxDisplayObjects.SetItemChecked(4, True)
                    Else
                        cbxDisplayObjects.SetItemChecked(1, True)
                        cbxDisplayObjects.SetSelected(1, True)
                        cbxDisplayObjects.SetItemChecked(1, True)
                    End If
                ElseIf cbxDCs.Checked = True And cbxSuppliers.Checked = False And _
                    cbxCustomers.Checked = True Then
                    If (cbxPorts.Checked = True And lblPorts.Text.Length > 0 And lblPorts.Text <> "___0") Or _
                        (cbxIntermodal.Checked = True And lblIntermodals.Text.Length > 0 And lblIntermodals.Text <> "__0") Or _
                                               (cbxWhses.Checked = True And lblWhses.Text.Length > 0 And lblWhses.Text <> "__0") Or _
                        (cbxXdock.Checked = True And lblCrossDocks.Text.Length > 0 And lblCrossDocks.Text <> "____0") Then
                        cbxDisplayObjects.SetItemChecked(0, True)
                        cbxDisplayObjects.SetSelected(0, True)
                        cbxDisplayObjects.SetItemChecked(0, True)
                    ElseIf (cbxDCs.Checked = True And lblSuppliers.Text = "_______0" And cbxCustomers.Checked = True) Then
                        cbxDisplayObjects.SetItemChecked(0, True)
                        cbxDisplayObjects.SetSelected(0, True)
                        cbxDisplayObjects.SetItemChecked(0, True)
                    Else
                        cbxDisplayObjects.SetItemChecked(7, True)
                        cbxDisplayObjects.SetSelected(7, True)
                        cbxDisplayObjects.SetItemChecked(7, True)
                    End If
                ElseIf cbxDCs.Checked = False And cbxSuppliers.Checked = False And cbxCustomers.Checked = True Then
                    cbxDisplayObjects.SetItemChecked(3, True)
                    cbxDisplayObjects.SetSelected(3, True)
                    cbxDisplayObjects.SetItemChecked(3, True)
                End If
            End If
            ' A nonzero value also fires btnMaps, using the same show-click-hide step so
            ' PerformClick works while the button is hidden.
            If Not value = 0 Then
                If Not btnMaps.Visible Then ' create a popup button click process for the MapKey
                    btnMaps.Visible = True
                    btnMaps.PerformClick()
                    btnMaps.Visible = False
                Else
                    btnMaps.PerformClick()
                End If
            End If
            mAnalytics = 1
            ' Writes the item states read on entry back as selections. btnMapsLeft_Click and
            ' btnMapsRight_Click later test GetSelected(2) to decide whether to redraw.
            If mapbusy = True Then
                cbxMapDisplay.SetSelected(0, True)
            Else
                cbxMapDisplay.SetSelected(0, False)
            End If
            If PopUpON Then
                cbxMapDisplay.SetSelected(2, True)
            Else
                cbxMapDisplay.SetSelected(2, False)
            End If
        Else
            ' Shown when no site list is placed, because there is no listing or solution to map
            ' yet.
            tsCurrentSolutionText("Msg", "                                                  Msg   >  >  >    Press Show or Optimize to display a listing of your data or solution before you press Map Key")
        End If
    End Sub

    ''' <summary>
    ''' Returns to the right-hand layout. The map is redrawn with value 0 only when map-list item 2
    ''' is selected, and any exception turns into a message asking for a non-empty data set.
    ''' </summary>
    Private Sub btnMapsLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmapsleft.Click
        Try
            btnmapsleft.Visible = False
            btnMapsRight.Visible = True
            If cbxMapDisplay.GetSelected(2) = True Then
                Dim currentvalue As Integer = 0
                btnMapSCM_Display(currentvalue)
            End If
            btnPrevDemo.Visible = False
            btnNextDemo.Visible = False
        Catch ex As Exception
            MessageBox.Show("Make sure the data set is not empty or click SHOW LISTING", "PROCESSING ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' mPopUpMaps decides the ModelerVisible value that ModelerToolStripMenuItem_Click sees;
    ''' afterwards ModelerVisible is set True in every case. If objSiteList is Nothing, clearing its
    ''' coordinates throws and the catch shows the data-set message.
    ''' </summary>
    Private Sub btnMapsRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMapsRight.Click
        Try
            If mPopUpMaps Then
                ModelerVisible = False
                pnlModeler.Visible = False
            Else
                ModelerVisible = True
                pnlModeler.Visible = False
            End If
            btnmapsleft.Visible = True
            ' Clearing the selected point keeps btnMapSCM_Display out of its demand-editor layout
            ' on the next redraw.
            objSiteList.SelectedLat = ""
            objSiteList.Selectedlong = ""

            btnMapsRight.Visible = False
            ModelerToolStripMenuItem_Click()
            If ModelerVisible = True Then
                pnlModeler.Visible = True
            End If
            ModelerVisible = True
            If cbxMapDisplay.GetSelected(2) = True Then
                Dim currentvalue As Integer = 0
                btnMapSCM_Display(currentvalue)
            End If
        Catch ex As Exception
            MessageBox.Show("Make sure the data set is not empty or click SHOW LISTING", "PROCESSING ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Each handler also covers the other radio's state, so the two give the same result for either
    ''' choice. The inbound choice means warehouses or pooling centres: whses on and cross docks
    ''' off.
    ''' </summary>
    Private Sub RadInbXDock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadInbXDock.CheckedChanged
        If RadInbXDock.Checked = True Then
            cbxWhses.Checked = True
            cbxXdock.Checked = False
            btnPrevDemo.Visible = True
            btnNextDemo.Visible = True
            txtModeler.Text = "HOW TO MODEL WHSES/POOLING CTRs" _
                      + vbCrLf + "  o Enter DCs and Candidate/Selected Whse/Pooling CTRs" _
                      + vbCrLf + "  o Select Cross Dock Optimization Option" _
                      + vbCrLf + "  o Enter 'Number of Sites' = Number of DCs" _
                      + vbCrLf + "  o Run Network Optimization for POOLING or DCDirect" _
                      + vbCrLf + "  o Check 'Solve/Cross Dock/Forced' for All WHSES"
        ElseIf RadOutbXDock.Checked = True Then
            cbxWhses.Checked = False
            ' The cross-dock box is only turned on when its count label does not read the zero
            ' text "____0".
            If Not lblCrossDocks.Text = "____0" Then
                cbxXdock.Checked = True
            End If
            btnPrevDemo.Visible = True
            btnNextDemo.Visible = True
            txtModeler.Text = "HOW TO MODEL CROSS DOCKS" _
                      + vbCrLf + "  o Enter DCs and Candidate/Selected Cross Docks" _
                      + vbCrLf + "  o Select Cross Dock Optimization Option" _
                      + vbCrLf + "  o Enter 'Number of Sites' = DCs + Selected Cross Docks" _
                      + vbCrLf + "  o Run Network Optimization for XDOCK or DC/Direct" _
                      + vbCrLf + "  o Check 'Solve/Cross Dock/Forced' for All XDOCK"
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the inbound handler. The outbound choice turns whses off and cross docks on unless
    ''' their count is zero, and shows the cross-dock how-to text.
    ''' </summary>
    Private Sub RadOutbXDock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadOutbXDock.CheckedChanged
        If RadOutbXDock.Checked = True Then
            cbxWhses.Checked = False
            If Not lblCrossDocks.Text = "____0" Then
                cbxXdock.Checked = True
            End If

            btnPrevDemo.Visible = True
            btnNextDemo.Visible = True
            txtModeler.Text = "HOW TO MODEL CROSS DOCKS" _
                      + vbCrLf + "  o Enter DCs and Candidate/Selected Cross Docks" _
                      + vbCrLf + "  o Select Cross Dock Optimization Option" _
                      + vbCrLf + "  o Enter 'Number of Sites' = DCs + Selected Cross Docks" _
                      + vbCrLf + "  o Run Network Optimization for XDOCK or DC/Direct" _
                      + vbCrLf + "  o Check 'Solve/Cross Dock/Forced' for All XDOCK"
        ElseIf RadInbXDock.Checked = True Then
            cbxWhses.Checked = True
            cbxXdock.Checked = False
            btnPrevDemo.Visible = True
            btnNextDemo.Visible = True
            txtModeler.Text = "HOW TO MODEL WHSES/POOLING CTRs" _
                      + vbCrLf + "  o Enter DCs and Candidate/Selected Whse/Pooling CTRs" _
                      + vbCrLf + "  o Select Cross Dock Optimization Option" _
                      + vbCrLf + "  o Enter 'Number of Sites' = Number of DCs" _
                      + vbCrLf + "  o Run Network Optimization for POOLING or DCDirect" _
                      + vbCrLf + "  o Check 'Solve/Cross Dock/Forced' for All WHSES"
        End If
    End Sub


End Class
