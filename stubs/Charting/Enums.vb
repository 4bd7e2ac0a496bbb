' Stands in for the enumerations of System.Windows.Forms.DataVisualization.Charting that the programs
' set. Enumerations cannot be split into Partial parts: members other programs set are added here.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartDashStyle
        NotSet
        Solid
    End Enum

    Public Enum ChartColorPalette
        None
        Bright
        BrightPastel
        Excel
        SeaGreen
    End Enum

    Public Enum SeriesChartType
        Column
        Line
        Pie
        StackedColumn
    End Enum

    Public Enum ChartValueType
        Auto
        [Double]
        [Single]
    End Enum

End Namespace
