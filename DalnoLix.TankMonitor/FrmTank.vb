' Lists tank records from a typed DsTank dataset in a grid and lets the user add, copy, edit and
' delete tanks or open a tank's volume table. Load raises the config-begin event, fills Base_Tank
' through a short-lived adapter and binds it through xBSTank to xGridvList. Add, edit and delete
' write through xBase_TankTableAdapter while holding the shared writer lock mRWLockBaseTank; copy
' uses its own adapter and one SQL transaction instead. Every successful edit path sets _Change,
' and FormClosed reads it to choose between restarting the module, reloading the tank farm, or
' raising the config-end event. checkControl recomputes button permissions after actions and on
' grid selection and binding changes.
Imports System.ComponentModel
Imports Lorvinix.DBProxy
Imports System.Data.SqlClient
Imports DalnoLix.DsTankTableAdapters

Public Class FrmTank

    ''' <summary>
    ''' Points the designer-created adapter at the shared MyHub.mBase connection, so haveTankName,
    ''' Update, deleteTank and the group fills on this form all use it.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.xBase_TankTableAdapter.Connection = MyHub.mBase.connection
    End Sub

#Region "变量和属性声明"
    ''' <summary>
    ''' Backing cache for mCurrentTank; it holds whatever row was last resolved, not a live
    ''' selection.
    ''' </summary>
    Private _CurrentTank As DsTank.Base_TankRow

    ''' <summary>
    ''' Resolves the grid's current row to its typed Base_TankRow through the DataRowView supplied
    ''' by the binding source, or returns Nothing when no row is current. Each read resolves again,
    ''' so the delete handler copies the name and GID before showing its confirmation box.
    ''' </summary>
    Private ReadOnly Property mCurrentTank() As DsTank.Base_TankRow
        Get
            If xGridvList.CurrentRow Is Nothing Then
                Return Nothing
            End If
            Dim rv As DataRowView = CType(xGridvList.CurrentRow.DataBoundItem, DataRowView)
            _CurrentTank = CType(rv.Row, DsTank.Base_TankRow)
            Return _CurrentTank
        End Get
    End Property
    Dim m_driver As String
    Dim m_max As String
    ''' <summary>
    ''' Set by add, copy, edit, delete and a confirmed volume-table dialog; read only in FormClosed.
    ''' </summary>
    Dim _Change As Boolean = False

#End Region

#Region "窗体事件"

    ''' <summary>
    ''' With changes, a ready system config restarts the whole tank monitor module; otherwise only
    ''' the tank farm base data is reloaded. With no change, only the config-end event is raised,
    ''' pairing with the begin event from Load.
    ''' </summary>
    Private Sub FrmTank_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If _Change Then
            If MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
                MyHub.mBase.mGlobalEvent.raiseModuleRestartEvent(ExtendModuleEnum.TankMonitor, "罐信息改变，重启监控模块.")
            Else
                MyHub.mModuleMain.mTankFarm.refreshBase()
            End If
        Else
            MyHub.mModuleMain.mEvent.raiseTMEvent(Me, EnumCommon.EnumTMEvents.tankMonitorConfigEnd, "罐配置结束", 1)
        End If
        Me.xBase_TankTableAdapter.Dispose()
    End Sub

    Private Sub TankChange_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MyHub.mModuleMain.mEvent.raiseTMEvent(Me, EnumCommon.EnumTMEvents.tankMonitorConfigBegin, "罐配置开始", 0)
        Dim loader As New LoadProxy
        loader.loadTankGroup(Me.xcmbGroup.ComboBox)
        ' The "all" entry sits at index 0 with Guid.Empty; xcmbGroup_SelectedIndexChanged treats
        ' index 0 as "no group filter".
        Me.xcmbGroup.Items.Insert(0, New Lorvinix.ShareModule.ValueObject(Of Guid)("全部", Guid.Empty))
        Me.xcmbGroup.SelectedIndex = 0

        ' A fresh dataset is filled by a disposable adapter, bound, and then sorted by tank name.
        Me.xDsTank = New DsTank
        Using myAdapter As New DalnoLix.DsTankTableAdapters.Base_TankTableAdapter
            myAdapter.Connection = MyHub.mBase.connection
            myAdapter.Fill(Me.xDsTank.Base_Tank)
        End Using
        Me.xBSTank.DataSource = Me.xDsTank.Base_Tank
        Me.xGridvList.Sort(xColumnTankName, ListSortDirection.Ascending)
        ' Passing Me as sender makes checkControl stop after its baseline, so at startup only add
        ' and copy can be enabled.
        checkControl(Me, e)
    End Sub

    ''' <summary>
    ''' Sets a baseline first: add and copy both follow the add button's Tag permission, and the
    ''' other four buttons are off. The method stops there when the form itself is the sender or the
    ''' user is not authenticated. Otherwise each of the four buttons follows its own Tag
    ''' permission, and all four are forced off again when no row is current.
    ''' </summary>
    Private Sub checkControl(ByVal sender As Object, ByVal e As EventArgs)
        Me.xButtonAdd.Enabled = MyHub.mBase.user.myUserRight.checkPurview(Me.xButtonAdd.Tag)
        Me.xAddCopy.Enabled = MyHub.mBase.user.myUserRight.checkPurview(Me.xButtonAdd.Tag)
        Me.xBtnUpdate.Enabled = False
        Me.xButtonDelete.Enabled = False
        Me.xBtnVolumeTable.Enabled = False
        Me.xButtonConfig.Enabled = False
        If Me.Equals(sender) Then Exit Sub
        If Not MyHub.mBase.user.Identity.IsAuthenticated Then Exit Sub

        Me.xBtnUpdate.Enabled = MyHub.mBase.user.myUserRight.checkPurview(Me.xBtnUpdate.Tag)
        Me.xButtonDelete.Enabled = MyHub.mBase.user.myUserRight.checkPurview(Me.xButtonDelete.Tag)
        Me.xBtnVolumeTable.Enabled = MyHub.mBase.user.myUserRight.checkPurview(Me.xBtnVolumeTable.Tag)
        Me.xButtonConfig.Enabled = MyHub.mBase.user.myUserRight.checkPurview(Me.xButtonConfig.Tag)
        If Me.mCurrentTank Is Nothing Then
            Me.xBtnUpdate.Enabled = False
            Me.xButtonDelete.Enabled = False
            Me.xBtnVolumeTable.Enabled = False
            Me.xButtonConfig.Enabled = False
        End If
    End Sub

    Private Sub xBtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonAdd.Click
        Dim fm As New FrmTankModify
        fm.mBaseRow = Me.xDsTank.Base_Tank.NewBase_TankRow
        If fm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Try
                MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.AcquireWriterLock(1000)
                Try
                    ' A Nothing count is read as 0, meaning the name is free. For example, if the
                    ' name already exists, n = 1 and the add stops with a message.
                    Dim n As Int32? = Me.xBase_TankTableAdapter.haveTankName(fm.mBaseRow.fTankName)
                    If n.GetValueOrDefault > 0 Then
                        MsgBox("不能添加重复的罐名，请重新添加。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                        ' Exit Sub still runs the Finally below and releases the lock, but it
                        ' skips fm.Close and checkControl at the end of this handler.
                        Exit Sub
                    End If
                    ' Adding the row to the table makes it an Added row, which Update(row) then
                    ' inserts.
                    Me.xDsTank.Base_Tank.AddBase_TankRow(fm.mBaseRow)

                    If fm.mSelectedGroupDict IsNot Nothing Then
                        MyHub.mModuleMain.mTankFarm.mTankGroup.saveGroupConfig(fm.mBaseRow.fGID, fm.mSelectedGroupDict)
                    End If

                    ' A result of 0 affected rows is only written to the debug log; _Change is
                    ' still set below.
                    If Me.xBase_TankTableAdapter.Update(fm.mBaseRow) = 0 Then
                        MyHub.mBase.mDebugLog.writerDebug("添加罐时返回影响行数0")
                    Else
                        MyHub.mBase.mAppLog.writeLog("添加罐" & fm.mBaseRow.fTankName, ExtendModuleEnum.TankMonitor)
                    End If
                    _Change = True
                Catch ex As Exception
                    ' Rejects pending changes on the whole Base_Tank table, which drops this new
                    ' Added row along with any other unsaved edits.
                    Me.xDsTank.Base_Tank.RejectChanges()
                    MyHub.mBase.mDebugLog.writerError("Tank.Add", ex)
                    Dim str As String = "添加油罐信息时产生错误：" & vbCrLf & ex.Message.ToString
                    MsgBox(str, MsgBoxStyle.OkOnly, "信息提示")
                Finally
                    MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.ReleaseWriterLock()
                End Try
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerDebugError("FlowCalculator.calcFlow", ex, "mMutexBaseTank")
            End Try
        End If
        fm.Close()
        checkControl(sender, e)
    End Sub

    ''' <summary>
    ''' Asks for a name until the user enters one that is not among the rows loaded in the table,
    ''' then clones the source row with a new GID and writes it. Its H and P rows and group links go
    ''' to the database in one transaction on the shared connection. Unlike add, edit and delete,
    ''' this path does not take mRWLockBaseTank.
    ''' </summary>
    Private Sub addCopyRow(ByVal pOldRow As DsTank.Base_TankRow)
        Dim temp As String

        Dim dv As New DataView(Me.xDsTank.Base_Tank)
        Dim msg As String = "请输入新的罐名"
        ' Cancelling returns an empty string and ends the copy. For example, entering an existing
        ' "T01" gives Count 1, changes the prompt and repeats; entering an unused name gives Count
        ' 0 and leaves the loop.
        Do
            temp = InputBox(msg, "创建新罐")
            If String.IsNullOrEmpty(temp) Then
                Exit Sub
            End If
            ' Single quotes are doubled so a name like O'Neil becomes 'O''Neil' inside the
            ' RowFilter expression.
            dv.RowFilter = xDsTank.Base_Tank.fTankNameColumn.ColumnName & "='" & temp.Replace("'", "''") & "'"
            If dv.Count > 0 Then
                msg = "罐名已存在，请重新输入新的罐名"
            End If
        Loop While dv.Count <> 0
        Dim row As DsTank.Base_TankRow = Me.xDsTank.Base_Tank.NewBase_TankRow
        With row
            .fAirDensity = pOldRow.fAirDensity
            .fAutoConversion = pOldRow.fAutoConversion
            .fBallTankRadii = pOldRow.fBallTankRadii
            .fComputerWithTable = pOldRow.fComputerWithTable
            .fCreateTime = DateTime.Now
            .fCreator = MyHub.mBase.mUserName
            .fDCF = pOldRow.fDCF
            .fEmptyVolume = pOldRow.fEmptyVolume
            .fFlowFitfulCoefficient = pOldRow.fFlowFitfulCoefficient
            .fFuDingBeginHeight = pOldRow.fFuDingBeginHeight
            .fFuDingWeight = pOldRow.fFuDingWeight
            .fFuDingZhiChengHeight = pOldRow.fFuDingZhiChengHeight
            ' The new GID keys the copy's H, P and group rows below. fTankIndex is the source
            ' index plus one, for example 5 becomes 6, and is not checked for uniqueness.
            .fGID = Guid.NewGuid
            .fGroup = pOldRow.fGroup
            .fGuanBiTemperatureRevise = pOldRow.fGuanBiTemperatureRevise
            .fHeatExpansionCoefficient = pOldRow.fHeatExpansionCoefficient
            .fHeight = pOldRow.fHeight
            .fImpurityRate = pOldRow.fImpurityRate
            .fMaterial = pOldRow.fMaterial
            .fMaxSafeHeight = pOldRow.fMaxSafeHeight
            .fMaxSafeVolume = pOldRow.fMaxSafeVolume
            .fMinSafeVolume = pOldRow.fMinSafeVolume
            .fMinSafeHeight = pOldRow.fMinSafeHeight
            .fNotMeasure1H = pOldRow.fNotMeasure1H
            .fNotMeasure1L = pOldRow.fNotMeasure1L
            .fNotMeasure2H = pOldRow.fNotMeasure2H
            .fNotMeasure2L = pOldRow.fNotMeasure2L
            .fProductName = pOldRow.fProductName
            .fRefTemperature = pOldRow.fRefTemperature
            .fRemark = pOldRow.fRemark
            .fStatus = pOldRow.fStatus
            .fTankFettle = pOldRow.fTankFettle
            .fTankName = temp
            .fTankIndex = pOldRow.fTankIndex + 1
            .fTankShowName = pOldRow.fTankShowName
            .fTankType = pOldRow.fTankType
            .fUpdateTime = DateTime.Now
            .fUpdator = MyHub.mBase.mUserName
            .fUseLevelHand = pOldRow.fUseLevelHand
            .fUseProductTemHand = pOldRow.fUseProductTemHand
            .fUseRefDensityRefHand = pOldRow.fUseRefDensityRefHand
            .fVCF = pOldRow.fVCF
            .fVolume = pOldRow.fVolume
            .fWarehouse = pOldRow.fWarehouse
            .fWaterLevelHand = pOldRow.fWaterLevelHand
            .fZeroLocation = pOldRow.fZeroLocation
        End With
        Me.xDsTank.Base_Tank.AddBase_TankRow(row)

        Using ta As New DsTankTableAdapters.Base_TankTableAdapter
            ta.Connection = MyHub.mBase.connection
            Dim tran As SqlTransaction = Nothing
            Try
                ta.Connection.Open()
                tran = ta.Connection.BeginTransaction
                ' Updating the whole table writes every pending change in Base_Tank, not only the
                ' copied row.
                If ta.Update(Me.xDsTank.Base_Tank, tran) > 0 Then
                    MyHub.mBase.mAppLog.writeLog("复制添加罐" & temp, ExtendModuleEnum.TankMonitor)
                End If

                ' The source tank's rows are loaded and then re-added to a fresh table under the
                ' copy's GID, so Update inserts them as new rows inside the transaction.
                Using tahh As New DalnoLix.DsTankTableAdapters.Base_Tank_HTableAdapter
                    tahh.Connection = MyHub.mBase.connection
                    tahh.FillByfTankGID(Me.xDsTank.Base_Tank_H, pOldRow.fGID)
                    Dim hh As New DsTank.Base_Tank_HDataTable
                    For Each rh As DsTank.Base_Tank_HRow In Me.xDsTank.Base_Tank_H
                        hh.AddBase_Tank_HRow(rh.fVolume, row.fGID, rh.fHeight)
                    Next
                    If hh.Count > 0 Then
                        tahh.Update(hh, tran)
                    End If
                End Using

                Using tahh As New DalnoLix.DsTankTableAdapters.Base_Tank_PTableAdapter
                    tahh.Connection = MyHub.mBase.connection
                    tahh.FillByfTankGID(Me.xDsTank.Base_Tank_P, pOldRow.fGID)
                    Dim hh As New DsTank.Base_Tank_PDataTable
                    For Each rh As DsTank.Base_Tank_PRow In Me.xDsTank.Base_Tank_P
                        hh.AddBase_Tank_PRow(rh.fVolume, row.fGID, rh.fHeight)
                    Next
                    If hh.Count > 0 Then
                        tahh.Update(hh, tran)
                    End If
                End Using


                ' Group links are copied with the current user and time rather than the source
                ' link's creator and creation time.
                Using targ As New DalnoLix.DSBase_Tank_GroupTableAdapters.Relation_Tank_GroupTableAdapter
                    targ.Connection = MyHub.mBase.connection
                    Dim drg As New DSBase_Tank_Group.Relation_Tank_GroupDataTable
                    targ.FillByfTankGID(drg, pOldRow.fGID)
                    Dim drg2 As New DSBase_Tank_Group.Relation_Tank_GroupDataTable
                    For Each rh As DSBase_Tank_Group.Relation_Tank_GroupRow In drg
                        Dim drgr As DSBase_Tank_Group.Relation_Tank_GroupRow = drg2.NewRelation_Tank_GroupRow
                        drgr.fCreateTime = DateTime.Now
                        drgr.fCreator = MyHub.mBase.mUserName
                        drgr.fGroupGID = rh.fGroupGID
                        drgr.fTankGID = row.fGID
                        drg2.AddRelation_Tank_GroupRow(drgr)
                    Next
                    If drg2.Count > 0 Then
                        targ.update(drg2, tran)
                    End If
                End Using

                ' Commits only after the tank, H, P and group writes all succeed; only then is
                ' _Change set.
                tran.Commit()
                _Change = True
            Catch ex As Exception
                ' tran stays Nothing if Open or BeginTransaction threw, so the rollback is
                ' guarded.
                If Not tran Is Nothing Then tran.Rollback()
                ' The copy is not in the database, so its row leaves the grid and the error is told.
                Me.xDsTank.Base_Tank.RemoveBase_TankRow(row)
                MyHub.mBase.mDebugLog.writerError("FrmTank.Copy", ex)
                Dim str As String = "复制油罐信息时产生错误：" & vbCrLf & ex.Message.ToString
                MsgBox(str, MsgBoxStyle.OkOnly, "信息提示")
            Finally
                ' Closes the shared connection that was opened above, on both success and failure.
                ta.Connection.Close()
            End Try
        End Using

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBtnUpdate.Click
        Me.updateRow()
        checkControl(sender, e)
    End Sub

    ''' <summary>
    ''' The dialog edits the bound current row in place. Update then writes it under the writer
    ''' lock, and the group config and app log are written only when a row was affected. Exit Try on
    ''' 0 rows skips both of these. _Change is set whenever the dialog returns OK.
    ''' </summary>
    Private Sub updateRow()
        If mCurrentTank Is Nothing Then
            MsgBox("请选择要修改的行", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        Dim fm As New FrmTankModify
        fm.mBaseRow = Me.mCurrentTank
        If fm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Try
                MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.AcquireWriterLock(1000)
                Try
                    ' Re-reading mCurrentTank gives the same row that was handed to the modal
                    ' dialog, because the grid selection cannot move while the dialog is open.
                    If Me.xBase_TankTableAdapter.Update(Me.mCurrentTank) = 0 Then
                        MyHub.mBase.mDebugLog.writerDebug("修改更新罐数据时，影晌记录数为0")
                        Exit Try
                    Else
                        If fm.mSelectedGroupDict IsNot Nothing Then
                            MyHub.mModuleMain.mTankFarm.mTankGroup.saveGroupConfig(fm.mBaseRow.fGID, fm.mSelectedGroupDict)
                        End If

                        MyHub.mBase.mAppLog.writeLog("修改罐" & Me.mCurrentTank.fTankName, ExtendModuleEnum.TankMonitor)

                    End If
                Catch ex As Exception
                    ' RejectChanges on this one row restores the values it had before the dialog
                    ' edited it.
                    fm.mBaseRow.RejectChanges()
                    MyHub.mBase.mDebugLog.writerError("FrmTank.Update", ex)
                    Dim str As String = "修改油罐信息时产生错误：" & vbCrLf & ex.Message.ToString
                    MsgBox(str, MsgBoxStyle.OkOnly, "信息提示")
                Finally
                    MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.ReleaseWriterLock()
                End Try
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerDebugError("FlowCalculator.calcFlow", ex, "mMutexBaseTank")
            End Try

            _Change = True
        End If
        fm.Close()
    End Sub

    ''' <summary>
    ''' Deletes on the server first, then removes the row locally under the writer lock, so the grid
    ''' only loses the row after deleteTank reports success.
    ''' </summary>
    Private Sub deleteButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonDelete.Click
        If mCurrentTank Is Nothing Then
            MsgBox("请选择要删除的行", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        Dim tankName As String = mCurrentTank.fTankName
        Dim tankGID As Guid = mCurrentTank.fGID
        If MsgBox("确定要删除油罐名为：" & tankName & "的记录吗？" & vbCrLf & "所有关联数据都将删除。", MsgBoxStyle.YesNo, "信息提示") = MsgBoxResult.Yes Then
            Dim str As String = String.Empty
            Try
                ' deleteTank returns error text; an empty result means success. The
                ' Config_ModbusExport rows for this tank are deleted only after a success.
                str = Me.xBase_TankTableAdapter.deleteTank(mCurrentTank.fGID)
                If String.IsNullOrEmpty(str) Then
                    ' SqlAgent opens its own connection from the connection string instead of
                    ' using the shared connection object.
                    Using agent As New SqlAgent(MyHub.mBase.connectionString)
                        agent.addCondition2("fObjectGID", CompareType.Equal, tankGID, "罐ID")
                        agent.delete("Config_ModbusExport")
                    End Using
                End If
                If Not String.IsNullOrEmpty(str) Then
                    MsgBox("删除罐时发生错误:" & str, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                    Exit Sub
                Else
                    MyHub.mBase.mAppLog.writeLog("删除罐数据" & tankName, ExtendModuleEnum.TankMonitor)
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError("FrmTank.Delete", ex)
                Dim str1 As String = "删除油罐信息时产生错误：" & vbCr & vbCr & ex.Message.ToString
                MsgBox(str1, MsgBoxStyle.OkOnly, "信息提示")
            End Try
            Try
                MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.AcquireWriterLock(1000)
                Try
                    If String.IsNullOrEmpty(str) Then
                        ' Remove detaches the row instead of marking it Deleted, so no later
                        ' Update tries to delete it again.
                        Me.xDsTank.Base_Tank.RemoveBase_TankRow(mCurrentTank)
                    End If
                    _Change = True
                Finally
                    MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.ReleaseWriterLock()
                End Try
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerDebugError("FlowCalculator.calcFlow", ex, "mMutexBaseTank")
            End Try
        End If
        Me.checkControl(sender, e)
    End Sub

    ''' <summary>
    ''' Index 0 reloads all tanks. Any other entry filters by the item's text as the group name,
    ''' with an empty string as the warehouse argument.
    ''' </summary>
    Private Sub xcmbGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xcmbGroup.SelectedIndexChanged
        If Me.xcmbGroup.SelectedIndex = 0 Then
            Me.xBase_TankTableAdapter.Fill(Me.xDsTank.Base_Tank)
        Else
            Dim groupName As String = Convert.ToString(Me.xcmbGroup.SelectedItem)
            Me.xBase_TankTableAdapter.FillByWarehouse8Group(Me.xDsTank.Base_Tank, "", groupName)
        End If
    End Sub

    Private Sub xGridvList_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles xGridvList.DataBindingComplete
        ' After a reset, add or change, the two text columns are filled from the numeric type and
        ' status cells through EnumProvider. The new-row placeholder is skipped because it has no
        ' values.
        If e.ListChangedType = ComponentModel.ListChangedType.Reset OrElse e.ListChangedType = ComponentModel.ListChangedType.ItemAdded OrElse e.ListChangedType = ComponentModel.ListChangedType.ItemChanged Then
            For Each row As DataGridViewRow In Me.xGridvList.Rows
                If Not row.IsNewRow Then
                    Dim type1 As DalnoLix.Entity.EnumTankType = CType(row.Cells(fTankTypeColumn.Index).Value, DalnoLix.Entity.EnumTankType)
                    Dim str1 As String = DalnoLix.Entity.EnumProvider.getTankTypeText(type1)
                    row.Cells(Me.fTankTypeTextColumn.Index).Value = str1

                    Dim type As DalnoLix.Contracts.Base.StatusEnum = CType(row.Cells(fStatusColumn.Index).Value, DalnoLix.Contracts.Base.StatusEnum)
                    Dim str As String = DalnoLix.Entity.EnumProvider.getBaseDataStateText(type)
                    row.Cells(Me.fStatusTextColumn.Index).Value = str
                End If
            Next
        End If
        checkControl(sender, e)
    End Sub

    ''' <summary>
    ''' Passes the tank's name and GID to the volume-table dialog. An OK result marks the tanks as
    ''' changed, and the dialog is closed even when it throws.
    ''' </summary>
    Private Sub xBtnVolumeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBtnVolumeTable.Click
        If mCurrentTank Is Nothing Then
            MsgBox("请选择对应的罐记录.", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        Dim fm As New FrmTankVolumeTable
        Try
            fm.mTankName = Me.mCurrentTank.fTankName
            fm.mTankGID = Me.mCurrentTank.fGID
            If fm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                _Change = True
            End If
        Catch ex As Exception
            MsgBox("配置罐容表出错。" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            MyHub.mBase.mDebugLog.writerError("FrmTank.罐容表", ex)
        Finally
            fm.Close()
        End Try
        checkControl(sender, e)

    End Sub

    ''' <summary>
    ''' Opens the same edit flow as the update button, but does not refresh button state afterwards.
    ''' </summary>
    Private Sub xGridvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles xGridvList.DoubleClick
        Me.updateRow()
    End Sub

    Private Sub xGridvList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xGridvList.SelectionChanged
        checkControl(sender, e)
    End Sub

#End Region

    ''' <summary>
    ''' Needs a current row to clone. Button state is not recomputed after the copy.
    ''' </summary>
    Private Sub xAddCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xAddCopy.Click
        If mCurrentTank Is Nothing Then
            MsgBox("请选择要复制的罐。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        Me.addCopyRow(Me.mCurrentTank)
    End Sub
End Class
