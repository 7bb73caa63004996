' Lists tank configuration records in a grid, filtered by the tank group chosen in a combo box. An
' authenticated user can add, copy, edit and delete tanks, and can open per-tank dialogs for
' volume tables, range and overtime settings and shell temperature. _TankList is the grid's data
' source: each operation writes to the database, updates that list and then calls showData to
' rebind, and checkControl re-evaluates which buttons are usable. _TankList is only assigned in
' the group combo's selection handler, so add and copy depend on that handler having run first.
' Copying runs on a BackgroundWorker inside one database transaction, and the _Change flag decides
' on close whether the monitor module is restarted or refreshed.
Imports DalnoLix.Entity
Imports Lorvinix
Imports Lorvinix.DBProxy
'罐配置
Public Class FmTankConfig
    Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' Read from the grid's current row on every access rather than cached. It yields Nothing when
    ''' no row is current or when the row's DataBoundItem is not a Config_Tank, so every caller
    ''' tests it for Nothing before use.
    ''' </summary>
    Protected ReadOnly Property mCurrentTank As DalnoLix.Entity.Config_Tank
        Get
            If (xGridvList.CurrentRow Is Nothing) Then Return Nothing
            If TypeOf xGridvList.CurrentRow.DataBoundItem Is DalnoLix.Entity.Config_Tank Then
                Return xGridvList.CurrentRow.DataBoundItem
            Else
                Return Nothing
            End If
        End Get
    End Property
    Protected _CurrentTank As DalnoLix.Entity.Config_Tank
    ''' <summary>
    ''' Bound to the grid by showData. A plain List raises no change notifications, so code that
    ''' adds to or removes from it must call showData afterwards to make the grid reflect the
    ''' change.
    ''' </summary>
    Protected _TankList As List(Of DalnoLix.Entity.Config_Tank)

    ''' <summary>
    ''' Created in Form_Load and kept for the form's lifetime. It serves the copy-name uniqueness
    ''' check and deletion, while add, update and the copy worker each open their own short-lived
    ''' Config_TankDBAccess in a Using block.
    ''' </summary>
    Protected _DA As Config_TankDBAccess
    ''' <summary>
    ''' Set to True after a change is saved and read only in FrmTank_FormClosed, where it selects
    ''' between restarting or refreshing the monitor and simply announcing that configuration ended.
    ''' </summary>
    Protected _Change As Boolean = False
    ''' <summary>
    ''' With changes, a running system raises a module restart for this module's extend key;
    ''' otherwise the tank farm reloads its configuration in place. Config_End is raised only when
    ''' nothing changed, and only if mEvent exists, whereas Form_Load raises Config_Start without
    ''' that check.
    ''' </summary>
    Protected Overridable Sub FrmTank_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.DesignMode Then Return
        If _Change Then
            If mBase.mGlobalProperty.mSystemConfigOK Then
                mBase.mGlobalEvent.raiseModuleRestartEvent(mModuleMain.getExtendKey(), "罐信息改变，重启监控模块.")
            Else
                mModuleMain.mTankFarm.refreshConfig()
            End If
        Else
            If mModuleMain.mEvent IsNot Nothing Then
                mModuleMain.mEvent.raiseTMEvent(Me, EnumTankMonitor.EnumTMEvents.Config_End, "罐配置结束", 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates _DA, announces Config_Start with value 0, fills the group combo and then sets the
    ''' initial button state.
    ''' </summary>
    Protected Overridable Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode Then Return
        _DA = New Config_TankDBAccess(True)
        mModuleMain.mEvent.raiseTMEvent(Me, EnumTankMonitor.EnumTMEvents.Config_Start, "罐配置开始", 0)
        Dim pTM As New TMLoadProxy
        ' The selection handler treats index 0 of this combo as "all tanks" and every other index
        ' as a ValueObject(Of Guid) group.
        pTM.loadTankGroup(xcmbGroup.ComboBoxEx, True)
        checkControl(Me, e)
    End Sub
    ''' <summary>
    ''' Resets the four row-dependent buttons to disabled, then, only for an authenticated user,
    ''' enables them when a tank is current. The rights checks run after that so they can disable
    ''' what was just enabled; swapping the order would let a selected row override missing rights.
    ''' Unauthenticated users keep all four disabled.
    ''' </summary>
    Protected Sub checkControl(ByVal sender As Object, ByVal e As EventArgs)
        If Me.DesignMode Then Return
        xBtnUpdate.Enabled = False
        xButtonDelete.Enabled = False
        xBtnVolumeTable.Enabled = False
        xAddCopy.Enabled = False
        If mBase.mUserManager.Identity.IsAuthenticated Then
            If mCurrentTank IsNot Nothing Then
                xAddCopy.Enabled = True
                xBtnUpdate.Enabled = True
                xButtonDelete.Enabled = True
                xBtnVolumeTable.Enabled = True
            End If

            xShellTem.Visible = False

            mBase.mUserManager.disableIfNoRight(xButtonAdd)
            ' Copying is checked against the add button's Tag, so it requires the same right as
            ' adding a tank.
            mBase.mUserManager.disableIfNoRight(xAddCopy, Convert.ToString(xButtonAdd.Tag))
            mBase.mUserManager.disableIfNoRight(xBtnUpdate)
            mBase.mUserManager.disableIfNoRight(xButtonDelete)
            mBase.mUserManager.disableIfNoRight(xBtnVolumeTable)
            mBase.mSNControler.disableIfLessProfessional(xRangAndOvertimeConfig, "")

        End If
    End Sub
    Private Sub xBtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonAdd.Click
        ' Licence limit for tanks. With lMax = 10, eleven listed tanks show the limit message and
        ' exit, while ten listed tanks still proceed, because only a strictly larger count blocks.
        Dim lMax As Integer = mBase.getModuleValue(DalnoLix.Contracts.Base.ExtendModuleEnum.Tank, True)
        If lMax < _TankList.Count Then
            MsgBox("您的罐最多授权" & lMax & "个,如需要更多授权，请联系系统开发商", , mBase.appTitle)
            Exit Sub
        End If
        Dim pFrm As New FrmTankModify
        pFrm.mTankConfig = New DalnoLix.Entity.Config_Tank
        If pFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Using pDA As New Config_TankDBAccess
                Try
                    ' On a duplicate name the Exit Sub leaves before anything is written; the
                    ' Using still disposes pDA, but pFrm.Close and checkControl at the end of the
                    ' method are skipped.
                    If pDA.mFunctions.existByUnique(pFrm.mTankConfig, "") Then
                        MsgBox("不能添加重复的罐名，请重新添加。", , mBase.appTitle)
                        Exit Sub
                    End If

                    '保存罐与罐组的关系
                    If pFrm.mSelectedGroupDict IsNot Nothing Then
                        ' Group relations are keyed by the new tank's fGID and are saved before
                        ' the tank row itself is inserted.
                        mModuleMain.mTankFarm.mTankGroup.saveGroupConfig(pFrm.mTankConfig.fGID, pFrm.mSelectedGroupDict)
                    End If

                    pFrm.mTankConfig.autoSetChanged()
                    pDA.insertAndCallLink(pFrm.mTankConfig, Nothing, False)
                    ' Appended to the in-memory list only after the insert succeeded, so a failed
                    ' insert leaves the grid unchanged.
                    _TankList.Add(pFrm.mTankConfig)
                    mBase.mAppLog.addUserLog(Of DalnoLix.Entity.Config_Tank)(DalnoLix.Contracts.Base.EMLogType.Add, mModuleMain.getExtendKey(), "添加罐" & pFrm.mTankConfig.fTankName, pFrm.mTankConfig)
                    showData()
                    _Change = True
                Catch ex As Exception
                    ' Any failure is logged under "Tank.Add" and shown to the user; _Change is not
                    ' set on this path.
                    mBase.mDebugLog.writerError("Tank.Add", ex)
                    MsgBox("添加油罐信息时产生错误：" & vbCrLf & ex.Message.ToString, , "信息提示")

                End Try
            End Using
        End If
        ' Runs after both OK and Cancel, releasing the dialog.
        pFrm.Close()
        checkControl(sender, e)
    End Sub
    ''' <summary>
    ''' Rebinds the grid to _TankList while keeping the user's place: it records the first displayed
    ''' cell and the current row index, clears and resets the binding, then scrolls and reselects
    ''' where the new list is long enough.
    ''' </summary>
    Private Sub showData()
        Dim lFirstRowIndex As Integer = 0
        Dim lCellPos As Point
        ' lCellPos stays at its default (0,0) when nothing is displayed, so restoring then targets
        ' the first cell.
        If xGridvList.FirstDisplayedCell IsNot Nothing Then
            lCellPos = New Point(xGridvList.FirstDisplayedCell.ColumnIndex, _
                                 xGridvList.FirstDisplayedCell.RowIndex)
        End If
        If xGridvList.CurrentRow Is Nothing = False Then
            lFirstRowIndex = xGridvList.CurrentRow.Index
        End If
        xGridvList.Visible = False
        ' Clearing first makes the grid rebuild its rows from the list. The list itself raises no
        ' change events, so its binding is refreshed (it would keep a removed last row's position).
        xGridvList.DataSource = Nothing
        CType(xGridvList.BindingContext(_TankList), CurrencyManager).Refresh()
        ' An empty list leaves the grid unbound rather than bound to zero items.
        If _TankList.Count > 0 Then
            xGridvList.DataSource = _TankList
        End If
        xGridvList.Visible = True

        ' Restoring is skipped when the old top row no longer exists. For example, a top row of 5
        ' with only 4 tanks left skips both the scroll and the reselection. Reselection only
        ' applies to a previous current row between index 1 and Count-1.
        If lCellPos.Y >= 0 AndAlso lCellPos.Y < _TankList.Count Then
            xGridvList.FirstDisplayedCell = xGridvList.Rows(lCellPos.Y).Cells(lCellPos.X)
            If lFirstRowIndex > 0 AndAlso lFirstRowIndex < _TankList.Count Then
                xGridvList.Rows(lFirstRowIndex).Selected = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' Prompts until the name is new to the database; an empty answer, which InputBox also returns
    ''' on Cancel, aborts with nothing changed. The clone is prepared on the UI thread and the
    ''' database work is handed to xBackgroundWorkerCopyTank.
    ''' </summary>
    Private Sub addCopyRow(ByVal pOldRow As DalnoLix.Entity.Config_Tank)
        Dim lNewName As String
        Dim lMsg As String = "请输入新的罐名"
        Do
            lNewName = InputBox(lMsg, "创建新罐")
            If String.IsNullOrEmpty(lNewName) Then Exit Sub
            ' The name is checked against every stored tank, as adding a tank checks it, since
            ' _TankList holds only the tanks loaded for the selected group.
            If _DA.mFunctions.existByUnique(New DalnoLix.Entity.Config_Tank With {.fTankName = lNewName}, "") = False Then
                Exit Do
            Else
                lMsg = "罐名已存在，请重新输入新的罐名"
            End If
        Loop
        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Doing, "开始复制新罐...")
        ' The copy gets a fresh GID, the new name, the next index (a source index of 3 gives 4)
        ' and an empty show name. It is appended to _TankList before the worker inserts it, and
        ' the grid only shows it after RunWorkerCompleted calls showData.
        Dim lTank As DalnoLix.Entity.Config_Tank = pOldRow.Clone()
        lTank.fGID = Guid.NewGuid()
        lTank.fTankName = lNewName
        lTank.fTankIndex += 1
        lTank.fTankShowName = ""
        _TankList.Add(lTank)
        Dim lCopyTable As Boolean
        '是否复制容表
        If MsgBox("是否同时复制罐容表到新罐中?", vbYesNo, mBase.appTitle) = MsgBoxResult.Yes Then
            lCopyTable = True
        Else
            lCopyTable = False
        End If
        ' The worker unpacks these as mValue1 = source tank, mValue2 = new tank, mValue3 =
        ' copy-table flag, so this order must match DoWork.
        xBackgroundWorkerCopyTank.RunWorkerAsync(New Lorvinix.ShareModule.ThreeParameter(Of DalnoLix.Entity.Config_Tank, DalnoLix.Entity.Config_Tank, Boolean)(pOldRow, lTank, lCopyTable))
    End Sub

    ''' <summary>
    ''' All writes share pDA's transaction: the H, P and group-relation accessors take pDA.mTran, so
    ''' the new tank, its tables and its group links commit or roll back together. Steps 1 to 6
    ''' report text that ProgressChanged forwards as busy info.
    ''' </summary>
    Private Sub xBackgroundWorkerCopyTank_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) _
                                                 Handles xBackgroundWorkerCopyTank.DoWork
        Dim lPara As Lorvinix.ShareModule.ThreeParameter(Of DalnoLix.Entity.Config_Tank, DalnoLix.Entity.Config_Tank, Boolean) = e.Argument
        Dim pOldRow As DalnoLix.Entity.Config_Tank = lPara.mValue1
        Dim pNewRow As DalnoLix.Entity.Config_Tank = lPara.mValue2
        Dim lCopyTable As Boolean = lPara.mValue3
        Using pDA As New Config_TankDBAccess
            Try
                pDA.beginTran()
                xBackgroundWorkerCopyTank.ReportProgress(1, "生成新罐")
                pDA.insertAndCallLink(pNewRow, pDA.mTran, False)
                If lCopyTable Then
                    xBackgroundWorkerCopyTank.ReportProgress(2, "生成新罐容表")
                    Using pDAH As New Base_Tank_HDA
                        pDAH.mTran = pDA.mTran
                        ' Selects the source tank's H rows; each is re-created under the new
                        ' tank's GID with the same height and volume.
                        pDAH.mDBAgent.addCondition2("fTankGID", CompareType.Equal, pOldRow.fGID, "")
                        Dim lList As List(Of DalnoLix.Entity.Config_Tank_H) = pDAH.mFunctions.getListByOuterCondition()
                        Dim lNewList As New List(Of DalnoLix.Entity.Config_Tank_H)
                        For Each p As DalnoLix.Entity.Config_Tank_H In lList
                            Dim lH As DalnoLix.Entity.Config_Tank_H = New DalnoLix.Entity.Config_Tank_H(pNewRow.fGID, p.fHeight, p.fVolume)
                            lNewList.Add(lH)
                        Next
                        pDAH.insertAllAndSubmit(lNewList)
                    End Using
                    xBackgroundWorkerCopyTank.ReportProgress(3, "生成新静压表")
                    ' Same copy for the P table, also only when lCopyTable is set.
                    Using pDAH As New Base_Tank_PDA
                        pDAH.mTran = pDA.mTran
                        pDAH.mDBAgent.addCondition2("fTankGID", CompareType.Equal, pOldRow.fGID, "")
                        Dim lList As List(Of DalnoLix.Entity.Config_Tank_P) = pDAH.mFunctions.getListByOuterCondition()
                        Dim lNewList As New List(Of DalnoLix.Entity.Config_Tank_P)
                        For Each p As DalnoLix.Entity.Config_Tank_P In lList
                            Dim lH As DalnoLix.Entity.Config_Tank_P = New DalnoLix.Entity.Config_Tank_P(pNewRow.fGID, p.fHeight, p.fVolume)
                            lNewList.Add(lH)
                        Next
                        pDAH.insertAllAndSubmit(lNewList)
                    End Using
                End If
                xBackgroundWorkerCopyTank.ReportProgress(4, "复制罐组数据")
                ' Group relations are always copied, whether or not tables are, and are recorded
                ' under the current mBase.mUserName.
                Using pTGD As New TankGroupRelationDBAccess
                    pTGD.mTran = pDA.mTran
                    Dim lTGList As List(Of DalnoLix.Entity.TankGroupRelation) = pTGD.getListByTankGID(pOldRow.fGID)
                    Dim lNewTGList As New List(Of DalnoLix.Entity.TankGroupRelation)
                    For Each p As DalnoLix.Entity.TankGroupRelation In lTGList
                        Dim lT As New DalnoLix.Entity.TankGroupRelation(pNewRow.fGID, p.fGroupGID, mBase.mUserName)
                        lNewTGList.Add(lT)
                    Next
                    pTGD.insertAllAndSubmit(lNewTGList)
                End Using


                xBackgroundWorkerCopyTank.ReportProgress(5, "提交复制事务")
                ' The user log entry is written before the commit, so it is also written when the
                ' commit then fails.
                mBase.mAppLog.addUserLog(Of DalnoLix.Entity.Config_Tank)(DalnoLix.Contracts.Base.EMLogType.Add, mModuleMain.getExtendKey(), "复制添加罐" & pNewRow.fTankName, pNewRow)
                pDA.commitTran()

                xBackgroundWorkerCopyTank.ReportProgress(6, "新罐复制完成")
                ' RunWorkerCompleted casts e.Result to SuccessFailResult and branches on mResult,
                ' so both the success and the failure paths must set it.
                e.Result = Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
                _Change = True
            Catch ex As Exception
                ' Rollback is attempted only when a transaction was actually started.
                If pDA.mTran IsNot Nothing Then
                    pDA.rollbackTran()
                End If
                xBackgroundWorkerCopyTank.ReportProgress(6, "新罐复制失败")
                Dim lResult As Lorvinix.ShareModule.SuccessFailResult = Lorvinix.ShareModule.SuccessFailResult.createFailResult(ex)
                e.Result = lResult.getSelf
                mBase.mDebugLog.writerError(Me, ex)
                lResult = Nothing
            End Try
        End Using
    End Sub

    Private Sub xBackgroundWorkerCopyTank_ProgressChanged(sender As Object,
                                                          e As System.ComponentModel.ProgressChangedEventArgs) Handles xBackgroundWorkerCopyTank.ProgressChanged
        ' UserState is always the step text passed to ReportProgress in DoWork.
        Dim lText As String = e.UserState
        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Info, lText)
    End Sub

    Private Sub xBackgroundWorkerCopyTank_RunWorkerCompleted(sender As Object,
                                                             e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles xBackgroundWorkerCopyTank.RunWorkerCompleted
        ' A success result triggers showData so the tank appended in addCopyRow appears in the
        ' grid; a failure shows the result's mInfo to the user.
        Dim lResult As Lorvinix.ShareModule.SuccessFailResult = e.Result
        If lResult.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Done, "新罐复制完成...")
            showData()
        Else
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Done, "复制新罐失败..." & vbCrLf & lResult.mInfo)
            MsgBox("复制新罐失败：" & lResult.mInfo, , mBase.appTitle)
        End If

    End Sub


    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBtnUpdate.Click
        updateRow()
        checkControl(sender, e)
    End Sub
    ''' <summary>
    ''' lBaseTank and pFrm.mTankConfig are the same object, so the uniqueness check and the submit
    ''' both see the dialog's edits. The ExcludeSelf check lets a tank keep its own name.
    ''' </summary>
    Private Sub updateRow()
        If mCurrentTank Is Nothing Then
            MsgBox("请选择要修改的行", , mBase.appTitle)
            Exit Sub
        End If
        Dim lBaseTank As DalnoLix.Entity.Config_Tank = mCurrentTank()
        Dim pFrm As New FrmTankModify
        pFrm.mTankConfig = lBaseTank
        '弹出表单修改
        If pFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Using pDA As New Config_TankDBAccess
                Dim lTankName As String = lBaseTank.fTankName
                Try
                    '验证唯一性
                    If pDA.mFunctions.existByUniqueExcludeSelf(pFrm.mTankConfig) Then
                        MsgBox("此罐名已存在，请重新输入新的名称。", , mBase.appTitle)
                        Exit Sub
                    End If

                    pDA.submit(lBaseTank, "")

                    '保存罐与罐组的关系
                    If pFrm.mSelectedGroupDict IsNot Nothing Then
                        ' Group membership is saved only when the dialog produced a selection
                        ' dictionary; otherwise existing relations stay as they are.
                        mModuleMain.mTankFarm.mTankGroup.saveGroupConfig(lBaseTank.fGID, pFrm.mSelectedGroupDict)
                    End If

                    mBase.mAppLog.addUserLog(Of DalnoLix.Entity.Config_Tank)(DalnoLix.Contracts.Base.EMLogType.Modify, mModuleMain.getExtendKey(), "修改罐" & lBaseTank.fTankName, lBaseTank)


                    showData()
                Catch ex As Exception
                    mBase.mDebugLog.writerError("FrmTank.Update", ex)
                    MsgBox("修改油罐信息时产生错误：" & vbCrLf & ex.Message.ToString, , "信息提示")
                End Try

                _Change = True
            End Using
        End If
        pFrm.Close()
    End Sub

    ''' <summary>
    ''' After confirmation it deletes through _DA with no outer transaction, then on success removes
    ''' the tank from _TankList and rebinds. The Finally block raises the busy Done notice whether
    ''' the delete succeeded, failed or threw.
    ''' </summary>
    Private Sub deleteButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonDelete.Click

        If mCurrentTank Is Nothing Then
            MsgBox("请选择要删除的行", , mBase.appTitle)
            Exit Sub
        End If
        Dim lBaseTank As DalnoLix.Entity.Config_Tank = mCurrentTank()
        ' The name is captured before deletion because the messages and the log entry that follow
        ' still need it.
        Dim lTankName As String = mCurrentTank.fTankName
        If MsgBox("确定要删除油罐名为：" & lTankName & "的记录吗？" & vbCrLf & _
                  "所有关联数据都将删除。", MsgBoxStyle.YesNo, "信息提示") = MsgBoxResult.Yes Then
            Dim lErr As String = String.Empty
            Try
                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Doing, "开始删除罐：" & lTankName)
                Dim pResult As Lorvinix.ShareModule.SuccessFailResult(Of Integer) = _DA.deleteAndCallLink(lBaseTank, Nothing)
                ' A failure reported through the result shows mInfo and leaves both the list and
                ' _Change untouched.
                If pResult.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
                    _Change = True
                    _TankList.Remove(lBaseTank)
                    mBase.mAppLog.addUserLog(Of DalnoLix.Entity.Config_Tank)(DalnoLix.Contracts.Base.EMLogType.Delete, mModuleMain.getExtendKey(), "删除罐数据" & lTankName, lBaseTank)

                    showData()
                Else
                    MsgBox("删除失败：" & pResult.mInfo, , mBase.appTitle)
                End If

            Catch ex As Exception
                mBase.mDebugLog.writerError("FrmTank.Delete", ex)
                MsgBox("删除油罐信息时产生错误：" & vbCr & vbCr & ex.Message.ToString, , "信息提示")
            Finally
                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Done, "删除罐：" & lTankName & "结束")

            End Try
        End If
        checkControl(sender, e)
    End Sub

    Private Sub xcmbGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xcmbGroup.SelectedIndexChanged
        If Me.DesignMode Then Return
        ' Index 0 loads every tank. Any other index filters on fGID being in the SQL that
        ' TankGroupRelationDBAccess builds for the chosen group GID.
        If xcmbGroup.SelectedIndex = 0 Then
            Using pDA As New Config_TankDBAccess
                _TankList = pDA.mFunctions.getAllList("")
            End Using
        Else
            Dim pValue As Lorvinix.ShareModule.ValueObject(Of Guid) = xcmbGroup.SelectedItem
            Using pDA As New Config_TankDBAccess
                Using ptgda As New TankGroupRelationDBAccess
                    ' ptgda only produces the subquery text, so it can be disposed before the tank
                    ' query itself runs.
                    pDA.mDBAgent.addDBCondition2("fGID", CompareType.In, ptgda.getSqlByGroupGID(pValue.mValue), "")
                End Using
                _TankList = pDA.mFunctions.getListByOuterCondition()
            End Using
        End If
        showData()
    End Sub
    ''' <summary>
    ''' After the list is reset, an item is added or an item changes, it fills the two text columns
    ''' from the numeric type and status cells through EnumProvider, skipping the grid's new-row
    ''' placeholder. It then refreshes button state, since a rebind can change which row is current.
    ''' </summary>
    Private Sub xGridvList_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles xGridvList.DataBindingComplete
        If Me.DesignMode Then Return

        If e.ListChangedType = ComponentModel.ListChangedType.Reset Or e.ListChangedType = ComponentModel.ListChangedType.ItemAdded _
        Or e.ListChangedType = ComponentModel.ListChangedType.ItemChanged Then
            For Each pRow As DataGridViewRow In xGridvList.Rows
                If pRow.IsNewRow Then Continue For
                Dim lTankTypeText As String = DalnoLix.Entity.EnumProvider.getTankTypeText(CInt(pRow.Cells(fTankTypeColumn.Index).Value))
                pRow.Cells(fTankTypeTextColumn.Index).Value = lTankTypeText

                Dim lStatusText As String = DalnoLix.Entity.EnumProvider.getBaseDataStateText(CInt(pRow.Cells(fStatusColumn.Index).Value))
                pRow.Cells(fStatusTextColumn.Index).Value = lStatusText
            Next
        End If
        checkControl(sender, e)
    End Sub

    ''' <summary>
    ''' 配置罐容表
    ''' </summary>
    Protected Overridable Sub xBtnVolumeTable_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles xBtnVolumeTable.Click
        ' Passes the current tank's name and GID to the volume-table dialog. Only an OK result
        ' logs the change and sets _Change, and the dialog is closed in Finally even if it throws.
        If mCurrentTank Is Nothing Then
            MsgBox("请选择对应的罐记录.", , mBase.appTitle)
            Exit Sub
        End If
        Dim pFrm As New FrmTankVolumeTable
        Try
            pFrm.mTankName = mCurrentTank.fTankName
            pFrm.mTankGID = mCurrentTank.fGID
            If pFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                mBase.mAppLog.addUserLog(DalnoLix.Contracts.Base.EMLogType.Modify, mModuleMain.getExtendKey(), "修改了罐容表")
                _Change = True
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTank.罐容表", ex)
            MsgBox("配置罐容表出错。" & ex.Message, , mBase.appTitle)
        Finally
            pFrm.Close()
        End Try
        checkControl(sender, e)
    End Sub
    ''' <summary>
    ''' Opens the same edit path as the Update button.
    ''' </summary>
    Private Sub xGridvList_DoubleClick(sender As Object, e As EventArgs) Handles xGridvList.DoubleClick
        updateRow()
    End Sub
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Private Sub xAddCopy_Click(sender As Object, e As EventArgs) Handles xAddCopy.Click
        If mCurrentTank Is Nothing Then
            MsgBox("请选择要复制的罐。", , mBase.appTitle)
            Exit Sub
        End If
        addCopyRow(mCurrentTank)
    End Sub

    ''' <summary>
    ''' Clicking a cell can change the current row, so button state is re-evaluated.
    ''' </summary>
    Private Sub xGridvList_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles xGridvList.CellClick
        checkControl(sender, e)
    End Sub
    '创建仪表
    Private Sub xCreateGauge_Click(sender As Object, e As EventArgs) Handles xCreateGauge.Click

    End Sub

    ''' <summary>
    ''' Opens the range and overtime dialog for the current tank's GID with the object type set to
    ''' Tank; on OK the change is logged and _Change is set.
    ''' </summary>
    Private Sub xRangAndOvertimeConfig_Click(sender As Object, e As EventArgs) Handles xRangAndOvertimeConfig.Click
        If mCurrentTank Is Nothing Then
            MsgBox("请选择对应的罐记录.", , mBase.appTitle)
            Exit Sub
        End If
        Dim pFrm As New FMRangeAndOverTime
        Try
            pFrm.mObjectGID = mCurrentTank.fGID
            pFrm.mObjectType = DalnoLix.Entity.EMObjectType.Tank
            If pFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                mBase.mAppLog.addUserLog(DalnoLix.Contracts.Base.EMLogType.Modify, mModuleMain.getExtendKey(), "修改了罐" & mCurrentTank.fTankName & "范围和超时设定")
                _Change = True
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTankConfig.xRangAndOvertimeConfig_Click", ex)
            MsgBox("配置范围和超时设定出错。" & ex.Message, , mBase.appTitle)
        Finally
            pFrm.Close()
        End Try
        checkControl(sender, e)
    End Sub

    ''' <summary>
    ''' On OK, _Change takes the dialog's own mChanged flag instead of being set to True.
    ''' </summary>
    Private Sub xShellTem_Click(sender As Object, e As EventArgs) Handles xShellTem.Click
        If mCurrentTank Is Nothing Then
            MsgBox("请选择对应的罐记录.", , mBase.appTitle)
            Exit Sub
        End If
        Dim pFrm As New FMShellTemperatureConfig
        Try
            pFrm.mTankBase = mCurrentTank
            If pFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                mBase.mAppLog.addUserLog(DalnoLix.Contracts.Base.EMLogType.Modify, mModuleMain.getExtendKey(), "修改了罐" & mCurrentTank.fTankName & "表皮温度设定")
                _Change = pFrm.mChanged
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTankConfig.xShellTem_Click", ex)
            MsgBox("配置表皮温度设定出错。" & ex.Message, , mBase.appTitle)
        Finally
            pFrm.Close()
        End Try
        checkControl(sender, e)
    End Sub
End Class
