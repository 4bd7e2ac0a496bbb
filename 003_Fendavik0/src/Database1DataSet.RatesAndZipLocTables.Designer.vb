Option Strict Off
Option Explicit On

Partial Public Class Database1DataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RatesDataTable
        Inherits Global.System.Data.TypedTableBase(Of RatesRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnLSZipLocID As Global.System.Data.DataColumn
        
        Private columnSiteName As Global.System.Data.DataColumn
        
        Private columnCity As Global.System.Data.DataColumn
        
        Private columnState As Global.System.Data.DataColumn
        
        Private columnZipCode As Global.System.Data.DataColumn
        
        Private columnRegion As Global.System.Data.DataColumn
        
        Private columnFTLRate As Global.System.Data.DataColumn
        
        Private columnMinCharge As Global.System.Data.DataColumn
        
        Private columnClassification As Global.System.Data.DataColumn
        
        Private columnSiteCategories As Global.System.Data.DataColumn
        
        Private columnNotes As Global.System.Data.DataColumn
        
        Private columnNewSiteName As Global.System.Data.DataColumn
        
        Private columnWeightGrp1 As Global.System.Data.DataColumn
        
        Private columnCpm1 As Global.System.Data.DataColumn
        
        Private columnSvcDays1 As Global.System.Data.DataColumn
        
        Private columnWeightGrp2 As Global.System.Data.DataColumn
        
        Private columnCpm2 As Global.System.Data.DataColumn
        
        Private columnSvcDays2 As Global.System.Data.DataColumn
        
        Private columnWeightGrp3 As Global.System.Data.DataColumn
        
        Private columnCpm3 As Global.System.Data.DataColumn
        
        Private columnSvcDays3 As Global.System.Data.DataColumn
        
        Private columnWeightGrp4 As Global.System.Data.DataColumn
        
        Private columnCpm4 As Global.System.Data.DataColumn
        
        Private columnSvcDays4 As Global.System.Data.DataColumn
        
        Private columnWeightGrp5 As Global.System.Data.DataColumn
        
        Private columnCpm5 As Global.System.Data.DataColumn
        
        Private columnSvcDays5 As Global.System.Data.DataColumn
        
        Private columnLTLRate1 As Global.System.Data.DataColumn
        
        Private columnLTLRate2 As Global.System.Data.DataColumn
        
        Private columnLTLRate3 As Global.System.Data.DataColumn
        
        Private columnLTLRate4 As Global.System.Data.DataColumn
        
        Private columnLTLRate5 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnLSZipLocID = New Global.System.Data.DataColumn("LSZipLocID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLSZipLocID)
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
            Me.columnFTLRate = New Global.System.Data.DataColumn("FTLRate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFTLRate)
            Me.columnMinCharge = New Global.System.Data.DataColumn("MinCharge", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMinCharge)
            Me.columnClassification = New Global.System.Data.DataColumn("Classification", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassification)
            Me.columnSiteCategories = New Global.System.Data.DataColumn("SiteCategories", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSiteCategories)
            Me.columnNotes = New Global.System.Data.DataColumn("Notes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNotes)
            Me.columnNewSiteName = New Global.System.Data.DataColumn("NewSiteName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNewSiteName)
            Me.columnWeightGrp1 = New Global.System.Data.DataColumn("WeightGrp1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWeightGrp1)
            Me.columnCpm1 = New Global.System.Data.DataColumn("Cpm1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCpm1)
            Me.columnSvcDays1 = New Global.System.Data.DataColumn("SvcDays1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSvcDays1)
            Me.columnWeightGrp2 = New Global.System.Data.DataColumn("WeightGrp2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWeightGrp2)
            Me.columnCpm2 = New Global.System.Data.DataColumn("Cpm2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCpm2)
            Me.columnSvcDays2 = New Global.System.Data.DataColumn("SvcDays2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSvcDays2)
            Me.columnWeightGrp3 = New Global.System.Data.DataColumn("WeightGrp3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWeightGrp3)
            Me.columnCpm3 = New Global.System.Data.DataColumn("Cpm3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCpm3)
            Me.columnSvcDays3 = New Global.System.Data.DataColumn("SvcDays3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSvcDays3)
            Me.columnWeightGrp4 = New Global.System.Data.DataColumn("WeightGrp4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWeightGrp4)
            Me.columnCpm4 = New Global.System.Data.DataColumn("Cpm4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCpm4)
            Me.columnSvcDays4 = New Global.System.Data.DataColumn("SvcDays4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSvcDays4)
            Me.columnWeightGrp5 = New Global.System.Data.DataColumn("WeightGrp5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWeightGrp5)
            Me.columnCpm5 = New Global.System.Data.DataColumn("Cpm5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCpm5)
            Me.columnSvcDays5 = New Global.System.Data.DataColumn("SvcDays5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSvcDays5)
            Me.columnLTLRate1 = New Global.System.Data.DataColumn("LTLRate1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLTLRate1)
            Me.columnLTLRate2 = New Global.System.Data.DataColumn("LTLRate2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLTLRate2)
            Me.columnLTLRate3 = New Global.System.Data.DataColumn("LTLRate3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLTLRate3)
            Me.columnLTLRate4 = New Global.System.Data.DataColumn("LTLRate4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLTLRate4)
            Me.columnLTLRate5 = New Global.System.Data.DataColumn("LTLRate5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLTLRate5)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AllowDBNull = false
            Me.columnID.Unique = true
            Me.columnLSZipLocID.AllowDBNull = false
            Me.columnSiteName.MaxLength = 60
            Me.columnCity.MaxLength = 35
            Me.columnState.MaxLength = 20
            Me.columnZipCode.MaxLength = 10
            Me.columnRegion.MaxLength = 20
            Me.columnFTLRate.MaxLength = 10
            Me.columnMinCharge.MaxLength = 10
            Me.columnClassification.MaxLength = 255
            Me.columnNotes.MaxLength = 20
            Me.columnNewSiteName.MaxLength = 60
            Me.columnWeightGrp1.MaxLength = 10
            Me.columnCpm1.MaxLength = 10
            Me.columnSvcDays1.MaxLength = 10
            Me.columnWeightGrp2.MaxLength = 10
            Me.columnCpm2.MaxLength = 10
            Me.columnSvcDays2.MaxLength = 10
            Me.columnWeightGrp3.MaxLength = 10
            Me.columnCpm3.MaxLength = 10
            Me.columnSvcDays3.MaxLength = 10
            Me.columnWeightGrp4.MaxLength = 10
            Me.columnCpm4.MaxLength = 10
            Me.columnSvcDays4.MaxLength = 10
            Me.columnWeightGrp5.MaxLength = 10
            Me.columnCpm5.MaxLength = 10
            Me.columnSvcDays5.MaxLength = 10
            Me.columnLTLRate1.MaxLength = 35
            Me.columnLTLRate2.MaxLength = 35
            Me.columnLTLRate3.MaxLength = 35
            Me.columnLTLRate4.MaxLength = 35
            Me.columnLTLRate5.MaxLength = 35
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewRatesRow() As RatesRow
            Return CType(Me.NewRow,RatesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RatesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RatesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RatesRowChangedEvent) Is Nothing) Then
                RaiseEvent RatesRowChanged(Me, New RatesRowChangeEvent(CType(e.Row,RatesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RatesRowChangingEvent) Is Nothing) Then
                RaiseEvent RatesRowChanging(Me, New RatesRowChangeEvent(CType(e.Row,RatesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RatesRowDeletedEvent) Is Nothing) Then
                RaiseEvent RatesRowDeleted(Me, New RatesRowChangeEvent(CType(e.Row,RatesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RatesRowDeletingEvent) Is Nothing) Then
                RaiseEvent RatesRowDeleting(Me, New RatesRowChangeEvent(CType(e.Row,RatesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveRatesRow(ByVal row As RatesRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
            attribute2.FixedValue = "RatesDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class ZipLocDataTable
        Inherits Global.System.Data.TypedTableBase(Of ZipLocRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnCityLoc As Global.System.Data.DataColumn
        
        Private columnStateLoc As Global.System.Data.DataColumn
        
        Private columnZipCodeLoc As Global.System.Data.DataColumn
        
        Private columnLatitudeLoc As Global.System.Data.DataColumn
        
        Private columnLatitudeDirectionLoc As Global.System.Data.DataColumn
        
        Private columnLongitudeLoc As Global.System.Data.DataColumn
        
        Private columnLongitudeDirectionLoc As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ZipLoc"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CityLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCityLoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property StateLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStateLoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ZipCodeLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZipCodeLoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LatitudeLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLatitudeLoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LatitudeDirectionLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLatitudeDirectionLoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LongitudeLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLongitudeLoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LongitudeDirectionLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLongitudeDirectionLoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ZipLocRow
            Get
                Return CType(Me.Rows(index),ZipLocRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ZipLocRowChanging As ZipLocRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ZipLocRowChanged As ZipLocRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ZipLocRowDeleting As ZipLocRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ZipLocRowDeleted As ZipLocRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddZipLocRow(ByVal row As ZipLocRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddZipLocRow(ByVal ID As Integer, ByVal CityLoc As String, ByVal StateLoc As String, ByVal ZipCodeLoc As String, ByVal LatitudeLoc As String, ByVal LatitudeDirectionLoc As String, ByVal LongitudeLoc As String, ByVal LongitudeDirectionLoc As String) As ZipLocRow
            Dim rowZipLocRow As ZipLocRow = CType(Me.NewRow,ZipLocRow)
            Dim columnValuesArray() As Object = New Object() {ID, CityLoc, StateLoc, ZipCodeLoc, LatitudeLoc, LatitudeDirectionLoc, LongitudeLoc, LongitudeDirectionLoc}
            rowZipLocRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowZipLocRow)
            Return rowZipLocRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByID(ByVal ID As Integer) As ZipLocRow
            Return CType(Me.Rows.Find(New Object() {ID}),ZipLocRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ZipLocDataTable = CType(MyBase.Clone,ZipLocDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ZipLocDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnCityLoc = MyBase.Columns("CityLoc")
            Me.columnStateLoc = MyBase.Columns("StateLoc")
            Me.columnZipCodeLoc = MyBase.Columns("ZipCodeLoc")
            Me.columnLatitudeLoc = MyBase.Columns("LatitudeLoc")
            Me.columnLatitudeDirectionLoc = MyBase.Columns("LatitudeDirectionLoc")
            Me.columnLongitudeLoc = MyBase.Columns("LongitudeLoc")
            Me.columnLongitudeDirectionLoc = MyBase.Columns("LongitudeDirectionLoc")
        End Sub
        
    End Class
    
End Class
