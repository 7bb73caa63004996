' Lets the user list, add, modify and delete operator records shown in a bound grid, and lets the
' same form act as a modal picker that returns an operator ID. loadData fills _UserList from
' MaxUserDA and binds it to the grid. The add, modify and delete handlers each refresh the grid
' through loadData where their path calls it, then call checkcontrol, which sets the buttons from
' the row under the cursor. In picker mode, opened through showSelectDialog, the ribbon is hidden
' and a double-click closes the dialog with the chosen ID.
Imports System.ComponentModel
Imports Lorvinix.ShareModel
Imports Lorvinix.Encrypt

Public Class FrmOperators

    ''' <summary>
    ''' Last list loaded by loadData; its Count is the number of existing operators checked against
    ''' the licensed user count when adding.
    ''' </summary>
    Private _UserList As List(Of MaxUser)
    ''' <summary>
    ''' Returns Nothing when no row is current or the row has no bound item, so callers must check
    ''' before using it.
    ''' </summary>
    Private ReadOnly Property currentOperator As MaxUser
        Get
            If Me.xDataGridView.CurrentRow Is Nothing OrElse Me.xDataGridView.CurrentRow.DataBoundItem Is Nothing Then Return Nothing
            Return CType(Me.xDataGridView.CurrentRow.DataBoundItem, MaxUser)
        End Get
    End Property

