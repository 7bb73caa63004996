' Drives the tank measurement form in two phases, a before phase that opens a task and an after
' phase that records against a task still executing. Loading fetches the task manager, fills the
' selection lists and shows the current user name. Choosing a tank loads that tank and its most
' recent task for the configured owner. If that task is still executing, its saved selections and
' before snapshot are restored and recalculated. checkControl then decides which phase's panel is
' editable.
Imports DevComponents.DotNetBar
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.AddView

Partial Public Class FMCalc
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub FMCalc_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.xSaveTime1.Value = Now
        Me.xSaveTime2.Value = Now

        ' Assigned before bindSelect, because the tank selection handler queries the last task
        ' through mTaskManager.
        mTaskManager = MyHub.mMain.mHost.getTankTaskManager

        bindSelect()
        loadData()

    End Sub

    Private Sub bindSelect()

        LoadProxy.loadUserTaskAndbindCombox(xUserTasks)
        LoadProxy.loadxTankObjectAndbindCombox(Me.xTaskObject)

        ' The three lookup controls load from the host's shared connection string.
        xTankOilStatus.setConnectionStringAndAutoLoad(MyHub.mMain.mHost.getConnectionProvider.connectionString)
        xStoreType.setConnectionStringAndAutoLoad(MyHub.mMain.mHost.getConnectionProvider.connectionString)
        xBaoShui.setConnectionStringAndAutoLoad(MyHub.mMain.mHost.getConnectionProvider.connectionString)

        LoadProxy.loadActiveTankAndbindCombox(xTank)

    End Sub

    Private Sub loadData()

        xUserName.Text = MyHub.mMain.mHost.getUserManager.getUserName
    End Sub

    Private Sub xTank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xTank.SelectedIndexChanged

        ' A SelectedIndex of -1 means no tank is chosen, so nothing is loaded.
        If xTank.SelectedIndex >= 0 Then
            '读取罐
            mTank1 = MyHub.mMain.mHost.getHostTankFarm.getNewTankByGID(xTank.SelectedValue)
            xProductName.Text = mTank1.mData.mProductName

            Dim lLastTask = mTaskManager.getLastTaskFromDB(MyHub.mConfig.mOwnerGID, xTank.SelectedValue)
            ' On a failed lookup mTask is cleared; on a successful one whose task is not
            ' executing, mTask keeps that task and checkControl still opens the before panel.
            If lLastTask.mResult = EMSuccessFail.resultSuccess Then
                mTask = lLastTask.mValue
                If mTask.fStatus = StatusEnum.Executing Then
                    ' FindString returns -1 when no item starts with the saved text, which leaves
                    ' the list unselected.
                    xUserTasks.SelectedIndex = xUserTasks.FindString(mTask.fTaskUserType)
                    xTankOilStatus.Text = mTask.fUserData1
                    xTaskObject.SelectedIndex = xTaskObject.FindString(mTask.fTaskObject)
                    xStoreType.Text = mTask.fUserData2
                    xBaoShui.Text = mTask.fUserData3
                    showSnapeBefore(mTask.mBeginSnapeData)

                    Dim rs = calcBefore()
                    If rs.mResult <> EMSuccessFail.resultSuccess Then
                        xHelp.Text = rs.mInfo
                    End If

                End If
            Else

                mTask = Nothing
            End If

            checkControl()

        End If


    End Sub

    Private Sub checkControl()
        ' Both panels are disabled first so that exactly one is re-enabled below.
        xPanelBefore.Enabled = False
        xPanelAfter.Enabled = False
        If mTask Is Nothing OrElse mTask.fStatus <> StatusEnum.Executing Then
            xPanelBefore.Enabled = True
            xUserTasks.Enabled = True
        Else
            xPanelAfter.Enabled = True
            xUserTasks.Enabled = False
            ' Recording after-values needs a numeric book amount; otherwise xRecord2 stays
            ' disabled and a hint is shown.
            If NumericHelper.isNumeric(Me.xBookAmount.Text, False) Then
                xRecord2.Enabled = True

            Else
                xHelp.Text = "帐面核对量不能为空"
                xRecord2.Enabled = False
            End If
        End If
    End Sub
    Private Sub xGetReal1_Click(sender As Object, e As EventArgs) Handles xGetReal1.Click
        ' Failures here go to a message box, whereas the selection handler writes them to xHelp.
        Dim rs = calcBefore()
        If rs.mResult <> EMSuccessFail.resultSuccess Then
            MsgBox("计算异常：" & rs.mInfo, , My.Application.Info.Title)
        End If
    End Sub
End Class
