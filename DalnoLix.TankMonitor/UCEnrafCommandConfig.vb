Imports DevComponents.DotNetBar.SuperGrid
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200

Public Class UCEnrafCommandConfig


#Region "字段和属性"

  Public mGaugeConfig As TM_Gauge_Config
#End Region

#Region "事件"

  Private Sub UCEnrafCommandConfig_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
    disposeMe()
  End Sub

#Region "绑定选项"

  '绑定可以被'跟随此命令'使用的数据
  Private Sub bindSelect()
    ' The column gets the full command list so that any stored target can be shown. The list in a
    ' single cell is narrowed only when that cell starts editing.
    mRunAfterColumn.DisplayMember = EnrafCommand.displayMember
    mRunAfterColumn.ValueMember = EnrafCommand.valueMember
    Dim dates As List(Of EnrafCommand) = mGaugeConfig.mInnerExtend.enrafCommandConfig.ToList
    mRunAfterColumn.DataSource = dates
  End Sub

  '获取可以被当前行'跟随此命令'使用的数据
  Private Function getRunAfterColumnChildrenSelect(pRowIndex As Integer) As List(Of EnrafCommand)
    Dim result As New List(Of EnrafCommand)
    ' Row 0 gets an empty list, and any other row is offered only the rows above it, so a command
    ' can follow only a command placed earlier in the grid.
    If pRowIndex <= 0 Then Return result '第一行，不能跟随任何命令
    For i As Integer = 0 To pRowIndex - 1 '只在当前行的上一行开始查
      Dim row As DataGridViewRow = xDataGridView.Rows(i)
      If Not row.DataBoundItem Is Nothing AndAlso TypeOf row.DataBoundItem Is EnrafCommand Then
        result.Add(CType(row.DataBoundItem, EnrafCommand))
      End If
    Next
    Return result
  End Function

    '添加行
    Private Sub EnrafCommandBindingSource_AddingNew(sender As Object, e As System.ComponentModel.AddingNewEventArgs) Handles EnrafCommandBindingSource.AddingNew
        ' Every new row starts with the same command text and an interval of 1. A second new row
        ' left unedited would fail the duplicate check.
        Dim comm As New EnrafCommand("BB", 1, DalnoLix.ShareModule.EnumGaugeValueType.Enraf)
        e.NewObject = comm
    End Sub

