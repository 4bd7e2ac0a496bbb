''' <summary>
''' The login form. frmMainForm, SiteList and GeneralFunctions read the company, project and
''' install folder from its default instance (Login.txtCompanyName and so on) and write them back
''' when a project is opened or a user registers.
''' </summary>
Public Class Login

End Class
