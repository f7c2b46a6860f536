Imports Microsoft.Win32

''' <summary>
''' The options dialog as the program opens it: settings, keys, the teams editor and printing.
''' </summary>
Public Class OptionsTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        StopProgram()
    End Sub

    Private Shared Function SavedText(ByVal Name As String) As Object
        Return Registry.CurrentUser.OpenSubKey("Software\" & cProgramName & "\Options\Text").GetValue(Name)
    End Function

    ''' <summary>Opens the dialog from the display, does the edits, then presses Button.</summary>
    Private Shared Sub EditOptions(ByVal TheForm As frmScoreboard, ByVal Edit As Action(Of frmOptions), ByVal Button As String, ByVal ParamArray Answers() As String)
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
        Dim oChange As Action(Of frmOptions) = Sub(f)
                                                    f.nudClockSize.Value = 40
                                                    f.optClockLocationBelow.Checked = True
                                                    f.tsScoreboardTitle.SelectedText = "Cup"
                                                End Sub
        EditOptions(oForm, oChange, "Cancel")
        Assert.Equal("25", SBOptions.Text(cTClockSize))
        Assert.Equal(ClockLocationEnum.Above, oForm.ClockLocation())

        EditOptions(oForm, oChange, "OK")
        Assert.Equal("40", SBOptions.Text(cTClockSize))
        Assert.Equal("2", SavedText(cTClockLocation))
        Assert.True(oForm.pnlClock.Top > oForm.pnlTeamArea.Top)
        Assert.Equal("Cup", oForm.lblScoreboardTitle.Text)
    End Sub

    <Fact>
    Public Sub KeysTakenTwiceAreGrabbedOnlyWhenTheUserSaysYes()
        Dim oForm = StartProgram(SavedOptions(), MakeTeams("Owls"))
        EditOptions(oForm, Sub(f)
                               PressKeyIn(f.ksHorn, Keys.F1)
                               PressKeyIn(f.ksHorn, Keys.B)
                               PressKeyIn(f.ksHorn, Keys.B)
                               PressKeyIn(f.ksClear, Keys.D5)
                           End Sub, "OK", "No", "Yes", "Yes")

        Assert.Contains("grab the key from Buzzer", DialogTexts(2) & DialogTexts(3))
        Assert.Equal(Keys.B, SBOptions.Key(cKHorn))
        Assert.Equal(Keys.None, SBOptions.Key(cKBuzzer))
        Assert.Equal(Keys.D5, SBOptions.Key(cKClear))
        Assert.Equal(Keys.None, SBTeams(1).BuzzInKey)
    End Sub
End Class
