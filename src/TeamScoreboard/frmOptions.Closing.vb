' Holds part of the options dialog: the control fields wired for events, the tab the dialog is
' asked to show, and the work done once the dialog has closed. Only when the dialog closed with OK
' are the edited page values committed. The team list is written to disk, the page options are
' copied into the shared options and saved to the registry, and the grid is read back into the
' team list that is copied into the shared teams. Whatever the result, the form is disposed on
' close.
Namespace TeamScoreboard
Partial Friend Class frmOptions
    Inherits System.Windows.Forms.Form

    Friend WithEvents ssTeamBuzzInSound As GALRARIX.Options.SoundSelect
    Friend WithEvents lblTeams As System.Windows.Forms.Label
    Friend WithEvents btnTeamBuzzInKeyClear As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ksDisplayScores As GALRARIX.Options.KeySelect
    Friend WithEvents ksStopBuzzing As GALRARIX.Options.KeySelect
    Friend WithEvents ksStartBuzzing As GALRARIX.Options.KeySelect
    Friend WithEvents btnBuzzInTeamNameFont As System.Windows.Forms.Button
    Friend WithEvents txtBuzzInTeamNameFont As System.Windows.Forms.TextBox
    Friend WithEvents lblBuzzInTeamNameFont As System.Windows.Forms.Label
    Friend WithEvents csBuzzInText As GALRARIX.Options.ColorSelect
    Friend WithEvents psBackgroundPicture As GALRARIX.Options.PictureSelect
    Friend WithEvents lblBuzzInTeamCount As System.Windows.Forms.Label
    Friend WithEvents nudBuzzInTeamCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents psBuzzingAllowedPicture As GALRARIX.Options.PictureSelect
    Friend WithEvents ksNextTeamScore As GALRARIX.Options.KeySelect
    Friend WithEvents chkUseTeamColors As System.Windows.Forms.CheckBox
    Friend WithEvents csTeamColor As GALRARIX.Options.ColorSelect
    Friend WithEvents colTeamEnabled As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colTeamName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTeamPicture As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colTeamPictureLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTeamScore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBuzzInKeyDisplay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBuzzInKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBuzzInSound As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTeamColorDisplay As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colTeamColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkShowBorders As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Backs ActiveTab; the property only stores and returns it, with no check of the value.
    ''' </summary>
    Private m_lDefaultTab As OptionsActiveTab
    Public Property ActiveTab() As OptionsActiveTab
        Get
            Return m_lDefaultTab
        End Get
        Set(ByVal value As OptionsActiveTab)
            m_lDefaultTab = value
        End Set
    End Property

    ''' <summary>
    ''' Handles the form closing.
    ''' </summary>
    ''' <param name="sender">(as Object)</param>
    ''' <param name="e">(as FormClosedEventArgs)</param>
    Private Sub frmOptions_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Cancel or any other result skips every step below, so the shared options and teams keep
        ' their earlier values and the page edits are dropped.
        If (DialogResult() = System.Windows.Forms.DialogResult.OK) Then
            ' write team list to disk
            If (TeamsSave() = False) Then
                ' A failed save only warns, naming the path held in the page options; the options
                ' are still copied and saved below.
                MsgBox("Error saving file: " & PageOptionStore.Text("TeamsFile"), MsgBoxStyle.Exclamation)
            End If
            ' The copy must come first so the registry receives the values just edited.
            SBOptions.Copy(PageOptionStore)
            SBOptions.SaveToRegistry("Team Scoreboard")

            ' update the "selected" team list
            PageTeams = GridToTeamsObject()
            SBTeams.Copy(PageTeams, True)
        End If

        ' Free up memory
        Me.Dispose()
    End Sub
End Class
End Namespace
