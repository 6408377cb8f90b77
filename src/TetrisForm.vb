Option Explicit On
Public Class TetrisForm

#Region " Form Variables "
    Dim DisplayShape As Shape
    Dim MyShape As Shape

    Dim GameThread As Threading.Thread
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 11 by 21 slots. The code below only uses
    ''' columns 0-9 and rows 0-19.
    ''' </summary>
    Dim FrozenBlocks(10, 20) As Block

    Dim SoundDevice As Microsoft.DirectX.DirectSound.Device
    Dim TetrisTheme As GameSound
    Dim TetrisEndGame As GameSound
    Dim TetrisHighScores As GameSound
    Dim BlockLand As GameSound
    Dim BlockShift As GameSound
    Dim LineClear As GameSound

    Dim Score As Integer = 0
    Dim Lines As Integer = 0
    Dim Level As Integer = 1

    Dim Paused As Boolean = False

    Dim offScreenBitmap As New Bitmap(240, 480)
    Dim offScreenGraphics As Graphics = Graphics.FromImage(offScreenBitmap)

    Dim DisplayScreenBitmap As New Bitmap(144, 96)
    Dim DisplayScreenGraphics As Graphics = Graphics.FromImage(DisplayScreenBitmap)

    Dim StopPause As Boolean = False

    ' Held while the game thread or a key moves, locks or replaces MyShape.
    Dim ShapeLock As New Object

#End Region

