' Edits the database-export settings: connection settings held in MyHub.mMain.mProperty, plus a
' list of ETConfigDBExport field mappings loaded through DAConfigDBExport. run loads the
' connection settings and the mapping list. It then fills the field column from TankData
' properties marked for DBExport, shows the list in a virtual-mode grid, and pauses the running
' export; disposeMe resumes it when the form closes. The grid reads and writes list entries by row
' index through CellValueNeeded and CellValuePushed, and NewRowNeeded appends entries.
' checkControl recomputes button and panel state after nearly every change. Saving writes the
' properties first, then submits the list if it has pending changes.
Imports DalnoLix.TankMonitor
Imports DevComponents.DotNetBar
Imports DalnoLix.Contracts.Base
Imports Lorvinix.ShareModule
Imports Lorvinix.DBProxy.DBArmor
Imports DevComponents.DotNetBar.Metro
Imports DalnoLix.Entity
Imports Lorvinix.Contracts.DBProxy.V1

Public Class FrmDBExportConfig
    Implements IRunControl

    ''' <summary>
    ''' Grid row i shows mConfigList(i); when adding is allowed, the extra last row (index = Count)
    ''' is the new row and has no entry yet.
    ''' </summary>
    Public mConfigList As DBList(Of ETConfigDBExport)
    ''' <summary>
    ''' Created in loadFieldConfig, used by saveData to submit the list, and disposed and cleared in
    ''' disposeMe.
    ''' </summary>
    Private _DA As DAConfigDBExport
    Public mModuleType As ExtendModuleEnum = ExtendModuleEnum.TankMonitor
    ''' <summary>
    ''' Set after any successful save; FormClosed turns it into DialogResult OK even if later edits
    ''' were discarded.
    ''' </summary>
    Private _Modified As Boolean = False
    Private _defaultFieldValue As String

    Private _propertyList() As System.Reflection.PropertyInfo
    ''' <summary>
    ''' Keyed by TankData property name, rebuilt by bindField for the properties offered in the
    ''' field column.
    ''' </summary>
    Private _propertyDict As New Dictionary(Of String, System.Reflection.PropertyInfo)
    ''' <summary>
    ''' Data source of the field column: each item's mText is the shown caption and its mValue the
    ''' property name stored in fMyFieldName.
    ''' </summary>
    Private _fieldList As New List(Of ValueObject(Of String))
    Private _defaultFieldName As ValueObject(Of String)
    ''' <summary>
    ''' -1 means no row entered; showList resets it, RowEnter sets it, and xDelete_Click requires it
    ''' to be inside the list.
    ''' </summary>
    Private _CurrentRowIndex As Integer = -1


    ''' <summary>
    ''' Ignores indexes outside the list, such as the new row at index Count.
    ''' </summary>
    Private Sub setFieldInfo(pRowIndex As Integer)

        If pRowIndex >= 0 AndAlso pRowIndex < mConfigList.Count Then
            setFieldInfo(mConfigList(pRowIndex))
        End If

    End Sub

    ''' <summary>
    ''' Fills fDataType and fDataLength from the TankData property named in fMyFieldName and its
    ''' ExportDataAttribute category. An empty name, an unknown property, a missing attribute or any
    ''' other category leaves the entry unchanged.
    ''' </summary>
    Private Sub setFieldInfo(pData As ETConfigDBExport)

        If String.IsNullOrEmpty(pData.fMyFieldName) = False Then

            Dim vPiModel As System.Reflection.PropertyInfo = GetType(DalnoLix.TankMonitor.TankData).GetProperty(pData.fMyFieldName)
            If Not vPiModel Is Nothing Then
                Dim vExportAttr As Entity.ExportDataAttribute = System.Attribute.GetCustomAttribute(vPiModel, GetType(Entity.ExportDataAttribute))
                If Not vExportAttr Is Nothing Then
                    ' DeviceConst takes its length from the attribute's mMaxLength; the type name
                    ' always comes from the property's .NET type.
                    If vExportAttr.mEMDataType = EMExportDataAttribute.DeviceConst Then
                        pData.fDataType = DataTypeAgent.getFieldTypeName(vPiModel.PropertyType)
                        pData.fDataLength = vExportAttr.mMaxLength
                    ElseIf vExportAttr.mEMDataType = EMExportDataAttribute.DeviceValue Then
                        pData.fDataType = DataTypeAgent.getFieldTypeName(vPiModel.PropertyType)
                        ' DeviceValue properties always get length 12, whatever their type.
                        pData.fDataLength = 12
                    ElseIf vExportAttr.mEMDataType = EMExportDataAttribute.DeviceAlarm OrElse vExportAttr.mEMDataType = EMExportDataAttribute.BoxError OrElse vExportAttr.mEMDataType = EMExportDataAttribute.ManualParams Then
                        ' Alarm, box-error and manual-parameter properties take a length derived
                        ' from the property type.
                        Dim vL As Integer = DataTypeCheck.getTypeLength(vPiModel.PropertyType)
                        pData.fDataType = DataTypeAgent.getFieldTypeName(vPiModel.PropertyType)
                        pData.fDataLength = vL
                    End If
                End If
            End If

        End If


    End Sub
    ''' <summary>
    ''' disposeMe runs first, so the paused export resumes whether or not anything was saved.
    ''' </summary>
    Private Sub FrmDBExportConfig_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.disposeMe()
        If (_Modified) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' Asks before closing with unsaved changes; answering No cancels the close. Which check
    ''' applies depends on the stored enable flag, not on the checkbox.
    ''' </summary>
    Private Sub FrmDBExportConfig_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (MyHub.mMain.mProperty.mDBExportEnable = True) Then
            ' Commits a half-edited row first, so its value reaches the list before submitRequird
            ' is asked; focus is moved out of the grid.
            If xDataGridView.IsCurrentRowDirty = True Then
                xDataGridView.EndEdit()
                xTextBox1TableName.Focus()
            End If
            If mConfigList.submitRequird() = True Then
                If MsgBox(My.Resources.rConfirmExitWhenNotSaveData, MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Else
            ' With export stored as disabled, only a changed checkbox counts as unsaved; grid and
            ' text edits are not checked here.
            If MyHub.mMain.mProperty.mDBExportEnable <> xCheckBoxDBExport.Value Then
                If MsgBox(My.Resources.rConfirmExitWhenNotSaveSetting, MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub FrmModbusValueIndex_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.run()
        ' Set only after run, so change handlers fired while controls are first filled do not call
        ' checkControl(True).
        mLoaded = True
    End Sub

    ''' <summary>
    ''' A TankData property is offered only if it is readable, has ExportDataAttribute and its
    ''' support flags include DBExport. Its caption is the attribute's mText, else its DisplayName,
    ''' else rsUnknow. With pSaveCached True, existing field items are kept and new ones appended
    ''' after them.
    ''' </summary>
    Private Sub bindField(Optional pSaveCached As Boolean = False)

        Dim vType As System.Type = GetType(DalnoLix.TankMonitor.TankData)

        _propertyList = vType.GetProperties()
        ' With no properties it returns before rebinding, so the column keeps its previous data
        ' source.
        If _propertyList.Length = 0 Then Exit Sub
        Dim vFieldText As String = My.Resources.rsUnknow
        _propertyDict.Clear()
        If pSaveCached = False Then
            _fieldList.Clear()
        End If
        For Each vPi As System.Reflection.PropertyInfo In _propertyList
            vFieldText = My.Resources.rsUnknow
            If vPi.CanRead AndAlso vPi.IsDefined(GetType(System.ComponentModel.DisplayNameAttribute), True) = True Then
                Dim vDisplayNameAttr As System.ComponentModel.DisplayNameAttribute = System.Attribute.GetCustomAttribute(vPi, GetType(System.ComponentModel.DisplayNameAttribute))
                If Not vDisplayNameAttr Is Nothing Then
                    vFieldText = vDisplayNameAttr.DisplayName
                End If
            End If
            If vPi.CanRead AndAlso vPi.IsDefined(GetType(Entity.ExportDataAttribute), True) = True Then
                Dim vExportAttr As Entity.ExportDataAttribute = System.Attribute.GetCustomAttribute(vPi, GetType(Entity.ExportDataAttribute))
                If Not vExportAttr Is Nothing Then
                    ' Bitwise flag test: a support type that combines DBExport with other
                    ' protocols still passes.
                    If (vExportAttr.mExportProtocolSupportType And DalnoLix.Entity.EMExportProtocolType.DBExport) > 0 Then
                        If (String.IsNullOrEmpty(vExportAttr.mText) = False) Then
                            vFieldText = vExportAttr.mText
                        End If
                        '处理属性字典
                        _propertyDict.Add(vPi.Name, vPi)
                        '处理文本
                        _fieldList.Add(New ValueObject(Of String)(vFieldText, vPi.Name))
                    End If

                End If
            End If
        Next

        xColumnField.DisplayMember = "mText"
        xColumnField.ValueMember = "mValue"
        xColumnField.DataSource = _fieldList
        ' The first offered field becomes the default; with no fields the previous default is
        ' kept.
        If (_fieldList.Count > 0) Then
            _defaultFieldName = _fieldList(0)
        End If

    End Sub

    ''' <summary>
    ''' Save, Delete and the connection builder start disabled and are re-enabled from the current
    ''' state. pChange True counts the form as changed even when the list has nothing to submit,
    ''' e.g. after typing a new table name.
    ''' </summary>
    Private Sub checkControl(Optional pChange As Boolean = False)
        xSave.Enabled = False
        xDelete.Enabled = False
        xButtonConnectionCreate.Enabled = False
        ' User rights are applied to the checkbox before its value drives the panels below.
        MyHub.mBase.mUserManager.disableIfNoRight(xCheckBoxDBExport, True)

        If xDataGridView.SelectedRows.Count > 0 Then
            xDelete.Enabled = True
        End If

        xPanelConnectionConfig.Enabled = xCheckBoxDBExport.Value
        xPanelFieldConfig.Enabled = xCheckBoxDBExport.Value

        If (xCheckBoxDBExport.Value) Then

            With xDataGridView
                .AllowUserToAddRows = True
                .ReadOnly = False
            End With

            If Not xComboBoxDBType.SelectedItem Is Nothing Then
                ' SelectedValue is parsed as a SupportDb member name; only Oracle enables the
                ' connection builder dialog.
                If Not xComboBoxDBType.SelectedItem Is Nothing AndAlso CInt([Enum].Parse(GetType(SupportDb), CStr(xComboBoxDBType.SelectedValue))) = SupportDb.Oracle Then
                    xButtonConnectionCreate.Enabled = True
                End If
                ' Save needs a non-blank connection string and table name, plus a pending list
                ' change, a checkbox differing from the stored flag, or pChange.
                If (xTxtDBExportConnectionString.Text.Trim.Length > 0) AndAlso (xTextBox1TableName.Text.Trim.Length > 0) AndAlso (mConfigList.submitRequird() OrElse xCheckBoxDBExport.Value <> MyHub.mMain.mProperty.mDBExportEnable OrElse pChange = True) Then
                    xSave.Enabled = True
                End If
            End If

        Else

            ' With export off, the grid is read-only with no new row; Save is enabled only when
            ' switching the stored flag.
            With xDataGridView
                .AllowUserToAddRows = False
                .ReadOnly = True
            End With

            If xCheckBoxDBExport.Value <> MyHub.mMain.mProperty.mDBExportEnable Then
                xSave.Enabled = True
            End If

        End If

    End Sub

    Private Sub xBtnCancel_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub xDataGridView1_SelectionChanged(sender As Object, e As System.EventArgs) Handles xDataGridView.SelectionChanged
        Me.checkControl()
    End Sub

    ''' <summary>
    ''' False until Load has finished run; change handlers test it.
    ''' </summary>
    Property mLoaded As Boolean Implements IRunControl.mLoaded

    Sub bindEvent() Implements IRunControl.bindEvent

    End Sub

    Sub breakEvent() Implements IRunControl.breakEvent

    End Sub

    Private Sub bindUnitAdjust()
        ' Factors are powers of ten from 0.0001 to 10000; the column stores the Double value, so
        ' fUnitAdjust 1 shows as "1".
        Dim vList As New List(Of ValueObject(Of Double))
        vList.Add(New ValueObject(Of Double)("0.0001", 0.0001))
        vList.Add(New ValueObject(Of Double)("0.001", 0.001))
        vList.Add(New ValueObject(Of Double)("0.01", 0.01))
        vList.Add(New ValueObject(Of Double)("0.1", 0.1))
        vList.Add(New ValueObject(Of Double)("1", 1))
        vList.Add(New ValueObject(Of Double)("10", 10))
        vList.Add(New ValueObject(Of Double)("100", 100))
        vList.Add(New ValueObject(Of Double)("1000", 1000))
        vList.Add(New ValueObject(Of Double)("10000", 10000))
        xColumnUnitAdjust.DisplayMember = "mText"
        xColumnUnitAdjust.ValueMember = "mValue"
        xColumnUnitAdjust.DataSource = vList
    End Sub

    ''' <summary>
    ''' Resumes the export paused in run and releases the data access object; a second call skips
    ''' the dispose because _DA is cleared.
    ''' </summary>
    Public Sub disposeMe() Implements IRunControl.disposeMe
        If Not MyHub.mMain.mDBExport Is Nothing Then
            MyHub.mMain.mDBExport.resumeMe()
        End If
        If Not _DA Is Nothing Then
            _DA.Dispose()
            _DA = Nothing
        End If
    End Sub

    ''' <summary>
    ''' When True, the grid's CellValueNeeded and CellValuePushed do nothing.
    ''' </summary>
    Property mHalt As Boolean Implements IRunControl.mHalt

    Private Sub loadConnectionConfig()

        Dim vSupportDBType As String = MyHub.mMain.mProperty.mDBExportDBType

        Dim vEnumProvider As New TankFacadeEnumProvider()
        vEnumProvider.bindSupportDBType(xComboBoxDBType)
        ' FindString selects the first item starting with the stored type text; if none matches it
        ' returns -1 and nothing is selected.
        xComboBoxDBType.SelectedIndex = xComboBoxDBType.FindString(vSupportDBType)
        xTxtDBExportConnectionString.Text = MyHub.mMain.mProperty.mDBExportConnnectionString
        xTextBox1TableName.Text = MyHub.mMain.mProperty.mDBExportTableName
        xNumericUpDownDBExportInteval.Value = MyHub.mMain.mProperty.mDBExportInterval
        xPanelConnectionConfig.Enabled = MyHub.mMain.mProperty.mDBExportEnable
        xTableHaveRef.Checked = MyHub.mMain.mProperty.mDBExportTableHaveRef

    End Sub

    ''' <summary>
    ''' The enable flag is always written, but the other settings only while enabled, so disabling
    ''' keeps the previous connection settings. save(Nothing) then persists them.
    ''' </summary>
    Private Sub saveConnectionConfig()

        MyHub.mMain.mProperty.mDBExportEnable = xCheckBoxDBExport.Value

        If (MyHub.mMain.mProperty.mDBExportEnable) Then
            MyHub.mMain.mProperty.mDBExportDBType = CStr(xComboBoxDBType.SelectedValue)
            MyHub.mMain.mProperty.mDBExportConnnectionString = xTxtDBExportConnectionString.Text.Trim
            MyHub.mMain.mProperty.mDBExportTableName = xTextBox1TableName.Text.Trim
            MyHub.mMain.mProperty.mDBExportInterval = xNumericUpDownDBExportInteval.Value
            MyHub.mMain.mProperty.mDBExportTableHaveRef = xTableHaveRef.Checked
        End If
        MyHub.mMain.mProperty.save(Nothing)
    End Sub

    Private Sub loadFieldConfig()
        ' Sets the condition's fModuleType to mModuleType and loads the list by that condition
        ' name; the list stays tied to _DA for submit.
        _DA = New DAConfigDBExport
        _DA.mCondition.fModuleType = mModuleType
        mConfigList = _DA.mFunctions.getDBListByConditionName("fModuleType")
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from mConfigList while it is hidden; CellValueNeeded skips an invisible
    ''' grid, so no entry is read half-way. Example: 3 entries with adding allowed give RowCount 4,
    ''' the last being the new row.
    ''' </summary>
    Private Sub showList()
        _CurrentRowIndex = -1
        With xDataGridView
            .Visible = False
            ' No current cell while the rows go: under Mono the grid moves it from row to row as they are
            ' removed, and at last into the new row, whose NewRowNeeded adds an entry to the list.
            .CurrentCell = Nothing
            ' Adding is switched off before clearing, because RowCount can only be 0 without the
            ' new row.
            .AllowUserToAddRows = False
            .RowCount = 0
            .Refresh()
            ' Adding is re-enabled from the stored flag, not from the checkbox; checkControl later
            ' aligns it with the checkbox.
            If MyHub.mMain.mProperty.mDBExportEnable Then
                .AllowUserToAddRows = True
                .ReadOnly = False
            End If
        End With
        If Not mConfigList Is Nothing AndAlso mConfigList.Count > 0 Then
            ' Detached entries are dropped so they get no grid row and row indexes stay aligned
            ' with the list.
            mConfigList.RemoveAll(Function(p) p.mRowState = DataRowState.Detached)
        End If
        If Not mConfigList Is Nothing Then
            xDataGridView.RowCount = mConfigList.Count + IIf(xDataGridView.AllowUserToAddRows, 1, 0)
        Else
            xDataGridView.RowCount = 0 + IIf(xDataGridView.AllowUserToAddRows, 1, 0)
        End If
        xDataGridView.Refresh()
        xDataGridView.Visible = True
    End Sub

    ''' <summary>
    ''' Order matters: the list must be loaded and the field and unit columns bound before showList
    ''' makes the grid ask for cell values. checkControl runs last, when every control holds its
    ''' loaded value.
    ''' </summary>
    Sub run() Implements IRunControl.run
        xCheckBoxDBExport.Value = MyHub.mMain.mProperty.mDBExportEnable
        loadConnectionConfig()
        loadFieldConfig()
        bindField(False)
        bindUnitAdjust()
        showList()
        If Not MyHub.mMain.mDBExport Is Nothing Then
            MyHub.mMain.mDBExport.pauseMe()
        End If
        checkControl()
    End Sub

    ''' <summary>
    ''' The dialog starts from the current connection string. On OK the new string replaces it, and
    ''' checkControl(True) enables Save; the dialog is disposed either way.
    ''' </summary>
    Private Sub xButtonConnectionCreate_Click(sender As System.Object, e As System.EventArgs) Handles xButtonConnectionCreate.Click
        Dim vFrm As New DlgConnectionConfig
        vFrm.repaireConnection(xTxtDBExportConnectionString.Text)
        If vFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            xTxtDBExportConnectionString.Text = vFrm.myConnectionBuilder.ConnectionString
            checkControl(True)
        End If
        vFrm.Dispose()
    End Sub

    ''' <summary>
    ''' Any failure is logged and shown; _Modified stays unchanged because saveData throws before
    ''' setting it.
    ''' </summary>
    Private Sub xSave_Click(sender As System.Object, e As System.EventArgs) Handles xSave.Click
        Try
            saveData()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End Try
    End Sub

    Private Sub saveData()

        ' A user-log entry is written only when the enable flag actually changes.
        If MyHub.mMain.mProperty.mDBExportEnable <> xCheckBoxDBExport.Value Then
            MyHub.mMain.mProperty.mDBExportEnable = xCheckBoxDBExport.Value
            If MyHub.mMain.mProperty.mDBExportEnable Then
                MyHub.mBase.mAppLog.addUserLog(EMLogType.modify, ExtendModuleEnum.TankMonitor, My.Resources.rEnableDBOutput)
            Else
                MyHub.mBase.mAppLog.addUserLog(EMLogType.modify, ExtendModuleEnum.TankMonitor, My.Resources.rDisableDBOutput)
            End If
        End If

        saveConnectionConfig()
        ' Grid entries are submitted only while export is enabled; with it disabled, list edits
        ' stay unsaved.
        If MyHub.mMain.mProperty.mDBExportEnable = True Then
            If xDataGridView.IsCurrentRowDirty = True Then
                ' EndEdit pushes the edited cell through CellValuePushed before submitRequird is
                ' checked.
                xDataGridView.EndEdit()
                xTextBox1TableName.Focus()
            End If
            If Me.mConfigList.submitRequird() = True Then
                _DA.submit(mConfigList, "")
            End If
        End If
        Me.checkControl()
        _Modified = True


    End Sub

    Private Sub xExit_Click(sender As System.Object, e As System.EventArgs) Handles xExit.Click
        Me.Close()
    End Sub

    Private Sub xComboBoxDBType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles xComboBoxDBType.SelectedIndexChanged
        If Me.mLoaded = True Then
            Me.checkControl(True)
        End If
    End Sub

    ''' <summary>
    ''' Changes made by code (ImplicitChange) are ignored, so only user toggles force
    ''' checkControl(True).
    ''' </summary>
    Private Sub xCheckBoxDBExport_ValueChanged(sender As System.Object, e As System.EventArgs) Handles xCheckBoxDBExport.ValueChanged
        If DirectCast(e, DevComponents.DotNetBar.Events.EventSourceArgs).Source <> eEventSource.ImplicitChange Then
            If mLoaded Then
                checkControl(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Needs an entered row inside the list and a selection. Each selected row that is not the new
    ''' row and is inside the list is marked deleted; a failure on one row is ignored and the others
    ''' still go. showList then rebuilds the grid.
    ''' </summary>
    Private Sub xDelete_Click(sender As System.Object, e As System.EventArgs) Handles xDelete.Click
        If _CurrentRowIndex >= 0 AndAlso _CurrentRowIndex < mConfigList.Count AndAlso Not xDataGridView.CurrentRow Is Nothing AndAlso xDataGridView.SelectedRows.Count <> 0 Then
            If MsgBox(My.Resources.rConfirmDeleSelectedRecord, MsgBoxStyle.YesNo, Nothing) <> MsgBoxResult.No Then
                For Each vRow As DataGridViewRow In xDataGridView.SelectedRows
                    If vRow.IsNewRow = False AndAlso vRow.Index >= 0 AndAlso vRow.Index < mConfigList.Count Then
                        Try
                            mConfigList(vRow.Index).setDelete()
                        Catch ex As Exception

                        End Try
                    End If
                Next
                showList()
                checkControl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After a field change, the data type and length are recomputed from the chosen property; e.g.
    ''' picking a DeviceValue property sets length 12.
    ''' </summary>
    Private Sub xDataGridView_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView.CellEndEdit
        If e.RowIndex >= 0 AndAlso e.RowIndex < mConfigList.Count Then
            If e.ColumnIndex = xColumnField.Index Then
                setFieldInfo(e.RowIndex)
            End If
            checkControl()
        End If
    End Sub

    ''' <summary>
    ''' Nothing is returned while the grid is hidden or halted, or for the new row at index Count.
    ''' </summary>
    Private Sub xDataGridView_CellValueNeeded(sender As Object, e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles xDataGridView.CellValueNeeded
        If Not mHalt AndAlso xDataGridView.Visible = True Then
            If (e.RowIndex >= 0 AndAlso e.RowIndex < mConfigList.Count) Then
                With mConfigList
                    Select Case e.ColumnIndex
                        Case xColumnDataType.Index
                            e.Value = .Item(e.RowIndex).fDataType
                        Case xColumnField.Index
                            e.Value = .Item(e.RowIndex).fMyFieldName
                        Case xColumnDataLength.Index
                            e.Value = .Item(e.RowIndex).fDataLength
                        Case xColumnObjectField.Index
                            e.Value = .Item(e.RowIndex).fObjectFieldName
                        Case xColumnUnitAdjust.Index
                            e.Value = .Item(e.RowIndex).fUnitAdjust
                        Case xColumnRemark.Index
                            e.Value = .Item(e.RowIndex).fRemark
                    End Select
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each pushed value is wrapped in beginEdit and endEdit(True); the Finally block stamps the
    ''' modifying user and time even when conversion fails. For example, a length of "8" becomes 8,
    ''' while "abc" throws, is logged, and leaves the old length.
    ''' </summary>
    Private Sub xDataGridView_CellValuePushed(sender As Object, e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles xDataGridView.CellValuePushed
        If Not mHalt AndAlso (e.RowIndex >= 0 AndAlso e.RowIndex < mConfigList.Count) Then
            With mConfigList(e.RowIndex)
                Try
                    .beginEdit()
                    Select Case e.ColumnIndex

                        Case xColumnDataType.Index
                            .fDataType = e.Value

                        Case xColumnField.Index
                            .fMyFieldName = e.Value

                        Case xColumnDataLength.Index
                            .fDataLength = Convert.ToInt32(e.Value)

                        Case xColumnObjectField.Index
                            .fObjectFieldName = e.Value

                        Case xColumnUnitAdjust.Index
                            .fUnitAdjust = e.Value

                        Case xColumnRemark.Index
                            .fRemark = e.Value

                    End Select
                Catch ex As Exception
                    MyHub.mBase.mDebugLog.writerError(Me, ex)
                Finally
                    .fModifyUser = MyHub.mBase.mUserName
                    .fModifyTime = Date.Now
                    .endEdit(True)
                End Try
            End With
            checkControl()
        End If
    End Sub

    ''' <summary>
    ''' A field-column error usually means the stored field name is not among the offered fields;
    ''' the cell is reset to the first field and a hint shown. Other errors show the exception text.
    ''' </summary>
    Private Sub xDataGridView_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles xDataGridView.DataError
        MyHub.mBase.mDebugLog.writerError(sender, e.Exception)
        If e.ColumnIndex = xColumnField.Index Then
            DirectCast(xDataGridView.Rows(e.RowIndex).Cells(xColumnField.Index), DataGridViewComboBoxCell).Value = _fieldList(0).mValue
            xHelp.Text = My.Resources.rTargetFieldNotExist
        Else
            xHelp.Text = e.Exception.Message
        End If
    End Sub


    ''' <summary>
    ''' A new entry copies the last one, so values such as the unit factor carry over. Its field is
    ''' reset to the first offered field, its remark is cleared and its type and length are
    ''' recomputed. An empty list instead gets defaults with the current user and factor 1. Every
    ''' new entry gets a fresh GUID.
    ''' </summary>
    Private Sub xDataGridView_NewRowNeeded(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs) Handles xDataGridView.NewRowNeeded
        If Not Me.mConfigList Is Nothing Then

            Dim vConfig As ETConfigDBExport
            If mConfigList.Count > 0 Then
                vConfig = mConfigList(mConfigList.Count - 1).Clone
                vConfig.fMyFieldName = _fieldList(0).mValue
                vConfig.fRemark = ""
                setFieldInfo(vConfig)

            Else
                vConfig = New ETConfigDBExport
                vConfig.fModuleType = ExtendModuleEnum.TankMonitor
                vConfig.fCreateUser = MyHub.mBase.mUserName
                vConfig.fCreateTime = Date.Now
                vConfig.fModifyUser = MyHub.mBase.mUserName
                vConfig.fModifyTime = Date.Now
                vConfig.fMyFieldName = _fieldList(0).mValue
                vConfig.fRemark = ""
                vConfig.fUnitAdjust = 1
                setFieldInfo(vConfig)

            End If
            vConfig.fGID = Guid.NewGuid
            mConfigList.Add(vConfig)
            checkControl()
        End If
    End Sub


    ''' <summary>
    ''' Remembers the entered row for xDelete_Click.
    ''' </summary>
    Private Sub xDataGridView_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView.RowEnter
        _CurrentRowIndex = e.RowIndex
        checkControl()
    End Sub

    ''' <summary>
    ''' Handles both the table-name and connection-string boxes; after load any edit counts as a
    ''' change for Save.
    ''' </summary>
    Private Sub xTextBox1TableName_TextChanged(sender As System.Object, e As System.EventArgs) Handles xTextBox1TableName.TextChanged, xTxtDBExportConnectionString.TextChanged
        If Me.mLoaded = True Then
            checkControl(True)
        End If
    End Sub

    ''' <summary>
    ''' After load, a new interval counts as a change, so Save can enable.
    ''' </summary>
    Private Sub xNumericUpDownDBExportInteval_ValueChanged(sender As System.Object, e As System.EventArgs) Handles xNumericUpDownDBExportInteval.ValueChanged

        If Me.mLoaded = True Then
            checkControl(True)
        End If
    End Sub

    ''' <summary>
    ''' After load, toggling the reference option counts as a change.
    ''' </summary>
    Private Sub xTableHaveRef_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles xTableHaveRef.CheckedChanged
        If Me.mLoaded = True Then
            checkControl(True)
        End If
    End Sub
End Class
