' Stand-in for the maker's library (GALRARIX.Options.SoundSelect): a caption, the sound file,
' Browse, Clear, Play and Default.
Namespace GALRARIX.Options
    Public Class SoundSelect
        Inherits FileSelect
        ''' <summary>Raised by Browse, Clear and by setting Sound in code.</summary>
        Public Event SoundChanged(ByRef sender As SoundSelect, ByVal NewSound As String)
        ''' <summary>Raised by the Default button; the owner then sets Sound.</summary>
        Public Event DefaultClicked(ByRef sender As SoundSelect)

        Private WithEvents m_btnPlay As New Button
        Private WithEvents m_btnDefault As New Button
        ''' <summary>Kept so the player lives while it plays.</summary>
        Private m_oPlayer As System.Media.SoundPlayer

        Public Sub New()
            MyBase.New("Sounds (*.wav)|*.wav|All files (*.*)|*.*")
            m_btnPlay.Text = "Play"
            m_btnPlay.Width = 50
            m_btnDefault.Text = "Default"
            m_btnDefault.Width = 60
            Me.AddButtons(m_btnPlay, m_btnDefault)
            Me.Size = New Size(500, 25)
        End Sub

        Public Property Sound() As String
            Get
                Return Me.SelectedFile
            End Get
            Set(ByVal Value As String)
                Me.SelectedFile = Value
            End Set
        End Property

        Protected Overrides Sub OnFileChanged(ByVal NewFile As String)
            RaiseEvent SoundChanged(Me, NewFile)
        End Sub

        Private Sub m_btnPlay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_btnPlay.Click
            If IO.File.Exists(Me.Sound) Then
                m_oPlayer = New System.Media.SoundPlayer(Me.Sound)
                m_oPlayer.Play()
            End If
        End Sub

        Private Sub m_btnDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_btnDefault.Click
            RaiseEvent DefaultClicked(Me)
        End Sub
    End Class
End Namespace
