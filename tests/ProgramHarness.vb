Imports Microsoft.Win32
Imports System.Collections.Generic

''' <summary>
''' Starts the program's main form as My.Application does, on a registry and a teams file of the
''' test's own, and acts on the modal dialogs it opens (splash, message boxes, options).
''' </summary>
Friend Module ProgramHarness
    Friend ReadOnly TeamsFilePath As String = IO.Path.Combine(IO.Path.GetTempPath(), "scoreboard-tests.teams")

    ''' <summary>What to do with the next modal dialog, in order; each returns the dialog's text seen.</summary>
    Private ReadOnly m_oDialogActions As New Queue(Of Action(Of Form))
    Private WithEvents m_oDialogTimer As Timer
    Private ReadOnly m_oUnanswered As New Diagnostics.Stopwatch
    ''' <summary>The open dialogs that had their action (a modal form is hidden, not disposed, on closing).</summary>
    Private ReadOnly m_oActedOn As New HashSet(Of Form)
    Friend DialogTexts As New List(Of String)

    ''' <summary>Options saved before the start, as a user's earlier session would have left them.</summary>
    Friend Function SavedOptions() As GALRARIX.Options.OptionStore
        Registry.CurrentUser.DeleteSubKeyTree("Software\" & cProgramName, False)
        Dim oStore As New GALRARIX.Options.OptionStore
        oStore.Text(cTTeamsFile) = TeamsFilePath
        oStore.Text(cTSortAnimationEnabled) = "0"
        Return oStore
    End Function

    Friend Function MakeTeams(ByVal ParamArray Names() As String) As TeamList
        Dim oTeams As New TeamList
        For i As Integer = 0 To Names.Length - 1
            Dim oTeam As New Team
            oTeam.Name = Names(i)
            oTeam.BuzzInKey = Keys.D5 + i
            oTeams.Add(oTeam)
        Next
        Return oTeams
    End Function

    ''' <summary>Starts the display with these options and teams and continues past the splash.</summary>
    Friend Function StartProgram(ByVal Options As GALRARIX.Options.OptionStore, ByVal Teams As TeamList) As frmScoreboard
        Options.SaveToRegistry(cProgramName)
        If Teams Is Nothing Then
            IO.File.Delete(TeamsFilePath)
        Else
            SaveTeamsToFile(TeamsFilePath, Teams)
        End If
        SBOptions = New GALRARIX.Options.OptionStore
        SBTeams = New TeamList
        ' Windows Forms timers tick on the thread that made them, and each test may run on another.
        If m_oDialogTimer IsNot Nothing Then m_oDialogTimer.Dispose()
        m_oActedOn.Clear()
        m_oDialogTimer = New Timer
        m_oDialogTimer.Interval = 50
        m_oDialogTimer.Start()
        OnDialog(Sub(f) ClickButton(f, "Continue"))
        Dim oForm As frmScoreboard = My.MyProject.Forms.frmScoreboard
        oForm.Show()
        WaitFor(Function() m_oDialogActions.Count = 0 AndAlso Not My.MyProject.Forms.frmSplash.Visible)
        Return oForm
    End Function

    Friend Sub StopProgram()
        For Each oForm As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
            oForm.Close()
        Next
        My.MyProject.Forms.frmSplash = Nothing
        My.MyProject.Forms.frmScoreboard = Nothing
        My.MyProject.Forms.frmController = Nothing
        Application.DoEvents()
        m_oDialogActions.Clear()
        DialogTexts.Clear()
    End Sub

    Friend Sub OnDialog(ByVal DoThis As Action(Of Form))
        m_oDialogActions.Enqueue(DoThis)
    End Sub

    ''' <summary>
    ''' Gives the topmost modal dialog the next action, posted so the timer is free again when the
    ''' action opens a dialog of its own. A dialog left open with no action is closed after a
    ''' while, so a test fails instead of hanging the run.
    ''' </summary>
    Private Sub m_oDialogTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_oDialogTimer.Tick
        Dim oDialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If oDialog Is Nothing Then
            m_oUnanswered.Reset()
            m_oActedOn.Clear()
        ElseIf m_oActedOn.Contains(oDialog) OrElse m_oDialogActions.Count = 0 Then
            m_oUnanswered.Start()
            If m_oUnanswered.Elapsed.TotalSeconds > 5 Then
                DialogTexts.Add("Unanswered: " & oDialog.Text)
                oDialog.Close()
            End If
        Else
            m_oUnanswered.Reset()
            m_oActedOn.Add(oDialog)
            ' Mono's message box draws its text itself, keeping it in a field.
            Dim oMessage As Reflection.FieldInfo = oDialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            DialogTexts.Add(oDialog.Text & ": " & If(oMessage Is Nothing, "", oMessage.GetValue(oDialog) & " ") & AllText(oDialog))
            oDialog.BeginInvoke(m_oDialogActions.Dequeue(), oDialog)
        End If
    End Sub

    ''' <summary>A key pressed by the user in a key selector.</summary>
    Friend Sub PressKeyIn(ByVal TheSelect As GALRARIX.Options.KeySelect, ByVal TheKey As Keys)
        GetType(GALRARIX.Options.KeySelect).GetMethod("UserPressedKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(TheSelect, New Object() {TheKey})
    End Sub

    Friend Function AllControls(ByVal Parent As Control) As List(Of Control)
        Dim oAll As New List(Of Control)
        For Each oChild As Control In Parent.Controls
            oAll.Add(oChild)
            oAll.AddRange(AllControls(oChild))
        Next
        Return oAll
    End Function

    Private Function AllText(ByVal Parent As Control) As String
        Dim sText As String = ""
        For Each oChild As Control In Parent.Controls
            sText &= oChild.Text & " " & AllText(oChild)
        Next
        Return sText
    End Function

    ''' <summary>Clicks the button whose caption (without the access-key ampersand) is Caption.</summary>
    Friend Sub ClickButton(ByVal Parent As Control, ByVal Caption As String)
        For Each oChild As Control In Parent.Controls
            If TypeOf oChild Is Button AndAlso oChild.Text.Replace("&", "") = Caption Then
                DirectCast(oChild, Button).PerformClick()
                Exit Sub
            End If
            ClickButton(oChild, Caption)
        Next
    End Sub

    ''' <summary>Runs the message loop until the condition holds; fails after the time allowed.</summary>
    Friend Sub WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Double = 10)
        Dim oWatch As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        While Not Condition()
            If oWatch.Elapsed.TotalSeconds > Seconds Then Throw New TimeoutException("condition not met; actions left " & m_oDialogActions.Count & "; dialogs: " & String.Join(" | ", DialogTexts) & "; open: " & String.Join(",", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name & If(f.Modal, "(modal)", "") & If(f.Visible, "(visible)", ""))))
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Friend Sub Press(ByVal TheForm As frmScoreboard, ByVal TheKey As Keys)
        TheForm.frmScoreboard_KeyDown(TheForm, New KeyEventArgs(TheKey))
        TheForm.frmScoreboard_KeyUp(TheForm, New KeyEventArgs(TheKey))
        Application.DoEvents()
    End Sub

    ''' <summary>The display's team panels in entry order.</summary>
    Friend Function Panels(ByVal TheForm As frmScoreboard) As List(Of TeamPanelDisplay)
        Return TheForm.tlpTeams.Controls.OfType(Of TeamPanelDisplay)().ToList()
    End Function
End Module