#Region " Form Events "

    'Form Load
    Private Sub TetrisForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set up the sounds
        SoundDevice = New Microsoft.DirectX.DirectSound.Device
        ' DirectSound needs a cooperative level with an owner window before any buffers are
        ' created.
        SoundDevice.SetCooperativeLevel(Me, Microsoft.DirectX.DirectSound.CooperativeLevel.Normal)

        If IO.File.Exists(GlobalVariables.Settings.pTetrisThemePath) And _
            IO.File.Exists(GlobalVariables.Settings.pTetrisGameOverPath) And _
            IO.File.Exists(GlobalVariables.Settings.pBoomPath) And _
            IO.File.Exists(GlobalVariables.Settings.pShiftPath) And _
            IO.File.Exists(GlobalVariables.Settings.pTetrisHighScoresPath) And _
            IO.File.Exists(GlobalVariables.Settings.pLineClearPath) Then

            TetrisTheme = New GameSound(SoundDevice, GlobalVariables.Settings.pTetrisThemePath, 0.9)
            TetrisEndGame = New GameSound(SoundDevice, GlobalVariables.Settings.pTetrisGameOverPath, 0.9)
            TetrisHighScores = New GameSound(SoundDevice, GlobalVariables.Settings.pTetrisHighScoresPath, 0.9)
            BlockLand = New GameSound(SoundDevice, GlobalVariables.Settings.pBoomPath, 1)
            BlockShift = New GameSound(SoundDevice, GlobalVariables.Settings.pShiftPath, 1)
            LineClear = New GameSound(SoundDevice, GlobalVariables.Settings.pLineClearPath, 1)

        Else
            MsgBox("One or more sound files is missing at '" & GlobalVariables.Settings.pTetrisThemePath & "', '" & GlobalVariables.Settings.pTetrisGameOverPath & "', '" & GlobalVariables.Settings.pTetrisHighScoresPath & "', '" & GlobalVariables.Settings.pBoomPath & "', '" & GlobalVariables.Settings.pShiftPath & "', or'" & GlobalVariables.Settings.pLineClearPath & "'")
            Me.Close()
        End If

        'Update forms controls
        tsmiShowPreview.Checked = GlobalVariables.Settings.pShowPreview
        ' The designer default is Checked, so CheckedChanged fires and mutes the sounds only when
        ' the saved setting is False.
        tsmiPlayMusic.Checked = GlobalVariables.Settings.pMusicOn
        tsmiEffectsOn.Checked = GlobalVariables.Settings.pSoundOn

    End Sub

    'Catches form closeing to abort my thread
    Private Sub TetrisForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        'Abort thread if neccessary
        If Not GameThread Is Nothing Then
            ' A new Thread is a foreground thread by default and would keep the process alive
            ' after the form closes.
            GameThread.Abort()
        End If

    End Sub

    'Catches key down events
    Private Sub TetrisForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Movement keys are ignored while paused or before the first shape exists. A key waits at
        ' most a tenth of a second for the game thread to let go of the shape (it keeps it while a
        ' cleared row blinks), so this thread is never stuck while the game thread waits on it.
        ' The keys below work in any state.
        If Not Paused AndAlso Not MyShape Is Nothing AndAlso Threading.Monitor.TryEnter(ShapeLock, 100) Then
            Try
                If e.KeyCode = GlobalVariables.Settings.pLeft Then
                    MyShape.MoveLeft(FrozenBlocks, BlockShift)

                ElseIf e.KeyCode = GlobalVariables.Settings.pRight Then
                    MyShape.MoveRight(FrozenBlocks, BlockShift)

                ElseIf e.KeyCode = GlobalVariables.Settings.pShift Then
                    MyShape.Rotate(FrozenBlocks, BlockShift)

                ElseIf e.KeyCode = GlobalVariables.Settings.pDown Then
                    ' CantMoveDown returns True when there is no shape, which also ends this loop.
                    While Not CantMoveDown()
                        MyShape.MoveDown()
                    End While
                    ' Cuts short the game thread's current wait, so the dropped shape locks on the
                    ' next pass instead of after a full tick.
                    StopPause = True
                End If
            Finally
                Threading.Monitor.Exit(ShapeLock)
            End Try
        End If

        'New Game
        If e.KeyCode = Keys.N Then
            StartNewGame()
        End If

        'Pause
        If e.KeyCode = Keys.P Then
            PauseTheGame(Not Paused)
        End If

        'Show Preview
        If e.KeyCode = Keys.S Then
            ' Changing Checked raises CheckedChanged, which applies the mute state. The new value
            ' is also stored in the settings.
            tsmiShowPreview.Checked = Not tsmiShowPreview.Checked
            GlobalVariables.Settings.pShowPreview = tsmiShowPreview.Checked
            PaintDisplay()
        End If

        'Play Music
        If e.KeyCode = Keys.M Then
            tsmiPlayMusic.Checked = Not tsmiPlayMusic.Checked
            GlobalVariables.Settings.pMusicOn = tsmiPlayMusic.Checked
        End If

        'SoundsFx
        If e.KeyCode = Keys.E Then
            tsmiEffectsOn.Checked = Not tsmiEffectsOn.Checked
            GlobalVariables.Settings.pSoundOn = tsmiEffectsOn.Checked

        End If

        'High Scores
        If e.KeyCode = Keys.H Then
            Dim HighScoresForm As New HighScores
            ' A running game is paused while the dialog is open and resumed afterwards, so pieces
            ' do not fall behind the modal window. A game that was already paused stays paused.
            If Paused Then
                HighScoresForm.ShowDialog()
            Else
                PauseTheGame(Not Paused)
                HighScoresForm.ShowDialog()
                PauseTheGame(Not Paused)
            End If
        End If

        'Player Input
        If e.KeyCode = Keys.I Then
            Dim PlayerInputForm As New PlayerInput
            If Paused Then
                PlayerInputForm.ShowDialog()
            Else
                PauseTheGame(Not Paused)
                PlayerInputForm.ShowDialog()
                PauseTheGame(Not Paused)
            End If
        End If

        PaintTheGame()

    End Sub

    'Catches Menustrip Event for New Game
    Private Sub tsmiNewGame_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiNewGame.Click

        StartNewGame()

    End Sub

    'Catches Menustrip Event for Pause
    Private Sub tsmiPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiPause.Click

        PauseTheGame(Not Paused)

    End Sub

    'Catches Menustrip Event for Show Preview
    Private Sub tsmiShowPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiShowPreview.Click

        tsmiShowPreview.Checked = Not tsmiShowPreview.Checked
        GlobalVariables.Settings.pShowPreview = tsmiShowPreview.Checked
        PaintDisplay()

    End Sub

    'Catch the playmusic checkbox changes
    Private Sub tsmiPlayMusic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiPlayMusic.CheckedChanged

        ' These sounds are Nothing when files were missing at load, so muting is skipped.
        If Not TetrisTheme Is Nothing And Not TetrisEndGame Is Nothing And Not TetrisHighScores Is Nothing Then
            If tsmiPlayMusic.Checked Then
                TetrisTheme.UnMute()
                TetrisEndGame.UnMute()
                TetrisHighScores.UnMute()
            Else
                TetrisTheme.Mute()
                TetrisEndGame.Mute()
                TetrisHighScores.Mute()
            End If
        End If

    End Sub

    'Catches Menustrip Event for Play Music
    Private Sub tsmiPlayMusic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiPlayMusic.Click

        tsmiPlayMusic.Checked = Not tsmiPlayMusic.Checked
        GlobalVariables.Settings.pMusicOn = tsmiPlayMusic.Checked

    End Sub

    'Catch the sound effects checkbox changes
    Private Sub tsmiEffectsOn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiEffectsOn.CheckedChanged

        If Not BlockLand Is Nothing And Not BlockShift Is Nothing Then
            If tsmiEffectsOn.Checked Then
                BlockLand.UnMute()
                BlockShift.UnMute()
                LineClear.UnMute()
            Else
                BlockLand.Mute()
                BlockShift.Mute()
                LineClear.Mute()
            End If
        End If

    End Sub

    'Catches Menustrip Event for Play Effects
    Private Sub tsmiEffectsOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiEffectsOn.Click

        tsmiEffectsOn.Checked = Not tsmiEffectsOn.Checked
        GlobalVariables.Settings.pSoundOn = tsmiEffectsOn.Checked

    End Sub

    'Catches Menustrip Event for High Scores
    Private Sub tsmiHighScores_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiHighScores.Click

        Dim HighScoresForm As New HighScores
        If Paused Then
            HighScoresForm.ShowDialog()
        Else
            PauseTheGame(Not Paused)
            HighScoresForm.ShowDialog()
            PauseTheGame(Not Paused)
        End If

    End Sub

    'Catches Menustrip Event for Player Input
    Private Sub PlayerInToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayerInToolStripMenuItem.Click

        Dim PlayerInputForm As New PlayerInput
        If Paused Then
            PlayerInputForm.ShowDialog()
        Else
            PauseTheGame(Not Paused)
            PlayerInputForm.ShowDialog()
            PauseTheGame(Not Paused)
        End If

    End Sub

