' Stand-in for Microsoft.VisualBasic.PowerPacks (Visual Basic Power Packs: ShapeContainer, LineShape),
' which cannot be had here. Only the members the designer code sets; a ShapeContainer draws its
' LineShapes as plain lines.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Inherits Component
        Public Property Name As String
        Friend MustOverride Sub Draw(g As Graphics)
    End Class

    Public Class ShapeCollection
        Private ReadOnly owner As ShapeContainer
        Private ReadOnly items As New List(Of Shape)
        Friend Sub New(owner As ShapeContainer)
            Me.owner = owner
        End Sub
        Public Sub AddRange(shapes As Shape())
            For Each s As Shape In shapes
                items.Add(s)
            Next
            owner.Invalidate()
        End Sub
        Friend ReadOnly Property All As List(Of Shape)
            Get
                Return items
            End Get
        End Property
    End Class

    Public Class ShapeContainer
        Inherits UserControl
        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            Dock = DockStyle.Fill
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes.All
                s.Draw(e.Graphics)
            Next
        End Sub
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Draw(g As Graphics)
            ' This stub always draws a one-pixel line with the WindowText system pen; it has none
            ' of the real LineShape's BorderColor, BorderWidth or BorderStyle settings.
            g.DrawLine(SystemPens.WindowText, X1, Y1, X2, Y2)
        End Sub
    End Class

End Namespace
