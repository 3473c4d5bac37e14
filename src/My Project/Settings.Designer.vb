Namespace My

    ''' <summary>
    ''' The program's settings. Their defaults stand in App.config and in the attributes below;
    ''' user-scoped values are saved per user, and saved again on exit.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)
        Private Shared addedHandler As Boolean
        Private Shared addedHandlerLockObject As New Object

        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property AutoStart() As Boolean
            Get
                Return CType(Me("AutoStart"), Boolean)
            End Get
            Set(value As Boolean)
                Me("AutoStart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property AutoUpdate() As Boolean
            Get
                Return CType(Me("AutoUpdate"), Boolean)
            End Get
            Set(value As Boolean)
                Me("AutoUpdate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ShowCheckingMsg() As Boolean
            Get
                Return CType(Me("ShowCheckingMsg"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ShowCheckingMsg") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ShowDriversUpToDate() As Boolean
            Get
                Return CType(Me("ShowDriversUpToDate"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ShowDriversUpToDate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("24")> _
        Public Property DrvUpdInterval() As UShort
            Get
                Return CType(Me("DrvUpdInterval"), UShort)
            End Get
            Set(value As UShort)
                Me("DrvUpdInterval") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("60")> _
        Public Property BootDelay() As Integer
            Get
                Return CType(Me("BootDelay"), Integer)
            End Get
            Set(value As Integer)
                Me("BootDelay") = value
            End Set
        End Property

        ''' <summary>
        ''' The version notes that About, History shows when no History.txt lies beside the exe.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public ReadOnly Property Changes() As String
            Get
                Return CType(Me("Changes"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.AutoGraphicsUpdater.My.MySettings
            Get
                Return Global.AutoGraphicsUpdater.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace
