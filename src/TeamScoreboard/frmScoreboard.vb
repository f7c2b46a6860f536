Namespace TeamScoreboard
''' <summary>
''' The display window and the game: the team panels, the period clock with its timeout, the
''' sounds, sorting, buzz-in rounds, and the control screen kept in step with it.
''' </summary>
Friend Class frmScoreboard

    'Window state
    Private Const cWindowName As String = "Display"
    Private m_oWindowState As GALRARIX.Common.WindowState

    'Do not allow redrawing while partially loaded or unloaded
    Private m_oCover As New GALRARIX.Common.RedrawCover(Me)

    'Text auto-size
    Private m_oScoreboardTitleAutoSize As GALRARIX.Common.TextAutoSize
    Private m_oBuzzInAutoSize As GALRARIX.Common.TextAutoSize

    Private m_bLoaded As Boolean
    Private m_bShown As Boolean
    Private m_bClosing As Boolean
    Private m_bOwnClose As Boolean

    ''' <summary>
    ''' The period clock; the control screen's Set button writes its Time.
    ''' </summary>
    Friend WithEvents hPeriodTime As New GALRARIX.Timing.TimeKeeper
    ''' <summary>
    ''' Counts the timeout down; while it runs the LED clocks show it with the TO sign.
    ''' </summary>
    Private WithEvents m_oTimeOut As New GALRARIX.Timing.TimeKeeper
    Private m_bTimeOut As Boolean
    ''' <summary>
    ''' The period clock's value after Reset: the period length counting down, zero counting up.
    ''' </summary>
    Private m_tsClockStart As TimeSpan
    Private m_bShowTimeOfDay As Boolean

    ''' <summary>
    ''' One handler per team in use, in entry order, and its panel on each window at the same
    ''' index. The control screen's list stays empty while it is not shown.
    ''' </summary>
    Private m_oHandlers As New Collections.Generic.List(Of TeamPanelHandler)
    Private m_oDisplayPanels As New Collections.Generic.List(Of TeamPanelDisplay)
    Private m_oControlPanels As New Collections.Generic.List(Of TeamPanelDisplay)
    Private m_oPanelOptions As TeamPanelOptions
    ''' <summary>
    ''' Index into m_oHandlers of the team whose score the keys change; -1 for none.
    ''' </summary>
    Private m_iSelected As Integer = -1
    ''' <summary>
    ''' Columns (Width) and rows (Height) of the display's team table.
    ''' </summary>
    Private m_szDisplayGrid As Size

    'Control screen, Nothing while it is not shown
    Private m_oController As frmController
    Private m_oControlTable As TeamTableLayoutPanel
    Private m_bHidingController As Boolean

    'Sounds
    Private m_oBuzzerPlayer As System.Media.SoundPlayer
    Private m_oHornPlayer As System.Media.SoundPlayer
    Private m_oEffectPlayer As System.Media.SoundPlayer
    Private m_bBuzzerOn As Boolean
    Private m_bHornOn As Boolean

    'Buzz-in round
    Private m_bBuzzMode As Boolean
    Private m_bBuzzAccepting As Boolean
    Private m_oBuzzed As New Collections.Generic.List(Of TeamPanelHandler)

    'Sort animation: each moving panel with its start and end location
    Private m_oAnimPanels As New Collections.Generic.List(Of Control)
    Private m_oAnimFrom As New Collections.Generic.List(Of Point)
    Private m_oAnimTo As New Collections.Generic.List(Of Point)
    Private m_oAnimTables As New Collections.Generic.List(Of TableLayoutPanel)
    Private m_lAnimStart As Long

#Region "Start and options"
    Public Sub New()
        InitializeComponent()
        RegisterOptions()
        SBOptions.LoadFromRegistry(cProgramName)
    End Sub

    ''' <summary>
    ''' Every option with its default; the options dialog and the registry work on these names.
    ''' </summary>
    Private Sub RegisterOptions()
        With SBOptions
            .AddKey(cKStartStopPeriodClock, Keys.Space, "Keys")
            .AddKey(cKResetPeriodClock, Keys.R, "Keys")
            .AddKey(cKSGameClockSwitch, Keys.G, "Keys")
            .AddKey(cKBuzzer, Keys.B, "Keys")
            .AddKey(cKHorn, Keys.H, "Keys")
            .AddKey(cKScoreChange1, Keys.D1, "Keys")
            .AddKey(cKScoreChange2, Keys.D2, "Keys")
            .AddKey(cKScoreChange3, Keys.D3, "Keys")
            .AddKey(cKSortTeams, Keys.S, "Keys")
            .AddKey(cKClear, Keys.C, "Keys")
            .AddKey(cKNewGame, Keys.N, "Keys")
            .AddKey(cKTimeOut, Keys.T, "Keys")
            .AddKey(cKStartBuzzing, Keys.Z, "Keys")
            .AddKey(cKStopBuzzing, Keys.X, "Keys")
            .AddKey(cKDisplayScores, Keys.D, "Keys")
            .AddKey(cKNextTeamScore, Keys.Next, "Keys")

            .AddColor(cCFormBackground, Color.Black, "Colors")
            .AddColor(cCNumberBackground, Color.Black, "Colors")
            .AddColor(cCScores, Color.Red, "Colors")
            .AddColor(cCText, Color.White, "Colors")
            .AddColor(cCPeriodTime, Color.Yellow, "Colors")
            .AddColor(cCSelectedElement, Color.FromArgb(255, 128, 0), "Colors")
            .AddColor(cCBuzzInText, Color.Yellow, "Colors")

            Dim sSounds As String = IO.Path.Combine(Application.StartupPath, "Sounds")
            .AddSound(cSBuzzer, IO.Path.Combine(sSounds, "Buzzer.wav"))
            .AddSound(cSHorn, IO.Path.Combine(sSounds, "Horn.wav"))
            .AddSound(cSEndOfPeriod, IO.Path.Combine(sSounds, "EndOfPeriod.wav"))
            .AddSound(cSEndOfTimeOut, IO.Path.Combine(sSounds, "EndOfTimeOut.wav"))

            .AddPicture(cPScoreboardPicture, "")
            .AddPicture(cPBackgroundPicture, "")
            .AddPicture(cPBuzzingAllowedPicture, "")

            .AddTime(cTPeriodLength, New TimeSpan(0, 20, 0))
            .AddTime(cTTimeOutLength, New TimeSpan(0, 1, 0))
            .AddDigitType(cDDigitType, GALRARIX.LED.LEDTypeEnum.Segments)
            .AddClockDirection(cDClockDirection, GALRARIX.Timing.TimeKeeper.CountDirectionEnum.Down)

            ' Name and default in pairs.
            Dim sTexts() As String = {cTSelectedThickness, "10", cTShowControlScreen, "0", _
                cTControlLayoutMatchesDisplay, "0", _
                cTTeamsFile, IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Team Scoreboard.teams"), _
                cTTeamPictureLocation, "0", cTTeamNameLocation, "1", cTClockLocation, "1", _
                cTScoreDigitsWide, "3", cTScorePaddingH, "10", cTScorePaddingV, "10", cTScoreDigitSpacing, "10", _
                cTSortDirection, "1", cTSortOrientation, "0", cTSortStartLocation, "0", _
                cTScoreChangeAmount1, "1", cTScoreChangeAmount2, "5", cTScoreChangeAmount3, "-1", _
                cTSortAnimationEnabled, "1", cTSortAnimationDuration, "1000", cTSortAnimationFPS, "30", _
                cTTeamNameHeight, CStr(TEAM_NAME_HEIGHT_DEFAULT), cTClockSize, CStr(CLOCK_PERCENT_DEFAULT), _
                cTLayoutOption, "0", cTLayoutRows, "1", cTLayoutCols, "1", cTSaveWindowState, "0", _
                cTTeamNameFontName, "Microsoft Sans Serif", cTTeamNameFontStyle, "1", _
                cTBuzzInTeamNameFontName, "Microsoft Sans Serif", cTBuzzInTeamNameFontStyle, "1", _
                cTBuzzInTeamCount, "3", cTSetDisplayPosition, "0", _
                cTDisplayX, "", cTDisplayY, "", cTDisplayWidth, "", cTDisplayHeight, "", _
                cTShowHelpAfterSplash, "False", cTScoreboardTitle, "", _
                cTScoreboardTitleHeight, CStr(SCOREBOARD_TITLE_HEIGHT_DEFAULT), _
                cTScoreboardPictureHeight, CStr(SCOREBOARD_PICTURE_HEIGHT_DEFAULT), _
                cTTopItemOrder, "0", cTShowBorders, "1"}
            For i As Integer = 0 To sTexts.Length - 1 Step 2
                .AddText(sTexts(i), sTexts(i + 1))
            Next

            For Each eKey As Keys In New Keys() {Keys.F1, Keys.F2, Keys.F11, Keys.Left, Keys.Right, Keys.Up, Keys.Down}
                .DisallowKey(eKey)
            Next
        End With
    End Sub

    Private Sub frmScoreboard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_oScoreboardTitleAutoSize = New GALRARIX.Common.TextAutoSize(False, lblScoreboardTitle)
        m_oBuzzInAutoSize = New GALRARIX.Common.TextAutoSize(False, lblBuzzIn)
        m_oWindowState = New GALRARIX.Common.WindowState(cProgramName, cWindowName, Me)

        ' A missing teams file means no teams yet.
        Dim sTeamsFile As String = SBOptions.Text(cTTeamsFile)
        Dim oTeams As TeamList = LoadTeamsFromFile(sTeamsFile)
        If oTeams IsNot Nothing Then SBTeams = oTeams

        m_bLoaded = True
        PeriodClockReset()
        ApplyOptions()
    End Sub

    ''' <summary>
    ''' Places the window, opens the control screen when its option is on, then the splash.
    ''' </summary>
    Private Sub frmScoreboard_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If SaveWindowState() Then m_oWindowState.Load()
        If SBOptions.Text(cTSetDisplayPosition) = "1" Then
            Dim iX, iY, iWidth, iHeight As Integer
            If Integer.TryParse(SBOptions.Text(cTDisplayX), iX) AndAlso Integer.TryParse(SBOptions.Text(cTDisplayY), iY) AndAlso _
                    Integer.TryParse(SBOptions.Text(cTDisplayWidth), iWidth) AndAlso Integer.TryParse(SBOptions.Text(cTDisplayHeight), iHeight) Then
                Me.Bounds = New Rectangle(iX, iY, iWidth, iHeight)
            End If
        End If

        m_bShown = True
        ShowOrHideController()

        frmSplash.ShowDialog(Me)
        If SBOptions.Text(cTShowHelpAfterSplash) = "True" AndAlso Not My.Application.CommandLineArgs.Contains("bypass") Then
            ShowHelp()
        End If
    End Sub

    Friend Sub ShowOptions()
        OpenOptions(OptionsActiveTab.Normal)
    End Sub

    Friend Sub LaunchOptionsTeams()
        OpenOptions(OptionsActiveTab.Teams)
    End Sub

    ''' <summary>
    ''' The dialog itself stores the options and teams on OK; both windows then take them.
    ''' </summary>
    Private Sub OpenOptions(ByVal Tab As OptionsActiveTab)
        Dim oOptions As New frmOptions
        oOptions.ActiveTab = Tab
        If oOptions.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ApplyOptions()
        End If
    End Sub

    ''' <summary>
    ''' Puts the current options and SBTeams on both windows.
    ''' </summary>
    Private Sub ApplyOptions()
        m_oCover.Cover()
        FinishSortAnimation()

        Dim cText As Color = SBOptions.Color(cCText)
        Me.BackColor = SBOptions.Color(cCFormBackground)
        Me.BackgroundImage = LoadPicture(SBOptions.Picture(cPBackgroundPicture))
        Me.picScoreboardPicture.Image = LoadPicture(SBOptions.Picture(cPScoreboardPicture))
        Me.picBuzzingAllowed.Image = LoadPicture(SBOptions.Picture(cPBuzzingAllowedPicture))
        Me.lblScoreboardTitle.Text = SBOptions.Text(cTScoreboardTitle)
        Me.lblScoreboardTitle.ForeColor = cText
        Me.lblNoTeams.ForeColor = cText
        Me.lblNoTeams.LinkColor = cText
        Me.shpOuter.BorderColor = cText
        Me.shpInner.BorderColor = cText
        Me.lblBuzzIn.ForeColor = SBOptions.Color(cCBuzzInText)
        Me.lblBuzzIn.Font = GetFontFromFamilyNameAndStyle(SBOptions.Text(cTBuzzInTeamNameFontName), SBOptions.Text(cTBuzzInTeamNameFontStyle))
        m_oBuzzInAutoSize.Fit()
        Me.MyHighlight.Thickness = CInt(NumOption(cTSelectedThickness))
        Me.MyHighlight.BackColor = SBOptions.Color(cCSelectedElement)
        StyleClock(Me.ledtPeriodTime, Me.lblTimeout)

        ' A new direction or length reaches the period clock only while it stands at its start.
        If Not hPeriodTime.Running AndAlso hPeriodTime.Time = m_tsClockStart Then PeriodClockReset()

        m_oPanelOptions = MakePanelOptions()
        BindTeams()
        For Each oPanel As TeamPanelDisplay In m_oDisplayPanels
            StylePanel(oPanel)
        Next
        For Each oPanel As TeamPanelDisplay In m_oControlPanels
            StylePanel(oPanel)
        Next

        If m_bShown Then ShowOrHideController()
        ApplyToController()

        LayoutDisplay()
        If m_oController IsNot Nothing Then m_oController.LayoutControls()
        ShowBuzzIn()

        m_oCover.Uncover()
    End Sub

    Private Function MakePanelOptions() As TeamPanelOptions
        Dim oOptions As New TeamPanelOptions
        With oOptions
            .TeamPictureLocation = CType(NumOption(cTTeamPictureLocation), TeamPictureLocationEnum)
            .TeamNameLocation = CType(NumOption(cTTeamNameLocation), TeamNameLocationEnum)
            .TeamNameHeight = NumOption(cTTeamNameHeight)
            .TeamNameFont = GetFontFromFamilyNameAndStyle(SBOptions.Text(cTTeamNameFontName), SBOptions.Text(cTTeamNameFontStyle))
            .ScoreMaxValue = CLng(10 ^ Math.Max(1, NumOption(cTScoreDigitsWide))) - 1
            .ScorePaddingHorizontal = NumOption(cTScorePaddingH)
            .ScorePaddingVertical = NumOption(cTScorePaddingV)
            .ScoreSpacingDigits = NumOption(cTScoreDigitSpacing)
            .ColorBack = SBOptions.Color(cCFormBackground)
            .ColorNumberBack = SBOptions.Color(cCNumberBackground)
            .ColorScore = SBOptions.Color(cCScores)
            .ColorText = SBOptions.Color(cCText)
            .UseTeamColors = SBTeams.UseTeamColors
        End With
        Return oOptions
    End Function

    Private Sub StylePanel(ByVal ThePanel As TeamPanelDisplay)
        ThePanel.ScoreNumber.DigitType = SBOptions.DigitType(cDDigitType)
        ThePanel.PanelOptions = m_oPanelOptions
    End Sub

    Private Sub StyleClock(ByVal Clock As GALRARIX.LED.LEDTime, ByVal TimeoutSign As Label)
        Clock.DigitType = SBOptions.DigitType(cDDigitType)
        Clock.BackColor = SBOptions.Color(cCNumberBackground)
        Clock.ForeColor = SBOptions.Color(cCPeriodTime)
        Clock.SeparatorColor = SBOptions.Color(cCPeriodTime)
        TimeoutSign.BackColor = SBOptions.Color(cCNumberBackground)
    End Sub

    ''' <summary>
    ''' The option's text as a whole number; empty or other text gives 0.
    ''' </summary>
    Private Function NumOption(ByVal Name As String) As Long
        Return CLng(Val(SBOptions.Text(Name)))
    End Function

    ''' <summary>
    ''' A copy of the picture file, so the file is not kept open; Nothing for "" or a bad file.
    ''' </summary>
    Private Function LoadPicture(ByVal FileName As String) As Image
        If FileName = "" Then Return Nothing
        Try
            Using oImage As Image = Image.FromFile(FileName)
                Return New Bitmap(oImage)
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Friend Function ClockLocation() As ClockLocationEnum
        Return CType(NumOption(cTClockLocation), ClockLocationEnum)
    End Function
#End Region

#Region "Teams"
    ''' <summary>
    ''' Binds the handlers by position to the teams of SBTeams in use: existing handlers take the
    ''' new team (and its score), extra teams get a handler and panels, surplus ones go. The sort
    ''' order starts again from the entry order.
    ''' </summary>
    Private Sub BindTeams()
        Dim oTeams As New Collections.Generic.List(Of Team)
        For Each oTeam As Team In SBTeams
            If oTeam.Use Then oTeams.Add(oTeam)
        Next

        For i As Integer = 0 To oTeams.Count - 1
            Dim oTeam As Team = oTeams(i)
            If oTeam.Score Is Nothing Then oTeam.Score = "0"
            If i < m_oHandlers.Count Then
                m_oHandlers(i).TeamInfo = oTeam
            Else
                Dim oHandler As New TeamPanelHandler(oTeam, New GALRARIX.Handlers.NumberHandler)
                oHandler.Score = oTeam.Score
                m_oHandlers.Add(oHandler)
                m_oDisplayPanels.Add(AddTeamPanel(oHandler, Me.tlpTeams, False))
                If m_oController IsNot Nothing Then m_oControlPanels.Add(AddTeamPanel(oHandler, m_oControlTable, True))
            End If
            m_oHandlers(i).SortIndex = 0
        Next

        For i As Integer = m_oHandlers.Count - 1 To oTeams.Count Step -1
            RemoveTeamPanel(m_oHandlers(i), m_oDisplayPanels(i))
            m_oDisplayPanels.RemoveAt(i)
            If m_oController IsNot Nothing Then
                RemoveTeamPanel(m_oHandlers(i), m_oControlPanels(i))
                m_oControlPanels.RemoveAt(i)
            End If
            m_oBuzzed.Remove(m_oHandlers(i))
            m_oHandlers.RemoveAt(i)
        Next
        If m_iSelected >= m_oHandlers.Count Then m_iSelected = -1
    End Sub

    ''' <summary>
    ''' A new panel of the team in Table. Clicking its score selects the team; on the control
    ''' screen it also gets that screen's highlight.
    ''' </summary>
    Private Function AddTeamPanel(ByVal Handler As TeamPanelHandler, ByVal Table As TeamTableLayoutPanel, ByVal OnControlScreen As Boolean) As TeamPanelDisplay
        Dim oPanel As New TeamPanelDisplay
        oPanel.Anchor = AnchorStyles.None
        oPanel.Margin = New Padding(0)
        StylePanel(oPanel)
        Handler.AddPanel(oPanel)
        Table.Controls.Add(oPanel)
        With oPanel.ScoreNumber
            AddHandler .PreviewKeyDown, AddressOf ArrowKeys_PreviewKeyDown
            AddHandler .MouseDown, AddressOf Score_Select
            AddHandler .Enter, AddressOf Score_Select
            If OnControlScreen Then AddHandler .Enter, AddressOf m_oController.HighlightElement_Enter
        End With
        Return oPanel
    End Function

    Private Sub RemoveTeamPanel(ByVal Handler As TeamPanelHandler, ByVal ThePanel As TeamPanelDisplay)
        Handler.RemovePanel(ThePanel)
        ThePanel.Parent.Controls.Remove(ThePanel)
        ThePanel.Dispose()
    End Sub

    ''' <summary>
    ''' A score LED on either window was clicked or focused: its team becomes the selected one.
    ''' </summary>
    Private Sub Score_Select(ByVal sender As Object, ByVal e As System.EventArgs)
        For i As Integer = 0 To m_oHandlers.Count - 1
            If m_oDisplayPanels(i).ScoreNumber Is sender OrElse _
                    (i < m_oControlPanels.Count AndAlso m_oControlPanels(i).ScoreNumber Is sender) Then
                SelectTeam(i)
                Exit Sub
            End If
        Next
    End Sub

    Private Sub SelectTeam(ByVal Index As Integer)
        If Index >= m_oHandlers.Count Then Index = -1
        m_iSelected = Index
        ShowSelection()
    End Sub

    ''' <summary>
    ''' Frames the selected team's score on both windows (on the display only while its panels
    ''' are shown).
    ''' </summary>
    Private Sub ShowSelection()
        If m_iSelected < 0 OrElse m_bBuzzMode Then
            Me.MyHighlight.SelectedElement(Nothing, False)
        Else
            Me.MyHighlight.SelectedElement(m_oDisplayPanels(m_iSelected).ScoreNumber, False)
        End If
        If m_oController IsNot Nothing Then
            If m_iSelected < 0 Then
                m_oController.MyHighlight.SelectedElement(Nothing, False)
            Else
                m_oController.MyHighlight.SelectedElement(m_oControlPanels(m_iSelected).ScoreNumber, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the selection Steps teams on in display order, wrapping; with none selected, the
    ''' first (or last) team.
    ''' </summary>
    Private Sub MoveSelection(ByVal Steps As Integer)
        Dim oOrder As Collections.Generic.List(Of Integer) = DisplayOrder()
        If oOrder.Count = 0 Then Exit Sub
        Dim iPos As Integer = oOrder.IndexOf(m_iSelected)
        If iPos < 0 Then
            iPos = If(Steps > 0, 0, oOrder.Count - 1)
        Else
            iPos = (iPos + Steps + oOrder.Count) Mod oOrder.Count
        End If
        SelectTeam(oOrder(iPos))
    End Sub

    Friend Sub NextTeamScore()
        MoveSelection(1)
    End Sub

    Private Sub ChangeScore(ByVal Amount As Long)
        If m_iSelected < 0 Then Exit Sub
        With m_oHandlers(m_iSelected)
            .Score = CStr(CLng(Val(.Score)) + Amount)
        End With
    End Sub

    Private Function IsSorted() As Boolean
        Return m_oDisplayPanels.Count > 0 AndAlso Not m_oDisplayPanels.Exists(Function(oPanel) oPanel.SortIndex = 0)
    End Function

    ''' <summary>
    ''' Handler indices in the order the teams are placed: by SortIndex once sorted, else entry
    ''' order.
    ''' </summary>
    Private Function DisplayOrder() As Collections.Generic.List(Of Integer)
        Dim oOrder As New Collections.Generic.List(Of Integer)
        For i As Integer = 0 To m_oHandlers.Count - 1
            oOrder.Add(i)
        Next
        If IsSorted() Then oOrder.Sort(Function(a, b) m_oDisplayPanels(a).SortIndex.CompareTo(m_oDisplayPanels(b).SortIndex))
        Return oOrder
    End Function

    ''' <summary>
    ''' The cell of the Rank-th team (from 0). Sorted teams fill rows or columns from the chosen
    ''' corner; unsorted ones fill rows from the top left.
    ''' </summary>
    Private Function CellOf(ByVal Rank As Integer, ByVal Grid As Size, ByVal Sorted As Boolean) As TableLayoutPanelCellPosition
        Dim iCol As Integer = Rank Mod Grid.Width
        Dim iRow As Integer = Rank \ Grid.Width
        If Sorted Then
            If NumOption(cTSortOrientation) = SortOrientationEnum.Vertical Then
                iCol = Rank \ Grid.Height
                iRow = Rank Mod Grid.Height
            End If
            Dim eStart As SortStartLocationEnum = CType(NumOption(cTSortStartLocation), SortStartLocationEnum)
            If eStart = SortStartLocationEnum.TopRight OrElse eStart = SortStartLocationEnum.BottomRight Then iCol = Grid.Width - 1 - iCol
            If eStart = SortStartLocationEnum.BottomLeft OrElse eStart = SortStartLocationEnum.BottomRight Then iRow = Grid.Height - 1 - iRow
        End If
        Return New TableLayoutPanelCellPosition(iCol, iRow)
    End Function

    ''' <summary>
    ''' Columns (Width) and rows (Height) for the panels in Area. Auto tries every column count
    ''' and keeps the one whose cells hold the largest panel.
    ''' </summary>
    Private Function GridFor(ByVal Panels As Collections.Generic.List(Of TeamPanelDisplay), ByVal Area As Size, ByVal Mode As LayoutOptionEnum) As Size
        Dim iCount As Integer = Panels.Count
        If iCount = 0 Then Return New Size(1, 1)
        Select Case Mode
            Case LayoutOptionEnum.SpecifyRows
                Dim iRows As Integer = CInt(Math.Min(Math.Max(NumOption(cTLayoutRows), 1), iCount))
                Return New Size(CInt(Math.Ceiling(iCount / iRows)), iRows)
            Case LayoutOptionEnum.SpecifyCols
                Dim iCols As Integer = CInt(Math.Min(Math.Max(NumOption(cTLayoutCols), 1), iCount))
                Return New Size(iCols, CInt(Math.Ceiling(iCount / iCols)))
        End Select

        Panels(0).FitInAvailableSize(New Size(1000, 1000))
        Dim szNatural As Size = Panels(0).Size
        Dim szGrid As New Size(1, iCount)
        Dim lBestWidth As Long = -1
        For iCols As Integer = 1 To iCount
            Dim iRows As Integer = CInt(Math.Ceiling(iCount / iCols))
            Dim szBest As Size
            ZoomObjectInObject(szNatural, New Size(Area.Width \ iCols, Area.Height \ iRows), szBest, Point.Empty)
            If szBest.Width > lBestWidth Then
                lBestWidth = szBest.Width
                szGrid = New Size(iCols, iRows)
            End If
        Next
        Return szGrid
    End Function

    ''' <summary>
    ''' Sets the table to Grid (Size.Empty: chosen per Mode, measured while the table's layout is
    ''' held, so it cannot resize the panel) with equal cells, sizes every panel alike to fit a
    ''' cell (centred there by its Anchor) and puts each in its cell. Returns the grid.
    ''' </summary>
    Private Function LayoutTable(ByVal Table As TeamTableLayoutPanel, ByVal Panels As Collections.Generic.List(Of TeamPanelDisplay), ByVal Mode As LayoutOptionEnum, ByVal Grid As Size) As Size
        Table.SuspendLayout()
        If Grid.Width = 0 Then Grid = GridFor(Panels, Table.Size, Mode)
        Table.ColumnStyles.Clear()
        Table.RowStyles.Clear()
        Table.ColumnCount = Grid.Width
        Table.RowCount = Grid.Height
        For i As Integer = 1 To Grid.Width
            Table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F / Grid.Width))
        Next
        For i As Integer = 1 To Grid.Height
            Table.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F / Grid.Height))
        Next
        If Panels.Count > 0 Then
            ' A small gap is left round each panel for the highlight frame.
            Dim oFirst As ITeamPanel = Panels(0)
            Panels(0).FitInAvailableSize(New Size(CInt(Table.Width / Grid.Width * 0.94), CInt(Table.Height / Grid.Height * 0.94)))
            For i As Integer = 1 To Panels.Count - 1
                Panels(i).MatchSizeToOtherPanel(oFirst)
            Next
            Dim oOrder As Collections.Generic.List(Of Integer) = DisplayOrder()
            Dim bSorted As Boolean = IsSorted()
            For iRank As Integer = 0 To oOrder.Count - 1
                Table.SetCellPosition(Panels(oOrder(iRank)), CellOf(iRank, Grid, bSorted))
            Next
        End If
        Table.ResumeLayout(True)
        Return Grid
    End Function

    Private Sub RepositionTeamPanels()
        FinishSortAnimation()
        Me.tlpTeams.Bounds = Me.pnlTeamArea.ClientRectangle
        m_szDisplayGrid = LayoutTable(Me.tlpTeams, m_oDisplayPanels, CType(NumOption(cTLayoutOption), LayoutOptionEnum), Size.Empty)
        CenterInParent(Me.lblNoTeams)
        RepositionTeamPanelsControl()
    End Sub

    ''' <summary>
    ''' Lays out the control screen's teams: like the display's grid when Control Layout Matches
    ''' Display is on, else Auto in its own area. Called when either window lays out its teams.
    ''' </summary>
    Friend Sub RepositionTeamPanelsControl()
        If m_oController Is Nothing OrElse m_oControlTable Is Nothing Then Exit Sub
        FinishSortAnimation()
        m_oControlTable.Bounds = m_oController.pnlTeamArea.ClientRectangle
        Dim szGrid As Size = Size.Empty
        If SBOptions.Text(cTControlLayoutMatchesDisplay) = "1" Then szGrid = m_szDisplayGrid
        LayoutTable(m_oControlTable, m_oControlPanels, LayoutOptionEnum.Auto, szGrid)
        CenterInParent(m_oController.lblNoTeams)
        m_oController.lblNoTeams.Visible = (m_oHandlers.Count = 0)
    End Sub

    Private Sub CenterInParent(ByVal TheControl As Control)
        TheControl.Location = New Point((TheControl.Parent.ClientSize.Width - TheControl.Width) \ 2, (TheControl.Parent.ClientSize.Height - TheControl.Height) \ 2)
    End Sub

    ''' <summary>
    ''' Re-places the teams by score, ties in entry order, and numbers them 1..n in that order.
    ''' With Sort Animation on, the panels glide to their new cells on both windows.
    ''' </summary>
    Friend Sub SortDisplay()
        If m_oHandlers.Count = 0 Then Exit Sub
        FinishSortAnimation()

        Dim oOrder As New Collections.Generic.List(Of Integer)
        For i As Integer = 0 To m_oHandlers.Count - 1
            oOrder.Add(i)
        Next
        Dim iSign As Integer = If(NumOption(cTSortDirection) = SortDirectionEnum.Increasing, 1, -1)
        oOrder.Sort(Function(a, b)
                        Dim iCompare As Integer = iSign * CLng(Val(m_oHandlers(a).Score)).CompareTo(CLng(Val(m_oHandlers(b).Score)))
                        If iCompare = 0 Then iCompare = a.CompareTo(b)
                        Return iCompare
                    End Function)
        For iRank As Integer = 0 To oOrder.Count - 1
            m_oHandlers(oOrder(iRank)).SortIndex = iRank + 1
        Next

        Dim bAnimate As Boolean = (SBOptions.Text(cTSortAnimationEnabled) = "1" AndAlso NumOption(cTSortAnimationDuration) > 0)
        PlaceSorted(Me.tlpTeams, m_oDisplayPanels, bAnimate)
        If m_oController IsNot Nothing Then PlaceSorted(m_oControlTable, m_oControlPanels, bAnimate)
        If bAnimate Then
            m_lAnimStart = Environment.TickCount
            Me.tmrSortAnimation.Interval = CInt(Math.Max(1, 1000 / Math.Max(1, NumOption(cTSortAnimationFPS))))
            Me.tmrSortAnimation.Start()
        Else
            ShowSelection()
        End If
    End Sub

    ''' <summary>
    ''' Puts the panels in their sorted cells. To animate, their new places are noted and they go
    ''' back to the old ones with the table's layout held until the glide ends.
    ''' </summary>
    Private Sub PlaceSorted(ByVal Table As TeamTableLayoutPanel, ByVal Panels As Collections.Generic.List(Of TeamPanelDisplay), ByVal Animate As Boolean)
        Dim oFrom As New Collections.Generic.List(Of Point)
        For Each oPanel As TeamPanelDisplay In Panels
            oFrom.Add(oPanel.Location)
        Next
        Dim szGrid As New Size(Table.ColumnCount, Table.RowCount)
        Dim oOrder As Collections.Generic.List(Of Integer) = DisplayOrder()
        For iRank As Integer = 0 To oOrder.Count - 1
            Table.SetCellPosition(Panels(oOrder(iRank)), CellOf(iRank, szGrid, True))
        Next
        Table.PerformLayout()
        If Not Animate Then Exit Sub

        Table.SuspendLayout()
        m_oAnimTables.Add(Table)
        For i As Integer = 0 To Panels.Count - 1
            m_oAnimPanels.Add(Panels(i))
            m_oAnimTo.Add(Panels(i).Location)
            m_oAnimFrom.Add(oFrom(i))
            Panels(i).Location = oFrom(i)
        Next
    End Sub

    Private Sub tmrSortAnimation_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSortAnimation.Tick
        Dim dProgress As Double = (Environment.TickCount - m_lAnimStart) / Math.Max(1, NumOption(cTSortAnimationDuration))
        If dProgress >= 1 Then
            FinishSortAnimation()
            Exit Sub
        End If
        For i As Integer = 0 To m_oAnimPanels.Count - 1
            m_oAnimPanels(i).Location = New Point(CInt(m_oAnimFrom(i).X + (m_oAnimTo(i).X - m_oAnimFrom(i).X) * dProgress), _
                                                  CInt(m_oAnimFrom(i).Y + (m_oAnimTo(i).Y - m_oAnimFrom(i).Y) * dProgress))
        Next
        Me.MyHighlight.RefreshHighlight()
        If m_oController IsNot Nothing Then m_oController.MyHighlight.RefreshHighlight()
    End Sub

    ''' <summary>
    ''' Ends a glide at once: the tables take their layout back and the panels sit in their cells.
    ''' </summary>
    Private Sub FinishSortAnimation()
        If Not Me.tmrSortAnimation.Enabled Then Exit Sub
        Me.tmrSortAnimation.Stop()
        For Each oTable As TableLayoutPanel In m_oAnimTables
            oTable.ResumeLayout(True)
        Next
        m_oAnimTables.Clear()
        m_oAnimPanels.Clear()
        m_oAnimFrom.Clear()
        m_oAnimTo.Clear()
        ShowSelection()
    End Sub

    ''' <summary>
    ''' All scores 0, the clock reset and stopped, any timeout or buzz-in round ended.
    ''' </summary>
    Friend Sub NewGame()
        For Each oHandler As TeamPanelHandler In m_oHandlers
            oHandler.Score = "0"
        Next
        If m_bTimeOut Then EndTimeOut()
        PeriodClockReset()
        DisplayScores()
    End Sub
