' Handles clicks on thirty map markers, each a PictureBox numbered 0 to 29 that is paired with the
' CheckBox and the foundCityState entry of the same number. A click first resolves the image
' folder through FilePath_Definition and stops if the result is empty. Otherwise it flips the
' paired checkbox, loads a blue, green or gray marker image from that folder based on the new
' checked state and foundCityState, and disposes the image it replaced. It then passes the
' marker's index and checkbox text, with "US", to AddDCs, sets the shared CheckBox_Checked flag
' and calls ShowSelectedDCs, in that order, so the refresh runs after AddDCs. The shared FilePath
' field is rewritten on every click.
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Toggles selection of marker 0. The number 0 links PictureBox0, CheckBox0, foundCityState(0)
    ''' and the first argument of AddDCs, so all four must be changed together when this handler is
    ''' copied for a new marker.
    ''' </summary>
    Private Sub PictureBox0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox0.Click
        ' FilePath is a field shared by every marker handler and is overwritten on each click. The
        ' folder is resolved by passing BlueColor, while BlueColor, GreenColor and GrayColor are
        ' appended to the result below as file names.
        FilePath = FilePath_Definition(BlueColor)
        ' An empty result ends the click with nothing changed: the checkbox, the image and the
        ' calls to AddDCs and ShowSelectedDCs are all skipped.
        If FilePath <> "" Then
            ' The current image is kept so it can be disposed only after its replacement is
            ' assigned, so the control never points at a disposed image.
            Dim oldImage As Image = PictureBox0.BackgroundImage
            ' If the box was checked before the click, this click deselects the marker; otherwise
            ' it selects it.
            If (CheckBox0.Checked) Then
                CheckBox0.Checked = False
                If (foundCityState(0)) Then
                    PictureBox0.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox0.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox0.Checked = True
                ' Worked case: with CheckBox0 unchecked and foundCityState(0) True, Checked
                ' becomes True and the GreenColor image loads. With foundCityState(0) False, the
                ' same click loads the GrayColor image, so a gray marker looks the same selected
                ' or not.
                If (foundCityState(0)) Then
                    PictureBox0.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox0.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            ' Image.FromFile keeps its source file open until the image is disposed, so releasing
            ' the replaced image frees that file and its GDI+ resources. The identity test keeps
            ' the image now on display from being disposed.
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox0.BackgroundImage Then oldImage.Dispose()
            ' AddDCs receives the same arguments whether this click selected or deselected the
            ' marker. The new state is visible only through CheckBox0.Checked, which has already
            ' been updated here.
            Call AddDCs(0, CheckBox0.Text, "US")
            ' The flag is set to True on both select and deselect.
            CheckBox_Checked = True
            ' Runs after AddDCs so the displayed selection includes this click.
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox1.BackgroundImage
            If (CheckBox1.Checked) Then
                ' Assigning Checked raises the CheckBox's CheckedChanged event, so any handler
                ' attached to it runs before the new image is loaded.
                CheckBox1.Checked = False
                If (foundCityState(1)) Then
                    ' Blue marks a deselected marker whose foundCityState entry is True.
                    PictureBox1.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox1.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox1.Checked = True
                If (foundCityState(1)) Then
                    PictureBox1.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox1.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox1.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(1, CheckBox1.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox2.BackgroundImage
            ' Trace for a deselect: with CheckBox2 checked and foundCityState(2) True, Checked
            ' becomes False and the BlueColor file is loaded from FilePath.
            If (CheckBox2.Checked) Then
                CheckBox2.Checked = False
                If (foundCityState(2)) Then
                    PictureBox2.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    ' With foundCityState(2) False, the gray image is used after deselecting. It
                    ' is the same file the select branch uses.
                    PictureBox2.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox2.Checked = True
                If (foundCityState(2)) Then
                    PictureBox2.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox2.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox2.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(2, CheckBox2.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox3.BackgroundImage
            If (CheckBox3.Checked) Then
                CheckBox3.Checked = False
                If (foundCityState(3)) Then
                    ' If Image.FromFile throws, as it does for a missing file or one that is not a
                    ' valid image, Checked has already been flipped and the old image stays.
                    ' AddDCs and ShowSelectedDCs are then not reached for this click.
                    PictureBox3.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox3.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox3.Checked = True
                If (foundCityState(3)) Then
                    PictureBox3.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox3.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox3.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(3, CheckBox3.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ' FilePath is recomputed on every click rather than reused from an earlier one, so a
        ' change in what FilePath_Definition returns takes effect on the next click.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox4.BackgroundImage
            If (CheckBox4.Checked) Then
                CheckBox4.Checked = False
                If (foundCityState(4)) Then
                    PictureBox4.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox4.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox4.Checked = True
                If (foundCityState(4)) Then
                    PictureBox4.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox4.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            ' FromFile returns a new Image on each call, so after a successful load the old image
            ' always differs from the new one. The first click on a PictureBox with no background
            ' image skips disposal through the Nothing test.
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox4.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(4, CheckBox4.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox5.BackgroundImage
            If (CheckBox5.Checked) Then
                CheckBox5.Checked = False
                If (foundCityState(5)) Then
                    PictureBox5.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox5.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                ' Trace for a select: with CheckBox5 unchecked and foundCityState(5) True, Checked
                ' becomes True and FilePath + GreenColor is loaded. AddDCs(5, CheckBox5.Text,
                ' "US") follows.
                CheckBox5.Checked = True
                If (foundCityState(5)) Then
                    PictureBox5.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox5.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox5.BackgroundImage Then oldImage.Dispose()
            ' The text passed is CheckBox5's caption, read after the toggle. Only Checked was
            ' changed, not Text.
            Call AddDCs(5, CheckBox5.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' Toggles marker 6. Only the index and the paired controls differ from the other handlers in
    ''' this class.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox6.BackgroundImage
            If (CheckBox6.Checked) Then
                CheckBox6.Checked = False
                If (foundCityState(6)) Then
                    PictureBox6.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox6.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox6.Checked = True
                If (foundCityState(6)) Then
                    PictureBox6.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox6.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            ' Disposal comes after the assignment, not before, so PictureBox6 never holds a
            ' disposed image even briefly.
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox6.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(6, CheckBox6.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox7.BackgroundImage
            ' The branch is chosen by the state before the click, and each branch writes the
            ' opposite value. Two successful clicks therefore return CheckBox7 to where it began.
            If (CheckBox7.Checked) Then
                CheckBox7.Checked = False
                If (foundCityState(7)) Then
                    PictureBox7.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox7.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox7.Checked = True
                If (foundCityState(7)) Then
                    PictureBox7.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox7.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox7.BackgroundImage Then oldImage.Dispose()
            ' The third argument is the literal "US" for every marker in this set.
            Call AddDCs(7, CheckBox7.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        FilePath = FilePath_Definition(BlueColor)
        ' An empty FilePath skips the click, so an image file name is never loaded without a
        ' folder in front of it.
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox8.BackgroundImage
            If (CheckBox8.Checked) Then
                CheckBox8.Checked = False
                If (foundCityState(8)) Then
                    PictureBox8.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox8.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox8.Checked = True
                If (foundCityState(8)) Then
                    PictureBox8.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox8.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox8.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(8, CheckBox8.Text, "US")
            CheckBox_Checked = True
            ' ShowSelectedDCs is reached only when FilePath was non-empty and the image load
            ' succeeded.
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox9.BackgroundImage
            If (CheckBox9.Checked) Then
                CheckBox9.Checked = False
                ' foundCityState(9) only picks the colour. The checkbox flips and AddDCs runs
                ' whether it is True or False.
                If (foundCityState(9)) Then
                    PictureBox9.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox9.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox9.Checked = True
                If (foundCityState(9)) Then
                    PictureBox9.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox9.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox9.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(9, CheckBox9.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            ' oldImage is Nothing when no background image has been set yet; the disposal test
            ' below handles that case.
            Dim oldImage As Image = PictureBox10.BackgroundImage
            If (CheckBox10.Checked) Then
                CheckBox10.Checked = False
                If (foundCityState(10)) Then
                    PictureBox10.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox10.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox10.Checked = True
                If (foundCityState(10)) Then
                    PictureBox10.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox10.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox10.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(10, CheckBox10.Text, "US")
            ' Set on every successful click, so any later reader of CheckBox_Checked sees True
            ' after a deselect as well as after a select.
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox11.BackgroundImage
            If (CheckBox11.Checked) Then
                CheckBox11.Checked = False
                If (foundCityState(11)) Then
                    PictureBox11.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox11.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox11.Checked = True
                ' Green marks a selected marker whose foundCityState entry is True. Neither blue
                ' nor green is used when that entry is False.
                If (foundCityState(11)) Then
                    PictureBox11.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox11.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox11.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(11, CheckBox11.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox12.BackgroundImage
            ' Two clicks with foundCityState(12) False: the first checks CheckBox12 and loads
            ' gray, and the second unchecks it and loads gray again. The picture does not change,
            ' but AddDCs is called both times.
            If (CheckBox12.Checked) Then
                CheckBox12.Checked = False
                If (foundCityState(12)) Then
                    PictureBox12.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox12.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox12.Checked = True
                If (foundCityState(12)) Then
                    PictureBox12.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox12.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox12.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(12, CheckBox12.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' BlueColor is passed to FilePath_Definition for every marker and in both branches,
        ' whatever colour is finally loaded.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox13.BackgroundImage
            If (CheckBox13.Checked) Then
                CheckBox13.Checked = False
                If (foundCityState(13)) Then
                    PictureBox13.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox13.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox13.Checked = True
                If (foundCityState(13)) Then
                    PictureBox13.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox13.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox13.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(13, CheckBox13.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox14.BackgroundImage
            If (CheckBox14.Checked) Then
                CheckBox14.Checked = False
                If (foundCityState(14)) Then
                    PictureBox14.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox14.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox14.Checked = True
                If (foundCityState(14)) Then
                    PictureBox14.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox14.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            ' Without this disposal, the replaced image would keep its file open until garbage
            ' collection, and other code could not replace or delete that image file meanwhile.
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox14.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(14, CheckBox14.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' Toggles marker 15, keeping PictureBox15's image in step with CheckBox15.
    ''' </summary>
    Private Sub PictureBox15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox15.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox15.BackgroundImage
            If (CheckBox15.Checked) Then
                CheckBox15.Checked = False
                If (foundCityState(15)) Then
                    PictureBox15.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox15.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox15.Checked = True
                If (foundCityState(15)) Then
                    PictureBox15.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox15.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox15.BackgroundImage Then oldImage.Dispose()
            ' AddDCs is called only after the new image is in place, so a load failure leaves
            ' AddDCs uncalled for this click.
            Call AddDCs(15, CheckBox15.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox16.BackgroundImage
            If (CheckBox16.Checked) Then
                CheckBox16.Checked = False
                ' foundCityState(16) is read after Checked has changed. If a CheckedChanged
                ' handler updates that entry, the updated value picks the colour.
                If (foundCityState(16)) Then
                    PictureBox16.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox16.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox16.Checked = True
                If (foundCityState(16)) Then
                    PictureBox16.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox16.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox16.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(16, CheckBox16.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox17.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox17.BackgroundImage
            If (CheckBox17.Checked) Then
                CheckBox17.Checked = False
                If (foundCityState(17)) Then
                    PictureBox17.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox17.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox17.Checked = True
                If (foundCityState(17)) Then
                    PictureBox17.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox17.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox17.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(17, CheckBox17.Text, "US")
            CheckBox_Checked = True
            ' A failed folder lookup or image load skips this refresh, so the selection display
            ' keeps its previous state.
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox18.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox18.BackgroundImage
            ' Example: a click on a checked CheckBox18 with foundCityState(18) False lands on the
            ' gray load in this branch, leaves Checked False, and still calls AddDCs(18,
            ' CheckBox18.Text, "US").
            If (CheckBox18.Checked) Then
                CheckBox18.Checked = False
                If (foundCityState(18)) Then
                    PictureBox18.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox18.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox18.Checked = True
                If (foundCityState(18)) Then
                    PictureBox18.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox18.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox18.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(18, CheckBox18.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox19.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            ' Captured before either branch runs, so it still refers to the image shown before
            ' this click.
            Dim oldImage As Image = PictureBox19.BackgroundImage
            If (CheckBox19.Checked) Then
                CheckBox19.Checked = False
                If (foundCityState(19)) Then
                    PictureBox19.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox19.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox19.Checked = True
                If (foundCityState(19)) Then
                    PictureBox19.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox19.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            ' Both branches assign a freshly loaded image, so this disposes the previous one
            ' whenever PictureBox19 had a background image.
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox19.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(19, CheckBox19.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' Toggles marker 20. Because the handler is bound with Handles PictureBox20.Click, it runs
    ''' only for clicks on that picture, not on CheckBox20 itself.
    ''' </summary>
    Private Sub PictureBox20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox20.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox20.BackgroundImage
            If (CheckBox20.Checked) Then
                CheckBox20.Checked = False
                If (foundCityState(20)) Then
                    PictureBox20.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox20.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                ' Reached when CheckBox20 was unchecked, so after this line the marker counts as
                ' selected for AddDCs and ShowSelectedDCs.
                CheckBox20.Checked = True
                If (foundCityState(20)) Then
                    PictureBox20.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox20.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox20.BackgroundImage Then oldImage.Dispose()
            ' Index 20 goes to AddDCs as a number alongside the caption of CheckBox20. The two
            ' must refer to the same marker.
            Call AddDCs(20, CheckBox20.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox21.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox21.BackgroundImage
            If (CheckBox21.Checked) Then
                ' Setting Checked before loading the image means the checkbox shows the new state
                ' even if the load below fails.
                CheckBox21.Checked = False
                If (foundCityState(21)) Then
                    PictureBox21.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox21.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox21.Checked = True
                If (foundCityState(21)) Then
                    PictureBox21.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    ' Gray is loaded for a selected marker when foundCityState(21) is False, so
                    ' only the checkbox shows that this marker is selected.
                    PictureBox21.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox21.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(21, CheckBox21.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox22.Click
        ' FilePath_Definition runs on every click, before any state is touched, so an empty result
        ' changes nothing at all for this marker.
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox22.BackgroundImage
            If (CheckBox22.Checked) Then
                CheckBox22.Checked = False
                If (foundCityState(22)) Then
                    PictureBox22.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox22.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox22.Checked = True
                If (foundCityState(22)) Then
                    PictureBox22.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox22.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            ' Both the Nothing test and the identity test must hold before Dispose runs. On a
            ' first click with no prior image, nothing is disposed.
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox22.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(22, CheckBox22.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox23.Click
        FilePath = FilePath_Definition(BlueColor)
        ' Trace: on a click with an empty FilePath, control drops straight to End If,
        ' CheckBox_Checked keeps its old value and ShowSelectedDCs does not run.
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox23.BackgroundImage
            If (CheckBox23.Checked) Then
                CheckBox23.Checked = False
                If (foundCityState(23)) Then
                    PictureBox23.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox23.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox23.Checked = True
                If (foundCityState(23)) Then
                    PictureBox23.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox23.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox23.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(23, CheckBox23.Text, "US")
            ' CheckBox_Checked is written only after AddDCs returns, so it is not yet True while
            ' AddDCs runs for this click.
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox24.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox24.BackgroundImage
            ' Deselect path for marker 24. Its image becomes blue or gray depending only on
            ' foundCityState(24).
            If (CheckBox24.Checked) Then
                CheckBox24.Checked = False
                If (foundCityState(24)) Then
                    PictureBox24.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox24.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox24.Checked = True
                If (foundCityState(24)) Then
                    PictureBox24.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox24.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox24.BackgroundImage Then oldImage.Dispose()
            ' The selection change for marker 24 reaches AddDCs only through the checkbox, whose
            ' Checked value was set a few steps earlier.
            Call AddDCs(24, CheckBox24.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox25.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox25.BackgroundImage
            ' Trace: with CheckBox25 checked and foundCityState(25) True, the click loads
            ' BlueColor. A second click takes the other branch and loads GreenColor, so the marker
            ' alternates between blue and green.
            If (CheckBox25.Checked) Then
                CheckBox25.Checked = False
                If (foundCityState(25)) Then
                    PictureBox25.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox25.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox25.Checked = True
                If (foundCityState(25)) Then
                    PictureBox25.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox25.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox25.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(25, CheckBox25.Text, "US")
            CheckBox_Checked = True
            ' Called last so the display reflects both the toggled checkbox and whatever AddDCs
            ' recorded for index 25.
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox26.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            ' Holding the reference here is the only way to release the previous image, because
            ' the property is reassigned in every branch.
            Dim oldImage As Image = PictureBox26.BackgroundImage
            If (CheckBox26.Checked) Then
                CheckBox26.Checked = False
                If (foundCityState(26)) Then
                    PictureBox26.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox26.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox26.Checked = True
                ' foundCityState(26) decides between green and gray for a newly selected marker.
                ' Here it is read after CheckBox26 has been set to True.
                If (foundCityState(26)) Then
                    PictureBox26.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox26.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox26.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(26, CheckBox26.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' Toggles marker 27. It uses the same FilePath field as every other marker, so all markers
    ''' load their images from one folder per click.
    ''' </summary>
    Private Sub PictureBox27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox27.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox27.BackgroundImage
            If (CheckBox27.Checked) Then
                CheckBox27.Checked = False
                If (foundCityState(27)) Then
                    PictureBox27.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox27.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox27.Checked = True
                If (foundCityState(27)) Then
                    PictureBox27.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox27.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            ' Only the image this handler replaced is disposed. Images on other PictureBoxes are
            ' untouched even if they came from the same file.
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox27.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(27, CheckBox27.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
    Private Sub PictureBox28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox28.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            ' Trace: if PictureBox28 shows gray and the click loads gray again, oldImage and the
            ' new image are still different objects, so the old gray copy is disposed.
            Dim oldImage As Image = PictureBox28.BackgroundImage
            If (CheckBox28.Checked) Then
                CheckBox28.Checked = False
                If (foundCityState(28)) Then
                    PictureBox28.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox28.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox28.Checked = True
                If (foundCityState(28)) Then
                    PictureBox28.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox28.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox28.BackgroundImage Then oldImage.Dispose()
            Call AddDCs(28, CheckBox28.Text, "US")
            CheckBox_Checked = True
            ' Runs whether this click checked or unchecked CheckBox28, so the display is refreshed
            ' after every successful toggle.
            ShowSelectedDCs()
        End If
    End Sub
    ''' <summary>
    ''' Toggles marker 29, the highest index in this set. It passes 29 to foundCityState and AddDCs,
    ''' so both must accept that index.
    ''' </summary>
    Private Sub PictureBox29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox29.Click
        FilePath = FilePath_Definition(BlueColor)
        If FilePath <> "" Then
            Dim oldImage As Image = PictureBox29.BackgroundImage
            If (CheckBox29.Checked) Then
                CheckBox29.Checked = False
                If (foundCityState(29)) Then
                    PictureBox29.BackgroundImage = Image.FromFile(FilePath + BlueColor)
                Else
                    PictureBox29.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            Else
                CheckBox29.Checked = True
                If (foundCityState(29)) Then
                    ' Selected and found: marker 29 shows the green image.
                    PictureBox29.BackgroundImage = Image.FromFile(FilePath + GreenColor)
                Else
                    PictureBox29.BackgroundImage = Image.FromFile(FilePath + GrayColor)
                End If
            End If
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox29.BackgroundImage Then oldImage.Dispose()
            ' As with every other marker, AddDCs gets the index, the caption and "US", with no
            ' separate flag for select or deselect.
            Call AddDCs(29, CheckBox29.Text, "US")
            CheckBox_Checked = True
            ShowSelectedDCs()
        End If
    End Sub
End Class
