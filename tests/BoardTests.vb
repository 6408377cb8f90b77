''' <summary>
''' The rules of the board in TetrisForm: clearing rows, scoring, lines, levels and the fall wait.
''' </summary>
Public Class BoardTests

    ''' <summary>
    ''' Fills columns 0 to 9, the board's ten columns, with blocks that carry their own X and Y, so
    ''' the row counts as full.
    ''' </summary>
    Private Shared Sub FillRow(ByVal Frozen(,) As Block, ByVal Row As Integer)
        For X As Integer = 0 To 9
            Frozen(X, Row) = New Block(X, Row, 1)
        Next
    End Sub

    ' One row scoring 10 is the landing test's case in GameTests.
    <Theory>
    <InlineData(2, 25)>
    <InlineData(3, 40)>
    <InlineData(4, 60)>
    Public Sub FullRowsAreClearedAndScored(ByVal Rows As Integer, ByVal Score As Integer)
        ' For Rows = 3, rows 17 to 19 are filled and a lone block goes at (2, 16), just above
        ' them. After clearing, the score is 40, Lines is 3, and the lone block must land at (2,
        ' 19), three rows lower.
        Using Game As TetrisForm = LoadGame()
            Dim Frozen(,) As Block = CType(Field(Game, "FrozenBlocks"), Block(,))
            For Row As Integer = 20 - Rows To 19
                FillRow(Frozen, Row)
            Next
            Frozen(2, 19 - Rows) = New Block(2, 19 - Rows, 1)
            Run(Game, "EliminateRows")
            Assert.Equal(Score, CInt(Field(Game, "Score")))
            Assert.Equal(Rows, CInt(Field(Game, "Lines")))
            ' Reading Y from the block itself checks that clearing updates the block's own
            ' coordinate, not only its slot in the array.
            Assert.Equal(19, Frozen(2, 19).Y)
            Assert.Null(Frozen(2, 19 - Rows))
        End Using
    End Sub

    <Fact>
    Public Sub ARowWithAGapStaysAndNoScoreIsGiven()
        Using Game As TetrisForm = LoadGame()
            Dim Frozen(,) As Block = CType(Field(Game, "FrozenBlocks"), Block(,))
            FillRow(Frozen, 19)
            ' One empty cell in column 5 keeps the row from being full.
            Frozen(5, 19) = Nothing
            Run(Game, "EliminateRows")
            Assert.Equal(0, CInt(Field(Game, "Score")))
            Assert.NotNull(Frozen(0, 19))
        End Using
    End Sub

    <Fact>
    Public Sub LinesAddUpAndALevelComesEveryTenLines()
        Using Game As TetrisForm = LoadGame()
            ' Three clears of four lines give 12 lines. The level label reads 2 once the count
            ' passes ten. The score is 3 × 60 = 180, matching the four-row case above.
            For i As Integer = 1 To 3
                Run(Game, "UpdateLinesLevelAndScore", 4)
            Next
            Assert.Equal("12", Game.lblLinesDisplay.Text)
            Assert.Equal("2", Game.lblLevelDisplay.Text)
            Assert.Equal("180", Game.lblScoreDisplay.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheFallWaitIs775MillisecondsAtLevelOneAndShorterAtEachLevelAfter()
        Using Game As TetrisForm = LoadGame()
            ' Starting at Double.MaxValue lets level 1 pass the strictly-smaller check, so every
            ' later level must wait less than the one before it.
            Dim Last As Double = Double.MaxValue
            For Level As Integer = 1 To 5
                SetField(Game, "Level", Level)
                Dim Wait As Double = CDbl(Run(Game, "FindSleepTime"))
                If Level = 1 Then Assert.Equal(775.0, Wait)
                Assert.True(Wait < Last)
                Last = Wait
            Next
        End Using
    End Sub

    <Fact>
    Public Sub APieceThatCanNotMoveDownLandsOnFrozenBlocksAndTheFloor()
        Using Game As TetrisForm = LoadGame()
            Dim Frozen(,) As Block = CType(Field(Game, "FrozenBlocks"), Block(,))
            ' The long piece takes one step down, and a frozen block at (6, 2) then blocks it.
            ' Removing that block lets it fall again, and the Down key drops it to row 19, the
            ' floor.
            Dim Piece As Shape = MakeShape(6)
            SetField(Game, "MyShape", Piece)
            Piece.MoveDown()
            Frozen(6, 2) = New Block(6, 2, 1)
            Assert.True(CBool(Run(Game, "CantMoveDown")))
            Frozen(6, 2) = Nothing
            Assert.False(CBool(Run(Game, "CantMoveDown")))
            Press(Game, Keys.Down)
            Assert.Equal(19, Piece.Block1.Y)
        End Using
    End Sub

End Class
