Option Strict Off
Option Explicit On

Namespace Database1DataSetTableAdapters

    '''<summary>
    '''Common part of the table adapters of Database1DataSet. The database is the SQLite file named by
    '''My.Settings.Database1ConnectionString (|DataDirectory| is the program's folder unless the
    '''AppDomain sets "DataDirectory"); its tables are created on first use when missing. Fill returns
    '''the rows in ID order. Update writes added, changed and deleted rows; a row added to a table with
    '''a database-made ID gets that ID back. Text is stored as the database the code was written for
    '''stores it: blanks past a column's length are dropped.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(false)>  _
    Partial Public MustInherit Class Database1TableAdapter
        Inherits Global.System.ComponentModel.Component

        ' The schema of the database: text columns hold '' instead of NULL, because the typed getters
        ' throw on DBNull.
        Private Const Schema As String = _
            "CREATE TABLE IF NOT EXISTS LSUser (ID INTEGER PRIMARY KEY AUTOINCREMENT, Name NVARCHAR(50) NOT NULL ON CONFLICT REPLACE DEFAULT '', " & _
            "Password NVARCHAR(50) NOT NULL ON CONFLICT REPLACE DEFAULT '', DisplayName NVARCHAR(100) NOT NULL ON CONFLICT REPLACE DEFAULT '', " & _
            "DateCreated DATETIME, DateLastLogin DATETIME, FailedLoginAttempts INT NOT NULL ON CONFLICT REPLACE DEFAULT 0);" & _
            "CREATE TABLE IF NOT EXISTS SiteLocation (ID INTEGER PRIMARY KEY AUTOINCREMENT, LSUserID INT NOT NULL, LSZipLocID INT NOT NULL, " & _
            "SiteName NVARCHAR(60) {0}, City NVARCHAR(35) {0}, State NVARCHAR(20) {0}, ZipCode NVARCHAR(10) {0}, Region NVARCHAR(20) {0}, " & _
            "Latitude NVARCHAR(10) {0}, Longitude NVARCHAR(10) {0}, Address NVARCHAR(255) {0}, SiteCategories INT NOT NULL ON CONFLICT REPLACE DEFAULT 0, " & _
            "Notes NVARCHAR(20) {0}, NewSiteName NVARCHAR(60) {0}, " & _
            "Quantity1 NVARCHAR(10) {0}, Trans1 NVARCHAR(10) {0}, Prdt1 NVARCHAR(10) {0}, Quantity2 NVARCHAR(10) {0}, Trans2 NVARCHAR(10) {0}, Prdt2 NVARCHAR(10) {0}, " & _
            "Quantity3 NVARCHAR(10) {0}, Trans3 NVARCHAR(10) {0}, Prdt3 NVARCHAR(10) {0}, Quantity4 NVARCHAR(10) {0}, Trans4 NVARCHAR(10) {0}, Prdt4 NVARCHAR(10) {0}, " & _
            "Quantity5 NVARCHAR(10) {0}, Trans5 NVARCHAR(10) {0}, Prdt5 NVARCHAR(10) {0}, " & _
            "NewSiteName1 NVARCHAR(35) {0}, NewSiteName2 NVARCHAR(35) {0}, NewSiteName3 NVARCHAR(35) {0}, NewSiteName4 NVARCHAR(35) {0}, NewSiteName5 NVARCHAR(35) {0}, " & _
            "SiteName1 NVARCHAR(35) {0}, SiteName2 NVARCHAR(35) {0}, SiteName3 NVARCHAR(35) {0}, SiteName4 NVARCHAR(35) {0}, SiteName5 NVARCHAR(35) {0}, " & _
            "AddSiteName1 NVARCHAR(35) {0}, AddSiteName2 NVARCHAR(35) {0}, AddSiteName3 NVARCHAR(35) {0}, AddSiteName4 NVARCHAR(35) {0}, AddSiteName5 NVARCHAR(35) {0}, " & _
            "Country NVARCHAR(35) {0});" & _
            "CREATE TABLE IF NOT EXISTS Rates (ID INT PRIMARY KEY, LSZipLocID INT NOT NULL, " & _
            "SiteName NVARCHAR(60) {0}, City NVARCHAR(35) {0}, State NVARCHAR(20) {0}, ZipCode NVARCHAR(10) {0}, Region NVARCHAR(20) {0}, " & _
            "FTLRate NVARCHAR(10) {0}, MinCharge NVARCHAR(10) {0}, Classification NVARCHAR(255) {0}, SiteCategories INT NOT NULL ON CONFLICT REPLACE DEFAULT 0, " & _
            "Notes NVARCHAR(20) {0}, NewSiteName NVARCHAR(60) {0}, " & _
            "WeightGrp1 NVARCHAR(10) {0}, Cpm1 NVARCHAR(10) {0}, SvcDays1 NVARCHAR(10) {0}, WeightGrp2 NVARCHAR(10) {0}, Cpm2 NVARCHAR(10) {0}, SvcDays2 NVARCHAR(10) {0}, " & _
            "WeightGrp3 NVARCHAR(10) {0}, Cpm3 NVARCHAR(10) {0}, SvcDays3 NVARCHAR(10) {0}, WeightGrp4 NVARCHAR(10) {0}, Cpm4 NVARCHAR(10) {0}, SvcDays4 NVARCHAR(10) {0}, " & _
            "WeightGrp5 NVARCHAR(10) {0}, Cpm5 NVARCHAR(10) {0}, SvcDays5 NVARCHAR(10) {0}, " & _
            "LTLRate1 NVARCHAR(35) {0}, LTLRate2 NVARCHAR(35) {0}, LTLRate3 NVARCHAR(35) {0}, LTLRate4 NVARCHAR(35) {0}, LTLRate5 NVARCHAR(35) {0});" & _
            "CREATE TABLE IF NOT EXISTS ZipLoc (ID INT PRIMARY KEY, CityLoc NVARCHAR(35) {0}, StateLoc NVARCHAR(20) {0}, ZipCodeLoc NVARCHAR(10) {0}, " & _
            "LatitudeLoc NVARCHAR(10) {0}, LatitudeDirectionLoc NVARCHAR(10) {0}, LongitudeLoc NVARCHAR(10) {0}, LongitudeDirectionLoc NVARCHAR(35) {0});"

        ''' <summary>
        ''' Replaces each {0} in Schema when CheckDatabase formats it, so Schema must hold no other
        ''' braces or String.Format throws; a NULL written to such a column becomes '' instead of
        ''' failing the statement.
        ''' </summary>
        Private Const TextColumn As String = "NOT NULL ON CONFLICT REPLACE DEFAULT ''"

        ' Databases (connection string and DataDirectory) checked for their tables in this process.
        Private Shared ReadOnly checkedDatabases As New Global.System.Collections.Generic.HashSet(Of String)

        ''' <summary>
        ''' Put into the generated SQL between brackets exactly as given.
        ''' </summary>
        Private ReadOnly _tableName As String

        ''' <summary>
        ''' When True, ID is left out of the INSERT and UPDATE column lists, and the INSERT returns
        ''' last_insert_rowid as the row's ID; when False, the caller's ID is written like any other
        ''' column.
        ''' </summary>
        Private ReadOnly _databaseMadeID As Boolean

        ''' <summary>
        ''' Built on the first Adapter call and reused for every later Fill and Update of this
        ''' instance.
        ''' </summary>
        Private _adapter As Global.Mono.Data.Sqlite.SqliteDataAdapter

        ''' <summary>
        ''' One connection per instance, shared by all four commands; the data adapter opens and
        ''' closes it around each Fill or Update when it is closed.
        ''' </summary>
        Private _connection As Global.Mono.Data.Sqlite.SqliteConnection

        Protected Sub New(ByVal tableName As String, ByVal databaseMadeID As Boolean)
            MyBase.New
            Me._tableName = tableName
            Me._databaseMadeID = databaseMadeID
        End Sub

        ''' <summary>
        ''' The connection string is read from the settings only on first access, so later changes
        ''' to the setting do not reach an instance that already has a connection.
        ''' </summary>
        Friend ReadOnly Property Connection() As Global.Mono.Data.Sqlite.SqliteConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me._connection = New Global.Mono.Data.Sqlite.SqliteConnection(Global.Fendavik._0.My.MySettings.Default.Database1ConnectionString)
                End If
                Return Me._connection
            End Get
        End Property

        ''' <summary>
        ''' Clearing first makes the table hold only the database's current rows rather than adding
        ''' them to rows from an earlier Fill; the result is the count of rows loaded.
        ''' </summary>
        Protected Function FillTable(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Dim adapter As Global.Mono.Data.Sqlite.SqliteDataAdapter = Me.Adapter(dataTable)
            dataTable.Clear
            Return adapter.Fill(dataTable)
        End Function

        ''' <summary>
        ''' Runs the INSERT, UPDATE or DELETE command matching each row's state and returns the
        ''' number of rows affected.
        ''' </summary>
        Protected Function UpdateTable(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return Me.Adapter(dataTable).Update(dataTable)
        End Function

        ' Builds the four commands from the typed table's columns (column names = database names).
        Private Function Adapter(ByVal dataTable As Global.System.Data.DataTable) As Global.Mono.Data.Sqlite.SqliteDataAdapter
            ' Runs on every call, but after the first call for a database it only checks the
            ' shared set.
            Me.CheckDatabase
            ' The commands come from the columns of the first table passed; a later table with
            ' other columns would still get these commands.
            If (Not (Me._adapter) Is Nothing) Then
                Return Me._adapter
            End If
            Dim names As New Global.System.Collections.Generic.List(Of String)
            For Each column As Global.System.Data.DataColumn In dataTable.Columns
                names.Add(column.ColumnName)
            Next
            ' For SiteLocation (database-made ID) the columns ID, LSUserID, LSZipLocID… give
            ' written = LSUserID, LSZipLocID…; for the other tables written equals names, ID
            ' included.
            Dim written As Global.System.Collections.Generic.List(Of String) = names.FindAll(Function(n) Not (Me._databaseMadeID And n = "ID"))
            Me._adapter = New Global.Mono.Data.Sqlite.SqliteDataAdapter
            ' Maps the default source table name "Table" to the typed table's name, so result
            ' columns land in that table's columns of the same names.
            Me._adapter.TableMappings.Add("Table", dataTable.TableName)
            ' Reads every column, ID included, so IDs made by the database come back on Fill.
            Me._adapter.SelectCommand = Me.Command("SELECT [" & String.Join("], [", names) & "] FROM [" & Me._tableName & "] ORDER BY [ID]", Nothing)
            ' With written = LSUserID, LSZipLocID this gives INSERT INTO [SiteLocation]
            ' ([LSUserID], [LSZipLocID]) VALUES (@LSUserID, @LSZipLocID); parameter names are the
            ' bare column names, so a column name must also be a valid parameter name.
            Dim insertText As String = "INSERT INTO [" & Me._tableName & "] ([" & String.Join("], [", written) & "]) VALUES (@" & String.Join(", @", written) & ")"
            If Me._databaseMadeID Then
                ' Runs in the same command after the insert, so it returns the rowid this insert
                ' made.
                insertText = insertText & "; SELECT last_insert_rowid() AS [ID]"
            End If
            Me._adapter.InsertCommand = Me.Command(insertText, written)
            If Me._databaseMadeID Then
                ' Copies the returned ID column into the DataRow after each insert, replacing the
                ' ID the DataTable gave it.
                Me._adapter.InsertCommand.UpdatedRowSource = Global.System.Data.UpdateRowSource.FirstReturnedRecord
            End If
            ' Each column becomes, for example, [SiteName] = @SiteName; ID is among them only when
            ' the caller supplies IDs.
            Dim sets As Global.System.Collections.Generic.List(Of String) = written.ConvertAll(Function(n) "[" & n & "] = @" & n)
            ' Matching on the row's original ID lets an UPDATE that changes ID still find the
            ' stored row.
            Me._adapter.UpdateCommand = Me.Command("UPDATE [" & Me._tableName & "] SET " & String.Join(", ", sets) & " WHERE [ID] = @Original_ID", written)
            ' An empty list, not Nothing, so Command adds the @Original_ID parameter; Nothing
            ' would leave the WHERE clause without a value.
            Me._adapter.DeleteCommand = Me.Command("DELETE FROM [" & Me._tableName & "] WHERE [ID] = @Original_ID", New Global.System.Collections.Generic.List(Of String))
            ' Attached once because the adapter is built once, so FitText runs once per row
            ' written.
            AddHandler Me._adapter.RowUpdating, AddressOf FitText
            Return Me._adapter
        End Function

        ' A text longer than its column (the column's MaxLength) whose excess is only blanks is
        ' written cut to the column's length.
        Private Shared Sub FitText(ByVal sender As Object, ByVal e As Global.System.Data.Common.RowUpdatingEventArgs)
            ' Nothing to fit when the row has no command.
            If (e.Command Is Nothing) Then
                Return
            End If
            For Each p As Global.System.Data.Common.DbParameter In e.Command.Parameters
                ' Only string values are fitted; numbers, dates and DBNull pass unchanged.
                Dim text As String = TryCast(p.Value, String)
                ' Skips @Original_ID-style parameters whose source column is not in the table, and
                ' string values of columns the table does not have.
                If (text Is Nothing) OrElse Not e.Row.Table.Columns.Contains(p.SourceColumn) Then
                    Continue For
                End If
                ' MaxLength is -1 when the column sets no limit, which the next test skips.
                Dim length As Integer = e.Row.Table.Columns(p.SourceColumn).MaxLength
                ' With MaxLength 10, "ABC" plus 9 spaces (12 chars) has excess "  ", which trims
                ' to "", so "ABC" plus 7 spaces is written; "ABCDEFGHIJK" has excess "K" and is
                ' written whole, and tabs do not count as blanks.
                If (length > 0) AndAlso (text.Length > length) AndAlso (text.Substring(length).Trim(" "c) = "") Then
                    ' Only the parameter changes; the DataRow keeps its longer text.
                    p.Value = text.Remove(length)
                End If
            Next
        End Sub

        Private Function Command(ByVal text As String, ByVal columns As Global.System.Collections.Generic.List(Of String)) As Global.Mono.Data.Sqlite.SqliteCommand
            ' Every command uses the instance's shared connection.
            Dim cmd As New Global.Mono.Data.Sqlite.SqliteCommand(text, Me.Connection)
            ' Nothing means no parameters, which is how the SELECT is built.
            If (columns Is Nothing) Then
                Return cmd
            End If
            For Each name As String In columns
                ' One parameter per column, taking the row's current value of the column of the
                ' same name.
                Dim p As New Global.Mono.Data.Sqlite.SqliteParameter("@" & name)
                p.SourceColumn = name
                p.SourceVersion = Global.System.Data.DataRowVersion.Current
                cmd.Parameters.Add(p)
            Next
            ' Applies to the UPDATE and DELETE texts; the test depends on the INSERT text starting
            ' with uppercase "INSERT".
            If text.StartsWith("INSERT") = false Then
                Dim original As New Global.Mono.Data.Sqlite.SqliteParameter("@Original_ID")
                original.SourceColumn = "ID"
                ' The Original version is the ID as loaded or last accepted, not a value changed
                ' since.
                original.SourceVersion = Global.System.Data.DataRowVersion.Original
                cmd.Parameters.Add(original)
            End If
            Return cmd
        End Function

        ' Creates the tables the first time a database is used in this process (a missing file is
        ' created empty by SQLite on open).
        Private Sub CheckDatabase()
            Dim connectionString As String = Me.Connection.ConnectionString
            ' |DataDirectory| in the connection string resolves against this setting, so the same
            ' string with another DataDirectory can name another file and is checked again.
            Dim key As String = connectionString & "|" & CStr(Global.System.AppDomain.CurrentDomain.GetData("DataDirectory"))
            ' Instances share the set, so the lock keeps two first uses of the same database from
            ' racing.
            SyncLock checkedDatabases
                If checkedDatabases.Contains(key) Then
                    Return
                End If
                ' A separate connection, disposed here, so the instance's shared connection is not
                ' left open.
                Using conn As New Global.Mono.Data.Sqlite.SqliteConnection(connectionString)
                    conn.Open
                    ' All statements run as one command; IF NOT EXISTS makes a rerun harmless, and
                    ' existing tables keep their columns even when Schema lists more.
                    Using cmd As New Global.Mono.Data.Sqlite.SqliteCommand(String.Format(Schema, TextColumn), conn)
                        cmd.ExecuteNonQuery
                    End Using
                End Using
                ' Recorded only after the schema ran without an exception, so a failed attempt is
                ' retried on the next use.
                checkedDatabases.Add(key)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Disposes the cached adapter and clears it, so a later Fill or Update on this instance
        ''' builds new commands.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If (disposing AndAlso (Not (Me._adapter) Is Nothing)) Then
                Me._adapter.Dispose
                Me._adapter = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Partial Public Class SiteLocationTableAdapter
        Inherits Database1TableAdapter

        Public Sub New()
            ' SiteLocation IDs come from the database and are read back after each insert.
            MyBase.New("SiteLocation", true)
        End Sub

        Public Overridable Function Fill(ByVal dataTable As Database1DataSet.SiteLocationDataTable) As Integer
            Return Me.FillTable(dataTable)
        End Function

        Public Overridable Overloads Function Update(ByVal dataTable As Database1DataSet.SiteLocationDataTable) As Integer
            Return Me.UpdateTable(dataTable)
        End Function
    End Class

    Partial Public Class RatesTableAdapter
        Inherits Database1TableAdapter

        Public Sub New()
            ' Rates rows keep the IDs the caller gives them; an added row needs one set before
            ' Update.
            MyBase.New("Rates", false)
        End Sub

        Public Overridable Function Fill(ByVal dataTable As Database1DataSet.RatesDataTable) As Integer
            Return Me.FillTable(dataTable)
        End Function

        Public Overridable Overloads Function Update(ByVal dataTable As Database1DataSet.RatesDataTable) As Integer
            Return Me.UpdateTable(dataTable)
        End Function
    End Class

    Partial Public Class ZipLocTableAdapter
        Inherits Database1TableAdapter

        Public Sub New()
            ' ZipLoc rows also take their IDs from the caller.
            MyBase.New("ZipLoc", false)
        End Sub

        Public Overridable Function Fill(ByVal dataTable As Database1DataSet.ZipLocDataTable) As Integer
            Return Me.FillTable(dataTable)
        End Function

        Public Overridable Overloads Function Update(ByVal dataTable As Database1DataSet.ZipLocDataTable) As Integer
            Return Me.UpdateTable(dataTable)
        End Function
    End Class

    ' The users come with a project's users file (ImportLSData) and keep the IDs its sites refer to.
    Partial Public Class LSUserTableAdapter
        Inherits Database1TableAdapter

        Public Sub New()
            MyBase.New("LSUser", false)
        End Sub

        Public Overridable Function Fill(ByVal dataTable As Database1DataSet.LSUserDataTable) As Integer
            Return Me.FillTable(dataTable)
        End Function

        Public Overridable Overloads Function Update(ByVal dataTable As Database1DataSet.LSUserDataTable) As Integer
            Return Me.UpdateTable(dataTable)
        End Function
    End Class

End Namespace