#End Region

#Region " Game Functions "

    'Sets up for and starts a new game.
    Private Sub StartNewGame()

        lblStatusDisplay.Text = "Loading..."

        'Reset game variables
        Score = 0
        Lines = 0
        Level = 1

        'Unpause
        PauseTheGame(False)

        'Set up form
        lblGameOver.Visible = False
        UpdateDisplays()

        'Reset Frozen Blocks
        ReDim FrozenBlocks(10, 20)

        'Reset shape
        MyShape = Nothing

        'Reset thread
        If Not GameThread Is Nothing Then
            ' Only one loop may drive MyShape, so the old thread is aborted before a new one
            ' starts.
            GameThread.Abort()
            TetrisTheme.StopSound()
        End If
        GameThread = New Threading.Thread(AddressOf MoveTheGame)
        GameThread.Start()

    End Sub

    'Main Game Loop.
    Private Sub MoveTheGame()

        TetrisTheme.Play(True)

        Do
            If Not Paused Then
                SyncLock ShapeLock
                    'Move shape
                    If Not MyShape Is Nothing Then
                        ' On landing, the preview shape becomes the current shape and a new
                        ' preview is made.
                        If CantMoveDown() Then
                            ConvertShapeToBlocks()
                            EliminateRows()
                            MyShape = DisplayShape
                            DisplayShape = New Shape
                            PaintDisplay()
                        Else
                            MyShape.MoveDown()
                        End If
                    End If

                    ' Only true at the start of a game, when both the current and the preview
                    ' shape still have to be created.
                    If MyShape Is Nothing Then
                        MyShape = New Shape
                        DisplayShape = New Shape
                        PaintDisplay()
                    End If
                End SyncLock

                'Paint Screen
                PaintTheGame()

                'Sleep
                Sleep(CInt(FindSleepTime))
            End If

        Loop

    End Sub

    'Pause
    Private Sub PauseTheGame(ByVal Paused As Boolean)

        ' Me is needed because the parameter hides the field of the same name.
        Me.Paused = Paused
        If Paused Then
            lblStatusDisplay.Text = "Paused"
            TetrisTheme.Pause()
        Else
            lblStatusDisplay.Text = "Running"
            ' The theme is resumed only while a game thread is alive.
            If Not GameThread Is Nothing Then
                If GameThread.IsAlive Then
                    TetrisTheme.ResumeSound()
                End If
            End If
        End If

    End Sub

    Private Sub Sleep(ByVal Milliseconds As Integer)

        Dim Now1 As Date = Now
        Dim Now2 As Date
        Dim TimeElapsed As TimeSpan

        Do
            Now2 = Now
            TimeElapsed = Now2.Subtract(Now1)
        Loop Until TimeElapsed.Milliseconds >= Milliseconds Or StopPause
        ' Reset after every wait so that one drop key press shortens only a single wait.
        StopPause = False

    End Sub

    'Handles the end of the game.
    Private Sub EndTheGame()

        ' EndTheGame is reached from the game thread through ConvertShapeToBlocks, so the UI work
        ' is marshalled onto the form's thread.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf EndTheGame))
        Else

            'Release and shape and kill thread
            TetrisTheme.StopSound()
            TetrisEndGame.Play(False)
            MyShape = Nothing
            DisplayShape = Nothing
            lblGameOver.Visible = True
            lblStatusDisplay.Text = "Stopped"

            PaintTheGame()
            ' The board and the Game Over label are forced to paint now, because the thread sleeps
            ' next and cannot repaint while it waits.
            Me.Refresh()

            If Not GameThread Is Nothing Then
                GameThread.Abort()
            End If

            ' Holds the Game Over screen for four seconds on the UI thread before the high-score
            ' check.
            Threading.Thread.Sleep(4000)
            CheckForNewHighScore()

        End If

    End Sub

    'Checks to see if the score is a high score and if so, runs the routine to enter the name into the high scores table
    Private Sub CheckForNewHighScore()

        Try
            'Get the data for the high scores table, and see if we have a high score
            Dim HighScoresContainer() As String = IO.File.ReadAllLines(GlobalVariables.Settings.pHighScoresPath)

            'If our text file has less than 30 lines then we need to automaticly write new score
            If HighScoresContainer.Length < 30 Then
                'Show high scores form and show the new high score form
                TetrisHighScores.Play(False)

                'Create a new score form and send the score
                Dim NewHighScoreForm As New NewHighScore(Score)
                NewHighScoreForm.ShowDialog()

                'Show the highscores
                Dim HighScoresForm As New HighScores
                HighScoresForm.ShowDialog()

                TetrisHighScores.StopSound()

            ElseIf Score > CInt(HighScoresContainer(HighScoresContainer.Length - 1)) Then
                'Show high scores form and show the new high score form
                TetrisHighScores.Play(False)

                'Create a new score form and send the score
                Dim NewHighScoreForm As New NewHighScore(Score)
                NewHighScoreForm.ShowDialog()

                'Show the highscores
                Dim HighScoresForm As New HighScores
                HighScoresForm.ShowDialog()

                TetrisHighScores.StopSound()
            End If

        Catch ex As FormatException

            MsgBox("The text file at " & GlobalVariables.Settings.pHighScoresPath & " is in the incorrect format.")

        Catch ex As IO.FileNotFoundException
            MsgBox("File not found at " & GlobalVariables.Settings.pHighScoresPath)

        Catch ex As Exception
            MsgBox("An error has occured: " & ex.Message)

        End Try
    End Sub

