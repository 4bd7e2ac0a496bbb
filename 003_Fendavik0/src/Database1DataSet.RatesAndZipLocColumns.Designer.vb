Option Strict Off
Option Explicit On

Partial Public Class Database1DataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RatesDataTable
        Inherits Global.System.Data.TypedTableBase(Of RatesRow)
        
        Public Sub New()
            MyBase.New
            Me.TableName = "Rates"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Public ReadOnly Property LSZipLocIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLSZipLocID
            End Get
        End Property
        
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
        
        Public ReadOnly Property FTLRateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFTLRate
            End Get
        End Property
        
        Public ReadOnly Property MinChargeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMinCharge
            End Get
        End Property
        
        Public ReadOnly Property ClassificationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassification
            End Get
        End Property
        
        Public ReadOnly Property SiteCategoriesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSiteCategories
            End Get
        End Property
        
        Public ReadOnly Property NotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNotes
            End Get
        End Property
        
        Public ReadOnly Property NewSiteNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNewSiteName
            End Get
        End Property
        
        Public ReadOnly Property WeightGrp1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnWeightGrp1
            End Get
        End Property
        
        Public ReadOnly Property Cpm1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCpm1
            End Get
        End Property
        
        Public ReadOnly Property SvcDays1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSvcDays1
            End Get
        End Property
        
        Public ReadOnly Property WeightGrp2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnWeightGrp2
            End Get
        End Property
        
        Public ReadOnly Property Cpm2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCpm2
            End Get
        End Property
        
        Public ReadOnly Property SvcDays2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSvcDays2
            End Get
        End Property
        
        Public ReadOnly Property WeightGrp3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnWeightGrp3
            End Get
        End Property
        
        Public ReadOnly Property Cpm3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCpm3
            End Get
        End Property
        
        Public ReadOnly Property SvcDays3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSvcDays3
            End Get
        End Property
        
        Public ReadOnly Property WeightGrp4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnWeightGrp4
            End Get
        End Property
        
        Public ReadOnly Property Cpm4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCpm4
            End Get
        End Property
        
        Public ReadOnly Property SvcDays4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSvcDays4
            End Get
        End Property
        
        Public ReadOnly Property WeightGrp5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnWeightGrp5
            End Get
        End Property
        
        Public ReadOnly Property Cpm5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCpm5
            End Get
        End Property
        
        Public ReadOnly Property SvcDays5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSvcDays5
            End Get
        End Property
        
        Public ReadOnly Property LTLRate1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnLTLRate1
            End Get
        End Property
        
        Public ReadOnly Property LTLRate2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnLTLRate2
            End Get
        End Property
        
        Public ReadOnly Property LTLRate3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnLTLRate3
            End Get
        End Property
        
        Public ReadOnly Property LTLRate4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnLTLRate4
            End Get
        End Property
        
        Public ReadOnly Property LTLRate5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnLTLRate5
            End Get
        End Property
        
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        Public Event RatesRowChanging As RatesRowChangeEventHandler
        
        Public Event RatesRowChanged As RatesRowChangeEventHandler
        
        Public Event RatesRowDeleting As RatesRowChangeEventHandler
        
        Public Event RatesRowDeleted As RatesRowChangeEventHandler
        
        Public Overloads Function AddRatesRow(ByVal ID As Integer, ByVal LSZipLocID As Integer, ByVal SiteName As String, ByVal City As String, ByVal State As String, ByVal ZipCode As String, ByVal _Region As String, ByVal FTLRate As String, ByVal MinCharge As String, ByVal Classification As String, ByVal SiteCategories As Integer, ByVal Notes As String, ByVal NewSiteName As String, ByVal WeightGrp1 As String, ByVal Cpm1 As String, ByVal SvcDays1 As String, ByVal WeightGrp2 As String, ByVal Cpm2 As String, ByVal SvcDays2 As String, ByVal WeightGrp3 As String, ByVal Cpm3 As String, ByVal SvcDays3 As String, ByVal WeightGrp4 As String, ByVal Cpm4 As String, ByVal SvcDays4 As String, ByVal WeightGrp5 As String, ByVal Cpm5 As String, ByVal SvcDays5 As String, ByVal LTLRate1 As String, ByVal LTLRate2 As String, ByVal LTLRate3 As String, ByVal LTLRate4 As String, ByVal LTLRate5 As String) As RatesRow
            Dim rowRatesRow As RatesRow = CType(Me.NewRow,RatesRow)
            Dim columnValuesArray() As Object = New Object() {ID, LSZipLocID, SiteName, City, State, ZipCode, _Region, FTLRate, MinCharge, Classification, SiteCategories, Notes, NewSiteName, WeightGrp1, Cpm1, SvcDays1, WeightGrp2, Cpm2, SvcDays2, WeightGrp3, Cpm3, SvcDays3, WeightGrp4, Cpm4, SvcDays4, WeightGrp5, Cpm5, SvcDays5, LTLRate1, LTLRate2, LTLRate3, LTLRate4, LTLRate5}
            rowRatesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRatesRow)
            Return rowRatesRow
        End Function
        
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RatesDataTable = CType(MyBase.Clone,RatesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RatesDataTable()
        End Function
        
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnLSZipLocID = MyBase.Columns("LSZipLocID")
            Me.columnSiteName = MyBase.Columns("SiteName")
            Me.columnCity = MyBase.Columns("City")
            Me.columnState = MyBase.Columns("State")
            Me.columnZipCode = MyBase.Columns("ZipCode")
            Me.columnRegion = MyBase.Columns("Region")
            Me.columnFTLRate = MyBase.Columns("FTLRate")
            Me.columnMinCharge = MyBase.Columns("MinCharge")
            Me.columnClassification = MyBase.Columns("Classification")
            Me.columnSiteCategories = MyBase.Columns("SiteCategories")
            Me.columnNotes = MyBase.Columns("Notes")
            Me.columnNewSiteName = MyBase.Columns("NewSiteName")
            Me.columnWeightGrp1 = MyBase.Columns("WeightGrp1")
            Me.columnCpm1 = MyBase.Columns("Cpm1")
            Me.columnSvcDays1 = MyBase.Columns("SvcDays1")
            Me.columnWeightGrp2 = MyBase.Columns("WeightGrp2")
            Me.columnCpm2 = MyBase.Columns("Cpm2")
            Me.columnSvcDays2 = MyBase.Columns("SvcDays2")
            Me.columnWeightGrp3 = MyBase.Columns("WeightGrp3")
            Me.columnCpm3 = MyBase.Columns("Cpm3")
            Me.columnSvcDays3 = MyBase.Columns("SvcDays3")
            Me.columnWeightGrp4 = MyBase.Columns("WeightGrp4")
            Me.columnCpm4 = MyBase.Columns("Cpm4")
            Me.columnSvcDays4 = MyBase.Columns("SvcDays4")
            Me.columnWeightGrp5 = MyBase.Columns("WeightGrp5")
            Me.columnCpm5 = MyBase.Columns("Cpm5")
            Me.columnSvcDays5 = MyBase.Columns("SvcDays5")
            Me.columnLTLRate1 = MyBase.Columns("LTLRate1")
            Me.columnLTLRate2 = MyBase.Columns("LTLRate2")
            Me.columnLTLRate3 = MyBase.Columns("LTLRate3")
            Me.columnLTLRate4 = MyBase.Columns("LTLRate4")
            Me.columnLTLRate5 = MyBase.Columns("LTLRate5")
        End Sub
    End Class
    
    Partial Public Class RatesRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRates = CType(Me.Table,RatesDataTable)
        End Sub
        
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tableRates.IDColumn),Integer)
            End Get
            Set
                Me(Me.tableRates.IDColumn) = value
            End Set
        End Property
        
        Public Property LSZipLocID() As Integer
            Get
                Return CType(Me(Me.tableRates.LSZipLocIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRates.LSZipLocIDColumn) = value
            End Set
        End Property
        
        Public Property SiteName() As String
            Get
                Try 
                    Return CType(Me(Me.tableRates.SiteNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SiteName' in table 'Rates' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRates.SiteNameColumn) = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Try 
                    Return CType(Me(Me.tableRates.CityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'City' in table 'Rates' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRates.CityColumn) = value
            End Set
        End Property
        
        Public Property State() As String
            Get
                Try 
                    Return CType(Me(Me.tableRates.StateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'State' in table 'Rates' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRates.StateColumn) = value
            End Set
        End Property
        
        Public Property ZipCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableRates.ZipCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ZipCode' in table 'Rates' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRates.ZipCodeColumn) = value
            End Set
        End Property
        
        Public Property _Region() As String
            Get
                Try 
                    Return CType(Me(Me.tableRates.RegionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Region' in table 'Rates' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRates.RegionColumn) = value
            End Set
        End Property
        
        Public Property FTLRate() As String
            Get
                Try 
                    Return CType(Me(Me.tableRates.FTLRateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FTLRate' in table 'Rates' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRates.FTLRateColumn) = value
            End Set
        End Property
        
        Public Property MinCharge() As String
            Get
                Try 
                    Return CType(Me(Me.tableRates.MinChargeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MinCharge' in table 'Rates' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRates.MinChargeColumn) = value
            End Set
        End Property
        
        Public Property Classification() As String
            Get
                Try 
                    Return CType(Me(Me.tableRates.ClassificationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Classification' in table 'Rates' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRates.ClassificationColumn) = value
            End Set
        End Property
    End Class
    
    Partial Public Class ZipLocDataTable
        Inherits Global.System.Data.TypedTableBase(Of ZipLocRow)
        
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnCityLoc = New Global.System.Data.DataColumn("CityLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCityLoc)
            Me.columnStateLoc = New Global.System.Data.DataColumn("StateLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStateLoc)
            Me.columnZipCodeLoc = New Global.System.Data.DataColumn("ZipCodeLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZipCodeLoc)
            Me.columnLatitudeLoc = New Global.System.Data.DataColumn("LatitudeLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLatitudeLoc)
            Me.columnLatitudeDirectionLoc = New Global.System.Data.DataColumn("LatitudeDirectionLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLatitudeDirectionLoc)
            Me.columnLongitudeLoc = New Global.System.Data.DataColumn("LongitudeLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLongitudeLoc)
            Me.columnLongitudeDirectionLoc = New Global.System.Data.DataColumn("LongitudeDirectionLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLongitudeDirectionLoc)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.Unique = true
            Me.columnID.AllowDBNull = false
            Me.columnCityLoc.MaxLength = 35
            Me.columnStateLoc.MaxLength = 20
            Me.columnZipCodeLoc.MaxLength = 10
            Me.columnLatitudeLoc.MaxLength = 10
            Me.columnLatitudeDirectionLoc.MaxLength = 10
            Me.columnLongitudeLoc.MaxLength = 10
            Me.columnLongitudeDirectionLoc.MaxLength = 35
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ZipLocRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ZipLocRow)
        End Function
        
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ZipLocRowChangedEvent) Is Nothing) Then
                RaiseEvent ZipLocRowChanged(Me, New ZipLocRowChangeEvent(CType(e.Row,ZipLocRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ZipLocRowChangingEvent) Is Nothing) Then
                RaiseEvent ZipLocRowChanging(Me, New ZipLocRowChangeEvent(CType(e.Row,ZipLocRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ZipLocRowDeletedEvent) Is Nothing) Then
                RaiseEvent ZipLocRowDeleted(Me, New ZipLocRowChangeEvent(CType(e.Row,ZipLocRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ZipLocRowDeletingEvent) Is Nothing) Then
                RaiseEvent ZipLocRowDeleting(Me, New ZipLocRowChangeEvent(CType(e.Row,ZipLocRow), e.Action))
            End If
        End Sub
        
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Database1DataSet = New Database1DataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ZipLocDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            xs.Add(ds.GetSchemaSerializable)
            Return type
        End Function
    End Class
    
End Class
