Partial Public Class SiteList
    Inherits UserControl

    ''' <summary>
    ''' Parses a from code and a to code, each either a single postal code or a dash-separated
    ''' range, into begin and end bounds, and returns them in slots 1 to 4 in the order from-begin,
    ''' from-end, to-begin, to-end. Each code goes through the same steps on its own: split at the
    ''' last dash or into two five-character halves, pad short parts, then clear both parts when
    ''' either starts with a non-digit. The four begin and end arguments are ByVal defaults, so a
    ''' code that is not split keeps its passed-in bounds. The numeric check at the end decides
    ''' whether any slot is filled at all.
    ''' </summary>
    Private Function ZoneRates(ByVal FromZipCode As String, ByVal ToZipCode As String, _
                               ByVal BeginFromZipCode As String, ByVal EndFromZipCode As String, ByVal BeginToZipCode As String, ByVal EndToZipCode As String) As String()
        ' Holds 11 slots (0 to 10); only slots 1 to 4 are ever filled here, and each stays Nothing
        ' unless the final check passes.
        Dim ZoneInfo(10) As String
        ' A 10-character value with its dash at index 5 is not split, so the passed-in begin and
        ' end values come back unchanged.
        If Not (FromZipCode.Length = 10 And FromZipCode.Contains("-") _
            And FromZipCode.Substring(0).LastIndexOfAny(CType("-", Char())) = 5) Then
            Dim DashPositionBegin As Integer = 0
            If FromZipCode.Trim.Contains("-") = True Then
                ' The split is at the last dash, so "1-2-3" gives a begin of "1-2". That begin
                ' later fails the numeric check and leaves every slot unset.
                DashPositionBegin = FromZipCode.Substring(0).LastIndexOfAny(CType("-", Char()))
                ' Keeps the text before the last dash, so "123-456" gives "123".
                BeginFromZipCode = FromZipCode.Substring(0).Remove(DashPositionBegin, (FromZipCode.Substring(0).Length - DashPositionBegin)).Trim
                ' A one-digit begin such as "5" becomes "005". A begin of two or more digits is
                ' kept as typed.
                If BeginFromZipCode.Length = 1 Then BeginFromZipCode = "00" & BeginFromZipCode
                EndFromZipCode = FromZipCode.Substring(DashPositionBegin + 1).Trim
                ' Widens the end of the range, e.g. "5" becomes "00599" and "456" becomes "45699".
                If EndFromZipCode.Length = 1 Then EndFromZipCode = "00" & EndFromZipCode & "99"
                ' This runs after the one-digit case, which already yields five characters, so an
                ' end is never padded twice. Two-digit and four-digit ends are not widened.
                If EndFromZipCode.Length = 3 Then EndFromZipCode = EndFromZipCode & "99"
                ' Only the first character of each part is checked; if either starts with a
                ' non-digit, both are cleared.
                If BeginFromZipCode.Length > 0 And EndFromZipCode.Length > 0 AndAlso _
                        Not (BeginFromZipCode.Substring(0)(0) >= "0" And BeginFromZipCode.Substring(0)(0) <= "9" And _
                        EndFromZipCode.Substring(0)(0) >= "0" And EndFromZipCode.Substring(0)(0) <= "9") Then
                    ' Cleared parts are empty strings, and the final check accepts empty strings,
                    ' so this alone does not block the result.
                    BeginFromZipCode = "" : EndFromZipCode = ""
                End If
            ElseIf FromZipCode.Trim.Length >= 10 Then
                ' A dash-free code of ten or more characters is read as two five-character halves.
                ' For example, "1234567890" gives "12345" and "67890", and any characters past the
                ' tenth are ignored. A shorter dash-free code keeps the passed-in bounds.
                BeginFromZipCode = FromZipCode.Substring(0)(0) & FromZipCode.Substring(0)(1) & FromZipCode.Substring(0)(2) & FromZipCode.Substring(0)(3) & FromZipCode.Substring(0)(4)
                EndFromZipCode = FromZipCode.Substring(0)(5) & FromZipCode.Substring(0)(6) & FromZipCode.Substring(0)(7) & FromZipCode.Substring(0)(8) & FromZipCode.Substring(0)(9)
            End If
        End If
        ' The to code follows exactly the same formats, padding and first-character check as the
        ' from code.
        If Not (ToZipCode.Length = 10 And ToZipCode.Contains("-") _
                And ToZipCode.Substring(0).LastIndexOfAny(CType("-", Char())) = 5) Then
            Dim DashPosition As Integer = 0
            If ToZipCode.Trim.Contains("-") = True Then
                DashPosition = ToZipCode.Substring(0).LastIndexOfAny(CType("-", Char()))
                BeginToZipCode = ToZipCode.Substring(0).Remove(DashPosition, (ToZipCode.Substring(0).Length - DashPosition)).Trim

                If BeginToZipCode.Length = 1 Then BeginToZipCode = "00" & BeginToZipCode
                EndToZipCode = ToZipCode.Substring(DashPosition + 1).Trim
                If EndToZipCode.Length = 1 Then EndToZipCode = "00" & EndToZipCode & "99"
                If EndToZipCode.Length = 3 Then EndToZipCode = EndToZipCode & "99"
                If BeginToZipCode.Length > 0 And EndToZipCode.Length > 0 AndAlso _
                    Not (BeginToZipCode.Substring(0)(0) >= "0" And BeginToZipCode.Substring(0)(0) <= "9" And _
                    EndToZipCode.Substring(0)(0) >= "0" And EndToZipCode.Substring(0)(0) <= "9") Then
                    BeginToZipCode = "" : EndToZipCode = ""
                End If

            ElseIf ToZipCode.Trim.Length >= 10 Then
                BeginToZipCode = ToZipCode.Substring(0)(0) & ToZipCode.Substring(0)(1) & ToZipCode.Substring(0)(2) & ToZipCode.Substring(0)(3) & ToZipCode.Substring(0)(4)
                EndToZipCode = ToZipCode.Substring(0)(5) & ToZipCode.Substring(0)(6) & ToZipCode.Substring(0)(7) & ToZipCode.Substring(0)(8) & ToZipCode.Substring(0)(9)
            End If
        End If
        ' One non-numeric, non-empty part leaves all four slots unset.
        If (IsNumeric(BeginFromZipCode) = True Or BeginFromZipCode = "") And _
        (IsNumeric(EndFromZipCode) = True Or EndFromZipCode = "") And _
        (IsNumeric(BeginToZipCode) = True Or BeginToZipCode = "") And _
        (IsNumeric(EndToZipCode) = True Or EndToZipCode = "") Then
            ZoneInfo(1) = BeginFromZipCode
            ZoneInfo(2) = EndFromZipCode
            ZoneInfo(3) = BeginToZipCode
            ZoneInfo(4) = EndToZipCode
        End If
        Return ZoneInfo
    End Function
End Class
