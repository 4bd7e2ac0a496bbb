' Stands in for System.Windows.Forms.DataVisualization.Charting.Series and DataPoint: a series keeps
' its points, and each point its X value and Y values, so what a program sets can be read back.
Namespace System.Windows.Forms.DataVisualization.Charting

    Partial Public Class Series
        Public Property Name As String = ""
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property IsVisibleInLegend As Boolean = True
        Public Property IsXValueIndexed As Boolean
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Partial Public Class SeriesCollection
        Inherits Collection(Of Series)
    End Class

    Partial Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
    End Class

    Partial Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {0.0R}
        Public Property IsVisibleInLegend As Boolean = True

        Public Sub New(xValue As Double, yValue As Double)
            Me.XValue = xValue
            YValues = {yValue}
        End Sub

        ' As in the real control, numbers given as strings (or any other convertible type) are
        ' converted to Double; a value that is not a number throws.
        Public Sub SetValueXY(xValue As Object, ParamArray yValue As Object())
            Me.XValue = Convert.ToDouble(xValue)
            SetValueY(yValue)
        End Sub
    End Class

End Namespace
