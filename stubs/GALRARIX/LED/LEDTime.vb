' Stand-in for the maker's library (GALRARIX.LED.LEDTime): an LED-style time display.
Namespace GALRARIX.LED
    ''' <summary>
    ''' Like LEDNumber, in parts: Parts {99, 99} gives two 2-digit parts (mm:ss) with a separator
    ''' (two dots in SeparatorColor, PaddingSeparator on each side) between parts when
    ''' ShowSeparators. In Interpreted mode Text "5:07" is read into the parts, shown 05:07; in
    ''' Literal mode the characters of Text fill the digit places from the right as they are (so
    ''' "TO" or blanks may be shown).
    ''' </summary>
    Public Class LEDTime
        Inherits LEDNumber
        Public Enum TextModeEnum
            Interpreted
            Literal
        End Enum

        Private m_lParts() As Long = {99, 99}
        Private m_bShowSeparators As Boolean = True
        Private m_oSeparatorColor As Color = Color.White
        Private m_lPaddingSeparator As Long
        Private m_eTextMode As TextModeEnum

        Public Sub New()
            Me.UpdateLEDSize()
        End Sub

        Public Property Parts() As Long()
            Get
                Return m_lParts
            End Get
            Set(ByVal Value As Long())
                m_lParts = Value
                Me.UpdateLEDSize()
            End Set
        End Property
        Public Property ShowSeparators() As Boolean
            Get
                Return m_bShowSeparators
            End Get
            Set(ByVal Value As Boolean)
                m_bShowSeparators = Value
                Me.UpdateLEDSize()
            End Set
        End Property
        Public Property SeparatorColor() As Color
            Get
                Return m_oSeparatorColor
            End Get
            Set(ByVal Value As Color)
                m_oSeparatorColor = Value
                Me.Invalidate()
            End Set
        End Property
        Public Property PaddingSeparator() As Long
            Get
                Return m_lPaddingSeparator
            End Get
            Set(ByVal Value As Long)
                m_lPaddingSeparator = Value
                Me.UpdateLEDSize()
            End Set
        End Property
        Public Property TextMode() As TextModeEnum
            Get
                Return m_eTextMode
            End Get
            Set(ByVal Value As TextModeEnum)
                m_eTextMode = Value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>A separator dot's side: a seventh of the digit height.</summary>
        Private ReadOnly Property DotSize() As Single
            Get
                Return Math.Max(1, Me.DigitHeight / 7)
            End Get
        End Property

        Protected Overrides Function DigitGroups() As Long()
            ' Parts is still Nothing while the base constructor sizes the control.
            If m_lParts Is Nothing OrElse m_lParts.Length = 0 Then Return MyBase.DigitGroups()
            Dim lGroups(m_lParts.Length - 1) As Long
            For iPart As Integer = 0 To m_lParts.Length - 1
                lGroups(iPart) = DigitCount(m_lParts(iPart))
            Next
            Return lGroups
        End Function

        Protected Overrides Function GroupGap() As Single
            If Not m_bShowSeparators Then Return MyBase.GroupGap()
            Return 2 * Math.Max(0, m_lPaddingSeparator) + Me.DotSize
        End Function

        Protected Overrides Sub PaintGap(ByVal g As Graphics, ByVal GapArea As RectangleF)
            If Not m_bShowSeparators Then Exit Sub
            Dim sngDot As Single = Me.DotSize
            Dim sngLeft As Single = GapArea.Left + (GapArea.Width - sngDot) / 2
            Using oBrush As New SolidBrush(m_oSeparatorColor)
                g.FillRectangle(oBrush, sngLeft, GapArea.Top + GapArea.Height * 0.3F - sngDot / 2, sngDot, sngDot)
                g.FillRectangle(oBrush, sngLeft, GapArea.Top + GapArea.Height * 0.7F - sngDot / 2, sngDot, sngDot)
            End Using
        End Sub

        ''' <summary>Interpreted: the last pieces of Text split on ":" go into the last parts,
        ''' each zero-padded; missing parts show zeros.</summary>
        Protected Overrides Function DisplayText(ByVal Places As Integer) As String
            If m_eTextMode = TextModeEnum.Literal OrElse m_lParts Is Nothing OrElse m_lParts.Length = 0 Then
                Return FitRight(Me.Text.Replace(":", ""), Places)
            End If
            Dim sPieces() As String = Me.Text.Split(":"c)
            Dim iFirstPiece As Integer = sPieces.Length - m_lParts.Length
            Dim sShown As String = ""
            For iPart As Integer = 0 To m_lParts.Length - 1
                Dim sPiece As String = ""
                If iFirstPiece + iPart >= 0 Then sPiece = sPieces(iFirstPiece + iPart).Trim()
                Dim iDigits As Integer = DigitCount(m_lParts(iPart))
                sPiece = sPiece.PadLeft(iDigits, "0"c)
                sShown &= sPiece.Substring(sPiece.Length - iDigits)
            Next
            Return sShown
        End Function
    End Class
End Namespace
