' Edits a gauge configuration's list of Enraf hour commands in a grid bound directly to that list.
' It can also save the list as, or reset it from, one shared default record in the app-data store.
' A host sets mGaugeConfig and calls run, which binds the list through loadData and hooks each
' command's eChanged; disposal unhooks them and drops the config. Row validation rejects empty or
' case-insensitively duplicate commands and marks edited ones Modified. RowValidated then asks the
' config to update its row state and raises eChanged, which stays silent while mLoaded is False.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200
Imports System.ComponentModel
Imports System.Data
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Public Class UCEnrafHourCommandConfig
    ''' <summary>
    ''' Holds the config whose mInnerExtend.enrafHourCommandConfig list is the grid's data source;
    ''' set it before run or loadData, otherwise most handlers exit early.
    ''' </summary>
    Public mGaugeConfig As TM_Gauge_Config
    ''' <summary>
    ''' Runs the same cleanup as disposeMe, so handlers on the commands are removed when the control
    ''' is disposed.
    ''' </summary>
    Private Sub UCenrafHourCommandConfig_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        disposeMe()
    End Sub
    Private Sub bindSelect()
    End Sub
    ''' <summary>
    ''' Grid-added rows get a command built with "BZLP", 24 and the Level value type instead of an
    ''' empty object.
    ''' </summary>
    Private Sub EnrafCommandBindingSource_AddingNew(sender As Object, e As AddingNewEventArgs) Handles EnrafCommandBindingSource.AddingNew
        Dim new1 As New EnrafCommand("BZLP", 24, DalnoLix.ShareModule.EnumGaugeValueType.Level)
        e.NewObject = new1
    End Sub
    Private Sub xDataGridView_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles xDataGridView.CellBeginEdit
        ' The interval hint appears only when a cell in the interval column starts editing.
        If e.ColumnIndex = Me.MIntervalDataGridViewTextBoxColumn.Index Then
            showHelp("执行间隔如果设为24，表示每24小时执行一次")
        End If
    End Sub
    Private Sub xDataGridView_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.CellEndEdit
    End Sub
    Private Sub xDataGridView_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.CellValueChanged
        raiseChangedEvent(sender, e)
    End Sub
    Private Sub xDataGridView_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles xDataGridView.EditingControlShowing
        Dim s1 As DataGridViewTextBoxEditingControl
        If TypeOf (e.Control) Is DataGridViewTextBoxEditingControl Then
            s1 = CType(e.Control, DataGridViewTextBoxEditingControl)
            ' Only the command column is forced to upper case, so typed commands are stored in the
            ' same case the duplicate checks compare with.
            If Me.xDataGridView.CurrentCell.ColumnIndex = Me.MCommandColumn.Index Then
                '强制BZ,CLS,ROMn,ENRAFn大写
                s1.CharacterCasing = CharacterCasing.Upper
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs after RowValidating has passed. It finds the command matching this row's text
    ''' case-insensitively, and only if it is not Unchanged does it let the config recompute row
    ''' state, notify the host and clear any error text left by an earlier failed validation.
    ''' </summary>
    Private Sub xDataGridView_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.RowValidated
        Dim que As EnrafCommand
        If mGaugeConfig Is Nothing Then Exit Sub
        If e.RowIndex < xDataGridView.Rows.Count Then
            Dim xCommand = Convert.ToString(xDataGridView.Rows(e.RowIndex).Cells(MCommandColumn.Index).Value)
            que = mGaugeConfig.mInnerExtend.enrafHourCommandConfig.FirstOrDefault(Function(p) p.mCommand.ToUpper = xCommand.ToUpper)
            If Not que Is Nothing Then
                If Not que.mRowState = DataRowState.Unchanged Then
                    mGaugeConfig.autoChangeRowState()
                    raiseChangedEvent(sender, e)
                    xDataGridView.Rows(e.RowIndex).ErrorText = Nothing
                End If
            End If
        End If
    End Sub
    Private Sub xDataGridView_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles xDataGridView.RowValidating
        Dim que As EnrafCommand
        If mGaugeConfig Is Nothing Then Exit Sub
        ' Only rows the user changed are checked, so an untouched row is never blocked here.
        If Me.xDataGridView.IsCurrentRowDirty Then
            If e.RowIndex < xDataGridView.Rows.Count Then
                Dim xCommand = Convert.ToString(xDataGridView.Rows(e.RowIndex).Cells(MCommandColumn.Index).Value)
                If String.IsNullOrEmpty(xCommand) Then
                    xDataGridView.Rows(e.RowIndex).ErrorText = "命令项不能为空"
                    e.Cancel = True
                    Exit Sub
                End If
                '检查重复
                If mGaugeConfig.mInnerExtend.enrafHourCommandConfig.Where(Function(p) p.mCommand.ToUpper = xCommand.ToUpper).Count > 1 Then
                    xDataGridView.Rows(e.RowIndex).ErrorText = "命令项不能重复"
                    e.Cancel = True
                    Exit Sub
                End If
                que = mGaugeConfig.mInnerExtend.enrafHourCommandConfig.FirstOrDefault(Function(p) p.mCommand.ToUpper = xCommand.ToUpper)
                If Not que Is Nothing Then
                    ' Marking the command Modified is what lets RowValidated, which follows,
                    ' report the change.
                    que.mRowState = DataRowState.Modified
                End If
            End If
        End If

    End Sub

    Private Sub xDataGridView_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles xDataGridView.UserDeletedRow
        raiseChangedEvent(sender, e)
    End Sub
    Private Sub xDataGridView_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles xDataGridView.UserDeletingRow
        ' Answering No cancels the delete, so UserDeletedRow raises a change only for confirmed
        ' deletions.
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then e.Cancel = True
    End Sub
    ''' <summary>
    ''' Subscribes commandValueChanged to each command's eChanged; a missing config or empty list is
    ''' skipped. breakEvent undoes this with the same guard.
    ''' </summary>
    Public Sub bindEvent()
        If mGaugeConfig Is Nothing OrElse mGaugeConfig.mInnerExtend Is Nothing OrElse mGaugeConfig.mInnerExtend.enrafHourCommandConfig.Count = 0 Then
            Exit Sub
        End If
        For Each k In mGaugeConfig.mInnerExtend.enrafHourCommandConfig
            AddHandler k.eChanged, AddressOf commandValueChanged
        Next
    End Sub
    ''' <summary>
    ''' Removes the handlers bindEvent added; it needs mGaugeConfig, so call it before the config is
    ''' cleared, as disposeMe does.
    ''' </summary>
    Public Sub breakEvent()
        If mGaugeConfig Is Nothing OrElse mGaugeConfig.mInnerExtend Is Nothing OrElse mGaugeConfig.mInnerExtend.enrafHourCommandConfig.Count = 0 Then
            Exit Sub
        End If
        For Each k In mGaugeConfig.mInnerExtend.enrafHourCommandConfig
            RemoveHandler k.eChanged, AddressOf commandValueChanged
        Next
    End Sub
    ''' <summary>
    ''' Raised to the host only through raiseChangedEvent, and only once mLoaded is True.
    ''' </summary>
    Public Event eChanged As EventHandler
    ''' <summary>
    ''' Fails if there is no command list. With pSubmit it commits the current edit first, so a
    ''' failure afterwards means the cell stayed in edit mode; without pSubmit it only reports
    ''' whether a cell is still being edited.
    ''' </summary>
    Public Function checkReady(sender As Object, pSubmit As Boolean) As HandleResult(Of String)
        If mGaugeConfig Is Nothing OrElse mGaugeConfig.mInnerExtend Is Nothing OrElse mGaugeConfig.mInnerExtend.enrafHourCommandConfig Is Nothing Then
            Return New HandleResult(Of String)(EMHandleResult.handleFail, "在导入仪表配置信息的Enraf命令队列时，对像为空")
        End If
        If pSubmit Then
            Me.xDataGridView.EndEdit()
        End If
        If Me.xDataGridView.IsCurrentCellInEditMode Then
            Return New HandleResult(Of String)(EMHandleResult.handleFail, "表格有未提交的数据")
        Else
            Return New HandleResult(Of String)(EMHandleResult.handleOK)
        End If
    End Function

    ''' <summary>
    ''' Order matters: handlers are unhooked while mGaugeConfig is still set, then the config is
    ''' dropped.
    ''' </summary>
    Public Sub disposeMe()
        mHalt = True

        breakEvent()
        If Not mGaugeConfig Is Nothing Then
            mGaugeConfig = Nothing
        End If
        ' Clearing the event's backing field removes every host subscriber at once.
        eChangedEvent = Nothing
    End Sub

    ''' <summary>
    ''' mLoaded is False during binding, so value changes raised while the grid fills are not
    ''' reported as user edits. A missing list is first created through createEmptyEnrafHourCommand,
    ''' while a missing config is only logged.
    ''' </summary>
    Public Sub loadData()
        mLoaded = False
        bindSelect()

        If mGaugeConfig Is Nothing OrElse mGaugeConfig.mInnerExtend Is Nothing Then
            MyHub.mBase.mDebugLog.writeOftenError("在导入仪表配置信息的Enraf命令队列时，对像为空", "UCenrafHourCommandConfig")
        Else
            If mGaugeConfig.mInnerExtend.enrafHourCommandConfig Is Nothing Then mGaugeConfig.mInnerExtend.createEmptyEnrafHourCommand()
            Me.EnrafCommandBindingSource.DataSource = mGaugeConfig.mInnerExtend.enrafHourCommandConfig
            Me.xDataGridView.Refresh()
        End If
        mLoaded = True
    End Sub
    Public Property mHalt As Boolean
    Public Property mLoaded As Boolean
    Public Sub run()
        If Not DesignMode Then
            Me.xDataGridView.AutoGenerateColumns = False
            loadData()
            bindEvent()
            Me.checkReady(Me, False)
            mLoaded = True
        End If
    End Sub
    ''' <summary>
    ''' Commits grid and binding-source edits, lets pending messages run so validation events
    ''' finish, then marks every command Unchanged so RowValidated no longer treats them as edited.
    ''' This method writes nothing to storage itself.
    ''' </summary>
    Public Sub saveData(pSaveToStorage As Boolean)
        Me.xDataGridView.EndEdit()
        EnrafCommandBindingSource.EndEdit()
        Application.DoEvents()
        If mGaugeConfig Is Nothing OrElse mGaugeConfig.mInnerExtend Is Nothing Then
            MyHub.mBase.mDebugLog.writeOftenError("在导入仪表配置信息的Enraf命令队列时，对像为空", "UCenrafHourCommandConfig")
        ElseIf Not mGaugeConfig.mInnerExtend.enrafHourCommandConfig Is Nothing AndAlso mGaugeConfig.mInnerExtend.enrafHourCommandConfig.Count > 0 Then
            mGaugeConfig.mInnerExtend.enrafHourCommandConfig.ForEach(Sub(p) p.mRowState = DataRowState.Unchanged)
        End If
        conductControl(False)
    End Sub

    Private Sub conductControl(pIsChanged As Boolean)
        ' Random.Next(1, 4) returns 1, 2 or 3 because the upper bound is exclusive; 3 reaches Case
        ' Else, so each of the three tips is equally likely.
        Select Case (New Random).Next(1, 4)
            Case 1
                showHelp("BZ命令必须加BZ前缀，不能省略")
            Case 2
                showHelp("删除记录请点击行头，按Delete键删除")
            Case Else
                showHelp("执行间隔如果设为24，表示每24小时执行一次")
        End Select

    End Sub
    ''' <summary>
    ''' Warning, Error and Impact turn the text red; Common and any other status show black.
    ''' </summary>
    Private Sub showHelp(ByVal pMessage As String, Optional ByVal pHelpStatus As EMMessageStatus = EMMessageStatus.Common)
        xHelp.Text = pMessage
        Select Case pHelpStatus
            Case EMMessageStatus.Warning
                xHelp.ForeColor = Color.Red
            Case EMMessageStatus.Error, EMMessageStatus.Impact
                xHelp.ForeColor = Color.Red
            Case Else
                xHelp.ForeColor = Color.Black
        End Select
    End Sub
    ''' <summary>
    ''' Refreshes the tip and raises eChanged only while mLoaded is True, so loading and rebinding
    ''' stay silent.
    ''' </summary>
    Public Sub raiseChangedEvent(sender As Object, e As EventArgs)
        If mLoaded Then
            conductControl(True)
            RaiseEvent eChanged(sender, e)
        End If
    End Sub
    Private Sub commandValueChanged(sender As Object, e As ValueChangedEventArgs(Of String))
    End Sub
    ''' <summary>
    ''' Keys the single shared default: an empty owner GID and a fixed class name. It is applied
    ''' both to records written and to the data-access condition, so saves and loads address the
    ''' same row.
    ''' </summary>
    Private Sub setDefaultStorageKeyValue(defaultStorage As ETAppData(Of List(Of EnrafCommand)))
        If defaultStorage Is Nothing Then Exit Sub
        defaultStorage.fOwnerGID = Guid.Empty
        defaultStorage.fClassName = "GaugeConfig.enrafHourCommandConfigDefault"
    End Sub
    Private Sub xSaveDefault_Click(sender As System.Object, e As System.EventArgs) Handles xSaveDefault.Click
        Me.xDataGridView.EndEdit()
        EnrafCommandBindingSource.EndEdit()
        If Me.xDataGridView.IsCurrentCellInEditMode Then
            showHelp("表格有未提交的数据", EMMessageStatus.Error)
            Exit Sub
        End If
        Dim cmds = mGaugeConfig.mInnerExtend.enrafHourCommandConfig
        ' Repeats the row rules over the whole list before saving. Example: BZ and bz group under
        ' "BZ" with count 2, so saving is refused.
        If cmds.Any(Function(p) String.IsNullOrEmpty(p.mCommand)) OrElse cmds.GroupBy(Function(p) p.mCommand.ToUpper).Any(Function(g) g.Count > 1) Then
            showHelp("命令项不能为空或重复", EMMessageStatus.Error)
            Exit Sub
        End If
        If MsgBox("确定要保存为默认配置项吗?原有默认项将被覆盖！", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then Exit Sub
        Dim defaultStorage As New ETAppData(Of List(Of EnrafCommand))
        setDefaultStorageKeyValue(defaultStorage)
        defaultStorage.mObject = mGaugeConfig.mInnerExtend.enrafHourCommandConfig
        Using mSaveObject As New DAAppData(Of List(Of EnrafCommand))(MyHub.mBase.connectionString)
            setDefaultStorageKeyValue(mSaveObject.mCondition)
            ' Updates when a default already exists under that key and inserts otherwise, so the
            ' earlier default is overwritten rather than duplicated.
            If mSaveObject.mFunctions.existByKey() Then
                mSaveObject.updateAndSubmit(defaultStorage)
            Else
                mSaveObject.insertAndSubmit(defaultStorage, False)
            End If
        End Using
    End Sub

    Private Sub xLoadDefault_Click(sender As System.Object, e As System.EventArgs) Handles xLoadDefault.Click
        If MsgBox("确定要重置为默认配置项吗?", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then Exit Sub
        Using defaultStorageDA As New DAAppData(Of List(Of EnrafCommand))(MyHub.mBase.connectionString)
            setDefaultStorageKeyValue(defaultStorageDA.mCondition)
            ' Reads the default record selected by the condition set just above.
            Dim defaultStorage = defaultStorageDA.mFunctions.getOneByKey("")
            ' With no saved default yet, it builds the built-in default list on the config and
            ' stores it, so later resets find a record.
            If defaultStorage Is Nothing Then
                defaultStorage = New ETAppData(Of List(Of EnrafCommand))
                setDefaultStorageKeyValue(defaultStorage)
                mGaugeConfig.mInnerExtend.createDefaultEnrafHourCommand() '必须中来创建默认设置
                defaultStorage.mObject = mGaugeConfig.mInnerExtend.enrafHourCommandConfig
                defaultStorageDA.insertAndSubmit(defaultStorage, False)
            Else
                ' Replaces the config's list with the stored default list.
                mGaugeConfig.mInnerExtend.enrafHourCommandConfig = defaultStorage.mObject
            End If
            ' Whichever branch ran, it recomputes row state, rebinds the grid to the current list
            ' and notifies the host.
            mGaugeConfig.autoChangeRowState()
            loadData()
            raiseChangedEvent(sender, e)
        End Using
    End Sub

End Class
