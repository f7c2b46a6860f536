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

        Private WithEvents m_oTimer As New System.Windows.Forms.Timer With {.Interval = 100}
        ''' <summary>Measures the time since the last tick (or since Start or a Time set).</summary>
        Private m_oWatch As New Diagnostics.Stopwatch
        Private m_tsTime As TimeSpan
        Private m_eCountDirection As CountDirectionEnum = CountDirectionEnum.Down
        Private m_tsLimit As TimeSpan

        Public Event TimeChanged(ByVal sender As TimeKeeper, ByVal NewTime As TimeSpan)
        Public Event TimeEnded(ByVal sender As TimeKeeper)
        ''' <summary>Setting it raises TimeChanged; it keeps running if it was.</summary>
        Public Property Time() As TimeSpan
            Get
                Return m_tsTime
            End Get
            Set(ByVal Value As TimeSpan)
                m_tsTime = Value
                If Me.Running Then m_oWatch.Restart()
                RaiseEvent TimeChanged(Me, m_tsTime)
            End Set
        End Property
        Public Property CountDirection() As CountDirectionEnum
            Get
                Return m_eCountDirection
            End Get
            Set(ByVal Value As CountDirectionEnum)
                m_eCountDirection = Value
            End Set
        End Property
        Public Property Limit() As TimeSpan
            Get
                Return m_tsLimit
            End Get
            Set(ByVal Value As TimeSpan)
                m_tsLimit = Value
            End Set
        End Property
        Public ReadOnly Property Running() As Boolean
            Get
                Return m_oTimer.Enabled
            End Get
        End Property

        Private ReadOnly Property AtEnd() As Boolean
            Get
                If m_eCountDirection = CountDirectionEnum.Down Then Return m_tsTime <= TimeSpan.Zero
                Return m_tsLimit > TimeSpan.Zero AndAlso m_tsTime >= m_tsLimit
            End Get
        End Property

        Public Sub Start()
            If Me.Running OrElse Me.AtEnd Then Exit Sub
            m_oWatch.Restart()
            m_oTimer.Start()
        End Sub
        Public Sub [Stop]()
            If Not Me.Running Then Exit Sub
            Me.Advance()
            m_oTimer.Stop()
            m_oWatch.Reset()
        End Sub

        Private Sub m_oTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_oTimer.Tick
            Me.Advance()
        End Sub

        ''' <summary>Moves Time by the time elapsed since the last call; at the end it stops.</summary>
        Private Sub Advance()
            Dim tsElapsed As TimeSpan = m_oWatch.Elapsed
            m_oWatch.Restart()
            If m_eCountDirection = CountDirectionEnum.Down Then
                m_tsTime -= tsElapsed
                If m_tsTime < TimeSpan.Zero Then m_tsTime = TimeSpan.Zero
            Else
                m_tsTime += tsElapsed
                If m_tsLimit > TimeSpan.Zero AndAlso m_tsTime > m_tsLimit Then m_tsTime = m_tsLimit
            End If
            Dim bEnded As Boolean = Me.AtEnd
            If bEnded Then
                m_oTimer.Stop()
                m_oWatch.Reset()
            End If
            RaiseEvent TimeChanged(Me, m_tsTime)
            If bEnded Then RaiseEvent TimeEnded(Me)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            m_oTimer.Dispose()
        End Sub
    End Class
End Namespace
