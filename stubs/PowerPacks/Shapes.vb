' Stand-in for Microsoft.VisualBasic.PowerPacks (Shape, LineShape, RectangleShape, OvalShape, BackStyle, ShapeContainer),
' which is not to be had here: only the members the program's designers call. A ShapeContainer collects the shapes and paints them.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    Public Enum BackStyle
        Transparent = 0
        Opaque = 1
    End Enum

    ''' <summary>
    ''' Setting any property here does not repaint anything: only AddRange below or the container's
    ''' own Invalidate redraws. This differs from PowerPacks, where a shape redraws itself when one
    ''' of its properties changes.
    ''' </summary>
    Public MustInherit Class Shape
        Public Property Name As String = ""
        Public Property BorderColor As Color = SystemColors.WindowText
        Friend MustOverride Sub Paint(g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Paint(g As Graphics)
            Using p As New Pen(BorderColor)
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public MustInherit Class SimpleShape
        Inherits Shape
        Public Property BackColor As Color = SystemColors.Control
        Public Property BackStyle As BackStyle = BackStyle.Transparent
        Public Property FillColor As Color = Color.Transparent
        Public Property FillGradientColor As Color = Color.Transparent
        Public Property Location As Point
        Public Property Size As Size

        Protected ReadOnly Property Bounds As Rectangle
            Get
                Return New Rectangle(Location, Size)
            End Get
        End Property

        Protected MustOverride Sub FillShape(g As Graphics, b As Brush)
        Protected MustOverride Sub DrawShape(g As Graphics, p As Pen)

        Friend Overrides Sub Paint(g As Graphics)
            If BackStyle = BackStyle.Opaque Then
                Using b As New SolidBrush(BackColor)
                    FillShape(g, b)
                End Using
            End If
            If FillColor.A > 0 Then
                Using b As New SolidBrush(FillColor)
                    FillShape(g, b)
                End Using
            End If
            Using p As New Pen(BorderColor)
                DrawShape(g, p)
            End Using
        End Sub
    End Class

    Public Class RectangleShape
        Inherits SimpleShape
        Protected Overrides Sub FillShape(g As Graphics, b As Brush)
            g.FillRectangle(b, Bounds)
        End Sub
        Protected Overrides Sub DrawShape(g As Graphics, p As Pen)
            g.DrawRectangle(p, Bounds)
        End Sub
    End Class

    Public Class OvalShape
        Inherits SimpleShape
        Protected Overrides Sub FillShape(g As Graphics, b As Brush)
            g.FillEllipse(b, Bounds)
        End Sub
        Protected Overrides Sub DrawShape(g As Graphics, p As Pen)
            g.DrawEllipse(p, Bounds)
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits List(Of Shape)
        Private ReadOnly owner As ShapeContainer

        Friend Sub New(owner As ShapeContainer)
            Me.owner = owner
        End Sub

        ''' <summary>
        ''' Only AddRange repaints. Add, Remove and Clear come straight from List and leave the
        ''' container as it was drawn, unlike PowerPacks, whose collection redraws on each change.
        ''' </summary>
        Public Overloads Sub AddRange(shapes As Shape())
            MyBase.AddRange(shapes)
            owner.Invalidate()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' Later shapes in the designer's list lie under earlier ones: paint from the end.
            For i = Shapes.Count - 1 To 0 Step -1
                Shapes(i).Paint(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
