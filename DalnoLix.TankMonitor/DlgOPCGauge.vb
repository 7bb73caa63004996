' Lets the user edit a gauge configuration's list of OPC item mappings in a virtual-mode grid,
' plus two checkbox flags stored on the same configuration. mGaugeConfig must be assigned before
' the form loads; Load calls run, which creates the item list if absent, fills the two combo
' columns, loads the extended properties, sets the checkboxes and sizes the grid. The grid never
' holds data itself: CellValueNeeded reads from mGaugeConfig.mOPCItems (or from _InitData for the
' trailing new row), CellValuePushed writes back, and a new row waits in _InitData until
' UserAddedRow appends it. Grid edits only raise _InnerDataChanged until Save persists the whole
' configuration, while the checkboxes write to the configuration immediately and set mChanged.
Imports System.Windows.Forms
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.OpcClient
Imports DalnoLix.Entity
Imports System.Reflection

Public Class DlgOPCGauge
    Inherits MaxFormBase
    Implements DalnoLix.Entity.IRunControl
    ''' <summary>
    ''' Copy of the configuration's fGID, refreshed every time mGaugeConfig is assigned.
    ''' </summary>
    Private mObjGID As Guid
    ''' <summary>
    ''' Created in run for the gauge's fGID and saved again after the calculator dialog returns OK.
    ''' </summary>
    Public mGaugeExtendProperty As GaugeExtendProperty
    Private _gaugeBase As TM_Gauge_Config
    ''' <summary>
    ''' Set by every grid edit, added row or deletion and cleared only by a successful save; it
    ''' enables the save button and triggers the unsaved-data prompt on closing.
    ''' </summary>
    Private _InnerDataChanged As Boolean = False
    ''' <summary>
    ''' Public so the caller can see, after the dialog closes, that a save succeeded or a checkbox
    ''' changed the configuration.
    ''' </summary>
    Public mChanged As Boolean = False
    ''' <summary>
    ''' Text/value pairs whose text is the attribute's mText and whose value is the GaugeData
    ''' property name; sorted by text and bound to the data-field combo column.
    ''' </summary>
    Private _fieldList As List(Of Lorvinix.ShareModule.ValueObject(Of String)) = New List(Of Lorvinix.ShareModule.ValueObject(Of String))
    ''' <summary>
    ''' Keyed by property name; Dictionary.Add throws on a repeated key, so the field list must be
    ''' built only once per form instance.
    ''' </summary>
    Private _FieldNameCommand As Dictionary(Of String, GaugeDataAttribute) = New Dictionary(Of String, GaugeDataAttribute)
    ''' <summary>
    ''' Pending item shown in the grid's blank last row; created in NewRowNeeded and handed to the
    ''' item list in UserAddedRow.
    ''' </summary>
    Private _InitData As OPCItemConfig

    Public Property mGaugeConfig As TM_Gauge_Config
        Get
            Return _gaugeBase
        End Get
        Set(ByVal value As TM_Gauge_Config)
            ' The setter reads value.fGID, so assigning Nothing throws here.
            _gaugeBase = value
            mObjGID = _gaugeBase.fGID
        End Set
    End Property

    Private Sub DlgModbusGauge_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        disposeMe()
    End Sub

    Private Sub DlgModbusGauge_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Commits an open cell edit first so CellValuePushed runs and sets _InnerDataChanged
        ' before it is tested.
        If xDataGridView.IsCurrentRowDirty Then xDataGridView.EndEdit()
        ' With unsaved grid changes, a Yes/No box is shown and answering No cancels the close.
        If _InnerDataChanged AndAlso MsgBox("数据未保存，是否退出？", MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' mLoaded stays False while run sets the checkboxes, so their CheckedChanged handlers do not
    ''' write back into the configuration.
    ''' </summary>
    Private Sub DlgModbusGauge_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        run()
        Me.mLoaded = True
    End Sub

    Private Sub bindDataSource()
        Call bindDataField()
        Call bindUnitAdjust()
    End Sub

    Private Sub bindDataField()
        ' addGaugeDataField is passed as the callback that receives each property of GaugeData
        ' together with its GaugeDataAttribute.
        Call GaugeDataAttribute.searchAndHandleGaugeDataType(GetType(GaugeData), Nothing, New Func(Of Type, Reflection.PropertyInfo, GaugeDataAttribute, Object(), ProcessResult)(AddressOf addGaugeDataField))
        ' Sorting by display text makes the combo list alphabetical by label rather than by
        ' property order.
        _fieldList.Sort(AddressOf Lorvinix.ShareModule.ValueObject(Of String).compareByText)

        xColumnDataField.DisplayMember = "mText"
        xColumnDataField.ValueMember = "mValue"
        xColumnDataField.DataSource = _fieldList
    End Sub

    ''' <summary>
    ''' Returns a failed end result if the list is missing; otherwise it always continues, adding
    ''' the property unless its attribute has mNotShowInConfig set.
    ''' </summary>
    Private Function addGaugeDataField(ByVal pType As Type, ByVal p As PropertyInfo, ByVal pGaugeAttr As GaugeDataAttribute, ByVal pValueObject As Object()) As ProcessResult
        If _fieldList Is Nothing Then
            Return ProcessResult.createEndResult(EMSuccessFail.resultFail, "字段列表对像为空")
        Else
            If pGaugeAttr.mNotShowInConfig Then
                Return ProcessResult.mContinueResult
            Else
                _fieldList.Add(New Lorvinix.ShareModule.ValueObject(Of String)(pGaugeAttr.mText, p.Name))
                _FieldNameCommand.Add(p.Name, pGaugeAttr)
                Return ProcessResult.mContinueResult
            End If
        End If
    End Function

    Private Sub bindUnitAdjust()
        ' Fixed powers of ten from 0.0001 to 10000; a stored mUnitAdjust outside this set has no
        ' matching combo item, which the grid reports through DataError.
        Dim lst As New List(Of Lorvinix.ShareModule.ValueObject(Of Double))
        lst.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("0.0001", 0.0001))
        lst.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("0.001", 0.001))
        lst.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("0.01", 0.01))
        lst.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("0.1", 0.1))
        lst.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("1", 1))
        lst.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("10", 10))
        lst.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("100", 100))
        lst.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("1000", 1000))
        lst.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("10000", 10000))

        xColumnUnitAdjust.DisplayMember = "mText"
        xColumnUnitAdjust.ValueMember = "mValue"
        xColumnUnitAdjust.DataSource = lst
    End Sub

    Private Sub xDataGridView_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles xDataGridView.CellBeginEdit

    End Sub

    Private Sub xDataGridView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView.CellEndEdit


    End Sub

    ''' <summary>
    ''' Virtual mode: rows 0 to Count-1 map to mOPCItems and row Count is the new row backed by
    ''' _InitData; with 3 items the grid has 4 rows and row 3 reads _InitData.
    ''' </summary>
    Private Sub DataGridViewX1_CellValueNeeded(sender As System.Object, e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles xDataGridView.CellValueNeeded
        If Me.mHalt Then Exit Sub
        If e.RowIndex < 0 OrElse e.RowIndex > mGaugeConfig.mOPCItems.Count Then Exit Sub
        If e.RowIndex = mGaugeConfig.mOPCItems.Count Then
            If Not _InitData Is Nothing Then
                Dim item As OPCItemConfig = _InitData
                Select Case e.ColumnIndex
                    Case xColumnDataField.Index
                        ' A data field not present in _fieldList is left blank so the combo cell
                        ' does not receive a value it cannot display.
                        If _fieldList.Exists(Function(p) p.mValue = item.mDataField) Then
                            e.Value = item.mDataField
                        End If
                    Case xColumnOpcItem.Index
                        e.Value = item.mOpcItemFullName
                    Case xColumnObjGID.Index
                        e.Value = item.mObjGID
                    Case xColumnMin.Index
                        e.Value = item.fMin
                    Case xColumnMax.Index
                        e.Value = item.fMax
                    Case xColumnRemark.Index
                        e.Value = item.mRemark
                    Case xColumnUnitAdjust.Index
                        e.Value = item.mUnitAdjust
                End Select
            End If
            Exit Sub
        End If
        ' With the block below, rows are read straight from the configuration's list by index, so
        ' that list's order is the display order.
        If e.RowIndex < mGaugeConfig.mOPCItems.Count Then
            With mGaugeConfig.mOPCItems
                Select Case e.ColumnIndex
                    Case xColumnDataField.Index
                        If _fieldList.Exists(Function(p) p.mValue = .Item(e.RowIndex).mDataField) Then
                            e.Value = .Item(e.RowIndex).mDataField
                        End If
                    Case xColumnOpcItem.Index
                        e.Value = .Item(e.RowIndex).mOpcItemFullName
                    Case xColumnObjGID.Index
                        e.Value = .Item(e.RowIndex).mObjGID
                    Case xColumnMin.Index
                        e.Value = .Item(e.RowIndex).fMin
                    Case xColumnMax.Index
                        e.Value = .Item(e.RowIndex).fMax
                    Case xColumnRemark.Index
                        e.Value = .Item(e.RowIndex).mRemark
                    Case xColumnUnitAdjust.Index
                        e.Value = .Item(e.RowIndex).mUnitAdjust
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Only existing items are written; the blank new row (index Count) is ignored, since
    ''' UserAddedRow has already appended its item by the time a value is pushed.
    ''' </summary>
    Private Sub DataGridViewX1_CellValuePushed(sender As Object, e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles xDataGridView.CellValuePushed
        If Me.mHalt Then Exit Sub
        If e.RowIndex < 0 OrElse e.RowIndex >= mGaugeConfig.mOPCItems.Count Then Exit Sub
        Dim _tmItem As OPCItemConfig = mGaugeConfig.mOPCItems(e.RowIndex)
        Try
            With _tmItem
                Select Case e.ColumnIndex
                    Case xColumnOpcItem.Index
                        .mOpcItemFullName = e.Value
                    Case xColumnDataField.Index
                        .mDataField = e.Value
                    Case xColumnMin.Index
                        .fMin = Convert.ToDouble(e.Value)
                    Case xColumnMax.Index
                        .fMax = Convert.ToDouble(e.Value)
                    Case xColumnRemark.Index
                        .mRemark = CStr(e.Value)
                    Case xColumnUnitAdjust.Index
                        .mUnitAdjust = Convert.ToDouble(e.Value)
                    Case Else

                End Select
            End With
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        Finally
            ' In Finally, so the data counts as changed even when conversion failed.
            _InnerDataChanged = True
        End Try
        checkControl()
    End Sub

    ''' <summary>
    ''' Lower bound of each data type's range as a Double, e.g. BIT gives 0 and INT16 gives -32768;
    ''' unknown types give 0.
    ''' </summary>
    Private Function getDefaultMinValue(ByVal pDataType As DalnoLix.Entity.EMModubsDataType) As Double
        Select Case pDataType
            Case DalnoLix.Entity.EMModubsDataType.BIT
                Return Convert.ToDouble(False)
            Case DalnoLix.Entity.EMModubsDataType.INT32, DalnoLix.Entity.EMModubsDataType.DOUBLE
                Return Double.MinValue
            Case DalnoLix.Entity.EMModubsDataType.INT16
                Return Convert.ToDouble(Int16.MinValue)
            Case DalnoLix.Entity.EMModubsDataType.LONG
                Return Convert.ToDouble(Integer.MinValue)
            Case DalnoLix.Entity.EMModubsDataType.SINGLE, DalnoLix.Entity.EMModubsDataType.LONGS
                Return Convert.ToDouble([Single].MinValue)
            Case DalnoLix.Entity.EMModubsDataType.UINT16
                Return Convert.ToDouble([UInt16].MinValue)
            Case DalnoLix.Entity.EMModubsDataType.ULONG
                Return Convert.ToDouble([UInt32].MinValue)
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Upper bound counterpart, e.g. BIT gives 1, UINT16 gives 65535; unknown types give
    ''' Double.MaxValue.
    ''' </summary>
    Private Function getDefaultMaxValue(ByVal pDataType As DalnoLix.Entity.EMModubsDataType) As Double
        Select Case pDataType
            Case DalnoLix.Entity.EMModubsDataType.BIT
                Return Convert.ToDouble(True)
            Case DalnoLix.Entity.EMModubsDataType.INT32, DalnoLix.Entity.EMModubsDataType.DOUBLE
                Return Double.MaxValue
            Case DalnoLix.Entity.EMModubsDataType.INT16
                Return Convert.ToDouble(Int16.MaxValue)
            Case DalnoLix.Entity.EMModubsDataType.LONG
                Return Convert.ToDouble(Integer.MaxValue)
            Case DalnoLix.Entity.EMModubsDataType.SINGLE, DalnoLix.Entity.EMModubsDataType.LONGS
                Return Convert.ToDouble([Single].MaxValue)
            Case DalnoLix.Entity.EMModubsDataType.UINT16
                Return Convert.ToDouble([UInt16].MaxValue)
            Case DalnoLix.Entity.EMModubsDataType.ULONG
                Return Convert.ToDouble([UInt32].MaxValue)
            Case Else
                Return Double.MaxValue
        End Select
    End Function

    ''' <summary>
    ''' Recomputes button state from scratch: delete needs a current row, save needs unsaved grid
    ''' changes or a dirty current row.
    ''' </summary>
    Private Function checkControl() As Boolean
        xSave.Enabled = False
        xDeleItem.Enabled = False
        If xDataGridView.CurrentRow IsNot Nothing Then
            xDeleItem.Enabled = True
        End If

        If _InnerDataChanged OrElse xDataGridView.IsCurrentRowDirty Then
            xSave.Enabled = True
        End If
    End Function

    ''' <summary>
    ''' Under 50 items a fresh pending item is prepared with Int16 range limits (-32768 to 32767),
    ''' empty remark, factor 1 and the first field of the sorted list, so _fieldList must not be
    ''' empty.
    ''' </summary>
    Private Sub DataGridViewX1_NewRowNeeded(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs) Handles xDataGridView.NewRowNeeded
        If Me.mHalt Then Exit Sub
        If mGaugeConfig.mOPCItems IsNot Nothing Then
            If mGaugeConfig.mOPCItems.Count < 50 Then
                _InitData = New OPCItemConfig(mGaugeConfig.mGID)
                With _InitData
                    .fMin = Convert.ToDouble(Int16.MinValue)
                    .fMax = Convert.ToDouble(Int16.MaxValue)
                    .mRemark = ""
                    .mUnitAdjust = 1
                    .mDataField = _fieldList(0).mValue
                End With
            Else
                ' At the limit, an extra row the grid has already added beyond Count+1 is
                ' cancelled before the message.
                If xDataGridView.RowCount > mGaugeConfig.mOPCItems.Count + 1 Then
                    xDataGridView.CancelEdit()
                End If
                MsgBox("OPC项最多只允许配置15个！", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            End If
            checkControl()
        End If
    End Sub

    ''' <summary>
    ''' Moves the pending item into the list and clears _InitData so the next new row gets a fresh
    ''' one; RowCount Count+1 keeps one blank row after it.
    ''' </summary>
    Private Sub xDataGridView_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles xDataGridView.UserAddedRow
        If Me.mHalt Then Exit Sub
        If mGaugeConfig.mOPCItems IsNot Nothing AndAlso mGaugeConfig.mOPCItems.Count < 50 AndAlso _InitData IsNot Nothing Then
            mGaugeConfig.mOPCItems.Add(_InitData)
            _InitData = Nothing
            _InnerDataChanged = True
            xDataGridView.RowCount = mGaugeConfig.mOPCItems.Count + 1
        End If
    End Sub

    Private Sub xSave_Click(sender As System.Object, e As System.EventArgs) Handles xSave.Click
        ' Ends an open cell edit so its value reaches the item before saving.
        If xDataGridView.IsCurrentRowDirty Then xDataGridView.EndEdit()
        If _InnerDataChanged Then
            Try
                ' The whole configuration, items included, is passed to updateAndSubmit; on an
                ' exception it is logged and shown and _InnerDataChanged stays True so saving can
                ' be retried.
                Using _da As New TM_Gauge_ConfigDA(False)
                    _da.updateAndSubmit(mGaugeConfig)
                End Using
                _InnerDataChanged = False
                Me.mChanged = True
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerAlsoShowError(Me, ex, "xSave_Click", "")
            End Try
        End If
        checkControl()
    End Sub

    Private Sub xClose_Click(sender As System.Object, e As System.EventArgs) Handles xClose.Click
        ' Sets OK whether or not anything was saved; the unsaved-data check happens in
        ' FormClosing.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub xDeleItem_Click(sender As System.Object, e As System.EventArgs) Handles xDeleItem.Click
        If xDataGridView.CurrentRow IsNot Nothing Then
            ' Items are gathered first and removed afterwards so removals do not shift the indexes
            ' of selected rows still being read; the new row's index is skipped by the Count test.
            Dim _items As New List(Of OPCItemConfig)
            For Each _dr As DataGridViewRow In xDataGridView.SelectedRows
                If mGaugeConfig.mOPCItems.Count > _dr.Index Then
                    _items.Add(mGaugeConfig.mOPCItems(_dr.Index))
                End If
            Next
            For Each item As OPCItemConfig In _items
                mGaugeConfig.mOPCItems.Remove(item)
                _InnerDataChanged = True
            Next
            ' Resizes the grid to the shortened list plus the blank row and repaints so values are
            ' fetched again.
            xDataGridView.RowCount = mGaugeConfig.mOPCItems.Count + 1
            xDataGridView.Refresh()
            checkControl()
        End If
    End Sub

    Private Sub xDataGridView_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView.CellClick
        checkControl()
    End Sub


    ''' <summary>
    ''' The checkbox also enables or disables the calculator configuration button.
    ''' </summary>
    Private Sub xAutoPressureToDensity_CheckedChanged(sender As System.Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles xAutoPressureToDensity.CheckedChanged
        ' While the form is loading, the checkbox only shows the stored value.
        If Not Me.mLoaded Then
            xConfig.Enabled = xAutoPressureToDensity.Checked
            Exit Sub
        End If
        ' endEdit(True) sits in Finally so the edit started by beginEdit is always closed, even if
        ' the assignment throws.
        mGaugeConfig.beginEdit()
        Try
            mGaugeConfig.mAutoPressureToDensity = xAutoPressureToDensity.Checked
        Finally
            mGaugeConfig.endEdit(True)
        End Try
        mChanged = True
        xConfig.Enabled = xAutoPressureToDensity.Checked
    End Sub

    Private Sub xConfig_Click(sender As System.Object, e As System.EventArgs) Handles xConfig.Click
        ' The calculator dialog works on the same configuration object; only on OK are the
        ' extended properties saved.
        Dim dlg As New DlgMyHIMSCalculatorConfig
        dlg.mGaugeConfig = mGaugeConfig
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            mGaugeExtendProperty.save(Nothing)
            checkControl()
        End If
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' One row more than the item count for the new row; Refresh makes the grid ask CellValueNeeded
    ''' again.
    ''' </summary>
    Private Sub showData()
        If mGaugeConfig.mOPCItems IsNot Nothing Then
            xDataGridView.RowCount = mGaugeConfig.mOPCItems.Count + 1
        Else
            xDataGridView.RowCount = 1
        End If
        xDataGridView.Refresh()
    End Sub

    Public Sub bindEvent() Implements DalnoLix.Entity.IRunControl.bindEvent
    End Sub

    Public Sub breakEvent() Implements DalnoLix.Entity.IRunControl.breakEvent
    End Sub

    ''' <summary>
    ''' mHalt is set first so every grid handler exits early; afterwards mGaugeConfig returns
    ''' Nothing.
    ''' </summary>
    Public Sub disposeMe() Implements DalnoLix.Entity.IRunControl.disposeMe
        mHalt = True
        If Not Me.IsDisposed Then
            '释放资源
            breakEvent()
            _gaugeBase = Nothing
        End If
    End Sub

    Public Property mHalt As Boolean Implements DalnoLix.Entity.IRunControl.mHalt

    Public Property mLoaded As Boolean Implements DalnoLix.Entity.IRunControl.mLoaded

    ''' <summary>
    ''' Order matters: the list must exist before the combos are bound and the grid is sized, and
    ''' the checkboxes are set while mLoaded is still False.
    ''' </summary>
    Public Sub run() Implements DalnoLix.Entity.IRunControl.run
        If mGaugeConfig.mOPCItems Is Nothing Then
            mGaugeConfig.mOPCItems = New List(Of OPCItemConfig)
        End If
        Call bindDataSource()

        mGaugeExtendProperty = New GaugeExtendProperty(mGaugeConfig.fGID)
        mGaugeExtendProperty.load()

        xAutoPressureToDensity.Checked = mGaugeConfig.mAutoPressureToDensity
        xP2AsAirPressure.Checked = mGaugeConfig.p2AsAirPressure


        Call bindEvent()

        Call showData()

        checkControl()
    End Sub

    ''' <summary>
    ''' Logs the failing row and column and shows the exception message.
    ''' </summary>
    Private Sub xDataGridView_DataError(sender As System.Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles xDataGridView.DataError
        MyHub.mBase.mDebugLog.writerError(sender, e.Exception, String.Format("发生错误行:{0},列：{1}", e.RowIndex, e.ColumnIndex))
        MsgBox("表格发生错误:" & e.Exception.Message & vbCrLf & "请重新打开尝试，如重新尝试仍然有问题，请联系并发送错误日志给系统服务商!", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)

    End Sub

    ''' <summary>
    ''' Ignored until the form has loaded, so setting the stored value in run is not written back.
    ''' </summary>
    Private Sub xP2AsAirPressure_CheckedChanged(sender As System.Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles xP2AsAirPressure.CheckedChanged
        If Not Me.mLoaded Then Exit Sub
        mGaugeConfig.beginEdit()
        Try
            mGaugeConfig.p2AsAirPressure = xP2AsAirPressure.Checked
        Finally
            mGaugeConfig.endEdit(True)
        End Try
        mChanged = True
    End Sub
End Class
