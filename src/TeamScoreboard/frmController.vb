' Control window for the scoreboard. It turns button clicks, mouse down/up pairs and keystrokes
' into calls on frmScoreboard, which runs the clock, the sounds and the game. It also sizes every
' one of its own controls in proportion to the client area. Layout runs once on Load and again on
' each size change through LayoutControls, which suppresses redraw while ResizeMainControls works
' through the client rectangle: title and picture strips, outer border, clock panel, score-mode
' label with its button rows, and finally the team area filling what is left. Window placement is
' restored on Load when SaveWindowState allows and saved on FormClosed.
Namespace TeamScoreboard
Friend Class frmController

    'Window state
    Private Const cWindowName As String = "Control"
    ''' <summary>
    ''' Created in Load, so it is Nothing before then, and FormClosed tests for that before saving.
    ''' </summary>
    Private m_oWindowState As GALRARIX.Common.WindowState

    'Do not allow redrawing while partially loaded or unloaded
    Friend m_oCover As New GALRARIX.Common.RedrawCover(Me)

    'Saved listview column widths
    Private m_iListViewColsHome() As Integer
    Private m_iListViewColsVisitor() As Integer

    'Text auto-size
    Private m_oScoreboardTitleAutoSize As GALRARIX.Common.TextAutoSize
    Private m_oScoreModeAutoSize As GALRARIX.Common.TextAutoSize

    Private m_Stretching As Boolean

    ''' <summary>
    ''' The buzzer sounds only while the mouse button is held: MouseDown starts it and the matching
    ''' MouseUp stops it, which a Click handler could not express.
    ''' </summary>
    Private Sub btnBuzzer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBuzzer.MouseDown
        frmScoreboard.BuzzerStart()
    End Sub

    Private Sub btnBuzzer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBuzzer.MouseUp
        frmScoreboard.BuzzerStop()
    End Sub

    ''' <summary>
    ''' Same press-and-hold pattern as the buzzer, applied to the horn.
    ''' </summary>
    Private Sub btnHorn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnHorn.MouseDown
        frmScoreboard.HornStart()
    End Sub

    Private Sub btnHorn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnHorn.MouseUp
        frmScoreboard.HornStop()
    End Sub

    Private Sub btnStartStopPeriodClock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStartStopPeriodClock.Click
        frmScoreboard.PeriodClockStartStop()
    End Sub

    Private Sub btnResetClock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetClock.Click
        frmScoreboard.PeriodClockReset()
    End Sub

    'Set the time on period clock
    Private Sub btnSetTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetTime.Click
        ' Copies the time picked in tsPeriodTime onto the period clock that frmScoreboard owns.
        frmScoreboard.hPeriodTime.Time = Me.tsPeriodTime.Time
    End Sub

    Private Sub frmController_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saves on every close, even when SaveWindowState returned False at load and nothing was
        ' restored.
        If Not m_oWindowState Is Nothing Then m_oWindowState.Save()
    End Sub

    ''' <summary>
    ''' Passing e through gives CloseScoreboard access to e.Cancel, so closing this window can be
    ''' vetoed there.
    ''' </summary>
    Private Sub frmController_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' closing se programma
        frmScoreboard.CloseScoreboard(e)
    End Sub

    'A key was pressed on this form
    Private Sub frmController_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' se si è in modalità modifica di un controllo di imput ci pensa lui a gestire i tasti
        If ActiveControlIsInputField() Then Exit Sub

        ' Apart from F11, every key goes to frmScoreboard's own KeyDown handler, so scoreboard
        ' shortcuts also work while this window has focus.
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F11
                ' Toggling full screen moves everything, so any highlighted element is cleared
                ' rather than left at a stale position.
                m_oWindowState.FlipFullScreen()
                Me.MyHighlight.SelectedElement(Nothing, False)

            Case Else
                frmScoreboard.frmScoreboard_KeyDown(sender, e)
        End Select

    End Sub 'KeyDown

    'Is an input field of some kind the active control?
    Private Function ActiveControlIsInputField() As Boolean
        ' Returns True only for a TextBox, TimeSelect or ComboBox; any other control, or Nothing
        ' when no control is active, falls through to False.
        ActiveControlIsInputField = False

        Dim ctlTemp As Object
        ctlTemp = Me.ActiveControl()

        If TypeOf ctlTemp Is System.Windows.Forms.TextBox Then
            Return True
        End If
        If TypeOf ctlTemp Is GALRARIX.Options.TimeSelect Then
            Return True
        End If
        If TypeOf ctlTemp Is System.Windows.Forms.ComboBox Then
            Return True
        End If

    End Function

    Private Sub frmController_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Unlike KeyDown, key releases are forwarded even from input fields, so frmScoreboard sees
        ' every KeyUp.
        frmScoreboard.frmScoreboard_KeyUp(sender, e)
    End Sub

    Private Sub frmController_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The auto-size helpers are bound before the first layout so the labels they manage are
        ' sized from the start.
        m_oScoreboardTitleAutoSize = New GALRARIX.Common.TextAutoSize(False, lblScoreboardTitle)
        m_oScoreModeAutoSize = New GALRARIX.Common.TextAutoSize(True, lblScoreMode)

        ' Runs layout directly rather than through LayoutControls, before the window-state helper
        ' exists, so the controls have sizes before any saved placement is applied.
        ResizeMainControls()

        'Start window tracking
        m_oWindowState = New GALRARIX.Common.WindowState("Team Scoreboard", cWindowName, Me)

        ' The helper is always created, so FormClosed can save, but saved placement is applied
        ' only when SaveWindowState returns True.
        If SaveWindowState() Then m_oWindowState.Load()
    End Sub

    Private Sub frmController_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        LayoutControls()
    End Sub

    Friend Sub LayoutControls()
        ' Skipped while hidden; the next visible size change or call lays everything out.
        If Not Me.Visible Then Exit Sub

        ' Cover and Uncover bracket the whole relayout so the half-moved intermediate positions
        ' are never painted.
        m_oCover.Cover()    'Prevent redraw

        ResizeMainControls()
        ' The team panels live in pnlTeamArea, whose bounds ResizeMainControls has just set, so
        ' this call must come after it.
        frmScoreboard.RepositionTeamPanelsControl()
        MyHighlight.SelectedElement(Nothing, False)

        m_oCover.Uncover()    'Allow redraw

    End Sub 'LayoutControls

    Private Sub shpInner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles shpInner.Click
        ' Clicking the empty inner frame clears the current highlight.
        Me.MyHighlight.SelectedElement(Nothing, True)
    End Sub

    ''' <summary>
    ''' Arrow keys normally move focus between buttons. Marking them as input keys lets them reach
    ''' KeyDown and so frmScoreboard's handler instead.
    ''' </summary>
    Private Sub ArrowKeys_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown, btnNewGame.PreviewKeyDown, btnExit.PreviewKeyDown, btnOptions.PreviewKeyDown, btnHelp.PreviewKeyDown, btnBuzzer.PreviewKeyDown, btnHorn.PreviewKeyDown, btnTimeout.PreviewKeyDown, btnStartBuzzing.PreviewKeyDown, btnStopBuzzing.PreviewKeyDown, btnDisplayScores.PreviewKeyDown, btnNextTeamScore.PreviewKeyDown, btnSort.PreviewKeyDown, shpInner.PreviewKeyDown, shpOuter.PreviewKeyDown, ShapeContainer1.PreviewKeyDown
        With e
            Select Case .KeyCode
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down
                    .IsInputKey = True
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Focus landing on any plain button or shape clears the highlight; only ledtPeriodTime
    ''' highlights itself on Enter.
    ''' </summary>
    Private Sub HighlightNothing_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewGame.Enter, btnExit.Enter, btnOptions.Enter, btnHelp.Enter, btnBuzzer.Enter, btnHorn.Enter, btnTimeout.Enter, btnStartBuzzing.Enter, btnStopBuzzing.Enter, btnDisplayScores.Enter, btnNextTeamScore.Enter, btnSort.Enter, shpInner.Enter, shpOuter.Enter, ShapeContainer1.Enter
        Me.MyHighlight.SelectNothing()
    End Sub

    Friend Sub HighlightElement_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ledtPeriodTime.Enter
        ' DirectCast throws if sender is not a Control; the handler is Friend so other code may
        ' attach further controls to it.
        Me.MyHighlight.SelectedElement(DirectCast(sender, Control), False)
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Close raises FormClosing, so the Exit button goes through the same CloseScoreboard path
        ' as the window's close box.
        Me.Close()
    End Sub

    Private Sub btnNewGame_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewGame.Click
        ' Asks for confirmation because NewGame clears all values.
        If MsgBox("Are you sure you want to clear all values and start a new game?", MsgBoxStyle.YesNo, "Start new game?") = MsgBoxResult.Yes Then
            frmScoreboard.NewGame()
        End If
    End Sub

    Private Sub btnClockSwitch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClockSwitch.Click
        frmScoreboard.GameClockSwitch()
    End Sub

    Private Sub btnSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSort.Click
        frmScoreboard.SortDisplay()
    End Sub

    Private Sub ResizeMainControls()
        ' A minimized window reports a zero client size, and sizes this small would give zero or
        ' negative layout values, so layout is skipped.
        If Me.ClientSize.Width < 10 OrElse Me.ClientSize.Height < 10 Then Exit Sub

        Dim lMinDimension As Long
        Dim lBorderPadding As Long
        Dim lBorderWidth As Long

        lMinDimension = Math.Min(Me.ClientSize.Width, Me.ClientSize.Height)
        ' Padding and border width scale with the shorter client side: at 1000x600 the minimum is
        ' 600, giving padding 12 and border width 8.
        lBorderPadding = CLng(lMinDimension / 50)
        lBorderWidth = CLng(lMinDimension / 75)

        Dim rectAvailableArea As Rectangle
        rectAvailableArea = Me.ClientRectangle

        ' Title and picture each take a strip from the top of rectAvailableArea, passed ByRef, and
        ' TopItemOrder decides which strip comes first.
        If TopItemOrder() = TopItemOrderEnum.TitlePicture Then
            'Title on top
            ResizeScoreboardTitle(rectAvailableArea, lBorderPadding)
            ResizeScoreboardPicture(rectAvailableArea, lBorderPadding)
        Else
            'Picture on top
            ResizeScoreboardPicture(rectAvailableArea, lBorderPadding)
            ResizeScoreboardTitle(rectAvailableArea, lBorderPadding)
        End If

        'Scoreboard outline
        Me.shpOuter.Bounds = New Rectangle(rectAvailableArea.X + lBorderPadding, rectAvailableArea.Y + lBorderPadding, rectAvailableArea.Width - 2 * lBorderPadding, rectAvailableArea.Height - 2 * lBorderPadding)
        ' The outer shape is inset by the padding on every side of whatever area the title and
        ' picture left.
        Me.shpOuter.BorderWidth = CInt(lBorderWidth)

        ' At a minimum dimension of 600 the credit font size is about 14.5.
        Me.lblCreatedBy.Font = GetAdjustedFont(lblCreatedBy.Font, CSng(lMinDimension / 41.25))

        Dim lAboveTop As Long
        ' These start as the inner edges of the outer border; the branches below narrow them into
        ' the team area's top and bottom.
        lAboveTop = rectAvailableArea.Y + lBorderPadding + lBorderWidth
        Dim lAboveBottom As Long
        lAboveBottom = rectAvailableArea.Bottom - lBorderPadding - lBorderWidth

        Dim eClockLocation As ClockLocationEnum
        eClockLocation = frmScoreboard.ClockLocation()

        Dim lBaseDimension As Long
        ' Width is divided by 1.8 so wide windows do not produce oversized buttons: at 1000x600
        ' this is min(556, 600) = 556, giving spacing 6, font 13.344 and buttons 139x39.
        lBaseDimension = CLng(Math.Min(CInt(Me.ClientSize.Width / 1.8), Me.ClientSize.Height))

        Dim lButtonVertSpacing As Long
        lButtonVertSpacing = CLng(lBaseDimension * 0.011)
        Dim fntButtons As Font
        fntButtons = GetAdjustedFont(Me.btnExit.Font, CSng(lBaseDimension * 0.024))
        Me.btnSort.Font = fntButtons
        Me.btnNewGame.Font = fntButtons
        Me.btnStartBuzzing.Font = fntButtons
        Me.btnStopBuzzing.Font = fntButtons
        Me.btnDisplayScores.Font = fntButtons
        Me.btnNextTeamScore.Font = fntButtons
        Me.btnBuzzer.Font = fntButtons
        Me.btnHorn.Font = fntButtons
        Me.btnHelp.Font = fntButtons
        Me.btnOptions.Font = fntButtons
        Me.btnExit.Font = fntButtons

        ' All eleven buttons share btnSort's size, and later height arithmetic relies on
        ' btnSort.Height standing for every button row.
        Me.btnSort.Size = New Size(CInt(lBaseDimension * 0.25), CInt(lBaseDimension * 0.07))
        Me.btnNewGame.Size = Me.btnSort.Size
        Me.btnStartBuzzing.Size = Me.btnSort.Size
        Me.btnStopBuzzing.Size = Me.btnSort.Size
        Me.btnDisplayScores.Size = Me.btnSort.Size
        Me.btnNextTeamScore.Size = Me.btnSort.Size
        Me.btnBuzzer.Size = Me.btnSort.Size
        Me.btnHorn.Size = Me.btnSort.Size
        Me.btnHelp.Size = Me.btnSort.Size
        Me.btnOptions.Size = Me.btnSort.Size
        Me.btnExit.Size = Me.btnSort.Size

        Dim lScoreModeTop As Long

        If eClockLocation <> ClockLocationEnum.None Then
            Dim lClockSize As Long
            ' ClockSize is a percentage of the panel height; a missing or non-numeric option falls
            ' back to CLOCK_PERCENT_DEFAULT.
            If Not Long.TryParse(SBOptions.Text("ClockSize"), lClockSize) Then lClockSize = CLOCK_PERCENT_DEFAULT

            Dim szMaxPanelArea As Size
            ' Space left after padding, borders, the credit label and two button rows with their
            ' spacing; the clock is sized against this.
            szMaxPanelArea = New Size(rectAvailableArea.Width - 4 * lBorderPadding - 2 * lBorderWidth, rectAvailableArea.Height - 4 * lBorderPadding - 2 * lBorderWidth - Me.lblCreatedBy.Height - lBorderWidth - 2 * Me.btnSort.Height - lButtonVertSpacing - lBorderWidth)

            Dim lClockHeight As Long
            ' Example: a panel area 400 high and 900 wide at 25 percent gives 100, the width cap
            ' of 108 leaves it at 100, and the 70 percent step below makes 70.
            lClockHeight = CLng(szMaxPanelArea.Height * lClockSize / 100.0)
            lClockHeight = CLng(Math.Min(lClockHeight, 0.12 * szMaxPanelArea.Width))

            lClockHeight = CLng(lClockHeight * 0.7)
            Dim lClockTop As Long = 0

            With Me.ledtPeriodTime
                ' Every clock metric scales from lClockHeight; at 70 the spacing is 14, both
                ' paddings 7 and the separator padding 10.
                .FontSize = lClockHeight
                .Spacing = CInt(lClockHeight / 5)
                .PaddingHoriz = CInt(lClockHeight / 10)
                .PaddingVertical = CInt(lClockHeight / 10)
                .PaddingSeparator = CInt(lClockHeight / 7)
            End With

            Dim lTimeoutLblWidth As Long
            ' These read ledtPeriodTime's size, which depends on the font and paddings just set,
            ' so that block must run first.
            lTimeoutLblWidth = CLng(Me.ledtPeriodTime.Width * 0.7)

            Dim lTimeoutLblHeight As Long
            lTimeoutLblHeight = CLng(Me.ledtPeriodTime.Height * 0.46)

            Dim lClockElementSpacing As Long
            lClockElementSpacing = CLng(lClockHeight / 10)

            Dim fntClockButtons As Font
            fntClockButtons = GetAdjustedFont(Me.btnStartStopPeriodClock.Font, CSng(lClockHeight * 0.2))
            Me.btnTimeout.Font = fntClockButtons
            Me.lblTimeout.Font = GetAdjustedFont(Me.lblTimeout.Font, CSng(lClockHeight * 0.25))
            Me.btnStartStopPeriodClock.Font = fntClockButtons
            Me.btnResetClock.Font = fntClockButtons
            Me.btnClockSwitch.Font = fntClockButtons
            Me.btnSetTime.Font = fntClockButtons

            Me.tsPeriodTime.BoxWidthMinutes = CLng(lClockHeight * 0.8)
            Me.tsPeriodTime.BoxWidthSeconds = lClockHeight
            Me.tsPeriodTime.TimeFont = fntClockButtons

            ' Positions below are relative to pnlClock. The left column holds the timeout label
            ' and button on top, with the time picker and Set button aligned to the clock's bottom
            ' edge, followed by the clock, the start/stop and reset column, and the full-height
            ' switch button.
            Me.lblTimeout.Bounds = New Rectangle(lClockElementSpacing, lClockElementSpacing, CInt(1.25 * lTimeoutLblHeight), lTimeoutLblHeight)

            Me.btnTimeout.Bounds = New Rectangle(Me.lblTimeout.Right + lClockElementSpacing, lClockElementSpacing, CInt(lTimeoutLblWidth * 0.95), lTimeoutLblHeight)

            ' Vertically centres the time picker inside the bottom row, whose top is the clock's
            ' height below btnTimeout.Top minus one row height.
            Me.tsPeriodTime.Location = New Point(lClockElementSpacing, CInt(Me.btnTimeout.Top + Me.ledtPeriodTime.Height - lTimeoutLblHeight + (lTimeoutLblHeight - Me.tsPeriodTime.Height) / 2))
            ' The Set button stretches from the picker's right edge to btnTimeout's right edge, so
            ' both rows end flush.
            Me.btnSetTime.Bounds = New Rectangle(Me.tsPeriodTime.Right + lClockElementSpacing, Me.btnTimeout.Top + Me.ledtPeriodTime.Height - lTimeoutLblHeight, Me.btnTimeout.Right - (Me.tsPeriodTime.Right + lClockElementSpacing), lTimeoutLblHeight)

            Me.ledtPeriodTime.Location = New Point(Me.btnTimeout.Right + lClockElementSpacing, lClockElementSpacing)
            Me.btnStartStopPeriodClock.Bounds = New Rectangle(Me.ledtPeriodTime.Right + lClockElementSpacing, Me.ledtPeriodTime.Top, lTimeoutLblWidth, lTimeoutLblHeight)

            Me.btnResetClock.Bounds = New Rectangle(Me.btnStartStopPeriodClock.Left, Me.ledtPeriodTime.Bottom - lTimeoutLblHeight, lTimeoutLblWidth, lTimeoutLblHeight)

            Me.btnClockSwitch.Bounds = New Rectangle(Me.btnStartStopPeriodClock.Right + lClockElementSpacing, Me.btnStartStopPeriodClock.Top, CInt(lTimeoutLblWidth * 0.6), Me.ledtPeriodTime.Height)

            ' The panel encloses the right-most and lowest element plus one spacing.
            Me.pnlClock.Size = New Size(Me.btnClockSwitch.Right + lClockElementSpacing, Me.btnClockSwitch.Bottom + lClockElementSpacing)

            If eClockLocation = ClockLocationEnum.Above Then
                ' Centred horizontally and placed just inside the outer border, at the top or the
                ' bottom; lClockTop stays 0, so it adds no offset.
                Me.pnlClock.Location = New Point(CInt((rectAvailableArea.Width - Me.pnlClock.Width) / 2), Me.shpOuter.Top + lBorderWidth + lClockTop)
            Else
                Me.pnlClock.Location = New Point(CInt((rectAvailableArea.Width - Me.pnlClock.Width) / 2), Me.shpOuter.Bottom - lBorderWidth - lClockTop - Me.pnlClock.Height)
            End If

            With Me.shpInner
                ' The inner frame surrounds the clock panel by one border width on each side.
                .Bounds = Rectangle.FromLTRB(CInt(Me.pnlClock.Left - lClockTop - lBorderWidth), CInt(Me.pnlClock.Top - lClockTop - lBorderWidth), CInt(Me.pnlClock.Right + lClockTop + lBorderWidth), CInt(Me.pnlClock.Bottom + lClockTop + lBorderWidth))
                .BorderWidth = CInt(lBorderWidth)
                .CornerRadius = CInt(lBorderWidth * 5 / 4)
            End With

            If eClockLocation = ClockLocationEnum.Above Then
                ' Clock on top: the credit sits under the frame, the team area starts below it,
                ' and the score block is reserved at the bottom. The block is a border plus three
                ' button heights and two spacings, 8+117+12 = 137 in the running example.
                lblCreatedBy.Location = New Point(CInt((rectAvailableArea.Width - lblCreatedBy.Width) / 2), CInt(Me.shpInner.Bottom + lBorderWidth / 2 + Me.lblCreatedBy.Height / 4))
                lAboveTop = Me.lblCreatedBy.Bottom + lBorderWidth + 1
                lScoreModeTop = lAboveBottom - (lBorderWidth + Me.btnSort.Height + lButtonVertSpacing + Me.btnSort.Height + lButtonVertSpacing + Me.btnSort.Height)
                lAboveBottom = lScoreModeTop - lBorderWidth
            Else
                ' Clock at the bottom: the credit sits above the frame, and the score block moves
                ' to the top, pushing the team area down.
                lblCreatedBy.Location = New Point(CInt((rectAvailableArea.Width - lblCreatedBy.Width) / 2), CInt(Me.shpInner.Top - lBorderWidth / 2 - Me.lblCreatedBy.Height * 5 / 4))
                lAboveBottom = Me.lblCreatedBy.Top - lBorderWidth - 1
                lScoreModeTop = lAboveTop + lBorderWidth
                lAboveTop = lScoreModeTop + (lBorderWidth + Me.btnSort.Height + lButtonVertSpacing + Me.btnSort.Height + lButtonVertSpacing + Me.btnSort.Height)
            End If
        Else
            ' No clock: the credit hugs the bottom of the outer shape, and the score block sits at
            ' the top as in the clock-below case.
            lblCreatedBy.Location = New Point(CInt((rectAvailableArea.Width - lblCreatedBy.Width) / 2), CInt(Me.shpOuter.Bottom - lBorderWidth / 2 - Me.lblCreatedBy.Height * 5 / 4))
            lAboveBottom = Me.lblCreatedBy.Top - lBorderWidth - 1
            lScoreModeTop = lAboveTop + lBorderWidth
            lAboveTop = lScoreModeTop + (lBorderWidth + Me.btnSort.Height + lButtonVertSpacing + Me.btnSort.Height + lButtonVertSpacing + Me.btnSort.Height)
        End If

        Me.pnlClock.Visible = (eClockLocation <> ClockLocationEnum.None)

        ' The inner frame is shown only when a clock is displayed and the borders option is on.
        Me.shpInner.Visible = (eClockLocation <> ClockLocationEnum.None AndAlso ShowBorders())

        ' The score-mode label spans the border interior and is one button high; the button rows
        ' hang below it.
        Me.lblScoreMode.Bounds = New Rectangle(rectAvailableArea.X + lBorderPadding + 2 * lBorderWidth, lScoreModeTop, rectAvailableArea.X + rectAvailableArea.Width - lBorderPadding - 2 * lBorderWidth - (rectAvailableArea.X + lBorderPadding + 2 * lBorderWidth), Me.btnSort.Height)

        ' The left block is a three-by-two grid starting at the label's left edge, with Sort, New
        ' Game and Next Team Score over Start Buzzing, Stop Buzzing and Display Scores. The
        ' horizontal gaps reuse the vertical spacing.
        Me.btnSort.Location = New Point(Me.lblScoreMode.Left, CInt(Me.lblScoreMode.Bottom + lButtonVertSpacing))
        Me.btnNewGame.Location = New Point(CInt(Me.btnSort.Right + lButtonVertSpacing), Me.btnSort.Top)
        Me.btnNextTeamScore.Location = New Point(CInt(Me.btnNewGame.Right + lButtonVertSpacing), Me.btnNewGame.Top)

        Me.btnStartBuzzing.Location = New Point(Me.btnSort.Left, CInt(Me.btnSort.Bottom + lButtonVertSpacing))
        Me.btnStopBuzzing.Location = New Point(CInt(Me.btnStartBuzzing.Right + lButtonVertSpacing), Me.btnStartBuzzing.Top)
        Me.btnDisplayScores.Location = New Point(CInt(Me.btnStopBuzzing.Right + lButtonVertSpacing), Me.btnStopBuzzing.Top)

        ' The right block is anchored to the label's right edge and built leftwards: Buzzer and
        ' Horn on the first row, Help, Options and Exit on the second.
        Me.btnHorn.Location = New Point(Me.lblScoreMode.Right - Me.btnHorn.Width, CInt(Me.lblScoreMode.Bottom + lButtonVertSpacing))
        Me.btnBuzzer.Location = New Point(CInt(Me.btnHorn.Left - lButtonVertSpacing - Me.btnBuzzer.Width), Me.btnHorn.Top)

        Me.btnExit.Location = New Point(Me.btnHorn.Right - Me.btnExit.Width, CInt(Me.btnHorn.Bottom + lButtonVertSpacing))
        Me.btnOptions.Location = New Point(CInt(Me.btnExit.Left - lButtonVertSpacing - Me.btnOptions.Width), Me.btnExit.Top)
        Me.btnHelp.Location = New Point(CInt(Me.btnOptions.Left - lButtonVertSpacing - Me.btnHelp.Width), Me.btnOptions.Top)

        ' The team area takes the region between the narrowed top and bottom, inset horizontally
        ' by double padding plus a border width.
        Me.pnlTeamArea.Bounds = Rectangle.FromLTRB(rectAvailableArea.X + 2 * lBorderPadding + lBorderWidth, lAboveTop, rectAvailableArea.Right - 2 * lBorderPadding - lBorderWidth, lAboveBottom)

        ' The highlight thickness scales with the window: 0.6 at a minimum dimension of 600.
        Me.MyHighlight.ThicknessProportion = CSng(lMinDimension / 1000)

    End Sub

    Private Sub ResizeScoreboardTitle(ByRef AvailableArea As Rectangle, ByVal BorderPadding As Long)
        Dim sText As String
        ' An empty title hides the label and leaves AvailableArea untouched. Otherwise the height
        ' is a percentage of the whole client height, not of the remaining area.
        sText = SBOptions.Text("ScoreboardTitle")
        If sText = "" Then
            Me.lblScoreboardTitle.Visible = False
        Else
            Dim lHeight As Long
            If Not Long.TryParse(SBOptions.Text("ScoreboardTitleHeight"), lHeight) Then lHeight = SCOREBOARD_TITLE_HEIGHT_DEFAULT
            Me.lblScoreboardTitle.Bounds = New System.Drawing.Rectangle(CInt(BorderPadding), AvailableArea.Y, CInt(AvailableArea.Width - 2 * BorderPadding), CInt((lHeight / 100) * Me.ClientSize.Height))
            Dim lUsed As Long
            lUsed = Me.lblScoreboardTitle.Bottom - AvailableArea.Y
            ' Moving Y down and shrinking Height by the same amount keeps the rectangle's bottom
            ' fixed for the caller.
            AvailableArea.Y += lUsed
            AvailableArea.Height -= lUsed
            Me.lblScoreboardTitle.Visible = True
        End If
    End Sub

    Private Sub ResizeScoreboardPicture(ByRef AvailableArea As Rectangle, ByVal BorderPadding As Long)
        Dim sPicture As String
        sPicture = SBOptions.Picture("ScoreboardPicture")
        If sPicture = "" Then
            Me.picScoreboardPicture.Visible = False
        Else
            Dim lHeight As Long
            If Not Long.TryParse(SBOptions.Text("ScoreboardPictureHeight"), lHeight) Then lHeight = SCOREBOARD_PICTURE_HEIGHT_DEFAULT
            ' Unlike the title, the picture starts BorderPadding below the area top, and lUsed
            ' includes that gap.
            Me.picScoreboardPicture.Bounds = New System.Drawing.Rectangle(CInt(BorderPadding), AvailableArea.Y + BorderPadding, CInt(AvailableArea.Width - 2 * BorderPadding), CInt((lHeight / 100) * Me.ClientSize.Height))
            Dim lUsed As Long
            lUsed = Me.picScoreboardPicture.Bottom - AvailableArea.Y
            AvailableArea.Y += lUsed
            AvailableArea.Height -= lUsed
            Me.picScoreboardPicture.Visible = True
        End If
    End Sub

    Private Sub lblNoTeams_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblNoTeams.LinkClicked
        ' The no-teams link opens the options on the teams page, where teams can be added.
        frmScoreboard.LaunchOptionsTeams()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        frmScoreboard.ShowHelp()
    End Sub

    Private Sub btnOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        frmScoreboard.ShowOptions()
    End Sub

    Private Sub btnTimeOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTimeout.Click
        frmScoreboard.TimeOutPressed()
    End Sub

    ''' <summary>
    ''' These handlers forward straight to frmScoreboard; this form holds no game state of its own.
    ''' </summary>
    Private Sub btnStartBuzzing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStartBuzzing.Click
        frmScoreboard.StartBuzzing()
    End Sub

    Private Sub btnStopBuzzing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStopBuzzing.Click
        frmScoreboard.StopBuzzing()
    End Sub

    Private Sub btnDisplayScores_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDisplayScores.Click
        frmScoreboard.DisplayScores()
    End Sub

    Private Sub btnNextTeamScore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNextTeamScore.Click
        frmScoreboard.NextTeamScore()
    End Sub 'btnNextTeamScore_Click
End Class
End Namespace
