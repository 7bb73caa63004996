' Shows the tank alarm settings in a grid and lets the user add, edit, delete and copy them. run
' is called on Load. It fills the tank combo box, suspends the live alert module, loads the tank
' list and binds the alarms. FormClosed resumes the alert module, so alerts stay paused while the
' form is open. Each edit goes through a modal dialog and a Base_AlarmDBAccess call, then
' refreshData reloads all alarms from the database and rebinds the grid. DataBindingComplete fills
' the display columns, and checkControl sets the buttons from the current row and the user's
' rights.
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity
Public Class FrmBaseAlert
    Implements DalnoLix.Entity.IFormRun

    ''' <summary>
    ''' Undoes run: the tank list is dropped, and the alert module suspended in run is resumed
    ''' through comeback.
    ''' </summary>
    Private Sub FrmBaseAlert_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not (_TankConfigs Is Nothing) Then
            _TankConfigs.Clear()
        End If
        _TankConfigs = Nothing
        MyHub.mModuleMain.mAlert.comeback()
    End Sub

    Private Sub FrmBaseAlert_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        run()
    End Sub

    ''' <summary>
    ''' mLoaded stays False until the first refreshData, so any change raised while run fills the
    ''' combo box does not reload the grid or touch the buttons early.
    ''' </summary>
    Private Sub xComboBoxTank_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles xComboBoxTank.SelectedIndexChanged
        If Me.mLoaded Then
            refreshData()
            checkControl(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Every alarm from the last database load. The grid shows a filtered, sorted copy, while the
    ''' add, edit and copy dialogs receive this full list.
    ''' </summary>
    Private _Base_alarmList As List(Of Base_Alarm)
    ''' <summary>
    ''' Used only to turn a row's tank GUID into its name. DataBindingComplete reads it without a
    ''' null check, so it must be loaded before any binding.
    ''' </summary>
    Private _TankConfigs As List(Of DalnoLix.Entity.Config_Tank)
    ''' <summary>
    ''' Reloads every alarm from the database and rebinds the grid to the alarms of the chosen tank.
    ''' It then tries to restore the scroll position and the selected row from before the reload.
    ''' </summary>
    Private Sub refreshData()
        Dim xSelectedRowIndex As Integer = 0
        ' Point is a structure, so with no displayed cell xPosition stays at (0,0) and the restore
        ' below scrolls to the first row.
        Dim xPosition As Point
        If Me.xDataGridView1.FirstDisplayedCell Is Nothing Then
        Else
            xPosition = New Point(Me.xDataGridView1.FirstDisplayedCell.ColumnIndex, Me.xDataGridView1.FirstDisplayedCell.RowIndex)
        End If

        If Not Me.xDataGridView1.CurrentRow Is Nothing Then
            xSelectedRowIndex = Me.xDataGridView1.CurrentRow.Index
        End If
        Using xDBAccess As New Base_AlarmDBAccess
            _Base_alarmList = xDBAccess.getModuleAlert
        End Using
        ' Set before the DataSource assignment, so the binding it raises passes the mLoaded check
        ' in DataBindingComplete and the display columns are filled on the first load too.
        Me.mLoaded = True
        Dim xSelectedTank As DalnoLix.ValueObject(Of Guid) = xComboBoxTank.ComboBox.SelectedItem
        ' No selection, or an empty Guid, shows the alarms of every tank, ordered by tank.
        ' Bound as a list: Mono's BindingSource resets the enumerator of a query, which LINQ refuses.
        If Not (xSelectedTank Is Nothing OrElse xSelectedTank.mValue = Guid.Empty) Then
            ' Every row here has the same fObjGID, and OrderBy is a stable sort, so the rows keep
            ' their database order.
            Me.xBindingSource1.DataSource = _Base_alarmList.Where(Function(p)
                                                                       Return p.fObjGID = xSelectedTank.mValue
                                                                   End Function).OrderBy(Function(p2)
                                                                                             Return p2.fObjGID
                                                                                         End Function).ToList()
        Else
            Me.xBindingSource1.DataSource = _Base_alarmList.OrderBy(Function(p)
                                                                        Return p.fObjGID
                                                                    End Function).Select(Function(p)
                                                                                             Return p
                                                                                         End Function).ToList()
        End If

        ' The saved indexes are only range-checked against the new rows, so after a delete or a
        ' filter change they can point to a different alarm. Selection is restored only when the
        ' scroll position was restored and the saved index is above 0.
        If xPosition.Y >= 0 AndAlso xPosition.Y < xDataGridView1.Rows.Count Then
            Me.xDataGridView1.FirstDisplayedCell = xDataGridView1.Rows(xPosition.Y).Cells(xPosition.X)
            If xSelectedRowIndex > 0 AndAlso xSelectedRowIndex < xDataGridView1.Rows.Count Then
                xDataGridView1.Rows(xSelectedRowIndex).Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the text columns from the raw values in the bound columns after each reset, add or
    ''' change of the list. These cells are recomputed on every such rebind.
    ''' </summary>
    Private Sub xDataGridView1_DataBindingComplete(sender As Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles xDataGridView1.DataBindingComplete
        If Me.mLoaded Then
            If e.ListChangedType = System.ComponentModel.ListChangedType.Reset OrElse e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded OrElse e.ListChangedType = System.ComponentModel.ListChangedType.ItemChanged Then
                For Each xRowItem As DataGridViewRow In xDataGridView1.Rows

                    Dim xEntity As String = TankDataColumn.getCaptionByFieldName(Convert.ToString(xRowItem.Cells(xColumnAlertEntityDataGridViewTextBox.Index).Value))
                    xRowItem.Cells(xColumnAlertEntityText.Index).Value = xEntity
                    ' Convert.ToInt32 turns a null cell into 0 before the alert type text is
                    ' looked up.
                    Dim xAlertType As String = DalnoLix.Entity.EnumProvider.getTankAlertTypeText(Convert.ToInt32(xRowItem.Cells(xColumnAlertTypeDataGridViewTextBoxColumn.Index).Value))
                    xRowItem.Cells(xColumnAlertTypeText.Index).Value = xAlertType
                    ' Repeat mapping: -1 or less means not played, 0 means looping, and a positive
                    ' n gives play n times. For example, 3 becomes 播放3次.
                    Dim xSoundRepeat As Integer = Convert.ToInt32(xRowItem.Cells(FSoundPlayRepeatDataGridViewTextBoxColumn.Index).Value)
                    If xSoundRepeat <= -1 Then
                        xRowItem.Cells(xColumnSoundRepeat.Index).Value = "不播放"
                    ElseIf xSoundRepeat = 0 Then
                        xRowItem.Cells(xColumnSoundRepeat.Index).Value = "循环播放"
                    Else
                        xRowItem.Cells(xColumnSoundRepeat.Index).Value = "播放" & xSoundRepeat & "次"
                    End If
                    Dim xTankGID As [Guid] = xRowItem.Cells(xColumnObjGID.Index).Value
                    ' A row whose GUID matches no tank keeps its name cell unchanged. Single
                    ' throws if two configurations share one fGID, so _TankConfigs must hold each
                    ' tank only once.
                    If _TankConfigs.Any(Function(p1)
                                            Return p1.fGID = xTankGID
                                        End Function) Then
                        xRowItem.Cells(xColumnTankName.Index).Value = _TankConfigs.Single(Function(p1)
                                                                                              Return p1.fGID = xTankGID
                                                                                          End Function).fTankName
                    End If

                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles SelectionChanged and is also called after a tank change and from run. All four
    ''' buttons start disabled. Add needs only mLoaded, and Copy also needs a Base_Alarm row. Update
    ''' and Delete further need both the right for the row's alert type and the right named by the
    ''' button's Tag.
    ''' </summary>
    Private Sub checkControl(sender As Object, e As EventArgs) Handles xDataGridView1.SelectionChanged
        xButtonAdd.Enabled = False
        xButtonDelete.Enabled = False
        xButtonUpdate.Enabled = False
        xCopy.Enabled = False
        If Me.mLoaded Then
            MyHub.mBase.setControlEnable(xButtonAdd, True)
            Dim c As Base_Alarm = Me.mCurrentRow
            If Not (c Is Nothing) Then
                Dim xAlertType As DalnoLix.Contracts.Base.EnumAlertType = c.fAlertType
                MyHub.mBase.setControlEnable(xCopy, True)
                xButtonUpdate.Enabled = checkPurview(xAlertType) AndAlso MyHub.mBase.checkPurview(xButtonUpdate.Tag)
                xButtonDelete.Enabled = checkPurview(xAlertType) AndAlso MyHub.mBase.checkPurview(xButtonDelete.Tag)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps each alert type to its own right key under DalnoLix.TankMonitor.Base.AlertConfig. Any
    ''' other type returns False, which keeps Update and Delete disabled for that row.
    ''' </summary>
    Private Function checkPurview(pAlertType As DalnoLix.Contracts.Base.EnumAlertType) As Boolean
        Select Case pAlertType
            Case DalnoLix.Contracts.Base.EnumAlertType.H
                checkPurview = MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.H")
            Case DalnoLix.Contracts.Base.EnumAlertType.HH
                checkPurview = MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.HH")
            Case DalnoLix.Contracts.Base.EnumAlertType.L
                checkPurview = MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.L")
            Case DalnoLix.Contracts.Base.EnumAlertType.LL
                checkPurview = MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.LL")
            Case DalnoLix.Contracts.Base.EnumAlertType.Change
                checkPurview = MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.Change")
            Case Else
                checkPurview = False
        End Select
    End Function

    ''' <summary>
    ''' Returns Nothing when there is no current row or its bound item is not a Base_Alarm, so
    ''' callers need only a null check.
    ''' </summary>
    Public ReadOnly Property mCurrentRow As Base_Alarm
        Get
            If Me.xDataGridView1.CurrentRow Is Nothing Then
                mCurrentRow = Nothing
            ElseIf TypeOf (Me.xDataGridView1.CurrentRow.DataBoundItem) Is Base_Alarm Then
                mCurrentRow = Me.xDataGridView1.CurrentRow.DataBoundItem
            Else
                mCurrentRow = Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Passing Nothing as mAlertRow asks the dialog for a new alarm. On OK, the dialog's mAlertRow
    ''' holds the row to insert. A failure in the insert, log or reload is written to the debug log
    ''' and shown to the user, and the dialog is closed in every case.
    ''' </summary>
    Private Sub xButtonAdd_Click(sender As System.Object, e As System.EventArgs) Handles xButtonAdd.Click
        Dim xAlertModify As New FrmBaseAlertModify
        xAlertModify.mAllAlert = _Base_alarmList
        xAlertModify.mAlertRow = Nothing
        Try
            If xAlertModify.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The new row is added to the in-memory list after the database insert. On
                ' success, refreshData replaces the list with a fresh load.
                Using xDBAccess As New Base_AlarmDBAccess
                    xDBAccess.insertAndSubmit(xAlertModify.mAlertRow, False)
                End Using
                _Base_alarmList.Add(xAlertModify.mAlertRow)
                MyHub.mBase.mAppLog.writeLog("添加新的报警设置。" & xAlertModify.mAlertRow.fGID.ToString, MyHub.mModuleMain.getExtendKey)
                refreshData()
                _dataChange = True
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("FrmBaseAlert.Add", ex)
            MsgBox("添加不成功：" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        Finally
            xAlertModify.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The rights are checked again here because a double-click on the grid calls this handler
    ''' directly, whatever the Update button's Enabled state.
    ''' </summary>
    Private Sub xButtonUpdate_Click(sender As System.Object, e As System.EventArgs) Handles xButtonUpdate.Click
        Dim xAlertRow As Base_Alarm = mCurrentRow
        If Not (xAlertRow Is Nothing) Then
            Dim xAlertType As DalnoLix.Contracts.Base.EnumAlertType = xAlertRow.fAlertType
            If Not checkPurview(xAlertType) OrElse Not MyHub.mBase.checkPurview(xButtonUpdate.Tag) Then
                MsgBox("你没有权限编辑当前报警类型的报警", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Exit Sub
            End If
            Dim xAlertModify As New FrmBaseAlertModify
            xAlertModify.mAllAlert = _Base_alarmList
            xAlertModify.mAlertRow = xAlertRow
            If xAlertModify.mAlertRow Is Nothing Then
                MsgBox("请选择要修改的行。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Exit Sub
            End If
            Try
                ' Cancelling the dialog writes nothing. On OK, the row is updated, logged by its
                ' fGID and reloaded with the grid.
                If xAlertModify.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Using xDBAccess As New Base_AlarmDBAccess
                        xDBAccess.updateAndSubmit(xAlertModify.mAlertRow)
                    End Using
                    MyHub.mBase.mAppLog.writeLog("修改了报警设置。" & xAlertModify.mAlertRow.fGID.ToString, MyHub.mModuleMain.getExtendKey)
                    refreshData()
                    _dataChange = True
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError("FrmBaseAlert.Update", ex)
                MsgBox("修改不成功：" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Finally
                xAlertModify.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes only the current alarm after a Yes. No leaves everything unchanged. The in-memory
    ''' list is not edited here, because refreshData replaces it with a fresh load.
    ''' </summary>
    Private Sub xButtonDelete_Click(sender As System.Object, e As System.EventArgs) Handles xButtonDelete.Click
        Dim xAlertRow As Base_Alarm = Me.mCurrentRow

        If xAlertRow Is Nothing Then
            MsgBox("请选择要删除的行。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        If MsgBox("确定要删除此报警项.", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
            Exit Sub
        End If

        Try
            Using xDBAccess As New Base_AlarmDBAccess
                xDBAccess.deleteAndSubmit(xAlertRow, True)
            End Using
            MyHub.mBase.mAppLog.writeLog("删除了报警设置。" & xAlertRow.fGID.ToString, MyHub.mModuleMain.getExtendKey)
            refreshData()
            _dataChange = True
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("FrmBaseAlert.Delete", ex)
            MsgBox("删除不成功：" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Routes to the update path, which applies its own rights checks.
    ''' </summary>
    Private Sub xDataGridView1_DoubleClick(sender As Object, e As System.EventArgs) Handles xDataGridView1.DoubleClick
        If Me.xDataGridView1.CurrentRow Is Nothing Then
        Else
            xButtonUpdate_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The dialog receives the full alarm list and the source tank GUID. It returns mSelectedAlert,
    ''' the rows to insert, and mTargetTank, which is used here only in the log text.
    ''' </summary>
    Private Sub xCopy_Click(sender As Object, e As System.EventArgs) Handles xCopy.Click
        Dim xAlertRow As Base_Alarm = Me.mCurrentRow
        If xAlertRow Is Nothing Then
            MsgBox("请选择要拷贝的报警。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        Dim _dlgTankCopy As New DlgAlertCopy
        _dlgTankCopy.mAllTankAlert = _Base_alarmList
        _dlgTankCopy.mSourceTank = xAlertRow.fObjGID
        Try
            If _dlgTankCopy.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' If nothing was selected, OK writes nothing and skips the reload, but _dataChange
                ' is still set below.
                If _dlgTankCopy.mSelectedAlert IsNot Nothing AndAlso _dlgTankCopy.mSelectedAlert.Count > 0 Then
                    Using xDBAccess As New Base_AlarmDBAccess
                        xDBAccess.insertAllAndSubmit(_dlgTankCopy.mSelectedAlert)
                    End Using
                    MyHub.mBase.mAppLog.writeLog("复制新的报警设置。" & _dlgTankCopy.mTargetTank.ToString, MyHub.mModuleMain.getExtendKey)
                    refreshData()
                End If
                _dataChange = True
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("FrmBaseAlert.xCopy", ex)
            MsgBox("复制不成功：" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        Finally
            _dlgTankCopy.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Gates the event handlers above. It becomes True in the first refreshData and is never reset
    ''' in this form.
    ''' </summary>
    Public Property mLoaded As Boolean Implements IFormRun.mLoaded
    Public Sub bindEvent() Implements IFormRun.bindEvent

    End Sub

    Public Sub breakEvent() Implements IFormRun.breakEvent

    End Sub

    Public Sub disposeMe()

    End Sub

    Public Property mHalt As Boolean
        Get

        End Get
        Set(value As Boolean)

        End Set
    End Property

    Private _dataChange As Boolean = False
    ''' <summary>
    ''' Order matters: the combo box is filled before refreshData reads its selection, and
    ''' _TankConfigs is loaded before refreshData binds, since DataBindingComplete uses it. Only
    ''' in-stock tanks are offered.
    ''' </summary>
    Public Sub run() Implements IFormRun.run
        Dim pdBload As New DBLoadProxy
        pdBload.loadTank2(DalnoLix.Contracts.Base.StatusEnum.Instock, xComboBoxTank.ComboBox, True)
        ' Paired with comeback in FormClosed, so alerts stay suspended for as long as the form is
        ' open.
        MyHub.mModuleMain.mAlert.suspend()
        ' The appended title says that custom alarms are inactive while this form is set up and
        ' take effect again automatically after it closes.
        Me.Text = Me.Text & "设置自定义报警时，自定义报警失效，窗体关闭以后，自动生效。"
        _TankConfigs = TankFarmConfig.getAllTankList()
        refreshData()
        ' Sets the buttons once mLoaded is True and the grid is bound, since the earlier combo box
        ' change was ignored.
        checkControl(Me, EventArgs.Empty)
    End Sub

End Class
