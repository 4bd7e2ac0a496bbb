Option Strict Off
Option Explicit On

<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlRootAttribute("Database1DataSet")>  _
Partial Public Class Database1DataSet
    Inherits Global.System.Data.DataSet
    
    Private tableSiteLocation As SiteLocationDataTable
    
    Private tableRates As RatesDataTable
    
    Private tableZipLoc As ZipLocDataTable
    
    Private tableLSUser As LSUserDataTable
    
    Private tableSheet1 As Sheet1DataTable
    
    Private relationLogix As Global.System.Data.DataRelation
    
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    Private Sub InitClass()
        Me.DataSetName = "Database1DataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/Database1DataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableSiteLocation = New SiteLocationDataTable()
        MyBase.Tables.Add(Me.tableSiteLocation)
        Me.tableRates = New RatesDataTable()
        MyBase.Tables.Add(Me.tableRates)
        Me.tableZipLoc = New ZipLocDataTable()
        MyBase.Tables.Add(Me.tableZipLoc)
        Me.tableLSUser = New LSUserDataTable()
        MyBase.Tables.Add(Me.tableLSUser)
        Me.tableSheet1 = New Sheet1DataTable()
        MyBase.Tables.Add(Me.tableSheet1)
        Me.relationLogix = New Global.System.Data.DataRelation("Logix", New Global.System.Data.DataColumn() {Me.tableLSUser.IDColumn}, New Global.System.Data.DataColumn() {Me.tableSiteLocation.LSUserIDColumn}, false)
        Me.Relations.Add(Me.relationLogix)
    End Sub
    
    Public Delegate Sub SiteLocationRowChangeEventHandler(ByVal sender As Object, ByVal e As SiteLocationRowChangeEvent)
    
    Public Delegate Sub RatesRowChangeEventHandler(ByVal sender As Object, ByVal e As RatesRowChangeEvent)
    
    Public Delegate Sub ZipLocRowChangeEventHandler(ByVal sender As Object, ByVal e As ZipLocRowChangeEvent)
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class SiteLocationRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SiteLocationRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As SiteLocationRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As SiteLocationRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class RatesRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RatesRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As RatesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As RatesRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ZipLocRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ZipLocRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As ZipLocRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As ZipLocRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
End Class