#End Region

#Region "Clock"
    Friend Sub PeriodClockStartStop()
        If m_bTimeOut Then Exit Sub
        If hPeriodTime.Running Then
            hPeriodTime.Stop()
        Else
            hPeriodTime.Start()
        End If
    End Sub

    ''' <summary>
    ''' Stops the period clock and puts it at its start: the period length counting down, zero
    ''' counting up (then it stops at the period length).
    ''' </summary>
    Friend Sub PeriodClockReset()
        hPeriodTime.Stop()
        hPeriodTime.CountDirection = SBOptions.ClockDirection(cDClockDirection)
        If hPeriodTime.CountDirection = GALRARIX.Timing.TimeKeeper.CountDirectionEnum.Up Then
            hPeriodTime.Limit = SBOptions.Time(cTPeriodLength)
            m_tsClockStart = TimeSpan.Zero
        Else
            hPeriodTime.Limit = TimeSpan.Zero
            m_tsClockStart = SBOptions.Time(cTPeriodLength)
        End If
        hPeriodTime.Time = m_tsClockStart
        DisplayTime()
    End Sub

    Friend Sub GameClockSwitch()
        m_bShowTimeOfDay = Not m_bShowTimeOfDay
        Me.tmrTimeOfDay.Enabled = m_bShowTimeOfDay
        DisplayTime()
    End Sub

    ''' <summary>
    ''' Starts a timeout (the period clock halts), or ends the running one early.
    ''' </summary>
    Friend Sub TimeOutPressed()
        If m_bTimeOut Then
            EndTimeOut()
            Exit Sub
        End If
        hPeriodTime.Stop()
        m_bTimeOut = True
        m_oTimeOut.CountDirection = GALRARIX.Timing.TimeKeeper.CountDirectionEnum.Down
        m_oTimeOut.Limit = TimeSpan.Zero
        m_oTimeOut.Time = SBOptions.Time(cTTimeOutLength)
        m_oTimeOut.Start()
        DisplayTime()
    End Sub

    Private Sub EndTimeOut()
        m_bTimeOut = False
        m_oTimeOut.Stop()
        DisplayTime()
    End Sub

    ''' <summary>
    ''' Shows the time of day, the timeout or the period time on both LED clocks, and the TO sign.
    ''' </summary>
    Private Sub DisplayTime()
        Dim sText As String
        If m_bShowTimeOfDay Then
            sText = DateTime.Now.ToString("HH:mm")
        ElseIf m_bTimeOut Then
            sText = FormatClock(m_oTimeOut.Time, True)
        Else
            sText = FormatClock(hPeriodTime.Time, hPeriodTime.CountDirection = GALRARIX.Timing.TimeKeeper.CountDirectionEnum.Down)
        End If
        Me.ledtPeriodTime.Text = sText
        Me.lblTimeout.Visible = m_bTimeOut
        If m_oController IsNot Nothing Then
            m_oController.ledtPeriodTime.Text = sText
            m_oController.lblTimeout.Visible = m_bTimeOut
        End If
    End Sub

    ''' <summary>
    ''' mm:ss, minutes up to 99. Counting down, part seconds round up, so 0:00 shows at the end.
    ''' </summary>
    Private Function FormatClock(ByVal Time As TimeSpan, ByVal RoundUp As Boolean) As String
        Dim lSeconds As Long
        If RoundUp Then
            lSeconds = CLng(Math.Ceiling(Time.TotalSeconds))
        Else
            lSeconds = CLng(Math.Floor(Time.TotalSeconds))
        End If
        lSeconds = Math.Min(Math.Max(lSeconds, 0), 99 * 60 + 59)
        Return String.Format("{0:00}:{1:00}", lSeconds \ 60, lSeconds Mod 60)
    End Function

    Private Sub hPeriodTime_TimeChanged(ByVal sender As GALRARIX.Timing.TimeKeeper, ByVal NewTime As System.TimeSpan) Handles hPeriodTime.TimeChanged
        DisplayTime()
    End Sub

    Private Sub hPeriodTime_TimeEnded(ByVal sender As GALRARIX.Timing.TimeKeeper) Handles hPeriodTime.TimeEnded
        m_oEffectPlayer = PlaySound(SBOptions.Sound(cSEndOfPeriod), False)
    End Sub

    Private Sub m_oTimeOut_TimeChanged(ByVal sender As GALRARIX.Timing.TimeKeeper, ByVal NewTime As System.TimeSpan) Handles m_oTimeOut.TimeChanged
        DisplayTime()
    End Sub

    Private Sub m_oTimeOut_TimeEnded(ByVal sender As GALRARIX.Timing.TimeKeeper) Handles m_oTimeOut.TimeEnded
        m_oEffectPlayer = PlaySound(SBOptions.Sound(cSEndOfTimeOut), False)
        EndTimeOut()
    End Sub

    Private Sub tmrTimeOfDay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTimeOfDay.Tick
        DisplayTime()
    End Sub
#End Region

#Region "Sounds"
    ''' <summary>
    ''' Plays the file once or looping; a missing or unreadable file plays nothing.
    ''' </summary>
    Private Function PlaySound(ByVal FileName As String, ByVal Looping As Boolean) As System.Media.SoundPlayer
        If FileName = "" OrElse Not IO.File.Exists(FileName) Then Return Nothing
        Try
            Dim oPlayer As New System.Media.SoundPlayer(FileName)
            oPlayer.Load()
            If Looping Then
                oPlayer.PlayLooping()
            Else
                oPlayer.Play()
            End If
            Return oPlayer
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Sub StopSound(ByRef Player As System.Media.SoundPlayer)
        If Player IsNot Nothing Then Player.Stop()
        Player = Nothing
    End Sub

    ''' <summary>
    ''' The buzzer sounds while its key or button is held; a held key's repeats change nothing.
    ''' </summary>
    Friend Sub BuzzerStart()
        If m_bBuzzerOn Then Exit Sub
        m_bBuzzerOn = True
        m_oBuzzerPlayer = PlaySound(SBOptions.Sound(cSBuzzer), True)
    End Sub

    Friend Sub BuzzerStop()
        m_bBuzzerOn = False
        StopSound(m_oBuzzerPlayer)
    End Sub

    Friend Sub HornStart()
        If m_bHornOn Then Exit Sub
        m_bHornOn = True
        m_oHornPlayer = PlaySound(SBOptions.Sound(cSHorn), True)
    End Sub

    Friend Sub HornStop()
        m_bHornOn = False
        StopSound(m_oHornPlayer)
    End Sub
#End Region

#Region "Buzz-in"
    ''' <summary>
    ''' Opens a buzz-in round: the Buzzing Allowed picture replaces the team area and the teams'
    ''' buzz-in keys count.
    ''' </summary>
    Friend Sub StartBuzzing()
        m_bBuzzMode = True
        m_bBuzzAccepting = True
        m_oBuzzed.Clear()
        ShowBuzzIn()
    End Sub

    Friend Sub StopBuzzing()
        m_bBuzzAccepting = False
        ShowBuzzIn()
    End Sub

    Friend Sub DisplayScores()
        m_bBuzzMode = False
        m_bBuzzAccepting = False
        ShowBuzzIn()
    End Sub

    ''' <summary>
    ''' A team's buzz-in key while buzzing is accepted: it joins the list once, up to the Buzz In
    ''' Team Count; the first one is selected for scoring.
    ''' </summary>
    Private Sub TeamBuzzed(ByVal Index As Integer)
        Dim oHandler As TeamPanelHandler = m_oHandlers(Index)
        If m_oBuzzed.Contains(oHandler) OrElse m_oBuzzed.Count >= GetBuzzInTeamCount() Then Exit Sub
        m_oBuzzed.Add(oHandler)
        m_oEffectPlayer = PlaySound(oHandler.TeamInfo.BuzzInSound, False)
        If m_oBuzzed.Count = 1 Then m_iSelected = Index
        If m_oBuzzed.Count >= GetBuzzInTeamCount() Then m_bBuzzAccepting = False
        ShowBuzzIn()
    End Sub

    ''' <summary>
    ''' Shows the team panels, or in a buzz-in round the picture while nobody has buzzed and then
    ''' the list; the control screen's label tells the mode.
    ''' </summary>
    Private Sub ShowBuzzIn()
        Dim sList As String = ""
        For i As Integer = 0 To m_oBuzzed.Count - 1
            If i > 0 Then sList &= vbCrLf
            sList &= CStr(i + 1) & ". " & m_oBuzzed(i).TeamInfo.Name
        Next
        Me.lblBuzzIn.Text = sList
        Me.lblBuzzIn.Visible = m_bBuzzMode AndAlso m_oBuzzed.Count > 0
        Me.picBuzzingAllowed.Visible = m_bBuzzMode AndAlso m_bBuzzAccepting AndAlso m_oBuzzed.Count = 0 AndAlso Me.picBuzzingAllowed.Image IsNot Nothing
        Me.tlpTeams.Visible = Not m_bBuzzMode
        Me.lblNoTeams.Visible = Not m_bBuzzMode AndAlso m_oHandlers.Count = 0

        If m_oController IsNot Nothing Then
            If Not m_bBuzzMode Then
                m_oController.lblScoreMode.Text = "Score Mode"
            ElseIf m_bBuzzAccepting Then
                m_oController.lblScoreMode.Text = "Buzz In Mode - Buzzing Allowed"
            Else
                m_oController.lblScoreMode.Text = "Buzz In Mode - Buzzing Stopped"
            End If
        End If
        ShowSelection()
    End Sub
#End Region

#Region "Keys"
    ''' <summary>
    ''' Every key of the game, pressed here or on the control screen. While buzzing is accepted
    ''' the teams' buzz-in keys come first.
    ''' </summary>
    Friend Sub frmScoreboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim eKey As Keys = e.KeyData
        If eKey = Keys.None Then Exit Sub
        e.Handled = True

        If m_bBuzzAccepting Then
            For i As Integer = 0 To m_oHandlers.Count - 1
                If m_oHandlers(i).TeamInfo.BuzzInKey = eKey Then
                    TeamBuzzed(i)
                    Exit Sub
                End If
            Next
        End If

        Select Case eKey
            Case Keys.F1
                ShowHelp()
            Case Keys.F2
                ShowOptions()
            Case Keys.F11
                m_oWindowState.FlipFullScreen()
                ShowSelection()
            Case Keys.Left, Keys.Up
                MoveSelection(-1)
            Case Keys.Right, Keys.Down
                MoveSelection(1)
            Case SBOptions.Key(cKStartStopPeriodClock)
                PeriodClockStartStop()
            Case SBOptions.Key(cKResetPeriodClock)
                PeriodClockReset()
            Case SBOptions.Key(cKSGameClockSwitch)
                GameClockSwitch()
            Case SBOptions.Key(cKBuzzer)
                BuzzerStart()
            Case SBOptions.Key(cKHorn)
                HornStart()
            Case SBOptions.Key(cKScoreChange1)
                ChangeScore(NumOption(cTScoreChangeAmount1))
            Case SBOptions.Key(cKScoreChange2)
                ChangeScore(NumOption(cTScoreChangeAmount2))
            Case SBOptions.Key(cKScoreChange3)
                ChangeScore(NumOption(cTScoreChangeAmount3))
            Case SBOptions.Key(cKClear)
                If m_iSelected >= 0 Then m_oHandlers(m_iSelected).Score = "0"
            Case SBOptions.Key(cKSortTeams)
                SortDisplay()
            Case SBOptions.Key(cKNewGame)
                If MsgBox("Are you sure you want to clear all values and start a new game?", MsgBoxStyle.YesNo, "Start new game?") = MsgBoxResult.Yes Then
                    NewGame()
                End If
            Case SBOptions.Key(cKTimeOut)
                TimeOutPressed()
            Case SBOptions.Key(cKStartBuzzing)
                StartBuzzing()
            Case SBOptions.Key(cKStopBuzzing)
                StopBuzzing()
            Case SBOptions.Key(cKDisplayScores)
                DisplayScores()
            Case SBOptions.Key(cKNextTeamScore)
                NextTeamScore()
            Case Else
                e.Handled = False
        End Select
    End Sub

    ''' <summary>
    ''' Releasing the buzzer or horn key stops its sound.
    ''' </summary>
    Friend Sub frmScoreboard_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = (SBOptions.Key(cKBuzzer) And Keys.KeyCode) Then BuzzerStop()
        If e.KeyCode = (SBOptions.Key(cKHorn) And Keys.KeyCode) Then HornStop()
    End Sub

    ''' <summary>
    ''' Arrow keys are marked as input keys so they reach KeyDown instead of moving the focus.
    ''' </summary>
    Private Sub ArrowKeys_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown, lblNoTeams.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.Left, Keys.Right, Keys.Up, Keys.Down
                e.IsInputKey = True
        End Select
    End Sub

    Private Sub lblNoTeams_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblNoTeams.LinkClicked
        LaunchOptionsTeams()
    End Sub

    Friend Sub ShowHelp()
        Dim sHelp As String = IO.Path.Combine(IO.Path.Combine(Application.StartupPath, "Help"), "TeamScoreboard.html")
        Try
            Help.ShowHelp(Me, sHelp)
        Catch ex As Exception
            MsgBox("The help could not be opened. It is here:" & vbCrLf & sHelp, MsgBoxStyle.Information, "Help")
        End Try
    End Sub
#End Region

#Region "Layout"
    Private Sub frmScoreboard_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If m_bLoaded Then LayoutDisplay()
    End Sub

    Private Sub LayoutDisplay()
        m_oCover.Cover()    'Prevent redraw
        ResizeMainControls()
        RepositionTeamPanels()
        ShowSelection()
        m_oCover.Uncover()    'Allow redraw
    End Sub

    ''' <summary>
    ''' Title and picture at the top (in the chosen order), the frame, the clock with its TO sign
    ''' above or below (or none), and the team area in the rest; sizes follow the client size.
    ''' </summary>
    Private Sub ResizeMainControls()
        If Me.ClientSize.Width < 10 OrElse Me.ClientSize.Height < 10 Then Exit Sub

        Dim lMinDimension As Long = Math.Min(Me.ClientSize.Width, Me.ClientSize.Height)
        Dim lBorderPadding As Long = CLng(lMinDimension / 50)
        Dim lBorderWidth As Long = CLng(lMinDimension / 75)

        Dim rectAvailableArea As Rectangle = Me.ClientRectangle
        If TopItemOrder() = TopItemOrderEnum.TitlePicture Then
            ResizeScoreboardTitle(rectAvailableArea, lBorderPadding)
            ResizeScoreboardPicture(rectAvailableArea, lBorderPadding)
        Else
            ResizeScoreboardPicture(rectAvailableArea, lBorderPadding)
            ResizeScoreboardTitle(rectAvailableArea, lBorderPadding)
        End If

        'Scoreboard outline
        Me.shpOuter.Bounds = New Rectangle(rectAvailableArea.X + lBorderPadding, rectAvailableArea.Y + lBorderPadding, rectAvailableArea.Width - 2 * lBorderPadding, rectAvailableArea.Height - 2 * lBorderPadding)
        Me.shpOuter.BorderWidth = CInt(lBorderWidth)
        Me.shpOuter.Visible = ShowBorders()

        Dim lTop As Long = rectAvailableArea.Y + lBorderPadding + lBorderWidth + lBorderPadding
        Dim lBottom As Long = rectAvailableArea.Bottom - lBorderPadding - lBorderWidth - lBorderPadding

        Dim eClockLocation As ClockLocationEnum = ClockLocation()
        If eClockLocation <> ClockLocationEnum.None Then
            Dim lClockSize As Long
            If Not Long.TryParse(SBOptions.Text(cTClockSize), lClockSize) Then lClockSize = CLOCK_PERCENT_DEFAULT
            Dim lMaxWidth As Long = rectAvailableArea.Width - 4 * lBorderPadding - 4 * lBorderWidth
            SizeClock(CLng((rectAvailableArea.Height - 4 * lBorderPadding - 2 * lBorderWidth) * lClockSize / 100.0))
            ' Too wide for the frame: the clock shrinks to fit.
            If Me.pnlClock.Width > lMaxWidth Then SizeClock(CLng(Me.ledtPeriodTime.Height * lMaxWidth / Me.pnlClock.Width))

            Dim lClockLeft As Long = rectAvailableArea.X + (rectAvailableArea.Width - Me.pnlClock.Width) \ 2
            If eClockLocation = ClockLocationEnum.Above Then
                Me.pnlClock.Location = New Point(CInt(lClockLeft), CInt(Me.shpOuter.Top + lBorderWidth))
            Else
                Me.pnlClock.Location = New Point(CInt(lClockLeft), CInt(Me.shpOuter.Top + Me.shpOuter.Size.Height - lBorderWidth - Me.pnlClock.Height))
            End If

            With Me.shpInner
                .Bounds = Rectangle.FromLTRB(CInt(Me.pnlClock.Left - lBorderWidth), CInt(Me.pnlClock.Top - lBorderWidth), CInt(Me.pnlClock.Right + lBorderWidth), CInt(Me.pnlClock.Bottom + lBorderWidth))
                .BorderWidth = CInt(lBorderWidth)
                .CornerRadius = CInt(lBorderWidth * 5 / 4)
            End With

            If eClockLocation = ClockLocationEnum.Above Then
                lTop = Me.pnlClock.Bottom + lBorderWidth + lBorderPadding
            Else
                lBottom = Me.pnlClock.Top - lBorderWidth - lBorderPadding
            End If
        End If
        Me.pnlClock.Visible = (eClockLocation <> ClockLocationEnum.None)
        Me.shpInner.Visible = (eClockLocation <> ClockLocationEnum.None AndAlso ShowBorders())

        Me.pnlTeamArea.Bounds = Rectangle.FromLTRB(CInt(rectAvailableArea.X + 2 * lBorderPadding + lBorderWidth), CInt(lTop), _
                                                   CInt(rectAvailableArea.Right - 2 * lBorderPadding - lBorderWidth), CInt(Math.Max(lTop + 1, lBottom)))

        Me.MyHighlight.ThicknessProportion = CSng(lMinDimension / 1000)
    End Sub

    ''' <summary>
    ''' The LED clock ClockHeight pixels high, the TO sign left of it and a space as wide on its
    ''' right, so the clock sits in the middle of pnlClock.
    ''' </summary>
    Private Sub SizeClock(ByVal ClockHeight As Long)
        Dim lFontSize As Long = Math.Max(1, CLng(ClockHeight / 1.2))
        With Me.ledtPeriodTime
            .FontSize = lFontSize
            .Spacing = CInt(lFontSize / 5)
            .PaddingHoriz = CInt(lFontSize / 10)
            .PaddingVertical = CInt(lFontSize / 10)
            .PaddingSeparator = CInt(lFontSize / 7)
        End With
        Dim lSpacing As Long = CLng(lFontSize / 10)
        Dim lSignHeight As Long = CLng(Me.ledtPeriodTime.Height * 0.46)
        Me.lblTimeout.Bounds = New Rectangle(CInt(lSpacing), CInt(lSpacing + (Me.ledtPeriodTime.Height - lSignHeight) / 2), CInt(lSignHeight * 1.25), CInt(lSignHeight))
        Me.lblTimeout.Font = GetAdjustedFont(Me.lblTimeout.Font, CSng(lSignHeight * 0.6))
        Me.ledtPeriodTime.Location = New Point(CInt(Me.lblTimeout.Right + lSpacing), CInt(lSpacing))
        Me.pnlClock.Size = New Size(Me.ledtPeriodTime.Right + Me.lblTimeout.Right + CInt(lSpacing), Me.ledtPeriodTime.Bottom + CInt(lSpacing))
    End Sub

    ''' <summary>
    ''' An empty title hides the label and uses no space; else it takes its height percentage of
    ''' the client height off the top of AvailableArea.
    ''' </summary>
    Private Sub ResizeScoreboardTitle(ByRef AvailableArea As Rectangle, ByVal BorderPadding As Long)
        If SBOptions.Text(cTScoreboardTitle) = "" Then
            Me.lblScoreboardTitle.Visible = False
        Else
            Dim lHeight As Long
            If Not Long.TryParse(SBOptions.Text(cTScoreboardTitleHeight), lHeight) Then lHeight = SCOREBOARD_TITLE_HEIGHT_DEFAULT
            Me.lblScoreboardTitle.Bounds = New Rectangle(CInt(BorderPadding), AvailableArea.Y, CInt(AvailableArea.Width - 2 * BorderPadding), CInt((lHeight / 100) * Me.ClientSize.Height))
            Dim lUsed As Long = Me.lblScoreboardTitle.Bottom - AvailableArea.Y
            AvailableArea.Y += CInt(lUsed)
            AvailableArea.Height -= CInt(lUsed)
            Me.lblScoreboardTitle.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Like the title, one BorderPadding lower.
    ''' </summary>
    Private Sub ResizeScoreboardPicture(ByRef AvailableArea As Rectangle, ByVal BorderPadding As Long)
        If SBOptions.Picture(cPScoreboardPicture) = "" Then
            Me.picScoreboardPicture.Visible = False
        Else
            Dim lHeight As Long
            If Not Long.TryParse(SBOptions.Text(cTScoreboardPictureHeight), lHeight) Then lHeight = SCOREBOARD_PICTURE_HEIGHT_DEFAULT
            Me.picScoreboardPicture.Bounds = New Rectangle(CInt(BorderPadding), CInt(AvailableArea.Y + BorderPadding), CInt(AvailableArea.Width - 2 * BorderPadding), CInt((lHeight / 100) * Me.ClientSize.Height))
            Dim lUsed As Long = Me.picScoreboardPicture.Bottom - AvailableArea.Y
            AvailableArea.Y += CInt(lUsed)
            AvailableArea.Height -= CInt(lUsed)
            Me.picScoreboardPicture.Visible = True
        End If
    End Sub
