Option Strict Off
Option Explicit On

Partial Public Class Database1DataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SiteLocationRow
        Inherits Global.System.Data.DataRow
        
        Private tableSiteLocation As SiteLocationDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NewSiteName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.NewSiteNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NewSiteName' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.NewSiteNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Quantity1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.Quantity1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Quantity1' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.Quantity1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Trans1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.Trans1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Trans1' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.Trans1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Prdt1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.Prdt1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Prdt1' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.Prdt1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Quantity2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.Quantity2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Quantity2' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.Quantity2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Trans2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.Trans2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Trans2' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.Trans2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Prdt2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.Prdt2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Prdt2' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.Prdt2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Quantity3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.Quantity3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Quantity3' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.Quantity3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Trans3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.Trans3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Trans3' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.Trans3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Prdt3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.Prdt3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Prdt3' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.Prdt3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Quantity4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.Quantity4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Quantity4' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.Quantity4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Trans4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.Trans4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Trans4' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.Trans4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Prdt4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.Prdt4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Prdt4' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.Prdt4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Quantity5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.Quantity5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Quantity5' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.Quantity5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Trans5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.Trans5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Trans5' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.Trans5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Prdt5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.Prdt5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Prdt5' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.Prdt5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NewSiteName1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.NewSiteName1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NewSiteName1' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.NewSiteName1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NewSiteName2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.NewSiteName2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NewSiteName2' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.NewSiteName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NewSiteName3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.NewSiteName3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NewSiteName3' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.NewSiteName3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NewSiteName4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.NewSiteName4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NewSiteName4' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.NewSiteName4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NewSiteName5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.NewSiteName5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NewSiteName5' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.NewSiteName5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SiteName1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.SiteName1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SiteName1' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.SiteName1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SiteName2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.SiteName2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SiteName2' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.SiteName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SiteName3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.SiteName3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SiteName3' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.SiteName3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SiteName4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.SiteName4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SiteName4' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.SiteName4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SiteName5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.SiteName5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SiteName5' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.SiteName5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddSiteName1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.AddSiteName1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddSiteName1' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.AddSiteName1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddSiteName2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.AddSiteName2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddSiteName2' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.AddSiteName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddSiteName3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.AddSiteName3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddSiteName3' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.AddSiteName3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddSiteName4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.AddSiteName4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddSiteName4' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.AddSiteName4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddSiteName5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.AddSiteName5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddSiteName5' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.AddSiteName5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Country() As String
            Get
                Try 
                    Return CType(Me(Me.tableSiteLocation.CountryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Country' in table 'SiteLocation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSiteLocation.CountryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LSUserRow() As LSUserRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Logix")),LSUserRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Logix"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSiteNameNull() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.SiteNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSiteNameNull()
            Me(Me.tableSiteLocation.SiteNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCityNull() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.CityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCityNull()
            Me(Me.tableSiteLocation.CityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsStateNull() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.StateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetStateNull()
            Me(Me.tableSiteLocation.StateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsZipCodeNull() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.ZipCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetZipCodeNull()
            Me(Me.tableSiteLocation.ZipCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_RegionNull() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.RegionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_RegionNull()
            Me(Me.tableSiteLocation.RegionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLatitudeNull() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.LatitudeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLatitudeNull()
            Me(Me.tableSiteLocation.LatitudeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLongitudeNull() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.LongitudeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLongitudeNull()
            Me(Me.tableSiteLocation.LongitudeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAddressNull() As Boolean
            Return Me.IsNull(Me.tableSiteLocation.AddressColumn)
        End Function
        
    End Class
    
End Class
