' Computes quantities and counts for a pair of site categories, and looks up per-item supplier
' values and item master entries for the SiteList control. Source_Quantity reads both sites'
' product categories and uses them to choose which of six quantity buckets to add up.
' ItemMasterLookup scans the class-level RateArray and Rates tables for a matching SKU row.
' ItemMaster_Lookup reads an XML item master file and picks the first row that matches a site and
' an item slot. The three methods do not call one another here; they share only class-level state
' such as sItemMasterDataFile, RateArray, Rates and GetRateArraySize.
Imports System.Data.SqlServerCe
Imports System.Math
Partial Public Class SiteList
    Inherits UserControl
    ''' <summary>
    ''' Sums quantity and Prdt buckets 0 to 5 according to the product categories of the source and
    ''' option site categories, and returns {quantity, count}, with the count taken from the
    ''' dblSourcePrdt arguments. Categories 0 and 8 cover all six buckets, 6 covers buckets 0 to 2,
    ''' 7 covers 3 to 5, 1 covers 0 and 1, and 2 to 5 cover that single bucket. When one category's
    ''' buckets contain the other's, the narrower set is summed; for example, source 7 with option 4
    ''' gives dblSourceQuantity4 and dblSourcePrdt4.
    ''' </summary>
    Private Function Source_Quantity(ByVal SourceSiteCategory As Integer, ByVal OptSiteCategory As Integer, ByVal dblSourceQuantity0 As Double, ByVal dblSourceQuantity1 As Double, ByVal dblSourceQuantity2 As Double, ByVal dblSourceQuantity3 As Double, ByVal dblSourceQuantity4 As Double, ByVal dblSourceQuantity5 As Double, ByVal dblSourcePrdt0 As Double, ByVal dblSourcePrdt1 As Double, ByVal dblSourcePrdt2 As Double, ByVal dblSourcePrdt3 As Double, ByVal dblSourcePrdt4 As Double, ByVal dblSourcePrdt5 As Double, ByVal dblSourceCount0 As Double, ByVal dblSourceCount1 As Double, ByVal dblSourceCount2 As Double, ByVal dblSourceCount3 As Double, ByVal dblSourceCount4 As Double, ByVal dblSourceCount5 As Double) As Double()
        Dim dblQuantityArray(1) As Double
        Dim OptionProduct, SourceProduct As Integer
        Dim SourceQuantity As Double
        Dim SourceCount As Double
        SourceQuantity = 0
        SourceCount = 0
        dblQuantityArray(0) = 0
        dblQuantityArray(1) = 0
        OptionProduct = ReadSiteCategory(OptSiteCategory, "ProductCategory")
        SourceProduct = ReadSiteCategory(SourceSiteCategory, "ProductCategory")
        ' Any testCategory result below 1 returns both values as zero before any bucket is chosen.
        If testCategory(OptionProduct, SourceProduct) < 1 Then
            Return dblQuantityArray
        End If
        ' Both sides cover every bucket, so all six are summed; for example, quantities 1, 2, 3,
        ' 4, 5 and 6 give 21.
        If (SourceProduct = 0 Or SourceProduct = 8) And (OptionProduct = 0 Or OptionProduct = 8) Then
            SourceQuantity = dblSourceQuantity0 + dblSourceQuantity1 + dblSourceQuantity2 + dblSourceQuantity3 + dblSourceQuantity4 + dblSourceQuantity5
            SourceCount = dblSourcePrdt0 + dblSourcePrdt1 + dblSourcePrdt2 + dblSourcePrdt3 + dblSourcePrdt4 + dblSourcePrdt5
        Else
            ' The source covers everything, so the option's own category picks the buckets; an
            ' option category outside 1 to 7 leaves both values at zero.
            If SourceProduct = 0 Or SourceProduct = 8 Then
                If OptionProduct = 1 Then
                    SourceQuantity = dblSourceQuantity0 + dblSourceQuantity1
                    SourceCount = dblSourcePrdt0 + dblSourcePrdt1
                End If
                If OptionProduct = 2 Then
                    SourceQuantity = dblSourceQuantity2
                    SourceCount = dblSourcePrdt2
                End If
                If OptionProduct = 3 Then
                    SourceQuantity = dblSourceQuantity3
                    SourceCount = dblSourcePrdt3
                End If
                If OptionProduct = 4 Then
                    SourceQuantity = dblSourceQuantity4
                    SourceCount = dblSourcePrdt4
                End If
                If OptionProduct = 5 Then
                    SourceQuantity = dblSourceQuantity5
                    SourceCount = dblSourcePrdt5
                End If
                If OptionProduct = 6 Then
                    SourceQuantity = dblSourceQuantity0 + dblSourceQuantity1 + dblSourceQuantity2
                    SourceCount = dblSourcePrdt0 + dblSourcePrdt1 + dblSourcePrdt2
                End If
                If OptionProduct = 7 Then
                    SourceQuantity = dblSourceQuantity3 + dblSourceQuantity4 + dblSourceQuantity5
                    SourceCount = dblSourcePrdt3 + dblSourcePrdt4 + dblSourcePrdt5
                End If
            Else
                ' The source has a specific category and is paired only with option categories
                ' that contain it or that it contains. Each If tests a distinct pair, so at most
                ' one fires, and pairs such as source 1 with option 7 leave zeros.
                If SourceProduct = 1 And (OptionProduct = 1 Or OptionProduct = 6 Or OptionProduct = 0 Or OptionProduct = 8) Then
                    SourceQuantity = dblSourceQuantity0 + dblSourceQuantity1
                    SourceCount = dblSourcePrdt0 + dblSourcePrdt1
                End If
                If SourceProduct = 2 And (OptionProduct = 2 Or OptionProduct = 6 Or OptionProduct = 0 Or OptionProduct = 8) Then
                    SourceQuantity = dblSourceQuantity2
                    SourceCount = dblSourcePrdt2
                End If
                If SourceProduct = 6 And (OptionProduct = 6 Or OptionProduct = 0 Or OptionProduct = 8) Then
                    SourceQuantity = dblSourceQuantity0 + dblSourceQuantity1 + dblSourceQuantity2
                    SourceCount = dblSourcePrdt0 + dblSourcePrdt1 + dblSourcePrdt2
                End If
                If SourceProduct = 6 And OptionProduct = 1 Then
                    SourceQuantity = dblSourceQuantity0 + dblSourceQuantity1
                    SourceCount = dblSourcePrdt0 + dblSourcePrdt1
                End If
                If SourceProduct = 6 And OptionProduct = 2 Then
                    SourceQuantity = dblSourceQuantity2
                    SourceCount = dblSourcePrdt2
                End If
                If SourceProduct = 3 And (OptionProduct = 3 Or OptionProduct = 7 Or OptionProduct = 0 Or OptionProduct = 8) Then
                    SourceQuantity = dblSourceQuantity3
                    SourceCount = dblSourcePrdt3
                End If
                If SourceProduct = 4 And (OptionProduct = 4 Or OptionProduct = 7 Or OptionProduct = 0 Or OptionProduct = 8) Then
                    SourceQuantity = dblSourceQuantity4
                    SourceCount = dblSourcePrdt4
                End If
                If SourceProduct = 5 And (OptionProduct = 5 Or OptionProduct = 7 Or OptionProduct = 0 Or OptionProduct = 8) Then
                    SourceQuantity = dblSourceQuantity5
                    SourceCount = dblSourcePrdt5
                End If
                If SourceProduct = 7 And (OptionProduct = 7 Or OptionProduct = 0 Or OptionProduct = 8) Then
                    SourceQuantity = dblSourceQuantity3 + dblSourceQuantity4 + dblSourceQuantity5
                    SourceCount = dblSourcePrdt3 + dblSourcePrdt4 + dblSourcePrdt5
                End If
                If SourceProduct = 7 And OptionProduct = 3 Then
                    SourceQuantity = dblSourceQuantity3
                    SourceCount = dblSourcePrdt3
                End If
                If SourceProduct = 7 And OptionProduct = 4 Then
                    SourceQuantity = dblSourceQuantity4
                    SourceCount = dblSourcePrdt4
                End If
                If SourceProduct = 7 And OptionProduct = 5 Then
                    SourceQuantity = dblSourceQuantity5
                    SourceCount = dblSourcePrdt5
                End If
            End If
        End If
        ' Index 0 carries the quantity and index 1 the count; pairs that matched no branch still
        ' hold zeros here.
        dblQuantityArray(0) = SourceQuantity
        dblQuantityArray(1) = SourceCount
        Return dblQuantityArray
    End Function
    ''' <summary>
    ''' Scans RateArray rows 1 to GetRateArraySize for SKU rows matching ItemID and the supplier,
    ''' then copies the slot-GetIndex price, fees, capacity and percentage from Rates into the ByRef
    ''' arguments. Every match overwrites the previous one, so the last matching row wins; with no
    ''' match the arguments keep the values the caller passed.
    ''' </summary>
    Private Sub ItemMasterLookup(ByVal GetIndex As Integer, ByVal ItemID As String, ByVal SupplierName As String, ByVal SupplierRegion As String, ByRef SupplierCapacity As String, ByRef SupplierPercentage As String, ByRef SupplierPrice As String, ByRef SupplierFees As String)
        Dim iCount, j2 As Integer
        j2 = 0
        For iCount = 1 To GetRateArraySize
            ' j2 is reset for each row so that a match on an earlier row does not carry over.
            j2 = 0
            If RateArray(3, iCount).Trim.Contains("SKU") Then
                ' Column 2 must equal the item. Column 1 must equal the supplier name, or be a
                ' pattern containing "*" (a bare "*" is excluded) whose text before the trailing
                ' asterisks starts the supplier region or name; for example, "North*" matches
                ' "North Depot".
                If (RateArray(2, iCount).Trim = ItemID.Trim) And (RateArray(1, iCount).Trim = SupplierName.Trim Or ((SupplierRegion.Trim.StartsWith(RateArray(1, iCount).Trim.TrimEnd("*")) Or SupplierName.Trim.StartsWith(RateArray(1, iCount).Trim.TrimEnd("*"))) And RateArray(1, iCount).Contains("*") And RateArray(1, iCount) <> "*")) Then j2 = 1
                If j2 Then
                    ' The four values sit in Rates at offsets 1, 16, 6 and 11 from GetIndex, so
                    ' GetIndex 2 reads columns 3, 18, 8 and 13.
                    SupplierPrice = Rates(GetIndex + 1, iCount)
                    SupplierFees = Rates(GetIndex + 16, iCount)
                    SupplierCapacity = Rates(GetIndex + 6, iCount)
                    SupplierPercentage = Rates(GetIndex + 11, iCount)
                End If
            End If
        Next iCount
    End Sub
    ''' <summary>
    ''' Finds the first item master row that matches the site and item slot GetIndex (1 to 5 for
    ''' columns A to E), sets ItemDescription from its State column, and returns the slot's value as
    ''' an Integer, or 1 if that value is not numeric. Returns 0 when no path is set, the file is
    ''' absent or no row matches the site, and -1 when rows match the site but none matches the
    ''' item.
    ''' </summary>
    Private Function ItemMaster_Lookup(ByVal GetIndex As Integer, ByVal SiteName As String, ByVal ItemID As String, ByVal ItemID_A As String, ByVal ItemID_B As String, ByVal ItemID_C As String, ByVal ItemID_D As String, ByVal ItemID_E As String, ByVal SiteRegion As String, ByRef ItemDescription As String) As Integer
        Dim SiteNameCheck As Boolean = False
        If sItemMasterDataFile = "" Then Return 0
        ' If the file does not exist, the function reaches its end without a Return and yields the
        ' Integer default of 0.
        If My.Computer.FileSystem.FileExists(sItemMasterDataFile) Then
            Dim RateDS As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
            ' The whole file is read again on every call.
            RateDS.ReadXml(sItemMasterDataFile)
            For Each InvRow In RateDS
                Dim SiteNameStartsBoolean As Boolean = False
                ' Site patterns work as follows: "X*" matches names starting with X, "*X" matches
                ' names ending with X, and a bare "*" matches any site through the first form.
                If InvRow.SiteName.EndsWith("*") Then
                    If SiteName.StartsWith(InvRow.SiteName.Trim.TrimEnd("*")) Then SiteNameStartsBoolean = True
                End If
                If InvRow.SiteName.StartsWith("*") AndAlso InvRow.SiteName.Length > 1 Then
                    If SiteName.EndsWith(InvRow.SiteName.Trim.Substring(1)) Then SiteNameStartsBoolean = True
                End If
                ' An exact trimmed name, "ALL" or "All" also counts as a site match.
                If SiteName.Trim = InvRow.SiteName.Trim Or InvRow.SiteName = "ALL" Or InvRow.SiteName = "All" Or SiteNameStartsBoolean Then
                    ' A City of "*" matches any item unless the slot column for GetIndex is "0".
                    ' Otherwise the slot's ItemID must equal City and the slot column must not be
                    ' "0". A GetIndex outside 1 to 5 matches only rows whose City is "*", and
                    ' those rows then return 1.
                    If (InvRow.City = "*" And Not ((GetIndex = 1 And InvRow.A = "0") Or (GetIndex = 2 And InvRow.B = "0") Or (GetIndex = 3 And InvRow.C = "0") Or (GetIndex = 4 And InvRow.D = "0") Or (GetIndex = 5 And InvRow.E = "0"))) Or (GetIndex = 1 And ItemID_A.Trim = InvRow.City.Trim And InvRow.A <> "0") Or (GetIndex = 2 And ItemID_B.Trim = InvRow.City.Trim And InvRow.B <> "0") Or (GetIndex = 3 And ItemID_C.Trim = InvRow.City.Trim And InvRow.C <> "0") Or (GetIndex = 4 And ItemID_D.Trim = InvRow.City.Trim And InvRow.D <> "0") Or (GetIndex = 5 And ItemID_E.Trim = InvRow.City.Trim And InvRow.E <> "0") Then
                        ItemDescription = InvRow.State
                        ' For example, GetIndex 3 with C = "4" returns 4, while C = "x" returns 1.
                        If GetIndex = 1 Then If IsNumeric(InvRow.A) Then Return CInt(InvRow.A) Else Return 1
                        If GetIndex = 2 Then If IsNumeric(InvRow.B) Then Return CInt(InvRow.B) Else Return 1
                        If GetIndex = 3 Then If IsNumeric(InvRow.C) Then Return CInt(InvRow.C) Else Return 1
                        If GetIndex = 4 Then If IsNumeric(InvRow.D) Then Return CInt(InvRow.D) Else Return 1
                        If GetIndex = 5 Then If IsNumeric(InvRow.E) Then Return CInt(InvRow.E) Else Return 1
                        Return 1
                    End If
                    ' Records that the site matched even though this row's item did not, so the
                    ' final result is -1 rather than 0.
                    SiteNameCheck = True
                End If
            Next
            If Not SiteNameCheck Then
                Return 0
            Else
                Return -1
            End If
        End If
    End Function
End Class
