''' <summary>
''' One test for each job of the main window, through TetrisForm as the program joins it.
''' </summary>
Public Class GameTests

    <Fact>
    Public Sub StartOpensTheWindowWithItsMenusAndSounds()
        ' LoadGame gives the window a new folder of silent waves and default settings, so no
        ' earlier test's state shows through.
        Using Game As TetrisForm = LoadGame()
            Assert.Equal("Falling Things", Game.Text)
            Assert.Equal({"File", "Options", "View"}, Array.ConvertAll(Game.MenuStrip1.Items.Cast(Of ToolStripItem).ToArray(), Function(Item) Item.Text))
            ' Each of the six sound fields must be loaded when the window opens.
            For Each Name As String In {"TetrisTheme", "TetrisEndGame", "TetrisHighScores", "BlockLand", "BlockShift", "LineClear"}
                Assert.NotNull(Field(Game, Name))
            Next
            Assert.Equal("Stopped", Game.lblStatusDisplay.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NewGameResetsTheCountersAndLetsPiecesFallWhileTheThemeLoops()
        Dim Output As String = CaptureError(
            Sub()
                Using Game As TetrisForm = LoadGame()
                    ' Setting Score to 99 first shows that the N key reset it, rather than the
                    ' label simply starting at 0.
                    SetField(Game, "Score", 99)
                    Press(Game, Keys.N)
                    Assert.Equal("0", Game.lblScoreDisplay.Text)
                    Assert.Equal("Running", Game.lblStatusDisplay.Text)
                    ' WaitFor keeps the message loop turning, so the game thread can deliver a
                    ' piece and then move its Block4 to a lower row within three seconds each.
                    Assert.True(WaitFor(Function() Field(Game, "MyShape") IsNot Nothing, 3000))
                    Dim Piece As Shape = CType(Field(Game, "MyShape"), Shape)
                    Dim StartRow As Integer = Piece.Block4.Y
                    Assert.True(WaitFor(Function() Piece.Block4.Y > StartRow, 3000))
                    ' The game thread's frames reach the board and the preview on the window's thread.
                    Dim Frames As Image() = {Game.pbMain.Image, Game.pbDisplay.Image}
                    Dim Failure As Exception = Nothing
                    ' With this flag set, touching a control from the wrong thread throws, so
                    ' painting from Painter passes only if the frames are handed to the window's
                    ' thread. Failure carries the exception back, because a throw on another
                    ' thread would not fail the test. The Finally resets the flag for later tests.
                    Control.CheckForIllegalCrossThreadCalls = True
                    Try
                        Dim Painter As New Threading.Thread(
                            Sub()
                                Try
                                    Run(Game, "PaintDisplay")
                                    Run(Game, "PaintTheGame", New Object() {Nothing})
                                Catch ex As Exception
                                    Failure = ex
                                End Try
                            End Sub)
                        Painter.Start()
                        Painter.Join()
                        Assert.Null(Failure)
                        ' The new images arrive only once the message loop runs. They are compared
                        ' by reference with the frames taken before painting.
                        Assert.True(WaitFor(Function() Game.pbMain.Image IsNot Frames(0) AndAlso Game.pbDisplay.Image IsNot Frames(1), 3000))
                    Finally
                        Control.CheckForIllegalCrossThreadCalls = False
                    End Try
                    ' Closing the window must stop GameThread within three seconds.
                    Game.Close()
                    Assert.True(WaitFor(Function() Not CType(Field(Game, "GameThread"), Threading.Thread).IsAlive, 3000))
                End Using
            End Sub)
        Assert.Contains("Theme.wav, looping", Output)
    End Sub

    <Fact>
    Public Sub KeysMoveTurnAndDropThePiece()
        Using Game As TetrisForm = LoadGame()
            ' After one step down, the T piece is at 4,0 3,1 4,1 5,1. Left and Right shift it one
            ' column each. Space turns it about (4, 1). Down drops it 17 rows, so its lowest block
            ' sits on row 19.
            Dim Piece As Shape = MakeShape(1)
            SetField(Game, "MyShape", Piece)
            Piece.MoveDown()
            Press(Game, Keys.Left)
            Assert.Equal("3,0 2,1 3,1 4,1", Cells(Piece))
            Press(Game, Keys.Right)
            Assert.Equal("4,0 3,1 4,1 5,1", Cells(Piece))
            Press(Game, Keys.Space)
            Assert.Equal("5,1 4,0 4,1 4,2", Cells(Piece))
            Press(Game, Keys.Down)
            Assert.Equal("5,18 4,17 4,18 4,19", Cells(Piece))
        End Using
    End Sub

    <Fact>
    Public Sub ALandingPieceLocksAndClearsTheRowItFills()
        Using Game As TetrisForm = LoadGame()
            Dim Frozen(,) As Block = CType(Field(Game, "FrozenBlocks"), Block(,))
            ' Row 19 is full except for columns 3 to 6, which the dropped long piece fills. The
            ' block at (0, 18) shows how rows above fall after the clear.
            For Each X As Integer In {0, 1, 2, 7, 8, 9}
                Frozen(X, 19) = New Block(X, 19, 1)
            Next
            Frozen(0, 18) = New Block(0, 18, 1)
            Dim Piece As Shape = MakeShape(6)
            SetField(Game, "MyShape", Piece)
            Press(Game, Keys.Down)
            Run(Game, "ConvertShapeToBlocks")
            ' Assert.Same checks that the piece's own block object is stored in the board, not a
            ' copy.
            Assert.Same(Piece.Block1, Frozen(3, 19))
            Run(Game, "EliminateRows")
            Assert.Equal("1", Game.lblLinesDisplay.Text)
            Assert.Equal("10", Game.lblScoreDisplay.Text)
            Assert.NotNull(Frozen(0, 19))
            ' After one line scores 10, the block from (0, 18) drops to (0, 19) with its Y
            ' updated, and columns 1 to 9 of row 19 are empty.
            Assert.Equal(19, Frozen(0, 19).Y)
            For X As Integer = 1 To 9
                Assert.Null(Frozen(X, 19))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SKeyHidesAndShowsThePreviewAndRemembersIt()
        Using Game As TetrisForm = LoadGame()
            ' A preview piece gives pbDisplay something to draw. Pixel (60, 36) is black while the
            ' preview is hidden and not black once it is shown again.
            SetField(Game, "DisplayShape", MakeShape(4))
            Press(Game, Keys.S)
            Assert.False(Game.tsmiShowPreview.Checked)
            ' A new MySettings instance reads the stored value, so this checks that the choice was
            ' saved, not only held in memory.
            Assert.False(New Global.Tetris.My.MySettings().ShowPreview)
            Assert.Equal(Color.Black.ToArgb(), CType(Game.pbDisplay.Image, Bitmap).GetPixel(60, 36).ToArgb())
            Game.tsmiShowPreview.PerformClick()
            Assert.True(GlobalVariables.Settings.pShowPreview)
            Assert.NotEqual(Color.Black.ToArgb(), CType(Game.pbDisplay.Image, Bitmap).GetPixel(60, 36).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub PKeyPausesAndResumes()
        Using Game As TetrisForm = LoadGame()
            Press(Game, Keys.P)
            Assert.True(CBool(Field(Game, "Paused")))
            Assert.Equal("Paused", Game.lblStatusDisplay.Text)
            Press(Game, Keys.P)
            Assert.False(CBool(Field(Game, "Paused")))
            Assert.Equal("Running", Game.lblStatusDisplay.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MusicAndEffectsMuteTheirSoundsAndAreRemembered()
        Using Game As TetrisForm = LoadGame()
            ' M sets the three music sounds to -10000 (silent) and leaves the effects at 0. A
            ' second M brings the theme back to -1000. The effects menu silences the three effect
            ' sounds, and E restores them to 0.
            Press(Game, Keys.M)
            Assert.False(New Global.Tetris.My.MySettings().MusicOn)
            For Each Name As String In {"TetrisTheme", "TetrisEndGame", "TetrisHighScores"}
                Assert.Equal(-10000, Volume(Field(Game, Name)))
            Next
            Assert.Equal(0, Volume(Field(Game, "BlockLand")))
            Press(Game, Keys.M)
            Assert.Equal(-1000, Volume(Field(Game, "TetrisTheme")))

            Game.tsmiEffectsOn.PerformClick()
            Assert.False(New Global.Tetris.My.MySettings().SoundOn)
            For Each Name As String In {"BlockLand", "BlockShift", "LineClear"}
                Assert.Equal(-10000, Volume(Field(Game, Name)))
            Next
            Press(Game, Keys.E)
            Assert.Equal(0, Volume(Field(Game, "LineClear")))
        End Using
    End Sub

    <Fact>
    Public Sub APieceLockedAboveTheBoardEndsTheGame()
        ' A full table of higher scores keeps the new-high-score window from opening.
        Dim Output As String = CaptureError(
            Sub()
                Using Game As TetrisForm = LoadGame(FullTable())
                    ' The T piece at its starting place has Block1 at row -1, above the board, so
                    ' locking it ends the game. The game-over sound plays once, MyShape is
                    ' cleared, and the cell (4, 0) the piece covered stays empty.
                    SetField(Game, "MyShape", MakeShape(1))
                    Run(Game, "ConvertShapeToBlocks")
                    Assert.True(Game.lblGameOver.Visible)
                    Assert.Equal("Stopped", Game.lblStatusDisplay.Text)
                    Assert.Null(Field(Game, "MyShape"))
                    Assert.Null(CType(Field(Game, "FrozenBlocks"), Block(,))(4, 0))
                End Using
            End Sub)
        Assert.Contains("GameOver.wav, once", Output)
    End Sub

    <Fact>
    Public Sub HKeyShowsTheTableAndPausesTheGameWhileItIsOpen()
        ' Press returns only after the table closes, so the timer reads and closes it from the
        ' message loop while it is open. Stopping the timer first keeps it from acting twice.
        ' After the table closes, the game must be unpaused and running.
        Using Game As TetrisForm = LoadGame("Ann", "50", "Bob", "30")
            Dim Listed As String = Nothing
            Dim PausedMeanwhile As Boolean
            Dim Closer As New Timer With {.Interval = 100}
            AddHandler Closer.Tick,
                Sub()
                    Dim Table As HighScores = Application.OpenForms.OfType(Of HighScores).FirstOrDefault()
                    If Table Is Nothing Then Return
                    Closer.Stop()
                    PausedMeanwhile = CBool(Field(Game, "Paused"))
                    Listed = String.Join(" ", Table.lvHighScores.Items.Cast(Of ListViewItem).Select(Function(Item) Item.Text & "=" & Item.SubItems(1).Text))
                    Table.Close()
                End Sub
            Closer.Start()
            Press(Game, Keys.H)
            Assert.True(PausedMeanwhile)
            Assert.Equal("Ann=50 Bob=30", Listed)
            Assert.False(CBool(Field(Game, "Paused")))
            Assert.Equal("Running", Game.lblStatusDisplay.Text)
        End Using
    End Sub

End Class
