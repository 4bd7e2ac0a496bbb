Option Explicit On

Partial Module GeneralFunctions

    ''' <summary>
    ''' The rule that turns a user name into the licence characters at positions 2 and 10 of the
    ''' password is not in the source, so no key is derived from it. The value returned is two
    ''' characters long: it can equal neither one password character nor the empty
    ''' UserName2/Password2 of a short password ("" and Nothing compare equal in Visual Basic), so
    ''' the licence test in UserExists never passes. Accounts are found by UserExists2.
    ''' </summary>
    Private Const NoLicenceKey As String = ControlChars.NullChar & ControlChars.NullChar

    Private Function UsernameConvert1(ByVal UserName As String) As String
        Return NoLicenceKey
    End Function

    Private Function UsernameConvert2(ByVal UserName As String) As String
        Return NoLicenceKey
    End Function

    ''' <summary>
    ''' The name of the LSUser row with this ID, or "" when there is none.
    ''' </summary>
    Public Function GetUserName(ByVal UserID As Integer) As String
        Dim UserAdapter As New Database1DataSetTableAdapters.LSUserTableAdapter
        Dim UserTable As New Database1DataSet.LSUserDataTable
        UserAdapter.Fill(UserTable)
        GetUserName = ""
        For Each UserRow As Database1DataSet.LSUserRow In UserTable.Rows
            If UserRow.ID = UserID Then GetUserName = UserRow.Name.Trim : Exit For
        Next
        UserAdapter.Dispose()
        UserAdapter.Connection.Close()
    End Function

    ''' <summary>
    ''' Warehouse cost of one product line (product sPrdts) at a site: the handled size times the
    ''' warehouse rate sPrdtRate, plus the fixed cost sWhsFixed. The size is Prdt when it is
    ''' positive, otherwise Quantity times the size factor WhsCbSF when that is positive, otherwise
    ''' Quantity (the capacity rule of GenerateReport). Rate rows (category 0/1) carry no warehouse
    ''' cost; blank or non-numeric text counts as 0.
    ''' </summary>
    Private Function WhsCost(ByVal sPrdts As Integer, ByVal sRowQuantity As String, ByVal sRowPrdt As String, ByVal sPrdtRate As String,
                             ByVal WhsCbSF As Decimal, ByVal sSiteCategories As Integer, ByVal sWhsFixed As String) As Double
        If ReadSiteCategory(sSiteCategories, "SiteCategories") <= 1 Then Return 0
        Dim decQuantity, decPrdt, decRate, decFixed, decSize As Decimal
        If IsNumeric(sRowQuantity) Then decQuantity = CDec(sRowQuantity)
        If IsNumeric(sRowPrdt) Then decPrdt = CDec(sRowPrdt)
        If IsNumeric(sPrdtRate) Then decRate = CDec(sPrdtRate)
        If IsNumeric(sWhsFixed) Then decFixed = CDec(sWhsFixed)
        If decPrdt > 0 Then
            decSize = decPrdt
        ElseIf WhsCbSF > 0 Then
            decSize = decQuantity * WhsCbSF
        Else
            decSize = decQuantity
        End If
        Return CDbl(decSize * decRate + decFixed)
    End Function

    ''' <summary>
    ''' The road distance between the two points, from the main form's Distance (great circle times
    ''' the mileage factor); 99999 when a coordinate is not numeric. The site and place names are
    ''' what the rate lookup (GetRates) matches on; the distance does not use them.
    ''' </summary>
    Friend Function Distance(ByVal stepx As Decimal, ByVal stepY As Decimal, ByVal strOptLatitude As String, ByVal strOptLongitude As String,
                              ByVal strRowLatitude As String, ByVal strRowLongitude As String, ByVal strFrSiteName As String, ByVal strFrCity As String,
                              ByVal strFrState As String, ByVal strFrZipCode As String, ByVal strToCity As String, ByVal strToState As String,
                              ByVal strToZipCode As String, ByVal strToSiteName As String) As Single
        Return frmMainForm.Distance(stepx, stepY, strOptLatitude, strOptLongitude, strRowLatitude, strRowLongitude)
    End Function

    ''' <summary>
    ''' The boundary test of the main form: 1 inside the box, 0 outside or on a bad value.
    ''' </summary>
    Friend Function testBoundaryArea(ByVal testType As Integer, ByVal RowLat As String, ByVal RowLong As String, ByVal BoundaryLat As String, ByVal BoundaryLong As String, ByVal Boundaryarea As String) As Integer
        Return frmMainForm.testBoundaryArea(testType, RowLat, RowLong, BoundaryLat, BoundaryLong, Boundaryarea)
    End Function

    ''' <summary>
    ''' Counts the user-selected sites for GenerateReport with the site list shown on the main
    ''' panel (SiteList.SelectedSites); with no site list shown the count stays as it was.
    ''' </summary>
    Private Sub SelectedSites()
        For Each ctlMain As Control In frmMainForm.pnlMain.Controls
            If TypeOf ctlMain Is SiteList Then
                Dim slShown As SiteList = CType(ctlMain, SiteList)
                slShown.SelectedSites()
                intNumberUserSelectedSites = slShown.intNumberUserSelectedSites
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes a report file in the working folder through the what-if panel's report writer,
    ''' for frmMainForm and SiteList, which call Reports as their own. The one writer is kept.
    ''' </summary>
    Friend Sub Reports(ByVal ReportFile As String, ByVal ReportText As String)
        Static writer As New WhatifAnalysis
        writer.Reports(ReportFile, ReportText)
    End Sub

End Module
