' Stand-in for the library Microsoft.VisualBasic.PowerPacks, which cannot be had here; not part of the program.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' A control that draws the shapes in its Shapes collection, in the order they were added.
    ''' It keeps itself at the back of its parent's controls, so the labels and buttons placed over
    ''' it stay visible and clickable, and scales its shapes when the form scales its controls.
    ''' </summary>
    Public Class ShapeContainer
        Inherits Control

        Private _watchedParent As Control

        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            TabStop = False
            DoubleBuffered = True
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                s.Draw(e.Graphics)
            Next
        End Sub

        ''' <summary>The form scales its controls to the font it gets; the shapes follow, or they would slide under their labels.</summary>
        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            For Each s As Shape In Shapes
                s.Scale(factor)
            Next
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If _watchedParent IsNot Nothing Then RemoveHandler _watchedParent.ControlAdded, AddressOf SiblingAdded
            _watchedParent = Parent
            If _watchedParent IsNot Nothing Then
                AddHandler _watchedParent.ControlAdded, AddressOf SiblingAdded
                SendToBack()
            End If
        End Sub

        Private Sub SiblingAdded(sender As Object, e As ControlEventArgs)
            If e.Control IsNot Me Then SendToBack()
        End Sub

    End Class

    ''' <summary>The shapes of one container; adding a shape ties it to the container.</summary>
    Public Class ShapeCollection
        Inherits Collection(Of Shape)

        Private ReadOnly _owner As ShapeContainer

        Friend Sub New(owner As ShapeContainer)
            _owner = owner
        End Sub

        Public Sub AddRange(shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Shape)
            MyBase.InsertItem(index, item)
            item.Parent = _owner
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Parent = Nothing
            MyBase.RemoveItem(index)
            _owner.Invalidate()
        End Sub

    End Class

End Namespace
