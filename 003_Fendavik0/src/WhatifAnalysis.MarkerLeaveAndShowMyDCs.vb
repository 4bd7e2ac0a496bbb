' Hides a numbered checkbox whenever the pointer leaves the picture box with the same number, for
' picture boxes 260 through 265. The btnShowMyDCs button resets the shared testVisible field to
' False, calls ClearAllDCs with it, and then calls ShowSelectedDCs.
Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The handler is named for a checkbox but handles the picture box's MouseLeave event; the
    ''' other five follow the same pattern.
    ''' </summary>
    Private Sub Checkbox260_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox260.MouseLeave
        CheckBox260.Visible = False
    End Sub
    Private Sub Checkbox261_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox261.MouseLeave
        CheckBox261.Visible = False
    End Sub
    Private Sub Checkbox262_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox262.MouseLeave
        CheckBox262.Visible = False
    End Sub
    Private Sub Checkbox263_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox263.MouseLeave
        CheckBox263.Visible = False
    End Sub
    Private Sub Checkbox264_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox264.MouseLeave
        CheckBox264.Visible = False
    End Sub
    Private Sub Checkbox265_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox265.MouseLeave
        CheckBox265.Visible = False
    End Sub
    Private Sub btnShowAvailableDCs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowMyDCs.Click
        ' testVisible is a shared field, so it is set before the call and keeps the value False
        ' afterwards; ShowSelectedDCs runs only after ClearAllDCs has returned.
        testVisible = False
        ClearAllDCs(testVisible)
        ShowSelectedDCs()
    End Sub

End Class
