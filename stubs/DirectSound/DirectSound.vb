' A stand-in for the sound device of Managed DirectX's DirectSound, which is Windows only. It
' plays nothing: a buffer loads its wave file, keeps its volume, play state, looping and
' position, and writes one line to standard error each time it starts playing.

Public Enum CooperativeLevel
    Normal = 1
End Enum

<Flags()> Public Enum BufferPlayFlags
    [Default] = 0
    Looping = 1
End Enum

Public Class Device
    Private Owner As System.Windows.Forms.Control
    Private Level As CooperativeLevel

    Public Sub SetCooperativeLevel(ByVal owner As System.Windows.Forms.Control, ByVal level As CooperativeLevel)
        Me.Owner = owner
        Me.Level = level
    End Sub
End Class

Public Class BufferDescription
    Public Property GlobalFocus As Boolean
    Public Property CanGetCurrentPosition As Boolean
    Public Property ControlVolume As Boolean
End Class

Public Class SecondaryBuffer
    Private ReadOnly FileName As String
    Private Playing As Boolean
    Private Looping As Boolean
    Private Position As Integer

    ''' <summary>
    ''' Hundredths of a decibel, from -10000 (silent) to 0 (full).
    ''' </summary>
    Public Property Volume As Integer

    Public Sub New(ByVal fileName As String, ByVal description As BufferDescription, ByVal parent As Device)
        ' A missing file throws here as a real load would; so does a file that is not a wave.
        Dim Data As Byte() = IO.File.ReadAllBytes(fileName)
        If Data.Length < 12 OrElse Text.Encoding.ASCII.GetString(Data, 0, 4) <> "RIFF" OrElse Text.Encoding.ASCII.GetString(Data, 8, 4) <> "WAVE" Then
            Throw New IO.InvalidDataException(fileName & " is not a wave file.")
        End If
        Me.FileName = fileName
    End Sub

    Public Sub Play(ByVal priority As Integer, ByVal flags As BufferPlayFlags)
        Playing = True
        Looping = (flags And BufferPlayFlags.Looping) = BufferPlayFlags.Looping
        Console.Error.WriteLine("DirectSound stand-in: playing " & FileName & If(Looping, ", looping", ", once") & ", volume " & Volume)
    End Sub

    Public Sub [Stop]()
        Playing = False
    End Sub

    Public Sub SetCurrentPosition(ByVal newPosition As Integer)
        Position = newPosition
    End Sub
End Class
