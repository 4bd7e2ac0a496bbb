' Turns what the user types in the region, product and number-of-sites boxes into form-level state
' (mDefaultRegion, mCurrentDisplayRegion, mCurrentDisplayProduct, mNumberSites), which other form
' code reads later. Status and alert text is posted through tsCurrentSolutionText. Every change to
' the sites box also checks the site limits, may switch the presort radio buttons, and reruns
' PreOpt_Sort_Routine. ReverseInventory maps a one-character code to its position in a fixed
' 91-entry table.
Option Explicit On

Imports System.Data.SqlClient
Imports Microsoft.SqlServer
Imports System.Data.OleDb
Imports System.DateTime
Imports System.TimeSpan
Imports System.Math
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region " Drop-down Entry fields+  "

    Private Sub txtDisplayRegion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisplayRegion.TextChanged

        If txtDisplayRegion.Text.Length > 0 Then
            ' A leading ">" or "?" marks a base region. It is stored in mDefaultRegion and the
            ' display filter is cleared, so no message is posted for that keystroke. The base
            ' value stays in place while later entries without the prefix fill
            ' mCurrentDisplayRegion.
            If txtDisplayRegion.Text.StartsWith(">") Or txtDisplayRegion.Text.StartsWith("?") Then
                mDefaultRegion = txtDisplayRegion.Text 'Base Region code used for Continuous Move
                mCurrentDisplayRegion = "" 'Clear the regular display Region code that will be used for display filters
            Else
                mCurrentDisplayRegion = txtDisplayRegion.Text
            End If
        Else
            ' An empty box resets both the base region and the display filter.
            mDefaultRegion = ""
            mCurrentDisplayRegion = txtDisplayRegion.Text
        End If

        If mCurrentDisplayRegion.Length > 0 Then
            ' A leading "*" is tested first. So "*NE" reports CONTAIN "NE", and "*NE*" also takes
            ' this branch and shows "NE*". "NE*" reports START WITH "NE".
            If mCurrentDisplayRegion.StartsWith("*") Then 'check for anywhere in the string wildcard characters 
                tsCurrentSolutionText("Msg", "                                                  Msg: Filter for all Sites that CONTAIN Region Code " + mCurrentDisplayRegion.TrimStart("*"c))
            ElseIf mCurrentDisplayRegion.EndsWith("*") Then 'check for begin wild card
                tsCurrentSolutionText("Msg", "                                                  Msg: Filter for all Sites that START WITH Region Code " + mCurrentDisplayRegion.TrimEnd("*"c))
            Else
                ' This branch is reached only for a plain code with an earlier base region still
                ' held. For example, after ">R1" and then "R2", mCurrentDisplayRegion is "R2", and
                ' the message names base "R1" with its prefix dropped by Substring(1). A lone ">"
                ' has length 1 and falls through to the singular-code message.
                If mDefaultRegion.Length > 1 AndAlso mDefaultRegion.StartsWith(">") Then
                    If mDefaultRegion.StartsWith(">") Then
                        tsCurrentSolutionText("Msg", "                                                  Msg: Continuous Move using base Region Code " + mDefaultRegion.Substring(1))
                    End If
                ElseIf mDefaultRegion.Length > 1 AndAlso mDefaultRegion.StartsWith("?") Then
                    If mDefaultRegion.StartsWith("?") Then
                        tsCurrentSolutionText("Msg", "                                                  Msg: Continuous Move using base Region Code " + mDefaultRegion.Substring(1))
                    End If
                Else 'No wild cards so set condition for a singular region code
                    tsCurrentSolutionText("Msg", "                                                  Msg: Filter for all Sites and Links with Region Code = " + mCurrentDisplayRegion)
                End If
            End If
        End If
    End Sub

    Private Sub txtDisplayProduct_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisplayProduct.TextChanged
        ' Stored as typed with no validation. Empty text clears the product filter value.
        mCurrentDisplayProduct = txtDisplayProduct.Text 'Send string to global for evaluation later
    End Sub

    Private Sub txtNumberSites_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumberSites.TextChanged

        Try

            ' A trailing "*" adds 1000 to the number as a flag. For example, "5*" gives
            ' mNumberSites = 1005. Text such as "abc*" makes CInt throw, and the Catch clears the
            ' box and sets mNumberSites to 0.
            If txtNumberSites.Text.Trim.Length > 1 And txtNumberSites.Text.Trim.Contains("*") Then 'Accept only a two character entry for now, number must be followed with an * 
                If CInt(txtNumberSites.Text.Trim.TrimEnd("*"c)) > 0 Then
                    If IsNumeric(txtNumberSites.Text.Trim.TrimEnd("*"c)) Then
                        mNumberSites = 1000 + CInt(txtNumberSites.Text.Trim.TrimEnd("*"c))
                    End If
                ElseIf txtNumberSites.Text.Trim = "*" Then 'This entry can be used to pre-calculate a suggested value but user will not enter this value. It would have to be automated else - set a default value here before posting.
                    mNumberSites = 1999 '999 (+1000) = Suggest the value = System Max
                Else
                    ' "0*" lands here. Clearing the box raises TextChanged again, this time with
                    ' empty text.
                    txtNumberSites.Text = ""
                End If
            ElseIf Not String.IsNullOrWhiteSpace(txtNumberSites.Text) And txtNumberSites.Text.Trim = "*" Then
                mNumberSites = 1999 '999 (+1000) = Suggest the value = System Max                    
            ElseIf IsNumeric(txtNumberSites.Text) Then
                ' A plain number is stored unflagged. The label is kept in step only while the
                ' value fits TrackBar3's range. For example, with a maximum of 500, "600" blanks
                ' lblNumberofSites.
                mNumberSites = CInt(txtNumberSites.Text)
                If CLng(txtNumberSites.Text) <= TrackBar3.Maximum Then
                    If txtNumberSites.Text <> lblNumberofSites.Text Then
                        lblNumberofSites.Text = txtNumberSites.Text
                    End If
                Else
                    lblNumberofSites.Text = ""
                End If
            End If

            ' Starred entries such as "5*" are not numeric, so they skip every limit and presort
            ' check below.
            If IsNumeric(txtNumberSites.Text) Then
                ' When mDemo is 1 or 3, the count is capped at 10. Writing "10" back into the box
                ' re-raises this handler, which then passes the cap.
                If (mDemo = 1 Or mDemo = 3) And CInt(txtNumberSites.Text) > 10 Then 'Don't allow user to enter number of sites > 10 in Basic or Demo versions. Alert user if they attempt to
                    Call tsCurrentSolutionText("Alert", "                                                  Alert:  'Number of Sites' is greater than 10. " + "'Demo and Basic Versions are restricted to 10 or fewer Distribution Sites.")
                    txtNumberSites.Text = CStr(10)
                    mNumberSites = 10
                    ' Item 6 of cbxDisplayOptions turns on the beep that accompanies each alert
                    ' here.
                    If cbxDisplayOptions.GetItemChecked(6) Then
                        My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Beep)
                    End If
                ElseIf Not radPreSortOFF.Checked And CInt(txtNumberSites.Text) > intPreSortA_B Then
                    If CInt(txtNumberSites.Text) > intPreSortA_B And Not radPreSortA.Checked Then
                        radPreSortB.Checked = True
                        Call tsCurrentSolutionText("Alert", "                                                  Alert:  'Number of Sites' is greater than " + intPreSortA_B.ToString + " 'Presort B' automatically turned ON in the Parameters/Network Optimization tab which may result in a faster, more accurate solution.")
                        If cbxDisplayOptions.GetItemChecked(6) Then
                            My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Beep)
                        End If
                    End If
                ElseIf CInt(txtNumberSites.Text) > intPreSortA_B Then
                    Call tsCurrentSolutionText("Alert", "                                                  Alert:  'Number of Sites' is greater than " + intPreSortA_B.ToString + " Checking 'Presort A or B' in the Parameters/Network Optimization tab may result in a faster, more accurate solution.")
                    If cbxDisplayOptions.GetItemChecked(6) Then
                        My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Beep)
                    End If
                End If
            End If

            ' i starts at 9999. Whatever value it holds after PreOpt_Sort_Routine is shown in
            ' lblIterations. This runs on every text change, including ones that set no new count.
            Dim i As Integer = 9999
            PreOpt_Sort_Routine(i)
            lblIterations.Text = i.ToString

        Catch ex As Exception
            ' Any exception in the checks above, such as CInt overflow on a long digit string,
            ' resets the box and the count. This also re-raises TextChanged with empty text.
            txtNumberSites.Text = ""
            mNumberSites = 0
        End Try

    End Sub

    Private Function ReverseInventory(ByVal indexInvCC As String) As Integer

        ' The array is sized 0 to 100, but only slots 0 to 90 are filled and searched.
        Dim InvCodes As String() = New String(0 To 100) {}
        InvCodes(0) = "?"  'Start with ? everything else is valid
        InvCodes(1) = "A"
        InvCodes(2) = "B"
        InvCodes(3) = "C"
        InvCodes(4) = "D"
        InvCodes(5) = "E"
        InvCodes(6) = "F"
        InvCodes(7) = "G"
        InvCodes(8) = "H"
        InvCodes(9) = "I"
        InvCodes(10) = "J"
        InvCodes(11) = "K"
        InvCodes(12) = "L"
        InvCodes(13) = "M"
        InvCodes(14) = "N"
        InvCodes(15) = "O"
        InvCodes(16) = "P"
        InvCodes(17) = "Q"
        InvCodes(18) = "R"
        InvCodes(19) = "S"
        InvCodes(20) = "T"
        InvCodes(21) = "U"
        InvCodes(22) = "V"
        InvCodes(23) = "W"
        InvCodes(24) = "X"
        InvCodes(25) = "Y"
        InvCodes(26) = "Z"
        InvCodes(27) = "a"
        InvCodes(28) = "b"
        InvCodes(29) = "c"
        InvCodes(30) = "d"
        InvCodes(31) = "e"
        InvCodes(32) = "f"
        InvCodes(33) = "g"
        InvCodes(34) = "h"
        InvCodes(35) = "i"
        InvCodes(36) = "j"
        InvCodes(37) = "k"
        InvCodes(38) = "l"
        InvCodes(39) = "m"
        InvCodes(40) = "n"
        InvCodes(41) = "o"
        InvCodes(42) = "p"
        InvCodes(43) = "q"
        InvCodes(44) = "r"
        InvCodes(45) = "s"
        InvCodes(46) = "t"
        InvCodes(47) = "u"
        InvCodes(48) = "v"
        InvCodes(49) = "w"
        InvCodes(50) = "x"
        InvCodes(51) = "y"
        InvCodes(52) = "z"
        InvCodes(53) = "1"
        InvCodes(54) = "2"
        InvCodes(55) = "3"
        InvCodes(56) = "4"
        InvCodes(57) = "5"
        InvCodes(58) = "6"
        InvCodes(59) = "7"
        InvCodes(60) = "8"
        InvCodes(61) = "9"
        InvCodes(62) = "@"
        InvCodes(63) = "#"
        InvCodes(64) = "$"
        InvCodes(65) = "%"
        InvCodes(66) = "^"
        InvCodes(67) = "&"
        InvCodes(68) = "*"
        InvCodes(69) = "("
        InvCodes(70) = ")"
        InvCodes(71) = "_"
        InvCodes(72) = "+"
        InvCodes(73) = "-"
        InvCodes(74) = "="
        InvCodes(75) = "{"
        InvCodes(76) = "}"
        InvCodes(77) = "["
        InvCodes(78) = "]"
        InvCodes(79) = "\"
        InvCodes(80) = "|"
        InvCodes(81) = ","
        InvCodes(82) = "."
        InvCodes(83) = "/"
        InvCodes(84) = ":"
        InvCodes(85) = "~"
        InvCodes(86) = "`"
        InvCodes(87) = "!"
        InvCodes(88) = "<"
        InvCodes(89) = ">"
        InvCodes(90) = ";"

        ' 999 is returned when nothing matches. This covers empty input, any code longer than one
        ' character, and characters outside the table.
        Dim index As Integer = 999

        For i As Integer = 0 To 90
            ' The input is trimmed before comparison and the first match wins. For example, " a "
            ' returns 27, "A" returns 1 and "?" returns 0.
            If indexInvCC.Trim = InvCodes(i) Then
                index = i
                Exit For
            End If
        Next
        ReverseInventory = index

    End Function
#End Region
End Class
