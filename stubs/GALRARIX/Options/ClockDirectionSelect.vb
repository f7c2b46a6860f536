' Stand-in for the maker's library (GALRARIX.Options.ClockDirectionSelect): chooses whether the
' clock counts up or down.
Namespace GALRARIX.Options
    Public Class ClockDirectionSelect
        Inherits UserControl
        ''' <summary>Raised by the user's choice and by setting ClockDirectionSetting in code.</summary>
        Public Event ClockDirectionChanged(ByRef sender As ClockDirectionSelect, ByVal NewSetting As Timing.TimeKeeper.CountDirectionEnum)

        Private m_lblCaption As New Label
        Private WithEvents m_cboSetting As New ComboBox
        ''' <summary>The combo box's items in order, so an index is a setting.</summary>
        Private m_aeSettings() As Timing.TimeKeeper.CountDirectionEnum = CType([Enum].GetValues(GetType(Timing.TimeKeeper.CountDirectionEnum)), Timing.TimeKeeper.CountDirectionEnum())
        Private m_eSetting As Timing.TimeKeeper.CountDirectionEnum

        Public Sub New()
            m_lblCaption.AutoSize = True
            m_cboSetting.DropDownStyle = ComboBoxStyle.DropDownList
            For Each eSetting As Timing.TimeKeeper.CountDirectionEnum In m_aeSettings
                m_cboSetting.Items.Add(System.Text.RegularExpressions.Regex.Replace(eSetting.ToString(), "\B([A-Z])", " $1"))
            Next
            m_eSetting = m_aeSettings(0)
            m_cboSetting.SelectedIndex = 0
            Me.Controls.Add(m_lblCaption)
            Me.Controls.Add(m_cboSetting)
            Me.Size = New Size(250, 23)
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
        Public Property ClockDirectionSetting() As Timing.TimeKeeper.CountDirectionEnum
            Get
                Return m_eSetting
            End Get
            Set(ByVal Value As Timing.TimeKeeper.CountDirectionEnum)
                If Value = m_eSetting Then Exit Property
                m_eSetting = Value
                m_cboSetting.SelectedIndex = Array.IndexOf(m_aeSettings, Value)
                RaiseEvent ClockDirectionChanged(Me, Value)
            End Set
        End Property

        Private Sub m_cboSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_cboSetting.SelectedIndexChanged
            If m_cboSetting.SelectedIndex >= 0 Then Me.ClockDirectionSetting = m_aeSettings(m_cboSetting.SelectedIndex)
        End Sub

        Private Sub ArrangeParts()
            m_lblCaption.Location = New Point(0, (Me.ClientSize.Height - m_lblCaption.Height) \ 2)
            m_cboSetting.Bounds = New Rectangle(m_lblCaption.Right + 3, (Me.ClientSize.Height - m_cboSetting.Height) \ 2, Math.Max(Me.ClientSize.Width - m_lblCaption.Right - 3, 60), m_cboSetting.Height)
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Me.ArrangeParts()
        End Sub
    End Class
End Namespace
