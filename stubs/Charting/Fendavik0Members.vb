' Stands in for the further members of System.Windows.Forms.DataVisualization.Charting that Fendavik0
' sets (SiteList's cost and service pies, analytics columns, metrics chart; WhatifAnalysis' AIChart):
' values and settings are kept; pies are drawn plainly, one slice per point in the point's colour.
Namespace System.Windows.Forms.DataVisualization.Charting

    <Flags>
    Public Enum LabelAutoFitStyles
        None = 0
        DecreaseFont = 2
        WordWrap = 64
    End Enum

    Public Enum GradientStyle
        None
        TopBottom
        VerticalCenter
    End Enum

    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum

    Public Enum DateTimeIntervalType
        Auto
        Number
    End Enum

    Public Enum AxisEnabled
        Auto
        [True]
        [False]
    End Enum

    Partial Public Class Chart
        ''' <summary>
        ''' Of the settings added in this file, painting here reads only each point's Color and
        ''' Label; the real chart applies the rest, for example BackGradientStyle shading the
        ''' background.
        ''' </summary>
        Public Property BackGradientStyle As GradientStyle

        ' The stand-in scales on each paint; resetting the automatic values is a repaint.
        Public Sub ResetAutoValues()
            Invalidate()
        End Sub

        ' One slice per point, in proportion to its first Y value; points without a colour of their
        ' own take the palette's colours in turn.
        Friend Sub DrawPie(g As Graphics, plot As Rectangle, s As Series)
            Dim total As Double = 0
            For Each pt In s.Points
                total += Math.Max(0, pt.YValues(0))
            Next
            Dim d = Math.Min(plot.Width, plot.Height)
            Dim r = New Rectangle(plot.Left + (plot.Width - d) \ 2, plot.Top + (plot.Height - d) \ 2, d, d)
            If total <= 0 Then
                Using p As New Pen(Color.Silver) : g.DrawEllipse(p, r) : End Using
                Return
            End If
            ' These fixed colours replace the chart's Palette, which the real chart uses for
            ' points that have no colour of their own.
            Dim fallback = {Color.SteelBlue, Color.SeaGreen, Color.Goldenrod, Color.IndianRed, Color.SlateBlue}
            Dim start As Single = -90
            For i = 0 To s.Points.Count - 1
                Dim sweep = CSng(Math.Max(0, s.Points(i).YValues(0)) / total * 360)
                Dim c = If(s.Points(i).Color.IsEmpty, fallback(i Mod fallback.Length), s.Points(i).Color)
                Using b As New SolidBrush(c)
                    If sweep > 0 Then g.FillPie(b, r, start, sweep)
                End Using
                start += sweep
            Next
        End Sub
    End Class

    Partial Public Class ChartArea
        Public Property BackColor As Color = Color.Empty
        Public Property IsSameFontSizeForAllAxes As Boolean
        Public ReadOnly Property AxisX2 As New Axis
        Public ReadOnly Property AxisY2 As New Axis
    End Class

    Partial Public Class Axis
        Public Property IsLabelAutoFit As Boolean = True
        Public Property IsStartedFromZero As Boolean = True
        Public Property LabelAutoFitStyle As LabelAutoFitStyles
        Public Property TitleFont As Font
        Public Property Crossing As Double = Double.NaN
        Public ReadOnly Property ScaleView As New AxisScaleView
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property IntervalOffsetType As DateTimeIntervalType = DateTimeIntervalType.Auto
        Public Property LineWidth As Integer = 1
        Public Property Enabled As AxisEnabled = AxisEnabled.Auto
        Public Property IsMarksNextToAxis As Boolean = True
    End Class

    Partial Public Class Legend
        Public Property IsDockedInsideChartArea As Boolean = True
        Public Property Title As String = ""
    End Class

    Public Class AxisScaleView
        Public Property Zoomable As Boolean = True
    End Class

    Partial Public Class LabelStyle
        Public Property Font As Font
    End Class

    Partial Public Class Series
        Public Property BackGradientStyle As GradientStyle
        Public Property Font As Font
        Public Property MarkerBorderWidth As Integer = 1
        Public Property MarkerColor As Color
        Public Property MarkerSize As Integer = 5
        Public Property YValuesPerPoint As Integer = 1
    End Class

    Partial Public Class DataPoint
        Public Property Color As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property Font As Font
        Public Property LegendText As String = ""
        Public Property Label As String = ""

        ' The designer writes the Y values as one comma-separated string ("0,0").
        Public Sub New(xValue As Double, yValues As String)
            Me.XValue = xValue
            Me.YValues = Array.ConvertAll(yValues.Split(","c), Function(v) Double.Parse(v, Globalization.CultureInfo.InvariantCulture))
        End Sub

        Public Sub SetValueY(ParamArray yValue As Object())
            YValues = Array.ConvertAll(yValue, Function(v) Convert.ToDouble(v))
        End Sub
    End Class

End Namespace
