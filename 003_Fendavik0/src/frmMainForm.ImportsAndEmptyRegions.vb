Imports System.Data.SqlClient
Imports GeoCoding
Imports System.Math
Imports Fendavik._0.LicenseGenerator
Imports System.Net.Mail
Imports System.CodeDom
Imports System.CodeDom.Compiler
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

#Region " Menu Bar "

#End Region

End Class
