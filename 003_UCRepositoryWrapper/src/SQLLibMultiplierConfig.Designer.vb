<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0")> _
Friend NotInheritable Class SQLLibMultiplierConfig
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As SQLLibMultiplierConfig = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New SQLLibMultiplierConfig), SQLLibMultiplierConfig)

    Public Shared ReadOnly Property [Default]() As SQLLibMultiplierConfig
        Get
            Return defaultInstance
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SELECT a.*" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM OPENROWSET('{Provider}', '{ConnectionString}'," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     'SELECT 1 AS OK " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      ') AS a;")> _
    Public ReadOnly Property sql_openrowset_test() As String
        Get
            Return CType(Me("sql_openrowset_test"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("OPENROWSET('{Provider}', '{ConnectionString}','{RemoteStatement}')")> _
    Public ReadOnly Property sql_RemoteStatement() As String
        Get
            Return CType(Me("sql_RemoteStatement"), String)
        End Get
    End Property
End Class
