' Stand-in for the PowerPacks shapes (ShapeContainer, Shape, SimpleShape, RectangleShape, BackStyle):
' only the members the program calls. A ShapeContainer is a control that paints its rectangles
' as colour swatches.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    Public Enum BackStyle
        Transparent = 0
        Opaque = 1
    End Enum

    Public MustInherit Class Shape
        Friend Container As ShapeContainer
        Public Property Name As String
        Protected Sub Changed()
            If Container IsNot Nothing Then Container.Invalidate()
        End Sub
        Friend MustOverride Sub Paint(g As Graphics)
    End Class

    Public MustInherit Class SimpleShape
        Inherits Shape
        Private _BackColor As Color = SystemColors.Control
        Public Property BackColor As Color
            Get
                Return _BackColor
            End Get
            Set(value As Color)
                _BackColor = value
                Changed()
            End Set
        End Property
        Public Property BorderColor As Color = Color.Black
        Public Property BackStyle As BackStyle = BackStyle.Transparent
        ''' <summary>
        ''' Only a BackColor change invalidates the container in this stub. Setting BorderColor,
        ''' BackStyle, Location or Size repaints nothing by itself, whereas PowerPacks shapes redraw
        ''' themselves when these change.
        ''' </summary>
        Public Property Location As Point
        Public Property Size As Size
    End Class

    Public Class RectangleShape
        Inherits SimpleShape
        Friend Overrides Sub Paint(g As Graphics)
            Dim r As New Rectangle(Location, Size)
            If BackStyle = BackStyle.Opaque Then
                Using b As New SolidBrush(BackColor)
                    g.FillRectangle(b, r)
                End Using
            End If
            Using p As New Pen(BorderColor)
                g.DrawRectangle(p, r)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)
        Private ReadOnly Owner As ShapeContainer
        Friend Sub New(owner As ShapeContainer)
            Me.Owner = owner
        End Sub
        Public Sub AddRange(shapes() As Shape)
            For Each s As Shape In shapes
                s.Container = Owner
                Add(s)
            Next
            Owner.Invalidate()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits UserControl
        Public ReadOnly Property Shapes As ShapeCollection
        Public Sub New()
            Shapes = New ShapeCollection(Me)
            Dock = DockStyle.Fill
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                s.Paint(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
