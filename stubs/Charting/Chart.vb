' Stands in for System.Windows.Forms.DataVisualization.Charting.Chart (Microsoft Chart Controls), whose
' Mono copy throws NotImplementedException. It keeps the designer's chart areas, legends and series and
' draws each series plainly: a line or columns, scaled to the values, with no axis labels or grid; a
' point's own label is written above it.
Namespace System.Windows.Forms.DataVisualization.Charting

    Partial Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
            ChartAreas = New ChartAreaCollection(Me)
        End Sub

        Public ReadOnly Property ChartAreas As ChartAreaCollection
        Public ReadOnly Property Legends As New LegendCollection
        Public ReadOnly Property Series As New SeriesCollection
        Public Property Palette As ChartColorPalette = ChartColorPalette.BrightPastel
        Public Property BorderlineColor As Color = Color.Black
        Public Property BorderlineDashStyle As ChartDashStyle = ChartDashStyle.NotSet

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ' The first colour of each palette the programs choose.
        Private Function SeriesColor() As Color
            Select Case Palette
                Case ChartColorPalette.SeaGreen : Return Color.SeaGreen
                Case ChartColorPalette.Excel : Return Color.FromArgb(153, 153, 255)
                Case Else : Return Color.SteelBlue
            End Select
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim plot = New Rectangle(6, 6, Math.Max(1, Width - 13), Math.Max(1, Height - 13))
            ' All areas are outlined on the same rectangle whenever BorderColor is set, as it is
            ' by default; the real chart places each area apart and draws no area border until a
            ' dash style is set.
            For Each area In ChartAreas
                If area.BorderColor <> Color.Empty Then
                    Using p As New Pen(area.BorderColor) : g.DrawRectangle(p, plot) : End Using
                End If
            Next
            For Each s In Series
                If s.Points.Count = 0 Then Continue For
                If s.ChartType = SeriesChartType.Pie Then DrawPie(g, plot, s) : Continue For
                ' The value axis starts from zero, as the real chart's does by default.
                Dim low As Double = 0, high As Double = 0
                For Each pt In s.Points
                    low = Math.Min(low, pt.YValues(0))
                    high = Math.Max(high, pt.YValues(0))
                Next
                If high = low Then high = low + 1
                ' Each series is scaled to its own values and StackedColumn is drawn as plain
                ' columns, unlike the real chart, which scales an area's series together and
                ' stacks them.
                Dim slot = plot.Width / s.Points.Count
                Dim ys = New PointF(s.Points.Count - 1) {}
                For i = 0 To s.Points.Count - 1
                    Dim y = CSng(plot.Bottom - (s.Points(i).YValues(0) - low) / (high - low) * plot.Height)
                    ys(i) = New PointF(CSng(plot.Left + slot * (i + 0.5)), y)
                Next
                Dim zero = CSng(plot.Bottom - (0 - low) / (high - low) * plot.Height)
                If s.ChartType = SeriesChartType.Line Then
                    Using p As New Pen(SeriesColor(), 2)
                        If ys.Length > 1 Then g.DrawLines(p, ys) Else g.DrawLine(p, ys(0).X - 2, ys(0).Y, ys(0).X + 2, ys(0).Y)
                    End Using
                Else
                    Using b As New SolidBrush(SeriesColor())
                        For Each pf In ys
                            g.FillRectangle(b, CSng(pf.X - slot * 0.35), Math.Min(pf.Y, zero), CSng(slot * 0.7), Math.Abs(zero - pf.Y))
                        Next
                    End Using
                End If
                ' A point's own label is written above it, centred on it.
                Using b As New SolidBrush(ForeColor), f As New StringFormat With {.Alignment = StringAlignment.Center}
                    For i = 0 To s.Points.Count - 1
                        If s.Points(i).Label = "" Then Continue For
                        g.DrawString(s.Points(i).Label, Font, b, ys(i).X, Math.Max(0, Math.Min(ys(i).Y, zero) - Font.Height), f)
                    Next
                End Using
            Next
            If BorderlineDashStyle <> ChartDashStyle.NotSet Then
                Using p As New Pen(BorderlineColor)
                    g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
                End Using
            End If
        End Sub

    End Class

End Namespace
