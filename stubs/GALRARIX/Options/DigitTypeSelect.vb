' Stand-in for the maker's library (GALRARIX.Options.DigitTypeSelect): chooses the LED digit type.
Namespace GALRARIX.Options
    Public Class DigitTypeSelect
        Inherits UserControl
        ''' <summary>Raised by the user's choice and by setting DigitTypeSetting in code.</summary>
        Public Event DigitTypeChanged(ByRef sender As DigitTypeSelect, ByVal NewSetting As LED.LEDTypeEnum)
        Public Property LabelText() As String
        Public Property DigitTypeSetting() As LED.LEDTypeEnum
    End Class
End Namespace
