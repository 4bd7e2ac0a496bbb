Option Strict Off
Option Explicit On

Partial Public Class Database1DataSet1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Sheet1DataTable
        Inherits Global.System.Data.TypedTableBase(Of Sheet1Row)
        
        Private columnSitename As Global.System.Data.DataColumn
        
        Private columnCity As Global.System.Data.DataColumn
        
        Private columnState As Global.System.Data.DataColumn
        
        Private columnZipCode As Global.System.Data.DataColumn
        
        Private columnRegion As Global.System.Data.DataColumn
        
        Private columnSiteCategories As Global.System.Data.DataColumn
        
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
        
        Public ReadOnly Property SiteCategoriesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSiteCategories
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
        
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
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
            Me.columnSiteCategories = MyBase.Columns("SiteCategories")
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
            Me.columnSiteCategories = New Global.System.Data.DataColumn("SiteCategories", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSiteCategories)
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
    
    Partial Public Class Sheet1Row
        Inherits Global.System.Data.DataRow
        
        Private tableSheet1 As Sheet1DataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSheet1 = CType(Me.Table,Sheet1DataTable)
        End Sub
        
        Public Property Sitename() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.SitenameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sitename' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.SitenameColumn) = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.CityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'City' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.CityColumn) = value
            End Set
        End Property
        
        Public Property State() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.StateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'State' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.StateColumn) = value
            End Set
        End Property
        
        Public Property ZipCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.ZipCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ZipCode' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.ZipCodeColumn) = value
            End Set
        End Property
        
        Public Property _Region() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.RegionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Region' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.RegionColumn) = value
            End Set
        End Property
        
        Public Property SiteCategories() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.SiteCategoriesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SiteCategories' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.SiteCategoriesColumn) = value
            End Set
        End Property
        
        Public Property Distance() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.DistanceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Distance' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.DistanceColumn) = value
            End Set
        End Property
        
        Public Property Mode() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.ModeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mode' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.ModeColumn) = value
            End Set
        End Property
        
        Public Property A1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.A1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'A1' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.A1Column) = value
            End Set
        End Property
        
        Public Property A2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.A2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'A2' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.A2Column) = value
            End Set
        End Property
        
        Public Property A3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.A3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'A3' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.A3Column) = value
            End Set
        End Property
        
        Public Property A4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.A4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'A4' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.A4Column) = value
            End Set
        End Property
        
        Public Property A5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.A5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'A5' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.A5Column) = value
            End Set
        End Property
        
        Public Property B1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.B1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'B1' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.B1Column) = value
            End Set
        End Property
        
        Public Property B2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.B2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'B2' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.B2Column) = value
            End Set
        End Property
        
        Public Property B3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.B3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'B3' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.B3Column) = value
            End Set
        End Property
        
        Public Property B4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.B4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'B4' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.B4Column) = value
            End Set
        End Property
        
        Public Property B5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.B5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'B5' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.B5Column) = value
            End Set
        End Property
        
        Public Property C1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.C1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C1' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.C1Column) = value
            End Set
        End Property
        
        Public Property C2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.C2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C2' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.C2Column) = value
            End Set
        End Property
        
        Public Property C3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.C3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C3' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.C3Column) = value
            End Set
        End Property
        
        Public Property C4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.C4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C4' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.C4Column) = value
            End Set
        End Property
        
        Public Property C5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.C5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C5' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.C5Column) = value
            End Set
        End Property
        
        Public Property D1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.D1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'D1' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.D1Column) = value
            End Set
        End Property
        
        Public Property D2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.D2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'D2' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.D2Column) = value
            End Set
        End Property
        
        Public Property D3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.D3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'D3' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.D3Column) = value
            End Set
        End Property
        
        Public Property D4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.D4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'D4' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.D4Column) = value
            End Set
        End Property
        
        Public Property D5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.D5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'D5' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.D5Column) = value
            End Set
        End Property
        
        Public Property E1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.E1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E1' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.E1Column) = value
            End Set
        End Property
        
        Public Property E2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.E2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E2' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.E2Column) = value
            End Set
        End Property
        
        Public Property E3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.E3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E3' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.E3Column) = value
            End Set
        End Property
        
        Public Property E4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.E4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E4' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.E4Column) = value
            End Set
        End Property
        
        Public Property E5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.E5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E5' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.E5Column) = value
            End Set
        End Property
        
        Public Property F1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.F1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'F1' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.F1Column) = value
            End Set
        End Property
        
        Public Property F2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.F2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'F2' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.F2Column) = value
            End Set
        End Property
        
        Public Property F3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.F3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'F3' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.F3Column) = value
            End Set
        End Property
        
        Public Property F4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.F4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'F4' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.F4Column) = value
            End Set
        End Property
        
        Public Property F5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.F5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'F5' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.F5Column) = value
            End Set
        End Property
        
        Public Property G1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.G1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'G1' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.G1Column) = value
            End Set
        End Property
        
        Public Property G2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.G2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'G2' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.G2Column) = value
            End Set
        End Property
        
        Public Property G3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.G3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'G3' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.G3Column) = value
            End Set
        End Property
        
        Public Property G4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.G4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'G4' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.G4Column) = value
            End Set
        End Property
        
        Public Property G5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.G5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'G5' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.G5Column) = value
            End Set
        End Property
        
        Public Property Country() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.CountryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Country' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.CountryColumn) = value
            End Set
        End Property
        
        Public Function IsSitenameNull() As Boolean
            Return Me.IsNull(Me.tableSheet1.SitenameColumn)
        End Function
        
        Public Function IsCityNull() As Boolean
            Return Me.IsNull(Me.tableSheet1.CityColumn)
        End Function
        
        Public Function IsStateNull() As Boolean
            Return Me.IsNull(Me.tableSheet1.StateColumn)
        End Function
        
        Public Function IsZipCodeNull() As Boolean
            Return Me.IsNull(Me.tableSheet1.ZipCodeColumn)
        End Function
        
        Public Function Is_RegionNull() As Boolean
            Return Me.IsNull(Me.tableSheet1.RegionColumn)
        End Function
        
        Public Function IsDistanceNull() As Boolean
            Return Me.IsNull(Me.tableSheet1.DistanceColumn)
        End Function
        
        Public Function IsModeNull() As Boolean
            Return Me.IsNull(Me.tableSheet1.ModeColumn)
        End Function
    End Class
    
End Class
