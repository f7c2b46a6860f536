''' <summary>
''' The team panel rules the display rests on: one handler keeps a team's panels and score in
''' step, and a panel lays out its name, picture and score per the options.
''' </summary>
Public Class PanelTests
    ''' <summary>
    ''' Only the two locations vary; name height, font and score maximum are fixed, so layout
    ''' differences in the tests come from placement alone.
    ''' </summary>
    Private Shared Function PanelOptions(ByVal NameAt As TeamNameLocationEnum, ByVal PictureAt As TeamPictureLocationEnum) As TeamPanelOptions
        Dim oOptions As New TeamPanelOptions
        oOptions.TeamNameLocation = NameAt
        oOptions.TeamPictureLocation = PictureAt
        oOptions.TeamNameHeight = 50
        oOptions.TeamNameFont = New Font("Arial", 12)
        oOptions.ScoreMaxValue = 99
        Return oOptions
    End Function

    <Fact>
    Public Sub HandlerKeepsEveryPanelOfItsTeamInStep()
        ' TeamList indexes start at 1, so this is the only team made.
        Dim oOwls = MakeTeams("Owls")(1)
        oOwls.Score = "3"
        oOwls.Picture = IO.Path.Combine(IO.Path.GetTempPath(), "scoreboard-tests.png")
        ' A real 4 by 4 image on disk lets the test tell the loaded picture from the placeholder
        ' by its width.
        Dim oBitmap As New Bitmap(4, 4)
        oBitmap.Save(oOwls.Picture)
        Dim oHandler As New TeamPanelHandler(oOwls, New GALRARIX.Handlers.NumberHandler)
        oHandler.Score = oOwls.Score
        Dim oFirst As New TeamPanelDisplay, oSecond As New TeamPanelDisplay
        oHandler.AddPanel(oFirst)
        oHandler.AddPanel(oSecond)
        Assert.Equal("Owls", oSecond.TeamName)
        Assert.Equal("3", oSecond.ScoreNumber.Text)
        ' The picture loads in the background, the placeholder first.
        WaitFor(Function() oSecond.picPicture.Image IsNot Nothing AndAlso oSecond.picPicture.Image.Width = 4)

        ' Setting the score through the handler writes it to the team and to each panel still
        ' attached.
        oHandler.Score = "7"
        Assert.Equal("7", oOwls.Score)
        Assert.Equal("7", oFirst.ScoreNumber.Text)

        ' A removed panel keeps its last score, 7, while the one still attached follows to 8, also
        ' after the score handler is swapped.
        oHandler.RemovePanel(oFirst)
        oHandler.ScoreHandler = New GALRARIX.Handlers.NumberHandler
        oHandler.Score = "8"
        Assert.Equal("7", oFirst.ScoreNumber.Text)
        Assert.Equal("8", oSecond.ScoreNumber.Text)
        Assert.False(oHandler.ContainsPanel(oFirst))

        ' A new team for the same place brings its own name and score.
        Dim oLarks = MakeTeams("Larks")(1)
        oLarks.Score = "2"
        ' Swapping in another team redraws the attached panel with that team's name and score,
        ' leaves Owls at 8 and clears the picture, since Larks has none.
        oHandler.TeamInfo = oLarks
        Assert.Equal("Larks", oSecond.TeamName)
        Assert.Equal("2", oSecond.ScoreNumber.Text)
        Assert.Equal("8", oOwls.Score)
        Assert.Null(oSecond.picPicture.Image)
    End Sub

    <Fact>
    Public Sub PanelPlacesNameAndPictureAroundTheScore()
        Dim oPanel As New TeamPanelDisplay, oTwin As New TeamPanelDisplay
        Dim oHost As New Form
        oHost.Controls.AddRange({oPanel, oTwin})
        oHost.Show()
        oPanel.TeamName = "Owls"
        oPanel.PanelOptions = PanelOptions(TeamNameLocationEnum.Above, TeamPictureLocationEnum.Left)
        ' Fitted into 400 by 300, the name goes above the score and the picture to its left.
        oPanel.FitInAvailableSize(New Size(400, 300))
        Assert.True(oPanel.lblName.Visible AndAlso oPanel.lblName.Bottom <= oPanel.ScoreNumber.Top)
        Assert.True(oPanel.picPicture.Visible AndAlso oPanel.picPicture.Right <= oPanel.ScoreNumber.Left)

        ' New options re-lay the panel without another fit; with no picture the score starts at
        ' the left edge.
        oPanel.PanelOptions = PanelOptions(TeamNameLocationEnum.Below, TeamPictureLocationEnum.None)
        Assert.True(oPanel.lblName.Top >= oPanel.ScoreNumber.Bottom)
        Assert.False(oPanel.picPicture.Visible)
        Assert.Equal(0, oPanel.ScoreNumber.Left)

        oTwin.PanelOptions = PanelOptions(TeamNameLocationEnum.None, TeamPictureLocationEnum.None)
        Assert.False(oTwin.lblName.Visible)
        ' The twin shows no name yet takes the first panel's size and score font size.
        oTwin.MatchSizeToOtherPanel(oPanel)
        Assert.Equal(oPanel.Size, oTwin.Size)
        Assert.Equal(oPanel.ScoreNumber.FontSize, oTwin.ScoreNumber.FontSize)
        oHost.Dispose()
    End Sub
End Class
