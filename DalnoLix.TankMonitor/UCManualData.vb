' Shows, in a grid, each property of a tank's or gauge's data entity that reflection finds marked
' as manually settable, and writes the user's manual values back through each property's status
' manager. run hides the overtime column for the reduced edition and then calls loadData, which
' picks loadTank or loadGauge from mBindType and builds one row per property with a six-item Tag
' list that saveData later reads by index. saveData walks the rows and sets or removes manual
' values, logging only when a field enters or leaves manual mode. For tanks, saveData can copy
' each change onto every gauge attached to the tank through the reflection helpers. Editor and
' checkbox changes raise changed so the host knows there is unsaved input.
Imports DalnoLix.Entity
Imports DevComponents.DotNetBar.SuperGrid
Imports Lorvinix.DBProxy
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201

''' <summary>
''' The host sets mBindType and the matching id, then calls run; mLoaded becomes True separately, on
''' the control's Load event.
''' </summary>
Public Class UCManualData
    Implements DalnoLix.IFormPart


#Region "使用此控件的属性"
    ''' <summary>
    ''' Chooses which loader and which branch of saveData run; only tank and gauge are acted on, and
    ''' any other value leaves the grid unfilled.
    ''' </summary>
    Public Property mBindType As DalnoLix.Entity.EMObjectType       '绑定的物体类型
    ''' <summary>
    ''' Read by loadTank and by both gauge propagation helpers; must be set before run.
    ''' </summary>
    Public Property mTankGID As Guid                '绑定的物体
    ''' <summary>
    ''' Read only by loadGauge; must be set before run when binding a gauge.
    ''' </summary>
    Public Property mGaugeID As Guid               '绑定的液位计
#End Region

