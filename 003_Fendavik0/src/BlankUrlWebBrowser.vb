''' <summary>
''' The WebBrowser of LSWebBrowser. Setting Url to Nothing opens about:blank, as .NET's WebBrowser
''' does; Mono's throws a NullReferenceException there (View A Training Video sets it).
''' </summary>
Public Class BlankUrlWebBrowser
    Inherits System.Windows.Forms.WebBrowser

    Public Shadows Property Url As Uri
        Get
            Return MyBase.Url
        End Get
        Set(ByVal value As Uri)
            MyBase.Url = If(value, New Uri("about:blank"))
        End Set
    End Property

End Class
