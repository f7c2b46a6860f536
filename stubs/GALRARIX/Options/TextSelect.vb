' Stand-in for the maker's library (GALRARIX.Options.TextSelect): a caption and a text box.
Namespace GALRARIX.Options
    Public Class TextSelect
        Inherits CaptionedSelect
        ''' <summary>Raised by typing and by setting SelectedText in code.</summary>
        Public Event SelectedTextChanged(ByRef sender As TextSelect, ByVal NewText As String)

        Private WithEvents m_txtText As New TextBox
        Private m_sText As String = ""

        Public Sub New()
            Me.Controls.Add(m_txtText)
            Me.Size = New Size(300, 23)
        End Sub

        Public Property SelectedText() As String
            Get
                Return m_sText
            End Get
            Set(ByVal Value As String)
                If Value Is Nothing Then Value = ""
                If Value = m_sText Then Exit Property
                m_sText = Value
                m_txtText.Text = Value
                RaiseEvent SelectedTextChanged(Me, Value)
            End Set
        End Property

        Private Sub m_txtText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_txtText.TextChanged
            Me.SelectedText = m_txtText.Text
        End Sub

        Protected Overrides Sub ArrangeParts(ByVal CaptionWidth As Integer)
            m_txtText.Bounds = New Rectangle(CaptionWidth, (Me.ClientSize.Height - m_txtText.Height) \ 2, Math.Max(Me.ClientSize.Width - CaptionWidth, 20), m_txtText.Height)
        End Sub
    End Class
End Namespace
