' Shares a settings object and the startup-relative resources folder path app-wide.
Option Explicit On
Option Strict On

Module GlobalVariables
    Public Settings As New My.MySettings
    ''' <summary>
    ''' The trailing backslash lets callers append file names directly.
    ''' </summary>
    Public AppPath As String = Application.StartupPath & "\Resources\"

End Module
