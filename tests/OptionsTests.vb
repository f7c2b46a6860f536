Imports Microsoft.Win32

''' <summary>
''' The options dialog as the program opens it: settings, keys, the teams editor and printing.
''' </summary>
Public Class OptionsTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test and disposes it afterwards, so StopProgram runs
    ''' after every test here, closing the program's forms and emptying the dialog queue and texts
    ''' before the next test starts its own program.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        StopProgram()
    End Sub

    Private Shared Function SavedText(ByVal Name As String) As Object
        ' Reads the raw value the program wrote under its Options\Text registry key, so a test can
        ' check what was saved and not only what SBOptions holds; if the key is absent, OpenSubKey
        ' returns Nothing and the GetValue call throws.
        Return Registry.CurrentUser.OpenSubKey("Software\" & cProgramName & "\Options\Text").GetValue(Name)
    End Function

    ''' <summary>Opens the dialog from the display, does the edits, then presses Button.</summary>
    Private Shared Sub EditOptions(ByVal TheForm As frmScoreboard, ByVal Edit As Action(Of frmOptions), ByVal Button As String, ByVal ParamArray Answers() As String)
        ' Every action is queued before ShowOptions, because that call opens the dialog modally
        ' and returns only once it closes; the harness timer hands queued actions to modal dialogs
        ' in order, so the first goes to the options dialog and each answer to the next message
        ' box it raises.
        OnDialog(Sub(f)
                     Edit(DirectCast(f, frmOptions))
                     ClickButton(f, Button)
                 End Sub)
        For Each sAnswer As String In Answers
            OnDialog(Sub(f) ClickButton(f, sAnswer))
        Next
        TheForm.ShowOptions()
    End Sub

    <Fact>
    Public Sub OkStoresTheSettingsAndBothWindowsTakeThemCancelDropsThem()
        Dim oForm = StartProgram(SavedOptions(), MakeTeams("Owls"))
        ' The same edits serve both runs, so only the closing button differs between them.
        Dim oChange As Action(Of frmOptions) = Sub(f)
                                                    f.nudClockSize.Value = 40
                                                    f.optClockLocationBelow.Checked = True
                                                    f.tsScoreboardTitle.SelectedText = "Cup"
                                                End Sub
        ' Cancel leaves the stored clock size and the display's clock place as they were before
        ' the edits, 25 and above.
        EditOptions(oForm, oChange, "Cancel")
        Assert.Equal("25", SBOptions.Text(cTClockSize))
        Assert.Equal(ClockLocationEnum.Above, oForm.ClockLocation())

        ' After OK the new size is stored, the location is written to the registry as "2", the
        ' clock panel sits below the team area and the title label shows the new text.
        EditOptions(oForm, oChange, "OK")
        Assert.Equal("40", SBOptions.Text(cTClockSize))
        Assert.Equal("2", SavedText(cTClockLocation))
        Assert.True(oForm.pnlClock.Top > oForm.pnlTeamArea.Top)
        Assert.Equal("Cup", oForm.lblScoreboardTitle.Text)
    End Sub

    <Fact>
    Public Sub KeysTakenTwiceAreGrabbedOnlyWhenTheUserSaysYes()
        ' MakeTeams gives the only team, Owls, the key D5, so giving D5 to Clear takes it from a
        ' team. The three answers go in turn to the message boxes these presses raise; the outcome
        ' is Horn holding B taken from Buzzer, Clear holding D5 and Owls left with no buzz-in key.
        Dim oForm = StartProgram(SavedOptions(), MakeTeams("Owls"))
        EditOptions(oForm, Sub(f)
                               PressKeyIn(f.ksHorn, Keys.F1)
                               PressKeyIn(f.ksHorn, Keys.B)
                               PressKeyIn(f.ksHorn, Keys.B)
                               PressKeyIn(f.ksClear, Keys.D5)
                           End Sub, "OK", "No", "Yes", "Yes")

        ' Entries 0 and 1 are the splash and the options dialog, so the question about Buzzer must
        ' be among the two boxes that followed.
        Assert.Contains("grab the key from Buzzer", DialogTexts(2) & DialogTexts(3))
        Assert.Equal(Keys.B, SBOptions.Key(cKHorn))
        Assert.Equal(Keys.None, SBOptions.Key(cKBuzzer))
        Assert.Equal(Keys.D5, SBOptions.Key(cKClear))
        Assert.Equal(Keys.None, SBTeams(1).BuzzInKey)
    End Sub

    <Fact>
    Public Sub TeamsEditedInTheGridReachTheTeamsTheFileAndTheDisplay()
        ' Owls and Larks get D5 and D6. The new Eagles row is given Larks' key D6 and then moved
        ' above Larks, making the order Owls, Eagles, Larks, Kites, Rooks; the queued Yes answers
        ' the question about taking D6 from Larks.
        Dim oForm = StartProgram(SavedOptions(), MakeTeams("Owls", "Larks"))
        OnDialog(Sub(f)
                     Dim oOptions = DirectCast(f, frmOptions)
                     With oOptions.dgvTeams
                         Dim oRow = .Rows(.Rows.Add())
                         oRow.Cells("colTeamEnabled").Value = True
                         oRow.Cells("colTeamName").Value = "Eagles"
                         ' The colour and key edits below land on Eagles, the current row, as the
                         ' checks on the second team show.
                         .CurrentCell = oRow.Cells("colTeamName")
                     End With
                     oOptions.chkUseTeamColors.Checked = True
                     oOptions.csTeamColor.SelectedColor = Color.Blue
                     PressKeyIn(oOptions.ksTeamBuzzInKey, Keys.D6)
                     oOptions.btnTeamsMoveUp.PerformClick()
                     ' New rows whose colour is left as the box shows it keep that colour.
                     With oOptions.dgvTeams
                         For Each sName In {"Kites", "Rooks"}
                             Dim oRow = .Rows(.Rows.Add())
                             oRow.Cells("colTeamName").Value = sName
                             .CurrentCell = oRow.Cells("colTeamName")
                         Next
                     End With
                     ' A key Mono knows by no code (Keys.None) clashes with no team, not with Kites' unset key.
                     PressKeyIn(oOptions.ksTeamBuzzInKey, Keys.None)
                     ClickButton(f, "OK")
                 End Sub)
        OnDialog(Sub(f) ClickButton(f, "Yes"))
        ' Opens the options dialog and returns once it and the answered question have closed.
        oForm.LaunchOptionsTeams()

        Assert.Contains("grab the key from Larks Buzz In Key", DialogTexts.Last())
        ' The teams are read back from the file so the same checks run on the saved list as on
        ' SBTeams; indexes start at 1.
        Dim oSaved = LoadTeamsFromFile(TeamsFilePath)
        For Each oTeams In {SBTeams, oSaved}
            Assert.Equal("Eagles", oTeams(2).Name)
            Assert.Equal(Keys.D6, oTeams(2).BuzzInKey)
            Assert.Equal(Keys.None, oTeams(3).BuzzInKey)
            Assert.Equal(Color.Blue.ToArgb, oTeams(2).TeamColor.ToArgb)
            Assert.Equal(Color.White.ToArgb, oTeams(5).TeamColor.ToArgb)
            Assert.True(oTeams.UseTeamColors)
        Next
        ' Kites and Rooks were never ticked as enabled, so only three panels appear, in the moved
        ' order.
        Assert.Equal({"Owls", "Eagles", "Larks"}, Panels(oForm).Select(Function(p) p.TeamName).ToArray())
    End Sub

    <Fact>
    Public Sub SelectedRowsMoveTogetherAndAreRemovedTogether()
        ' Selecting A and C and moving down gives B, A, D, C; C now sits last, so Move Down is
        ' disabled, and removing the two selected rows leaves B and D.
        Dim oForm = StartProgram(SavedOptions(), MakeTeams("A", "B", "C", "D"))
        ' Starts True so the False assertion can pass only if the dialog action really ran.
        Dim bCanMoveDown As Boolean = True
        OnDialog(Sub(f)
                     Dim oOptions = DirectCast(f, frmOptions)
                     With oOptions.dgvTeams
                         .ClearSelection()
                         .Rows(0).Cells("colTeamName").Selected = True
                         .Rows(2).Cells("colTeamName").Selected = True
                     End With
                     oOptions.btnTeamsMoveDown.PerformClick()
                     bCanMoveDown = oOptions.btnTeamsMoveDown.Enabled
                     oOptions.btnTeamsRemoveSelected.PerformClick()
                     ClickButton(f, "OK")
                 End Sub)
        ' One Yes is queued for the question the edits raise before the dialog closes.
        OnDialog(Sub(f) ClickButton(f, "Yes"))
        oForm.LaunchOptionsTeams()

        Assert.False(bCanMoveDown)
        Assert.Equal({"B", "D"}, SBTeams.Cast(Of Team).Select(Function(t) t.Name).ToArray())
    End Sub

    <Fact>
    Public Sub ControlScreenOptionIsRefusedByTheLicenceCheck()
        Dim oForm = StartProgram(SavedOptions(), Nothing)
        ' CheckBox has no PerformClick, so its protected OnClick is called through reflection as a
        ' user's click would.
        EditOptions(oForm, Sub(f) GetType(CheckBox).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.chkShowControlScreen, New Object() {EventArgs.Empty}), "OK")
        ' The test expects the option still stored as "0" and no controller window opened.
        Assert.Equal("0", SBOptions.Text(cTShowControlScreen))
        Assert.Empty(Application.OpenForms.OfType(Of frmController)())
    End Sub

    <Fact>
    Public Sub PrintSendsTheDialogsClientAreaToTheChosenPrinter()
        Dim oForm = StartProgram(SavedOptions(), Nothing)
        ' A new GUID name keeps each run's print file apart.
        Dim sFile As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".ps")
        Dim oOptions As frmOptions = Nothing
        ' Pressing Print opens the print dialog modally inside this action; because actions are
        ' posted, the timer hands the second action to that dialog, and Cancel on the options
        ' dialog runs only after the print dialog has closed.
        OnDialog(Sub(f)
                     ' Kept outside the lambda so the second action can reach the options form's
                     ' print dialog settings.
                     oOptions = DirectCast(f, frmOptions)
                     oOptions.btnPrintForm.PerformClick()
                     ClickButton(f, "Cancel")
                 End Sub)
        OnDialog(Sub(f)
                     oOptions.PrintDialog1.PrinterSettings.PrintFileName = sFile
                     ' The print dialog's Print to file box is found by its caption, ignoring the
                     ' access-key ampersand.
                     For Each oBox In AllControls(f).OfType(Of CheckBox)()
                         If oBox.Text.Replace("&", "") = "Print to file" Then oBox.Checked = True
                     Next
                     ClickButton(f, "OK")
                 End Sub)
        oForm.ShowOptions()

        ' The page comes out landscape (wider than high), with the form's picture on it.
        Dim sPrinted As String = IO.File.ReadAllText(sFile)
        ' The %%DocumentMedia line of the PostScript output gives page width then height in
        ' points; landscape means the first number is the larger.
        Dim oMedia = Text.RegularExpressions.Regex.Match(sPrinted, "%%DocumentMedia: \S+ (\d+) (\d+)")
        Assert.True(CInt(oMedia.Groups(1).Value) > CInt(oMedia.Groups(2).Value))
        Assert.Contains("image", sPrinted)
    End Sub
End Class
