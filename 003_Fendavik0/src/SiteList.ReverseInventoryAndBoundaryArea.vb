' Two private SiteList helpers that share no state and need no call order. ReverseInventory turns
' a one-character code back into its position in a fixed 91-entry table of letters, digits and
' punctuation. testBoundaryArea reports whether a coordinate pair falls inside a square window
' centred on a boundary point.
Imports System.Drawing.Printing
Imports System.Math
Imports System.Data.SqlServerCe

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Returns the table index of the trimmed code, so "b" gives 28. A code that matches no entry
    ''' returns 0, the same value as "?", so the two cannot be told apart. indexInvCC must not be
    ''' Nothing, because Trim is called on it.
    ''' </summary>
    Private Function ReverseInventory(ByVal indexInvCC As String) As Integer

        Dim InvCCArr(90) As String
        Dim iInvCC As Integer
        Dim RevIndex As Integer
        '-----
        '-----INITIALISE INVCC COUNTER ARRAY-----
        InvCCArr(0) = "?" '0
        InvCCArr(1) = "A" '1
        InvCCArr(2) = "B" '2
        InvCCArr(3) = "C" '3
        InvCCArr(4) = "D" '4
        InvCCArr(5) = "E" '5
        InvCCArr(6) = "F" '6
        InvCCArr(7) = "G" '7
        InvCCArr(8) = "H" '8
        InvCCArr(9) = "I" '9
        InvCCArr(10) = "J" '10
        InvCCArr(11) = "K" '11
        InvCCArr(12) = "L" '12
        InvCCArr(13) = "M" '13
        InvCCArr(14) = "N" '14
        InvCCArr(15) = "O" '15
        InvCCArr(16) = "P" '16
        InvCCArr(17) = "Q" '17
        InvCCArr(18) = "R" '18
        InvCCArr(19) = "S" '19
        InvCCArr(20) = "T" '20
        InvCCArr(21) = "U" '21
        InvCCArr(22) = "V" '22
        InvCCArr(23) = "W" '23
        InvCCArr(24) = "X" '24
        InvCCArr(25) = "Y" '25
        InvCCArr(26) = "Z" '26

        InvCCArr(27) = "a" '27
        InvCCArr(28) = "b" '28
        InvCCArr(29) = "c" '29
        InvCCArr(30) = "d" '30
        InvCCArr(31) = "e" '31
        InvCCArr(32) = "f" '32
        InvCCArr(33) = "g" '33
        InvCCArr(34) = "h" '34
        InvCCArr(35) = "i" '35
        InvCCArr(36) = "j" '36
        InvCCArr(37) = "k" '37
        InvCCArr(38) = "l" '38
        InvCCArr(39) = "m" '39
        InvCCArr(40) = "n" '40
        InvCCArr(41) = "o" '41
        InvCCArr(42) = "p" '42
        InvCCArr(43) = "q" '43
        InvCCArr(44) = "r" '44
        InvCCArr(45) = "s" '45
        InvCCArr(46) = "t" '46
        InvCCArr(47) = "u" '47
        InvCCArr(48) = "v" '48
        InvCCArr(49) = "w" '49
        InvCCArr(50) = "x" '50
        InvCCArr(51) = "y" '51
        InvCCArr(52) = "z" '52

        ' Digits follow the lowercase letters and there is no "0" entry, so "1" maps to 53, not 1.
        InvCCArr(53) = "1"
        InvCCArr(54) = "2"
        InvCCArr(55) = "3"
        InvCCArr(56) = "4"
        InvCCArr(57) = "5"
        InvCCArr(58) = "6"
        InvCCArr(59) = "7"
        InvCCArr(60) = "8"
        InvCCArr(61) = "9"
        InvCCArr(62) = "@"
        InvCCArr(63) = "#"
        InvCCArr(64) = "$"
        InvCCArr(65) = "%"
        InvCCArr(66) = "^"
        InvCCArr(67) = "&"
        InvCCArr(68) = "*"
        InvCCArr(69) = "("
        InvCCArr(70) = ")"
        InvCCArr(71) = "_"
        InvCCArr(72) = "+"
        InvCCArr(73) = "-"
        InvCCArr(74) = "="
        InvCCArr(75) = "{"
        InvCCArr(76) = "}"
        InvCCArr(77) = "["
        InvCCArr(78) = "]"
        InvCCArr(79) = "\"
        InvCCArr(80) = "|"
        InvCCArr(81) = ","
        InvCCArr(82) = "."
        InvCCArr(83) = "/"
        InvCCArr(84) = ":"
        InvCCArr(85) = "~"
        InvCCArr(86) = "`"
        InvCCArr(87) = "!"
        InvCCArr(88) = "<"
        InvCCArr(89) = ">"
        InvCCArr(90) = ";"
        'apostrophe not included in count encoding due to SQL issues

        '-----
        iInvCC = 0
        RevIndex = 0
        ' The entries are distinct, so at most one can match, and the loop stops at the first hit.
        ' Input of more than one character never matches and yields 0.
        For iInvCC = 0 To UBound(InvCCArr)
            If indexInvCC.Trim = InvCCArr(iInvCC) Then
                RevIndex = iInvCC
                Exit For
            End If
        Next

        Return RevIndex
    End Function

    ''' <summary>
    ''' Both coordinates are multiplied by 60, but Boundaryarea is not, so it is a half-width in the
    ''' scaled units. For example, BoundaryLat 51.5 with Boundaryarea 30 gives a window of 3060 to
    ''' 3120, which accepts RowLat values from 51.0 to 52.0. Any testType other than 1 or 0 leaves
    ''' the result unassigned, so the function returns 0.
    ''' </summary>
    Private Function testBoundaryArea(ByVal testType As Integer, ByVal RowLat As String, ByVal RowLong As String, ByVal BoundaryLat As String, ByVal BoundaryLong As String, ByVal Boundaryarea As String) As Integer


        '---Test BoundaryArea: Value=1 for grid reference within boundary area; Value=0 Outside boundary area
        If testType = 1 Then '---test site within boundary
            ' If any CDec fails, for example on empty or non-numeric text, the exception is caught
            ' and the site counts as outside.
            Try
                ' All four edges are inclusive. VB And does not short-circuit, so every conversion
                ' runs before the zero-string checks. Latitude "00000"/"000000" and longitude
                ' "000000"/"0000000" are treated as missing positions and return 0.
                If (CDec(RowLat) * 60) <= (CDec(BoundaryLat) * 60) + CDec(Boundaryarea) And (CDec(RowLat) * 60) >= (CDec(BoundaryLat) * 60) - CDec(Boundaryarea) And (CDec(RowLong) * 60) >= (CDec(BoundaryLong) * 60) - CDec(Boundaryarea) And (CDec(RowLong) * 60) <= (CDec(BoundaryLong) * 60) + CDec(Boundaryarea) And (RowLat.Trim <> "00000" And RowLat.Trim <> "000000" And RowLong.Trim <> "000000" And RowLong.Trim <> "0000000") Then
                    testBoundaryArea = 1
                Else
                    testBoundaryArea = 0
                End If
            Catch ex As Exception
                testBoundaryArea = 0
            End Try
        ElseIf testType = 0 Then '---test site outside boundary '-- NOT USED
            Try
                ' The same window test, but without the zero-string exclusion, so a point inside
                ' still returns 1.
                If (CDec(RowLat) * 60) <= (CDec(BoundaryLat) * 60) + CDec(Boundaryarea) And (CDec(RowLat) * 60) >= (CDec(BoundaryLat) * 60) - CDec(Boundaryarea) And (CDec(RowLong) * 60) >= (CDec(BoundaryLong) * 60) - CDec(Boundaryarea) And (CDec(RowLong) * 60) <= (CDec(BoundaryLong) * 60) + CDec(Boundaryarea) Then
                    testBoundaryArea = 1
                Else
                    testBoundaryArea = 0
                End If
            Catch ex As Exception
                testBoundaryArea = 0
            End Try
        End If

    End Function


End Class
