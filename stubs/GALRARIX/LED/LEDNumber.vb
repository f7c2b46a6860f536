' Stand-in for the maker's library (GALRARIX.LED.LEDNumber): an LED-style number display.
Namespace GALRARIX.LED
    Public Enum LEDTypeEnum
        ''' <summary>Seven-segment digits drawn as polygons.</summary>
        Segments
        ''' <summary>Digits written with FontDigitFont, scaled to FontSize.</summary>
        FontDigits
    End Enum

    ''' <summary>
    ''' Draws Text right-aligned in MaxValue's digit count (a leading "-" lights the middle
    ''' segment) in ForeColor on BackColor. Its size always follows from FontSize (digit height),
    ''' the digit count, Spacing, PaddingHoriz and PaddingVertical: every setter re-sizes it, and a
    ''' Size set from outside is ignored. Selectable: a click focuses it, so KeyDown and Enter
    ''' reach the form.
    ''' </summary>
    Public Class LEDNumber
        Inherits Control
        Public Property DigitType() As LEDTypeEnum
        Public Property FontDigitFont() As Font
        Public Property FontSize() As Long
        Public Property MaxValue() As Long
        Public Property Spacing() As Long
        Public Property PaddingHoriz() As Long
        Public Property PaddingVertical() As Long
    End Class
End Namespace
