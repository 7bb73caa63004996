Imports System.IO
Imports DalnoLix.TankMonitorFacade

''' <summary>
''' The framework on the test database (BaseFixture), with the output module in the licence data
''' the test hands the licence controller: the module's value holds the licensed exports
''' (FunctionEnum bits), set by each test with licenseExports. The program's module settings are
''' read from a main program's .config in a folder of the fixture (the runner's own .config has
''' none).
''' </summary>
Public Class FacadeFixture
    Inherits BaseFixture

    Public ReadOnly mFolder As String = Path.Combine(Path.GetTempPath(), "dalnolix-facade-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly mMainExe As String = Path.Combine(mFolder, "EntisMain.exe")

    Public Sub New()
        MyBase.New()
        Directory.CreateDirectory(mFolder)
        File.WriteAllBytes(mMainExe, New Byte() {})
        ' The sections are named as the program names them: by the module's enum name.
        Dim lCommon As String = ExtendModuleEnum.common.ToString
        Dim lTankMonitor As String = ExtendModuleEnum.tankMonitor.ToString
        Const cSection As String = "<section name=""{0}"" type=""System.Configuration.ClientSettingsSection, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"" />"
        File.WriteAllText(mMainExe & ".config",
            "<?xml version=""1.0"" encoding=""utf-8""?><configuration><configSections><sectionGroup name=""ModuleSettings"">" &
            String.Format(cSection, lCommon) & String.Format(cSection, lTankMonitor) &
            "</sectionGroup></configSections><ModuleSettings><" & lCommon & " /><" & lTankMonitor & ">" &
            "<setting name=""opcServerName_LNG"" serializeAs=""String""><value>Test.TankMonitor</value></setting>" &
            "</" & lTankMonitor & "></ModuleSettings></configuration>")
        MyHub.mBase.mAppSetting = New AppConfigProxy(mMainExe)
        MyHub.mBase.mGlobalProperty.mSystemConfigOK = True
    End Sub

    Public Sub licenseExports(pBits As FunctionEnum)
        MyHub.mBase.mSNControler.mSNData.mOrderModuleData(CInt(FunctionEnum.Function)) = CByte(pBits)
    End Sub
End Class

<CollectionDefinition("Facade")>
Public Class FacadeCollection
    Implements ICollectionFixture(Of FacadeFixture)
End Class
