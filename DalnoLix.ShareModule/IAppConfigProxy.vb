''' <summary>
''' Contract for reading and writing application settings, connection strings and per-module
''' settings keyed by ExtendModuleEnum, where each getter takes a default to fall back on.
''' saveAppConfig is a member separate from the setters.
''' </summary>
Public Interface IAppConfigProxy

    Function getAppString(ByVal pKey As String, ByVal pDefaultValue As String) As String

    Sub setAppString(ByVal pKey As String, ByVal pValue As String)

    Sub addAppSetting(ByVal pKey As String, ByVal pValue As String)

    Function readConnectionString(ByVal key As String, ByVal defaultValue As String) As String
    Sub saveConnectionString(ByVal key As String, ByVal connectionString As String)

    Sub setModuleSettingValue(ByVal pModuleType As ExtendModuleEnum, ByVal pSettingName As String, ByVal pValue As String)

    ''' <summary>
    ''' These overloads differ only in the type of the default, so that argument picks both the
    ''' overload and the return type. Passing 0 selects Integer, 0D selects Decimal and 0.0 selects
    ''' Double.
    ''' </summary>
    Function getModuleSettingValue(ByVal pModuleType As ExtendModuleEnum, ByVal pSettingName As String, ByVal pDefaultValue As Boolean) As Boolean

    Function getModuleSettingValue(ByVal pModuleType As ExtendModuleEnum, ByVal pSettingName As String, ByVal pDefaultValue As Double) As Double

    Function getModuleSettingValue(ByVal pModuleType As ExtendModuleEnum, ByVal pSettingName As String, ByVal pDefaultValue As Decimal) As Decimal

    Function getModuleSettingValue(ByVal pModuleType As ExtendModuleEnum, ByVal pSettingName As String, ByVal pDefaultValue As Integer) As Integer

    Function getModuleSettingValue(ByVal pModuleType As ExtendModuleEnum, ByVal pSettingName As String, ByVal pDefaultValue As String) As String

    Sub saveAppConfig()

End Interface
