' Stand-in for the maker's library (GALRARIX.Options.ColorSelect): a caption, a swatch and a
' button that opens a colour dialog.
Namespace GALRARIX.Options
    Public Class ColorSelect
        Inherits UserControl
        ''' <summary>Raised by the dialog and by setting SelectedColor in code.</summary>
        Public Event SelectedColorChanged(ByRef sender As ColorSelect, ByVal NewColor As Color)
        Public Property LabelText() As String
        Public Property LabelWidth() As Integer
        Public Property SelectedColor() As Color
    End Class
End Namespace
