Imports System.Reflection
Imports System.IO

Namespace TeamScoreboard
Friend Class frmSplash

    ''' <summary>
    ''' F1 and F2 do the same as btnHelp and btnOptions, handing off to the main scoreboard form.
    ''' </summary>
    Private Sub frmSplash_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1 ' Show Help
                frmScoreboard.ShowHelp()
            Case Keys.F2 'Show Options
                frmScoreboard.ShowOptions()
        End Select
    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only an argument exactly equal to "bypass" matches, since Contains compares whole
        ' strings; the assignments below still run within this handler.
        If My.Application.CommandLineArgs.Contains("bypass") Then Me.Close()

        ' Set the title of the application.
        If My.Application.Info.Title <> "" Then
            ' Any non-empty title wins; only an empty one falls back to the assembly name.
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ' If the application title is missing, use the application name, without the extension.
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Version.Text = My.Application.Info.Version.ToString
        Copyright.Text = My.Application.Info.Copyright
        ' The checkbox starts from the value btnOk last saved, converted from the stored option
        ' value to a Boolean.
        chkShowHelp.Checked = SBOptions.Text(cTShowHelpAfterSplash)

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Copyright_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copyright.Click

    End Sub

    Private Sub Version_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Version.Click

    End Sub

    Private Sub frmSplash_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Stored before SaveToRegistry so that the saved set includes the current checkbox state.
        SBOptions.Text(cTShowHelpAfterSplash) = chkShowHelp.Checked
        SBOptions.SaveToRegistry(cProgramName)
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        frmScoreboard.ShowHelp()
    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        frmScoreboard.ShowOptions()
    End Sub

    Private Sub chkShowHelp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowHelp.CheckedChanged

    End Sub

    Private Sub lnkConfigureMultipleScreens_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkConfigureMultipleScreens.LinkClicked
        ' Opens the screen-setup web page through the Windows Forms help system, with this form as
        ' parent.
        Help.ShowHelp(Me, "http://www.norrirex.com/screensetup")
    End Sub

End Class
End Namespace
