' Stand-in for the maker's library (GALRARIX.Options.DigitTypeSelect): chooses the LED digit type.
Namespace GALRARIX.Options
    Public Class DigitTypeSelect
        Inherits EnumSelect(Of LED.LEDTypeEnum)
        ''' <summary>Raised by the user's choice and by setting DigitTypeSetting in code.</summary>
        Public Event DigitTypeChanged(ByRef sender As DigitTypeSelect, ByVal NewSetting As LED.LEDTypeEnum)

        Public Property DigitTypeSetting() As LED.LEDTypeEnum
            Get
                Return Me.Setting
            End Get
            Set(ByVal Value As LED.LEDTypeEnum)
                Me.Setting = Value
            End Set
        End Property

        Protected Overrides Sub OnSettingChanged(ByVal NewSetting As LED.LEDTypeEnum)
            RaiseEvent DigitTypeChanged(Me, NewSetting)
        End Sub
    End Class
End Namespace