#End Region

#Region " Painting Functions "

    'Paints the offscreen bitmap.
    Private Sub PaintTheGame(Optional ByRef MissingRows As List(Of Integer) = Nothing)

        ' Key presses on the UI thread and the game loop on GameThread both paint and test
        ' collisions. The lock keeps them from drawing into the shared offscreen Graphics at the
        ' same time.
        SyncLock Me
            If Not offScreenGraphics Is Nothing And Not MyShape Is Nothing Then
                offScreenGraphics.Clear(Color.Black)

                MyShape.DrawBlocksOnBitmap(offScreenGraphics, MissingRows)

                For X As Integer = 0 To 9
                    For Y As Integer = 0 To 19
                        If Not FrozenBlocks(X, Y) Is Nothing Then
                            ' When MissingRows is given, frozen blocks on those rows are left
                            ' undrawn. Switching between the two calls makes full rows blink.
                            If MissingRows Is Nothing Then
                                FrozenBlocks(X, Y).DrawBlockOnBitmap(offScreenGraphics)
                            Else
                                If Not MissingRows.Contains(Y) Then
                                    FrozenBlocks(X, Y).DrawBlockOnBitmap(offScreenGraphics)
                                End If
                            End If
                        End If
                    Next
                Next

                ' A clone is handed to the PictureBox so it keeps its own image while
                ' offScreenBitmap is cleared and redrawn.
                ShowFrame(pbMain, DirectCast(offScreenBitmap.Clone, Image))
            End If
        End SyncLock

    End Sub

    'Paints the display bitmap
    Private Sub PaintDisplay()

        SyncLock Me
            If Not DisplayScreenGraphics Is Nothing And Not DisplayShape Is Nothing Then
                DisplayScreenGraphics.Clear(Color.Black)

                If tsmiShowPreview.Checked Then
                    DisplayShape.DrawBlocksOnDisplayBitmap(DisplayScreenGraphics)
                End If

                ShowFrame(pbDisplay, DirectCast(DisplayScreenBitmap.Clone, Image))
            End If
        End SyncLock

    End Sub

    'Shows a painted frame in a picture box on the form's thread and frees the frame it replaces.
    Private Sub ShowFrame(ByVal Box As PictureBox, ByVal Frame As Image)

        ' The game thread only posts the frame, so it never waits for this thread while it holds
        ' a lock.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of PictureBox, Image)(AddressOf ShowFrame), Box, Frame)
        Else
            Dim OldFrame As Image = Box.Image
            Box.Image = Frame
            If Not OldFrame Is Nothing Then
                OldFrame.Dispose()
            End If
        End If

    End Sub

