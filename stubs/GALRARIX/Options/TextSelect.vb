' Stand-in for the maker's library (GALRARIX.Options.TextSelect): a caption and a text box.
Namespace GALRARIX.Options
    Public Class TextSelect
        Inherits UserControl
        ''' <summary>Raised by typing and by setting SelectedText in code.</summary>
        Public Event SelectedTextChanged(ByRef sender As TextSelect, ByVal NewText As String)

        Private m_lblCaption As New Label
        Private WithEvents m_txtText As New TextBox
        Private m_iLabelWidth As Integer
        Private m_sText As String = ""

        Public Sub New()
            m_lblCaption.TextAlign = ContentAlignment.MiddleLeft
            Me.Controls.Add(m_lblCaption)
            Me.Controls.Add(m_txtText)
            Me.Size = New Size(300, 23)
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

        Private Sub ArrangeParts()
            Dim iWidth As Integer = m_iLabelWidth
            If iWidth <= 0 Then iWidth = m_lblCaption.PreferredWidth
            m_lblCaption.Bounds = New Rectangle(0, 0, iWidth, Me.ClientSize.Height)
            m_txtText.Bounds = New Rectangle(iWidth, (Me.ClientSize.Height - m_txtText.Height) \ 2, Math.Max(Me.ClientSize.Width - iWidth, 20), m_txtText.Height)
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Me.ArrangeParts()
        End Sub
    End Class
End Namespace
