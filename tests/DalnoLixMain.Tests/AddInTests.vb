Imports DevComponents.DotNetBar

''' <summary>
''' The start finds and activates the add-in TellaRen through the program's AddInManager, the
''' add-ins option page lists it, its ribbon tab stands in the main window, and a click on one of its
''' buttons goes back to the add-in, which opens its form.
''' </summary>
<Collection("Main")>
Public Class AddInTests
    Private ReadOnly _Main As MainFixture

    Public Sub New(pMain As MainFixture)
        _Main = pMain
    End Sub

    <Fact>
    Public Sub AddInFoundListedAndItsRibbonCommandsComeBack()
        Assert.True(_Main.mStartResult.isTrue, _Main.mStartResult.mInfo)
        Assert.Equal({"TELLAREN"}, DalnoLix.Main.MyHub.mAddInManager.getAddInMainDict.Keys.ToArray)

        ' The add-ins option page lists it as switched on.
        Using lPage As New UCOptionAddIns
            lPage.loadData()
            Assert.True(Assert.Single(lPage.xBindingSource.List.Cast(Of PluginManagerItem), Function(p) p.mName = "TellaRen").mEnable)
        End Using

        ' Its tab, with a button a command.
        Dim lTab = CType(_Main.mMainForm.xRibbonControl.Items("TELLAREN_xRibbonTabItemAddInTellaRen2019"), RibbonTabItem)
        Dim lButtons = lTab.Panel.Controls.OfType(Of RibbonBar).SelectMany(Function(b) b.Items.OfType(Of ButtonItem)).ToList
        Assert.Equal(7, lButtons.Count)

        ' A click goes back to the add-in under the button's own name: it opens the shift report.
        Dim lBefore As Integer = Application.OpenForms.Count
        lButtons.First(Function(b) b.Name = "TELLAREN_XREPORTSC").RaiseClick()
        Dim lReport As Form = Application.OpenForms.Cast(Of Form).Last
        Try
            Assert.Equal(lBefore + 1, Application.OpenForms.Count)
            Assert.Equal("FMRecordReport", lReport.GetType.Name)
            Assert.Equal("twentyTwoHour", CallByName(lReport, "mBeginHour", CallType.Get).ToString)
        Finally
            lReport.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TabsOfOneNameShareOneTabAndTheSwitchGoesBackToTheAddIn()
        Dim lMain = _Main.mMainForm
        ' An add-in's UI define (as getMainFormPartDefine gives it): two tabs of one name, one with
        ' a switch.
        Dim lDefine As String = "{""mKeyName"":""TestAddIn"",""mRibbonTabList"":[" &
            "{""mName"":""xTabTest"",""mText"":""Test"",""mRibbonBar"":[{""mName"":""xBar1"",""mText"":""Bar1"",""mBaseItem"":[{""mControlType"":""SwitchButtonItem"",""mName"":""xSwitch"",""mText"":""Switch"",""mCommandParameter"":""False""}]}]}," &
            "{""mName"":""xTabTest"",""mText"":""Test"",""mRibbonBar"":[{""mName"":""xBar2"",""mText"":""Bar2"",""mBaseItem"":[{""mControlType"":""ButtonItem"",""mName"":""xButton"",""mText"":""Button""}]}]}]}"
        Dim lCommands As New List(Of String)
        Dim lHandler As DalnoLix.Contracts.Main.IHostMainUI.eCommandHandleEventHandler = Sub(pKey, pName, pParameter) lCommands.Add(pKey & "/" & pName & "/" & pParameter)
        AddHandler lMain.eCommandHandle, lHandler
        Try
            Assert.True(lMain.addExtendUIDefind(lDefine).isTrue)
            Dim lTabs = lMain.xRibbonControl.Items.OfType(Of RibbonTabItem).Where(Function(t) t.Name = "TESTADDIN_xTabTest").ToList
            Assert.Equal(2, Assert.Single(lTabs).Panel.Controls.OfType(Of RibbonBar).Count)
            Dim lSwitch = lTabs(0).Panel.Controls.OfType(Of RibbonBar).SelectMany(Function(b) b.Items.OfType(Of SwitchButtonItem)).Single
            lSwitch.Value = True
            Assert.Equal({"TESTADDIN/xSwitch/True"}, lCommands)
        Finally
            RemoveHandler lMain.eCommandHandle, lHandler
            For Each lTab In lMain.xRibbonControl.Items.OfType(Of RibbonTabItem).Where(Function(t) t.Name = "TESTADDIN_xTabTest").ToList
                lMain.xRibbonControl.Items.Remove(lTab)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub AddInsOptionListStandsBesideANativeLibraryInThePluginsFolder()
        ' A plug-in's own native dependency in Plugins\ (not a .NET assembly).
        Dim lFolder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Plugins")
        Dim lMade As Boolean = Not IO.Directory.Exists(lFolder)
        Dim lNative As String = IO.Path.Combine(lFolder, "native.dll")
        IO.Directory.CreateDirectory(lFolder)
        IO.File.WriteAllBytes(lNative, New Byte() {&H7F, &H45, &H4C, &H46, 2, 1, 1, 0, 0, 0, 0, 0, 0, 0, 0, 0})
        Try
            Dim lManager As New PluginsManager
            Assert.True(lManager.init().isTrue, lManager.mInitResult.mInfo)
            Assert.Contains(lManager.mPluginList, Function(p) p.mName = "TellaRen")
            ' The start loads the plug-ins that are switched on past it as well.
            lManager.loadOuterExtends()
        Finally
            IO.File.Delete(lNative)
            If lMade Then IO.Directory.Delete(lFolder, True)
        End Try
    End Sub
End Class
