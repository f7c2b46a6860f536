' Stand-in for the maker's library (GALRARIX.Handlers.NumberHandler): one number shown on many LEDs.
Namespace GALRARIX.Handlers
    Public Class NumberHandler
        Public Enum ValueChangedReason
            ''' <summary>Value was set.</summary>
            ValueSet
        End Enum
        ''' <summary>Raised when Value changes to a different text.</summary>
        Public Event ValueChanged(ByVal NewValue As String, ByVal Reason As ValueChangedReason)
        ''' <summary>The number as text ("0" at first); every added LED shows it.</summary>
        Public Property Value() As String
        Public Sub AddLEDNumber(ByRef TheLED As LED.LEDNumber)
        End Sub
        Public Sub RemoveLEDNumber(ByRef TheLED As LED.LEDNumber)
        End Sub
    End Class
End Namespace
