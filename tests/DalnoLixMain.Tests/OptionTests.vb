''' <summary>
''' The option view that the main window opens (mBase.openOptionView) holds the pages the start
''' registered, and what a page changes is stored when the view is closed with OK.
''' </summary>
<Collection("Main")>
Public Class OptionTests
    Private ReadOnly _Main As MainFixture

    Public Sub New(pMain As MainFixture)
        _Main = pMain
    End Sub

    Private Shared Function findButton(pParent As Control, pText As String) As Button
        For Each lChild As Control In pParent.Controls
            If TypeOf lChild Is Button AndAlso lChild.Text = pText Then Return CType(lChild, Button)
            Dim lFound As Button = findButton(lChild, pText)
            If lFound IsNot Nothing Then Return lFound
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub OptionViewHoldsTheRegisteredPagesAndStoresTheirChanges()
        ' The general page reads the Windows start-up (Run) key, which every Windows machine has.
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey(UCOptionNormal.autoRunKey).Close()
        Dim lCode As String = "WH-" & Date.Now.ToString("HHmmss")
        Dim lTitles As New List(Of String)
        Using lDriver As New FormDriver(Of DalnoLix.FrmOptionView)(
            Sub(pForm, pCount)
                For Each lTabs As TabControl In pForm.Controls.OfType(Of TabControl)()
                    For Each lPage As TabPage In lTabs.TabPages
                        lTitles.Add(lPage.Text)
                    Next
                Next
                ctl(Of TextBox)(pForm, "xWarehouseCode").Text = lCode
                findButton(pForm, "确定").PerformClick()
            End Sub)
            DalnoLix.MyHub.mBase.openOptionView()
            Assert.Equal(1, lDriver.mCount)
        End Using
        Dim lExpected As New List(Of String) From {"常规设置", "安全设置", "显示设置", "扩展模块"}
        If DalnoLix.MyHub.mBase.isMonitHost Then lExpected.InsertRange(2, {"数据保存"}) : lExpected.Add("高级设置")
        Assert.Equal(lExpected, lTitles)
        Dim lStored As New GlobalProperty
        lStored.init()
        Assert.Equal(lCode, lStored.mWarehouseCode)
    End Sub

    <Fact>
    Public Sub AutoStartSwitchedOnAndOffAgainInOneVisitIsOff()
        ' The Run value, read and removed through a key opened afresh each time.
        Dim lRunValue As Func(Of Object) = Function()
                                               Using lRun = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(UCOptionNormal.autoRunKey)
                                                   Return lRun.GetValue(UCOptionNormal.autoRunName)
                                               End Using
                                           End Function
        Dim lRemove As Action = Sub()
                                    Using lRun = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(UCOptionNormal.autoRunKey)
                                        lRun.DeleteValue(UCOptionNormal.autoRunName, False)
                                    End Using
                                End Sub
        Dim lApplied As Object = Nothing
        Try
            lRemove()
            Using lDriver As New FormDriver(Of DalnoLix.FrmOptionView)(
                Sub(pForm, pCount)
                    ' On, applied; then off again on the same page, closed with OK.
                    ctl(Of CheckBox)(pForm, "chkStart").Checked = True
                    findButton(pForm, "应用").PerformClick()
                    lApplied = lRunValue()
                    ctl(Of CheckBox)(pForm, "chkStart").Checked = False
                    findButton(pForm, "确定").PerformClick()
                End Sub)
                DalnoLix.MyHub.mBase.openOptionView()
                Assert.Equal(1, lDriver.mCount)
            End Using
            Assert.NotNull(lApplied)
            Assert.Null(lRunValue())
        Finally
            lRemove()
        End Try
    End Sub

    ''' <summary>
    ''' A single-value view (the tank tiles' values) shown and then disposed no longer follows the
    ''' font size set on the display page.
    ''' </summary>
    <Fact>
    Public Sub DisposedSingleDataViewNoLongerFollowsTheFontSize()
        Dim lProperty As GlobalProperty = DalnoLix.MyHub.mBase.mGlobalProperty
        Dim lAdjust As Integer = lProperty.fontSizeAdjust
        Dim lShow As Control
        Using lForm As New Form, lView As New UCSingleDataView
            lForm.Controls.Add(lView)
            lForm.Show()
            Application.DoEvents()
            lShow = ctl(Of Control)(lView, "xShow")
        End Using
        Dim lSize As Single = lShow.Font.Size
        Try
            lProperty.fontSizeAdjust = lAdjust + 2
            Application.DoEvents()
            Assert.Equal(lSize, lShow.Font.Size)
        Finally
            lProperty.fontSizeAdjust = lAdjust
        End Try
    End Sub
End Class
