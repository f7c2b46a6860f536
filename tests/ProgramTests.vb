Imports Microsoft.Win32

''' <summary>
''' The jobs of the display window, through the program as it starts: one test a job.
''' </summary>
Public Class ProgramTests
    Implements IDisposable

    ''' <summary>
    ''' Runs after each test, as xUnit disposes every test-class instance, so the next test starts
    ''' with no forms open and an empty dialog queue.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        StopProgram()
    End Sub

    ''' <summary>
    ''' Scores of the display's panels in entry order, joined with commas, as in "0,5,0".
    ''' </summary>
    Private Shared Function LedTexts(ByVal TheForm As frmScoreboard) As String
        Return String.Join(",", Panels(TheForm).Select(Function(p) p.ScoreNumber.Text))
    End Function

    <Fact>
    Public Sub StartShowsTheSplashOverTheDisplayWithSavedOptionsAndTeams()
        Dim oOptions = SavedOptions()
        oOptions.Text(cTScoreboardTitle) = "Quiz Night"
        Dim oTeams = MakeTeams("Owls", "Larks", "Hawks")
        ' Hawks stays in the teams but not in use, so SBTeams still counts three while only two
        ' panels are made.
        oTeams(3).Use = False
        Dim oForm = StartProgram(oOptions, oTeams)

        ' The first dialog the harness answered is the splash.
        Assert.Contains("Team Scoreboard", DialogTexts(0))
        Assert.Equal("Quiz Night", oForm.lblScoreboardTitle.Text)
        Assert.Equal(3, SBTeams.Count)
        Assert.Equal({"Owls", "Larks"}, Panels(oForm).Select(Function(p) p.TeamName).ToArray())
        ' The test expects the registry to hold "False" for this flag once the start is over.
        Assert.Equal("False", Registry.CurrentUser.OpenSubKey("Software\" & cProgramName & "\Options\Text").GetValue(cTShowHelpAfterSplash))
    End Sub

    <Fact>
    Public Sub WithNoTeamsTheLinkOpensTheTeamsTab()
        ' With no teams the file is deleted first, so the display shows its no-teams label and no
        ' panels.
        Dim oForm = StartProgram(SavedOptions(), Nothing)
        Assert.True(oForm.lblNoTeams.Visible)
        Assert.Empty(Panels(oForm))

        Dim sTab As String = Nothing
        OnDialog(Sub(f)
                     ' The tab is read inside the action, while the dialog is still open.
                     sTab = DirectCast(f, frmOptions).tcOptions.SelectedTab.Name
                     ClickButton(f, "Cancel")
                 End Sub)
        oForm.LaunchOptionsTeams()
        Assert.Equal("tpTeam", sTab)
    End Sub

    <Fact>
    Public Sub ScoreKeysChangeTheSelectedTeamOnEveryPanelAndInTheTeams()
        Dim oForm = StartProgram(SavedOptions(), MakeTeams("Owls", "Larks", "Hawks"))
        ' Focus starts on Hawks; Left moves to Larks. The expected texts follow from 1 adding one,
        ' 2 adding five and 3 taking one, so Larks gets 1 + 5 - 1 = 5, and SBTeams holds the same.
        Panels(oForm)(2).ScoreNumber.Focus()
        Press(oForm, Keys.Left)
        Press(oForm, Keys.D1)
        Press(oForm, Keys.D2)
        Press(oForm, Keys.D3)
        Assert.Equal("0,5,0", LedTexts(oForm))
        Assert.Equal("5", SBTeams(2).Score)

        ' Page Down moves on to Hawks, which drops to -1; C clears it back to 0, and Right wraps
        ' round to Owls, which 1 raises to 1.
        Press(oForm, Keys.Next)
        Press(oForm, Keys.D3)
        Assert.Equal("0,5,-1", LedTexts(oForm))
        Press(oForm, Keys.C)
        Press(oForm, Keys.Right)
        Press(oForm, Keys.D1)
        Assert.Equal("1,5,0", LedTexts(oForm))
    End Sub

    <Fact>
    Public Sub PeriodClockCountsDownToItsEndAndResets()
        Dim oOptions = SavedOptions()
        ' A two-second period lets the countdown finish within the wait; R puts the full length
        ' back.
        oOptions.Time(cTPeriodLength) = TimeSpan.FromSeconds(2)
        Dim oForm = StartProgram(oOptions, Nothing)
        Assert.Equal("00:02", oForm.ledtPeriodTime.Text)

        Press(oForm, Keys.Space)
        Assert.True(oForm.hPeriodTime.Running)
        WaitFor(Function() Not oForm.hPeriodTime.Running, 5)
        Assert.Equal("00:00", oForm.ledtPeriodTime.Text)

        Press(oForm, Keys.R)
        Assert.Equal("00:02", oForm.ledtPeriodTime.Text)
    End Sub

    <Fact>
    Public Sub ClockSwitchShowsTheTimeOfDayAndBack()
        Dim oForm = StartProgram(SavedOptions(), Nothing)
        ' G swaps the clock to the time of day in hours and minutes, and pressing it again returns
        ' to the period clock at 20:00.
        Press(oForm, Keys.G)
        Assert.Equal(Now.ToString("HH:mm"), oForm.ledtPeriodTime.Text)
        Press(oForm, Keys.G)
        Assert.Equal("20:00", oForm.ledtPeriodTime.Text)
    End Sub

    <Fact>
    Public Sub TimeoutHaltsThePeriodAndCountsItsOwnLength()
        Dim oOptions = SavedOptions()
        ' Space starts the period and T a one-second timeout: the period stops and the clock shows
        ' the timeout's length. When the timeout ends its label hides and the period clock
        ' returns, still stopped; a second T during a timeout ends it.
        oOptions.Time(cTTimeOutLength) = TimeSpan.FromSeconds(1)
        Dim oForm = StartProgram(oOptions, Nothing)
        Press(oForm, Keys.Space)
        Press(oForm, Keys.T)
        Assert.True(oForm.lblTimeout.Visible)
        Assert.False(oForm.hPeriodTime.Running)
        Assert.Equal("00:01", oForm.ledtPeriodTime.Text)

        WaitFor(Function() Not oForm.lblTimeout.Visible, 4)
        Assert.Equal("20:00", oForm.ledtPeriodTime.Text)
        Assert.False(oForm.hPeriodTime.Running)

        Press(oForm, Keys.T)
        Press(oForm, Keys.T)
        Assert.False(oForm.lblTimeout.Visible)
    End Sub

    <Fact>
    Public Sub BuzzerPlaysWhileItsKeyIsHeld()
        Dim oForm = StartProgram(SavedOptions(), Nothing)
        ' The private player field is read through reflection: a repeated key-down, as key repeat
        ' sends, must keep the same player, and key-up must release it.
        Dim oPlayerField = GetType(frmScoreboard).GetField("m_oBuzzerPlayer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        oForm.frmScoreboard_KeyDown(oForm, New KeyEventArgs(Keys.B))
        Dim oPlayer = oPlayerField.GetValue(oForm)
        Assert.NotNull(oPlayer)
        oForm.frmScoreboard_KeyDown(oForm, New KeyEventArgs(Keys.B))
        Assert.Same(oPlayer, oPlayerField.GetValue(oForm))
        Threading.Thread.Sleep(300) ' held as a hand holds it: Mono's looping play starts on another thread
        oForm.frmScoreboard_KeyUp(oForm, New KeyEventArgs(Keys.B))
        Assert.Null(oPlayerField.GetValue(oForm))
    End Sub

    <Fact>
    Public Sub SortPlacesTeamsByScore()
        Dim oOptions = SavedOptions()
        ' Layout 1 with one row puts all three teams in a single row. Scores become Owls 1, Larks
        ' 5, Hawks 2, so sorting highest first puts Larks in column 0, Hawks in 1 and Owls in 2.
        oOptions.Text(cTLayoutOption) = "1"
        oOptions.Text(cTLayoutRows) = "1"
        Dim oForm = StartProgram(oOptions, MakeTeams("Owls", "Larks", "Hawks"))
        Panels(oForm)(0).ScoreNumber.Focus()
        Press(oForm, Keys.D1)
        Press(oForm, Keys.Right) : Press(oForm, Keys.D2)
        Press(oForm, Keys.Right) : Press(oForm, Keys.D1) : Press(oForm, Keys.D1)
        Press(oForm, Keys.S)
        ' The column of each panel, taken in entry order.
        Dim oColumns = Panels(oForm).Select(Function(p) oForm.tlpTeams.GetCellPosition(p).Column).ToArray()
        Assert.Equal({2, 0, 1}, oColumns)
    End Sub

    <Fact>
    Public Sub NewGameAsksThenClearsScoresClockAndRounds()
        Dim oForm = StartProgram(SavedOptions(), MakeTeams("Owls", "Larks"))
        ' Owls gets 5, the clock starts and Z is pressed; No to the new-game question keeps
        ' everything, while Yes clears the scores, stops and resets the clock, and leaves the team
        ' table visible.
        Panels(oForm)(0).ScoreNumber.Focus()
        Press(oForm, Keys.D2)
        Press(oForm, Keys.Space)
        Press(oForm, Keys.Z)
        OnDialog(Sub(f) ClickButton(f, "No"))
        Press(oForm, Keys.N)
        Assert.Equal("5,0", LedTexts(oForm))

        OnDialog(Sub(f) ClickButton(f, "Yes"))
        Press(oForm, Keys.N)
        Assert.Equal("0,0", LedTexts(oForm))
        Assert.False(oForm.hPeriodTime.Running)
        Assert.Equal("20:00", oForm.ledtPeriodTime.Text)
        Assert.True(oForm.tlpTeams.Visible)
    End Sub

    <Fact>
    Public Sub BuzzInRecordsTeamsInOrderUpToTheCount()
        Dim oOptions = SavedOptions()
        ' Owls, Larks and Hawks have keys D5, D6 and D7. The D6 before Z is not listed; after Z,
        ' Hawks and then Larks are recorded, the repeated D7 adds nothing and Owls' D5 comes after
        ' the count of two is reached.
        oOptions.Text(cTBuzzInTeamCount) = "2"
        Dim oForm = StartProgram(oOptions, MakeTeams("Owls", "Larks", "Hawks"))
        Press(oForm, Keys.D6)
        Press(oForm, Keys.Z)
        Press(oForm, Keys.D7)
        Press(oForm, Keys.D7)
        Press(oForm, Keys.D6)
        Press(oForm, Keys.D5)
        Assert.Matches("^1\. Hawks\s+2\. Larks$", oForm.lblBuzzIn.Text)
        Assert.False(oForm.tlpTeams.Visible)

        ' The 1 goes to Hawks, first in the list, and D brings the team table back.
        Press(oForm, Keys.D1)
        Assert.Equal("0,0,1", LedTexts(oForm))
        Press(oForm, Keys.D)
        Assert.True(oForm.tlpTeams.Visible)
    End Sub

    <Fact>
    Public Sub ControlScreenShowsAndScoresTheSameTeams()
        Dim oOptions = SavedOptions()
        oOptions.Text(cTShowControlScreen) = "1"
        oOptions.Text(cTScoreboardTitle) = "Finals"
        oOptions.Text(cTControlLayoutMatchesDisplay) = "1"
        ' The control screen opens at start; its team table is the second control of its team
        ' area.
        Dim oForm = StartProgram(oOptions, MakeTeams("Owls", "Larks"))
        Dim oController = Application.OpenForms.OfType(Of frmController)().Single()
        Assert.True(oController.Visible)
        Assert.Equal("Finals", oController.lblScoreboardTitle.Text)
        Dim oControlPanels = oController.pnlTeamArea.Controls(1).Controls.OfType(Of TeamPanelDisplay)().ToList()
        Assert.Equal(2, oControlPanels.Count)

        ' Next Team moves the control screen's selection to Larks; a key from the control screen
        ' passed to the display's handler then adds five there, on both screens.
        oControlPanels(0).ScoreNumber.Focus()
        oController.btnNextTeamScore.PerformClick()
        oForm.frmScoreboard_KeyDown(oController, New KeyEventArgs(Keys.D2))
        Assert.Equal("5", oControlPanels(1).ScoreNumber.Text)
        Assert.Equal("0,5", LedTexts(oForm))

        ' A display made tall puts its teams in a column, and the control screen follows.
        oForm.Size = New Size(300, 900)
        Application.DoEvents()
        ' Cell positions read column,row: in the tall window the second team is at column 0, row 1
        ' on both screens.
        Assert.Equal("0,1", oForm.tlpTeams.GetCellPosition(Panels(oForm)(1)).ToString())
        Assert.Equal("0,1", DirectCast(oControlPanels(1).Parent, TableLayoutPanel).GetCellPosition(oControlPanels(1)).ToString())

        ' Typed times are taken when each box is left without Enter, the second time too: Mono
        ' then drops a lone edit.
        Dim oTyping = AllControls(oController.tsPeriodTime).OfType(Of TextBox)().ToList()
        ' The second and third text boxes of the time selector take minutes and seconds; the
        ' expected clock text pads the minute, so 1:30 reads 01:30.
        For Each sTime In {"1:30", "2:15"}
            oTyping(1).Focus()
            oTyping(1).Text = sTime.Split(":"c)(0)
            oTyping(2).Focus()
            oTyping(2).Text = sTime.Split(":"c)(1)
            oController.btnSetTime.Focus()
            oController.btnSetTime.PerformClick()
            Assert.Equal("0" & sTime, oForm.ledtPeriodTime.Text)
        Next

        ' Closing the control screen closes the display too.
        oController.Close()
        WaitFor(Function() oForm.IsDisposed)
    End Sub

    <Fact>
    Public Sub DisplayGoesWhereTheOptionsPutItAndSavesItsPlace()
        Dim oOptions = SavedOptions()
        ' With a set position the display opens at exactly these bounds; F11 fills the screen and
        ' a second F11 restores them, and closing stores the width under the Windows\Display key.
        oOptions.Text(cTSetDisplayPosition) = "1"
        oOptions.Text(cTDisplayX) = "40"
        oOptions.Text(cTDisplayY) = "30"
        oOptions.Text(cTDisplayWidth) = "500"
        oOptions.Text(cTDisplayHeight) = "400"
        Dim oForm = StartProgram(oOptions, Nothing)
        Assert.Equal(New Rectangle(40, 30, 500, 400), oForm.Bounds)

        Press(oForm, Keys.F11)
        Assert.Equal(Screen.FromControl(oForm).Bounds, oForm.Bounds)
        Press(oForm, Keys.F11)
        Assert.Equal(New Rectangle(40, 30, 500, 400), oForm.Bounds)

        oForm.Close()
        Assert.Equal(500, Registry.CurrentUser.OpenSubKey("Software\" & cProgramName & "\Windows\Display").GetValue("Width"))

        ' With Save Window State on, the next start puts the window back where it was.
        Dim oNextStart As New GALRARIX.Options.OptionStore
        ' Built directly rather than through SavedOptions, which deletes the program's registry
        ' tree, so the place saved on closing is still there for this start.
        oNextStart.Text(cTSetDisplayPosition) = "0"
        oNextStart.Text(cTSaveWindowState) = "1"
        oNextStart.Text(cTTeamsFile) = TeamsFilePath
        Assert.Equal(New Rectangle(40, 30, 500, 400), StartProgram(oNextStart, Nothing).Bounds)
    End Sub

    <Fact>
    Public Sub HelpAndTheSplashLinkOpenTheirPagesInTheViewer()
        Dim oForm = StartProgram(SavedOptions(), Nothing)
        ' The help page in the output folder must exist and mention F2.
        Dim sHelp = IO.Path.Combine(Application.StartupPath, "Help", "TeamScoreboard.html")
        Assert.Contains("F2", IO.File.ReadAllText(sHelp))
        ' Under Mono, Windows Forms' help goes to the viewer that MONO_HELP_VIEWER names.
        Dim sViewer = IO.Path.Combine(IO.Path.GetTempPath(), "scoreboard-viewer.sh")
        Dim sSeen = sViewer & ".seen"
        IO.File.Delete(sSeen)
        ' The script set as viewer appends each argument it receives to a file the test polls;
        ' chmod makes it executable.
        IO.File.WriteAllText(sViewer, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & sSeen & """" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & sViewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", sViewer)
        Try
            Press(oForm, Keys.F1)
            WaitFor(Function() IO.File.Exists(sSeen) AndAlso IO.File.ReadAllText(sSeen).Contains(sHelp))
            Using oSplash As New frmSplash
                ' LinkLabel has no public way to click a link, so the protected OnLinkClicked is
                ' called through reflection; the viewer should then receive a web address.
                GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oSplash.lnkConfigureMultipleScreens, New Object() {New LinkLabelLinkClickedEventArgs(Nothing)})
            End Using
            WaitFor(Function() IO.File.ReadAllText(sSeen).Contains("http://"))
        Finally
            ' Cleared in Finally so later tests do not reach the script.
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub SortFillsColumnsFromTheChosenCornerInIncreasingOrder()
        Dim oOptions = SavedOptions()
        ' Layout 2 with two columns arranges the four teams in 2 by 2; sort direction 0,
        ' orientation 1 and start location 3 set the fill order checked below.
        oOptions.Text(cTLayoutOption) = "2"
        oOptions.Text(cTLayoutCols) = "2"
        oOptions.Text(cTSortDirection) = "0"
        oOptions.Text(cTSortOrientation) = "1"
        oOptions.Text(cTSortStartLocation) = "3"
        Dim oForm = StartProgram(oOptions, MakeTeams("A", "B", "C", "D"))
        Panels(oForm)(0).ScoreNumber.Focus()
        For Each eKey In {Keys.D3, Keys.Right, Keys.D2, Keys.Right, Keys.D1, Keys.Right, Keys.D3, Keys.D3}
            Press(oForm, eKey)
        Next
        Press(oForm, Keys.S)
        ' Scores A -1, B 5, C 1, D -2: lowest at the bottom right, then up that column.
        Dim oCells = Panels(oForm).Select(Function(p) oForm.tlpTeams.GetCellPosition(p).ToString()).ToArray()
        ' Cells read column,row: D, lowest, at 1,0's foot 1,1; A above it at 1,0; then C at the
        ' foot of column 0 and B, highest, above it at 0,0.
        Assert.Equal({"1,0", "0,0", "0,1", "1,1"}, oCells)
    End Sub

    <Fact>
    Public Sub ClockCountingUpStopsAtThePeriodLength()
        Dim oOptions = SavedOptions()
        ' Counting up, the clock starts at 00:00 and stops on reaching the one-second period.
        oOptions.ClockDirection(cDClockDirection) = GALRARIX.Timing.TimeKeeper.CountDirectionEnum.Up
        oOptions.Time(cTPeriodLength) = TimeSpan.FromSeconds(1)
        Dim oForm = StartProgram(oOptions, Nothing)
        Assert.Equal("00:00", oForm.ledtPeriodTime.Text)
        Press(oForm, Keys.Space)
        WaitFor(Function() Not oForm.hPeriodTime.Running, 4)
        Assert.Equal("00:01", oForm.ledtPeriodTime.Text)
    End Sub
End Class
