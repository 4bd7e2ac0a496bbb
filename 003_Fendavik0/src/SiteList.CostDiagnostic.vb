' Appends a readable cost breakdown for one product moving between two sites to the diagnostics
' list box. The method first picks a trucking-style label from the shared fleet setting. It then
' fills in missing transport rates from the per-product rate arrays. Next it writes rate,
' quantity, mode and cost lines. The weekly frequency decides whether the cost lines use outbound
' or inbound wording.
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    Private Sub CostDiagnostic(ByVal cPrdts As Integer, ByVal cMode As String, ByVal cToSiteName As String, ByVal cFromSiteName As String,
                                ByVal cTransVar As String, ByVal cTransFixed As String, ByVal cTransFactor As String, ByVal cQuantity As String,
                                ByVal cPrdt As String, ByVal cDistance As Decimal, ByVal cTranscost As Double, ByVal cWhsPrdtCost As Double,
                                ByVal cTotalCost As Double, ByVal cintWeeklyFreq As Integer, ByVal cstrVarRate As String, ByVal cstrFixedRate As String)

        'covers situation where the sites were perhaps imported but we didn't calculate the sp variables correctly upon import
        'Also covers GM output, which does not produce the values similar to what we saved in the database with minimverification and koptcapver
        '(what is saved in spnetwork outbound tran variables assume one-shipping unit where if manually calc'd must include 
        ' the shipping unit
        Dim strTruckingStyle As String
        ' A fleet value of 1 gives FTL and 2 gives prorated LTL; any other value, including 0,
        ' falls through to consolidated LTL.
        If mTLFleetOn = 1 Then
            strTruckingStyle = "FTL (nonProrated)"
        ElseIf mTLFleetOn = 2 Then
            strTruckingStyle = "LTL (Prorated)"
        Else
            strTruckingStyle = "LTL (Consolidated)"
        End If

        ' VB string equality treats Nothing and "" alike, so an empty rate also counts as missing.
        ' Both rates are replaced only when both are missing or "0"; if either one was supplied,
        ' both stay as passed.
        If (cTransVar = Nothing Or cTransVar = "0") And (cTransFixed = Nothing Or cTransFixed = "0") Then
            ' cPrdts indexes the per-product rate arrays, so it must be within their bounds. A
            ' zero stored rate is written back as "0" rather than left empty, so the Decimal
            ' conversions below still have a number to parse.
            If mOutTransRate(cPrdts) <> 0 Then
                cTransVar = mOutTransRate(cPrdts).ToString
            Else
                cTransVar = "0"
            End If

            If mTransFixedRate(cPrdts) <> 0 Then
                cTransFixed = mTransFixedRate(cPrdts).ToString
            Else
                cTransFixed = "0"
            End If
        End If


        'add a label noting the from and to sites
        lbxDiagnostics.Items.Add("FROM ...  " & cFromSiteName.Trim & "          TO ...  " & cToSiteName.Trim & "          Prdt " & cPrdts.ToString & vbCrLf)
        ' In TL/MI mode the fixed-rate argument is shown as the per-distance rate and cTransFixed
        ' as the adjusted rate, with a fixed cost of zero. Other modes show the variable and fixed
        ' rates separately.
        If cMode = "TL/MI" Then
            lbxDiagnostics.Items.Add("Rate per mi/km ... " & CType(cstrFixedRate, Decimal).ToString("###.##########") &
                                     "   Fixed Cost ... " & CType("0", Decimal).ToString("###,###.######") & vbCrLf)
            lbxDiagnostics.Items.Add("Adjusted Rate  ... " & CType(cTransFixed, Decimal).ToString("###.##########") & "     Fixed Cost ... " & CType("0", Decimal).ToString("###,###.######") & vbCrLf)
        Else
            lbxDiagnostics.Items.Add("Rate per mi/km ... " & CType(cstrVarRate, Decimal).ToString("###.##########") & "   " &
            "Fixed Cost ... " & CType(cstrFixedRate, Decimal).ToString("###,###.######") & vbCrLf)
            lbxDiagnostics.Items.Add("Adjusted Rate  ... " & CType(cTransVar, Decimal).ToString("###.##########") & "     Fixed Cost ... " & CType(cTransFixed, Decimal).ToString("###,###.######") & vbCrLf)
        End If
        ' cPrdt is parsed as a Double but printed without decimals, so 1234.6 shows as "1,235".
        lbxDiagnostics.Items.Add("Quantity ... " & CType(cQuantity, Long).ToString("###,###,###") & "   " & sUnit2Label & " ... " & CType(cPrdt, Double).ToString("###,###,###") & vbCrLf)
        lbxDiagnostics.Items.Add("Results:" & vbCrLf & vbCrLf)
        lbxDiagnostics.Items.Add("Mode ... " & cMode & "   Distance ... " & cDistance.ToString & "    Ship Unit ... " & cTransFactor.ToString & vbCrLf & vbCrLf)
        ' A frequency of 9999 switches to inbound wording without a frequency line. Any other
        ' value is printed as the weekly frequency with outbound labels.
        If cintWeeklyFreq <> 9999 Then
            lbxDiagnostics.Items.Add("Freq ... " & cintWeeklyFreq.ToString & "   Proration ... " & strTruckingStyle & vbCrLf & vbCrLf)
            ' The "###,###,###.##" format keeps at most two decimals, so 1234.5 prints as
            ' "1,234.5".
            lbxDiagnostics.Items.Add("Transportation Cost ... " & cTranscost.ToString("###,###,###.##") & vbCrLf)
            lbxDiagnostics.Items.Add("Facility Cost ......... " & cWhsPrdtCost.ToString("###,###,###.##") & vbCrLf)
            lbxDiagnostics.Items.Add("Total Cost (Outb only). " & cTotalCost.ToString("###,###,###.##"))
            lbxDiagnostics.Items.Add(vbCrLf & vbCrLf)

        Else
            lbxDiagnostics.Items.Add("Proration ... " & strTruckingStyle & vbCrLf & vbCrLf)
            lbxDiagnostics.Items.Add("Transportation Cost ... " & cTranscost.ToString("###,###,###.##") & vbCrLf)
            lbxDiagnostics.Items.Add("Product Cost ......... " & cWhsPrdtCost.ToString("###,###,###.##") & vbCrLf)
            lbxDiagnostics.Items.Add("Total Cost (Inb only). " & cTotalCost.ToString("###,###,###.##"))
            lbxDiagnostics.Items.Add(vbCrLf & vbCrLf)
        End If

    End Sub


End Class
