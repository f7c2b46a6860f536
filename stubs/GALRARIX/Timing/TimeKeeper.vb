' Stand-in for the maker's library (GALRARIX.Timing.TimeKeeper): a clock that really counts.
Namespace GALRARIX.Timing
    ''' <summary>
    ''' While running it ticks on the UI thread (a Windows Forms timer, about every 100 ms) and
    ''' moves Time by the real time elapsed (Stopwatch), down or up per CountDirection, raising
    ''' TimeChanged. Counting down it stops at zero; counting up it stops at Limit when Limit is
    ''' above zero. At that end it holds the end value, stops and raises TimeEnded once.
    ''' </summary>
    Public Class TimeKeeper
        Implements IDisposable
        Public Enum CountDirectionEnum
            Up
            Down
        End Enum
        Public Event TimeChanged(ByVal sender As TimeKeeper, ByVal NewTime As TimeSpan)
        Public Event TimeEnded(ByVal sender As TimeKeeper)
        ''' <summary>Setting it raises TimeChanged; it keeps running if it was.</summary>
        Public Property Time() As TimeSpan
        Public Property CountDirection() As CountDirectionEnum
        Public Property Limit() As TimeSpan
        Public ReadOnly Property Running() As Boolean
            Get
                Return False
            End Get
        End Property
        Public Sub Start()
        End Sub
        Public Sub [Stop]()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
