' A Windows Forms editor for the level-to-LP pairs (JOActiveLPModule items) stored in a tank's
' configuration, shown in a virtual-mode DataGridView. The caller sets mTank, then the Load
' handler calls run, which fills the tank tree and binds the grid through setObject. Grid events
' read and write the items of _ActiveLPModuleList in place. That field holds the same list object
' as the tank configuration, so edits change the configuration in memory before any save. The Add,
' Delete and Save buttons go through saveConfig, which sorts the list, stores the LP average,
' saves the tank and rebinds. _oldHash, taken at bind time, decides whether Save is enabled.
Imports Lorvinix.Entity.Tank
Imports DevComponents.DotNetBar
Imports DalnoLix.ShareModuleV201
Imports DevComponents.DotNetBar.SuperGrid
Imports Lorvinix.ShareModuleV200
Imports DevComponents.AdvTree
Imports DevComponents.Editors
Imports DalnoLix.Entity
Public Class FMLPActiveModule
    Implements DalnoLix.Entity.IFormRun2

#Region " 开放属性 "
    ''' <summary>
    ''' Current tank whose list is edited; choosing a node in the tank tree replaces it through this
    ''' setter.
    ''' </summary>
    Public Property mTank As TankBase
        Get
            Return _Tank
        End Get
        Set(ByVal pTank As TankBase)
            _Tank = pTank
            ' Before Load has finished, run does the binding, so the setter only rebinds the grid
            ' once mLoaded is True.
            If mLoaded Then setObject(_Tank)
        End Set
    End Property
    ''' <summary>
    ''' 初始化函数，程序初始化时运行该函数，该函数可以不做任何工作(因为在调用本窗体时往往还没有数据绑定)
    ''' </summary>
    Public Function init() As Lorvinix.ShareModule.SuccessFailResult Implements DalnoLix.Entity.IFormRun2.init
        ' No setup is done here; the form waits for mTank and run.
        Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' 这个仪表对像是这个窗体中所有功能的最高层对像，这个窗体的所有动作都是围绕这个对像来的，它在窗体运行前由外部程序设置好，当这个对像为空时，run函
    ''' 数返回失败。还有一些童体，它并不需要GaugeBase对像，但它需要一些其它的对像，这时，同样的，需要在run函数中先对这些对像进行检查。
    ''' </summary>
    Public Property mGauge As GaugeBase
        Get
            Return _Gauge
        End Get
        Set(ByVal vGauge As GaugeBase)
            _Gauge = vGauge
        End Set
    End Property

    ''' <summary>
    ''' 本窗体是否已经运行过
    ''' </summary>
    Public Property mLoaded As Boolean Implements DalnoLix.Entity.IFormRun2.mLoaded

    ''' <summary>
    ''' 本窗体是否已处于无效状态，当发生错误或其它不能作任何操作的情况，外面的程序会设置本属性，以通知窗体，窗体需要在相当快的时间内将自己清理一下，尽量避免对后台作重负荷操作
    ''' </summary>
    Public Property mHalt As Boolean Implements DalnoLix.Entity.IFormRun2.mHalt


    ''' <summary>
    ''' 绑定事件，由窗体自身起来的消息一定要记录下来，因为在本窗体被置成mHalt状态的同时，一定还要做一次解除绑定动作，这样处理后才不会出现逻辑或资源
    ''' 管理上的错误
    ''' </summary>
    Public Sub bindEvent() Implements DalnoLix.Entity.IFormRun2.bindEvent

    End Sub

    ''' <summary>
    ''' 解除绑定事件
    ''' </summary>
    Public Sub breakEvent() Implements DalnoLix.Entity.IFormRun2.breakEvent

    End Sub

    ''' <summary>
    ''' 处理窗体销毁函数，如果窗体销毁时不需要作什么事情，则可以不需要对该函数进行实际处理。对于要处理的窗体，当窗体销毁时，必需将状态设为mHalt，设为
    ''' mHalt后会立即运行一次breakEvent，以保证内置对像不受事件干扰，同时，还要将内置引用的所有对像中属于本对像的东西全部清空，这样才能让本窗体对像最
    ''' 终消除。
    ''' </summary>
    Public Sub disposeMe() Implements DalnoLix.Entity.IFormRun2.disposeMe
        ' mHalt is set first so the grid handlers that check it return at once while the
        ' references below are released.
        mHalt = True
        breakEvent()
        _ActiveLPModuleList = Nothing
        _Tank = Nothing
    End Sub

    ''' <summary>
    ''' run is called from Load, so mTank must be set before the form is shown; on failure the form
    ''' closes with mLoaded still False.
    ''' </summary>
    Private Sub FMLPActiveModule_Load(sender As Object, e As EventArgs) Handles Me.Load
        If run.mResult <> EMSuccessFail.resultSuccess Then
            Me.Close()
            Return
        End If
        mLoaded = True
    End Sub

    ''' <summary>
    ''' 设置好mTank的值后，再运行本函数，以显示运行，确保本函数只能运行一次
    ''' </summary>
    Public Function run() As Lorvinix.ShareModule.SuccessFailResult Implements DalnoLix.Entity.IFormRun2.run
        ' Without a tank there is no list to edit, so a failure result is returned and Load closes
        ' the form.
        If _Tank Is Nothing Then Return Lorvinix.ShareModule.SuccessFailResult.createFailResult("无罐对像，如在初始化组态状态，本窗体无法运行")
        ' The tree is filled before setObject so the tank's node exists; checkControl(False) then
        ' starts with Delete and Save disabled.
        loadSelect()
        bindEvent()
        setObject(_Tank)
        checkControl(False)
        Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
    End Function

