Imports System.IO
Imports DalnoLix.TankMonitorFacade

''' <summary>
''' F3 OPC server: the server runs on a Windows DLL (WtOPCSvr.dll) that no other machine has; its
''' start is followed through the settings of the main program's .config to the first call into the
''' DLL.
''' </summary>
<Collection("Facade")>
Public Class OpcServerTests
    Private ReadOnly _Fixture As FacadeFixture

    Public Sub New(pFixture As FacadeFixture)
        _Fixture = pFixture
    End Sub

    ''' <summary>
    ''' The OPC server config form saves its switch to the module's settings.
    ''' </summary>
    <Fact>
    Public Sub TheConfigFormSavesTheServerSwitch()
        Using lMain As New TankMonitorFacadeMain
            DalnoLix.TankMonitorFacade.MyHub.mMain = lMain
            lMain.init().throwIfFalse()
            lMain.mProperty.mOPCServerEnable = False
            lMain.mProperty.save().throwIfFalse()
            Using lForm As New FrmOPCServerConfig
                ' What the form's Load runs: the settings, the tag map and the tank tree.
                lForm.run()
                Dim lSwitch = CType(GetType(FrmOPCServerConfig).GetProperty("xOPCServerEnable", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lForm), DevComponents.DotNetBar.SwitchButtonItem)
                Assert.False(lSwitch.Value)
                lSwitch.Value = True
                GetType(FrmOPCServerConfig).GetMethod("saveData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, Nothing)
                lForm.Close()
            End Using
        End Using
        Dim lStored As New MyProperty
        lStored.ready().throwIfFalse()
        Assert.True(lStored.mOPCServerEnable)
        lStored.mOPCServerEnable = False
        lStored.save().throwIfFalse()
    End Sub

    <Fact>
    Public Sub TheServerStartReadsTheMainProgramsSettingsAndCallsTheOpcDll()
        Dim lFolder As String = Path.Combine(Path.GetTempPath(), "dalnolix-opc-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(lFolder)
        Dim lCurrent As String = Environment.CurrentDirectory
        Try
            ' The server looks for its DLL in the current folder: here a file that is no library.
            File.WriteAllBytes(Path.Combine(lFolder, OPCServer.cDLLFile), New Byte() {0, 1, 2, 3})
            Environment.CurrentDirectory = lFolder
            Using lMain As New TankMonitorFacadeMain
                lMain.init().throwIfFalse()
                Using lServer As New OPCServer(lMain, New AppConfigProxy(_Fixture.mMainExe))
                    Dim lResult = lServer.init()
                    Assert.True(lResult.isFalse)
                    Assert.IsType(Of DllNotFoundException)(lResult.mException)
                    Assert.False(lServer.mInitOK)
                    Assert.Equal("Test.TankMonitor", System.Text.Encoding.ASCII.GetString(lServer.mServerName))
                End Using
            End Using
        Finally
            Environment.CurrentDirectory = lCurrent
            Directory.Delete(lFolder, True)
        End Try
    End Sub
End Class
