Option Strict Off
Option Explicit On

Partial Public Class Database1DataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class LSUserDataTable
        Inherits Global.System.Data.TypedTableBase(Of LSUserRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnPassword As Global.System.Data.DataColumn
        
        Private columnDisplayName As Global.System.Data.DataColumn
        
        Private columnDateCreated As Global.System.Data.DataColumn
        
        Private columnDateLastLogin As Global.System.Data.DataColumn
        
        Private columnFailedLoginAttempts As Global.System.Data.DataColumn
        
        Public Sub New()
            MyBase.New
            Me.TableName = "LSUser"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Public ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property
        
        Public ReadOnly Property PasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPassword
            End Get
        End Property
        
        Public ReadOnly Property DisplayNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplayName
            End Get
        End Property
        
        Public ReadOnly Property DateCreatedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateCreated
            End Get
        End Property
        
        Public ReadOnly Property DateLastLoginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateLastLogin
            End Get
        End Property
        
        Public ReadOnly Property FailedLoginAttemptsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFailedLoginAttempts
            End Get
        End Property
        
        Public Overloads Sub AddLSUserRow(ByVal row As LSUserRow)
            Me.Rows.Add(row)
        End Sub
        
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LSUserDataTable = CType(MyBase.Clone,LSUserDataTable)
            cln.InitVars
            Return cln
        End Function
        
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LSUserDataTable()
        End Function
        
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnPassword = MyBase.Columns("Password")
            Me.columnDisplayName = MyBase.Columns("DisplayName")
            Me.columnDateCreated = MyBase.Columns("DateCreated")
            Me.columnDateLastLogin = MyBase.Columns("DateLastLogin")
            Me.columnFailedLoginAttempts = MyBase.Columns("FailedLoginAttempts")
        End Sub
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnPassword = New Global.System.Data.DataColumn("Password", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPassword)
            Me.columnDisplayName = New Global.System.Data.DataColumn("DisplayName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplayName)
            Me.columnDateCreated = New Global.System.Data.DataColumn("DateCreated", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateCreated)
            Me.columnDateLastLogin = New Global.System.Data.DataColumn("DateLastLogin", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateLastLogin)
            Me.columnFailedLoginAttempts = New Global.System.Data.DataColumn("FailedLoginAttempts", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFailedLoginAttempts)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.Unique = true
            Me.columnID.AllowDBNull = false
            Me.columnName.MaxLength = 50
            Me.columnPassword.MaxLength = 50
            Me.columnDisplayName.MaxLength = 100
        End Sub
        
        Public Function NewLSUserRow() As LSUserRow
            Return CType(Me.NewRow,LSUserRow)
        End Function
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LSUserRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LSUserRow)
        End Function
    End Class
    
    Partial Public Class LSUserRow
        Inherits Global.System.Data.DataRow
        
        Private tableLSUser As LSUserDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLSUser = CType(Me.Table,LSUserDataTable)
        End Sub
        
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tableLSUser.IDColumn),Integer)
            End Get
            Set
                Me(Me.tableLSUser.IDColumn) = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableLSUser.NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Name' in table 'LSUser' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLSUser.NameColumn) = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Try 
                    Return CType(Me(Me.tableLSUser.PasswordColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Password' in table 'LSUser' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLSUser.PasswordColumn) = value
            End Set
        End Property
        
        Public Property DisplayName() As String
            Get
                Try 
                    Return CType(Me(Me.tableLSUser.DisplayNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DisplayName' in table 'LSUser' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLSUser.DisplayNameColumn) = value
            End Set
        End Property
        
        Public Property DateCreated() As Date
            Get
                Try 
                    Return CType(Me(Me.tableLSUser.DateCreatedColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateCreated' in table 'LSUser' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLSUser.DateCreatedColumn) = value
            End Set
        End Property
        
        Public Property DateLastLogin() As Date
            Get
                Try 
                    Return CType(Me(Me.tableLSUser.DateLastLoginColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateLastLogin' in table 'LSUser' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLSUser.DateLastLoginColumn) = value
            End Set
        End Property
        
        Public Property FailedLoginAttempts() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableLSUser.FailedLoginAttemptsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FailedLoginAttempts' in table 'LSUser' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLSUser.FailedLoginAttemptsColumn) = value
            End Set
        End Property
        
        Public Sub SetPasswordNull()
            Me(Me.tableLSUser.PasswordColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    Partial Public Class Sheet1DataTable
        Inherits Global.System.Data.TypedTableBase(Of Sheet1Row)
        
        Private columnSitename As Global.System.Data.DataColumn
        
        Private columnCity As Global.System.Data.DataColumn
        
        Private columnState As Global.System.Data.DataColumn
        
        Private columnZipCode As Global.System.Data.DataColumn
        
        Private columnRegion As Global.System.Data.DataColumn
        
        Private columnSiteCategory As Global.System.Data.DataColumn
        
        Private columnDistance As Global.System.Data.DataColumn
        
        Private columnMode As Global.System.Data.DataColumn
        
        Private columnA1 As Global.System.Data.DataColumn
        
        Private columnA2 As Global.System.Data.DataColumn
        
        Private columnA3 As Global.System.Data.DataColumn
        
        Private columnA4 As Global.System.Data.DataColumn
        
        Private columnA5 As Global.System.Data.DataColumn
        
        Private columnB1 As Global.System.Data.DataColumn
        
        Private columnB2 As Global.System.Data.DataColumn
        
        Private columnB3 As Global.System.Data.DataColumn
        
        Private columnB4 As Global.System.Data.DataColumn
        
        Private columnB5 As Global.System.Data.DataColumn
        
        Private columnC1 As Global.System.Data.DataColumn
        
        Private columnC2 As Global.System.Data.DataColumn
        
        Private columnC3 As Global.System.Data.DataColumn
        
        Private columnC4 As Global.System.Data.DataColumn
        
        Private columnC5 As Global.System.Data.DataColumn
        
        Private columnD1 As Global.System.Data.DataColumn
        
        Private columnD2 As Global.System.Data.DataColumn
        
        Private columnD3 As Global.System.Data.DataColumn
        
        Private columnD4 As Global.System.Data.DataColumn
        
        Private columnD5 As Global.System.Data.DataColumn
        
        Private columnE1 As Global.System.Data.DataColumn
        
        Private columnE2 As Global.System.Data.DataColumn
        
        Private columnE3 As Global.System.Data.DataColumn
        
        Private columnE4 As Global.System.Data.DataColumn
        
        Private columnE5 As Global.System.Data.DataColumn
        
        Private columnF1 As Global.System.Data.DataColumn
        
        Private columnF2 As Global.System.Data.DataColumn
        
        Private columnF3 As Global.System.Data.DataColumn
        
        Private columnF4 As Global.System.Data.DataColumn
        
        Private columnF5 As Global.System.Data.DataColumn
        
        Private columnG1 As Global.System.Data.DataColumn
        
        Private columnG2 As Global.System.Data.DataColumn
        
        Private columnG3 As Global.System.Data.DataColumn
        
        Private columnG4 As Global.System.Data.DataColumn
        
        Private columnG5 As Global.System.Data.DataColumn
        
        Private columnCountry As Global.System.Data.DataColumn
        
        Public Sub New()
            MyBase.New
            Me.TableName = "Sheet1"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        Public ReadOnly Property SitenameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSitename
            End Get
        End Property
        
        Public ReadOnly Property CityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCity
            End Get
        End Property
        
        Public ReadOnly Property StateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnState
            End Get
        End Property
        
        Public ReadOnly Property ZipCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZipCode
            End Get
        End Property
        
        Public ReadOnly Property RegionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegion
            End Get
        End Property
        
        Public ReadOnly Property SiteCategoryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSiteCategory
            End Get
        End Property
        
        Public ReadOnly Property DistanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDistance
            End Get
        End Property
        
        Public ReadOnly Property ModeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMode
            End Get
        End Property
        
        Public ReadOnly Property A1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnA1
            End Get
        End Property
        
        Public ReadOnly Property A2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnA2
            End Get
        End Property
        
        Public ReadOnly Property A3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnA3
            End Get
        End Property
        
        Public ReadOnly Property A4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnA4
            End Get
        End Property
        
        Public ReadOnly Property A5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnA5
            End Get
        End Property
        
        Public ReadOnly Property B1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnB1
            End Get
        End Property
        
        Public ReadOnly Property B2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnB2
            End Get
        End Property
        
        Public ReadOnly Property B3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnB3
            End Get
        End Property
        
        Public ReadOnly Property B4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnB4
            End Get
        End Property
        
        Public ReadOnly Property B5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnB5
            End Get
        End Property
        
        Public ReadOnly Property C1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnC1
            End Get
        End Property
        
        Public ReadOnly Property C2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnC2
            End Get
        End Property
        
        Public ReadOnly Property C3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnC3
            End Get
        End Property
        
        Public ReadOnly Property C4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnC4
            End Get
        End Property
        
        Public ReadOnly Property C5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnC5
            End Get
        End Property
        
        Public ReadOnly Property D1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnD1
            End Get
        End Property
        
        Public ReadOnly Property D2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnD2
            End Get
        End Property
        
        Public ReadOnly Property D3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnD3
            End Get
        End Property
        
        Public ReadOnly Property D4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnD4
            End Get
        End Property
        
        Public ReadOnly Property D5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnD5
            End Get
        End Property
        
        Public ReadOnly Property E1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE1
            End Get
        End Property
        
        Public ReadOnly Property E2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE2
            End Get
        End Property
        
        Public ReadOnly Property E3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE3
            End Get
        End Property
        
        Public ReadOnly Property E4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE4
            End Get
        End Property
        
        Public ReadOnly Property E5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE5
            End Get
        End Property
        
        Public ReadOnly Property F1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnF1
            End Get
        End Property
        
        Public ReadOnly Property F2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnF2
            End Get
        End Property
        
        Public ReadOnly Property F3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnF3
            End Get
        End Property
        
        Public ReadOnly Property F4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnF4
            End Get
        End Property
        
        Public ReadOnly Property F5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnF5
            End Get
        End Property
        
        Public ReadOnly Property G1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnG1
            End Get
        End Property
        
        Public ReadOnly Property G2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnG2
            End Get
        End Property
        
        Public ReadOnly Property G3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnG3
            End Get
        End Property
        
        Public ReadOnly Property G4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnG4
            End Get
        End Property
        
        Public ReadOnly Property G5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnG5
            End Get
        End Property
        
        Public ReadOnly Property CountryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCountry
            End Get
        End Property
        
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Sheet1DataTable = CType(MyBase.Clone,Sheet1DataTable)
            cln.InitVars
            Return cln
        End Function
        
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Sheet1DataTable()
        End Function
        
        Friend Sub InitVars()
            Me.columnSitename = MyBase.Columns("Sitename")
            Me.columnCity = MyBase.Columns("City")
            Me.columnState = MyBase.Columns("State")
            Me.columnZipCode = MyBase.Columns("ZipCode")
            Me.columnRegion = MyBase.Columns("Region")
            Me.columnSiteCategory = MyBase.Columns("SiteCategory")
            Me.columnDistance = MyBase.Columns("Distance")
            Me.columnMode = MyBase.Columns("Mode")
            Me.columnA1 = MyBase.Columns("A1")
            Me.columnA2 = MyBase.Columns("A2")
            Me.columnA3 = MyBase.Columns("A3")
            Me.columnA4 = MyBase.Columns("A4")
            Me.columnA5 = MyBase.Columns("A5")
            Me.columnB1 = MyBase.Columns("B1")
            Me.columnB2 = MyBase.Columns("B2")
            Me.columnB3 = MyBase.Columns("B3")
            Me.columnB4 = MyBase.Columns("B4")
            Me.columnB5 = MyBase.Columns("B5")
            Me.columnC1 = MyBase.Columns("C1")
            Me.columnC2 = MyBase.Columns("C2")
            Me.columnC3 = MyBase.Columns("C3")
            Me.columnC4 = MyBase.Columns("C4")
            Me.columnC5 = MyBase.Columns("C5")
            Me.columnD1 = MyBase.Columns("D1")
            Me.columnD2 = MyBase.Columns("D2")
            Me.columnD3 = MyBase.Columns("D3")
            Me.columnD4 = MyBase.Columns("D4")
            Me.columnD5 = MyBase.Columns("D5")
            Me.columnE1 = MyBase.Columns("E1")
            Me.columnE2 = MyBase.Columns("E2")
            Me.columnE3 = MyBase.Columns("E3")
            Me.columnE4 = MyBase.Columns("E4")
            Me.columnE5 = MyBase.Columns("E5")
            Me.columnF1 = MyBase.Columns("F1")
            Me.columnF2 = MyBase.Columns("F2")
            Me.columnF3 = MyBase.Columns("F3")
            Me.columnF4 = MyBase.Columns("F4")
            Me.columnF5 = MyBase.Columns("F5")
            Me.columnG1 = MyBase.Columns("G1")
            Me.columnG2 = MyBase.Columns("G2")
            Me.columnG3 = MyBase.Columns("G3")
            Me.columnG4 = MyBase.Columns("G4")
            Me.columnG5 = MyBase.Columns("G5")
            Me.columnCountry = MyBase.Columns("Country")
        End Sub
        
        Private Sub InitClass()
            Me.columnSitename = New Global.System.Data.DataColumn("Sitename", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSitename)
            Me.columnCity = New Global.System.Data.DataColumn("City", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCity)
            Me.columnState = New Global.System.Data.DataColumn("State", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnState)
            Me.columnZipCode = New Global.System.Data.DataColumn("ZipCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZipCode)
            Me.columnRegion = New Global.System.Data.DataColumn("Region", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnRegion.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "RegionColumn")
            Me.columnRegion.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnRegion")
            Me.columnRegion.ExtendedProperties.Add("Generator_UserColumnName", "Region")
            MyBase.Columns.Add(Me.columnRegion)
            Me.columnSiteCategory = New Global.System.Data.DataColumn("SiteCategory", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSiteCategory)
            Me.columnDistance = New Global.System.Data.DataColumn("Distance", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDistance)
            Me.columnMode = New Global.System.Data.DataColumn("Mode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMode)
            Me.columnA1 = New Global.System.Data.DataColumn("A1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnA1)
            Me.columnA2 = New Global.System.Data.DataColumn("A2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnA2)
            Me.columnA3 = New Global.System.Data.DataColumn("A3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnA3)
            Me.columnA4 = New Global.System.Data.DataColumn("A4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnA4)
            Me.columnA5 = New Global.System.Data.DataColumn("A5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnA5)
            Me.columnB1 = New Global.System.Data.DataColumn("B1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnB1)
            Me.columnB2 = New Global.System.Data.DataColumn("B2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnB2)
            Me.columnB3 = New Global.System.Data.DataColumn("B3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnB3)
            Me.columnB4 = New Global.System.Data.DataColumn("B4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnB4)
            Me.columnB5 = New Global.System.Data.DataColumn("B5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnB5)
            Me.columnC1 = New Global.System.Data.DataColumn("C1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC1)
            Me.columnC2 = New Global.System.Data.DataColumn("C2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC2)
            Me.columnC3 = New Global.System.Data.DataColumn("C3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC3)
            Me.columnC4 = New Global.System.Data.DataColumn("C4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC4)
            Me.columnC5 = New Global.System.Data.DataColumn("C5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC5)
            Me.columnD1 = New Global.System.Data.DataColumn("D1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnD1)
            Me.columnD2 = New Global.System.Data.DataColumn("D2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnD2)
            Me.columnD3 = New Global.System.Data.DataColumn("D3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnD3)
            Me.columnD4 = New Global.System.Data.DataColumn("D4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnD4)
            Me.columnD5 = New Global.System.Data.DataColumn("D5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnD5)
            Me.columnE1 = New Global.System.Data.DataColumn("E1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE1)
            Me.columnE2 = New Global.System.Data.DataColumn("E2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE2)
            Me.columnE3 = New Global.System.Data.DataColumn("E3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE3)
            Me.columnE4 = New Global.System.Data.DataColumn("E4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE4)
            Me.columnE5 = New Global.System.Data.DataColumn("E5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE5)
            Me.columnF1 = New Global.System.Data.DataColumn("F1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnF1)
            Me.columnF2 = New Global.System.Data.DataColumn("F2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnF2)
            Me.columnF3 = New Global.System.Data.DataColumn("F3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnF3)
            Me.columnF4 = New Global.System.Data.DataColumn("F4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnF4)
            Me.columnF5 = New Global.System.Data.DataColumn("F5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnF5)
            Me.columnG1 = New Global.System.Data.DataColumn("G1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnG1)
            Me.columnG2 = New Global.System.Data.DataColumn("G2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnG2)
            Me.columnG3 = New Global.System.Data.DataColumn("G3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnG3)
            Me.columnG4 = New Global.System.Data.DataColumn("G4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnG4)
            Me.columnG5 = New Global.System.Data.DataColumn("G5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnG5)
            Me.columnCountry = New Global.System.Data.DataColumn("Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountry)
            Me.columnSitename.MaxLength = 255
            Me.columnCity.MaxLength = 255
            Me.columnState.MaxLength = 255
            Me.columnZipCode.MaxLength = 255
            Me.columnRegion.MaxLength = 255
            Me.columnDistance.MaxLength = 255
            Me.columnMode.MaxLength = 255
            Me.columnA1.MaxLength = 255
            Me.columnA2.MaxLength = 255
            Me.columnA3.MaxLength = 255
            Me.columnA4.MaxLength = 255
            Me.columnA5.MaxLength = 255
            Me.columnB1.MaxLength = 255
            Me.columnB2.MaxLength = 255
            Me.columnB3.MaxLength = 255
            Me.columnB4.MaxLength = 255
            Me.columnB5.MaxLength = 255
            Me.columnC1.MaxLength = 255
            Me.columnC2.MaxLength = 255
            Me.columnC3.MaxLength = 255
            Me.columnC4.MaxLength = 255
            Me.columnC5.MaxLength = 255
            Me.columnD1.MaxLength = 255
            Me.columnD2.MaxLength = 255
            Me.columnD3.MaxLength = 255
            Me.columnD4.MaxLength = 255
            Me.columnD5.MaxLength = 255
            Me.columnE1.MaxLength = 255
            Me.columnE2.MaxLength = 255
            Me.columnE3.MaxLength = 255
            Me.columnE4.MaxLength = 255
            Me.columnE5.MaxLength = 255
            Me.columnF1.MaxLength = 255
            Me.columnF2.MaxLength = 255
            Me.columnF3.MaxLength = 255
            Me.columnF4.MaxLength = 255
            Me.columnF5.MaxLength = 255
            Me.columnG1.MaxLength = 255
            Me.columnG2.MaxLength = 255
            Me.columnG3.MaxLength = 255
            Me.columnG4.MaxLength = 255
            Me.columnG5.MaxLength = 255
            Me.columnCountry.MaxLength = 255
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Sheet1Row(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Sheet1Row)
        End Function
    End Class
    
End Class
