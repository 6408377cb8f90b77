Public Class HighScores

    Private Sub HighScores_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim FileData() As String = IO.File.ReadAllLines(GlobalVariables.Settings.pHighScoresPath)

            ' Lines alternate name then score, highest first, as NewHighScore writes them, so each
            ' step of 2 reads one entry.
            For i As Integer = 0 To FileData.Length - 1 Step 2
                lvHighScores.Items.Add(New ListViewItem(New String() {FileData(i), FileData(i + 1)}))
            Next

        Catch f As IO.FileNotFoundException
            MsgBox("File not found at " & GlobalVariables.Settings.pHighScoresPath)
        Catch ex As Exception
            MsgBox("An error has occured: " & ex.Message)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Close()

    End Sub

End Class
