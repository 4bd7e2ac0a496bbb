' Checks a password of the form stored text plus one trailing marker character and turns that
' marker into a small integer code, or -1 when the password does not fit that form.
Option Strict Off
Option Explicit On

Imports System.Data.SqlServerCe
Imports Microsoft.VisualBasic.PowerPacks

Partial Module GeneralFunctions

    ''' <summary>
    ''' Both arguments are trimmed before comparison, so surrounding spaces are ignored, but the
    ''' password must be exactly the trimmed text plus one character; passing Nothing for either
    ''' argument throws.
    ''' </summary>
    Private Function PasswordTest(ByVal tstResult As String, ByVal tstPassword As String) As Integer
        ' Each marker appears in one test only, so at most one test can match. For example, text
        ' "abc" with password " abc# " trims to "abc#" and returns 1.
        If tstPassword.Trim = (tstResult.Trim & "%") Then Return 0
        If tstPassword.Trim = (tstResult.Trim & "$") Then Return 0
        If tstPassword.Trim = (tstResult.Trim & "#") Then Return 1
        If tstPassword.Trim = (tstResult.Trim & "*") Then Return 1
        If tstPassword.Trim = (tstResult.Trim & "&") Then Return 1
        If tstPassword.Trim = (tstResult.Trim & "@") Then Return 1
        If tstPassword.Trim = (tstResult.Trim & "u") Then Return 2
        If tstPassword.Trim = (tstResult.Trim & "r") Then Return 2
        If tstPassword.Trim = (tstResult.Trim & "v") Then Return 2
        If tstPassword.Trim = (tstResult.Trim & "y") Then Return 2
        If tstPassword.Trim = (tstResult.Trim & "<") Then Return 3
        If tstPassword.Trim = (tstResult.Trim & "p") Then Return 3
        If tstPassword.Trim = (tstResult.Trim & "s") Then Return 4
        If tstPassword.Trim = (tstResult.Trim & "q") Then Return 4
        If tstPassword.Trim = (tstResult.Trim & "!") Then Return 6
        If tstPassword.Trim = (tstResult.Trim & "/") Then Return 6
        If tstPassword.Trim = (tstResult.Trim & "?") Then Return 6
        If tstPassword.Trim = (tstResult.Trim & "+") Then Return 6
        If tstPassword.Trim = (tstResult.Trim & "c") Then Return 7
        If tstPassword.Trim = (tstResult.Trim & "b") Then Return 7
        If tstPassword.Trim = (tstResult.Trim & "e") Then Return 7
        If tstPassword.Trim = (tstResult.Trim & "o") Then Return 7
        If tstPassword.Trim = (tstResult.Trim & "d") Then Return 8
        If tstPassword.Trim = (tstResult.Trim & ">") Then Return 8
        If tstPassword.Trim = (tstResult.Trim & "h") Then Return 9
        If tstPassword.Trim = (tstResult.Trim & "n") Then Return 9
        ' Code 5 is tested after the higher codes, but the order has no effect because the markers
        ' are distinct.
        If tstPassword.Trim = (tstResult.Trim & "x") Then Return 5
        If tstPassword.Trim = (tstResult.Trim & "a") Then Return 5
        If tstPassword.Trim = (tstResult.Trim & "f") Then Return 5
        If tstPassword.Trim = (tstResult.Trim & "g") Then Return 5

        ' Reached on a wrong prefix, an unlisted marker, a missing marker or extra characters.
        Return -1

    End Function

End Module
