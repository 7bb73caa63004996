' Shows all departments in a grid and lets the user add, edit or delete one, or set its rights.
' Each action opens a modal dialog (FrmDepartModify or FrmRightSet), saves the result through a
' short-lived DepartmentDA using its ...AndCallLink methods, and then writes a user log entry.
' checkcontrol works out which buttons are enabled from the current grid row and the user's
' rights. It runs on load, on every selection change and after each action, and the m_load flag
' keeps it idle until the first load has finished.
Imports Lorvinix.Remoting
Imports System.ComponentModel

Public Class FrmDepart
    ''' <summary>
    ''' Returns Nothing when there is no current row or the row has no bound item, so every handler
    ''' checks for Nothing before acting.
    ''' </summary>
    Private ReadOnly Property mCurrentDepartment() As Department
        Get
            With Me.xDataGridView1
                If .CurrentRow Is Nothing OrElse .CurrentRow.DataBoundItem Is Nothing Then Return Nothing
                Return CType(.CurrentRow.DataBoundItem, Department)
            End With
        End Get
    End Property


    '数据绑定完毕后
    Private m_load As Boolean = False
    ''' <summary>
    ''' loadData runs before m_load is set, so any SelectionChanged raised while binding only
    ''' disables buttons. The explicit checkcontrol call afterwards then sets the real state once.
    ''' </summary>
    Private Sub FrmDepart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadData()
        m_load = True
        checkcontrol(Me, e)
    End Sub

    Private Sub loadData()
        ' Rebinds the grid to a new list from getAllList with an empty argument. The data access
        ' object is disposed as soon as the query returns.
        Using xDA As New DepartmentDA
            xDataGridView1.DataSource = xDA.mFunctions.getAllList("")
        End Using
    End Sub

    '检查控制
    Private Sub checkcontrol(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The three row-dependent buttons start disabled, so they stay off on the early exit or
        ' when no row is selected. xAdd is never reset here.
        xUpdate.Enabled = False : xDelete.Enabled = False : xRight.Enabled = False
        If Me.m_load = False Then Exit Sub 'Load事件未完成不进行控制

        '-----修改／删除－------
        If Me.mCurrentDepartment IsNot Nothing Then
            xUpdate.Enabled = True
            ' Delete is enabled only when fState equals g_eInvalid. xDelete_Click checks the same
            ' rule again.
            If Me.mCurrentDepartment.fState = StatusEnum.g_eInvalid Then
                xDelete.Enabled = True
            End If
            xRight.Enabled = True
        End If
        '控制权限

        MyHub.mBase.user.disableIfNoRight(Me.xAdd)
        MyHub.mBase.user.disableIfNoRight(Me.xUpdate)
        MyHub.mBase.user.disableIfNoRight(Me.xDelete)
        MyHub.mBase.user.disableIfNoRight(Me.xRight)

    End Sub

    Private Sub xAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xAdd.Click
        ' Creating the dialog in a With block lets Finally dispose it on every path, including the
        ' Exit Sub on cancel and the Return on a duplicate.
        With New FrmDepartModify
            Try
                Using xda As New DepartmentDA
                    ' The dialog edits an empty Department from getEmptyData, and on OK that
                    ' object is read back as the new record.
                    .mDepartment = xda.getEmptyData
                    If .ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

                    Dim xData As Department = .mDepartment

                    ' existByUnique is checked before inserting. On a match the user is told and
                    ' nothing is saved.
                    If xda.mFunctions.existByUnique(.mDepartment) Then
                        MsgBox("您输入的岗位已存在，请重新输入新的岗位", , mBase.appTitle)
                        Return
                    End If
                    xda.insertAndCallLink(xData)
                    mBase.mAppLog.addUserLog(Of Department)(EMLogType.add, ExtendModuleEnum.manager, "添加了岗位" & xData.fDeptName, xData)
                End Using
            Catch ex As Exception
                Dim xMsg As String
                xMsg = "添加数据有误：" & vbNewLine & vbNewLine & ex.Message
                MyHub.mBase.mDebugLog.writerError(Me, ex)
                MsgBox(xMsg, MsgBoxStyle.OkOnly, "信息提示")
            Finally
                ' Finally also runs on cancel and on a duplicate, so the buttons are reset and the
                ' grid is reloaded after every add attempt.
                .Dispose()
                Me.checkcontrol(sender, e)
                loadData()
            End Try
        End With
    End Sub

    Private Sub xUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xUpdate.Click
        If Me.mCurrentDepartment Is Nothing Then
            MsgBox("请选择要修改的记录.", MsgBoxStyle.Information)
        Else
            With New FrmDepartModify
                ' Unlike add and delete, this path does not call loadData after saving.
                .mDepartment = Me.mCurrentDepartment
                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    Try
                        Using xDa As New DepartmentDA
                            xDa.updateAndCallLink(.mDepartment)
                        End Using
                        ' The log entry is written only after the update succeeds, because an
                        ' exception jumps straight to the message.
                        MyHub.mBase.mAppLog.addUserLog(Of Department)(EMLogType.modify, ExtendModuleEnum.manager, "修改了岗位数据" & .mDepartment.fDeptName, .mDepartment)

                    Catch ex As Exception
                        Dim xMsg As String
                        xMsg = "修改数据有误：" & vbCr & vbCr & ex.Message
                        MsgBox(xMsg, MsgBoxStyle.OkOnly, "信息提示")
                    End Try
                End If
                .Dispose()
            End With
        End If

        ' The buttons are recomputed even when no row was selected.
        Me.checkcontrol(sender, e)
    End Sub

    Private Sub xDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xDelete.Click
        If Me.mCurrentDepartment Is Nothing Then
            MsgBox("请选择要删除的记录.", MsgBoxStyle.Information)
        Else
            ' Any state other than g_eInvalid is refused with a message.
            If Me.mCurrentDepartment.fState = StatusEnum.g_eInvalid Then
                If MsgBox("确定要删除编号为：" & Me.mCurrentDepartment.fDeptName & "　的记录吗？", MsgBoxStyle.YesNo, "信息提示") = MsgBoxResult.Yes Then
                    Try
                        ' The name is captured before deleting so the log text still has it.
                        Dim xName As String = Me.mCurrentDepartment.fDeptName
                        Using xDa As New DepartmentDA
                            xDa.deleteAndCallLink(Me.mCurrentDepartment)
                        End Using

                        ' Logging happens before loadData, while mCurrentDepartment still points
                        ' at the deleted row.
                        mBase.mAppLog.addUserLog(Of Department)(EMLogType.delete, ExtendModuleEnum.manager, "删除了岗位数据" & xName, Me.mCurrentDepartment)
                        loadData()
                    Catch ex As Exception
                        Dim xMsg As String
                        xMsg = "删除数据有误：" & vbCr & vbCr & ex.Message
                        MsgBox(xMsg, MsgBoxStyle.OkOnly, "信息提示")
                    End Try
                End If
            Else
                MsgBox("当前状态不允许删除记录", MsgBoxStyle.Information)
            End If
        End If

        Me.checkcontrol(sender, e)
    End Sub

    Private Sub xDataGridView1_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles xDataGridView1.DataBindingComplete

    End Sub

    Private Sub xRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xRight.Click
        If Me.mCurrentDepartment Is Nothing Then
            MsgBox("请选择要设置的岗位.", , mBase.appTitle)
        Else
            With New FrmRightSet
                .currentDept = Me.mCurrentDepartment
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Try
                        Using xDa As New DepartmentDA
                            ' On OK the whole department, as edited by FrmRightSet, is saved
                            ' through updateAndCallLink.
                            xDa.updateAndCallLink(.currentDept)
                        End Using
                        ' Uses the overload without a type argument and passes no data object,
                        ' only a security-type message.
                        mBase.mAppLog.addUserLog(EMLogType.security, ExtendModuleEnum.manager, "修改了岗位" & .currentDept.fDeptName & "的权限")
                    Catch ex As Exception
                        mBase.mDebugLog.writerError(Me, ex)
                        MsgBox("设置权限时出现错误" & ex.Message)
                    End Try
                End If
                .Dispose()
            End With
        End If
    End Sub


    Private Sub xDataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles xDataGridView1.DoubleClick
        With Me.xDataGridView1
            If .CurrentCell Is Nothing Then Exit Sub
            ' Double-click follows the same selection and rights rules as the button, because it
            ' only proceeds when xUpdate is enabled. Passing Nothing is harmless since
            ' checkcontrol ignores its arguments.
            If Not xUpdate.Enabled Then Exit Sub
            xUpdate_Click(Nothing, Nothing)
        End With
    End Sub

    Private Sub xDataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xDataGridView1.SelectionChanged
        ' Every selection change recomputes which buttons are enabled for the new row.
        Me.checkcontrol(sender, e)
    End Sub
End Class
