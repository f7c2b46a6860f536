' Stand-in for the maker's library (GALRARIX.Options.PictureSelect): a caption, the picture file,
' Browse and Clear.
Namespace GALRARIX.Options
    Public Class PictureSelect
        Inherits UserControl
        ''' <summary>Raised by Browse, Clear and by setting Picture in code.</summary>
        Public Event PictureChanged(ByRef sender As PictureSelect, ByVal NewPicture As String)
        Public Property LabelText() As String
        Public Property LabelWidth() As Integer
        Public Property Picture() As String
    End Class
End Namespace
