' Supplies a ribbon container and a status-bar container that a host IMDIForm takes in, plus a
' switch and buttons that drive the plugin held in MyHub.mMain. Callers hand over the host with
' mergeMDI, then call run to hook the global user-right event and set the switch. disposeMe
' unhooks that event. Disposing the form takes both containers back off the host. setStatusInfo
' may be called from any thread.
Imports DalnoLix.Base
Imports DBReg

Public Class FrmMenu

#Region "UI关联处理"
    Dim _MDI As IMDIForm

    ''' <summary>
    ''' 合并菜单栏、状态栏至主窗体
    ''' </summary>
    ''' <param name="pMDI"></param>
    ''' <remarks></remarks>
    Friend Sub mergeMDI(ByVal pMDI As IMDIForm)
        ' _MDI is stored before the null check, so with no host removeMerge later finds Nothing
        ' and does nothing.
        _MDI = pMDI
        If _MDI Is Nothing Then Return

        pMDI.addRibbonMergeContainer(xMergeContainer1)
        pMDI.addStatusBarContainer(xBarStatus)

        pMDI.resizeDockControl()
    End Sub

    ''' <summary>
    ''' 移除主窗体上关联项
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub removeMerge()
        ' Only a recorded host had containers merged into it, so there is nothing to remove
        ' otherwise.
        If _MDI IsNot Nothing Then
            _MDI.removeMergeContainer(xMergeContainer1)
            _MDI.removeStatusBarContainer(xBarStatus)
        End If
    End Sub

    ''' <summary>
    ''' 初始化
    ''' </summary>
    ''' <remarks></remarks>
    Sub run()
        bindEvent()

        '设置开关状态
        xSwitch.Value = Not MyHub.mMain.mProperty.mExporDisable
    End Sub

    ''' <summary>
    ''' 退出
    ''' </summary>
    ''' <remarks></remarks>
    Sub disposeMe()
        ' This only unhooks the global event. The merged containers are removed by the Disposed
        ' handler.
        breakEvent()
    End Sub

    Private Sub FrmMenu_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        removeMerge()
    End Sub

#End Region

    ''' <summary>
    ''' 设置状态栏信息
    ''' </summary>
    ''' <param name="pInfo"></param>
    ''' <remarks></remarks>
    Sub setStatusInfo(ByVal pInfo As String)
        ' Off the UI thread the method re-posts itself through BeginInvoke, which returns without
        ' waiting. The label is then updated later on the UI thread.
        If Me.InvokeRequired Then
            Dim tAction As New Action(Of String)(AddressOf setStatusInfo)
            Me.BeginInvoke(tAction, pInfo)
        Else
            Try
                xRunStatus.Text = pInfo
            Catch ex As Exception

            End Try
        End If
    End Sub

#Region "事件"

    Private Sub bindEvent()
        ' bindEvent and breakEvent check the same object. When mGlobalEvent is absent, no handler
        ' is ever attached or removed.
        If MyHub.mBase.mGlobalEvent IsNot Nothing Then
            AddHandler MyHub.mBase.mGlobalEvent.eUserRightChange, AddressOf _globalEvent_UserRightChanged
        End If
    End Sub

    Private Sub breakEvent()
        If MyHub.mBase.mGlobalEvent IsNot Nothing Then
            ' AddressOf the same method yields an equal delegate, so this removes the handler
            ' added in bindEvent.
            RemoveHandler MyHub.mBase.mGlobalEvent.eUserRightChange, AddressOf _globalEvent_UserRightChanged
        End If
    End Sub

    ''' <summary>
    ''' Re-applies the current user's rights to the switch and the config button each time the
    ''' global user-right event fires.
    ''' </summary>
    Private Sub _globalEvent_UserRightChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        With MyHub.mBase.user
            .disableIfNoRight(xSwitch, True)
            .disableIfNoRight(xMyExportConfig, True)
        End With
    End Sub

#End Region

    Private Sub xMyExportConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMyExportConfig.Click
        ' Using disposes the config dialog once ShowDialog returns.
        Using tFm As New FMConfig
            tFm.ShowDialog()
        End Using
    End Sub

    Private Sub xTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTest.Click
        MyHub.mMain.restart()
    End Sub

    Private Sub xaaTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xaaTest.Click
        MyHub.mMain.exportDailyData()
    End Sub

    Private Sub xSwitch_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xSwitch.ValueChanged
        ' Writes the inverse back and persists it at once, so every toggle reaches the store.
        MyHub.mMain.mProperty.mExporDisable = Not xSwitch.Value
        MyHub.mMain.mProperty.save()
    End Sub
End Class
