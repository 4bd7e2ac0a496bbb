Imports MaxLib
Imports MaxLib.WebMap
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Net.Mail
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl


    '===============Add DC Analysis=======================
    Private Sub PictureBox60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox60.Click
        ' Clicking this marker selects or deselects candidate 60 in the US. FilePath is a shared
        ' field that every marker click rewrites. When FilePath_Definition returns an empty
        ' string, the whole click does nothing: the checkbox, the marker image and the list of
        ' selected sites all stay as they were.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            ' The checkbox holds the selection state. The marker image is chosen from the checkbox
            ' state after it flips, and the checkbox is never set from the image.
            Dim oldImage60 As System.Drawing.Image = PictureBox60.BackgroundImage
            ' Only the checkbox state picks the branch; the current marker image is never
            ' inspected. A marker that shows the wrong colour is therefore corrected on this click
            ' and does not cause a wrong flip.
            If CheckBox60.Checked = True Then
                ' Setting Checked raises the checkbox's CheckedChanged event, and it does so
                ' before the marker image is replaced.
                CheckBox60.Checked = False
                ' foundCityState decides the colour family. When it returns False, the marker is
                ' gray whether the site is selected or not. The checkbox still flips and AddDCs
                ' still runs, so a gray site can be in the selection without any visible change.
                If foundCityState(60) = True Then
                    ' Blue marks a deselected site that foundCityState accepts. The path is built
                    ' by plain concatenation, so either FilePath ends with a separator or the
                    ' colour names start with one. Image.FromFile keeps the file open as long as
                    ' the Image exists, so a marker file cannot be overwritten while it is shown.
                    PictureBox60.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    ' When foundCityState(60) is False, the gray file is loaded in both branches.
                    ' The same file is read again into a fresh Image object, and the previous gray
                    ' image is still disposed below.
                    PictureBox60.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                ' Selecting works the same way as deselecting: the checkbox flips first and the
                ' image follows from it.
                CheckBox60.Checked = True
                ' foundCityState(60) is not cached. It is evaluated exactly once per click, in
                ' whichever branch runs, so a change in its answer between clicks shows up on the
                ' next click.
                If foundCityState(60) = True Then
                    ' Green marks a selected site that foundCityState accepts.
                    PictureBox60.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    ' If Image.FromFile throws here, for example because the gray file is missing
                    ' or is not a valid image, CheckBox60 has already flipped. The old image is
                    ' then not disposed, and AddDCs and ShowSelectedDCs do not run for this click.
                    PictureBox60.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' The old image is disposed only after the new one is assigned, so the PictureBox
            ' never paints a disposed image. Disposing it releases the file that Image.FromFile
            ' kept open. The Nothing test covers a marker that had no background image yet. The
            ' identity test keeps the image now on screen from being disposed.
            If oldImage60 IsNot Nothing AndAlso oldImage60 IsNot PictureBox60.BackgroundImage Then oldImage60.Dispose()

            ' This runs after the flip, so AddDCs and ShowSelectedDCs see the new checkbox state.
            ' AddDCs receives no checked flag and is called both when a site is selected and when
            ' it is deselected. The index 60 must match the control suffix and foundCityState(60).
            ' When a handler is copied, all five uses of the number and the region string have to
            ' change together. CheckBox_Checked is set True on deselect as well, so it records
            ' that the selection changed, not that any site is checked.
            AddDCs(60, CheckBox60.Text, "US") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 200 uses the same toggle as site 60. Index 200 goes to foundCityState and
    ''' AddDCs, with the region "EU". Every marker from 200 to 228 in this file uses "EU".
    ''' </summary>
    Private Sub PictureBox200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox200.Click
        ' FilePath_Definition always receives BlueColor, even when this click will load the green
        ' or gray file. The folder it returns is therefore used for all three colour files, and
        ' each of them must be readable there.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            ' The current image is captured before either branch assigns a new one. After the
            ' assignment the control no longer refers to it, and without this local it could never
            ' be disposed.
            Dim oldImage200 As System.Drawing.Image = PictureBox200.BackgroundImage
            If CheckBox200.Checked = True Then
                CheckBox200.Checked = False
                ' Trace: CheckBox200 is checked and foundCityState(200) is True. Checked becomes
                ' False, FilePath & BlueColor is loaded, the old green image is disposed, and
                ' AddDCs(200, CheckBox200.Text, "EU") runs.
                If foundCityState(200) = True Then
                    PictureBox200.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox200.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox200.Checked = True
                If foundCityState(200) = True Then
                    PictureBox200.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox200.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' Disposal happens after the branch but before AddDCs. The file behind the old marker
            ' is released even if AddDCs or ShowSelectedDCs later throws.
            If oldImage200 IsNot Nothing AndAlso oldImage200 IsNot PictureBox200.BackgroundImage Then oldImage200.Dispose()
            ' Statements joined by colons run left to right. AddDCs runs first, then the flag is
            ' set, then ShowSelectedDCs, so the list redraw sees whatever AddDCs changed.
            AddDCs(200, CheckBox200.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub

    ''' <summary>
    ''' EU candidate 201 flips CheckBox201 and recolours PictureBox201 according to
    ''' foundCityState(201). It then calls AddDCs with 201 and "EU" and refreshes the list.
    ''' </summary>
    Private Sub PictureBox201_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox201.Click
        ' FilePath is rewritten on every click, including by the other marker handlers. Code that
        ' reads it later gets the value from the most recent click on any marker.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            ' The local holds the only remaining reference to the previous image once the branch
            ' below replaces BackgroundImage.
            Dim oldImage201 As System.Drawing.Image = PictureBox201.BackgroundImage
            If CheckBox201.Checked = True Then
                CheckBox201.Checked = False
                ' Trace: CheckBox201 is unchecked and foundCityState(201) is False. Checked
                ' becomes True and the gray file is loaded, so the marker looks the same as before
                ' even though site 201 is now selected.
                If foundCityState(201) = True Then
                    PictureBox201.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox201.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox201.Checked = True
                If foundCityState(201) = True Then
                    PictureBox201.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox201.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' If BackgroundImage was never set on PictureBox201, oldImage201 is Nothing and
            ' nothing is disposed. This is the case on the very first click when the designer gave
            ' the marker no image.
            If oldImage201 IsNot Nothing AndAlso oldImage201 IsNot PictureBox201.BackgroundImage Then oldImage201.Dispose()
            ' CheckBox201.Text is read after the flip. Setting Checked does not change Text, so
            ' AddDCs gets the same name on select and on deselect.
            AddDCs(201, CheckBox201.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 202 uses the same steps as site 60. The index 202 must stay the same in
    ''' foundCityState, AddDCs and the control names.
    ''' </summary>
    Private Sub PictureBox202_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox202.Click
        ' When FilePath_Definition returns an empty string, control goes straight to End If. The
        ' local image variable is never created and no image is loaded.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage202 As System.Drawing.Image = PictureBox202.BackgroundImage
            ' Comparing Checked with True gives the same result as testing Checked on its own. The
            ' branch depends only on the state the checkbox had before this click.
            If CheckBox202.Checked = True Then
                CheckBox202.Checked = False
                ' Trace: CheckBox202 is checked and foundCityState(202) is True. The result is
                ' unchecked with the blue marker. A second click reverses it to checked with the
                ' green marker, and AddDCs is called with identical arguments both times.
                If foundCityState(202) = True Then
                    PictureBox202.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox202.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox202.Checked = True
                If foundCityState(202) = True Then
                    PictureBox202.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox202.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' Every successful click creates one new Image and disposes one old Image. The number
            ' of open marker files for this control therefore stays at one, however often it is
            ' clicked.
            If oldImage202 IsNot Nothing AndAlso oldImage202 IsNot PictureBox202.BackgroundImage Then oldImage202.Dispose()
            ' The region string "EU" is a literal. Moving the marker to another region means
            ' editing this call, because nothing else in the handler refers to a region.
            AddDCs(202, CheckBox202.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 203 is handled like site 60. An empty FilePath leaves CheckBox203 and its
    ''' marker unchanged.
    ''' </summary>
    Private Sub PictureBox203_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox203.Click
        ' The empty-string test is the only check on FilePath. A non-empty path that points to a
        ' missing folder passes it and only fails inside Image.FromFile.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            ' The image is captured before the flip, so the CheckedChanged handler that runs
            ' during the flip still sees the previous marker on PictureBox203.
            Dim oldImage203 As System.Drawing.Image = PictureBox203.BackgroundImage
            If CheckBox203.Checked = True Then
                CheckBox203.Checked = False
                ' Trace: CheckBox203 is unchecked and foundCityState(203) is True. Checked becomes
                ' True, FilePath & GreenColor is loaded in the Else branch below, and the earlier
                ' blue image is disposed.
                If foundCityState(203) = True Then
                    PictureBox203.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox203.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox203.Checked = True
                If foundCityState(203) = True Then
                    PictureBox203.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox203.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' If Image.FromFile throws in either branch above, this line is skipped. The previous
            ' image is then neither replaced nor disposed, and it stays on screen.
            If oldImage203 IsNot Nothing AndAlso oldImage203 IsNot PictureBox203.BackgroundImage Then oldImage203.Dispose()
            ' ShowSelectedDCs runs last, after CheckBox_Checked is set. Whatever it reads from
            ' that flag already holds True.
            AddDCs(203, CheckBox203.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 204 is handled like site 60. When foundCityState(204) is False, the marker
    ''' stays gray in both states.
    ''' </summary>
    Private Sub PictureBox204_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox204.Click
        ' The same BlueColor argument is passed whichever direction the toggle goes, so
        ' FilePath_Definition cannot tell a select from a deselect.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            ' The local is per call and is not shared between clicks. Each click releases exactly
            ' the image it replaced.
            Dim oldImage204 As System.Drawing.Image = PictureBox204.BackgroundImage
            If CheckBox204.Checked = True Then
                CheckBox204.Checked = False
                ' Trace: foundCityState(204) is False and CheckBox204 is checked. Checked becomes
                ' False and the gray file is loaded. The marker colour does not change, but AddDCs
                ' still runs with 204.
                If foundCityState(204) = True Then
                    PictureBox204.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox204.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox204.Checked = True
                If foundCityState(204) = True Then
                    PictureBox204.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox204.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' If the new image were the same object as the old one, the identity test would skip
            ' disposal, so the image on screen is never destroyed by this line.
            If oldImage204 IsNot Nothing AndAlso oldImage204 IsNot PictureBox204.BackgroundImage Then oldImage204.Dispose()
            ' AddDCs gets the index 204 as a number and the site name from CheckBox204.Text. If
            ' the checkbox text is edited, AddDCs receives the edited text.
            AddDCs(204, CheckBox204.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 205 is handled like site 60. CheckBox205 flips before AddDCs and
    ''' ShowSelectedDCs read the selection.
    ''' </summary>
    Private Sub PictureBox205_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox205.Click
        ' A failure inside FilePath_Definition itself propagates before anything else in this
        ' handler runs, so checkbox and marker stay as they were.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage205 As System.Drawing.Image = PictureBox205.BackgroundImage
            If CheckBox205.Checked = True Then
                CheckBox205.Checked = False
                ' Trace: CheckBox205 is checked and foundCityState(205) is True. The result is
                ' unchecked with the blue marker, and the previous green image is disposed after
                ' the assignment.
                If foundCityState(205) = True Then
                    PictureBox205.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox205.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                ' Setting Checked to True here may run the CheckedChanged handler of CheckBox205
                ' before foundCityState(205) is evaluated on the next line.
                CheckBox205.Checked = True
                If foundCityState(205) = True Then
                    PictureBox205.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox205.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' The file behind the replaced marker is released here. Until then Image.FromFile
            ' keeps it open, and another process cannot overwrite or delete it.
            If oldImage205 IsNot Nothing AndAlso oldImage205 IsNot PictureBox205.BackgroundImage Then oldImage205.Dispose()
            ' The three calls on this line run only when FilePath was non-empty and both image
            ' loads succeeded.
            AddDCs(205, CheckBox205.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 206 uses the same toggle as site 60, with index 206 and region "EU".
    ''' </summary>
    Private Sub PictureBox206_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox206.Click
        ' Each handler calls FilePath_Definition again instead of reusing an earlier result, so a
        ' change in what it returns takes effect on the next click.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage206 As System.Drawing.Image = PictureBox206.BackgroundImage
            If CheckBox206.Checked = True Then
                CheckBox206.Checked = False
                ' Trace: CheckBox206 is unchecked and foundCityState(206) is False. It becomes
                ' checked with the gray marker. Clicking again unchecks it and loads the gray file
                ' once more.
                If foundCityState(206) = True Then
                    PictureBox206.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox206.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox206.Checked = True
                If foundCityState(206) = True Then
                    PictureBox206.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox206.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' Disposing before AddDCs means that an exception in AddDCs cannot leave the old image
            ' undisposed.
            If oldImage206 IsNot Nothing AndAlso oldImage206 IsNot PictureBox206.BackgroundImage Then oldImage206.Dispose()
            ' CheckBox_Checked is shared with every other marker handler, so after any completed
            ' click it reads True, whichever site was clicked.
            AddDCs(206, CheckBox206.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 207 is handled like site 60. It is blue when deselected and green when
    ''' selected, unless foundCityState(207) is False.
    ''' </summary>
    Private Sub PictureBox207_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox207.Click
        ' FilePath is a field, not a local. Its value survives after this handler returns and is
        ' replaced by the next marker click.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage207 As System.Drawing.Image = PictureBox207.BackgroundImage
            If CheckBox207.Checked = True Then
                CheckBox207.Checked = False
                ' Trace: CheckBox207 is checked and foundCityState(207) is True. Checked becomes
                ' False and the blue file is loaded from FilePath & BlueColor.
                If foundCityState(207) = True Then
                    PictureBox207.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox207.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                ' The select branch sets Checked to True before choosing the image, matching the
                ' deselect branch. Either way the image follows the new state.
                CheckBox207.Checked = True
                If foundCityState(207) = True Then
                    PictureBox207.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox207.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' The Nothing test is evaluated first. AndAlso short-circuits, so the identity test is
            ' skipped when there was no previous image.
            If oldImage207 IsNot Nothing AndAlso oldImage207 IsNot PictureBox207.BackgroundImage Then oldImage207.Dispose()
            ' AddDCs is not told whether 208 was selected or deselected. Any distinction it makes
            ' must come from its own state or from reading CheckBox207.
            AddDCs(207, CheckBox207.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 208 is handled like site 60. AddDCs is called on both select and deselect.
    ''' </summary>
    Private Sub PictureBox208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox208.Click
        ' If FilePath_Definition returns an empty string, CheckBox_Checked also keeps its previous
        ' value, because the flag is set only inside the If.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage208 As System.Drawing.Image = PictureBox208.BackgroundImage
            If CheckBox208.Checked = True Then
                CheckBox208.Checked = False
                ' Trace: CheckBox208 is unchecked and foundCityState(208) is True. Control skips
                ' this branch and goes to the Else branch, where Checked becomes True and the
                ' green marker is loaded.
                If foundCityState(208) = True Then
                    PictureBox208.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox208.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox208.Checked = True
                If foundCityState(208) = True Then
                    PictureBox208.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox208.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' A marker that is clicked many times does not accumulate open files, because each
            ' replaced image is disposed here.
            If oldImage208 IsNot Nothing AndAlso oldImage208 IsNot PictureBox208.BackgroundImage Then oldImage208.Dispose()
            ' The order is fixed: the checkbox flips, the image is swapped, the old image is
            ' disposed, and only then does AddDCs run.
            AddDCs(208, CheckBox208.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 209 uses the same toggle as site 60. The index 209 must match the control
    ''' suffix.
    ''' </summary>
    Private Sub PictureBox209_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox209.Click
        ' The value returned for BlueColor is used as a folder prefix for GreenColor and GrayColor
        ' as well.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage209 As System.Drawing.Image = PictureBox209.BackgroundImage
            If CheckBox209.Checked = True Then
                CheckBox209.Checked = False
                ' Trace: CheckBox209 is checked and foundCityState(209) is False. It becomes
                ' unchecked with the gray marker, so neither click direction changes the marker's
                ' colour for this site.
                If foundCityState(209) = True Then
                    PictureBox209.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox209.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox209.Checked = True
                If foundCityState(209) = True Then
                    PictureBox209.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox209.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' A failed image load above skips this line, so an undisposed old image can remain on
            ' PictureBox209 after an exception.
            If oldImage209 IsNot Nothing AndAlso oldImage209 IsNot PictureBox209.BackgroundImage Then oldImage209.Dispose()
            ' The literal 209 here and in foundCityState(209) are independent of the control
            ' names. Renaming CheckBox209 or PictureBox209 does not change the index passed to
            ' AddDCs.
            AddDCs(209, CheckBox209.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 210 is handled like site 60. CheckBox_Checked is set True in both directions.
    ''' </summary>
    Private Sub PictureBox210_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox210.Click
        ' Every click on PictureBox210 repeats the lookup, because FilePath may have been
        ' rewritten by a click on another marker.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage210 As System.Drawing.Image = PictureBox210.BackgroundImage
            If CheckBox210.Checked = True Then
                CheckBox210.Checked = False
                ' Trace: CheckBox210 is checked and foundCityState(210) is True. The result is
                ' unchecked with the blue marker, and AddDCs(210, CheckBox210.Text, "EU") runs
                ' afterwards.
                If foundCityState(210) = True Then
                    PictureBox210.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox210.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox210.Checked = True
                If foundCityState(210) = True Then
                    PictureBox210.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox210.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' The replaced image is released here, after the new marker is already assigned to
            ' PictureBox210.
            If oldImage210 IsNot Nothing AndAlso oldImage210 IsNot PictureBox210.BackgroundImage Then oldImage210.Dispose()
            ' Because CheckBox_Checked is set on deselect as well, it cannot be used to tell
            ' whether any EU site remains selected.
            AddDCs(210, CheckBox210.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 211 uses the same toggle steps as site 60, with index 211 and region "EU".
    ''' </summary>
    Private Sub PictureBox211_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox211.Click
        ' An empty result here stops the click before CheckBox211 changes. The checkbox and the
        ' marker therefore cannot drift apart on that path.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage211 As System.Drawing.Image = PictureBox211.BackgroundImage
            If CheckBox211.Checked = True Then
                CheckBox211.Checked = False
                ' Trace: CheckBox211 is unchecked and foundCityState(211) is False. It becomes
                ' checked with the gray marker, and AddDCs still receives 211.
                If foundCityState(211) = True Then
                    PictureBox211.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox211.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox211.Checked = True
                If foundCityState(211) = True Then
                    PictureBox211.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox211.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' The old image is disposed whether it was blue, green or gray. This line does not
            ' depend on which branch ran.
            If oldImage211 IsNot Nothing AndAlso oldImage211 IsNot PictureBox211.BackgroundImage Then oldImage211.Dispose()
            ' ShowSelectedDCs runs on every completed click, including deselects, so the list is
            ' redrawn even when a site leaves the selection.
            AddDCs(211, CheckBox211.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 212 is handled like site 60. An empty FilePath makes the click do nothing.
    ''' </summary>
    Private Sub PictureBox212_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox212.Click
        ' BlueColor is passed even when the marker will turn green, so FilePath_Definition's
        ' result does not depend on the click direction.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage212 As System.Drawing.Image = PictureBox212.BackgroundImage
            If CheckBox212.Checked = True Then
                CheckBox212.Checked = False
                ' Trace: CheckBox212 is checked and foundCityState(212) is True. Checked becomes
                ' False and the blue marker replaces the green one.
                If foundCityState(212) = True Then
                    PictureBox212.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox212.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox212.Checked = True
                If foundCityState(212) = True Then
                    PictureBox212.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox212.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' Without this call the file behind the previous marker would stay open until the
            ' garbage collector finalized the image.
            If oldImage212 IsNot Nothing AndAlso oldImage212 IsNot PictureBox212.BackgroundImage Then oldImage212.Dispose()
            ' The three statements share one line but are separate calls. An exception in AddDCs
            ' skips both the flag and ShowSelectedDCs.
            AddDCs(212, CheckBox212.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 213 is handled like site 60. The marker colour follows the new state of
    ''' CheckBox213.
    ''' </summary>
    Private Sub PictureBox213_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox213.Click
        ' FilePath is checked only for the empty string. Whitespace or a wrong folder passes and
        ' fails later in Image.FromFile.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage213 As System.Drawing.Image = PictureBox213.BackgroundImage
            If CheckBox213.Checked = True Then
                CheckBox213.Checked = False
                ' Trace: CheckBox213 is unchecked and foundCityState(213) is True. Control goes to
                ' the Else branch, and the marker turns green after Checked becomes True.
                If foundCityState(213) = True Then
                    PictureBox213.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox213.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox213.Checked = True
                If foundCityState(213) = True Then
                    PictureBox213.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox213.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' The identity test compares object references, not file names. Two loads of the same
            ' gray file are different objects, and the older one is disposed.
            If oldImage213 IsNot Nothing AndAlso oldImage213 IsNot PictureBox213.BackgroundImage Then oldImage213.Dispose()
            ' The index passed to AddDCs is the literal 213. It is not derived from sender, so
            ' this handler works for PictureBox213 only.
            AddDCs(213, CheckBox213.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 214 is handled like site 60. When foundCityState(214) is False, the marker is
    ''' gray but the selection still changes.
    ''' </summary>
    Private Sub PictureBox214_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox214.Click
        ' The sender argument is never read. The handler knows its marker only through the
        ' hard-coded control names and the index 214.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage214 As System.Drawing.Image = PictureBox214.BackgroundImage
            If CheckBox214.Checked = True Then
                CheckBox214.Checked = False
                ' Trace: CheckBox214 is checked and foundCityState(214) is False. It becomes
                ' unchecked and stays gray. AddDCs still runs, so the selection changes without
                ' any change in colour.
                If foundCityState(214) = True Then
                    PictureBox214.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox214.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox214.Checked = True
                If foundCityState(214) = True Then
                    PictureBox214.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox214.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' The disposal sits outside both branches, so it runs once per click whichever colour
            ' was loaded.
            If oldImage214 IsNot Nothing AndAlso oldImage214 IsNot PictureBox214.BackgroundImage Then oldImage214.Dispose()
            ' CheckBox214.Text supplies the name AddDCs receives. An empty text is passed on as it
            ' is.
            AddDCs(214, CheckBox214.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 215 uses the same toggle as site 60, with index 215 and region "EU".
    ''' </summary>
    Private Sub PictureBox215_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox215.Click
        ' An exception thrown by FilePath_Definition leaves every control on this marker as it
        ' was, because nothing has changed yet.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage215 As System.Drawing.Image = PictureBox215.BackgroundImage
            If CheckBox215.Checked = True Then
                CheckBox215.Checked = False
                ' Trace: CheckBox215 is unchecked and foundCityState(215) is True. It becomes
                ' checked and loads FilePath & GreenColor in the Else branch below.
                If foundCityState(215) = True Then
                    PictureBox215.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox215.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox215.Checked = True
                If foundCityState(215) = True Then
                    PictureBox215.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox215.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' Disposing the captured image is needed because each Image.FromFile call above
            ' creates a new object and keeps its file open.
            If oldImage215 IsNot Nothing AndAlso oldImage215 IsNot PictureBox215.BackgroundImage Then oldImage215.Dispose()
            ' AddDCs runs for both directions with identical arguments. Two clicks in a row
            ' therefore make two identical calls.
            AddDCs(215, CheckBox215.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 216 is handled like site 60. CheckBox216 flips before the list is refreshed.
    ''' </summary>
    Private Sub PictureBox216_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox216.Click
        ' The lookup happens before the checkbox is read, so an empty path stops the handler
        ' whatever CheckBox216's state is.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage216 As System.Drawing.Image = PictureBox216.BackgroundImage
            If CheckBox216.Checked = True Then
                CheckBox216.Checked = False
                ' Trace: CheckBox216 is checked and foundCityState(216) is True. The result is
                ' unchecked with the blue marker.
                If foundCityState(216) = True Then
                    PictureBox216.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox216.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox216.Checked = True
                If foundCityState(216) = True Then
                    PictureBox216.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox216.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' The old image on PictureBox216 is released only after the new one is in place, so
            ' there is no moment when the marker shows a disposed image.
            If oldImage216 IsNot Nothing AndAlso oldImage216 IsNot PictureBox216.BackgroundImage Then oldImage216.Dispose()
            ' The flag and the list refresh follow AddDCs on the same line, so the list shows the
            ' selection after AddDCs has run.
            AddDCs(216, CheckBox216.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 217 is handled like site 60. The index 217 must be the same in all five places.
    ''' </summary>
    Private Sub PictureBox217_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox217.Click
        ' The shared FilePath is written before the test. An empty result therefore also
        ' overwrites the value left by an earlier click.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage217 As System.Drawing.Image = PictureBox217.BackgroundImage
            If CheckBox217.Checked = True Then
                CheckBox217.Checked = False
                ' Trace: CheckBox217 is unchecked and foundCityState(217) is False. It becomes
                ' checked with the gray marker, and the selection now holds site 217 without any
                ' visible colour change.
                If foundCityState(217) = True Then
                    PictureBox217.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox217.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox217.Checked = True
                If foundCityState(217) = True Then
                    PictureBox217.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox217.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' When PictureBox217 had no image before the click, the Nothing test skips disposal
            ' and the new image is kept.
            If oldImage217 IsNot Nothing AndAlso oldImage217 IsNot PictureBox217.BackgroundImage Then oldImage217.Dispose()
            ' The five uses of 217 are the two control names, foundCityState(217) and the AddDCs
            ' argument. A copied handler has to change all of them.
            AddDCs(217, CheckBox217.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 218 is handled like site 60. It is blue when deselected and green when
    ''' selected, unless foundCityState(218) is False.
    ''' </summary>
    Private Sub PictureBox218_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox218.Click
        ' The same lookup runs on every marker click, so all markers load their images from the
        ' folder of the most recent result.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage218 As System.Drawing.Image = PictureBox218.BackgroundImage
            If CheckBox218.Checked = True Then
                CheckBox218.Checked = False
                ' Trace: CheckBox218 is checked and foundCityState(218) is True. It becomes
                ' unchecked and loads the blue file, and the previous green image is disposed
                ' below.
                If foundCityState(218) = True Then
                    PictureBox218.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox218.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox218.Checked = True
                If foundCityState(218) = True Then
                    PictureBox218.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox218.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' A missing colour file makes FromFile throw before this line. The old image then
            ' stays displayed and open, while CheckBox218 has already flipped.
            If oldImage218 IsNot Nothing AndAlso oldImage218 IsNot PictureBox218.BackgroundImage Then oldImage218.Dispose()
            ' ShowSelectedDCs takes no argument, so it must rebuild its display from shared state
            ' rather than from site 218 alone.
            AddDCs(218, CheckBox218.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 219 uses the same toggle as site 60. AddDCs receives the checkbox text as the
    ''' site name.
    ''' </summary>
    Private Sub PictureBox219_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox219.Click
        ' If FilePath_Definition returns an empty string, AddDCs is not called for 219 and the
        ' selection list is not refreshed.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage219 As System.Drawing.Image = PictureBox219.BackgroundImage
            If CheckBox219.Checked = True Then
                CheckBox219.Checked = False
                ' Trace: CheckBox219 is unchecked and foundCityState(219) is True. Checked becomes
                ' True and the green marker is loaded in the Else branch.
                If foundCityState(219) = True Then
                    PictureBox219.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox219.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox219.Checked = True
                If foundCityState(219) = True Then
                    PictureBox219.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox219.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' Once the replaced image is disposed, it must not be used again. The control no
            ' longer refers to it, and the local goes out of scope at End If.
            If oldImage219 IsNot Nothing AndAlso oldImage219 IsNot PictureBox219.BackgroundImage Then oldImage219.Dispose()
            ' The name comes from CheckBox219.Text, so the site's display name is kept in the
            ' checkbox, not in this handler.
            AddDCs(219, CheckBox219.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 220 uses the same toggle steps as site 60, with index 220 and region "EU".
    ''' </summary>
    Private Sub PictureBox220_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox220.Click
        ' FilePath_Definition is called even when the marker ends up gray, because its result is
        ' also the folder for the gray file.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage220 As System.Drawing.Image = PictureBox220.BackgroundImage
            If CheckBox220.Checked = True Then
                CheckBox220.Checked = False
                ' Trace: CheckBox220 is checked and foundCityState(220) is False. It becomes
                ' unchecked with the gray marker, and AddDCs(220, ..., "EU") runs.
                If foundCityState(220) = True Then
                    PictureBox220.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox220.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox220.Checked = True
                If foundCityState(220) = True Then
                    PictureBox220.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox220.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' Each completed click disposes exactly one earlier image, provided PictureBox220 had
            ' an image before the click.
            If oldImage220 IsNot Nothing AndAlso oldImage220 IsNot PictureBox220.BackgroundImage Then oldImage220.Dispose()
            ' Setting CheckBox_Checked after AddDCs means AddDCs still sees the flag's value from
            ' before this click.
            AddDCs(220, CheckBox220.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub

    ''' <summary>
    ''' EU candidate 221 is handled like site 60. An empty FilePath leaves CheckBox221 and its
    ''' marker unchanged.
    ''' </summary>
    Private Sub PictureBox221_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox221.Click
        ' The handler is tied to PictureBox221 by its Handles clause. The index 221 below must
        ' match that control.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage221 As System.Drawing.Image = PictureBox221.BackgroundImage
            If CheckBox221.Checked = True Then
                CheckBox221.Checked = False
                ' Trace: CheckBox221 is unchecked and foundCityState(221) is True. Control goes to
                ' the Else branch, which checks the box and shows green.
                If foundCityState(221) = True Then
                    PictureBox221.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox221.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox221.Checked = True
                If foundCityState(221) = True Then
                    PictureBox221.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox221.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' The old image is released here whether this click selected or deselected site 221.
            If oldImage221 IsNot Nothing AndAlso oldImage221 IsNot PictureBox221.BackgroundImage Then oldImage221.Dispose()
            ' AddDCs, the flag and ShowSelectedDCs run only after the checkbox and the marker both
            ' reflect the new state.
            AddDCs(221, CheckBox221.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 222 is handled like site 60. CheckBox222 flips before AddDCs and
    ''' ShowSelectedDCs run.
    ''' </summary>
    Private Sub PictureBox222_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox222.Click
        ' A non-empty FilePath is the only condition for the toggle. foundCityState affects only
        ' the colour, not whether the click takes effect.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage222 As System.Drawing.Image = PictureBox222.BackgroundImage
            If CheckBox222.Checked = True Then
                CheckBox222.Checked = False
                ' Trace: CheckBox222 is checked and foundCityState(222) is True. The result is
                ' unchecked with the blue marker, and the green image is disposed afterwards.
                If foundCityState(222) = True Then
                    PictureBox222.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox222.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox222.Checked = True
                If foundCityState(222) = True Then
                    PictureBox222.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox222.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' If both image loads succeed, this line always runs before AddDCs. A later exception
            ' cannot leave the old file open.
            If oldImage222 IsNot Nothing AndAlso oldImage222 IsNot PictureBox222.BackgroundImage Then oldImage222.Dispose()
            ' AddDCs receives the string "EU" and the index 222. Both must agree with
            ' foundCityState(222) for the marker and the selection to describe the same site.
            AddDCs(222, CheckBox222.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 223 uses the same toggle steps as site 60, with index 223 and region "EU".
    ''' </summary>
    Private Sub PictureBox223_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox223.Click
        ' This assignment happens on every click, so FilePath holds the folder for whichever
        ' marker was clicked last.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage223 As System.Drawing.Image = PictureBox223.BackgroundImage
            If CheckBox223.Checked = True Then
                CheckBox223.Checked = False
                ' Trace: CheckBox223 is unchecked and foundCityState(223) is False. It becomes
                ' checked with the gray marker, so the marker looks the same in both states.
                If foundCityState(223) = True Then
                    PictureBox223.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox223.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox223.Checked = True
                If foundCityState(223) = True Then
                    PictureBox223.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox223.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' Disposal follows the assignment, so the control switches to the new image before the
            ' old one is destroyed.
            If oldImage223 IsNot Nothing AndAlso oldImage223 IsNot PictureBox223.BackgroundImage Then oldImage223.Dispose()
            ' The refresh runs on deselect too, so the list removes or updates site 223 according
            ' to whatever AddDCs did.
            AddDCs(223, CheckBox223.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 224 is handled like site 60. When foundCityState(224) is False, the marker
    ''' stays gray in both states.
    ''' </summary>
    Private Sub PictureBox224_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox224.Click
        ' If FilePath_Definition returns an empty string for 224, no image file is opened and no
        ' disposal takes place.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage224 As System.Drawing.Image = PictureBox224.BackgroundImage
            If CheckBox224.Checked = True Then
                CheckBox224.Checked = False
                ' Trace: CheckBox224 is checked and foundCityState(224) is True. Checked becomes
                ' False and the blue file loads from FilePath & BlueColor.
                If foundCityState(224) = True Then
                    PictureBox224.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox224.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox224.Checked = True
                If foundCityState(224) = True Then
                    PictureBox224.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox224.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' The identity test guards the image now on screen. Only the image captured before the
            ' click is ever disposed.
            If oldImage224 IsNot Nothing AndAlso oldImage224 IsNot PictureBox224.BackgroundImage Then oldImage224.Dispose()
            ' All three calls depend on the checkbox state already having flipped above. Moving
            ' them before the branch would pass the old state to AddDCs and ShowSelectedDCs.
            AddDCs(224, CheckBox224.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 225 uses the same toggle steps as site 60, with index 225 and region "EU".
    ''' </summary>
    Private Sub PictureBox225_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox225.Click
        ' The empty-path test comes first, so foundCityState(225) is not evaluated on a click that
        ' does nothing.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage225 As System.Drawing.Image = PictureBox225.BackgroundImage
            If CheckBox225.Checked = True Then
                CheckBox225.Checked = False
                ' Trace: CheckBox225 is unchecked and foundCityState(225) is True. Control goes to
                ' the Else branch, which checks the box and loads the green file.
                If foundCityState(225) = True Then
                    PictureBox225.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox225.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox225.Checked = True
                If foundCityState(225) = True Then
                    PictureBox225.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox225.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' Releasing the old image here keeps the marker file free, so it can be replaced on
            ' disk between clicks.
            If oldImage225 IsNot Nothing AndAlso oldImage225 IsNot PictureBox225.BackgroundImage Then oldImage225.Dispose()
            ' CheckBox225.Text is read after the flip and before ShowSelectedDCs, so AddDCs
            ' receives the current checkbox text.
            AddDCs(225, CheckBox225.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 226 is handled like site 60. The index 226 must match the control suffix and
    ''' foundCityState.
    ''' </summary>
    Private Sub PictureBox226_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox226.Click
        ' Every handler in this file repeats this lookup with BlueColor, so they all depend on
        ' FilePath_Definition in the same way.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage226 As System.Drawing.Image = PictureBox226.BackgroundImage
            If CheckBox226.Checked = True Then
                CheckBox226.Checked = False
                ' Trace: CheckBox226 is checked and foundCityState(226) is False. It becomes
                ' unchecked and loads gray, and the earlier gray image is disposed below.
                If foundCityState(226) = True Then
                    PictureBox226.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox226.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox226.Checked = True
                If foundCityState(226) = True Then
                    PictureBox226.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox226.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' When the load above throws, this line and the calls after it are skipped.
            ' CheckBox226 keeps its new state, and the marker keeps its old image.
            If oldImage226 IsNot Nothing AndAlso oldImage226 IsNot PictureBox226.BackgroundImage Then oldImage226.Dispose()
            ' AddDCs gets 226 as a literal. Nothing checks it against foundCityState(226), so an
            ' edit to one must be copied to the other by hand.
            AddDCs(226, CheckBox226.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 227 is handled like site 60. CheckBox_Checked is set True on every completed
    ''' click.
    ''' </summary>
    Private Sub PictureBox227_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox227.Click
        ' The result of FilePath_Definition is kept in the shared field rather than a local, so
        ' other code may read the folder from the latest click.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage227 As System.Drawing.Image = PictureBox227.BackgroundImage
            If CheckBox227.Checked = True Then
                CheckBox227.Checked = False
                ' Trace: CheckBox227 is unchecked and foundCityState(227) is True. Control goes to
                ' the Else branch, where Checked becomes True and the marker turns green.
                If foundCityState(227) = True Then
                    PictureBox227.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox227.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox227.Checked = True
                If foundCityState(227) = True Then
                    PictureBox227.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox227.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' The Nothing test is needed because BackgroundImage may be unset on a marker that has
            ' never been clicked.
            If oldImage227 IsNot Nothing AndAlso oldImage227 IsNot PictureBox227.BackgroundImage Then oldImage227.Dispose()
            ' Once set, CheckBox_Checked stays True here. This handler never resets it to False,
            ' even when the last selected site is removed.
            AddDCs(227, CheckBox227.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' EU candidate 228 is handled like site 60. It is blue when deselected and green when
    ''' selected, unless foundCityState(228) is False.
    ''' </summary>
    Private Sub PictureBox228_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox228.Click
        ' The whole handler body sits inside this If, so an empty path leaves CheckBox228,
        ' PictureBox228 and the selection list untouched.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage228 As System.Drawing.Image = PictureBox228.BackgroundImage
            If CheckBox228.Checked = True Then
                CheckBox228.Checked = False
                ' Trace: CheckBox228 is checked and foundCityState(228) is True. It becomes
                ' unchecked with the blue marker, and AddDCs(228, CheckBox228.Text, "EU") runs
                ' afterwards.
                If foundCityState(228) = True Then
                    PictureBox228.BackgroundImage = System.Drawing.Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox228.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            Else
                CheckBox228.Checked = True
                If foundCityState(228) = True Then
                    PictureBox228.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox228.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
                End If
            End If
            ' As in every handler in this file, the captured image is disposed only if it existed
            ' and is no longer the one on screen.
            If oldImage228 IsNot Nothing AndAlso oldImage228 IsNot PictureBox228.BackgroundImage Then oldImage228.Dispose()
            ' This is the last marker handler in the file. Like the others, it passes its fixed
            ' index, its checkbox text and "EU", then refreshes the list.
            AddDCs(228, CheckBox228.Text, "EU") : CheckBox_Checked = True : ShowSelectedDCs()
        End If
    End Sub

End Class
