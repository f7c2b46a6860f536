' Stand-in for the maker's library (GALRARIX.Common.TextAutoSize): keeps a label's text as large as
' its box allows.
Namespace GALRARIX.Common
    ''' <summary>
    ''' Whenever the label's text or size changes, its font (family and style kept) becomes the
    ''' largest whose text fits the label's client area: on one line when SingleLine, else word
    ''' wrapped.
    ''' </summary>
    Public Class TextAutoSize
        Public Sub New(ByVal SingleLine As Boolean, ByRef TheLabel As Label)
        End Sub
        ''' <summary>Fits the font again now.</summary>
        Public Sub Fit()
        End Sub
    End Class
End Namespace
