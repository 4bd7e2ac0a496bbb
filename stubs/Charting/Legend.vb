' Stands in for System.Windows.Forms.DataVisualization.Charting.Legend: the designer's settings are
' kept; the stand-in Chart draws no legend.
Namespace System.Windows.Forms.DataVisualization.Charting

    Partial Public Class Legend
        Public Property Name As String = ""
        Public Property Enabled As Boolean = True
    End Class

    Partial Public Class LegendCollection
        Inherits Collection(Of Legend)
    End Class

End Namespace
