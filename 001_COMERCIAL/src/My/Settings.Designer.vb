Namespace My

    ''' <summary>
    ''' User-scoped settings (Settings.settings is not in the sources): the program assigns all four
    ''' at run time and FrmRpAlm02 saves them.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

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

        ''' <summary>
        ''' CLSLlenaControl.FechaServer reads the server clock while this is on; one failed read
        ''' turns it off.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property IsConected() As Boolean
            Get
                Return CType(Me("IsConected"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("IsConected") = value
            End Set
        End Property

        ''' <summary>
        ''' FrmRpAlm02: 0 = the max/min mail of this round is still to send; it also stores True
        ''' (-1) and 2, so it is an Integer.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property MEnviado() As Integer
            Get
                Return CType(Me("MEnviado"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("MEnviado") = value
            End Set
        End Property

        ''' <summary>
        ''' FrmRpAlm02: minutes between max/min checks; 0 leaves the timed checks off.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property TIMEB() As Integer
            Get
                Return CType(Me("TIMEB"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("TIMEB") = value
            End Set
        End Property

        ''' <summary>
        ''' FrmRpAlm02: when the last max/min mail went out.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Ufecha() As Date
            Get
                Return CType(Me("Ufecha"), Date)
            End Get
            Set(ByVal value As Date)
                Me("Ufecha") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.COMERCIAL.My.MySettings
            Get
                Return Global.COMERCIAL.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