#End Region

#Region " Manage Blocks "

    'Eliminates any complete rows.
    Private Sub EliminateRows()

        'First animate the elimination
        FindAndAnimateEliminatedRows()

        'Setup Variables
        Dim count As Integer = 0
        Dim FullExists As Boolean
        ' Rows are scanned from top to bottom. When a row is cleared, the rows above shift into
        ' it, and those rows were already found not full, so no full row is skipped and none needs
        ' a second check.
        For Row As Integer = 0 To 19

            'Set FullExists to True
            FullExists = True

            'Check if any spots are corrently empty on the current row
            For Item As Integer = 0 To 9
                If FrozenBlocks(Item, Row) Is Nothing Then
                    FullExists = False
                End If
            Next

            'Delete the row
            If FullExists = True Then

                'Increase the line count
                count = count + 1

                'Set all items in that row to null
                For N As Integer = 0 To 9
                    FrozenBlocks(N, Row) = Nothing
                Next

                'Move each row above the elminated one down one
                For Advance As Integer = Row - 1 To 0 Step -1

                    'Move each item in that row down one
                    For SubItem As Integer = 0 To 9
                        If Not FrozenBlocks(SubItem, Advance) Is Nothing Then
                            FrozenBlocks(SubItem, Advance).MoveDown()
                            FrozenBlocks(SubItem, Advance + 1) = FrozenBlocks(SubItem, Advance)
                            FrozenBlocks(SubItem, Advance) = Nothing
                        End If
                    Next

                Next

            End If
        Next

        'Update the score
        UpdateLinesLevelAndScore(count)

    End Sub

    'Searches rows and animates clearing
    Sub FindAndAnimateEliminatedRows()
        Dim Found As Boolean
        Dim MissingRows As New List(Of Integer)
        Found = False

        'Loop through the rows and get there values in a list.
        Dim FullExists As Boolean
        For Row As Integer = 0 To 19

            FullExists = True
            'Check if any spots are corrently empty on the current row
            For Item As Integer = 0 To 9
                If FrozenBlocks(Item, Row) Is Nothing Then
                    FullExists = False
                End If
            Next

            'If row missing add to MissingRows is found
            If FullExists = True Then
                MissingRows.Add(Row)
                Found = True
            End If


        Next

        'If a full row is found ani the animate.
        If Found = True Then

            LineClear.Play(False)

            'Ani TIME!
            Threading.Thread.Sleep(80)
            PaintTheGame(MissingRows)
            Threading.Thread.Sleep(80)
            PaintTheGame()
            Threading.Thread.Sleep(80)
            PaintTheGame(MissingRows)
            Threading.Thread.Sleep(80)
            PaintTheGame()
            Threading.Thread.Sleep(80)
            PaintTheGame(MissingRows)
            Threading.Thread.Sleep(80)

        End If
    End Sub

    'Converts shape to blocks and locks them to the screen.
    Private Sub ConvertShapeToBlocks()

        'First check if any squares are above the normal playing field.  If they are the game is over.
        If MyShape.Block1.Y < 0 Or MyShape.Block2.Y < 0 Or MyShape.Block3.Y < 0 Or MyShape.Block4.Y < 0 Then
            EndTheGame()
            Exit Sub
        Else

            'Now check that the squares are not on remote occupied squares.
            If Not FrozenBlocks(MyShape.Block1.X, MyShape.Block1.Y) Is Nothing Or _
            Not FrozenBlocks(MyShape.Block2.X, MyShape.Block2.Y) Is Nothing Or _
            Not FrozenBlocks(MyShape.Block3.X, MyShape.Block3.Y) Is Nothing Or _
            Not FrozenBlocks(MyShape.Block4.X, MyShape.Block4.Y) Is Nothing Then
                EndTheGame()
                Exit Sub
            End If

        End If
        BlockLand.StopSound()
        BlockLand.Play(False)

        'If we get here then we know that all the squares are not above the playing field and are not on remote occupied squares.
        FrozenBlocks(MyShape.Block1.X, MyShape.Block1.Y) = MyShape.Block1
        FrozenBlocks(MyShape.Block2.X, MyShape.Block2.Y) = MyShape.Block2
        FrozenBlocks(MyShape.Block3.X, MyShape.Block3.Y) = MyShape.Block3
        FrozenBlocks(MyShape.Block4.X, MyShape.Block4.Y) = MyShape.Block4

    End Sub

