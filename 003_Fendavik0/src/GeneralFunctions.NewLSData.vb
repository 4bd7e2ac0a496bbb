' Cleans imported cell strings and empties the site location table. ValidateString trims values,
' replaces blanks and spreadsheet error codes, truncates long text and tallies each case in shared
' counters, while NewLSData deletes all stored site location rows.
Imports Fendavik._0.GeneralFunctions
Imports Fendavik._0.Database1DataSetTableAdapters

Partial Module GeneralFunctions

    Function ValidateString(ByVal strValue As String, strEnd As Integer) As String
        strValue = strValue.Trim
        ' Trimming first means a whitespace-only value also counts as a null violation.
        If String.IsNullOrEmpty(strValue) Then
            strValue = ""
            nullViolations += 1
            ValidateString = strValue
        ElseIf strValue = "#VALUE!" Then
            strValue = "0"
            nViolations += 1
            ValidateString = strValue
        ElseIf strValue = "#NAME?" Then
            strValue = "0"
            nViolations += 1
            ValidateString = strValue
        ElseIf strValue = "#REF!" Then
            strValue = "0"
            nViolations += 1
            ValidateString = strValue
        Else
            If Len(strValue) > strEnd Then
                ' Keeps the first strEnd-1 characters, so with strEnd 10 an 11-character value
                ' becomes 9 characters.
                strValue = strValue.Remove(strEnd - 1)
                If strEnd = 10 Then
                    mViolations += 1
                    If strValue.Contains(".") Then
                        If strValue.IndexOf(".") < strEnd Then sViolations += 1
                    Else
                        ' At width 10, a truncated value with no decimal point is replaced by a
                        ' fixed placeholder.
                        strValue = "999999999"
                    End If
                End If
            End If
            Return strValue
        End If
    End Function


    Function NewLSData(UserID As Integer, ImportDataLocation As String) As Integer
        Dim adpLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtLocation As New Database1DataSet.SiteLocationDataTable
        adpLocation.Fill(dtLocation)

        Dim rowscount = 0
        For Each row As Database1DataSet.SiteLocationRow In dtLocation.Select
            rowscount += 1
            row.Delete()
            ' True only on multiples of 100, so deletions are sent in batches; 250 rows are
            ' written at 100 and 200.
            If CInt(rowscount / 100) = rowscount / 100 Then
                adpLocation.Update(dtLocation)
            End If
        Next
        ' Sends the rest of the deletions, the last 50 in that example.
        adpLocation.Update(dtLocation)
        Return UserID
    End Function

End Module
