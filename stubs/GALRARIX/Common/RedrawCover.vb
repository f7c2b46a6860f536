' Stand-in for the maker's library (GALRARIX.Common.RedrawCover): holds a form's layout and
' painting while it is rebuilt.
Namespace GALRARIX.Common
    ''' <summary>Cover and Uncover nest: only the last Uncover releases the form and repaints it.</summary>
    Public Class RedrawCover
        Public Sub New(ByRef TheForm As Form)
        End Sub
        Public Sub Cover()
        End Sub
        Public Sub Uncover()
        End Sub
    End Class
End Namespace
