' Stand-in for Microsoft.VisualBasic.PowerPacks shapes (ShapeContainer, Shape, RectangleShape),
' the members Frm_arcard's designer and code set: the container stays hidden and draws the outline
' of each of its rectangle shapes on its parent, beneath the parent's controls.
Namespace Microsoft.VisualBasic.PowerPacks

    Partial Public Class Shape
        Private mLocation As Point
        Private mSize As Size
        Friend Container As ShapeContainer
        Public Property Name As String = ""
        Public Property BorderColor As Color = SystemColors.ControlText

        Public Property Location As Point
            Get
                Return mLocation
            End Get
            Set(ByVal value As Point)
                mLocation = value
                Container?.Parent?.Invalidate()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return mSize
            End Get
            Set(ByVal value As Size)
                mSize = value
                Container?.Parent?.Invalidate()
            End Set
        End Property
    End Class

    Partial Public Class RectangleShape
        Inherits Shape
    End Class

    Partial Public Class ShapeCollection
        Inherits List(Of Shape)
        Private ReadOnly mOwner As ShapeContainer
        Friend Sub New(ByVal owner As ShapeContainer)
            mOwner = owner
        End Sub
        Public Overloads Sub AddRange(ByVal shapes() As Shape)
            For Each s In shapes
                s.Container = mOwner
            Next
            MyBase.AddRange(shapes)
        End Sub
    End Class

    Partial Public Class ShapeContainer
        Inherits Control
        Private mParent As Control
        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            Visible = False
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If mParent IsNot Nothing Then RemoveHandler mParent.Paint, AddressOf PaintShapes
            mParent = Parent
            If mParent IsNot Nothing Then AddHandler mParent.Paint, AddressOf PaintShapes
        End Sub

        Private Sub PaintShapes(ByVal sender As Object, ByVal e As PaintEventArgs)
            For Each s In Shapes
                Using p As New Pen(s.BorderColor)
                    e.Graphics.DrawRectangle(p, New Rectangle(s.Location, s.Size))
                End Using
            Next
        End Sub
    End Class

End Namespace
