''' <summary>
''' SMC3 rate look-up settings: btnSMC3 gives it the origin postal code as DisplayName and the
''' destination postal code as SiteName.
''' </summary>
Public Class GetRates
    Public Property DisplayName As String
    Public Property SiteName As String
End Class
