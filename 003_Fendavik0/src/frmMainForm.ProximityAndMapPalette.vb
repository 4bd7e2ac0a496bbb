' Handles the form's events for the proximity limit, the driver schedule shortcut, and the map's
' symbol size, heat map, line weight and color palette. Shared fields carry state between
' handlers: ProximityOn, InbProximityOn, HeatMapON, MapPalette, intHeatMap and strfile. Menu items
' set flags and then click toolbar buttons, while the size, heat map and palette handlers update
' flags and call HeatMap_changes to reload the marker images. The palette handler also sets the
' two Background_Color fields, and the proximity handlers later paint those onto cbxProximity, so
' a palette change shows there the next time one of them runs. Every image swap passes the old
' image to DisposeReplacedImage.
Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The outer test picks which inbound flag value and which status wording apply, but both
    ''' branches repaint cbxProximity by the same rule. With ProximityOn and limit text other than
    ''' exactly "99999" (for example "500") it turns yellow. With text "99999" it gets the palette's
    ''' current background color and is checked. With proximity off it turns silver. The match is on
    ''' text, so "099999" still counts as a limit and gives yellow.
    ''' </summary>
    Private Sub InbProximity_CheckedChanged()
        If OptimizeOutboundANDInboundSimultaneouslyON = True Then
            InbProximityOn = True
            If ProximityOn = True Then
                If tbxProximityLimit.Text <> "99999" Then
                    cbxProximity.BackColor = Color.Yellow
                Else
                    cbxProximity.BackColor = Background_Color_Green_or_Cyan
                    cbxProximity.Checked = True
                End If
            Else
                cbxProximity.BackColor = Color.Silver
            End If
            ' The hint appears only while objSiteList is hosted in pnlMain, so the change is noted
            ' as pending until the optimization is run again.
            If pnlMain.Controls.Contains(objSiteList) Then
                tsCurrentSolutionText("Msg", "                                                  Msg   >  >  >    You must run Network Optimization in order for this option to take effect.")
            End If

            ' This warning is raised only when inbound sourcing optimization and inbound proximity
            ' are both set; the flags are still left as they are.
            If OptInboundOn = True And InbProximity = True Then
                tsCurrentSolutionText("Alert", "                                                  Alert: Simultaneous Inbound and Outbound Proximity and Sourcing Optimization is not currently available.  Turn OFF Sourcing Optimization OR Simultaneous In/Out Proximity?")
                If cbxDisplayOptions.GetItemChecked(6) = True Then 'sound is connected to cbx mute
                    My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Beep)   'play the standard beep sound.
                End If
            End If
        Else
            InbProximityOn = False
            If ProximityOn = True Then
                If tbxProximityLimit.Text <> "99999" Then
                    cbxProximity.BackColor = Color.Yellow
                Else
                    cbxProximity.BackColor = Background_Color_Green_or_Cyan
                    cbxProximity.Checked = True
                End If
            Else
                cbxProximity.BackColor = Color.Silver
            End If
            If pnlMain.Controls.Contains(objSiteList) Then
                tsCurrentSolutionText("Msg", "                                                  Msg   >  >  >    You must run Network Optimization or Simulation in order to turn this option OFF.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both flags are cleared before the toolbar button is clicked, so that button's Click handler
    ''' runs with outbound-only state already in place.
    ''' </summary>
    Private Sub OutboundOnlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutboundOnlyToolStripMenuItem.Click
        InbProximityOn = False
        ProximityOn = False
        TSBProximity.PerformClick()
    End Sub

    ''' <summary>
    ''' This matches the outbound-only item, except InbProximityOn is set True before the toolbar
    ''' button's handler runs.
    ''' </summary>
    Private Sub InboundAndOutboundToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InboundAndOutboundToolStripMenuItem.Click
        InbProximityOn = True
        ProximityOn = False
        TSBProximity.PerformClick()

    End Sub

    ''' <summary>
    ''' The limit is checked on every keystroke, and mProximityLimit changes only when the whole
    ''' text converts to an integer from 0 to 99999. Empty or non-numeric text is ignored without a
    ''' message. Out-of-range values such as "-5" show the message and keep the previous limit.
    ''' </summary>
    Private Sub tbxProximityLimit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxProximityLimit.TextChanged
        Try
            If tbxProximityLimit.Text.Length > 0 Then
                If IsNumeric(tbxProximityLimit.Text) Then
                    ' CInt rounds fractional input, so "12.5" becomes 12 (round-half-to-even) and
                    ' is accepted. Text too large for an Integer makes CInt throw, and the Catch
                    ' below shows the same range message.
                    If CInt(tbxProximityLimit.Text) >= 0 And CInt(tbxProximityLimit.Text) <= 99999 Then
                        ' Any value below the maximum, for example 250, marks an active limit: a
                        ' yellow checkbox and the "Prox Limit" label. Exactly 99999 restores the
                        ' plain proximity look, or clears it if proximity is off.
                        If CInt(tbxProximityLimit.Text) < 99999 Then
                            cbxProximity.BackColor = Color.Yellow
                            lblProximity.Text = "Prox Limit"
                        Else
                            If ProximityOn = True Then
                                cbxProximity.BackColor = Background_Color_Green_or_Cyan
                                cbxProximity.Checked = True
                                lblProximity.Text = "Proximity"
                            Else
                                cbxProximity.BackColor = Color.Silver
                                cbxProximity.Checked = False
                                lblProximity.Text = ""

                            End If
                        End If
                        mProximityLimit = CInt(tbxProximityLimit.Text)

                    Else
                        MessageBox.Show("Proximity Limit must be between 0 and 99999 miles or kilometers")
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Proximity Limit must be between 0 and 99999 miles or kilometers")
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the checkbox into mDriverVehicleScheduleOn so other code can read the schedule
    ''' setting without touching the control.
    ''' </summary>
    Private Sub cbxDriverVehicleSchedule_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxDriverVehicleSchedule.CheckedChanged
        If cbxDriverVehicleSchedule.Checked = True Then
            mDriverVehicleScheduleOn = True
        Else
            mDriverVehicleScheduleOn = False
        End If
    End Sub

    ''' <summary>
    ''' The charts button is clicked first so that objSiteList's analytics screen is built or shown
    ''' before the code asks for its third tab (index 2). When the tab is missing, objSiteList is
    ''' Nothing, or any step throws, the same beep and "run optimization first" message are given.
    ''' </summary>
    Private Sub DriverAndFleetScheduleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DriverAndFleetScheduleToolStripMenuItem.Click, tsbDriverSchedule.Click
        TSBCharts.PerformClick()

        Try
            If Not objSiteList Is Nothing Then
                If objSiteList.AnalyticsScreen.TabCount >= 3 Then
                    objSiteList.AnalyticsScreen.SelectTab(2)
                Else
                    If cbxDisplayOptions.GetItemChecked(6) = True Then 'sound is connected to cbx mute
                        My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Beep)   'play the standard beep sound.
                    End If
                    tsCurrentSolutionText("Msg", "                                                     Msg:  Run Transport Optimization or Simulation First.")

                End If

            Else
                If cbxDisplayOptions.GetItemChecked(6) = True Then 'sound is connected to cbx mute
                    My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Beep)   'play the standard beep sound.
                End If
                tsCurrentSolutionText("Msg", "                                                     Msg:  Run Transport Optimization or Simulation First.")


            End If
        Catch ex As Exception
            If cbxDisplayOptions.GetItemChecked(6) = True Then 'sound is connected to cbx mute
                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Beep)   'play the standard beep sound.
            End If
            tsCurrentSolutionText("Msg", "                                                     Msg:  Run Transport Optimization or Simulation First.")
        End Try
    End Sub
    ''' <summary>
    ''' Each size picture box marks itself dark gray and the other two WhiteSmoke. If the heat map
    ''' radio is selected, selecting the tear shape radio clears it, because only one radio in a
    ''' group can be checked. Heat map mode is then switched off and the marker images are reloaded
    ''' for the plain marker.
    ''' </summary>
    Private Sub pbxLarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxLarge.Click
        radLargeIcon.Checked = True
        pbxLarge.BackColor = Color.DarkGray
        pbxSmall.BackColor = Color.WhiteSmoke
        pbxMedium.BackColor = Color.WhiteSmoke
        If radHeatMap.Checked = True Then
            RadTearShape.Checked = True
        End If
        HeatMapON = False
        Call HeatMap_changes()
    End Sub
    Private Sub pbxMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxMedium.Click
        radMediumIcon.Checked = True
        pbxLarge.BackColor = Color.WhiteSmoke
        pbxSmall.BackColor = Color.WhiteSmoke
        pbxMedium.BackColor = Color.DarkGray
        If radHeatMap.Checked = True Then
            RadTearShape.Checked = True
        End If
        HeatMapON = False
        Call HeatMap_changes()
    End Sub
    Private Sub pbxSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxSmall.Click
        radSmallIcons.Checked = True
        pbxLarge.BackColor = Color.WhiteSmoke
        pbxSmall.BackColor = Color.DarkGray
        pbxMedium.BackColor = Color.WhiteSmoke
        If radHeatMap.Checked = True Then
            RadTearShape.Checked = True
        End If
        HeatMapON = False
        Call HeatMap_changes()
    End Sub

    ''' <summary>
    ''' Setting all three size boxes to dark gray shows that no single symbol size applies while the
    ''' heat map is on.
    ''' </summary>
    Private Sub radMultiLevelIcons_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radHeatMap.CheckedChanged
        If radHeatMap.Checked = True Then
            pbxLarge.BackColor = Color.DarkGray
            pbxSmall.BackColor = Color.DarkGray
            pbxMedium.BackColor = Color.DarkGray
            HeatMapON = True
        End If
    End Sub
    ''' <summary>
    ''' Each click while the heat map is selected moves intHeatMap through 1 to 24, wrapping 24 back
    ''' to 1. HeatMap_changes shows intHeatMap + 1, so the label runs from "2x" to "25x".
    ''' </summary>
    Private Sub radMultiLevelIcons_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radHeatMap.Click
        If radHeatMap.Checked = True Then
            If intHeatMap = 24 Then
                intHeatMap = 1
            Else
                intHeatMap = intHeatMap + 1
            End If
        End If
        If radHeatMap.Checked = True Then
            HeatMapON = True
            Call HeatMap_changes()
        Else
            ' With the heat map not selected, only the legend caption is reset, and the marker
            ' images are left as they are.
            cbxCustomers.Text = "Customers/Stops"

        End If

    End Sub

    ''' <summary>
    ''' This runs on TextChanged despite its name. Weights "1" to "5" map to an opacity word and the
    ''' solid/dashed line flags: 4 and 5 turn dashed lines off, and any other text falls back to
    ''' Medium with both flags on. The status line then names the current palette, which is left
    ''' unchanged.
    ''' </summary>
    Private Sub LineWeight_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LineWeight.TextChanged
        Dim _LineTypeMap As String
        If LineWeight.Text = "1" Then
            _LineTypeMap = "Medium"
            boolSolidLine = True
            boolDashedLine = True
        ElseIf LineWeight.Text = "2" Then
            _LineTypeMap = "Lighter"
            boolSolidLine = True
            boolDashedLine = True
        ElseIf LineWeight.Text = "3" Then
            _LineTypeMap = "Darker"
            boolSolidLine = True
            boolDashedLine = True
        ElseIf LineWeight.Text = "4" Then
            _LineTypeMap = "Lighter"
            boolSolidLine = True
            boolDashedLine = False
        ElseIf LineWeight.Text = "5" Then
            _LineTypeMap = "Medium"
            boolSolidLine = True
            boolDashedLine = False
        Else
            _LineTypeMap = "Medium"
            boolSolidLine = True
            boolDashedLine = True
        End If
        If MapPalette = 1 Then
            tsCurrentSolutionText("Click", "                                                     Map Palette 1:  Default ..........  Radius of Service Red. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 2 Then
            tsCurrentSolutionText("Click", "                                                     Map Palette 2:  MidNight Blue ...   Radius of Service Blue. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 3 Then
            tsCurrentSolutionText("Click", "                                                     Map Palette 3:  Navy Blue .......   Radius of Service Red. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 4 Then
            tsCurrentSolutionText("Click", "                                                     Map Palette 4:  Dark Blue ........  Radius of Service Blue. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 5 Then
            tsCurrentSolutionText("Click", "                                                     Map Palette 5:  Royal Blue .......  Radius of Service Red. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 6 Then
            tsCurrentSolutionText("Click", "                                                     Map Palette 6:  Green ............  Radius of Service Blue. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 7 Then
            tsCurrentSolutionText("Click", "                                                     Map Palette 7:  Midnight Blue ....  Radius of Service Red. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 8 Then
            tsCurrentSolutionText("Click", "                                                     Map Palette 8:  Navy Blue ........  Radius of Service Blue. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 9 Then
            tsCurrentSolutionText("Click", "                                                     Map Palette 9:  Dark Blue ........  Radius of Service Red. Opacity " & _LineTypeMap & ".")
        Else
            tsCurrentSolutionText("Click", "                                                     Map Palette 0:  Black ............  Radius of Service Gray. Opacity " & _LineTypeMap & ".")
        End If

    End Sub
    ''' <summary>
    ''' MapPalette cycles 0 to 9 and wraps, so a click at 9 gives 0. HeatMap_changes is called first
    ''' so the visible palette chart and the marker images follow the new value before the status
    ''' text and colors are set.
    ''' </summary>
    Private Sub chartMapPalette_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartMapPalette1.Click, chartMapPalette2.Click, MapPaletteToolStripMenuItem.Click

        If MapPalette < 9 Then
            MapPalette = MapPalette + 1
        Else
            MapPalette = 0
        End If
        Call HeatMap_changes()
        ' This is the same line-weight mapping as LineWeight_click, repeated here so that the
        ' flags and opacity word are current for the palette message.
        Dim _LineTypeMap As String
        If LineWeight.Text = "1" Then
            _LineTypeMap = "Medium"
            boolSolidLine = True
            boolDashedLine = True
        ElseIf LineWeight.Text = "2" Then
            _LineTypeMap = "Lighter"
            boolSolidLine = True
            boolDashedLine = True
        ElseIf LineWeight.Text = "3" Then
            _LineTypeMap = "Darker"
            boolSolidLine = True
            boolDashedLine = True
        ElseIf LineWeight.Text = "4" Then
            _LineTypeMap = "Lighter"
            boolSolidLine = True
            boolDashedLine = False
        ElseIf LineWeight.Text = "5" Then
            _LineTypeMap = "Medium"
            boolSolidLine = True
            boolDashedLine = False
        Else
            _LineTypeMap = "Medium"
            boolSolidLine = True
            boolDashedLine = True
        End If

        ' Palettes 1 to 5 use cyan for both background fields, while 0 and 6 to 9 use lime and
        ' green. Background_Color_Green_or_Cyan is what the proximity handlers paint onto
        ' cbxProximity, so the new color shows there the next time they run.
        If MapPalette = 1 Then
            Background_Color_Lime_or_Cyan = Color.Cyan
            Background_Color_Green_or_Cyan = Color.Cyan
            lblColorPalette.Text = "Default"
            tsCurrentSolutionText("Click", "                                                     Map Palette 1:  Default .......... Radius of Service Red. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 2 Then
            Background_Color_Lime_or_Cyan = Color.Cyan
            Background_Color_Green_or_Cyan = Color.Cyan
            lblColorPalette.Text = "MidnightBlue"
            tsCurrentSolutionText("Click", "                                                     Map Palette 2:  MidNight Blue ...  Radius of Service Blue. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 3 Then
            Background_Color_Lime_or_Cyan = Color.Cyan
            Background_Color_Green_or_Cyan = Color.Cyan
            lblColorPalette.Text = "Navy"
            tsCurrentSolutionText("Click", "                                                     Map Palette 3:  Navy Blue .......  Radius of Service Red. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 4 Then
            Background_Color_Lime_or_Cyan = Color.Cyan
            Background_Color_Green_or_Cyan = Color.Cyan
            lblColorPalette.Text = "DarkBlue"
            ' For palettes 4 to 9 this plain "Heat Map" caption replaces the "Heat Map Nx" text
            ' that HeatMap_changes has just written.
            radHeatMap.Text = "Heat Map"
            tsCurrentSolutionText("Click", "                                                     Map Palette 4:  Dark Blue ........ Radius of Service Blue. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 5 Then
            Background_Color_Lime_or_Cyan = Color.Cyan
            Background_Color_Green_or_Cyan = Color.Cyan
            lblColorPalette.Text = "RoyalBlue"
            radHeatMap.Text = "Heat Map"
            tsCurrentSolutionText("Click", "                                                     Map Palette 5:  Royal Blue .......  Radius of Service Red. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 6 Then
            lblColorPalette.Text = "Black"
            Background_Color_Lime_or_Cyan = Color.Lime
            Background_Color_Green_or_Cyan = Color.Green
            radHeatMap.Text = "Heat Map"
            tsCurrentSolutionText("Click", "                                                     Map Palette 6:  Black ............  Radius of Service Blue. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 7 Then
            Background_Color_Lime_or_Cyan = Color.Lime
            Background_Color_Green_or_Cyan = Color.Green
            lblColorPalette.Text = "MidNightBlue"
            radHeatMap.Text = "Heat Map"
            tsCurrentSolutionText("Click", "                                                     Map Palette 7:  MidNight Blue  ...  Radius of Service Red. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 8 Then
            Background_Color_Lime_or_Cyan = Color.Lime
            Background_Color_Green_or_Cyan = Color.Green
            lblColorPalette.Text = "NavyBlue"
            radHeatMap.Text = "Heat Map"
            tsCurrentSolutionText("Click", "                                                     Map Palette 8:  Navy Blue ........  Radius of Service Blue. Opacity " & _LineTypeMap & ".")
        ElseIf MapPalette = 9 Then
            Background_Color_Lime_or_Cyan = Color.Lime
            Background_Color_Green_or_Cyan = Color.Green
            lblColorPalette.Text = "DarkBlue"
            radHeatMap.Text = "Heat Map"
            tsCurrentSolutionText("Click", "                                                     Map Palette 9:  Dark Blue ........  Radius of Service Red. Opacity " & _LineTypeMap & ".")
        Else
            Background_Color_Lime_or_Cyan = Color.Lime
            Background_Color_Green_or_Cyan = Color.Green
            lblColorPalette.Text = "Black"
            tsCurrentSolutionText("Click", "                                                     Map Palette 0:  Black ............  Radius of Service Gray. Opacity " & _LineTypeMap & ".")
        End If
        Call ModelParameters_Color(Color.LightSteelBlue, Color.Black)


        ' The analytics background is swapped only while the Service view is shown. Palette 1 or 6
        ' to 9 picks the copy image, and 2 to 5 or 0 pick the other. For example, palette 7 gives
        ' "Analysis2 - Copy.png" and palette 3 gives "Analysis2.png".
        If lblShow_DesignCenter = "Service" Then

            If MapPalette = 1 Or MapPalette >= 6 Then
                strfile = "Analysis2 - Copy.png"
            Else
                strfile = "Analysis2.png"
            End If

            ' The old image is kept so it can be released after replacement. The folders are tried
            ' in order (32-bit, 64-bit, base path). If none holds the file, the background stays
            ' the same object and DisposeReplacedImage leaves it alone.
            Dim oldBackground As Image = pnlLogixDesign_Analytics.BackgroundImage
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                pnlLogixDesign_Analytics.BackgroundImage = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                pnlLogixDesign_Analytics.BackgroundImage = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                pnlLogixDesign_Analytics.BackgroundImage = Image.FromFile(FilePath & FilePathFolder & "Data\" & strfile)
            End If
            DisposeReplacedImage(oldBackground, pnlLogixDesign_Analytics.BackgroundImage)

        End If
    End Sub
    ''' <summary>
    ''' The hint depends on HeatMapON, so while the heat map is on it tells the user that clicking a
    ''' size icon switches the heat map off, matching what the size click handlers do.
    ''' </summary>
    Private Sub chartMapPalette_mousehover(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxLarge.MouseHover, pbxMedium.MouseHover, pbxSmall.MouseHover, lblZoom.MouseHover, Label36.MouseHover
        If HeatMapON = True Then
            tsCurrentSolutionText("Click", "                                                     Msg:   Heat Map is ON.  Click on any size Map Icon to change map symbol size and to turn Heat Map OFF.")
        Else
            tsCurrentSolutionText("Click", "                                                     Click: Palette to change report and map colors, Icons to change map symbol and size, Heat Map, Zoom Level and Line Weight.")
        End If
    End Sub
    Private Sub radMultiLevel_mousehover(ByVal sender As Object, ByVal e As System.EventArgs) Handles radHeatMap.MouseHover
        tsCurrentSolutionText("Click", "                                                     Click: 'Heat Map x' to change the number of sites respresented by each heat map symbol from 2x to 25x the average quantity for the largest sites.")

    End Sub
    ''' <summary>
    ''' Which palette chart is visible depends on whether MapPalette is even. For 4, CInt(2) = 2 is
    ''' equal, so chart 2 shows. For 3, CInt(1.5) = 2 differs from 1.5, so chart 1 shows. Zero
    ''' counts as even.
    ''' </summary>
    Private Sub HeatMap_changes()
        Dim strfile_LargeIcon As String = "Markers\Large-Heat-Map.png"
        Dim strfile_MedIcon As String = "Markers\Medium-Heat-Map.png"
        Dim strfile_SmallIcon As String = "Markers\Small-Heat-Map.png"
        If CInt(MapPalette / 2) = MapPalette / 2 Then
            chartMapPalette1.Visible = False
            chartMapPalette2.Visible = True
        Else

            chartMapPalette1.Visible = True
            chartMapPalette2.Visible = False
        End If
        ' In heat map mode, strfile names the copy image used only for the folder check below,
        ' while the three icon variables name the images actually loaded. The caption shows
        ' intHeatMap + 1; for example, intHeatMap 5 gives "Average * 6" and "Heat Map 6x".
        If radHeatMap.Checked = True Then
            strfile = "Markers\Large-Heat-Map-Copy.png"

            strfile_LargeIcon = "Markers\Large-Heat-Map.png"
            strfile_MedIcon = "Markers\Medium-Heat-Map.png"
            strfile_SmallIcon = "Markers\Small-Heat-Map.png"
            If intHeatMap = 1 Then
                cbxCustomers.Text = "Customers/Stops" & vbCrLf & " < Average ... > Average * 2"
                radHeatMap.Text = "Heat Map " & intHeatMap + 1 & "x"
            Else
                cbxCustomers.Text = "Customers/Stops" & vbCrLf & " < Average ... > Average * " & intHeatMap + 1
                radHeatMap.Text = "Heat Map " & intHeatMap + 1 & "x"
            End If
        Else
            cbxCustomers.Text = "Customers/Stops"

            ' Outside heat map mode all four images use one marker file. The box shape uses the
            ' underscore file name, and the tear shape and any other shape use the hyphen name.
            If RadBoxShape.Checked = True Then

                strfile = "Markers\yellow_marker.png"
                strfile_LargeIcon = "Markers\yellow_marker.png"
                strfile_MedIcon = "Markers\yellow_marker.png"
                strfile_SmallIcon = "Markers\yellow_marker.png"
            ElseIf RadTearShape.Checked = True Then
                strfile_LargeIcon = "Markers\yellow-marker.png"
                strfile_MedIcon = "Markers\yellow-marker.png"
                strfile_SmallIcon = "Markers\yellow-marker.png"
                strfile = "Markers\yellow-marker.png"
            Else
                strfile_LargeIcon = "Markers\yellow-marker.png"
                strfile_MedIcon = "Markers\yellow-marker.png"
                strfile_SmallIcon = "Markers\yellow-marker.png"
                strfile = "Markers\yellow-marker.png"
            End If

        End If
        ' The current images are captured before loading so they can be disposed afterwards;
        ' Image.FromFile keeps each file open until its image is disposed.
        Dim oldCustomers As Image = pbCustomers.Image
        Dim oldSmall As Image = pbxSmall.Image
        Dim oldMedium As Image = pbxMedium.Image
        Dim oldLarge As Image = pbxLarge.Image
        ' The folder is chosen by whether strfile exists there, trying 32-bit, 64-bit and then the
        ' base path. If none matches, the images are not changed. There is no Try, so if a load
        ' throws, the assignments after it and the disposals below do not run.
        If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
            pbCustomers.Image = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strfile_LargeIcon)
            pbxSmall.Image = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strfile_SmallIcon)
            pbxMedium.Image = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strfile_MedIcon)
            pbxLarge.Image = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strfile_LargeIcon)
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
            pbCustomers.Image = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strfile_LargeIcon)
            pbxSmall.Image = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strfile_SmallIcon)
            pbxMedium.Image = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strfile_MedIcon)
            pbxLarge.Image = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strfile_LargeIcon)
        ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
            pbCustomers.Image = Image.FromFile(FilePath & FilePathFolder & "Data\" & strfile_LargeIcon)
            pbxSmall.Image = Image.FromFile(FilePath & FilePathFolder & "Data\" & strfile_SmallIcon)
            pbxMedium.Image = Image.FromFile(FilePath & FilePathFolder & "Data\" & strfile_MedIcon)
            pbxLarge.Image = Image.FromFile(FilePath & FilePathFolder & "Data\" & strfile_LargeIcon)
        End If
        DisposeReplacedImage(oldCustomers, pbCustomers.Image)
        DisposeReplacedImage(oldSmall, pbxSmall.Image)
        DisposeReplacedImage(oldMedium, pbxMedium.Image)
        DisposeReplacedImage(oldLarge, pbxLarge.Image)
    End Sub

    ''' <summary>
    ''' The old image is disposed only when it exists and is not the object now shown. If no new
    ''' file loaded, the control still holds the old image, and disposing it would leave the control
    ''' showing a disposed image.
    ''' </summary>
    Private Sub DisposeReplacedImage(ByVal oldImage As Image, ByVal newImage As Image)
        If oldImage IsNot Nothing AndAlso oldImage IsNot newImage Then
            oldImage.Dispose()
        End If
    End Sub


End Class
