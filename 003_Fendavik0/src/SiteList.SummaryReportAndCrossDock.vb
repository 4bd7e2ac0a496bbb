' Builds a plain-text block of service metrics for either a simulation ("Sim") or an optimisation
' run and appends it to the matching report string, and decides whether a source region may link
' to a cross-dock region. The report routine reads five per-product values from one of two label
' sets chosen by type. It weights each product's lead time by that value divided by the product's
' default ship unit, then writes tab-separated rows padded to a fixed width. It reads and writes
' class-level members such as decSvc, mDefaultShipUnit, mProductID, padSummary, dotMiKm and
' ModeSpeed. The cross-dock check compares trimmed region codes, treating a trailing "*" as a
' prefix wildcard.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub ShowSiteDetailsEventHandler(ByVal SiteID As Integer)

    Private Enum CategoryValues
        Defaults = 1
        Selected = 1
        Supplier = 2
        XDock = 4
        Port = 8
        Intermodal = 10
        Whse = 14
        DC = 16
        Vehicles = 24
        Metrics = 26
        Parameters = 27
        Customer = 32
    End Enum

    ''' <summary>
    ''' A type other than "Sim" or "Opt" reads every product value as 0 and still appends to the
    ''' optimisation report.
    ''' </summary>
    Private Sub txtSummaryReport(ByVal type As String, ByVal strSvcLevel As String, ByVal PieChartSrv0 As Long, ByVal PieChartSrv1 As Long, ByVal PieChartSrv2 As Long, ByVal PieChartSrv3 As Long, ByVal lblCustomers As String, ByVal strSrvRadius As String, ByVal intViolations As Integer, ByVal SvcStd1 As String, ByVal SvcStd2 As String, ByVal SvcStd3 As String, ByVal SvcStd4 As String, ByVal SvcStd5 As String, ByVal AWD1 As String, ByVal AWD2 As String, ByVal AWD3 As String, ByVal AWD4 As String, ByVal AWD5 As String, ByVal prdta As Boolean, ByVal prdtb As Boolean, ByVal prdtc As Boolean, ByVal prdtd As Boolean, ByVal prdte As Boolean)

        '*******************************************************************************************
        'VALIDATE LeadTime  
        'Lead Time : based on product structure for product A, B, C, D, or E.
        '===============================================================
        '  Write Summary Report and Save to string variable
        '===============================================================

        Dim txtSummary As String = ""

        Dim strSrvLevel(5) As String
        Dim TotalLT As Decimal
        Dim intPad As Integer
        Dim decServLevel(5) As Decimal

        ' Character offset into lblCustomers where the customer count is expected when Service %
        ' is computed below.
        If type = "Sim" Then
            intPad = 33
        Else
            intPad = 36
        End If

        ' Products A to E read Label152 to Label156 for "Sim" and Label62 to Label66 for "Opt";
        ' non-numeric text gives 0.
        If IsNumeric(Label152.Text) And type = "Sim" Then
            decServLevel(1) = CDec(Label152.Text)
        ElseIf IsNumeric(Label62.Text) And type = "Opt" Then
            decServLevel(1) = CDec(Label62.Text)
        Else
            decServLevel(1) = 0
        End If


        If IsNumeric(Label153.Text) And type = "Sim" Then
            decServLevel(2) = CDec(Label153.Text)
        ElseIf IsNumeric(Label63.Text) And type = "Opt" Then
            decServLevel(2) = CDec(Label63.Text)
        Else
            decServLevel(2) = 0
        End If

        If IsNumeric(Label154.Text) And type = "Sim" Then
            decServLevel(3) = CDec(Label154.Text)
        ElseIf IsNumeric(Label64.Text) And type = "Opt" Then
            decServLevel(3) = CDec(Label64.Text)
        Else
            decServLevel(3) = 0
        End If

        If IsNumeric(Label155.Text) And type = "Sim" Then
            decServLevel(4) = CDec(Label155.Text)
        ElseIf IsNumeric(Label65.Text) And type = "Opt" Then
            decServLevel(4) = CDec(Label65.Text)
        Else
            decServLevel(4) = 0
        End If

        If IsNumeric(Label156.Text) And type = "Sim" Then
            decServLevel(5) = CDec(Label156.Text)
        ElseIf IsNumeric(Label66.Text) And type = "Opt" Then
            decServLevel(5) = CDec(Label66.Text)
        Else
            decServLevel(5) = 0
        End If

        ' Weighted average lead time: with A value 100, ship unit 10, lead "2" and B value 60,
        ' ship unit 6, lead "5", both weights are 10, so TotalLT is 20, the products are 20 and
        ' 50, and the average is 70 / 20 = "3.5".
        TotalLT = 0
        For i As Integer = 1 To 5
            ' A blank product ID includes all five products; otherwise only flagged ones. Skipped
            ' products leave their decSvc entry unchanged, and the average below still adds all
            ' five entries.
            If mProductID.Trim = "" Or (i = 1 And prdta) Or (i = 2 And prdtb) Or (i = 3 And prdtc) Or (i = 4 And prdtd) Or (i = 5 And prdte) Then
                If i = 1 Then
                    strSrvLevel(i) = SvcStd1
                End If
                If i = 2 Then
                    strSrvLevel(i) = SvcStd2
                End If
                If i = 3 Then
                    strSrvLevel(i) = SvcStd3
                End If
                If i = 4 Then
                    strSrvLevel(i) = SvcStd4
                End If

                If i = 5 Then
                    strSrvLevel(i) = SvcStd5
                End If

                ' An empty lead time becomes "0" so CDec below has a number; non-numeric text
                ' would still make CDec throw.
                If String.IsNullOrEmpty(strSrvLevel(i)) Then strSrvLevel(i) = "0"

                ' decSvc(i) first holds the weight (value / ship unit) so it can be added to
                ' TotalLT. It is then overwritten with weight × lead time. A ship unit of zero or
                ' less gives 0 instead of dividing.
                If mDefaultShipUnit(i) > 0 Then
                    decSvc(i) = decServLevel(i) / mDefaultShipUnit(i)
                Else
                    decSvc(i) = 0
                End If

                TotalLT += decSvc(i)

                If mDefaultShipUnit(i) > 0 Then
                    decSvc(i) = (CDec(strSrvLevel(i)) * decServLevel(i)) / mDefaultShipUnit(i)
                Else
                    decSvc(i) = 0
                End If
            End If
        Next

        ' With no positive total weight the average is shown as "0".
        If TotalLT > 0 Then
            strSrvLevel(0) = ((decSvc(1) + decSvc(2) + decSvc(3) + decSvc(4) + decSvc(5)) / TotalLT).ToString("###.#")
        Else
            strSrvLevel(0) = "0"
        End If
        txtSummary += vbCr & vbLf & vbCr & vbLf & "SERVICE LEVEL ... ".PadRight(padSummary) & vbTab & vbTab & vbTab & vbTab & _
            "Average".PadLeft(12) & vbTab & _
            "A".PadLeft(12) & vbTab & _
            "B".PadLeft(12) & vbTab & _
            "C".PadLeft(12) & vbTab & _
            "D".PadLeft(12) & vbTab & _
            "E".PadLeft(12) & vbCr & vbLf & vbCr & vbLf

        ' The product columns print the raw SvcStd strings, so an empty lead time stays blank here
        ' even though it counted as 0 above.
        txtSummary += vbCr & vbLf & "  Lead Time (days): ".PadRight(padSummary) & vbTab & vbTab & vbTab & vbTab & strSrvLevel(0).PadLeft(12) & vbTab & _
            SvcStd1.PadLeft(12) & vbTab & _
            SvcStd2.PadLeft(12) & vbTab & _
            SvcStd3.PadLeft(12) & vbTab & _
            SvcStd4.PadLeft(12) & vbTab & _
            SvcStd5.PadLeft(12)

        ' Ten spaces fill the Average column, since no average distance is written.
        txtSummary += vbCr & vbLf & ("  Average Weighted Distance (AWD) " & dotMiKm & ": ").PadRight(padSummary) & vbTab & vbTab & vbTab & vbTab & "          " & vbTab & _
            AWD1.PadLeft(12) & vbTab & _
            AWD2.PadLeft(12) & vbTab & _
            AWD3.PadLeft(12) & vbTab & _
            AWD4.PadLeft(12) & vbTab & _
            AWD5.PadLeft(12)

        txtSummary += vbCr & vbLf & "  Delivery Time Chart: ".PadRight(padSummary) & vbTab & vbTab & vbTab & vbTab & (ModeSpeed(4).ToString("###") & " " & dotMiKm).PadLeft(13)
        ' Each of the four delivery-time shares is padded to five characters with its day band,
        ' then to the twelve-character column.
        txtSummary += vbTab & ((CStr(PieChartSrv0) & "%").PadLeft(5) & " < 1 D").PadLeft(12) & vbTab & ((CStr(PieChartSrv1) & "%").PadLeft(5) & " 1-2 D").PadLeft(12) & vbTab & ((CStr(PieChartSrv2) & "%").PadLeft(5) & " 2-3 D").PadLeft(12) & vbTab & ((CStr(PieChartSrv3) & "%").PadLeft(5) & " > 3 D").PadLeft(12)

        txtSummary += vbCr & vbLf & "  Violations: ".PadRight(padSummary) & vbTab & vbTab & vbTab & vbTab & (CStr(intViolations) & " > " & strSrvRadius).PadLeft(12)


        ' Service % = 100 − violations / customers × 100: a count of 200 after the offset with 15
        ' violations gives 92.5%. A short label, non-numeric tail or count of zero or less prints
        ' "_%".
        If lblCustomers.Length > intPad Then
            If IsNumeric(lblCustomers.Substring(intPad)) Then
                If CLng(lblCustomers.Substring(intPad)) > 0 Then
                    txtSummary += vbCr & vbLf & "  Service %: ".PadRight(padSummary) & vbTab & vbTab & vbTab & vbTab & ((100 - intViolations / CLng(lblCustomers.Substring(intPad)) * 100).ToString("###.##") & "%").PadLeft(12)
                Else
                    txtSummary += vbCr & vbLf & "  Service %: ".PadRight(padSummary) & vbTab & vbTab & vbTab & vbTab & "_%".PadLeft(12)
                End If
            Else
                txtSummary += vbCr & vbLf & "  Service %: ".PadRight(padSummary) & vbTab & vbTab & vbTab & vbTab & "_%".PadLeft(12)
            End If
        Else
            txtSummary += vbCr & vbLf & "  Service %: ".PadRight(padSummary) & vbTab & vbTab & vbTab & vbTab & "_%".PadLeft(12)
        End If

        ' The block is appended, so repeated calls accumulate in the report string.
        If type = "Sim" Then
            txtSimSummaryReport += txtSummary
        Else
            txtOptSummaryReport += txtSummary
        End If
    End Sub

    ''' <summary>
    ''' With an empty CXLink the source is matched against OptRegion. If none of those rules
    ''' matches, it is matched against CXLink.
    ''' </summary>
    Private Function ValidateCrossDock(ByVal SourceRegion As String, ByVal OptRegion As String, ByVal CXLink As String) As Boolean
        If CXLink = "" Then
            If SourceRegion.Trim = OptRegion.Trim And SourceRegion.Trim <> "" Then
                Return True
            ElseIf Not sSupplierRegionLinkON Or SourceRegion.Trim = "*" Or SourceRegion.Trim.ToLower = "all" Then
                Return True
            ElseIf SourceRegion.Trim.StartsWith(OptRegion.Trim.TrimEnd("*"c)) And OptRegion.Contains("*") And OptRegion.Trim <> "*" Then
                Return True
            ElseIf OptRegion.Trim.StartsWith(SourceRegion.Trim.TrimEnd("*"c)) And SourceRegion.Contains("*") And SourceRegion.Trim <> "*" Then
                Return True
            End If
        End If
        ' A source of only spaces with an empty CXLink matches here, since both trim to empty.
        If SourceRegion <> "" Then
            If SourceRegion.Trim = CXLink.Trim Then
                Return True
            ElseIf SourceRegion.Trim.StartsWith(CXLink.Trim.TrimEnd("*"c)) And CXLink.Contains("*") And CXLink.Trim <> "*" Then
                Return True
            ElseIf CXLink.Trim.StartsWith(SourceRegion.Trim.TrimEnd("*"c)) And SourceRegion.Contains("*") And SourceRegion.Trim <> "*" Then
                Return True
            End If
        End If

        Return False
    End Function

End Class
