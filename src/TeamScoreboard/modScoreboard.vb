' Holds program-wide state and names shared across the scoreboard: the single option store and
' team list, the registration object, the option key strings, the layout enums and the default
' sizes. Helper functions read typed settings out of the option store with fallbacks, load and
' save team lists as XML files, and build fonts from a stored family name and style.
Namespace TeamScoreboard
Module modScoreboard
    ''' <summary>
    ''' Also the registry name that frmSplash passes to SBOptions.SaveToRegistry.
    ''' </summary>
    Public Const cProgramName = "Team Scoreboard"
    Public Const cProgramCodeWithOutControlScreen = 1023
    Public Const cProgramCodeWITHControlScreen = 1024
    ''' <summary>
    ''' Of the three program codes, this is the one handed to the registration object below.
    ''' </summary>
    Public Const cProgramCodeWITHControlScreenWITHOUTNorriRex = 1049
    Public Const cWebsiteURL = "www.NorriRex.com"


    ''' <summary>
    ''' One shared store: forms read and write settings through its Text property using the key
    ''' constants below.
    ''' </summary>
    Public SBOptions As New MD.Options.OptionStore

    Public SBTeams As New TeamList

    ''' <summary>
    ''' Built when the module initialises, from the program name, code 1049, the running assembly
    ''' version and the website constant.
    ''' </summary>
    Friend MyReg As New MD.Registration.RegMain(cProgramName, _
                cProgramCodeWITHControlScreenWITHOUTNorriRex, _
                My.Application.Info.Version.ToString, _
                cWebsiteURL)

    Public Const TEAM_NAME_HEIGHT_DEFAULT As Long = 57
    Public Const CLOCK_PERCENT_DEFAULT As Long = 25
    Public Const SCOREBOARD_TITLE_HEIGHT_DEFAULT As Long = 10
    Public Const SCOREBOARD_PICTURE_HEIGHT_DEFAULT As Long = 10
    ' Options Keys
    Public Const cKStartStopPeriodClock = "StartStopPeriodClock"
    Public Const cKResetPeriodClock = "ResetPeriodClock"
    Public Const cKSGameClockSwitch = "GameClockSwitch"
    Public Const cKBuzzer = "Buzzer"
    Public Const cKHorn = "Horn"
    Public Const cKScoreChange1 = "ScoreChange1"
    Public Const cKScoreChange2 = "ScoreChange2"
    Public Const cKScoreChange3 = "ScoreChange3"
    Public Const cKSortTeams = "Sort"
    Public Const cKClear = "Clear"
    Public Const cKNewGame = "NewGame"
    Public Const cKTimeOut = "TimeOut"
    Public Const cKStartBuzzing = "StartBuzzing"
    Public Const cKStopBuzzing = "StopBuzzing"
    Public Const cKDisplayScores = "DisplayScores"
    Public Const cKNextTeamScore = "NextTeamScore"

    ' Options Category
    Public Const cCFormBackground = "FormBackground"
    Public Const cCNumberBackground = "NumberBackground"
    Public Const cCScores = "Scores"
    Public Const cCText = "Text"
    Public Const cCPeriodTime = "PeriodTime"
    Public Const cCSelectedElement = "SelectedElement"

    ''' <summary>
    ''' Each constant is a key string for SBOptions.Text, as cTShowHelpAfterSplash is in frmSplash,
    ''' so two keys with the same string would share one setting.
    ''' </summary>
    Public Const cTSelectedThickness = "SelectedThickness"
    Public Const cCBuzzInText = "BuzzInText"

    Public Const cTShowControlScreen = "ShowControlScreen"
    Public Const cTControlLayoutMatchesDisplay = "ControlLayoutMatchesDisplay"
    Public Const cTPeriodLength = "PeriodLength"
    Public Const cTTimeOutLength = "TimeOutLength"
    Public Const cTTeamsFile = "TeamsFile"
    Public Const cTTeamPictureLocation = "TeamPictureLocation"
    Public Const cTTeamNameLocation = "TeamNameLocation"
    Public Const cTClockLocation = "ClockLocation"
    Public Const cTScoreDigitsWide = "ScoreDigitsWide"
    Public Const cTScorePaddingH = "ScorePaddingH"
    Public Const cTScorePaddingV = "ScorePaddingV"
    Public Const cTScoreDigitSpacing = "ScoreDigitSpacing"
    Public Const cTSortDirection = "SortDirection"
    Public Const cTSortOrientation = "SortOrientation"
    Public Const cTSortStartLocation = "SortStartLocation"
    Public Const cTScoreChangeAmount1 = "ScoreChangeAmount1"
    Public Const cTScoreChangeAmount2 = "ScoreChangeAmount2"
    Public Const cTScoreChangeAmount3 = "ScoreChangeAmount3"
    Public Const cTSortAnimationEnabled = "SortAnimationEnabled"
    Public Const cTSortAnimationDuration = "SortAnimationDuration"
    Public Const cTSortAnimationFPS = "SortAnimationFPS"
    Public Const cTTeamNameHeight = "TeamNameHeight"
    Public Const cTClockSize = "ClockSize"

    Public Const cTLayoutOption = "LayoutOption"
    Public Const cTLayoutRows = "LayoutRows"
    Public Const cTLayoutCols = "LayoutCols"

    Public Const cTSaveWindowState = "SaveWindowState"

    Friend Const cTTeamNameFontName = "TeamNameFontName"
    Friend Const cTTeamNameFontStyle = "TeamNameFontStyle"

    Friend Const cTBuzzInTeamNameFontName = "BuzzInTeamNameFontName"
    Friend Const cTBuzzInTeamNameFontStyle = "BuzzInTeamNameFontStyle"
    Friend Const cTBuzzInTeamCount = "BuzzInTeamCount"
    Friend Const cTSetDisplayPosition = "SetDisplayPosition"
    Friend Const cTDisplayX = "DisplayX"
    Friend Const cTDisplayY = "DisplayY"
    Friend Const cTDisplayWidth = "DisplayWidth"
    Friend Const cTDisplayHeight = "DisplayHeight"
    Friend Const cTShowHelpAfterSplash = "ShowHelpAfterSplash"
    Friend Const cTScoreboardTitle = "ScoreboardTitle"
    Friend Const cTScoreboardTitleHeight = "ScoreboardTitleHeight"
    Friend Const cTScoreboardPictureHeight = "ScoreboardPictureHeight"
    Friend Const cTTopItemOrder = "TopItemOrder"
    Friend Const cTShowBorders = "ShowBorders"

    ''' <summary>
    ''' The extension carries no leading dot; the name is the display text for that file type.
    ''' </summary>
    Public Const cTTeamsFileExtension = "teams"
    Public Const cTTeamsFileName = "Teams Files"

    ''' <summary>
    ''' These repeat the strings of cKBuzzer and cKHorn but are separate constants, so either can
    ''' change without the other.
    ''' </summary>
    Public Const cSBuzzer = "Buzzer"
    Public Const cSHorn = "Horn"
    Public Const cSEndOfPeriod = "EndOfPeriod"
    Public Const cSEndOfTimeOut = "EndOfTimeOut"

    ' Layout Option
    Public Enum LayoutOptionEnum
        Auto
        SpecifyRows
        SpecifyCols
    End Enum


    ' Picture Location
    Public Enum TeamPictureLocationEnum

        None
        Left
        Right
    End Enum
    ''' <summary>
    ''' Members take values 0 and 1; TopItemOrder converts stored text such as "1" to PictureTitle.
    ''' </summary>
    Public Enum TopItemOrderEnum
        TitlePicture
        PictureTitle
    End Enum

    ' Clock Location
    Public Enum ClockLocationEnum
        None
        Above
        Below
    End Enum
    Public Enum TeamNameLocationEnum
        None
        Above
        Below
    End Enum

    ' Sort Direction
    Public Enum SortDirectionEnum
        Increasing
        Decreasing
    End Enum

    ' Sort Orientation
    Public Enum SortOrientationEnum
        Horizontal
        Vertical
    End Enum

    ' Sort Start Location
    Public Enum SortStartLocationEnum
        TopLeft
        TopRight
        BottomLeft
        BottomRight
    End Enum

    Public Const cDClockDirection = "ClockDirection"
    Public Const cPScoreboardPicture = "ScoreboardPicture"
    Public Const cPBackgroundPicture = "BackgroundPicture"
    Public Const cPBuzzingAllowedPicture = "BuzzingAllowedPicture"
    Public Const cDDigitType = "DigitType"


    ' Options Form Active Tab
    Friend Enum OptionsActiveTab
        Normal
        Teams
    End Enum


    ''' <summary>
    ''' Returns Nothing only when the file cannot be opened; a file that opens but fails to parse
    ''' still yields a new TeamList, after a message box names the file.
    ''' </summary>
    Public Function LoadTeamsFromFile(ByRef FileName As String) As TeamList
        Dim ts As System.IO.Stream = Nothing
        Dim Result As Boolean = True
        Try
            ts = New IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read)
        Catch ex As Exception
            Return Nothing
        End Try
        ' Assigning to the function name sets the return value while the code goes on to fill and
        ' close.
        LoadTeamsFromFile = New TeamList
        Result = LoadTeamsFromFile.FromXMLStream(ts)
        If Not Result Then
            MsgBox("An error occurred while loading the teams file." & vbCrLf & FileName, _
            MsgBoxStyle.Exclamation, "Error Loading Teams")
        End If
        ts.Close()
    End Function
    ''' <summary>
    ''' FileMode.Create replaces any existing file. Returns False when the folder or file cannot be
    ''' created; an exception from ToXMLStream passes to the caller after Finally closes the stream.
    ''' </summary>
    Public Function SaveTeamsToFile(ByRef FileName As String, ByRef TheTeams As TeamList) As Boolean
        Dim ts As System.IO.Stream = Nothing
        Try
            ' Creates any missing folders and does nothing if they exist. A bare file name such as
            ' "Teams.teams" makes GetDirectoryName return an empty string, so CreateDirectory
            ' throws and the function returns False.
            System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName _
                (FileName))
            ts = New IO.FileStream(FileName, IO.FileMode.Create, IO.FileAccess.Write)
        Catch ex As Exception
            Return False
        End Try
        Try
            TheTeams.ToXMLStream(ts, False)
        Finally
            ts.Close()
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Copies family, style, unit, character set and vertical flag from CurFont, changing only the
    ''' size. With no declared return type, the result is typed Object.
    ''' </summary>
    Friend Function GetAdjustedFont(ByVal CurFont As Font, ByVal NewSize As Single)
        ' A font size must be above zero, so 0 or a negative size becomes 0.1.
        If (NewSize < 0.1) Then
            NewSize = 0.1
        End If
        With CurFont
            Return New Font(.FontFamily, NewSize, .Style, .Unit, .GdiCharSet, .GdiVerticalFont)
        End With
    End Function

    Friend Function GetFontFromFamilyNameAndStyle(ByVal FamilyName As String, _
                                                ByVal StyleValue As String) As Font
        Dim mystyle As FontStyle
        Try
            ' The text converts as a number: "1" gives Bold and "3" gives Bold with Italic. Text
            ' that is not a number throws and falls back to Regular.
            mystyle = CType(StyleValue, FontStyle)
        Catch ex As Exception
            mystyle = FontStyle.Regular
        End Try
        ' Size is fixed at 12 points; GetAdjustedFont can produce another size while keeping the
        ' family and style.
        Return New Font(FamilyName, 12, mystyle)

    End Function

    Public Function SaveWindowState() As Boolean
        ' Only the exact text "1" counts as on; "True" or "-1" read as off.
        Return (SBOptions.Text(cTSaveWindowState) = "1")
    End Function

    Public Function TopItemOrder() As TopItemOrderEnum
        Try
            ' Stored "0" gives TitlePicture and "1" gives PictureTitle. A word such as
            ' "PictureTitle" fails the conversion and takes the fallback, while an unnamed number
            ' such as "5" passes through unchanged.
            Return CType(SBOptions.Text(cTTopItemOrder), TopItemOrderEnum)
        Catch ex As Exception
            Return TopItemOrderEnum.TitlePicture
        End Try
    End Function

    Friend Function GetBuzzInTeamCount() As Long
        ' Val reads the leading number, so "3 teams" gives 3, and empty or non-numeric text gives
        ' 0. CLng rounds halves to even: "2.7" gives 3 and "2.5" gives 2.
        Return CLng(Val(SBOptions.Text(cTBuzzInTeamCount)))
    End Function

    Public Function ShowBorders() As Boolean
        ' Same rule as SaveWindowState: only the exact text "1" shows borders.
        Return (SBOptions.Text(cTShowBorders) = "1")
    End Function

End Module
End Namespace
