' A form for viewing, editing and saving the density correction rows of one tank for one
' correction type. loadData fills a DBList through DADensityCorrection, filtered by tank GID and
' type. The grid runs in virtual mode: it reads cells through CellValueNeeded and writes through
' CellValuePushed, and keeps one extra row past the list for appending. Change events from the
' list re-check whether OK is enabled, based on the list's submitRequird flag. Setting mTankGID
' after load, or switching the type combo, reloads through run(), and the chart binds to the same
' list on demand.
Imports DalnoLix.Entity
Imports DalnoLix.Base
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports DevComponents.Editors

Public Class FMDensityCorrection
    Inherits MaxFormBase
    Implements DalnoLix.Entity.IRunControl
    Public mTankName As String = ""
    ''' <summary>
    ''' Guid.Empty means "not set": loadData then falls back to the tank currently selected in the
    ''' tank view.
    ''' </summary>
    Private _TankGID As Guid
    ''' <summary>
    ''' Set only after a successful save, so Cancel can tell the caller that something was saved
    ''' during this session.
    ''' </summary>
    Private mDataChanged As Boolean = False
    ''' <summary>
    ''' Used both as the load condition and as the type stamped on new rows. It must be a key of
    ''' _CorrectionTypeList so the combo can be restored.
    ''' </summary>
    Private _CorrectionType As String = "fHIMSDensity"
    Private _CorrectionTypeList As New Dictionary(Of String, Integer)    '密度修正类型,键为表结构中英文名称，值为自定义配置的排列序号，数字越小越往前排

    ''' <summary>
    ''' Before load the setter only stores the value. After load it reloads at once, discarding
    ''' unsaved edits without a prompt.
    ''' </summary>
    Property mTankGID As Guid
        Set(value As Guid)
            _TankGID = value
            If mLoaded Then
                run()
            End If
        End Set
        Get
            Return _TankGID
        End Get
    End Property

    ''' <summary>
    ''' 根据状态调整控件属性
    ''' </summary>
    ''' <remarks>pIsChange 表示是否由值变化引发的状态检查</remarks>
    Private Sub checkControl(ByVal pIsChange As Boolean)
        ' OK is enabled only when the form is loaded and the list reports pending changes.
        ' pIsChange does not affect the result.
        btnOK.Enabled = False
        If mLoaded AndAlso mCorrectionTable IsNot Nothing AndAlso mCorrectionTable.submitRequird Then
            btnOK.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' List index i maps directly to grid row i. A new list replaces it on every loadData, and it
    ''' becomes Nothing after the form closes.
    ''' </summary>
    Protected mCorrectionTable As DBList(Of ETDensityCorrection)
    Private _rowScopeCommit As Boolean = True

    Private Sub loadData()
        If _TankGID = Guid.Empty Then
            _TankGID = MyHub.mModuleMain.mTankView.mCurrentTank.mGID
        End If
        ' The Finally block clears the busy indicator even if the query throws.
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Running, "导入容积表...")
        Try
            Using mDA As New DADensityCorrection
                mDA.mCondition.fTankGID = _TankGID
                mDA.mCondition.fCorrectionType = _CorrectionType
                mCorrectionTable = mDA.mFunctions.getDBListByCondition("fTankGID8CorrectionType")
                ' One extra row serves as the append slot. For example, 5 loaded rows give 6 grid
                ' rows, and row index 5 is treated as "new" in CellValueNeeded and
                ' CellValuePushed.
                xDataGridViewH.RowCount = mCorrectionTable.Count + 1
                AddHandler mCorrectionTable.eChanged, AddressOf volumeTableChanged
            End Using
        Finally
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Finished, "容积表导入完成...")
        End Try
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            ' OK stays disabled if the save throws, until checkControl runs again.
            btnOK.Enabled = False
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Running, "保存容积表...")
            Using mDA As New DADensityCorrection
                ' The same tank and type key used to load is passed so the save writes under it.
                mDA.save(_TankGID, _CorrectionType, mCorrectionTable)
            End Using
            mDataChanged = True
            checkControl(False)
        Catch ex As Exception
            MsgBox("保存罐容表时出现错误：" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            MyHub.mBase.mDebugLog.writerError("FrmTankVolumeTable.OK.H", ex)
        Finally
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Finished, "罐容表保存完毕!")
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Returns OK if any save succeeded in this session, even if later edits were left unsaved.
        If mDataChanged Then
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub killExcelProcess()
        Try
            For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcessesByName("Excel")
                If p.CloseMainWindow() = False Then
                    p.Kill()
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub xBtnClearH_Click(sender As Object, e As EventArgs) Handles xBtnClear.Click
        If MsgBox("确定要清除容积表所有数据吗？，清除以后，再点击保存，所有数据将无法恢复!", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) <> MsgBoxResult.No Then
            ' Clears only the in-memory list. Nothing is removed from storage until OK saves. The
            ' grid shrinks to the single append row and the chart is redrawn.
            mCorrectionTable.Clear()
            xDataGridViewH.RowCount = 1
            xChart_Click(sender, e)
        End If
    End Sub

    Private Sub FMDensityCorrection_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The grid is hidden before the list is disposed so it stops asking for values. The
        ' Nothing checks in CellValueNeeded and CellValuePushed cover any later request.
        xDataGridViewH.Visible = False
        If mCorrectionTable Is Nothing = False Then
            mCorrectionTable.Dispose()
            mCorrectionTable = Nothing
        End If
    End Sub

    Private Sub FMDensityCorrection_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If mCorrectionTable.submitRequird Then
            If MsgBox("罐容表内容有更改，未保存，是否继续退出？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub FMDensityCorrection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The dictionary value must equal the combo item index, because it is written back to
        ' SelectedIndex. SelectedIndexChanged ignores this first selection while mLoaded is False,
        ' so run() loads only once.
        _CorrectionTypeList.Add("fHIMSDensity", 0)
        _CorrectionTypeList.Add("fServoDensity", 1)
        xDensityType.SelectedIndex = 0
        run()
        mLoaded = True
    End Sub

    Private Sub xDataGridViewH_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridViewH.CellEndEdit
        ' The correction value may be recomputed in CellValuePushed, and the end time is derived
        ' from the month count. Invalidating those cells forces CellValueNeeded to re-read them.
        If e.ColumnIndex = xColumnMeasureDensity.Index OrElse e.ColumnIndex = xColumnRealDensity.Index Then
            '更新密度修正值
            xDataGridViewH.InvalidateCell(xColumnCorrectionValue.Index, e.RowIndex)
        End If
        If e.ColumnIndex = xColumnMonth.Index Then
            xDataGridViewH.InvalidateCell(xColumnEndTime.Index, e.RowIndex)
        End If
    End Sub

    Private Sub xDataGridViewH_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles xDataGridViewH.DataError
        ' A ConstraintException is reported as a duplicate height and the edit is cancelled. Other
        ' errors are only shown.
        If TypeOf (e.Exception) Is Data.ConstraintException Then
            MsgBox("高度项不能输入重复项", MsgBoxStyle.OkOnly, My.Resources.Resources.ProjectName)
            e.Cancel = True
        Else
            MsgBox(e.Exception.Message, MsgBoxStyle.OkOnly, My.Resources.Resources.ProjectName)
        End If
    End Sub

    Private Sub xDataGridViewH_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridViewH.CellValueNeeded
        If mCorrectionTable Is Nothing Then
            Exit Sub
        End If

        ' The append slot shows blank cells, and its height cell is made editable again in case it
        ' was locked when the row held a saved entry.
        If e.RowIndex >= mCorrectionTable.Count Then
            '添加行
            If xDataGridViewH.Rows(e.RowIndex).Cells(xColumnHeight.Index).ReadOnly Then
                xDataGridViewH.Rows(e.RowIndex).Cells(xColumnHeight.Index).ReadOnly = False
                xDataGridViewH.Rows(e.RowIndex).Cells(xColumnHeight.Index).Style.BackColor = Color.White
            End If
            Exit Sub
        End If

        Dim mRow As ETDensityCorrection = mCorrectionTable(e.RowIndex)
        Select Case e.ColumnIndex
            Case xColumnHeight.Index
                e.Value = mRow.fHeight
                ' Once a row is saved or modified, its height is locked and greyed out. Only
                ' heights of newly added rows can be edited.
                If mRow.mRowState = DataRowState.Modified OrElse mRow.mRowState = DataRowState.Unchanged Then
                    '已保存的行或更改的行，明确指定的行不进行编辑
                    xDataGridViewH.Rows(e.RowIndex).Cells(xColumnHeight.Index).ReadOnly = True
                    xDataGridViewH.Rows(e.RowIndex).Cells(xColumnHeight.Index).Style.BackColor = Color.Silver
                Else
                    xDataGridViewH.Rows(e.RowIndex).Cells(xColumnHeight.Index).ReadOnly = False
                    xDataGridViewH.Rows(e.RowIndex).Cells(xColumnHeight.Index).Style.BackColor = Color.White
                End If
            Case xColumnMeasureDensity.Index
                e.Value = mRow.fMeasureValue
            Case xColumnRealDensity.Index
                e.Value = mRow.fRealValue
            Case xColumnBeginTime.Index
                e.Value = mRow.fBeginTime
            Case xColumnEndTime.Index
                e.Value = mRow.fEndTime
            Case xColumnMonth.Index
                ' The month count is recomputed from begin and end on every paint. A missing end
                ' time is treated as Date.MaxValue.
                mRow.pMonth = Lorvinix.Helper.DateTimeHelper.getMonths(mRow.fBeginTime, mRow.fEndTime.GetValueOrDefault(Date.MaxValue))
                e.Value = mRow.pMonth
            Case xColumnCorrectionValue.Index
                e.Value = mRow.fCorrectionValue
        End Select
    End Sub

    Private Sub xDataGridViewH_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridViewH.CellValuePushed

        If mCorrectionTable Is Nothing Then
            Exit Sub
        End If

        Dim mRow As ETDensityCorrection = Nothing
        ' Writing into the append slot creates a row for this tank and type and adds it to the
        ' list, which raises eChanged and re-checks OK.
        If e.RowIndex >= mCorrectionTable.Count Then
            mRow = New ETDensityCorrection(mTankGID, _CorrectionType)   '添加行
            mCorrectionTable.Add(mRow)
        Else
            mRow = mCorrectionTable(e.RowIndex)
        End If
        ' endEdit in Finally commits the row even if a conversion below throws.
        mRow.beginEdit()
        Try
            Select Case e.ColumnIndex
                Case xColumnHeight.Index
                    mRow.fHeight = Convert.ToDouble(e.Value)
                    ' The count includes the edited row itself, so a count above 1 means another
                    ' row shares the height. The value is kept, and only an error mark is shown.
                    If mCorrectionTable.LongCount(Function(p) p.fTankGID = mTankGID AndAlso p.fHeight = mRow.fHeight) > 1 Then   '相同高度不能超过1条
                        xDataGridViewH.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "高度重复"
                    Else
                        xDataGridViewH.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = Nothing
                    End If
                Case xColumnMeasureDensity.Index
                    mRow.fMeasureValue = Convert.ToDouble(e.Value)
                Case xColumnRealDensity.Index
                    mRow.fRealValue = Convert.ToDouble(e.Value)
                Case xColumnBeginTime.Index
                    mRow.fBeginTime = e.Value
                Case xColumnMonth.Index
                    mRow.pMonth = e.Value
                    ' A month count of 0 means open-ended, so the end time is cleared. Otherwise
                    ' the end is the begin time plus that many months; 3 gives an end three
                    ' calendar months later.
                    If mRow.pMonth = 0 Then
                        mRow.fEndTime = Nothing
                    Else
                        mRow.fEndTime = mRow.fBeginTime.AddMonths(mRow.pMonth)
                    End If
                Case xColumnCorrectionValue.Index
                    mRow.fCorrectionValue = Convert.ToDouble(e.Value)

            End Select
            ' When both densities are positive, this overrides any typed correction after any
            ' column edit. For example, real 0.85 and measured 0.83 give 0.02.
            If mRow.fMeasureValue > 0 AndAlso mRow.fRealValue > 0 Then '自动更正
                mRow.fCorrectionValue = mRow.fRealValue - mRow.fMeasureValue
            End If
        Finally
            mRow.endEdit(True)
        End Try
    End Sub

    Private Sub showChartView()
        ' The X axis runs from 0 to the tank's configured height. If there is no config, the
        ' maximum keeps its chart default.
        xChartView1.ChartAreas("ChartArea1").AxisX.Minimum = 0
        '获取罐的标高，设置为图表的高度最大值
        Dim mTankCfg As DalnoLix.Entity.Config_Tank = MyHub.mModuleMain.mTankFarm.getTankConfig(_TankGID)
        If mTankCfg Is Nothing = False Then
            xChartView1.ChartAreas("ChartArea1").AxisX.Maximum = mTankCfg.fHeight
        End If

        xChartView1.DataSource = mCorrectionTable
        xChartView1.DataBind()
        xChartView1.Series("Series1").Item("PointWidth") = "0.1"  '设置柱宽为0.1
        ' The vertical line marks the current time as an OLE Automation date.
        xChartView1.Annotations("VerticalLineAnnotation1").X = Now.ToOADate()
    End Sub

    Private Sub xDataGridViewH_RowValidated(sender As Object, e As DataGridViewCellEventArgs)
    End Sub

    Private Sub xDataGridViewH_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles xDataGridViewH.UserDeletingRow
        ' Deleting the append slot row (index equal to Count) leaves the list untouched.
        If e.Row.Index < mCorrectionTable.Count Then
            mCorrectionTable.RemoveAt(e.Row.Index)
        End If
    End Sub

    Public Property mLoaded As Boolean Implements DalnoLix.Entity.IRunControl.mLoaded
    Public Sub bindEvent() Implements DalnoLix.Entity.IRunControl.bindEvent
    End Sub

    Public Sub breakEvent() Implements DalnoLix.Entity.IRunControl.breakEvent
    End Sub

    Public Sub disposeMe() Implements DalnoLix.Entity.IRunControl.disposeMe
    End Sub

    Public Property mHalt As Boolean Implements DalnoLix.Entity.IRunControl.mHalt
    Public Sub run() Implements DalnoLix.Entity.IRunControl.run
        ' Order matters: load, then the button check, then mLoaded. On the first call checkControl
        ' still sees mLoaded as False, so OK stays disabled.
        loadData()
        checkControl(False)
        mLoaded = True
    End Sub

    Private Sub xChart_Click(sender As Object, e As EventArgs) Handles xChartBtn1.Click
        showChartView()
    End Sub

    Private Sub volumeTableChanged(sender As Object, e As DBListChangedEventArgs(Of ETDensityCorrection))
        ' List events can arrive off the UI thread, so they are re-posted to it with BeginInvoke
        ' before touching controls.
        If InvokeRequired Then
            Dim mHandler As New EventHandler(Of DBListChangedEventArgs(Of ETDensityCorrection))(AddressOf volumeTableChanged)
            BeginInvoke(mHandler, New Object(1) {sender, e})
        Else
            checkControl(True)
        End If
    End Sub

    Private Sub xDataGridViewH_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridViewH.CellClick
        ' Clicking the reference-density column on a data row opens a calculator for this tank. In
        ' virtual mode, setting the cell Value goes through CellValuePushed, so the
        ' auto-correction runs.
        If e.ColumnIndex = xColumnRefDensityInput.Index AndAlso e.RowIndex >= 0 Then
            Using mFrm As New FMRefToObsCalc
                mFrm.mTankGID = _TankGID
                If mFrm.ShowDialog = DialogResult.OK Then
                    Dim mObsDensity As Double? = mFrm.mObsDensity
                    If mObsDensity IsNot Nothing Then
                        xDataGridViewH.Rows(e.RowIndex).Cells(xColumnRealDensity.Index).Value = mObsDensity.Value
                    End If
                End If
            End Using

        End If

    End Sub

    Private Sub xDensityType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xDensityType.SelectedIndexChanged
        ' Changes made before load, and reselecting the current type, are ignored.
        If mLoaded AndAlso xDensityType.SelectedItem IsNot Nothing Then
            Dim mType As ComboItem = xDensityType.SelectedItem
            If Convert.ToString(mType.Value) <> _CorrectionType Then
                If mCorrectionTable.submitRequird Then
                    If MsgBox("罐容表内容已更改，切换将丢失未保存内容，继续切换吗？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                        ' Declining restores the previous item through the dictionary. The
                        ' resulting event sees the same type and does nothing.
                        xDensityType.ComboBoxEx.SelectedIndex = _CorrectionTypeList.Item(_CorrectionType)
                        Exit Sub
                    End If
                End If
                _CorrectionType = Convert.ToString(mType.Value)
                ' run() reloads the list for the new type, so unsaved rows of the old type are
                ' dropped.
                run()
            End If
        End If
    End Sub
End Class
