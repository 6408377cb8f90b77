''' <summary>
''' Models the falling pieces of a block-stacking game on a grid ten cells wide (columns 0 to 9),
''' with each cell drawn 24 pixels square, plus a DirectSound wrapper for the effect played on
''' moves. A Shape owns four Block objects and picks one of seven layouts and colours at random. It
''' places them around columns 3 to 6, with some blocks on row -1, above the board. Its sideways
''' moves and rotations test the proposed cells against a FrozenBlocks grid indexed (column, row),
''' and they update all four blocks together only when every cell passes.
''' </summary>
Public Class Block

    ''' <summary>
    ''' Grid column and row, not pixels; drawing multiplies each by 24. Rows can be negative while a
    ''' new piece is still above the board.
    ''' </summary>
    Public X As Integer
    Public Y As Integer
    ''' <summary>
    ''' Default image, kept when the constructor's shape number is outside 0 to 6.
    ''' </summary>
    Private BlockImage As Image = My.Resources.Block

    ''' <summary>
    ''' ShapeNumber picks the colour with the same numbering Shape uses for layouts, so all four
    ''' blocks of one piece share an image.
    ''' </summary>
    Public Sub New(ByVal X As Integer, ByVal Y As Integer, ByVal ShapeNumber As Integer)
        Me.X = X
        Me.Y = Y
        Select Case ShapeNumber
            Case 0
                BlockImage = My.Resources.GrayBlock
            Case 1
                BlockImage = My.Resources.Block
            Case 2
                BlockImage = My.Resources.GreenBlock
            Case 3
                BlockImage = My.Resources.RedBlock
            Case 4
                BlockImage = My.Resources.YellowBlock
            Case 5
                BlockImage = My.Resources.OrangeBlock
            Case 6
                BlockImage = My.Resources.PurpleBlock
        End Select
    End Sub
    Public Sub DrawBlockOnBitmap(ByRef g As Graphics)
        'draws the block on the bitmap
        g.DrawImage(BlockImage, X * 24, Y * 24, 24, 24)
    End Sub
    ''' <summary>
    ''' Draws at the given cells instead of the stored position and leaves the fields unchanged,
    ''' because the parameters shadow X and Y here.
    ''' </summary>
    Public Sub DrawBlockOnBitmap(ByRef g As Graphics, ByVal X As Integer, ByVal Y As Integer)
        'draws the block on the bitmap
        g.DrawImage(BlockImage, X * 24, Y * 24, 24, 24)
    End Sub
    ''' <summary>
    ''' Each move changes the position by one cell with no bounds or collision check; Shape does
    ''' that checking before MoveLeft and MoveRight.
    ''' </summary>
    Public Sub MoveDown()
        Y = Y + 1
    End Sub
    Public Sub MoveLeft()
        X = X - 1
    End Sub
    Public Sub MoveRight()
        X = X + 1
    End Sub
    Public Sub SetPosition(ByVal X As Integer, ByVal Y As Integer)
        Me.X = X
        Me.Y = Y
    End Sub
End Class

''' <summary>
''' Wraps one DirectSound secondary buffer loaded from a file. It remembers the volume and the
''' looping choice so that pausing, resuming and muting can restore them.
''' </summary>
Public Class GameSound
    Private Device As Microsoft.DirectX.DirectSound.Device
    Private Sound As Microsoft.DirectX.DirectSound.SecondaryBuffer
    Private Desc As Microsoft.DirectX.DirectSound.BufferDescription

    Private SoundPosition As Integer
    ''' <summary>
    ''' Last mode passed to Play, reused by ResumeSound.
    ''' </summary>
    Private Looping As Boolean

    Private Muted As Boolean = False
    ''' <summary>
    ''' Volume given to the constructor, on the 0 to 1 scale SetVolume takes. UnMute returns to this
    ''' value, not to the last SetVolume value.
    ''' </summary>
    Private OriginalVolume As Single
    ''' <summary>
    ''' Reapplied by Play, so a muted sound stays silent when played again.
    ''' </summary>
    Private CurrentVolume As Single

    Public Sub New(ByRef Device As Microsoft.DirectX.DirectSound.Device, ByVal Path As String, ByVal Volume As Single)

        Me.Device = Device
        OriginalVolume = Volume
        CurrentVolume = Volume

        Desc = New Microsoft.DirectX.DirectSound.BufferDescription
        ' GlobalFocus keeps the buffer audible when the window loses focus, and ControlVolume is
        ' needed for the Volume property that SetVolume writes.
        Desc.GlobalFocus = True
        Desc.CanGetCurrentPosition = True
        Desc.ControlVolume = True
        Sound = New Microsoft.DirectX.DirectSound.SecondaryBuffer(Path, Desc, Device)
    End Sub
    Public Sub Mute()
        SetVolume(0.0)
    End Sub
    Public Sub UnMute()
       SetVolume(OriginalVolume)
    End Sub
    ''' <summary>
    ''' Play starts from the buffer's current position, so after Pause it continues and after
    ''' StopSound it starts over.
    ''' </summary>
    Public Sub Play(ByVal Looping As Boolean)
        Me.Looping = Looping
        If Looping Then
            Sound.Play(0, Microsoft.DirectX.DirectSound.BufferPlayFlags.Looping)
        Else
            Sound.Play(0, Microsoft.DirectX.DirectSound.BufferPlayFlags.Default)
        End If

        SetVolume(CurrentVolume)

    End Sub
    ''' <summary>
    ''' Stops without rewinding, so ResumeSound carries on from the same point.
    ''' </summary>
    Public Sub Pause()
        Sound.Stop()
    End Sub
    Public Sub ResumeSound()
        Play(Looping)
    End Sub
    Public Sub StopSound()
        Sound.Stop()
        ' Rewinding makes the next Play start at the beginning, which is how Shape restarts the
        ' effect by calling StopSound and then Play.
        Sound.SetCurrentPosition(0)
    End Sub
    Public Sub SetVolume(ByVal Volume As Single)
        CurrentVolume = Volume
        ' DirectSound volume runs in hundredths of a decibel from -10000 (silent) to 0 (full), so
        ' 1.0 maps to 0, 0.5 to -5000 and 0.0 to -10000.
        Sound.Volume = (Volume * 10000) - 10000
    End Sub
