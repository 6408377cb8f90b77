''' <summary>
''' The rules of Shape that moves and turns rest on.
''' </summary>
Public Class ShapeTests

    ''' <summary>
    ''' Frozen(10, 20) has indices 0 to 10 and 0 to 20. Each test gets a new instance, so it starts
    ''' with an empty array.
    ''' </summary>
    Private ReadOnly Frozen(10, 20) As Block
    Private ReadOnly Shift As GameSound

    ''' <summary>
    ''' UseFolder writes Shift.wav into a new folder so GameSound can load it.
    ''' </summary>
    Public Sub New()
        UseFolder()
        Shift = New GameSound(New Microsoft.DirectX.DirectSound.Device, GlobalVariables.Settings.pShiftPath, 1)
    End Sub

    <Fact>
    Public Sub MovesStopAtBothWallsAndAtFrozenBlocks()
        Dim Piece As Shape = MakeShape(1)
        ' Ten moves are more than the board's width needs, so the piece ends against the wall:
        ' column 0 on the left and column 9 on the right.
        For i As Integer = 1 To 10
            Piece.MoveLeft(Frozen, Shift)
        Next
        Assert.Equal("1,-1 0,0 1,0 2,0", Cells(Piece))
        For i As Integer = 1 To 10
            Piece.MoveRight(Frozen, Shift)
        Next
        Assert.Equal("8,-1 7,0 8,0 9,0", Cells(Piece))

        Piece = MakeShape(1)
        Piece.MoveDown()
        ' Frozen blocks at (2, 1) and (6, 1) sit beside the piece's bottom row of 3 to 5, blocking
        ' both moves.
        Frozen(2, 1) = New Block(2, 1, 1)
        Frozen(6, 1) = New Block(6, 1, 1)
        Piece.MoveLeft(Frozen, Shift)
        Piece.MoveRight(Frozen, Shift)
        Assert.Equal("4,0 3,1 4,1 5,1", Cells(Piece))

        ' A block still above the board does not let the others slide into frozen blocks.
        Piece = MakeShape(1)
        ' At its start the piece has Block1 at row -1. The frozen blocks at row 0 sit beside its
        ' lower blocks.
        Frozen(2, 0) = New Block(2, 0, 1)
        Frozen(6, 0) = New Block(6, 0, 1)
        Piece.MoveLeft(Frozen, Shift)
        Assert.Equal("4,-1 3,0 4,0 5,0", Cells(Piece))
        Piece.MoveRight(Frozen, Shift)
        Assert.Equal("4,-1 3,0 4,0 5,0", Cells(Piece))
    End Sub

    <Fact>
    Public Sub ATurnGoesAboutTheFocalBlockAndABlockedTurnLeavesThePiece()
        Dim Piece As Shape = MakeShape(1)
        Piece.MoveDown()
        ' The turn maps each offset (dx, dy) from the focal block at (4, 1) to (-dy, dx). For
        ' example, Block1 at (4, 0) goes to (5, 1).
        Piece.Rotate(Frozen, Shift)
        Assert.Equal("5,1 4,0 4,1 4,2", Cells(Piece))

        ' A second turn would put a block at (3, 1), so occupying that cell makes the turn fail,
        ' and the piece stays as it was.
        Frozen(3, 1) = New Block(3, 1, 1)
        Piece.Rotate(Frozen, Shift)
        Assert.Equal("5,1 4,0 4,1 4,2", Cells(Piece))
    End Sub

    <Fact>
    Public Sub TheSquareDoesNotTurnAndTwoWayPiecesTurnBack()
        Dim Square As Shape = MakeShape(0)
        Square.Rotate(Frozen, Shift)
        Assert.Equal("4,-1 5,-1 4,0 5,0", Cells(Square))

        ' Two steps down leave room to turn on the board. For the S, back S and long pieces, a
        ' second turn must restore the starting cells.
        For Each Number As Integer In {4, 5, 6}
            Dim Piece As Shape = MakeShape(Number)
            Piece.MoveDown()
            Piece.MoveDown()
            Dim Start As String = Cells(Piece)
            Piece.Rotate(Frozen, Shift)
            Assert.NotEqual(Start, Cells(Piece))
            Piece.Rotate(Frozen, Shift)
            Assert.Equal(Start, Cells(Piece))
        Next
    End Sub

End Class
