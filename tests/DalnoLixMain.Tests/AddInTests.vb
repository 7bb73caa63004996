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
End Class
