' Turns a five-digit integer into five "1" or "0" flags, shown in txtEditSiteName1 through
' txtEditSiteName5, one for each decimal place from ten-thousands down to units.
Imports System.Data.SqlServerCe

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Each place is isolated by dividing, rounding with CInt and subtracting the higher places.
    ''' CInt rounds to the nearest whole number, with halves going to even, rather than truncating.
    ''' For 10100 the boxes read 1, 0, 1, 0, 0.
    ''' </summary>
    Private Sub RatesCheckBox(ByVal LSZipLocID As Integer)

        ' 012345
        ' 111111
        If CInt(LSZipLocID / 10000) = 1 Then
            txtEditSiteName1.Text = "1"
        Else
            txtEditSiteName1.Text = "0"
        End If

        ' 012345
        '  11111
        If CInt((LSZipLocID - CInt(LSZipLocID / 10000) * 10000) / 1000) = 1 Then
            txtEditSiteName2.Text = "1"
        Else
            txtEditSiteName2.Text = "0"
        End If

        ' 012345
        '   1111
        Dim digit3Rest As Integer = LSZipLocID - CInt(LSZipLocID / 10000) * 10000
        ' Strips the ten-thousands and thousands before reading the hundreds; for 11111, 1111
        ' becomes 111, and 111/100 rounds to 1.
        If CInt((digit3Rest - CInt(digit3Rest / 1000) * 1000) / 100) = 1 Then
            txtEditSiteName3.Text = "1"
        Else
            txtEditSiteName3.Text = "0"
        End If

        ' 012345
        '    111
        Dim digit4Rest As Integer = LSZipLocID - CInt(LSZipLocID / 10000) * 10000
        Dim digit4Rest2 As Integer = digit4Rest - CInt(digit4Rest / 1000) * 1000
        If CInt((digit4Rest2 - CInt(digit4Rest2 / 100) * 100) / 10) = 1 Then
            txtEditSiteName4.Text = "1"
        Else
            txtEditSiteName4.Text = "0"
        End If

        ' 012345
        '     11
        Dim digit5Rest As Integer = LSZipLocID - CInt(LSZipLocID / 10000) * 10000
        Dim digit5Rest2 As Integer = digit5Rest - CInt(digit5Rest / 1000) * 1000
        Dim digit5Rest3 As Integer = digit5Rest2 - CInt(digit5Rest2 / 100) * 100
        ' The units place needs no final division: after removing the tens, the remainder is
        ' compared to 1 directly, so for 11111 this is 11 - 10 = 1.
        If digit5Rest3 - CInt(digit5Rest3 / 10) * 10 = 1 Then
            txtEditSiteName5.Text = "1"
        Else
            txtEditSiteName5.Text = "0"
        End If

    End Sub

End Class
