' Handles clicks on the map marker picture boxes numbered 30 through 59, each paired with the
' checkbox of the same number. Every handler runs the same sequence. It gets a path prefix from
' FilePath_Definition into the shared FilePath field and flips the paired checkbox. It then swaps
' the marker's background image to a color chosen from the new checked state and that number's
' foundCityState entry, and disposes the replaced image. Finally it passes the marker number and
' checkbox text to AddDCs, sets CheckBox_Checked and calls ShowSelectedDCs. FilePath,
' foundCityState and CheckBox_Checked are shared with the rest of the class.
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Partial Public Class WhatifAnalysis
    Inherits UserControl

    ''' <summary>
    ''' A click on marker 30 toggles CheckBox30 and repaints the marker. The number 30 is used both
    ''' to index foundCityState and as the first argument to AddDCs, so when this handler is copied,
    ''' the picture box, checkbox and index must stay matched.
    ''' </summary>
    Private Sub PictureBox30_Click(sender As Object, e As EventArgs) Handles PictureBox30.Click
        ' FilePath is a class-level field, so each click overwrites whatever value the previous
        ' handler left there; the prefix is recomputed on every click rather than cached.
        FilePath = FilePath_Definition(BlueColor)

        ' When FilePath_Definition yields an empty string the whole handler is skipped. The
        ' checkbox keeps its state, the image is untouched, and neither AddDCs nor ShowSelectedDCs
        ' runs.
        If FilePath <> "" Then

            ' The current image is held aside and disposed only after the new one is assigned.
            ' Image.FromFile keeps its source file locked until the image is disposed, and
            ' disposing before the swap would leave the control pointing at a disposed image.
            Dim previousImage As Image = PictureBox30.BackgroundImage
            ' The branch is chosen by the state before the click, so this path is the one that
            ' turns the marker off.
            If CheckBox30.Checked = True Then
                CheckBox30.Checked = False
                ' Unchecking a marker whose foundCityState entry is True shows the blue image. For
                ' example, clicking marker 30 while it is checked and found leaves CheckBox30
                ' unchecked and loads FilePath & BlueColor.
                If foundCityState(30) = True Then
                    PictureBox30.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    ' A marker whose foundCityState entry is False shows gray whether it is being
                    ' checked or unchecked, so repeated clicks change only the checkbox, never the
                    ' picture.
                    PictureBox30.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                ' Checking a found marker shows green. Starting from checked, a found marker's
                ' picture therefore goes blue, green, blue on successive clicks.
                CheckBox30.Checked = True
                If foundCityState(30) = True Then
                    ' The image path is the plain concatenation of FilePath and the color value,
                    ' with no separator inserted here. If Image.FromFile throws because that file
                    ' is missing, the checkbox has already flipped, the old image stays in place,
                    ' and the rest of the handler is skipped.
                    PictureBox30.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox30.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            ' The guard covers a picture box that had no background image before this click.
            If previousImage IsNot Nothing Then previousImage.Dispose()
            ' AddDCs gets the same three arguments whether the box was just checked or unchecked;
            ' no checked flag is passed. Because it runs after the flip, anything it reads from
            ' CheckBox30 sees the new state.
            AddDCs(30, CheckBox30.Text, "US")
            ' CheckBox_Checked is set to True on every click, unchecks included; no handler here
            ' ever sets it back to False.
            CheckBox_Checked = True
            ' ShowSelectedDCs runs last, so it starts only after AddDCs has returned for this
            ' click.
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 31 repeats the marker 30 sequence, with 31 as the index into foundCityState and as
    ''' the first argument to AddDCs.
    ''' </summary>
    Private Sub PictureBox31_Click(sender As Object, e As EventArgs) Handles PictureBox31.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox31.BackgroundImage
            ' Checked is read before it is changed, and that old value picks the branch; the
            ' picture loaded afterwards matches the new state, not the old one.
            If CheckBox31.Checked = True Then
                CheckBox31.Checked = False
                If foundCityState(31) = True Then
                    PictureBox31.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox31.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox31.Checked = True
                If foundCityState(31) = True Then
                    PictureBox31.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox31.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            ' The previous image is released only once PictureBox31 already holds its replacement.
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(31, CheckBox31.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 32 works on the same pattern with index 32.
    ''' </summary>
    Private Sub PictureBox32_Click(sender As Object, e As EventArgs) Handles PictureBox32.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox32.BackgroundImage
            If CheckBox32.Checked = True Then
                CheckBox32.Checked = False
                If foundCityState(32) = True Then
                    PictureBox32.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox32.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                ' With foundCityState(32) True, a click on an unchecked box leaves CheckBox32
                ' checked and loads FilePath & GreenColor. With it False, the result is FilePath &
                ' GrayColor either way.
                CheckBox32.Checked = True
                If foundCityState(32) = True Then
                    PictureBox32.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox32.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            ' The text passed to AddDCs is whatever CheckBox32 currently displays, so renaming
            ' that checkbox changes what AddDCs receives.
            AddDCs(32, CheckBox32.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 33 is handled the same way, keyed on index 33.
    ''' </summary>
    Private Sub PictureBox33_Click(sender As Object, e As EventArgs) Handles PictureBox33.Click
        FilePath = FilePath_Definition(BlueColor)

        ' An empty prefix makes this click a no-op, including the AddDCs and ShowSelectedDCs
        ' calls.
        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox33.BackgroundImage
            If CheckBox33.Checked = True Then
                CheckBox33.Checked = False
                If foundCityState(33) = True Then
                    PictureBox33.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox33.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox33.Checked = True
                If foundCityState(33) = True Then
                    PictureBox33.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox33.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            ' Without this Dispose, every click would leave the replaced image undisposed and its
            ' file locked by Image.FromFile.
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(33, CheckBox33.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 34 runs the same toggle, keyed on index 34.
    ''' </summary>
    Private Sub PictureBox34_Click(sender As Object, e As EventArgs) Handles PictureBox34.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox34.BackgroundImage
            If CheckBox34.Checked = True Then
                CheckBox34.Checked = False
                If foundCityState(34) = True Then
                    PictureBox34.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox34.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                ' Only the green or gray image can appear on this checking path; blue is reachable
                ' only by unchecking.
                CheckBox34.Checked = True
                If foundCityState(34) = True Then
                    PictureBox34.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox34.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            ' The country argument is the same constant for every marker in this range.
            AddDCs(34, CheckBox34.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 35 runs the same toggle, keyed on index 35.
    ''' </summary>
    Private Sub PictureBox35_Click(sender As Object, e As EventArgs) Handles PictureBox35.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox35.BackgroundImage
            If CheckBox35.Checked = True Then
                CheckBox35.Checked = False
                ' Here foundCityState(35) decides between blue and gray. The array must have an
                ' element at index 35, or this line throws after CheckBox35 has already been
                ' unchecked.
                If foundCityState(35) = True Then
                    PictureBox35.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox35.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox35.Checked = True
                If foundCityState(35) = True Then
                    PictureBox35.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox35.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            ' AddDCs runs after the image swap, so a failed image load also skips this call for
            ' the click.
            AddDCs(35, CheckBox35.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 36 runs the same toggle, keyed on index 36.
    ''' </summary>
    Private Sub PictureBox36_Click(sender As Object, e As EventArgs) Handles PictureBox36.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            ' The image is captured before any branch runs, so whichever of the four images
            ' replaces it, the one shown before the click is the one disposed.
            Dim previousImage As Image = PictureBox36.BackgroundImage
            If CheckBox36.Checked = True Then
                CheckBox36.Checked = False
                If foundCityState(36) = True Then
                    PictureBox36.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox36.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox36.Checked = True
                If foundCityState(36) = True Then
                    PictureBox36.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox36.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(36, CheckBox36.Text, "US")
            ' This flag is raised even when the click removed marker 36's selection.
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 37 runs the same toggle, keyed on index 37.
    ''' </summary>
    Private Sub PictureBox37_Click(sender As Object, e As EventArgs) Handles PictureBox37.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox37.BackgroundImage
            If CheckBox37.Checked = True Then
                CheckBox37.Checked = False
                If foundCityState(37) = True Then
                    PictureBox37.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox37.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                ' Worked case: CheckBox37 unchecked and foundCityState(37) True gives checked plus
                ' the green image; a second click gives unchecked plus the blue image.
                CheckBox37.Checked = True
                If foundCityState(37) = True Then
                    PictureBox37.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox37.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            ' AddDCs is reached only when the prefix was non-empty and the image loaded, keeping
            ' its calls in step with visible marker changes.
            AddDCs(37, CheckBox37.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 38 runs the same toggle, keyed on index 38.
    ''' </summary>
    Private Sub PictureBox38_Click(sender As Object, e As EventArgs) Handles PictureBox38.Click
        FilePath = FilePath_Definition(BlueColor)

        ' The comparison is against an empty string only. A prefix that is non-empty but wrong
        ' passes this test and fails later in Image.FromFile.
        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox38.BackgroundImage
            If CheckBox38.Checked = True Then
                CheckBox38.Checked = False
                If foundCityState(38) = True Then
                    PictureBox38.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox38.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox38.Checked = True
                If foundCityState(38) = True Then
                    PictureBox38.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox38.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(38, CheckBox38.Text, "US")
            CheckBox_Checked = True
            ' ShowSelectedDCs is called on every successful click, so its output is refreshed
            ' after each toggle rather than in batches.
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 39 runs the same toggle, keyed on index 39.
    ''' </summary>
    Private Sub PictureBox39_Click(sender As Object, e As EventArgs) Handles PictureBox39.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox39.BackgroundImage
            If CheckBox39.Checked = True Then
                CheckBox39.Checked = False
                If foundCityState(39) = True Then
                    PictureBox39.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    ' Unfound markers load the gray image on both paths, so the picture alone does
                    ' not show whether CheckBox39 is checked.
                    PictureBox39.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox39.Checked = True
                If foundCityState(39) = True Then
                    PictureBox39.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox39.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            ' The dispose happens before AddDCs and ShowSelectedDCs, so an exception in those
            ' calls still leaves the old image released.
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(39, CheckBox39.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 40 runs the same toggle, keyed on index 40.
    ''' </summary>
    Private Sub PictureBox40_Click(sender As Object, e As EventArgs) Handles PictureBox40.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox40.BackgroundImage
            ' Comparing a Boolean with True here is the same as testing CheckBox40.Checked
            ' directly.
            If CheckBox40.Checked = True Then
                CheckBox40.Checked = False
                If foundCityState(40) = True Then
                    PictureBox40.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox40.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox40.Checked = True
                If foundCityState(40) = True Then
                    PictureBox40.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox40.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            ' Index 40 ties this call to the same slot that foundCityState(40) was read from
            ' above.
            AddDCs(40, CheckBox40.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 41 runs the same toggle, keyed on index 41.
    ''' </summary>
    Private Sub PictureBox41_Click(sender As Object, e As EventArgs) Handles PictureBox41.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox41.BackgroundImage
            If CheckBox41.Checked = True Then
                CheckBox41.Checked = False
                If foundCityState(41) = True Then
                    PictureBox41.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox41.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox41.Checked = True
                If foundCityState(41) = True Then
                    ' Each load reads the file again; no image is shared between markers, so each
                    ' picture box owns and later disposes its own copy.
                    PictureBox41.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox41.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(41, CheckBox41.Text, "US")
            CheckBox_Checked = True
            ' The refresh happens once per click, after both the image swap and the AddDCs update.
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 42 runs the same toggle, keyed on index 42.
    ''' </summary>
    Private Sub PictureBox42_Click(sender As Object, e As EventArgs) Handles PictureBox42.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox42.BackgroundImage
            If CheckBox42.Checked = True Then
                ' Setting Checked in code rather than by the user's click on the box is what makes
                ' the picture box act as the toggle for CheckBox42.
                CheckBox42.Checked = False
                If foundCityState(42) = True Then
                    PictureBox42.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox42.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox42.Checked = True
                If foundCityState(42) = True Then
                    PictureBox42.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox42.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            ' The same call serves both selecting and deselecting marker 42.
            AddDCs(42, CheckBox42.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 43 runs the same toggle, keyed on index 43.
    ''' </summary>
    Private Sub PictureBox43_Click(sender As Object, e As EventArgs) Handles PictureBox43.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox43.BackgroundImage
            If CheckBox43.Checked = True Then
                CheckBox43.Checked = False
                ' Blue needs two conditions: the box was checked before the click, and
                ' foundCityState(43) is True.
                If foundCityState(43) = True Then
                    PictureBox43.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox43.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox43.Checked = True
                If foundCityState(43) = True Then
                    PictureBox43.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox43.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            ' Disposing the captured image rather than PictureBox43.BackgroundImage matters,
            ' because by this point the property already refers to the new image.
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(43, CheckBox43.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 44 runs the same toggle, keyed on index 44.
    ''' </summary>
    Private Sub PictureBox44_Click(sender As Object, e As EventArgs) Handles PictureBox44.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox44.BackgroundImage
            If CheckBox44.Checked = True Then
                CheckBox44.Checked = False
                If foundCityState(44) = True Then
                    PictureBox44.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox44.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox44.Checked = True
                If foundCityState(44) = True Then
                    PictureBox44.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    ' Gray on the checking path means CheckBox44 still becomes checked and AddDCs
                    ' still runs for an unfound marker.
                    PictureBox44.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(44, CheckBox44.Text, "US")
            ' Because nothing here resets CheckBox_Checked, after any successful marker click it
            ' stays True until other code changes it.
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 45 runs the same toggle, keyed on index 45.
    ''' </summary>
    Private Sub PictureBox45_Click(sender As Object, e As EventArgs) Handles PictureBox45.Click
        FilePath = FilePath_Definition(BlueColor)

        ' FilePath_Definition is always called with BlueColor, whatever color this click ends up
        ' loading.
        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox45.BackgroundImage
            If CheckBox45.Checked = True Then
                CheckBox45.Checked = False
                If foundCityState(45) = True Then
                    PictureBox45.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox45.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox45.Checked = True
                If foundCityState(45) = True Then
                    PictureBox45.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox45.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            ' CheckBox45.Text is read after the toggle, though only Checked changed, so the same
            ' text is passed on both paths.
            AddDCs(45, CheckBox45.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 46 runs the same toggle, keyed on index 46.
    ''' </summary>
    Private Sub PictureBox46_Click(sender As Object, e As EventArgs) Handles PictureBox46.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox46.BackgroundImage
            If CheckBox46.Checked = True Then
                CheckBox46.Checked = False
                ' Worked case: CheckBox46 checked and foundCityState(46) False gives unchecked
                ' plus the gray image, the same picture as before the click.
                If foundCityState(46) = True Then
                    PictureBox46.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox46.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox46.Checked = True
                If foundCityState(46) = True Then
                    PictureBox46.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox46.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            ' Even when gray replaces gray, a new image object was loaded, so the old one must
            ' still be disposed.
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(46, CheckBox46.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 47 runs the same toggle, keyed on index 47.
    ''' </summary>
    Private Sub PictureBox47_Click(sender As Object, e As EventArgs) Handles PictureBox47.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox47.BackgroundImage
            If CheckBox47.Checked = True Then
                CheckBox47.Checked = False
                If foundCityState(47) = True Then
                    PictureBox47.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox47.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox47.Checked = True
                If foundCityState(47) = True Then
                    ' Green is only reached here, on the checking path for a found marker.
                    PictureBox47.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox47.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(47, CheckBox47.Text, "US")
            CheckBox_Checked = True
            ' The display refresh comes after the flag is set, keeping the same order as every
            ' other handler in this range.
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 48 runs the same toggle, keyed on index 48.
    ''' </summary>
    Private Sub PictureBox48_Click(sender As Object, e As EventArgs) Handles PictureBox48.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            ' Only BackgroundImage is swapped and disposed; the Image property of PictureBox48 is
            ' not touched.
            Dim previousImage As Image = PictureBox48.BackgroundImage
            If CheckBox48.Checked = True Then
                CheckBox48.Checked = False
                If foundCityState(48) = True Then
                    PictureBox48.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox48.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox48.Checked = True
                If foundCityState(48) = True Then
                    PictureBox48.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox48.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            ' The index 48 and CheckBox48's text reach AddDCs together, so the two must describe
            ' the same marker.
            AddDCs(48, CheckBox48.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 49 runs the same toggle, keyed on index 49.
    ''' </summary>
    Private Sub PictureBox49_Click(sender As Object, e As EventArgs) Handles PictureBox49.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox49.BackgroundImage
            If CheckBox49.Checked = True Then
                CheckBox49.Checked = False
                ' This check is repeated on both paths; foundCityState(49) is read once per click,
                ' after the checkbox has changed.
                If foundCityState(49) = True Then
                    PictureBox49.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox49.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox49.Checked = True
                If foundCityState(49) = True Then
                    PictureBox49.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox49.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            ' A failed load above skips this line, so the old image stays displayed and undisposed
            ' until a later successful click replaces it.
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(49, CheckBox49.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 50 runs the same toggle, keyed on index 50.
    ''' </summary>
    Private Sub PictureBox50_Click(sender As Object, e As EventArgs) Handles PictureBox50.Click
        FilePath = FilePath_Definition(BlueColor)

        ' Any non-empty prefix passes, and the image paths below are built from it as-is.
        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox50.BackgroundImage
            If CheckBox50.Checked = True Then
                CheckBox50.Checked = False
                If foundCityState(50) = True Then
                    PictureBox50.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox50.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox50.Checked = True
                If foundCityState(50) = True Then
                    PictureBox50.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox50.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            ' Both checking and unchecking marker 50 go through this single AddDCs call.
            AddDCs(50, CheckBox50.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 51 runs the same toggle, keyed on index 51.
    ''' </summary>
    Private Sub PictureBox51_Click(sender As Object, e As EventArgs) Handles PictureBox51.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox51.BackgroundImage
            If CheckBox51.Checked = True Then
                CheckBox51.Checked = False
                If foundCityState(51) = True Then
                    PictureBox51.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox51.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                ' After this line CheckBox51 is checked before any image is loaded, so the
                ' checkbox changes even if the load then fails.
                CheckBox51.Checked = True
                If foundCityState(51) = True Then
                    PictureBox51.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox51.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(51, CheckBox51.Text, "US")
            ' The flag is set after AddDCs returns, so an exception there leaves it unchanged for
            ' this click.
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 52 runs the same toggle, keyed on index 52.
    ''' </summary>
    Private Sub PictureBox52_Click(sender As Object, e As EventArgs) Handles PictureBox52.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox52.BackgroundImage
            If CheckBox52.Checked = True Then
                CheckBox52.Checked = False
                If foundCityState(52) = True Then
                    ' Worked case: a checked, found marker 52 loads FilePath & BlueColor when
                    ' clicked, the same file name passed to FilePath_Definition above.
                    PictureBox52.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox52.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox52.Checked = True
                If foundCityState(52) = True Then
                    PictureBox52.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox52.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(52, CheckBox52.Text, "US")
            CheckBox_Checked = True
            ' ShowSelectedDCs takes no arguments, so the marker number reaches it only through
            ' whatever AddDCs has changed.
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 53 runs the same toggle, keyed on index 53.
    ''' </summary>
    Private Sub PictureBox53_Click(sender As Object, e As EventArgs) Handles PictureBox53.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox53.BackgroundImage
            If CheckBox53.Checked = True Then
                CheckBox53.Checked = False
                If foundCityState(53) = True Then
                    PictureBox53.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox53.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox53.Checked = True
                If foundCityState(53) = True Then
                    PictureBox53.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox53.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            ' Disposal follows assignment, as in every handler here, so PictureBox53 never refers
            ' to a disposed image.
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(53, CheckBox53.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 54 runs the same toggle, keyed on index 54.
    ''' </summary>
    Private Sub PictureBox54_Click(sender As Object, e As EventArgs) Handles PictureBox54.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox54.BackgroundImage
            If CheckBox54.Checked = True Then
                CheckBox54.Checked = False
                If foundCityState(54) = True Then
                    PictureBox54.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox54.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox54.Checked = True
                If foundCityState(54) = True Then
                    ' The green image for a newly checked, found marker 54 comes from the same
                    ' prefix as its blue and gray images.
                    PictureBox54.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox54.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            ' The "US" argument is passed unchanged for marker 54, as for every marker from 30 to
            ' 59.
            AddDCs(54, CheckBox54.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 55 runs the same toggle, keyed on index 55.
    ''' </summary>
    Private Sub PictureBox55_Click(sender As Object, e As EventArgs) Handles PictureBox55.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox55.BackgroundImage
            If CheckBox55.Checked = True Then
                CheckBox55.Checked = False
                If foundCityState(55) = True Then
                    PictureBox55.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    ' Unchecking an unfound marker 55 loads gray again rather than leaving the
                    ' existing picture in place.
                    PictureBox55.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox55.Checked = True
                If foundCityState(55) = True Then
                    PictureBox55.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox55.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(55, CheckBox55.Text, "US")
            ' Like the other handlers, this sets the shared flag after AddDCs, whatever the new
            ' state of CheckBox55.
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 56 runs the same toggle, keyed on index 56.
    ''' </summary>
    Private Sub PictureBox56_Click(sender As Object, e As EventArgs) Handles PictureBox56.Click
        FilePath = FilePath_Definition(BlueColor)

        ' An empty prefix leaves CheckBox56 and its picture unchanged, so the click has no visible
        ' effect.
        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox56.BackgroundImage
            If CheckBox56.Checked = True Then
                CheckBox56.Checked = False
                If foundCityState(56) = True Then
                    PictureBox56.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox56.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox56.Checked = True
                If foundCityState(56) = True Then
                    PictureBox56.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox56.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(56, CheckBox56.Text, "US")
            CheckBox_Checked = True
            ' ShowSelectedDCs is the final step, after the image, checkbox and AddDCs updates for
            ' marker 56.
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 57 runs the same toggle, keyed on index 57.
    ''' </summary>
    Private Sub PictureBox57_Click(sender As Object, e As EventArgs) Handles PictureBox57.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox57.BackgroundImage
            If CheckBox57.Checked = True Then
                CheckBox57.Checked = False
                If foundCityState(57) = True Then
                    PictureBox57.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox57.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                ' Checking here happens before the color choice, but the color depends only on
                ' foundCityState(57) within this path.
                CheckBox57.Checked = True
                If foundCityState(57) = True Then
                    PictureBox57.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox57.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            ' AddDCs sees index 57 and CheckBox57's text for both toggle directions.
            AddDCs(57, CheckBox57.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 58 runs the same toggle, keyed on index 58.
    ''' </summary>
    Private Sub PictureBox58_Click(sender As Object, e As EventArgs) Handles PictureBox58.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox58.BackgroundImage
            If CheckBox58.Checked = True Then
                CheckBox58.Checked = False
                If foundCityState(58) = True Then
                    ' Worked case: found marker 58, checked before the click, ends unchecked with
                    ' the blue image loaded from FilePath & BlueColor.
                    PictureBox58.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox58.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox58.Checked = True
                If foundCityState(58) = True Then
                    PictureBox58.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    PictureBox58.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            ' The old picture of PictureBox58 is freed here, after the new one is shown.
            If previousImage IsNot Nothing Then previousImage.Dispose()
            AddDCs(58, CheckBox58.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If

    End Sub

    ''' <summary>
    ''' Marker 59 is the last in this range and runs the same toggle, keyed on index 59.
    ''' </summary>
    Private Sub PictureBox59_Click(sender As Object, e As EventArgs) Handles PictureBox59.Click
        FilePath = FilePath_Definition(BlueColor)

        If FilePath <> "" Then

            Dim previousImage As Image = PictureBox59.BackgroundImage
            If CheckBox59.Checked = True Then
                CheckBox59.Checked = False
                If foundCityState(59) = True Then
                    PictureBox59.BackgroundImage = Image.FromFile(FilePath & BlueColor)
                Else
                    PictureBox59.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            Else
                CheckBox59.Checked = True
                If foundCityState(59) = True Then
                    PictureBox59.BackgroundImage = Image.FromFile(FilePath & GreenColor)
                Else
                    ' Checking an unfound marker 59 still loads gray, matching its unchecked look.
                    PictureBox59.BackgroundImage = Image.FromFile(FilePath & GrayColor)
                End If

            End If
            If previousImage IsNot Nothing Then previousImage.Dispose()
            ' Index 59 passed here must match the foundCityState(59) lookups above for this
            ' marker.
            AddDCs(59, CheckBox59.Text, "US")
            CheckBox_Checked = True
            ' The display is refreshed after the selection change for marker 59, as in every
            ' handler from 30 on.
            ShowSelectedDCs()
        End If

    End Sub

End Class
