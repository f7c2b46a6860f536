Imports System.IO

''' <summary>
''' The teams file rules that the teams editor and the start rest on: TeamList's XML, and the
''' module's load, save and option helpers.
''' </summary>
Public Class TeamFileTests
    Private Shared Function MakeTeam(ByVal Name As String, ByVal Score As String) As Team
        Dim oTeam As New Team
        oTeam.Name = Name
        oTeam.Score = Score
        oTeam.BuzzInKey = Keys.Q
        oTeam.TeamColor = Color.FromArgb(255, 10, 20, 30)
        Return oTeam
    End Function

    <Fact>
    Public Sub TeamsSurviveTheFileWithScoresOnlyWhenAsked()
        Dim oTeams As New TeamList
        oTeams.UseTeamColors = True
        oTeams.Add(MakeTeam("Owls", "12"))
        oTeams.Add(MakeTeam("Larks", "-3"))
        ' The folder named by a new GUID does not exist yet, and the save below is still expected
        ' to succeed there.
        Dim sFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString(), "t.teams")

        Assert.True(SaveTeamsToFile(sFile, oTeams))
        Dim oRead As TeamList = LoadTeamsFromFile(sFile)
        Assert.Equal(2, oRead.Count)
        Assert.True(oRead.UseTeamColors)
        ' Team indexes start at 1, so index 2 is the second team added, and an index past the
        ' count gives Nothing instead of throwing.
        Assert.Equal("Larks", oRead(2).Name)
        Assert.Equal(Keys.Q, oRead(2).BuzzInKey)
        ' Colours are compared through ToArgb because Color equality also compares the colour's
        ' name, not just its channels.
        Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb, oRead(2).TeamColor.ToArgb)
        ' The file leaves scores out, so they read back as zero; a copy may keep them.
        Assert.Equal("0", oRead(1).Score)
        Assert.Equal("-3", oTeams.Clone(True)(2).Score)
        Assert.Null(oRead(3))

        ' A file with no whitespace between its elements loses no team and no field.
        oRead = New TeamList
        ' The whole document is a single line with no whitespace between elements, and team B
        ' carries only a name.
        Assert.True(oRead.FromXMLStream(New MemoryStream(Text.Encoding.UTF8.GetBytes( _
            "<Teams><Team><Name>A</Name><BuzzInKey>W</BuzzInKey></Team><Team><Name>B</Name></Team></Teams>"))))
        Assert.Equal("B", oRead(2).Name)
        Assert.Equal(Keys.W, oRead(1).BuzzInKey)
    End Sub

    <Fact>
    Public Sub BadTeamFilesAreTold()
        ' A missing file reads as Nothing, and a save that cannot be written returns False;
        ' neither throws.
        Assert.Null(LoadTeamsFromFile(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".teams")))
        Assert.False(SaveTeamsToFile("no-folder.teams", New TeamList))

        Dim oTeams As New TeamList
        Dim oStream As IO.Stream = New MemoryStream(Text.Encoding.UTF8.GetBytes( _
            "<Teams>" & vbLf & "<Team><Name>A</Name></Team>" & vbLf & "<Team><Name>B</Nam></Team>" & vbLf & "</Teams>"))
        Assert.False(oTeams.FromXMLStream(oStream))
        ' The read reports failure, yet team A, parsed before the bad element, stays in the list.
        Assert.Equal("A", oTeams(1).Name)
    End Sub

    <Fact>
    Public Sub OptionTextsReadAsTheDialogStoresThem()
        ' The style text is the numeric FontStyle value, so "3" is Bold (1) Or Italic (2), and a
        ' style name such as "Bold" falls back to Regular.
        Assert.Equal(FontStyle.Bold Or FontStyle.Italic, GetFontFromFamilyNameAndStyle("Arial", "3").Style)
        Assert.Equal(FontStyle.Regular, GetFontFromFamilyNameAndStyle("Arial", "Bold").Style)
        ' Shifting a 10-point font by -3 is expected to give a size of 0.1.
        Assert.Equal(0.1F, CType(GetAdjustedFont(New Font("Arial", 10), -3), Font).Size)

        SBOptions.Text(cTSaveWindowState) = "True"
        SBOptions.Text(cTTopItemOrder) = "x"
        SBOptions.Text(cTBuzzInTeamCount) = "3 teams"
        Assert.False(SaveWindowState())
        ' Order text that names no known value falls back to TitlePicture.
        Assert.Equal(TopItemOrderEnum.TitlePicture, TopItemOrder())
        ' "3 teams" reads as the count 3.
        Assert.Equal(3L, GetBuzzInTeamCount())
    End Sub
End Class
