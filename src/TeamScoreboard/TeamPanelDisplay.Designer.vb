Namespace TeamScoreboard
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TeamPanelDisplay
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.lednScore = New MD.LED.LEDNumber
        Me.picPicture = New System.Windows.Forms.PictureBox
        Me.lblName = New System.Windows.Forms.Label
        Me.lblNameTest = New System.Windows.Forms.Label
        CType(Me.picPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lednScore
        '
        Me.lednScore.BackColor = System.Drawing.Color.Black
        Me.lednScore.DigitType = MD.LED.LEDTypeEnum.[Segments]
        Me.lednScore.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednScore.FontSize = 100
        Me.lednScore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lednScore.Location = New System.Drawing.Point(3, 16)
        Me.lednScore.MaxValue = CType(9, Long)
        Me.lednScore.Name = "lednScore"
        Me.lednScore.PaddingHoriz = 5
        Me.lednScore.PaddingVertical = 5
        Me.lednScore.Size = New System.Drawing.Size(66, 110)
        Me.lednScore.Spacing = 10
        Me.lednScore.TabIndex = 0
        Me.lednScore.Text = "8"
        '
        'picPicture
        '
        Me.picPicture.BackColor = System.Drawing.Color.Transparent
        Me.picPicture.Location = New System.Drawing.Point(75, 16)
        Me.picPicture.Name = "picPicture"
        Me.picPicture.Size = New System.Drawing.Size(109, 110)
        Me.picPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPicture.TabIndex = 1
        Me.picPicture.TabStop = False
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.BackColor = System.Drawing.Color.Transparent
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(69, 77)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(159, 31)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "Team group"
        Me.lblName.UseMnemonic = False
        '
        'lblNameTest
        '
        Me.lblNameTest.AutoSize = True
        Me.lblNameTest.BackColor = System.Drawing.Color.Transparent
        Me.lblNameTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameTest.Location = New System.Drawing.Point(69, 116)
        Me.lblNameTest.Name = "lblNameTest"
        Me.lblNameTest.Size = New System.Drawing.Size(159, 31)
        Me.lblNameTest.TabIndex = 3
        Me.lblNameTest.Text = "Team group"
        Me.lblNameTest.UseMnemonic = False
        Me.lblNameTest.Visible = False
        '
        'TeamPanelDisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblNameTest)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.picPicture)
        Me.Controls.Add(Me.lednScore)
        Me.DoubleBuffered = True
        Me.Name = "TeamPanelDisplay"
        Me.Size = New System.Drawing.Size(207, 147)
        CType(Me.picPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lednScore As MD.LED.LEDNumber
    Friend WithEvents picPicture As System.Windows.Forms.PictureBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblNameTest As System.Windows.Forms.Label

End Class
End Namespace
