' Stand-in for Microsoft.VisualBasic.PowerPacks (ShapeContainer, Shape, RectangleShape).
Namespace Microsoft.VisualBasic.PowerPacks
    Public Class ShapeContainer
        Inherits Control
        Public ReadOnly Property Shapes() As ShapeCollection
            Get
                Return Nothing
            End Get
        End Property
    End Class
    Public Class ShapeCollection
        Public Sub AddRange(ByVal TheShapes() As Shape)
        End Sub
    End Class
    Public MustInherit Class Shape
        Public Event Click As EventHandler
        Public Event Enter As EventHandler
        Public Event PreviewKeyDown As PreviewKeyDownEventHandler
        Public Property Name() As String
        Public Property Visible() As Boolean
        Public Property BorderColor() As Color
        Public Property BorderWidth() As Integer
        Public Property SelectionColor() As Color
    End Class
    Public Class RectangleShape
        Inherits Shape
        Public Property CornerRadius() As Integer
        Public Property Location() As Point
        Public Property Size() As Size
        Public Property Bounds() As Rectangle
        Public ReadOnly Property Top() As Integer
            Get
                Return 0
            End Get
        End Property
        Public ReadOnly Property Bottom() As Integer
            Get
                Return 0
            End Get
        End Property
    End Class
End Namespace