#Region "Event"

    Private Sub AddNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xAdd.Click
        ' For example, if the licensed userNumber is 5 and five operators are loaded, the add is
        ' refused before the dialog opens.
        If Me._UserList.Count >= MyHub.mBase.mSNControler.mSNData.userNumber Then
            MsgBox(String.Format("您的软件授权用户数为{0}个,无法添加新的操作员.", MyHub.mBase.mSNControler.mSNData.userNumber),
                   MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        Dim op As New FrmOperatorsModify
        Using da As New MaxUserDA
            op.mUserData = da.getEmptyData(Nothing)
            If op.ShowDialog() = DialogResult.OK Then
                Try
                    Dim nuser As MaxUser = op.mUserData
                    ' The uniqueness check runs on the OperatorID entered in the dialog, so a
                    ' duplicate ID aborts before any hashing or insert.
                    da.mCondition.OperatorID = op.mUserData.OperatorID
                    If da.mFunctions.existByUnique() Then
                        MsgBox("当前数据库中已存在同名的操作员记录，请重新添加新的记录。", MsgBoxStyle.Information, "信息提示")
                        op.Dispose()
                        Exit Sub
                    End If

                    ' The password is hashed on the record before insert.
                    nuser.createHashPassword()
                    da.insert(nuser)
                    MyHub.mBase.mAppLog.addUserLog(Of MaxUser)(EMLogType.add, ExtendModuleEnum.common, "添加了新的操作员" & nuser.OperatorID, nuser)
                    loadData()
                Catch ex As Exception
                    MessageBox.Show("新增操作员错误，由以下原因产生：" & vbCr & vbCr & ex.Message, "错误信息", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            op.Dispose()
        End Using
        checkcontrol()
    End Sub

    Private Sub xModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xModify.Click
        If Not Me.xDataGridView.CurrentRow Is Nothing Then
            Dim op As New FrmOperatorsModify
            op.mUserData = Me.currentOperator
            If op.ShowDialog() = DialogResult.OK Then
                Try
                    Dim muser As MaxUser = op.mUserData
                    ' An edit that sets the logged-in user's own record to any state other than
                    ' g_eNatural is rejected and the grid is reloaded.
                    If muser.fGID = MyHub.mBase.user.userGID AndAlso (muser.State <> StatusEnum.g_eNatural) Then
                        MsgBox("当前登陆用户不能停止使用!", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                        op.Dispose()
                        loadData()
                        Exit Sub
                    End If
                    Using da As New MaxUserDA
                        ' The stored hash and salt are replaced only when a new password was
                        ' typed; otherwise OperatorPWD is saved as it stands.
                        If Not String.IsNullOrEmpty(muser.mNewPWD) Then
                            ' A salted MD5 hash is created, and the salt it generated is kept in
                            ' fSalt alongside the hash.
                            Dim myMEHash As New MEHash(MEHash.MEHashType.MD5)
                            myMEHash.UseSalt = True
                            muser.OperatorPWD = myMEHash.CreateHash(muser.mNewPWD, True)
                            muser.mUserExtend.fSalt = myMEHash.SaltValue
                        End If

                        da.modify(op.mUserData)
                        MyHub.mBase.mAppLog.addUserLog(Of MaxUser)(EMLogType.modify, ExtendModuleEnum.common, "修改了操作员" & muser.OperatorID, muser)
                    End Using
                Catch ex As Exception
                    MessageBox.Show("操作员信息修改错误,可能是以下原因 : " & vbCr & vbCr & ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            End If
            op.Dispose()
        Else
            MsgBox("请选择要修改的记录！", MsgBoxStyle.Information)
        End If
        checkcontrol()
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xDelete.Click
        Dim muser As MaxUser = currentOperator
        If muser IsNot Nothing Then
            ' The logged-in user can never delete their own record.
            If muser.fGID = MyHub.mBase.user.userGID Then
                MsgBox("当前登陆用户不能删除!", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Exit Sub
            End If
            ' Only records in the g_eInvalid state can be deleted; any other state shows a refusal
            ' message.
            If muser.State = StatusEnum.g_eInvalid Then
                If MsgBox("确定要删除操作员：" & muser.OperatorID & "吗？", MsgBoxStyle.YesNo, "删除确认") = MsgBoxResult.Yes Then
                    Try
                        Using da As New MaxUserDA
                            da.delete(muser)
                        End Using
                        MyHub.mBase.mAppLog.addUserLog(Of MaxUser)(EMLogType.delete, ExtendModuleEnum.common, "删除了操作员" & muser.OperatorID, muser)
                    Catch ex As Exception
                        MessageBox.Show("删除操作员信息错误，由下原因产生：" & vbCr & vbCr & ex.Message, "错误信息", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    ' Reloads even when the delete threw, so the grid reflects whatever the
                    ' database now holds.
                    loadData()
                End If
            Else
                MsgBox("当前状态不允许删除记录！", MsgBoxStyle.Information)
            End If
        Else
            MsgBox("请选择要删除的记录！", MsgBoxStyle.Information)
        End If

        checkcontrol()
    End Sub

    Private Sub loadSelect()

    End Sub

    Private Sub loadData()

        Using da As New MaxUserDA
            Me._UserList = da.mFunctions.getAllList("")
        End Using

        ' The grid is bound directly to the list, so currentOperator reads MaxUser objects from
        ' this list.
        Me.xDataGridView.DataSource = Me._UserList
    End Sub

#End Region

#Region "选择画面"
    ''' <summary>
    ''' Picker mode: hiding the ribbon is what the double-click handler checks to decide between
    ''' returning a selection and opening the edit dialog.
    ''' </summary>
    Public Sub showSelectDialog()
        Me.xRibbonBar1.Visible = False
        Me.xDataGridView.Dock = DockStyle.Fill
        Me.ShowDialog()
    End Sub

    Private m_selectedValue As String
    Public Property selectedValue() As String
        Get
            Return m_selectedValue
        End Get
        Set(ByVal value As String)
            m_selectedValue = value
        End Set
    End Property

#End Region


    Private Sub checkcontrol()
        ' Both buttons start disabled; Modify needs a selected operator, and Delete also needs
        ' that operator to be in the g_eInvalid state.
        Me.xModify.Enabled = False : Me.xDelete.Enabled = False
        If Me.currentOperator IsNot Nothing Then
            Me.xModify.Enabled = True

            If currentOperator.State = StatusEnum.g_eInvalid Then
                Me.xDelete.Enabled = True
            End If
        End If

        ' These calls run after the local rules, so any change they make to the buttons takes
        ' precedence.
        MyHub.mBase.setControlEnable(Me.xAdd, False)
        MyHub.mBase.setControlEnable(Me.xModify, False)
        MyHub.mBase.setControlEnable(Me.xDelete, False)
    End Sub

#Region "DataGridView event"
    Private Sub ArcOperatorsDataGridView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles xDataGridView.DoubleClick
        With Me.xDataGridView
            If .CurrentCell IsNot Nothing Then
                ' Stores the OperatorID in selectedValue for the caller of showSelectDialog to
                ' read after the dialog closes.
                Me.m_selectedValue = currentOperator.OperatorID
                If Not Me.xRibbonBar1.Visible Then
                    ' Setting DialogResult closes the modal picker.
                    Me.DialogResult = DialogResult.OK
                Else
                    xModify_Click(Nothing, Nothing)
                End If

            End If
        End With
    End Sub

    Private Sub ArcOperatorsDataGridView_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xDataGridView.SelectionChanged
        ' With no current row the button states are left as they were.
        If Me.xDataGridView.CurrentRow Is Nothing Then Return
        checkcontrol()
    End Sub

#End Region

    Private Sub FrmOperators_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Data must be bound before checkcontrol, because checkcontrol reads the current grid row.
        loadData()
        checkcontrol()
    End Sub

End Class
