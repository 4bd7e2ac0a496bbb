' Writes two SOAP-style XML documents for a shipment rate request to fixed files on the C: drive
' when btnSMC3 is clicked, then shows an LSWebBrowser docked inside pnlData. WebInputInsert builds
' the request envelope, and WebOutputInsert builds a reply-shaped envelope. Both concatenate the
' form's shipment values (countries, postal codes, class, weight, date, ID, tariff) into literal
' markup. The browser exists only while pnlData is visible: the click creates it when the panel is
' hidden, and its CloseRequested handler removes it, disposes it and hides the panel again. The
' two handlers must therefore keep the panel's visibility and the field in step.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub btnSMC3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSMC3.Click
        Dim objSMCOutput As New GetRates()
        objSMCOutput.DisplayName = originPostalCode
        objSMCOutput.SiteName = destinationPostalCode

        ' Both paths are fixed files at the drive root, so each click replaces the previous run's
        ' files.
        Dim InputHtmlPage As String = "c:\SMC3File.html"
        Dim OutputHtmlPage As String = "c:\SMC3Output.html"

        Dim SMC3String As String = WebInputInsert()
        Dim SMC3String1 As String
        With My.Computer.FileSystem
            ' WriteAllText below is called with append set to True, so the old file must be
            ' deleted first; otherwise a second click would put a second envelope after the first,
            ' leaving a file with two root elements.
            If .FileExists(InputHtmlPage) Then
                .DeleteFile(InputHtmlPage)
            End If

            .WriteAllText(InputHtmlPage, SMC3String, True)
        End With

        ' The second document is built from the same form values as the request, not from any
        ' reply received, so its result fields stay blank.
        SMC3String1 = WebOutputInsert()

        With My.Computer.FileSystem
            If .FileExists(OutputHtmlPage) Then
                .DeleteFile(OutputHtmlPage)
            End If

            .WriteAllText(OutputHtmlPage, SMC3String1, True)
        End With

        ' Allows only one browser at a time. While the panel shows, further clicks just rewrite
        ' the two files, and a new browser is made only after CloseRequested has hidden the panel.
        If pnlData.Visible = False Then
            ' The field is wired with Handles, so assigning a new instance automatically hooks its
            ' CloseRequested event to the handler below.
            Me.objLSWebBrowser = New XSLT.LSWebBrowser
            pnlData.Visible = True

            pnlData.Controls.Add(Me.objLSWebBrowser)

            Me.objLSWebBrowser.Dock = System.Windows.Forms.DockStyle.Fill

        End If
    End Sub

    Private Sub objLSWebBrowser_CloseRequested() Handles objLSWebBrowser.CloseRequested
        ' If the event arrives when no browser is held, the body is skipped, but the panel is
        ' still hidden.
        If Not Me.objLSWebBrowser Is Nothing Then

            ' The control leaves the panel before it is disposed, so the panel never holds a
            ' disposed control. Setting the field to Nothing also unhooks the Handles wiring.
            pnlData.Controls.Remove(Me.objLSWebBrowser)
            Me.objLSWebBrowser.Dispose()
            Me.objLSWebBrowser = Nothing

        End If

        pnlData.Visible = False
    End Sub

    ''' <summary>
    ''' Returns the whole request as one string with CRLF line breaks; Chr(34) supplies the double
    ''' quotes around namespace URIs. Each inserted value is padded with one space on each side, so
    ''' a weight of 500 becomes "&lt;web1:weight&gt; 500 &lt;/web1:weight&gt;". Only one
    ''' LTLRequestDetail is written, holding nmfcClass and weight.
    ''' </summary>
    Private Function WebInputInsert() As String
        WebInputInsert = "" & _
