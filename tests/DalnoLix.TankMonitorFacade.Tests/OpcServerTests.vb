Imports System.IO
Imports DalnoLix.TankMonitorFacade

''' <summary>
''' OPC server: its settings from the output ribbon of the running program; the server runs on a
''' Windows DLL (WtOPCSvr.dll) that no other machine has, so its start is followed through the
''' settings of the main program's .config to the first call into the DLL.
''' </summary>
<Collection("Facade")>
Public Class OpcServerTests
    Private ReadOnly _Fixture As FacadeFixture
    Private Const _User As String = "f3user"
    Private Const _Password As String = "pwf3"

    Public Sub New(pFixture As FacadeFixture)
        _Fixture = pFixture
    End Sub

    ''' <summary>
    ''' The operator opens the OPC server settings from the output ribbon (after his password): the
    ''' tag tree holds the fixture's tank with its gauge; switching the server on enables Save, which
    ''' stores the switch.
    ''' </summary>
    <Fact>
    Public Sub TheSettingsShowTheTanksAndSaveTheServerSwitch()
        _Fixture.loginAs(_User, _Password, "F3")
        Dim lOutput = _Fixture.mOutput
        lOutput.mProperty.mOPCServerEnable = False
        lOutput.mProperty.save().throwIfFalse()
        Dim lNodes As New List(Of String), lSaveEnabled As Boolean
        Try
            _Fixture.fromOutputRibbon(Of FrmOPCServerConfig)("xTMOPCConfig", _Password,
                Sub(pForm)
                    For Each lTank As DevComponents.AdvTree.Node In item(Of DevComponents.AdvTree.AdvTree)(pForm, "xAdvTree").Nodes
                        lNodes.Add(lTank.Text)
                        lNodes.AddRange(lTank.Nodes.Cast(Of DevComponents.AdvTree.Node).Select(Function(p) p.Text))
                    Next
                    item(Of DevComponents.DotNetBar.SwitchButtonItem)(pForm, "xOPCServerEnable").SetValue(True, DevComponents.DotNetBar.eEventSource.Mouse)
                    Dim lSave = item(Of DevComponents.DotNetBar.BaseItem)(pForm, "xSave")
                    lSaveEnabled = lSave.Enabled
                    If lSaveEnabled Then click(lSave)
                    click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, "xExit"))
                End Sub)
            Assert.True(lNodes.Contains(FacadeFixture.mTankName), "the tag tree holds: " & String.Join(", ", lNodes))
            Assert.Contains(lNodes, Function(p) p.StartsWith("G-" & FacadeFixture.mTankName))
            Assert.True(lSaveEnabled, "Save is disabled")
            Dim lStored As New MyProperty
            lStored.ready().throwIfFalse()
            Assert.True(lStored.mOPCServerEnable)
        Finally
            lOutput.mProperty.mOPCServerEnable = False
            lOutput.mProperty.save().throwIfFalse()
        End Try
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
