Imports Microsoft.VisualBasic.Devices
Imports System.Data.SqlServerCe
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

#Region " --- GLOBAL VARIABLES --- "

    'Declares a Variable to determine whether or not to run diagnostics mode.
    'Public Property Diagnostics As Boolean  ' duplicate: the full property is in the Properties region

#End Region

    ''' <summary>
    ''' LineShape objects draw only when hosted in a ShapeContainer. The shapes and containers are
    ''' Private, so code elsewhere in the assembly cannot reach them, unlike the Friend controls.
    ''' </summary>
    Private WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer

End Class
