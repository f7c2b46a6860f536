' Stand-in for the maker's library: what DigitTypeSelect and ClockDirectionSelect share: a caption
' and a list of every value of their enum.
Namespace GALRARIX.Options
    Public MustInherit Class EnumSelect(Of TEnum As Structure)
        Inherits CaptionedSelect

        Private WithEvents m_cboSetting As New ComboBox
        ''' <summary>The combo box's items in order, so an index is a setting.</summary>
        Private m_aeSettings() As TEnum = CType([Enum].GetValues(GetType(TEnum)), TEnum())
        Private m_eSetting As TEnum

        Protected Sub New()
            m_cboSetting.DropDownStyle = ComboBoxStyle.DropDownList
            For Each eSetting As TEnum In m_aeSettings
                ' "FontDigits" is shown as "Font Digits".
                m_cboSetting.Items.Add(System.Text.RegularExpressions.Regex.Replace(eSetting.ToString(), "\B([A-Z])", " $1"))
            Next
            m_eSetting = m_aeSettings(0)
            m_cboSetting.SelectedIndex = 0
            Me.Controls.Add(m_cboSetting)
            Me.Size = New Size(250, 23)
        End Sub

        ''' <summary>Raises the derived class's event; called for the user's choice and for
        ''' setting Setting in code.</summary>
        Protected MustOverride Sub OnSettingChanged(ByVal NewSetting As TEnum)

        Protected Property Setting() As TEnum
            Get
                Return m_eSetting
            End Get
            Set(ByVal Value As TEnum)
                If Value.Equals(m_eSetting) Then Exit Property
                m_eSetting = Value
                m_cboSetting.SelectedIndex = Array.IndexOf(m_aeSettings, Value)
                Me.OnSettingChanged(Value)
            End Set
        End Property

        Private Sub m_cboSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_cboSetting.SelectedIndexChanged
            If m_cboSetting.SelectedIndex >= 0 Then Me.Setting = m_aeSettings(m_cboSetting.SelectedIndex)
        End Sub

        Protected Overrides Sub ArrangeParts(ByVal CaptionWidth As Integer)
            m_cboSetting.Bounds = New Rectangle(CaptionWidth + 3, (Me.ClientSize.Height - m_cboSetting.Height) \ 2, Math.Max(Me.ClientSize.Width - CaptionWidth - 3, 60), m_cboSetting.Height)
        End Sub
    End Class
End Namespace