End Class

''' <summary>
''' Holds the four blocks of one falling piece and moves them as a unit.
''' </summary>
Public Class Shape
    Public Block1 As Block
    Public Block2 As Block
    Public Block3 As Block
    Public Block4 As Block
    ''' <summary>
    ''' Holds the same four objects as Block1 to Block4 in the same order, so index i of the
    ''' rotation arrays belongs to Block(i+1).
    ''' </summary>
    Public BlockCollection(3) As Block
    ''' <summary>
    ''' Pivot for rotations. Every layout except the square sets it, so it stays Nothing for shape
    ''' 0.
    ''' </summary>
    Public FocalBlock As Block
    Private ShapeNumber As Integer = 0
    ' One generator for every shape, so pieces made in quick succession do not share a time seed.
    Private Shared rand As New Random

    Public Sub New()
        ' Next(7) returns 0 to 6, one value per layout, and the same number sets each block's
        ' colour.
        ShapeNumber = rand.Next(7)
        Block1 = New Block(0, 0, ShapeNumber)
        Block2 = New Block(0, 0, ShapeNumber)
        Block3 = New Block(0, 0, ShapeNumber)
        Block4 = New Block(0, 0, ShapeNumber)
        BlockCollection(0) = Block1
        BlockCollection(1) = Block2
        BlockCollection(2) = Block3
        BlockCollection(3) = Block4
        'randomly selects from 7 different shapes
        Select Case ShapeNumber
            Case 0
                CreateSquare()
            Case 1
                CreateT()
            Case 2
                CreateL()
            Case 3
                CreateBackL()
            Case 4
                CreateS()
            Case 5
                CreateBackS()
            Case 6
                CreateLong()
        End Select
    End Sub

    ''' <summary>
    ''' Skips any block whose row is in MissingRows; without the list, all four are drawn.
    ''' </summary>
    Public Sub DrawBlocksOnBitmap(ByRef g As Graphics, Optional ByRef MissingRows As List(Of Integer) = Nothing)
        'draws all the blocks in the shape on the bitmap

        If MissingRows Is Nothing Then
            Block1.DrawBlockOnBitmap(g)
        Else
            If Not MissingRows.Contains(Block1.Y) Then
                Block1.DrawBlockOnBitmap(g)
            End If
        End If

        If MissingRows Is Nothing Then
            Block2.DrawBlockOnBitmap(g)
        Else
            If Not MissingRows.Contains(Block2.Y) Then
                Block2.DrawBlockOnBitmap(g)
            End If
        End If

        If MissingRows Is Nothing Then
            Block3.DrawBlockOnBitmap(g)
        Else
            If Not MissingRows.Contains(Block3.Y) Then
                Block3.DrawBlockOnBitmap(g)
            End If
        End If

        If MissingRows Is Nothing Then
            Block4.DrawBlockOnBitmap(g)
        Else
            If Not MissingRows.Contains(Block4.Y) Then
                Block4.DrawBlockOnBitmap(g)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Draws the piece away from its board position: Block1 goes to a fixed cell for each shape,
    ''' and the others keep their offsets from it. For a new long piece, Block1 at (3,0) gives
    ''' SubtractX 2 and SubtractY -2, so Block1 is drawn at (1,2) and Block4, at (6,0), is drawn at
    ''' (4,2).
    ''' </summary>
    Public Sub DrawBlocksOnDisplayBitmap(ByRef g As Graphics)
        Dim SubtractX, SubtractY As Integer
        'draws all the blocks in the shape on the bitmap
        Select Case ShapeNumber
            Case 0, 1
                SubtractX = Block1.X - 2
                SubtractY = Block1.Y - 1
            Case 2
                SubtractX = Block1.X - 3
                SubtractY = Block1.Y - 1
            Case 3
                SubtractX = Block1.X - 1
                SubtractY = Block1.Y - 1
            Case 4
                SubtractX = Block1.X - 2
                SubtractY = Block1.Y - 1
            Case 5
                SubtractX = Block1.X - 1
                SubtractY = Block1.Y - 1
            Case 6
                SubtractX = Block1.X - 1
                SubtractY = Block1.Y - 2
        End Select
        Block1.DrawBlockOnBitmap(g, Block1.X - SubtractX, Block1.Y - SubtractY)
        Block2.DrawBlockOnBitmap(g, Block2.X - SubtractX, Block2.Y - SubtractY)
        Block3.DrawBlockOnBitmap(g, Block3.X - SubtractX, Block3.Y - SubtractY)
        Block4.DrawBlockOnBitmap(g, Block4.X - SubtractX, Block4.Y - SubtractY)
    End Sub
    ''' <summary>
    ''' A block in column 0 cannot go further left, so the whole piece stays put.
    ''' </summary>
    Public Sub MoveLeft(ByRef FrozenBlocks(,) As Block, ByRef BlockShift As GameSound)
        If Block1.X = 0 Or Block2.X = 0 Or Block3.X = 0 Or Block4.X = 0 Then
            Exit Sub
        End If
        ' A block's neighbour is looked up only while that block is on the board, since a negative
        ' row would be outside FrozenBlocks.
        If (Block1.Y >= 0 AndAlso FrozenBlocks(Block1.X - 1, Block1.Y) IsNot Nothing) Or (Block2.Y >= 0 AndAlso FrozenBlocks(Block2.X - 1, Block2.Y) IsNot Nothing) Or (Block3.Y >= 0 AndAlso FrozenBlocks(Block3.X - 1, Block3.Y) IsNot Nothing) Or (Block4.Y >= 0 AndAlso FrozenBlocks(Block4.X - 1, Block4.Y) IsNot Nothing) Then
            Exit Sub
        End If
        ' Stopping first rewinds the effect, so each successful move starts it from the beginning.
        BlockShift.StopSound()
        BlockShift.Play(False)
        Block1.MoveLeft()
        Block2.MoveLeft()
        Block3.MoveLeft()
        Block4.MoveLeft()
    End Sub
    Public Sub MoveRight(ByRef FrozenBlocks(,) As Block, ByRef BlockShift As GameSound)
        ' Column 9 is the right edge of the ten-column board.
        If Block1.X = 9 Or Block2.X = 9 Or Block3.X = 9 Or Block4.X = 9 Then
            Exit Sub
        End If

        ' As in MoveLeft, a neighbour cell is looked up only for blocks on row 0 or below.
        If (Block1.Y >= 0 AndAlso FrozenBlocks(Block1.X + 1, Block1.Y) IsNot Nothing) Or (Block2.Y >= 0 AndAlso FrozenBlocks(Block2.X + 1, Block2.Y) IsNot Nothing) Or (Block3.Y >= 0 AndAlso FrozenBlocks(Block3.X + 1, Block3.Y) IsNot Nothing) Or (Block4.Y >= 0 AndAlso FrozenBlocks(Block4.X + 1, Block4.Y) IsNot Nothing) Then
            Exit Sub
        End If
        BlockShift.StopSound()
        BlockShift.Play(False)
        Block1.MoveRight()
        Block2.MoveRight()
        Block3.MoveRight()
        Block4.MoveRight()
    End Sub
    ''' <summary>
    ''' The square (0) only plays the sound, and shapes 1 to 3 always turn clockwise through four
    ''' orientations. Shapes 4 to 6 have two orientations, so the direction comes from whether
    ''' Block1 and Block2 share a row. Each call therefore undoes the previous one.
    ''' </summary>
    Public Sub Rotate(ByRef FrozenBlocks(,) As Block, ByRef BlockShift As GameSound)
        If ShapeNumber = 0 Then
            BlockShift.StopSound()
            BlockShift.Play(False)
            Exit Sub
        End If
        If ShapeNumber >= 1 And ShapeNumber <= 3 Then
            Call RotateRight(FrozenBlocks, BlockShift)
        End If

        If ShapeNumber = 4 Then
            If Block1.Y = Block2.Y Then
                Call RotateRight(FrozenBlocks, BlockShift)
            Else
                Call RotateLeft(FrozenBlocks, BlockShift)
            End If
        End If


        If ShapeNumber = 6 Or ShapeNumber = 5 Then
            If Block1.Y = Block2.Y Then
                Call RotateLeft(FrozenBlocks, BlockShift)
            Else
                Call RotateRight(FrozenBlocks, BlockShift)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Turns the piece a quarter clockwise on screen (rows grow downward) about FocalBlock: an
    ''' offset (dx, dy) from the pivot becomes (-dy, dx). For the new T, turning around (4,0) sends
    ''' Block1 from (4,-1) to (5,0), Block2 from (3,0) to (4,-1) and Block4 from (5,0) to (4,1).
    ''' </summary>
    Public Sub RotateRight(ByRef FrozenBlocks(,) As Block, ByRef BlockShift As GameSound)

        Dim CentreX As Integer = FocalBlock.X
        Dim CentreY As Integer = FocalBlock.Y
        Dim NewX(3) As Integer
        Dim NewY(3) As Integer

        For i = 0 To BlockCollection.Length - 1
            Dim BlockX As Integer = BlockCollection(i).X
            Dim BlockY As Integer = BlockCollection(i).Y
            If CentreY <> BlockY Or CentreX <> BlockX Then
                NewX(i) = CentreX + (CentreY - BlockY)
                NewY(i) = CentreY - (CentreX - BlockX)
            Else
                NewX(i) = CentreX
                NewY(i) = CentreY
            End If
        Next
        ' All four targets are checked before any block moves, so a blocked or out-of-range turn
        ' leaves the piece untouched and silent. Negative rows are allowed and skip the grid
        ' lookup, since they lie above the board.
        For i = 0 To NewX.Length - 1
            If NewX(i) < 0 Or NewX(i) > 9 Or NewY(i) > 19 Then
                Exit Sub
            End If
            If NewY(i) >= 0 Then
                If FrozenBlocks(NewX(i), NewY(i)) IsNot Nothing Then
                    Exit Sub
                End If
            End If
        Next
        BlockShift.StopSound()
        BlockShift.Play(False)
        Block1.SetPosition(NewX(0), NewY(0))
        Block2.SetPosition(NewX(1), NewY(1))
        Block3.SetPosition(NewX(2), NewY(2))
        Block4.SetPosition(NewX(3), NewY(3))

    End Sub
    ''' <summary>
    ''' Mirrors RotateRight: an offset (dx, dy) becomes (dy, -dx), a quarter turn anticlockwise on
    ''' screen, with the same checks and all-or-nothing update.
    ''' </summary>
    Public Sub RotateLeft(ByRef FrozenBlocks(,) As Block, ByRef BlockShift As GameSound)

        Dim CentreX As Integer = FocalBlock.X
        Dim CentreY As Integer = FocalBlock.Y
        Dim NewX(3) As Integer
        Dim NewY(3) As Integer

        For i = 0 To BlockCollection.Length - 1
            Dim BlockX As Integer = BlockCollection(i).X
            Dim BlockY As Integer = BlockCollection(i).Y
            If CentreY <> BlockY Or CentreX <> BlockX Then
                NewX(i) = CentreX - (CentreY - BlockY)
                NewY(i) = CentreY + (CentreX - BlockX)
            Else
                NewX(i) = CentreX
                NewY(i) = CentreY
            End If
        Next
        For i = 0 To NewX.Length - 1
            If NewX(i) < 0 Or NewX(i) > 9 Or NewY(i) > 19 Then
                Exit Sub
            End If
            If NewY(i) >= 0 Then
                If FrozenBlocks(NewX(i), NewY(i)) IsNot Nothing Then
                    Exit Sub
                End If
            End If
        Next
        BlockShift.StopSound()
        BlockShift.Play(False)
        Block1.SetPosition(NewX(0), NewY(0))
        Block2.SetPosition(NewX(1), NewY(1))
        Block3.SetPosition(NewX(2), NewY(2))
        Block4.SetPosition(NewX(3), NewY(3))
    End Sub
    ''' <summary>
    ''' Moves all four blocks one row down with no bounds or collision test of its own.
    ''' </summary>
    Public Sub MoveDown()
        Block1.MoveDown()
        Block2.MoveDown()
        Block3.MoveDown()
        Block4.MoveDown()
    End Sub
    ''' <summary>
    ''' The square sets no FocalBlock because Rotate returns before any rotation would use one.
    ''' </summary>
    Private Sub CreateSquare()
        Block1.SetPosition(4, -1)
        Block2.SetPosition(5, -1)
        Block3.SetPosition(4, 0)
        Block4.SetPosition(5, 0)
    End Sub
    Private Sub CreateT()
        Block1.SetPosition(4, -1)
        Block2.SetPosition(3, 0)
        Block3.SetPosition(4, 0)
        Block4.SetPosition(5, 0)
        FocalBlock = Block3
    End Sub
    Private Sub CreateL()
        Block1.SetPosition(5, -1)
        Block2.SetPosition(3, 0)
        Block3.SetPosition(4, 0)
        Block4.SetPosition(5, 0)
        FocalBlock = Block3
    End Sub
    Private Sub CreateBackL()
        Block1.SetPosition(3, -1)
        Block2.SetPosition(3, 0)
        Block3.SetPosition(4, 0)
        Block4.SetPosition(5, 0)
        FocalBlock = Block3
    End Sub
    Private Sub CreateS()
        Block1.SetPosition(4, -1)
        Block2.SetPosition(5, -1)
        Block3.SetPosition(3, 0)
        Block4.SetPosition(4, 0)
        FocalBlock = Block4
    End Sub
    Private Sub CreateBackS()
        Block1.SetPosition(3, -1)
        Block2.SetPosition(4, -1)
        Block3.SetPosition(4, 0)
        Block4.SetPosition(5, 0)
        FocalBlock = Block2
    End Sub
    ''' <summary>
    ''' The long piece starts flat on row 0. With Block2 as pivot, its first turn puts it in column
    ''' 4, rows -2 to 1.
    ''' </summary>
    Private Sub CreateLong()
        Block1.SetPosition(3, 0)
        Block2.SetPosition(4, 0)
        Block3.SetPosition(5, 0)
        Block4.SetPosition(6, 0)
        FocalBlock = Block2
    End Sub
End Class
