Namespace TeamScoreboard
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tcOptions = New System.Windows.Forms.TabControl()
        Me.tpKey = New System.Windows.Forms.TabPage()
        Me.tpColor = New System.Windows.Forms.TabPage()
        Me.tpSound = New System.Windows.Forms.TabPage()
        Me.tpTeamDisplay = New System.Windows.Forms.TabPage()
        Me.tpTeam = New System.Windows.Forms.TabPage()
        Me.tpScoreboardDisplay = New System.Windows.Forms.TabPage()
        Me.tpOther = New System.Windows.Forms.TabPage()
        Me.btnPrintForm = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblChangeAmount = New System.Windows.Forms.Label()
        Me.ksStartStopPeriodClock = New GALRARIX.Options.KeySelect()
        Me.ksResetPeriodClock = New GALRARIX.Options.KeySelect()
        Me.ksGameClockSwitch = New GALRARIX.Options.KeySelect()
        Me.ksBuzzer = New GALRARIX.Options.KeySelect()
        Me.ksHorn = New GALRARIX.Options.KeySelect()
        Me.ksSortTeams = New GALRARIX.Options.KeySelect()
        Me.ksNewGame = New GALRARIX.Options.KeySelect()
        Me.ksTimeOut = New GALRARIX.Options.KeySelect()
        Me.ksClear = New GALRARIX.Options.KeySelect()
        Me.ksScoreChange1 = New GALRARIX.Options.KeySelect()
        Me.nudScoreChange1 = New System.Windows.Forms.NumericUpDown()
        Me.ksScoreChange2 = New GALRARIX.Options.KeySelect()
        Me.nudScoreChange2 = New System.Windows.Forms.NumericUpDown()
        Me.ksScoreChange3 = New GALRARIX.Options.KeySelect()
        Me.nudScoreChange3 = New System.Windows.Forms.NumericUpDown()
        Me.ksStartBuzzing = New GALRARIX.Options.KeySelect()
        Me.ksStopBuzzing = New GALRARIX.Options.KeySelect()
        Me.ksDisplayScores = New GALRARIX.Options.KeySelect()
        Me.ksNextTeamScore = New GALRARIX.Options.KeySelect()
        Me.btnResetKeys = New System.Windows.Forms.Button()
        Me.csFormBackground = New GALRARIX.Options.ColorSelect()
        Me.csNumberBackground = New GALRARIX.Options.ColorSelect()
        Me.csScores = New GALRARIX.Options.ColorSelect()
        Me.csPeriodTime = New GALRARIX.Options.ColorSelect()
        Me.csText = New GALRARIX.Options.ColorSelect()
        Me.csSelectedElement = New GALRARIX.Options.ColorSelect()
        Me.csBuzzInText = New GALRARIX.Options.ColorSelect()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.udSelectedThickness = New System.Windows.Forms.NumericUpDown()
        Me.btnResetColors = New System.Windows.Forms.Button()
        Me.ssBuzzer = New GALRARIX.Options.SoundSelect()
        Me.ssHorn = New GALRARIX.Options.SoundSelect()
        Me.ssEndOfPeriod = New GALRARIX.Options.SoundSelect()
        Me.ssEndOfTimeout = New GALRARIX.Options.SoundSelect()
        Me.gbTeamPictureLocation = New System.Windows.Forms.GroupBox()
        Me.optTeamPictureLocationNone = New System.Windows.Forms.RadioButton()
        Me.optTeamPictureLocationLeft = New System.Windows.Forms.RadioButton()
        Me.optTeamPictureLocationRight = New System.Windows.Forms.RadioButton()
        Me.gbTeamNameLocation = New System.Windows.Forms.GroupBox()
        Me.optTeamNameLocationNone = New System.Windows.Forms.RadioButton()
        Me.optTeamNameLocationAbove = New System.Windows.Forms.RadioButton()
        Me.optTeamNameLocationBelow = New System.Windows.Forms.RadioButton()
        Me.gbTeamNameHeight = New System.Windows.Forms.GroupBox()
        Me.nudTeamNameHeight = New System.Windows.Forms.NumericUpDown()
        Me.lblTeamNameHeightLabel = New System.Windows.Forms.Label()
        Me.gbScoreProperties = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudScoreDigitsWide = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudScorePaddingH = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudScorePaddingV = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudScoreDigitSpacing = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblTeamNameFont = New System.Windows.Forms.Label()
        Me.txtTeamNameFont = New System.Windows.Forms.TextBox()
        Me.btnTeamNameFont = New System.Windows.Forms.Button()
        Me.gbSortTeams = New System.Windows.Forms.GroupBox()
        Me.optSortDirectionIncreasing = New System.Windows.Forms.RadioButton()
        Me.optSortDirectionDecreasing = New System.Windows.Forms.RadioButton()
        Me.gbTeamLayout = New System.Windows.Forms.GroupBox()
        Me.pnlSortOrientation = New System.Windows.Forms.Panel()
        Me.lblSortOrientation = New System.Windows.Forms.Label()
        Me.optSortOrientationHorizontal = New System.Windows.Forms.RadioButton()
        Me.optSortOrientationVertical = New System.Windows.Forms.RadioButton()
        Me.pnlSortStartLocation = New System.Windows.Forms.Panel()
        Me.lblSortStartLocation = New System.Windows.Forms.Label()
        Me.optSortStartLocationTopLeft = New System.Windows.Forms.RadioButton()
        Me.optSortStartLocationTopRight = New System.Windows.Forms.RadioButton()
        Me.optSortStartLocationBottomLeft = New System.Windows.Forms.RadioButton()
        Me.optSortStartLocationBottomRight = New System.Windows.Forms.RadioButton()
        Me.pnlLayoutOption = New System.Windows.Forms.Panel()
        Me.lblLayoutOption = New System.Windows.Forms.Label()
        Me.rbLayoutOptionAuto = New System.Windows.Forms.RadioButton()
        Me.rbLayoutOptionRows = New System.Windows.Forms.RadioButton()
        Me.nudLayoutOptionRows = New System.Windows.Forms.NumericUpDown()
        Me.rbLayoutOptionCols = New System.Windows.Forms.RadioButton()
        Me.nudLayoutOptionCols = New System.Windows.Forms.NumericUpDown()
        Me.gbSortAnimation = New System.Windows.Forms.GroupBox()
        Me.chkSortAnimationEnabled = New System.Windows.Forms.CheckBox()
        Me.lblSortAnimationDuration = New System.Windows.Forms.Label()
        Me.nudSortAnimationDuration = New System.Windows.Forms.NumericUpDown()
        Me.lblSortAnimationFPS = New System.Windows.Forms.Label()
        Me.nudSortAnimationFPS = New System.Windows.Forms.NumericUpDown()
        Me.lblTeams = New System.Windows.Forms.Label()
        Me.dgvTeams = New System.Windows.Forms.DataGridView()
        Me.colTeamEnabled = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colTeamName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTeamPicture = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colTeamPictureLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTeamScore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBuzzInKeyDisplay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBuzzInKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBuzzInSound = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTeamColorDisplay = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colTeamColor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnTeamsMoveUp = New System.Windows.Forms.Button()
        Me.btnTeamsMoveDown = New System.Windows.Forms.Button()
        Me.btnTeamsRemoveSelected = New System.Windows.Forms.Button()
        Me.btnTeamsClear = New System.Windows.Forms.Button()
        Me.chkUseTeamColors = New System.Windows.Forms.CheckBox()
        Me.gbSelectedTeam = New System.Windows.Forms.GroupBox()
        Me.psTeamPicture = New GALRARIX.Options.PictureSelect()
        Me.ksTeamBuzzInKey = New GALRARIX.Options.KeySelect()
        Me.btnTeamBuzzInKeyClear = New System.Windows.Forms.Button()
        Me.ssTeamBuzzInSound = New GALRARIX.Options.SoundSelect()
        Me.csTeamColor = New GALRARIX.Options.ColorSelect()
        Me.lblTeamsFileLabel = New System.Windows.Forms.Label()
        Me.lblTeamsFileDisplay = New System.Windows.Forms.Label()
        Me.btnTeamsOpen = New System.Windows.Forms.Button()
        Me.btnTeamsSave = New System.Windows.Forms.Button()
        Me.btnTeamsSaveAs = New System.Windows.Forms.Button()
        Me.tsScoreboardTitle = New GALRARIX.Options.TextSelect()
        Me.psScoreboardPicture = New GALRARIX.Options.PictureSelect()
        Me.psBackgroundPicture = New GALRARIX.Options.PictureSelect()
        Me.gbTopItemOrder = New System.Windows.Forms.GroupBox()
        Me.rbTopItemOrderTitlePicture = New System.Windows.Forms.RadioButton()
        Me.rbTopItemOrderPictureTitle = New System.Windows.Forms.RadioButton()
        Me.gbTopItemHeight = New System.Windows.Forms.GroupBox()
        Me.lblScoreboardTitleHeightLeft = New System.Windows.Forms.Label()
        Me.nudScoreboardTitleHeight = New System.Windows.Forms.NumericUpDown()
        Me.lblScoreboardTitleHeightRight = New System.Windows.Forms.Label()
        Me.lblScoreboardPictureHeightLeft = New System.Windows.Forms.Label()
        Me.nudScoreboardPictureHeight = New System.Windows.Forms.NumericUpDown()
        Me.lblScoreboardPictureHeightRight = New System.Windows.Forms.Label()
        Me.gbClockLocation = New System.Windows.Forms.GroupBox()
        Me.optClockLocationNone = New System.Windows.Forms.RadioButton()
        Me.optClockLocationAbove = New System.Windows.Forms.RadioButton()
        Me.optClockLocationBelow = New System.Windows.Forms.RadioButton()
        Me.gbClockSize = New System.Windows.Forms.GroupBox()
        Me.nudClockSize = New System.Windows.Forms.NumericUpDown()
        Me.lblClockSizePercent = New System.Windows.Forms.Label()
        Me.chkShowBorders = New System.Windows.Forms.CheckBox()
        Me.dsDigitType = New GALRARIX.Options.DigitTypeSelect()
        Me.dirClockDirection = New GALRARIX.Options.ClockDirectionSelect()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tsPeriodLength = New GALRARIX.Options.TimeSelect()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tsTimeOutLength = New GALRARIX.Options.TimeSelect()
        Me.chkShowControlScreen = New System.Windows.Forms.CheckBox()
        Me.chkControlLayoutMatchesDisplay = New System.Windows.Forms.CheckBox()
        Me.chkSaveWindowState = New System.Windows.Forms.CheckBox()
        Me.chkSetDisplayPosition = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudDisplayX = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudDisplayY = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nudDisplayWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.nudDisplayHeight = New System.Windows.Forms.NumericUpDown()
        Me.btnResetDisplayPosition = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblBuzzInTeamCount = New System.Windows.Forms.Label()
        Me.nudBuzzInTeamCount = New System.Windows.Forms.NumericUpDown()
        Me.lblBuzzInTeamNameFont = New System.Windows.Forms.Label()
        Me.txtBuzzInTeamNameFont = New System.Windows.Forms.TextBox()
        Me.btnBuzzInTeamNameFont = New System.Windows.Forms.Button()
        Me.psBuzzingAllowedPicture = New GALRARIX.Options.PictureSelect()
        Me.ofdTeams = New System.Windows.Forms.OpenFileDialog()
        Me.sfdTeams = New System.Windows.Forms.SaveFileDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm()
        CType(Me.dgvTeams, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tcOptions
        '
        Me.tcOptions.Controls.AddRange(New System.Windows.Forms.Control() {Me.tpKey, Me.tpColor, Me.tpSound, _
            Me.tpTeamDisplay, Me.tpTeam, Me.tpScoreboardDisplay, Me.tpOther})
        Me.tcOptions.Location = New System.Drawing.Point(8, 8)
        Me.tcOptions.Name = "tcOptions"
        Me.tcOptions.SelectedIndex = 0
        Me.tcOptions.Size = New System.Drawing.Size(744, 512)
        '
        'tpKey
        '
        Me.tpKey.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.lblChangeAmount, _
            Me.ksStartStopPeriodClock, Me.ksResetPeriodClock, Me.ksGameClockSwitch, Me.ksBuzzer, Me.ksHorn, _
            Me.ksSortTeams, Me.ksNewGame, Me.ksTimeOut, Me.ksClear, Me.ksScoreChange1, Me.nudScoreChange1, _
            Me.ksScoreChange2, Me.nudScoreChange2, Me.ksScoreChange3, Me.nudScoreChange3, Me.ksStartBuzzing, _
            Me.ksStopBuzzing, Me.ksDisplayScores, Me.ksNextTeamScore, Me.btnResetKeys})
        Me.tpKey.Name = "tpKey"
        Me.tpKey.Text = "Keys"
        '
        'tpColor
        '
        Me.tpColor.Controls.AddRange(New System.Windows.Forms.Control() {Me.csFormBackground, _
            Me.csNumberBackground, Me.csScores, Me.csPeriodTime, Me.csText, Me.csSelectedElement, Me.csBuzzInText, _
            Me.Label2, Me.udSelectedThickness, Me.btnResetColors})
        Me.tpColor.Name = "tpColor"
        Me.tpColor.Text = "Colors"
        '
        'tpSound
        '
        Me.tpSound.Controls.AddRange(New System.Windows.Forms.Control() {Me.ssBuzzer, Me.ssHorn, Me.ssEndOfPeriod, _
            Me.ssEndOfTimeout})
        Me.tpSound.Name = "tpSound"
        Me.tpSound.Text = "Sounds"
        '
        'tpTeamDisplay
        '
        Me.tpTeamDisplay.Controls.AddRange(New System.Windows.Forms.Control() {Me.gbTeamPictureLocation, _
            Me.gbTeamNameLocation, Me.gbTeamNameHeight, Me.gbScoreProperties, Me.lblTeamNameFont, _
            Me.txtTeamNameFont, Me.btnTeamNameFont, Me.gbSortTeams, Me.gbTeamLayout, Me.gbSortAnimation})
        Me.tpTeamDisplay.Name = "tpTeamDisplay"
        Me.tpTeamDisplay.Text = "Team Display"
        '
        'tpTeam
        '
        Me.tpTeam.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTeams, Me.dgvTeams, _
            Me.btnTeamsMoveUp, Me.btnTeamsMoveDown, Me.btnTeamsRemoveSelected, Me.btnTeamsClear, _
            Me.chkUseTeamColors, Me.gbSelectedTeam, Me.lblTeamsFileLabel, Me.lblTeamsFileDisplay, Me.btnTeamsOpen, _
            Me.btnTeamsSave, Me.btnTeamsSaveAs})
        Me.tpTeam.Name = "tpTeam"
        Me.tpTeam.Text = "Teams"
        '
        'tpScoreboardDisplay
        '
        Me.tpScoreboardDisplay.Controls.AddRange(New System.Windows.Forms.Control() {Me.tsScoreboardTitle, _
            Me.psScoreboardPicture, Me.psBackgroundPicture, Me.gbTopItemOrder, Me.gbTopItemHeight, _
            Me.gbClockLocation, Me.gbClockSize, Me.chkShowBorders, Me.dsDigitType, Me.dirClockDirection})
        Me.tpScoreboardDisplay.Name = "tpScoreboardDisplay"
        Me.tpScoreboardDisplay.Text = "Scoreboard Display"
        '
        'tpOther
        '
        Me.tpOther.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label3, Me.tsPeriodLength, Me.Label4, _
            Me.tsTimeOutLength, Me.chkShowControlScreen, Me.chkControlLayoutMatchesDisplay, Me.chkSaveWindowState, _
            Me.chkSetDisplayPosition, Me.Label13, Me.nudDisplayX, Me.Label14, Me.nudDisplayY, Me.Label15, _
            Me.nudDisplayWidth, Me.Label16, Me.nudDisplayHeight, Me.btnResetDisplayPosition, Me.Label17, _
            Me.lblBuzzInTeamCount, Me.nudBuzzInTeamCount, Me.lblBuzzInTeamNameFont, Me.txtBuzzInTeamNameFont, _
            Me.btnBuzzInTeamNameFont, Me.psBuzzingAllowedPicture})
        Me.tpOther.Name = "tpOther"
        Me.tpOther.Text = "Other"
        '
        'btnPrintForm
        '
        Me.btnPrintForm.Location = New System.Drawing.Point(8, 527)
        Me.btnPrintForm.Name = "btnPrintForm"
        Me.btnPrintForm.Size = New System.Drawing.Size(90, 25)
        Me.btnPrintForm.Text = "Print"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(580, 527)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(80, 25)
        Me.btnOk.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(668, 527)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Click a box, then press the key to use for that action."
        '
        'lblChangeAmount
        '
        Me.lblChangeAmount.AutoSize = True
        Me.lblChangeAmount.Location = New System.Drawing.Point(662, 24)
        Me.lblChangeAmount.Name = "lblChangeAmount"
        Me.lblChangeAmount.Text = "Amount"
        '
        'ksStartStopPeriodClock
        '
        Me.ksStartStopPeriodClock.LabelText = "Start/Stop Period Clock"
        Me.ksStartStopPeriodClock.LabelWidth = 160
        Me.ksStartStopPeriodClock.Location = New System.Drawing.Point(10, 40)
        Me.ksStartStopPeriodClock.Name = "ksStartStopPeriodClock"
        Me.ksStartStopPeriodClock.Size = New System.Drawing.Size(330, 24)
        '
        'ksResetPeriodClock
        '
        Me.ksResetPeriodClock.LabelText = "Reset Period Clock"
        Me.ksResetPeriodClock.LabelWidth = 160
        Me.ksResetPeriodClock.Location = New System.Drawing.Point(10, 72)
        Me.ksResetPeriodClock.Name = "ksResetPeriodClock"
        Me.ksResetPeriodClock.Size = New System.Drawing.Size(330, 24)
        '
        'ksGameClockSwitch
        '
        Me.ksGameClockSwitch.LabelText = "Game/Clock Switch"
        Me.ksGameClockSwitch.LabelWidth = 160
        Me.ksGameClockSwitch.Location = New System.Drawing.Point(10, 104)
        Me.ksGameClockSwitch.Name = "ksGameClockSwitch"
        Me.ksGameClockSwitch.Size = New System.Drawing.Size(330, 24)
        '
        'ksBuzzer
        '
        Me.ksBuzzer.LabelText = "Buzzer"
        Me.ksBuzzer.LabelWidth = 160
        Me.ksBuzzer.Location = New System.Drawing.Point(10, 136)
        Me.ksBuzzer.Name = "ksBuzzer"
        Me.ksBuzzer.Size = New System.Drawing.Size(330, 24)
        '
        'ksHorn
        '
        Me.ksHorn.LabelText = "Horn"
        Me.ksHorn.LabelWidth = 160
        Me.ksHorn.Location = New System.Drawing.Point(10, 168)
        Me.ksHorn.Name = "ksHorn"
        Me.ksHorn.Size = New System.Drawing.Size(330, 24)
        '
        'ksSortTeams
        '
        Me.ksSortTeams.LabelText = "Sort Teams"
        Me.ksSortTeams.LabelWidth = 160
        Me.ksSortTeams.Location = New System.Drawing.Point(10, 200)
        Me.ksSortTeams.Name = "ksSortTeams"
        Me.ksSortTeams.Size = New System.Drawing.Size(330, 24)
        '
        'ksNewGame
        '
        Me.ksNewGame.LabelText = "New Game"
        Me.ksNewGame.LabelWidth = 160
        Me.ksNewGame.Location = New System.Drawing.Point(10, 232)
        Me.ksNewGame.Name = "ksNewGame"
        Me.ksNewGame.Size = New System.Drawing.Size(330, 24)
        '
        'ksTimeOut
        '
        Me.ksTimeOut.LabelText = "Timeout"
        Me.ksTimeOut.LabelWidth = 160
        Me.ksTimeOut.Location = New System.Drawing.Point(10, 264)
        Me.ksTimeOut.Name = "ksTimeOut"
        Me.ksTimeOut.Size = New System.Drawing.Size(330, 24)
        '
        'ksClear
        '
        Me.ksClear.LabelText = "Clear Score"
        Me.ksClear.LabelWidth = 130
        Me.ksClear.Location = New System.Drawing.Point(370, 40)
        Me.ksClear.Name = "ksClear"
        Me.ksClear.Size = New System.Drawing.Size(280, 24)
        '
        'ksScoreChange1
        '
        Me.ksScoreChange1.LabelText = "Score Change 1"
        Me.ksScoreChange1.LabelWidth = 130
        Me.ksScoreChange1.Location = New System.Drawing.Point(370, 72)
        Me.ksScoreChange1.Name = "ksScoreChange1"
        Me.ksScoreChange1.Size = New System.Drawing.Size(280, 24)
        '
        'nudScoreChange1
        '
        Me.nudScoreChange1.Location = New System.Drawing.Point(662, 74)
        Me.nudScoreChange1.Maximum = 1000
        Me.nudScoreChange1.Minimum = -1000
        Me.nudScoreChange1.Name = "nudScoreChange1"
        Me.nudScoreChange1.Size = New System.Drawing.Size(64, 20)
        '
        'ksScoreChange2
        '
        Me.ksScoreChange2.LabelText = "Score Change 2"
        Me.ksScoreChange2.LabelWidth = 130
        Me.ksScoreChange2.Location = New System.Drawing.Point(370, 104)
        Me.ksScoreChange2.Name = "ksScoreChange2"
        Me.ksScoreChange2.Size = New System.Drawing.Size(280, 24)
        '
        'nudScoreChange2
        '
        Me.nudScoreChange2.Location = New System.Drawing.Point(662, 106)
        Me.nudScoreChange2.Maximum = 1000
        Me.nudScoreChange2.Minimum = -1000
        Me.nudScoreChange2.Name = "nudScoreChange2"
        Me.nudScoreChange2.Size = New System.Drawing.Size(64, 20)
        '
        'ksScoreChange3
        '
        Me.ksScoreChange3.LabelText = "Score Change 3"
        Me.ksScoreChange3.LabelWidth = 130
        Me.ksScoreChange3.Location = New System.Drawing.Point(370, 136)
        Me.ksScoreChange3.Name = "ksScoreChange3"
        Me.ksScoreChange3.Size = New System.Drawing.Size(280, 24)
        '
        'nudScoreChange3
        '
        Me.nudScoreChange3.Location = New System.Drawing.Point(662, 138)
        Me.nudScoreChange3.Maximum = 1000
        Me.nudScoreChange3.Minimum = -1000
        Me.nudScoreChange3.Name = "nudScoreChange3"
        Me.nudScoreChange3.Size = New System.Drawing.Size(64, 20)
        '
        'ksStartBuzzing
        '
        Me.ksStartBuzzing.LabelText = "Start Buzzing"
        Me.ksStartBuzzing.LabelWidth = 130
        Me.ksStartBuzzing.Location = New System.Drawing.Point(370, 168)
        Me.ksStartBuzzing.Name = "ksStartBuzzing"
        Me.ksStartBuzzing.Size = New System.Drawing.Size(280, 24)
        '
        'ksStopBuzzing
        '
        Me.ksStopBuzzing.LabelText = "Stop Buzzing"
        Me.ksStopBuzzing.LabelWidth = 130
        Me.ksStopBuzzing.Location = New System.Drawing.Point(370, 200)
        Me.ksStopBuzzing.Name = "ksStopBuzzing"
        Me.ksStopBuzzing.Size = New System.Drawing.Size(280, 24)
        '
        'ksDisplayScores
        '
        Me.ksDisplayScores.LabelText = "Display Scores"
        Me.ksDisplayScores.LabelWidth = 130
        Me.ksDisplayScores.Location = New System.Drawing.Point(370, 232)
        Me.ksDisplayScores.Name = "ksDisplayScores"
        Me.ksDisplayScores.Size = New System.Drawing.Size(280, 24)
        '
        'ksNextTeamScore
        '
        Me.ksNextTeamScore.LabelText = "Next Team Score"
        Me.ksNextTeamScore.LabelWidth = 130
        Me.ksNextTeamScore.Location = New System.Drawing.Point(370, 264)
        Me.ksNextTeamScore.Name = "ksNextTeamScore"
        Me.ksNextTeamScore.Size = New System.Drawing.Size(280, 24)
        '
        'btnResetKeys
        '
        Me.btnResetKeys.Location = New System.Drawing.Point(10, 310)
        Me.btnResetKeys.Name = "btnResetKeys"
        Me.btnResetKeys.Size = New System.Drawing.Size(100, 25)
        Me.btnResetKeys.Text = "Reset Keys"
        '
        'csFormBackground
        '
        Me.csFormBackground.LabelText = "Form Background"
        Me.csFormBackground.LabelWidth = 160
        Me.csFormBackground.Location = New System.Drawing.Point(10, 12)
        Me.csFormBackground.Name = "csFormBackground"
        Me.csFormBackground.Size = New System.Drawing.Size(330, 26)
        '
        'csNumberBackground
        '
        Me.csNumberBackground.LabelText = "Number Background"
        Me.csNumberBackground.LabelWidth = 160
        Me.csNumberBackground.Location = New System.Drawing.Point(10, 46)
        Me.csNumberBackground.Name = "csNumberBackground"
        Me.csNumberBackground.Size = New System.Drawing.Size(330, 26)
        '
        'csScores
        '
        Me.csScores.LabelText = "Scores"
        Me.csScores.LabelWidth = 160
        Me.csScores.Location = New System.Drawing.Point(10, 80)
        Me.csScores.Name = "csScores"
        Me.csScores.Size = New System.Drawing.Size(330, 26)
        '
        'csPeriodTime
        '
        Me.csPeriodTime.LabelText = "Period Time"
        Me.csPeriodTime.LabelWidth = 160
        Me.csPeriodTime.Location = New System.Drawing.Point(10, 114)
        Me.csPeriodTime.Name = "csPeriodTime"
        Me.csPeriodTime.Size = New System.Drawing.Size(330, 26)
        '
        'csText
        '
        Me.csText.LabelText = "Text"
        Me.csText.LabelWidth = 160
        Me.csText.Location = New System.Drawing.Point(10, 148)
        Me.csText.Name = "csText"
        Me.csText.Size = New System.Drawing.Size(330, 26)
        '
        'csSelectedElement
        '
        Me.csSelectedElement.LabelText = "Selected Element"
        Me.csSelectedElement.LabelWidth = 160
        Me.csSelectedElement.Location = New System.Drawing.Point(10, 182)
        Me.csSelectedElement.Name = "csSelectedElement"
        Me.csSelectedElement.Size = New System.Drawing.Size(330, 26)
        '
        'csBuzzInText
        '
        Me.csBuzzInText.LabelText = "Buzz In Text"
        Me.csBuzzInText.LabelWidth = 160
        Me.csBuzzInText.Location = New System.Drawing.Point(10, 216)
        Me.csBuzzInText.Name = "csBuzzInText"
        Me.csBuzzInText.Size = New System.Drawing.Size(330, 26)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 256)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Selected thickness:"
        '
        'udSelectedThickness
        '
        Me.udSelectedThickness.Location = New System.Drawing.Point(173, 254)
        Me.udSelectedThickness.Maximum = 100
        Me.udSelectedThickness.Name = "udSelectedThickness"
        Me.udSelectedThickness.Size = New System.Drawing.Size(60, 20)
        '
        'btnResetColors
        '
        Me.btnResetColors.Location = New System.Drawing.Point(10, 292)
        Me.btnResetColors.Name = "btnResetColors"
        Me.btnResetColors.Size = New System.Drawing.Size(100, 25)
        Me.btnResetColors.Text = "Reset Colors"
        '
        'ssBuzzer
        '
        Me.ssBuzzer.LabelText = "Buzzer"
        Me.ssBuzzer.LabelWidth = 120
        Me.ssBuzzer.Location = New System.Drawing.Point(10, 12)
        Me.ssBuzzer.Name = "ssBuzzer"
        Me.ssBuzzer.Size = New System.Drawing.Size(710, 28)
        '
        'ssHorn
        '
        Me.ssHorn.LabelText = "Horn"
        Me.ssHorn.LabelWidth = 120
        Me.ssHorn.Location = New System.Drawing.Point(10, 50)
        Me.ssHorn.Name = "ssHorn"
        Me.ssHorn.Size = New System.Drawing.Size(710, 28)
        '
        'ssEndOfPeriod
        '
        Me.ssEndOfPeriod.LabelText = "End of Period"
        Me.ssEndOfPeriod.LabelWidth = 120
        Me.ssEndOfPeriod.Location = New System.Drawing.Point(10, 88)
        Me.ssEndOfPeriod.Name = "ssEndOfPeriod"
        Me.ssEndOfPeriod.Size = New System.Drawing.Size(710, 28)
        '
        'ssEndOfTimeout
        '
        Me.ssEndOfTimeout.LabelText = "End of Timeout"
        Me.ssEndOfTimeout.LabelWidth = 120
        Me.ssEndOfTimeout.Location = New System.Drawing.Point(10, 126)
        Me.ssEndOfTimeout.Name = "ssEndOfTimeout"
        Me.ssEndOfTimeout.Size = New System.Drawing.Size(710, 28)
        '
        'gbTeamPictureLocation
        '
        Me.gbTeamPictureLocation.Controls.AddRange(New System.Windows.Forms.Control() { _
            Me.optTeamPictureLocationNone, Me.optTeamPictureLocationLeft, Me.optTeamPictureLocationRight})
        Me.gbTeamPictureLocation.Location = New System.Drawing.Point(6, 6)
        Me.gbTeamPictureLocation.Name = "gbTeamPictureLocation"
        Me.gbTeamPictureLocation.Size = New System.Drawing.Size(235, 48)
        Me.gbTeamPictureLocation.Text = "Team Picture Location"
        '
        'optTeamPictureLocationNone
        '
        Me.optTeamPictureLocationNone.Location = New System.Drawing.Point(10, 20)
        Me.optTeamPictureLocationNone.Name = "optTeamPictureLocationNone"
        Me.optTeamPictureLocationNone.Size = New System.Drawing.Size(48, 20)
        Me.optTeamPictureLocationNone.Text = "None"
        '
        'optTeamPictureLocationLeft
        '
        Me.optTeamPictureLocationLeft.Location = New System.Drawing.Point(80, 20)
        Me.optTeamPictureLocationLeft.Name = "optTeamPictureLocationLeft"
        Me.optTeamPictureLocationLeft.Size = New System.Drawing.Size(48, 20)
        Me.optTeamPictureLocationLeft.Text = "Left"
        '
        'optTeamPictureLocationRight
        '
        Me.optTeamPictureLocationRight.Location = New System.Drawing.Point(150, 20)
        Me.optTeamPictureLocationRight.Name = "optTeamPictureLocationRight"
        Me.optTeamPictureLocationRight.Size = New System.Drawing.Size(54, 20)
        Me.optTeamPictureLocationRight.Text = "Right"
        '
        'gbTeamNameLocation
        '
        Me.gbTeamNameLocation.Controls.AddRange(New System.Windows.Forms.Control() {Me.optTeamNameLocationNone, _
            Me.optTeamNameLocationAbove, Me.optTeamNameLocationBelow})
        Me.gbTeamNameLocation.Location = New System.Drawing.Point(6, 60)
        Me.gbTeamNameLocation.Name = "gbTeamNameLocation"
        Me.gbTeamNameLocation.Size = New System.Drawing.Size(235, 48)
        Me.gbTeamNameLocation.Text = "Team Name Location"
        '
        'optTeamNameLocationNone
        '
        Me.optTeamNameLocationNone.Location = New System.Drawing.Point(10, 20)
        Me.optTeamNameLocationNone.Name = "optTeamNameLocationNone"
        Me.optTeamNameLocationNone.Size = New System.Drawing.Size(48, 20)
        Me.optTeamNameLocationNone.Text = "None"
        '
        'optTeamNameLocationAbove
        '
        Me.optTeamNameLocationAbove.Location = New System.Drawing.Point(80, 20)
        Me.optTeamNameLocationAbove.Name = "optTeamNameLocationAbove"
        Me.optTeamNameLocationAbove.Size = New System.Drawing.Size(54, 20)
        Me.optTeamNameLocationAbove.Text = "Above"
        '
        'optTeamNameLocationBelow
        '
        Me.optTeamNameLocationBelow.Location = New System.Drawing.Point(150, 20)
        Me.optTeamNameLocationBelow.Name = "optTeamNameLocationBelow"
        Me.optTeamNameLocationBelow.Size = New System.Drawing.Size(54, 20)
        Me.optTeamNameLocationBelow.Text = "Below"
        '
        'gbTeamNameHeight
        '
        Me.gbTeamNameHeight.Controls.AddRange(New System.Windows.Forms.Control() {Me.nudTeamNameHeight, _
            Me.lblTeamNameHeightLabel})
        Me.gbTeamNameHeight.Location = New System.Drawing.Point(6, 114)
        Me.gbTeamNameHeight.Name = "gbTeamNameHeight"
        Me.gbTeamNameHeight.Size = New System.Drawing.Size(235, 48)
        Me.gbTeamNameHeight.Text = "Team Name Height"
        '
        'nudTeamNameHeight
        '
        Me.nudTeamNameHeight.Location = New System.Drawing.Point(10, 19)
        Me.nudTeamNameHeight.Maximum = 200
        Me.nudTeamNameHeight.Minimum = 1
        Me.nudTeamNameHeight.Name = "nudTeamNameHeight"
        Me.nudTeamNameHeight.Size = New System.Drawing.Size(55, 20)
        '
        'lblTeamNameHeightLabel
        '
        Me.lblTeamNameHeightLabel.AutoSize = True
        Me.lblTeamNameHeightLabel.Location = New System.Drawing.Point(70, 21)
        Me.lblTeamNameHeightLabel.Name = "lblTeamNameHeightLabel"
        Me.lblTeamNameHeightLabel.Text = "% of the score height"
        '
        'gbScoreProperties
        '
        Me.gbScoreProperties.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, _
            Me.nudScoreDigitsWide, Me.Label6, Me.Label7, Me.nudScorePaddingH, Me.Label8, Me.Label9, _
            Me.nudScorePaddingV, Me.Label10, Me.Label11, Me.nudScoreDigitSpacing, Me.Label12})
        Me.gbScoreProperties.Location = New System.Drawing.Point(6, 168)
        Me.gbScoreProperties.Name = "gbScoreProperties"
        Me.gbScoreProperties.Size = New System.Drawing.Size(235, 130)
        Me.gbScoreProperties.Text = "Score"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Digits wide:"
        '
        'nudScoreDigitsWide
        '
        Me.nudScoreDigitsWide.Location = New System.Drawing.Point(120, 20)
        Me.nudScoreDigitsWide.Maximum = 9
        Me.nudScoreDigitsWide.Minimum = 1
        Me.nudScoreDigitsWide.Name = "nudScoreDigitsWide"
        Me.nudScoreDigitsWide.Size = New System.Drawing.Size(55, 20)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(180, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "digits"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Padding horizontal:"
        '
        'nudScorePaddingH
        '
        Me.nudScorePaddingH.Location = New System.Drawing.Point(120, 46)
        Me.nudScorePaddingH.Maximum = 100
        Me.nudScorePaddingH.Name = "nudScorePaddingH"
        Me.nudScorePaddingH.Size = New System.Drawing.Size(55, 20)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(180, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "%"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Padding vertical:"
        '
        'nudScorePaddingV
        '
        Me.nudScorePaddingV.Location = New System.Drawing.Point(120, 72)
        Me.nudScorePaddingV.Maximum = 100
        Me.nudScorePaddingV.Name = "nudScorePaddingV"
        Me.nudScorePaddingV.Size = New System.Drawing.Size(55, 20)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(180, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "%"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Digit spacing:"
        '
        'nudScoreDigitSpacing
        '
        Me.nudScoreDigitSpacing.Location = New System.Drawing.Point(120, 98)
        Me.nudScoreDigitSpacing.Maximum = 100
        Me.nudScoreDigitSpacing.Name = "nudScoreDigitSpacing"
        Me.nudScoreDigitSpacing.Size = New System.Drawing.Size(55, 20)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(180, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "%"
        '
        'lblTeamNameFont
        '
        Me.lblTeamNameFont.AutoSize = True
        Me.lblTeamNameFont.Location = New System.Drawing.Point(6, 308)
        Me.lblTeamNameFont.Name = "lblTeamNameFont"
        Me.lblTeamNameFont.Text = "Team name font:"
        '
        'txtTeamNameFont
        '
        Me.txtTeamNameFont.Location = New System.Drawing.Point(6, 326)
        Me.txtTeamNameFont.Name = "txtTeamNameFont"
        Me.txtTeamNameFont.ReadOnly = True
        Me.txtTeamNameFont.Size = New System.Drawing.Size(165, 20)
        '
        'btnTeamNameFont
        '
        Me.btnTeamNameFont.Location = New System.Drawing.Point(176, 324)
        Me.btnTeamNameFont.Name = "btnTeamNameFont"
        Me.btnTeamNameFont.Size = New System.Drawing.Size(65, 25)
        Me.btnTeamNameFont.Text = "Font..."
        '
        'gbSortTeams
        '
        Me.gbSortTeams.Controls.AddRange(New System.Windows.Forms.Control() {Me.optSortDirectionIncreasing, _
            Me.optSortDirectionDecreasing})
        Me.gbSortTeams.Location = New System.Drawing.Point(250, 6)
        Me.gbSortTeams.Name = "gbSortTeams"
        Me.gbSortTeams.Size = New System.Drawing.Size(235, 48)
        Me.gbSortTeams.Text = "Sort Teams"
        '
        'optSortDirectionIncreasing
        '
        Me.optSortDirectionIncreasing.Location = New System.Drawing.Point(10, 20)
        Me.optSortDirectionIncreasing.Name = "optSortDirectionIncreasing"
        Me.optSortDirectionIncreasing.Size = New System.Drawing.Size(84, 20)
        Me.optSortDirectionIncreasing.Text = "Increasing"
        '
        'optSortDirectionDecreasing
        '
        Me.optSortDirectionDecreasing.Location = New System.Drawing.Point(110, 20)
        Me.optSortDirectionDecreasing.Name = "optSortDirectionDecreasing"
        Me.optSortDirectionDecreasing.Size = New System.Drawing.Size(84, 20)
        Me.optSortDirectionDecreasing.Text = "Decreasing"
        '
        'gbTeamLayout
        '
        Me.gbTeamLayout.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlSortOrientation, _
            Me.pnlSortStartLocation, Me.pnlLayoutOption})
        Me.gbTeamLayout.Location = New System.Drawing.Point(250, 60)
        Me.gbTeamLayout.Name = "gbTeamLayout"
        Me.gbTeamLayout.Size = New System.Drawing.Size(235, 262)
        Me.gbTeamLayout.Text = "Team Layout"
        '
        'pnlSortOrientation
        '
        Me.pnlSortOrientation.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblSortOrientation, _
            Me.optSortOrientationHorizontal, Me.optSortOrientationVertical})
        Me.pnlSortOrientation.Location = New System.Drawing.Point(6, 18)
        Me.pnlSortOrientation.Name = "pnlSortOrientation"
        Me.pnlSortOrientation.Size = New System.Drawing.Size(222, 44)
        '
        'lblSortOrientation
        '
        Me.lblSortOrientation.AutoSize = True
        Me.lblSortOrientation.Location = New System.Drawing.Point(0, 2)
        Me.lblSortOrientation.Name = "lblSortOrientation"
        Me.lblSortOrientation.Text = "Sort fills:"
        '
        'optSortOrientationHorizontal
        '
        Me.optSortOrientationHorizontal.Location = New System.Drawing.Point(4, 20)
        Me.optSortOrientationHorizontal.Name = "optSortOrientationHorizontal"
        Me.optSortOrientationHorizontal.Size = New System.Drawing.Size(84, 20)
        Me.optSortOrientationHorizontal.Text = "Horizontal"
        '
        'optSortOrientationVertical
        '
        Me.optSortOrientationVertical.Location = New System.Drawing.Point(110, 20)
        Me.optSortOrientationVertical.Name = "optSortOrientationVertical"
        Me.optSortOrientationVertical.Size = New System.Drawing.Size(72, 20)
        Me.optSortOrientationVertical.Text = "Vertical"
        '
        'pnlSortStartLocation
        '
        Me.pnlSortStartLocation.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblSortStartLocation, _
            Me.optSortStartLocationTopLeft, Me.optSortStartLocationTopRight, Me.optSortStartLocationBottomLeft, _
            Me.optSortStartLocationBottomRight})
        Me.pnlSortStartLocation.Location = New System.Drawing.Point(6, 68)
        Me.pnlSortStartLocation.Name = "pnlSortStartLocation"
        Me.pnlSortStartLocation.Size = New System.Drawing.Size(222, 66)
        '
        'lblSortStartLocation
        '
        Me.lblSortStartLocation.AutoSize = True
        Me.lblSortStartLocation.Location = New System.Drawing.Point(0, 2)
        Me.lblSortStartLocation.Name = "lblSortStartLocation"
        Me.lblSortStartLocation.Text = "Sort starts at:"
        '
        'optSortStartLocationTopLeft
        '
        Me.optSortStartLocationTopLeft.Location = New System.Drawing.Point(4, 20)
        Me.optSortStartLocationTopLeft.Name = "optSortStartLocationTopLeft"
        Me.optSortStartLocationTopLeft.Size = New System.Drawing.Size(72, 20)
        Me.optSortStartLocationTopLeft.Text = "Top Left"
        '
        'optSortStartLocationTopRight
        '
        Me.optSortStartLocationTopRight.Location = New System.Drawing.Point(110, 20)
        Me.optSortStartLocationTopRight.Name = "optSortStartLocationTopRight"
        Me.optSortStartLocationTopRight.Size = New System.Drawing.Size(78, 20)
        Me.optSortStartLocationTopRight.Text = "Top Right"
        '
        'optSortStartLocationBottomLeft
        '
        Me.optSortStartLocationBottomLeft.Location = New System.Drawing.Point(4, 42)
        Me.optSortStartLocationBottomLeft.Name = "optSortStartLocationBottomLeft"
        Me.optSortStartLocationBottomLeft.Size = New System.Drawing.Size(90, 20)
        Me.optSortStartLocationBottomLeft.Text = "Bottom Left"
        '
        'optSortStartLocationBottomRight
        '
        Me.optSortStartLocationBottomRight.Location = New System.Drawing.Point(110, 42)
        Me.optSortStartLocationBottomRight.Name = "optSortStartLocationBottomRight"
        Me.optSortStartLocationBottomRight.Size = New System.Drawing.Size(96, 20)
        Me.optSortStartLocationBottomRight.Text = "Bottom Right"
        '
        'pnlLayoutOption
        '
        Me.pnlLayoutOption.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblLayoutOption, _
            Me.rbLayoutOptionAuto, Me.rbLayoutOptionRows, Me.nudLayoutOptionRows, Me.rbLayoutOptionCols, _
            Me.nudLayoutOptionCols})
        Me.pnlLayoutOption.Location = New System.Drawing.Point(6, 140)
        Me.pnlLayoutOption.Name = "pnlLayoutOption"
        Me.pnlLayoutOption.Size = New System.Drawing.Size(222, 114)
        '
        'lblLayoutOption
        '
        Me.lblLayoutOption.AutoSize = True
        Me.lblLayoutOption.Location = New System.Drawing.Point(0, 2)
        Me.lblLayoutOption.Name = "lblLayoutOption"
        Me.lblLayoutOption.Text = "Layout:"
        '
        'rbLayoutOptionAuto
        '
        Me.rbLayoutOptionAuto.Location = New System.Drawing.Point(4, 22)
        Me.rbLayoutOptionAuto.Name = "rbLayoutOptionAuto"
        Me.rbLayoutOptionAuto.Size = New System.Drawing.Size(48, 20)
        Me.rbLayoutOptionAuto.Text = "Auto"
        '
        'rbLayoutOptionRows
        '
        Me.rbLayoutOptionRows.Location = New System.Drawing.Point(4, 50)
        Me.rbLayoutOptionRows.Name = "rbLayoutOptionRows"
        Me.rbLayoutOptionRows.Size = New System.Drawing.Size(54, 20)
        Me.rbLayoutOptionRows.Text = "Rows:"
        '
        'nudLayoutOptionRows
        '
        Me.nudLayoutOptionRows.Location = New System.Drawing.Point(90, 48)
        Me.nudLayoutOptionRows.Maximum = 20
        Me.nudLayoutOptionRows.Minimum = 1
        Me.nudLayoutOptionRows.Name = "nudLayoutOptionRows"
        Me.nudLayoutOptionRows.Size = New System.Drawing.Size(55, 20)
        '
        'rbLayoutOptionCols
        '
        Me.rbLayoutOptionCols.Location = New System.Drawing.Point(4, 80)
        Me.rbLayoutOptionCols.Name = "rbLayoutOptionCols"
        Me.rbLayoutOptionCols.Size = New System.Drawing.Size(72, 20)
        Me.rbLayoutOptionCols.Text = "Columns:"
        '
        'nudLayoutOptionCols
        '
        Me.nudLayoutOptionCols.Location = New System.Drawing.Point(90, 78)
        Me.nudLayoutOptionCols.Maximum = 20
        Me.nudLayoutOptionCols.Minimum = 1
        Me.nudLayoutOptionCols.Name = "nudLayoutOptionCols"
        Me.nudLayoutOptionCols.Size = New System.Drawing.Size(55, 20)
        '
        'gbSortAnimation
        '
        Me.gbSortAnimation.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkSortAnimationEnabled, _
            Me.lblSortAnimationDuration, Me.nudSortAnimationDuration, Me.lblSortAnimationFPS, _
            Me.nudSortAnimationFPS})
        Me.gbSortAnimation.Location = New System.Drawing.Point(495, 6)
        Me.gbSortAnimation.Name = "gbSortAnimation"
        Me.gbSortAnimation.Size = New System.Drawing.Size(235, 110)
        Me.gbSortAnimation.Text = "Sort Animation"
        '
        'chkSortAnimationEnabled
        '
        Me.chkSortAnimationEnabled.Location = New System.Drawing.Point(10, 20)
        Me.chkSortAnimationEnabled.Name = "chkSortAnimationEnabled"
        Me.chkSortAnimationEnabled.Size = New System.Drawing.Size(114, 20)
        Me.chkSortAnimationEnabled.Text = "Animate sorting"
        '
        'lblSortAnimationDuration
        '
        Me.lblSortAnimationDuration.AutoSize = True
        Me.lblSortAnimationDuration.Location = New System.Drawing.Point(8, 50)
        Me.lblSortAnimationDuration.Name = "lblSortAnimationDuration"
        Me.lblSortAnimationDuration.Text = "Duration (ms):"
        '
        'nudSortAnimationDuration
        '
        Me.nudSortAnimationDuration.Location = New System.Drawing.Point(130, 48)
        Me.nudSortAnimationDuration.Maximum = 10000
        Me.nudSortAnimationDuration.Name = "nudSortAnimationDuration"
        Me.nudSortAnimationDuration.Size = New System.Drawing.Size(70, 20)
        '
        'lblSortAnimationFPS
        '
        Me.lblSortAnimationFPS.AutoSize = True
        Me.lblSortAnimationFPS.Location = New System.Drawing.Point(8, 80)
        Me.lblSortAnimationFPS.Name = "lblSortAnimationFPS"
        Me.lblSortAnimationFPS.Text = "Frames per second:"
        '
        'nudSortAnimationFPS
        '
        Me.nudSortAnimationFPS.Location = New System.Drawing.Point(130, 78)
        Me.nudSortAnimationFPS.Maximum = 100
        Me.nudSortAnimationFPS.Minimum = 1
        Me.nudSortAnimationFPS.Name = "nudSortAnimationFPS"
        Me.nudSortAnimationFPS.Size = New System.Drawing.Size(70, 20)
        '
        'lblTeams
        '
        Me.lblTeams.AutoSize = True
        Me.lblTeams.Location = New System.Drawing.Point(6, 6)
        Me.lblTeams.Name = "lblTeams"
        Me.lblTeams.Text = "Teams (select a row to set its picture, buzz in key, sound and color):"
        '
        'dgvTeams
        '
        Me.dgvTeams.AllowUserToAddRows = True
        Me.dgvTeams.AllowUserToDeleteRows = False
        Me.dgvTeams.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTeams.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTeamEnabled, Me.colTeamName, _
            Me.colTeamPicture, Me.colTeamPictureLocation, Me.colTeamScore, Me.colBuzzInKeyDisplay, _
            Me.colBuzzInKey, Me.colBuzzInSound, Me.colTeamColorDisplay, Me.colTeamColor})
        Me.dgvTeams.Location = New System.Drawing.Point(6, 24)
        Me.dgvTeams.Name = "dgvTeams"
        Me.dgvTeams.RowHeadersVisible = True
        Me.dgvTeams.RowHeadersWidth = 30
        Me.dgvTeams.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.RowHeaderSelect
        Me.dgvTeams.Size = New System.Drawing.Size(600, 270)
        '
        'colTeamEnabled
        '
        Me.colTeamEnabled.HeaderText = "Use"
        Me.colTeamEnabled.Name = "colTeamEnabled"
        Me.colTeamEnabled.Width = 35
        '
        'colTeamName
        '
        Me.colTeamName.HeaderText = "Team Name"
        Me.colTeamName.Name = "colTeamName"
        Me.colTeamName.Width = 180
        '
        'colTeamPicture
        '
        Me.colTeamPicture.HeaderText = "Picture"
        Me.colTeamPicture.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.colTeamPicture.Name = "colTeamPicture"
        Me.colTeamPicture.ReadOnly = True
        Me.colTeamPicture.Width = 60
        '
        'colTeamPictureLocation
        '
        Me.colTeamPictureLocation.Name = "colTeamPictureLocation"
        Me.colTeamPictureLocation.Visible = False
        '
        'colTeamScore
        '
        Me.colTeamScore.HeaderText = "Score"
        Me.colTeamScore.Name = "colTeamScore"
        Me.colTeamScore.Width = 60
        '
        'colBuzzInKeyDisplay
        '
        Me.colBuzzInKeyDisplay.HeaderText = "Buzz In Key"
        Me.colBuzzInKeyDisplay.Name = "colBuzzInKeyDisplay"
        Me.colBuzzInKeyDisplay.ReadOnly = True
        Me.colBuzzInKeyDisplay.Width = 100
        '
        'colBuzzInKey
        '
        Me.colBuzzInKey.Name = "colBuzzInKey"
        Me.colBuzzInKey.Visible = False
        '
        'colBuzzInSound
        '
        Me.colBuzzInSound.Name = "colBuzzInSound"
        Me.colBuzzInSound.Visible = False
        '
        'colTeamColorDisplay
        '
        Me.colTeamColorDisplay.HeaderText = "Color"
        Me.colTeamColorDisplay.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.colTeamColorDisplay.Name = "colTeamColorDisplay"
        Me.colTeamColorDisplay.ReadOnly = True
        Me.colTeamColorDisplay.Width = 50
        '
        'colTeamColor
        '
        Me.colTeamColor.Name = "colTeamColor"
        Me.colTeamColor.Visible = False
        '
        'btnTeamsMoveUp
        '
        Me.btnTeamsMoveUp.Location = New System.Drawing.Point(614, 24)
        Me.btnTeamsMoveUp.Name = "btnTeamsMoveUp"
        Me.btnTeamsMoveUp.Size = New System.Drawing.Size(110, 25)
        Me.btnTeamsMoveUp.Text = "Move Up"
        '
        'btnTeamsMoveDown
        '
        Me.btnTeamsMoveDown.Location = New System.Drawing.Point(614, 55)
        Me.btnTeamsMoveDown.Name = "btnTeamsMoveDown"
        Me.btnTeamsMoveDown.Size = New System.Drawing.Size(110, 25)
        Me.btnTeamsMoveDown.Text = "Move Down"
        '
        'btnTeamsRemoveSelected
        '
        Me.btnTeamsRemoveSelected.Location = New System.Drawing.Point(614, 86)
        Me.btnTeamsRemoveSelected.Name = "btnTeamsRemoveSelected"
        Me.btnTeamsRemoveSelected.Size = New System.Drawing.Size(110, 25)
        Me.btnTeamsRemoveSelected.Text = "Remove Selected"
        '
        'btnTeamsClear
        '
        Me.btnTeamsClear.Location = New System.Drawing.Point(614, 117)
        Me.btnTeamsClear.Name = "btnTeamsClear"
        Me.btnTeamsClear.Size = New System.Drawing.Size(110, 25)
        Me.btnTeamsClear.Text = "Clear All"
        '
        'chkUseTeamColors
        '
        Me.chkUseTeamColors.Location = New System.Drawing.Point(614, 156)
        Me.chkUseTeamColors.Name = "chkUseTeamColors"
        Me.chkUseTeamColors.Size = New System.Drawing.Size(114, 20)
        Me.chkUseTeamColors.Text = "Use team colors"
        '
        'gbSelectedTeam
        '
        Me.gbSelectedTeam.Controls.AddRange(New System.Windows.Forms.Control() {Me.psTeamPicture, _
            Me.ksTeamBuzzInKey, Me.btnTeamBuzzInKeyClear, Me.ssTeamBuzzInSound, Me.csTeamColor})
        Me.gbSelectedTeam.Location = New System.Drawing.Point(6, 300)
        Me.gbSelectedTeam.Name = "gbSelectedTeam"
        Me.gbSelectedTeam.Size = New System.Drawing.Size(600, 136)
        Me.gbSelectedTeam.Text = "Selected Team"
        '
        'psTeamPicture
        '
        Me.psTeamPicture.LabelText = "Picture"
        Me.psTeamPicture.LabelWidth = 100
        Me.psTeamPicture.Location = New System.Drawing.Point(8, 18)
        Me.psTeamPicture.Name = "psTeamPicture"
        Me.psTeamPicture.Size = New System.Drawing.Size(584, 26)
        '
        'ksTeamBuzzInKey
        '
        Me.ksTeamBuzzInKey.LabelText = "Buzz in key"
        Me.ksTeamBuzzInKey.LabelWidth = 100
        Me.ksTeamBuzzInKey.Location = New System.Drawing.Point(8, 48)
        Me.ksTeamBuzzInKey.Name = "ksTeamBuzzInKey"
        Me.ksTeamBuzzInKey.Size = New System.Drawing.Size(300, 24)
        '
        'btnTeamBuzzInKeyClear
        '
        Me.btnTeamBuzzInKeyClear.Location = New System.Drawing.Point(314, 47)
        Me.btnTeamBuzzInKeyClear.Name = "btnTeamBuzzInKeyClear"
        Me.btnTeamBuzzInKeyClear.Size = New System.Drawing.Size(70, 25)
        Me.btnTeamBuzzInKeyClear.Text = "Clear"
        '
        'ssTeamBuzzInSound
        '
        Me.ssTeamBuzzInSound.LabelText = "Buzz in sound"
        Me.ssTeamBuzzInSound.LabelWidth = 100
        Me.ssTeamBuzzInSound.Location = New System.Drawing.Point(8, 76)
        Me.ssTeamBuzzInSound.Name = "ssTeamBuzzInSound"
        Me.ssTeamBuzzInSound.Size = New System.Drawing.Size(584, 28)
        '
        'csTeamColor
        '
        Me.csTeamColor.LabelText = "Team color"
        Me.csTeamColor.LabelWidth = 100
        Me.csTeamColor.Location = New System.Drawing.Point(8, 106)
        Me.csTeamColor.Name = "csTeamColor"
        Me.csTeamColor.Size = New System.Drawing.Size(300, 26)
        '
        'lblTeamsFileLabel
        '
        Me.lblTeamsFileLabel.AutoSize = True
        Me.lblTeamsFileLabel.Location = New System.Drawing.Point(6, 448)
        Me.lblTeamsFileLabel.Name = "lblTeamsFileLabel"
        Me.lblTeamsFileLabel.Text = "Teams file:"
        '
        'lblTeamsFileDisplay
        '
        Me.lblTeamsFileDisplay.AutoEllipsis = True
        Me.lblTeamsFileDisplay.Location = New System.Drawing.Point(72, 448)
        Me.lblTeamsFileDisplay.Name = "lblTeamsFileDisplay"
        Me.lblTeamsFileDisplay.Size = New System.Drawing.Size(370, 16)
        '
        'btnTeamsOpen
        '
        Me.btnTeamsOpen.Location = New System.Drawing.Point(450, 443)
        Me.btnTeamsOpen.Name = "btnTeamsOpen"
        Me.btnTeamsOpen.Size = New System.Drawing.Size(88, 25)
        Me.btnTeamsOpen.Text = "Open..."
        '
        'btnTeamsSave
        '
        Me.btnTeamsSave.Location = New System.Drawing.Point(543, 443)
        Me.btnTeamsSave.Name = "btnTeamsSave"
        Me.btnTeamsSave.Size = New System.Drawing.Size(88, 25)
        Me.btnTeamsSave.Text = "Save"
        '
        'btnTeamsSaveAs
        '
        Me.btnTeamsSaveAs.Location = New System.Drawing.Point(636, 443)
        Me.btnTeamsSaveAs.Name = "btnTeamsSaveAs"
        Me.btnTeamsSaveAs.Size = New System.Drawing.Size(88, 25)
        Me.btnTeamsSaveAs.Text = "Save As..."
        '
        'tsScoreboardTitle
        '
        Me.tsScoreboardTitle.LabelText = "Scoreboard title"
        Me.tsScoreboardTitle.LabelWidth = 140
        Me.tsScoreboardTitle.Location = New System.Drawing.Point(6, 10)
        Me.tsScoreboardTitle.Name = "tsScoreboardTitle"
        Me.tsScoreboardTitle.Size = New System.Drawing.Size(720, 24)
        '
        'psScoreboardPicture
        '
        Me.psScoreboardPicture.LabelText = "Scoreboard picture"
        Me.psScoreboardPicture.LabelWidth = 140
        Me.psScoreboardPicture.Location = New System.Drawing.Point(6, 40)
        Me.psScoreboardPicture.Name = "psScoreboardPicture"
        Me.psScoreboardPicture.Size = New System.Drawing.Size(720, 26)
        '
        'psBackgroundPicture
        '
        Me.psBackgroundPicture.LabelText = "Background picture"
        Me.psBackgroundPicture.LabelWidth = 140
        Me.psBackgroundPicture.Location = New System.Drawing.Point(6, 72)
        Me.psBackgroundPicture.Name = "psBackgroundPicture"
        Me.psBackgroundPicture.Size = New System.Drawing.Size(720, 26)
        '
        'gbTopItemOrder
        '
        Me.gbTopItemOrder.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbTopItemOrderTitlePicture, _
            Me.rbTopItemOrderPictureTitle})
        Me.gbTopItemOrder.Location = New System.Drawing.Point(6, 106)
        Me.gbTopItemOrder.Name = "gbTopItemOrder"
        Me.gbTopItemOrder.Size = New System.Drawing.Size(235, 70)
        Me.gbTopItemOrder.Text = "Top Item Order"
        '
        'rbTopItemOrderTitlePicture
        '
        Me.rbTopItemOrderTitlePicture.Location = New System.Drawing.Point(10, 20)
        Me.rbTopItemOrderTitlePicture.Name = "rbTopItemOrderTitlePicture"
        Me.rbTopItemOrderTitlePicture.Size = New System.Drawing.Size(132, 20)
        Me.rbTopItemOrderTitlePicture.Text = "Title then Picture"
        '
        'rbTopItemOrderPictureTitle
        '
        Me.rbTopItemOrderPictureTitle.Location = New System.Drawing.Point(10, 44)
        Me.rbTopItemOrderPictureTitle.Name = "rbTopItemOrderPictureTitle"
        Me.rbTopItemOrderPictureTitle.Size = New System.Drawing.Size(132, 20)
        Me.rbTopItemOrderPictureTitle.Text = "Picture then Title"
        '
        'gbTopItemHeight
        '
        Me.gbTopItemHeight.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblScoreboardTitleHeightLeft, _
            Me.nudScoreboardTitleHeight, Me.lblScoreboardTitleHeightRight, Me.lblScoreboardPictureHeightLeft, _
            Me.nudScoreboardPictureHeight, Me.lblScoreboardPictureHeightRight})
        Me.gbTopItemHeight.Location = New System.Drawing.Point(250, 106)
        Me.gbTopItemHeight.Name = "gbTopItemHeight"
        Me.gbTopItemHeight.Size = New System.Drawing.Size(300, 70)
        Me.gbTopItemHeight.Text = "Top Item Height"
        '
        'lblScoreboardTitleHeightLeft
        '
        Me.lblScoreboardTitleHeightLeft.AutoSize = True
        Me.lblScoreboardTitleHeightLeft.Location = New System.Drawing.Point(8, 22)
        Me.lblScoreboardTitleHeightLeft.Name = "lblScoreboardTitleHeightLeft"
        Me.lblScoreboardTitleHeightLeft.Text = "Title height:"
        '
        'nudScoreboardTitleHeight
        '
        Me.nudScoreboardTitleHeight.Location = New System.Drawing.Point(110, 20)
        Me.nudScoreboardTitleHeight.Maximum = 100
        Me.nudScoreboardTitleHeight.Name = "nudScoreboardTitleHeight"
        Me.nudScoreboardTitleHeight.Size = New System.Drawing.Size(55, 20)
        '
        'lblScoreboardTitleHeightRight
        '
        Me.lblScoreboardTitleHeightRight.AutoSize = True
        Me.lblScoreboardTitleHeightRight.Location = New System.Drawing.Point(170, 22)
        Me.lblScoreboardTitleHeightRight.Name = "lblScoreboardTitleHeightRight"
        Me.lblScoreboardTitleHeightRight.Text = "% of the window height"
        '
        'lblScoreboardPictureHeightLeft
        '
        Me.lblScoreboardPictureHeightLeft.AutoSize = True
        Me.lblScoreboardPictureHeightLeft.Location = New System.Drawing.Point(8, 46)
        Me.lblScoreboardPictureHeightLeft.Name = "lblScoreboardPictureHeightLeft"
        Me.lblScoreboardPictureHeightLeft.Text = "Picture height:"
        '
        'nudScoreboardPictureHeight
        '
        Me.nudScoreboardPictureHeight.Location = New System.Drawing.Point(110, 44)
        Me.nudScoreboardPictureHeight.Maximum = 100
        Me.nudScoreboardPictureHeight.Name = "nudScoreboardPictureHeight"
        Me.nudScoreboardPictureHeight.Size = New System.Drawing.Size(55, 20)
        '
        'lblScoreboardPictureHeightRight
        '
        Me.lblScoreboardPictureHeightRight.AutoSize = True
        Me.lblScoreboardPictureHeightRight.Location = New System.Drawing.Point(170, 46)
        Me.lblScoreboardPictureHeightRight.Name = "lblScoreboardPictureHeightRight"
        Me.lblScoreboardPictureHeightRight.Text = "% of the window height"
        '
        'gbClockLocation
        '
        Me.gbClockLocation.Controls.AddRange(New System.Windows.Forms.Control() {Me.optClockLocationNone, _
            Me.optClockLocationAbove, Me.optClockLocationBelow})
        Me.gbClockLocation.Location = New System.Drawing.Point(6, 182)
        Me.gbClockLocation.Name = "gbClockLocation"
        Me.gbClockLocation.Size = New System.Drawing.Size(235, 48)
        Me.gbClockLocation.Text = "Clock Location"
        '
        'optClockLocationNone
        '
        Me.optClockLocationNone.Location = New System.Drawing.Point(10, 20)
        Me.optClockLocationNone.Name = "optClockLocationNone"
        Me.optClockLocationNone.Size = New System.Drawing.Size(48, 20)
        Me.optClockLocationNone.Text = "None"
        '
        'optClockLocationAbove
        '
        Me.optClockLocationAbove.Location = New System.Drawing.Point(80, 20)
        Me.optClockLocationAbove.Name = "optClockLocationAbove"
        Me.optClockLocationAbove.Size = New System.Drawing.Size(54, 20)
        Me.optClockLocationAbove.Text = "Above"
        '
        'optClockLocationBelow
        '
        Me.optClockLocationBelow.Location = New System.Drawing.Point(150, 20)
        Me.optClockLocationBelow.Name = "optClockLocationBelow"
        Me.optClockLocationBelow.Size = New System.Drawing.Size(54, 20)
        Me.optClockLocationBelow.Text = "Below"
        '
        'gbClockSize
        '
        Me.gbClockSize.Controls.AddRange(New System.Windows.Forms.Control() {Me.nudClockSize, _
            Me.lblClockSizePercent})
        Me.gbClockSize.Location = New System.Drawing.Point(250, 182)
        Me.gbClockSize.Name = "gbClockSize"
        Me.gbClockSize.Size = New System.Drawing.Size(300, 48)
        Me.gbClockSize.Text = "Clock Size"
        '
        'nudClockSize
        '
        Me.nudClockSize.Location = New System.Drawing.Point(10, 19)
        Me.nudClockSize.Maximum = 100
        Me.nudClockSize.Minimum = 1
        Me.nudClockSize.Name = "nudClockSize"
        Me.nudClockSize.Size = New System.Drawing.Size(55, 20)
        '
        'lblClockSizePercent
        '
        Me.lblClockSizePercent.AutoSize = True
        Me.lblClockSizePercent.Location = New System.Drawing.Point(70, 21)
        Me.lblClockSizePercent.Name = "lblClockSizePercent"
        Me.lblClockSizePercent.Text = "% of the team area height"
        '
        'chkShowBorders
        '
        Me.chkShowBorders.Location = New System.Drawing.Point(10, 240)
        Me.chkShowBorders.Name = "chkShowBorders"
        Me.chkShowBorders.Size = New System.Drawing.Size(96, 20)
        Me.chkShowBorders.Text = "Show borders"
        '
        'dsDigitType
        '
        Me.dsDigitType.LabelText = "Digit type"
        Me.dsDigitType.Location = New System.Drawing.Point(6, 268)
        Me.dsDigitType.Name = "dsDigitType"
        Me.dsDigitType.Size = New System.Drawing.Size(400, 26)
        '
        'dirClockDirection
        '
        Me.dirClockDirection.LabelText = "Clock direction"
        Me.dirClockDirection.Location = New System.Drawing.Point(6, 300)
        Me.dirClockDirection.Name = "dirClockDirection"
        Me.dirClockDirection.Size = New System.Drawing.Size(400, 26)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Period length:"
        '
        'tsPeriodLength
        '
        Me.tsPeriodLength.BoxWidthHours = 50
        Me.tsPeriodLength.BoxWidthMinutes = 50
        Me.tsPeriodLength.BoxWidthSeconds = 50
        Me.tsPeriodLength.LabelWidth = 0
        Me.tsPeriodLength.Location = New System.Drawing.Point(150, 11)
        Me.tsPeriodLength.MaxHours = CType(0, Long)
        Me.tsPeriodLength.MaxMinutes = CType(99, Long)
        Me.tsPeriodLength.MaxSeconds = 59
        Me.tsPeriodLength.Name = "tsPeriodLength"
        Me.tsPeriodLength.SecondsDecimals = 0
        Me.tsPeriodLength.Size = New System.Drawing.Size(200, 24)
        Me.tsPeriodLength.TimeLabel = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Timeout length:"
        '
        'tsTimeOutLength
        '
        Me.tsTimeOutLength.BoxWidthHours = 50
        Me.tsTimeOutLength.BoxWidthMinutes = 50
        Me.tsTimeOutLength.BoxWidthSeconds = 50
        Me.tsTimeOutLength.LabelWidth = 0
        Me.tsTimeOutLength.Location = New System.Drawing.Point(150, 41)
        Me.tsTimeOutLength.MaxHours = CType(0, Long)
        Me.tsTimeOutLength.MaxMinutes = CType(99, Long)
        Me.tsTimeOutLength.MaxSeconds = 59
        Me.tsTimeOutLength.Name = "tsTimeOutLength"
        Me.tsTimeOutLength.SecondsDecimals = 0
        Me.tsTimeOutLength.Size = New System.Drawing.Size(200, 24)
        Me.tsTimeOutLength.TimeLabel = ""
        '
        'chkShowControlScreen
        '
        Me.chkShowControlScreen.Location = New System.Drawing.Point(10, 78)
        Me.chkShowControlScreen.Name = "chkShowControlScreen"
        Me.chkShowControlScreen.Size = New System.Drawing.Size(138, 20)
        Me.chkShowControlScreen.Text = "Show control screen"
        '
        'chkControlLayoutMatchesDisplay
        '
        Me.chkControlLayoutMatchesDisplay.Location = New System.Drawing.Point(10, 102)
        Me.chkControlLayoutMatchesDisplay.Name = "chkControlLayoutMatchesDisplay"
        Me.chkControlLayoutMatchesDisplay.Size = New System.Drawing.Size(246, 20)
        Me.chkControlLayoutMatchesDisplay.Text = "Control screen layout matches display"
        '
        'chkSaveWindowState
        '
        Me.chkSaveWindowState.Location = New System.Drawing.Point(10, 126)
        Me.chkSaveWindowState.Name = "chkSaveWindowState"
        Me.chkSaveWindowState.Size = New System.Drawing.Size(126, 20)
        Me.chkSaveWindowState.Text = "Save window state"
        '
        'chkSetDisplayPosition
        '
        Me.chkSetDisplayPosition.Location = New System.Drawing.Point(10, 158)
        Me.chkSetDisplayPosition.Name = "chkSetDisplayPosition"
        Me.chkSetDisplayPosition.Size = New System.Drawing.Size(150, 20)
        Me.chkSetDisplayPosition.Text = "Set display position:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(28, 188)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "X:"
        '
        'nudDisplayX
        '
        Me.nudDisplayX.Location = New System.Drawing.Point(75, 186)
        Me.nudDisplayX.Maximum = 10000
        Me.nudDisplayX.Minimum = -10000
        Me.nudDisplayX.Name = "nudDisplayX"
        Me.nudDisplayX.Size = New System.Drawing.Size(70, 20)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(165, 188)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Y:"
        '
        'nudDisplayY
        '
        Me.nudDisplayY.Location = New System.Drawing.Point(210, 186)
        Me.nudDisplayY.Maximum = 10000
        Me.nudDisplayY.Minimum = -10000
        Me.nudDisplayY.Name = "nudDisplayY"
        Me.nudDisplayY.Size = New System.Drawing.Size(70, 20)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(28, 216)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Width:"
        '
        'nudDisplayWidth
        '
        Me.nudDisplayWidth.Location = New System.Drawing.Point(75, 214)
        Me.nudDisplayWidth.Maximum = 10000
        Me.nudDisplayWidth.Minimum = -10000
        Me.nudDisplayWidth.Name = "nudDisplayWidth"
        Me.nudDisplayWidth.Size = New System.Drawing.Size(70, 20)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(165, 216)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Height:"
        '
        'nudDisplayHeight
        '
        Me.nudDisplayHeight.Location = New System.Drawing.Point(210, 214)
        Me.nudDisplayHeight.Maximum = 10000
        Me.nudDisplayHeight.Minimum = -10000
        Me.nudDisplayHeight.Name = "nudDisplayHeight"
        Me.nudDisplayHeight.Size = New System.Drawing.Size(70, 20)
        '
        'btnResetDisplayPosition
        '
        Me.btnResetDisplayPosition.Location = New System.Drawing.Point(300, 211)
        Me.btnResetDisplayPosition.Name = "btnResetDisplayPosition"
        Me.btnResetDisplayPosition.Size = New System.Drawing.Size(110, 25)
        Me.btnResetDisplayPosition.Text = "Reset Position"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 256)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Buzz in round:"
        '
        'lblBuzzInTeamCount
        '
        Me.lblBuzzInTeamCount.AutoSize = True
        Me.lblBuzzInTeamCount.Location = New System.Drawing.Point(28, 282)
        Me.lblBuzzInTeamCount.Name = "lblBuzzInTeamCount"
        Me.lblBuzzInTeamCount.Text = "Teams listed:"
        '
        'nudBuzzInTeamCount
        '
        Me.nudBuzzInTeamCount.Location = New System.Drawing.Point(175, 280)
        Me.nudBuzzInTeamCount.Maximum = 100
        Me.nudBuzzInTeamCount.Minimum = 1
        Me.nudBuzzInTeamCount.Name = "nudBuzzInTeamCount"
        Me.nudBuzzInTeamCount.Size = New System.Drawing.Size(60, 20)
        '
        'lblBuzzInTeamNameFont
        '
        Me.lblBuzzInTeamNameFont.AutoSize = True
        Me.lblBuzzInTeamNameFont.Location = New System.Drawing.Point(28, 310)
        Me.lblBuzzInTeamNameFont.Name = "lblBuzzInTeamNameFont"
        Me.lblBuzzInTeamNameFont.Text = "Team name font:"
        '
        'txtBuzzInTeamNameFont
        '
        Me.txtBuzzInTeamNameFont.Location = New System.Drawing.Point(175, 307)
        Me.txtBuzzInTeamNameFont.Name = "txtBuzzInTeamNameFont"
        Me.txtBuzzInTeamNameFont.ReadOnly = True
        Me.txtBuzzInTeamNameFont.Size = New System.Drawing.Size(220, 20)
        '
        'btnBuzzInTeamNameFont
        '
        Me.btnBuzzInTeamNameFont.Location = New System.Drawing.Point(400, 305)
        Me.btnBuzzInTeamNameFont.Name = "btnBuzzInTeamNameFont"
        Me.btnBuzzInTeamNameFont.Size = New System.Drawing.Size(65, 25)
        Me.btnBuzzInTeamNameFont.Text = "Font..."
        '
        'psBuzzingAllowedPicture
        '
        Me.psBuzzingAllowedPicture.LabelText = "Buzzing allowed picture"
        Me.psBuzzingAllowedPicture.LabelWidth = 147
        Me.psBuzzingAllowedPicture.Location = New System.Drawing.Point(28, 338)
        Me.psBuzzingAllowedPicture.Name = "psBuzzingAllowedPicture"
        Me.psBuzzingAllowedPicture.Size = New System.Drawing.Size(700, 26)
        '
        'ofdTeams
        '
        '
        'sfdTeams
        '
        '
        'FontDialog1
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintForm1
        '
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(760, 560)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.tcOptions, Me.btnPrintForm, Me.btnOk, _
            Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options - Team Scoreboard"
        CType(Me.dgvTeams, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tcOptions As System.Windows.Forms.TabControl
    Friend WithEvents tpKey As System.Windows.Forms.TabPage
    Friend WithEvents tpColor As System.Windows.Forms.TabPage
    Friend WithEvents tpTeam As System.Windows.Forms.TabPage
    Friend WithEvents tpSound As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ksBuzzer As MD.Options.KeySelect
    Friend WithEvents ksGameClockSwitch As MD.Options.KeySelect
    Friend WithEvents ksResetPeriodClock As MD.Options.KeySelect
    Friend WithEvents ksNewGame As MD.Options.KeySelect
    Friend WithEvents ksScoreChange1 As MD.Options.KeySelect
    Friend WithEvents btnResetKeys As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents csPeriodTime As MD.Options.ColorSelect
    Friend WithEvents csText As MD.Options.ColorSelect
    Friend WithEvents csScores As MD.Options.ColorSelect
    Friend WithEvents csNumberBackground As MD.Options.ColorSelect
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents udSelectedThickness As System.Windows.Forms.NumericUpDown
    Friend WithEvents csSelectedElement As MD.Options.ColorSelect
    Friend WithEvents csFormBackground As MD.Options.ColorSelect
    Friend WithEvents btnResetColors As System.Windows.Forms.Button
    Friend WithEvents psTeamPicture As MD.Options.PictureSelect
    Friend WithEvents ssEndOfPeriod As MD.Options.SoundSelect
    Friend WithEvents ssBuzzer As MD.Options.SoundSelect
    Friend WithEvents ksStartStopPeriodClock As MD.Options.KeySelect
    Friend WithEvents ksClear As MD.Options.KeySelect
    Friend WithEvents ksHorn As MD.Options.KeySelect
    Friend WithEvents ssHorn As MD.Options.SoundSelect
    Friend WithEvents tpOther As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tsPeriodLength As MD.Options.TimeSelect
    Friend WithEvents chkShowControlScreen As System.Windows.Forms.CheckBox
    Friend WithEvents dsDigitType As MD.Options.DigitTypeSelect
    Friend WithEvents tpTeamDisplay As System.Windows.Forms.TabPage
    Friend WithEvents dgvTeams As System.Windows.Forms.DataGridView
    Friend WithEvents gbTeamPictureLocation As System.Windows.Forms.GroupBox
    Friend WithEvents optTeamPictureLocationRight As System.Windows.Forms.RadioButton
    Friend WithEvents optTeamPictureLocationLeft As System.Windows.Forms.RadioButton
    Friend WithEvents optTeamPictureLocationNone As System.Windows.Forms.RadioButton
    Friend WithEvents gbTeamNameLocation As System.Windows.Forms.GroupBox
    Friend WithEvents optTeamNameLocationBelow As System.Windows.Forms.RadioButton
    Friend WithEvents optTeamNameLocationAbove As System.Windows.Forms.RadioButton
    Friend WithEvents optTeamNameLocationNone As System.Windows.Forms.RadioButton
    Friend WithEvents gbScoreProperties As System.Windows.Forms.GroupBox
    Friend WithEvents nudScoreDigitsWide As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudScoreDigitSpacing As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudScorePaddingV As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudScorePaddingH As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnTeamsSave As System.Windows.Forms.Button
    Friend WithEvents btnTeamsOpen As System.Windows.Forms.Button
    Friend WithEvents lblTeamsFileDisplay As System.Windows.Forms.Label
    Friend WithEvents lblTeamsFileLabel As System.Windows.Forms.Label
    Friend WithEvents btnTeamsSaveAs As System.Windows.Forms.Button
    Friend WithEvents ofdTeams As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sfdTeams As System.Windows.Forms.SaveFileDialog
    Friend WithEvents gbClockLocation As System.Windows.Forms.GroupBox
    Friend WithEvents optClockLocationBelow As System.Windows.Forms.RadioButton
    Friend WithEvents optClockLocationAbove As System.Windows.Forms.RadioButton
    Friend WithEvents optClockLocationNone As System.Windows.Forms.RadioButton
    Friend WithEvents dirClockDirection As MD.Options.ClockDirectionSelect
    Friend WithEvents btnTeamsMoveUp As System.Windows.Forms.Button
    Friend WithEvents btnTeamsMoveDown As System.Windows.Forms.Button
    Friend WithEvents chkControlLayoutMatchesDisplay As System.Windows.Forms.CheckBox
End Class
End Namespace
