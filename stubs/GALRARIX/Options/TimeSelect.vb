' Stand-in for the maker's library (GALRARIX.Options.TimeSelect): a caption (TimeLabel) and boxes
' for hours (when MaxHours > 0), minutes and seconds (with SecondsDecimals decimals).
Namespace GALRARIX.Options
    Public Class TimeSelect
        Inherits UserControl
        ''' <summary>Raised by the boxes and by setting Time in code.</summary>
        Public Event TimeChanged(ByRef sender As TimeSelect, ByVal NewTime As TimeSpan)
        Public Property Time() As TimeSpan
        Public Property TimeLabel() As String
        Public Property LabelWidth() As Integer
        Public Property LabelFont() As Font
        Public Property TimeFont() As Font
        Public Property BoxWidthHours() As Integer
        Public Property BoxWidthMinutes() As Integer
        Public Property BoxWidthSeconds() As Integer
        Public Property MaxHours() As Long
        Public Property MaxMinutes() As Long
        Public Property MaxSeconds() As Decimal
        Public Property SecondsDecimals() As Integer
    End Class
End Namespace
