' Adds a main-form menu command that turns the stored site rows into stop rows and saves them back
' to the database. It loads the whole SiteLocation table through a table adapter and then reads
' that same in-memory table twice. The first pass looks for a defaults row and takes from it a
' demand-period divisor and a period label. Between the passes a Yes/No/Cancel dialog chooses how
' quantity and size values are divided. The second pass rewrites every qualifying row, limited to
' the product slots selected by the form's mCurrentDisplayProduct field, and one Update call at
' the end writes all the changed rows back.
Imports System.Threading.Thread
Imports System.IO.Path
Imports System.IO.Directory
Imports System.IO.File
Imports System.Environment
'Imports System.Collections.IList ' invalid: IList is an interface, not a namespace
Imports System.Media
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Drawing.Color
Imports System.Windows
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.PowerPacks


Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form
#Region "Form Level Variables"
#End Region
    ''' <summary>
    ''' Runs when the menu item is clicked. The two passes must stay in this order, because the
    ''' dialog text and the No-branch divisor both depend on what the first pass found.
    ''' </summary>
    Private Sub ConvertCustomerstoStops(sender As Object, e As EventArgs) Handles ConvertCustomerToStopDataToolStripMenuItem.Click
        ' The adapter and table live only inside this call. Every row edited below is written back
        ' only by the single Update call at the end.
        Dim SiteLocationDataTableAdapter As Database1DataSetTableAdapters.SiteLocationTableAdapter = New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDataTable As Database1DataSet.SiteLocationDataTable = New Database1DataSet.SiteLocationDataTable
        ' DefaultQty(0) holds the divisor used by the No (demand period) option. Slots 1 to 5 are
        ' filled from the defaults row. Ans receives the dialog result as an integer, and value
        ' counts the converted rows.
        Dim DefaultQty(5), DefaultVol(5) As Decimal, Ans, value As Integer
        ' Stays "Other" when no defaults row exists, so the dialog then shows "Other" while the
        ' divisor keeps its starting value of 260.
        Dim periodstr As String = "Other"
        SiteLocationDataTableAdapter.Fill(SiteLocationDataTable)
        ' Starting divisor used when no defaults row is found, or when its Longitude is empty or
        ' starts with a character other than 1 to 9. For example, a first character of "0" leaves
        ' 260 with the label "Other".
        DefaultQty(0) = 260
        DefaultQty(1) = 1
        DefaultQty(2) = 1
        DefaultQty(3) = 1
        DefaultQty(4) = 1
        DefaultQty(5) = 1
        value = 0
        'This routine changes all customer quantity and size values to stop values
        For Each SiteLocationRow As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows
            ' The defaults row is the first row whose category reads as exactly 1 and whose
            ' NewSiteName contains "DEFAULTS". The Contains check is case-sensitive, so "defaults"
            ' does not match.
            If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") = 1 AndAlso SiteLocationRow.NewSiteName.Contains("DEFAULTS") Then
                ' The length check guards the Longitude(0) index against an empty string. Only the
                ' first character is tested.
                If SiteLocationRow.Longitude.Length >= 1 Then
                    If SiteLocationRow.Longitude(0) = "1" Then
                        ' Codes 1 to 6 map to the divisors 260, 130, 65, 20, 5 and 1. With code 3
                        ' (Quarterly), a quantity of 130 later becomes 130 / 65 = 2.
                        DefaultQty(0) = 260
                        periodstr = "Annual"
                    End If
                    If SiteLocationRow.Longitude(0) = "2" Then
                        DefaultQty(0) = 130
                        periodstr = "SemiAnnual"
                    End If
                    If SiteLocationRow.Longitude(0) = "3" Then
                        DefaultQty(0) = 65
                        periodstr = "Quarterly"
                    End If
                    If SiteLocationRow.Longitude(0) = "4" Then
                        DefaultQty(0) = 20
                        periodstr = "Monthly"
                    End If
                    If SiteLocationRow.Longitude(0) = "5" Then
                        DefaultQty(0) = 5
                        periodstr = "Weekly"
                    End If
                    If SiteLocationRow.Longitude(0) = "6" Then
                        DefaultQty(0) = 1
                        periodstr = "Daily"
                    End If
                    ' Codes 7, 8 and 9 all give divisor 1, so the No option then only reformats
                    ' the values without scaling them.
                    If SiteLocationRow.Longitude(0) = "7" Then
                        DefaultQty(0) = 1
                        periodstr = "Other"
                    End If
                    If SiteLocationRow.Longitude(0) = "8" Then
                        DefaultQty(0) = 1
                        periodstr = "Other"
                    End If
                    If SiteLocationRow.Longitude(0) = "9" Then
                        DefaultQty(0) = 1
                        periodstr = "Other"
                    End If
                End If
                ' In a single-line If, the Else binds to the inner If. A numeric value of zero or
                ' below therefore resets the slot to 1, while a non-numeric value leaves the slot
                ' at its earlier value.
                If IsNumeric(SiteLocationRow.AddSiteName1) Then If CType(SiteLocationRow.AddSiteName1, Decimal) > 0 Then DefaultQty(1) = SiteLocationRow.AddSiteName1 Else DefaultQty(1) = 1
                If IsNumeric(SiteLocationRow.AddSiteName2) Then If CType(SiteLocationRow.AddSiteName2, Decimal) > 0 Then DefaultQty(2) = SiteLocationRow.AddSiteName2 Else DefaultQty(2) = 1
                If IsNumeric(SiteLocationRow.AddSiteName3) Then If CType(SiteLocationRow.AddSiteName3, Decimal) > 0 Then DefaultQty(3) = SiteLocationRow.AddSiteName3 Else DefaultQty(3) = 1
                If IsNumeric(SiteLocationRow.AddSiteName4) Then If CType(SiteLocationRow.AddSiteName4, Decimal) > 0 Then DefaultQty(4) = SiteLocationRow.AddSiteName4 Else DefaultQty(4) = 1
                If IsNumeric(SiteLocationRow.AddSiteName5) Then If CType(SiteLocationRow.AddSiteName5, Decimal) > 0 Then DefaultQty(5) = SiteLocationRow.AddSiteName5 Else DefaultQty(5) = 1
                ' Stops at the first matching row, so any later defaults rows are ignored.
                Exit For
            End If
        Next
        ' MessageBox returns DialogResult values, stored here as integers: Yes is 6, No is 7 and
        ' Cancel is 2. Cancel does not abort the command. Rows are still marked and counted, and
        ' blanks are still zero-filled, but no division happens.
        Ans = MessageBox.Show(" Yes - Use Shipment Quantity/Order Count" & vbCrLf & " No - Use Demand Period (" & periodstr & ")" & vbCrLf & " Cancel - Use Current Quantity and Size Data.", "Convert Quantity and Size Data?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        value = 0
        'change all customer data to stop data
        For Each SiteLocationRow As Database1DataSet.SiteLocationRow In SiteLocationDataTable.Rows
            ' Only rows whose category value is 32 or more are converted. The defaults row, with
            ' category 1, is never touched here.
            If ReadSiteCategory(SiteLocationRow.SiteCategories, "SiteCategories") >= 32 Then
                value += 1
                SiteLocationRow.NewSiteName2 = "Delivery"
                ' NewSiteName5 gets a fixed prefix followed by today's date as text. For months 1
                ' to 9 the prefix carries one extra "0". The date text follows the current
                ' culture's format, as does the date assigned to Notes on the next line.
                If Month(Today) < 10 Then SiteLocationRow.NewSiteName5 = "100:0023:590" & Today Else SiteLocationRow.NewSiteName5 = "100:0023:59" & Today
                SiteLocationRow.Notes = Today
                ' Each row has five product slots. The suffixes 1 to 5 on the Quantity, Prdt and
                ' Trans fields select the slot.
                For idx = 1 To 5
                    ' A slot is processed when mCurrentDisplayProduct, after trimming, contains
                    ' its letter (A for slot 1 through E for slot 5), or when it is blank, which
                    ' selects all five slots. For example, "AC" converts only slots 1 and 3. The
                    ' letter match is case-sensitive.
                    If ((mCurrentDisplayProduct.Trim.Contains("A") And idx = 1) Or (mCurrentDisplayProduct.Trim.Contains("B") And idx = 2) Or (mCurrentDisplayProduct.Trim.Contains("C") And idx = 3) Or (mCurrentDisplayProduct.Trim.Contains("D") And idx = 4) Or (mCurrentDisplayProduct.Trim.Contains("E") And idx = 5) Or mCurrentDisplayProduct.Trim = "") Then
                        ' Yes divides each slot's quantity and size by that slot's Trans count.
                        ' The value changes only when both fields are numeric and both are greater
                        ' than zero. Otherwise it is left as it was.
                        If Ans = 6 Then 'Use delivery qty values
                            If idx = 1 Then
                                ' Quotients below 100 keep up to four decimals, and larger ones
                                ' keep one. For example, Quantity1 "50" with Trans1 "4" gives
                                ' 12.5, stored as "12.5". A value of 1000 with 4 gives 250, stored
                                ' as "250". The "#" placeholders write no leading zero, so 0.25 is
                                ' stored as ".25".
                                If IsNumeric(SiteLocationRow.Quantity1) And IsNumeric(SiteLocationRow.Trans1) AndAlso CType(SiteLocationRow.Trans1, Decimal) > 0 AndAlso CType(SiteLocationRow.Quantity1, Decimal) > 0 Then If (CType(SiteLocationRow.Quantity1, Decimal) / CType(SiteLocationRow.Trans1, Decimal)) < 100 Then SiteLocationRow.Quantity1 = (CType(SiteLocationRow.Quantity1, Decimal) / CType(SiteLocationRow.Trans1, Decimal)).ToString("###.####") Else SiteLocationRow.Quantity1 = (CType(SiteLocationRow.Quantity1, Decimal) / CType(SiteLocationRow.Trans1, Decimal)).ToString("###.#")
                                ' The size field Prdt is divided by the same Trans count as the
                                ' quantity, so both become per-transaction values.
                                If IsNumeric(SiteLocationRow.Prdt1) And IsNumeric(SiteLocationRow.Trans1) AndAlso CType(SiteLocationRow.Trans1, Decimal) > 0 AndAlso CType(SiteLocationRow.Prdt1, Decimal) > 0 Then If (CType(SiteLocationRow.Prdt1, Decimal) / CType(SiteLocationRow.Trans1, Decimal)) < 100 Then SiteLocationRow.Prdt1 = (CType(SiteLocationRow.Prdt1, Decimal) / CType(SiteLocationRow.Trans1, Decimal)).ToString("###.####") Else SiteLocationRow.Prdt1 = (CType(SiteLocationRow.Prdt1, Decimal) / CType(SiteLocationRow.Trans1, Decimal)).ToString("###.#")
                            ElseIf idx = 2 Then
                                ' Same rule as slot 1, applied to the slot 2 fields.
                                If IsNumeric(SiteLocationRow.Quantity2) And IsNumeric(SiteLocationRow.Trans2) AndAlso CType(SiteLocationRow.Trans2, Decimal) > 0 AndAlso CType(SiteLocationRow.Quantity2, Decimal) > 0 Then If (CType(SiteLocationRow.Quantity2, Decimal) / CType(SiteLocationRow.Trans2, Decimal)) < 100 Then SiteLocationRow.Quantity2 = (CType(SiteLocationRow.Quantity2, Decimal) / CType(SiteLocationRow.Trans2, Decimal)).ToString("###.####") Else SiteLocationRow.Quantity2 = (CType(SiteLocationRow.Quantity2, Decimal) / CType(SiteLocationRow.Trans2, Decimal)).ToString("###.#")
                                If IsNumeric(SiteLocationRow.Prdt2) And IsNumeric(SiteLocationRow.Trans2) AndAlso CType(SiteLocationRow.Trans2, Decimal) > 0 AndAlso CType(SiteLocationRow.Prdt2, Decimal) > 0 Then If (CType(SiteLocationRow.Prdt2, Decimal) / CType(SiteLocationRow.Trans2, Decimal)) < 100 Then SiteLocationRow.Prdt2 = (CType(SiteLocationRow.Prdt2, Decimal) / CType(SiteLocationRow.Trans2, Decimal)).ToString("###.####") Else SiteLocationRow.Prdt2 = (CType(SiteLocationRow.Prdt2, Decimal) / CType(SiteLocationRow.Trans2, Decimal)).ToString("###.#")
                            ElseIf idx = 3 Then
                                ' Same rule as slot 1, applied to the slot 3 fields.
                                If IsNumeric(SiteLocationRow.Quantity3) And IsNumeric(SiteLocationRow.Trans3) AndAlso CType(SiteLocationRow.Trans3, Decimal) > 0 AndAlso CType(SiteLocationRow.Quantity3, Decimal) > 0 Then If (CType(SiteLocationRow.Quantity3, Decimal) / CType(SiteLocationRow.Trans3, Decimal)) < 100 Then SiteLocationRow.Quantity3 = (CType(SiteLocationRow.Quantity3, Decimal) / CType(SiteLocationRow.Trans3, Decimal)).ToString("###.####") Else SiteLocationRow.Quantity3 = (CType(SiteLocationRow.Quantity3, Decimal) / CType(SiteLocationRow.Trans3, Decimal)).ToString("###.#")
                                If IsNumeric(SiteLocationRow.Prdt3) And IsNumeric(SiteLocationRow.Trans3) AndAlso CType(SiteLocationRow.Trans3, Decimal) > 0 AndAlso CType(SiteLocationRow.Prdt3, Decimal) > 0 Then If (CType(SiteLocationRow.Prdt3, Decimal) / CType(SiteLocationRow.Trans3, Decimal)) < 100 Then SiteLocationRow.Prdt3 = (CType(SiteLocationRow.Prdt3, Decimal) / CType(SiteLocationRow.Trans3, Decimal)).ToString("###.####") Else SiteLocationRow.Prdt3 = (CType(SiteLocationRow.Prdt3, Decimal) / CType(SiteLocationRow.Trans3, Decimal)).ToString("###.#")
                            ElseIf idx = 4 Then
                                ' Same rule as slot 1, applied to the slot 4 fields.
                                If IsNumeric(SiteLocationRow.Quantity4) And IsNumeric(SiteLocationRow.Trans4) AndAlso CType(SiteLocationRow.Trans4, Decimal) > 0 AndAlso CType(SiteLocationRow.Quantity4, Decimal) > 0 Then If (CType(SiteLocationRow.Quantity4, Decimal) / CType(SiteLocationRow.Trans4, Decimal)) < 100 Then SiteLocationRow.Quantity4 = (CType(SiteLocationRow.Quantity4, Decimal) / CType(SiteLocationRow.Trans4, Decimal)).ToString("###.####") Else SiteLocationRow.Quantity4 = (CType(SiteLocationRow.Quantity4, Decimal) / CType(SiteLocationRow.Trans4, Decimal)).ToString("###.#")
                                If IsNumeric(SiteLocationRow.Prdt4) And IsNumeric(SiteLocationRow.Trans4) AndAlso CType(SiteLocationRow.Trans4, Decimal) > 0 AndAlso CType(SiteLocationRow.Prdt4, Decimal) > 0 Then If (CType(SiteLocationRow.Prdt4, Decimal) / CType(SiteLocationRow.Trans4, Decimal)) < 100 Then SiteLocationRow.Prdt4 = (CType(SiteLocationRow.Prdt4, Decimal) / CType(SiteLocationRow.Trans4, Decimal)).ToString("###.####") Else SiteLocationRow.Prdt4 = (CType(SiteLocationRow.Prdt4, Decimal) / CType(SiteLocationRow.Trans4, Decimal)).ToString("###.#")
                            ElseIf idx = 5 Then
                                ' Same rule as slot 1, applied to the slot 5 fields.
                                If IsNumeric(SiteLocationRow.Quantity5) And IsNumeric(SiteLocationRow.Trans5) AndAlso CType(SiteLocationRow.Trans5, Decimal) > 0 AndAlso CType(SiteLocationRow.Quantity5, Decimal) > 0 Then If (CType(SiteLocationRow.Quantity5, Decimal) / CType(SiteLocationRow.Trans5, Decimal)) < 100 Then SiteLocationRow.Quantity5 = (CType(SiteLocationRow.Quantity5, Decimal) / CType(SiteLocationRow.Trans5, Decimal)).ToString("###.####") Else SiteLocationRow.Quantity5 = (CType(SiteLocationRow.Quantity5, Decimal) / CType(SiteLocationRow.Trans5, Decimal)).ToString("###.#")
                                If IsNumeric(SiteLocationRow.Prdt5) And IsNumeric(SiteLocationRow.Trans5) AndAlso CType(SiteLocationRow.Trans5, Decimal) > 0 AndAlso CType(SiteLocationRow.Prdt5, Decimal) > 0 Then If (CType(SiteLocationRow.Prdt5, Decimal) / CType(SiteLocationRow.Trans5, Decimal)) < 100 Then SiteLocationRow.Prdt5 = (CType(SiteLocationRow.Prdt5, Decimal) / CType(SiteLocationRow.Trans5, Decimal)).ToString("###.####") Else SiteLocationRow.Prdt5 = (CType(SiteLocationRow.Prdt5, Decimal) / CType(SiteLocationRow.Trans5, Decimal)).ToString("###.#")
                            End If
                        End If
                        ' No divides every selected slot by the single period divisor
                        ' DefaultQty(0). That divisor is always one of the positive constants
                        ' above, so only the value itself has to be numeric and positive.
                        If Ans = 7 Then 'Use demand period values
                            If idx = 1 Then
                                ' For example, with Weekly (5), Quantity1 "12" gives 2.4, stored
                                ' as "2.4". With Annual (260), "52000" gives 200, stored as "200".
                                If IsNumeric(SiteLocationRow.Quantity1) AndAlso CType(SiteLocationRow.Quantity1, Decimal) > 0 Then If (CType(SiteLocationRow.Quantity1, Decimal) / DefaultQty(0)) < 100 Then SiteLocationRow.Quantity1 = (CType(SiteLocationRow.Quantity1, Decimal) / DefaultQty(0)).ToString("###.####") Else SiteLocationRow.Quantity1 = (CType(SiteLocationRow.Quantity1, Decimal) / DefaultQty(0)).ToString("###.#")
                                ' The size field uses the same divisor and the same formatting
                                ' rule as the quantity.
                                If IsNumeric(SiteLocationRow.Prdt1) AndAlso CType(SiteLocationRow.Prdt1, Decimal) > 0 Then If (CType(SiteLocationRow.Prdt1, Decimal) / DefaultQty(0)) < 100 Then SiteLocationRow.Prdt1 = (CType(SiteLocationRow.Prdt1, Decimal) / DefaultQty(0)).ToString("###.####") Else SiteLocationRow.Prdt1 = (CType(SiteLocationRow.Prdt1, Decimal) / DefaultQty(0)).ToString("###.#")
                            ElseIf idx = 2 Then
                                ' Same rule as slot 1, applied to the slot 2 fields.
                                If IsNumeric(SiteLocationRow.Quantity2) AndAlso CType(SiteLocationRow.Quantity2, Decimal) > 0 Then If (CType(SiteLocationRow.Quantity2, Decimal) / DefaultQty(0)) < 100 Then SiteLocationRow.Quantity2 = (CType(SiteLocationRow.Quantity2, Decimal) / DefaultQty(0)).ToString("###.####") Else SiteLocationRow.Quantity2 = (CType(SiteLocationRow.Quantity2, Decimal) / DefaultQty(0)).ToString("###.#")
                                If IsNumeric(SiteLocationRow.Prdt2) AndAlso CType(SiteLocationRow.Prdt2, Decimal) > 0 Then If (CType(SiteLocationRow.Prdt2, Decimal) / DefaultQty(0)) < 100 Then SiteLocationRow.Prdt2 = (CType(SiteLocationRow.Prdt2, Decimal) / DefaultQty(0)).ToString("###.####") Else SiteLocationRow.Prdt2 = (CType(SiteLocationRow.Prdt2, Decimal) / DefaultQty(0)).ToString("###.#")
                            ElseIf idx = 3 Then
                                ' Same rule as slot 1, applied to the slot 3 fields.
                                If IsNumeric(SiteLocationRow.Quantity3) AndAlso CType(SiteLocationRow.Quantity3, Decimal) > 0 Then If (CType(SiteLocationRow.Quantity3, Decimal) / DefaultQty(0)) < 100 Then SiteLocationRow.Quantity3 = (CType(SiteLocationRow.Quantity3, Decimal) / DefaultQty(0)).ToString("###.####") Else SiteLocationRow.Quantity3 = (CType(SiteLocationRow.Quantity3, Decimal) / DefaultQty(0)).ToString("###.#")
                                If IsNumeric(SiteLocationRow.Prdt3) AndAlso CType(SiteLocationRow.Prdt3, Decimal) > 0 Then If (CType(SiteLocationRow.Prdt3, Decimal) / DefaultQty(0)) < 100 Then SiteLocationRow.Prdt3 = (CType(SiteLocationRow.Prdt3, Decimal) / DefaultQty(0)).ToString("###.####") Else SiteLocationRow.Prdt3 = (CType(SiteLocationRow.Prdt3, Decimal) / DefaultQty(0)).ToString("###.#")
                            ElseIf idx = 4 Then
                                ' Same rule as slot 1, applied to the slot 4 fields.
                                If IsNumeric(SiteLocationRow.Quantity4) AndAlso CType(SiteLocationRow.Quantity4, Decimal) > 0 Then If (CType(SiteLocationRow.Quantity4, Decimal) / DefaultQty(0)) < 100 Then SiteLocationRow.Quantity4 = (CType(SiteLocationRow.Quantity4, Decimal) / DefaultQty(0)).ToString("###.####") Else SiteLocationRow.Quantity4 = (CType(SiteLocationRow.Quantity4, Decimal) / DefaultQty(0)).ToString("###.#")
                                If IsNumeric(SiteLocationRow.Prdt4) AndAlso CType(SiteLocationRow.Prdt4, Decimal) > 0 Then If (CType(SiteLocationRow.Prdt4, Decimal) / DefaultQty(0)) < 100 Then SiteLocationRow.Prdt4 = (CType(SiteLocationRow.Prdt4, Decimal) / DefaultQty(0)).ToString("###.####") Else SiteLocationRow.Prdt4 = (CType(SiteLocationRow.Prdt4, Decimal) / DefaultQty(0)).ToString("###.#")
                            ElseIf idx = 5 Then
                                ' Same rule as slot 1, applied to the slot 5 fields.
                                If IsNumeric(SiteLocationRow.Quantity5) AndAlso CType(SiteLocationRow.Quantity5, Decimal) > 0 Then If (CType(SiteLocationRow.Quantity5, Decimal) / DefaultQty(0)) < 100 Then SiteLocationRow.Quantity5 = (CType(SiteLocationRow.Quantity5, Decimal) / DefaultQty(0)).ToString("###.####") Else SiteLocationRow.Quantity5 = (CType(SiteLocationRow.Quantity5, Decimal) / DefaultQty(0)).ToString("###.#")
                                If IsNumeric(SiteLocationRow.Prdt5) AndAlso CType(SiteLocationRow.Prdt5, Decimal) > 0 Then If (CType(SiteLocationRow.Prdt5, Decimal) / DefaultQty(0)) < 100 Then SiteLocationRow.Prdt5 = (CType(SiteLocationRow.Prdt5, Decimal) / DefaultQty(0)).ToString("###.####") Else SiteLocationRow.Prdt5 = (CType(SiteLocationRow.Prdt5, Decimal) / DefaultQty(0)).ToString("###.#")
                            End If
                        End If
                    End If
                Next
                'replace null strings with zeros
                If SiteLocationRow.Quantity1 = "" Then SiteLocationRow.Quantity1 = "0"
                ' These checks run for every converted row, whatever the dialog choice, and also
                ' cover slots skipped by the product filter. A quotient that rounds to zero under
                ' the "#" formats comes out as an empty string, and these checks then store it as
                ' "0".
                If SiteLocationRow.Prdt1 = "" Then SiteLocationRow.Prdt1 = "0"
                If SiteLocationRow.Quantity2 = "" Then SiteLocationRow.Quantity2 = "0"
                If SiteLocationRow.Prdt2 = "" Then SiteLocationRow.Prdt2 = "0"
                If SiteLocationRow.Quantity3 = "" Then SiteLocationRow.Quantity3 = "0"
                If SiteLocationRow.Prdt3 = "" Then SiteLocationRow.Prdt3 = "0"
                If SiteLocationRow.Quantity4 = "" Then SiteLocationRow.Quantity4 = "0"
                If SiteLocationRow.Prdt4 = "" Then SiteLocationRow.Prdt4 = "0"
                If SiteLocationRow.Quantity5 = "" Then SiteLocationRow.Quantity5 = "0"
                If SiteLocationRow.Prdt5 = "" Then SiteLocationRow.Prdt5 = "0"
            End If
        Next
        ' Update sends only the rows changed in this table to the database. Rows below category
        ' 32, and every row when the table was empty, produce no writes.
        SiteLocationDataTableAdapter.Update(SiteLocationDataTable)
        ' The count covers every row with category 32 or more, even when none of its quantity or
        ' size values changed, such as when Cancel was chosen.
        MessageBox.Show(value.ToString & " records updated.")
    End Sub


End Class
