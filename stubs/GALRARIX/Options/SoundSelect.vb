' Stand-in for the maker's library (GALRARIX.Options.SoundSelect): a caption, the sound file,
' Browse, Clear, Play and Default.
Namespace GALRARIX.Options
    Public Class SoundSelect
        Inherits UserControl
        ''' <summary>Raised by Browse, Clear and by setting Sound in code.</summary>
        Public Event SoundChanged(ByRef sender As SoundSelect, ByVal NewSound As String)
        ''' <summary>Raised by the Default button; the owner then sets Sound.</summary>
        Public Event DefaultClicked(ByRef sender As SoundSelect)

        Private m_lblCaption As New Label
        Private m_txtSound As New TextBox
        Private WithEvents m_btnBrowse As New Button
        Private WithEvents m_btnClear As New Button
        Private WithEvents m_btnPlay As New Button
        Private WithEvents m_btnDefault As New Button
        Private m_iLabelWidth As Integer
        Private m_sSound As String = ""
        ''' <summary>Kept so the player lives while it plays.</summary>
        Private m_oPlayer As System.Media.SoundPlayer

        Public Sub New()
            m_lblCaption.TextAlign = ContentAlignment.MiddleLeft
            m_txtSound.ReadOnly = True
            m_btnBrowse.Text = "Browse..."
            m_btnClear.Text = "Clear"
            m_btnPlay.Text = "Play"
            m_btnDefault.Text = "Default"
            Me.Controls.AddRange(New Control() {m_lblCaption, m_txtSound, m_btnBrowse, m_btnClear, m_btnPlay, m_btnDefault})
            Me.Size = New Size(500, 25)
        End Sub

        Public Property LabelText() As String
            Get
                Return m_lblCaption.Text
            End Get
            Set(ByVal Value As String)
                m_lblCaption.Text = Value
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
        Public Property Sound() As String
            Get
                Return m_sSound
            End Get
            Set(ByVal Value As String)
                If Value Is Nothing Then Value = ""
                If Value = m_sSound Then Exit Property
                m_sSound = Value
                m_txtSound.Text = Value
                RaiseEvent SoundChanged(Me, Value)
            End Set
        End Property

        Private Sub m_btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_btnBrowse.Click
            Using dlgOpen As New OpenFileDialog
                dlgOpen.Filter = "Sounds (*.wav)|*.wav|All files (*.*)|*.*"
                dlgOpen.FileName = m_sSound
                If dlgOpen.ShowDialog(Me) = DialogResult.OK Then Me.Sound = dlgOpen.FileName
            End Using
        End Sub

        Private Sub m_btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_btnClear.Click
            Me.Sound = ""
        End Sub

        Private Sub m_btnPlay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_btnPlay.Click
            If IO.File.Exists(m_sSound) Then
                m_oPlayer = New System.Media.SoundPlayer(m_sSound)
                m_oPlayer.Play()
            End If
        End Sub

        Private Sub m_btnDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_btnDefault.Click
            RaiseEvent DefaultClicked(Me)
        End Sub

        Private Sub ArrangeParts()
            Dim iWidth As Integer = m_iLabelWidth
            If iWidth <= 0 Then iWidth = m_lblCaption.PreferredWidth
            Dim iHeight As Integer = Me.ClientSize.Height
            Dim iRight As Integer = Math.Max(Me.ClientSize.Width, iWidth + 300)
            m_lblCaption.Bounds = New Rectangle(0, 0, iWidth, iHeight)
            m_btnDefault.Bounds = New Rectangle(iRight - 60, 0, 60, iHeight)
            m_btnPlay.Bounds = New Rectangle(m_btnDefault.Left - 52, 0, 50, iHeight)
            m_btnClear.Bounds = New Rectangle(m_btnPlay.Left - 52, 0, 50, iHeight)
            m_btnBrowse.Bounds = New Rectangle(m_btnClear.Left - 72, 0, 70, iHeight)
            m_txtSound.Bounds = New Rectangle(iWidth, (iHeight - m_txtSound.Height) \ 2, m_btnBrowse.Left - iWidth - 2, m_txtSound.Height)
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Me.ArrangeParts()
        End Sub
    End Class
End Namespace
