' Toggles the selection of thirty map markers, numbered 229 to 258 and tagged with the region code
' "EU". Each marker pairs a picture box with a check box of the same number. A click gets an image
' folder from FilePath_Definition, flips the check box, and picks a marker image from the new
' state and from foundCityState for that number. It then disposes the previous image and passes
' the number, the check box caption and the region to AddDCs. Finally it raises the shared
' CheckBox_Checked flag and calls ShowSelectedDCs. Every handler writes the same FilePath field
' and follows the same order: toggle, swap image, dispose, record, refresh.
Imports System.Data.SqlServerCe

Partial Public Class WhatifAnalysis
    Inherits UserControl

    ''START European DCs
    ''reactivate European DCs
    Private Sub PictureBox229_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox229.Click ''Category: European DC
        ' FilePath is a shared field, not a local, so every marker click overwrites it. It is
        ' recomputed from FilePath_Definition(BlueColor) on each click. It then serves as the
        ' folder prefix for whichever of the BlueColor, GreenColor or GrayColor file names the
        ' branch below picks.
        FilePath = FilePath_Definition(BlueColor)
        ' When FilePath_Definition returns an empty string, the rest of the handler is skipped.
        ' The check box keeps its state and the marker keeps its image. AddDCs, CheckBox_Checked
        ' and ShowSelectedDCs are left untouched, so the click has no visible effect.
        If FilePath <> "" Then
            ' The current image is held before any new one is assigned so that it can be disposed
            ' after the swap. Disposing it first would leave the picture box pointing at a
            ' disposed image while the new file loads.
            Dim oldImage As Image = PictureBox229.BackgroundImage
            ' The check box holds the selection state for marker 229 and the picture box only
            ' mirrors it, so the branch reads Checked and sets it to the opposite value.
            If CheckBox229.Checked Then
                CheckBox229.Checked = False
                ' Color after the flip: unchecked and found gives blue, and checked and found
                ' gives green. Either direction gives gray when foundCityState(229) is False, so a
                ' marker that is not found looks the same whether or not it is selected.
                If foundCityState(229) Then
                    ' Example: CheckBox229 was checked and foundCityState(229) is True, so the
                    ' click unchecks it and loads FilePath & BlueColor.
                    PictureBox229.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox229.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                ' Assigning Checked raises the check box's CheckedChanged event synchronously in
                ' Windows Forms. Any handler for it therefore runs here, before the marker image
                ' changes and before AddDCs is called.
                CheckBox229.Checked = True
                If foundCityState(229) Then
                    ' Example: a second click from the blue state checks the box again and loads
                    ' FilePath & GreenColor. Two clicks in a row return the check box to where it
                    ' started.
                    PictureBox229.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox229.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' Image.FromFile keeps its source file open until the image is disposed, so the
            ' replaced image is released here. If FromFile throws, for example on a missing file,
            ' this line and everything after it are skipped, but the check box has already
            ' flipped.
            If oldImage IsNot Nothing Then oldImage.Dispose()
            ' AddDCs is called in both directions with the same kind of arguments: the marker
            ' number 229, the check box caption and the region code "EU". The direction of the
            ' toggle is not among its arguments.
            AddDCs(229, CheckBox229.Text, "EU")
            ' CheckBox_Checked is set True after both a check and an uncheck, and these handlers
            ' never set it back to False.
            CheckBox_Checked = True
            ' ShowSelectedDCs runs last, after the check box, the marker image and the AddDCs call
            ' have all been updated by this click.
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox230_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox230.Click ''Category: European DC
        ' Marker 230 follows the same toggle, swap, dispose, record and refresh order as marker
        ' 229. The number 230 must match in the control names, foundCityState and AddDCs, or this
        ' marker would be colored and recorded by another marker's lookup.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox230.BackgroundImage
            If CheckBox230.Checked Then
                CheckBox230.Checked = False
                If foundCityState(230) Then
                    PictureBox230.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox230.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox230.Checked = True
                If foundCityState(230) Then
                    ' Example: CheckBox230 is unchecked and foundCityState(230) is True, so this
                    ' click checks it and loads FilePath & GreenColor before AddDCs(230,
                    ' CheckBox230.Text, "EU") runs.
                    PictureBox230.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox230.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(230, CheckBox230.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox231_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox231.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox231.BackgroundImage
            If CheckBox231.Checked Then
                CheckBox231.Checked = False
                If foundCityState(231) Then
                    PictureBox231.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    ' Example: CheckBox231 is checked and foundCityState(231) is False. The click
                    ' unchecks it and still loads the gray image, the same one a check would have
                    ' loaded.
                    PictureBox231.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox231.Checked = True
                If foundCityState(231) Then
                    PictureBox231.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox231.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' This test covers a marker that has no background image yet, where oldImage is
            ' Nothing and calling Dispose would throw a NullReferenceException.
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(231, CheckBox231.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox232_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox232.Click ''Category: European DC
        ' FilePath_Definition receives BlueColor in every handler here, even when the branch below
        ' ends up loading the green or gray file.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox232.BackgroundImage
            If CheckBox232.Checked Then
                CheckBox232.Checked = False
                If foundCityState(232) Then
                    PictureBox232.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox232.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox232.Checked = True
                If foundCityState(232) Then
                    PictureBox232.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox232.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            ' The caption is read after the toggle. Flipping Checked does not change Text, so
            ' AddDCs gets the same caption on selection and on deselection.
            AddDCs(232, CheckBox232.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox233_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox233.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox233.BackgroundImage
            If CheckBox233.Checked Then
                CheckBox233.Checked = False
                ' Example: CheckBox233 is checked and foundCityState(233) is True. The click
                ' unchecks it, loads FilePath & BlueColor, and then disposes the image it
                ' replaces.
                If foundCityState(233) Then
                    PictureBox233.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox233.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox233.Checked = True
                If foundCityState(233) Then
                    PictureBox233.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox233.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(233, CheckBox233.Text, "EU")
            CheckBox_Checked = True
            ' This runs once per accepted click, after CheckBox_Checked is raised. A click stopped
            ' by the empty-path guard never reaches a refresh.
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox234_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox234.Click ''Category: European DC
        ' Each click opens the chosen image file from disk again; nothing is cached between clicks
        ' on marker 234.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox234.BackgroundImage
            If CheckBox234.Checked Then
                CheckBox234.Checked = False
                If foundCityState(234) Then
                    PictureBox234.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox234.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox234.Checked = True
                If foundCityState(234) Then
                    ' Example: CheckBox234 is unchecked and foundCityState(234) is True, so it
                    ' becomes checked and shows FilePath & GreenColor.
                    PictureBox234.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox234.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(234, CheckBox234.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox235_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox235.Click ''Category: European DC
        ' Like every handler for markers 229 to 258, this one passes the region code "EU" to
        ' AddDCs.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox235.BackgroundImage
            If CheckBox235.Checked Then
                CheckBox235.Checked = False
                If foundCityState(235) Then
                    PictureBox235.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    ' Example: CheckBox235 is checked and foundCityState(235) is False, so it is
                    ' unchecked and shows FilePath & GrayColor.
                    PictureBox235.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox235.Checked = True
                If foundCityState(235) Then
                    PictureBox235.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox235.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(235, CheckBox235.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox236_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox236.Click ''Category: European DC
        ' The Handles clause wires this method to PictureBox236.Click, and Visual Basic requires
        ' the picture box to be declared WithEvents for that.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox236.BackgroundImage
            If CheckBox236.Checked Then
                CheckBox236.Checked = False
                If foundCityState(236) Then
                    PictureBox236.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox236.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox236.Checked = True
                If foundCityState(236) Then
                    PictureBox236.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox236.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' Dispose comes after the new image is assigned, so the picture box never holds a
            ' disposed image between the two steps.
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(236, CheckBox236.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox237_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox237.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox237.BackgroundImage
            If CheckBox237.Checked Then
                CheckBox237.Checked = False
                ' foundCityState(237) only chooses the color. It never stops the check box from
                ' toggling or AddDCs from running.
                If foundCityState(237) Then
                    PictureBox237.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox237.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox237.Checked = True
                If foundCityState(237) Then
                    PictureBox237.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox237.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            ' Example: from unchecked with foundCityState(237) False, the box is checked and
            ' FilePath & GrayColor is shown. AddDCs(237, CheckBox237.Text, "EU") is still called.
            AddDCs(237, CheckBox237.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox238_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox238.Click ''Category: European DC
        ' If FilePath_Definition returns an empty string, clicking marker 238 changes nothing,
        ' including CheckBox_Checked.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox238.BackgroundImage
            If CheckBox238.Checked Then
                CheckBox238.Checked = False
                If foundCityState(238) Then
                    PictureBox238.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox238.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox238.Checked = True
                If foundCityState(238) Then
                    ' Repeated clicks on marker 238 alternate green and blue when
                    ' foundCityState(238) is True. When it is False, every click shows gray while
                    ' the check box still alternates.
                    PictureBox238.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox238.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(238, CheckBox238.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox239_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox239.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox239.BackgroundImage
            If CheckBox239.Checked Then
                CheckBox239.Checked = False
                If foundCityState(239) Then
                    PictureBox239.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox239.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                ' Setting Checked here fires any CheckedChanged handlers of CheckBox239 before the
                ' image changes.
                CheckBox239.Checked = True
                If foundCityState(239) Then
                    PictureBox239.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox239.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            ' AddDCs receives 239 as its index and CheckBox239.Text as the caption, with no
            ' argument telling whether the box was just checked or unchecked.
            AddDCs(239, CheckBox239.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox240_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox240.Click ''Category: European DC
        ' FilePath is reassigned even when this click is cut short, because the assignment comes
        ' before the empty-path test.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox240.BackgroundImage
            If CheckBox240.Checked Then
                CheckBox240.Checked = False
                If foundCityState(240) Then
                    PictureBox240.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox240.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox240.Checked = True
                If foundCityState(240) Then
                    ' Example: CheckBox240 is unchecked and foundCityState(240) is True, so it
                    ' becomes checked and shows FilePath & GreenColor.
                    PictureBox240.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox240.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(240, CheckBox240.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox241_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox241.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox241.BackgroundImage
            If CheckBox241.Checked Then
                CheckBox241.Checked = False
                If foundCityState(241) Then
                    PictureBox241.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    ' Example: CheckBox241 is checked and foundCityState(241) is False, so it is
                    ' unchecked and shows FilePath & GrayColor. The previous image is then
                    ' disposed.
                    PictureBox241.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox241.Checked = True
                If foundCityState(241) Then
                    PictureBox241.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox241.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' If Image.FromFile throws for marker 241, the old image is not disposed and AddDCs
            ' and ShowSelectedDCs do not run, although CheckBox241 has already flipped.
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(241, CheckBox241.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox242_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox242.Click ''Category: European DC
        ' When editing marker 242, keep the number 242 the same in every control name and in both
        ' calls that take it as an index.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox242.BackgroundImage
            If CheckBox242.Checked Then
                CheckBox242.Checked = False
                If foundCityState(242) Then
                    PictureBox242.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox242.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox242.Checked = True
                If foundCityState(242) Then
                    PictureBox242.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox242.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(242, CheckBox242.Text, "EU")
            CheckBox_Checked = True
            ' The refresh comes after marker 242 has been passed to AddDCs.
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox243_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox243.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox243.BackgroundImage
            If CheckBox243.Checked Then
                CheckBox243.Checked = False
                ' Example: CheckBox243 is checked and foundCityState(243) is True, so it is
                ' unchecked and shown with FilePath & BlueColor.
                If foundCityState(243) Then
                    PictureBox243.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox243.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox243.Checked = True
                If foundCityState(243) Then
                    PictureBox243.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox243.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(243, CheckBox243.Text, "EU")
            ' The flag goes True on deselection as well as selection, so its value does not tell
            ' which way the click went.
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox244_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox244.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            ' The image is captured before the branch so that the image replaced in either
            ' direction is disposed exactly once below.
            Dim oldImage As Image = PictureBox244.BackgroundImage
            If CheckBox244.Checked Then
                CheckBox244.Checked = False
                If foundCityState(244) Then
                    PictureBox244.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox244.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox244.Checked = True
                If foundCityState(244) Then
                    ' Example: CheckBox244 is unchecked and foundCityState(244) is True, so it
                    ' becomes checked and shows FilePath & GreenColor.
                    PictureBox244.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox244.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(244, CheckBox244.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox245_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox245.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox245.BackgroundImage
            If CheckBox245.Checked Then
                CheckBox245.Checked = False
                ' Gray is chosen for marker 245 whenever foundCityState(245) is False, so green
                ' and blue appear only for found entries.
                If foundCityState(245) Then
                    PictureBox245.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox245.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox245.Checked = True
                If foundCityState(245) Then
                    PictureBox245.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox245.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            ' After the click, CheckBox245 holds the opposite of its prior value, and AddDCs(245,
            ' CheckBox245.Text, "EU") runs either way.
            AddDCs(245, CheckBox245.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox246_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox246.Click ''Category: European DC
        ' Only the folder path is tested before proceeding. A missing color file is not detected
        ' here and surfaces as an exception from Image.FromFile.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox246.BackgroundImage
            If CheckBox246.Checked Then
                CheckBox246.Checked = False
                If foundCityState(246) Then
                    PictureBox246.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox246.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox246.Checked = True
                If foundCityState(246) Then
                    ' Example: CheckBox246 is unchecked and foundCityState(246) is True, so it
                    ' becomes checked and shows FilePath & GreenColor.
                    PictureBox246.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox246.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(246, CheckBox246.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox247_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox247.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox247.BackgroundImage
            If CheckBox247.Checked Then
                CheckBox247.Checked = False
                If foundCityState(247) Then
                    ' Example: CheckBox247 is checked and foundCityState(247) is True, so it is
                    ' unchecked and shows FilePath & BlueColor.
                    PictureBox247.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox247.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox247.Checked = True
                If foundCityState(247) Then
                    PictureBox247.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox247.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' This releases the replaced image of marker 247, and the file it kept open, once the
            ' new image is in place.
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(247, CheckBox247.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox248_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox248.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox248.BackgroundImage
            If CheckBox248.Checked Then
                CheckBox248.Checked = False
                If foundCityState(248) Then
                    PictureBox248.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox248.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox248.Checked = True
                If foundCityState(248) Then
                    PictureBox248.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    ' Example: CheckBox248 is unchecked and foundCityState(248) is False, so it
                    ' becomes checked but still shows FilePath & GrayColor.
                    PictureBox248.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(248, CheckBox248.Text, "EU")
            CheckBox_Checked = True
            ' The refresh for marker 248 runs only after AddDCs has been called for it.
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox249_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox249.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox249.BackgroundImage
            If CheckBox249.Checked Then
                CheckBox249.Checked = False
                If foundCityState(249) Then
                    PictureBox249.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    ' Example: CheckBox249 is checked and foundCityState(249) is False, so the
                    ' click unchecks it and loads the gray file.
                    PictureBox249.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox249.Checked = True
                If foundCityState(249) Then
                    PictureBox249.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox249.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            ' Index 249 is passed to AddDCs in both directions of the toggle, along with the
            ' unchanged caption.
            AddDCs(249, CheckBox249.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox250_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox250.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox250.BackgroundImage
            If CheckBox250.Checked Then
                CheckBox250.Checked = False
                If foundCityState(250) Then
                    PictureBox250.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox250.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox250.Checked = True
                If foundCityState(250) Then
                    ' Example: CheckBox250 is unchecked and foundCityState(250) is True, so the
                    ' click checks it and loads FilePath & GreenColor.
                    PictureBox250.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox250.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(250, CheckBox250.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox251_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox251.Click ''Category: European DC
        ' Marker 251 reuses the shared FilePath field written by whichever marker was clicked
        ' last.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox251.BackgroundImage
            If CheckBox251.Checked Then
                CheckBox251.Checked = False
                If foundCityState(251) Then
                    PictureBox251.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    ' Example: CheckBox251 is checked and foundCityState(251) is False, so it
                    ' becomes unchecked with the gray image.
                    PictureBox251.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox251.Checked = True
                If foundCityState(251) Then
                    PictureBox251.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox251.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(251, CheckBox251.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox252_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox252.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox252.BackgroundImage
            If CheckBox252.Checked Then
                CheckBox252.Checked = False
                ' When foundCityState(252) is True, the blue image marks a deselected marker, as
                ' opposed to green for a selected one.
                If foundCityState(252) Then
                    PictureBox252.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox252.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox252.Checked = True
                If foundCityState(252) Then
                    PictureBox252.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox252.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            ' Marker 252 is recorded through AddDCs with the caption of CheckBox252 and region
            ' "EU".
            AddDCs(252, CheckBox252.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox253_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox253.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox253.BackgroundImage
            If CheckBox253.Checked Then
                CheckBox253.Checked = False
                If foundCityState(253) Then
                    ' Example: CheckBox253 is checked and foundCityState(253) is True, so it is
                    ' unchecked and shows FilePath & BlueColor.
                    PictureBox253.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox253.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox253.Checked = True
                If foundCityState(253) Then
                    PictureBox253.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox253.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(253, CheckBox253.Text, "EU")
            CheckBox_Checked = True
            ' This refresh runs only when the path guard passed and no image load threw.
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox254_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox254.Click ''Category: European DC
        ' A click on marker 254 does nothing beyond setting FilePath when FilePath_Definition
        ' returns an empty string.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox254.BackgroundImage
            If CheckBox254.Checked Then
                CheckBox254.Checked = False
                If foundCityState(254) Then
                    PictureBox254.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox254.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox254.Checked = True
                If foundCityState(254) Then
                    PictureBox254.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    ' Example: CheckBox254 is unchecked and foundCityState(254) is False, so it
                    ' becomes checked and gray.
                    PictureBox254.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(254, CheckBox254.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox255_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox255.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox255.BackgroundImage
            ' Reading Checked before assigning it is what makes each click on marker 255 a toggle
            ' rather than a fixed selection.
            If CheckBox255.Checked Then
                CheckBox255.Checked = False
                If foundCityState(255) Then
                    PictureBox255.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox255.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox255.Checked = True
                If foundCityState(255) Then
                    PictureBox255.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox255.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            ' Example: two clicks on marker 255 call AddDCs twice with identical arguments, once
            ' after checking and once after unchecking.
            AddDCs(255, CheckBox255.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox256_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox256.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            ' The image about to be replaced is held so it can be released after the swap.
            Dim oldImage As Image = PictureBox256.BackgroundImage
            If CheckBox256.Checked Then
                CheckBox256.Checked = False
                If foundCityState(256) Then
                    PictureBox256.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox256.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox256.Checked = True
                If foundCityState(256) Then
                    PictureBox256.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox256.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            ' The caption of CheckBox256 is what AddDCs receives as the marker's name, with 256 as
            ' its index.
            AddDCs(256, CheckBox256.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox257_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox257.Click ''Category: European DC
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox257.BackgroundImage
            If CheckBox257.Checked Then
                CheckBox257.Checked = False
                ' Example: CheckBox257 is checked and foundCityState(257) is True, so the click
                ' unchecks it and loads FilePath & BlueColor.
                If foundCityState(257) Then
                    PictureBox257.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox257.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox257.Checked = True
                If foundCityState(257) Then
                    PictureBox257.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox257.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            ' Marker 257 is recorded with region "EU" whichever way it was toggled.
            AddDCs(257, CheckBox257.Text, "EU")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''reactivate European DCs
    Private Sub PictureBox258_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox258.Click ''Category: European DC
        ' Marker 258 is the last of the European group and follows the same guard and toggle
        ' sequence as marker 229.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox258.BackgroundImage
            If CheckBox258.Checked Then
                CheckBox258.Checked = False
                If foundCityState(258) Then
                    PictureBox258.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox258.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox258.Checked = True
                If foundCityState(258) Then
                    ' Example: CheckBox258 is unchecked and foundCityState(258) is True, so it
                    ' becomes checked and shows FilePath & GreenColor.
                    PictureBox258.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox258.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If
            End If
            If oldImage IsNot Nothing Then oldImage.Dispose()
            AddDCs(258, CheckBox258.Text, "EU")
            CheckBox_Checked = True
            ' The final refresh for marker 258 runs after its flag, image and AddDCs call are
            ' done.
            ShowSelectedDCs()
        End If
    End Sub

End Class
