' Splits a from-zip and a to-zip value into begin and end bounds of a range and returns the four
' bounds in one array. Each value is read either as a begin-hyphen-end pair padded to fixed
' widths, or as ten undivided characters cut five and five. A value already ten characters long
' with its last hyphen at index 5, or any shape not covered, leaves the matching bound parameters
' as the caller passed them, so those act as defaults.
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb

Imports VA = Microsoft.VisualBasic.PowerPacks.Vs
Imports System.Data.SqlServerCe


Partial Module GeneralFunctions


    Private Function ZoneRates(ByVal FromZipCode As String, ByVal ToZipCode As String, ByVal BeginFromZipCode As String, ByVal EndFromZipCode As String, ByVal BeginToZipCode As String, ByVal EndToZipCode As String) As String()


        ' Eleven slots, 0 to 10; only 1 to 4 are filled, and the rest stay Nothing.
        Dim ZRates(10) As String

        Dim lngth As Int32 = 0


        ' Parsing runs only for values that are not already ten characters with the last hyphen at
        ' index 5.
        If FromZipCode.Length <> 10 Or FromZipCode.Contains("-") = False Or FromZipCode.Substring(0).LastIndexOfAny("-") <> 5 Then

            lngth = 0

            If FromZipCode.Trim.Contains("-") = True Then

                lngth = FromZipCode.Substring(0).LastIndexOfAny("-")

                ' Begin keeps everything before the last hyphen, trimmed: "5-7" gives "5", which
                ' is padded below to "005".
                BeginFromZipCode = FromZipCode.Substring(0).Remove(lngth, FromZipCode.Substring(0).Length - lngth).Trim

                If BeginFromZipCode.Length = 1 Then
                    BeginFromZipCode = "00" & BeginFromZipCode
                End If

                EndFromZipCode = FromZipCode.Substring(lngth + 1).Trim

                ' A one-digit end becomes "00" plus the digit plus "99", and a three-digit end
                ' gains "99", so "5-7" ends "00799" and "100-199" ends "19999".
                If EndFromZipCode.Length = 1 Then EndFromZipCode = "00" & EndFromZipCode & "99"
                If EndFromZipCode.Length = 3 Then EndFromZipCode = EndFromZipCode & "99"

                Rem format chk

                If BeginFromZipCode.Length > 0 And EndFromZipCode.Length > 0 _
                    AndAlso Not ((BeginFromZipCode.Substring(0)(0) >= "0" And BeginFromZipCode.Substring(0)(0) <= "9") _
                    And (EndFromZipCode.Substring(0)(0) >= "0" And EndFromZipCode.Substring(0)(0) <= "9")) Then

                    ' Both bounds are blanked when both are non-empty and either one does not
                    ' start with a digit; an empty bound skips this check.
                    BeginFromZipCode = ""

                    EndFromZipCode = ""

                End If


            Else
                If FromZipCode.Trim.Length >= 10 Then

                    ' Without a hyphen, a value of ten or more characters is cut into characters
                    ' 0-4 and 5-9: "1234567890" gives "12345" and "67890". Shorter values leave
                    ' both bounds untouched.
                    BeginFromZipCode = FromZipCode.Substring(0)(0) & FromZipCode.Substring(0)(1) & FromZipCode.Substring(0)(2) & FromZipCode.Substring(0)(3) & FromZipCode.Substring(0)(4)
                    EndFromZipCode = FromZipCode.Substring(0)(5) & FromZipCode.Substring(0)(6) & FromZipCode.Substring(0)(7) & FromZipCode.Substring(0)(8) & FromZipCode.Substring(0)(9)

                End If

            End If

        End If


        ' The destination value goes through the same parsing and writes the To bounds.
        If ToZipCode.Length <> 10 Or ToZipCode.Contains("-") = False Or ToZipCode.Substring(0).LastIndexOfAny("-") <> 5 Then

            lngth = 0


            If ToZipCode.Trim.Contains("-") = True Then

                lngth = ToZipCode.Substring(0).LastIndexOfAny("-")

                BeginToZipCode = ToZipCode.Substring(0).Remove(lngth, ToZipCode.Substring(0).Length - lngth).Trim

                If BeginToZipCode.Length = 1 Then
                    BeginToZipCode = "00" & BeginToZipCode
                End If

                EndToZipCode = ToZipCode.Substring(lngth + 1).Trim

                If EndToZipCode.Length = 1 Then EndToZipCode = "00" & EndToZipCode & "99"
                If EndToZipCode.Length = 3 Then EndToZipCode = EndToZipCode & "99"

                Rem format chk

                If BeginToZipCode.Length > 0 And EndToZipCode.Length > 0 _
                    AndAlso Not ((BeginToZipCode.Substring(0)(0) >= "0" And BeginToZipCode.Substring(0)(0) <= "9") _
                    And (EndToZipCode.Substring(0)(0) >= "0" And EndToZipCode.Substring(0)(0) <= "9")) Then

                    BeginToZipCode = ""

                    EndToZipCode = ""

                End If


            Else
                If ToZipCode.Trim.Length >= 10 Then

                    BeginToZipCode = ToZipCode.Substring(0)(0) & ToZipCode.Substring(0)(1) & ToZipCode.Substring(0)(2) & ToZipCode.Substring(0)(3) & ToZipCode.Substring(0)(4)
                    EndToZipCode = ToZipCode.Substring(0)(5) & ToZipCode.Substring(0)(6) & ToZipCode.Substring(0)(7) & ToZipCode.Substring(0)(8) & ToZipCode.Substring(0)(9)

                End If

            End If

        End If

        ' The order is from-begin, from-end, to-begin, to-end. The parameters are ByVal, so this
        ' array is the only way the parsed values reach the caller.
        ZRates(1) = BeginFromZipCode
        ZRates(2) = EndFromZipCode
        ZRates(3) = BeginToZipCode
        ZRates(4) = EndToZipCode

        ZoneRates = ZRates

    End Function


End Module
