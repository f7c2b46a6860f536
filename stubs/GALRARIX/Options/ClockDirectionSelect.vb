' Stand-in for the maker's library (GALRARIX.Options.ClockDirectionSelect): chooses whether the
' clock counts up or down.
Namespace GALRARIX.Options
    Public Class ClockDirectionSelect
        Inherits EnumSelect(Of Timing.TimeKeeper.CountDirectionEnum)
        ''' <summary>Raised by the user's choice and by setting ClockDirectionSetting in code.</summary>
        Public Event ClockDirectionChanged(ByRef sender As ClockDirectionSelect, ByVal NewSetting As Timing.TimeKeeper.CountDirectionEnum)

        Public Property ClockDirectionSetting() As Timing.TimeKeeper.CountDirectionEnum
            Get
                Return Me.Setting
            End Get
            Set(ByVal Value As Timing.TimeKeeper.CountDirectionEnum)
                Me.Setting = Value
            End Set
        End Property

        Protected Overrides Sub OnSettingChanged(ByVal NewSetting As Timing.TimeKeeper.CountDirectionEnum)
            RaiseEvent ClockDirectionChanged(Me, NewSetting)
        End Sub
    End Class
End Namespace
