Namespace TeamScoreboard
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmController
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmController))
        Me.shpInner = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.shpOuter = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.lblCreatedBy = New System.Windows.Forms.Label()
        Me.MyHighlight = New GALRARIX.Common.Highlight()
        Me.pnlTeamArea = New System.Windows.Forms.Panel()
        Me.lblNoTeams = New System.Windows.Forms.LinkLabel()
        Me.btnSort = New System.Windows.Forms.Button()
        Me.pnlClock = New System.Windows.Forms.Panel()
        Me.lblTimeout = New System.Windows.Forms.Label()
        Me.btnTimeout = New System.Windows.Forms.Button()
        Me.btnClockSwitch = New System.Windows.Forms.Button()
        Me.ledtPeriodTime = New GALRARIX.LED.LEDTime()
        Me.btnSetTime = New System.Windows.Forms.Button()
        Me.tsPeriodTime = New GALRARIX.Options.TimeSelect()
        Me.btnResetClock = New System.Windows.Forms.Button()
        Me.btnStartStopPeriodClock = New System.Windows.Forms.Button()
        Me.btnNewGame = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnOptions = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnBuzzer = New System.Windows.Forms.Button()
        Me.btnHorn = New System.Windows.Forms.Button()
        Me.picScoreboardPicture = New System.Windows.Forms.PictureBox()
        Me.lblScoreboardTitle = New System.Windows.Forms.Label()
        Me.btnStopBuzzing = New System.Windows.Forms.Button()
        Me.btnStartBuzzing = New System.Windows.Forms.Button()
        Me.btnDisplayScores = New System.Windows.Forms.Button()
        Me.lblScoreMode = New System.Windows.Forms.Label()
        Me.btnNextTeamScore = New System.Windows.Forms.Button()
        Me.pnlTeamArea.SuspendLayout()
        Me.pnlClock.SuspendLayout()
        CType(Me.picScoreboardPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'shpInner
        '
        Me.shpInner.BorderColor = System.Drawing.Color.White
        Me.shpInner.BorderWidth = 7
        Me.shpInner.CornerRadius = 15
        Me.shpInner.Location = New System.Drawing.Point(155, 14)
        Me.shpInner.Name = "shpInner"
        Me.shpInner.SelectionColor = System.Drawing.Color.Transparent
        Me.shpInner.Size = New System.Drawing.Size(641, 110)
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpInner, Me.shpOuter})
        Me.ShapeContainer1.Size = New System.Drawing.Size(952, 532)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'shpOuter
        '
        Me.shpOuter.BorderColor = System.Drawing.Color.White
        Me.shpOuter.BorderWidth = 7
        Me.shpOuter.Location = New System.Drawing.Point(15, 14)
        Me.shpOuter.Name = "shpOuter"
        Me.shpOuter.SelectionColor = System.Drawing.Color.Transparent
        Me.shpOuter.Size = New System.Drawing.Size(922, 505)
        '
        'lblCreatedBy
        '
        Me.lblCreatedBy.AutoSize = True
        Me.lblCreatedBy.BackColor = System.Drawing.Color.Transparent
        Me.lblCreatedBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblCreatedBy.ForeColor = System.Drawing.Color.White
        Me.lblCreatedBy.Location = New System.Drawing.Point(364, 138)
        Me.lblCreatedBy.Name = "lblCreatedBy"
        Me.lblCreatedBy.Size = New System.Drawing.Size(200, 18)
        Me.lblCreatedBy.TabIndex = 26
        Me.lblCreatedBy.Text = "www.vendor-site.example"
        Me.lblCreatedBy.UseMnemonic = False
        '
        'MyHighlight
        '
        Me.MyHighlight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MyHighlight.HideHighlight = False
        Me.MyHighlight.Location = New System.Drawing.Point(52, 123)
        Me.MyHighlight.Name = "MyHighlight"
        Me.MyHighlight.Size = New System.Drawing.Size(47, 33)
        Me.MyHighlight.TabIndex = 15
        Me.MyHighlight.TabStop = False
        Me.MyHighlight.Thickness = 0
        Me.MyHighlight.ThicknessProportion = 1.0!
        '
        'pnlTeamArea
        '
        Me.pnlTeamArea.BackColor = System.Drawing.Color.Transparent
        Me.pnlTeamArea.Controls.Add(Me.lblNoTeams)
        Me.pnlTeamArea.Location = New System.Drawing.Point(23, 189)
        Me.pnlTeamArea.Name = "pnlTeamArea"
        Me.pnlTeamArea.Size = New System.Drawing.Size(906, 209)
        Me.pnlTeamArea.TabIndex = 58
        '
        'lblNoTeams
        '
        Me.lblNoTeams.AutoSize = True
        Me.lblNoTeams.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblNoTeams.ForeColor = System.Drawing.Color.White
        Me.lblNoTeams.LinkArea = New System.Windows.Forms.LinkArea(35, 10)
        Me.lblNoTeams.LinkColor = System.Drawing.Color.White
        Me.lblNoTeams.Location = New System.Drawing.Point(215, 67)
        Me.lblNoTeams.Name = "lblNoTeams"
        Me.lblNoTeams.Size = New System.Drawing.Size(476, 68)
        Me.lblNoTeams.TabIndex = 4
        Me.lblNoTeams.TabStop = True
        Me.lblNoTeams.Text = "You haven't set up any teams yet." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Add Now... (press F2 or click Options)"
        Me.lblNoTeams.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblNoTeams.UseCompatibleTextRendering = True
        Me.lblNoTeams.UseMnemonic = False
        Me.lblNoTeams.Visible = False
        '
        'btnSort
        '
        Me.btnSort.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnSort.Location = New System.Drawing.Point(23, 439)
        Me.btnSort.Name = "btnSort"
        Me.btnSort.Size = New System.Drawing.Size(130, 34)
        Me.btnSort.TabIndex = 59
        Me.btnSort.TabStop = False
        Me.btnSort.Text = "Sort"
        Me.btnSort.UseVisualStyleBackColor = True
        '
        'pnlClock
        '
        Me.pnlClock.BackColor = System.Drawing.Color.Transparent
        Me.pnlClock.Controls.Add(Me.lblTimeout)
        Me.pnlClock.Controls.Add(Me.btnTimeout)
        Me.pnlClock.Controls.Add(Me.btnClockSwitch)
        Me.pnlClock.Controls.Add(Me.ledtPeriodTime)
        Me.pnlClock.Controls.Add(Me.btnSetTime)
        Me.pnlClock.Controls.Add(Me.tsPeriodTime)
        Me.pnlClock.Controls.Add(Me.btnResetClock)
        Me.pnlClock.Controls.Add(Me.btnStartStopPeriodClock)
        Me.pnlClock.Location = New System.Drawing.Point(164, 23)
        Me.pnlClock.Name = "pnlClock"
        Me.pnlClock.Size = New System.Drawing.Size(624, 93)
        Me.pnlClock.TabIndex = 60
        '
        'lblTimeout
        '
        Me.lblTimeout.BackColor = System.Drawing.Color.Black
        Me.lblTimeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblTimeout.ForeColor = System.Drawing.Color.Red
        Me.lblTimeout.Location = New System.Drawing.Point(0, 4)
        Me.lblTimeout.Name = "lblTimeout"
        Me.lblTimeout.Size = New System.Drawing.Size(50, 40)
        Me.lblTimeout.TabIndex = 71
        Me.lblTimeout.Text = "TO"
        Me.lblTimeout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTimeout.Visible = False
        '
        'btnTimeout
        '
        Me.btnTimeout.BackColor = System.Drawing.Color.Transparent
        Me.btnTimeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnTimeout.Location = New System.Drawing.Point(56, 4)
        Me.btnTimeout.Name = "btnTimeout"
        Me.btnTimeout.Size = New System.Drawing.Size(105, 40)
        Me.btnTimeout.TabIndex = 64
        Me.btnTimeout.TabStop = False
        Me.btnTimeout.Text = "Timeout"
        Me.btnTimeout.UseVisualStyleBackColor = True
        '
        'btnClockSwitch
        '
        Me.btnClockSwitch.BackColor = System.Drawing.Color.Transparent
        Me.btnClockSwitch.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnClockSwitch.Location = New System.Drawing.Point(537, 4)
        Me.btnClockSwitch.Name = "btnClockSwitch"
        Me.btnClockSwitch.Size = New System.Drawing.Size(83, 86)
        Me.btnClockSwitch.TabIndex = 63
        Me.btnClockSwitch.TabStop = False
        Me.btnClockSwitch.Text = "Game / Clock"
        Me.btnClockSwitch.UseVisualStyleBackColor = True
        '
        'ledtPeriodTime
        '
        Me.ledtPeriodTime.BackColor = System.Drawing.Color.Black
        Me.ledtPeriodTime.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.ledtPeriodTime.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledtPeriodTime.FontSize = 70
        Me.ledtPeriodTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ledtPeriodTime.Location = New System.Drawing.Point(167, 4)
        Me.ledtPeriodTime.Name = "ledtPeriodTime"
        Me.ledtPeriodTime.PaddingHoriz = 8
        Me.ledtPeriodTime.PaddingSeparator = 8
        Me.ledtPeriodTime.PaddingVertical = 8
        Me.ledtPeriodTime.Parts = New Long(1) {99, 99}
        Me.ledtPeriodTime.SeparatorColor = System.Drawing.Color.White
        Me.ledtPeriodTime.ShowSeparators = True
        Me.ledtPeriodTime.Size = New System.Drawing.Size(216, 86)
        Me.ledtPeriodTime.Spacing = 10
        Me.ledtPeriodTime.TabIndex = 58
        Me.ledtPeriodTime.Text = "59:59"
        Me.ledtPeriodTime.TextMode = GALRARIX.LED.LEDTime.TextModeEnum.Interpreted
        '
        'btnSetTime
        '
        Me.btnSetTime.BackColor = System.Drawing.Color.Transparent
        Me.btnSetTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnSetTime.Location = New System.Drawing.Point(98, 50)
        Me.btnSetTime.Name = "btnSetTime"
        Me.btnSetTime.Size = New System.Drawing.Size(63, 40)
        Me.btnSetTime.TabIndex = 62
        Me.btnSetTime.TabStop = False
        Me.btnSetTime.Text = "Set"
        Me.btnSetTime.UseVisualStyleBackColor = True
        '
        'tsPeriodTime
        '
        Me.tsPeriodTime.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.tsPeriodTime.BackColor = System.Drawing.Color.Transparent
        Me.tsPeriodTime.BoxWidthHours = 40
        Me.tsPeriodTime.BoxWidthMinutes = 40
        Me.tsPeriodTime.BoxWidthSeconds = 60
        Me.tsPeriodTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.tsPeriodTime.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.tsPeriodTime.LabelWidth = 0
        Me.tsPeriodTime.Location = New System.Drawing.Point(0, 59)
        Me.tsPeriodTime.MaxHours = CType(0, Long)
        Me.tsPeriodTime.MaxMinutes = CType(99, Long)
        Me.tsPeriodTime.MaxSeconds = New Decimal(New Integer() {599, 0, 0, 65536})
        Me.tsPeriodTime.Name = "tsPeriodTime"
        Me.tsPeriodTime.SecondsDecimals = 1
        Me.tsPeriodTime.Size = New System.Drawing.Size(112, 23)
        Me.tsPeriodTime.TabIndex = 61
        Me.tsPeriodTime.TabStop = False
        Me.tsPeriodTime.Time = System.TimeSpan.Parse("00:00:00")
        Me.tsPeriodTime.TimeFont = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.tsPeriodTime.TimeLabel = ""
        '
        'btnResetClock
        '
        Me.btnResetClock.BackColor = System.Drawing.Color.Transparent
        Me.btnResetClock.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnResetClock.Location = New System.Drawing.Point(389, 50)
        Me.btnResetClock.Name = "btnResetClock"
        Me.btnResetClock.Size = New System.Drawing.Size(142, 40)
        Me.btnResetClock.TabIndex = 60
        Me.btnResetClock.TabStop = False
        Me.btnResetClock.Text = "Reset"
        Me.btnResetClock.UseVisualStyleBackColor = True
        '
        'btnStartStopPeriodClock
        '
        Me.btnStartStopPeriodClock.BackColor = System.Drawing.Color.Transparent
        Me.btnStartStopPeriodClock.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnStartStopPeriodClock.Location = New System.Drawing.Point(389, 4)
        Me.btnStartStopPeriodClock.Name = "btnStartStopPeriodClock"
        Me.btnStartStopPeriodClock.Size = New System.Drawing.Size(142, 40)
        Me.btnStartStopPeriodClock.TabIndex = 59
        Me.btnStartStopPeriodClock.TabStop = False
        Me.btnStartStopPeriodClock.Text = "Start / Stop"
        Me.btnStartStopPeriodClock.UseVisualStyleBackColor = True
        '
        'btnNewGame
        '
        Me.btnNewGame.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnNewGame.Location = New System.Drawing.Point(159, 439)
        Me.btnNewGame.Name = "btnNewGame"
        Me.btnNewGame.Size = New System.Drawing.Size(130, 34)
        Me.btnNewGame.TabIndex = 61
        Me.btnNewGame.TabStop = False
        Me.btnNewGame.Text = "New Game"
        Me.btnNewGame.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(797, 477)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(130, 34)
        Me.btnExit.TabIndex = 62
        Me.btnExit.TabStop = False
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnOptions
        '
        Me.btnOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnOptions.Location = New System.Drawing.Point(661, 477)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(130, 34)
        Me.btnOptions.TabIndex = 64
        Me.btnOptions.TabStop = False
        Me.btnOptions.Text = "Options"
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(525, 477)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(130, 34)
        Me.btnHelp.TabIndex = 63
        Me.btnHelp.TabStop = False
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnBuzzer
        '
        Me.btnBuzzer.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnBuzzer.Location = New System.Drawing.Point(661, 439)
        Me.btnBuzzer.Name = "btnBuzzer"
        Me.btnBuzzer.Size = New System.Drawing.Size(130, 34)
        Me.btnBuzzer.TabIndex = 65
        Me.btnBuzzer.TabStop = False
        Me.btnBuzzer.Text = "Buzzer"
        Me.btnBuzzer.UseVisualStyleBackColor = True
        '
        'btnHorn
        '
        Me.btnHorn.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnHorn.Location = New System.Drawing.Point(797, 439)
        Me.btnHorn.Name = "btnHorn"
        Me.btnHorn.Size = New System.Drawing.Size(130, 34)
        Me.btnHorn.TabIndex = 66
        Me.btnHorn.TabStop = False
        Me.btnHorn.Text = "Horn"
        Me.btnHorn.UseVisualStyleBackColor = True
        '
        'picScoreboardPicture
        '
        Me.picScoreboardPicture.BackColor = System.Drawing.Color.Transparent
        Me.picScoreboardPicture.Location = New System.Drawing.Point(818, 34)
        Me.picScoreboardPicture.Name = "picScoreboardPicture"
        Me.picScoreboardPicture.Size = New System.Drawing.Size(100, 50)
        Me.picScoreboardPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picScoreboardPicture.TabIndex = 76
        Me.picScoreboardPicture.TabStop = False
        Me.picScoreboardPicture.Visible = False
        '
        'lblScoreboardTitle
        '
        Me.lblScoreboardTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblScoreboardTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreboardTitle.ForeColor = System.Drawing.Color.White
        Me.lblScoreboardTitle.Location = New System.Drawing.Point(24, 35)
        Me.lblScoreboardTitle.Name = "lblScoreboardTitle"
        Me.lblScoreboardTitle.Size = New System.Drawing.Size(126, 88)
        Me.lblScoreboardTitle.TabIndex = 75
        Me.lblScoreboardTitle.Text = "Scoreboard Title"
        Me.lblScoreboardTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblScoreboardTitle.Visible = False
        '
        'btnStopBuzzing
        '
        Me.btnStopBuzzing.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnStopBuzzing.Location = New System.Drawing.Point(159, 477)
        Me.btnStopBuzzing.Name = "btnStopBuzzing"
        Me.btnStopBuzzing.Size = New System.Drawing.Size(130, 34)
        Me.btnStopBuzzing.TabIndex = 79
        Me.btnStopBuzzing.TabStop = False
        Me.btnStopBuzzing.Text = "Stop Buzzing"
        Me.btnStopBuzzing.UseVisualStyleBackColor = True
        '
        'btnStartBuzzing
        '
        Me.btnStartBuzzing.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnStartBuzzing.Location = New System.Drawing.Point(23, 477)
        Me.btnStartBuzzing.Name = "btnStartBuzzing"
        Me.btnStartBuzzing.Size = New System.Drawing.Size(130, 34)
        Me.btnStartBuzzing.TabIndex = 78
        Me.btnStartBuzzing.TabStop = False
        Me.btnStartBuzzing.Text = "Start Buzzing"
        Me.btnStartBuzzing.UseVisualStyleBackColor = True
        '
        'btnDisplayScores
        '
        Me.btnDisplayScores.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnDisplayScores.Location = New System.Drawing.Point(295, 477)
        Me.btnDisplayScores.Name = "btnDisplayScores"
        Me.btnDisplayScores.Size = New System.Drawing.Size(130, 34)
        Me.btnDisplayScores.TabIndex = 77
        Me.btnDisplayScores.TabStop = False
        Me.btnDisplayScores.Text = "Display Scores"
        Me.btnDisplayScores.UseVisualStyleBackColor = True
        '
        'lblScoreMode
        '
        Me.lblScoreMode.BackColor = System.Drawing.Color.Transparent
        Me.lblScoreMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreMode.ForeColor = System.Drawing.Color.White
        Me.lblScoreMode.Location = New System.Drawing.Point(23, 401)
        Me.lblScoreMode.Name = "lblScoreMode"
        Me.lblScoreMode.Size = New System.Drawing.Size(904, 35)
        Me.lblScoreMode.TabIndex = 80
        Me.lblScoreMode.Text = "Score Mode"
        Me.lblScoreMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNextTeamScore
        '
        Me.btnNextTeamScore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnNextTeamScore.Location = New System.Drawing.Point(295, 439)
        Me.btnNextTeamScore.Name = "btnNextTeamScore"
        Me.btnNextTeamScore.Size = New System.Drawing.Size(130, 34)
        Me.btnNextTeamScore.TabIndex = 81
        Me.btnNextTeamScore.TabStop = False
        Me.btnNextTeamScore.Text = "Next Team Score"
        Me.btnNextTeamScore.UseVisualStyleBackColor = True
        '
        'frmController
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(952, 532)
        Me.Controls.Add(Me.btnNextTeamScore)
        Me.Controls.Add(Me.lblScoreMode)
        Me.Controls.Add(Me.btnStopBuzzing)
        Me.Controls.Add(Me.btnStartBuzzing)
        Me.Controls.Add(Me.btnDisplayScores)
        Me.Controls.Add(Me.picScoreboardPicture)
        Me.Controls.Add(Me.lblScoreboardTitle)
        Me.Controls.Add(Me.btnHorn)
        Me.Controls.Add(Me.btnBuzzer)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnNewGame)
        Me.Controls.Add(Me.btnSort)
        Me.Controls.Add(Me.pnlTeamArea)
        Me.Controls.Add(Me.lblCreatedBy)
        Me.Controls.Add(Me.MyHighlight)
        Me.Controls.Add(Me.pnlClock)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmController"
        Me.Text = "Control Screen - Team Scoreboard"
        Me.pnlTeamArea.ResumeLayout(False)
        Me.pnlTeamArea.PerformLayout()
        Me.pnlClock.ResumeLayout(False)
        CType(Me.picScoreboardPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents shpInner As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents lblCreatedBy As System.Windows.Forms.Label
    Friend WithEvents MyHighlight As GALRARIX.Common.Highlight
    Friend WithEvents shpOuter As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents pnlTeamArea As System.Windows.Forms.Panel
    Friend WithEvents btnSort As System.Windows.Forms.Button
    Friend WithEvents pnlClock As System.Windows.Forms.Panel
    Friend WithEvents btnClockSwitch As System.Windows.Forms.Button
    Friend WithEvents ledtPeriodTime As GALRARIX.LED.LEDTime
    Friend WithEvents btnSetTime As System.Windows.Forms.Button
    Friend WithEvents tsPeriodTime As GALRARIX.Options.TimeSelect
    Friend WithEvents btnResetClock As System.Windows.Forms.Button
    Friend WithEvents btnStartStopPeriodClock As System.Windows.Forms.Button
    Friend WithEvents lblNoTeams As System.Windows.Forms.LinkLabel
    Friend WithEvents btnNewGame As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnBuzzer As System.Windows.Forms.Button
    Friend WithEvents btnHorn As System.Windows.Forms.Button
    Friend WithEvents btnTimeout As System.Windows.Forms.Button
    Friend WithEvents lblTimeout As System.Windows.Forms.Label
    Friend WithEvents picScoreboardPicture As System.Windows.Forms.PictureBox
    Friend WithEvents lblScoreboardTitle As System.Windows.Forms.Label
    Friend WithEvents btnStopBuzzing As System.Windows.Forms.Button
    Friend WithEvents btnStartBuzzing As System.Windows.Forms.Button
    Friend WithEvents btnDisplayScores As System.Windows.Forms.Button
    Friend WithEvents lblScoreMode As System.Windows.Forms.Label
    Friend WithEvents btnNextTeamScore As System.Windows.Forms.Button
End Class
End Namespace
