Partial Public Class Database1DataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SiteLocationDataTable
        Inherits Global.System.Data.TypedTableBase(Of SiteLocationRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SiteLocationRowChanging As SiteLocationRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SiteLocationRowChanged As SiteLocationRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SiteLocationRowDeleting As SiteLocationRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SiteLocationRowDeleted As SiteLocationRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddSiteLocationRow(ByVal row As SiteLocationRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSiteLocationRow( _
                    ByVal parentLSUserRowByLogix As LSUserRow,  _
                    ByVal LSZipLocID As Integer,  _
                    ByVal SiteName As String,  _
                    ByVal City As String,  _
                    ByVal State As String,  _
                    ByVal ZipCode As String,  _
                    ByVal _Region As String,  _
                    ByVal Latitude As String,  _
                    ByVal Longitude As String,  _
                    ByVal Address As String,  _
                    ByVal SiteCategories As Integer,  _
                    ByVal Notes As String,  _
                    ByVal NewSiteName As String,  _
                    ByVal Quantity1 As String,  _
                    ByVal Trans1 As String,  _
                    ByVal Prdt1 As String,  _
                    ByVal Quantity2 As String,  _
                    ByVal Trans2 As String,  _
                    ByVal Prdt2 As String,  _
                    ByVal Quantity3 As String,  _
                    ByVal Trans3 As String,  _
                    ByVal Prdt3 As String,  _
                    ByVal Quantity4 As String,  _
                    ByVal Trans4 As String,  _
                    ByVal Prdt4 As String,  _
                    ByVal Quantity5 As String,  _
                    ByVal Trans5 As String,  _
                    ByVal Prdt5 As String,  _
                    ByVal NewSiteName1 As String,  _
                    ByVal NewSiteName2 As String,  _
                    ByVal NewSiteName3 As String,  _
                    ByVal NewSiteName4 As String,  _
                    ByVal NewSiteName5 As String,  _
                    ByVal SiteName1 As String,  _
                    ByVal SiteName2 As String,  _
                    ByVal SiteName3 As String,  _
                    ByVal SiteName4 As String,  _
                    ByVal SiteName5 As String,  _
                    ByVal AddSiteName1 As String,  _
                    ByVal AddSiteName2 As String,  _
                    ByVal AddSiteName3 As String,  _
                    ByVal AddSiteName4 As String,  _
                    ByVal AddSiteName5 As String,  _
                    ByVal Country As String) As SiteLocationRow
            Dim rowSiteLocationRow As SiteLocationRow = CType(Me.NewRow,SiteLocationRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, LSZipLocID, SiteName, City, State, ZipCode, _Region, Latitude, Longitude, Address, SiteCategories, Notes, NewSiteName, Quantity1, Trans1, Prdt1, Quantity2, Trans2, Prdt2, Quantity3, Trans3, Prdt3, Quantity4, Trans4, Prdt4, Quantity5, Trans5, Prdt5, NewSiteName1, NewSiteName2, NewSiteName3, NewSiteName4, NewSiteName5, SiteName1, SiteName2, SiteName3, SiteName4, SiteName5, AddSiteName1, AddSiteName2, AddSiteName3, AddSiteName4, AddSiteName5, Country}
            If (Not (parentLSUserRowByLogix) Is Nothing) Then
                columnValuesArray(1) = parentLSUserRowByLogix(0)
            End If
            rowSiteLocationRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSiteLocationRow)
            Return rowSiteLocationRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByID(ByVal ID As Integer) As SiteLocationRow
            Return CType(Me.Rows.Find(New Object() {ID}),SiteLocationRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SiteLocationDataTable = CType(MyBase.Clone,SiteLocationDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SiteLocationDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnLSUserID = MyBase.Columns("LSUserID")
            Me.columnLSZipLocID = MyBase.Columns("LSZipLocID")
            Me.columnSiteName = MyBase.Columns("SiteName")
            Me.columnCity = MyBase.Columns("City")
            Me.columnState = MyBase.Columns("State")
            Me.columnZipCode = MyBase.Columns("ZipCode")
            Me.columnRegion = MyBase.Columns("Region")
            Me.columnLatitude = MyBase.Columns("Latitude")
            Me.columnLongitude = MyBase.Columns("Longitude")
            Me.columnAddress = MyBase.Columns("Address")
            Me.columnSiteCategories = MyBase.Columns("SiteCategories")
            Me.columnNotes = MyBase.Columns("Notes")
            Me.columnNewSiteName = MyBase.Columns("NewSiteName")
            Me.columnQuantity1 = MyBase.Columns("Quantity1")
            Me.columnTrans1 = MyBase.Columns("Trans1")
            Me.columnPrdt1 = MyBase.Columns("Prdt1")
            Me.columnQuantity2 = MyBase.Columns("Quantity2")
            Me.columnTrans2 = MyBase.Columns("Trans2")
            Me.columnPrdt2 = MyBase.Columns("Prdt2")
            Me.columnQuantity3 = MyBase.Columns("Quantity3")
            Me.columnTrans3 = MyBase.Columns("Trans3")
            Me.columnPrdt3 = MyBase.Columns("Prdt3")
            Me.columnQuantity4 = MyBase.Columns("Quantity4")
            Me.columnTrans4 = MyBase.Columns("Trans4")
            Me.columnPrdt4 = MyBase.Columns("Prdt4")
            Me.columnQuantity5 = MyBase.Columns("Quantity5")
            Me.columnTrans5 = MyBase.Columns("Trans5")
            Me.columnPrdt5 = MyBase.Columns("Prdt5")
            Me.columnNewSiteName1 = MyBase.Columns("NewSiteName1")
            Me.columnNewSiteName2 = MyBase.Columns("NewSiteName2")
            Me.columnNewSiteName3 = MyBase.Columns("NewSiteName3")
            Me.columnNewSiteName4 = MyBase.Columns("NewSiteName4")
            Me.columnNewSiteName5 = MyBase.Columns("NewSiteName5")
            Me.columnSiteName1 = MyBase.Columns("SiteName1")
            Me.columnSiteName2 = MyBase.Columns("SiteName2")
            Me.columnSiteName3 = MyBase.Columns("SiteName3")
            Me.columnSiteName4 = MyBase.Columns("SiteName4")
            Me.columnSiteName5 = MyBase.Columns("SiteName5")
            Me.columnAddSiteName1 = MyBase.Columns("AddSiteName1")
            Me.columnAddSiteName2 = MyBase.Columns("AddSiteName2")
            Me.columnAddSiteName3 = MyBase.Columns("AddSiteName3")
            Me.columnAddSiteName4 = MyBase.Columns("AddSiteName4")
            Me.columnAddSiteName5 = MyBase.Columns("AddSiteName5")
            Me.columnCountry = MyBase.Columns("Country")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnLSUserID = New Global.System.Data.DataColumn("LSUserID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLSUserID)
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
            Me.columnLatitude = New Global.System.Data.DataColumn("Latitude", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLatitude)
            Me.columnLongitude = New Global.System.Data.DataColumn("Longitude", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLongitude)
            Me.columnAddress = New Global.System.Data.DataColumn("Address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddress)
            Me.columnSiteCategories = New Global.System.Data.DataColumn("SiteCategories", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSiteCategories)
            Me.columnNotes = New Global.System.Data.DataColumn("Notes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNotes)
            Me.columnNewSiteName = New Global.System.Data.DataColumn("NewSiteName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNewSiteName)
            Me.columnQuantity1 = New Global.System.Data.DataColumn("Quantity1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuantity1)
            Me.columnTrans1 = New Global.System.Data.DataColumn("Trans1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrans1)
            Me.columnPrdt1 = New Global.System.Data.DataColumn("Prdt1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrdt1)
            Me.columnQuantity2 = New Global.System.Data.DataColumn("Quantity2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuantity2)
            Me.columnTrans2 = New Global.System.Data.DataColumn("Trans2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrans2)
            Me.columnPrdt2 = New Global.System.Data.DataColumn("Prdt2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrdt2)
            Me.columnQuantity3 = New Global.System.Data.DataColumn("Quantity3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuantity3)
            Me.columnTrans3 = New Global.System.Data.DataColumn("Trans3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrans3)
            Me.columnPrdt3 = New Global.System.Data.DataColumn("Prdt3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrdt3)
            Me.columnQuantity4 = New Global.System.Data.DataColumn("Quantity4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuantity4)
            Me.columnTrans4 = New Global.System.Data.DataColumn("Trans4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrans4)
            Me.columnPrdt4 = New Global.System.Data.DataColumn("Prdt4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrdt4)
            Me.columnQuantity5 = New Global.System.Data.DataColumn("Quantity5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuantity5)
            Me.columnTrans5 = New Global.System.Data.DataColumn("Trans5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrans5)
            Me.columnPrdt5 = New Global.System.Data.DataColumn("Prdt5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrdt5)
            Me.columnNewSiteName1 = New Global.System.Data.DataColumn("NewSiteName1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNewSiteName1)
            Me.columnNewSiteName2 = New Global.System.Data.DataColumn("NewSiteName2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNewSiteName2)
            Me.columnNewSiteName3 = New Global.System.Data.DataColumn("NewSiteName3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNewSiteName3)
            Me.columnNewSiteName4 = New Global.System.Data.DataColumn("NewSiteName4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNewSiteName4)
            Me.columnNewSiteName5 = New Global.System.Data.DataColumn("NewSiteName5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNewSiteName5)
            Me.columnSiteName1 = New Global.System.Data.DataColumn("SiteName1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSiteName1)
            Me.columnSiteName2 = New Global.System.Data.DataColumn("SiteName2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSiteName2)
            Me.columnSiteName3 = New Global.System.Data.DataColumn("SiteName3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSiteName3)
            Me.columnSiteName4 = New Global.System.Data.DataColumn("SiteName4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSiteName4)
            Me.columnSiteName5 = New Global.System.Data.DataColumn("SiteName5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSiteName5)
            Me.columnAddSiteName1 = New Global.System.Data.DataColumn("AddSiteName1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddSiteName1)
            Me.columnAddSiteName2 = New Global.System.Data.DataColumn("AddSiteName2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddSiteName2)
            Me.columnAddSiteName3 = New Global.System.Data.DataColumn("AddSiteName3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddSiteName3)
            Me.columnAddSiteName4 = New Global.System.Data.DataColumn("AddSiteName4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddSiteName4)
            Me.columnAddSiteName5 = New Global.System.Data.DataColumn("AddSiteName5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddSiteName5)
            Me.columnCountry = New Global.System.Data.DataColumn("Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountry)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.Unique = true
            Me.columnLSUserID.AllowDBNull = false
            Me.columnLSZipLocID.AllowDBNull = false
            Me.columnSiteName.MaxLength = 60
            Me.columnCity.MaxLength = 35
            Me.columnState.MaxLength = 20
            Me.columnZipCode.MaxLength = 10
            Me.columnRegion.MaxLength = 20
            Me.columnLatitude.MaxLength = 10
            Me.columnLongitude.MaxLength = 10
            Me.columnAddress.MaxLength = 255
            Me.columnNotes.MaxLength = 20
            Me.columnNewSiteName.MaxLength = 60
            Me.columnQuantity1.MaxLength = 10
            Me.columnTrans1.MaxLength = 10
            Me.columnPrdt1.MaxLength = 10
            Me.columnQuantity2.MaxLength = 10
            Me.columnTrans2.MaxLength = 10
            Me.columnPrdt2.MaxLength = 10
            Me.columnQuantity3.MaxLength = 10
            Me.columnTrans3.MaxLength = 10
            Me.columnPrdt3.MaxLength = 10
            Me.columnQuantity4.MaxLength = 10
            Me.columnTrans4.MaxLength = 10
            Me.columnPrdt4.MaxLength = 10
            Me.columnQuantity5.MaxLength = 10
            Me.columnTrans5.MaxLength = 10
            Me.columnPrdt5.MaxLength = 10
            Me.columnNewSiteName1.MaxLength = 35
            Me.columnNewSiteName2.MaxLength = 35
            Me.columnNewSiteName3.MaxLength = 35
            Me.columnNewSiteName4.MaxLength = 35
            Me.columnNewSiteName5.MaxLength = 35
            Me.columnSiteName1.MaxLength = 35
            Me.columnSiteName2.MaxLength = 35
            Me.columnSiteName3.MaxLength = 35
            Me.columnSiteName4.MaxLength = 35
            Me.columnSiteName5.MaxLength = 35
            Me.columnAddSiteName1.MaxLength = 35
            Me.columnAddSiteName2.MaxLength = 35
            Me.columnAddSiteName3.MaxLength = 35
            Me.columnAddSiteName4.MaxLength = 35
            Me.columnAddSiteName5.MaxLength = 35
            Me.columnCountry.MaxLength = 35
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewSiteLocationRow() As SiteLocationRow
            Return CType(Me.NewRow,SiteLocationRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SiteLocationRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SiteLocationRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SiteLocationRowChangedEvent) Is Nothing) Then
                RaiseEvent SiteLocationRowChanged(Me, New SiteLocationRowChangeEvent(CType(e.Row,SiteLocationRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SiteLocationRowChangingEvent) Is Nothing) Then
                RaiseEvent SiteLocationRowChanging(Me, New SiteLocationRowChangeEvent(CType(e.Row,SiteLocationRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SiteLocationRowDeletedEvent) Is Nothing) Then
                RaiseEvent SiteLocationRowDeleted(Me, New SiteLocationRowChangeEvent(CType(e.Row,SiteLocationRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SiteLocationRowDeletingEvent) Is Nothing) Then
                RaiseEvent SiteLocationRowDeleting(Me, New SiteLocationRowChangeEvent(CType(e.Row,SiteLocationRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveSiteLocationRow(ByVal row As SiteLocationRow)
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
            attribute2.FixedValue = "SiteLocationDataTable"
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
        
        Private Sub SiteLocationDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            If (e.Column.ColumnName = Me.CountryColumn.ColumnName) Then
            End If
            
        End Sub
        
    End Class
    
End Class
