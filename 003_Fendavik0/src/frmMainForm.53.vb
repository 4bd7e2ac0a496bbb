Imports System.CodeDom
Imports System.CodeDom.Compiler
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Math
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form


#Region " Menu Bar "

#End Region

End Class
