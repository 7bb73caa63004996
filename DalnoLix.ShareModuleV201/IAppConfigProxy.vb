''' <summary>
''' Declares reading and writing of application configuration: connection strings and app strings
''' are read with a default supplied by the caller, and module settings are keyed by
''' ExtendModuleEnum and a setting name. The getModuleSettingValue overload is chosen at compile
''' time by the type of the default argument: 0 selects the Integer form, 0.0 the Double form and
''' False the Boolean form.
''' </summary>
Public Interface IAppConfigProxy


    Function readConnectionString(key As String, ByVal defaultValue As String) As String


    Sub saveConnectionString(ByVal key As String, ByVal connectionString As String)


    Sub setAppString(ByVal pKey As String, ByVal pValue As String)
    Sub addAppSetting(ByVal pKey As String, ByVal pValue As String)
    Sub saveAppConfig()

    Sub setModuleSettingValue(pModuleType As ExtendModuleEnum, ByVal pSettingName As String, ByVal pValue As String)


    Function getAppString(ByVal pKey As String, ByVal pDefaultValue As String) As String
    Function getModuleSettingValue(pModuleType As ExtendModuleEnum, ByVal pSettingName As String, ByVal pDefaultValue As Boolean) As Boolean
    Function getModuleSettingValue(pModuleType As ExtendModuleEnum, ByVal pSettingName As String, ByVal pDefaultValue As Double) As Double
    Function getModuleSettingValue(pModuleType As ExtendModuleEnum, ByVal pSettingName As String, ByVal pDefaultValue As Integer) As Integer
    Function getModuleSettingValue(pModuleType As ExtendModuleEnum, ByVal pSettingName As String, ByVal pDefaultValue As String) As String
End Interface
