' Stand-in for the maker's library (GALRARIX.Options.SoundSelect): a caption, the sound file,
' Browse, Clear, Play and Default.
Namespace GALRARIX.Options
    Public Class SoundSelect
        Inherits UserControl
        ''' <summary>Raised by Browse, Clear and by setting Sound in code.</summary>
        Public Event SoundChanged(ByRef sender As SoundSelect, ByVal NewSound As String)
        ''' <summary>Raised by the Default button; the owner then sets Sound.</summary>
        Public Event DefaultClicked(ByRef sender As SoundSelect)
        Public Property LabelText() As String
        Public Property LabelWidth() As Integer
        Public Property Sound() As String
    End Class
End Namespace
