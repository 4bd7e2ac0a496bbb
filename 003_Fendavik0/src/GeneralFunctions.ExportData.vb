' Exports site-location and user tables to a pair of XML files, and formats numeric strings for
' display. Each export method fills fresh typed DataTables through table adapters, then prunes or
' edits the rows in memory. It writes the site rows to the chosen path and the user rows to a
' companion file, named by replacing the last three characters of that path. Users other than the
' one passed in have their password cleared before writing. No adapter Update is called, so these
' edits stay in memory and the database is left as filled.
Option Strict Off
Imports System.Math
Imports System.Object
Imports System.Data.SqlClient

Partial Module GeneralFunctions

    ''' <summary>
    ''' Returns sVar right-aligned in a field of intPad + 1 characters. Plain digit strings get
    ''' thousands commas, while values holding a decimal point or nine 9s are kept as they are. A
    ''' Nothing input becomes "9,999,999" and a blank input becomes all spaces.
    ''' </summary>
    Friend Function formatValue(ByVal sVar As String, ByVal intPad As Integer) As String
        formatValue = ""
        Try
            ' Substring(0) throws on Nothing, which sends a missing value to the Catch branch
            ' below.
            If sVar.Substring(0).Trim.Length = 0 Then
                sVar = "         "
            End If
        Catch ex As Exception
            ' This string has only seven 9s and no point, so it falls through to the comma branch
            ' and prints as "9,999,999".
            sVar = " 9999999 "
        End Try

        Dim tmpStr1 As String = ""
        Dim tmpStr2 As String = ""
        Dim index As Integer
        Dim lastIndex As Integer

        ' "Or" evaluates both tests. A decimal point or nine 9s leaves the text unformatted; it is
        ' only trimmed when padded.
        If (sVar.Trim.Contains(".") Or sVar.Trim.Contains("999999999")) Then
            tmpStr1 = sVar
        ElseIf sVar.Contains("<") Then
            ' Drops the first character of the untrimmed string, so a leading space before "<"
            ' would be dropped instead of the "<".
            tmpStr1 = sVar.Substring(1)
        Else
            ' put into xxx,xxx,xxx format
            lastIndex = sVar.Trim.Length - 1
            ' A blank input gives lastIndex = -1, so the loop is skipped and tmpStr1 stays empty.
            For index = 0 To lastIndex
                ' "/" is floating division, so the right side equals the remaining digit count
                ' exactly. The test holds only when that count is a positive multiple of 3. For
                ' "1234567" (lastIndex 6), commas follow index 0 (6 left) and index 3 (3 left),
                ' giving "1,234,567".
                If Int((lastIndex - index) / 3) * 3 = (lastIndex - index) / 3 * 3 And (lastIndex - index) > 0 Then
                    tmpStr1 = tmpStr1 & sVar.Trim.Chars(index)
                    tmpStr1 = tmpStr1 & ","
                Else
                    tmpStr1 = tmpStr1 & sVar.Trim.Chars(index)
                End If
            Next
        End If

        'and pad on left
        tmpStr2 = ""
        ' Adds intPad - length + 1 spaces, so "1,234" with intPad 8 gets 4 spaces for 9
        ' characters; text longer than intPad gets none.
        For index = tmpStr1.Trim.Length To intPad
            tmpStr2 = tmpStr2 & " "
        Next

        Return tmpStr2 & tmpStr1.Trim
    End Function

    ''' <summary>
    ''' The cost and name arrays are indexed by each row's 1-based position in the filled site
    ''' table, so each must have at least row count + 1 elements.
    ''' </summary>
    Function ExportExcelData(ByVal UserID As Integer, ByVal ExportDataLocation As String, ByVal gwhsCost1() As Integer, ByVal gwhscost2() As Integer, ByVal gwhscost3() As Integer, ByVal gwhscost4() As Integer, ByVal gwhscost5() As Integer, ByVal gTransCost1() As Double, ByVal gTranscost2() As Double, ByVal gTranscost3() As Double, ByVal gTranscost4() As Double, ByVal gTranscost5() As Double, ByVal gnewSiteName0() As String, ByVal gnewSiteName1() As String, ByVal gnewSiteName2() As String, ByVal gnewSiteName3() As String, ByVal gnewSiteName4() As String, ByVal gnewSiteName5() As String) As Boolean

        Dim exportLSDataFilePath As String
        ' Requires a path of at least three characters; "sites.xml" becomes "sites.pou".
        exportLSDataFilePath = ExportDataLocation.Remove(ExportDataLocation.Length - 3, 3) & "pou"

        ' Both outputs are deleted first so that WriteXml starts new files.
        If My.Computer.FileSystem.FileExists(ExportDataLocation) Then
            My.Computer.FileSystem.DeleteFile(ExportDataLocation)
        End If

        If My.Computer.FileSystem.FileExists(exportLSDataFilePath) Then
            My.Computer.FileSystem.DeleteFile(exportLSDataFilePath)
        End If

        'sites table
        Dim SiteLocTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocTable As New Database1DataSet.SiteLocationDataTable

        SiteLocTableAdapter.Fill(SiteLocTable)
        Dim iSiteCount As Integer = 0
        Dim SiteCategoryNum As Integer
        For Each siterow As Database1DataSet.SiteLocationRow In SiteLocTable.Rows
            ' Counts every row, including ones deleted below, so array positions stay aligned with
            ' table order.
            iSiteCount = iSiteCount + 1
            SiteCategoryNum = ReadSiteCategory(siterow.SiteCategories, "SiteCategories")

            ' Keeps categories 2 to 33 except 24 to 27; every other row is marked deleted.
            If SiteCategoryNum >= 2 And SiteCategoryNum <= 33 And SiteCategoryNum <> 24 And SiteCategoryNum <> 25 And SiteCategoryNum <> 26 And SiteCategoryNum <> 27 Then
                ' Among the kept rows, only categories 32 and 33 have their cost and new-name
                ' columns overwritten from the arrays.
                If ReadSiteCategory(siterow.SiteCategories, "SiteCategories") >= 32 Then
                    siterow.Trans1 = gTransCost1(iSiteCount)
                    siterow.Trans2 = gTranscost2(iSiteCount)
                    siterow.Trans3 = gTranscost3(iSiteCount)
                    siterow.Trans4 = gTranscost4(iSiteCount)
                    siterow.Trans5 = gTranscost5(iSiteCount)
                    siterow.Prdt1 = gwhsCost1(iSiteCount)
                    siterow.Prdt2 = gwhscost2(iSiteCount)
                    siterow.Prdt3 = gwhscost3(iSiteCount)
                    siterow.Prdt4 = gwhscost4(iSiteCount)
                    siterow.Prdt5 = gwhscost5(iSiteCount)
                    siterow.NewSiteName1 = gnewSiteName1(iSiteCount)
                    siterow.NewSiteName2 = gnewSiteName2(iSiteCount)
                    siterow.NewSiteName3 = gnewSiteName3(iSiteCount)
                    siterow.NewSiteName4 = gnewSiteName4(iSiteCount)
                    siterow.NewSiteName5 = gnewSiteName5(iSiteCount)
                End If
            Else
                ' Deleted rows are left out of the WriteXml output, which filters them from the
                ' export without touching the database.
                siterow.Delete()
            End If

        Next
        ' The site file is written without a schema, unlike the user file.
        SiteLocTable.WriteXml(ExportDataLocation, XmlWriteMode.IgnoreSchema)


        'users table
        Dim LSUserTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.LSUserTableAdapter
        Dim LSUserTable As New Database1DataSet.LSUserDataTable

        LSUserTableAdapter.Fill(LSUserTable)
        For Each userrow As Database1DataSet.LSUserRow In LSUserTable.Rows
            ' Clears the password of every user except UserID before the user table is written
            ' out.
            If (userrow.ID <> UserID) Then
                userrow.SetPasswordNull()
            End If
        Next
        LSUserTable.WriteXml(exportLSDataFilePath, XmlWriteMode.WriteSchema)
        If Not SiteLocTableAdapter Is Nothing Then
            SiteLocTableAdapter.Dispose()
            SiteLocTableAdapter.Connection.Close()
            SiteLocTableAdapter = Nothing
            SiteLocTable = Nothing
        End If
        Return True
    End Function


    ''' <summary>
    ''' Exports all site rows and the user table. Returns True after writing, or False without
    ''' touching any file when the site table is empty. When writing fails it shows a message and
    ''' falls out with the Boolean default, False.
    ''' </summary>
    Function ExportLSData(ByVal UserID As Integer, ByVal LSUserName As String, ByVal LSPassword As String, ByVal ExportDataLocation As String, ByVal DB_Geocode As String) As Boolean

        Dim exportLSDataFilePath As String


        ' A path containing "sysl" gets a "dll" companion file; any other path gets "pou".
        If ExportDataLocation.Contains("sysl") Then
            exportLSDataFilePath = ExportDataLocation.Remove(ExportDataLocation.Length - 3, 3) & "dll"
        Else
            exportLSDataFilePath = ExportDataLocation.Remove(ExportDataLocation.Length - 3, 3) & "pou"
        End If

        'sites table
        Dim SiteLocTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocTable As New Database1DataSet.SiteLocationDataTable

        SiteLocTableAdapter.Fill(SiteLocTable)
        ' The row count decides whether anything is exported at all.
        Dim localSiteCount = SiteLocTable.Count

        Try
            If localSiteCount > 0 Then
                ' Existing files are deleted only once there are rows to replace them.
                If My.Computer.FileSystem.FileExists(ExportDataLocation) Then
                    My.Computer.FileSystem.DeleteFile(ExportDataLocation)
                End If

                If My.Computer.FileSystem.FileExists(exportLSDataFilePath) Then
                    My.Computer.FileSystem.DeleteFile(exportLSDataFilePath)
                End If

                'sites table
                SiteLocTable.WriteXml(ExportDataLocation, XmlWriteMode.WriteSchema, True)

                'users table
                Dim LSUserTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.LSUserTableAdapter
                Dim LSUserTable As New Database1DataSet.LSUserDataTable

                LSUserTableAdapter.Fill(LSUserTable)
                For Each userrow As Database1DataSet.LSUserRow In LSUserTable.Rows
                    ' Only the row whose ID equals UserID is rewritten with the supplied name and
                    ' password, one failed attempt and the current time as last login.
                    If (userrow.ID = UserID) Then
                        userrow.Name = LSUserName
                        userrow.Password = LSPassword
                        userrow.FailedLoginAttempts = 1
                        userrow.DateLastLogin = Now()

                        ' DateCreated is chosen by an exact, case-sensitive match of DB_Geocode
                        ' against a fixed list of file names.
                        If DB_Geocode = "ZipLoc5.xml" Then
                            userrow.DateCreated = #8/19/2014 6:36:00 PM#
                        ElseIf DB_Geocode = "ASIA_Geocodes.xml" Then
                            userrow.DateCreated = #9/25/2014 7:06:00 PM#
                        ElseIf DB_Geocode = "Canada Geocode Database.xml" Then
                            userrow.DateCreated = #7/27/2021 1:10:00 PM#
                        ElseIf (DB_Geocode = "AUS_Postal Code_Geocodes.xml") Then
                            userrow.DateCreated = #12/15/2014 7:05:00 AM#
                        ElseIf DB_Geocode = "CHINA Major Cities Geocodes.xml" Then
                            userrow.DateCreated = #2/9/2014 5:08:00 PM#
                        ElseIf (DB_Geocode = "EUROPE_Geocodes.xml") Then
                            userrow.DateCreated = #9/25/2014 4:00:00 PM#
                        ElseIf DB_Geocode = "NORTH AMERICA_Geocodes.xml" Then
                            userrow.DateCreated = #7/27/2021 3:28:00 PM#
                        ElseIf DB_Geocode = "OCEANIA_Geocodes.xml" Then
                            userrow.DateCreated = #2/15/2014 5:27:00 PM#
                        ElseIf (DB_Geocode = "SOUTH AMERICA_Geocodes.xml") Then
                            userrow.DateCreated = #9/25/2014 7:32:00 PM#
                        ElseIf DB_Geocode = "SydneyAUS_Geocodes.xml" Then
                            userrow.DateCreated = #1/14/2013 1:46:00 PM#
                        ElseIf (DB_Geocode = "Mexico Geocode Database plus Major Cities.xml") Then
                            userrow.DateCreated = #11/13/2015 4:07:00 PM#
                        ElseIf (DB_Geocode = "France Geocode Database.xml") Then
                            userrow.DateCreated = #11/24/2015 8:33:00 PM#
                        ElseIf (DB_Geocode = "Germany Geocode Database.xml") Then
                            userrow.DateCreated = #11/29/2015 11:58:00 AM#
                        ElseIf (DB_Geocode = "Italy Geocode Database.xml") Then
                            userrow.DateCreated = #11/30/2015 10:21:00 AM#
                        ElseIf (DB_Geocode = "Spain Geocode Database.xml") Then
                            userrow.DateCreated = #11/30/2015 2:18:00 PM#
                        ElseIf (DB_Geocode = "Romania Geocode Database.xml") Then
                            userrow.DateCreated = #10/1/2018 12:13:00 PM#
                        ElseIf (DB_Geocode = "Japan Geocode Database.xml") Then
                            userrow.DateCreated = #9/3/2021 11:18:00 AM#
                        Else
                            ' Any name not in the list gets this fallback value.
                            userrow.DateCreated = #7/28/2021 12:59:00 PM#
                        End If

                    Else
                        ' Every other user gets zero failed attempts and a null password.
                        userrow.FailedLoginAttempts = 0
                        userrow.SetPasswordNull()
                    End If
                Next
                ' The user file includes its schema, so it can be read back with column types
                ' intact.
                LSUserTable.WriteXml(exportLSDataFilePath, XmlWriteMode.WriteSchema)

                If Not SiteLocTableAdapter Is Nothing Then
                    SiteLocTableAdapter.Dispose()
                    SiteLocTableAdapter.Connection.Close()
                    SiteLocTableAdapter = Nothing
                    SiteLocTable = Nothing
                End If
                Return True
            Else
                If Not SiteLocTableAdapter Is Nothing Then
                    SiteLocTableAdapter.Dispose()
                    SiteLocTableAdapter.Connection.Close()
                    SiteLocTableAdapter = Nothing
                    SiteLocTable = Nothing
                End If
                ' An empty site table exits here with nothing deleted or written.
                Return False
            End If
        Catch ex As Exception
            ' Any exception from deleting or writing lands here; the message is shown and the
            ' function returns False.
            MessageBox.Show("File can not be saved at this location. Try another location.")
        End Try
    End Function

    ''' <summary>
    ''' Like ExportExcelData, but keeps only a fixed set of site categories and writes both files
    ''' with their schema.
    ''' </summary>
    Function ExportSelectedLSData(ByVal UserID As Integer, ByVal ExportDataLocation As String) As Boolean

        ' Same derivation as above: the last three characters are replaced with "pou".
        Dim exportLSDataFilePath As String = ExportDataLocation.Remove(ExportDataLocation.Length - 3, 3) & "pou"


        If My.Computer.FileSystem.FileExists(ExportDataLocation) Then
            My.Computer.FileSystem.DeleteFile(ExportDataLocation)
        End If

        If My.Computer.FileSystem.FileExists(exportLSDataFilePath) Then
            My.Computer.FileSystem.DeleteFile(exportLSDataFilePath)
        End If

        'sites table
        Dim SiteLocTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocTable As New Database1DataSet.SiteLocationDataTable
        Dim SiteCatNum As Integer

        SiteLocTableAdapter.Fill(SiteLocTable)

        For Each siterow As Database1DataSet.SiteLocationRow In SiteLocTable.Rows
            SiteCatNum = ReadSiteCategory(siterow.SiteCategories, "SiteCategories")
            ' A row is kept if it has category 0 and a name containing "DEFAULTS", or if it has
            ' category 1, 3, 5, 7, 9, 11, 13, 15, 17, 25 or 33. "And" and "Or" evaluate every
            ' operand, so NewSiteName is read for each row.
            If (SiteCatNum = 0 And siterow.NewSiteName.Contains("DEFAULTS")) Or SiteCatNum = 1 Or SiteCatNum = 3 Or SiteCatNum = 5 Or SiteCatNum = 7 Or SiteCatNum = 9 Or SiteCatNum = 11 Or SiteCatNum = 13 Or SiteCatNum = 15 Or SiteCatNum = 17 Or SiteCatNum = 25 Or SiteCatNum = 33 Then
            Else
                ' Marked deleted so WriteXml omits it.
                siterow.Delete()
            End If
        Next
        SiteLocTable.WriteXml(ExportDataLocation, XmlWriteMode.WriteSchema)

        'users table
        Dim LSUserTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.LSUserTableAdapter
        Dim LSUserTable As New Database1DataSet.LSUserDataTable

        LSUserTableAdapter.Fill(LSUserTable)
        For Each userrow As Database1DataSet.LSUserRow In LSUserTable.Rows
            ' Only UserID keeps its password in the exported user file.
            If (userrow.ID <> UserID) Then
                userrow.SetPasswordNull()
            End If
        Next
        LSUserTable.WriteXml(exportLSDataFilePath, XmlWriteMode.WriteSchema)
        If Not SiteLocTableAdapter Is Nothing Then
            SiteLocTableAdapter.Dispose()
            SiteLocTableAdapter.Connection.Close()
            SiteLocTableAdapter = Nothing
            SiteLocTable = Nothing
        End If
        Return True
    End Function

    ''' <summary>
    ''' Handles a SqlDataAdapter RowUpdating event. It turns an error status into Continue, so the
    ''' adapter goes on to the next row instead of stopping the update.
    ''' </summary>
    Private Sub OnRowUpdating(ByVal sender As Object, ByVal args As SqlRowUpdatingEventArgs)
        ' Any other status passes through unchanged.
        If args.Status = UpdateStatus.ErrorsOccurred Then
            args.Status = UpdateStatus.Continue
        End If
    End Sub

End Module
