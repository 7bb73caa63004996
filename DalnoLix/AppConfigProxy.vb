' Reads and writes a program's .config file through one Configuration object that is opened once
' per instance and shared by every method. Plain appSettings keys, connection strings and
' per-module settings are covered; module settings live in ClientSettingsSection sections under
' the "ModuleSettings" section group. Each section is found by any enum name that shares the
' module's value. Edits collect in memory until saveAppConfig writes them. The add,
' connection-string and module-setting setters save at once, but setAppString does not. The
' private interface members forward to the public ones, casting the contracts' module enum by
' value.
Imports System.Configuration

#Region "快捷访问类"
Public Class AppConfigProxy
    Implements DalnoLix.Contracts.Base.IAppConfigProxy
    ''' <summary>
    ''' Shared by all members, so an unsaved change from one call is visible to the next read and is
    ''' written by any later save.
    ''' </summary>
    Dim _Config As Configuration
    Sub New()
        ' ConfigurationUserLevel.None opens the running executable's own .config, not a per-user
        ' file.
        _Config = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
    End Sub

    ''' <summary>
    ''' The .config of another program (pExePath, whose .config stands beside it), as the output
    ''' module and the export executor read the main program's settings.
    ''' </summary>
    Sub New(ByVal pExePath As String)
        _Config = ConfigurationManager.OpenExeConfiguration(pExePath)
    End Sub

    Public Sub setAppString(ByVal pKey As String, ByVal pValue As String)
        ' An unknown key is ignored rather than added. The new value stays in memory until
        ' saveAppConfig is called.
        If _Config.AppSettings.Settings(pKey) IsNot Nothing Then
            _Config.AppSettings.Settings(pKey).Value = pValue
        End If
    End Sub
    Public Sub addAppSetting(ByVal pKey As String, ByVal pValue As String)
        _Config.AppSettings.Settings.Add(pKey, pValue)
        saveAppConfig()
    End Sub

    Public Function getModuleSettingValue(ByVal pModuleType As ExtendModuleEnum, _
                                          ByVal pSettingName As String, _
                                          ByVal pDefaultValue As String) As String
        ' A missing group throws instead of falling back to the default, so a .config without this
        ' group fails loudly.
        If _Config.SectionGroups.Item("ModuleSettings") Is Nothing Then
            Throw New ConfigurationErrorsException("配置文件缺少ModuleSettings块")
        End If
        Dim _Module As ConfigurationSectionGroup = _Config.GetSectionGroup("ModuleSettings")
        Dim pSection As ClientSettingsSection = sectionOf(_Module, pModuleType)
        Dim pXml As SettingElement = pSection.Settings.Get(pSettingName)

        ' A setting that is absent, or present with empty text, yields the default.
        If pXml Is Nothing OrElse String.IsNullOrEmpty(pXml.Value.ValueXml.InnerText) Then
            Return pDefaultValue
        End If

        Return pXml.Value.ValueXml.InnerText

    End Function

    ''' <summary>
    ''' The module setting converted to the type of the default.
    ''' </summary>
    Public Function getModuleSettingValue(Of T)(ByVal pModuleType As ExtendModuleEnum, ByVal pSettingName As String, ByVal pDefaultValue As T) As T
        ' The default is turned into invariant text so that it comes back unchanged when the
        ' setting is missing. For example, a Double default of 0.5 becomes "0.5" and converts back
        ' to 0.5, while stored "1.25" becomes 1.25 whatever the machine's culture. Stored text
        ' must parse as T in the invariant culture ("True"/"False" for Boolean), or ChangeType
        ' throws.
        Dim lValue As String = getModuleSettingValue(pModuleType, pSettingName, Convert.ToString(pDefaultValue, Globalization.CultureInfo.InvariantCulture))
        Return CType(Convert.ChangeType(lValue, GetType(T), Globalization.CultureInfo.InvariantCulture), T)
    End Function

    Public Sub setModuleSettingValue(ByVal pModuleType As ExtendModuleEnum, ByVal pSettingName As String, ByVal pValue As String)
        If _Config.SectionGroups.Item("ModuleSettings") Is Nothing Then
            Throw New ConfigurationErrorsException("配置文件缺少ModuleSettings块")
        End If
        Dim _Module As ConfigurationSectionGroup = _Config.GetSectionGroup("ModuleSettings")
        Dim pSection As ClientSettingsSection = sectionOf(_Module, pModuleType)
        Dim pXml As SettingElement = pSection.Settings.Get(pSettingName)
        ' Unlike the getter, there is no default here: a setting must already exist in the section
        ' to be set.
        If pXml Is Nothing Then
            Throw New Exception("设置值在配置文件中不存在。")
        End If
        pXml.Value.ValueXml.InnerText = pValue
        ' The element is removed and re-added after its text changes so that the section's
        ' collection itself counts as changed, and the Modified save writes the new text.
        pSection.Settings.Remove(pXml)
        pSection.Settings.Add(pXml)
        saveAppConfig()
    End Sub

    Public Sub saveAppConfig()
        ' Modified mode writes only changed elements, and forceSaveAll True writes the file even
        ' when nothing is flagged as changed.
        _Config.Save(ConfigurationSaveMode.Modified, True)
    End Sub

    ''' <summary>
    ''' 获取sysConfig.config文件appSettings内Add的Key
    ''' </summary>
    ''' <param name="pKey"></param>
    ''' <param name="pDefaultValue"></param>
    ''' <returns></returns>
    Public Function getAppString(ByVal pKey As String, ByVal pDefaultValue As String) As String
        ' A key not in appSettings returns the caller's default. A key present with an empty value
        ' returns that empty value.
        If _Config.AppSettings.Settings(pKey) Is Nothing Then
            Return pDefaultValue
        End If
        Return _Config.AppSettings.Settings(pKey).Value
    End Function
    Public Sub saveConnectionString(ByVal key As String, ByVal connectionString As String)
        ' Every saved connection string gets the SqlClient provider name, whatever the caller
        ' connects to.
        Dim cnn As New ConnectionStringSettings(key, connectionString, "System.Data.SqlClient")

        Dim cssection As ConnectionStringsSection = _Config.ConnectionStrings
        ' An existing entry is removed first so that the add replaces it instead of clashing with
        ' the same name.
        If cssection.ConnectionStrings(key) IsNot Nothing Then
            cssection.ConnectionStrings.Remove(key)
        End If
        cssection.ConnectionStrings.Add(cnn) '写入connectionstring
        saveAppConfig()
    End Sub

    ''' <summary>
    ''' The connection string under key, or a failed result when the .config holds none.
    ''' </summary>
    Public Function readConnectionStringWR(ByVal key As String) As SuccessFailResult(Of String)
        ' Passing an empty default means an absent key and a key holding an empty string both
        ' become the failed result.
        Dim lValue As String = readConnectionString(key, String.Empty)
        If String.IsNullOrEmpty(lValue) Then Return SuccessFailResult(Of String).createFailResult("配置文件中没有数据库连接:" & key)
        Return SuccessFailResult(Of String).createSuccessResult(lValue)
    End Function

    Public Function readConnectionString(ByVal key As String, ByVal defaultValue As String) As String
        Try
            ' With no connection strings at all, the default is returned without looking up the
            ' key.
            If _Config.ConnectionStrings.ConnectionStrings.Count = 0 Then
                Return defaultValue
            End If

            Dim cssection As ConnectionStringsSection = _Config.ConnectionStrings
            If cssection.ConnectionStrings(key) Is Nothing Then
                Return defaultValue
            Else
                Return cssection.ConnectionStrings(key).ConnectionString
            End If

        Catch ex As Exception
            ' Any read error is shown to the user in a message box and then swallowed, and the
            ' caller gets the default.
            MsgBox("无法读取属性值" & key)
            Return defaultValue
        End Try
    End Function
    ''' <summary>
    ''' The settings section of a module: the section named after one of the enum names of its value
    ''' (the enum gives one value several names, so its ToString may name another than the section).
    ''' </summary>
    Private Shared Function sectionOf(pGroup As ConfigurationSectionGroup, pModuleType As ExtendModuleEnum) As ClientSettingsSection
        ' GetNames lists names in value order. Every name with the module's value is tried, and
        ' the first one that has a ClientSettingsSection in the group wins. For example, if names
        ' A and B share value 3 and only section "B" exists, a value whose ToString gives "A"
        ' still finds B. If no name matches, Nothing is returned.
        For Each lName As String In [Enum].GetNames(GetType(ExtendModuleEnum))
            If CInt([Enum].Parse(GetType(ExtendModuleEnum), lName)) <> CInt(pModuleType) Then Continue For
            Dim lSection = TryCast(pGroup.Sections.Get(lName), ClientSettingsSection)
            If lSection IsNot Nothing Then Return lSection
        Next
        Return Nothing
    End Function

