' Edits the list of values exported over Modbus for tanks and gauges, along with the global export
' switch, the slave address and the data mode. A tree of tanks with their gauges picks the object.
' showData then binds the selectable fields of that object's data class by reflection and fills a
' virtual-mode grid whose rows come from mCurrentViewList, a filtered and sorted copy of
' mConfigList, plus one pending row held in _initData. Grid events push edits into the items and
' check addresses against every other non-deleted item and against the extra addresses that
' repeating items generate in _RepeatValueAddressList. checkControl re-enables buttons after each
' change, and nothing is stored until saveData submits mConfigList and the settings.
Imports DalnoLix.Contracts.Base
Imports Lorvinix.ShareModule
Imports Lorvinix.Contracts.Share
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy.Share
Imports Lorvinix.Contracts.Share.Enumerate
Imports DalnoLix.ShareModule
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.TankMonitor
Imports Lorvinix.Helper

Public Class FrmModbusValueIndex
    Public mModuleType As ExtendModuleEnum = ExtendModuleEnum.TankMonitorFacade
    ''' <summary>
    ''' Every export item loaded by start through _DA.getTMList. Edits, additions and delete marks
    ''' all stay here until saveData submits the list, and every address conflict check searches it.
    ''' </summary>
    Public mConfigList As DBList(Of ETConfigModbusExport)
    ''' <summary>
    ''' Backs the virtual-mode grid: row i shows mCurrentViewList(i), and the row at index Count,
    ''' when adding is allowed, shows _initData instead. Rebuilt by showAllList and
    ''' showListByFunction each time the selected node or function changes.
    ''' </summary>
    Public mCurrentViewList As DBList(Of ETConfigModbusExport)
    Private _DA As DAConfigModbusExport
    ''' <summary>
    ''' Becomes Yes after a successful save or when the communication dialog asks for a restart;
    ''' FormClosed turns it into DialogResult OK, otherwise Cancel.
    ''' </summary>
    Public Property mNeedRestart As YesNoResult = YesNoResult.createUnknown(CStr(Nothing))
    ''' <summary>
    ''' While the grid holds focus, Enter is sent on as a Tab key press, so the user moves to the
    ''' next cell instead of getting the grid's own Enter handling, and the key is reported as
    ''' handled.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If xDataGridView.ContainsFocus AndAlso keyData = Keys.Enter Then
            SendKeys.Send("{Tab}")
            Return True
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function
    ''' <summary>
    ''' One of the conditions checkControl uses to enable Save; saveData resets it to No after a
    ''' successful save.
    ''' </summary>
    Private _optionsChanged As YesNoResult = YesNoResult.createNo()
    ''' <summary>
    ''' Maps a grid row index to the item it shows. With three items, indexes 0 to 2 return
    ''' mCurrentViewList entries, index 3 returns the pending _initData if one exists, and -1 or 4
    ''' return mDoNothing, which callers test with isNothing or isFalseOrNothing.
    ''' </summary>
    Private Function getEditData(ByVal pRowIndex As Integer) As SuccessFailResult(Of ETConfigModbusExport)
        If pRowIndex < 0 Then Return SuccessFailResult(Of ETConfigModbusExport).mDoNothing
        If pRowIndex >= 0 AndAlso pRowIndex < mCurrentViewList.Count Then
            Return SuccessFailResult(Of ETConfigModbusExport).createSuccess(mCurrentViewList(pRowIndex))
        End If
        If pRowIndex = mCurrentViewList.Count AndAlso _initData IsNot Nothing Then
            Return SuccessFailResult(Of ETConfigModbusExport).createSuccess(_initData)
        End If
        Return SuccessFailResult(Of ETConfigModbusExport).mDoNothing
    End Function
    Private Sub FrmModbusValueIndex_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If mNeedRestart.isYes() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    ''' <summary>
    ''' Asks before discarding unsaved work. With export enabled, a dirty row is committed first so
    ''' submitRequird sees it, and the user is asked when the list has pending changes or the
    ''' checkbox differs from the stored switch. With export disabled only the checkbox difference
    ''' counts. Answering No cancels closing and returns before _Load is reset.
    ''' </summary>
    Private Sub FrmModbusValueIndex_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If xCheckBoxModbusExport.Value Then
            If xDataGridView.IsCurrentRowDirty Then
                ' EndEdit commits the open cell and moving focus to the tree takes focus out of
                ' the grid, so the row's edits reach the item before submitRequird is asked.
                xDataGridView.EndEdit()
                xAdvTree.Focus()
            End If
            If mConfigList.submitRequird() OrElse xCheckBoxModbusExport.Value <> MyHub.mMain.mProperty.mModbusExportEnable Then
                If MsgBox(My.Resources.rConfirmExitWhenNotSaveData, MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then
                    e.Cancel = True
                    Return
                End If
            End If
        Else
            If xCheckBoxModbusExport.Value <> MyHub.mMain.mProperty.mModbusExportEnable _
                AndAlso MsgBox(My.Resources.rConfirmExitWhenNotSaveSetting, MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then
                e.Cancel = True
                Return
            End If
        End If
        _Load = Nothing
    End Sub
    ''' <summary>
    ''' mLoaded is set only when start succeeds, so the handlers that test it (function box, export
    ''' checkbox) stay passive during start and after a failed start.
    ''' </summary>
    Private Sub FrmModbusValueIndex_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            start().throwIfFalse()
            mLoaded = True
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{6D7D4FC8-5913-44D9-B13C-8F79E03FDD76}", ex, "FrmModbusValueIndex_Load")
        End Try
    End Sub
    ''' <summary>
    ''' DataKey of the All root node, boxed as Object like the other node keys; comparisons unbox it
    ''' with CType to tell the root apart from tank and gauge nodes.
    ''' </summary>
    Private _TopGuid As Object = New Guid("{45F64C55-868D-4304-99CA-DBE1A42B0299}")
    ''' <summary>
    ''' Active tanks and gauges loaded by loadTreeData; also used to turn an item's object GUID into
    ''' a name for the object column and for conflict messages.
    ''' </summary>
    Private _TankList As DBList(Of Entity.Config_Tank)
    Private _GaugeList As DBList(Of TM_Gauge_Config)
    Private _Load As New ModbusLoadProxy
    ''' <summary>
    ''' Builds a three-level tree: level 0 is the All node, level 1 a tank, level 2 the gauges whose
    ''' fTankGID matches that tank. showData picks the field class from these levels, and each
    ''' node's DataKey holds the GUID that becomes mObjectGID. Any failure is returned as a failed
    ''' result instead of thrown.
    ''' </summary>
    Private Function loadTreeData() As SuccessFailResult
        Try
            Using daTank As New Config_TankDBAccess
                _TankList = daTank.getActiveList().throwIfFalseOrNothing().mValue
            End Using
            Using daGauge As New TM_Gauge_ConfigDA(False)
                _GaugeList = daGauge.getActiveList().throwIfFalseOrNothing().mValue
            End Using

            xAdvTree.Nodes.Clear()
            Dim topNode As New DevComponents.AdvTree.Node(My.Resources.rAll)
            topNode.DataKey = _TopGuid
            topNode.Style = xElementStyleAll
            topNode.Selectable = True
            topNode.Expand()
            xAdvTree.Nodes.Add(topNode)

            If _TankList IsNot Nothing AndAlso _TankList.Count > 0 Then
                Dim childList As New List(Of DevComponents.AdvTree.Node)
                For Each t In _TankList
                    Dim gaugeList = _GaugeList.Where(Function(p) p.fTankGID = t.fGID).ToList()
                    '----------------------------------------------------------------
                    childList = New List(Of DevComponents.AdvTree.Node)
                    If gaugeList IsNot Nothing AndAlso gaugeList.Count > 0 Then
                        For Each g In gaugeList
                            ' The gauge text shows its meter address in brackets, so a gauge named
                            ' G1 at address 3 appears as G1(3).
                            Dim itemGauge As New DevComponents.AdvTree.Node(g.fGaugeName + String.Format("({0})", g.fMeterAddress))
                            itemGauge.DataKey = g.fGID
                            itemGauge.Image = My.Resources.rMeter_16
                            itemGauge.Style = xElementStyleGauge
                            itemGauge.Selectable = True
                            childList.Add(itemGauge)
                        Next
                    End If
                    '----------------------------------------------------------------
                    Dim itemTank As New DevComponents.AdvTree.Node(t.fTankName)
                    itemTank.DataKey = t.fGID
                    itemTank.Image = My.Resources.rTank_24
                    itemTank.Style = xElementStyleTank
                    itemTank.Selectable = True
                    itemTank.Expand()
                    itemTank.Nodes.AddRange(childList.ToArray())
                    topNode.Nodes.Add(itemTank)
                Next
            End If
            ' The first tank is selected when one exists, so the form opens on an editable object;
            ' with no tanks the root is selected.
            If topNode.Nodes.Count > 0 Then
                xAdvTree.SelectedNode = topNode.Nodes(0)
            Else
                xAdvTree.SelectedNode = topNode
            End If
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    Private _propertyList() As Reflection.PropertyInfo
    Private _defaultFieldName As ValueObject(Of String)
    ''' <summary>
    ''' Items of the field combo column, pairing display text with a property name. They are kept
    ''' across calls when bindModbusField is asked to cache, so the All view can list the fields of
    ''' several data classes together.
    ''' </summary>
    Private _fieldList As New List(Of ValueObject(Of String))
    ''' <summary>
    ''' Property name to PropertyInfo for the last class bound. It is cleared on every bind even
    ''' when _fieldList is kept, so after the All view it holds only the properties of the last
    ''' class.
    ''' </summary>
    Private _propertyDict As New Dictionary(Of String, Reflection.PropertyInfo)
    ''' <summary>
    ''' Reflects over pType's properties to fill the field combo. A property's text starts as its
    ''' DisplayName, is replaced by the ExportData text when that is non-empty, and gets the unit
    ''' text from ATUnitAttribute appended. A type with no properties returns mDoNothing before
    ''' anything is cleared, so the previous lists stay bound.
    ''' </summary>
    Private Function bindModbusField(pType As Type, Optional ByVal pSaveCached As Boolean = False) As SuccessFailResult
        Try
            _propertyList = pType.GetProperties()
            If _propertyList.Length = 0 Then
                Return SuccessFailResult.mDoNothing
            End If
            Dim defaultText As String = My.Resources.rsUnknow
            _propertyDict.Clear()
            If Not pSaveCached Then
                _fieldList.Clear()
            End If
            For Each pro In _propertyList
                defaultText = My.Resources.rsUnknow
                If pro.CanRead AndAlso pro.IsDefined(GetType(System.ComponentModel.DisplayNameAttribute), True) Then
                    Dim attr As Global.System.ComponentModel.DisplayNameAttribute = Attribute.GetCustomAttribute(pro, GetType(Global.System.ComponentModel.DisplayNameAttribute))
                    If attr IsNot Nothing Then
                        defaultText = attr.DisplayName
                    End If
                End If
                If pro.CanRead AndAlso pro.IsDefined(GetType(Entity.ExportDataAttribute), True) Then
                    Dim attr As Entity.ExportDataAttribute = Attribute.GetCustomAttribute(pro, GetType(Entity.ExportDataAttribute))
                    ' A property becomes a field only if it is readable, carries
                    ' ExportDataAttribute with a type other than None or READONLY, and includes
                    ' modbus in its supported protocol flags.
                    If attr IsNot Nothing AndAlso attr.mEMDataType <> EMExportDataAttribute.None AndAlso attr.mEMDataType <> EMExportDataAttribute.READONLY Then
                        If ((attr.mExportProtocolSupportType) And (DalnoLix.Entity.EMExportProtocolType.modbus)) > 0 Then
                            ' ExportData text wins over DisplayName here, while getTextByFieldName
                            ' prefers DisplayName, so the two can show different labels for the
                            ' same property.
                            If Not String.IsNullOrEmpty(attr.mText) Then defaultText = attr.mText
                            If pro.IsDefined(GetType(ATUnitAttribute), True) Then
                                Dim att2 As ATUnitAttribute = Attribute.GetCustomAttribute(pro, GetType(ATUnitAttribute))
                                ' The unit text comes with brackets, for the current culture, and
                                ' is appended to the field label.
                                Dim unitText As String = MyHub.mBase.mUnitManagerBase.getDefaultUnitTextWithBracket(att2.mUnitClass, "", MyHub.mBase.currentCultureName)
                                defaultText += unitText
                            End If
                            ' Dictionary.Add throws on a repeated property name; the exception
                            ' ends the bind and comes back as a failed result.
                            _propertyDict.Add(pro.Name, pro)
                            _fieldList.Add(New ValueObject(Of String)(defaultText, pro.Name))
                        End If
                    End If
                End If
            Next
            ' The cell value is the property name (ValueMember mValue), which is what an item's
            ' fFieldName stores.
            xColumnModbusField.DisplayMember = "mText"
            xColumnModbusField.ValueMember = "mValue"
            xColumnModbusField.DataSource = _fieldList
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    ''' <summary>
    ''' Looks up the gauge by GUID and binds the field class matching its type: GaugeData for MG,
    ''' MG_HL and Robtar, GaugeLTDData for MG_LTD, and GaugePLusData for Temperature. Any other
    ''' type, or a gauge that is not found, binds nothing and leaves the previous field list in the
    ''' column.
    ''' </summary>
    Private Sub bindGaugeModbusFieldByGID(ByVal pGaugeGID As Guid)
        Using ta As TM_Gauge_ConfigDA = New TM_Gauge_ConfigDA(False)
            ta.mCondition.mGID = pGaugeGID
            Dim gauge As TM_Gauge_Config = ta.mFunctions.getOneByKey("")
            If gauge IsNot Nothing Then
                Select Case gauge.fGaugeType
                    Case ShareModule.EnumGaugeClass.MG, ShareModule.EnumGaugeClass.MG_HL, ShareModule.EnumGaugeClass.Robtar
                        bindModbusField(GetType(GaugeData), False)
                    Case ShareModule.EnumGaugeClass.MG_LTD
                        bindModbusField(GetType(GaugeLTDData), False)
                    Case ShareModule.EnumGaugeClass.Temperature
                        bindModbusField(GetType(GaugePLusData), False)
                End Select
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Holds the last data-type list bound, either the full list from bindModbusDataType or the
    ''' narrowed one from bindRowModbusDataType. NewRowNeeded takes entry 0 as a new row's data
    ''' type, so that default depends on which list was bound last.
    ''' </summary>
    Private _DataTypeBindList As List(Of Lorvinix.ShareModule.ValueObject)
    ''' <summary>
    ''' Puts the full list of Modbus data types on the whole column; CellEndEdit calls it again to
    ''' undo a per-cell restriction.
    ''' </summary>
    Private Sub bindModbusDataType(ByVal pPropertyInfo As Reflection.PropertyInfo)
        xColumnDataType.DisplayMember = "mText"
        xColumnDataType.ValueMember = "mValue"
        _DataTypeBindList = ShareEnumProvider.getAllModbusDataTypeBindList()
        xColumnDataType.DataSource = _DataTypeBindList
    End Sub
    ''' <summary>
    ''' Narrows one cell's choices to the types allowed by the field's ExportDataAttribute. The
    ''' cell's current value is read first and kept when it is in the new list. Otherwise the first
    ''' allowed type is set, so the cell never holds a value missing from its list.
    ''' </summary>
    Private Sub bindRowModbusDataType(ByVal pRowIndex As Integer, ByVal pPropertyInfo As Reflection.PropertyInfo)
        Dim attr As Global.DalnoLix.Entity.ExportDataAttribute = Attribute.GetCustomAttribute(pPropertyInfo, GetType(Entity.ExportDataAttribute))
        If attr Is Nothing Then Return
        Dim valueInner As Object
        Dim rowCell As DataGridViewComboBoxCell
        rowCell = xDataGridView.Rows(pRowIndex).Cells(xColumnDataType.Index)
        valueInner = rowCell.Value
        rowCell.DisplayMember = "mText"
        rowCell.ValueMember = "mValue"
        _DataTypeBindList = ShareEnumProvider.getModbusDataTypeBindList(attr.mSupportModbusDataType)
        rowCell.DataSource = _DataTypeBindList
        Dim findOne = _DataTypeBindList.Find(Function(p) p.theValue.Equals(valueInner))
        If findOne IsNot Nothing Then
            rowCell.Value = valueInner
        Else
            rowCell.Value = _DataTypeBindList(0).theValue
        End If
    End Sub
    Private _NullValueHandleBindList As List(Of Lorvinix.ShareModule.ValueObject)
    ''' <summary>
    ''' Choices for how a missing value is exported, taken from the EMNullValueHandle descriptions;
    ''' choosing UserDefind is what lets the user-defined value cell be edited.
    ''' </summary>
    Private Sub bindNullValueHandle()
        xColumnNullValue.DisplayMember = "mText"
        xColumnNullValue.ValueMember = "mValue"
        _NullValueHandleBindList = DalnoLix.Entity.EnumProvider.getValueDescriptionList(GetType(EMNullValueHandle))
        xColumnNullValue.DataSource = _NullValueHandleBindList
    End Sub
    ''' <summary>
    ''' Saves first, then refreshes button states; a failure in either step is logged and shown.
    ''' </summary>
    Private Sub xBtnSave_Click(sender As Object, e As EventArgs) Handles xSave.Click
        Try
            saveData().throwIfFalse()
            checkControl().throwIfFalse()
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{8F88C028-C79F-4B8E-8887-D7F273B4BDC9}", ex, "FrmModbusValueIndex.xBtnSave_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Writes the enable switch and logs a user entry only when it changes. While export is enabled
    ''' it also writes the slave address, the data mode and the item list. The item list is
    ''' submitted only when export is enabled, so edits made while it is off are not stored. The
    ''' property store is saved in every case, after which mNeedRestart is set so the caller learns
    ''' that settings changed.
    ''' </summary>
    Private Function saveData() As SuccessFailResult
        Try
            If MyHub.mMain.mProperty.mModbusExportEnable <> xCheckBoxModbusExport.Value Then
                MyHub.mMain.mProperty.mModbusExportEnable = xCheckBoxModbusExport.Value
                If MyHub.mMain.mProperty.mModbusExportEnable Then
                    MyHub.mBase.mAppLog.addUserLog(EMLogType.modify, ExtendModuleEnum.TankMonitorFacade, My.Resources.rEnableModbusOutput)
                Else
                    MyHub.mBase.mAppLog.addUserLog(EMLogType.modify, ExtendModuleEnum.TankMonitorFacade, My.Resources.rDisableModbusOutput)
                End If
            End If
            If MyHub.mMain.mProperty.mModbusExportEnable Then
                MyHub.mMain.mProperty.mModbusAddress = xNumericUpDownAddress.Value
                ' With neither mode option checked, the stored mode stays as it was.
                If xIntMode1.Checked Then
                    MyHub.mMain.mProperty.mModusExportDataMode = EMModbusExportDataMode.standard
                ElseIf xIntMode2.Checked Then
                    MyHub.mMain.mProperty.mModusExportDataMode = EMModbusExportDataMode.Int16Mode
                End If
                ' Commits an open row edit so its values reach the item before submitRequird is
                ' checked.
                If xDataGridView.IsCurrentRowDirty Then
                    xDataGridView.EndEdit()
                    xAdvTree.Focus()
                End If
                If mConfigList.submitRequird() Then
                    _DA.submit(mConfigList, "").throwIfFalse()
                End If
            End If
            MyHub.mMain.mProperty.save(Nothing).throwIfFalse()
            mNeedRestart.setTrue()
            _optionsChanged.setFalse()
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    ''' <summary>
    ''' Recomputes which toolbar buttons are enabled, starting from all four disabled. Save is
    ''' enabled when the checkbox differs from the stored switch, or when export is on and there are
    ''' option changes, pending list changes or a dirty row. Without a selected object or function
    ''' nothing more is enabled. The object delete and copy buttons need a tank or gauge rather than
    ''' the root, and deleting an item needs the current row to be a real item, not the new row.
    ''' </summary>
    Private Function checkControl() As SuccessFailResult
        Try
            xSave.Enabled = False
            xDeleItem.Enabled = False
            xDeleTank.Enabled = False
            xCopyTank.Enabled = False
            If MyHub.mMain.mProperty.mModbusExportEnable <> xCheckBoxModbusExport.Value Then
                xSave.Enabled = True
            Else
                If MyHub.mMain.mProperty.mModbusExportEnable Then
                    If _optionsChanged.isYes() OrElse mConfigList.submitRequird() OrElse xDataGridView.IsCurrentRowDirty Then
                        xSave.Enabled = True
                    End If
                End If
            End If

            If mObjectGID = Guid.Empty OrElse xFunction.SelectedItem Is Nothing Then Return SuccessFailResult.mSuccess
            If mObjectGID <> CType(_TopGuid, Guid) Then
                xDeleTank.Enabled = True
                xCopyTank.Enabled = True
            End If
            If mCurrentViewList IsNot Nothing AndAlso mCurrentViewList.Count > 0 AndAlso _CurrentRowIndex <> xDataGridView.NewRowIndex _
                    AndAlso _CurrentRowIndex >= 0 AndAlso _CurrentRowIndex < mCurrentViewList.Count Then
                xDeleItem.Enabled = True
            End If
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    Private Sub xBtnCancel_Click(sender As Object, e As EventArgs) Handles xClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Index of the row last entered, set by RowEnter and reset to -1 by each rebuild; item
    ''' deletion, the field combo handler and showRepeatItemInfo work from it.
    ''' </summary>
    Private _CurrentRowIndex As Integer = -1
    ''' <summary>
    ''' Marks items deleted rather than removing them. With no full-row selection the current row is
    ''' used; otherwise every selected row that maps to an item is used. showData then rebuilds the
    ''' view and checkControl updates the buttons.
    ''' </summary>
    Private Sub xButtonDele_Click(sender As Object, e As EventArgs) Handles xDeleItem.Click
        If _CurrentRowIndex >= 0 AndAlso _CurrentRowIndex < mCurrentViewList.Count AndAlso xDataGridView.CurrentRow IsNot Nothing _
                    AndAlso MsgBox(My.Resources.rConfirmDeleSelectedRecord, MsgBoxStyle.YesNo, MyHub.mBase.appTitle) <> MsgBoxResult.No Then
            Try
                If xDataGridView.SelectedRows.Count <= 0 Then
                    Dim view = xDataGridView.Rows(_CurrentRowIndex)
                    If Not view.IsNewRow AndAlso view.Index >= 0 AndAlso view.Index < mCurrentViewList.Count Then
                        Dim config As ETConfigModbusExport = mCurrentViewList(view.Index)
                        deleModbusItem(config).throwIfFalse()
                    End If
                Else
                    For Each item As DataGridViewRow In xDataGridView.SelectedRows
                        If Not item.IsNewRow AndAlso item.Index >= 0 AndAlso item.Index < mCurrentViewList.Count Then
                            Dim config As ETConfigModbusExport = mCurrentViewList(item.Index)
                            deleModbusItem(config).throwIfFalse()
                        End If
                    Next
                End If
                showData()
                checkControl()
            Catch ex As Exception
                MyHub.mBase.createExceptionResultAndLogAndMsgbox("{DF497B57-4F65-4904-91D3-68F21A516822}", ex, "FrmModbusValueIndex.xButtonDele_Click")
            End Try
        End If
    End Sub
    Private _helpAgent As HelpAgent
    ''' <summary>
    ''' Shows text in the status help area for pAutoCloseMS milliseconds. It does nothing when
    ''' MyHub.canRun() reports cancel, or before bindControl has created the help agent.
    ''' </summary>
    Private Sub showMessage(ByVal pMsg As String, ByVal pMsgStatus As EMMessageStatus, ByVal pAutoCloseMS As Integer)
        If MyHub.canRun().isCancel() Then Return
        If _helpAgent IsNot Nothing Then _helpAgent.showHelp(pMsg, pMsgStatus, pAutoCloseMS)
    End Sub
    ''' <summary>
    ''' Also sets the row's ErrorText so the message appears on that row's header; an index outside
    ''' the grid gets only the status message.
    ''' </summary>
    Private Sub showMessageAndOnGridRowHeader(ByVal pMsg As String, ByVal pMsgStatus As EMMessageStatus, ByVal pAutoCloseMS As Integer, ByVal pRowIndex As Integer)
        showMessage(pMsg, pMsgStatus, pAutoCloseMS)
        If pRowIndex >= 0 AndAlso pRowIndex < xDataGridView.Rows.Count Then
            xDataGridView.Rows(pRowIndex).ErrorText = pMsg
        End If
    End Sub
    ''' <summary>
    ''' Copies the selected object's items to another object chosen in DlgSelectNewTank, keeping
    ''' their relative spacing. The sorted first item's address is the base passed to the dialog,
    ''' and each copy is shifted by mNewIndex minus that base. For example, items at 10, 12 and 14
    ''' with a new index of 50 give an offset of 40 and copies at 50, 52 and 54.
    ''' </summary>
    Private Sub xCopyAdd_Click(sender As Object, e As EventArgs) Handles xCopyTank.Click
        ' The root node cannot be a copy source, since its key belongs to no single object.
        If xAdvTree.SelectedNode Is Nothing OrElse mObjectGID = Guid.Empty OrElse mObjectGID = CType(_TopGuid, Guid) Then
            MsgBox(My.Resources.rNeedSelectObjectForCopy, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return
        End If
        Dim pointList = New DBList(Of ETConfigModbusExport)(mConfigList.Where(Function(p) p.fObjectGID = mObjectGID))
        If pointList.Count = 0 Then
            MsgBox(My.Resources.rCurrentObjectNoOutoutItemConfigured, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return
        End If
        '------------------------
        pointList.Sort(AddressOf ETConfigModbusExport.CompareMe)
        Dim pointOffset As Integer = pointList(0).fValueAddress
        Dim newTank As New DlgSelectNewTank()
        newTank.setObjectInfo(mObjectGID, mObjectType, True, pointOffset)
        Try
            If newTank.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If mConfigList.Exists(Function(p) p.fObjectGID = newTank.mObjectGID) Then
                    If MsgBox(My.Resources.rConfirmCopyConfigWhenTargetHaveConfigItem, MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                        Return
                    End If
                    ' Existing target items are marked deleted through deleModbusItem, so the
                    ' save removes them.
                    mConfigList.FindAll(Function(p) p.fObjectGID = newTank.mObjectGID).ForEach(Sub(p) deleModbusItem(p))
                End If

                Dim offset As Integer = newTank.mNewIndex - pointOffset
                For Each point In pointList
                    ' The clone keeps all source settings; only address, object, GID and modify
                    ' stamp change, inside the same beginEdit/endEdit pair that grid edits use.
                    Dim newItem As ETConfigModbusExport = point.Clone()
                    newItem.beginEdit()
                    Try
                        newItem.fValueAddress += offset
                        newItem.fObjectGID = newTank.mObjectGID
                        newItem.fGID = Guid.NewGuid()
                        newItem.fModifyUser = MyHub.mBase.mUserManager.userName
                        newItem.fModifyTime = DateTime.Now
                    Finally
                        newItem.endEdit(True)
                    End Try
                    mConfigList.Add(newItem)
                    ' Rebuilding after each addition reports any repeat-address clash of the new
                    ' copy through showMessage as soon as it is added.
                    createAllRepeatValueAddress()
                Next
            End If
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{EB8D3215-8A7C-49D9-83B1-41A9FE023970}", ex, "FrmModbusValueIndex.xCopyAdd_Click")
        Finally
            ' Disposing in Finally releases the dialog whether the copy returns early, fails or
            ' completes.
            newTank.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Serves both the delete-object and clear buttons. After confirmation, every item whose object
    ''' GUID equals the selected node's key is marked deleted and the view is rebuilt. When no item
    ''' matches, no question is asked and only the buttons are refreshed.
    ''' </summary>
    Private Sub xObjectClear_Click(sender As Object, e As EventArgs) Handles xDeleTank.Click, xObjectClear.Click
        If xAdvTree.SelectedNode Is Nothing Then Return
        Try
            Dim objectGID = CType(xAdvTree.SelectedNode.DataKey, Guid)
            Dim pointList = mConfigList.FindAll(Function(p) p.fObjectGID = objectGID)
            If pointList.Count > 0 Then
                If MsgBox(My.Resources.rsDeleteModbusTank, MsgBoxStyle.YesNo, Application.ProductName) = MsgBoxResult.No Then
                    Return
                End If
                pointList.ForEach(Sub(p) deleModbusItem(p))
                showData()
            End If
            checkControl()
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{EC9795C6-7BA7-4E23-B89F-14A9C6350442}", ex, "FrmModbusValueIndex.xObjectClear_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Makes the selected node's key the current object and rebuilds the grid for its level. The
    ''' grid is hidden first, and its validation and cell handlers return while it is invisible, so
    ''' they stay quiet during the rebuild. With no selection, adding rows is turned off and the
    ''' view list is cleared.
    ''' </summary>
    Private Sub xAdvTree_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xAdvTree.SelectedIndexChanged
        Try
            If xAdvTree.SelectedNode Is Nothing Then
                xDataGridView.AllowUserToAddRows = False
                mCurrentViewList = Nothing
                mObjectGID = Guid.Empty
            Else
                xDataGridView.Visible = False
                Dim node As DevComponents.AdvTree.Node = xAdvTree.SelectedNode
                mObjectGID = CType(node.DataKey, Guid)
                showData(node.Level)
            End If
            checkControl()
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{5EB938EA-8B63-43BB-B443-FF51A69144E1}", ex, "FrmModbusValueIndex.xAdvTree_SelectedIndexChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Key of the selected node: the root's _TopGuid, a tank GID or a gauge GID; Guid.Empty when
    ''' nothing is selected.
    ''' </summary>
    Private mObjectGID As Guid = Guid.Empty
    ''' <summary>
    ''' Set only when a tank or gauge level is shown; rows built from defaults in NewRowNeeded take
    ''' it as their object type.
    ''' </summary>
    Private mObjectType As EMObjectType
    ''' <summary>
    ''' Chooses the view from the node level. Level 0, or the root key, lists all items of the
    ''' function read-only, binding TankData fresh and then adding the three gauge classes to the
    ''' same field list. Levels 1 and 2 bind only the matching class and list the selected object's
    ''' items. A level of -1 is read from the selected node.
    ''' </summary>
    Private Sub showData(Optional ByVal pNodeLevel As Integer = -1)
        If mObjectGID = CType(_TopGuid, Guid) OrElse pNodeLevel = 0 Then
            bindModbusField(GetType(TankData), False)
            bindModbusField(GetType(GaugeData), True)
            bindModbusField(GetType(GaugeLTDData), True)
            bindModbusField(GetType(GaugePLusData), True)
            showAllList(EMModbusFunction.Input_Register_4)
        Else
            If pNodeLevel < 0 AndAlso xAdvTree.SelectedNode IsNot Nothing Then
                pNodeLevel = xAdvTree.SelectedNode.Level
            End If
            If pNodeLevel = 1 Then '油罐
                mObjectType = EMObjectType.Tank
                bindModbusField(GetType(TankData), False)
            ElseIf pNodeLevel = 2 Then '液位计
                mObjectType = EMObjectType.Gauge
                bindGaugeModbusFieldByGID(mObjectGID)
            End If

            showListByFunction(EMModbusFunction.Input_Register_4)
        End If
    End Sub

    ''' <summary>
    ''' Marks the item with setDelete and drops the addresses its repeat generated, so they stop
    ''' blocking other items at once. A null item changes nothing and still returns success.
    ''' </summary>
    Private Function deleModbusItem(ByVal pConfig As ETConfigModbusExport) As SuccessFailResult
        Try
            If pConfig IsNot Nothing Then
                pConfig.setDelete()
                If pConfig.fRepeat AndAlso _RepeatValueAddressList IsNot Nothing Then
                    _RepeatValueAddressList.RemoveAll(Function(p) p.fGID = pConfig.fGID)
                End If
            End If
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    ''' <summary>
    ''' Checks each address a repeating item generates against all other items; address 100 with
    ''' increment 2 and count 3 checks 102, 104 and 106. The first clash raises through throwIfTrue,
    ''' and the catch turns it into the returned result. A non-repeating item, or no repeat list,
    ''' gives No.
    ''' </summary>
    Private Function checkAutoRepeatAddressHaveConflict(ByVal pConfig As ETConfigModbusExport) As YesNoResult
        Try
            If _RepeatValueAddressList Is Nothing Then Return YesNoResult.mNo
            If Not pConfig.fRepeat Then Return YesNoResult.mNo
            For i = 1 To pConfig.fRepeatNumber
                Dim offset As Integer = pConfig.getRepeatIncrement()
                Dim address = pConfig.fValueAddress + offset * i
                checkAddressConflictForRepeatInner(pConfig, address).throwIfTrue()
            Next
            Return YesNoResult.mNo
        Catch ex As Exception
            Return YesNoResult.createResultByException(ex)
        End Try
    End Function
    ''' <summary>
    ''' Registers the addresses a repeating item generates, as clones with the same GID, after
    ''' removing its earlier entries so a second call does not duplicate them. Each address is
    ''' checked before it is added. On the first clash a failure with the clash text is returned,
    ''' and the addresses added before it remain. A non-repeating item returns mDoNothing.
    ''' </summary>
    Private Function addRepeatItem(ByVal pConfig As ETConfigModbusExport) As SuccessFailResult

        Try
            If _RepeatValueAddressList Is Nothing Then
                _RepeatValueAddressList = New List(Of ETConfigModbusExport)
            End If
            If Not pConfig.fRepeat Then Return SuccessFailResult.mDoNothing
            _RepeatValueAddressList.RemoveAll(Function(p) p.fGID = pConfig.fGID)
            For i = 1 To pConfig.fRepeatNumber
                'check address conflict with repeat list.
                Dim offset As Integer = pConfig.getRepeatIncrement()
                Dim address = pConfig.fValueAddress + offset * i
                Dim res = checkAddressConflictForRepeatInner(pConfig, address)
                If res.isYes() Then
                    Return SuccessFailResult.createFail(res.mInfo)
                End If

                Dim cloneItem As ETConfigModbusExport = pConfig.Clone()
                cloneItem.fValueAddress = address
                _RepeatValueAddressList.Add(cloneItem)
            Next

            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    ''' <summary>
    ''' Yes when another non-deleted item with the same function uses this address, or when another
    ''' item's generated repeat address does. The item's own GID is excluded in both searches, so
    ''' its own repeats never count against it. The info text names the occupying object and field.
    ''' </summary>
    Private Function checkAddressConflictForNotRepeat(pConfig As ETConfigModbusExport) As YesNoResult
        Dim item As ETConfigModbusExport = mConfigList.Find(Function(p2) p2.fModbusFunction = pConfig.fModbusFunction AndAlso p2.fValueAddress = pConfig.fValueAddress AndAlso p2.fGID <> pConfig.fGID AndAlso p2.mRowState <> DataRowState.Deleted)
        If item IsNot Nothing Then
            Return YesNoResult.createYes($"{My.Resources.rAddressOccupied}_{getObjectInfoByConfig(item)}")
        End If
        If _RepeatValueAddressList.Count > 0 Then
            item = _RepeatValueAddressList.Find(Function(p1) p1.fModbusFunction = pConfig.fModbusFunction AndAlso p1.fValueAddress = pConfig.fValueAddress AndAlso p1.fGID <> pConfig.fGID)
            If item IsNot Nothing Then
                Return YesNoResult.createYes($"{My.Resources.rAddressOccupiedByAutoRepeated}_{getObjectInfoByConfig(item)}")
            End If
        End If
        Return YesNoResult.mNo
    End Function
    ''' <summary>
    ''' Runs the same two searches as checkAddressConflictForNotRepeat, but for one given address;
    ''' it is called for each address a repeating item generates.
    ''' </summary>
    Private Function checkAddressConflictForRepeatInner(pConfig As ETConfigModbusExport, ByVal pValueAddress As Integer) As YesNoResult
        Dim item As ETConfigModbusExport = mConfigList.Find(Function(p2) p2.fModbusFunction = pConfig.fModbusFunction AndAlso p2.fValueAddress = pValueAddress AndAlso p2.fGID <> pConfig.fGID AndAlso p2.mRowState <> DataRowState.Deleted)
        If item IsNot Nothing Then
            Return YesNoResult.createYes($"{My.Resources.rAutoAddressConflictsOtherAddress}_{getObjectInfoByConfig(item)}")
        End If
        If _RepeatValueAddressList.Count > 0 Then
            item = _RepeatValueAddressList.Find(Function(p1) p1.fModbusFunction = pConfig.fModbusFunction AndAlso p1.fValueAddress = pValueAddress AndAlso p1.fGID <> pConfig.fGID)
            If item IsNot Nothing Then
                Return YesNoResult.createYes($"{My.Resources.rAutoAddressConflictsOtherAddress}_{getObjectInfoByConfig(item)}")
            End If
        End If
        Return YesNoResult.mNo
    End Function
    ''' <summary>
    ''' Builds object_(field) text for messages, so a tank named T1 with a field labelled Level
    ''' gives T1_(Level). Items whose type is not Tank are looked up among gauges, and an object
    ''' that is not found shows the unknown text.
    ''' </summary>
    Private Function getObjectInfoByConfig(ByVal pConfig As ETConfigModbusExport) As String
        If pConfig Is Nothing Then Return String.Empty
        Dim objectName As String = String.Empty
        If pConfig.fObjectType = EMObjectType.Tank Then
            Dim tank = _TankList.Find(Function(p) p.fGID = pConfig.fObjectGID)
            If tank IsNot Nothing Then
                objectName = tank.fTankName
            Else
                objectName = My.Resources.rsUnknow
            End If
        Else
            Dim gauge As TM_Gauge_Config = _GaugeList.Find(Function(p) p.fGID = pConfig.fObjectGID)
            If gauge IsNot Nothing Then
                objectName = gauge.fGaugeName
            Else
                objectName = My.Resources.rsUnknow
            End If
        End If
        Dim fieldName As String = getTextByFieldName(pConfig.fFieldName)
        Return String.Format("{0}_({1})", objectName, fieldName)
    End Function
    ''' <summary>
    ''' Turns a property name into its label through _propertyDict, which covers only the last class
    ''' bound. Names outside it come back unchanged, and an empty name gives an empty string.
    ''' </summary>
    Private Function getTextByFieldName(ByVal pFieldName As String) As String
        If String.IsNullOrEmpty(pFieldName) Then Return String.Empty
        If _propertyDict.ContainsKey(pFieldName) Then
            Dim attr As Global.System.ComponentModel.DisplayNameAttribute = Attribute.GetCustomAttribute(_propertyDict(pFieldName), GetType(Global.System.ComponentModel.DisplayNameAttribute))
            If attr IsNot Nothing Then Return attr.DisplayName

            Dim attr2 As Entity.ExportDataAttribute = Attribute.GetCustomAttribute(_propertyDict(pFieldName), GetType(Entity.ExportDataAttribute))
            If attr2 IsNot Nothing Then Return attr2.mText

        End If
        Return pFieldName
    End Function
    ''' <summary>
    ''' Rebuilds the generated repeat addresses from scratch for every valid repeating item, in
    ''' mConfigList order. A clash does not stop the rebuild: it is shown as an error message and
    ''' the loop goes on, so an earlier item claims an address before a later one. Returns success
    ''' unless an exception escapes.
    ''' </summary>
    Private Function createAllRepeatValueAddress() As SuccessFailResult
        If _RepeatValueAddressList IsNot Nothing AndAlso _RepeatValueAddressList.Count > 0 Then
            _RepeatValueAddressList.Clear()
        End If
        Try
            If mConfigList IsNot Nothing AndAlso mConfigList.Count > 0 Then
                For Each item In mConfigList
                    If item.fRepeat AndAlso item.isValidState Then
                        addRepeatItem(item).falseNext(Sub(p1) showMessage(p1.mInfo, EMMessageStatus.Error, 3000))
                    End If
                Next
            End If
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    ''' <summary>
    ''' Creates the help agent first, since showMessage needs it, then binds the combo columns and
    ''' the function box.
    ''' </summary>
    Private Function bindControl() As SuccessFailResult
        Try
            _helpAgent = New HelpAgent(Me.xBarStatus, Me.xHelp)
            bindModbusDataType(Nothing)
            bindFunction()
            bindPrecision()
            bindUnitAdjust()
            bindNullValueHandle()
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    ''' <summary>
    ''' Only reading input registers (function 4) is offered. The function box gets its own copy of
    ''' the list and is set to its first entry; showData and NewRowNeeded read the selected function
    ''' from it.
    ''' </summary>
    Private Sub bindFunction()
        Dim list As New List(Of ValueObject(Of EMModbusFunction))
        list.Add(New ValueObject(Of EMModbusFunction)("Read input register(4)", EMModbusFunction.Input_Register_4))
        xColumnFunction.DisplayMember = "mText"
        xColumnFunction.ValueMember = "mValue"
        xColumnFunction.DataSource = list
        xFunction.ComboBoxEx.DisplayMember = "mText"
        xFunction.ComboBoxEx.ValueMember = "mValue"
        xFunction.ComboBoxEx.DataSource = list.ToList()
        xFunction.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fixed decimal-step choices from 1 down to 0.0001; the cell stores the numeric step.
    ''' </summary>
    Private Sub bindPrecision()
        Dim listUnitAdjust As New List(Of ValueObject(Of Double))
        listUnitAdjust.Add(New ValueObject(Of Double)("1", 1))
        listUnitAdjust.Add(New ValueObject(Of Double)("0.1", 0.1))
        listUnitAdjust.Add(New ValueObject(Of Double)("0.01", 0.01))
        listUnitAdjust.Add(New ValueObject(Of Double)("0.001", 0.001))
        listUnitAdjust.Add(New ValueObject(Of Double)("0.0001", 0.0001))
        xColumnPrecision.DisplayMember = "mText"
        xColumnPrecision.ValueMember = "mValue"
        xColumnPrecision.DataSource = listUnitAdjust
    End Sub
    ''' <summary>
    ''' Fixed multiplier choices from 0.0001 to 10000 in powers of ten; choosing X 100 stores 100 in
    ''' fUnitAdjust.
    ''' </summary>
    Private Sub bindUnitAdjust()
        Dim listUnitAdjust As New List(Of ValueObject(Of Double))
        listUnitAdjust.Add(New ValueObject(Of Double)("X 0.0001", 0.0001))
        listUnitAdjust.Add(New ValueObject(Of Double)("X 0.001", 0.001))
        listUnitAdjust.Add(New ValueObject(Of Double)("X 0.01", 0.01))
        listUnitAdjust.Add(New ValueObject(Of Double)("X 0.1", 0.1))
        listUnitAdjust.Add(New ValueObject(Of Double)("X 1", 1))
        listUnitAdjust.Add(New ValueObject(Of Double)("X 10", 10))
        listUnitAdjust.Add(New ValueObject(Of Double)("X 100", 100))
        listUnitAdjust.Add(New ValueObject(Of Double)("X 1000", 1000))
        listUnitAdjust.Add(New ValueObject(Of Double)("X 10000", 10000))
        xColumnUnitAdjust.DisplayMember = "mText"
        xColumnUnitAdjust.ValueMember = "mValue"
        xColumnUnitAdjust.DataSource = listUnitAdjust
    End Sub
    Public Property mLoaded As Boolean
    Public Sub bindEvent()

    End Sub
    Public Sub breakEvent()

    End Sub
    ''' <summary>
    ''' Sets mHalt first so the virtual-mode handlers return at once during teardown, then releases
    ''' the help agent, the cached lists and the data access object.
    ''' </summary>
    Public Sub disposeMe()
        mHalt = True
        If _helpAgent IsNot Nothing Then
            _helpAgent.Dispose()
            _helpAgent = Nothing
        End If
        If _TankList IsNot Nothing Then
            _TankList.Clear()
            _TankList = Nothing
        End If
        If _GaugeList IsNot Nothing Then
            _GaugeList.Clear()
            _GaugeList = Nothing
        End If
        If _DA IsNot Nothing Then
            _DA.Dispose()
            _DA = Nothing
        End If
    End Sub
    Public Property mHalt As Boolean
    Private _CanEdit As Boolean = False
    ''' <summary>
    ''' The order of steps matters. Permissions and the export switch are applied, settings are
    ''' copied into the controls, the item list is loaded and the columns are bound. Only then are
    ''' the tree built and the repeat addresses computed, since building the tree ends by selecting
    ''' a node whose view reads mConfigList and the column lists. Any failure is returned and turned
    ''' into a message by the Load handler.
    ''' </summary>
    Public Function start() As SuccessFailResult
        Try
            xSave.Enabled = MyHub.mBase.mUserManager.mRightManager.checkPurview(xSave.Tag)
            xCommConfig.Enabled = MyHub.mBase.mUserManager.mRightManager.checkPurview(xCommConfig.Tag)
            _CanEdit = MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitorFacade.Config.Modbus.Config")
            ' When the checkbox already shows the stored value, setting it again would change
            ' nothing, so the handler is called directly, with a code source, to apply the
            ' visibility of the export controls.
            If xCheckBoxModbusExport.Value = MyHub.mMain.mProperty.mModbusExportEnable Then
                xCheckBoxModbusExport_ValueChanged(Me, New DevComponents.DotNetBar.Events.EventSourceArgs(DevComponents.DotNetBar.eEventSource.Code))
            Else
                xCheckBoxModbusExport.Value = MyHub.mMain.mProperty.mModbusExportEnable
            End If

            xNumericUpDownAddress.Value = MyHub.mMain.mProperty.mModbusAddress

            If MyHub.mMain.mProperty.mModusExportDataMode = EMModbusExportDataMode.standard Then
                xIntMode1.Checked = True
            ElseIf MyHub.mMain.mProperty.mModusExportDataMode = EMModbusExportDataMode.Int16Mode Then
                xIntMode2.Checked = True
            End If

            ' _DA stays open for the form's lifetime; saveData submits through it and disposeMe
            ' releases it.
            _DA = New DAConfigModbusExport()
            mConfigList = _DA.getTMList()

            bindControl()
            loadTreeData().throwIfFalse()
            createAllRepeatValueAddress().throwIfFalse()
            checkControl()

            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    ''' <summary>
    ''' Ignored until loading finishes, because bindFunction selects the first entry during start;
    ''' afterwards a new function rebuilds the view for the selected node.
    ''' </summary>
    Private Sub xFunction_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xFunction.SelectedIndexChanged
        If mLoaded Then
            If xFunction.SelectedItem IsNot Nothing Then
                Dim fun As ValueObject(Of EMModbusFunction) = xFunction.SelectedItem
                showData()
            End If
            checkControl()
        End If
    End Sub
    ''' <summary>
    ''' Read-only overview of all items of one function across every object, with the object column
    ''' shown. RowCount equals the item count with no extra row, because adding is off.
    ''' </summary>
    Private Function showAllList(pFunction As EMModbusFunction) As SuccessFailResult
        Try
            If mObjectGID = Guid.Empty Then Return SuccessFailResult.mDoNothing
            _CurrentRowIndex = -1
            With xDataGridView
                .Visible = False
                .AllowUserToAddRows = False
                .ReadOnly = True
                xColumnObject.Visible = True
                mCurrentViewList = New DBList(Of ETConfigModbusExport)(mConfigList.Where(Function(p1) p1.fModbusFunction = pFunction))
                mCurrentViewList.Sort(AddressOf ETConfigModbusExport.CompareMe)
                If mCurrentViewList IsNot Nothing Then
                    .RowCount = mCurrentViewList.Count
                Else
                    .RowCount = 0
                End If
                .Refresh()
                .Visible = True
            End With
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    ''' <summary>
    ''' Editable view of the selected object's items for one function. Adding rows is allowed only
    ''' while export is enabled, and RowCount then includes one extra row for the pending new item.
    ''' </summary>
    Private Function showListByFunction(pFunction As EMModbusFunction) As SuccessFailResult
        Try
            If mObjectGID = Guid.Empty Then Return SuccessFailResult.mDoNothing
            _CurrentRowIndex = -1
            With xDataGridView
                .Visible = False
                .AllowUserToAddRows = False
                .RowCount = 0
                .Refresh()
                If MyHub.mMain.mProperty.mModbusExportEnable Then
                    .AllowUserToAddRows = True
                    .ReadOnly = False
                End If
                xColumnObject.Visible = False
            End With
            ' Before the view is rebuilt, items still Detached, such as a pending row that was
            ' never committed, are dropped from mConfigList.
            If mCurrentViewList IsNot Nothing AndAlso mCurrentViewList.Count > 0 Then
                mConfigList.RemoveAll(Function(p) p.mRowState = DataRowState.Detached)
            End If
            mCurrentViewList = New DBList(Of ETConfigModbusExport)(mConfigList.Where(Function(p1) p1.fModbusFunction = pFunction AndAlso p1.fObjectGID = mObjectGID))
            mCurrentViewList.Sort(AddressOf ETConfigModbusExport.CompareMe)
            If mCurrentViewList IsNot Nothing Then
                ' For example, three items with adding allowed give RowCount 4, and row 3 is the
                ' new row served from _initData.
                xDataGridView.RowCount = mCurrentViewList.Count + IIf(xDataGridView.AllowUserToAddRows, 1, 0)
            Else
                xDataGridView.RowCount = IIf(xDataGridView.AllowUserToAddRows, 1, 0)
            End If
            With xDataGridView
                .Refresh()
                .Visible = True
            End With
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    ''' <summary>
    ''' Requires a logged-in user; opens the communication settings dialog and passes its restart
    ''' request on through mNeedRestart.
    ''' </summary>
    Private Sub xCommConfig_Click(sender As Object, e As EventArgs) Handles xCommConfig.Click
        If Not (MyHub.mBase.mUserManager.isLogin()) Then
            MsgBox(My.Resources.rNeedLogin, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Try
            Dim fm As DalnoLix.TankMonitor.FMCommunicationConfig = New DalnoLix.TankMonitor.FMCommunicationConfig()
            fm.mModule = ExtendModuleEnum.TankMonitorFacade
            fm.ShowDialog()
            If fm.mNeedRestart.isYes() Then
                mNeedRestart.setTrue()
            End If
            fm.Dispose()
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{00F74CBA-A3D5-410C-8D09-A8271361ABD3}", ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Shows or hides the export controls to match the checkbox, ignoring events that come from the
    ''' keyboard. Turning export on makes the grid editable only when a tank or gauge is selected;
    ''' turning it off makes the grid read-only. Buttons are refreshed only after loading.
    ''' </summary>
    Private Sub xCheckBoxModbusExport_ValueChanged(sender As Object, e As EventArgs) Handles xCheckBoxModbusExport.ValueChanged
        Try
            If CType(e, DevComponents.DotNetBar.Events.EventSourceArgs).Source = DevComponents.DotNetBar.eEventSource.Keyboard Then Return
            Dim bShow As Boolean = xCheckBoxModbusExport.Value
            xItemContainer1.Visible = bShow
            xItemContainer2.Visible = bShow
            xItemContainer3.Visible = bShow
            xCommConfig.Visible = bShow
            xCopyTank.Visible = bShow
            xDeleTank.Visible = bShow
            xDeleItem.Visible = bShow
            If bShow Then
                If mObjectGID <> Guid.Empty AndAlso mObjectGID <> CType(_TopGuid, Guid) Then
                    With xDataGridView
                        .AllowUserToAddRows = True
                        .ReadOnly = False
                    End With
                End If
            Else
                With xDataGridView
                    .AllowUserToAddRows = False
                    .ReadOnly = True
                End With
            End If
            If mLoaded Then
                xBar1.Refresh()
                checkControl()
            End If
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{CEF9978C-43E9-4837-A97C-25254E20AE03}", ex, "FrmModbusValueIndex.xCheckBoxModbusExport_ValueChanged")
        End Try
    End Sub
    Private Sub FrmModbusValueIndex_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Try
            disposeMe()
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLog("{FF565461-19DD-49F9-ADFE-6999884339BB}", ex, "FrmModbusValueIndex.FrmModbusValueIndex_Disposed")
        End Try
    End Sub
    ''' <summary>
    ''' Before the data type cell opens, its choices are narrowed to the types the row's field
    ''' supports; a row with no field, or a field missing from _propertyDict, keeps the full list.
    ''' The user-defined value cell opens only when the row's null handling is UserDefind.
    ''' </summary>
    Private Sub xDataGridView_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles xDataGridView.CellBeginEdit
        Try
            If e.ColumnIndex = xColumnDataType.Index Then
                Dim fn As String
                fn = xDataGridView.Rows(e.RowIndex).Cells(xColumnModbusField.Index).Value
                If fn IsNot Nothing AndAlso _propertyDict.ContainsKey(fn) Then
                    bindRowModbusDataType(e.RowIndex, _propertyDict.Item(fn))
                End If
            ElseIf e.ColumnIndex = xColumnUserDefind.Index Then
                Dim handleType As Integer
                handleType = xDataGridView.Rows(e.RowIndex).Cells(xColumnNullValue.Index).Value
                If handleType <> EMNullValueHandle.UserDefind Then e.Cancel = True
            End If
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{34BB4D0E-B674-4BAD-93A5-39A7E16F2DDD}", ex, "FrmModbusValueIndex.xDataGridView_CellBeginEdit")
        End Try
    End Sub
    ''' <summary>
    ''' Rechecks the row after any edit and shows the result on the status bar and row header. After
    ''' a data type edit, the column's full list is put back, undoing the per-cell restriction from
    ''' CellBeginEdit. Rows that map to no item are skipped.
    ''' </summary>
    Private Sub xDataGridView_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.CellEndEdit
        Try
            Dim rowObject As ETConfigModbusExport
            Dim res As SuccessFailResult(Of ETConfigModbusExport) = getEditData(e.RowIndex).throwIfFalse()
            If res.isNothing() Then Return

            rowObject = res.mValue
            If e.ColumnIndex = xColumnFunction.Index Then
            ElseIf e.ColumnIndex = xColumnModbusField.Index Then

            ElseIf e.ColumnIndex = xColumnDataType.Index Then
                bindModbusDataType(Nothing)
            End If
            checkRowAndShowMsg(rowObject, e.RowIndex)

        Catch ex As Exception
            showMessage(ex.Message, EMMessageStatus.Warning, 5000)
            MyHub.mBase.createExceptionResultAndLog("{9B821D4A-FFC2-460D-A919-5F792803DEFB}", ex, "FrmModbusValueIndex.xDataGridView_CellEndEdit")
        End Try
    End Sub
    ''' <summary>
    ''' Blocks leaving a changed row until it is valid. Indexes at or past mCurrentViewList.Count
    ''' return early, so only listed items are checked, and a hidden grid skips checks during
    ''' rebuilds. The address must be 0 to 65535 when that column is current, a field must be
    ''' chosen, and no other non-deleted item of the same function may hold the address. Repeat
    ''' addresses must not clash either. Any failure shows a message and cancels, keeping the user
    ''' on the row.
    ''' </summary>
    Private Sub xDataGridView_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles xDataGridView.RowValidating
        If e.RowIndex < 0 OrElse e.RowIndex >= mCurrentViewList.Count OrElse Not xDataGridView.Visible Then Return
        Dim config As ETConfigModbusExport
        Try
            config = getEditData(e.RowIndex).throwIfFalseOrNothing().mValue
        Catch ex As Exception
            Return
        End Try

        ' Only rows with uncommitted edits whose item is neither unchanged nor deleted are
        ' checked.
        If config IsNot Nothing AndAlso xDataGridView.IsCurrentRowDirty AndAlso config.mRowState <> DataRowState.Unchanged AndAlso config.mRowState <> DataRowState.Deleted Then
            Try
                If e.ColumnIndex = xColumnValueAddress.Index Then
                    validatAddressField(e.RowIndex).throwIfFalse()
                End If
                '-----------------
                If String.IsNullOrEmpty(config.fFieldName) Then
                    showMessage(My.Resources.rNeedSelectOutputItem, EMMessageStatus.Error, 30000)
                    e.Cancel = True
                    Return
                End If
                ' This plain search gives a direct-address clash its own message asking for a new
                ' address, before the repeat-aware checks run.
                If mConfigList.Exists(Function(p) p.fModbusFunction = config.fModbusFunction AndAlso p.fValueAddress = config.fValueAddress AndAlso p.fGID <> config.fGID AndAlso p.mRowState <> DataRowState.Deleted) Then
                    showMessage($"{My.Resources.rAddressOccupied},{My.Resources.rNeedModifyAddress}", EMMessageStatus.Error, 30000)
                    e.Cancel = True
                    Return
                End If
                If config.fRepeat Then
                    checkAutoRepeatAddressHaveConflict(config).throwIfTrue()
                Else
                    checkAddressConflictForNotRepeat(config).throwIfTrue()
                End If

            Catch ex As Exception
                showMessage($"{ex.Message},{My.Resources.rNeedModifyAddress}", EMMessageStatus.Error, 30000)
                MyHub.mBase.createExceptionResultAndLog("{B7B8B6F0-B7D6-4FAF-AD5C-F923C31ED03E}", ex, "FrmModbusValueIndex.xDataGridView_RowValidating")
                e.Cancel = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Copies the repeat flag, increment and count declared on a field's ExportDataAttribute into
    ''' the item, so choosing a field resets the item's repeat settings to that field's defaults. An
    ''' unknown field or a null item does nothing.
    ''' </summary>
    Private Function loadRepeatDefaultFromExportDataAttribute(ByVal pFieldName As String, pConfig As ETConfigModbusExport) As SuccessFailResult
        If pConfig Is Nothing OrElse _propertyDict Is Nothing Then Return SuccessFailResult.mDoNothing
        If Not _propertyDict.ContainsKey(pFieldName) Then Return SuccessFailResult.mDoNothing
        Dim pro As System.Reflection.PropertyInfo = _propertyDict(pFieldName)
        Dim attr As Global.DalnoLix.Entity.ExportDataAttribute = Attribute.GetCustomAttribute(pro, GetType(Entity.ExportDataAttribute))
        If attr IsNot Nothing Then
            pConfig.fRepeat = attr.mRepeat
            pConfig.fRepeatIncrement = attr.mRepeatIncrement
            pConfig.fRepeatNumber = attr.mRepeatNumber
            Return SuccessFailResult.mSuccess
        Else
            Return SuccessFailResult.createFail($"Field {pro.Name} is not configured with exportDataAttribute")
        End If
    End Function
    ''' <summary>
    ''' Accepts values that NumericHelper.isRationalNumeric finds within 0 to UInt16.MaxValue, which
    ''' is 65535, the range of a 16-bit Modbus register address.
    ''' </summary>
    Private Function validatAddressField(ByVal pRowIndex As Integer) As SuccessFailResult
        Dim obj As Object = xDataGridView.Rows(pRowIndex).Cells(xColumnValueAddress.Index).Value
        If NumericHelper.isRationalNumeric(obj, 0, UInt16.MaxValue) Then
            Return SuccessFailResult.mSuccess
        Else
            Return SuccessFailResult.createFail(My.Resources.rIncorrectAddressBit)
        End If
    End Function
    ''' <summary>
    ''' Settles a row after it passes validation. An item still Detached is removed from both lists,
    ''' and unchanged or deleted items are left alone. A changed item is added to mConfigList if it
    ''' came from the new row, and its repeat addresses are registered.
    ''' </summary>
    Private Sub xDataGridView_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.RowValidated
        If e.RowIndex < 0 OrElse e.RowIndex >= mCurrentViewList.Count OrElse Not xDataGridView.Visible Then Return
        Try
            Dim config As ETConfigModbusExport = getEditData(e.RowIndex).throwIfFalseOrNothing().mValue

            If config Is Nothing Then Return
            With config
                If config.mRowState = DataRowState.Detached Then
                    mCurrentViewList.Remove(config)
                    mConfigList.Remove(config)
                    Return
                End If

                If config.mRowState = DataRowState.Unchanged OrElse .mRowState = DataRowState.Deleted Then Return

                If Not mConfigList.Contains(config) Then
                    mConfigList.Add(config)
                End If
                If config.fRepeat Then
                    addRepeatItem(config).throwIfFalse()
                End If
            End With
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{318B79AD-AF6D-426B-AA7A-F7E5F9E4221B}", ex, "FrmModbusValueIndex.xDataGridView_RowValidated")
        End Try

    End Sub
    ''' <summary>
    ''' The grid row itself is never removed. Deletion needs a logged-in user and confirmation; then
    ''' the grid's removal is cancelled and the item is only marked deleted, so RowCount stays
    ''' matched to mCurrentViewList. The new row cannot be deleted.
    ''' </summary>
    Private Sub xDataGridView_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles xDataGridView.UserDeletingRow
        If e.Row.IsNewRow OrElse Not MyHub.mBase.mUserManager.isLogin Then
            e.Cancel = True
            Return
        End If
        If MsgBox(String.Format(My.Resources.rConfirmDeleFieldFmt, e.Row.Cells(xColumnModbusField.Index).Value), MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
            e.Cancel = True
            Return
        End If
        If e.Row.Index >= 0 AndAlso e.Row.Index < mCurrentViewList.Count Then
            e.Cancel = True
            Dim config = mCurrentViewList(e.Row.Index)
            deleModbusItem(config)
        End If
    End Sub
    Private Sub xDataGridView_SelectionChanged(sender As Object, e As EventArgs)
        checkControl()
    End Sub
    ''' <summary>
    ''' Handles values the grid could not show or parse, writing each error to the debug log first.
    ''' An object GUID missing from its combo resets to Guid.Empty with a tank-deleted note. A field
    ''' name missing from the list is replaced by _defaultFieldName when that is set, and other
    ''' errors go to the status bar.
    ''' </summary>
    Private Sub xDataGridView_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles xDataGridView.DataError
        MyHub.mBase.mDebugLog.writerError(sender, e.Exception)
        If e.ColumnIndex = xColumnObjGID.Index Then
            CType(xDataGridView.Rows(e.RowIndex).Cells(xColumnObjGID.Index), DataGridViewComboBoxCell).Value = Guid.Empty
            xHelp.Text = $"{My.Resources.rTankDeleted},{My.Resources.rUnableDisplay}"
        ElseIf e.ColumnIndex = xColumnModbusField.Index Then
            If _defaultFieldName IsNot Nothing Then
                CType(xDataGridView.Rows(e.RowIndex).Cells(xColumnModbusField.Index), DataGridViewComboBoxCell).Value = _defaultFieldName.mValue
            End If
            xHelp.Text = My.Resources.rTargetFieldNotExist
        Else
            showMessage(e.Exception.Message, EMMessageStatus.Error, 60000)
        End If

    End Sub
    ''' <summary>
    ''' Supplies each cell from its backing item in virtual mode. The index test lets Count itself
    ''' through, so the new row shows _initData through getEditData.
    ''' </summary>
    Private Sub DataGridViewX1_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridView.CellValueNeeded
        If mHalt OrElse Not xDataGridView.Visible OrElse e.RowIndex < 0 OrElse e.RowIndex > mCurrentViewList.Count Then Return
        Try
            Dim res As SuccessFailResult(Of ETConfigModbusExport) = getEditData(e.RowIndex)
            If res.isFalseOrNothing() Then Return

            Dim config As ETConfigModbusExport = res.mValue
            If config Is Nothing Then Return

            If e.ColumnIndex = xColumnDataType.Index Then
                e.Value = config.fDataType
            ElseIf e.ColumnIndex = xColumnFunction.Index Then
                e.Value = config.fModbusFunction
            ElseIf e.ColumnIndex = xColumnModbusField.Index Then
                ' A field missing from the current list is left blank rather than handed to the
                ' combo cell, whose list must contain its value.
                If _fieldList.Exists(Function(p) p.mValue = config.fFieldName) Then
                    e.Value = config.fFieldName
                End If
            ElseIf e.ColumnIndex = xColumnObjGID.Index Then
                e.Value = config.fObjectGID
            ElseIf e.ColumnIndex = xColumnObject.Index Then
                If config.fObjectType = EMObjectType.Tank AndAlso _TankList IsNot Nothing Then
                    Dim tank As Entity.Config_Tank = _TankList.Find(Function(p) p.fGID = config.fObjectGID)
                    If tank IsNot Nothing Then
                        e.Value = tank.fTankName
                    End If
                ElseIf config.fObjectType = EMObjectType.Gauge AndAlso _GaugeList IsNot Nothing Then
                    Dim gauge As TM_Gauge_Config = _GaugeList.Find(Function(p) p.fGID = config.fObjectGID)
                    If gauge IsNot Nothing Then
                        e.Value = gauge.fGaugeName
                    End If
                End If
            ElseIf e.ColumnIndex = xColumnPrecision.Index Then
                ' For these four types the precision is shown as 1 whatever is stored, and
                ' CellValuePushed stores 1 for them as well.
                If config.fDataType = EMModbusDataType.Double OrElse config.fDataType = EMModbusDataType.Word_16 OrElse config.fDataType = EMModbusDataType.Signed_32_Swap OrElse config.fDataType = EMModbusDataType.FloatSwap Then
                    e.Value = 1.0 '重新修改-20180120
                Else
                    e.Value = config.fPrecision
                End If
            ElseIf e.ColumnIndex = xColumnMin.Index Then
                e.Value = config.fMin
            ElseIf e.ColumnIndex = xColumnMax.Index Then
                e.Value = config.fMax
            ElseIf e.ColumnIndex = xColumnRemark.Index Then
                e.Value = config.fRemark
            ElseIf e.ColumnIndex = xColumnUnitAdjust.Index Then
                e.Value = config.fUnitAdjust
            ElseIf e.ColumnIndex = xColumnValueAddress.Index Then
                e.Value = config.fValueAddress
            ElseIf e.ColumnIndex = xColumnNullValue.Index Then
                e.Value = config.fNullValueHandle
            ElseIf e.ColumnIndex = xColumnUserDefind.Index Then
                ' Outside UserDefind handling this column shows an empty string.
                If config.fNullValueHandle = EMNullValueHandle.UserDefind Then
                    e.Value = config.fUserDefindExport
                Else
                    e.Value = String.Empty
                End If
            ElseIf e.ColumnIndex = xColumnRepeatNum.Index Then
                e.Value = config.fRepeatNumber
            End If
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{14F5BAC3-C434-4340-B452-85CFC46EA549}", ex, "FrmModbusValueIndex.DataGridViewX1_CellValueNeeded")
        End Try
    End Sub
    ''' <summary>
    ''' Writes an edited cell back into its item between beginEdit and endEdit. The Finally stamps
    ''' the user and time and ends the edit even if a conversion throws. The new row at index Count
    ''' is not handled here. The row is then rechecked and the buttons refreshed.
    ''' </summary>
    Private Sub DataGridViewX1_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridView.CellValuePushed
        If mHalt OrElse e.RowIndex < 0 OrElse e.RowIndex >= mCurrentViewList.Count Then Return
        Try
            Dim config As ETConfigModbusExport = mCurrentViewList(e.RowIndex)
            Try
                config.beginEdit()
                If e.ColumnIndex = xColumnDataType.Index Then
                    config.fDataType = CType(e.Value, EMModbusDataType)
                    ' Choosing a data type on a row whose address is still 0 fills the address
                    ' from the previous row plus a step chosen by that row's type. The step is 1
                    ' for Word_16_Swap, Bool and Signed_16, 4 for Double and Signed_32_Swap, and 2
                    ' for the rest, so a previous Double at 20 gives 24. Unlike
                    ' getAddressAddByType, unlisted types step by 2 here.
                    If e.RowIndex > 0 AndAlso mCurrentViewList(e.RowIndex).fValueAddress = 0 Then
                        Select Case mCurrentViewList(e.RowIndex - 1).fDataType
                            Case EMModbusDataType.Word_16_Swap
                                mCurrentViewList(e.RowIndex).fValueAddress = mCurrentViewList(e.RowIndex - 1).fValueAddress + 1
                            Case EMModbusDataType.Bool, EMModbusDataType.Signed_16
                                mCurrentViewList(e.RowIndex).fValueAddress = mCurrentViewList(e.RowIndex - 1).fValueAddress + 1
                            Case EMModbusDataType.Word_32, EMModbusDataType.Word_32_Swap
                                mCurrentViewList(e.RowIndex).fValueAddress = mCurrentViewList(e.RowIndex - 1).fValueAddress + 2
                            Case EMModbusDataType.Word_16, EMModbusDataType.FloatSwap
                                mCurrentViewList(e.RowIndex).fValueAddress = mCurrentViewList(e.RowIndex - 1).fValueAddress + 2
                            Case EMModbusDataType.Double, EMModbusDataType.Signed_32_Swap
                                mCurrentViewList(e.RowIndex).fValueAddress = mCurrentViewList(e.RowIndex - 1).fValueAddress + 4
                            Case Else
                                mCurrentViewList(e.RowIndex).fValueAddress = mCurrentViewList(e.RowIndex - 1).fValueAddress + 2
                        End Select


                    End If
                ElseIf e.ColumnIndex = xColumnFunction.Index Then
                    config.fModbusFunction = CType(e.Value, EMModbusFunction)
                ElseIf e.ColumnIndex = xColumnModbusField.Index Then
                    config.fFieldName = e.Value
                ElseIf e.ColumnIndex = xColumnObjGID.Index Then
                    config.fObjectGID = e.Value
                ElseIf e.ColumnIndex = xColumnPrecision.Index Then
                    If config.fDataType = EMModbusDataType.Double OrElse config.fDataType = EMModbusDataType.Word_16 OrElse config.fDataType = EMModbusDataType.Signed_32_Swap OrElse config.fDataType = EMModbusDataType.FloatSwap Then
                        config.fPrecision = 1.0 '重新修改-20180120
                    Else
                        config.fPrecision = e.Value
                    End If
                ElseIf e.ColumnIndex = xColumnMin.Index Then
                    ' An entered minimum below the bound from ModbusExport.getCorrectMinValue is
                    ' raised to that bound; with a bound of 0, entering -5 stores 0.
                    Dim minDefaultValue As Double = ModbusExport.getCorrectMinValue(mCurrentViewList(e.RowIndex))
                    config.fMin = Math.Max(Convert.ToDouble(e.Value), minDefaultValue)
                ElseIf e.ColumnIndex = xColumnMax.Index Then
                    ' An entered maximum above the bound from ModbusExport.getCorrectMaxValue is
                    ' lowered to that bound.
                    Dim maxDefaultValue As Double = ModbusExport.getCorrectMaxValue(mCurrentViewList(e.RowIndex))
                    config.fMax = Math.Min(Convert.ToDouble(e.Value), maxDefaultValue)
                ElseIf e.ColumnIndex = xColumnRemark.Index Then
                    config.fRemark = e.Value
                ElseIf e.ColumnIndex = xColumnUnitAdjust.Index Then
                    config.fUnitAdjust = e.Value
                ElseIf e.ColumnIndex = xColumnValueAddress.Index Then
                    config.fValueAddress = e.Value
                ElseIf e.ColumnIndex = xColumnNullValue.Index Then
                    config.fNullValueHandle = CType(e.Value, EMNullValueHandle)
                ElseIf e.ColumnIndex = xColumnUserDefind.Index Then
                    If config.fNullValueHandle = EMNullValueHandle.UserDefind Then
                        ' Val reads only the leading numeric part of the text, so text that starts
                        ' without a number stores 0.
                        config.fUserDefindExport = Val(e.Value)
                    End If
                ElseIf e.ColumnIndex = xColumnRepeatNum.Index Then
                    config.fRepeatNumber = e.Value
                End If
            Finally
                config.fModifyUser = MyHub.mBase.mUserName
                config.fModifyTime = DateTime.Now
                config.endEdit(True)
            End Try
            checkRowAndShowMsg(mCurrentViewList(e.RowIndex), e.RowIndex)
            checkControl()
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{E1803872-1E9C-4908-8CDA-0CFB74B48E74}", ex, "FrmModbusValueIndex.DataGridViewX1_CellValuePushed")
        End Try

    End Sub
    ''' <summary>
    ''' Runs checkRow and shows its message on the status bar and the row header, as Error when the
    ''' check failed and as Success otherwise.
    ''' </summary>
    Private Function checkRowAndShowMsg(ByVal pConfig As ETConfigModbusExport, ByVal pRowIndex As Integer) As SuccessFailResult
        Return checkRow(pConfig).nextDo(Sub(p) showMessageAndOnGridRowHeader(p.mInfo, If(p.isFalse(), EMMessageStatus.Error, EMMessageStatus.Success), 5000, pRowIndex))
    End Function
    ''' <summary>
    ''' Checks the value range with ModbusExport.checkRangeValueOver first, then the address
    ''' conflicts. toReversal turns a Yes conflict into a false result, so throwIfFalse raises it
    ''' and the catch returns it as a failed result.
    ''' </summary>
    Private Function checkRow(ByVal pConfig As ETConfigModbusExport) As SuccessFailResult
        Try
            checkRowRangeValue(pConfig).throwIfFalse()
            If pConfig.fRepeat Then
                checkAutoRepeatAddressHaveConflict(pConfig).toReversal().throwIfFalse()
            Else
                checkAddressConflictForNotRepeat(pConfig).toReversal().throwIfFalse()
            End If
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    Private Function checkRowRangeValue(ByVal pConfig As ETConfigModbusExport) As SuccessFailResult
        Try
            ModbusExport.checkRangeValueOver(pConfig).throwIfFalse()
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    ''' <summary>
    ''' Item behind the grid's new row, built by NewRowNeeded and marked Detached. Until
    ''' UserAddedRow moves it into mCurrentViewList, getEditData returns it for row index Count.
    ''' </summary>
    Private _initData As ETConfigModbusExport
    ''' <summary>
    ''' With existing rows, the last one is cloned, so function, object and precision carry over,
    ''' while field, data type, remark and null handling reset to the first choices and defaults.
    ''' Its address comes from calcAddress on the new row's index: with three items RowCount is 4,
    ''' so calcAddress(3) reads row 2. If that fails, the clone's address is raised by 1.
    ''' </summary>
    Private Sub DataGridViewX1_NewRowNeeded(sender As Object, e As DataGridViewRowEventArgs) Handles xDataGridView.NewRowNeeded
        Try
            If mCurrentViewList Is Nothing Then Return
            If mCurrentViewList.Count > 0 Then
                Dim lastConfig As ETConfigModbusExport = mCurrentViewList(mCurrentViewList.Count - 1)
                _initData = lastConfig.Clone()
                With _initData
                    .fFieldName = _fieldList(0).mValue
                    .fDataType = CInt(_DataTypeBindList(0).theValue)
                    .fRemark = ""
                    .fNullValueHandle = EMNullValueHandle.Default
                    Dim resultCalcAddress = calcAddress(xDataGridView.RowCount - 1)
                    If resultCalcAddress.isTrue() Then
                        _initData.fValueAddress = resultCalcAddress.mValue
                    Else
                        _initData.fValueAddress += 1
                    End If

                End With
            Else '第一行是空的
                ' Without rows to copy, the item is built from defaults: function from the
                ' function box, the selected object and type, precision and unit factor 1, and
                ' address 1. The data type is set before the min and max bounds are taken, because
                ' those bounds are computed from the item.
                _initData = New ETConfigModbusExport
                With _initData
                    .fModuleType = CInt(ExtendModuleEnum.TankMonitorFacade)
                    .fModifyUser = MyHub.mBase.mUserName
                    .fFieldName = ""
                    .fDataType = CInt(_DataTypeBindList(0).theValue)

                    Dim fun As ValueObject(Of EMModbusFunction) = CType(xFunction.SelectedItem, ValueObject(Of EMModbusFunction))
                    .fModbusFunction = fun.mValue
                    .fObjectGID = mObjectGID
                    .fObjectType = mObjectType
                    .fPrecision = 1.0
                    .fOffset = 0
                    .fNullValueHandle = EMNullValueHandle.Default
                    .fRemark = ""
                    .fUnitAdjust = 1.0
                    .fValueAddress = 1
                    .fMin = ModbusExport.getCorrectMinValue(_initData)
                    .fMax = ModbusExport.getCorrectMaxValue(_initData)
                End With
            End If
            ' Each pending row gets a fresh GUID, so conflict checks, which exclude an item's own
            ' GID, never mistake it for the row it was cloned from; Detached marks it as not yet
            ' committed.
            _initData.fGID = Guid.NewGuid()
            _initData.setDetached()
            checkControl()
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{BD8EF364-2782-42F0-B572-9E7EF49F7BC5}", ex, "FrmModbusValueIndex.DataGridViewX1_NewRowNeeded")
        End Try
    End Sub
    Private Sub xDataGridView_ReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xDataGridView.ReadOnlyChanged
        checkControl()
    End Sub
    Private Sub xDataGridView_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView.RowEnter
        Try
            ' Recorded for the delete button, the field combo handler and the repeat info shown on
            ' mouse click.
            _CurrentRowIndex = e.RowIndex
            checkControl()
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{1FBCA221-B02F-4A6D-B7DE-EAFE68E61D78}", ex, "FrmModbusValueIndex.xDataGridView_RowEnter")
        End Try
    End Sub
    Private Sub xDataGridView_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xDataGridView.MouseClick
        Try
            ' Clicking in the grid shows repeat details for the current row when it is a repeating
            ' item.
            If _CurrentRowIndex >= 0 AndAlso _CurrentRowIndex < xDataGridView.RowCount Then
                showRepeatItemInfo(_CurrentRowIndex)
            End If
            checkControl()
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{E0D5EB0C-C9A6-40AB-BFFA-CEB72315F539}", ex, "FrmModbusValueIndex.xDataGridView_MouseClick")
        End Try
    End Sub
    ''' <summary>
    ''' Clones of repeating items, one at each generated address, sharing their source's GID.
    ''' createAllRepeatValueAddress rebuilds it, addRepeatItem extends it and deleModbusItem trims
    ''' it, and the conflict checks treat its addresses as occupied.
    ''' </summary>
    Private _RepeatValueAddressList As New List(Of ETConfigModbusExport)

    ''' <summary>
    ''' Once the user starts the new row, its pending item joins mCurrentViewList and _initData is
    ''' cleared so the next NewRowNeeded builds a fresh one; the item reaches mConfigList only in
    ''' RowValidated.
    ''' </summary>
    Private Sub xDataGridView_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles xDataGridView.UserAddedRow
        If mHalt Then Return
        If mCurrentViewList IsNot Nothing AndAlso _initData IsNot Nothing Then
            mCurrentViewList.Add(_initData)
            _initData = Nothing
        End If
    End Sub
    ''' <summary>
    ''' The grid reuses its editing controls, so each handler is removed before it is added, keeping
    ''' exactly one subscription. The address editor gets its custom-button handler and the field
    ''' combo gets its selection handler.
    ''' </summary>
    Private Sub xDataGridView_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles xDataGridView.EditingControlShowing
        If xDataGridView.CurrentCell.ColumnIndex = xColumnValueAddress.Index AndAlso TypeOf (e.Control) Is DevComponents.DotNetBar.Controls.DataGridViewIntegerInputEditingControl Then
            Dim addressBit As DevComponents.DotNetBar.Controls.DataGridViewIntegerInputEditingControl = e.Control
            RemoveHandler addressBit.ButtonCustomClick, AddressOf addressCustomClick
            AddHandler addressBit.ButtonCustomClick, AddressOf addressCustomClick
        End If
        If xDataGridView.CurrentCell.ColumnIndex = xColumnModbusField.Index AndAlso TypeOf (e.Control) Is DataGridViewComboBoxEditingControl Then
            Dim combo As DataGridViewComboBoxEditingControl = e.Control
            RemoveHandler combo.SelectedIndexChanged, AddressOf xColumnField_SelectedIndexChanged
            AddHandler combo.SelectedIndexChanged, AddressOf xColumnField_SelectedIndexChanged
        End If
    End Sub
    ''' <summary>
    ''' When a field is picked in the combo, the current row's item takes that field's repeat
    ''' defaults right away, before the cell value is committed; errors are shown as warnings.
    ''' </summary>
    Private Sub xColumnField_SelectedIndexChanged(sender As Object, e As EventArgs)
        If xDataGridView.CurrentCell.ColumnIndex = xColumnModbusField.Index Then
            Dim comb As DataGridViewComboBoxEditingControl = CType(sender, DataGridViewComboBoxEditingControl)
            If comb IsNot Nothing Then

                Try
                    If comb.SelectedItem Is Nothing Then Return
                    Dim field As ValueObject(Of String) = CType(comb.SelectedItem, ValueObject(Of String))
                    If field Is Nothing OrElse String.IsNullOrEmpty(field.mValue) Then Return
                    Dim res As SuccessFailResult(Of ETConfigModbusExport) = getEditData(_CurrentRowIndex).throwIfFalse()
                    If res.isNothing() Then Return
                    Dim config = res.mValue
                    loadRepeatDefaultFromExportDataAttribute(field.mValue, config).throwIfFalse()
                Catch ex As Exception
                    showMessage(ex.Message, EMMessageStatus.Warning, 5000)
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' The address editor's custom button fills in the address that follows the previous row, as
    ''' computed by calcAddress; the first row has no previous row and is left alone.
    ''' </summary>
    Private Sub addressCustomClick(sender As Object, e As EventArgs)
        If xDataGridView.CurrentCell.ColumnIndex = xColumnValueAddress.Index Then
            Dim addressBit As DevComponents.DotNetBar.Controls.DataGridViewIntegerInputEditingControl = sender
            If addressBit Is Nothing OrElse xDataGridView.CurrentRow.Index = 0 Then Return
            calcAddress(xDataGridView.CurrentRow.Index).trueNext(Sub(p) addressBit.Value = p.mValue)
        End If
    End Sub
    ''' <summary>
    ''' For a repeating item at _CurrentRowIndex, shows its increment, its count and its last
    ''' generated address; address 100 with increment 2 and count 3 reports 106.
    ''' </summary>
    Private Function showRepeatItemInfo(ByVal pRowIndex As Integer) As SuccessFailResult
        If _CurrentRowIndex >= 0 AndAlso _CurrentRowIndex < mCurrentViewList.Count Then
            Dim config As ETConfigModbusExport = mCurrentViewList(_CurrentRowIndex)
            If config.fRepeat Then
                Dim msg As String = String.Format(My.Resources.rInfoAutoRepeatItemFmt3, config.getRepeatIncrement(), config.fRepeatNumber, config.fValueAddress + config.getRepeatIncrement() * config.fRepeatNumber)
                showMessage(msg, EMMessageStatus.Success, 30000)
                Return SuccessFailResult.mSuccess
            End If
        End If
        Return SuccessFailResult.mDoNothing
    End Function

    ''' <summary>
    ''' 计算地址，只记录单个寄存器的地址，不含重复。
    ''' </summary>
    ''' <param name="pRowIndex">表格行索引，注意不是字段列表行索引。</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function calcAddress(ByVal pRowIndex As Integer) As SuccessFailResult(Of Integer)
        Try
            ' For a previous row at 100 of type Word_32 (step 2) without repeat, the result is
            ' 102. With repeat increment 2 and count 3 it is 100 + 6 + 2 = 108, which skips past
            ' the repeated addresses. Row 0 has no previous row, so it gets no address.
            Dim config As ETConfigModbusExport = getEditData(pRowIndex - 1).throwIfFalseOrNothing().mValue
            If config Is Nothing Then Return SuccessFailResult(Of Integer).mDoNothing

            Dim addressAdd As Integer = 1
            If config.fRepeat Then
                addressAdd = (config.fRepeatIncrement * config.fRepeatNumber) + getAddressAddByType(config.fDataType)
            Else
                addressAdd = getAddressAddByType(config.fDataType)
            End If
            Return SuccessFailResult(Of Integer).createSuccess(config.fValueAddress + addressAdd)

        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    ''' <summary>
    ''' Address steps that one value of the type takes: 2 for Word_32, Word_32_Swap, Word_16 and
    ''' FloatSwap, 4 for Double and Signed_32_Swap, and 1 for any other type.
    ''' </summary>
    Private Function getAddressAddByType(ByVal pDataType As EMModbusDataType) As Integer
        If pDataType = EMModbusDataType.Word_32 OrElse pDataType = EMModbusDataType.Word_32_Swap Then
            Return 2
        ElseIf pDataType = EMModbusDataType.Word_16 OrElse pDataType = EMModbusDataType.FloatSwap Then
            Return 2
        ElseIf pDataType = EMModbusDataType.Double OrElse pDataType = EMModbusDataType.Signed_32_Swap Then
            Return 4
        Else
            Return 1
        End If
    End Function
End Class