#End Region
#Region "Datagridviewx"

    Private Sub xDataGridView_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles xDataGridView.CellBeginEdit
    If e.ColumnIndex = mRunAfterColumn.Index Then
      ' The target can be edited only when the follow checkbox is ticked. Otherwise the edit is
      ' cancelled.
      If Me.handleRunAfterColumnBeginEdit(e.RowIndex).mResult = EMOKCancel.resultOK Then
        If Not xDataGridView.Rows(e.RowIndex).Cells(mRunAfterColumn.Index).ReadOnly Then
          Dim comboxItem As DataGridViewComboBoxCell = xDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex)
          ' This narrows the choices for this cell only. The column-level list set in bindSelect
          ' stays as it is.
          comboxItem.DataSource = Me.getRunAfterColumnChildrenSelect(e.RowIndex)
        End If
      Else
        e.Cancel = True
            End If
        End If
        If e.ColumnIndex = mRunContinuously.Index Then
            showHelp("如不选择跟随命令类型，则跟随命令不需要选择，也不能选择")
        End If
        If e.ColumnIndex = MIntervalDataGridViewTextBoxColumn.Index Then
      ' A following row takes its interval from the command it follows. The edit is refused, and
      ' the interval is copied across instead.
      If Me.handleIntervalColumnBeginEdit(e.RowIndex).mResult = EMOKCancel.resultCancel Then
        e.Cancel = True
        '同步跟随命令一下'
        Me.updateIntervalValueByCommand(e.RowIndex)
        showHelp("跟随命令的执行间隔与被跟随命令一致")
      End If
    End If

  End Sub

  '设置或获取是否启用'跟随此命令'单元
  '不能同时选中'是否跟随命令' 及 '跟随命令类型',如果是'跟随此列',那么把可用的命令显示出来,否则'只取命令类型',
  'True,将要进入修改状态; False,将不进入修改状态
  Private Function handleRunAfterColumnBeginEdit(pRowIndex As Integer) As OKCancelResult
    ' Convert.ToBoolean turns Nothing into False, so a new row with an unset checkbox counts as
    ' not following.
    Dim RunContinuously As Boolean = Convert.ToBoolean(xDataGridView.Rows(pRowIndex).Cells(mRunContinuously.Index).Value)
    If RunContinuously Then
      '跟随此命令'单元启用(单元变为后拉可编辑,显示后拉选项,将要编辑事件变为可发生状态)  
      Return OKCancelResult.mOKResult
    Else
      '将不进入修改状态'
      Return OKCancelResult.mCancelResult
    End If
  End Function

  '设置或获取是否启用'执行周期'间隔时间'单元
  '不能同时选中'是否跟随命令'及'跟随命令类型'
  'True,将要进入修改状态; False,将不进入修改状态
  Private Function handleIntervalColumnBeginEdit(pRowIndex As Integer) As OKCancelResult
    Dim RunContinuously As Boolean = Convert.ToBoolean(xDataGridView.Rows(pRowIndex).Cells(mRunContinuously.Index).Value)
    If RunContinuously Then
      Return OKCancelResult.mCancelResult
    Else
      Return OKCancelResult.mOKResult '可用'
    End If
  End Function

  '根据指定的命令行，去更新是否跟随命令，跟随的命令及要跟随命令行的间隔时间
  Private Function updateIntervalValueByCommand(pRowIndex As Integer) As SuccessFailResult
    Try
      Dim RunContinuously As Boolean = Convert.ToBoolean(xDataGridView.Rows(pRowIndex).Cells(mRunContinuously.Index).Value)
      If Not RunContinuously Then Return SuccessFailResult.mDoNothingResult

      '如果同时选择了要跟随的命令，那么将会同步跟随的命令及间隔时间'
      '从其它行中，选择同一个命令'
      Dim RunAfter As String = xDataGridView.Rows(pRowIndex).Cells(mRunAfterColumn.Index).Value
      If String.IsNullOrEmpty(RunAfter) Then Return SuccessFailResult.mDoNothingResult

      For i As Integer = 0 To xDataGridView.Rows.Count - 1
        If i <> pRowIndex Then
          Dim encodeValue As String = xDataGridView.Rows(i).Cells(MCommandColumn.Index).Value
          ' The match ignores case, skips the row itself, and takes the first hit. If nothing
          ' matches, the interval is left unchanged.
          If String.Compare(RunAfter, encodeValue, True) = 0 Then
            '查找了，取值'
            Dim IntervalValue As Integer = xDataGridView.Rows(i).Cells(MIntervalDataGridViewTextBoxColumn.Index).Value
            xDataGridView.Rows(pRowIndex).Cells(MIntervalDataGridViewTextBoxColumn.Index).Value = IntervalValue

            Return SuccessFailResult.mSuccessResult
          End If
        End If
      Next
      Return SuccessFailResult.mDoNothingResult
    Catch ex As Exception
      Return SuccessFailResult.createFailResult(ex.Message)
    End Try
  End Function

  Private Sub xDataGridView_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView.CellEndEdit
    ' Unticking the follow checkbox clears the target, so a row that does not follow never keeps
    ' an old target.
    If e.ColumnIndex = Me.mRunContinuously.Index AndAlso Not Convert.ToBoolean(xDataGridView.Rows(e.RowIndex).Cells(mRunContinuously.Index).Value) Then
    xDataGridView.Rows(e.RowIndex).Cells(mRunAfterColumn.Index).Value = Nothing
    End If

    If e.ColumnIndex = mRunAfterColumn.Index Then
        updateIntervalValueByCommand(e.RowIndex)
    End If
    End Sub

    Private Sub xDataGridView_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView.CellValueChanged
    raiseChangedEvent(sender, e)
    End Sub

  Private Sub xDataGridView_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles xDataGridView.EditingControlShowing
    If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
      Dim ctlText As DataGridViewTextBoxEditingControl = e.Control
      If xDataGridView.CurrentCell.ColumnIndex = MCommandColumn.Index Then
        ' Commands are typed in upper case. Lookups elsewhere also use ToUpper, so older
        ' mixed-case entries still match.
        ctlText.CharacterCasing = CharacterCasing.Upper
      End If
    End If
  End Sub

  '行已被验证,必要时,执行自己的动做，通常在这里将操作写入到数据库
  Private Sub xDataGridView_RowValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView.RowValidated
    If mGaugeConfig Is Nothing Then Return
    If e.RowIndex >= xDataGridView.Rows.Count Then Return '还未加载'
    Dim Command As String = Convert.ToString(xDataGridView.Rows(e.RowIndex).Cells(MCommandColumn.Index).Value)
    Dim foundCommand As EnrafCommand = mGaugeConfig.mInnerExtend.enrafCommandConfig.FirstOrDefault(Function(p) p.mCommand.ToUpper = Command.ToUpper)
    ' Rows whose entity is still Unchanged were not edited, so no change is reported for them.
    If foundCommand Is Nothing OrElse foundCommand.mRowState = DataRowState.Unchanged Then Return
    mGaugeConfig.autoChangeRowState()
    raiseChangedEvent(sender, e)
    xDataGridView.Rows(e.RowIndex).ErrorText = Nothing
  End Sub

  Private Sub xDataGridView_RowValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles xDataGridView.RowValidating
    If mGaugeConfig Is Nothing Then Return
    If Me.xDataGridView.IsCurrentRowDirty AndAlso e.RowIndex < xDataGridView.Rows.Count Then
      Dim Command As String = Convert.ToString(xDataGridView.Rows(e.RowIndex).Cells(MCommandColumn.Index).Value)
      If String.IsNullOrEmpty(Command) Then
        '行值检证,命令不能为空'
        Me.xDataGridView.Rows(e.RowIndex).ErrorText = "命令项不能为空"
        e.Cancel = True
        Return
      End If

      ' The edited row is itself in the list, so one match is normal. More than one match means a
      ' duplicate.
      If mGaugeConfig.mInnerExtend.enrafCommandConfig.Where(Function(p) p.mCommand.ToUpper = Command.ToUpper).Count > 1 Then
        xDataGridView.Rows(e.RowIndex).ErrorText = "命令项不能重复"
        e.Cancel = True
        Return
      End If

      Dim foundCommand As EnrafCommand = mGaugeConfig.mInnerExtend.enrafCommandConfig.FirstOrDefault(Function(p) p.mCommand.ToUpper = Command.ToUpper)
      If Not foundCommand Is Nothing Then
        ' RowValidated reads this state straight afterwards. Without the Modified mark, it would
        ' return before raising the change event.
        foundCommand.mRowState = DataRowState.Modified
      End If
    End If
  End Sub

  Private Sub xDataGridView_UserDeletedRow(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs) Handles xDataGridView.UserDeletedRow
    raiseChangedEvent(sender, e)
  End Sub

  Private Sub xDataGridView_UserDeletingRow(sender As Object, e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles xDataGridView.UserDeletingRow
    If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then e.Cancel = True
  End Sub
#End Region
#End Region
#Region "方法"

  '绑定事件,注意有时会重复绑定。此过程可检查后使用，以前在跟值绑定时，要求解绑
  Public Sub bindEvent()
    ' Each call adds one more handler per command. Call breakEvent first so commandValueChanged
    ' does not run twice.
    If mGaugeConfig Is Nothing OrElse mGaugeConfig.mInnerExtend Is Nothing OrElse mGaugeConfig.mInnerExtend.enrafCommandConfig.Count = 0 Then Return
    For Each p As EnrafCommand In Me.mGaugeConfig.mInnerExtend.enrafCommandConfig
      AddHandler p.eChanged, AddressOf commandValueChanged
    Next
  End Sub

  '解除跟值事件的绑定
  Public Sub breakEvent()
    If mGaugeConfig Is Nothing OrElse mGaugeConfig.mInnerExtend Is Nothing OrElse mGaugeConfig.mInnerExtend.enrafCommandConfig.Count = 0 Then Return
    For Each p As EnrafCommand In Me.mGaugeConfig.mInnerExtend.enrafCommandConfig
      RemoveHandler p.eChanged, AddressOf commandValueChanged
    Next
  End Sub

  '已被更改时发生
  Public Event eChanged As EventHandler

  '检查数据是否可以进入数据库处理状态(添加、删除、修改等)
  '可不进行同表检查，由主表进行检查!
  Public Function checkReady(sender As Object, pSubmit As Boolean) As HandleResult(Of String)
    If mGaugeConfig Is Nothing OrElse mGaugeConfig.mInnerExtend Is Nothing OrElse mGaugeConfig.mInnerExtend.enrafCommandConfig Is Nothing Then
      Return New HandleResult(Of String)(EMHandleResult.handleFail, "在导入仪表配置信息的Enraf命令队列时，对像为空")
    End If

    ' With pSubmit False, nothing is committed, so a cell still in edit mode fails the check. With
    ' True, EndEdit is tried first, and a cell whose validation is cancelled stays in edit mode
    ' and also fails.
    If pSubmit Then Me.xDataGridView.EndEdit()
    If Me.xDataGridView.IsCurrentCellInEditMode Then '存在未提交的数据
      Return New HandleResult(Of String)(EMHandleResult.handleFail, "表格有未提交的数据")
    End If
    Return New HandleResult(Of String)(EMHandleResult.handleOK)
  End Function

  '析构数据
  Public Sub disposeMe()
    mHalt = True
    ' This must run before mGaugeConfig is cleared, because breakEvent walks its command list.
    breakEvent() '先解除相关时间的绑定
    If Not mGaugeConfig Is Nothing Then
      mGaugeConfig = Nothing
    End If
    eChangedEvent = Nothing
  End Sub

  '加载数据,供显示和使用. 是否需要在每一个控件单独执行,执行多余,不执行时定时执行，确定一下
  '如果是只读，就只管显示所有的问题，不管编辑问题
  Public Sub loadData()
    ' While this is False, raiseChangedEvent does nothing, so rebinding the grid is not reported
    ' as a user change.
    mLoaded = False
    If mGaugeConfig Is Nothing OrElse mGaugeConfig.mInnerExtend Is Nothing Then
      MyHub.mBase.mDebugLog.writeOftenError("在导入仪表配置信息的Enraf命令队列时，对像为空", "UCEnrafCommandConfig")
      Return
    End If

    If mGaugeConfig.mInnerExtend.enrafCommandConfig Is Nothing Then
      ' This gives the grid an empty list to bind to instead of Nothing.
      mGaugeConfig.mInnerExtend.createEmptyEnrafCommand()
    End If
    Me.bindSelect() '绑定"跟随此命令"选项'
    EnrafCommandBindingSource.DataSource = mGaugeConfig.mInnerExtend.enrafCommandConfig
    Me.xDataGridView.Refresh()
    mLoaded = True
  End Sub

  Public Property mHalt As Boolean
  '标识是否已载入数据'仪表行及Enraf命令行'.否则会出错
  Public Property mLoaded As Boolean

  '程序开始运行'
  Public Sub run()
    If Me.DesignMode Then Return
    Me.xDataGridView.AutoGenerateColumns = False
    Me.loadData()
    Me.bindEvent()
    checkReady(Me, False)
    mLoaded = True
  End Sub

  '保存数据到数据库
  Public Sub saveData(pSaveToStorage As Boolean)
    ' Pending grid and binding edits are committed before every row is reset to Unchanged.
    ' Otherwise the last edit would keep its own state.
    Me.xDataGridView.EndEdit()
    EnrafCommandBindingSource.EndEdit()
    Application.DoEvents()
    If mGaugeConfig Is Nothing OrElse mGaugeConfig.mInnerExtend Is Nothing Then
      '需要空间用来子编辑的保存
      MyHub.mBase.mDebugLog.writeOftenError("在导入仪表配置信息的Enraf命令队列时，对像为空", "UCEnrafCommandConfig")
    ElseIf Not mGaugeConfig.mInnerExtend.enrafCommandConfig Is Nothing AndAlso mGaugeConfig.mInnerExtend.enrafCommandConfig.Count > 0 Then
      mGaugeConfig.mInnerExtend.enrafCommandConfig.ForEach(Sub(p)
                                                             p.mRowState = DataRowState.Unchanged
                                                           End Sub)
    End If
    conductControl(False)
  End Sub

  '联动控件,pColumnIndex列是被操作的行的列
  Private Sub conductControl(pIsChanged As Boolean, Optional pColumnIndex As Integer = 0)
    Dim randNumber As New Random()
    Dim num As Integer
    ' Column 0, the row header (-1) and calls without a column pick a random tip. Next(1, 6)
    ' returns 1 to 5, and 4 and 5 both fall to Case Else. A click in column 2 gives num 3.
    If pColumnIndex <= 0 Then
      num = randNumber.Next(1, 6)
    Else
      num = pColumnIndex + 1
    End If
    Select Case num
      Case 1
         showHelp("BZ命令必须加BZ前缀，不能省略")
      Case 2
        showHelp("只有选中[是否跟随命令],才能编辑[跟随此命令]列")
      Case 3
         showHelp("当前命令将在跟随的命令执行后，立即执行")
      Case Else
         showHelp("跟随命令的执行间隔与被跟随命令是一致的")
    End Select
  End Sub

  '显示帮助信息
  Private Sub showHelp(pMessage As String, Optional pHelpStatus As EMMessageStatus = EMMessageStatus.mMessage)
    Me.xHelp.Text = pMessage
        Select Case pHelpStatus
            Case EMMessageStatus.mError
                ' Errors, warnings and user mistakes are all shown in red.
                xHelp.ForeColor = Color.Red
            Case EMMessageStatus.mWarning, EMMessageStatus.mUserMistake
                xHelp.ForeColor = Color.Red
            Case Else
                xHelp.ForeColor = Color.Black
        End Select
    End Sub

  '引发更改值的事件
  Public Sub raiseChangedEvent(sender As Object, e As EventArgs)
    If mLoaded Then
      conductControl(True)
      RaiseEvent eChanged(sender, e)
    End If
  End Sub

  '更改值已被跟随的命令
  Private Sub commandValueChanged(sender As Object, e As DalnoLix.Entity.ValueChangedEventArgs(Of String))
    If mGaugeConfig Is Nothing OrElse mGaugeConfig.mInnerExtend Is Nothing OrElse mGaugeConfig.mInnerExtend.enrafCommandConfig.Count = 0 Then Return
    For Each p As EnrafCommand In mGaugeConfig.mInnerExtend.enrafCommandConfig
      ' When a command is renamed, every command whose target equals the old value is pointed at
      ' the new value, so follow links survive the rename.
      If p.mRunAfter = e.mValue.mFirstValue Then p.mRunAfter = e.mValue.mSecondValue
    Next
  End Sub

  '设置数据的保存标识
  Private Sub setDefaultStorageKeyValue(defaultStorage As ETAppData(Of List(Of EnrafCommand)))
    If defaultStorage Is Nothing Then Return
    ' The same owner and class name are set on both the stored record and the query condition, so
    ' saving and loading address one shared entry whichever gauge is open.
    defaultStorage.fOwnerGID = Guid.Empty
    defaultStorage.fClassName = "GaugeConfig.EnrafCommandConfigDefault"
  End Sub

  '存储为默认
  Private Sub xSaveDefault_Click(sender As Object, e As EventArgs) Handles xSaveDefault.Click
    Me.xDataGridView.EndEdit()
    EnrafCommandBindingSource.EndEdit()
    If Me.xDataGridView.IsCurrentCellInEditMode Then
      showHelp("表格有未提交的数据", EMMessageStatus.mError)
      Return
    End If
    Dim cmds = mGaugeConfig.mInnerExtend.enrafCommandConfig
    If cmds.Any(Function(p) String.IsNullOrEmpty(p.mCommand)) OrElse cmds.GroupBy(Function(p) p.mCommand.ToUpper).Any(Function(g) g.Count > 1) Then
      showHelp("命令项不能为空或重复", EMMessageStatus.mError)
      Return
    End If
    If MsgBox("确定要保存为默认配置项吗?原有默认项将被覆盖！", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then Return
    Dim defaultStorage As New ETAppData(Of List(Of EnrafCommand))
    setDefaultStorageKeyValue(defaultStorage)
    defaultStorage.mObject = mGaugeConfig.mInnerExtend.enrafCommandConfig
    Using DB As New DAAppData(Of List(Of EnrafCommand))(MyHub.mBase.connectionString)
      setDefaultStorageKeyValue(DB.mCondition)
      ' This overwrites an existing default, and inserts one only when none is stored yet.
      If DB.mFunctions.existByKey Then
        DB.updateAndSubmit(defaultStorage)
      Else
        DB.insertAndSubmit(defaultStorage, False)
      End If
    End Using
  End Sub

  '加载为默认
  Private Sub xLoadDefault_Click(sender As Object, e As EventArgs) Handles xLoadDefault.Click
    If MsgBox("确定要重置为默认配置项吗?", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then Return
    Using DB As New DAAppData(Of List(Of EnrafCommand))(MyHub.mBase.connectionString)
      setDefaultStorageKeyValue(DB.mCondition)
      ' The lookup uses the key set on DB.mCondition just above.
      Dim defaultStorage As ETAppData(Of List(Of EnrafCommand)) = DB.mFunctions.getOneByKey("")
      breakEvent()
      ' When no default is stored yet, the built-in defaults are created and stored, so the next
      ' load finds them.
      If defaultStorage Is Nothing Then
        defaultStorage = New ETAppData(Of List(Of EnrafCommand))
        setDefaultStorageKeyValue(defaultStorage)
        mGaugeConfig.mInnerExtend.createDefaultEnrafCommand()
        defaultStorage.mObject = mGaugeConfig.mInnerExtend.enrafCommandConfig
        DB.insertAndSubmit(defaultStorage, False)
      Else
        mGaugeConfig.mInnerExtend.enrafCommandConfig = defaultStorage.mObject
      End If
      mGaugeConfig.autoChangeRowState()
      ' loadData sets mLoaded back to True, so the change event below is raised.
      loadData()
      bindEvent()
      raiseChangedEvent(sender, e)
    End Using
  End Sub

  Private Sub xDataGridView_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.CellClick
    conductControl(False, e.ColumnIndex)
  End Sub

#End Region


End Class
