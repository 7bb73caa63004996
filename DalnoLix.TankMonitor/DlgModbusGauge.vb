' Edits the Modbus address table of one gauge in a virtual-mode grid and saves it back through
' TM_ModbusRequestDA. The caller must assign mGaugeConfig before the form loads, because Load
' calls run, and run reads the gauge's GID, tank GID and type from it. _modbusConfig holds every
' address row of the gauge. _modbusConfigSubset is the slice that the function filter shows; the
' grid reads and writes it through CellValueNeeded and CellValuePushed, and additions and
' deletions are applied to both lists. Named address tables can be saved as defaults, or imported
' from them, through ModbusItemDefaultDA; the name "LTD" is reserved for its own button.
Imports Microsoft.Reporting.WinForms
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy

Public Class DlgModbusGauge
    Inherits MaxFormBase

    ''' <summary>
    ''' Setting this property also caches the config's fGID in mObjGID, so it must be assigned
    ''' before run. Every load, new-row template and imported default row uses that cached value.
    ''' </summary>
    Property mGaugeConfig As TM_Gauge_Config
        Get
            Return _gaugeBase
        End Get
        Set(ByVal value As TM_Gauge_Config)
            _gaugeBase = value
            mObjGID = _gaugeBase.fGID
        End Set
    End Property
    ''' <summary>
    ''' Owner GID used to load and stamp address rows. It is only written by the mGaugeConfig
    ''' setter.
    ''' </summary>
    Dim mObjGID As Guid
    ''' <summary>
    ''' Created and loaded in run from the gauge GID. xConfig_Click saves it after the calculator
    ''' dialog returns OK.
    ''' </summary>
    Public mGaugeExtendProperty As GaugeExtendProperty
    Private _gaugeBase As TM_Gauge_Config
    ''' <summary>
    ''' Reserved default-table name. xSaveAsDefault rejects it in any letter case,
    ''' loadDefaultTypeList leaves it out of the import menu, and only xSaveAsDefaultLTD writes it.
    ''' </summary>
    Dim _LTDDefaultType As String = "LTD"

    '地址表列表
    '-relate
    Dim _modbusConfig As Global.Lorvinix.DBProxy.DBArmor.DBList(Of ModbusItem)
    '选择指定的Function显示的地址，入库时，保存所有的
    '-不relate 列表展示，校验发生 用过对于的列表
    '入库，保存所有的 _modbusConfig
    Dim _modbusConfigSubset As Global.Lorvinix.DBProxy.DBArmor.DBList(Of ModbusItem)

    ''' <summary>
    ''' Scans every class in the executing assembly that implements IModbusExtendController and
    ''' creates each one with its parameterless constructor. A controller flagged bindByTank is
    ''' initialised with the gauge's tank GID; any other is initialised with the gauge GID. It is
    ''' registered under its modbusExtendClass key only when getExtendCommandList succeeds.
    ''' Dictionary.Add throws if two controllers report the same key.
    ''' </summary>
    Private Sub searchExtendObject()
        _ExtendObject = New Dictionary(Of String, IModbusExtendController)
        For Each t In Reflection.Assembly.GetExecutingAssembly.GetTypes
            If (t.IsClass) Then
                If t.GetInterface("IModbusExtendController") IsNot Nothing Then
                    Dim c As IModbusExtendController = Activator.CreateInstance(t)
                    ' Reads mGaugeConfig, so this must run after the config has been assigned.
                    If c.bindByTank Then
                        c.initByTankGID(mGaugeConfig.fTankGID)
                    Else
                        c.initByGaugeGID(mObjGID)
                    End If
                    With c.getExtendCommandList
                        If .mResult = EMSuccessFail.resultSuccess Then
                            ' The successful command list is appended to the shared data source of
                            ' the extend column before the controller is registered.
                            addSelectToXColumnExtend(.mValue)
                            _ExtendObject.Add(c.modbusExtendClass, c)
                        End If
                    End With
                End If
            End If
        Next
    End Sub

    '配置的可扩展的关键字
    Dim _ExtendObject As Dictionary(Of String, IModbusExtendController)
    ''' <summary>
    ''' Column-wide data source for xColumnExtend, built up from the command lists of every
    ''' registered controller.
    ''' </summary>
    Dim _xColumnExtendDS As List(Of Lorvinix.ShareModule.ValueObject)
    ''' <summary>
    ''' Binds the extend column lazily on the first non-empty list, then keeps appending to the same
    ''' list object. Null or empty lists are ignored and leave the column unbound.
    ''' </summary>
    Private Sub addSelectToXColumnExtend(ByVal pList As List(Of Lorvinix.ShareModule.ValueObject))
        If pList IsNot Nothing AndAlso pList.Count > 0 Then
            If _xColumnExtendDS Is Nothing Then
                _xColumnExtendDS = New List(Of Lorvinix.ShareModule.ValueObject)
                xColumnExtend.DisplayMember = "text"
                xColumnExtend.ValueMember = "theValue"
                xColumnExtend.DataSource = _xColumnExtendDS
            End If
            _xColumnExtendDS.AddRange(pList)
            xDataGridView.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Shows feedback either in a message box or in the xHelp label, coloured green for info and
    ''' red for fail or err. A positive pAutoCloseTimeout starts a background wait that later clears
    ''' the label. Once mHalt is set, every call is ignored.
    ''' </summary>
    Private Sub showMessage(ByVal pMsg As String, ByVal pMsgStatus As DalnoLix.Contracts.Base.EMMessageStatus,
                    ByVal pLocation As EMGlobalMessageShowLocation, Optional ByVal pAutoCloseTimeout As Int32 = 0)
        If mHalt Then Exit Sub
        If pLocation = EMGlobalMessageShowLocation.msgBox Then
            MsgBox(pMsg, MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End If
        ' Calls from a worker thread are re-sent to the UI thread. The delegate has no timeout
        ' parameter, so a re-sent call runs with pAutoCloseTimeout 0 and starts no further
        ' auto-clear.
        If Me.InvokeRequired() Then
            Dim mCallBack As Action(Of String, DalnoLix.Contracts.Base.EMMessageStatus, EMGlobalMessageShowLocation) = AddressOf showMessage
            Me.Invoke(mCallBack, pMsg, pMsgStatus, pLocation)
            Exit Sub
        End If
        xHelp.Text = pMsg
        Select Case pMsgStatus
            Case DalnoLix.Contracts.Base.EMMessageStatus.info
                xHelp.ForeColor = Color.Green
            Case DalnoLix.Contracts.Base.EMMessageStatus.fail, DalnoLix.Contracts.Base.EMMessageStatus.err
                xHelp.ForeColor = Color.Red
            Case Else
                xHelp.ForeColor = Nothing
        End Select
        If Not String.IsNullOrEmpty(pMsg) Then
            If pAutoCloseTimeout > 0 Then
                ' BeginInvoke on the delegate runs autoClose off the UI thread, so the sleep does
                ' not freeze the dialog.
                Dim mAuto As New Action(Of Int32)(AddressOf autoClose)
                mAuto.BeginInvoke(pAutoCloseTimeout, Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sleeps for pTimeout milliseconds on the worker thread and then clears the message. Because
    ''' it runs off the UI thread, the clearing call goes through the Invoke path in showMessage.
    ''' With a non-positive timeout it does nothing.
    ''' </summary>
    Private Sub autoClose(ByVal pTimeout As Int32)
        If pTimeout > 0 Then
            System.Threading.Thread.Sleep(pTimeout)
            showMessage("", 0, 0)
        End If
    End Sub


    ''' <summary>
    ''' Releases the lists once the form has closed. The FormClosing check below runs first.
    ''' </summary>
    Private Sub DlgModbusGauge_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        disposeMe()
    End Sub

    ''' <summary>
    ''' Commits any in-progress cell edit before checking for unsaved rows; otherwise the value
    ''' being typed would not yet be in _modbusConfig. Answering No keeps the dialog open.
    ''' </summary>
    Private Sub DlgModbusGauge_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If xDataGridView.IsCurrentRowDirty Then
            xDataGridView.EndEdit()
            '编辑模式的结束 多种方法
            xFunction.Focus()
        End If

        If _modbusConfig.submitRequird() Then
            If MsgBox("数据未保存，是否退出？", MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then
                e.Cancel = True

            End If
        End If
    End Sub
    ''' <summary>
    ''' Set after a save, a delete or an option change, so the caller can tell that gauge data
    ''' changed. It is set even when xSave had nothing to submit.
    ''' </summary>
    Public mChanged As Boolean = False

    ''' <summary>
    ''' mLoaded stays False while run executes. That stops the option CheckedChanged handlers from
    ''' marking changes while the form sets its initial state, and stops showListByFunction from
    ''' touching RowCount.
    ''' </summary>
    Private Sub DlgModbusGauge_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        run()
        mLoaded = True
    End Sub
    ''' <summary>
    ''' Set first by disposeMe. Grid events, message display and row adding all exit early once it
    ''' is True.
    ''' </summary>
    Public Property mHalt As Boolean
    Public Property mLoaded As Boolean

    ''' <summary>
    ''' Loads every address row of mObjGID. It then shows the read-coils slice first; the filter
    ''' combo bound later in bindFunction can replace that slice.
    ''' </summary>
    Private Sub loadData()
        Using mDA As New TM_ModbusRequestDA
            _modbusConfig = mDA.getDBListByObject(mObjGID)
            '绑定列表
            showListByFunction(EMModbusFunction.readCoils)
        End Using
    End Sub
    ''' <summary>
    ''' Binds the combo columns and the filter combo. bindFunction sets xFunction.SelectedIndex,
    ''' which can trigger showListByFunction, so this relies on _modbusConfig already being loaded.
    ''' </summary>
    Private Sub bindDataSource()
        bindModbusField()
        bindFunction()
        bindModbusDataType()
        bindPrecision()
        bindUnitAdjust()
    End Sub
    ''' <summary>
    ''' Selectable gauge fields, as display text and field name, sorted by text. NewRowNeeded takes
    ''' its first entry as the default field.
    ''' </summary>
    Dim _fieldList As New List(Of Lorvinix.ShareModule.ValueObject(Of String))
    ''' <summary>
    ''' Maps each selectable field name to its attribute. CellValuePushed copies the execute and
    ''' repeat settings from here into the row.
    ''' </summary>
    Dim _FieldNameCommand As New Dictionary(Of String, GaugeDataAttribute)
    ''' <summary>
    ''' Chooses the gauge data class whose attributed properties become the field choices. WWP
    ''' gauges that calculate by CIU use the GaugePLusData fields; other WWP gauges use GaugeData.
    ''' handleModbusField repeats this same selection, so both must change together.
    ''' </summary>
    Private Sub bindModbusField()
        Dim mType As Type
        Select Case mGaugeConfig.fGaugeType
            Case DalnoLix.ShareModule.EnumGaugeClass.GaugeM
                mType = GetType(GaugeData)
            Case DalnoLix.ShareModule.EnumGaugeClass.GaugePressure
                mType = GetType(GaugePLusData)
            Case DalnoLix.ShareModule.EnumGaugeClass.GaugeWWP
                If mGaugeConfig.mCommunicationConfig.mCalcByCIU Then
                    '我们目前仅在wwp直接接驳的高精度压力时分此
                    mType = GetType(GaugePLusData)
                Else
                    mType = GetType(GaugeData)
                End If
            Case DalnoLix.ShareModule.EnumGaugeClass.GaugeLTD
                mType = GetType(GaugeLTDData)
            Case Else
                mType = GetType(GaugeData)
        End Select
        GaugeDataAttribute.searchAndHandleGaugeDataType(mType, Nothing, AddressOf addGaugeDataField)
        _fieldList.Sort(AddressOf Lorvinix.ShareModule.ValueObject(Of String).compareByText)
        xColumnModbusField.DisplayMember = "mText"
        xColumnModbusField.ValueMember = "mValue"
        xColumnModbusField.DataSource = _fieldList
    End Sub

    ''' <summary>
    ''' Callback for each attributed property. It skips fields hidden from config and those whose
    ''' support mask does not match the gauge type. It always returns the continue result, so every
    ''' property is visited.
    ''' </summary>
    Private Function addGaugeDataField(
                       ByVal pType As System.Type,
                       ByVal p As System.Reflection.PropertyInfo,
                       ByVal pGaugeAttr As GaugeDataAttribute,
                       ByVal pValueObject() As Object) As ProcessResult
        ' Returning an end result here stops the attribute scan.
        If _fieldList Is Nothing Then Return ProcessResult.createEndResult(EMSuccessFail.resultFail, "字段列表对像为空")
        If pGaugeAttr.mNotShowInConfig Then
            Return ProcessResult.mContinueResult
        End If
        Dim mListField = pGaugeAttr.getName(p)
        ' A mask of 0 means "all gauges", except for gauge type 64. Mask 0 with type 2 is added.
        ' Mask 0 with type 64 gives 0 And 64 = 0 and is skipped. Mask 3 with type 2 gives 2 and is
        ' kept; mask 3 with type 4 gives 0 and is skipped.
        If pGaugeAttr.mSupportGaugeClass <> 0 OrElse mGaugeConfig.fGaugeType = 64 Then
            If (pGaugeAttr.mSupportGaugeClass And mGaugeConfig.fGaugeType) = 0 Then
                Return ProcessResult.mContinueResult
            End If
        End If
        _fieldList.Add(New Lorvinix.ShareModule.ValueObject(Of String)(pGaugeAttr.mText, mListField))
        ' Dictionary.Add throws if two properties resolve to the same field name.
        _FieldNameCommand.Add(mListField, pGaugeAttr)
        Return ProcessResult.mContinueResult
    End Function

    ''' <summary>
    ''' The grid column offers the four read functions. The filter combo offers the same four plus a
    ''' leading "所有" entry whose value is 0, which NewRowNeeded treats as "no specific function".
    ''' </summary>
    Private Sub bindFunction()
        Dim mListFunction As New List(Of Lorvinix.ShareModule.ValueObject(Of EMModbusFunction))
        mListFunction.Add(New Lorvinix.ShareModule.ValueObject(Of EMModbusFunction)("Read coils(1)", EMModbusFunction.readCoils))
        mListFunction.Add(New Lorvinix.ShareModule.ValueObject(Of EMModbusFunction)("Read discrete inputs(2)", EMModbusFunction.readDiscreteInputs))
        mListFunction.Add(New Lorvinix.ShareModule.ValueObject(Of EMModbusFunction)("Read holding register(3)", EMModbusFunction.readHoldingRegister))
        mListFunction.Add(New Lorvinix.ShareModule.ValueObject(Of EMModbusFunction)("Read input register(4)", EMModbusFunction.readInputRegister))
        xColumnFunction.DisplayMember = "mText"
        xColumnFunction.ValueMember = "mValue"
        xColumnFunction.DataSource = mListFunction

        Dim mAllFunction As New List(Of Lorvinix.ShareModule.ValueObject(Of EMModbusFunction))
        mAllFunction.Add(New Lorvinix.ShareModule.ValueObject(Of EMModbusFunction)("所有", 0))
        mAllFunction.AddRange(mListFunction)
        xFunction.ComboBoxEx.DisplayMember = "mText"
        xFunction.ComboBoxEx.ValueMember = "mValue"
        xFunction.ComboBoxEx.DataSource = mAllFunction
        ' Selecting index 0 puts the filter on the "所有" entry.
        xFunction.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Display names for the register data types. The stored value of each entry is the enum member
    ''' itself.
    ''' </summary>
    Private Sub bindModbusDataType()
        Dim mListDataType As New List(Of Lorvinix.ShareModule.ValueObject(Of DalnoLix.Entity.EMModubsDataType))
        mListDataType.Add(New Lorvinix.ShareModule.ValueObject(Of DalnoLix.Entity.EMModubsDataType)("Bit", DalnoLix.Entity.EMModubsDataType.bit))
        mListDataType.Add(New Lorvinix.ShareModule.ValueObject(Of DalnoLix.Entity.EMModubsDataType)("Int16", DalnoLix.Entity.EMModubsDataType.short))            '我们用short模式
        mListDataType.Add(New Lorvinix.ShareModule.ValueObject(Of DalnoLix.Entity.EMModubsDataType)("Int32", DalnoLix.Entity.EMModubsDataType.int))            '我们用 int模式
        mListDataType.Add(New Lorvinix.ShareModule.ValueObject(Of DalnoLix.Entity.EMModubsDataType)("UInt16", DalnoLix.Entity.EMModubsDataType.ushort))            '我们用ushort模式
        mListDataType.Add(New Lorvinix.ShareModule.ValueObject(Of DalnoLix.Entity.EMModubsDataType)("UInt32", DalnoLix.Entity.EMModubsDataType.uint))            '我们用uint模式
        mListDataType.Add(New Lorvinix.ShareModule.ValueObject(Of DalnoLix.Entity.EMModubsDataType)("Single", DalnoLix.Entity.EMModubsDataType.single))            '我们用single模式
        mListDataType.Add(New Lorvinix.ShareModule.ValueObject(Of DalnoLix.Entity.EMModubsDataType)("Single Swapped", DalnoLix.Entity.EMModubsDataType.singleSwapped))            '我们用single模式
        mListDataType.Add(New Lorvinix.ShareModule.ValueObject(Of DalnoLix.Entity.EMModubsDataType)("Double", DalnoLix.Entity.EMModubsDataType.double))            '我们用double模式
        mListDataType.Add(New Lorvinix.ShareModule.ValueObject(Of DalnoLix.Entity.EMModubsDataType)("Double Swapped", DalnoLix.Entity.EMModubsDataType.DoubleSwapped))            '我们用double模式
        xColumnDataType.DisplayMember = "mText"
        xColumnDataType.ValueMember = "mValue"
        xColumnDataType.DataSource = mListDataType
    End Sub

    ''' <summary>
    ''' The text shows the step and the stored value is its reciprocal as a whole number: "0.1" is
    ''' stored as 10 and "0.0001" as 10000.
    ''' </summary>
    Private Sub bindPrecision()
        Dim mListPrecision As New List(Of Lorvinix.ShareModule.ValueObject(Of Double))
        mListPrecision.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("1", 1))
        mListPrecision.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("0.1", 10))
        mListPrecision.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("0.01", 100))
        mListPrecision.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("0.001", 1000))
        mListPrecision.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("0.0001", 10000))
        xColumnPrecision.DisplayMember = "mText"
        xColumnPrecision.ValueMember = "mValue"
        xColumnPrecision.DataSource = mListPrecision
    End Sub

    ''' <summary>
    ''' The stored multiplier equals the number shown after the "x".
    ''' </summary>
    Private Sub bindUnitAdjust()
        Dim mListPrecision As New List(Of Lorvinix.ShareModule.ValueObject(Of Double))
        mListPrecision.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("x 0.0001", 0.0001))
        mListPrecision.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("x 0.001", 0.001))
        mListPrecision.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("x 0.01", 0.01))
        mListPrecision.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("x 0.1", 0.1))
        mListPrecision.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("x 1", 1))
        mListPrecision.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("x 10", 10))
        mListPrecision.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("x 100", 100))
        mListPrecision.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("x 1000", 1000))
        mListPrecision.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("x 10000", 10000))
        xColumnUnitAdjust.DisplayMember = "mText"
        xColumnUnitAdjust.ValueMember = "mValue"
        xColumnUnitAdjust.DataSource = mListPrecision
    End Sub

    ''' <summary>
    ''' Before editing the precision cell, locks it for rows whose data type code is 32, 16, 128 or
    ''' 256, and unlocks it for all others. The existing comment marks these codes as floating
    ''' types. Rows past the end of the subset, such as the new-row line, are ignored.
    ''' </summary>
    Private Sub xDataGridView_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles xDataGridView.CellBeginEdit
        If mHalt Then Exit Sub
        If e.RowIndex < 0 OrElse e.RowIndex >= _modbusConfigSubset.Count Then Exit Sub
        '浮点类型时，不允许改变precision
        If e.ColumnIndex = xColumnPrecision.Index Then
            If _modbusConfigSubset(e.RowIndex).mDataType = 32 OrElse
            _modbusConfigSubset(e.RowIndex).mDataType = 16 OrElse
                _modbusConfigSubset(e.RowIndex).mDataType = 128 OrElse
                _modbusConfigSubset(e.RowIndex).mDataType = 256 Then
                xDataGridView.Rows(e.RowIndex).Cells(xColumnPrecision.Index).ReadOnly = True
                xDataGridView.InvalidateCell(xColumnPrecision.Index, e.RowIndex)
            Else
                xDataGridView.Rows(e.RowIndex).Cells(xColumnPrecision.Index).ReadOnly = False
                xDataGridView.InvalidateCell(xColumnPrecision.Index, e.RowIndex)

            End If
        End If
    End Sub


    ''' <summary>
    ''' After an edit, a change of field re-evaluates the extend column for that row. A change of
    ''' data type locks or unlocks precision by the enum names of the single and double types, in
    ''' both plain and swapped forms.
    ''' </summary>
    Private Sub xDataGridView_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.CellEndEdit
        If mHalt Then Exit Sub
        If e.RowIndex < 0 OrElse e.RowIndex >= _modbusConfigSubset.Count Then Exit Sub
        If e.ColumnIndex = xColumnModbusField.Index Then
            handleModbusField(_modbusConfigSubset(e.RowIndex), e.RowIndex)
        End If
        If e.ColumnIndex = xColumnDataType.Index Then
            If _modbusConfigSubset(e.RowIndex).mDataType = DalnoLix.Entity.EMModubsDataType.double OrElse
            _modbusConfigSubset(e.RowIndex).mDataType = DalnoLix.Entity.EMModubsDataType.single OrElse
                _modbusConfigSubset(e.RowIndex).mDataType = DalnoLix.Entity.EMModubsDataType.singleSwapped OrElse
                _modbusConfigSubset(e.RowIndex).mDataType = DalnoLix.Entity.EMModubsDataType.DoubleSwapped Then
                xDataGridView.Rows(e.RowIndex).Cells(xColumnPrecision.Index).ReadOnly = True
                xDataGridView.InvalidateCell(xColumnPrecision.Index, e.RowIndex)
            Else
                xDataGridView.Rows(e.RowIndex).Cells(xColumnPrecision.Index).ReadOnly = False
                xDataGridView.InvalidateCell(xColumnPrecision.Index, e.RowIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the row's extend cell to disabled and unbound, and then re-enables it only if the
    ''' row's new field is an extend field handled by a registered controller. The row and its index
    ''' travel to the callback through the tag array.
    ''' </summary>
    Private Sub handleModbusField(ByVal pRow As ModbusItem, ByVal pRowIndex As Int32)
        disableExtendField(pRowIndex)
        If _ExtendObject Is Nothing OrElse _ExtendObject.Count = 0 Then Exit Sub

        Dim mType As Type
        Select Case mGaugeConfig.fGaugeType
            Case DalnoLix.ShareModule.EnumGaugeClass.GaugeM
                mType = GetType(GaugeData)
            Case DalnoLix.ShareModule.EnumGaugeClass.GaugePressure
                mType = GetType(GaugePLusData)
            Case DalnoLix.ShareModule.EnumGaugeClass.GaugeWWP
                If mGaugeConfig.mCommunicationConfig.mCalcByCIU Then
                    '我们目前仅在wwp直接接驳的高精度压力时分此
                    mType = GetType(GaugePLusData)
                Else
                    mType = GetType(GaugeData)
                End If
            Case DalnoLix.ShareModule.EnumGaugeClass.GaugeLTD
                mType = GetType(GaugeLTDData)
            Case Else
                mType = GetType(GaugeData)
        End Select
        Dim mTagObject() As Object = {pRow, pRowIndex}
        GaugeDataAttribute.searchAndHandleGaugeDataType(mType, mTagObject, AddressOf handleGaugeDataFieldCB)
    End Sub

    ''' <summary>
    ''' Scan callback for handleModbusField. pValueObject holds the row at index 0 and the row index
    ''' at index 1. The field name is the attribute's mName, or the property name when mName is
    ''' empty.
    ''' </summary>
    Private Function handleGaugeDataFieldCB(
                        ByVal pType As System.Type,
                   ByVal p As System.Reflection.PropertyInfo,
                   ByVal pGaugeAttr As GaugeDataAttribute,
                   ByVal pValueObject() As Object) _
    As ProcessResult

        Dim mRow As ModbusItem = CType(pValueObject(0), ModbusItem)
        Dim mRowIndex As Int32 = Convert.ToInt32(pValueObject(1))
        Dim mListField As String
        If String.IsNullOrEmpty(pGaugeAttr.mName) Then
            mListField = p.Name
        Else
            mListField = pGaugeAttr.mName
        End If

        ' All three conditions must hold: the attribute is an extend field, it is the field the
        ' row now uses, and a controller was registered under its extend key.
        If pGaugeAttr.mIsExtend AndAlso mListField = mRow.mModbusField AndAlso _ExtendObject.ContainsKey(pGaugeAttr.mExtendKey) Then
            With _ExtendObject(pGaugeAttr.mExtendKey).getExtendCommandList
                If .mResult = EMSuccessFail.resultSuccess Then
                    handleModbusFieldStep2(.mValue, mRowIndex, mRow)
                    ' An end result stops the scan at the first matching field.
                    Return ProcessResult.createEndResult(EMSuccessFail.resultSuccess, "")
                Else
                    ' When the controller fails to give a command list, the error stays in the
                    ' help area for 5000 ms and the extend cell stays disabled.
                    showMessage(.mInfo, EMMessageStatus.err, EMGlobalMessageShowLocation.FeedBackArea, 5000)
                    Return ProcessResult.createEndResult(EMSuccessFail.resultFail, .mInfo)

                End If

            End With
        End If
        ' Continue, so the scan moves on to the next property.
        Return ProcessResult.createContinueResult("")
    End Function

    ''' <summary>
    ''' Gives this one cell its own list, so the row offers only the commands of its field's
    ''' controller rather than the column-wide list, and then unlocks the cell.
    ''' </summary>
    Private Sub handleModbusFieldStep2(ByVal pCommandList As List(Of Lorvinix.ShareModule.ValueObject), ByVal pRowIndex As Int32, ByVal pRow As ModbusItem)
        Dim mExtendCell = CType(xDataGridView.Rows(pRowIndex).Cells(xColumnExtend.Index), DataGridViewComboBoxCell)
        mExtendCell.DisplayMember = "text"
        mExtendCell.ValueMember = "theValue"
        mExtendCell.DataSource = pCommandList
        enableColumn(pRowIndex, xColumnExtend.Index)
    End Sub

    ''' <summary>
    ''' Unbinds the cell-level list before locking, so no command choice from a previous field stays
    ''' on offer.
    ''' </summary>
    Private Sub disableExtendField(ByVal pRowIndex As Int32)
        CType(xDataGridView.Rows(pRowIndex).Cells(xColumnExtend.Index), DataGridViewComboBoxCell).DataSource = Nothing
        disableColumn(pRowIndex, xColumnExtend.Index)
    End Sub
    ''' <summary>
    ''' A locked cell is shown with a silver background; enableColumn restores white. InvalidateCell
    ''' forces the repaint.
    ''' </summary>
    Private Sub disableColumn(ByVal pRowIndex As Int32, ByVal pColumnIndex As Int32)
        xDataGridView.Rows(pRowIndex).Cells(pColumnIndex).ReadOnly = True
        xDataGridView.Rows(pRowIndex).Cells(pColumnIndex).Style.BackColor = Color.Silver
        xDataGridView.InvalidateCell(pColumnIndex, pRowIndex)
    End Sub

    Private Sub enableColumn(ByVal pRowIndex As Int32, ByVal pColumnIndex As Int32)
        xDataGridView.Rows(pRowIndex).Cells(pColumnIndex).ReadOnly = False
        xDataGridView.Rows(pRowIndex).Cells(pColumnIndex).Style.BackColor = Color.White
        xDataGridView.InvalidateCell(pColumnIndex, pRowIndex)
    End Sub

    ''' <summary>
    ''' Virtual-mode read. Each cell's value comes straight from the subset item at the same row
    ''' index. Indexes at or past the subset count, including the new-row line, leave the cell
    ''' unset.
    ''' </summary>
    Private Sub DataGridViewX1_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridView.CellValueNeeded
        If mHalt Then Exit Sub
        If e.RowIndex < 0 OrElse e.RowIndex >= _modbusConfigSubset.Count Then Exit Sub
        Dim mRowItem As ModbusItem
        If e.RowIndex = _modbusConfigSubset.Count AndAlso _InitData IsNot Nothing Then
            mRowItem = _InitData
        Else
            mRowItem = _modbusConfigSubset(e.RowIndex)
        End If

        With mRowItem
            If e.ColumnIndex = xColumnDataType.Index Then
                e.Value = .mDataType
            ElseIf e.ColumnIndex = xColumnFunction.Index Then
                e.Value = .mModbusFunction
            ElseIf e.ColumnIndex = xColumnModbusField.Index Then
                ' A field name that is not in _fieldList is left unset. A combo cell given a value
                ' outside its items raises DataError.
                If _fieldList.Exists(Function(p) p.mValue = .mModbusField) Then
                    e.Value = .mModbusField
                End If
            ElseIf e.ColumnIndex = xColumnExtend.Index Then
                e.Value = .fExtendGID
            ElseIf e.ColumnIndex = xColumnObjGID.Index Then
                e.Value = .mObjGID
            ElseIf e.ColumnIndex = xColumnPrecision.Index Then
                '数据类型为浮点时，按1计算
                If .mDataType = 32 OrElse
                    .mDataType = 16 OrElse
                    .mDataType = 128 OrElse
                    .mDataType = 256 Then
                    e.Value = 1.0
                Else
                    e.Value = .mPrecision
                End If

            ElseIf e.ColumnIndex = xColumnMin.Index Then
                ' When no limit is stored, the full range of the data type is shown. For example,
                ' an Int16 row shows -32768 to 32767.
                If Not .fMin.HasValue Then
                    e.Value = getDefaultMinValue(.mDataType)
                Else
                    e.Value = .fMin
                End If
            ElseIf e.ColumnIndex = xColumnMax.Index Then
                If Not .fMax.HasValue Then
                    e.Value = getDefaultMaxValue(.mDataType)
                Else
                    e.Value = .fMax
                End If
            ElseIf e.ColumnIndex = xColumnRemark.Index Then
                e.Value = .mRemark
            ElseIf e.ColumnIndex = xColumnUnitAdjust.Index Then
                e.Value = .mUnitAdjust
            ElseIf e.ColumnIndex = xColumnValueAddress.Index Then
                e.Value = .mValueAddress
            ElseIf e.ColumnIndex = xColumnOffset.Index Then
                e.Value = .mOffset
            ElseIf e.ColumnIndex = xColumnPriority.Index Then
                e.Value = .mPriority
            End If

        End With
    End Sub

    ''' <summary>
    ''' Virtual-mode write. It copies the edited value into the subset item inside a
    ''' beginEdit/endEdit pair, and marks the item changed even if the assignment throws. It then
    ''' refreshes the button states.
    ''' </summary>
    Private Sub DataGridViewX1_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridView.CellValuePushed
        If mHalt Then Exit Sub
        If e.RowIndex < 0 OrElse e.RowIndex >= _modbusConfigSubset.Count Then Exit Sub
        _modbusConfigSubset(e.RowIndex).beginEdit()
        Dim mRowItem As ModbusItem = _modbusConfigSubset(e.RowIndex)
        Try
            If e.ColumnIndex = xColumnDataType.Index Then
                mRowItem.mDataType = CInt(e.Value)
                ' Changing a row's type also moves its address to follow the previous row's width.
                ' Short, ushort and bit add 1; int, uint and single add 2; double adds 4; unknown
                ' types add 2. For example, a previous Double row at address 10 puts this row at
                ' 14. The first row keeps its address.
                If e.RowIndex > 0 Then
                    Select Case _modbusConfigSubset(e.RowIndex - 1).mDataType
                        Case DalnoLix.Entity.EMModubsDataType.short, DalnoLix.Entity.EMModubsDataType.ushort
                            _modbusConfigSubset(e.RowIndex).mValueAddress = _modbusConfigSubset(e.RowIndex - 1).mValueAddress + 1
                        Case DalnoLix.Entity.EMModubsDataType.int, DalnoLix.Entity.EMModubsDataType.uint
                            _modbusConfigSubset(e.RowIndex).mValueAddress = _modbusConfigSubset(e.RowIndex - 1).mValueAddress + 2
                        Case DalnoLix.Entity.EMModubsDataType.single, DalnoLix.Entity.EMModubsDataType.singleSwapped
                            _modbusConfigSubset(e.RowIndex).mValueAddress = _modbusConfigSubset(e.RowIndex - 1).mValueAddress + 2
                        Case DalnoLix.Entity.EMModubsDataType.bit
                            _modbusConfigSubset(e.RowIndex).mValueAddress = _modbusConfigSubset(e.RowIndex - 1).mValueAddress + 1
                        Case DalnoLix.Entity.EMModubsDataType.double, DalnoLix.Entity.EMModubsDataType.DoubleSwapped
                            _modbusConfigSubset(e.RowIndex).mValueAddress = _modbusConfigSubset(e.RowIndex - 1).mValueAddress + 4
                        Case Else
                            _modbusConfigSubset(e.RowIndex).mValueAddress = _modbusConfigSubset(e.RowIndex - 1).mValueAddress + 2
                    End Select
                End If
                ' Limits are filled from the new type only when they are empty. A row that already
                ' has limits keeps them after a type change.
                If Not mRowItem.fMin.HasValue Then
                    mRowItem.fMin = getDefaultMinValue(mRowItem.mDataType)
                End If
                If Not mRowItem.fMax.HasValue Then
                    mRowItem.fMax = getDefaultMaxValue(mRowItem.mDataType)
                End If
            ElseIf e.ColumnIndex = xColumnFunction.Index Then
                mRowItem.mModbusFunction = e.Value
            ElseIf e.ColumnIndex = xColumnModbusField.Index Then
                mRowItem.mModbusField = e.Value
            ElseIf e.ColumnIndex = xColumnExtend.Index Then
                mRowItem.fExtendGID = e.Value
            ElseIf e.ColumnIndex = xColumnObjGID.Index Then
                mRowItem.mObjGID = e.Value
            ElseIf e.ColumnIndex = xColumnPrecision.Index Then
                '数据类型为浮点时，不允许设精度,按1计算
                If mRowItem.mDataType = 32 OrElse
                     mRowItem.mDataType = 16 OrElse
                     mRowItem.mDataType = 128 OrElse
                     mRowItem.mDataType = 256 Then
                    ' For float-coded types any precision entered is replaced by 1, matching the
                    ' value CellValueNeeded shows.
                    mRowItem.mPrecision = 1
                Else
                    mRowItem.mPrecision = e.Value
                End If
            ElseIf e.ColumnIndex = xColumnMin.Index Then
                Dim mDefaultMinValue = getDefaultMinValue(mRowItem.mDataType)
                ' Entered limits are clamped to the range of the type. On an Int16 row, a minimum
                ' of -40000 becomes -32768; on a bit row, a maximum of 5 becomes 1.
                mRowItem.fMin = Math.Max(Convert.ToDouble(e.Value), mDefaultMinValue)
            ElseIf e.ColumnIndex = xColumnMax.Index Then
                Dim mDefaultMaxValue = getDefaultMaxValue(mRowItem.mDataType)
                mRowItem.fMax = Math.Min(Convert.ToDouble(e.Value), mDefaultMaxValue)
            ElseIf e.ColumnIndex = xColumnRemark.Index Then
                mRowItem.mRemark = e.Value
            ElseIf e.ColumnIndex = xColumnUnitAdjust.Index Then
                mRowItem.mUnitAdjust = e.Value
            ElseIf e.ColumnIndex = xColumnValueAddress.Index Then
                mRowItem.mValueAddress = e.Value
            ElseIf e.ColumnIndex = xColumnOffset.Index Then
                mRowItem.mOffset = e.Value
            ElseIf e.ColumnIndex = xColumnPriority.Index Then
                ' Priority has a floor of 1: entering 0 or -3 stores 1.
                mRowItem.mPriority = Math.Max(1, CInt(e.Value))
            End If
            ' After any column edit, the row's command and repeat settings are re-synced from the
            ' attribute of its current field. A field that is not in the map keeps its old
            ' settings.
            If _FieldNameCommand.ContainsKey(mRowItem.mModbusField) Then
                Dim mGda = _FieldNameCommand(mRowItem.mModbusField)
                mRowItem.fExecuteCommand = mGda.mExecuteCommand
                mRowItem.mRepeat = mGda.mRepeat
                mRowItem.mRepeatIncrement = mGda.mRepeatIncrement
                mRowItem.mRepeatNumber = mGda.mRepeatNumber

            End If

        Catch ex As Exception
            ' A conversion failure is logged rather than shown. The Finally block still closes the
            ' edit.
            mBase.mDebugLog.writerError(Me, ex)
        Finally
            mRowItem.autoSetChangedInEdit()
            mRowItem.endEdit(True)
        End Try
        mRowItem = Nothing
        checkControl()
    End Sub
    ''' <summary>
    ''' Lower limit of each register type, returned as a Double. For double types this is
    ''' Double.MinValue, the most negative double. An unlisted type returns 0.
    ''' </summary>
    Private Function getDefaultMinValue(ByVal pDataType As DalnoLix.Entity.EMModubsDataType) As Double
        Select Case pDataType
            Case DalnoLix.Entity.EMModubsDataType.bit
                Return 0
            Case DalnoLix.Entity.EMModubsDataType.double, DalnoLix.Entity.EMModubsDataType.DoubleSwapped
                Return Double.MinValue
            Case DalnoLix.Entity.EMModubsDataType.short
                Return Short.MinValue
            Case DalnoLix.Entity.EMModubsDataType.int
                Return Integer.MinValue
            Case DalnoLix.Entity.EMModubsDataType.single, DalnoLix.Entity.EMModubsDataType.singleSwapped
                Return Single.MinValue
            Case DalnoLix.Entity.EMModubsDataType.ushort
                Return UInt16.MinValue
            Case DalnoLix.Entity.EMModubsDataType.uint
                Return UInt32.MinValue
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Upper limit of each register type. Bit returns 1, and an unlisted type returns
    ''' Double.MaxValue.
    ''' </summary>
    Private Function getDefaultMaxValue(ByVal pDataType As DalnoLix.Entity.EMModubsDataType) As Double
        Select Case pDataType
            Case DalnoLix.Entity.EMModubsDataType.bit
                Return 1
            Case DalnoLix.Entity.EMModubsDataType.double, DalnoLix.Entity.EMModubsDataType.DoubleSwapped
                Return Double.MaxValue
            Case DalnoLix.Entity.EMModubsDataType.short
                Return Short.MaxValue
            Case DalnoLix.Entity.EMModubsDataType.int
                Return Integer.MaxValue
            Case DalnoLix.Entity.EMModubsDataType.single, DalnoLix.Entity.EMModubsDataType.singleSwapped
                Return Single.MaxValue
            Case DalnoLix.Entity.EMModubsDataType.ushort
                Return UInt16.MaxValue
            Case DalnoLix.Entity.EMModubsDataType.uint
                Return UInt32.MaxValue
        End Select
        Return Double.MaxValue
    End Function
    ''' <summary>
    ''' Disables Save and Delete and then re-enables them from the current state. Delete needs a
    ''' current grid row. Save needs either unsubmitted changes in _modbusConfig or a dirty current
    ''' row. Gauge type 64 also hides the three pressure and density options.
    ''' </summary>
    Private Function checkControl() As Boolean
        xSave.Enabled = False
        xDeleItem.Enabled = False
        If _gaugeBase.fGaugeType = 64 Then
            xAutoPressureToDensity.Visible = False
            xConfig.Visible = False
            xP2AsAirPressure.Visible = False
        End If
        If xDataGridView.CurrentRow IsNot Nothing Then
            xDeleItem.Enabled = True
        End If
        If _modbusConfig.submitRequird() OrElse xDataGridView.IsCurrentRowDirty Then
            xSave.Enabled = True
        End If
    End Function

    ''' <summary>
    ''' Pending template for the grid's new-row line. It is built in NewRowNeeded and moved into
    ''' both lists by UserAddedRow.
    ''' </summary>
    Dim _InitData As ModbusItem = Nothing
    ''' <summary>
    ''' 用于新增目的
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridViewX1_NewRowNeeded(sender As Object, e As DataGridViewRowEventArgs) Handles xDataGridView.NewRowNeeded
        ' With existing rows, the template clones the last row of the current slice and adds 1 to
        ' its address, whatever its width: a last row at address 20 gives 21. With an empty slice
        ' it builds an Int16 row at address 1 with the full Int16 range. That path needs
        ' _fieldList to hold at least one field.
        Dim mTemplate As ModbusItem
        If _modbusConfigSubset.Count > 0 Then
            mTemplate = CType(_modbusConfigSubset(_modbusConfigSubset.Count - 1).Clone, ModbusItem)

            mTemplate.mValueAddress += 1
        Else
            mTemplate = New ModbusItem
            With mTemplate
                .mDataType = DalnoLix.Entity.EMModubsDataType.short
                .mLastUser = mBase.mUserName
                .mModbusField = _fieldList(0).mValue
                Dim mFunction As Lorvinix.ShareModule.ValueObject(Of EMModbusFunction) = xFunction.SelectedItem
                ' Value 0 is the "所有" filter entry, so a new row on the unfiltered view defaults
                ' to read input register.
                If mFunction.mValue = 0 Then
                    .mModbusFunction = EMModbusFunction.readInputRegister
                Else
                    .mModbusFunction = mFunction.mValue
                End If
                .mObjGID = mObjGID
                .mPrecision = 1
                .mOffset = 0
                .fMin = Short.MinValue
                .fMax = Short.MaxValue
                .mRemark = ""
                .mUnitAdjust = 1
                .mPriority = 1
                .mLastTime = Date.Now
                .mValueAddress = 1
            End With
        End If
        ' Each template gets a fresh GID and the Detached row state. showListByFunction removes
        ' Detached items from _modbusConfig when it rebuilds the slice.
        mTemplate.fGID = Guid.NewGuid
        mTemplate.mRowState = DataRowState.Detached
        _InitData = mTemplate
        checkControl()
    End Sub

    ''' <summary>
    ''' Commits the template by appending it to both the slice and the full list, so later reads and
    ''' saves see it. _InitData is cleared so the next new row builds a fresh template.
    ''' </summary>
    Private Sub xDataGridView_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles xDataGridView.UserAddedRow
        If mHalt Then Exit Sub
        If _modbusConfigSubset IsNot Nothing AndAlso _modbusConfig IsNot Nothing AndAlso _InitData IsNot Nothing Then
            _modbusConfigSubset.Add(_InitData)
            _modbusConfig.Add(_InitData)
            _InitData = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Commits the in-progress cell first, as FormClosing does. It then submits the whole
    ''' _modbusConfig, not just the visible slice, and only when changes are pending.
    ''' </summary>
    Private Sub xSave_Click(sender As Object, e As EventArgs) Handles xSave.Click
        If xDataGridView.IsCurrentRowDirty Then
            xDataGridView.EndEdit()
            '编辑模式的结束 多种方法
            xFunction.Focus()
        End If
        If _modbusConfig.submitRequird() Then
            Using daModbus As New TM_ModbusRequestDA
                daModbus.submit(_modbusConfig, "")
            End Using

        End If
        mChanged = True
        checkControl()
    End Sub

    Private Sub xClose_Click(sender As Object, e As EventArgs) Handles xClose.Click
        ' Closing still passes through FormClosing, which prompts if anything is unsaved.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Collects the items of the selected rows first and removes them afterwards; removing inside
    ''' the first loop would shift the indexes still to be read. A selected new-row line has an
    ''' index equal to the subset count and is skipped.
    ''' </summary>
    Private Sub xDeleItem_Click(sender As Object, e As EventArgs) Handles xDeleItem.Click
        If xDataGridView.CurrentRow IsNot Nothing Then
            Dim mItems As New List(Of ModbusItem)
            For Each mRow As DataGridViewRow In xDataGridView.SelectedRows
                If _modbusConfigSubset.Count > mRow.Index Then
                    mItems.Add(_modbusConfigSubset(mRow.Index))
                End If
            Next
            For Each mItem In mItems
                _modbusConfigSubset.Remove(mItem)
                _modbusConfig.Remove(mItem)
                mChanged = True
            Next
            ' The extra row keeps the new-row line below the data rows.
            xDataGridView.RowCount = _modbusConfigSubset.Count + 1
            xDataGridView.Refresh()
            checkControl()
        End If
    End Sub

    Private Sub xDataGridView_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.CellClick
        checkControl()
    End Sub

    ''' <summary>
    ''' Before load completes, this only mirrors the checkbox onto xConfig's enabled state, so the
    ''' initial assignment in run does not count as a change. After load, it writes the flag to the
    ''' gauge config inside an edit block.
    ''' </summary>
    Private Sub xAutoPressureToDensity_CheckedChanged(sender As Object, e As CheckBoxChangeEventArgs) Handles xAutoPressureToDensity.CheckedChanged
        If Not mLoaded Then
            xConfig.Enabled = xAutoPressureToDensity.Checked
            Exit Sub
        End If
        mGaugeConfig.beginEdit()
        Try
            mGaugeConfig.mAutoPressureToDensity = xAutoPressureToDensity.Checked
        Finally
            mGaugeConfig.endEdit(True)
        End Try

        mChanged = True
        xConfig.Enabled = xAutoPressureToDensity.Checked
    End Sub

    ''' <summary>
    ''' The calculator dialog edits the same mGaugeConfig instance. The extended properties are
    ''' saved only when it returns OK.
    ''' </summary>
    Private Sub xConfig_Click(sender As Object, e As EventArgs) Handles xConfig.Click
        Dim mDlg As New DlgMyHIMSCalculatorConfig With {
            .mGaugeConfig = mGaugeConfig}
        If mDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mGaugeExtendProperty.save(Nothing)
            checkControl()
        End If
        mDlg.Dispose()
    End Sub


    Private Sub xFunction_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xFunction.SelectedIndexChanged
        If xFunction.SelectedItem IsNot Nothing Then
            Dim mValueObject As Lorvinix.ShareModule.ValueObject(Of EMModbusFunction) = CType(xFunction.SelectedItem, Lorvinix.ShareModule.ValueObject(Of EMModbusFunction))
            showListByFunction(mValueObject.mValue)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the visible slice from _modbusConfig. When the old slice had rows, it first removes
    ''' any Detached items from the full list. Before load completes, only the lists change;
    ''' RowCount is left to run.
    ''' </summary>
    Private Sub showListByFunction(ByVal pFunction As EMModbusFunction)
        If _modbusConfigSubset IsNot Nothing AndAlso _modbusConfigSubset.Count > 0 Then
            _modbusConfig.RemoveAll(Function(p) p.mRowState = DataRowState.Detached)

        End If
        If pFunction = EMModbusFunction.all Then
            ' EMModbusFunction.all shows every row; any other value keeps only the rows with that
            ' function.
            _modbusConfigSubset = New DBArmor.DBList(Of ModbusItem)(_modbusConfig)
        Else
            _modbusConfigSubset = New DBArmor.DBList(Of ModbusItem)(_modbusConfig.Where(Function(p1) p1.mModbusFunction = pFunction))
        End If
        If mLoaded Then
            If _modbusConfigSubset IsNot Nothing Then
                ' One row more than the slice, for the new-row line.
                xDataGridView.RowCount = _modbusConfigSubset.Count + 1

            Else
                xDataGridView.RowCount = 1

            End If
            Me.xDataGridView.Refresh()
        End If

    End Sub

    Public Sub bindEvent()

    End Sub

    Public Sub breakEvent()

    End Sub

    ''' <summary>
    ''' Sets mHalt before anything else, so grid events raised while the form is torn down return at
    ''' once. It then empties and drops both address lists and the extend data source. Once the form
    ''' is disposed, it returns right after setting mHalt.
    ''' </summary>
    Public Sub disposeMe()
        mHalt = True
        If IsDisposed Then Exit Sub
        breakEvent()
        If _modbusConfigSubset IsNot Nothing Then
            _modbusConfigSubset.Clear()
            _modbusConfigSubset = Nothing
        End If
        If _modbusConfig IsNot Nothing Then
            _modbusConfig.Clear()
            _modbusConfig = Nothing
        End If
        If _xColumnExtendDS IsNot Nothing AndAlso _xColumnExtendDS.Count > 0 Then
            _xColumnExtendDS.Clear()
        End If
        _xColumnExtendDS = Nothing
    End Sub

    ''' <summary>
    ''' Order matters. Extend controllers must be found before loadData so the extend column has its
    ''' data source. The address rows must be loaded before bindDataSource sets the filter. Row
    ''' count and the checkboxes are set while mLoaded is still False.
    ''' </summary>
    Public Sub run()
        searchExtendObject()
        loadData()
        bindDataSource()

        mGaugeExtendProperty = New GaugeExtendProperty(mGaugeConfig.fGID)
        mGaugeExtendProperty.load()
        ' An empty slice leaves RowCount untouched here.
        If _modbusConfigSubset IsNot Nothing AndAlso _modbusConfigSubset.Count > 0 Then
            xDataGridView.RowCount = _modbusConfigSubset.Count + 1
        End If
        xAutoPressureToDensity.Checked = mGaugeConfig.mAutoPressureToDensity
        xP2AsAirPressure.Checked = mGaugeConfig.p2AsAirPressure
        bindEvent()
        checkControl()
        ' The LTD save button is hidden here, so xSaveAsDefaultLTD_Click runs only if other code
        ' shows it again.
        xSaveAsDefaultLTD.Visible = False
        loadDefaultTypeList()
    End Sub

    ''' <summary>
    ''' Copies every row of the full list, not just the visible slice, into default rows tagged
    ''' "LTD". In one transaction it deletes the existing LTD rows and inserts the new set, then
    ''' writes a user log entry.
    ''' </summary>
    Private Sub xSaveAsDefaultLTD_Click(sender As Object, e As EventArgs) Handles xSaveAsDefaultLTD.Click
        If _modbusConfig Is Nothing OrElse _modbusConfig.Count = 0 Then
            MsgBox("当前没有配置地址表，无法保存为默认地址表", MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End If
        If MsgBox($"确实要将当前配置存为{_LTDDefaultType}的默认地址表吗？{vbCrLf}原有的LTD默认配置表将被覆盖,请慎重操作。", MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.No Then Exit Sub
        Dim mList As New List(Of ModbusItemDefault)
        For Each mRow In _modbusConfig
            Dim mRowDefault As New ModbusItemDefault
            mRowDefault.cloneFrom(mRow)
            mRowDefault.mDefaultType = _LTDDefaultType
            mList.Add(mRowDefault)
        Next
        If mList.Count > 0 Then
            Using mDa As New ModbusItemDefaultDA
                mDa.beginTran()
                mDa.mCondition.mDefaultType = _LTDDefaultType
                mDa.mFunctions.deleteByCondition("mDefaultType")
                mDa.insertAllAndSubmit(mList)
                mDa.commitTran()
                mBase.mAppLog.addUserLog(EMLogType.sysConfig,
                               mModuleMain.getExtendKey, "修改了LTD默认配置表")

            End Using
        End If
    End Sub

    ''' <summary>
    ''' Click handler for the menu items built by loadDefaultTypeList; each item's Tag carries a
    ''' default row of one type. On confirmation it replaces the whole address table with copies of
    ''' that type's rows. Nothing is written until Save.
    ''' </summary>
    Private Sub xLoadFromDefault_Click(sender As Object, e As EventArgs)
        If Not TypeOf (sender) Is ButtonItem Then Exit Sub
        Dim mButtonItem = CType(sender, ButtonItem)
        If mButtonItem.Tag Is Nothing Then Exit Sub
        Dim mDefault As ModbusItemDefault = CType(mButtonItem.Tag, ModbusItemDefault)
        If MsgBox($"确实要导入{mDefault.mDefaultType}的地址表吗？当前配置表将会清除!", MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.No Then Exit Sub
        '导入地址
        Using mDA As New ModbusItemDefaultDA
            mDA.mCondition.mDefaultType = mDefault.mDefaultType
            Dim mList = mDA.mFunctions.getListByCondition("mDefaultType")
            ' When no rows exist for the type, the current table is left untouched.
            If mList.Count = 0 Then
                MsgBox($"默认的{_LTDDefaultType}地址表不存在，本操作取消,保留原有地址表!", MsgBoxStyle.YesNo, mBase.appTitle)
                Exit Sub
            End If
            _modbusConfig.RemoveAll()
            For Each mSingle As ModbusItem In mList
                Dim mItemNew =
                    CType(mSingle.Clone(), ModbusItem)
                ' Each imported row gets a fresh GID, is re-owned by this gauge and is marked for
                ' insert, so Save stores new rows instead of touching the stored defaults.
                mItemNew.fGID = Guid.NewGuid
                mItemNew.mObjGID = mObjGID
                mItemNew.setInsert(True)
                _modbusConfig.Add(mItemNew)
            Next
            _modbusConfig.Sort()
            ' Reapplies the current filter so the grid shows the imported rows.
            If xFunction.SelectedItem IsNot Nothing Then
                Dim mValueObject As Lorvinix.ShareModule.ValueObject(Of EMModbusFunction) = CType(xFunction.SelectedItem, Lorvinix.ShareModule.ValueObject(Of EMModbusFunction))
                showListByFunction(mValueObject.mValue)
            End If
            checkControl()

        End Using
    End Sub

    ''' <summary>
    ''' Saves the full table as a named default. The name comes from an input box; an empty or
    ''' cancelled entry stops, and "LTD" in any letter case is refused. An existing set with the
    ''' same name is deleted and replaced in one transaction.
    ''' </summary>
    Private Sub xSaveAsDefault_Click(sender As Object, e As EventArgs) Handles xSaveAsDefault.Click
        If _modbusConfig Is Nothing OrElse _modbusConfig.Count = 0 Then
            MsgBox("当前没有配置地址表，无法保存为默认地址表", MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End If
        Dim mDefaultType As String = ""
        Using mFrm As New FMTopInputbox
            mFrm.mCaption = "请输入要保存的默认配置名称"
            If mFrm.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            mDefaultType = mFrm.mResult
            If String.IsNullOrEmpty(mDefaultType) Then Exit Sub
        End Using
        If String.Compare(mDefaultType, _LTDDefaultType, True) = 0 Then
            MsgBox($"{_LTDDefaultType}是保留关键字，请修改使用别的保存关键字。", MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End If
        If MsgBox($"确实要将当前配置存为名称为{mDefaultType}的默认地址表吗？点击确定后，如有同名的默认配置表，则原有的同名默认配置表将被清除。", MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.No Then Exit Sub
        Dim mList As New List(Of ModbusItemDefault)
        For Each mRow In _modbusConfig
            Dim mRowDefault As New ModbusItemDefault
            mRowDefault.cloneFrom(mRow)
            mRowDefault.mDefaultType = mDefaultType
            mList.Add(mRowDefault)
        Next
        If mList.Count > 0 Then
            Using mDa As New ModbusItemDefaultDA
                mDa.beginTran()
                mDa.mCondition.mDefaultType = mDefaultType
                mDa.mFunctions.deleteByCondition("mDefaultType")
                mDa.insertAllAndSubmit(mList)
                mDa.commitTran()
                mBase.mAppLog.addUserLog(EMLogType.sysConfig,
                               mModuleMain.getExtendKey, $"保存了名称为{mDefaultType}的默认配置表")

            End Using
            ' Rebuilds the import menu so the new name appears at once.
            loadDefaultTypeList()
        End If
    End Sub


    ''' <summary>
    ''' Builds one import menu item for each distinct default type except LTD. The item's Tag holds
    ''' the row and its Click goes to xLoadFromDefault_Click. Clearing the sub-items first prevents
    ''' duplicates when this is called again after a save.
    ''' </summary>
    Private Sub loadDefaultTypeList()
        xLoadFromDefault.SubItems.Clear()
        Using mDa As New ModbusItemDefaultDA
            mDa.mDBAgent.setSelectPrefix(EMSqlPrefix.Distinct)
            Dim mListDefault = mDa.mFunctions.getAllList("DefaultTypeSubset")
            For Each mRow In mListDefault
                If String.Compare(mRow.mDefaultType, _LTDDefaultType, True) <> 0 Then
                    Dim mItem As New ButtonItem(mRow.fGID.ToString, mRow.mDefaultType)
                    mItem.Tag = mRow
                    AddHandler mItem.Click, AddressOf xLoadFromDefault_Click
                    xLoadFromDefault.SubItems.Add(mItem)
                End If
            Next

        End Using

    End Sub

    ''' <summary>
    ''' Grid conversion or display errors are logged with their row and column. A warning is shown
    ''' for 5000 ms.
    ''' </summary>
    Private Sub xDataGridView_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles xDataGridView.DataError
        mBase.mDebugLog.writerError(sender, e.Exception, $"发生错误行:{e.RowIndex},列：{e.ColumnIndex}")
        showMessage($"表格发生错误:{e.Exception.Message}{vbCrLf}请重新打开尝试，如重新尝试仍然有问题，请联系并发送错误日志给系统服务商!", EMMessageStatus.warn, EMGlobalMessageShowLocation.FeedBackArea, 5000)
    End Sub

    ''' <summary>
    ''' Ignores changes made before load completes, so run's initial assignment is not treated as a
    ''' user change. After load, it writes the flag to the gauge config inside an edit block.
    ''' </summary>
    Private Sub xP2AsAirPressure_CheckedChanged(sender As Object, e As CheckBoxChangeEventArgs) Handles xP2AsAirPressure.CheckedChanged
        If Not mLoaded Then Exit Sub
        mGaugeConfig.beginEdit()
        Try
            mGaugeConfig.p2AsAirPressure = xP2AsAirPressure.Checked

        Finally
            mGaugeConfig.endEdit(True)
        End Try
        mChanged = True
    End Sub

    Private Sub xMoreOption_Click(sender As Object, e As EventArgs) Handles xMoreOption.Click

    End Sub

End Class
