' Sets up and runs the options dialog, which edits copies of the global options and team list
' rather than the live ones. Load copies SBOptions and SBTeams into page-local stores. It then
' binds each control to an option name through transfer helper objects, and each helper must get
' all of its controls before its LoadFromStore call. Later control changes are written back into
' PageOptionStore by the event handlers. The team grid shares the m_TeamsMovingRows flag, and
' several selection helpers decide which team buttons are enabled and which row a picture change
' applies to.
Imports GALRARIX.Options
Imports GALRARIX.Registration
Imports GALRARIX.LED

Namespace TeamScoreboard
Partial Friend Class frmOptions
    Inherits System.Windows.Forms.Form

    'Setup objects to temporarily store options in
    Dim PageOptionStore As New OptionStore
    ''' <summary>
    ''' Working copy of the team list, filled from SBTeams in Load and shown in dgvTeams through
    ''' TeamsObjectToGrid.
    ''' </summary>
    Dim PageTeams As New TeamList

    'Setup objects to transfer colors to and from store object
    Private WithEvents KeyT As New GALRARIX.Options.KeyTransfer(PageOptionStore)
    ''' <summary>
    ''' Every transfer object is built from the same PageOptionStore instance during construction,
    ''' before Load runs; Load fills that instance with Copy rather than replacing it, so the
    ''' helpers read the copied values.
    ''' </summary>
    Private ColorT As New GALRARIX.Options.ColorTransfer(PageOptionStore)
    ''' <summary>
    ''' Each RadioOptionTransfer is tied to one option name and gets its enum-value-to-button pairs
    ''' in Load; all pairs for a group must be added before that group's LoadFromStore call.
    ''' </summary>
    Private m_oTeamPictureLocation As New RadioOptionTransfer(PageOptionStore, "TeamPictureLocation")
    Private m_oTeamNameLocation As New RadioOptionTransfer(PageOptionStore, "TeamNameLocation")
    Private m_oClockLocation As New RadioOptionTransfer(PageOptionStore, "ClockLocation")

    Private m_oSortDirection As New RadioOptionTransfer(PageOptionStore, "SortDirection")
    Private m_oSortOrientation As New RadioOptionTransfer(PageOptionStore, "SortOrientation")
    Private m_oSortStartLocation As New RadioOptionTransfer(PageOptionStore, "SortStartLocation")

    Private m_oLayoutOption As New RadioOptionTransfer(PageOptionStore, "LayoutOption")
    Private m_oTopItemOrder As New RadioOptionTransfer(PageOptionStore, "TopItemOrder")

    Private m_oNumericTransfer As New NumericTransfer(PageOptionStore)
    Private m_oPictureTransfer As New GALRARIX.Options.PictureTransfer(PageOptionStore)
    Private m_oTextTransfer As New GALRARIX.Options.TextTransfer(PageOptionStore)

    ''' <summary>
    ''' While True, the RowsAdded and SelectionChanged handlers return at once, so rows being
    ''' rearranged keep their images and do not trigger selection updates.
    ''' </summary>
    Private m_TeamsMovingRows As Boolean = False

    ''' <summary>
    ''' Order matters: the store copy comes first, then each group of controls is registered and
    ''' loaded, and dependent enable/disable updates run only after the values they depend on are
    ''' set.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Copy from the Settings store to the Page storage
        PageOptionStore.Copy(SBOptions)
        PageTeams.Copy(SBTeams, True)

        'Add KeySelect controls to the key transfer collection
        KeyT.AddKeySelect(ksStartStopPeriodClock, "StartStopPeriodClock")
        KeyT.AddKeySelect(ksResetPeriodClock, "ResetPeriodClock")
        KeyT.AddKeySelect(ksGameClockSwitch, "GameClockSwitch")
        KeyT.AddKeySelect(ksBuzzer, "Buzzer")
        KeyT.AddKeySelect(ksHorn, "Horn")
        KeyT.AddKeySelect(ksSortTeams, "Sort")
        KeyT.AddKeySelect(ksNewGame, "NewGame")
        KeyT.AddKeySelect(ksClear, "Clear")
        KeyT.AddKeySelect(ksScoreChange1, "ScoreChange1")
        KeyT.AddKeySelect(ksScoreChange2, "ScoreChange2")
        KeyT.AddKeySelect(ksScoreChange3, "ScoreChange3")
        KeyT.AddKeySelect(ksTimeOut, "TimeOut")
        KeyT.AddKeySelect(ksStartBuzzing, "StartBuzzing")
        KeyT.AddKeySelect(ksStopBuzzing, "StopBuzzing")
        KeyT.AddKeySelect(ksDisplayScores, "DisplayScores")
        KeyT.AddKeySelect(ksNextTeamScore, "NextTeamScore")
        ' Runs after all key controls are registered, so each one receives its stored key; a
        ' control added after this call would stay unset.
        KeyT.LoadFromStore("")

        'Add ColorSelect controls to the color transfer collection
        ColorT.AddColorSelect(csFormBackground, "FormBackground")
        ColorT.AddColorSelect(csNumberBackground, "NumberBackground")
        ColorT.AddColorSelect(csScores, "Scores")
        ColorT.AddColorSelect(csPeriodTime, "PeriodTime")
        ColorT.AddColorSelect(csText, "Text")
        ColorT.AddColorSelect(csSelectedElement, "SelectedElement")
        ColorT.AddColorSelect(csBuzzInText, "BuzzInText")
        ColorT.LoadFromStore("")

        ' The stored text is converted to the up-down's Decimal; NumericUpDown raises an exception
        ' for a value outside its Minimum to Maximum range.
        udSelectedThickness.Value = PageOptionStore.Text("SelectedThickness")

        'Set the current Options
        ssBuzzer.Sound = PageOptionStore.Sound("Buzzer")
        ssHorn.Sound = PageOptionStore.Sound("Horn")
        ssEndOfPeriod.Sound = PageOptionStore.Sound("EndOfPeriod")
        ssEndOfTimeout.Sound = PageOptionStore.Sound("EndOfTimeOut")

        'Set team picture location radio buttons
        m_oTeamPictureLocation.AddOption(TeamPictureLocationEnum.None, optTeamPictureLocationNone)
        m_oTeamPictureLocation.AddOption(TeamPictureLocationEnum.Left, optTeamPictureLocationLeft)
        m_oTeamPictureLocation.AddOption(TeamPictureLocationEnum.Right, optTeamPictureLocationRight)
        m_oTeamPictureLocation.LoadFromStore()
        m_oTeamNameLocation.AddOption(TeamNameLocationEnum.None, optTeamNameLocationNone)
        m_oTeamNameLocation.AddOption(TeamNameLocationEnum.Above, optTeamNameLocationAbove)
        m_oTeamNameLocation.AddOption(TeamNameLocationEnum.Below, optTeamNameLocationBelow)
        m_oTeamNameLocation.LoadFromStore()

        m_oClockLocation.AddOption(ClockLocationEnum.None, optClockLocationNone)
        m_oClockLocation.AddOption(ClockLocationEnum.Above, optClockLocationAbove)
        m_oClockLocation.AddOption(ClockLocationEnum.Below, optClockLocationBelow)
        m_oClockLocation.LoadFromStore()

        m_oNumericTransfer.AddNumericSelect(nudScoreDigitsWide, "ScoreDigitsWide")
        m_oNumericTransfer.AddNumericSelect(nudScorePaddingH, "ScorePaddingH")
        m_oNumericTransfer.AddNumericSelect(nudScorePaddingV, "ScorePaddingV")
        m_oNumericTransfer.AddNumericSelect(nudScoreDigitSpacing, "ScoreDigitSpacing")
        m_oNumericTransfer.AddNumericSelect(nudScoreChange1, "ScoreChangeAmount1")
        m_oNumericTransfer.AddNumericSelect(nudScoreChange2, "ScoreChangeAmount2")
        m_oNumericTransfer.AddNumericSelect(nudScoreChange3, "ScoreChangeAmount3")
        m_oNumericTransfer.AddNumericSelect(nudSortAnimationDuration, "SortAnimationDuration")
        m_oNumericTransfer.AddNumericSelect(nudSortAnimationFPS, "SortAnimationFPS")
        m_oNumericTransfer.AddNumericSelect(nudTeamNameHeight, "TeamNameHeight")
        m_oNumericTransfer.AddNumericSelect(nudClockSize, "ClockSize")
        m_oNumericTransfer.AddNumericSelect(nudLayoutOptionRows, "LayoutRows")
        m_oNumericTransfer.AddNumericSelect(nudLayoutOptionCols, "LayoutCols")
        m_oNumericTransfer.AddNumericSelect(nudScoreboardTitleHeight, "ScoreboardTitleHeight")
        m_oNumericTransfer.AddNumericSelect(nudScoreboardPictureHeight, "ScoreboardPictureHeight")
        m_oNumericTransfer.AddNumericSelect(nudBuzzInTeamCount, "BuzzInTeamCount")
        ' As with the key and color groups, all numeric controls are registered before the single
        ' LoadFromStore call.
        m_oNumericTransfer.LoadFromStore("")
        m_oSortDirection.AddOption(SortDirectionEnum.Increasing, optSortDirectionIncreasing)
        m_oSortDirection.AddOption(SortDirectionEnum.Decreasing, optSortDirectionDecreasing)
        m_oSortDirection.LoadFromStore()
        m_oSortOrientation.AddOption(SortOrientationEnum.Horizontal, optSortOrientationHorizontal)
        m_oSortOrientation.AddOption(SortOrientationEnum.Vertical, optSortOrientationVertical)
        m_oSortOrientation.LoadFromStore()
        m_oSortStartLocation.AddOption(SortStartLocationEnum.TopLeft, optSortStartLocationTopLeft)
        m_oSortStartLocation.AddOption(SortStartLocationEnum.TopRight, optSortStartLocationTopRight)
        m_oSortStartLocation.AddOption(SortStartLocationEnum.BottomLeft, optSortStartLocationBottomLeft)
        m_oSortStartLocation.AddOption(SortStartLocationEnum.BottomRight, optSortStartLocationBottomRight)
        m_oSortStartLocation.LoadFromStore()
        m_oLayoutOption.AddOption(LayoutOptionEnum.Auto, rbLayoutOptionAuto)
        m_oLayoutOption.AddOption(LayoutOptionEnum.SpecifyRows, rbLayoutOptionRows)
        m_oLayoutOption.AddOption(LayoutOptionEnum.SpecifyCols, rbLayoutOptionCols)
        m_oLayoutOption.LoadFromStore()

        m_oTopItemOrder.AddOption(TopItemOrderEnum.TitlePicture, rbTopItemOrderTitlePicture)
        m_oTopItemOrder.AddOption(TopItemOrderEnum.PictureTitle, rbTopItemOrderPictureTitle)
        m_oTopItemOrder.LoadFromStore()
        m_oTextTransfer.AddTextSelect(tsScoreboardTitle, "ScoreboardTitle")
        m_oTextTransfer.LoadFromStore("")

        m_oPictureTransfer.AddPictureSelect(psScoreboardPicture, "ScoreboardPicture")
        m_oPictureTransfer.AddPictureSelect(psBackgroundPicture, "BackgroundPicture")
        m_oPictureTransfer.AddPictureSelect(psBuzzingAllowedPicture, "BuzzingAllowedPicture")
        m_oPictureTransfer.LoadFromStore("")

        'Set the time settings
        tsPeriodLength.Time = PageOptionStore.Time("PeriodLength")
        tsTimeOutLength.Time = PageOptionStore.Time("TimeOutLength")

        'Set checkboxes
        chkSortAnimationEnabled.CheckState = CType(PageOptionStore.Text("SortAnimationEnabled"), System.Windows.Forms.CheckState)
        UpdateSortAnimationFields()
        chkShowControlScreen.CheckState = CType(PageOptionStore.Text("ShowControlScreen"), System.Windows.Forms.CheckState)
        chkControlLayoutMatchesDisplay.CheckState = CType(PageOptionStore.Text("ControlLayoutMatchesDisplay"), System.Windows.Forms.CheckState)
        chkSaveWindowState.CheckState = CType(PageOptionStore.Text("SaveWindowState"), System.Windows.Forms.CheckState)
        chkShowBorders.CheckState = CType(PageOptionStore.Text("ShowBorders"), System.Windows.Forms.CheckState)

        dsDigitType.DigitTypeSetting = PageOptionStore.DigitType("DigitType")

        dirClockDirection.ClockDirectionSetting = PageOptionStore.ClockDirection("ClockDirection")

        'Initialize team data grid view
        dgvTeams.Columns.Item("colTeamPicture").DefaultCellStyle.NullValue = Nothing
        dgvTeams.Columns.Item("colTeamColorDisplay").DefaultCellStyle.NullValue = Nothing
        TeamsObjectToGrid(PageTeams)
        TeamsUpdateFileDisplay()

        'Update form to reflect settings
        UpdateClockSizeEnabled()
        UpdateTeamNameHeightEnabled()
        SetTeamNameFontBox()
        SetBuzzInTeamNameFontBox()

        'Display settings
        chkSetDisplayPosition.CheckState = CType(PageOptionStore.Text("SetDisplayPosition"), System.Windows.Forms.CheckState)
        UpdateDisplayNuds()

        ' If any of the four conversions or assignments throws, the earlier ones stay set and the
        ' rest are skipped, and ResetDisplayNuds handles the control values instead.
        Try
            nudDisplayX.Value = CType(PageOptionStore.Text("DisplayX"), Decimal)
            nudDisplayY.Value = CType(PageOptionStore.Text("DisplayY"), Decimal)
            nudDisplayWidth.Value = CType(PageOptionStore.Text("DisplayWidth"), Decimal)
            nudDisplayHeight.Value = CType(PageOptionStore.Text("DisplayHeight"), Decimal)
        Catch ex As Exception
            'Do not set any values if there is an error loading them.
            'This case should only be used in the case of an unset
            'value.
            Try
                ResetDisplayNuds()
            Catch ex2 As Exception
                'Nothing can be done to resolve this problem...
            End Try
        End Try
        ' Called again so the display fields reflect the values assigned inside the Try.
        Me.UpdateDisplayNuds()
        EnableDisableDisplaySettings()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The display-position values are written to the page store when OK is clicked rather than on
    ''' each change. CType of a CheckState to String gives its number, so Checked is stored as "1",
    ''' which Load casts back.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        PageOptionStore.Text("SetDisplayPosition") = CType(chkSetDisplayPosition.CheckState, String)
        PageOptionStore.Text("DisplayX") = nudDisplayX.Value
        PageOptionStore.Text("DisplayY") = nudDisplayY.Value
        PageOptionStore.Text("DisplayWidth") = nudDisplayWidth.Value
        PageOptionStore.Text("DisplayHeight") = nudDisplayHeight.Value
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnResetKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetKeys.Click
        ' Only after confirmation are the key controls reloaded from defaults, and team keys that
        ' collide with the setting keys are then cleared.
        If MsgBox("Are you sure you want to reset all keys?" & vbNewLine & vbNewLine & "Any teams that use the default keys will no longer use that key.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Reset All Keys?") = MsgBoxResult.Yes Then
            KeyT.LoadFromDefaults("")
            'Clear any team keys that use one of the setting keys.  Mark other keys that match.
            ClearTeamKeysUsingKeySettingsKeys()
        End If
    End Sub

    Private Sub btnResetColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetColors.Click
        If MsgBox("Are you sure you want to reset all colors?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Reset All Colors?") = MsgBoxResult.Yes Then
            ColorT.LoadFromDefaults("")
        End If
    End Sub

    Private Sub udSelectedThickness_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udSelectedThickness.ValueChanged
        ' Keeps the store in step with the up-down on every change, so no write is needed at OK
        ' time.
        PageOptionStore.Text("SelectedThickness") = udSelectedThickness.Value
    End Sub

    ''' <summary>
    ''' Each SoundChanged handler writes the new sound under its own option name.
    ''' </summary>
    Private Sub ssBuzzer_SoundChanged(ByRef sender As GALRARIX.Options.SoundSelect, ByVal NewSound As String) Handles ssBuzzer.SoundChanged

        PageOptionStore.Sound("Buzzer") = NewSound

    End Sub

    Private Sub ssEndOfPeriod_SoundChanged(ByRef sender As GALRARIX.Options.SoundSelect, ByVal NewSound As String) Handles ssEndOfPeriod.SoundChanged

        PageOptionStore.Sound("EndOfPeriod") = NewSound

    End Sub

    ''' <summary>
    ''' Puts the stored default into the control; the store itself is changed through the
    ''' SoundChanged path.
    ''' </summary>
    Private Sub ssBuzzer_DefaultClicked(ByRef sender As GALRARIX.Options.SoundSelect) Handles ssBuzzer.DefaultClicked

        ssBuzzer.Sound = PageOptionStore.SoundDefault("Buzzer")

    End Sub

    Private Sub ssEndOfPeriod_DefaultClicked(ByRef sender As GALRARIX.Options.SoundSelect) Handles ssEndOfPeriod.DefaultClicked

        ssEndOfPeriod.Sound = PageOptionStore.SoundDefault("EndOfPeriod")

    End Sub

    ''' <summary>
    ''' Stores the newly selected LED digit type.
    ''' </summary>
    Private Sub dsDigitType_DigitTypeChanged(ByRef sender As GALRARIX.Options.DigitTypeSelect, ByVal NewSetting As GALRARIX.LED.LEDTypeEnum) Handles dsDigitType.DigitTypeChanged

        PageOptionStore.DigitType("DigitType") = NewSetting

    End Sub

    ''' <summary>
    ''' Stores the new period length as a TimeSpan.
    ''' </summary>
    Private Sub tsPeriodLength_TimeChanged(ByRef sender As GALRARIX.Options.TimeSelect, ByVal NewTime As System.TimeSpan) Handles tsPeriodLength.TimeChanged

        PageOptionStore.Time("PeriodLength") = NewTime

    End Sub

    ''' <summary>
    ''' Checking the box asks MyReg whether the feature is allowed and unchecks the box if the
    ''' answer is Disable. The final state is then stored as numeric text, so a refused check is
    ''' saved as "0".
    ''' </summary>
    Private Sub chkShowControlScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowControlScreen.Click
        'If Control screen is enabled, verify that the control screen feature is enabled
        'if it is a registered version
        If (chkShowControlScreen.CheckState = CheckState.Checked) Then
            If (MyReg.FeatureEnable(1024, "Control Screen") = GALRARIX.Registration.RegMain.FeatureStateReturn.Disable) Then
                chkShowControlScreen.CheckState = CheckState.Unchecked
            End If
        End If
        PageOptionStore.Text("ShowControlScreen") = CType(chkShowControlScreen.CheckState, String)
    End Sub

    Private Sub ssHorn_DefaultClicked(ByRef sender As GALRARIX.Options.SoundSelect) Handles ssHorn.DefaultClicked

        ssHorn.Sound = PageOptionStore.SoundDefault("Horn")

    End Sub

    Private Sub ssHorn_SoundChanged(ByRef sender As GALRARIX.Options.SoundSelect, ByVal NewSound As String) Handles ssHorn.SoundChanged

        PageOptionStore.Sound("Horn") = NewSound

    End Sub

    ''' <summary>
    ''' Field initializers, including the transfer objects bound to PageOptionStore, run before
    ''' InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The dialog opens on the current teams file. On OK, the new path is stored before TeamsOpen
    ''' is called and is kept even if opening fails, so the error message and TeamsUpdateFileDisplay
    ''' show it.
    ''' </summary>
    Private Sub btnTeamsOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTeamsOpen.Click
        ofdTeams.FileName = PageOptionStore.Text("TeamsFile")
        ofdTeams.Filter = "Teams Files (*.teams)|*.teams|All files (*.*)|*.*"
        If ofdTeams.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PageOptionStore.Text("TeamsFile") = ofdTeams.FileName
            If Not TeamsOpen() Then
                MsgBox("Error opening file: " & PageOptionStore.Text("TeamsFile"), MsgBoxStyle.Exclamation)
            End If
            TeamsUpdateFileDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Saves to the path already held in the store under TeamsFile.
    ''' </summary>
    Private Sub btnTeamsSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTeamsSave.Click
        If Not TeamsSave() Then
            MsgBox("Error saving file: " & PageOptionStore.Text("TeamsFile"), MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' As in the open handler, the chosen path is stored first and stays stored even when TeamsSave
    ''' fails.
    ''' </summary>
    Private Sub btnTeamsSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTeamsSaveAs.Click
        sfdTeams.FileName = PageOptionStore.Text("TeamsFile")
        sfdTeams.Filter = "Teams Files (*.teams)|*.teams|All files (*.*)|*.*"
        If sfdTeams.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PageOptionStore.Text("TeamsFile") = sfdTeams.FileName
            If Not TeamsSave() Then
                MsgBox("Error saving file: " & PageOptionStore.Text("TeamsFile"), MsgBoxStyle.Exclamation)
            End If
            TeamsUpdateFileDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Clears every image-column cell in the added rows so the blank NullValue style applies. For
    ''' example, RowIndex 3 with RowCount 2 covers rows 3 and 4.
    ''' </summary>
    Private Sub dgvTeams_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvTeams.RowsAdded
        If m_TeamsMovingRows Then
            Exit Sub
        End If
        For iRow As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            For iCol As Integer = 0 To dgvTeams.Columns.Count - 1
                If dgvTeams.Columns(iCol).CellType.Equals(GetType(System.Windows.Forms.DataGridViewImageCell)) Then
                    dgvTeams.Rows(iRow).Cells(iCol).Value = Nothing
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Refreshes team-dependent controls for the new selection, except while rows are being moved.
    ''' </summary>
    Private Sub dgvTeams_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTeams.SelectionChanged
        If m_TeamsMovingRows Then
            Exit Sub
        End If
        TeamsUpdateForCurrentSelection()
    End Sub

    ''' <summary>
    ''' Applies the picture only when exactly one row is selected, storing the path in the location
    ''' column and the loaded image in the picture column; with no single row, nothing changes.
    ''' </summary>
    Private Sub psTeamPicture_PictureChanged(ByRef sender As GALRARIX.Options.PictureSelect, ByVal NewPicture As String) Handles psTeamPicture.PictureChanged
        Dim oRow As System.Windows.Forms.DataGridViewRow = TeamSingleSelectedRow()
        If oRow IsNot Nothing Then
            oRow.Cells("colTeamPictureLocation").Value = NewPicture
            oRow.Cells("colTeamPicture").Value = TeamsImageForPictureColumn(NewPicture)
        End If
    End Sub

    ''' <summary>
    ''' Relies on TeamSelectedRowIndices returning ascending indices, or Nothing for no selection,
    ''' since only its first and last elements are checked. With teams in rows 0 to 4 and the
    ''' new-row placeholder at 5, a selection ending at row 4 gives 4 &lt; 4, so Move Down is
    ''' disabled.
    ''' </summary>
    Private Sub TeamsUpdateMoveButtons()
        Dim bCanMoveDown As Boolean = False
        Dim bCanMoveUp As Boolean = False
        Dim aiSelected() As Integer = TeamSelectedRowIndices()
        If aiSelected IsNot Nothing Then
            If aiSelected(aiSelected.GetUpperBound(0)) < dgvTeams.NewRowIndex - 1 Then
                bCanMoveDown = True
            End If
            If aiSelected(0) > 0 Then
                bCanMoveUp = True
            End If
        End If
        btnTeamsMoveDown.Enabled = bCanMoveDown
        btnTeamsMoveUp.Enabled = bCanMoveUp
        btnTeamsRemoveSelected.Enabled = Not (aiSelected Is Nothing)
    End Sub

    ''' <summary>
    ''' Returns the row when exactly one whole row is selected, or when all selected cells lie in
    ''' one row. iRow = -1 serves both as "not yet seen" and "rows differ": cells in rows 2 and 2
    ''' give row 2, while cells in rows 2 and 3 give Nothing.
    ''' </summary>
    Private Function TeamSingleSelectedRow() As System.Windows.Forms.DataGridViewRow
        Dim iRow As Integer = -1
        If dgvTeams.SelectedRows.Count = 1 Then
            Return dgvTeams.SelectedRows(0)
        End If
        If dgvTeams.SelectedCells.Count > 0 Then
            For Each oCell As System.Windows.Forms.DataGridViewCell In dgvTeams.SelectedCells
                If iRow < 0 Then
                    iRow = oCell.RowIndex
                ElseIf iRow <> oCell.RowIndex Then
                    iRow = -1
                    Exit For
                End If
            Next
            If iRow >= 0 Then
                Return dgvTeams.Rows(iRow)
            End If
        End If
        Return Nothing
    End Function

End Class
End Namespace
