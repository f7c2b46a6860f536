' Stand-in for the maker's library (GALRARIX.Common.Highlight): a frame drawn round the selected
' element.
Namespace GALRARIX.Common
    ''' <summary>
    ''' Placed on a form, it draws a frame in BackColor round the selected element (which may sit
    ''' in nested containers of that form): a control of its own, on top, sized to the element's
    ''' bounds grown by the thickness, with a ring-shaped Region so the element stays visible. The
    ''' thickness is Thickness * ThicknessProportion pixels, at least 1 when Thickness > 0, none
    ''' when 0. Nothing, SelectNothing or HideHighlight shows no frame.
    ''' </summary>
    Public Class Highlight
        Inherits Control
        Public Property Thickness() As Integer
        Public Property ThicknessProportion() As Single
        Public Property HideHighlight() As Boolean
        ''' <summary>The element framed now, or Nothing.</summary>
        Public ReadOnly Property CurrentElement() As Control
            Get
                Return Nothing
            End Get
        End Property
        ''' <summary>Frames Element (Nothing: no frame). TakeFocus also moves the focus to it,
        ''' or, for Nothing, takes the focus off the form's active control.</summary>
        Public Sub SelectedElement(ByVal Element As Control, ByVal TakeFocus As Boolean)
        End Sub
        Public Sub SelectNothing()
        End Sub
        ''' <summary>Redraws the frame after the element moved or resized.</summary>
        Public Sub RefreshHighlight()
        End Sub
    End Class
End Namespace
