' Stand-in for the library Microsoft.VisualBasic.PowerPacks, which cannot be had here; not part of the program.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' A figure drawn by the ShapeContainer that holds it. It is no control of its own: it keeps its
    ''' bounds and colours, and asks its container to repaint when one of them changes.
    ''' </summary>
    Public MustInherit Class Shape

        Private _bounds As Rectangle
        Private _fillColor As Color = Color.Transparent
        Private _fillStyle As FillStyle = FillStyle.Transparent
        Private _parent As ShapeContainer

        ''' <summary>The name the designer gives the shape.</summary>
        Public Property Name As String = ""

        ''' <summary>The container that draws this shape; set when the shape is added to its Shapes.</summary>
        Public Property Parent As ShapeContainer
            Get
                Return _parent
            End Get
            Friend Set(value As ShapeContainer)
                _parent = value
                Repaint()
            End Set
        End Property

        ''' <summary>The colour of the inside when FillStyle is Solid.</summary>
        Public Property FillColor As Color
            Get
                Return _fillColor
            End Get
            Set(value As Color)
                _fillColor = value
                Repaint()
            End Set
        End Property

        ''' <summary>Kept for the designer; no gradient is drawn.</summary>
        Public Property FillGradientColor As Color = Color.Transparent

        Public Property FillStyle As FillStyle
            Get
                Return _fillStyle
            End Get
            Set(value As FillStyle)
                _fillStyle = value
                Repaint()
            End Set
        End Property

        ''' <summary>Kept for the designer; the background is never drawn (it would only show with an opaque back style).</summary>
        Public Property BackColor As Color = SystemColors.Control

        ''' <summary>Top left corner in the container's coordinates.</summary>
        Public Property Location As Point
            Get
                Return _bounds.Location
            End Get
            Set(value As Point)
                _bounds.Location = value
                Repaint()
            End Set
        End Property

        ''' <summary>Width and height; a negative part is taken as 0.</summary>
        Public Property Size As Size
            Get
                Return _bounds.Size
            End Get
            Set(value As Size)
                _bounds.Size = New Size(Math.Max(value.Width, 0), Math.Max(value.Height, 0))
                Repaint()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _bounds.Width
            End Get
            Set(value As Integer)
                Size = New Size(value, _bounds.Height)
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return _bounds.Height
            End Get
            Set(value As Integer)
                Size = New Size(_bounds.Width, value)
            End Set
        End Property

        ''' <summary>Draws the shape: the inside in FillColor when FillStyle is Solid, then a one pixel outline.</summary>
        Friend Sub Draw(g As Graphics)
            If _bounds.Width <= 0 OrElse _bounds.Height <= 0 Then Return
            Dim outline As New Rectangle(_bounds.X, _bounds.Y, Math.Max(_bounds.Width - 1, 1), Math.Max(_bounds.Height - 1, 1))
            If _fillStyle = FillStyle.Solid Then
                Using brush As New SolidBrush(_fillColor)
                    FillFigure(g, brush, _bounds)
                End Using
            End If
            Using pen As New Pen(SystemColors.WindowText)
                DrawFigure(g, pen, outline)
            End Using
        End Sub

        ''' <summary>Scales the bounds with the container, as the form's automatic scaling does with controls.</summary>
        Friend Sub Scale(factor As SizeF)
            _bounds = New Rectangle(CInt(_bounds.X * factor.Width), CInt(_bounds.Y * factor.Height),
                                    CInt(_bounds.Width * factor.Width), CInt(_bounds.Height * factor.Height))
            Repaint()
        End Sub

        Protected MustOverride Sub FillFigure(g As Graphics, brush As Brush, r As Rectangle)
        Protected MustOverride Sub DrawFigure(g As Graphics, pen As Pen, r As Rectangle)

        Private Sub Repaint()
            If _parent IsNot Nothing Then _parent.Invalidate()
        End Sub

    End Class

    ''' <summary>An ellipse filling the shape's bounds.</summary>
    Public Class OvalShape
        Inherits Shape

        Protected Overrides Sub FillFigure(g As Graphics, brush As Brush, r As Rectangle)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.FillEllipse(brush, r)
        End Sub

        Protected Overrides Sub DrawFigure(g As Graphics, pen As Pen, r As Rectangle)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.DrawEllipse(pen, r)
        End Sub
    End Class

    ''' <summary>A rectangle filling the shape's bounds.</summary>
    Public Class RectangleShape
        Inherits Shape

        Protected Overrides Sub FillFigure(g As Graphics, brush As Brush, r As Rectangle)
            g.SmoothingMode = SmoothingMode.None
            g.FillRectangle(brush, r)
        End Sub

        Protected Overrides Sub DrawFigure(g As Graphics, pen As Pen, r As Rectangle)
            g.SmoothingMode = SmoothingMode.None
            g.DrawRectangle(pen, r)
        End Sub
    End Class

End Namespace
