' Stand-in for the maker's library (GALRARIX.Common.RedrawCover): holds a form's layout and
' painting while it is rebuilt.
Namespace GALRARIX.Common
    ''' <summary>Cover and Uncover nest: only the last Uncover releases the form and repaints it.</summary>
    Public Class RedrawCover
        Private m_oForm As Form
        Private m_iCovers As Integer

        Public Sub New(ByRef TheForm As Form)
            m_oForm = TheForm
        End Sub
        Public Sub Cover()
            m_iCovers += 1
            If m_iCovers = 1 Then m_oForm.SuspendLayout()
        End Sub
        Public Sub Uncover()
            If m_iCovers = 0 Then Exit Sub
            m_iCovers -= 1
            If m_iCovers = 0 Then
                m_oForm.ResumeLayout(True)
                m_oForm.Invalidate(True)
            End If
        End Sub
    End Class
End Namespace
