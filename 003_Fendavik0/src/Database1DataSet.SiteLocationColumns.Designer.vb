Option Strict Off
Option Explicit On

Partial Public Class Database1DataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SiteLocationDataTable
        Inherits Global.System.Data.TypedTableBase(Of SiteLocationRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnLSUserID As Global.System.Data.DataColumn
        
        Private columnLSZipLocID As Global.System.Data.DataColumn
        
        Private columnSiteName As Global.System.Data.DataColumn
        
        Private columnCity As Global.System.Data.DataColumn
        
        Private columnState As Global.System.Data.DataColumn
        
        Private columnZipCode As Global.System.Data.DataColumn
        
        Private columnRegion As Global.System.Data.DataColumn
        
        Private columnLatitude As Global.System.Data.DataColumn
        
        Private columnLongitude As Global.System.Data.DataColumn
        
        Private columnAddress As Global.System.Data.DataColumn
        
        Private columnSiteCategories As Global.System.Data.DataColumn
        
        Private columnNotes As Global.System.Data.DataColumn
        
        Private columnNewSiteName As Global.System.Data.DataColumn
        
        Private columnQuantity1 As Global.System.Data.DataColumn
        
        Private columnTrans1 As Global.System.Data.DataColumn
        
        Private columnPrdt1 As Global.System.Data.DataColumn
        
        Private columnQuantity2 As Global.System.Data.DataColumn
        
        Private columnTrans2 As Global.System.Data.DataColumn
        
        Private columnPrdt2 As Global.System.Data.DataColumn
        
        Private columnQuantity3 As Global.System.Data.DataColumn
        
        Private columnTrans3 As Global.System.Data.DataColumn
        
        Private columnPrdt3 As Global.System.Data.DataColumn
        
        Private columnQuantity4 As Global.System.Data.DataColumn
        
        Private columnTrans4 As Global.System.Data.DataColumn
        
        Private columnPrdt4 As Global.System.Data.DataColumn
        
        Private columnQuantity5 As Global.System.Data.DataColumn
        
        Private columnTrans5 As Global.System.Data.DataColumn
        
        Private columnPrdt5 As Global.System.Data.DataColumn
        
        Private columnNewSiteName1 As Global.System.Data.DataColumn
        
        Private columnNewSiteName2 As Global.System.Data.DataColumn
        
        Private columnNewSiteName3 As Global.System.Data.DataColumn
        
        Private columnNewSiteName4 As Global.System.Data.DataColumn
        
        Private columnNewSiteName5 As Global.System.Data.DataColumn
        
        Private columnSiteName1 As Global.System.Data.DataColumn
        
        Private columnSiteName2 As Global.System.Data.DataColumn
        
        Private columnSiteName3 As Global.System.Data.DataColumn
        
        Private columnSiteName4 As Global.System.Data.DataColumn
        
        Private columnSiteName5 As Global.System.Data.DataColumn
        
        Private columnAddSiteName1 As Global.System.Data.DataColumn
        
        Private columnAddSiteName2 As Global.System.Data.DataColumn
        
        Private columnAddSiteName3 As Global.System.Data.DataColumn
        
        Private columnAddSiteName4 As Global.System.Data.DataColumn
        
        Private columnAddSiteName5 As Global.System.Data.DataColumn
        
        Private columnCountry As Global.System.Data.DataColumn
        
        Public Sub New()
            MyBase.New
            Me.TableName = "SiteLocation"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        Public ReadOnly Property LSUserIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLSUserID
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
        
        Public ReadOnly Property LatitudeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLatitude
            End Get
        End Property
        
        Public ReadOnly Property LongitudeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLongitude
            End Get
        End Property
        
        Public ReadOnly Property AddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddress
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
        
        Public ReadOnly Property Quantity1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuantity1
            End Get
        End Property
        
        Public ReadOnly Property Trans1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrans1
            End Get
        End Property
        
        Public ReadOnly Property Prdt1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrdt1
            End Get
        End Property
        
        Public ReadOnly Property Quantity2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuantity2
            End Get
        End Property
        
        Public ReadOnly Property Trans2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrans2
            End Get
        End Property
        
        Public ReadOnly Property Prdt2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrdt2
            End Get
        End Property
        
        Public ReadOnly Property Quantity3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuantity3
            End Get
        End Property
        
        Public ReadOnly Property Trans3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrans3
            End Get
        End Property
        
        Public ReadOnly Property Prdt3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrdt3
            End Get
        End Property
        
        Public ReadOnly Property Quantity4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuantity4
            End Get
        End Property
        
        Public ReadOnly Property Trans4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrans4
            End Get
        End Property
        
        Public ReadOnly Property Prdt4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrdt4
            End Get
        End Property
        
        Public ReadOnly Property Quantity5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuantity5
            End Get
        End Property
        
        Public ReadOnly Property Trans5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrans5
            End Get
        End Property
        
        Public ReadOnly Property Prdt5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrdt5
            End Get
        End Property
        
        Public ReadOnly Property NewSiteName1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNewSiteName1
            End Get
        End Property
        
        Public ReadOnly Property NewSiteName2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNewSiteName2
            End Get
        End Property
        
        Public ReadOnly Property NewSiteName3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNewSiteName3
            End Get
        End Property
        
        Public ReadOnly Property NewSiteName4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNewSiteName4
            End Get
        End Property
        
        Public ReadOnly Property NewSiteName5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNewSiteName5
            End Get
        End Property
        
        Public ReadOnly Property SiteName1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSiteName1
            End Get
        End Property
        
        Public ReadOnly Property SiteName2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSiteName2
            End Get
        End Property
        
        Public ReadOnly Property SiteName3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSiteName3
            End Get
        End Property
        
        Public ReadOnly Property SiteName4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSiteName4
            End Get
        End Property
        
        Public ReadOnly Property SiteName5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSiteName5
            End Get
        End Property
        
        Public ReadOnly Property AddSiteName1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddSiteName1
            End Get
        End Property
        
        Public ReadOnly Property AddSiteName2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddSiteName2
            End Get
        End Property
        
        Public ReadOnly Property AddSiteName3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddSiteName3
            End Get
        End Property
        
        Public ReadOnly Property AddSiteName4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddSiteName4
            End Get
        End Property
        
        Public ReadOnly Property AddSiteName5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddSiteName5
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
        
        Public Default ReadOnly Property Item(ByVal index As Integer) As SiteLocationRow
            Get
                Return CType(Me.Rows(index),SiteLocationRow)
            End Get
        End Property
    End Class
    
    Partial Public Class SiteLocationRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSiteLocation = CType(Me.Table,SiteLocationDataTable)
        End Sub
        
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tableSiteLocation.IDColumn),Integer)
            End Get
            Set
                Me(Me.tableSiteLocation.IDColumn) = value
            End Set
        End Property
        
        Public Property LSUserID() As Integer
            Get
                Return CType(Me(Me.tableSiteLocation.LSUserIDColumn),Integer)
            End Get
            Set
                Me(Me.tableSiteLocation.LSUserIDColumn) = value
            End Set
        End Property
        
        Public Property LSZipLocID() As Integer
            Get
                Return CType(Me(Me.tableSiteLocation.LSZipLocIDColumn),Integer)
            End Get
            Set
                Me(Me.tableSiteLocation.LSZipLocIDColumn) = value
            End Set
        End Property
        
        Public Property SiteName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.SiteNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SiteName' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.SiteNameColumn) = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.CityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'City' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.CityColumn) = value
            End Set
        End Property
        
        Public Property State() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.StateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'State' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.StateColumn) = value
            End Set
        End Property
        
        Public Property ZipCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.ZipCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ZipCode' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.ZipCodeColumn) = value
            End Set
        End Property
        
        Public Property _Region() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.RegionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Region' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.RegionColumn) = value
            End Set
        End Property
        
        Public Property Latitude() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.LatitudeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Latitude' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.LatitudeColumn) = value
            End Set
        End Property
        
        Public Property Longitude() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.LongitudeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Longitude' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.LongitudeColumn) = value
            End Set
        End Property
        
        Public Property Address() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.AddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Address' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.AddressColumn) = value
            End Set
        End Property
        
        Public Property SiteCategories() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.SiteCategoriesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SiteCategories' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.SiteCategoriesColumn) = value
            End Set
        End Property
        
        Public Property Notes() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.NotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Notes' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.NotesColumn) = value
            End Set
        End Property
        
        Public Function IsNotesNull() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.NotesColumn)
        End Function
        
        Public Function IsNewSiteNameNull() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.NewSiteNameColumn)
        End Function
        
        Public Function IsQuantity1Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.Quantity1Column)
        End Function
        
        Public Function IsTrans1Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.Trans1Column)
        End Function
        
        Public Function IsPrdt1Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.Prdt1Column)
        End Function
        
        Public Function IsQuantity2Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.Quantity2Column)
        End Function
        
        Public Function IsTrans2Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.Trans2Column)
        End Function
        
        Public Function IsPrdt2Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.Prdt2Column)
        End Function
        
        Public Function IsQuantity3Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.Quantity3Column)
        End Function
        
        Public Function IsTrans3Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.Trans3Column)
        End Function
        
        Public Function IsPrdt3Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.Prdt3Column)
        End Function
        
        Public Function IsQuantity4Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.Quantity4Column)
        End Function
        
        Public Function IsTrans4Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.Trans4Column)
        End Function
        
        Public Function IsPrdt4Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.Prdt4Column)
        End Function
        
        Public Function IsQuantity5Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.Quantity5Column)
        End Function
        
        Public Function IsTrans5Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.Trans5Column)
        End Function
        
        Public Function IsPrdt5Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.Prdt5Column)
        End Function
        
        Public Function IsNewSiteName1Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.NewSiteName1Column)
        End Function
        
        Public Function IsNewSiteName2Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.NewSiteName2Column)
        End Function
        
        Public Function IsNewSiteName3Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.NewSiteName3Column)
        End Function
        
        Public Function IsNewSiteName4Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.NewSiteName4Column)
        End Function
        
        Public Function IsNewSiteName5Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.NewSiteName5Column)
        End Function
        
        Public Function IsSiteName1Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.SiteName1Column)
        End Function
        
        Public Function IsSiteName2Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.SiteName2Column)
        End Function
        
        Public Function IsSiteName3Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.SiteName3Column)
        End Function
        
        Public Function IsSiteName4Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.SiteName4Column)
        End Function
        
        Public Function IsSiteName5Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.SiteName5Column)
        End Function
        
        Public Function IsAddSiteName1Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.AddSiteName1Column)
        End Function
        
        Public Function IsAddSiteName2Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.AddSiteName2Column)
        End Function
        
        Public Function IsAddSiteName3Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.AddSiteName3Column)
        End Function
        
        Public Function IsAddSiteName4Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.AddSiteName4Column)
        End Function
        
        Public Function IsAddSiteName5Null() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.AddSiteName5Column)
        End Function
        
        Public Function IsCountryNull() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.CountryColumn)
        End Function
    End Class
    
End Class
