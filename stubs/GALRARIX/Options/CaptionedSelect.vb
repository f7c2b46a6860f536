' Stand-in for the maker's library: what its selector controls share: a caption (LabelText),
' LabelWidth wide or its own width when 0, and the selector's parts to the right of it.
Namespace GALRARIX.Options
    Public MustInherit Class CaptionedSelect
        Inherits UserControl

        Private m_lblCaption As New Label
        Private m_iLabelWidth As Integer

        Protected Sub New()
            ' No layout yet: the parts of the derived class are made after this.
            Me.SuspendLayout()
            m_lblCaption.TextAlign = ContentAlignment.MiddleLeft
            Me.Controls.Add(m_lblCaption)
            Me.ResumeLayout(False)
        End Sub

        Public Property LabelText() As String
            Get
                Return m_lblCaption.Text
            End Get
            Set(ByVal Value As String)
                m_lblCaption.Text = Value
                Me.ArrangeCaption()
            End Set
        End Property
        Public Property LabelWidth() As Integer
            Get
                Return m_iLabelWidth
            End Get
            Set(ByVal Value As Integer)
                m_iLabelWidth = Value
                Me.ArrangeCaption()
            End Set
        End Property

        ''' <summary>Places the parts from CaptionWidth to the right edge.</summary>
        Protected MustOverride Sub ArrangeParts(ByVal CaptionWidth As Integer)

        Private Sub ArrangeCaption()
            Dim iWidth As Integer = m_iLabelWidth
            If iWidth <= 0 Then iWidth = m_lblCaption.PreferredWidth
            m_lblCaption.Bounds = New Rectangle(0, 0, iWidth, Me.ClientSize.Height)
            Me.ArrangeParts(iWidth)
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Me.ArrangeCaption()
        End Sub
    End Class
End Namespace
