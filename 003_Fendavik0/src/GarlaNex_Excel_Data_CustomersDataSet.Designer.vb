Option Strict Off
Option Explicit On

Partial Public Class GarlaNex_Excel_Data_CustomersDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Sheet1DataTable
        Inherits Global.System.Data.TypedTableBase(Of Sheet1Row)
        
        Private columnSiteName As Global.System.Data.DataColumn
        
        Private columnCity As Global.System.Data.DataColumn
        
        Private columnState As Global.System.Data.DataColumn
        
        Private columnZipCode As Global.System.Data.DataColumn
        
        Private columnRegion As Global.System.Data.DataColumn
        
        Private columnSiteCategory As Global.System.Data.DataColumn
        
        Private columnA As Global.System.Data.DataColumn
        
        Private columnB As Global.System.Data.DataColumn
        
        Private columnC As Global.System.Data.DataColumn
        
        Private columnD As Global.System.Data.DataColumn
        
        Private columnE As Global.System.Data.DataColumn
        
        Public Sub New()
            MyBase.New
            Me.TableName = "Sheet1"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        Public ReadOnly Property SiteNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSiteName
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
        
        Public ReadOnly Property AColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnA
            End Get
        End Property
        
        Public ReadOnly Property BColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnB
            End Get
        End Property
        
        Public ReadOnly Property CColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC
            End Get
        End Property
        
        Public ReadOnly Property DColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnD
            End Get
        End Property
        
        Public ReadOnly Property EColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE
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
            Me.columnSiteName = MyBase.Columns("SiteName")
            Me.columnCity = MyBase.Columns("City")
            Me.columnState = MyBase.Columns("State")
            Me.columnZipCode = MyBase.Columns("ZipCode")
            Me.columnRegion = MyBase.Columns("Region")
            Me.columnSiteCategory = MyBase.Columns("SiteCategory")
            Me.columnA = MyBase.Columns("A")
            Me.columnB = MyBase.Columns("B")
            Me.columnC = MyBase.Columns("C")
            Me.columnD = MyBase.Columns("D")
            Me.columnE = MyBase.Columns("E")
        End Sub
        
        Private Sub InitClass()
            Me.columnSiteName = New Global.System.Data.DataColumn("SiteName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSiteName)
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
            Me.columnSiteCategory = New Global.System.Data.DataColumn("SiteCategory", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSiteCategory)
            Me.columnA = New Global.System.Data.DataColumn("A", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnA)
            Me.columnB = New Global.System.Data.DataColumn("B", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnB)
            Me.columnC = New Global.System.Data.DataColumn("C", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC)
            Me.columnD = New Global.System.Data.DataColumn("D", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnD)
            Me.columnE = New Global.System.Data.DataColumn("E", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE)
            Me.columnSiteName.MaxLength = 255
            Me.columnCity.MaxLength = 255
            Me.columnState.MaxLength = 255
            Me.columnZipCode.MaxLength = 255
            Me.columnRegion.MaxLength = 255
            Me.columnA.MaxLength = 255
            Me.columnB.MaxLength = 255
            Me.columnC.MaxLength = 255
            Me.columnD.MaxLength = 255
            Me.columnE.MaxLength = 255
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
        
        Public Property SiteName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.SiteNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SiteName' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.SiteNameColumn) = value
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
        
        Public Property SiteCategory() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.SiteCategoryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SiteCategory' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.SiteCategoryColumn) = value
            End Set
        End Property
        
        Public Property A() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.AColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'A' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.AColumn) = value
            End Set
        End Property
        
        Public Property B() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.BColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'B' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.BColumn) = value
            End Set
        End Property
        
        Public Property C() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.CColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.CColumn) = value
            End Set
        End Property
        
        Public Property D() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.DColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'D' in table 'Sheet1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.DColumn) = value
            End Set
        End Property
        
        Public Property E() As String
            Get
                Try 
                    Return CType(Me(Me.tableSheet1.EColumn),String)
                Catch ex As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E' in table 'Sheet1' is DBNull.", ex)
                End Try
            End Get
            Set
                Me(Me.tableSheet1.EColumn) = value
            End Set
        End Property
    End Class
    
End Class
