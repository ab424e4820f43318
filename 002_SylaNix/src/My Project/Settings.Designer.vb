Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ' AppStartup writes two connection settings whose names are hidden strings: they are added
        ' under those names, application-scoped like TraducaoConnectionString.
        Public Sub New()
            For Each name As String In New String() {StringLookup.LookupString(-1790713799), StringLookup.LookupString(-1790711883)}
                Dim setting As New Global.System.Configuration.SettingsProperty(Me.Properties("TraducaoConnectionString"))
                setting.Name = name
                Me.Properties.Add(setting)
            Next
        End Sub

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public ReadOnly Property TraducaoConnectionString() As String
            Get
                Return CType(Me("TraducaoConnectionString"), String)
            End Get
        End Property
    End Class
End Namespace
