' Stand-in for the maker's library (GALRARIX.Options.KeySelect): a caption and the key it holds.
Namespace GALRARIX.Options
    ''' <summary>
    ''' The next key pressed in it raises KeyChanging (a handler may cancel), then KeyChanged.
    ''' Setting KeyCode in code raises KeyChanged only. KeyName is the caption.
    ''' </summary>
    Public Class KeySelect
        Inherits CaptionedSelect
        Implements IKeyUser

        Public Event KeyChanging(ByRef sender As KeySelect, ByVal NewKey As Keys, ByRef Cancel As Boolean)
        Public Event KeyChanged(ByRef sender As KeySelect, ByVal NewKey As Keys)

        ''' <summary>A read-only box that takes every key, arrows and Tab too, and hands it to its
        ''' KeySelect instead of typing it.</summary>
        Private Class KeyBox
            Inherits TextBox

            Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
                Return True
            End Function

            Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
                e.Handled = True
                e.SuppressKeyPress = True
                CType(Me.Parent, KeySelect).UserPressedKey(e.KeyCode)
            End Sub
        End Class

        Private m_txtKey As New KeyBox
        Private m_eKeyCode As Keys = Keys.None
        Private m_sKeyName As String

        Public Sub New()
            m_txtKey.ReadOnly = True
            m_txtKey.BackColor = SystemColors.Window
            Me.Controls.Add(m_txtKey)
            Me.Size = New Size(250, 23)
        End Sub


        Public Property KeyCode() As Keys Implements IKeyUser.KeyCode
            Get
                Return m_eKeyCode
            End Get
            Set(ByVal Value As Keys)
                If Value = m_eKeyCode Then Exit Property
                m_eKeyCode = Value
                m_txtKey.Text = Common.CommonFunctions.KeyCodeToStr(Value)
                RaiseEvent KeyChanged(Me, Value)
            End Set
        End Property
        Public Property KeyName() As String Implements IKeyUser.KeyName
            Get
                If m_sKeyName Is Nothing Then Return Me.LabelText
                Return m_sKeyName
            End Get
            Set(ByVal Value As String)
                m_sKeyName = Value
            End Set
        End Property

        Private Sub UserPressedKey(ByVal NewKey As Keys)
            Dim bCancel As Boolean = False
            RaiseEvent KeyChanging(Me, NewKey, bCancel)
            If Not bCancel Then Me.KeyCode = NewKey
        End Sub

        Protected Overrides Sub ArrangeParts(ByVal CaptionWidth As Integer)
            m_txtKey.Bounds = New Rectangle(CaptionWidth, (Me.ClientSize.Height - m_txtKey.Height) \ 2, Math.Max(Me.ClientSize.Width - CaptionWidth, 20), m_txtKey.Height)
        End Sub
    End Class
End Namespace
