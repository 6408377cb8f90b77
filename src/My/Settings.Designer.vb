Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
        End Sub
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
                   If Not addedHandler Then
                        SyncLock addedHandlerLockObject
                            If Not addedHandler Then
                                AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                                addedHandler = True
                            End If
                        End SyncLock
                    End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Theme.wav")>  _
        Public ReadOnly Property TetrisThemePath() As String
            Get
                Return CType(Me("TetrisThemePath"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("GameOver.wav")>  _
        Public ReadOnly Property TetrisGameOverPath() As String
            Get
                Return CType(Me("TetrisGameOverPath"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Boom.wav")>  _
        Public ReadOnly Property BoomPath() As String
            Get
                Return CType(Me("BoomPath"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Shift.wav")>  _
        Public ReadOnly Property ShiftPath() As String
            Get
                Return CType(Me("ShiftPath"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("High Scores.txt")>  _
        Public ReadOnly Property HighScoresPath() As String
            Get
                Return CType(Me("HighScoresPath"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("HighScores.wav")>  _
        Public ReadOnly Property TetrisHighScoresPath() As String
            Get
                Return CType(Me("TetrisHighScoresPath"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LineClear.wav")>  _
        Public ReadOnly Property LineClearPath() As String
            Get
                Return CType(Me("LineClearPath"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowPreview() As Boolean
            Get
                Return CType(Me("ShowPreview"),Boolean)
            End Get
            Set
                Me("ShowPreview") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property MusicOn() As Boolean
            Get
                Return CType(Me("MusicOn"),Boolean)
            End Get
            Set
                Me("MusicOn") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SoundOn() As Boolean
            Get
                Return CType(Me("SoundOn"),Boolean)
            End Get
            Set
                Me("SoundOn") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("37")>  _
        Public Property Left() As Integer
            Get
                Return CType(Me("Left"),Integer)
            End Get
            Set
                Me("Left") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("39")>  _
        Public Property Right() As Integer
            Get
                Return CType(Me("Right"),Integer)
            End Get
            Set
                Me("Right") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("40")>  _
        Public Property Down() As Integer
            Get
                Return CType(Me("Down"),Integer)
            End Get
            Set
                Me("Down") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("32")>  _
        Public Property Shift() As Integer
            Get
                Return CType(Me("Shift"),Integer)
            End Get
            Set
                Me("Shift") = value
            End Set
        End Property
        
        Public Property pShowPreview() As Boolean
            Get
                Return Me.ShowPreview
            End Get
            Set
                Me.ShowPreview = value
                Me.Save()
            End Set
        End Property
        
        Public Property pMusicOn() As Boolean
            Get
                Return Me.MusicOn
            End Get
            Set
                Me.MusicOn = value
                Me.Save()
            End Set
        End Property
        
        Public Property pSoundOn() As Boolean
            Get
                Return Me.SoundOn
            End Get
            Set
                Me.SoundOn = value
                Me.Save()
            End Set
        End Property
        
        Public Property pLeft() As Integer
            Get
                Return Me.Left
            End Get
            Set
                Me.Left = value
                Me.Save()
            End Set
        End Property
        
        Public Property pRight() As Integer
            Get
                Return Me.Right
            End Get
            Set
                Me.Right = value
                Me.Save()
            End Set
        End Property
        
        Public Property pDown() As Integer
            Get
                Return Me.Down
            End Get
            Set
                Me.Down = value
                Me.Save()
            End Set
        End Property
        
        Public Property pShift() As Integer
            Get
                Return Me.Shift
            End Get
            Set
                Me.Shift = value
                Me.Save()
            End Set
        End Property
        
        Public ReadOnly Property pTetrisThemePath() As String
            Get
                Return Tetris.GlobalVariables.AppPath & TetrisThemePath
            End Get
        End Property
        
        Public ReadOnly Property pTetrisGameOverPath() As String
            Get
                Return Tetris.GlobalVariables.AppPath & TetrisGameOverPath
            End Get
        End Property
        
        Public ReadOnly Property pBoomPath() As String
            Get
                Return Tetris.GlobalVariables.AppPath & BoomPath
            End Get
        End Property
        
        Public ReadOnly Property pShiftPath() As String
            Get
                Return Tetris.GlobalVariables.AppPath & ShiftPath
            End Get
        End Property
        
        Public ReadOnly Property pLineClearPath() As String
            Get
                Return Tetris.GlobalVariables.AppPath & LineClearPath
            End Get
        End Property
        
        Public ReadOnly Property pHighScoresPath() As String
            Get
                Return Tetris.GlobalVariables.AppPath & HighScoresPath
            End Get
        End Property
        
        Public ReadOnly Property pTetrisHighScoresPath() As String
            Get
                Return Tetris.GlobalVariables.AppPath & TetrisHighScoresPath
            End Get
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Tetris.My.MySettings
            Get
                Return Global.Tetris.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
