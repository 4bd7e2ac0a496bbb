' Stands in for System.Windows.Forms.DataVisualization.Charting.ChartArea and its axis parts (Axis,
' LabelStyle, Grid, TickMark): the settings the designer makes are kept; the stand-in Chart draws no
' labels, grid lines or tick marks.
Namespace System.Windows.Forms.DataVisualization.Charting

    Partial Public Class ChartArea
        Public Property Name As String = ""
        Public Property BorderColor As Color = Color.Black
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis

        Friend Owner As Chart

        ' The stand-in scales the values on each paint, so recalculating is a repaint.
        Public Sub RecalculateAxesScale()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Partial Public Class Axis
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New TickMark
    End Class

    Partial Public Class LabelStyle
        Public Property Enabled As Boolean = True
    End Class

    Partial Public Class Grid
        Public Property Enabled As Boolean = True
    End Class

    Partial Public Class TickMark
        Public Property Enabled As Boolean = True
    End Class

    Partial Public Class ChartAreaCollection
        Inherits Collection(Of ChartArea)

        Private ReadOnly chart As Chart

        Friend Sub New(owner As Chart)
            chart = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As ChartArea)
            item.Owner = chart
            MyBase.InsertItem(index, item)
        End Sub
    End Class

End Namespace
