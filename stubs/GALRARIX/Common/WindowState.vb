' Stand-in for the maker's library (GALRARIX.Common.WindowState): a window's place, kept in the
' registry.
Namespace GALRARIX.Common
    ''' <summary>
    ''' Save writes the form's normal bounds, its WindowState and full-screen flag under
    ''' HKCU\Software\ProgramName\WindowName; Load puts them back (nothing saved: no change).
    ''' FlipFullScreen toggles a borderless, maximised full screen and back to the former border,
    ''' bounds and state.
    ''' </summary>
    Public Class WindowState
        Public Sub New(ByVal ProgramName As String, ByVal WindowName As String, ByRef TheForm As Form)
        End Sub
        Public ReadOnly Property IsFullScreen() As Boolean
            Get
                Return False
            End Get
        End Property
        Public Sub Load()
        End Sub
        Public Sub Save()
        End Sub
        Public Sub FlipFullScreen()
        End Sub
    End Class
End Namespace