#Region "操作数据的对象"
    ''' <summary>
    ''' Filled by loadTank; its fTankGID selects the live tank in saveData, and its value-changed
    ''' event is raised once after any successful tank change.
    ''' </summary>
    Private _TankData As TankData                   '液位罐
    ''' <summary>
    ''' Filled by loadGauge; plays the same role as _TankData for the gauge branch of saveData.
    ''' </summary>
    Private _GaugeData As GaugeData                 '液位计
#End Region

#Region "事件"
    ''' <summary>
    ''' Raised when a checkbox is ticked and confirmed, when a field that is currently manual is
    ''' unticked, or when a value or overtime editor changes.
    ''' </summary>
    Public Event changed As EventHandler Implements DalnoLix.IFormPart.changed
#End Region

#Region "接口实现"
#Region "实现IFormPart"
    ''' <summary>是否初始化完成</summary>
    Property mLoaded As Boolean Implements DalnoLix.IFormPart.mLoaded

    ''' <summary>检查组件是否可以保存了</summary>
    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean Implements DalnoLix.IFormPart.checkReady
        ' Always reports ready; the editor min/max limits set in xSuperGrid_BeginEdit are the only
        ' input check.
        Return True
    End Function

    ''' <summary>载入数据</summary>
    Public Sub loadData() Implements DalnoLix.IFormPart.loadData
        ' Any bind type other than tank or gauge loads nothing.
        If Me.mBindType = DalnoLix.Entity.EMObjectType.tank Then
            loadTank()
        ElseIf Me.mBindType = DalnoLix.Entity.EMObjectType.gauge Then
            loadGauge()
        End If
    End Sub

    ''' <summary>保存数据</summary>
    ''' <param name="pSaveToStorage">指示是否保存到数据库中</param>
    Public Sub saveData(pSaveToStorage As Boolean) Implements DalnoLix.IFormPart.saveData
        ' Nothing was loaded, so there are no rows to save.
        If _TankData Is Nothing AndAlso _GaugeData Is Nothing Then Exit Sub
        ' The entity whose change event fires once at the end; it is chosen from the bind type,
        ' not from which data field is filled.
        Dim _eb As DBArmor.EntityBase
        If Me.mBindType = DalnoLix.Entity.EMObjectType.gauge Then
            _eb = Me._GaugeData
        Else
            _eb = Me._TankData
        End If

        ' Set by any successful set or remove, so one value-changed event covers all rows; it is
        ' checked in Finally, so it fires even if a later row throws.
        Dim _create As Boolean = False
        Try
            Dim xRows As GridPanel = xSuperGrid.PrimaryGrid

            '如果列表正在编辑状态
            If xSuperGrid.ActiveEditor IsNot Nothing AndAlso
               xSuperGrid.ActiveEditor.EditorValueChanged Then
                ' Commits the value still sitting in the open editor so the loop below reads it,
                ' and DoEvents lets the grid process that commit first.
                xSuperGrid.ActiveEditor.EditorCell.EndEdit()
                Application.DoEvents()
            End If

            ' Each row follows the loaders' fixed layout: Tag 0 manual-enable attribute, 1 status
            ' attribute, 2 unit attribute, 3 display name, 4 status manager, 5 PropertyInfo; cells
            ' 1 enable, 2 value, 3 unit, 4 overtime.
            For Each _xRow As GridRow In xRows.Rows
                Dim _ltag As ArrayList = _xRow.Tag
                Dim _xEnableCell As GridCell = _xRow.Cells(1)
                Dim _xValueCell As GridCell = _xRow.Cells(2)
                Dim _xOvertimeCell As GridCell = _xRow.Cells(4)

                Dim _manualEnable As DalnoLix.Entity.ATManualEnableAttribute = _ltag(0)
                Dim _GaugeAttrClass As DalnoLix.Entity.ATUnitAttribute = _ltag(2)
                Dim _DisplayNameAttr As System.ComponentModel.DisplayNameAttribute = _ltag(3)
                Dim _manageData As DalnoLix.ShareModule.DataStatusManage = _ltag(4)
                Dim _manageField As System.Reflection.PropertyInfo = _ltag(5)

                ' Stays Nothing unless this row is a tank's fLevel, so the Finally below resumes
                ' only a calculator that was suspended here.
                Dim _TankInner As TankBase = Nothing
                Try
                    '停止液位流量计算
                    If _manageField.Name = "fLevel" AndAlso
                       Me.mBindType = DalnoLix.Entity.EMObjectType.tank Then
                        _TankInner = MyHub.mModuleMain.mTankFarm.getTank(Me.mTankGID)
                        If _TankInner IsNot Nothing AndAlso _TankInner.mFlowCalculator IsNot Nothing Then
                            ' The suspension lasts for this one row; comeback in the inner Finally
                            ' runs even if setting the value throws.
                            _TankInner.mFlowCalculator.suspend()
                        End If
                    End If

                    Dim _mValueGauge As IGaugeDataReceiver
                    If Convert.ToBoolean(_xEnableCell.Value) Then '如果选中,说明设置手工值
                        ' The grid shows the value in UI units, so it is converted to the unit
                        ' class's default unit before storing, and the log text uses the default
                        ' unit text to match.
                        Dim _value As Double = MyHub.mModuleMain.mUnitManager.changeUIToDefaultByClass(_GaugeAttrClass.mUnitClass, Convert.ToDecimal(_xValueCell.Value))
                        ' Overtime minutes as entered in the cell; the cell's hint text gives 0 as
                        ' the no-timeout value.
                        Dim _overTime As Integer = CInt(_xOvertimeCell.Value)
                        If MyHub.mBase.mSNControler.lessProfessional Then _overTime = 0 '精简专业版没有超时

                        '更新数据
                        If Me.mBindType = DalnoLix.Entity.EMObjectType.tank Then
                            ' The live tank is looked up by the entity's own fTankGID and handed
                            ' to setManualValue together with the entity and the property.
                            _mValueGauge = MyHub.mModuleMain.mTankFarm.getTank(Me._TankData.fTankGID)
                            ' Logs only on the switch into manual mode; saving again a field that
                            ' is already manual changes the value without a log entry.
                            If _manageData.notContainStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then
                                MyHub.mBase.mAppLog.addUserLog(EMLogType.eTankAction, MyHub.mModuleMain.getExtendKey,
                                               String.Format(My.Resources.Resources.rsLogTankInputManualData,
                                                             _DisplayNameAttr.DisplayName,
                                                             _value,
                                                             MyHub.mModuleMain.mUnitManager.getDefaultUnitText(_GaugeAttrClass.mUnitClass, "")))

                            End If
                            ' A non-success result is not reported; it only fails to count toward
                            ' the single change event at the end.
                            If _manageData.setManualValue(_mValueGauge,
                                            _manualEnable.mGaugeValueType, _manageField,
                                            Me._TankData, _value, _overTime, "手工值").mResult = EMSuccessFail.resultSuccess Then
                                _create = True
                            End If

                            '更新液位计的手工输入值
                            If Not MyHub.mModuleMain.mProperty.mEnableGaugeHandValue AndAlso Not _manualEnable.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.eNone Then
                                ' Runs only when the gauge-hand-value option is off and the field
                                ' maps to a gauge value type; every gauge on the tank then gets
                                ' the same value and overtime.
                                Me.raiseManualValueToGauge(Me._TankData.fTankGID, _manualEnable.mGaugeValueType, _value, _overTime)
                            End If

                        ElseIf Me.mBindType = DalnoLix.Entity.EMObjectType.gauge Then
                            ' Same steps as the tank branch, but the receiver is the live gauge
                            ' and nothing is propagated further.
                            _mValueGauge = MyHub.mModuleMain.mTankFarm.getGauge(Me._GaugeData.fGaugeGID)
                            If _manageData.notContainStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then
                                MyHub.mBase.mAppLog.addUserLog(EMLogType.eTankAction, MyHub.mModuleMain.getExtendKey,
                                              String.Format(My.Resources.Resources.rsLogGaugeInputManualData,
                                                             _DisplayNameAttr.DisplayName,
                                                            _value,
                                                            MyHub.mModuleMain.mUnitManager.getDefaultUnitText(_GaugeAttrClass.mUnitClass, "")))
                            End If
                            If _manageData.setManualValue(_mValueGauge,
                                            _manualEnable.mGaugeValueType, _manageField,
                                            Me._GaugeData, _value, _overTime, "手工值").mResult = EMSuccessFail.resultSuccess Then
                                _create = True
                            End If
                        End If
                    Else '取消手工值
                        '更新数据
                        If Me.mBindType = DalnoLix.Entity.EMObjectType.tank Then
                            _mValueGauge = MyHub.mModuleMain.mTankFarm.getTank(Me._TankData.fTankGID)
                            ' Logs only when the field really leaves manual mode; unticking a
                            ' field that was never manual writes no log entry but still calls
                            ' removeManualValue.
                            If _manageData.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then
                                MyHub.mBase.mAppLog.addUserLog(EMLogType.eTankAction, MyHub.mModuleMain.getExtendKey,
                                               String.Format(My.Resources.Resources.rsTankDisableManualValue,
                                                             _DisplayNameAttr.DisplayName))
                            End If
                            If _manageData.removeManualValue(_mValueGauge, _manualEnable.mGaugeValueType, _manageField, Me._TankData).mResult = EMSuccessFail.resultSuccess Then
                                _create = True
                            End If

                            '更新液位计的手工输入值
                            If Not MyHub.mModuleMain.mProperty.mEnableGaugeHandValue AndAlso Not _manualEnable.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.eNone Then
                                ' Mirrors the set path: the tank's gauges lose the manual value
                                ' only under the same option and value-type test.
                                Me.removeManualValueFromGauge(Me._TankData.fTankGID, _manualEnable.mGaugeValueType)
                            End If
                        ElseIf Me.mBindType = DalnoLix.Entity.EMObjectType.gauge Then
                            _mValueGauge = MyHub.mModuleMain.mTankFarm.getGauge(Me._GaugeData.fGaugeGID)
                            If _manageData.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then
                                MyHub.mBase.mAppLog.addUserLog(EMLogType.eTankAction, MyHub.mModuleMain.getExtendKey,
                                               String.Format(My.Resources.Resources.rsTankDisableManualValue,
                                                             _DisplayNameAttr.DisplayName))
                            End If
                            If _manageData.removeManualValue(_mValueGauge, _manualEnable.mGaugeValueType, _manageField, Me._GaugeData).mResult = EMSuccessFail.resultSuccess Then
                                _create = True
                            End If
                        End If
                    End If
                Finally
                    ' Resumes the calculator suspended above for this row, even when the update
                    ' threw.
                    If _TankInner IsNot Nothing AndAlso _TankInner.mFlowCalculator IsNot Nothing Then
                        _TankInner.mFlowCalculator.comeback()
                    End If
                End Try
            Next
        Finally
            If _create Then
                ' One event for the whole save, raised after the loop; if the loop throws, changes
                ' already made are still announced.
                _eb.raiseValueChangedEvent()
            End If
        End Try

    End Sub

    ''' <summary>绑定事件</summary>
    Public Sub bindEvent()
    End Sub

    ''' <summary>卸载事件</summary>
    Public Sub breakEvent()
    End Sub