#End Region

#Region " 局部变量及属性 "
    ''' <summary>
    ''' The same List instance as _Tank.mConfig.mInnerExtend.mActiveLPModuleList, assigned in
    ''' setObject, so grid edits and removals act on the tank configuration directly.
    ''' </summary>
    Private _ActiveLPModuleList As List(Of JOActiveLPModule)
    ''' <summary>
    ''' Holds the values of the grid's extra new-entry row until UserAddedRow appends it to the
    ''' list.
    ''' </summary>
    Private pInitData As JOActiveLPModule
    ''' <summary>
    ''' Content hash taken by setObject; checkControl compares the current hash with it to decide
    ''' whether there are unsaved changes.
    ''' </summary>
    Private _oldHash As Int64
    Private _Gauge As GaugeBase
    Private _CurrentParameterGaugeGID As System.Guid
    Private _Tank As TankBase  '当前显示组态的罐

#End Region

#Region " Private Function "

    ''' <summary>
    ''' Status of the last shown message, read by clearMessageIfNoStatus to decide whether the help
    ''' text may be cleared.
    ''' </summary>
    Private _LastMsgStatus As EMMessageStatus = 0
    ''' <summary>
    ''' 检查控件状态
    ''' </summary>
    ''' <param name="pIsChanged">值是否已改变</param>
    Private Sub checkControl(ByVal pIsChanged As Boolean)
        Me.xDeleItem.Enabled = False
        Me.xSave.Enabled = False
        If pIsChanged Then
            If xDataGridView.SelectedRows IsNot Nothing AndAlso _
                xDataGridView.SelectedRows.Count > 0 Then
                Me.xDeleItem.Enabled = True
            End If

            If getListHashCode(_ActiveLPModuleList) <> _oldHash Then
                Me.xSave.Enabled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' 绑定选中的罐, 如果绑定失败,则不作操作
    ''' </summary>
    Public Sub bindTank()
        ' Looks up the tree node whose key is the tank GID string, searching all levels; if none
        ' matches, the selection stays as it is. mTank must not be Nothing here.
        Dim ns As DevComponents.AdvTree.Node() = xTankTree.Nodes.Find(mTank.mGID.ToString(), True)
        If ns IsNot Nothing AndAlso ns.Length > 0 Then
            Me.xTankTree.Tag = False
            Me.xTankTree.SelectedNode = ns(0)
        End If
    End Sub

    Private Sub loadTankList()
        If _Tank Is Nothing Then
            ' With no tank an empty string is passed as the last argument; otherwise the current
            ' tank's GID string is passed.
            MyHub.mModuleMain.mTankFarm.mTankGroup.bindComboxTree(Me.xTankTree, False, False, "")
        Else
            MyHub.mModuleMain.mTankFarm.mTankGroup.bindComboxTree(Me.xTankTree, False, False, _Tank.mGID.ToString())
        End If
    End Sub


    ''' <summary>
    ''' 加载下拉选择
    ''' </summary>
    Private Function loadSelect() As Lorvinix.ShareModule.SuccessFailResult
        loadTankList()

        Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
    End Function

    Public Function setObject(ByVal pTank As TankBase) As Lorvinix.ShareModule.SuccessFailResult
        ' If the tank, its configuration or its list is missing, nothing is rebound, and the
        ' previous list and hash stay in place.
        If pTank Is Nothing OrElse _
                pTank.mConfig Is Nothing OrElse _
                pTank.mConfig.mInnerExtend.mActiveLPModuleList Is Nothing Then
            Return Lorvinix.ShareModule.SuccessFailResult.mDoNothingResult
        End If
        _ActiveLPModuleList = pTank.mConfig.mInnerExtend.mActiveLPModuleList
        ' Taking the snapshot here means every rebind, including the one after a save, resets what
        ' counts as unchanged.
        _oldHash = getListHashCode(_ActiveLPModuleList)
        Return bindGridView()
    End Function

    Private Function bindGridView() As Lorvinix.ShareModule.SuccessFailResult
        If _ActiveLPModuleList Is Nothing Then
            Return Lorvinix.ShareModule.SuccessFailResult.mDoNothingResult
        End If
        ' One row more than the list count is reserved for new entries. For example, three items
        ' give four rows, and row index 3 is served from pInitData.
        Me.xDataGridView.RowCount = _ActiveLPModuleList.Count + 1
        Me.xDataGridView.Refresh()
        calcLPAvg()
        checkControl(False)
        ' Uses _Tank for the message, so this method relies on setObject having been given the
        ' current tank.
        showMessage("显示罐" & _Tank.mTankName & "的数据", EMMessageStatus.mReady)
        Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
    End Function


    ''' <summary>
    ''' In virtual mode the grid holds no data; each cell value is read on demand from the list item
    ''' at the row index.
    ''' </summary>
    Private Sub xDataGridView_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridView.CellValueNeeded
        If mHalt Then Exit Sub
        If _ActiveLPModuleList Is Nothing Then Return
        If e.RowIndex < 0 OrElse e.RowIndex > _ActiveLPModuleList.Count Then Return
        ' The row at index Count is the new-entry row; its level and LP come from pInitData, which
        ' is created here if no NewRowNeeded has run yet.
        If e.RowIndex = _ActiveLPModuleList.Count Then
            If pInitData Is Nothing Then pInitData = New JOActiveLPModule()
            Select Case e.ColumnIndex
                Case xColumnLevel.Index
                    e.Value = pInitData.mLevel
                Case xColumnLP.Index
                    e.Value = pInitData.mLP
            End Select
        Else
            With _ActiveLPModuleList
                Select Case e.ColumnIndex
                    Case xColumnLevel.Index
                        e.Value = .Item(e.RowIndex).mLevel
                    Case xColumnLP.Index
                        e.Value = .Item(e.RowIndex).mLP
                    Case xColumnRemark.Index
                        e.Value = .Item(e.RowIndex).mRemark
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Only the level column of existing rows is checked, because the last grid row is excluded.
    ''' Text that does not parse as a number is not blocked here.
    ''' </summary>
    Private Sub xDataGridView_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles xDataGridView.CellValidating
        If e.ColumnIndex = xColumnLevel.Index AndAlso e.RowIndex < xDataGridView.Rows.Count - 1 Then
            Dim lNum As Double
            If Not Double.TryParse(CStr(e.FormattedValue), lNum) Then Exit Sub
            ' CInt rounds to the nearest integer, with halves going to the even number. For
            ' example, 12.6 becomes 13, which is then compared with every other row's level.
            Dim lValue As Integer = CInt(lNum)
            Dim i As Int32
            For i = 0 To _ActiveLPModuleList.Count - 1
                If i = e.RowIndex Then Continue For
                If lValue = _ActiveLPModuleList.Item(i).mLevel Then
                    ' Cancelling keeps the cell in edit mode until the user enters a level that no
                    ' other row has.
                    e.Cancel = True
                    showMessage("液位不能重复，请重新修改液位值", EMMessageStatus.mError)
                    Exit Sub
                End If
            Next
        End If
    End Sub

    Private Sub xDataGridView_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.CellValidated
        ' Marking the status Ready first makes the following call clear the help text, including
        ' an earlier duplicate-level error.
        _LastMsgStatus = EMMessageStatus.mReady
        clearMessageIfNoStatus()
    End Sub

    Private Sub xDataGridView_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridView.CellValuePushed
        If mHalt Then Exit Sub
        If _ActiveLPModuleList Is Nothing Then Return
        ' Only existing items are written; the new-entry row at index Count is skipped here.
        If e.RowIndex < 0 OrElse e.RowIndex >= _ActiveLPModuleList.Count Then Return

        Dim lData = _ActiveLPModuleList.Item(e.RowIndex)
        Try
            Select Case e.ColumnIndex
                Case xColumnLevel.Index
                    lData.mLevel = CInt(e.Value)
                Case xColumnLP.Index
                    lData.mLP = CDbl(e.Value)
                Case xColumnRemark.Index
                    lData.mRemark = CStr(e.Value)
            End Select
        Catch ex As Exception
            ' A value that fails to convert is logged and the item keeps its old value for that
            ' column.
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        End Try
        lData = Nothing
        ' The displayed average is refreshed after every pushed value, even when the LP did not
        ' change.
        calcLPAvg()
    End Sub

    Private Sub xDataGridView_NewRowNeeded(sender As Object, e As DataGridViewRowEventArgs) Handles xDataGridView.NewRowNeeded
        If mHalt Then Exit Sub
        ' Each new-entry row starts from a fresh item with level and LP at zero.
        pInitData = New JOActiveLPModule()
        pInitData.mLevel = 0 : pInitData.mLP = 0
    End Sub

    Private Sub xDataGridView_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles xDataGridView.UserDeletingRow
        ' The new-entry row has no list item behind it, so deleting it is refused.
        If e.Row.IsNewRow Then
            e.Cancel = True
            Exit Sub
        End If
        ' The prompt shows the row's level value, and answering No keeps the row.
        If MsgBox("确定要删除字段" & CStr(e.Row.Cells(xColumnLevel.Index).Value) & "吗？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
            e.Cancel = True
            Exit Sub
        End If
        If e.Row.Index >= 0 Then
            Dim rIID As Int32 = e.Row.Index
            Dim rCount As Int32 = _ActiveLPModuleList.Count
        End If
    End Sub

    Private Sub xDataGridView_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles xDataGridView.UserDeletedRow
        ' The item leaves the in-memory list only; nothing is saved until Save or another action
        ' calls saveConfig.
        If e.Row.Index >= 0 AndAlso e.Row.Index < _ActiveLPModuleList.Count Then
            _ActiveLPModuleList.RemoveAt(e.Row.Index)
        End If
    End Sub


    Private Sub xDataGridView_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles xDataGridView.UserAddedRow
        If mHalt Then Exit Sub
        If _ActiveLPModuleList Is Nothing Then Exit Sub
        If pInitData Is Nothing Then Exit Sub
        ' pInitData is added as it is and then cleared, so the next new row gets a fresh object
        ' rather than sharing this one.
        _ActiveLPModuleList.Add(pInitData)
        pInitData = Nothing
    End Sub

    Private Sub xDataGridView_CurrentCellChanged(sender As Object, e As System.EventArgs) Handles xDataGridView.CurrentCellChanged
        ' The only handler that passes True, so button states are re-evaluated when the current
        ' cell moves.
        checkControl(True)
    End Sub

    Private Sub xDataGridView_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles xDataGridView.DataError
        If e.Exception Is Nothing Then Return
        MyHub.mBase.mDebugLog.writerError(Me, e.Exception)
        ' Cancelling stops the grid from raising its own error dialog; the message is shown in a
        ' message box instead.
        e.Cancel = True
        showMessage(e.Exception.Message, EMMessageStatus.mError, EMGlobalMessageShowLocation.mMsgBox)
    End Sub

    Private Sub showMessage(ByVal pMsg As String, ByVal pMsgStatus As EMMessageStatus _
                            , Optional ByVal pLocation As EMGlobalMessageShowLocation = EMGlobalMessageShowLocation.mStatus)
        ' Messages are dropped while the form is hidden, halted or disposed.
        If Not Me.Visible OrElse mHalt OrElse Me.IsDisposed Then Return
        If pLocation = EMGlobalMessageShowLocation.mMsgBox Then
            MsgBox(pMsg, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        Else
            ' Status-bar updates are moved onto the UI thread through Invoke, which calls this
            ' method again with the same arguments; the message-box path does not do this.
            If Me.InvokeRequired Then
                Dim d As New Action(Of String, EMMessageStatus, EMGlobalMessageShowLocation)(AddressOf showMessage)
                Me.Invoke(d, pMsg, pMsgStatus, pLocation)
            Else
                Me.xHelp.Text = pMsg
                Select Case pMsgStatus
                    ' Success shows in green, and warnings and errors in yellow; any other status
                    ' restores the default color.
                    Case EMMessageStatus.mSuccess : xHelp.ForeColor = Color.FromArgb(146, 208, 80)
                    Case EMMessageStatus.mWarning, EMMessageStatus.mError : xHelp.ForeColor = Color.Yellow
                    Case Else : xHelp.ForeColor = Nothing
                End Select
                _LastMsgStatus = pMsgStatus
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clears the help text only if the last message was Normal or Ready, then sets the status to
    ''' Normal. After an error, the first call therefore keeps the text and a second call clears it.
    ''' </summary>
    Private Sub clearMessageIfNoStatus()
        If Not Me.Visible OrElse mHalt OrElse Me.IsDisposed Then Return
        If Me.InvokeRequired Then
            Dim d As New Action(AddressOf clearMessageIfNoStatus)
            Me.Invoke(d)
        Else
            If _LastMsgStatus = EMMessageStatus.mNormal _
                    OrElse _LastMsgStatus = EMMessageStatus.mReady Then
                xHelp.Text = "" : xHelp.ForeColor = Nothing
            End If
            _LastMsgStatus = EMMessageStatus.mNormal
        End If
    End Sub

    Private Sub xTankTree_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xTankTree.SelectedIndexChanged
        ' Selection changes made while the tree is being filled, before Load has finished, or
        ' while the tree is hidden or disabled are ignored.
        If Not Me.xTankTree.Enabled OrElse Not Me.xTankTree.Visible OrElse Not mLoaded Then Exit Sub

        Try
            If Me.xTankTree.SelectedNode Is Nothing Then Exit Sub
            Dim lTankGID As System.Guid = CType(Me.xTankTree.SelectedNode.DataKey, Guid)
            ' Choosing the tank that is already shown does nothing, which avoids a rebind and a
            ' duplicate select event.
            If lTankGID = mTank.mGID Then Exit Sub
            Dim lTank As TankBase = MyHub.mModuleMain.mTankFarm.getTank(lTankGID)
            ' Because mLoaded is True here, the setter rebinds the grid to the new tank's list. If
            ' the lookup returns Nothing, the current tank stays.
            If lTank IsNot Nothing Then mTank = lTank
            ' Other modules are told which tank is selected, even when the lookup above found
            ' nothing.
            MyHub.mModuleMain.mEvent.raiseEventSelectTank(Me, Me.mTank.mGID, _Tank.mTankName)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "xTankTree_SelectedIndexChanged")
        Finally
            ' Runs in every case, so both buttons end up disabled after any tank change.
            checkControl(False)
        End Try

    End Sub

    Private Sub xClose_Click(sender As Object, e As EventArgs) Handles xClose.Click
        Me.Close()
    End Sub

    Private Sub FMLPActiveModule_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Closing from the button or from outside always runs disposeMe, which halts the form and
        ' drops the list and tank references.
        disposeMe()
    End Sub

    Private Sub xAdd_Click(sender As Object, e As EventArgs) Handles xAdd.Click
        Dim fmAdd As New FMLPSimpleAmendment()
        ' The dialog runs in dynamic mode and returns a level and LP pair through mActiveLPData
        ' when it is confirmed with OK.
        fmAdd.mLPAmendmentMode = EMLPAmendmentMode.mDynamic
        fmAdd.init()
        fmAdd.mTank = _Tank

        If fmAdd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim lResult As TwoParameter(Of Int32, Double) = fmAdd.mActiveLPData
            Dim lData As New JOActiveLPModule()
            lData.mLevel = lResult.mValue1
            lData.mLP = lResult.mValue2
            '添加数据到LP动态模型数据列表中
            Dim lAddToListResult As Lorvinix.ShareModule.SuccessFailResult = addToActiveLPModuleList(lData)
            If lAddToListResult.mResult = EMSuccessFail.resultSuccess Then
                ' The addition is saved at once. If the save fails, the item is still in the
                ' in-memory list.
                Dim lSaveResult = saveConfig()
                If lSaveResult.mResult = EMSuccessFail.resultSuccess Then
                    setObject(_Tank)
                    Dim lLogData = MyHub.mBase.mAppLog.createIDictionary("Level", CStr(lData.mLevel), "LP", CStr(lData.mLP))
                    If lLogData.mResult = EMSuccessFail.resultSuccess Then
                        ' The log entry is written only if its level and LP dictionary was built
                        ' successfully.
                        MyHub.mBase.mAppLog.addUserLog(EMLogType.mInfo, MyHub.mModuleMain.getExtendKey(), "添加了LP动态模型表记录", lLogData.mValue)
                    End If
                    lLogData = Nothing
                    showMessage("数据添加成功", EMMessageStatus.mSuccess)
                Else
                    showMessage("数据添加失败:" & lSaveResult.mInfo, EMMessageStatus.mError)
                End If
                lSaveResult = Nothing
            Else
                showMessage("数据添加失败:" & lAddToListResult.mInfo, EMMessageStatus.mError)
            End If
            lAddToListResult = Nothing
            lResult = Nothing
        End If
        ' The dialog is closed and disposed on both the OK and the cancel path.
        fmAdd.Close()
        fmAdd.Dispose()
    End Sub

    Public Function addToActiveLPModuleList(ByVal pItem As JOActiveLPModule) As Lorvinix.ShareModule.SuccessFailResult
        If _ActiveLPModuleList Is Nothing Then Return Lorvinix.ShareModule.SuccessFailResult.createFailResult("LP动态模型列表对像无,请选择罐对像")
        ' Matches on level only. For example, if the list holds level 100 with LP 0.5, adding
        ' level 100 with LP 0.7 changes that item to 0.7, keeps its remark, and leaves the count
        ' the same.
        Dim lFind As JOActiveLPModule = _ActiveLPModuleList.Find(Function(p) p.mLevel = pItem.mLevel)
        If lFind IsNot Nothing Then
            lFind.mLP = pItem.mLP
            Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
        End If
        _ActiveLPModuleList.Add(pItem)
        Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
    End Function

    Private Sub xDeleItem_Click(sender As Object, e As EventArgs) Handles xDeleItem.Click
        If _ActiveLPModuleList Is Nothing OrElse _
                xDataGridView.SelectedRows Is Nothing OrElse _
                xDataGridView.SelectedRows.Count <= 0 Then Return
        If MsgBox("确定要删除选中行吗？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then Return

        Dim rINs As List(Of Int32) = New List(Of Int32)()
        Dim rLogData As New Dictionary(Of String, String)()
        Dim rRow As DataGridViewRow
        ' Row indices are collected first because removing items changes the grid while it is
        ' being read.
        For Each rRow In xDataGridView.SelectedRows
            rINs.Add(rRow.Index)
        Next
        Dim i As Int32
        ' Items are removed from the highest index down so earlier removals do not shift indices
        ' still to be checked. For example, with rows 1 and 3 selected, item 3 goes first, then
        ' item 1. The new-entry row, at index Count, is never reached.
        For i = _ActiveLPModuleList.Count - 1 To 0 Step -1
            If rINs.Contains(i) Then
                ' Log keys are the original row indices, each mapped to that item's level and LP.
                rLogData.Add(CStr(i), "Level:" & CStr(_ActiveLPModuleList.Item(i).mLevel) & ",LP:" & CStr(_ActiveLPModuleList.Item(i).mLP))
                _ActiveLPModuleList.RemoveAt(i)
            End If
        Next
        ' Deletion is saved immediately; if the save fails, the items are already gone from the
        ' in-memory list.
        Dim rSaveResult = saveConfig()
        If rSaveResult.mResult = EMSuccessFail.resultSuccess Then
            setObject(_Tank)
            MyHub.mBase.mAppLog.addUserLog(EMLogType.mWarnning, MyHub.mModuleMain.getExtendKey(), "删除了LP动态模型表记录", rLogData)
            showMessage("数据删除成功", EMMessageStatus.mSuccess)
        Else
            showMessage("数据删除失败:" & rSaveResult.mInfo, EMMessageStatus.mError)
        End If
        rSaveResult = Nothing
    End Sub

    Private Sub xSave_Click(sender As Object, e As EventArgs) Handles xSave.Click
        ' Saves whatever edits have been made in the grid; on success a modification entry without
        ' details is logged.
        Dim result As Lorvinix.ShareModule.SuccessFailResult = saveConfig()
        If result.mResult = EMSuccessFail.resultSuccess Then
            MyHub.mBase.mAppLog.addUserLog(EMLogType.mModify, MyHub.mModuleMain.getExtendKey(), "修改了LP动态模型表")
            showMessage("数据保存成功", EMMessageStatus.mSuccess)
        Else
            showMessage("数据保存失败:" & result.mInfo, EMMessageStatus.mError)
        End If
        result = Nothing
    End Sub

    Private Function saveConfig() As Lorvinix.ShareModule.SuccessFailResult

        If _Tank Is Nothing OrElse _
                _ActiveLPModuleList Is Nothing Then Return Lorvinix.ShareModule.SuccessFailResult.createDoNothingResult("没有保存的对像")

        Try
            ' Sorting relies on JOActiveLPModule's own comparison and reorders the shared
            ' configuration list before the save.
            _ActiveLPModuleList.Sort()
            ' The rounded LP average becomes both the average value and the base value of the
            ' tank's extended configuration.
            _Tank.mConfig.mInnerExtend.mActiveLPAmendmentAvgValue = getLPAvg()
            _Tank.mConfig.mInnerExtend.mActiveLPAmendmentBaseValue = _Tank.mConfig.mInnerExtend.mActiveLPAmendmentAvgValue
            _Tank.mConfig.autoChangeRowState()
            Dim result As Lorvinix.ShareModule.SuccessFailResult = _Tank.saveConfig()
            If result.mResult = EMSuccessFail.resultSuccess Then
                ' Rebinding takes a new hash snapshot and disables both buttons, so Save stays off
                ' until another change.
                setObject(_Tank)
                ' Listeners on the tank are told that the "activeLPModule" extended property
                ' changed.
                _Tank.raiseEventExtendPropertyChanged("activeLPModule")
                Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
            Else
                Return result.getSelf()
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
            ' Any exception during sort or save is logged and returned as a failure carrying the
            ' exception message.
            Return Lorvinix.ShareModule.SuccessFailResult.createFailResult(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Produces a content fingerprint by adding the hashes of each item's level and LP, and of its
    ''' remark when it is not empty. The sum does not depend on item order. An empty list uses the
    ''' list object's own hash, and Nothing gives 0.
    ''' </summary>
    Private Function getListHashCode(ByVal pList As List(Of JOActiveLPModule)) As Int64
        If pList Is Nothing Then Return 0
        Dim rHash As Int64
        If pList.Count = 0 Then
            rHash = pList.GetHashCode()
        Else
            Dim r As JOActiveLPModule
            For Each r In _ActiveLPModuleList
                rHash += r.mLevel.GetHashCode()
                rHash += r.mLP.GetHashCode()
                If Not String.IsNullOrEmpty(r.mRemark) Then
                    rHash += r.mRemark.GetHashCode()
                End If
            Next
        End If
        Return rHash
    End Function

    Private Sub calcLPAvg()
        ' Shows the same rounded average that saveConfig stores.
        xLPAvg.Text = CStr(getLPAvg())
    End Sub

    Private Function getLPAvg() As Double
        If _ActiveLPModuleList Is Nothing OrElse _ActiveLPModuleList.Count <= 0 Then
            Return 0
        Else
            ' Mean LP rounded to 4 decimals, with halves going to the even digit; an empty list
            ' gives 0. For example, LPs of 0.5, 0.6 and 0.65 sum to 1.75, giving 0.583333…, which
            ' rounds to 0.5833.
            Return Math.Round(_ActiveLPModuleList.Average(Function(p) p.mLP), 4)
        End If
    End Function

#End Region

End Class
