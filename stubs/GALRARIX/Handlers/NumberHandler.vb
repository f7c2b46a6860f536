' Stand-in for the maker's library (GALRARIX.Handlers.NumberHandler): one number shown on many LEDs.
Namespace GALRARIX.Handlers
    Public Class NumberHandler
        Public Enum ValueChangedReason
            ''' <summary>Value was set.</summary>
            ValueSet
        End Enum

        Private m_sValue As String = "0"
        Private m_oLEDs As New List(Of LED.LEDNumber)

        ''' <summary>Raised when Value changes to a different text.</summary>
        Public Event ValueChanged(ByVal NewValue As String, ByVal Reason As ValueChangedReason)
        ''' <summary>The number as text ("0" at first); every added LED shows it.</summary>
        Public Property Value() As String
            Get
                Return m_sValue
            End Get
            Set(ByVal NewValue As String)
                If NewValue = m_sValue Then Exit Property
                m_sValue = NewValue
                For Each oLED As LED.LEDNumber In m_oLEDs
                    oLED.Text = m_sValue
                Next
                RaiseEvent ValueChanged(m_sValue, ValueChangedReason.ValueSet)
            End Set
        End Property
        Public Sub AddLEDNumber(ByRef TheLED As LED.LEDNumber)
            If Not m_oLEDs.Contains(TheLED) Then m_oLEDs.Add(TheLED)
            TheLED.Text = m_sValue
        End Sub
        Public Sub RemoveLEDNumber(ByRef TheLED As LED.LEDNumber)
            m_oLEDs.Remove(TheLED)
        End Sub
    End Class
End Namespace
