Namespace TeamScoreboard
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScoreboard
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
        Me.components = New System.ComponentModel.Container()
        Me.shpInner = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.shpOuter = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.MyHighlight = New GALRARIX.Common.Highlight()
        Me.lblScoreboardTitle = New System.Windows.Forms.Label()
        Me.picScoreboardPicture = New System.Windows.Forms.PictureBox()
        Me.pnlClock = New System.Windows.Forms.Panel()
        Me.lblTimeout = New System.Windows.Forms.Label()
        Me.ledtPeriodTime = New GALRARIX.LED.LEDTime()
        Me.pnlTeamArea = New System.Windows.Forms.Panel()
        Me.lblNoTeams = New System.Windows.Forms.LinkLabel()
        Me.lblBuzzIn = New System.Windows.Forms.Label()
        Me.picBuzzingAllowed = New System.Windows.Forms.PictureBox()
        Me.tlpTeams = New TeamScoreboard.TeamTableLayoutPanel()
        Me.tmrTimeOfDay = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSortAnimation = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picScoreboardPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlClock.SuspendLayout()
        Me.pnlTeamArea.SuspendLayout()
        CType(Me.picBuzzingAllowed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'shpInner
        '
        Me.shpInner.BorderColor = System.Drawing.Color.White
        Me.shpInner.BorderWidth = 7
        Me.shpInner.CornerRadius = 15
        Me.shpInner.Location = New System.Drawing.Point(295, 14)
        Me.shpInner.Name = "shpInner"
        Me.shpInner.SelectionColor = System.Drawing.Color.Transparent
        Me.shpInner.Size = New System.Drawing.Size(360, 110)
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
        'MyHighlight
        '
        Me.MyHighlight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MyHighlight.HideHighlight = False
        Me.MyHighlight.Location = New System.Drawing.Point(52, 123)
        Me.MyHighlight.Name = "MyHighlight"
        Me.MyHighlight.Size = New System.Drawing.Size(47, 33)
        Me.MyHighlight.TabIndex = 1
        Me.MyHighlight.TabStop = False
        Me.MyHighlight.Thickness = 10
        Me.MyHighlight.ThicknessProportion = 1.0!
        '
        'lblScoreboardTitle
        '
        Me.lblScoreboardTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblScoreboardTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreboardTitle.ForeColor = System.Drawing.Color.White
        Me.lblScoreboardTitle.Location = New System.Drawing.Point(24, 35)
        Me.lblScoreboardTitle.Name = "lblScoreboardTitle"
        Me.lblScoreboardTitle.Size = New System.Drawing.Size(126, 88)
        Me.lblScoreboardTitle.TabIndex = 2
        Me.lblScoreboardTitle.Text = "Scoreboard Title"
        Me.lblScoreboardTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblScoreboardTitle.UseMnemonic = False
        Me.lblScoreboardTitle.Visible = False
        '
        'picScoreboardPicture
        '
        Me.picScoreboardPicture.BackColor = System.Drawing.Color.Transparent
        Me.picScoreboardPicture.Location = New System.Drawing.Point(818, 34)
        Me.picScoreboardPicture.Name = "picScoreboardPicture"
        Me.picScoreboardPicture.Size = New System.Drawing.Size(100, 50)
        Me.picScoreboardPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picScoreboardPicture.TabIndex = 3
        Me.picScoreboardPicture.TabStop = False
        Me.picScoreboardPicture.Visible = False
        '
        'pnlClock
        '
        Me.pnlClock.BackColor = System.Drawing.Color.Transparent
        Me.pnlClock.Controls.Add(Me.lblTimeout)
        Me.pnlClock.Controls.Add(Me.ledtPeriodTime)
        Me.pnlClock.Location = New System.Drawing.Point(304, 23)
        Me.pnlClock.Name = "pnlClock"
        Me.pnlClock.Size = New System.Drawing.Size(342, 93)
        Me.pnlClock.TabIndex = 4
        '
        'lblTimeout
        '
        Me.lblTimeout.BackColor = System.Drawing.Color.Black
        Me.lblTimeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblTimeout.ForeColor = System.Drawing.Color.Red
        Me.lblTimeout.Location = New System.Drawing.Point(4, 4)
        Me.lblTimeout.Name = "lblTimeout"
        Me.lblTimeout.Size = New System.Drawing.Size(50, 40)
        Me.lblTimeout.TabIndex = 1
        Me.lblTimeout.Text = "TO"
        Me.lblTimeout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTimeout.Visible = False
        '
        'ledtPeriodTime
        '
        Me.ledtPeriodTime.BackColor = System.Drawing.Color.Black
        Me.ledtPeriodTime.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.ledtPeriodTime.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledtPeriodTime.FontSize = 70
        Me.ledtPeriodTime.ForeColor = System.Drawing.Color.Yellow
        Me.ledtPeriodTime.Location = New System.Drawing.Point(63, 4)
        Me.ledtPeriodTime.Name = "ledtPeriodTime"
        Me.ledtPeriodTime.PaddingHoriz = 8
        Me.ledtPeriodTime.PaddingSeparator = 8
        Me.ledtPeriodTime.PaddingVertical = 8
        Me.ledtPeriodTime.Parts = New Long(1) {99, 99}
        Me.ledtPeriodTime.SeparatorColor = System.Drawing.Color.Yellow
        Me.ledtPeriodTime.ShowSeparators = True
        Me.ledtPeriodTime.Size = New System.Drawing.Size(216, 86)
        Me.ledtPeriodTime.Spacing = 10
        Me.ledtPeriodTime.TabIndex = 0
        Me.ledtPeriodTime.TabStop = False
        Me.ledtPeriodTime.Text = "20:00"
        Me.ledtPeriodTime.TextMode = GALRARIX.LED.LEDTime.TextModeEnum.Interpreted
        '
        'pnlTeamArea
        '
        Me.pnlTeamArea.BackColor = System.Drawing.Color.Transparent
        Me.pnlTeamArea.Controls.Add(Me.lblNoTeams)
        Me.pnlTeamArea.Controls.Add(Me.lblBuzzIn)
        Me.pnlTeamArea.Controls.Add(Me.picBuzzingAllowed)
        Me.pnlTeamArea.Controls.Add(Me.tlpTeams)
        Me.pnlTeamArea.Location = New System.Drawing.Point(23, 150)
        Me.pnlTeamArea.Name = "pnlTeamArea"
        Me.pnlTeamArea.Size = New System.Drawing.Size(906, 360)
        Me.pnlTeamArea.TabIndex = 5
        '
        'lblNoTeams
        '
        Me.lblNoTeams.AutoSize = True
        Me.lblNoTeams.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblNoTeams.ForeColor = System.Drawing.Color.White
        Me.lblNoTeams.LinkArea = New System.Windows.Forms.LinkArea(35, 10)
        Me.lblNoTeams.LinkColor = System.Drawing.Color.White
        Me.lblNoTeams.Location = New System.Drawing.Point(215, 146)
        Me.lblNoTeams.Name = "lblNoTeams"
        Me.lblNoTeams.Size = New System.Drawing.Size(476, 68)
        Me.lblNoTeams.TabIndex = 0
        Me.lblNoTeams.TabStop = True
        Me.lblNoTeams.Text = "You haven't set up any teams yet." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Add Now... (press F2 or click Options)"
        Me.lblNoTeams.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblNoTeams.UseCompatibleTextRendering = True
        Me.lblNoTeams.UseMnemonic = False
        Me.lblNoTeams.Visible = False
        '
        'lblBuzzIn
        '
        Me.lblBuzzIn.BackColor = System.Drawing.Color.Transparent
        Me.lblBuzzIn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBuzzIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuzzIn.ForeColor = System.Drawing.Color.Yellow
        Me.lblBuzzIn.Location = New System.Drawing.Point(0, 0)
        Me.lblBuzzIn.Name = "lblBuzzIn"
        Me.lblBuzzIn.Size = New System.Drawing.Size(906, 360)
        Me.lblBuzzIn.TabIndex = 1
        Me.lblBuzzIn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBuzzIn.UseMnemonic = False
        Me.lblBuzzIn.Visible = False
        '
        'picBuzzingAllowed
        '
        Me.picBuzzingAllowed.BackColor = System.Drawing.Color.Transparent
        Me.picBuzzingAllowed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBuzzingAllowed.Location = New System.Drawing.Point(0, 0)
        Me.picBuzzingAllowed.Name = "picBuzzingAllowed"
        Me.picBuzzingAllowed.Size = New System.Drawing.Size(906, 360)
        Me.picBuzzingAllowed.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBuzzingAllowed.TabIndex = 2
        Me.picBuzzingAllowed.TabStop = False
        Me.picBuzzingAllowed.Visible = False
        '
        'tlpTeams
        '
        Me.tlpTeams.BackColor = System.Drawing.Color.Transparent
        Me.tlpTeams.ColumnCount = 1
        Me.tlpTeams.Location = New System.Drawing.Point(0, 0)
        Me.tlpTeams.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpTeams.Name = "tlpTeams"
        Me.tlpTeams.RowCount = 1
        Me.tlpTeams.Size = New System.Drawing.Size(906, 360)
        Me.tlpTeams.TabIndex = 3
        '
        'tmrTimeOfDay
        '
        Me.tmrTimeOfDay.Interval = 1000
        '
        'tmrSortAnimation
        '
        Me.tmrSortAnimation.Interval = 33
        '
        'frmScoreboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(952, 532)
        Me.Controls.Add(Me.MyHighlight)
        Me.Controls.Add(Me.lblScoreboardTitle)
        Me.Controls.Add(Me.picScoreboardPicture)
        Me.Controls.Add(Me.pnlClock)
        Me.Controls.Add(Me.pnlTeamArea)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "frmScoreboard"
        Me.Text = "Team Scoreboard"
        CType(Me.picScoreboardPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlClock.ResumeLayout(False)
        Me.pnlTeamArea.ResumeLayout(False)
        Me.pnlTeamArea.PerformLayout()
        CType(Me.picBuzzingAllowed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents shpInner As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents shpOuter As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents MyHighlight As GALRARIX.Common.Highlight
    Friend WithEvents lblScoreboardTitle As System.Windows.Forms.Label
    Friend WithEvents picScoreboardPicture As System.Windows.Forms.PictureBox
    Friend WithEvents pnlClock As System.Windows.Forms.Panel
    Friend WithEvents lblTimeout As System.Windows.Forms.Label
    Friend WithEvents ledtPeriodTime As GALRARIX.LED.LEDTime
    Friend WithEvents pnlTeamArea As System.Windows.Forms.Panel
    Friend WithEvents lblNoTeams As System.Windows.Forms.LinkLabel
    Friend WithEvents lblBuzzIn As System.Windows.Forms.Label
    Friend WithEvents picBuzzingAllowed As System.Windows.Forms.PictureBox
    Friend WithEvents tlpTeams As TeamScoreboard.TeamTableLayoutPanel
    Friend WithEvents tmrTimeOfDay As System.Windows.Forms.Timer
    Friend WithEvents tmrSortAnimation As System.Windows.Forms.Timer
End Class
End Namespace
