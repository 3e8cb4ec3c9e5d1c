Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Mono's settings provider saves a setting that was never assigned as empty, so each one
        ''' is assigned its own value first and its default survives the save.
        ''' </summary>
        Public Overrides Sub Save()
            For Each setting As Global.System.Configuration.SettingsProperty In Properties
                Me(setting.Name) = Me(setting.Name)
            Next
            MyBase.Save()
        End Sub

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Debug() As Boolean
            Get
                Return CType(Me("Debug"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Debug") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property UpgradeSettings() As Boolean
            Get
                Return CType(Me("UpgradeSettings"), Boolean)
            End Get
            Set(value As Boolean)
                Me("UpgradeSettings") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property UseDevRef() As Boolean
            Get
                Return CType(Me("UseDevRef"), Boolean)
            End Get
            Set(value As Boolean)
                Me("UseDevRef") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property FormTop() As Integer
            Get
                Return CType(Me("FormTop"), Integer)
            End Get
            Set(value As Integer)
                Me("FormTop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property FormLeft() As Integer
            Get
                Return CType(Me("FormLeft"), Integer)
            End Get
            Set(value As Integer)
                Me("FormLeft") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property FormHeight() As Integer
            Get
                Return CType(Me("FormHeight"), Integer)
            End Get
            Set(value As Integer)
                Me("FormHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property FormWidth() As Integer
            Get
                Return CType(Me("FormWidth"), Integer)
            End Get
            Set(value As Integer)
                Me("FormWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property SavedDevRef() As Integer
            Get
                Return CType(Me("SavedDevRef"), Integer)
            End Get
            Set(value As Integer)
                Me("SavedDevRef") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")>
        Public Property IpAddr() As String
            Get
                Return CType(Me("IpAddr"), String)
            End Get
            Set(value As String)
                Me("IpAddr") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("hs")>
        Public Property HsObject() As String
            Get
                Return CType(Me("HsObject"), String)
            End Get
            Set(value As String)
                Me("HsObject") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DevType() As String
            Get
                Return CType(Me("DevType"), String)
            End Get
            Set(value As String)
                Me("DevType") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Location1() As String
            Get
                Return CType(Me("Location1"), String)
            End Get
            Set(value As String)
                Me("Location1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Location2() As String
            Get
                Return CType(Me("Location2"), String)
            End Get
            Set(value As String)
                Me("Location2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property SavedSort() As String
            Get
                Return CType(Me("SavedSort"), String)
            End Get
            Set(value As String)
                Me("SavedSort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ScriptName() As String
            Get
                Return CType(Me("ScriptName"), String)
            End Get
            Set(value As String)
                Me("ScriptName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ScriptParms() As String
            Get
                Return CType(Me("ScriptParms"), String)
            End Get
            Set(value As String)
                Me("ScriptParms") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ScriptEntryPoint() As String
            Get
                Return CType(Me("ScriptEntryPoint"), String)
            End Get
            Set(value As String)
                Me("ScriptEntryPoint") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property SearchString() As String
            Get
                Return CType(Me("SearchString"), String)
            End Get
            Set(value As String)
                Me("SearchString") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property SelectedEvent() As String
            Get
                Return CType(Me("SelectedEvent"), String)
            End Get
            Set(value As String)
                Me("SelectedEvent") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.galteRel.My.MySettings
            Get
                Return Global.galteRel.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
