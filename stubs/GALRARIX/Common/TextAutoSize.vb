' Stand-in for the maker's library (GALRARIX.Common.TextAutoSize): keeps a label's text as large as
' its box allows.
Namespace GALRARIX.Common
    ''' <summary>
    ''' Whenever the label's text or size changes, its font (family and style kept) becomes the
    ''' largest whose text fits the label's client area: on one line when SingleLine, else word
    ''' wrapped.
    ''' </summary>
    Public Class TextAutoSize
        Private m_bSingleLine As Boolean
        Private WithEvents m_oLabel As Label

        Public Sub New(ByVal SingleLine As Boolean, ByRef TheLabel As Label)
            m_bSingleLine = SingleLine
            m_oLabel = TheLabel
            Me.Fit()
        End Sub

        Private Sub m_oLabel_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles m_oLabel.TextChanged, m_oLabel.SizeChanged
            Me.Fit()
        End Sub

        ''' <summary>Fits the font again now.</summary>
        Public Sub Fit()
            If m_oLabel.Text = "" Then Exit Sub
            ' Binary search: iLow always fits (or is the floor of 1), anything above iHigh does not.
            Dim iLow As Integer = 1
            Dim iHigh As Integer = Math.Max(1, m_oLabel.ClientSize.Height)
            While iLow < iHigh
                Dim iMid As Integer = (iLow + iHigh + 1) \ 2
                If Me.Fits(iMid) Then
                    iLow = iMid
                Else
                    iHigh = iMid - 1
                End If
            End While
            m_oLabel.Font = New Font(m_oLabel.Font.FontFamily, iLow, m_oLabel.Font.Style, GraphicsUnit.Pixel)
        End Sub

        Private Function Fits(ByVal PixelSize As Integer) As Boolean
            Dim eFlags As TextFormatFlags = TextFormatFlags.SingleLine
            If Not m_bSingleLine Then eFlags = TextFormatFlags.WordBreak
            Dim oArea As Size = m_oLabel.ClientSize
            Using oFont As New Font(m_oLabel.Font.FontFamily, PixelSize, m_oLabel.Font.Style, GraphicsUnit.Pixel)
                Dim oNeeded As Size = TextRenderer.MeasureText(m_oLabel.Text, oFont, New Size(oArea.Width, Integer.MaxValue), eFlags)
                Return oNeeded.Width <= oArea.Width AndAlso oNeeded.Height <= oArea.Height
            End Using
        End Function
    End Class
End Namespace
