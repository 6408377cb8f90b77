Imports System.IO

Public Class NewHighScore

    Private ShortName As String = "" 'The short name will be used when the maximum name length is reached
    Private Const NAME_LENGTH As Integer = 15

    Public Sub New(ByVal Score As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lblScore.Text = Score

    End Sub

    Private Sub txtHighScoreName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHighScoreName.TextChanged

        'Keep the name within the given name length
        If txtHighScoreName.Text.Length > NAME_LENGTH Then
            ' Restoring the last accepted text rejects the whole edit, so pasting past 15
            ' characters keeps the old name rather than truncating it. The assignment raises this
            ' event again and takes the Else branch.
            txtHighScoreName.Text = ShortName
        Else
            ShortName = txtHighScoreName.Text
        End If

    End Sub

    Private Sub cmdSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubmit.Click

        'They have to enter a value
        If ShortName = "" Then
            MsgBox("Please enter a name for the high score")
            Exit Sub
        End If

        ' Errors inside are shown in a message box and not rethrown, so the dialog closes either
        ' way.
        EnterNewHighScore()
        Close()

    End Sub

    Private Sub EnterNewHighScore()

        Dim FileData() As String
        Dim NewFile As New List(Of String)
        Dim NewHighScoreEntered As Boolean = False

        Try
            FileData = File.ReadAllLines(GlobalVariables.Settings.pHighScoresPath)

            ' Lines alternate name then score, highest first, so each step of 2 reads one entry.
            ' An odd line count fails on i + 1 and lands in the general handler.
            For i As Integer = 0 To FileData.Length - 1 Step 2

                'Is the new highscore higher than the existing highscore at this point
                If CInt(lblScore.Text) > CInt(FileData(i + 1)) And NewHighScoreEntered = False Then
                    ' Strict greater-than ranks a tied score below existing equal scores.
                    NewFile.Add(ShortName)
                    NewFile.Add(lblScore.Text)
                    NewHighScoreEntered = True
                End If
                'Copy the original information in
                If NewFile.Count < 30 Then 'Ensure there are only 15 entries
                    NewFile.Add(FileData(i))
                    NewFile.Add(FileData(i + 1))
                End If
            Next

            'An if the highscore has not been added yet it is appended to the bottom of the list
            If NewHighScoreEntered = False Then
                ' An empty file also ends up here, giving a one-entry list.
                NewFile.Add(ShortName)
                NewFile.Add(lblScore.Text)
            End If

            'Write the new file out
            FileData = NewFile.ToArray
            File.WriteAllLines(GlobalVariables.Settings.pHighScoresPath, FileData)

        Catch s As FormatException
            ' CInt raises this when a score line is not a whole number.
            MsgBox("The text file at " & GlobalVariables.Settings.pHighScoresPath & " is in the incorrect format.")
        Catch f As FileNotFoundException
            MsgBox("File not found at " & GlobalVariables.Settings.pHighScoresPath)
        Catch e As Exception
            MsgBox("An error has occured: " & e.Message)
        End Try


    End Sub

End Class
