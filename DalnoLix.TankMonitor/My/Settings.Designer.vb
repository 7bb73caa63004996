Namespace My

    ''' <summary>
    ''' The module's settings. The connection strings are the defaults of the LINQ data contexts
    ''' when they are built without one (the running module passes the hub's connection string);
    ''' lpAmendment_noiseExcludeBegin/End are the fractions of the fitted value by which a point of
    ''' the level-pressure fit may differ before it is dropped as noise, on the first and on the
    ''' last pass.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.7.0.0"),
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=.;Initial Catalog=MMS_Unite;Integrated Security=True")>
        Public ReadOnly Property MMS_UniteConnectionString() As String
            Get
                Return CType(Me("MMS_UniteConnectionString"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=.;Initial Catalog=MMS_Unite_Source;Integrated Security=True")>
        Public ReadOnly Property MMS_Unite_SourceConnectionString() As String
            Get
                Return CType(Me("MMS_Unite_SourceConnectionString"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=.;Initial Catalog=ElbeniaPC;Integrated Security=True")>
        Public ReadOnly Property ElbeniaPCConnectionString() As String
            Get
                Return CType(Me("ElbeniaPCConnectionString"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=.;Initial Catalog=EntisPC;Integrated Security=True")>
        Public ReadOnly Property EntisPCConnectionString() As String
            Get
                Return CType(Me("EntisPCConnectionString"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=.;Initial Catalog=yp_test;Integrated Security=True")>
        Public ReadOnly Property yp_testConnectionString() As String
            Get
                Return CType(Me("yp_testConnectionString"), String)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0.05")>
        Public Property lpAmendment_noiseExcludeBegin() As Single
            Get
                Return CType(Me("lpAmendment_noiseExcludeBegin"), Single)
            End Get
            Set(value As Single)
                Me("lpAmendment_noiseExcludeBegin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0.05")>
        Public Property lpAmendment_noiseExcludeEnd() As Single
            Get
                Return CType(Me("lpAmendment_noiseExcludeEnd"), Single)
            End Get
            Set(value As Single)
                Me("lpAmendment_noiseExcludeEnd") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("罐区监控")>
        Public ReadOnly Property projectName() As String
            Get
                Return CType(Me("projectName"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.DalnoLix.TankMonitor.My.MySettings
            Get
                Return Global.DalnoLix.TankMonitor.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
