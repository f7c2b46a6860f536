' Stand-in for the maker's library (GALRARIX.Options.TimeSelect): a caption (TimeLabel) and boxes
' for hours (when MaxHours > 0), minutes and seconds (with SecondsDecimals decimals).
Namespace GALRARIX.Options
    ''' <summary>
    ''' Sizes itself to its parts: the caption (LabelWidth wide, or its own width when 0; none
    ''' when TimeLabel is ""), then the boxes BoxWidth* wide with ":" between them. Without an
    ''' hours box the minutes box holds every whole minute.
    ''' </summary>
    Public Class TimeSelect
        Inherits UserControl
        ''' <summary>Raised by the boxes and by setting Time in code.</summary>
        Public Event TimeChanged(ByRef sender As TimeSelect, ByVal NewTime As TimeSpan)

        Private m_lblCaption As New Label
        Private m_nudHours As New NumericUpDown
        Private m_nudMinutes As New NumericUpDown
        Private m_nudSeconds As New NumericUpDown
        Private m_lblHoursColon As New Label
        Private m_lblMinutesColon As New Label
        Private m_tsTime As TimeSpan = TimeSpan.Zero
        Private m_iLabelWidth As Integer
        Private m_oLabelFont As Font
        Private m_oTimeFont As Font
        Private m_iBoxWidthHours As Integer = 40
        Private m_iBoxWidthMinutes As Integer = 40
        Private m_iBoxWidthSeconds As Integer = 40
        ''' <summary>Set while the boxes are being filled from Time, so their changes are not
        ''' taken as the user's.</summary>
        Private m_bShowingTime As Boolean
        ''' <summary>The size the parts need; a size set from outside is ignored.</summary>
        Private m_oPartsSize As Size

        Public Sub New()
            m_lblCaption.TextAlign = ContentAlignment.MiddleLeft
            m_lblCaption.Visible = False
            For Each lblColon As Label In New Label() {m_lblHoursColon, m_lblMinutesColon}
                lblColon.Text = ":"
                lblColon.AutoSize = True
            Next
            m_nudHours.Maximum = 0
            m_nudHours.Visible = False
            m_lblHoursColon.Visible = False
            m_nudMinutes.Maximum = 59
            m_nudSeconds.Maximum = 59
            For Each nudBox As NumericUpDown In New NumericUpDown() {m_nudHours, m_nudMinutes, m_nudSeconds}
                AddHandler nudBox.ValueChanged, AddressOf Me.Box_ValueChanged
                AddHandler nudBox.Leave, AddressOf Me.Box_Leave
            Next
            Me.Controls.AddRange(New Control() {m_lblCaption, m_nudHours, m_lblHoursColon, m_nudMinutes, m_lblMinutesColon, m_nudSeconds})
            Me.ArrangeParts()
        End Sub

        Public Property Time() As TimeSpan
            Get
                Return m_tsTime
            End Get
            Set(ByVal Value As TimeSpan)
                If Value = m_tsTime Then Exit Property
                m_tsTime = Value
                Me.ShowTime()
                RaiseEvent TimeChanged(Me, Value)
            End Set
        End Property
        Public Property TimeLabel() As String
            Get
                Return m_lblCaption.Text
            End Get
            Set(ByVal Value As String)
                m_lblCaption.Text = Value
                m_lblCaption.Visible = (Value <> "")
                Me.ArrangeParts()
            End Set
        End Property
        Public Property LabelWidth() As Integer
            Get
                Return m_iLabelWidth
            End Get
            Set(ByVal Value As Integer)
                m_iLabelWidth = Value
                Me.ArrangeParts()
            End Set
        End Property
        Public Property LabelFont() As Font
            Get
                If m_oLabelFont Is Nothing Then Return Me.Font
                Return m_oLabelFont
            End Get
            Set(ByVal Value As Font)
                m_oLabelFont = Value
                m_lblCaption.Font = Value
                Me.ArrangeParts()
            End Set
        End Property
        Public Property TimeFont() As Font
            Get
                If m_oTimeFont Is Nothing Then Return Me.Font
                Return m_oTimeFont
            End Get
            Set(ByVal Value As Font)
                m_oTimeFont = Value
                For Each ctlPart As Control In New Control() {m_nudHours, m_lblHoursColon, m_nudMinutes, m_lblMinutesColon, m_nudSeconds}
                    ctlPart.Font = Value
                Next
                Me.ArrangeParts()
            End Set
        End Property
        Public Property BoxWidthHours() As Integer
            Get
                Return m_iBoxWidthHours
            End Get
            Set(ByVal Value As Integer)
                m_iBoxWidthHours = Value
                Me.ArrangeParts()
            End Set
        End Property
        Public Property BoxWidthMinutes() As Integer
            Get
                Return m_iBoxWidthMinutes
            End Get
            Set(ByVal Value As Integer)
                m_iBoxWidthMinutes = Value
                Me.ArrangeParts()
            End Set
        End Property
        Public Property BoxWidthSeconds() As Integer
            Get
                Return m_iBoxWidthSeconds
            End Get
            Set(ByVal Value As Integer)
                m_iBoxWidthSeconds = Value
                Me.ArrangeParts()
            End Set
        End Property
        Public Property MaxHours() As Long
            Get
                Return CLng(m_nudHours.Maximum)
            End Get
            Set(ByVal Value As Long)
                m_nudHours.Maximum = Value
                m_nudHours.Visible = (Value > 0)
                m_lblHoursColon.Visible = (Value > 0)
                Me.ShowTime()
                Me.ArrangeParts()
            End Set
        End Property
        Public Property MaxMinutes() As Long
            Get
                Return CLng(m_nudMinutes.Maximum)
            End Get
            Set(ByVal Value As Long)
                m_nudMinutes.Maximum = Value
                Me.ShowTime()
            End Set
        End Property
        Public Property MaxSeconds() As Decimal
            Get
                Return m_nudSeconds.Maximum
            End Get
            Set(ByVal Value As Decimal)
                m_nudSeconds.Maximum = Value
                Me.ShowTime()
            End Set
        End Property
        Public Property SecondsDecimals() As Integer
            Get
                Return m_nudSeconds.DecimalPlaces
            End Get
            Set(ByVal Value As Integer)
                m_nudSeconds.DecimalPlaces = Value
                Me.ShowTime()
            End Set
        End Property

        ''' <summary>Fills the boxes from Time, each held within its range.</summary>
        Private Sub ShowTime()
            Dim decSeconds As Decimal = CDec(m_tsTime.Ticks) / TimeSpan.TicksPerSecond
            Dim decHours As Decimal = 0
            If Me.MaxHours > 0 Then decHours = Decimal.Floor(decSeconds / 3600)
            Dim decMinutes As Decimal = Decimal.Floor((decSeconds - decHours * 3600) / 60)
            decSeconds = Decimal.Round(decSeconds - decHours * 3600 - decMinutes * 60, m_nudSeconds.DecimalPlaces)
            m_bShowingTime = True
            SetBox(m_nudHours, decHours)
            SetBox(m_nudMinutes, decMinutes)
            SetBox(m_nudSeconds, decSeconds)
            m_bShowingTime = False
        End Sub

        Private Shared Sub SetBox(ByVal nudBox As NumericUpDown, ByVal decValue As Decimal)
            nudBox.Value = Math.Min(Math.Max(decValue, nudBox.Minimum), nudBox.Maximum)
        End Sub

        Private Sub Box_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            If m_bShowingTime Then Exit Sub
            Dim decSeconds As Decimal = m_nudMinutes.Value * 60 + m_nudSeconds.Value
            If Me.MaxHours > 0 Then decSeconds += m_nudHours.Value * 3600
            Dim tsNew As New TimeSpan(CLng(decSeconds * TimeSpan.TicksPerSecond))
            If tsNew = m_tsTime Then Exit Sub
            m_tsTime = tsNew
            RaiseEvent TimeChanged(Me, tsNew)
        End Sub

        ''' <summary>Mono's box can drop typed text that was not ended with Enter; leaving the box takes it.</summary>
        Private Sub Box_Leave(ByVal sender As Object, ByVal e As EventArgs)
            Dim decTyped As Decimal
            If Decimal.TryParse(CType(sender, NumericUpDown).Text, decTyped) Then SetBox(CType(sender, NumericUpDown), decTyped)
        End Sub

        Private Sub ArrangeParts()
            Dim iX As Integer = 0
            Dim iHeight As Integer = m_nudMinutes.Height
            If Me.TimeLabel <> "" Then
                m_lblCaption.Font = Me.LabelFont
                Dim iWidth As Integer = m_iLabelWidth
                If iWidth <= 0 Then iWidth = m_lblCaption.PreferredWidth
                iHeight = Math.Max(iHeight, m_lblCaption.PreferredHeight)
                m_lblCaption.Bounds = New Rectangle(0, 0, iWidth, iHeight)
                iX = iWidth
            End If
            If Me.MaxHours > 0 Then
                m_nudHours.Bounds = New Rectangle(iX, (iHeight - m_nudHours.Height) \ 2, m_iBoxWidthHours, m_nudHours.Height)
                m_lblHoursColon.Location = New Point(m_nudHours.Right, (iHeight - m_lblHoursColon.Height) \ 2)
                iX = m_lblHoursColon.Right
            End If
            m_nudMinutes.Bounds = New Rectangle(iX, (iHeight - m_nudMinutes.Height) \ 2, m_iBoxWidthMinutes, m_nudMinutes.Height)
            m_lblMinutesColon.Location = New Point(m_nudMinutes.Right, (iHeight - m_lblMinutesColon.Height) \ 2)
            m_nudSeconds.Bounds = New Rectangle(m_lblMinutesColon.Right, (iHeight - m_nudSeconds.Height) \ 2, m_iBoxWidthSeconds, m_nudSeconds.Height)
            m_oPartsSize = New Size(m_nudSeconds.Right, iHeight)
            Me.Size = m_oPartsSize
        End Sub

        Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal specified As BoundsSpecified)
            MyBase.SetBoundsCore(x, y, m_oPartsSize.Width, m_oPartsSize.Height, specified)
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            Me.ArrangeParts()
        End Sub
    End Class
End Namespace
