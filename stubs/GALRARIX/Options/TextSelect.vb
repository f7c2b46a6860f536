' Stand-in for the maker's library (GALRARIX.Options.TextSelect): a caption and a text box.
Namespace GALRARIX.Options
    Public Class TextSelect
        Inherits UserControl
        ''' <summary>Raised by typing and by setting SelectedText in code.</summary>
        Public Event SelectedTextChanged(ByRef sender As TextSelect, ByVal NewText As String)
        Public Property LabelText() As String
        Public Property LabelWidth() As Integer
        Public Property SelectedText() As String
    End Class
End Namespace
