' Stand-in for the maker's library (GALRARIX.Options.ClockDirectionSelect): chooses whether the
' clock counts up or down.
Namespace GALRARIX.Options
    Public Class ClockDirectionSelect
        Inherits UserControl
        ''' <summary>Raised by the user's choice and by setting ClockDirectionSetting in code.</summary>
        Public Event ClockDirectionChanged(ByRef sender As ClockDirectionSelect, ByVal NewSetting As Timing.TimeKeeper.CountDirectionEnum)
        Public Property LabelText() As String
        Public Property ClockDirectionSetting() As Timing.TimeKeeper.CountDirectionEnum
    End Class
End Namespace
