<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlayerInput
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PlayerInput))
        Me.lblGameOver = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox_Left = New System.Windows.Forms.TextBox
        Me.TextBox_Right = New System.Windows.Forms.TextBox
        Me.TextBox_Down = New System.Windows.Forms.TextBox
        Me.TextBox_ShapeTurn = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdSaveInput = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblGameOver
        '
        Me.lblGameOver.AutoSize = True
        Me.lblGameOver.BackColor = System.Drawing.Color.Black
        Me.lblGameOver.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGameOver.ForeColor = System.Drawing.Color.White
        Me.lblGameOver.Location = New System.Drawing.Point(29, 9)
        Me.lblGameOver.Name = "lblGameOver"
        Me.lblGameOver.Size = New System.Drawing.Size(228, 42)
        Me.lblGameOver.TabIndex = 14
        Me.lblGameOver.Text = "Player Input"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(12, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Left:"
        '
        'TextBox_Left
        '
        Me.TextBox_Left.Location = New System.Drawing.Point(84, 60)
        Me.TextBox_Left.Name = "TextBox_Left"
        Me.TextBox_Left.ReadOnly = True
        Me.TextBox_Left.Size = New System.Drawing.Size(196, 20)
        Me.TextBox_Left.TabIndex = 16
        '
        'TextBox_Right
        '
        Me.TextBox_Right.Location = New System.Drawing.Point(84, 86)
        Me.TextBox_Right.Name = "TextBox_Right"
        Me.TextBox_Right.ReadOnly = True
        Me.TextBox_Right.Size = New System.Drawing.Size(196, 20)
        Me.TextBox_Right.TabIndex = 17
        '
        'TextBox_Down
        '
        Me.TextBox_Down.Location = New System.Drawing.Point(84, 112)
        Me.TextBox_Down.Name = "TextBox_Down"
        Me.TextBox_Down.ReadOnly = True
        Me.TextBox_Down.Size = New System.Drawing.Size(196, 20)
        Me.TextBox_Down.TabIndex = 18
        '
        'TextBox_ShapeTurn
        '
        Me.TextBox_ShapeTurn.Location = New System.Drawing.Point(84, 138)
        Me.TextBox_ShapeTurn.Name = "TextBox_ShapeTurn"
        Me.TextBox_ShapeTurn.ReadOnly = True
        Me.TextBox_ShapeTurn.Size = New System.Drawing.Size(196, 20)
        Me.TextBox_ShapeTurn.TabIndex = 19
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(12, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Right:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(12, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Down:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(12, 141)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Shape Turn:"
        '
        'cmdSaveInput
        '
        Me.cmdSaveInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmdSaveInput.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSaveInput.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.cmdSaveInput.Location = New System.Drawing.Point(180, 170)
        Me.cmdSaveInput.Name = "cmdSaveInput"
        Me.cmdSaveInput.Size = New System.Drawing.Size(100, 23)
        Me.cmdSaveInput.TabIndex = 23
        Me.cmdSaveInput.Text = "Save Input"
        Me.cmdSaveInput.UseVisualStyleBackColor = False
        '
        'PlayerInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlText
        Me.ClientSize = New System.Drawing.Size(292, 202)
        Me.Controls.Add(Me.cmdSaveInput)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_ShapeTurn)
        Me.Controls.Add(Me.TextBox_Down)
        Me.Controls.Add(Me.TextBox_Right)
        Me.Controls.Add(Me.TextBox_Left)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblGameOver)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PlayerInput"
        Me.Text = "Player Input"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblGameOver As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Left As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Right As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Down As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ShapeTurn As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdSaveInput As System.Windows.Forms.Button
End Class
