<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HighScores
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HighScores))
        Me.lblHighScores = New System.Windows.Forms.Label
        Me.lvHighScores = New System.Windows.Forms.ListView
        Me.chName = New System.Windows.Forms.ColumnHeader
        Me.chScore = New System.Windows.Forms.ColumnHeader
        Me.cmdClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblHighScores
        '
        Me.lblHighScores.AutoSize = True
        Me.lblHighScores.BackColor = System.Drawing.Color.Black
        Me.lblHighScores.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHighScores.ForeColor = System.Drawing.Color.White
        Me.lblHighScores.Location = New System.Drawing.Point(29, 9)
        Me.lblHighScores.Name = "lblHighScores"
        Me.lblHighScores.Size = New System.Drawing.Size(228, 42)
        Me.lblHighScores.TabIndex = 14
        Me.lblHighScores.Text = "High Scores"
        '
        'lvHighScores
        '
        Me.lvHighScores.BackColor = System.Drawing.Color.Black
        Me.lvHighScores.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chScore})
        Me.lvHighScores.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvHighScores.ForeColor = System.Drawing.Color.White
        Me.lvHighScores.FullRowSelect = True
        Me.lvHighScores.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvHighScores.Location = New System.Drawing.Point(12, 60)
        Me.lvHighScores.MultiSelect = False
        Me.lvHighScores.Name = "lvHighScores"
        Me.lvHighScores.Size = New System.Drawing.Size(268, 290)
        Me.lvHighScores.TabIndex = 15
        Me.lvHighScores.UseCompatibleStateImageBehavior = False
        Me.lvHighScores.View = System.Windows.Forms.View.Details
        '
        'chName
        '
        Me.chName.Text = "Name"
        Me.chName.Width = 170
        '
        'chScore
        '
        Me.chScore.Text = "Score"
        Me.chScore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chScore.Width = 90
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.cmdClose.Location = New System.Drawing.Point(180, 360)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 23)
        Me.cmdClose.TabIndex = 16
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'HighScores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlText
        Me.ClientSize = New System.Drawing.Size(292, 395)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lvHighScores)
        Me.Controls.Add(Me.lblHighScores)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "HighScores"
        Me.ShowInTaskbar = False
        Me.Text = "High Scores"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHighScores As System.Windows.Forms.Label
    Friend WithEvents lvHighScores As System.Windows.Forms.ListView
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chScore As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
