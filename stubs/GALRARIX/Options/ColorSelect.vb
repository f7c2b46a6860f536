' Stand-in for the maker's library (GALRARIX.Options.ColorSelect): a caption, a swatch and a
' button that opens a colour dialog.
Namespace GALRARIX.Options
    Public Class ColorSelect
        Inherits CaptionedSelect
        ''' <summary>Raised by the dialog and by setting SelectedColor in code.</summary>
        Public Event SelectedColorChanged(ByRef sender As ColorSelect, ByVal NewColor As Color)

        Private WithEvents m_pnlSwatch As New Panel
        Private WithEvents m_btnChoose As New Button
        Private m_oColor As Color = Color.Empty

        Public Sub New()
            m_pnlSwatch.BorderStyle = BorderStyle.FixedSingle
            m_btnChoose.Text = "..."
            Me.Controls.Add(m_pnlSwatch)
            Me.Controls.Add(m_btnChoose)
            Me.Size = New Size(250, 23)
        End Sub

        Public Property SelectedColor() As Color
            Get
                Return m_oColor
            End Get
            Set(ByVal Value As Color)
                m_oColor = Value
                ' The swatch shows the colour without its transparency.
                m_pnlSwatch.BackColor = Color.FromArgb(255, Value)
                RaiseEvent SelectedColorChanged(Me, Value)
            End Set
        End Property

        Private Sub ChooseColor(ByVal sender As Object, ByVal e As EventArgs) Handles m_btnChoose.Click, m_pnlSwatch.Click
            Using dlgColor As New ColorDialog
                dlgColor.Color = m_oColor
                dlgColor.FullOpen = True
                If dlgColor.ShowDialog(Me) = DialogResult.OK Then Me.SelectedColor = dlgColor.Color
            End Using
        End Sub

        Protected Overrides Sub ArrangeParts(ByVal CaptionWidth As Integer)
            Dim iHeight As Integer = Me.ClientSize.Height
            m_btnChoose.Bounds = New Rectangle(Math.Max(Me.ClientSize.Width - 30, CaptionWidth + 20), 0, 30, iHeight)
            m_pnlSwatch.Bounds = New Rectangle(CaptionWidth, 2, m_btnChoose.Left - CaptionWidth - 4, Math.Max(iHeight - 4, 1))
        End Sub
    End Class
End Namespace
