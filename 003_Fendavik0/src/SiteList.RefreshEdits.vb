' Event handlers for a site-editing panel: a pin button, a grid of radio buttons in five columns
' (a to e) and twenty rows, quantity and total toggle buttons, and a refresh button that applies
' the chosen edit. Each radio handler stores its row number in mNewSite. It also copies that row's
' a-button text into one of the sNewSiteName1 to sNewSiteName5 arrays, at index intRowPosition.
' RefreshEdits_Click reads mNewSite again to find the chosen row and letter, so a radio button
' must change before a refresh for the edit to take effect. It then loads the SiteLocation table,
' looks up a region by the row's name, copies that region onto the edited site and onto every site
' sharing its dash prefix, and writes the table back through the same adapter. The quantity
' buttons fill or zero the edit boxes from mQuantity, and the total button takes the largest of
' those boxes.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Data
Imports System.Data.SqlServerCe
Imports System
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Linq
Imports System.Collections.Generic
Imports System.Windows.Forms

Partial Public Class SiteList
    Inherits UserControl

    ''' <summary>
    ''' Flips sPin and swaps the button picture: unPin.png when the flag becomes False, goPin.png
    ''' when it becomes True. Each picture is searched under FilePath_32bit, then FilePath_64bit,
    ''' then FilePath, each joined with FilePathFolder and Data\Markers\. The first path that exists
    ''' is loaded, so the 32-bit location wins when several exist, and if none exists the old
    ''' picture stays. Only the change to True moves the edit panel.
    ''' </summary>
    Private Sub btnPin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPin.Click
        Dim PathPin As String
        ' Kept so the replaced picture can be disposed at the end; Image.FromFile keeps the file
        ' open until its Image is disposed, so each swap would otherwise leave one more file
        ' handle open.
        Dim OldImage As Image = btnPin.BackgroundImage
        If sPin Then
            sPin = False
            PathPin = "unPin.png"
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\Markers\" & PathPin) Then
                btnPin.BackgroundImage = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\Markers\" & PathPin)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\Markers\" & PathPin) Then
                btnPin.BackgroundImage = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\Markers\" & PathPin)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\Markers\" & PathPin) Then
                btnPin.BackgroundImage = Image.FromFile(FilePath & FilePathFolder & "Data\Markers\" & PathPin)
            End If
        Else
            ' This branch runs when sPin was False, so after it the flag is True and the panel is
            ' repositioned below.
            sPin = True
            PathPin = "goPin.png"
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\Markers\" & PathPin) Then
                btnPin.BackgroundImage = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\Markers\" & PathPin)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\Markers\" & PathPin) Then
                btnPin.BackgroundImage = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\Markers\" & PathPin)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\Markers\" & PathPin) Then
                btnPin.BackgroundImage = Image.FromFile(FilePath & FilePathFolder & "Data\Markers\" & PathPin)
            End If
            Dim PanelX As Integer = pnlEditDemand.Location.X
            Dim PanelY As Integer = pnlEditDemand.Location.Y
            Dim ButtonY As Integer = txtTotals.Location.Y
            ' The panel keeps its X and its top is placed 225 pixels above the top of txtTotals;
            ' for example, txtTotals at Y = 400 puts the panel at Y = 175, and txtTotals at Y =
            ' 100 gives Y = -125, above the control's top edge.
            PanelY = txtTotals.Location.Y - 225
            Dim NewLocation As Point = New Point(PanelX, PanelY)
            pnlEditDemand.Location = NewLocation
        End If
        ' Disposes the previous picture only when a new one was actually loaded. When no file was
        ' found, the button still shows OldImage, and disposing it would leave the button drawing
        ' a disposed image.
        If OldImage IsNot Nothing AndAlso btnPin.BackgroundImage IsNot OldImage Then
            OldImage.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Row 1 of the radio grid, columns a1 to e1. CheckedChanged fires when a button is unchecked
    ''' as well as when it is checked, so every event sets mNewSite to 1 but only a checked button
    ''' writes. Whichever column is checked, the value stored is a1.Text, placed in that column's
    ''' array (sNewSiteName1 for a through sNewSiteName5 for e) at index intRowPosition. That index
    ''' must already be set and inside the arrays' bounds when a button changes.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a1.CheckedChanged, b1.CheckedChanged, c1.CheckedChanged, d1.CheckedChanged, e1.CheckedChanged
        mNewSite = 1
        Dim intRow As Integer
        ' intRowPosition is only read here; RefreshEdits_Click uses the same value as the 1-based
        ' position of the edited row in the SiteLocation table, so both uses must agree.
        intRow = intRowPosition
        If a1.Checked Then
            sNewSiteName1(intRow) = a1.Text
        End If

        If b1.Checked Then
            ' The value stored for column b is a1.Text, the row's a-button text, as it is for
            ' every column in this handler.
            sNewSiteName2(intRow) = a1.Text
        End If

        If c1.Checked Then
            sNewSiteName3(intRow) = a1.Text
        End If

        If d1.Checked Then
            sNewSiteName4(intRow) = a1.Text
        End If

        If e1.Checked Then
            sNewSiteName5(intRow) = a1.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 2 of the grid, with the same pattern as row 1: mNewSite becomes 2 and a2.Text goes into
    ''' the checked column's array at intRowPosition.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a2.CheckedChanged, b2.CheckedChanged, c2.CheckedChanged, d2.CheckedChanged, e2.CheckedChanged
        mNewSite = 2

        Dim intRow As Integer
        intRow = intRowPosition
        ' If several of a2 to e2 are checked at once, every checked column's array receives
        ' a2.Text in the same event.
        If a2.Checked Then
            sNewSiteName1(intRow) = a2.Text
        End If

        If b2.Checked Then
            sNewSiteName2(intRow) = a2.Text
        End If

        If c2.Checked Then
            sNewSiteName3(intRow) = a2.Text
        End If

        If d2.Checked Then
            sNewSiteName4(intRow) = a2.Text
        End If

        If e2.Checked Then
            sNewSiteName5(intRow) = a2.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 3: mNewSite becomes 3, and a3.Text is written for the checked column; RefreshEdits_Click
    ''' later reads a3 to e3 when mNewSite is 3.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a3.CheckedChanged, b3.CheckedChanged, c3.CheckedChanged, d3.CheckedChanged, e3.CheckedChanged
        mNewSite = 3

        Dim intRow As Integer
        intRow = intRowPosition
        If a3.Checked Then
            sNewSiteName1(intRow) = a3.Text
        End If

        If b3.Checked Then
            sNewSiteName2(intRow) = a3.Text
        End If

        If c3.Checked Then
            sNewSiteName3(intRow) = a3.Text
        End If

        If d3.Checked Then
            sNewSiteName4(intRow) = a3.Text
        End If

        If e3.Checked Then
            sNewSiteName5(intRow) = a3.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 4: same pattern with a4 to e4, so the stored text is a4.Text whichever column is
    ''' checked.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a4.CheckedChanged, b4.CheckedChanged, c4.CheckedChanged, d4.CheckedChanged, e4.CheckedChanged
        mNewSite = 4

        Dim intRow As Integer
        intRow = intRowPosition
        If a4.Checked Then
            sNewSiteName1(intRow) = a4.Text
        End If

        If b4.Checked Then
            sNewSiteName2(intRow) = a4.Text
        End If

        If c4.Checked Then
            sNewSiteName3(intRow) = a4.Text
        End If

        If d4.Checked Then
            sNewSiteName4(intRow) = a4.Text
        End If

        If e4.Checked Then
            sNewSiteName5(intRow) = a4.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 5: sets mNewSite to 5 and copies a5.Text into the checked column's array at
    ''' intRowPosition.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a5.CheckedChanged, b5.CheckedChanged, c5.CheckedChanged, d5.CheckedChanged, e5.CheckedChanged
        mNewSite = 5

        Dim intRow As Integer
        intRow = intRowPosition
        If a5.Checked Then
            sNewSiteName1(intRow) = a5.Text
        End If

        If b5.Checked Then
            sNewSiteName2(intRow) = a5.Text
        End If

        If c5.Checked Then
            sNewSiteName3(intRow) = a5.Text
        End If

        If d5.Checked Then
            sNewSiteName4(intRow) = a5.Text
        End If

        If e5.Checked Then
            sNewSiteName5(intRow) = a5.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 6: same pattern; an unchecking event still sets mNewSite to 6 without writing any array.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a6.CheckedChanged, b6.CheckedChanged, c6.CheckedChanged, d6.CheckedChanged, e6.CheckedChanged
        mNewSite = 6

        Dim intRow As Integer
        intRow = intRowPosition
        If a6.Checked Then
            sNewSiteName1(intRow) = a6.Text
        End If

        If b6.Checked Then
            sNewSiteName2(intRow) = a6.Text
        End If

        If c6.Checked Then
            sNewSiteName3(intRow) = a6.Text
        End If

        If d6.Checked Then
            sNewSiteName4(intRow) = a6.Text
        End If

        If e6.Checked Then
            sNewSiteName5(intRow) = a6.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 7: mNewSite becomes 7, and a7.Text is written for each checked column among a7 to e7.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a7.CheckedChanged, b7.CheckedChanged, c7.CheckedChanged, d7.CheckedChanged, e7.CheckedChanged
        mNewSite = 7
        Dim intRow As Integer
        intRow = intRowPosition
        If a7.Checked Then
            sNewSiteName1(intRow) = a7.Text
        End If

        If b7.Checked Then
            sNewSiteName2(intRow) = a7.Text
        End If

        If c7.Checked Then
            sNewSiteName3(intRow) = a7.Text
        End If

        If d7.Checked Then
            sNewSiteName4(intRow) = a7.Text
        End If

        If e7.Checked Then
            sNewSiteName5(intRow) = a7.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 8: same pattern with a8 to e8; the array slot written is always intRowPosition, not 8.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a8.CheckedChanged, b8.CheckedChanged, c8.CheckedChanged, d8.CheckedChanged, e8.CheckedChanged
        mNewSite = 8

        Dim intRow As Integer
        intRow = intRowPosition
        If a8.Checked Then
            sNewSiteName1(intRow) = a8.Text
        End If

        If b8.Checked Then
            sNewSiteName2(intRow) = a8.Text
        End If

        If c8.Checked Then
            sNewSiteName3(intRow) = a8.Text
        End If

        If d8.Checked Then
            sNewSiteName4(intRow) = a8.Text
        End If

        If e8.Checked Then
            sNewSiteName5(intRow) = a8.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 9: sets mNewSite to 9 and stores a9.Text for the checked column.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a9.CheckedChanged, b9.CheckedChanged, c9.CheckedChanged, d9.CheckedChanged, e9.CheckedChanged
        mNewSite = 9

        Dim intRow As Integer
        intRow = intRowPosition
        If a9.Checked Then
            sNewSiteName1(intRow) = a9.Text
        End If

        If b9.Checked Then
            sNewSiteName2(intRow) = a9.Text
        End If

        If c9.Checked Then
            sNewSiteName3(intRow) = a9.Text
        End If

        If d9.Checked Then
            sNewSiteName4(intRow) = a9.Text
        End If

        If e9.Checked Then
            sNewSiteName5(intRow) = a9.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 10: same pattern with a10 to e10.
    ''' </summary>
    Private Sub RadioButton10_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a10.CheckedChanged, b10.CheckedChanged, c10.CheckedChanged, d10.CheckedChanged, e10.CheckedChanged
        mNewSite = 10

        Dim intRow As Integer
        intRow = intRowPosition
        If a10.Checked Then
            sNewSiteName1(intRow) = a10.Text
        End If

        If b10.Checked Then
            sNewSiteName2(intRow) = a10.Text
        End If

        If c10.Checked Then
            sNewSiteName3(intRow) = a10.Text
        End If

        If d10.Checked Then
            sNewSiteName4(intRow) = a10.Text
        End If

        If e10.Checked Then
            sNewSiteName5(intRow) = a10.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 11: mNewSite becomes 11; a11.Text goes into the checked column's array.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a11.CheckedChanged, b11.CheckedChanged, c11.CheckedChanged, d11.CheckedChanged, e11.CheckedChanged
        mNewSite = 11

        Dim intRow As Integer
        intRow = intRowPosition
        If a11.Checked Then
            sNewSiteName1(intRow) = a11.Text
        End If

        If b11.Checked Then
            sNewSiteName2(intRow) = a11.Text
        End If

        If c11.Checked Then
            sNewSiteName3(intRow) = a11.Text
        End If

        If d11.Checked Then
            sNewSiteName4(intRow) = a11.Text
        End If

        If e11.Checked Then
            sNewSiteName5(intRow) = a11.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 12: same pattern with a12 to e12.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a12.CheckedChanged, b12.CheckedChanged, c12.CheckedChanged, d12.CheckedChanged, e12.CheckedChanged
        mNewSite = 12

        Dim intRow As Integer
        intRow = intRowPosition
        If a12.Checked Then
            sNewSiteName1(intRow) = a12.Text
        End If

        If b12.Checked Then
            sNewSiteName2(intRow) = a12.Text
        End If

        If c12.Checked Then
            sNewSiteName3(intRow) = a12.Text
        End If

        If d12.Checked Then
            sNewSiteName4(intRow) = a12.Text
        End If

        If e12.Checked Then
            sNewSiteName5(intRow) = a12.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 13: sets mNewSite to 13 and stores a13.Text for the checked column.
    ''' </summary>
    Private Sub RadioButton13_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a13.CheckedChanged, b13.CheckedChanged, c13.CheckedChanged, d13.CheckedChanged, e13.CheckedChanged
        mNewSite = 13

        Dim intRow As Integer
        intRow = intRowPosition
        If a13.Checked Then
            sNewSiteName1(intRow) = a13.Text
        End If

        If b13.Checked Then
            sNewSiteName2(intRow) = a13.Text
        End If

        If c13.Checked Then
            sNewSiteName3(intRow) = a13.Text
        End If

        If d13.Checked Then
            sNewSiteName4(intRow) = a13.Text
        End If

        If e13.Checked Then
            sNewSiteName5(intRow) = a13.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 14: same pattern with a14 to e14.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a14.CheckedChanged, b14.CheckedChanged, c14.CheckedChanged, d14.CheckedChanged, e14.CheckedChanged
        mNewSite = 14

        Dim intRow As Integer
        intRow = intRowPosition
        If a14.Checked Then
            sNewSiteName1(intRow) = a14.Text
        End If

        If b14.Checked Then
            sNewSiteName2(intRow) = a14.Text
        End If

        If c14.Checked Then
            sNewSiteName3(intRow) = a14.Text
        End If

        If d14.Checked Then
            sNewSiteName4(intRow) = a14.Text
        End If

        If e14.Checked Then
            sNewSiteName5(intRow) = a14.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 15: mNewSite becomes 15; a15.Text is written for each checked column.
    ''' </summary>
    Private Sub RadioButton15_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a15.CheckedChanged, b15.CheckedChanged, c15.CheckedChanged, d15.CheckedChanged, e15.CheckedChanged
        mNewSite = 15
        Dim intRow As Integer
        intRow = intRowPosition
        If a15.Checked Then
            sNewSiteName1(intRow) = a15.Text
        End If

        If b15.Checked Then
            sNewSiteName2(intRow) = a15.Text
        End If

        If c15.Checked Then
            sNewSiteName3(intRow) = a15.Text
        End If

        If d15.Checked Then
            sNewSiteName4(intRow) = a15.Text
        End If

        If e15.Checked Then
            sNewSiteName5(intRow) = a15.Text
        End If


    End Sub

    ''' <summary>
    ''' Row 16: same pattern with a16 to e16.
    ''' </summary>
    Private Sub RadioButton16_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a16.CheckedChanged, b16.CheckedChanged, c16.CheckedChanged, d16.CheckedChanged, e16.CheckedChanged
        mNewSite = 16
        Dim intRow As Integer
        intRow = intRowPosition
        If a16.Checked Then
            sNewSiteName1(intRow) = a16.Text
        End If

        If b16.Checked Then
            sNewSiteName2(intRow) = a16.Text
        End If

        If c16.Checked Then
            sNewSiteName3(intRow) = a16.Text
        End If

        If d16.Checked Then
            sNewSiteName4(intRow) = a16.Text
        End If

        If e16.Checked Then
            sNewSiteName5(intRow) = a16.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 17: sets mNewSite to 17 and stores a17.Text for the checked column.
    ''' </summary>
    Private Sub RadioButton17_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a17.CheckedChanged, b17.CheckedChanged, c17.CheckedChanged, d17.CheckedChanged, e17.CheckedChanged
        mNewSite = 17
        Dim intRow As Integer
        intRow = intRowPosition
        If a17.Checked Then
            sNewSiteName1(intRow) = a17.Text
        End If

        If b17.Checked Then
            sNewSiteName2(intRow) = a17.Text
        End If

        If c17.Checked Then
            sNewSiteName3(intRow) = a17.Text
        End If

        If d17.Checked Then
            sNewSiteName4(intRow) = a17.Text
        End If

        If e17.Checked Then
            sNewSiteName5(intRow) = a17.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 18: same pattern with a18 to e18.
    ''' </summary>
    Private Sub RadioButton18_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a18.CheckedChanged, b18.CheckedChanged, c18.CheckedChanged, d18.CheckedChanged, e18.CheckedChanged
        mNewSite = 18
        Dim intRow As Integer
        intRow = intRowPosition
        If a18.Checked Then
            sNewSiteName1(intRow) = a18.Text
        End If

        If b18.Checked Then
            sNewSiteName2(intRow) = a18.Text
        End If

        If c18.Checked Then
            sNewSiteName3(intRow) = a18.Text
        End If

        If d18.Checked Then
            sNewSiteName4(intRow) = a18.Text
        End If

        If e18.Checked Then
            sNewSiteName5(intRow) = a18.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 19: mNewSite becomes 19; a19.Text goes into the checked column's array.
    ''' </summary>
    Private Sub RadioButton19_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a19.CheckedChanged, b19.CheckedChanged, c19.CheckedChanged, d19.CheckedChanged, e19.CheckedChanged
        mNewSite = 19
        Dim intRow As Integer
        intRow = intRowPosition
        If a19.Checked Then
            sNewSiteName1(intRow) = a19.Text
        End If

        If b19.Checked Then
            sNewSiteName2(intRow) = a19.Text
        End If

        If c19.Checked Then
            sNewSiteName3(intRow) = a19.Text
        End If

        If d19.Checked Then
            sNewSiteName4(intRow) = a19.Text
        End If

        If e19.Checked Then
            sNewSiteName5(intRow) = a19.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 20, the last row: mNewSite becomes 20, the highest value RefreshEdits_Click tests for.
    ''' </summary>
    Private Sub RadioButton20_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles a20.CheckedChanged, b20.CheckedChanged, c20.CheckedChanged, d20.CheckedChanged, e20.CheckedChanged
        mNewSite = 20
        Dim intRow As Integer
        intRow = intRowPosition
        If a20.Checked Then
            sNewSiteName1(intRow) = a20.Text
        End If

        If b20.Checked Then
            sNewSiteName2(intRow) = a20.Text
        End If

        If c20.Checked Then
            sNewSiteName3(intRow) = a20.Text
        End If

        If d20.Checked Then
            sNewSiteName4(intRow) = a20.Text
        End If

        If e20.Checked Then
            sNewSiteName5(intRow) = a20.Text
        End If
    End Sub


    ''' <summary>
    ''' Toggles the first quantity box. Empty or "0" is filled with mQuantity(1), and anything else
    ''' becomes "0", so two clicks starting from "0" give mQuantity(1) and then "0" again. The test
    ''' compares text, so " 0" or "00" counts as nonzero and is reset to "0".
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button9.Click
        If txtEditQuantity1.Text = "" Or txtEditQuantity1.Text = "0" Then
            txtEditQuantity1.Text = mQuantity(1)
        Else
            txtEditQuantity1.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for the second box using mQuantity(2); across Button9 to Button13, mQuantity is
    ''' indexed 1 to 5 by box number.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button10.Click
        If txtEditQuantity2.Text = "" Or txtEditQuantity2.Text = "0" Then
            txtEditQuantity2.Text = mQuantity(2)
        Else
            txtEditQuantity2.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for the third box using mQuantity(3).
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button11.Click
        If txtEditQuantity3.Text = "" Or txtEditQuantity3.Text = "0" Then
            txtEditQuantity3.Text = mQuantity(3)
        Else
            txtEditQuantity3.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for the fourth box using mQuantity(4).
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button12.Click
        If txtEditQuantity4.Text = "" Or txtEditQuantity4.Text = "0" Then
            txtEditQuantity4.Text = mQuantity(4)
        Else
            txtEditQuantity4.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for the fifth box using mQuantity(5).
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button13.Click
        If txtEditQuantity5.Text = "" Or txtEditQuantity5.Text = "0" Then
            txtEditQuantity5.Text = mQuantity(5)
        Else
            txtEditQuantity5.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Toggles the total. An empty or "0" box is filled with the largest of the five quantities,
    ''' and any other value is reset to "0". For example, quantities 3, 0, 12, 5 and 7 give 12. A
    ''' quantity box whose text CLng cannot convert, such as an empty box, counts as 0.
    ''' </summary>
    Private Sub Button15_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles Button15.Click
        If txtEditTotal.Text = "" Or txtEditTotal.Text = "0" Then
            ' The nested Max calls compare box 1 with box 2, then that result with box 3, and so
            ' on through box 5, so the order of the boxes does not change the result. The Long
            ' result is turned into text when it is assigned.
            txtEditTotal.Text = Max(Max(Max(Max(QuantityValue(txtEditQuantity1.Text), QuantityValue(txtEditQuantity2.Text)), QuantityValue(txtEditQuantity3.Text)), QuantityValue(txtEditQuantity4.Text)), QuantityValue(txtEditQuantity5.Text))
        Else
            txtEditTotal.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Converts a quantity box's text with CLng, which rounds fractions to the nearest whole number
    ''' with ties going to the even number, so "12.6" gives 13 and "2.5" gives 2. Text CLng cannot
    ''' parse, such as "" or "abc", raises InvalidCastException and yields 0. Any other exception,
    ''' such as OverflowException for a number beyond the range of Long, reaches the caller.
    ''' </summary>
    Private Function QuantityValue(ByVal text As String) As Long
        Try
            Return CLng(text)
        Catch ex As InvalidCastException
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Applies the current edit. It hides the edit panel and select button and commits the
    ''' temporary bounded area, then takes one of three paths. Solution 8 (7 is promoted first)
    ''' without routing recomputes site regions in the database. Solution 8 with routing on but
    ''' multistop off only sets routing-edit flags. Anything else clears the site list and reruns
    ''' simulation. PictureBox2 and Label8 are hidden on every path.
    ''' </summary>
    Private Sub RefreshEdits_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshEdits.Click
        pnlEdit.Visible = False
        btnSelect.Visible = False

        ' The bounded area is committed from its temporary values before any branch, so all three
        ' paths, including simulation, see the same area.
        BoundedAreaLat = tempBoundedAreaLat
        BoundedAreaLong = tempBoundedAreaLong
        ' Solution 7 is turned into 8 here, so both later tests on 8 also cover a starting value
        ' of 7, and mCurrentSolutionID stays 8 after this handler returns.
        If mCurrentSolutionID = 7 Then
            mCurrentSolutionID = 8
        End If
        If mCurrentSolutionID = 8 And mRouting = False Then
            lstSites.ClearSelected()
            ' The adapter fills a fresh SiteLocation table, and Update later writes back only the
            ' rows the loops below change.
            Dim MyAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            'Create a DataTable.
            Dim MyData As New Database1DataSet.SiteLocationDataTable
            'Fill the DataTable.
            MyAdapter.Fill(MyData)
            ' PrimarySiteName becomes the text of the chosen row's a-button, and siteLetters the
            ' checked column, A to E. Both stay empty if mNewSite is not 1 to 20 or no button in
            ' that row is checked. An empty PrimarySiteName can still match a category-17 row
            ' whose name trims to empty.
            Dim i As Integer
            Dim PrimarySiteName As String = ""
            Dim BoundeZONELocation As String = ""
            Dim SitePrefix As String = ""
            Dim siteLetters As String = ""
            ' Each of the twenty blocks reads the row given by mNewSite. The letters are tested in
            ' order A to E, so if more than one of a row's buttons is checked, the last one wins;
            ' for example, with b1 and d1 both checked, siteLetters ends as "D".
            If mNewSite = 1 Then
                PrimarySiteName = a1.Text
                If a1.Checked = True Then
                    siteLetters = "A"
                End If
                If b1.Checked = True Then
                    siteLetters = "B"
                End If
                If c1.Checked = True Then
                    siteLetters = "C"
                End If
                If d1.Checked = True Then
                    siteLetters = "D"
                End If
                If e1.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            ' Row 2: same as row 1 with a2 to e2; only the block whose number equals mNewSite
            ' runs.
            If mNewSite = 2 Then
                PrimarySiteName = a2.Text
                If a2.Checked = True Then
                    siteLetters = "A"
                End If
                If b2.Checked = True Then
                    siteLetters = "B"
                End If
                If c2.Checked = True Then
                    siteLetters = "C"
                End If
                If d2.Checked = True Then
                    siteLetters = "D"
                End If
                If e2.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 3 Then
                PrimarySiteName = a3.Text
                If a3.Checked = True Then
                    siteLetters = "A"
                End If
                If b3.Checked = True Then
                    siteLetters = "B"
                End If
                If c3.Checked = True Then
                    siteLetters = "C"
                End If
                If d3.Checked = True Then
                    siteLetters = "D"
                End If
                If e3.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 4 Then
                PrimarySiteName = a4.Text
                If a4.Checked = True Then
                    siteLetters = "A"
                End If
                If b4.Checked = True Then
                    siteLetters = "B"
                End If
                If c4.Checked = True Then
                    siteLetters = "C"
                End If
                If d4.Checked = True Then
                    siteLetters = "D"
                End If
                If e4.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 5 Then
                PrimarySiteName = a5.Text
                If a5.Checked = True Then
                    siteLetters = "A"
                End If
                If b5.Checked = True Then
                    siteLetters = "B"
                End If
                If c5.Checked = True Then
                    siteLetters = "C"
                End If
                If d5.Checked = True Then
                    siteLetters = "D"
                End If
                If e5.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 6 Then
                PrimarySiteName = a6.Text
                If a6.Checked = True Then
                    siteLetters = "A"
                End If
                If b6.Checked = True Then
                    siteLetters = "B"
                End If
                If c6.Checked = True Then
                    siteLetters = "C"
                End If
                If d6.Checked = True Then
                    siteLetters = "D"
                End If
                If e6.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            ' Row 7: same tests with a7 to e7; the name always comes from a7, whichever letter is
            ' checked.
            If mNewSite = 7 Then
                PrimarySiteName = a7.Text
                If a7.Checked = True Then
                    siteLetters = "A"
                End If
                If b7.Checked = True Then
                    siteLetters = "B"
                End If
                If c7.Checked = True Then
                    siteLetters = "C"
                End If
                If d7.Checked = True Then
                    siteLetters = "D"
                End If
                If e7.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 8 Then
                PrimarySiteName = a8.Text
                If a8.Checked = True Then
                    siteLetters = "A"
                End If
                If b8.Checked = True Then
                    siteLetters = "B"
                End If
                If c8.Checked = True Then
                    siteLetters = "C"
                End If
                If d8.Checked = True Then
                    siteLetters = "D"
                End If
                If e8.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 9 Then
                PrimarySiteName = a9.Text
                If a9.Checked = True Then
                    siteLetters = "A"
                End If
                If b9.Checked = True Then
                    siteLetters = "B"
                End If
                If c9.Checked = True Then
                    siteLetters = "C"
                End If
                If d9.Checked = True Then
                    siteLetters = "D"
                End If
                If e9.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 10 Then
                PrimarySiteName = a10.Text
                If a10.Checked = True Then
                    siteLetters = "A"
                End If
                If b10.Checked = True Then
                    siteLetters = "B"
                End If
                If c10.Checked = True Then
                    siteLetters = "C"
                End If
                If d10.Checked = True Then
                    siteLetters = "D"
                End If
                If e10.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 11 Then
                PrimarySiteName = a11.Text
                If a11.Checked = True Then
                    siteLetters = "A"
                End If
                If b11.Checked = True Then
                    siteLetters = "B"
                End If
                If c11.Checked = True Then
                    siteLetters = "C"
                End If
                If d11.Checked = True Then
                    siteLetters = "D"
                End If
                If e11.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 12 Then
                PrimarySiteName = a12.Text
                If a12.Checked = True Then
                    siteLetters = "A"
                End If
                If b12.Checked = True Then
                    siteLetters = "B"
                End If
                If c12.Checked = True Then
                    siteLetters = "C"
                End If
                If d12.Checked = True Then
                    siteLetters = "D"
                End If
                If e12.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 13 Then
                PrimarySiteName = a13.Text
                If a13.Checked = True Then
                    siteLetters = "A"
                End If
                If b13.Checked = True Then
                    siteLetters = "B"
                End If
                If c13.Checked = True Then
                    siteLetters = "C"
                End If
                If d13.Checked = True Then
                    siteLetters = "D"
                End If
                If e13.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 14 Then
                PrimarySiteName = a14.Text
                If a14.Checked = True Then
                    siteLetters = "A"
                End If
                If b14.Checked = True Then
                    siteLetters = "B"
                End If
                If c14.Checked = True Then
                    siteLetters = "C"
                End If
                If d14.Checked = True Then
                    siteLetters = "D"
                End If
                If e14.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 15 Then
                PrimarySiteName = a15.Text
                If a15.Checked = True Then
                    siteLetters = "A"
                End If
                If b15.Checked = True Then
                    siteLetters = "B"
                End If
                If c15.Checked = True Then
                    siteLetters = "C"
                End If
                If d15.Checked = True Then
                    siteLetters = "D"
                End If
                If e15.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 16 Then
                PrimarySiteName = a16.Text
                If a16.Checked = True Then
                    siteLetters = "A"
                End If
                If b16.Checked = True Then
                    siteLetters = "B"
                End If
                If c16.Checked = True Then
                    siteLetters = "C"
                End If
                If d16.Checked = True Then
                    siteLetters = "D"
                End If
                If e16.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 17 Then
                PrimarySiteName = a17.Text
                If a17.Checked = True Then
                    siteLetters = "A"
                End If
                If b17.Checked = True Then
                    siteLetters = "B"
                End If
                If c17.Checked = True Then
                    siteLetters = "C"
                End If
                If d17.Checked = True Then
                    siteLetters = "D"
                End If
                If e17.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 18 Then
                PrimarySiteName = a18.Text
                If a18.Checked = True Then
                    siteLetters = "A"
                End If
                If b18.Checked = True Then
                    siteLetters = "B"
                End If
                If c18.Checked = True Then
                    siteLetters = "C"
                End If
                If d18.Checked = True Then
                    siteLetters = "D"
                End If
                If e18.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            If mNewSite = 19 Then
                PrimarySiteName = a19.Text
                If a19.Checked = True Then
                    siteLetters = "A"
                End If
                If b19.Checked = True Then
                    siteLetters = "B"
                End If
                If c19.Checked = True Then
                    siteLetters = "C"
                End If
                If d19.Checked = True Then
                    siteLetters = "D"
                End If
                If e19.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            ' Row 20, the last block; if mNewSite holds any value outside 1 to 20, no block runs.
            If mNewSite = 20 Then
                PrimarySiteName = a20.Text
                If a20.Checked = True Then
                    siteLetters = "A"
                End If
                If b20.Checked = True Then
                    siteLetters = "B"
                End If
                If c20.Checked = True Then
                    siteLetters = "C"
                End If
                If d20.Checked = True Then
                    siteLetters = "D"
                End If
                If e20.Checked = True Then
                    siteLetters = "E"
                End If
            End If
            ' First pass: finds the first row whose category, as read by ReadSiteCategory, is 17
            ' and whose trimmed SiteName equals PrimarySiteName. PrimarySiteName itself is not
            ' trimmed, so button text with spaces at either end never matches. The matching row's
            ' region becomes BoundeZONELocation, and its untrimmed name goes into strdummy.
            i = 0
            For Each SiteRow As Database1DataSet.SiteLocationRow In MyData.Rows
                i = i + 1
                If ReadSiteCategory(SiteRow.SiteCategories, "SiteCategories") = 17 Then
                    If SiteRow.SiteName.Trim = PrimarySiteName Then
                        strdummy = SiteRow.SiteName
                        BoundeZONELocation = SiteRow._Region
                        ' Exit For keeps the first match; later category-17 rows with the same
                        ' name are ignored.
                        Exit For
                    End If
                End If
            Next

            ' With no matching row, or a match whose region is empty, both later passes are
            ' skipped, and the Update below saves no region changes from this handler.
            If Not String.IsNullOrEmpty(BoundeZONELocation) Then
                ' Second pass: i counts every row, not only those with category 32 or more, so
                ' intRowPosition is a 1-based position in the whole table. The row at that
                ' position gets the region only if its category is 32 or more. Otherwise no row
                ' matches, SitePrefix stays empty, and the third pass changes nothing.
                i = 0
                For Each SiteRow As Database1DataSet.SiteLocationRow In MyData.Rows
                    i = i + 1
                    If ReadSiteCategory(SiteRow.SiteCategories, "SiteCategories") >= 32 Then
                        If i = intRowPosition Then
                            SiteRow._Region = BoundeZONELocation

                            ' SitePrefix is the chosen column's name up to, but not including, its
                            ' last dash; for example, "NORTH-12-B" gives "NORTH-12". A name with
                            ' no dash leaves SitePrefix empty, and the third pass then changes
                            ' nothing.
                            If siteLetters = "A" And Not String.IsNullOrEmpty(SiteRow.SiteName1) And SiteRow.SiteName1.Contains("-") Then
                                SitePrefix = SiteRow.SiteName1.Remove(SiteRow.SiteName1.LastIndexOf("-"))
                            End If
                            If siteLetters = "B" And Not String.IsNullOrEmpty(SiteRow.SiteName2) And SiteRow.SiteName2.Contains("-") Then
                                SitePrefix = SiteRow.SiteName2.Remove(SiteRow.SiteName2.LastIndexOf("-"))
                            End If
                            If siteLetters = "C" And Not String.IsNullOrEmpty(SiteRow.SiteName3) And SiteRow.SiteName3.Contains("-") Then
                                SitePrefix = SiteRow.SiteName3.Remove(SiteRow.SiteName3.LastIndexOf("-"))
                            End If
                            If siteLetters = "D" And Not String.IsNullOrEmpty(SiteRow.SiteName4) And SiteRow.SiteName4.Contains("-") Then
                                SitePrefix = SiteRow.SiteName4.Remove(SiteRow.SiteName4.LastIndexOf("-"))
                            End If
                            If siteLetters = "E" And Not String.IsNullOrEmpty(SiteRow.SiteName5) And SiteRow.SiteName5.Contains("-") Then
                                SitePrefix = SiteRow.SiteName5.Remove(SiteRow.SiteName5.LastIndexOf("-"))
                            End If
                            ' Stops at the row at intRowPosition whether or not a prefix was
                            ' found.
                            Exit For
                        End If
                    End If

                Next
                ' Third pass: every row with category 32 or more gets the region when any of its
                ' five names, cut at its last dash, equals SitePrefix. With SitePrefix "NORTH-12",
                ' a row whose SiteName3 is "NORTH-12-A" is updated, while "NORTH-120-A" (prefix
                ' "NORTH-120") is not. The edited row matches itself and gets the same region
                ' again.
                i = 0

                For Each SiteRow As Database1DataSet.SiteLocationRow In MyData.Rows
                    i = i + 1
                    If ReadSiteCategory(SiteRow.SiteCategories, "SiteCategories") >= 32 Then
                        ' Each of the five names is tested on its own; one matching name is
                        ' enough, and several matches assign the same region.
                        If Not String.IsNullOrEmpty(SiteRow.SiteName1) And Not SitePrefix = "" And Not BoundeZONELocation = "" And SiteRow.SiteName1.Contains("-") Then
                            If SiteRow.SiteName1.Remove(SiteRow.SiteName1.LastIndexOf("-")) = SitePrefix Then
                                SiteRow._Region = BoundeZONELocation
                            End If
                        End If
                        If Not String.IsNullOrEmpty(SiteRow.SiteName2) And Not SitePrefix = "" And Not BoundeZONELocation = "" And SiteRow.SiteName2.Contains("-") Then
                            If SiteRow.SiteName2.Remove(SiteRow.SiteName2.LastIndexOf("-")) = SitePrefix Then
                                SiteRow._Region = BoundeZONELocation
                            End If
                        End If
                        If Not String.IsNullOrEmpty(SiteRow.SiteName3) And Not SitePrefix = "" And Not BoundeZONELocation = "" And SiteRow.SiteName3.Contains("-") Then
                            If SiteRow.SiteName3.Remove(SiteRow.SiteName3.LastIndexOf("-")) = SitePrefix Then
                                SiteRow._Region = BoundeZONELocation
                            End If
                        End If
                        If Not String.IsNullOrEmpty(SiteRow.SiteName4) And Not SitePrefix = "" And Not BoundeZONELocation = "" And SiteRow.SiteName4.Contains("-") Then
                            If SiteRow.SiteName4.Remove(SiteRow.SiteName4.LastIndexOf("-")) = SitePrefix Then
                                SiteRow._Region = BoundeZONELocation
                            End If
                        End If
                        If Not String.IsNullOrEmpty(SiteRow.SiteName5) And Not SitePrefix = "" And Not BoundeZONELocation = "" And SiteRow.SiteName5.Contains("-") Then
                            If SiteRow.SiteName5.Remove(SiteRow.SiteName5.LastIndexOf("-")) = SitePrefix Then
                                SiteRow._Region = BoundeZONELocation
                            End If
                        End If
                    End If
                Next
            End If

            ' Writes the changed rows back to the database; this runs even when the first pass
            ' found no region.
            MyAdapter.Update(MyData)


        ElseIf mCurrentSolutionID = 8 And multistop = False Then
            ' Reached only when the solution is 8, mRouting is True and multistop is False.
            ' Nothing is reloaded or saved here; the flags are set for routing code elsewhere to
            ' use.
            OptimizeSplitLoadsOn = True
            mRoutingEdit = True
            lstSites.ClearSelected()
        Else
            ' Any other solution ID, or 8 with both mRouting and multistop True, clears the list
            ' items and reruns simulation.
            lstSites.Items.Clear()
            Call simulation()
        End If
        ' Runs after every branch, so these two controls are always hidden once the refresh
        ' finishes.
        PictureBox2.Visible = False
        Label8.Visible = False

    End Sub


End Class
