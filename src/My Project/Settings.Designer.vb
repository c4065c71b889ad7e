Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Control")> _
        Public Property ToolstripColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("ToolstripColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("ToolstripColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Terminart() As Integer
            Get
                Return CType(Me("Terminart"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Terminart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property Datumsbereich_Berittliste() As Integer
            Get
                Return CType(Me("Datumsbereich_Berittliste"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Datumsbereich_Berittliste") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("SQLite")> _
        Public ReadOnly Property Datenbanktyp() As String
            Get
                Return CType(Me("Datenbanktyp"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=Termine.db")> _
        Public ReadOnly Property Datenbankverbindung() As String
            Get
                Return CType(Me("Datenbankverbindung"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.Plugin_Terminliste.My.MySettings
            Get
                Return Global.Plugin_Terminliste.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
