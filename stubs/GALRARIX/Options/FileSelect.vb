' Stand-in for the maker's library: what PictureSelect and SoundSelect share: a caption, the chosen
' file, Browse and Clear, then the selector's own buttons.
Namespace GALRARIX.Options
    Public MustInherit Class FileSelect
        Inherits CaptionedSelect

        Private m_txtFile As New TextBox
        Private WithEvents m_btnBrowse As New Button
        Private WithEvents m_btnClear As New Button
        ''' <summary>The buttons from left to right, each kept at its width.</summary>
        Private m_oButtons As New List(Of Button)
        Private m_sFilter As String
        Private m_sFile As String = ""

        Protected Sub New(ByVal Filter As String)
            m_sFilter = Filter
            m_txtFile.ReadOnly = True
            m_btnBrowse.Text = "Browse..."
            m_btnBrowse.Width = 70
            m_btnClear.Text = "Clear"
            m_btnClear.Width = 60
            Me.Controls.Add(m_txtFile)
            Me.AddButtons(m_btnBrowse, m_btnClear)
        End Sub

        Protected Sub AddButtons(ByVal ParamArray Buttons() As Button)
            m_oButtons.AddRange(Buttons)
            Me.Controls.AddRange(Buttons)
        End Sub

        ''' <summary>Raises the derived class's event; called by Browse, Clear and by setting
        ''' SelectedFile in code.</summary>
        Protected MustOverride Sub OnFileChanged(ByVal NewFile As String)

        Protected Property SelectedFile() As String
            Get
                Return m_sFile
            End Get
            Set(ByVal Value As String)
                If Value Is Nothing Then Value = ""
                If Value = m_sFile Then Exit Property
                m_sFile = Value
                m_txtFile.Text = Value
                Me.OnFileChanged(Value)
            End Set
        End Property

        Private Sub m_btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_btnBrowse.Click
            Using dlgOpen As New OpenFileDialog
                dlgOpen.Filter = m_sFilter
                dlgOpen.FileName = m_sFile
                If dlgOpen.ShowDialog(Me) = DialogResult.OK Then Me.SelectedFile = dlgOpen.FileName
            End Using
        End Sub

        Private Sub m_btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_btnClear.Click
            Me.SelectedFile = ""
        End Sub

        ''' <summary>The buttons at the right edge, the file box filling the rest (at least 70 wide).</summary>
        Protected Overrides Sub ArrangeParts(ByVal CaptionWidth As Integer)
            Dim iHeight As Integer = Me.ClientSize.Height
            Dim iRight As Integer = CaptionWidth + 70
            For Each btnPart As Button In m_oButtons
                iRight += btnPart.Width + 2
            Next
            iRight = Math.Max(Me.ClientSize.Width, iRight)
            For iIndex As Integer = m_oButtons.Count - 1 To 0 Step -1
                iRight -= m_oButtons(iIndex).Width
                m_oButtons(iIndex).Bounds = New Rectangle(iRight, 0, m_oButtons(iIndex).Width, iHeight)
                iRight -= 2
            Next
            m_txtFile.Bounds = New Rectangle(CaptionWidth, (iHeight - m_txtFile.Height) \ 2, iRight - CaptionWidth, m_txtFile.Height)
        End Sub
    End Class
End Namespace
