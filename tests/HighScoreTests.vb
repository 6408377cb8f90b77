''' <summary>
''' Entering a new high score (NewHighScore). GameTests sees the table through the H key.
''' </summary>
Public Class HighScoreTests

    ''' <summary>
    ''' Types Name into a NewHighScore for Score, submits it, and returns the file's lines, which
    ''' are name and score pairs.
    ''' </summary>
    Private Shared Function Enter(ByVal Score As Integer, ByVal Name As String) As String()
        Using Entry As New NewHighScore(Score)
            Entry.txtHighScoreName.Text = Name
            Run(Entry, "cmdSubmit_Click", Entry.cmdSubmit, EventArgs.Empty)
        End Using
        Return IO.File.ReadAllLines(GlobalVariables.Settings.pHighScoresPath)
    End Function

    <Fact>
    Public Sub ANewHighScoreGoesInOrder()
        UseFolder("Ann", "50", "Bob", "30")
        ' A score of 40 lands between 50 and 30.
        Assert.Equal({"Ann", "50", "Cid", "40", "Bob", "30"}, Enter(40, "Cid"))
    End Sub

    <Fact>
    Public Sub ATieRanksBelowTheEqualScoreAndAnEmptyFileTakesTheFirstEntry()
        UseFolder("Ann", "50")
        ' A tied score goes below the existing equal entry, and an empty file gets just the new
        ' pair.
        Assert.Equal({"Ann", "50", "Cid", "50"}, Enter(50, "Cid"))
        UseFolder()
        Assert.Equal({"Cid", "5"}, Enter(5, "Cid"))
    End Sub

    <Fact>
    Public Sub TheTableKeepsAtMostFifteenEntries()
        ' Fifteen entries plus a higher score still write 30 lines. Cid comes first and Player14
        ' ends the table, because Player15 drops off.
        UseFolder(FullTable())
        Dim Written() As String = Enter(500, "Cid")
        Assert.Equal(30, Written.Length)
        Assert.Equal("Cid", Written(0))
        Assert.Equal("Player14", Written(28))
    End Sub

    <Fact>
    Public Sub ANameOverFifteenCharactersIsRefused()
        UseFolder()
        Using Entry As New NewHighScore(10)
            ' Fifteen characters are accepted. The sixteen-character text is refused, and the box
            ' keeps its earlier text.
            Entry.txtHighScoreName.Text = "Fifteen letters"
            Entry.txtHighScoreName.Text = "Sixteen letters!"
            Assert.Equal("Fifteen letters", Entry.txtHighScoreName.Text)
        End Using
    End Sub

End Class