#End Region

#Region "Control screen and closing"
    Private Sub ShowOrHideController()
        If SBOptions.Text(cTShowControlScreen) = "1" Then
            If m_oController Is Nothing Then ShowController()
        ElseIf m_oController IsNot Nothing Then
            HideController()
        End If
    End Sub

    ''' <summary>
    ''' Opens the control screen with a panel for every team in its own table.
    ''' </summary>
    Private Sub ShowController()
        m_oController = frmController
        m_oControlTable = New TeamTableLayoutPanel
        m_oControlTable.BackColor = Color.Transparent
        m_oController.pnlTeamArea.Controls.Add(m_oControlTable)
        For Each oHandler As TeamPanelHandler In m_oHandlers
            m_oControlPanels.Add(AddTeamPanel(oHandler, m_oControlTable, True))
        Next
        m_oController.tsPeriodTime.Time = SBOptions.Time(cTPeriodLength)
        ApplyToController()
        m_oController.Show()
        m_oController.LayoutControls()
        ShowBuzzIn()
    End Sub

    ''' <summary>
    ''' Closes the control screen without ending the program.
    ''' </summary>
    Private Sub HideController()
        For i As Integer = 0 To m_oControlPanels.Count - 1
            m_oHandlers(i).RemovePanel(m_oControlPanels(i))
        Next
        m_oControlPanels.Clear()
        m_bHidingController = True
        m_oController.Close()
        m_bHidingController = False
        m_oController = Nothing
        m_oControlTable = Nothing
    End Sub

    ''' <summary>
    ''' The control screen takes this window's title, pictures, colours and clock.
    ''' </summary>
    Private Sub ApplyToController()
        If m_oController Is Nothing Then Exit Sub
        Dim cText As Color = SBOptions.Color(cCText)
        With m_oController
            .BackgroundImage = Me.BackgroundImage
            .lblScoreboardTitle.Text = Me.lblScoreboardTitle.Text
            .lblScoreboardTitle.ForeColor = cText
            .picScoreboardPicture.Image = Me.picScoreboardPicture.Image
            .lblNoTeams.ForeColor = cText
            .lblNoTeams.LinkColor = cText
            .lblScoreMode.ForeColor = cText
            .shpOuter.BorderColor = cText
            .shpInner.BorderColor = cText
            .shpOuter.Visible = ShowBorders()
            .MyHighlight.Thickness = Me.MyHighlight.Thickness
            .MyHighlight.BackColor = Me.MyHighlight.BackColor
            StyleClock(.ledtPeriodTime, .lblTimeout)
        End With
        DisplayTime()
    End Sub

    Private Sub frmScoreboard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        m_bOwnClose = True
        CloseScoreboard(e)
    End Sub

    ''' <summary>
    ''' Closing either window ends the program: this window's state is saved and the other window
    ''' closed (the control screen saves its own). Runs once; closing the control screen from the
    ''' options does not end the program.
    ''' </summary>
    Friend Sub CloseScoreboard(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If m_bClosing OrElse m_bHidingController Then Exit Sub
        m_bClosing = True
        BuzzerStop()
        HornStop()
        If m_oWindowState IsNot Nothing Then m_oWindowState.Save()
        If m_bOwnClose Then
            If m_oController IsNot Nothing Then m_oController.Close()
        Else
            ' The control screen is closing: this window closes once it has.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End If
    End Sub
#End Region

End Class
End Namespace