#End Region

#Region "实现IDisposable"
    ''' <summary>释放资源</summary>
    Sub disposeMe()
        ' Order: unhook events, mark halted, then dispose the grid and drop both entity
        ' references; afterwards loadData cannot run because xSuperGrid is Nothing.
        breakEvent()
        mHalt = True

        If xSuperGrid IsNot Nothing Then xSuperGrid.Dispose() : xSuperGrid = Nothing
        If Not _TankData Is Nothing Then _TankData = Nothing
        If Not _GaugeData Is Nothing Then _GaugeData = Nothing
    End Sub
#End Region

#Region "实现IRunControl"
    ''' <summary>
    ''' Set to True by disposeMe.
    ''' </summary>
    Property mHalt As Boolean

    ''' <summary>单元开始运行</summary>
    ''' <remarks></remarks>
    Public Sub run()
        bindEvent()

        ' The reduced edition hides the overtime column, and saveData also forces overtime to 0,
        ' so a value left in the hidden cell has no effect.
        If MyHub.mBase.mSNControler.lessProfessional Then
            xSuperGrid.PrimaryGrid.Columns("xOvertime").Visible = False
        End If

        ' Loads last, after the column setup, so rows are built against the final column
        ' visibility.
        loadData()
    End Sub
#End Region
#End Region

