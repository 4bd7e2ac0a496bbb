' Exports the site rows loaded from SiteLocation as one of six comma-separated text files, picked
' by a file-type string, and then passes the written file to ModelSolution.
' ExportLogixModelDataTxtFile chooses a fixed heading line for the type. It then walks every
' loaded row, keeping those whose category from ReadSiteCategory fits that type, and appends one
' line per kept row to a single growing string. The same numbered row fields (Quantity, Trans,
' Prdt, NewSiteName, SiteName and AddSiteName, slots 1 to 5) land in different heading columns for
' each type, so a column's meaning comes from its position in the concatenation, not from the
' field name. Only after the loop is the file replaced in LSFileFolder, ModelSolution called with
' its base name, and the count of written lines shown through tsCurrentSolutionText.
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Compression
Imports System.Security.AccessControl
Imports Microsoft.Win32
Imports System.Security.Principal


Partial Public Class frmMainForm
    Inherits Form

#Region "EXPORT TO MODEL TXT FILE"
    ''' <summary>
    ''' Builds the whole file in memory before touching disk. An unrecognised strFileType leaves the
    ''' heading empty and matches no branch, so strFileName stays empty and nothing is written,
    ''' loaded or reported.
    ''' </summary>
    Private Sub ExportLogixModelDataTxtFile(ByVal strFileType As String)

        Dim taLoc As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtLoc As New Database1DataSet.SiteLocationDataTable

        ' The loop reads only this in-memory copy. This method calls no Update, so the
        ' AddSiteName4 truncation done for stops changes dtLoc only.
        taLoc.Fill(dtLoc)

        Dim intSiteCategory As Integer
        Dim intProductCategory As Integer
        Dim strFileName As String = ""
        Dim intRecordCount As Integer = 0
        Dim strRecord As String = ""
        Dim strHeading As String = ""
        ' intrecCount counts only the data lines actually appended and is the number reported at
        ' the end. intRecordCount counts every row scanned, matching or not.
        Dim intrecCount As Integer
        Dim intDefaultQty As Integer
        Dim strMode As String
        Dim strDay As String
        intrecCount = 0
        strHeading = ""
        ' Every heading ends with the field EOL, and every data line below ends with the literal 1
        ' in that position, so the EOL column always reads 1.
        If strFileType = "Suppliers" Then
            strHeading = "SiteName, City, State, ZipCode, Country, Region, Latitude, Longitude, QuantityA, TransA/mi,PriceA, TransAFx, SourcePerc, QuantityB, TransB/mi,PriceB, TransBFx, CO2, QuantityC, TransC/mi,PriceC, TransCFx, Mode, QuantityD, TransD/mi,PriceD, TransDFx, ShipUnit, QuantityE, TransE/mi,PriceE, TransEFx, Group, LinkA, LinkB, LinkC, LinkD, LinkE, TariffA, TariffB, TariffC, TariffD, TariffE, EOL" & vbCrLf

        ElseIf strFileType = "DCs" Then
            strHeading = "SiteName, City, State, ZipCode, Country, Region, Latitude, Longitude, CapacityA, TransVarA, WhsVarA, TransFxA, WhsFixed, CapacityB, TransVarB, WhsVarB, TransFxB, VehType, CapacityC, TransVarC, WhsVarC, TransFxC, Group, CapacityD, TransVarD, WhsVarD, TransFxD, Mode, CapacityE, TransVarE, WhsVarE, TransFxE, Total Cap, SrvRadA, SrvRadB, SrvRadC, SrvRadD, SrvRadE, LaborRateA, LaborRateB, LaborRateC, LaborRateD, LaborRateE, EOL" & vbCrLf

        ElseIf strFileType = "Stops" Then
            strHeading = "SiteName, City, State, ZipCode, Country, Region, Latitude, Longitude, QuantityA, QuantityB, QuantityC, QuantityD, QuantityE, Count A, Count B, Count C, Count D, Count E, Size A, Size B, Size C, Size D, Size E, Order//PO, StopType, VehType, CommType, EarlyDate, Locked, Group, OpenTM, CloseTM, LateDate, Rte-Seq A, Rte-Seq B, Rte-Seq C, Rte-Seq D, Rte-Seq E, Blank, TransLnk, Blank, Comments, Blank, EOL" & vbCrLf

        ElseIf strFileType = "Rates_Non_LTL" Then
            strHeading = "SiteName, City, State, ZipCode, Country, Region, Distance, Mode/Dist, ShipUnit A, Days, Trans Var, TransFixed, Flag A, ShipUnit B, Days, Trans Var, TransFixed, Flag B, ShipUnit C, Days, Trans Var, TransFixed, Flag C, ShipUnit D, Days, Trans Var, TransFixed, Flag D, ShipUnit E, Days, Trans Var, TransFixed, Flag E,  Min A, Min B, Min C, Min D, Min E, Blank, Blank, Blank, Blank, Blank, EOL" & vbCrLf
        ElseIf strFileType = "Customers" Then
            strHeading = "SiteName, City, State, ZipCode, Country, Region, Latitude, Longitude, QuantityA, QuantityB, QuantityC, QuantityD, QuantityE, Count A, Count B, Count C, Count D, Count E, Size A, Size B, Size C, Size D, Size E, Mode A, Mode B, Mode C, Mode D, Mode E, Locked, Group, Blank, Blank, Blank, SuppLnkA, SuppLnkB, SuppLnkC, SuppLnkD, SuppLnkE, Blank, Blank, Blank, Blank, Blank, EOL" & vbCrLf
        ElseIf strFileType = "Rates_LTL_TL" Then
            strHeading = "FROM, TO City, State, ZipCode, Rate ID, Discount, Distance, Mode, Wt Grp 1, Rate 1, Wt Grp 2, Rate 2, NMFC Class, Wt Grp 3, Rate 3, Wt Grp 4, Rate 4, Fuel, Wt Grp 5, Rate 5, Wt Grp 6, Rate 6, Minimum, Wt Grp 7, Rate 7, Wt Grp 8, Rate 8, FSC per MI, Wt Grp 9, Rate 9, Wt Grp 10, Rate 10, blank, Flag 6, Flag 7, Flag 8, Flag 9, Flag 10, StopChrg6, StopChrg7, StopChrg8, StopChrg9, StopChrg10, EOL" & vbCrLf
        End If
        ' The heading is the first text of the file. When a branch sets strFileName but appends no
        ' line, the file holds only this heading.
        strRecord = strHeading
        intRecordCount = 0
        For Each rw As Database1DataSet.SiteLocationRow In dtLoc.Rows
            intRecordCount += 1

            ' ReadSiteCategory is called twice on the same SiteCategories value with different key
            ' strings. The first result chooses the branch below. The second is written into each
            ' file's Group column, or Locked/Group position for stops and customers.
            intSiteCategory = ReadSiteCategory(rw.SiteCategories, "SiteCategories")
            intProductCategory = ReadSiteCategory(rw.SiteCategories, "ProductCategory")
            If strFileType = "Suppliers" And (intSiteCategory = 2 Or intSiteCategory = 3) Then

                ' These defaults stand when the name matches no keyword or is 10 characters or
                ' shorter.
                strMode = "Road"
                strDay = "0"

                intrecCount += 1
                ' The keyword tests have no Else, so the last matching test wins. For example,
                ' "Air Rail Link" becomes Rail and "Sea Port" becomes Port. A name containing
                ' "ltl/mi" does not contain "ltl/tl", so it ends as LTL/MI. The tests lower-case
                ' the name, so matching ignores case.
                If rw.NewSiteName.ToLower.Contains("sea") Then strMode = "Sea"
                If rw.NewSiteName.ToLower.Contains("air") Then strMode = "Air"
                If rw.NewSiteName.ToLower.Contains("lcl") Then strMode = "LCL"
                If rw.NewSiteName.ToLower.Contains("fcl") Then strMode = "FCL"
                If rw.NewSiteName.ToLower.Contains("ftl") Then strMode = "LTL/TL"
                If rw.NewSiteName.ToLower.Contains("road") Then strMode = "Road"
                If rw.NewSiteName.ToLower.Contains("rail") Then strMode = "Rail"
                If rw.NewSiteName.ToLower.Contains("port") Then strMode = "Port"
                If rw.NewSiteName.ToLower.Contains("intermodal") Then strMode = "Intermodal"
                If rw.NewSiteName.ToLower.Contains("transit") Then strMode = "Transit"
                If rw.NewSiteName.ToLower.Contains("ltl/tl") Then strMode = "LTL/TL"
                If rw.NewSiteName.ToLower.Contains("ltl/mi") Then strMode = "LTL/MI"
                If rw.NewSiteName.ToLower.Contains("ltl/lb") Then strMode = "LTL/LB"
                If rw.NewSiteName.ToLower.Contains("ltl/ld") Then strMode = "LTL/LD"
                If rw.NewSiteName.ToLower.Contains("rnd trip") Then strMode = "Rnd Trip"
                If rw.NewSiteName.ToLower.Contains("rndtrip") Then strMode = "Rnd Trip"
                ' Text from index 10 onward becomes the ShipUnit value only when IsNumeric accepts
                ' all of it. For example, "AirFreight07" has 12 characters, Substring(10) is "07",
                ' and the line gets mode Air and day "07".
                If rw.NewSiteName.Length > 10 Then
                    If IsNumeric(rw.NewSiteName.Substring(10)) Then
                        strDay = rw.NewSiteName.Substring(10)
                    Else
                        strDay = "0"
                    End If
                End If
                ' Matched against the Suppliers heading by position: Notes fills SourcePerc,
                ' Address fills CO2, strMode fills Mode, strDay fills ShipUnit, the product
                ' category fills Group, SiteName1 to 5 fill LinkA to E, and AddSiteName1 to 5 fill
                ' TariffA to E.
                strRecord = strRecord & rw.SiteName.Trim & "," & rw.City.Trim & "," & rw.State.Trim & "," & rw.ZipCode.Trim & "," & rw.Country & "," & rw._Region.Trim & "," & rw.Latitude.Trim & "," & rw.Longitude.Trim & "," & rw.Quantity1.Trim & "," & rw.Trans1.Trim & "," & rw.Prdt1.Trim & "," & rw.NewSiteName1.Trim & "," & _
                   rw.Notes & "," & rw.Quantity2.Trim & "," & rw.Trans2.Trim & "," & rw.Prdt2.Trim & "," & rw.NewSiteName2.Trim & "," & _
                   rw.Address & "," & rw.Quantity3.Trim & "," & rw.Trans3.Trim & "," & rw.Prdt3.Trim & "," & rw.NewSiteName3.Trim & "," & _
                   strMode & "," & rw.Quantity4.Trim & "," & rw.Trans4.Trim & "," & rw.Prdt4.Trim & "," & rw.NewSiteName4.Trim & "," & _
                   strDay & "," & rw.Quantity5.Trim & "," & rw.Trans5.Trim & "," & rw.Prdt5.Trim & "," & rw.NewSiteName5.Trim & "," & _
                   intProductCategory & "," & rw.SiteName1.Trim & "," & rw.SiteName2.Trim & "," & rw.SiteName3.Trim & "," & rw.SiteName4.Trim & "," & rw.SiteName5.Trim & "," & rw.AddSiteName1.Trim & "," & rw.AddSiteName2.Trim & "," & rw.AddSiteName3.Trim & "," & rw.AddSiteName4.Trim & "," & _
                   rw.AddSiteName5.Trim & ",1" & vbCrLf

                ' The file name is appended to LSFileFolder with no separator added.
                strFileName = LSFileFolder & "SupplierFile.txt"
            ElseIf strFileType = "Rates_Non_LTL" And (intSiteCategory = 1 Or intSiteCategory = 0) And Not rw.NewSiteName.Contains("DEFAULTS") Then
                ' The "DEFAULTS" test in the branch condition is case-sensitive, while this "ltl"
                ' test is not. This inner test and its opposite in the Rates_LTL_TL branch split
                ' category 0 and 1 rows between the two rate files.
                If Not rw.NewSiteName.ToLower.Contains("ltl") Then

                    Dim strMode1 As String
                    Dim strMode2 As String
                    Dim strMode3 As String
                    Dim strMode4 As String
                    Dim strMode5 As String
                    ' The first five characters of LSZipLocID are the per-lane flags, so 10110
                    ' gives 1,0,1,1,0. Shorter values are padded with leading zeros, and characters
                    ' after the fifth are ignored.
                    Dim strFlags As String = rw.LSZipLocID.ToString().PadLeft(5, "0"c)
                    If strFlags.Length >= 5 Then
                        strMode1 = strFlags.Chars(0)
                        strMode2 = strFlags.Chars(1)
                        strMode3 = strFlags.Chars(2)
                        strMode4 = strFlags.Chars(3)
                        strMode5 = strFlags.Chars(4)
                    Else
                        strMode1 = "0"
                        strMode2 = "0"
                        strMode3 = "0"
                        strMode4 = "0"
                        strMode5 = "0"
                    End If

                    ' Against the Rates_Non_LTL heading, Latitude and Longitude fill Distance and
                    ' Mode/Dist. Each lane writes Quantity, Prdt, Trans, NewSiteName and its flag,
                    ' so Prdt comes before Trans here, unlike the supplier and DC files. SiteName1
                    ' to 5 fill Min A to E, and AddSiteName1 to 5 fill the five Blank columns.
                    intrecCount += 1
                    strRecord = strRecord & rw.SiteName.Trim & "," & rw.City.Trim & "," & rw.State.Trim & "," & rw.ZipCode.Trim & "," & rw.Country.Trim & "," & rw._Region.Trim & "," & rw.Latitude.Trim & "," & rw.Longitude.Trim & "," & rw.Quantity1.Trim & "," & _
                       rw.Prdt1.Trim & "," & rw.Trans1.Trim & "," & rw.NewSiteName1.Trim & "," & strMode1 & "," & rw.Quantity2.Trim & "," & _
                       rw.Prdt2.Trim & "," & rw.Trans2.Trim & "," & rw.NewSiteName2.Trim & "," & strMode2 & "," & rw.Quantity3.Trim & "," & _
                       rw.Prdt3.Trim & "," & rw.Trans3.Trim & "," & rw.NewSiteName3.Trim & "," & strMode3 & "," & rw.Quantity4.Trim & "," & _
                       rw.Prdt4.Trim & "," & rw.Trans4.Trim & "," & rw.NewSiteName4.Trim & "," & strMode4 & "," & rw.Quantity5.Trim & "," & _
                       rw.Prdt5.Trim & "," & rw.Trans5.Trim & "," & rw.NewSiteName5.Trim & "," & strMode5 & "," & rw.SiteName1.Trim & "," & rw.SiteName2.Trim & "," & rw.SiteName3.Trim & "," & rw.SiteName4.Trim & "," & rw.SiteName5.Trim & "," & rw.AddSiteName1.Trim & "," & rw.AddSiteName2.Trim & "," & rw.AddSiteName3.Trim & "," & rw.AddSiteName4.Trim & "," & rw.AddSiteName5.Trim & ",1" & vbCrLf

                End If
                ' Set even when the "ltl" test skipped this row, so a heading-only rate file can
                ' be written and loaded.
                strFileName = LSFileFolder & "RateFile_Non_LTL.txt"

            ElseIf strFileType = "Rates_LTL_TL" And (intSiteCategory = 1 Or intSiteCategory = 0) And Not rw.NewSiteName.Contains("DEFAULTS") Then
                If rw.NewSiteName.ToLower.Contains("ltl") Then
                    Dim strMode1 As String
                    Dim strMode2 As String
                    Dim strMode3 As String
                    Dim strMode4 As String
                    Dim strMode5 As String
                    ' Each flag divides by a power of ten and converts with CInt, which rounds the
                    ' Double quotient to the nearest whole number. A flag is "1" only when that
                    ' result is exactly 1, so any other value gives "0". For 10110: 10110/10000 =
                    ' 1.011 gives 1, so flag 1 is "1". The remainder is 110, and 110/1000 = 0.11
                    ' gives 0, so flag 2 is "0".
                    If CInt(rw.LSZipLocID / 10000) = 1 Then
                        strMode1 = "1"
                    Else
                        strMode1 = "0"
                    End If
                    If CInt((rw.LSZipLocID - CInt(rw.LSZipLocID / 10000) * 10000) / 1000) = 1 Then
                        strMode2 = "1"
                    Else
                        strMode2 = "0"
                    End If
                    ' Continuing 10110: 110/100 = 1.1 gives 1, so flag 3 is "1".
                    If CInt(((rw.LSZipLocID - CInt(rw.LSZipLocID / 10000) * 10000) - CInt((rw.LSZipLocID - CInt(rw.LSZipLocID / 10000) * 10000) / 1000) * 1000) / 100) = 1 Then
                        strMode3 = "1"
                    Else
                        strMode3 = "0"
                    End If
                    ' Continuing 10110: (110 - 100)/10 = 1, so flag 4 is "1".
                    If CInt((((rw.LSZipLocID - CInt(rw.LSZipLocID / 10000) * 10000) - CInt((rw.LSZipLocID - CInt(rw.LSZipLocID / 10000) * 10000) / 1000) * 1000) - CInt(((rw.LSZipLocID - CInt(rw.LSZipLocID / 10000) * 10000) - CInt((rw.LSZipLocID - CInt(rw.LSZipLocID / 10000) * 10000) / 1000) * 1000) / 100) * 100) / 10) = 1 Then
                        strMode4 = "1"
                    Else
                        strMode4 = "0"
                    End If
                    ' The last flag takes no CInt and compares the remaining units directly with
                    ' 1. For 10110 the remainder is 10 - 10 = 0, so flag 5 is "0", which gives
                    ' 1,0,1,1,0 in total.
                    If (((rw.LSZipLocID - CInt(rw.LSZipLocID / 10000) * 10000) - CInt((rw.LSZipLocID - CInt(rw.LSZipLocID / 10000) * 10000) / 1000) * 1000) - CInt(((rw.LSZipLocID - CInt(rw.LSZipLocID / 10000) * 10000) - CInt((rw.LSZipLocID - CInt(rw.LSZipLocID / 10000) * 10000) / 1000) * 1000) / 100) * 100) - CInt((((rw.LSZipLocID - CInt(rw.LSZipLocID / 10000) * 10000) - CInt((rw.LSZipLocID - CInt(rw.LSZipLocID / 10000) * 10000) / 1000) * 1000) - CInt(((rw.LSZipLocID - CInt(rw.LSZipLocID / 10000) * 10000) - CInt((rw.LSZipLocID - CInt(rw.LSZipLocID / 10000) * 10000) / 1000) * 1000) / 100) * 100) / 10) * 10 = 1 Then
                        strMode5 = "1"
                    Else
                        strMode5 = "0"
                    End If
                    intrecCount += 1
                    ' Against the LTL heading, slots 1 to 5 give Quantity and Prdt as weight
                    ' groups and rates 1 to 5, and Trans and NewSiteName as groups and rates 6 to
                    ' 10. Country fills Rate ID, Region fills Discount, Notes fills Distance,
                    ' NewSiteName fills Mode, Address fills NMFC Class, Latitude fills Fuel,
                    ' Longitude fills Minimum, and AddSiteName4 fills FSC per MI. The spaces fill
                    ' blank, the five flags fill Flag 6 to 10, and SiteName1 to 5 fill StopChrg6
                    ' to 10.
                    strRecord = strRecord & rw.SiteName.Trim & "," & rw.City.Trim & "," & rw.State.Trim & "," & rw.ZipCode.Trim & "," & rw.Country.Trim & "," & rw._Region.Trim & "," & rw.Notes & "," & rw.NewSiteName & "," & rw.Quantity1.Trim & "," & rw.Prdt1.Trim & "," & _
                        rw.Quantity2.Trim & "," & rw.Prdt2.Trim & "," & rw.Address & "," & rw.Quantity3.Trim & "," & rw.Prdt3.Trim & "," & _
                         rw.Quantity4.Trim & "," & rw.Prdt4.Trim & "," & rw.Latitude.Trim & "," & rw.Quantity5.Trim & "," & rw.Prdt5.Trim & "," & _
                         rw.Trans1.Trim & "," & rw.NewSiteName1.Trim & "," & rw.Longitude.Trim & "," & rw.Trans2.Trim & "," & rw.NewSiteName2.Trim & "," & _
                         rw.Trans3.Trim & "," & rw.NewSiteName3.Trim & "," & _
                         rw.AddSiteName4.Trim & "," & rw.Trans4.Trim & "," & rw.NewSiteName4.Trim & "," & rw.Trans5.Trim & "," & _
                         rw.NewSiteName5.Trim & ",   ," & strMode1 & "," & strMode2 & "," & strMode3 & "," & strMode4 & "," & _
                         strMode5 & "," & rw.SiteName1.Trim & "," & rw.SiteName2.Trim & "," & rw.SiteName3.Trim & "," & rw.SiteName4.Trim & "," & _
                         rw.SiteName5.Trim & ",1" & vbCrLf

                End If
                strFileName = LSFileFolder & "RateFile_LTL_TL.txt"
            ElseIf strFileType = "DCs" And (intSiteCategory = 16 Or intSiteCategory = 17) Then
                ' Road stays when the offset code matches none of the eleven tests.
                strMode = "Road"

                ' Values above 100 drop 100 before the mode lookup, so 3 and 103 both give Rail. A
                ' value of 100 keeps offset 0, and 100 matches no code, so it gives Road, as does
                ' 112.
                If rw.LSZipLocID > 100 Then

                    intDefaultQty = 100

                Else

                    intDefaultQty = 0

                End If

                ' A product category of 8 is written as 0 in the DC Group column only.
                If intProductCategory = 8 Then
                    intProductCategory = 0
                End If
                ' The codes are distinct, so at most one of these tests matches.
                If rw.LSZipLocID - intDefaultQty = 1 Then strMode = "Air"
                If rw.LSZipLocID - intDefaultQty = 2 Then strMode = "Sea"
                If rw.LSZipLocID - intDefaultQty = 3 Then strMode = "Rail"
                If rw.LSZipLocID - intDefaultQty = 4 Then strMode = "Road"
                If rw.LSZipLocID - intDefaultQty = 5 Then strMode = "Rnd Trip"
                If rw.LSZipLocID - intDefaultQty = 6 Then strMode = "LTL/TL"
                If rw.LSZipLocID - intDefaultQty = 7 Then strMode = "Intermodal"
                If rw.LSZipLocID - intDefaultQty = 8 Then strMode = "LTL/MI"
                If rw.LSZipLocID - intDefaultQty = 9 Then strMode = "LTL/LB"
                If rw.LSZipLocID - intDefaultQty = 10 Then strMode = "LTL/LD"
                If rw.LSZipLocID - intDefaultQty = 11 Then strMode = "Transit"
                ' Against the DC heading, Notes fills WhsFixed, NewSiteName fills VehType, the
                ' product category fills Group, strMode fills Mode and Address fills Total Cap.
                ' SiteName1 to 5 fill SrvRadA to E, and AddSiteName1 to 5 fill LaborRateA to E.
                strRecord = strRecord & rw.SiteName.Trim & "," & rw.City.Trim & "," & rw.State.Trim & "," & rw.ZipCode.Trim & "," & _
                rw.Country & "," & rw._Region.Trim & "," & rw.Latitude.Trim & "," & _
                   rw.Longitude.Trim & "," & rw.Quantity1.Trim & "," & rw.Trans1.Trim & "," & rw.Prdt1.Trim & "," & _
                   rw.NewSiteName1.Trim & "," & rw.Notes & "," & rw.Quantity2.Trim & "," & rw.Trans2.Trim & "," & rw.Prdt2.Trim & "," & rw.NewSiteName2.Trim & "," & _
                   rw.NewSiteName & "," & rw.Quantity3.Trim & "," & rw.Trans3.Trim & "," & rw.Prdt3.Trim & "," & rw.NewSiteName3.Trim & "," & intProductCategory & "," & rw.Quantity4.Trim & "," & rw.Trans4.Trim & "," & rw.Prdt4.Trim & "," & rw.NewSiteName4.Trim & "," & strMode & "," & rw.Quantity5.Trim & "," & rw.Trans5.Trim & "," & rw.Prdt5.Trim & "," & rw.NewSiteName5.Trim & "," & rw.Address & "," & _
                   rw.SiteName1.Trim & "," & rw.SiteName2.Trim & "," & rw.SiteName3.Trim & "," & rw.SiteName4.Trim & "," & rw.SiteName5.Trim & "," & rw.AddSiteName1.Trim & "," & rw.AddSiteName2.Trim & "," & rw.AddSiteName3.Trim & "," & rw.AddSiteName4.Trim & "," & rw.AddSiteName5.Trim & ",1" & vbCrLf
                intrecCount += 1

                strFileName = LSFileFolder & "DCFile.txt"

            ElseIf intSiteCategory >= 32 And (strFileType = "Stops" Or strFileType = "Customers") Then
                ' Stops and customers share the category test of 32 or more, and the file type
                ' alone picks between them.
                If strFileType = "Stops" Then

                    Dim strComments As String
                    Dim strOrderPO As String
                    Dim StopType As String
                    Dim OpenTM As String
                    Dim CloseTm As String
                    Dim LateDate As String

                    strComments = rw.Notes
                    ' AddSiteName4 fills the stop Comments column, which is capped at 34
                    ' characters. The cut is made on the row itself, so later reads of this row in
                    ' dtLoc see the shortened value.
                    If rw.AddSiteName4.Length > 34 Then rw.AddSiteName4 = rw.AddSiteName4.Remove(34)
                    StopType = rw.NewSiteName1

                    ' A value of 19 or more characters is read by fixed position. Character 0 is
                    ' skipped, 1 to 5 give OpenTM, 6 to 10 give CloseTm, and the rest gives
                    ' LateDate. For example, "A08:0017:30ABCDEFGH" gives "08:00", "17:30" and
                    ' "ABCDEFGH".
                    If rw.NewSiteName5.Length >= 19 Then
                        OpenTM = rw.NewSiteName5.Substring(1).Remove(5)
                        CloseTm = rw.NewSiteName5.Substring(6).Remove(5)
                        LateDate = rw.NewSiteName5.Substring(11)
                    Else
                        OpenTM = "00:00"
                        CloseTm = "23:59"
                        ' Assigning Today to a String gives the current date as text in the
                        ' current culture's format.
                        LateDate = Today
                    End If
                    strFileName = LSFileFolder & "StopFile.txt"

                    ' Any "1" anywhere in NewSiteName sets the flag, so "Depot10" gives "1" as
                    ' well as "Cust1".
                    If rw.NewSiteName.Contains("1") Then
                        strOrderPO = "1"
                    Else
                        strOrderPO = "0"
                    End If

                    intrecCount += 1
                    ' The five Trans values are wrapped in double quotes, so a reader that honours
                    ' CSV quoting keeps commas inside them in one field. By position, NewSiteName1
                    ' fills Order//PO, NewSiteName2 to 4 fill StopType, VehType and CommType, and
                    ' Notes fills EarlyDate. strOrderPO fills Locked, SiteName1 to 5 fill Rte-Seq
                    ' A to E, AddSiteName2 fills TransLnk, and the cut AddSiteName4 fills
                    ' Comments.
                    strRecord = strRecord & rw.SiteName.Trim & "," & rw.City.Trim & "," & rw.State.Trim & "," & rw.ZipCode.Trim & "," & rw.Country.Trim & "," & rw._Region.Trim & "," & rw.Latitude.Trim & "," & rw.Longitude.Trim & "," & rw.Quantity1.Trim & "," & _
                                                   rw.Quantity2.Trim & "," & rw.Quantity3.Trim & "," & rw.Quantity4.Trim & "," & rw.Quantity5.Trim & "," & Chr(34) & rw.Trans1.Trim & Chr(34) & "," & _
                                                   Chr(34) & rw.Trans2.Trim & Chr(34) & "," & Chr(34) & rw.Trans3.Trim & Chr(34) & "," & _
                                                   Chr(34) & rw.Trans4.Trim & Chr(34) & "," & Chr(34) & rw.Trans5.Trim & Chr(34) & "," & _
                                                   rw.Prdt1.Trim & "," & rw.Prdt2.Trim & "," & rw.Prdt3.Trim & "," & _
                                                   rw.Prdt4.Trim & "," & rw.Prdt5.Trim & "," & StopType.Trim & "," & rw.NewSiteName2.Trim & "," & _
                                                   rw.NewSiteName3.Trim & "," & rw.NewSiteName4.Trim & "," & strComments.Trim & "," & strOrderPO & "," & _
                                                   intProductCategory.ToString & "," & OpenTM & "," & CloseTm & "," & _
                                                   LateDate & "," & rw.SiteName1.Trim & "," & rw.SiteName2.Trim & "," & rw.SiteName3.Trim & "," & rw.SiteName4.Trim & "," & rw.SiteName5.Trim & "," & rw.AddSiteName1.Trim & "," & rw.AddSiteName2.Trim & "," & rw.AddSiteName3.Trim & "," & rw.AddSiteName4.Trim & "," & rw.AddSiteName5.Trim & ",1" & vbCrLf

                Else

                    Dim strOrderPO As String

                    ' Set before the demand filter, so a customer file holding only the heading
                    ' can still be written.
                    strFileName = LSFileFolder & "CustomerFile.txt"

                    If rw.NewSiteName.Contains("1") Then
                        strOrderPO = "1"
                    Else
                        strOrderPO = "0"
                    End If
                    ' And binds tighter than Or, so this reads as (Not mShowCustomersWithNoDemand
                    ' And quantity 1 has demand) Or quantity 2 to 5 has demand Or
                    ' mShowCustomersWithNoDemand. The net rule is that a row is kept when the flag
                    ' is set or any quantity, once trimmed, is neither "0" nor blank. A value such
                    ' as "0.0" counts as demand, because the test compares text.
                    If Not mShowCustomersWithNoDemand And (rw.Quantity1.Trim <> "0" And rw.Quantity1.Trim <> "") Or _
                       (rw.Quantity2.Trim <> "0" And rw.Quantity2.Trim <> "") Or _
                       (rw.Quantity3.Trim <> "0" And rw.Quantity3.Trim <> "") Or _
                       (rw.Quantity4.Trim <> "0" And rw.Quantity4.Trim <> "") Or _
                       (rw.Quantity5.Trim <> "0" And rw.Quantity5.Trim <> "") Or _
                       (mShowCustomersWithNoDemand) Then
                        intrecCount += 1
                        ' Against the Customers heading, NewSiteName1 to 5 fill Mode A to E,
                        ' strOrderPO fills Locked and the product category fills Group. The
                        ' literal 0,0,0 fills the three Blank columns, SiteName1 to 5 fill
                        ' SuppLnkA to E, and AddSiteName1 to 5 fill the last five Blank columns.
                        strRecord = strRecord & rw.SiteName.Trim & "," & rw.City.Trim & "," & rw.State.Trim & "," & _
                                rw.ZipCode.Trim & "," & _
                                rw.Country.Trim & "," & rw._Region.Trim & "," & _
                                                     rw.Latitude.Trim & "," & rw.Longitude.Trim & "," & rw.Quantity1.Trim & "," & _
                                                     rw.Quantity2.Trim & "," & rw.Quantity3.Trim & "," & rw.Quantity4.Trim & "," & rw.Quantity5.Trim & "," & Chr(34) & _
                                                     rw.Trans1.Trim & Chr(34) & "," & Chr(34) & rw.Trans2.Trim & Chr(34) & "," & Chr(34) & rw.Trans3.Trim & Chr(34) & "," & _
                                                     Chr(34) & rw.Trans4.Trim & Chr(34) & "," & Chr(34) & rw.Trans5.Trim & Chr(34) & "," & _
                                                     rw.Prdt1.Trim & "," & rw.Prdt2.Trim & "," & rw.Prdt3.Trim & "," & rw.Prdt4.Trim & "," & rw.Prdt5.Trim & "," & _
                                                     rw.NewSiteName1.Trim & "," & rw.NewSiteName2.Trim & "," & _
                                                     rw.NewSiteName3.Trim & "," & rw.NewSiteName4.Trim & "," & rw.NewSiteName5.Trim & "," & _
                                                     strOrderPO & "," & intProductCategory.ToString & ",0,0,0," & _
                                                     rw.SiteName1.Trim & "," & rw.SiteName2.Trim & "," & rw.SiteName3.Trim & "," & rw.SiteName4.Trim & "," & rw.SiteName5.Trim & "," & rw.AddSiteName1.Trim & "," & rw.AddSiteName2.Trim & "," & rw.AddSiteName3.Trim & "," & rw.AddSiteName4.Trim & "," & rw.AddSiteName5.Trim & ",1" & vbCrLf
                    End If

                End If

            End If

        Next


        ' strFileName is set only inside a matching branch, so an export with no matching row
        ' writes nothing and shows no count.
        If strFileName <> "" Then
            Try

                With My.Computer.FileSystem

                    ' WriteAllText is called with append set to True, so the delete first is what
                    ' keeps an earlier export from being followed by this one. Once the file is
                    ' gone, the append creates it fresh.
                    If .FileExists(strFileName) Then
                        .DeleteFile(strFileName)
                        .WriteAllText(strFileName, strRecord, True)
                    Else
                        .WriteAllText(strFileName, strRecord, True)
                    End If

                End With

                ' ModelSolution receives the base file name without ".txt". The Else is reached
                ' only by Customers, because any other type leaves strFileName empty and skips
                ' this block.
                If strFileType = "Suppliers" Then
                    ModelSolution("SupplierFile")
                ElseIf strFileType = "DCs" Then
                    ModelSolution("DCFile")
                ElseIf strFileType = "Rates_Non_LTL" Then
                    ModelSolution("RateFile_Non_LTL")
                ElseIf strFileType = "Stops" Then
                    ModelSolution("StopFile")
                ElseIf strFileType = "Rates_LTL_TL" Then
                    ModelSolution("RateFile_LTL_TL")
                Else
                    ModelSolution("CustomerFile")
                End If
                ' The reported count excludes the heading. For customers it includes only rows
                ' that passed the demand filter.
                tsCurrentSolutionText("Msg", "                                                  Msg:  Total number of records exported: " & intrecCount.ToString)

            Catch ex As Exception

                ' Every exception from writing, loading or reporting ends here and shows its own
                ' message.
                MessageBox.Show("File " & strFileName & ": " & ex.Message, "Export")

            End Try
        End If


    End Sub

#End Region

End Class
