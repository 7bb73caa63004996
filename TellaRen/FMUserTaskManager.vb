' Provides a dialog for editing the user-defined task types held in the shared configuration. On
' load it fills the task-type and status combo columns, then binds the configuration's own list
' through the binding source, so grid adds, edits and deletes change that list directly. Row
' validation rejects a name already used by another entry. Save commits the pending grid edit and
' persists the configuration only when no row is left dirty, then logs the action and shows the
' outcome in the status bar.
Imports DalnoLix.ShareModuleV201
Public Class FMUserTaskManager
    Private mConnectionProvider As IConnectionProvider
    Public Property connectionProvider() As IConnectionProvider
        Get
            Return mConnectionProvider
        End Get
        Set(ByVal value As IConnectionProvider)
            mConnectionProvider = value
        End Set
    End Property

    ''' <summary>
    ''' Both combo columns take their items from objects exposing mText and mValue. Load calls this
    ''' before loadData, so the columns already have their item lists when rows are bound.
    ''' </summary>
    Private Sub bindSelect()
        xTaskTypeColumn.DisplayMember = "mText"
        xTaskTypeColumn.ValueMember = "mValue"
        xTaskTypeColumn.DataSource = ShareEnumProvider.getValueDescriptionList(Of EMTankTask)()
        xStatusColumn.DisplayMember = "mText"
        xStatusColumn.ValueMember = "mValue"
        xStatusColumn.DataSource = ShareEnumProvider.getBaseState
    End Sub

    Private Sub xSaveItem_Click(sender As Object, e As EventArgs) Handles xSave.Click
        If DesignMode Then Return
        xSave.Enabled = False
        Try
            ' EndEdit commits the open cell, and DoEvents lets the resulting validation events
            ' run. If the row is still dirty afterwards, for example because a duplicate name
            ' cancelled validation, nothing is saved and the user is asked to check the data.
            xDataGridView.EndEdit()
            Application.DoEvents()
            If xDataGridView.IsCurrentRowDirty = False Then
                ' Saves the same list object that loadData bound, so grid changes are already in
                ' it.
                Dim result = MyHub.mConfig.mUserTaskConfig.save()
                If result.mResult = EMSuccessFail.resultSuccess Then
                    Dim info = String.Format("用户{0}修改自定义作业类型配置", MyHub.mMain.mHost.getUserManager.getUserName)
                    MyHub.mMain.mHost.addUserLog(EMLogType.EMInnerModel, ExtendModuleEnum.Common_Config_Extend, info)
                    xHelp.Text = "成功保存自定义作业类型配置"
                Else
                    xHelp.Text = "保存失败：" + result.mInfo
                End If
                checkControl()
            Else
                xHelp.Text = "请检查数据正确后，再点击保存"
            End If
        Finally
            ' Runs even if saving throws, so the button never stays disabled. The refresh makes
            ' the new message appear at once.
            xSave.Enabled = True
            xStatusBar.Refresh()
        End Try
    End Sub

    Private Sub FMUserTaskManager_Load(sender As Object, e As EventArgs) Handles Me.Load
        bindSelect()
        loadData()
    End Sub

    Private Sub loadData()
        xBindingSource.DataSource = MyHub.mConfig.mUserTaskConfig.mUserTaskList
    End Sub

    Private Sub xDeleteItem_Click(sender As Object, e As EventArgs) Handles xDelete.Click
        If DesignMode Then Return
        ' Only rows bound to a UserTaskType are deleted, which skips the grid's empty new-row
        ' line.
        If xDataGridView.CurrentRow IsNot Nothing AndAlso TypeOf xDataGridView.CurrentRow.DataBoundItem Is UserTaskType Then
            Dim lSelectItem = TryCast(xDataGridView.CurrentRow.DataBoundItem, UserTaskType)
            If lSelectItem IsNot Nothing Then
                If MsgBox("确认要删除选择项" + lSelectItem.mUserTaskName + "吗？", MsgBoxStyle.YesNo, "删除确认") = MsgBoxResult.No Then Return
                Dim info = String.Format("用户{0}删除自定义作业类型{1}", MyHub.mMain.mHost.getUserManager.getUserName, lSelectItem.mUserTaskName)
                ' Removing through the binding source also removes the item from the configuration
                ' list, but it is only persisted when Save is clicked.
                xBindingSource.Remove(lSelectItem)
                MyHub.mMain.mHost.addUserLog(EMLogType.EMDelete, ExtendModuleEnum.Common_Config_Extend, info)
            End If
        End If
    End Sub

    Private Sub tbtnExit_Click(sender As Object, e As EventArgs) Handles xClose.Click
        Me.Close()
    End Sub

    Private Sub checkControl()
    End Sub

    Public Sub New()
        EnableGlass = False

        ' 此调用是设计器所必需的。
        InitializeComponent()
    End Sub

    Private Sub xBindingSource_AddingNew(sender As Object, e As System.ComponentModel.AddingNewEventArgs) Handles xBindingSource.AddingNew
        Dim items As New UserTaskType
        With items
            ' The order index is the current count plus one. With items 1, 2 and 3, deleting item
            ' 2 leaves a count of 2, so the new item gets index 3 and a name ending in 3, which
            ' repeats an existing name until row validation catches it.
            .mOrderIndex = xBindingSource.Count + 1
            .mStatus = StatusEnum.Enabled
            .mTaskType = EMTankTask.otherTwoStepTask
            .mUserTaskName = "作业方式" & .mOrderIndex
        End With
        e.NewObject = items

        checkControl()
    End Sub

    Private Sub xDataGridView_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles xDataGridView.RowValidating
        If xDataGridView.IsCurrentRowDirty Then
            Try
                If e.RowIndex < xDataGridView.Rows.Count Then

                    Dim currentName As String = xDataGridView.Rows(e.RowIndex).Cells(xUserTaskNameColumn.Index).Value
                    If currentName IsNot Nothing Then

                        ' The list already includes the edited row itself, so a count above one
                        ' means another entry has the same name.
                        If MyHub.mConfig.mUserTaskConfig.mUserTaskList.Where(Function(x) x.mUserTaskName = currentName).Count > 1 Then
                            xHelp.Text = "名称不能重复"
                            xHelp.ForeColor = Color.Red
                            xDataGridView.EndEdit()
                            ' Cancelling keeps the user on this row until the name is changed.
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                End If
                ' A valid row clears any earlier warning and restores the normal colour.
                xHelp.Text = ""
                xHelp.ForeColor = Color.Black
            Finally
                xStatusBar.Refresh()
            End Try
        End If

    End Sub

    Private Sub xDataGridView_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.RowValidated
        If xDataGridView.IsCurrentRowDirty Then
            checkControl()
        End If
    End Sub
End Class