#Region "载入数据"
    ''' <summary>载入液位罐</summary>
    Private Sub loadTank()
        ' Returns Nothing for an unknown id, in which case the grid keeps its current rows.
        _TankData = MyHub.mModuleMain.mTankFarm.getTankData(Me.mTankGID)
        If Not _TankData Is Nothing Then
            Dim XRows As GridPanel = xSuperGrid.PrimaryGrid
            ' Cleared on each load so that reloading does not duplicate rows.
            XRows.Rows.Clear()

            Dim _Type As Type = GetType(TankData)
            '查找到所有的属性
            Dim _lProperty As System.Reflection.PropertyInfo() = _Type.GetProperties
            ' One row per qualifying property, in the order GetProperties returns them, which .NET
            ' does not guarantee to be declaration order.
            For Each propertyX As System.Reflection.PropertyInfo In _lProperty
                '必须具有这些特性,否则不可能设置手工值
                If propertyX.CanRead AndAlso
                   propertyX.CanWrite AndAlso
                   propertyX.IsDefined(GetType(System.ComponentModel.DisplayNameAttribute), True) AndAlso
                   propertyX.IsDefined(GetType(DalnoLix.Entity.ATManualEnableAttribute), True) AndAlso
                   propertyX.IsDefined(GetType(DalnoLix.ShareModule.ATStatusXValueAttribute), True) AndAlso
                   propertyX.IsDefined(GetType(DalnoLix.Entity.ATUnitAttribute), True) Then
                    ' A failure on one property is logged and skips only that row.
                    Try
                        Dim _ltag As New ArrayList

                        Dim _ManualEnable As DalnoLix.Entity.ATManualEnableAttribute = Attribute.GetCustomAttribute(propertyX, GetType(DalnoLix.Entity.ATManualEnableAttribute))
                        _ltag.Add(_ManualEnable)
                        Dim _mATFliedValue As DalnoLix.ShareModule.ATStatusXValueAttribute = Attribute.GetCustomAttribute(propertyX, GetType(DalnoLix.ShareModule.ATStatusXValueAttribute))
                        ' The status attribute names a public field of TankData holding the
                        ' property's status manager; with no such field the property is skipped
                        ' before any row is built.
                        Dim _managerField As System.Reflection.FieldInfo = _Type.GetField(_mATFliedValue.mStatusXName)
                        If _managerField Is Nothing Then Continue For
                        _ltag.Add(_mATFliedValue)
                        Dim _GaugeAttrClass As DalnoLix.Entity.ATUnitAttribute = Attribute.GetCustomAttribute(propertyX, GetType(DalnoLix.Entity.ATUnitAttribute))
                        _ltag.Add(_GaugeAttrClass)
                        Dim _DisplayNameAttr As System.ComponentModel.DisplayNameAttribute = Attribute.GetCustomAttribute(propertyX, GetType(System.ComponentModel.DisplayNameAttribute))
                        _ltag.Add(_DisplayNameAttr)

                        Dim _GridRow As New GridRow(_DisplayNameAttr.DisplayName)
                        _GridRow.RowHeight = 0
                        _GridRow.Cells(0).Value = _DisplayNameAttr.DisplayName
                        ' Read from _TankData and kept in the Tag at index 4 for saveData and
                        ' checkChanged.
                        Dim _manageData As DalnoLix.ShareModule.DataStatusManage = _managerField.GetValue(_TankData)
                        _ltag.Add(_manageData)

                        '加入是否启用这个手动值
                        Dim _EnableCell As New GridCell
                        ' A disabled field that is still in manual mode is taken out of it here,
                        ' at load time and without logging, and then gets no row.
                        If _manageData.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then
                            _EnableCell.Value = True
                            If _ManualEnable.mManualDisable Then
                                _manageData.removeManualValue(propertyX, _TankData)
                            End If
                        Else
                            _EnableCell.Value = False
                        End If

                        '不能设置手工值的就不累加Cell了
                        If _ManualEnable.mManualDisable Then Continue For

                        ' Hooked after the initial True/False was set, so loading does not trigger
                        ' the confirmation; only later user changes reach checkChanged.
                        AddHandler _EnableCell.PropertyChanged, AddressOf checkChanged
                        _GridRow.Cells.Add(_EnableCell)

                        ' CDbl needs a numeric property value; a non-numeric one throws and is
                        ' logged by the Catch, dropping the row.
                        Dim _value As Double = CDbl(propertyX.GetValue(Me._TankData, Nothing))
                        ' Displayed in UI units, the reverse of the conversion saveData applies
                        ' before storing.
                        Dim _ValueCell As New GridCell(MyHub.mModuleMain.mUnitManager.formatToUIByUnitClass(_GaugeAttrClass.mUnitClass,
                                                                                                       _value, False, -1))
                        _GridRow.Cells.Add(_ValueCell) 'Value
                        Dim _UnitCell As New GridCell(MyHub.mModuleMain.mUnitManager.getUIUnitText(_GaugeAttrClass.mUnitClass, ""))
                        _GridRow.Cells.Add(_UnitCell)  'Unit
                        ' Defaults to the attribute's overtime minutes; when the manager's G is
                        ' positive the cell shows CInt(G / 60), e.g. G = 1800 shows 30 and G = 90
                        ' shows 2 because CInt rounds 1.5 to even.
                        Dim _OvertimeCell As New GridCell(_ManualEnable.mOvertimeMinute)
                        If _manageData.G > 0 Then
                            _OvertimeCell.Value = CInt(_manageData.G / 60)
                        End If
                        _OvertimeCell.InfoText = "0表示永不超时"
                        _GridRow.Cells.Add(_OvertimeCell)  'Overtime
                        ' PropertyInfo is added last so it lands at index 5; saveData and the edit
                        ' handlers depend on the position of every earlier Add.
                        _ltag.Add(propertyX) 'Field
                        _GridRow.Tag = _ltag
                        XRows.Rows.Add(_GridRow)
                    Catch ex As Exception
                        MyHub.mBase.mDebugLog.writerError(Me, ex)
                    End Try
                End If
            Next
        End If
    End Sub

    ''载入液位计
    Private Sub loadGauge()
        ' Builds the same row layout as loadTank, but disabled fields are skipped before anything
        ' else and any manual value they hold is left untouched.
        _GaugeData = MyHub.mModuleMain.mTankFarm.getGaugeData(Me.mGaugeID)
        If _GaugeData IsNot Nothing Then
            Dim XRows As GridPanel = xSuperGrid.PrimaryGrid
            XRows.Rows.Clear()

            Dim _Type As Type = GetType(GaugeData)
            '查找到所有的属性
            Dim _lProperty As System.Reflection.PropertyInfo() = _Type.GetProperties
            For Each propertyX As System.Reflection.PropertyInfo In _lProperty
                '必须具有这些特性,否则不可能设置手工值
                If propertyX.CanRead AndAlso
                   propertyX.CanWrite AndAlso
                   propertyX.IsDefined(GetType(System.ComponentModel.DisplayNameAttribute), True) AndAlso
                   propertyX.IsDefined(GetType(DalnoLix.Entity.ATManualEnableAttribute), True) AndAlso
                   propertyX.IsDefined(GetType(DalnoLix.ShareModule.ATStatusXValueAttribute), True) AndAlso
                   propertyX.IsDefined(GetType(DalnoLix.Entity.ATUnitAttribute), True) Then
                    Try
                        Dim _ltag As New ArrayList

                        Dim _ManualEnable As DalnoLix.Entity.ATManualEnableAttribute = Attribute.GetCustomAttribute(propertyX, GetType(DalnoLix.Entity.ATManualEnableAttribute))
                        ' Unlike the tank loader, no removeManualValue clean-up happens for a
                        ' disabled field.
                        If _ManualEnable.mManualDisable Then
                            Continue For
                        End If
                        _ltag.Add(_ManualEnable)
                        Dim _mATFliedValue As DalnoLix.ShareModule.ATStatusXValueAttribute = Attribute.GetCustomAttribute(propertyX, GetType(DalnoLix.ShareModule.ATStatusXValueAttribute))
                        Dim _managerField As System.Reflection.FieldInfo = _Type.GetField(_mATFliedValue.mStatusXName)
                        If _managerField Is Nothing Then Continue For
                        _ltag.Add(_mATFliedValue)
                        Dim _GaugeAttrClass As DalnoLix.Entity.ATUnitAttribute = Attribute.GetCustomAttribute(propertyX, GetType(DalnoLix.Entity.ATUnitAttribute))
                        _ltag.Add(_GaugeAttrClass)
                        Dim _DisplayNameAttr As System.ComponentModel.DisplayNameAttribute = Attribute.GetCustomAttribute(propertyX, GetType(System.ComponentModel.DisplayNameAttribute))
                        _ltag.Add(_DisplayNameAttr)

                        Dim _GridRow As New GridRow(_DisplayNameAttr.DisplayName)
                        _GridRow.RowHeight = 0
                        _GridRow.Cells(0).Value = _DisplayNameAttr.DisplayName
                        Dim _manageData As DalnoLix.ShareModule.DataStatusManage = _managerField.GetValue(_GaugeData)
                        _ltag.Add(_manageData)
                        Dim _EnableCell As New GridCell
                        If _manageData.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then
                            _EnableCell.Value = True
                        Else
                            _EnableCell.Value = False
                        End If
                        AddHandler _EnableCell.PropertyChanged, AddressOf checkChanged
                        _GridRow.Cells.Add(_EnableCell)

                        Dim _value As Double = Convert.ToDouble(propertyX.GetValue(Me._GaugeData, Nothing))
                        Dim _ValueCell As New GridCell(MyHub.mModuleMain.mUnitManager.formatToUIByUnitClass(_GaugeAttrClass.mUnitClass,
                                                                                                       _value, False, -1))
                        _GridRow.Cells.Add(_ValueCell) 'Value
                        Dim _UnitCell As New GridCell(MyHub.mModuleMain.mUnitManager.getUIUnitText(_GaugeAttrClass.mUnitClass, ""))
                        _GridRow.Cells.Add(_UnitCell)  'Unit
                        Dim _OvertimeCell As New GridCell(_ManualEnable.mOvertimeMinute)
                        ' Same overtime display rule as the tank loader: CInt(G / 60) whenever G
                        ' is positive.
                        If _manageData.G > 0 Then
                            _OvertimeCell.Value = CInt(_manageData.G / 60)
                        End If
                        _OvertimeCell.InfoText = "0表示永不超时"
                        _GridRow.Cells.Add(_OvertimeCell)  'Overtime
                        _ltag.Add(propertyX) 'Field
                        _GridRow.Tag = _ltag
                        XRows.Rows.Add(_GridRow)
                    Catch ex As Exception
                        MyHub.mBase.mDebugLog.writerError(Me, ex)
                    End Try
                End If
            Next
        End If
    End Sub
#End Region

#Region "对液位计的操作"
    ''' <summary>手工输入值传递到液位计上面去</summary>
    ''' <param name="pTankGID">液位罐ID</param>
    ''' <param name="pGaugeValueType">液位罐与液位计关联的属性</param>
    ''' <param name="pNewValue">液位罐设置的手工值</param>
    ''' <param name="pOvertimeMinute">超时设置</param>
    ''' <remarks>一个液位罐可以挂在多组液位计上，所以需要将手工值设置在每组液位计上</remarks>
    Public Sub raiseManualValueToGauge(pTankGID As Guid, pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType, pNewValue As Double, pOvertimeMinute As Integer)
        ' Looks up the tank bound to this control; an unknown tank does nothing, and each attached
        ' gauge's data entity is updated on its own.
        Dim _Tank As TankBase = MyHub.mModuleMain.mTankFarm.getTank(Me.mTankGID)
        If _Tank Is Nothing Then Exit Sub
        Dim _GaugeList As List(Of GaugeBase) = _Tank.getGaugeList
        For Each _gaugeX As GaugeBase In _GaugeList
            ' Each gauge raises its own change event inside the helper, so listeners can see one
            ' event per attached gauge.
            internalSetManualValueToGauge(_gaugeX.mData, pGaugeValueType, pNewValue, pOvertimeMinute)
        Next
    End Sub

    ''' <summary>内部方法,用于传送手工值到液位计上面去</summary>
    ''' <param name="pGaugeData">液位计实体</param>
    ''' <param name="pGaugeValueType">关联属性类型</param>
    ''' <param name="pNewValue">新的手工值</param>
    ''' <param name="pOvertimeMinute">超时时间</param>
    ''' <remarks>不能知道液位计的具体类型，只能通过这个通用的方法来设置液位计的手工值</remarks>
    Private Sub internalSetManualValueToGauge(pGaugeData As GaugeData, pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType, pNewValue As Double, pOvertimeMinute As Integer)
        ' Scans GaugeData's properties for those carrying a GaugeDataAttribute whose value type
        ' matches pGaugeValueType, using the declared GaugeData type rather than pGaugeData's
        ' runtime type.
        Dim _Type As Type = GetType(GaugeData)
        '查找到所有的属性
        Dim _lProperty As System.Reflection.PropertyInfo() = _Type.GetProperties
        Dim _isCreateNewInstance As Boolean = False
        For Each propertyX As System.Reflection.PropertyInfo In _lProperty
            If propertyX.IsDefined(GetType(DalnoLix.Entity.ATManualEnableAttribute), True) AndAlso
               propertyX.IsDefined(GetType(GaugeDataAttribute), True) AndAlso
               propertyX.IsDefined(GetType(DalnoLix.ShareModule.ATStatusXValueAttribute), True) Then
                Dim _attrList() As Attribute = Attribute.GetCustomAttributes(propertyX, GetType(GaugeDataAttribute))
                If _attrList.Length > 0 Then
                    ' A property may carry several GaugeDataAttribute instances; the first
                    ' matching one handles that property.
                    For Each _attrX As GaugeDataAttribute In _attrList
                        If _attrX IsNot Nothing AndAlso _attrX.mValueType = pGaugeValueType Then
                            Dim _mATFliedValue As DalnoLix.ShareModule.ATStatusXValueAttribute = Attribute.GetCustomAttribute(propertyX, GetType(DalnoLix.ShareModule.ATStatusXValueAttribute))
                            Dim _managerField As System.Reflection.FieldInfo = _Type.GetField(_mATFliedValue.mStatusXName)
                            If _managerField Is Nothing Then
                                ' Exit For leaves only the attribute loop; the outer scan
                                ' continues, so every property mapped to the value type is
                                ' visited.
                                Exit For
                            Else
                                Dim _DataManage As DalnoLix.ShareModule.DataStatusManage = _managerField.GetValue(pGaugeData)
                                ' No unit conversion happens here: the value arrives from saveData
                                ' already in the default unit and is passed on as Decimal.
                                If _DataManage.setManualValue(propertyX, pGaugeData, CDec(pNewValue), pOvertimeMinute, "手工值").mResult = EMSuccessFail.resultSuccess Then
                                    _isCreateNewInstance = True
                                End If
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
        Next

        ' Fires at most once per gauge, however many properties changed.
        If _isCreateNewInstance Then
            pGaugeData.raiseValueChangedEvent()
        End If
    End Sub

    ''' <summary>去除手工值</summary>
    ''' <param name="pTankGID">液位罐</param>
    ''' <param name="pGaugeValueType">关联到液位计的字段</param>
    ''' <remarks>消除挂载液位计的手工值</remarks>
    Public Sub removeManualValueFromGauge(pTankGID As Guid, pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType)
        ' Looks up the tank bound to this control and clears the matching manual value on each
        ' attached gauge; an unknown tank does nothing.
        Dim _Tank As TankBase = MyHub.mModuleMain.mTankFarm.getTank(Me.mTankGID)
        If _Tank Is Nothing Then Exit Sub
        Dim _GaugeList As List(Of GaugeBase) = _Tank.getGaugeList
        For Each _gaugeX As GaugeBase In _GaugeList
            internalRemoveManualValueFromGauge(_gaugeX.mData, pGaugeValueType)
        Next
    End Sub

    ''' <summary>将手工值从液位计中去除掉</summary>
    ''' <param name="pGaugeData">液位计实体</param>
    ''' <param name="pGaugeValueType">关联的属性枚举</param>
    ''' <remarks></remarks>
    Private Sub internalRemoveManualValueFromGauge(pGaugeData As GaugeData, pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType)
        ' Uses the same property and attribute matching as internalSetManualValueToGauge, calling
        ' removeManualValue instead, and raises a single event if anything was removed.
        Dim _Type As Type = GetType(GaugeData)
        '查找到所有的属性
        Dim _lProperty As System.Reflection.PropertyInfo() = _Type.GetProperties
        Dim _isCreateNewInstance As Boolean = False
        For Each propertyX As System.Reflection.PropertyInfo In _lProperty
            If propertyX.IsDefined(GetType(DalnoLix.Entity.ATManualEnableAttribute), True) AndAlso
               propertyX.IsDefined(GetType(GaugeDataAttribute), True) AndAlso
               propertyX.IsDefined(GetType(DalnoLix.ShareModule.ATStatusXValueAttribute), True) Then
                Dim _attrList() As Attribute = Attribute.GetCustomAttributes(propertyX, GetType(GaugeDataAttribute))
                If _attrList.Length > 0 Then
                    For Each _attrX As GaugeDataAttribute In _attrList
                        '找到液位计中具有条件的属性
                        If _attrX IsNot Nothing AndAlso _attrX.mValueType = pGaugeValueType Then
                            Dim _mATFliedValue As DalnoLix.ShareModule.ATStatusXValueAttribute = Attribute.GetCustomAttribute(propertyX, GetType(DalnoLix.ShareModule.ATStatusXValueAttribute))
                            Dim _managerField As System.Reflection.FieldInfo = _Type.GetField(_mATFliedValue.mStatusXName)
                            If _managerField Is Nothing Then
                                Exit For
                            Else
                                Dim _DataManage As DalnoLix.ShareModule.DataStatusManage = _managerField.GetValue(pGaugeData)
                                If _DataManage.removeManualValue(propertyX, pGaugeData).mResult = EMSuccessFail.resultSuccess Then
                                    _isCreateNewInstance = True
                                End If
                                ' Leaves only the attribute loop, so later properties with the
                                ' same value type are still processed.
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
        Next

        If _isCreateNewInstance Then
            pGaugeData.raiseValueChangedEvent()
        End If
    End Sub
#End Region

#Region "代码控制列表"
    ''' <summary>在编辑Cell时控制Column中的输入数据</summary>
    Private Sub xSuperGrid_BeginEdit(sender As Object, e As GridEditEventArgs) Handles xSuperGrid.BeginEdit
        ' Cell 1 is the enable checkbox; while it is false, every edit in that row is cancelled,
        ' so value and overtime change only for manual fields.
        Dim _isEditable As Boolean = Convert.ToBoolean(e.GridCell.GridRow.Cells(1).Value)
        If Not _isEditable Then
            e.Cancel = True
            Exit Sub
        End If

        ' Column 2 holds the value; its double editor takes its limits, display format and step
        ' from the row's attributes.
        If e.GridCell.ColumnIndex = 2 Then
            Dim liData As ArrayList = e.GridCell.GridRow.Tag
            Dim _ATManualEnable As DalnoLix.Entity.ATManualEnableAttribute = liData(0)
            If _ATManualEnable Is Nothing Then Exit Sub

            ' CType throws, rather than returning Nothing, when the editor is another type, so the
            ' Nothing check only covers an absent editor.
            Dim _EditControl As GridDoubleInputEditControl = CType(e.EditControl, GridDoubleInputEditControl)
            If _EditControl Is Nothing Then Exit Sub

            If _ATManualEnable.mMaxValue.HasValue Then
                _EditControl.MaxValue = _ATManualEnable.mMaxValue.Value
            End If
            If _ATManualEnable.mMinValue.HasValue Then
                _EditControl.MinValue = _ATManualEnable.mMinValue.Value
            End If
            Dim _GaugeAttrClass As DalnoLix.Entity.ATUnitAttribute = liData(2)
            If _GaugeAttrClass IsNot Nothing Then
                _EditControl.DisplayFormat = MyHub.mModuleMain.mUnitManager.getUIFormat(_GaugeAttrClass.mUnitClass)
            End If

            ' The step is one default unit expressed in UI units, so one spin click changes the
            ' stored value by 1.
            _EditControl.Increment = CDbl(MyHub.mModuleMain.mUnitManager.changeToUIByClass(_GaugeAttrClass.mUnitClass, 1D))
            ' Removing the handler before adding it keeps exactly one subscription when the grid
            ' reuses the same editor control across edits.
            RemoveHandler _EditControl.ValueChanged, AddressOf valueChanged
            AddHandler _EditControl.ValueChanged, AddressOf valueChanged
        ElseIf e.GridCell.ColumnIndex = 4 Then
            '超时时间
            Dim _EditControl As GridIntegerInputEditControl = CType(e.EditControl, GridIntegerInputEditControl)
            If _EditControl Is Nothing Then Exit Sub

            RemoveHandler _EditControl.ValueChanged, AddressOf valueChanged
            AddHandler _EditControl.ValueChanged, AddressOf valueChanged
        End If

    End Sub

    ''' <summary>
    ''' Receives every property change of an enable cell; only changes to Value, compared
    ''' case-insensitively, are acted on.
    ''' </summary>
    Private Sub checkChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        If String.Compare(e.PropertyName, "Value", True) = 0 Then
            Dim _xEnableCell As GridCell = sender
            Dim _ltag As ArrayList = _xEnableCell.GridRow.Tag
            ' Ticking asks for confirmation; answering No sets the cell back to False, which
            ' re-enters this handler through the Else branch.
            If CBool(_xEnableCell.Value) Then
                Dim _DisplayNameAttr As System.ComponentModel.DisplayNameAttribute = _ltag(3)
                If MsgBox(String.Format(My.Resources.Resources.rsCheckSetManualValue, _DisplayNameAttr.DisplayName),
                          MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                    _xEnableCell.Value = False
                Else
                    RaiseEvent changed(Me, EventArgs.Empty)
                End If
            Else
                ' Unticking counts as a change only when the stored data is currently manual; the
                ' No reset above therefore raises nothing for a field that was not manual.
                Dim _manageData As DalnoLix.ShareModule.DataStatusManage = _ltag(4)
                If _manageData.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then
                    RaiseEvent changed(Me, EventArgs.Empty)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by the value and overtime editors, so any value change in either one marks the part
    ''' as changed.
    ''' </summary>
    Private Sub valueChanged(sender As Object, e As EventArgs)
        RaiseEvent changed(Me, EventArgs.Empty)
    End Sub
#End Region

    ''' <summary>
    ''' mLoaded becomes True on the form Load event, whether or not run or loadData has been called
    ''' yet.
    ''' </summary>
    Private Sub UCManualData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.mLoaded = True
    End Sub
End Class
