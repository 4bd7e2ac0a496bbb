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
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SiteLocation() As SiteLocationDataTable
        Get
            Return Me.tableSiteLocation
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Rates() As RatesDataTable
        Get
            Return Me.tableRates
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ZipLoc() As ZipLocDataTable
        Get
            Return Me.tableZipLoc
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LSUser() As LSUserDataTable
        Get
            Return Me.tableLSUser
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Sheet1() As Sheet1DataTable
        Get
            Return Me.tableSheet1
        End Get
    End Property
    
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As Database1DataSet = CType(MyBase.Clone,Database1DataSet)
        cln.InitVars
        Return cln
    End Function
    
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    Friend Sub InitVars()
        Me.tableSiteLocation = CType(MyBase.Tables("SiteLocation"),SiteLocationDataTable)
        If (Not (Me.tableSiteLocation) Is Nothing) Then
            Me.tableSiteLocation.InitVars
        End If
        Me.tableRates = CType(MyBase.Tables("Rates"),RatesDataTable)
        If (Not (Me.tableRates) Is Nothing) Then
            Me.tableRates.InitVars
        End If
        Me.tableZipLoc = CType(MyBase.Tables("ZipLoc"),ZipLocDataTable)
        If (Not (Me.tableZipLoc) Is Nothing) Then
            Me.tableZipLoc.InitVars
        End If
        Me.tableLSUser = CType(MyBase.Tables("LSUser"),LSUserDataTable)
        If (Not (Me.tableLSUser) Is Nothing) Then
            Me.tableLSUser.InitVars
        End If
        Me.tableSheet1 = CType(MyBase.Tables("Sheet1"),Sheet1DataTable)
        If (Not (Me.tableSheet1) Is Nothing) Then
            Me.tableSheet1.InitVars
        End If
        Me.relationLogix = Me.Relations("Logix")
    End Sub
    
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
