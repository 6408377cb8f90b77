''' <summary>
''' Entering a new high score (NewHighScore) and seeing the table (HighScores).
''' </summary>
Public Class HighScoreTests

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
        Assert.Equal({"Ann", "50", "Cid", "40", "Bob", "30"}, Enter(40, "Cid"))
    End Sub

    <Fact>
    Public Sub ATieRanksBelowTheEqualScoreAndAnEmptyFileTakesTheFirstEntry()
        UseFolder("Ann", "50")
        Assert.Equal({"Ann", "50", "Cid", "50"}, Enter(50, "Cid"))
        UseFolder()
        Assert.Equal({"Cid", "5"}, Enter(5, "Cid"))
    End Sub

    <Fact>
    Public Sub TheTableKeepsAtMostFifteenEntries()
        Dim Table As New List(Of String)
        For Entry As Integer = 1 To 15
            Table.AddRange({"Player" & Entry, CStr(200 - Entry)})
        Next
        UseFolder(Table.ToArray())
        Dim Written() As String = Enter(500, "Cid")
        Assert.Equal(30, Written.Length)
        Assert.Equal("Cid", Written(0))
        Assert.Equal("Player14", Written(28))
    End Sub

    <Fact>
    Public Sub ANameOverFifteenCharactersIsRefused()
        UseFolder()
        Using Entry As New NewHighScore(10)
            Entry.txtHighScoreName.Text = "Fifteen letters"
            Entry.txtHighScoreName.Text = "Sixteen letters!"
            Assert.Equal("Fifteen letters", Entry.txtHighScoreName.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheTableListsTheFileInOrder()
        UseFolder("Ann", "50", "Bob", "30", "Cid", "10")
        Using Table As New HighScores
            Table.Show()
            Assert.Equal({"Ann 50", "Bob 30", "Cid 10"}, Table.lvHighScores.Items.Cast(Of ListViewItem).Select(Function(Item) Item.Text & " " & Item.SubItems(1).Text).ToArray())
        End Using
    End Sub

End Class
