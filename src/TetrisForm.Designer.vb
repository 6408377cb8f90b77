<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TetrisForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TetrisForm))
        Me.pbMain = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmiFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiNewGame = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPause = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiShowPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPlayMusic = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEffectsOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayerInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHighScores = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbDisplay = New System.Windows.Forms.PictureBox()
        Me.lblLevel = New System.Windows.Forms.Label()
        Me.lblScore = New System.Windows.Forms.Label()
        Me.lblLevelDisplay = New System.Windows.Forms.Label()
        Me.lblScoreDisplay = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblStatusDisplay = New System.Windows.Forms.Label()
        Me.lblLinesDisplay = New System.Windows.Forms.Label()
        Me.lblLines = New System.Windows.Forms.Label()
        Me.lblGameOver = New System.Windows.Forms.Label()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.pbDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbMain
        '
        Me.pbMain.BackColor = System.Drawing.SystemColors.ControlText
        Me.pbMain.Location = New System.Drawing.Point(12, 67)
        Me.pbMain.Name = "pbMain"
        Me.pbMain.Size = New System.Drawing.Size(240, 480)
        Me.pbMain.TabIndex = 0
        Me.pbMain.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(140, 32)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(145, 23)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Falling Things"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile, Me.tsmiOptions, Me.ViewToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(423, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmiFile
        '
        Me.tsmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiNewGame, Me.tsmiPause})
        Me.tsmiFile.Name = "tsmiFile"
        Me.tsmiFile.Size = New System.Drawing.Size(35, 20)
        Me.tsmiFile.Text = "File"
        '
        'tsmiNewGame
        '
        Me.tsmiNewGame.Name = "tsmiNewGame"
        Me.tsmiNewGame.ShortcutKeyDisplayString = "N"
        Me.tsmiNewGame.Size = New System.Drawing.Size(150, 22)
        Me.tsmiNewGame.Text = "New Game"
        '
        'tsmiPause
        '
        Me.tsmiPause.Name = "tsmiPause"
        Me.tsmiPause.ShortcutKeyDisplayString = "P"
        Me.tsmiPause.Size = New System.Drawing.Size(150, 22)
        Me.tsmiPause.Text = "Pause"
        '
        'tsmiOptions
        '
        Me.tsmiOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiShowPreview, Me.tsmiPlayMusic, Me.tsmiEffectsOn, Me.PlayerInToolStripMenuItem})
        Me.tsmiOptions.Name = "tsmiOptions"
        Me.tsmiOptions.Size = New System.Drawing.Size(56, 20)
        Me.tsmiOptions.Text = "Options"
        '
        'tsmiShowPreview
        '
        Me.tsmiShowPreview.Checked = True
        Me.tsmiShowPreview.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiShowPreview.Name = "tsmiShowPreview"
        Me.tsmiShowPreview.ShortcutKeyDisplayString = "S"
        Me.tsmiShowPreview.Size = New System.Drawing.Size(167, 22)
        Me.tsmiShowPreview.Text = "Show Preview"
        '
        'tsmiPlayMusic
        '
        Me.tsmiPlayMusic.Checked = True
        Me.tsmiPlayMusic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiPlayMusic.Name = "tsmiPlayMusic"
        Me.tsmiPlayMusic.ShortcutKeyDisplayString = "M"
        Me.tsmiPlayMusic.Size = New System.Drawing.Size(167, 22)
        Me.tsmiPlayMusic.Text = "Play Music"
        '
        'tsmiEffectsOn
        '
        Me.tsmiEffectsOn.Checked = True
        Me.tsmiEffectsOn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiEffectsOn.Name = "tsmiEffectsOn"
        Me.tsmiEffectsOn.ShortcutKeyDisplayString = "E"
        Me.tsmiEffectsOn.Size = New System.Drawing.Size(167, 22)
        Me.tsmiEffectsOn.Text = "Sounds FX On"
        '
        'PlayerInToolStripMenuItem
        '
        Me.PlayerInToolStripMenuItem.Name = "PlayerInToolStripMenuItem"
        Me.PlayerInToolStripMenuItem.ShortcutKeyDisplayString = "I"
        Me.PlayerInToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.PlayerInToolStripMenuItem.Text = "Player Input..."
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiHighScores})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'tsmiHighScores
        '
        Me.tsmiHighScores.Name = "tsmiHighScores"
        Me.tsmiHighScores.ShortcutKeyDisplayString = "H"
        Me.tsmiHighScores.Size = New System.Drawing.Size(167, 22)
        Me.tsmiHighScores.Text = "High Scores..."
        '
        'pbDisplay
        '
        Me.pbDisplay.BackColor = System.Drawing.SystemColors.ControlText
        Me.pbDisplay.Location = New System.Drawing.Point(267, 67)
        Me.pbDisplay.Name = "pbDisplay"
        Me.pbDisplay.Size = New System.Drawing.Size(144, 96)
        Me.pbDisplay.TabIndex = 3
        Me.pbDisplay.TabStop = False
        '
        'lblLevel
        '
        Me.lblLevel.AutoSize = True
        Me.lblLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevel.Location = New System.Drawing.Point(264, 202)
        Me.lblLevel.Name = "lblLevel"
        Me.lblLevel.Size = New System.Drawing.Size(50, 16)
        Me.lblLevel.TabIndex = 4
        Me.lblLevel.Text = "Level:"
        '
        'lblScore
        '
        Me.lblScore.AutoSize = True
        Me.lblScore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScore.Location = New System.Drawing.Point(264, 228)
        Me.lblScore.Name = "lblScore"
        Me.lblScore.Size = New System.Drawing.Size(53, 16)
        Me.lblScore.TabIndex = 5
        Me.lblScore.Text = "Score:"
        '
        'lblLevelDisplay
        '
        Me.lblLevelDisplay.AutoSize = True
        Me.lblLevelDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevelDisplay.Location = New System.Drawing.Point(335, 202)
        Me.lblLevelDisplay.Name = "lblLevelDisplay"
        Me.lblLevelDisplay.Size = New System.Drawing.Size(16, 16)
        Me.lblLevelDisplay.TabIndex = 6
        Me.lblLevelDisplay.Text = "1"
        Me.lblLevelDisplay.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblScoreDisplay
        '
        Me.lblScoreDisplay.AutoSize = True
        Me.lblScoreDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreDisplay.Location = New System.Drawing.Point(335, 228)
        Me.lblScoreDisplay.Name = "lblScoreDisplay"
        Me.lblScoreDisplay.Size = New System.Drawing.Size(16, 16)
        Me.lblScoreDisplay.TabIndex = 7
        Me.lblScoreDisplay.Text = "0"
        Me.lblScoreDisplay.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(264, 254)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Status:"
        '
        'lblStatusDisplay
        '
        Me.lblStatusDisplay.AutoSize = True
        Me.lblStatusDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusDisplay.Location = New System.Drawing.Point(335, 254)
        Me.lblStatusDisplay.Name = "lblStatusDisplay"
        Me.lblStatusDisplay.Size = New System.Drawing.Size(67, 16)
        Me.lblStatusDisplay.TabIndex = 9
        Me.lblStatusDisplay.Text = "Stopped"
        Me.lblStatusDisplay.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLinesDisplay
        '
        Me.lblLinesDisplay.AutoSize = True
        Me.lblLinesDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinesDisplay.Location = New System.Drawing.Point(335, 176)
        Me.lblLinesDisplay.Name = "lblLinesDisplay"
        Me.lblLinesDisplay.Size = New System.Drawing.Size(16, 16)
        Me.lblLinesDisplay.TabIndex = 11
        Me.lblLinesDisplay.Text = "0"
        Me.lblLinesDisplay.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLines
        '
        Me.lblLines.AutoSize = True
        Me.lblLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLines.Location = New System.Drawing.Point(264, 176)
        Me.lblLines.Name = "lblLines"
        Me.lblLines.Size = New System.Drawing.Size(49, 16)
        Me.lblLines.TabIndex = 10
        Me.lblLines.Text = "Lines:"
        '
        'lblGameOver
        '
        Me.lblGameOver.AutoSize = True
        Me.lblGameOver.BackColor = System.Drawing.Color.Black
        Me.lblGameOver.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGameOver.ForeColor = System.Drawing.Color.White
        Me.lblGameOver.Location = New System.Drawing.Point(12, 274)
        Me.lblGameOver.Name = "lblGameOver"
        Me.lblGameOver.Size = New System.Drawing.Size(230, 42)
        Me.lblGameOver.TabIndex = 12
        Me.lblGameOver.Text = " Game Over"
        Me.lblGameOver.Visible = False
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'TetrisForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(423, 559)
        Me.Controls.Add(Me.lblGameOver)
        Me.Controls.Add(Me.lblLinesDisplay)
        Me.Controls.Add(Me.lblLines)
        Me.Controls.Add(Me.lblStatusDisplay)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblScoreDisplay)
        Me.Controls.Add(Me.lblLevelDisplay)
        Me.Controls.Add(Me.lblScore)
        Me.Controls.Add(Me.lblLevel)
        Me.Controls.Add(Me.pbDisplay)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.pbMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "TetrisForm"
        Me.Text = "Falling Things"
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.pbDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbMain As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiNewGame As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPause As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbDisplay As System.Windows.Forms.PictureBox
    Friend WithEvents lblLevel As System.Windows.Forms.Label
    Friend WithEvents lblScore As System.Windows.Forms.Label
    Friend WithEvents lblLevelDisplay As System.Windows.Forms.Label
    Friend WithEvents lblScoreDisplay As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblStatusDisplay As System.Windows.Forms.Label
    Friend WithEvents lblLinesDisplay As System.Windows.Forms.Label
    Friend WithEvents lblLines As System.Windows.Forms.Label
    Friend WithEvents lblGameOver As System.Windows.Forms.Label
    Friend WithEvents tsmiOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiShowPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents tsmiPlayMusic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEffectsOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHighScores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayerInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