#Region "DalnoLix.Contracts.Base.IAppConfigProxy"
    ''' <summary>
    ''' The contract of the settings as the modules read them (the tank monitor): the same settings,
    ''' the module keyed by the contracts' enum (same values).
    ''' </summary>
    Private Sub IAppConfigProxy_addAppSetting(pKey As String, pValue As String) Implements DalnoLix.Contracts.Base.IAppConfigProxy.addAppSetting
        addAppSetting(pKey, pValue)
    End Sub
    Private Sub IAppConfigProxy_saveAppConfig() Implements DalnoLix.Contracts.Base.IAppConfigProxy.saveAppConfig
        saveAppConfig()
    End Sub
    Private Sub IAppConfigProxy_saveConnectionString(key As String, connectionString As String) Implements DalnoLix.Contracts.Base.IAppConfigProxy.saveConnectionString
        saveConnectionString(key, connectionString)
    End Sub
    Private Sub IAppConfigProxy_setAppString(pKey As String, pValue As String) Implements DalnoLix.Contracts.Base.IAppConfigProxy.setAppString
        setAppString(pKey, pValue)
    End Sub
    Private Sub IAppConfigProxy_setModuleSettingValue(pModuleType As DalnoLix.Contracts.Base.ExtendModuleEnum, pSettingName As String, pValue As String) Implements DalnoLix.Contracts.Base.IAppConfigProxy.setModuleSettingValue
        ' The two enums share values, so CType maps the contracts' module value directly onto this
        ' assembly's enum.
        setModuleSettingValue(CType(pModuleType, ExtendModuleEnum), pSettingName, pValue)
    End Sub
    Private Function IAppConfigProxy_getAppString(pKey As String, pDefaultValue As String) As String Implements DalnoLix.Contracts.Base.IAppConfigProxy.getAppString
        Return getAppString(pKey, pDefaultValue)
    End Function
    Private Function IAppConfigProxy_getModuleSettingBoolean(pModuleType As DalnoLix.Contracts.Base.ExtendModuleEnum, pSettingName As String, pDefaultValue As Boolean) As Boolean Implements DalnoLix.Contracts.Base.IAppConfigProxy.getModuleSettingValue
        ' The Boolean, Double, Decimal and Integer overloads of the contract all go through the
        ' generic getter, so the parsing and default rules of getModuleSettingValue(Of T) apply to
        ' each.
        Return getModuleSettingValue(Of Boolean)(CType(pModuleType, ExtendModuleEnum), pSettingName, pDefaultValue)
    End Function
    Private Function IAppConfigProxy_getModuleSettingDouble(pModuleType As DalnoLix.Contracts.Base.ExtendModuleEnum, pSettingName As String, pDefaultValue As Double) As Double Implements DalnoLix.Contracts.Base.IAppConfigProxy.getModuleSettingValue
        Return getModuleSettingValue(Of Double)(CType(pModuleType, ExtendModuleEnum), pSettingName, pDefaultValue)
    End Function
    Private Function IAppConfigProxy_getModuleSettingDecimal(pModuleType As DalnoLix.Contracts.Base.ExtendModuleEnum, pSettingName As String, pDefaultValue As Decimal) As Decimal Implements DalnoLix.Contracts.Base.IAppConfigProxy.getModuleSettingValue
        Return getModuleSettingValue(Of Decimal)(CType(pModuleType, ExtendModuleEnum), pSettingName, pDefaultValue)
    End Function
    Private Function IAppConfigProxy_getModuleSettingInteger(pModuleType As DalnoLix.Contracts.Base.ExtendModuleEnum, pSettingName As String, pDefaultValue As Integer) As Integer Implements DalnoLix.Contracts.Base.IAppConfigProxy.getModuleSettingValue
        Return getModuleSettingValue(Of Integer)(CType(pModuleType, ExtendModuleEnum), pSettingName, pDefaultValue)
    End Function
    Private Function IAppConfigProxy_getModuleSettingString(pModuleType As DalnoLix.Contracts.Base.ExtendModuleEnum, pSettingName As String, pDefaultValue As String) As String Implements DalnoLix.Contracts.Base.IAppConfigProxy.getModuleSettingValue
        Return getModuleSettingValue(CType(pModuleType, ExtendModuleEnum), pSettingName, pDefaultValue)
    End Function
    Private Function IAppConfigProxy_readConnectionString(key As String, defaultValue As String) As String Implements DalnoLix.Contracts.Base.IAppConfigProxy.readConnectionString
        Return readConnectionString(key, defaultValue)
    End Function
#End Region
End Class
#End Region
