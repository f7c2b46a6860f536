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
        Public Property Parts() As Long()
        Public Property ShowSeparators() As Boolean
        Public Property SeparatorColor() As Color
        Public Property PaddingSeparator() As Long
        Public Property TextMode() As TextModeEnum
    End Class
End Namespace
