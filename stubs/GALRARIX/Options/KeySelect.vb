' Stand-in for the maker's library (GALRARIX.Options.KeySelect): a caption and the key it holds.
Namespace GALRARIX.Options
    ''' <summary>
    ''' The next key pressed in it raises KeyChanging (a handler may cancel), then KeyChanged.
    ''' Setting KeyCode in code raises KeyChanged only. KeyName is the caption.
    ''' </summary>
    Public Class KeySelect
        Inherits UserControl
        Implements IKeyUser

        Public Event KeyChanging(ByRef sender As KeySelect, ByVal NewKey As Keys, ByRef Cancel As Boolean)
        Public Event KeyChanged(ByRef sender As KeySelect, ByVal NewKey As Keys)

        Public Property LabelText() As String
        Public Property LabelWidth() As Integer

        Public Property KeyCode() As Keys Implements IKeyUser.KeyCode
        Public Property KeyName() As String Implements IKeyUser.KeyName
    End Class
End Namespace
