' Three import routines replace every row of the ZipLoc table with rows read from an XML sheet
' file, and ConvertTime turns time text into an hours-and-minutes string. Each import fills the
' Sheet1 table from the file, deletes the existing ZipLoc rows and saves that deletion, then adds
' one ZipLoc row per sheet row until it meets a blank SiteName. A row whose SiteName is "SiteName"
' is treated as a header: it is counted but not added. The module-level mDemo value decides
' whether the file check runs and which message is shown. ImportZipData also advances the
' module-level CurrentSitePosition counter.
Imports System
Imports System.Security.Cryptography
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient
Imports Fendavik._0.GarlaNex_Excel_Data_CustomersDataSet

Partial Module GeneralFunctions

    ''' <summary>
    ''' Returns -1 when the file is missing and 1 otherwise. The file is read before the existing
    ''' ZipLoc rows are deleted and saved, so a file that cannot be read leaves the table as it was.
    ''' </summary>
    Public Function ImportZipData(ByVal UserID As Integer, ByVal ImportDataLocation As String, ByVal intType As Integer) As Integer

        Dim bolInvalid As Boolean
        Dim intLoop As Integer

        If mDemo = 0 Or mDemo = 2 Or mDemo = 3 Then
            If My.Computer.FileSystem.FileExists(ImportDataLocation) = False Then
                Return -1
            End If
        Else
            If My.Computer.FileSystem.FileExists(ImportDataLocation) = False Then
                Return (-1)
            End If
        End If


        Dim ZipLocTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.ZipLocTableAdapter
        Dim ZipLocDataTable As New Database1DataSet.ZipLocDataTable

        Dim Sheet1DataTable As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
        Sheet1DataTable.ReadXml(ImportDataLocation)

        ZipLocTableAdapter.Fill(ZipLocDataTable)

        ' Rows are only marked deleted here, and the Update below sends those deletes to the
        ' database.
        For Each ZLRow As Database1DataSet.ZipLocRow In ZipLocDataTable.Rows
            ZLRow.Delete()
        Next

        ' The deletes are saved before any new row is added, so the table is empty when the sheet
        ' rows are loaded.
        ZipLocTableAdapter.Update(ZipLocDataTable)

        ' This suspends notifications, index upkeep and constraint checks while the new rows are
        ' added.
        ZipLocDataTable.BeginLoadData()


        intLoop = 0
        ' CurrentSitePosition is reset here and counts every sheet row read, including the header
        ' and the blank row that ends the loop. For a header, two sites and a blank row, it ends
        ' at 4.
        CurrentSitePosition = 0

        For Each Sheet1Row As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In Sheet1DataTable

            ' The counter rises before any check, so a skipped header still uses a number. With a
            ' header first, the added rows get 2, 3 and so on.
            intLoop += 1
            CurrentSitePosition = CurrentSitePosition + 1
            bolInvalid = False

            With Sheet1Row

                If .SiteName.Trim = "SiteName" Then
                    bolInvalid = True
                End If

                ' The first blank SiteName ends the import, and any rows after it are ignored.
                If .SiteName.Trim = "" Then
                    Exit For
                End If

                ' Only an empty or all-space ZipCode is changed, to "00000". A short value such as
                ' "123" is kept as it is, and codes of five or more characters are not touched.
                Select Case .ZipCode.Length
                    Case Is < 5
                        If .ZipCode.Trim.Length = 0 Then
                            .ZipCode = "00000"
                        End If
                    Case Else

                End Select

                .SiteCategory = 99999

                If bolInvalid = False Then
                    ' intLoop becomes the row's first column, so row numbers follow the file order
                    ' and skip the header's number.
                    ZipLocDataTable.AddZipLocRow(intLoop, .City, .State, .ZipCode, .A, .B, .C, .D)
                End If

            End With

        Next

        ' A single Update saves all of the added rows at the end.
        ZipLocTableAdapter.Update(ZipLocDataTable)


        If Not ZipLocTableAdapter Is Nothing Then
            ZipLocTableAdapter.Dispose()
            ZipLocTableAdapter.Connection.Close()
            ZipLocTableAdapter = Nothing
            ZipLocDataTable = Nothing
        End If

        Return (1)

    End Function
    ''' <summary>
    ''' This works like ImportZipData, but it checks the file only when mDemo is 0, 2 or 3, saves
    ''' after every sheet row, and reports the outcome in a message box.
    ''' </summary>
    Public Function ImportItemMasterData(ByVal UserID As Integer, ByVal ImportDataLocation As String, ByVal intType As Integer) As Integer

        Dim bolInvalid As Boolean
        Dim intLoop As Integer

        If mDemo = 0 Or mDemo = 2 Or mDemo = 3 Then
            If My.Computer.FileSystem.FileExists(ImportDataLocation) = False Then
                Return (-1)
            End If
        End If

        Dim ZipLocTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.ZipLocTableAdapter
        Dim ZipLocDataTable As New Database1DataSet.ZipLocDataTable

        Dim Sheet1DataTable As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
        Sheet1DataTable.ReadXml(ImportDataLocation)

        ZipLocTableAdapter.Fill(ZipLocDataTable)

        For Each ZLRow As Database1DataSet.ZipLocRow In ZipLocDataTable.Rows
            ZLRow.Delete()
        Next

        ZipLocTableAdapter.Update(ZipLocDataTable)

        ZipLocDataTable.BeginLoadData()

        intLoop = 0
        For Each Sheet1Row As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In Sheet1DataTable

            intLoop += 1
            bolInvalid = False

            With Sheet1Row

                If .SiteName.Trim = "SiteName" Then
                    bolInvalid = True
                End If

                If .SiteName.Trim = "" Then
                    Exit For
                End If

                If .ZipCode.Trim.Length = 0 Then
                    .ZipCode = "00000"
                End If

                .SiteCategory = 19

                If bolInvalid = False Then
                    ZipLocDataTable.AddZipLocRow(intLoop, .City, .State, .ZipCode, .A, .B, .C, .D)
                End If

            End With

            ' Because this Update runs for every sheet row, the rows added before a failure are
            ' already saved.
            ZipLocTableAdapter.Update(ZipLocDataTable)

        Next

        If mDemo = 0 Or mDemo = 2 Or mDemo = 3 Then
            MessageBox.Show("Item Master Imported Successfully ... ")
        Else
            MessageBox.Show("Logix Demo Version does not permit Data Import")
            If Not ZipLocTableAdapter Is Nothing Then
                ZipLocTableAdapter.Dispose()
                ZipLocTableAdapter.Connection.Close()
                ZipLocTableAdapter = Nothing
                ZipLocDataTable = Nothing
            End If
            Return (-1)
        End If

        If Not ZipLocTableAdapter Is Nothing Then
            ZipLocTableAdapter.Dispose()
            ZipLocTableAdapter.Connection.Close()
            ZipLocTableAdapter = Nothing
            ZipLocDataTable = Nothing
        End If

        Return (1)

    End Function
    ''' <summary>
    ''' This follows the same steps as ImportItemMasterData and differs only in its success message.
    ''' </summary>
    Public Function ImportFacilityMasterData(ByVal UserID As Integer, ByVal ImportDataLocation As String, ByVal intType As Integer) As Integer

        Dim bolInvalid As Boolean
        Dim intLoop As Integer

        If mDemo = 0 Or mDemo = 2 Or mDemo = 3 Then
            If My.Computer.FileSystem.FileExists(ImportDataLocation) = False Then
                Return (-1)
            End If
        End If

        Dim ZipLocTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.ZipLocTableAdapter
        Dim ZipLocDataTable As New Database1DataSet.ZipLocDataTable

        Dim Sheet1DataTable As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
        Sheet1DataTable.ReadXml(ImportDataLocation)

        ZipLocTableAdapter.Fill(ZipLocDataTable)

        For Each ZLRow As Database1DataSet.ZipLocRow In ZipLocDataTable.Rows
            ZLRow.Delete()
        Next

        ZipLocTableAdapter.Update(ZipLocDataTable)

        ZipLocDataTable.BeginLoadData()

        intLoop = 0
        For Each Sheet1Row As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In Sheet1DataTable

            intLoop += 1
            bolInvalid = False

            With Sheet1Row

                If .SiteName.Trim = "SiteName" Then
                    bolInvalid = True
                End If

                If .SiteName.Trim = "" Then
                    Exit For
                End If

                If .ZipCode.Trim.Length = 0 Then
                    .ZipCode = "00000"
                End If

                .SiteCategory = 19

                If bolInvalid = False Then
                    ZipLocDataTable.AddZipLocRow(intLoop, .City, .State, .ZipCode, .A, .B, .C, .D)
                End If

            End With

            ZipLocTableAdapter.Update(ZipLocDataTable)

        Next

        If mDemo = 0 Or mDemo = 2 Or mDemo = 3 Then
            MessageBox.Show("Facility Master Imported Successfully ... ")
        Else
            MessageBox.Show("Logix Demo Version does not permit Data Import")
            If Not ZipLocTableAdapter Is Nothing Then
                ZipLocTableAdapter.Dispose()
                ZipLocTableAdapter.Connection.Close()
                ZipLocTableAdapter = Nothing
                ZipLocDataTable = Nothing
            End If
            Return (-1)
        End If

        If Not ZipLocTableAdapter Is Nothing Then
            ZipLocTableAdapter.Dispose()
            ZipLocTableAdapter.Connection.Close()
            ZipLocTableAdapter = Nothing
            ZipLocDataTable = Nothing
        End If

        Return (1)

    End Function
    ''' <summary>
    ''' The time is returned as "HH:MM" text; afternoon hours are moved to 24-hour form, 12 AM
    ''' becomes 00, and seconds and any suffix are dropped.
    ''' </summary>
    Public Function ConvertTime(ByVal strTime As String) As String

        Dim strReturnTime As String = ""
        Dim x As Integer
        Dim i As Integer = 0

        ' Text without a colon is read as bare digits: "930" becomes "09:30", "1445" becomes
        ' "14:45", and any other length becomes "00:00". Substring(0)(n) is simply character n.
        If strTime.Contains(":") = False Then
            If strTime.Length = 3 Then
                strReturnTime = "0" & strTime.Substring(0)(0) & ":" & strTime.Substring(0)(1) & strTime.Substring(0)(2)
            ElseIf strTime.Length = 4 Then
                strReturnTime = strTime.Substring(0)(0) & strTime.Substring(0)(1) & ":" & strTime.Substring(0)(2) & strTime.Substring(0)(3)
            Else
                strReturnTime = "00:00"
            End If
            Return (strReturnTime)
        End If

        ' Any "p" in the text is taken to mean an afternoon time. For example, "2:30 PM" copies
        ' "2", adds 12 at the colon to give "14", then copies ":30" and stops, returning "14:30".
        If strTime.ToLower.Contains("p") Then
            If strTime.Length > 0 Then
                For x = 0 To strTime.Length - 1
                    If strTime.Substring(0)(x) = ":" And i <= 2 Then
                        ' The hours are adjusted only at the first colon, and "12" is left as it
                        ' is, so "12:15 PM" gives "12:15".
                        If CStr(Int(strReturnTime)) <> "12" AndAlso CInt(strReturnTime) <= 12 Then
                            strReturnTime = CStr(CInt(strReturnTime) + 12)
                        End If
                    End If
                    ' i counts the colon and each character after it. When i reaches 4, the loop
                    ' stops, so only the hours, the colon and two more characters are kept.
                    If strTime.Substring(0)(x) = ":" Or i > 0 Then
                        i = i + 1
                    End If
                    If i > 3 Then
                        Exit For
                    End If
                    strReturnTime = strReturnTime + strTime.Substring(0)(x) 'copy characters from source string
                Next
            End If
        Else
            If strTime.Length > 0 Then
                If strTime.Length > 1 Then
                    ' A time that starts with "12" and contains "a" is rewritten to start with
                    ' "00", so "12:05 AM" gives "00:05". "12:05" with no "a" is left unchanged.
                    If strTime(0) = "1" And strTime(1) = "2" And strTime.ToLower.Contains("a") Then
                        strTime = "00" & strTime.Substring(strTime.IndexOf(":"))
                    End If
                End If
                For x = 0 To strTime.Length - 1
                    ' A one-digit hour gets a leading zero when the colon is reached, so "9:05"
                    ' gives "09:05".
                    If strTime.Substring(0)(x) = ":" AndAlso strReturnTime.Length = 1 Then
                        strReturnTime = "0" & strReturnTime
                    End If
                    If strTime.Substring(0)(x) = ":" Or i > 0 Then
                        i = i + 1
                    End If
                    If i > 3 Then
                        Exit For
                    End If
                    strReturnTime = strReturnTime + strTime.Substring(0)(x)
                Next
            End If
        End If


        Return strReturnTime

    End Function

    ''' <summary>
    ''' This class only holds an original ID, a new ID and a name in public fields, and it has no
    ''' behaviour of its own.
    ''' </summary>
    Private Class ImportDataUserInfo
        Public OriginalID As Integer
        Public NewID As Integer
        Public Name As String
    End Class

End Module
