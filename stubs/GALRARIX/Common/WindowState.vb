' Stand-in for the maker's library (GALRARIX.Common.WindowState): a window's place, kept in the
' registry.
Namespace GALRARIX.Common
    ''' <summary>
    ''' Save writes the form's normal bounds, its WindowState and full-screen flag under
    ''' HKCU\Software\ProgramName\Windows\WindowName; Load puts them back (nothing saved: no
    ''' change). FlipFullScreen toggles a borderless full screen (the bounds of the form's screen)
    ''' and back to the former border, bounds and state.
    ''' </summary>
    Public Class WindowState
        Private m_oForm As Form
        Private m_sKeyPath As String
        Private m_bFullScreen As Boolean
        ' The window as it was before full screen.
        Private m_eNormalBorder As FormBorderStyle
        Private m_oNormalBounds As Rectangle
        Private m_eNormalState As FormWindowState

        Public Sub New(ByVal ProgramName As String, ByVal WindowName As String, ByRef TheForm As Form)
            m_oForm = TheForm
            m_sKeyPath = "Software\" & ProgramName & "\Windows\" & WindowName
        End Sub
        Public ReadOnly Property IsFullScreen() As Boolean
            Get
                Return m_bFullScreen
            End Get
        End Property

        Public Sub Load()
            Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(m_sKeyPath)
                If oKey Is Nothing Then Exit Sub
                If m_bFullScreen Then Me.FlipFullScreen()
                m_oForm.StartPosition = FormStartPosition.Manual
                m_oForm.WindowState = FormWindowState.Normal
                m_oForm.Bounds = New Rectangle(CInt(oKey.GetValue("Left", m_oForm.Left)), CInt(oKey.GetValue("Top", m_oForm.Top)), _
                    CInt(oKey.GetValue("Width", m_oForm.Width)), CInt(oKey.GetValue("Height", m_oForm.Height)))
                m_oForm.WindowState = CType(CInt(oKey.GetValue("WindowState", 0)), FormWindowState)
                If CInt(oKey.GetValue("FullScreen", 0)) <> 0 Then Me.FlipFullScreen()
            End Using
        End Sub

        Public Sub Save()
            Dim oBounds As Rectangle = m_oNormalBounds
            Dim eState As FormWindowState = m_eNormalState
            If Not m_bFullScreen Then Me.ReadNormalPlace(oBounds, eState)
            ' A minimised window comes back normal.
            If eState = FormWindowState.Minimized Then eState = FormWindowState.Normal
            Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(m_sKeyPath)
                oKey.SetValue("Left", oBounds.Left)
                oKey.SetValue("Top", oBounds.Top)
                oKey.SetValue("Width", oBounds.Width)
                oKey.SetValue("Height", oBounds.Height)
                oKey.SetValue("WindowState", CInt(eState))
                oKey.SetValue("FullScreen", If(m_bFullScreen, 1, 0))
            End Using
        End Sub

        Public Sub FlipFullScreen()
            If m_bFullScreen Then
                m_oForm.FormBorderStyle = m_eNormalBorder
                m_oForm.Bounds = m_oNormalBounds
                m_oForm.WindowState = m_eNormalState
                m_bFullScreen = False
            Else
                m_eNormalBorder = m_oForm.FormBorderStyle
                Me.ReadNormalPlace(m_oNormalBounds, m_eNormalState)
                m_oForm.WindowState = FormWindowState.Normal
                m_oForm.FormBorderStyle = FormBorderStyle.None
                m_oForm.Bounds = Screen.FromControl(m_oForm).Bounds
                m_bFullScreen = True
            End If
        End Sub

        ''' <summary>The bounds the form has (or comes back to) when in the Normal state.</summary>
        Private Sub ReadNormalPlace(ByRef NormalBounds As Rectangle, ByRef State As FormWindowState)
            State = m_oForm.WindowState
            NormalBounds = m_oForm.Bounds
            If State <> FormWindowState.Normal AndAlso Not m_oForm.RestoreBounds.IsEmpty Then
                NormalBounds = m_oForm.RestoreBounds
            End If
        End Sub
    End Class
End Namespace
