' Edits one tank's shell temperature points, along with the tank's top and bottom diameters and
' temperature view range, in a dialog over a virtual-mode grid. run loads the tank's points into
' _shellTemperatureConfigList, binds the combo columns and sizes the grid. From then on
' CellValueNeeded and CellValuePushed read and write list items by row index, and one extra
' trailing row is backed by _InitData until the user commits it. Dirtiness comes from the list's
' submitRequird flag plus a "True" string in the Tag of each tank-level input, and checkControl
' turns these into button states. Saving submits the point list first, then writes the tank fields
' into mTankBase and stores it, while mHalt makes every grid handler return once disposeMe has
' begun. Option Compare Text makes the string = comparisons here, such as those on Tag,
' case-insensitive.
Option Compare Text

Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class FMShellTemperatureConfig


    ''' <summary>
    ''' Must be set before the form loads, because loadData, showData, NewRowNeeded and the radius
    ''' check all read it. It is edited in place and saved, and the alarm dialog is handed the same
    ''' object.
    ''' </summary>
    Public mTankBase As DalnoLix.Entity.Config_Tank
    ''' <summary>
    ''' Row i of the grid shows item i, and the grid holds Count + 1 rows, the last being the new
    ''' row that is not in the list.
    ''' </summary>
    Private _shellTemperatureConfigList As DBList(Of ETConfigShellTemperature)

    ''' <summary>
    ''' Set only after run finishes in Load, so the TextChanged and ValueChanged events raised while
    ''' showData fills the inputs do not mark them as changed.
    ''' </summary>
    Public Property mLoaded As Boolean


    ''' <summary>
    ''' Public so it can be read after the dialog closes. It is set by a successful save, a delete
    ''' or an accepted alarm dialog, and nothing here resets it.
    ''' </summary>
    Public mChanged As Boolean = False
    ''' <summary>
    ''' Written only by saveTankConfig, so xSave_Click can tell whether to clear the dirty tags.
    ''' </summary>
    Private _tankConfigSaved As Boolean = False

    Private Sub FMShellTemperatureConfig_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        disposeMe()
    End Sub


    ''' <summary>
    ''' A pending cell edit is committed first so its value is pushed into the list and counted by
    ''' submitRequird. Focus then moves to xSave so the grid leaves edit mode.
    ''' </summary>
    Private Sub FMShellTemperatureConfig_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If xDataGridView.IsCurrentRowDirty Then
            xDataGridView.EndEdit()
            xSave.Focus()
        End If

        ' Answering No cancels the close and keeps the dialog open with its unsaved points.
        If _shellTemperatureConfigList.submitRequird Then
            If MsgBox("数据未保存，是否退出？", MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then
                e.Cancel = True
                Return
            End If
        End If
    End Sub

    Private Sub FMShellTemperatureConfig_Load(sender As Object, e As EventArgs) Handles Me.Load
        run()
        mLoaded = True
    End Sub

    Private Sub loadData()
        Try
            Using vDAShell As New DAShellTemperature
                ' Only points whose object id is this tank's fGID are fetched, using the condition
                ' named "byTank".
                vDAShell.mCondition.fObjGID = mTankBase.fGID
                _shellTemperatureConfigList = vDAShell.mFunctions.getDBListByCondition("byTank")
            End Using
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "FMShellTemperatureConfig.loadData")
            ' Without the tank's points nothing can be edited: the error is shown and the form closes
            ' after its load, on an empty list that its handlers and closing can read.
            _shellTemperatureConfigList = New DBList(Of ETConfigShellTemperature)
            MsgBox("读取表皮温度测点时出现错误：" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Me.DialogResult = DialogResult.Cancel
        End Try
    End Sub

    Private Sub showData()
        If _shellTemperatureConfigList IsNot Nothing Then
            ' The extra row is the grid's new-row placeholder at index Count; with no list, only
            ' that row is shown.
            xDataGridView.RowCount = _shellTemperatureConfigList.Count + 1
        Else
            xDataGridView.RowCount = 1
        End If

        ' A diameter that has not been set shows as empty text rather than a number.
        xCeilingWidth.Text = IIf(mTankBase.mInnerExtend.mTopDiameter IsNot Nothing, mTankBase.mInnerExtend.mTopDiameter, "")

        xFloorWidth.Text = IIf(mTankBase.mInnerExtend.mBottomDiameter IsNot Nothing, mTankBase.mInnerExtend.mBottomDiameter, "")

        xTemRange.Value = mTankBase.mInnerExtend.mShellTemViewRange
        xDataGridView.Refresh()
    End Sub

    Private Sub bindDataSource()
        bindMount()
        bindShellLayer()
    End Sub

    ''' <summary>
    ''' Each combo shows mText and stores mValue, so the cell value is the enum value that
    ''' CellValuePushed later converts with CInt.
    ''' </summary>
    Private Sub bindMount()
        xColumnMount.DisplayMember = "mText"
        xColumnMount.ValueMember = "mValue"
        xColumnMount.DataSource = DalnoLix.Entity.EnumProvider.getValueDescriptionList(Of EMTankMount)()
    End Sub

    Private Sub bindShellLayer()
        xColumnShellLayer.DisplayMember = "mText"
        xColumnShellLayer.ValueMember = "mValue"
        xColumnShellLayer.DataSource = DalnoLix.Entity.EnumProvider.getValueDescriptionList(Of EMTankShellLayer)()
    End Sub

    ''' <summary>
    ''' Only rows already in the list are handled here; the trailing new row at index Count is
    ''' skipped.
    ''' </summary>
    Private Sub xDataGridView_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles xDataGridView.CellBeginEdit
        If mHalt Then Exit Sub
        If e.RowIndex < 0 OrElse e.RowIndex >= _shellTemperatureConfigList.Count Then Exit Sub

        If e.ColumnIndex = xColumnHeight.Index Then
            ' Refreshes the Height/Radius enabled state from the row's stored mount when a Height
            ' edit starts.
            checkColumnDisableByMount(e.RowIndex)
            Return
        End If

        If e.ColumnIndex = xColumnAngle.Index Then
            ' The angle bounds are reapplied to the column before every angle edit, limiting input
            ' to 0 through 359.
            xColumnAngle.MaxValue = 359
            xColumnAngle.MinValue = 0
            Return
        End If

    End Sub

    Private Sub xDataGridView_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.CellEndEdit
        If mHalt Then Exit Sub
        If e.RowIndex < 0 OrElse e.RowIndex >= _shellTemperatureConfigList.Count Then Exit Sub

        ' After a Mount change, the row's Height and Radius cells are re-enabled or greyed from
        ' the mount stored in the item.
        If e.ColumnIndex = xColumnMount.Index Then checkColumnDisableByMount(e.RowIndex)

    End Sub

    ''' <summary>
    ''' Setting e.Cancel keeps the cell in edit mode with the rejected text, so the user must
    ''' correct it before leaving.
    ''' </summary>
    Private Sub xDataGridView_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles xDataGridView.CellValidating
        If mHalt Then Exit Sub
        If e.RowIndex < 0 OrElse e.RowIndex >= _shellTemperatureConfigList.Count Then Exit Sub

        If e.ColumnIndex = xColumnTag.Index Then
            Dim vEditedFormattedValue As String = Convert.ToString(xDataGridView.Rows(e.RowIndex).Cells(xColumnTag.Index).EditedFormattedValue)
            Dim vGId As Guid = _shellTemperatureConfigList(e.RowIndex).fShellTemGID
            ' Compares against every other item case-insensitively and skips the row's own item by
            ' fShellTemGID. For example, typing "ceiling3" is refused while another row holds
            ' "Ceiling3".
            Dim vExits As Boolean = _shellTemperatureConfigList.Exists(Function(p) p.fShellTemGID <> vGId AndAlso String.Compare(p.fTag, vEditedFormattedValue, True) = 0)

            If vExits Then
                showMessage("标签名称不能重复", EMMessageStatus.Error, EMGlobalMessageShowLocation.OutlookBar, 3000)
                e.Cancel = True
                Return
            End If

        ElseIf e.ColumnIndex = xColumnRadius.Index Then
            ' A non-numeric radius passes this check unchanged, and the range test applies only to
            ' Ceiling or Floor items whose matching diameter is set.
            If NumericHelper.isNumeric(xDataGridView.Rows(e.RowIndex).Cells(xColumnRadius.Index).EditedFormattedValue, False) Then
                Dim vRadius As Double = Convert.ToDouble(xDataGridView.Rows(e.RowIndex).Cells(xColumnRadius.Index).EditedFormattedValue)
                If _shellTemperatureConfigList(e.RowIndex).fMount = EMTankMount.Ceiling AndAlso mTankBase.mInnerExtend.mTopDiameter IsNot Nothing Then
                    ' The radius is doubled and compared with the diameter. With a top diameter of
                    ' 20, a radius of 10 gives 20 and is accepted, while 11 gives 22 and is
                    ' refused.
                    Dim vRadiusArmscope As Double = vRadius * 2
                    If vRadiusArmscope > mTankBase.mInnerExtend.mTopDiameter Then
                        showMessage("设定半径位置不能大于罐顶总半径", EMMessageStatus.Error, EMGlobalMessageShowLocation.OutlookBar, 3000)
                        e.Cancel = True
                        Return
                    End If
                End If

                If _shellTemperatureConfigList(e.RowIndex).fMount = EMTankMount.Floor AndAlso mTankBase.mInnerExtend.mBottomDiameter IsNot Nothing Then
                    Dim vRadiusArmscope As Double = vRadius * 2

                    If vRadiusArmscope > mTankBase.mInnerExtend.mBottomDiameter Then
                        showMessage("设定半径位置不能大于罐底总半径", EMMessageStatus.Error, EMGlobalMessageShowLocation.OutlookBar, 3000)
                        e.Cancel = True
                        Return
                    End If
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Shell-mounted points are placed by height, and all other mounts by radius. The unused cell
    ''' is made read-only and grey, matching what CellValueNeeded shows.
    ''' </summary>
    Private Sub checkColumnDisableByMount(pRowIndex As Integer)
        If _shellTemperatureConfigList(pRowIndex).fMount = EMTankMount.Shell Then
            enableColumn(pRowIndex, xColumnHeight.Index)
            disableColumn(pRowIndex, xColumnRadius.Index)
        Else
            enableColumn(pRowIndex, xColumnRadius.Index)
            disableColumn(pRowIndex, xColumnHeight.Index)
        End If
    End Sub

    Private Sub disableColumn(pRowIndex As Integer, pColumnIndex As Integer)
        xDataGridView.Rows(pRowIndex).Cells(pColumnIndex).ReadOnly = True
        xDataGridView.Rows(pRowIndex).Cells(pColumnIndex).Style.BackColor = Color.Silver
        ' Repainting the cell makes the new background colour appear immediately.
        xDataGridView.InvalidateCell(pColumnIndex, pRowIndex)
    End Sub

    Private Sub enableColumn(pRowIndex As Integer, pColumnIndex As Integer)
        xDataGridView.Rows(pRowIndex).Cells(pColumnIndex).ReadOnly = False
        xDataGridView.Rows(pRowIndex).Cells(pColumnIndex).Style.BackColor = Color.White
        xDataGridView.InvalidateCell(pColumnIndex, pRowIndex)
    End Sub

    ''' <summary>
    ''' Index Count is the trailing new row. It shows _InitData once NewRowNeeded has built it, and
    ''' is otherwise left blank.
    ''' </summary>
    Private Sub DataGridViewX1_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridView.CellValueNeeded
        If mHalt Then Exit Sub
        If e.RowIndex < 0 OrElse e.RowIndex > _shellTemperatureConfigList.Count Then Exit Sub
        If e.RowIndex = _shellTemperatureConfigList.Count AndAlso _InitData Is Nothing Then Exit Sub
        Dim vInfo As ETConfigShellTemperature
        If e.RowIndex = _shellTemperatureConfigList.Count AndAlso _InitData IsNot Nothing Then
            vInfo = _InitData
        Else
            vInfo = _shellTemperatureConfigList(e.RowIndex)
        End If

        Select Case e.ColumnIndex
            Case xColumnIndex.Index
                e.Value = vInfo.fIndex
            Case xColumnTag.Index
                e.Value = vInfo.fTag
            Case xColumnDesc.Index
                e.Value = vInfo.fDesc

            Case xColumnMount.Index
                e.Value = vInfo.fMount
            Case xColumnShellLayer.Index
                e.Value = vInfo.fTankShellLayer
            Case xColumnAngle.Index
                e.Value = vInfo.fAngle

            Case xColumnHeight.Index
                ' Height is shown only for Shell mounts and Radius only for the others, so a stale
                ' value in the unused field never appears.
                If vInfo.fMount = EMTankMount.Shell Then
                    e.Value = vInfo.fHeight
                Else
                    e.Value = Nothing
                End If

            Case xColumnRadius.Index
                If vInfo.fMount = EMTankMount.Shell Then
                    e.Value = Nothing
                Else
                    e.Value = vInfo.fRadius
                End If


            Case xColumnDisable.Index
                e.Value = vInfo.fDisable
        End Select
    End Sub

    Private Sub DataGridViewX1_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridView.CellValuePushed
        If mHalt Then Exit Sub
        ' By the time a typed new row pushes a value, UserAddedRow has already appended it, so its
        ' index lies inside the list.
        If e.RowIndex < 0 OrElse e.RowIndex >= _shellTemperatureConfigList.Count Then Exit Sub

        ' The edit bracket is closed in Finally, so a failed conversion still ends the edit. The
        ' error is logged and that value is dropped.
        _shellTemperatureConfigList(e.RowIndex).beginEdit()

        Dim vInfo As ETConfigShellTemperature = _shellTemperatureConfigList(e.RowIndex)

        Try
            Select Case e.ColumnIndex
                Case xColumnIndex.Index
                    vInfo.fIndex = CInt(e.Value)
                Case xColumnTag.Index
                    vInfo.fTag = CStr(e.Value)
                Case xColumnDesc.Index
                    vInfo.fDesc = CStr(e.Value)

                Case xColumnMount.Index
                    vInfo.fMount = CInt(e.Value)
                Case xColumnShellLayer.Index
                    vInfo.fTankShellLayer = CInt(e.Value)
                Case xColumnAngle.Index
                    vInfo.fAngle = NumericHelper.getNullableDoubleNumeric(e.Value, False)

                Case xColumnHeight.Index
                    ' Uses the item's current mount, so a Height value for a non-Shell item is
                    ' stored as Nothing, and the same holds for Radius on a Shell item.
                    If vInfo.fMount = EMTankMount.Shell Then
                        vInfo.fHeight = NumericHelper.getNullableDoubleNumeric(e.Value, False)
                    Else
                        vInfo.fHeight = Nothing
                    End If

                Case xColumnRadius.Index
                    If vInfo.fMount = EMTankMount.Shell Then
                        vInfo.fRadius = Nothing
                    Else
                        vInfo.fRadius = NumericHelper.getNullableDoubleNumeric(e.Value, False)
                    End If

                Case xColumnDisable.Index
                    vInfo.fDisable = Convert.ToBoolean(e.Value)
            End Select

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        Finally
            vInfo.autoChangeRowStateInEdit()
            vInfo.endEdit(True)
        End Try

        ' Rechecked after each push so Save enables as soon as the list reports submitRequird.
        checkControl()
    End Sub

    ''' <summary>
    ''' Both buttons are recomputed from scratch each time. They start disabled, Delete enables when
    ''' a current row exists, and Save enables when any tank input is tagged "True", the list needs
    ''' submitting or the current row is dirty.
    ''' </summary>
    Private Function checkControl() As Boolean
        xSave.Enabled = False
        xDeleItem.Enabled = False

        If xDataGridView.CurrentRow IsNot Nothing Then
            xDeleItem.Enabled = True
        End If

        If CStr(xCeilingWidth.Tag) = Boolean.TrueString OrElse CStr(xFloorWidth.Tag) = Boolean.TrueString OrElse CStr(xTemRange.Tag) = Boolean.TrueString Then
            xSave.Enabled = True
        End If

        If _shellTemperatureConfigList.submitRequird OrElse xDataGridView.IsCurrentRowDirty Then
            xSave.Enabled = True
        End If

    End Function

    ''' <summary>
    ''' Builds the template for the trailing row without adding it to the list. With items present,
    ''' the last item is cloned so its mount, layer, angle, height and radius carry over.
    ''' </summary>
    Private Sub DataGridViewX1_NewRowNeeded(sender As Object, e As DataGridViewRowEventArgs) Handles xDataGridView.NewRowNeeded
        Dim vInfo As ETConfigShellTemperature

        '前一行数据
        If _shellTemperatureConfigList.Count > 0 Then
            vInfo = _shellTemperatureConfigList(_shellTemperatureConfigList.Count - 1).Clone
            ' The index is Count + 1 and the tag is "Ceiling" plus that index whatever the mount,
            ' so with 4 items the new row gets fIndex 5 and tag "Ceiling5".
            vInfo.fIndex = _shellTemperatureConfigList.Count + 1
            vInfo.fTag = EMTankMount.Ceiling.ToString & vInfo.fIndex
        Else
            vInfo = New ETConfigShellTemperature
            With vInfo
                .fIndex = 1
                .fTag = EMTankMount.Ceiling.ToString & vInfo.fIndex
                .fDesc = String.Empty

                .fMount = EMTankMount.Ceiling
                .fTankShellLayer = EMTankShellLayer.RST

                .fAngle = 0
                .fHeight = Nothing
                .fRadius = 0
            End With
        End If

        ' A fresh id keeps the clone distinct from its source, which the tag-uniqueness check
        ' depends on to exclude only the row itself.
        vInfo.fShellTemGID = Guid.NewGuid
        vInfo.fObjGID = mTankBase.fGID

        vInfo.mRowState = DataRowState.Detached

        _InitData = vInfo

        Me.checkControl()
    End Sub

    ''' <summary>
    ''' Moves the pending item into the list and clears _InitData, so from then on CellValueNeeded
    ''' reads that row from the list.
    ''' </summary>
    Private Sub xDataGridView_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles xDataGridView.UserAddedRow
        If mHalt Then Exit Sub

        If _shellTemperatureConfigList IsNot Nothing AndAlso _InitData IsNot Nothing Then
            _shellTemperatureConfigList.Add(_InitData)
            _InitData = Nothing
        End If
    End Sub

    Private Sub xSave_Click(sender As Object, e As EventArgs) Handles xSave.Click
        If xDataGridView.IsCurrentRowDirty Then
            xDataGridView.EndEdit()
            xSave.Focus()
        End If

        ' The points are submitted before the tank fields, and a failed submit stops here so the
        ' tank is not saved either.
        If _shellTemperatureConfigList.submitRequird Then
            Using vdalayer As New DAShellTemperature
                Dim vResult As SuccessFailResult(Of Integer) = vdalayer.submit(_shellTemperatureConfigList, "")
                If vResult.mResult = EMSuccessFail.resultSuccess Then
                Else
                    showMessage(vResult.mInfo, EMMessageStatus.Fail, EMGlobalMessageShowLocation.OutlookBar, 5000)
                    Exit Sub
                End If
            End Using

        End If

        mTankBase.beginEdit()

        Try
            ' A non-numeric entry shows a message and leaves the stored diameter as it was. The
            ' value is kept as an integer through getIntNumeric.
            If Not NumericHelper.isNumeric(xCeilingWidth.Text, False) Then
                showMessage("请配置罐顶直径", EMMessageStatus.Error, EMGlobalMessageShowLocation.OutlookBar, 5000)
            Else
                mTankBase.mInnerExtend.mTopDiameter = NumericHelper.getIntNumeric(xCeilingWidth.Text, False)
            End If

            If Not NumericHelper.isNumeric(xFloorWidth.Text, False) Then
                showMessage("请配置罐底直径", EMMessageStatus.Error, EMGlobalMessageShowLocation.OutlookBar, 5000)
            Else
                mTankBase.mInnerExtend.mBottomDiameter = NumericHelper.getIntNumeric(xFloorWidth.Text, False)
            End If

            mTankBase.mInnerExtend.mShellTemViewRange = xTemRange.Value

        Finally
            mTankBase.endEdit(True)
        End Try

        saveTankConfig()
        ' The dirty tags are cleared only when the tank update succeeded, so a failed save leaves
        ' Save enabled.
        If Not _tankConfigSaved Then Exit Sub
        xCeilingWidth.Tag = Boolean.FalseString
        xFloorWidth.Tag = Boolean.FalseString
        xTemRange.Tag = Boolean.FalseString
        mChanged = True
        checkControl()
    End Sub

    ''' <summary>
    ''' Also called after the alarm dialog. The flag is reset first so any failure leaves it False,
    ''' and errors are logged and shown rather than thrown.
    ''' </summary>
    Public Sub saveTankConfig()
        _tankConfigSaved = False
        Try
            Using vDABase As New Config_TankDBAccess
                vDABase.updateAndSubmit(mTankBase)
                _tankConfigSaved = True
            End Using
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "TankFarm.saveTankBase")
            MsgBox("保持罐配置数据时出现错误：" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End Try
    End Sub

    Private Sub xClose_Click(sender As Object, e As EventArgs) Handles xClose.Click
        ' Close still raises FormClosing, which asks for confirmation while points are unsaved.
        Me.DialogResult = DialogResult.OK

        Me.Close()
    End Sub


    Private Sub xDeleItem_Click(sender As Object, e As EventArgs) Handles xDeleItem.Click
        If xDataGridView.CurrentRow IsNot Nothing Then
            ' Items are collected before any removal because removing while walking selected rows
            ' would shift the indexes that map rows to items. A selected new row at index Count is
            ' skipped.
            Dim vRemoveList As New List(Of ETConfigShellTemperature)
            For Each row As DataGridViewRow In xDataGridView.SelectedRows
                If _shellTemperatureConfigList.Count > row.Index Then
                    vRemoveList.Add(_shellTemperatureConfigList(row.Index))
                End If
            Next

            For Each vInfo As ETConfigShellTemperature In vRemoveList
                _shellTemperatureConfigList.Remove(vInfo)
                mChanged = True
            Next

            ' The grid is resized to match the shorter list, keeping the placeholder row.
            xDataGridView.RowCount = _shellTemperatureConfigList.Count + 1
            xDataGridView.Refresh()
            checkControl()
        End If
    End Sub

    Private Sub xDataGridView_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.CellClick
        checkControl()
    End Sub

    ''' <summary>
    ''' PopMessage uses a message box; every other location writes to the xHelp label, coloured by
    ''' status.
    ''' </summary>
    Private Sub showMessage(pMsg As String, pMsgStatus As EMMessageStatus, pLocation As EMGlobalMessageShowLocation, Optional pAutoCloseTimeout As Integer = 0)
        If mHalt Then Exit Sub

        If pLocation = EMGlobalMessageShowLocation.PopMessage Then
            MsgBox(pMsg, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        ' Needed because autoClose calls back from a background thread. The marshalled call passes
        ' only three arguments, so the timeout defaults to 0 and no further clear is scheduled.
        If Me.InvokeRequired Then
            Dim vDel As New Action(Of String, EMMessageStatus, EMGlobalMessageShowLocation)(AddressOf showMessage)
            Me.Invoke(vDel, pMsg, pMsgStatus, pLocation)

        Else
            xHelp.Text = pMsg

            Select Case pMsgStatus
                Case EMMessageStatus.Success
                    xHelp.ForeColor = Color.Green

                Case EMMessageStatus.Error, EMMessageStatus.Fail
                    xHelp.ForeColor = Color.Red

                Case Else
                    xHelp.ForeColor = Nothing

            End Select

            If Not String.IsNullOrEmpty(pMsg) AndAlso pAutoCloseTimeout > 0 Then

                ' The delegate's BeginInvoke runs autoClose on a pool thread, so its sleep does
                ' not block the form. For example, a 3000 ms timeout clears the label three
                ' seconds later.
                Dim vDel As New Action(Of Integer)(AddressOf Me.autoClose)
                vDel.BeginInvoke(pAutoCloseTimeout, Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub autoClose(pTimeout As Integer)
        If pTimeout > 0 Then
            Threading.Thread.Sleep(pTimeout)
            ' An empty message with Ready status blanks the label text and resets its colour.
            showMessage("", EMMessageStatus.Ready, EMGlobalMessageShowLocation.Caption, 0)
        End If
    End Sub

#Region " IRunControl 成员 "

    Public Sub bindEvent()

    End Sub

    Public Sub breakEvent()

    End Sub

    Public Sub disposeMe()
        ' mHalt is raised first, so grid or message events fired during teardown return at once.
        mHalt = True
        If Me.IsDisposed = False Then
            breakEvent()

            If _shellTemperatureConfigList IsNot Nothing Then
                _shellTemperatureConfigList.Clear()
                _shellTemperatureConfigList = Nothing
            End If
        End If
    End Sub

    Public Property mHalt As Boolean

    Public Sub run()
        ' The list must load before showData, because the grid's row count comes from it;
        ' checkControl runs last on the loaded state.
        loadData()

        bindDataSource()
        showData()

        bindEvent()

        checkControl()
    End Sub

#End Region

    Public Sub New()
        EnableGlass = False

        ' 此调用是设计器所必需的。
        InitializeComponent()
    End Sub

    Private Sub xCeilingWidth_TextChanged(sender As Object, e As EventArgs) Handles xCeilingWidth.TextChanged
        ' The Tag marks the input as changed for checkControl, but only after loading so initial
        ' filling is ignored.
        If mLoaded Then
            xCeilingWidth.Tag = Boolean.TrueString
            checkControl()
        End If
    End Sub

    Private Sub xFloorWidth_TextChanged(sender As Object, e As EventArgs) Handles xFloorWidth.TextChanged
        If mLoaded Then
            xFloorWidth.Tag = Boolean.TrueString
            checkControl()
        End If
    End Sub

    ''' <summary>
    ''' Nothing whenever no new row is pending, and CellValueNeeded then leaves the trailing row
    ''' blank.
    ''' </summary>
    Private _InitData As ETConfigShellTemperature = Nothing '初始化行，但未加入DB列表
    Private Sub xTemRange_ValueChanged(sender As Object, e As EventArgs) Handles xTemRange.ValueChanged
        If mLoaded Then
            xTemRange.Tag = Boolean.TrueString
            checkControl()
        End If
        ' Runs even during loading, so the displayed text always mirrors the slider's value.
        xTemRange.Text = xTemRange.Value
    End Sub

    Private Sub xAlarmConfig_Click(sender As Object, e As EventArgs) Handles xAlarmConfig.Click
        Using vFM As New FMShellTemAlarmConfig
            vFM.mTankBase = mTankBase
            ' The alarm dialog edits the same mTankBase object, so accepting it saves the tank
            ' configuration from here.
            If vFM.ShowDialog() = DialogResult.OK Then
                saveTankConfig()
                mChanged = True
            End If
        End Using
    End Sub


End Class
