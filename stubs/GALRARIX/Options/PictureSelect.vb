' Stand-in for the maker's library (GALRARIX.Options.PictureSelect): a caption, the picture file,
' Browse and Clear.
Namespace GALRARIX.Options
    Public Class PictureSelect
        Inherits UserControl
        ''' <summary>Raised by Browse, Clear and by setting Picture in code.</summary>
        Public Event PictureChanged(ByRef sender As PictureSelect, ByVal NewPicture As String)

        Private m_lblCaption As New Label
        Private m_txtPicture As New TextBox
        Private WithEvents m_btnBrowse As New Button
        Private WithEvents m_btnClear As New Button
        Private m_iLabelWidth As Integer
        Private m_sPicture As String = ""

        Public Sub New()
            m_lblCaption.TextAlign = ContentAlignment.MiddleLeft
            m_txtPicture.ReadOnly = True
            m_btnBrowse.Text = "Browse..."
            m_btnClear.Text = "Clear"
            Me.Controls.AddRange(New Control() {m_lblCaption, m_txtPicture, m_btnBrowse, m_btnClear})
            Me.Size = New Size(400, 25)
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
        Public Property Picture() As String
            Get
                Return m_sPicture
            End Get
            Set(ByVal Value As String)
                If Value Is Nothing Then Value = ""
                If Value = m_sPicture Then Exit Property
                m_sPicture = Value
                m_txtPicture.Text = Value
                RaiseEvent PictureChanged(Me, Value)
            End Set
        End Property

        Private Sub m_btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_btnBrowse.Click
            Using dlgOpen As New OpenFileDialog
                dlgOpen.Filter = "Pictures (*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.ico;*.tif;*.tiff)|*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.ico;*.tif;*.tiff|All files (*.*)|*.*"
                dlgOpen.FileName = m_sPicture
                If dlgOpen.ShowDialog(Me) = DialogResult.OK Then Me.Picture = dlgOpen.FileName
            End Using
        End Sub

        Private Sub m_btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_btnClear.Click
            Me.Picture = ""
        End Sub

        Private Sub ArrangeParts()
            Dim iWidth As Integer = m_iLabelWidth
            If iWidth <= 0 Then iWidth = m_lblCaption.PreferredWidth
            Dim iHeight As Integer = Me.ClientSize.Height
            Dim iRight As Integer = Math.Max(Me.ClientSize.Width, iWidth + 200)
            m_lblCaption.Bounds = New Rectangle(0, 0, iWidth, iHeight)
            m_btnClear.Bounds = New Rectangle(iRight - 60, 0, 60, iHeight)
            m_btnBrowse.Bounds = New Rectangle(m_btnClear.Left - 72, 0, 70, iHeight)
            m_txtPicture.Bounds = New Rectangle(iWidth, (iHeight - m_txtPicture.Height) \ 2, m_btnBrowse.Left - iWidth - 2, m_txtPicture.Height)
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Me.ArrangeParts()
        End Sub
    End Class
End Namespace
