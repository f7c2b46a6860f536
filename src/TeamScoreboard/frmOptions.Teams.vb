' Manages the teams grid of the options form and the option controls around it. TeamsObjectToGrid
' and GridToTeamsObject convert between a TeamList and grid rows, with TeamsOpen and TeamsSave
' linking them to the file named by the "TeamsFile" option. The picture, buzz-in key, sound and
' colour editors show the single selected row and write changes back into it. Moving and removing
' rows starts from TeamSelectedRowIndices and raises m_TeamsMovingRows while rows are rearranged.
' Buzz-in key clashes are resolved both ways between the grid rows and KeyT, and the remaining
' handlers copy control values into PageOptionStore or toggle which dependent controls are
' enabled.
Imports System.Drawing.Drawing2D
Imports GALRARIX.Common.CommonFunctions
Imports GALRARIX.Scoreboard
Imports GALRARIX.Timing
Imports GALRARIX.TimeSpanExtensions
Imports GALRARIX.Options

Namespace TeamScoreboard
Partial Friend Class frmOptions
	Inherits Form

	''' <summary>
	''' Returns the distinct row indices touched by the selected cells in ascending order, leaving
	''' out the new-row placeholder, or Nothing when no real row is selected. The Collection serves
	''' as a set keyed by the index as text. Rows is sized for one row per cell and then trimmed.
	''' Example: cells at (col 0, row 3), (col 1, row 3) and (col 0, row 1) fill Rows with 3 and 1,
	''' trim it to two slots and sort it to {1, 3}.
	''' </summary>
	Private Function TeamSelectedRowIndices() As Integer()
		Dim RowIndices As New Collection
		Dim LastRowIndex As Integer = -1
		
		'Get a list of the unique row indices for the selected cells.  Since the Selected Cells are sorted by
		' Column then Row, it's not possible to get them in row sorted order in one simple pass.
		Dim SelectedCellCount As Integer = dgvTeams.SelectedCells.Count
		If SelectedCellCount < 1 Then
			Return Nothing
		End If
		Dim Rows(SelectedCellCount - 1) As Integer
		Dim oCell As DataGridViewCell
		Dim RowIndex As Integer
		For Each oCell In dgvTeams.SelectedCells
			RowIndex = oCell.RowIndex
			If RowIndex <> dgvTeams.NewRowIndex AndAlso _
				Not RowIndices.Contains(CStr(RowIndex)) Then
				LastRowIndex += 1
				' Only the key matters here, because it is what the Contains check above looks up;
				' the stored item is never read.
				RowIndices.Add("*", CStr(RowIndex))
				Rows(LastRowIndex) = RowIndex
			End If
		Next
		' Still -1 when every selected cell sat on the new row.
		If LastRowIndex < 0 Then
			Return Nothing
		End If
		
		' Trimming is required: unused slots hold 0, and after sorting they would show up as extra
		' entries for row 0.
		If LastRowIndex <> SelectedCellCount - 1 Then
			ReDim Preserve Rows(LastRowIndex)
		End If
		
		'Sort the indices into row order
		Array.Sort(Rows)
		
		TeamSelectedRowIndices = Rows
	End Function
	''' <summary>
	''' Shifts every selected row by PositionChange places; the buttons pass +1 or -1. When moving
	''' down, the highest index is handled first so that each row is moved before a neighbour is
	''' inserted into its slot. Example with rows {2, 3} moving down in ascending order: row 2 goes
	''' to index 3, which pushes the old row 3 to index 2, and the next step then moves the wrong
	''' row.
	''' </summary>
	Private Sub TeamsMoveSelected(ByVal PositionChange As Integer)
		Dim RowsToSelect As New Collection
		Dim CellsToSelect As New Collection
		Dim Rows() As Integer = TeamSelectedRowIndices()
		If Rows Is Nothing Then
			Exit Sub
		End If
		
		Dim StartingPosition As Integer
		Dim EndingPosition As Integer
		Dim LoopStep As Integer
		If PositionChange > 0 Then
			StartingPosition = Rows.GetUpperBound(0)
			EndingPosition = 0
			LoopStep = -1
		ElseIf PositionChange < 0 Then 
			StartingPosition = 0
			EndingPosition = Rows.GetUpperBound(0)
			LoopStep = 1
		Else
			Exit Sub
		End If
		
		' The selection and current cell are recorded before anything moves. Rows are reinserted
		' as the same row objects, so these saved references still point to the right rows and
		' cells when the selection is restored.
		Dim oRow As DataGridViewRow
		For Each oRow In dgvTeams.SelectedRows
			RowsToSelect.Add(oRow)
		Next
		Dim oCell As DataGridViewCell
		For Each oCell In dgvTeams.SelectedCells
			CellsToSelect.Add(oCell)
		Next
		Dim CurrentCell As DataGridViewCell = dgvTeams.CurrentCell
		
		' Stays raised for the whole rearrangement and the selection restore, and is lowered
		' before the move buttons are refreshed.
		m_TeamsMovingRows = True
		Dim loop_index As Integer
		For loop_index = StartingPosition To EndingPosition Step LoopStep
			Dim source_row As Integer = Rows(loop_index)
			oRow = dgvTeams.Rows(source_row)
			dgvTeams.Rows.RemoveAt(source_row)
			dgvTeams.Rows.Insert(source_row + PositionChange, oRow)
		Next
		
		'Clear selection
		For Each oCell In dgvTeams.SelectedCells
			oCell.Selected = False
		Next
		' The current cell is restored before the saved selection is applied again, so the
		' selection set below is the one that remains.
		dgvTeams.CurrentCell = CurrentCell
		
		'Reselect the cells
		For Each oRow In RowsToSelect
			oRow.Selected = True
		Next
		For Each oCell In CellsToSelect
			oCell.Selected = True
		Next
		
		m_TeamsMovingRows = False
		
		TeamsUpdateMoveButtons()
	End Sub
	''' <summary>
	''' Deletes the selected rows from the highest index down so that each removal leaves the lower
	''' indices still to process unchanged. Example {1, 3}: row 3 goes first, then row 1. In
	''' ascending order, deleting row 1 would move the old row 4 into index 3, and that row would be
	''' deleted instead.
	''' </summary>
	Private Sub TeamsRemoveSelected()
		Dim Rows() As Integer = TeamSelectedRowIndices()
		If Rows Is Nothing Then
			Exit Sub
		End If
		
		m_TeamsMovingRows = True
		Dim loop_index As Integer
		For loop_index = Rows.GetUpperBound(0) To 0 Step -1
			dgvTeams.Rows.RemoveAt(Rows(loop_index))
		Next
		m_TeamsMovingRows = False
		
		TeamsUpdateMoveButtons()
	End Sub
	''' <summary>
	''' An empty path or a file that cannot be loaded yields Nothing, so one bad picture does not
	''' stop the grid from filling. The grid gets a copy, so the file is not kept open.
	''' </summary>
	Private Function TeamsImageForPictureColumn(ByRef PictureLocation As String) As Bitmap
		If PictureLocation = "" Then
			Return Nothing
		End If
		Try 
			Using FileImage As New Bitmap(PictureLocation)
				TeamsImageForPictureColumn = New Bitmap(FileImage)
			End Using
		Catch ex As Exception
			TeamsImageForPictureColumn = Nothing
		End Try
	End Function
	''' <summary>
	''' Rebuilds the grid from a team list with one row per team. Hidden raw columns (picture path,
	''' key code, colour) sit beside display columns built from them (image, key text, colour
	''' swatch). A Nothing list leaves the grid empty and returns before the use-colours checkbox
	''' and the side editors are updated.
	''' </summary>
	Private Sub TeamsObjectToGrid(ByRef TheTeams As TeamList)
		dgvTeams.Rows.Clear()
		If TheTeams Is Nothing Then
			Exit Sub
		End If
		
		chkUseTeamColors.Checked = TheTeams.UseTeamColors
		
		Dim oRow As DataGridViewRow
		Dim oTeam As Team
		For Each oTeam In TheTeams
			' Rows.Add returns the index of the new row, which is used to fetch the row for
			' filling.
			oRow = dgvTeams.Rows.Item(dgvTeams.Rows.Add)
			oRow.Cells("colTeamEnabled").Value = oTeam.Use
			oRow.Cells("colTeamName").Value = oTeam.Name
			oRow.Cells("colTeamPicture").Value = TeamsImageForPictureColumn(oTeam.Picture)
			oRow.Cells("colTeamPictureLocation").Value = oTeam.Picture
			oRow.Cells("colTeamScore").Value = oTeam.Score
			oRow.Cells("colBuzzInKeyDisplay").Value = KeyCodeToStr(oTeam.BuzzInKey)
			oRow.Cells("colBuzzInKey").Value = oTeam.BuzzInKey
			oRow.Cells("colBuzzInSound").Value = oTeam.BuzzInSound
			oRow.Cells("colTeamColor").Value = oTeam.TeamColor
			oRow.Cells("colTeamColorDisplay").Value = GetTeamColorImage(oTeam.TeamColor)
		Next
		TeamsUpdateForCurrentSelection()
	End Sub
	''' <summary>
	''' Reverse of TeamsObjectToGrid. Only the raw columns are read and the display columns are
	''' ignored. Rows whose team reports IsEmpty are left out of the result.
	''' </summary>
	Private Function GridToTeamsObject() As TeamList
		Dim Teams As New TeamList
		Teams.UseTeamColors = chkUseTeamColors.Checked
		
		Dim oRow As DataGridViewRow
		Dim oTeam As Team
		For Each oRow In dgvTeams.Rows
			oTeam = New Team
			oTeam.Use = CBool(oRow.Cells("colTeamEnabled").Value)
			oTeam.Name = CStr(oRow.Cells("colTeamName").Value)
			oTeam.Picture = CStr(oRow.Cells("colTeamPictureLocation").Value)
			Dim ScoreStr As String = CStr(oRow.Cells("colTeamScore").Value)
			' On a failed parse TryParse writes 0 into Score, so "12a" or an empty cell becomes a
			' score of 0.
			Long.TryParse(ScoreStr, oTeam.Score)
			' A cell that holds no Keys value, including an empty one, produces Keys.None.
			If TypeOf oRow.Cells("colBuzzInKey").Value Is Keys Then
				oTeam.BuzzInKey = CType(oRow.Cells("colBuzzInKey").Value, Keys)
			Else
				oTeam.BuzzInKey = Keys.None
			End If
			oTeam.BuzzInSound = CStr(oRow.Cells("colBuzzInSound").Value)
			oTeam.TeamColor = CType(oRow.Cells("colTeamColor").Value, Color)
			If Not oTeam.IsEmpty Then
				Teams.Add(oTeam)
			End If
		Next
		
		GridToTeamsObject = Teams
	End Function
	''' <summary>
	''' Returns the result of SaveTeamsToFile for the path in the "TeamsFile" option.
	''' </summary>
	Private Function TeamsSave() As Boolean
		Dim Teams As TeamList = GridToTeamsObject()
		TeamsSave = SaveTeamsToFile(PageOptionStore.Text("TeamsFile"), Teams)
	End Function

	''' <summary>
	''' The grid is filled, or emptied when the load returns Nothing, before success is decided. On
	''' success, team keys that clash with keys already held through KeyT are cleared, so the key
	''' settings win over loaded team keys.
	''' </summary>
	Private Function TeamsOpen() As Boolean

		Dim Teams As TeamList = LoadTeamsFromFile(PageOptionStore.Text("TeamsFile"))
		TeamsObjectToGrid(Teams)

		If Teams Is Nothing Then
			TeamsOpen = False
		Else
			ClearTeamKeysUsingKeySettingsKeys()
			TeamsOpen = True
		End If

	End Function
	Private Sub TeamsUpdateFileDisplay()
		lblTeamsFileDisplay.Text = PageOptionStore.Text("TeamsFile")
	End Sub
	''' <summary>
	''' Loads the side editors from the single selected row and enables them. With no such row only
	''' the picture is blanked; the other editors keep their last values and are disabled.
	''' </summary>
	Private Sub TeamsUpdateForCurrentSelection()
		Dim oRow As DataGridViewRow = TeamSingleSelectedRow()
		Dim AnyRowSelected As Boolean = oRow IsNot Nothing
		
		If AnyRowSelected Then
			psTeamPicture.Picture = CStr(oRow.Cells("colTeamPictureLocation").Value)
			' CInt(Nothing) is 0, which is Keys.None, so a row with an empty key cell shows no
			' key.
			ksTeamBuzzInKey.KeyCode = CType(CInt(oRow.Cells("colBuzzInKey").Value), Keys)
			ssTeamBuzzInSound.Sound = CStr(oRow.Cells("colBuzzInSound").Value)
			If oRow.Cells("colTeamColor").Value Is Nothing Then
				csTeamColor.SelectedColor = Team.TeamColorDefault
			Else
				csTeamColor.SelectedColor = CType(oRow.Cells("colTeamColor").Value, Color)
			End If
		Else
			psTeamPicture.Picture = ""
		End If
		
		psTeamPicture.Enabled = AnyRowSelected
		ksTeamBuzzInKey.Enabled = AnyRowSelected
		btnTeamBuzzInKeyClear.Enabled = AnyRowSelected
		ssTeamBuzzInSound.Enabled = AnyRowSelected
		' Colour editing also depends on the use-colours checkbox, so its enabled state is worked
		' out separately.
		UpdateTeamColorEnabled()

		TeamsUpdateMoveButtons()
	End Sub

	''' <summary>
	''' The colour editor is enabled only when one row is selected and team colours are turned on.
	''' It is called both here and when the checkbox changes.
	''' </summary>
	Private Sub UpdateTeamColorEnabled()
		Dim oRow As DataGridViewRow = TeamSingleSelectedRow()
		Dim AnyRowSelected As Boolean = oRow IsNot Nothing
		csTeamColor.Enabled = AnyRowSelected AndAlso chkUseTeamColors.Checked
	End Sub




	Private Sub dirClockDirection_ClockDirectionChanged(ByRef sender As ClockDirectionSelect, ByVal NewSetting As TimeKeeper.CountDirectionEnum) Handles dirClockDirection.ClockDirectionChanged
		PageOptionStore.ClockDirection("ClockDirection") = NewSetting
	End Sub
	Private Sub btnTeamsMoveDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTeamsMoveDown.Click
		TeamsMoveSelected(1)
	End Sub
	Private Sub btnTeamsMoveUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTeamsMoveUp.Click
		TeamsMoveSelected(-1)
	End Sub
	''' <summary>
	''' CStr of a CheckState gives its numeric text, so Checked is stored as "1" and Unchecked as
	''' "0".
	''' </summary>
	Private Sub chkControlLayoutMatchesDisplay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkControlLayoutMatchesDisplay.Click
		PageOptionStore.Text("ControlLayoutMatchesDisplay") = CStr(chkControlLayoutMatchesDisplay.CheckState)
	End Sub
	Private Sub UpdateSortAnimationFields()
		nudSortAnimationDuration.Enabled = chkSortAnimationEnabled.Checked
		nudSortAnimationFPS.Enabled = chkSortAnimationEnabled.Checked
	End Sub
	Private Sub chkSortAnimationEnabled_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSortAnimationEnabled.CheckedChanged
		PageOptionStore.Text("SortAnimationEnabled") = CStr(chkSortAnimationEnabled.CheckState)
		UpdateSortAnimationFields()
	End Sub
	''' <summary>
	''' Only the Teams value switches tab when the form is shown; any other value leaves the tab
	''' that is already selected.
	''' </summary>
	Private Sub frmOptions_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
		Select Case m_lDefaultTab
			Case OptionsActiveTab.Teams
				tcOptions.SelectTab(tpTeam)
		End Select
	End Sub
	Private Sub btnTeamsClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTeamsClear.Click
		' Rows are cleared only after a Yes answer, and the side editors are not refreshed here.
		If MsgBox("Are you sure you want to clear the list of teams?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Clear Teams") = MsgBoxResult.Yes Then
			dgvTeams.Rows.Clear()
		End If
	End Sub
	Private Sub optClockLocationNone_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optClockLocationNone.CheckedChanged
		UpdateClockSizeEnabled()
	End Sub
	Private Sub optClockLocationAbove_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optClockLocationAbove.CheckedChanged
		UpdateClockSizeEnabled()
	End Sub
	Private Sub optClockLocationBelow_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optClockLocationBelow.CheckedChanged
		UpdateClockSizeEnabled()
	End Sub
	''' <summary>
	''' The clock size group is enabled only when the clock is shown above or below; the None option
	''' disables it.
	''' </summary>
	Private Sub UpdateClockSizeEnabled()
		Dim ClockLocationIsOnScreen As Boolean = False
		If optClockLocationAbove.Checked OrElse optClockLocationBelow.Checked Then
			ClockLocationIsOnScreen = True
		End If
		gbClockSize.Enabled = ClockLocationIsOnScreen
	End Sub
	''' <summary>
	''' Cancelling the dialog prints nothing. Otherwise the chosen printer is used, landscape is
	''' forced, and only the form's client area is printed.
	''' </summary>
	Private Sub btnPrintForm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrintForm.Click
		If PrintDialog1.ShowDialog(Me) = DialogResult.Cancel Then Exit Sub

		PrintForm1.PrinterSettings = PrintDialog1.PrinterSettings
		PrintForm1.PrinterSettings.DefaultPageSettings.Landscape = True
		PrintForm1.Print(Me, Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.PrintOption.ClientAreaOnly)
	End Sub
	''' <summary>
	''' The Rows count can be edited only under the Rows option and the Columns count only under the
	''' Columns option; Auto disables both.
	''' </summary>
	Private Sub LayoutOptionSelectChanged()
		nudLayoutOptionRows.Enabled = rbLayoutOptionRows.Checked
		nudLayoutOptionCols.Enabled = rbLayoutOptionCols.Checked
	End Sub
	Private Sub rbLayoutOptionAuto_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbLayoutOptionAuto.CheckedChanged
		LayoutOptionSelectChanged()
	End Sub
	Private Sub rbLayoutOptionRows_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbLayoutOptionRows.CheckedChanged
		LayoutOptionSelectChanged()
	End Sub
	Private Sub rbLayoutOptionCols_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbLayoutOptionCols.CheckedChanged
		LayoutOptionSelectChanged()
	End Sub
	Private Sub chkSaveWindowState_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkSaveWindowState.Click
		PageOptionStore.Text("SaveWindowState") = CStr(chkSaveWindowState.CheckState)
	End Sub
	Private Sub btnTeamNameFont_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTeamNameFont.Click
		
		FontDialog1.Font = GetFontFromFamilyNameAndStyle(PageOptionStore.Text("TeamNameFontName"), PageOptionStore.Text("TeamNameFontStyle"))
		
		If FontDialog1.ShowDialog(Me) = DialogResult.OK Then
			PageOptionStore.Text("TeamNameFontName") = FontDialog1.Font.Name
			PageOptionStore.Text("TeamNameFontStyle") = CStr(FontDialog1.Font.Style)
			SetTeamNameFontBox()
		End If
		
	End Sub
	Private Sub SetTeamNameFontBox()
		Dim TeamNameFont As Font = GetFontFromFamilyNameAndStyle(PageOptionStore.Text("TeamNameFontName"), PageOptionStore.Text("TeamNameFontStyle"))
		txtTeamNameFont.Text = TeamNameFont.Name & " (" & TeamNameFont.Style.ToString & ")"
	End Sub

	Private Sub SetBuzzInTeamNameFontBox()
		Dim TeamNameFont As Font = GetFontFromFamilyNameAndStyle(PageOptionStore.Text("BuzzInTeamNameFontName"), PageOptionStore.Text("BuzzInTeamNameFontStyle"))
		txtBuzzInTeamNameFont.Text = TeamNameFont.Name & " (" & TeamNameFont.Style.ToString & ")"
	End Sub

	Private Sub btnResetDisplayPosition_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnResetDisplayPosition.Click
		ResetDisplayNuds()
	End Sub
	''' <summary>
	''' Each assignment raises ValueChanged, so the limits are recalculated after each of the four
	''' values is set.
	''' </summary>
	Private Sub ResetDisplayNuds()
		nudDisplayX.Value = 0
		nudDisplayY.Value = 0
		nudDisplayWidth.Value = 240
		nudDisplayHeight.Value = 120
	End Sub
	Private Sub UpdateDisplayNuds()
		UpdateBoundsNUDs(nudDisplayX, nudDisplayY, nudDisplayWidth, nudDisplayHeight, 50, 30)
	End Sub
	''' <summary>
	''' Keeps the rectangle inside the virtual screen across all monitors by making each limit
	''' depend on the other fields' current values. Example: virtual screen Left -1920, Width 3840
	''' (so Right is 1920), width value 240 and left value 100. Then nudLeft.Maximum is 1920 - 240 =
	''' 1680, and nudWidth.Maximum is 3840 - (100 + 1920) = 1820, so the right edge can reach 1920
	''' but not go past it.
	''' </summary>
	Private Sub UpdateBoundsNUDs(ByVal nudLeft As NumericUpDown, ByVal nudTop As NumericUpDown, ByVal nudWidth As NumericUpDown, ByVal nudHeight As NumericUpDown, ByVal MinWidth As Integer, ByVal MinHeight As Integer)

		nudLeft.Minimum = SystemInformation.VirtualScreen.Left
		nudTop.Minimum = SystemInformation.VirtualScreen.Top

		nudWidth.Minimum = MinWidth
		nudHeight.Minimum = MinHeight

		nudLeft.Maximum = SystemInformation.VirtualScreen.Right - nudWidth.Value
		nudTop.Maximum = SystemInformation.VirtualScreen.Bottom - nudHeight.Value

		nudWidth.Maximum = SystemInformation.VirtualScreen.Width - (nudLeft.Value - SystemInformation.VirtualScreen.Left)
		nudHeight.Maximum = SystemInformation.VirtualScreen.Height - (nudTop.Value - SystemInformation.VirtualScreen.Top)

	End Sub


	Private Sub nudDisplayX_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudDisplayX.ValueChanged
		UpdateDisplayNuds()
	End Sub
	Private Sub nudDisplayY_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudDisplayY.ValueChanged
		UpdateDisplayNuds()
	End Sub
	Private Sub nudDisplayWidth_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudDisplayWidth.ValueChanged
		UpdateDisplayNuds()
	End Sub
	Private Sub nudDisplayHeight_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudDisplayHeight.ValueChanged
		UpdateDisplayNuds()
	End Sub
	Private Sub chkSetDisplayPosition_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSetDisplayPosition.CheckedChanged
		EnableDisableDisplaySettings()
	End Sub
	Private Sub EnableDisableDisplaySettings()
		nudDisplayX.Enabled = chkSetDisplayPosition.Checked
		nudDisplayY.Enabled = chkSetDisplayPosition.Checked
		nudDisplayWidth.Enabled = chkSetDisplayPosition.Checked
		nudDisplayHeight.Enabled = chkSetDisplayPosition.Checked
	End Sub
	Private Sub tsTimeOutLength_TimeChanged(ByRef sender As TimeSelect, ByVal NewTime As TimeSpan) Handles tsTimeOutLength.TimeChanged
		PageOptionStore.Time("TimeOutLength") = NewTime
	End Sub
	Private Sub ssEndOfTimeout_DefaultClicked(ByRef sender As SoundSelect) Handles ssEndOfTimeout.DefaultClicked
		ssEndOfTimeout.Sound = PageOptionStore.SoundDefault("EndOfTimeOut")
	End Sub
	Private Sub ssEndOfTimeout_SoundChanged(ByRef sender As SoundSelect, ByVal NewSound As String) Handles ssEndOfTimeout.SoundChanged
		PageOptionStore.Sound("EndOfTimeOut") = NewSound
	End Sub
	''' <summary>
	''' The team name height group is enabled only when names are shown above or below a team.
	''' </summary>
	Private Sub UpdateTeamNameHeightEnabled()
		Dim TeamNamesDisplayed As Boolean = False
		If optTeamNameLocationAbove.Checked OrElse optTeamNameLocationBelow.Checked Then
			TeamNamesDisplayed = True
		End If
		gbTeamNameHeight.Enabled = TeamNamesDisplayed
	End Sub
	Private Sub optTeamNameLocationNone_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optTeamNameLocationNone.CheckedChanged
		UpdateTeamNameHeightEnabled()
	End Sub
	Private Sub optTeamNameLocationAbove_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optTeamNameLocationAbove.CheckedChanged
		UpdateTeamNameHeightEnabled()
	End Sub
	Private Sub optTeamNameLocationBelow_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optTeamNameLocationBelow.CheckedChanged
		UpdateTeamNameHeightEnabled()
	End Sub
	Private Sub btnTeamsRemoveSelected_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTeamsRemoveSelected.Click
		If MsgBox("Are you sure you want to remove the selected teams?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Remove Selected Teams") = MsgBoxResult.Yes Then
			TeamsRemoveSelected()
		End If
	End Sub
	''' <summary>
	''' Disallowed keys are refused outright. If another team row or a KeyT user already holds the
	''' key, the user is asked whether to take it. Yes sets the previous holder to Keys.None and
	''' lets the change go ahead; No cancels it.
	''' </summary>
	Private Sub ksTeamBuzzInKey_KeyChanging(ByRef sender As KeySelect, ByVal NewKey As Keys, ByRef Cancel As Boolean) Handles ksTeamBuzzInKey.KeyChanging
		If PageOptionStore.KeyIsDisallowed(NewKey) Then
			Cancel = True
			Exit Sub
		End If
		Dim PossibleKeyUser As IKeyUser = TeamGridKeyChangeKeyInUseBy(NewKey)
		If PossibleKeyUser IsNot Nothing Then
			If MsgBox("Do you want to grab the key from " & PossibleKeyUser.KeyName & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
				PossibleKeyUser.KeyCode = Keys.None
			Else
				Cancel = True
			End If
		End If
	End Sub
	''' <summary>
	''' Team rows are checked first, passing the selected row so that it does not count as a
	''' conflict with itself. The KeyT users are checked only when no other team holds the key.
	''' </summary>
	Private Function TeamGridKeyChangeKeyInUseBy(ByVal NewKey As Keys) As IKeyUser
		Dim KeyUser As IKeyUser
		KeyUser = GetTeamUsingKey(NewKey, TeamSingleSelectedRow)
		If KeyUser IsNot Nothing Then
			Return KeyUser
		End If

		KeyUser = KeyT.GetKeyUser(NewKey, "")
		If KeyUser IsNot Nothing Then
			Return KeyUser
		End If

		Return Nothing
	End Function
	''' <summary>
	''' The requesting row is skipped so a team never conflicts with its own key, and Keys.None is
	''' never in use. The change callback is attached only when there is no requesting row, which
	''' is the case when another key selector is taking the key; the team panel is then refreshed.
	''' </summary>
	Private Function GetTeamUsingKey(ByVal TheKey As Keys, Optional ByVal Requestor As DataGridViewRow = Nothing) As TeamGridKeyUser
		Dim oRow As DataGridViewRow
		Dim TheDelegate As TeamGridKeyUser.GridChangedDelegate = Nothing

		' This guard also matters because of the loose comparison below, where an empty cell
		' compares equal to zero, which is the value of Keys.None.
		If TheKey = Keys.None Then
			Return Nothing
		End If
		For Each oRow In dgvTeams.Rows
			If oRow Is Requestor Then
				Continue For
			End If
			If oRow.Cells("colBuzzInKey").Value = TheKey Then
				If Requestor Is Nothing Then
					TheDelegate = AddressOf TeamGridChangedForKey
				End If

				' The name becomes KeyName, for example "Red Buzz In Key", which the grab prompt
				' in ksTeamBuzzInKey_KeyChanging shows.
				Return New TeamGridKeyUser(oRow, "colBuzzInKey", "colBuzzInKeyDisplay", CStr(oRow.Cells("colTeamName").Value & " Buzz In Key"), TheDelegate)
			End If
		Next

		Return Nothing
	End Function
	''' <summary>
	''' Refreshes the side editors after a row's key has been taken, so the key editor does not keep
	''' showing the old key.
	''' </summary>
	Private Sub TeamGridChangedForKey(ByVal sender As TeamGridKeyUser, ByVal TheRow As DataGridViewRow)
		TeamsUpdateForCurrentSelection()
	End Sub

	''' <summary>
	''' The raw key and its display text are written together because GridToTeamsObject reads only
	''' the raw column, while users see only the display column.
	''' </summary>
	Private Sub ksTeamBuzzInKey_KeyChanged(ByRef sender As KeySelect, ByVal NewKey As System.Windows.Forms.Keys) Handles ksTeamBuzzInKey.KeyChanged
		Dim oRow As DataGridViewRow = TeamSingleSelectedRow()
		If oRow IsNot Nothing Then
			oRow.Cells("colBuzzInKey").Value = NewKey
			oRow.Cells("colBuzzInKeyDisplay").Value = KeyCodeToStr(NewKey)
		End If
	End Sub
	Private Sub ssTeamBuzzInSound_SoundChanged(ByRef sender As SoundSelect, ByVal NewSound As String) Handles ssTeamBuzzInSound.SoundChanged
		Dim oRow As DataGridViewRow = TeamSingleSelectedRow()
		If oRow IsNot Nothing Then
			oRow.Cells("colBuzzInSound").Value = NewSound
		End If
	End Sub
	Private Sub btnTeamBuzzInKeyClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTeamBuzzInKeyClear.Click
		ksTeamBuzzInKey.KeyCode = Keys.None
	End Sub
	Private Sub btnBuzzInTeamNameFont_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuzzInTeamNameFont.Click
		FontDialog1.Font = GetFontFromFamilyNameAndStyle(PageOptionStore.Text("BuzzInTeamNameFontName"), PageOptionStore.Text("BuzzInTeamNameFontStyle"))
		
		If FontDialog1.ShowDialog(Me) = DialogResult.OK Then
			PageOptionStore.Text("BuzzInTeamNameFontName") = FontDialog1.Font.Name
			PageOptionStore.Text("BuzzInTeamNameFontStyle") = CStr(FontDialog1.Font.Style)
			SetBuzzInTeamNameFontBox()
		End If
	End Sub
	''' <summary>
	''' Answers KeyT's in-use queries from other key selectors. No requesting row is passed, so
	''' every team row is checked, and KeyUser stays Nothing when no team holds the key.
	''' </summary>
	Private Sub KeyT_KeyInUseCheck(ByVal sender As KeyTransfer, ByVal Requestor As KeySelect, ByVal NewKey As Keys, ByRef KeyUser As IKeyUser) Handles KeyT.KeyInUseCheck
		KeyUser = GetTeamUsingKey(NewKey, Nothing)
	End Sub
	''' <summary>
	''' Resets to Keys.None, in both the raw and display columns, any team key that a KeyT user also
	''' holds. Empty keys are skipped, and CInt turns an empty cell into 0.
	''' </summary>
	Private Sub ClearTeamKeysUsingKeySettingsKeys()
		Dim oRow As DataGridViewRow
		For Each oRow In dgvTeams.Rows
			Dim CurrentKey As Keys = CType(CInt(oRow.Cells("colBuzzInKey").Value), Keys)
			If CurrentKey = Keys.None Then
				Continue For
			End If
			If KeyT.GetKeyUser(CurrentKey, "") Is Nothing Then
				Continue For
			End If
			oRow.Cells("colBuzzInKey").Value = Keys.None
			oRow.Cells("colBuzzInKeyDisplay").Value = KeyCodeToStr(Keys.None)
		Next
	End Sub
	Private Sub psBackgroundPicture_PictureChanged(ByRef sender As PictureSelect, ByVal NewPicture As String) Handles psBackgroundPicture.PictureChanged
		PageOptionStore.Picture("BackgroundPicture") = NewPicture
	End Sub
	Private Sub chkUseTeamColors_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkUseTeamColors.CheckedChanged
		UpdateTeamColorEnabled()
	End Sub

	''' <summary>
	''' Writes the new colour and its swatch into the selected row. The false-then-true pair sets
	''' the current cell's dirty state to true starting from a clean state.
	''' </summary>
	Private Sub csTeamColor_SelectedColorChanged(ByRef sender As ColorSelect, ByVal NewColor As Color) Handles csTeamColor.SelectedColorChanged
		Dim oRow As DataGridViewRow = TeamSingleSelectedRow()
		If oRow IsNot Nothing Then
			oRow.Cells("colTeamColor").Value = NewColor
			oRow.Cells("colTeamColorDisplay").Value = GetTeamColorImage(NewColor)
			dgvTeams.NotifyCurrentCellDirty(False)
			dgvTeams.NotifyCurrentCellDirty(True)
		End If
	End Sub

	''' <summary>
	''' Draws a 100 by 100 swatch: a black fill, then the team colour in an 80 by 80 square at (10,
	''' 10). This leaves a 10-pixel black border on every side. The caller receives the bitmap.
	''' </summary>
	Private Function GetTeamColorImage(ByVal TheTeamColor As Color) As Bitmap
		Dim BorderWidth As Integer = 10
		Dim TeamColorImage As New Bitmap(100, 100)
		Using g As Graphics = Graphics.FromImage(TeamColorImage), BlackBrush As New SolidBrush(Color.Black), TeamBrush As New SolidBrush(TheTeamColor)
			g.FillRectangle(BlackBrush, 0, 0, 100, 100)
			g.FillRectangle(TeamBrush, BorderWidth, BorderWidth, 100 - (2 * BorderWidth), 100 - (2 * BorderWidth))
		End Using

		GetTeamColorImage = TeamColorImage
	End Function
	Private Sub chkShowBorders_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkShowBorders.Click
		PageOptionStore.Text("ShowBorders") = CStr(chkShowBorders.CheckState)
	End Sub

	Partial Private Class RadioOptionTransfer
		''' <summary>
		''' Links one option name in the store to a group of radio buttons, with each entry in
		''' m_oItems pairing a stored value with its button.
		''' </summary>
		Private m_oOptions As OptionStore
		Private m_sOptionTextName As String
		Private m_oItems As New Collection

		Public Sub New(ByRef Options As OptionStore, ByRef OptionTextName As String)
			m_oOptions = Options
			m_sOptionTextName = OptionTextName
		End Sub

		''' <summary>
		''' Records the value and button pair and sends the button's CheckedChanged event to this
		''' object's handler, so one instance serves the whole group.
		''' </summary>
		Public Sub AddOption(ByRef OptionValue As Long, ByRef OptionField As RadioButton)
			m_oItems.Add(New RadioOptionTransferItem(OptionValue, OptionField))
			AddHandler OptionField.CheckedChanged, AddressOf CheckedChanged
		End Sub

	End Class

End Class
End Namespace
