Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Reaches the forms' private members and gives each test its own folder of sounds and
''' high scores, so that no test touches the shipped files.
''' </summary>
Module Helpers
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Public Function Field(ByVal Target As Object, ByVal Name As String) As Object
        Return Target.GetType().GetField(Name, Flags).GetValue(Target)
    End Function

    Public Sub SetField(ByVal Target As Object, ByVal Name As String, ByVal Value As Object)
        Target.GetType().GetField(Name, Flags).SetValue(Target, Value)
    End Sub

    Public Function Run(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Try
            Return Target.GetType().GetMethod(Name, Flags).Invoke(Target, Args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Points AppPath at a new folder with six silent waves and the given high scores.</summary>
    Public Sub UseFolder(ByVal ParamArray HighScores() As String)
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "falling-things-" & Guid.NewGuid().ToString("N")) & "/"
        IO.Directory.CreateDirectory(Folder)
        Dim Wave() As Byte = {82, 73, 70, 70, 36, 0, 0, 0, 87, 65, 86, 69, 102, 109, 116, 32, 16, 0, 0, 0, 1, 0, 1, 0, 64, 31, 0, 0, 64, 31, 0, 0, 1, 0, 8, 0, 100, 97, 116, 97, 0, 0, 0, 0}
        For Each Name As String In {"Theme", "GameOver", "HighScores", "Boom", "Shift", "LineClear"}
            IO.File.WriteAllBytes(Folder & Name & ".wav", Wave)
        Next
        IO.File.WriteAllLines(Folder & "High Scores.txt", HighScores)
        GlobalVariables.AppPath = Folder
    End Sub

    ''' <summary>A full table of fifteen entries, Player1 with 199 down to Player15 with 185.</summary>
    Public Function FullTable() As String()
        Dim Table As New List(Of String)
        For Entry As Integer = 1 To 15
            Table.AddRange({"Player" & Entry, CStr(200 - Entry)})
        Next
        Return Table.ToArray()
    End Function

    ''' <summary>What the action writes to standard error, where the sound stand-in reports.</summary>
    Public Function CaptureError(ByVal Action As Action) As String
        Dim Output As New IO.StringWriter
        Dim StandardError As IO.TextWriter = Console.Error
        Console.SetError(Output)
        Try
            Action()
        Finally
            Console.SetError(StandardError)
        End Try
        Return Output.ToString()
    End Function

    ''' <summary>Opens the main window as the program does, with default settings.</summary>
    Public Function LoadGame(ByVal ParamArray HighScores() As String) As TetrisForm
        UseFolder(HighScores)
        GlobalVariables.Settings.Reset()
        Dim Game As New TetrisForm
        Game.Show()
        Return Game
    End Function

    Public Sub Press(ByVal Game As TetrisForm, ByVal Key As Keys)
        Run(Game, "TetrisForm_KeyDown", Game, New KeyEventArgs(Key))
    End Sub

    ''' <summary>A piece of the given number (0 square, 1 T, ... 6 long) at its starting place.</summary>
    Public Function MakeShape(ByVal Number As Integer) As Shape
        Dim Piece As New Shape
        SetField(Piece, "ShapeNumber", Number)
        Run(Piece, {"CreateSquare", "CreateT", "CreateL", "CreateBackL", "CreateS", "CreateBackS", "CreateLong"}(Number))
        Return Piece
    End Function

    Public Function Cells(ByVal Piece As Shape) As String
        Return String.Join(" ", Array.ConvertAll(Piece.BlockCollection, Function(B) B.X & "," & B.Y))
    End Function

    ''' <summary>The volume that the sound's buffer holds now.</summary>
    Public Function Volume(ByVal Sound As Object) As Integer
        Return CType(Field(Sound, "Sound"), Microsoft.DirectX.DirectSound.SecondaryBuffer).Volume
    End Function

    ''' <summary>Keeps the message loop turning until the condition holds or the time is up.</summary>
    Public Function WaitFor(ByVal Condition As Func(Of Boolean), ByVal Milliseconds As Integer) As Boolean
        Dim Watch As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Do Until Condition()
            If Watch.ElapsedMilliseconds > Milliseconds Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function
End Module
