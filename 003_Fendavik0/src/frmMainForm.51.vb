Imports System.Data.SqlClient
Imports GeoCoding
Imports System.Math
Imports Fendavik._0.LicenseGenerator
Imports System.Net.Mail
Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

End Class