#End Region

    'Updates lines cleared, Updates the level if required, updates the score.
    Private Sub UpdateLinesLevelAndScore(ByVal Lines As Integer)

        ' Only one to four cleared rows score points. Zero rows adds nothing, but the displays are
        ' still refreshed.
        Select Case Lines
            Case 1
                Score = Score + 10
            Case 2
                Score = Score + 25
            Case 3
                Score = Score + 40
            Case 4
                Score = Score + 60
        End Select

        Me.Lines = Me.Lines + Lines 'Increase the number of lines
        ' Me is needed because the parameter Lines hides the field. Levels go up every ten lines
        ' in total, so 23 lines means level 3.
        Level = CInt(1 + Math.Floor(Me.Lines / 10)) 'Level increased every ten lines

        UpdateDisplays()

    End Sub

#Region " Misc Functions "

    'Update the level and score forms
    Private Sub UpdateDisplays()

        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf UpdateDisplays))
        Else
            lblLevelDisplay.Text = CStr(Level)
            lblScoreDisplay.Text = CStr(Score)
            lblLinesDisplay.Text = CStr(Lines)
        End If

    End Sub

    'Checks to see if a shape can move down.
    Private Function CantMoveDown() As Boolean

        SyncLock Me
            If Not MyShape Is Nothing Then

                ' A block already on row 19 has landed. Returning here keeps Y + 1 within the 20
                ' rows in use.
                If MyShape.Block1.Y = 19 Or MyShape.Block2.Y = 19 Or MyShape.Block3.Y = 19 Or MyShape.Block4.Y = 19 Then
                    Return True
                End If

                For Each TestBlock As Block In MyShape.BlockCollection
                    'First make sure we aren't trying to run off scren
                    If TestBlock.Y + 1 >= 0 Then
                        If Not FrozenBlocks(TestBlock.X, TestBlock.Y + 1) Is Nothing Then
                            Return True 'Block to block collision
                        End If
                    End If
                Next
                Return False 'Made it through the blocks and no collisions
            Else
                Return True
            End If
        End SyncLock

    End Function

    'Determines sleep time (eqn taken directly from tetris wiki)
    Private Function FindSleepTime() As Double

        Dim FixedLevel As Integer = Level - 1
        Dim CurrentTime As Double = 46.875
        Dim CurrentSum As Double = 0

        Do Until FixedLevel <= 0
            CurrentSum = CurrentSum + CurrentTime
            CurrentTime = CurrentTime * 0.9375
            FixedLevel = FixedLevel - 1
        Loop

        ' The step starts at 46.875 and each later step is 0.9375 of the one before. Level 1 gives
        ' 775, level 2 gives 728.125 (728 after CInt) and level 3 gives about 684.18. The steps
        ' can never add up to 750, so the wait stays above 25 ms.
        Return 775 - CurrentSum

    End Function

#End Region

End Class