"<soapenv:Envelope xmlns:soapenv=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & vbCrLf & _
"xmlns:web=" & Chr(34) & "http://webservices.smc.com" & Chr(34) & " xmlns:web1=" & Chr(34) & "http://web.ltl.smc.com" & Chr(34) & ">" & _
            vbCrLf & " <soapenv:Header>" & _
            vbCrLf & "  <web:AuthenticationToken>" & _
            vbCrLf & "   <web:licenseKey> YOUR_LICENSE_KEY </web:licenseKey>" & _
            vbCrLf & "   <web:password> YOUR_PASSWORD </web:password>" & _
            vbCrLf & "   <web:username> YOUR_USERNAME </web:username>" & _
            vbCrLf & "  </web:AuthenticationToken>" & _
            vbCrLf & " </soapenv:Header>" & _
            vbCrLf & " <soapenv:Body>" & _
            vbCrLf & "  <web:LTLRateShipmentSimple>" & _
            vbCrLf & "   <web:LTLRateShipmentSimpleRequest>" & _
            vbCrLf & "    <web1:destinationCountry> " & destinationcountry & " </web1:destinationCountry>" & _
            vbCrLf & "    <web1:destinationPostalCode> " & destinationPostalCode & " </web1:destinationPostalCode>" & _
            vbCrLf & "    <web1:details>" & _
            vbCrLf & "     <!--Zero or more repetitions:-->" & _
            vbCrLf & "     <web1:LTLRequestDetail>" & _
            vbCrLf & "      <web1:nmfcClass> " & nmfcClass & " </web1:nmfcClass>" & _
            vbCrLf & "      <web1:weight> " & weight & " </web1:weight>" & _
            vbCrLf & "     </web1:LTLRequestDetail>" & _
            vbCrLf & "    </web1:details>" & _
            vbCrLf & "    <web1:originCountry> " & originCountry & " </web1:originCountry>" & _
            vbCrLf & "    <web1:originPostalCode> " & originPostalCode & " </web1:originPostalCode>" & _
            vbCrLf & "    <web1:shipmentDateCCYYMMDD> " & shipmentDate & " </web1:shipmentDateCCYYMMDD>" & _
            vbCrLf & "    <web1:shipmentID> " & shipmentID & " </web1:shipmentID>" & _
            vbCrLf & "    <web1:tariffName> " & tariffName & " </web1:tariffName>" & _
            vbCrLf & "   </web:LTLRateShipmentSimpleRequest>" & _
            vbCrLf & "  </web:LTLRateShipmentSimple>" & _
            vbCrLf & " </soapenv:Body>" & _
            vbCrLf & "</soapenv:Envelope>"
    End Function

    Private Function WebOutputInsert() As String
        ' These four locals are single spaces and never change. Each element they fill therefore
        ' comes out as three spaces between its tags, for example "<charge>   </charge>".
        Dim totalCharge As String = " "
        Dim errorCode As String = " "
        Dim charge As String = " "
        Dim rate As String = " "
        ' errorCode fills both the per-detail error element and the top-level errorCode element.
        ' effectiveDate is written empty and self-closed. Each shipment element sets its own
        ' default namespace instead of using a prefix.
        WebOutputInsert = "" & _
            "<soap:Envelope xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & vbCrLf & _
            "xmlns:xsd=" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & " xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & ">" & _
            vbCrLf & " <soap:Body>" & _
            vbCrLf & "  <ns1:LTLRateShipmentSimpleResponse xmlns:ns1=" & Chr(34) & "http://webservices.smc.com" & Chr(34) & ">" & _
            vbCrLf & "   <ns1:LTLRateShipmentSimpleResponse>" & _
            vbCrLf & "    <destinationCountry xmlns=" & Chr(34) & "http://web.ltl.smc.com" & Chr(34) & "> " & destinationcountry & " </destinationCountry>" & _
            vbCrLf & "    <destinationPostalCode xmlns=" & Chr(34) & "http://web.ltl.smc.com" & Chr(34) & "> " & destinationPostalCode & " </destinationPostalCode>" & _
            vbCrLf & "     <!--Zero or more repetitions:-->" & _
            vbCrLf & "     <details xmlns=" & Chr(34) & "http://web.ltl.smc.com" & Chr(34) & ">" & _
            vbCrLf & "      <LTLResponseDetail>" & _
            vbCrLf & "       <charge> " & charge & " </charge>" & _
            vbCrLf & "       <error> " & errorCode & " </error>" & _
            vbCrLf & "       <nmfcClass> " & nmfcClass & " </nmfcClass>" & _
            vbCrLf & "       <rate> " & rate & " </rate>" & _
            vbCrLf & "       <weight> " & weight & " </weight>" & _
            vbCrLf & "      </LTLResponseDetail>" & _
            vbCrLf & "     </details>" & _
            vbCrLf & "     <effectiveDate xmlns=" & Chr(34) & "http://web.ltl.smc.com" & Chr(34) & "/>" & _
            vbCrLf & "     <errorCode xmlns=" & Chr(34) & "http://web.ltl.smc.com" & Chr(34) & "> " & errorCode & " </errorCode>" & _
            vbCrLf & "     <originCountry xmlns=" & Chr(34) & "http://web.ltl.smc.com" & Chr(34) & "> " & originCountry & " </originCountry>" & _
            vbCrLf & "     <originPostalCode xmlns=" & Chr(34) & "http://web.ltl.smc.com" & Chr(34) & "> " & originPostalCode & " </originPostalCode>" & _
            vbCrLf & "     <shipmentDateCCYYMMDD xmlns=" & Chr(34) & "http://web.ltl.smc.com" & Chr(34) & "> " & shipmentDate & " </shipmentDateCCYYMMDD>" & _
            vbCrLf & "     <shipmentID xmlns=" & Chr(34) & "http://web.ltl.smc.com" & Chr(34) & "> " & shipmentID & " </shipmentID>" & _
            vbCrLf & "     <tariffName xmlns=" & Chr(34) & "http://web.ltl.smc.com" & Chr(34) & "> " & tariffName & " </tariffName>" & _
            vbCrLf & "     <totalCharge xmlns=" & Chr(34) & "http://web.ltl.smc.com" & Chr(34) & "> " & totalCharge & " </totalCharge>" & _
            vbCrLf & "   </ns1:LTLRateShipmentSimpleResponse>" & _
            vbCrLf & "  </ns1:LTLRateShipmentSimpleResponse>" & _
            vbCrLf & " </soap:Body>" & _
            vbCrLf & "</soap:Envelope>"
    End Function
End Class
