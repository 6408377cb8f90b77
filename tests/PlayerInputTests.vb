''' <summary>
''' Choosing the keys in PlayerInput and playing with them.
''' </summary>
Public Class PlayerInputTests

    Private Shared Sub Click(ByVal Dialog As PlayerInput, ByVal Box As String)
        ' The sender is the private backing field of the box, and the event is a single left
        ' click.
        Run(Dialog, "TextBox_" & Box & "_MouseClick", Field(Dialog, "_TextBox_" & Box), New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    <Fact>
    Public Sub ASavedKeyMovesThePiece()
        Using Game As TetrisForm = LoadGame()
            Using Dialog As New PlayerInput
                Dialog.Show()
                Click(Dialog, "Left")
                ' After the Left box is clicked, A becomes its key.
                Run(Dialog, "TextBox_Left_KeyDown", Dialog.TextBox_Left, New KeyEventArgs(Keys.A))
                ' Then focus moves to the Right box; a key there without a click changes nothing.
                Run(Dialog, "TextBox_Left_LostFocus", Dialog.TextBox_Left, EventArgs.Empty)
                Run(Dialog, "TextBox_Left_KeyDown", Dialog.TextBox_Right, New KeyEventArgs(Keys.B))
                Run(Dialog, "cmdSaveInput_Click", Dialog.cmdSaveInput, EventArgs.Empty)
            End Using
            ' Left is saved as A in both the live and the stored settings, and Right keeps its
            ' default key.
            Assert.Equal(Keys.A, CType(GlobalVariables.Settings.pLeft, Keys))
            Assert.Equal(Keys.Right, CType(GlobalVariables.Settings.pRight, Keys))
            Assert.Equal(Keys.A, CType(New Global.Tetris.My.MySettings().Left, Keys))
            Dim Piece As Shape = MakeShape(1)
            SetField(Game, "MyShape", Piece)
            ' With A bound to Left, pressing it moves the T piece one column left, so Block1 goes
            ' from X 4 to 3.
            Press(Game, Keys.A)
            Assert.Equal(3, Piece.Block1.X)
        End Using
    End Sub

    <Fact>
    Public Sub ABoxStillWaitingKeepsTheOldKey()
        UseFolder()
        GlobalVariables.Settings.Reset()
        Using Dialog As New PlayerInput
            Dialog.Show()
            ' The box is clicked but no key is pressed, so saving leaves Right as it was.
            Click(Dialog, "Right")
            Run(Dialog, "cmdSaveInput_Click", Dialog.cmdSaveInput, EventArgs.Empty)
        End Using
        Assert.Equal(Keys.Right, CType(GlobalVariables.Settings.pRight, Keys))
    End Sub

End Class
