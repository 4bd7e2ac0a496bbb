' Handles clicks in the site list's Compare Solutions area, switching between cost, savings,
' service and CO2 views by changing label text and button alignment, then firing other buttons'
' clicks with PerformClick. The active view is shown by bottom-aligned text on its button, while
' the other buttons are top-aligned. Label137 and lblCompareSolutions hold the current mode as
' text, and the handlers branch on that text, so the strings must match exactly wherever they are
' set and tested. A reset handler rewrites one database row to placeholder values, and two helpers
' append a Chr(154) & "/" marker to split names capped at 32 characters.
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.Linq

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Loads the whole SiteLocation table, overwrites the first row whose SiteCategories is 26 with
    ''' placeholders, and writes the table back. Text fields get "0" and the coordinate, address,
    ''' notes and name fields get "-        -". If no row has category 26, Update still runs but has
    ''' no changed rows to send.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Dim SiteLocationTableAdabter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationTable As New Database1DataSet.SiteLocationDataTable

        Dim intCount As Integer
        intCount = 0
        SiteLocationTableAdabter.Fill(SiteLocationTable)

        For Each resetrow As Database1DataSet.SiteLocationRow In SiteLocationTable.Rows
            intCount = intCount + 1
            If resetrow.SiteCategories = 26 Then

                resetrow.ZipCode = "0"
                resetrow.SiteName = "0"
                resetrow.City = "0"
                resetrow.State = "0"
                resetrow._Region = "0"
                resetrow.Latitude = "-        -"
                resetrow.Quantity1 = "0"
                resetrow.Trans1 = "0"
                resetrow.Prdt1 = "0"
                resetrow.NewSiteName1 = "0"
                resetrow.Longitude = "-        -"
                resetrow.Quantity2 = "0"
                resetrow.Trans2 = "0"
                resetrow.Prdt2 = "0"
                resetrow.NewSiteName2 = "0"
                resetrow.Address = "-        -"
                resetrow.Quantity3 = "0"
                resetrow.Trans3 = "0"
                resetrow.Prdt3 = "0"
                resetrow.NewSiteName3 = "0"
                resetrow.Notes = "-        -"
                resetrow.Quantity4 = "0"
                resetrow.Trans4 = "0"
                resetrow.Prdt4 = "0"
                resetrow.NewSiteName4 = "0"
                resetrow.NewSiteName = "-        -"
                resetrow.Quantity5 = "0"
                resetrow.Trans5 = "0"
                resetrow.Prdt5 = "0"
                resetrow.NewSiteName5 = "0"
                ' Stops after the first match, so any later category-26 rows keep their values.
                Exit For
            End If
        Next
        SiteLocationTableAdabter.Update(SiteLocationTable)

    End Sub

    ''' <summary>
    ''' Turning the refresh button red tells the user the graph no longer matches the scale until
    ''' they refresh it.
    ''' </summary>
    Private Sub tbScale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbScale.TextChanged

        btnGraphRefresh.ForeColor = System.Drawing.Color.Red
    End Sub

    ''' <summary>
    ''' Flips the mlblGraph0 flag, then redraws through the refresh button's click so the graph
    ''' picks up the new state at once.
    ''' </summary>
    Private Sub lblGraph0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGraph0.Click
        If mlblGraph0 = True Then
            mlblGraph0 = False
        Else
            mlblGraph0 = True
        End If
        btnGraphRefresh.PerformClick()


    End Sub

    ''' <summary>
    ''' Toggles Label137 between "Cost" and "Savings" and moves the bottom alignment to the matching
    ''' button. Both branches also flip Label132's percentage to its complement. Calling it twice
    ''' therefore restores the original figure, for example "30%" to "70%" and back to "30%".
    ''' </summary>
    Private Sub CostORSavings(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTBOptSolution.Click, RTBSimSolution.Click, Label138.Click, Label137.Click, Label132.Click

        If Label137.Text.Contains("Cost") Then
            Label137.Text = "Savings"
            lblCompareSolutions.Text = "Compare Solutions - Savings"
            btnSavings.TextAlign = System.Drawing.ContentAlignment.BottomCenter
            btnCost.TextAlign = System.Drawing.ContentAlignment.TopCenter
            btnCO2.TextAlign = System.Drawing.ContentAlignment.TopCenter
            btnSrv.TextAlign = System.Drawing.ContentAlignment.TopCenter
            If Not IsNothing(Label132.Text) Then
                If Label132.Text.Contains("%") Then
                    ' Drops the last character, assuming the percent sign is at the end, before
                    ' the numeric test.
                    Label132.Text = Label132.Text.Remove(Label132.Text.Length - 1)
                    If IsNumeric(Label132.Text) Then
                        ' Format "##0.#" keeps at most one decimal, so 100 - 33.33 shows as
                        ' "66.7%".
                        Label132.Text = (100 - CDbl(Label132.Text)).ToString("##0.#") & "%"
                    End If
                End If
            End If
        Else
            lblCompareSolutions.Text = "Compare Solutions - Cost"
            Label137.Text = "Cost"
            btnSavings.TextAlign = System.Drawing.ContentAlignment.TopCenter
            btnCost.TextAlign = System.Drawing.ContentAlignment.BottomCenter
            btnCO2.TextAlign = System.Drawing.ContentAlignment.TopCenter
            btnSrv.TextAlign = System.Drawing.ContentAlignment.TopCenter
            If Not IsNothing(Label132.Text) Then
                If Label132.Text.Contains("%") Then
                    Label132.Text = Label132.Text.Remove(Label132.Text.Length - 1)
                    If IsNumeric(Label132.Text) Then
                        Label132.Text = (100 - CDbl(Label132.Text)).ToString("##0.#") & "%"
                    End If
                End If
            End If
        End If
        ' Ends by firing the cost button, so its handler runs after every toggle.
        btnCost.PerformClick()
    End Sub

    ''' <summary>
    ''' Sets the savings view, resets both outbound-rate labels to "... mi / day", then rebuilds
    ''' them from Label130 (optimized) and Label124 (simulated).
    ''' </summary>
    Private Sub Savings(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavings.Click
        lblCompareSolutions.Text = "Compare Solutions - Savings"
        btnSavings.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        btnCost.TextAlign = System.Drawing.ContentAlignment.TopCenter
        btnCO2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        btnSrv.TextAlign = System.Drawing.ContentAlignment.TopCenter
        pnlOptimizationServiceLevel.Visible = True
        pnlSimulationServiceLevel.Visible = True
        Label29.Visible = True
        Label182.Visible = True
        Label57.Text = "A"
        Label58.Text = "B"
        Label59.Text = "C"
        Label60.Text = "D"
        Label61.Text = "E"
        lblOptTransOutb.Visible = True
        lblOptTransOutb.Text = "... mi / day"
        lblSimTransOutb.Visible = True
        lblSimTransOutb.Text = "... mi / day"

        If Label137.Text.Contains("Cost") Then
            Label137.Text = "Savings"
            If Not IsNothing(Label132.Text) Then
                If Label132.Text.Contains("%") Then
                    Label132.Text = Label132.Text.Remove(Label132.Text.Length - 1)
                    If IsNumeric(Label132.Text) Then
                        ' Turns a cost share into a savings share, e.g. "30%" becomes "70%",
                        ' and "100%" becomes "0%".
                        Label132.Text = (100 - CDbl(Label132.Text)).ToString("##0.#") & "%"
                    End If
                End If

            End If
        End If
        CostORSavings()
        Dim OutBoundTransRate As Integer
        Dim OutBoundTransRate1 As Integer
        ' An empty Label130 leaves the "... mi / day" placeholder in place. Otherwise the number
        ' before the unit is used when it lies strictly between 0 and 99999, and ModeSpeed(4) is
        ' used when it does not.
        If Label130.Text.Length > 0 Then
            If Label130.Text.Contains("mi") Then
                ' Example: "250 mi" is cut at "mi" to "250 ", and CInt gives 250, so the label
                ' reads "... 250 mi / day". "0 mi" fails the range test and falls back to
                ' ModeSpeed(4). VB's And evaluates both conversions even when the first test
                ' fails.
                If CInt(Label130.Text.Remove(Label130.Text.IndexOf("mi"))) > 0 And CInt(Label130.Text.Remove(Label130.Text.IndexOf("mi"))) < 99999 Then
                    OutBoundTransRate = CInt(Label130.Text.Remove(Label130.Text.IndexOf("mi")))
                Else
                    OutBoundTransRate = ModeSpeed(4)
                End If
                lblOptTransOutb.Text = "... " & OutBoundTransRate.ToString & " mi / day"
            Else
                If Label130.Text.Contains("km") Then
                    If CInt(Label130.Text.Remove(Label130.Text.IndexOf("km"))) > 0 And CInt(Label130.Text.Remove(Label130.Text.IndexOf("km"))) < 99999 Then
                        OutBoundTransRate = CInt(Label130.Text.Remove(Label130.Text.IndexOf("km")))
                    Else
                        OutBoundTransRate = ModeSpeed(4)
                    End If
                    lblOptTransOutb.Text = "... " & OutBoundTransRate.ToString & " km / day"
                Else
                    ' With no "mi" or "km" in the text, the fallback speed is shown with no unit.
                    OutBoundTransRate = ModeSpeed(4)
                    lblOptTransOutb.Text = "... " & ModeSpeed(4).ToString & " / day"
                End If
            End If
        End If

        ' Mirrors the Label130 parsing for the simulated solution, writing to lblSimTransOutb.
        If Label124.Text.Length > 0 Then
            If Label124.Text.Contains("mi") Then
                If CInt(Label124.Text.Remove(Label124.Text.IndexOf("mi"))) > 0 And CInt(Label124.Text.Remove(Label124.Text.IndexOf("mi"))) < 99999 Then
                    OutBoundTransRate1 = CInt(Label124.Text.Remove(Label124.Text.IndexOf("mi")))
                Else
                    OutBoundTransRate1 = ModeSpeed(4)
                End If
                lblSimTransOutb.Text = "... " & OutBoundTransRate1.ToString & " mi / day"
            Else
                If Label124.Text.Contains("km") Then
                    If CInt(Label124.Text.Remove(Label124.Text.IndexOf("km"))) > 0 And CInt(Label124.Text.Remove(Label124.Text.IndexOf("km"))) < 99999 Then
                        OutBoundTransRate1 = CInt(Label124.Text.Remove(Label124.Text.IndexOf("km")))
                    Else
                        OutBoundTransRate1 = ModeSpeed(4)
                    End If
                    lblSimTransOutb.Text = "... " & OutBoundTransRate1.ToString & " km / day"
                Else
                    OutBoundTransRate1 = ModeSpeed(4)
                    lblSimTransOutb.Text = "... " & ModeSpeed(4).ToString & " / day"
                End If
            End If
        End If
        lblOptTransOutb.Visible = True
        lblSimTransOutb.Visible = True
    End Sub

    ''' <summary>
    ''' Clicking either chart moves to the service view when mbtnCost is set, and to the cost view
    ''' otherwise.
    ''' </summary>
    Private Sub OptChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptChart.Click
        If mbtnCost Then
            btnSrv.PerformClick()
        Else
            btnCost.PerformClick()
        End If
    End Sub

    Private Sub SimChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimChart.Click
        If mbtnCost Then
            btnSrv.PerformClick()
        Else
            btnCost.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Steps through the views in a fixed cycle: Cost to Savings, Savings to Service, Service to
    ''' CO2. Any other text, including the CO2 title, returns to Cost.
    ''' </summary>
    Private Sub CompareSolutions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCompareSolutions.Click, lblSelect.Click
        If lblCompareSolutions.Text = "Compare Solutions - Cost" Then
            btnSavings.PerformClick()
        ElseIf lblCompareSolutions.Text = "Compare Solutions - Savings" Then
            btnSrv.PerformClick()
        ElseIf lblCompareSolutions.Text = "Compare Solutions - Service" Then
            btnCO2.PerformClick()
        Else
            btnCost.PerformClick()

        End If
    End Sub

    ''' <summary>
    ''' Marks a split name by appending Chr(154) &amp; "/". A null, empty or "0" name becomes
    ''' "Split", giving "Split " plus the marker.
    ''' </summary>
    Private Function OrderSplitting6(ByVal SplitName As String) As String

        If IsNothing(SplitName) Or SplitName = "0" Or SplitName = "" Then
            SplitName = "Split"
        End If

        ' Tests the untrimmed length. Names of 3 characters or fewer always get " " plus the
        ' marker, even if already marked.
        If SplitName.Length > 3 Then
            ' Longer names that already end with the marker are returned unchanged, so repeated
            ' calls do not stack markers.
            If Not SplitName.Trim.EndsWith(Chr(154) & "/", StringComparison.Ordinal) Then
                If SplitName.Trim.Length < 32 Then
                    SplitName = SplitName.Trim & " " & Chr(154) & "/"
                Else
                    ' A trimmed name of 32 or more characters is cut to its first 32 and the
                    ' marker is appended with no space. A 40-character name becomes 34 characters,
                    ' and one of exactly 32 keeps all its characters with no space.
                    SplitName = SplitName.Trim.Remove(32, SplitName.Trim.Length - 32) & Chr(154) & "/"
                End If
            End If
        Else
            SplitName = SplitName.Trim & " " & Chr(154) & "/"
        End If
        Return SplitName
    End Function

    ''' <summary>
    ''' Differs from OrderSplitting6 in three ways: it accepts the " " plus marker anywhere in the
    ''' name, it always puts a space before the marker, and it truncates only above 32 characters. A
    ''' 40-character name becomes 32 + 1 + 2 = 35 characters.
    ''' </summary>
    Private Function OrderSplitting7(ByVal SplitName As String) As String

        If IsNothing(SplitName) Or SplitName = "0" Or SplitName = "" Then
            SplitName = "Split"
        End If
        ' An already-marked name is returned trimmed, with nothing added.
        If SplitName.Trim.Contains(" " & Chr(154) & "/") Then
            Return SplitName.Trim
        Else
            If SplitName.Trim.Length > 32 Then
                Dim Cutlength As Integer
                Cutlength = SplitName.Trim.Length - 32
                SplitName = SplitName.Trim.Remove(32, Cutlength) & " " & Chr(154) & "/"
            Else
                SplitName = SplitName.Trim & " " & Chr(154) & "/"
            End If
            Return SplitName
        End If
    End Function

End Class
