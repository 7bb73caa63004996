' Edits the range limits (minimum, safe minimum, safe maximum, maximum) and the timeout for one
' object, identified by mObjectGID and mObjectType. run first calls bindField, which reflects over
' TankData or GaugeData to build the selectable field list and a name-to-property dictionary, and
' then loads that object's configs through DATankRang. The grid has no bound data source:
' CellValueNeeded, CellValuePushed and NewRowNeeded move values between the grid and
' mCurrentViewList, converting between stored and UI units. Each cell event looks up the row's
' fKey in the dictionary, so bindField must run before the grid asks for values. Changed rows move
' into mConfigList, which the Save button submits, and checkControl refreshes the Save and Delete
' buttons after edits.
Imports System.Reflection
Imports LW = LumenWorks.Framework.IO.Csv
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy.DBArmor

Public Class FMRangeAndOverTime
    Inherits MaxFormBase
    Implements IFormRun

    ''' <summary>
    ''' Set to True only after a submit succeeds; xClose_Click turns it into DialogResult.OK so the
    ''' caller can tell that data was written during this session.
    ''' </summary>
    Private _Change As Boolean


    ''' <summary>
    ''' 对象关联主键
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property mObjectGID As Guid

    ''' <summary>
    ''' Chooses the property source for the field list (tank uses TankData, any other type uses
    ''' GaugeData). Together with mObjectGID it filters the loaded configs and is stamped on new
    ''' rows; otNone makes run refuse to load.
    ''' </summary>
    Public Property mObjectType As DalnoLix.Entity.EMObjectType

    ''' <summary>
    ''' The list handed to _DA.submit. It holds the loaded configs plus every row that RowValidated
    ''' found changed. Its submitRequird flag enables Save and triggers the prompt on closing.
    ''' </summary>
    Public mConfigList As DBList(Of DalnoLix.Entity.ETRangConfig)

    ''' <summary>
    ''' Rows the grid displays, built from mConfigList in run. A grid row index maps directly to an
    ''' item index. The extra last grid row (index = Count) has no item behind it until NewRowNeeded
    ''' adds one.
    ''' </summary>
    Public mCurrentViewList As DBList(Of DalnoLix.Entity.ETRangConfig)


    Private _propertyList As PropertyInfo()

    ''' <summary>
    ''' Maps property name to PropertyInfo, holding only fields that passed the attribute filter in
    ''' bindFieldByType. getFieldUnitClass and getFieldImport read from it, so a key that is not in
    ''' it gets a non-success result.
    ''' </summary>
    Private _propertyDict As New Dictionary(Of String, PropertyInfo)

    ''' <summary>
    ''' Set by the Load handler after run returns, including when run exits early on an invalid
    ''' object.
    ''' </summary>
    Public Property mLoaded As Boolean Implements IFormRun.mLoaded


    Public Sub bindEvent() Implements IFormRun.bindEvent

    End Sub

    Public Sub breakEvent() Implements IFormRun.breakEvent

    End Sub

    Public Sub disposeMe()

    End Sub

    ''' <summary>
    ''' Save is enabled when the current grid row has uncommitted edits or mConfigList reports
    ''' pending changes. Delete is enabled when at least one selected row maps to an existing item,
    ''' so selecting only the empty last row leaves Delete off.
    ''' </summary>
    Public Sub checkControl()
        xSave.Enabled = False
        xDelete.Enabled = False
        If xDataGridView.IsCurrentRowDirty OrElse mConfigList.submitRequird Then
            xSave.Enabled = True
        End If

        If xDataGridView.SelectedRows IsNot Nothing Then
            For Each lRow As DataGridViewRow In xDataGridView.SelectedRows
                If lRow.Index >= 0 AndAlso lRow.Index < mCurrentViewList.Count Then
                    xDelete.Enabled = True
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' When True, CellValueNeeded and CellValuePushed return at once, so the grid neither reads nor
    ''' writes entities.
    ''' </summary>
    Public Property mHalt As Boolean

    ''' <summary>
    ''' Rejects an empty GID or otNone before anything is loaded. bindField runs before the query
    ''' and before RowCount is set, so the field dictionary exists by the time the grid starts
    ''' asking for cell values.
    ''' </summary>
    Public Sub run() Implements IFormRun.run
        If mObjectGID = Guid.Empty OrElse mObjectType = DalnoLix.Entity.EMObjectType.otNone Then
            MsgBox("无效的对像，不能关联范围和超时设定", , MyHub.mBase.appTitle)
            Exit Sub
        End If

        bindField()

        '绑定数据
        _DA = New DATankRang
        ' The object's GID and type are set on the condition before the named query is run, so
        ' only configs for this object are returned.
        _DA.mCondition.fObjectGID = mObjectGID
        _DA.mCondition.fObjectType = mObjectType
        mConfigList = _DA.mFunctions.getDBListByCondition("fObject")

        ' The displayed list is built from the loaded one. Rows added later go to this list first
        ' and reach mConfigList only through RowValidated.
        mCurrentViewList = New DBList(Of DalnoLix.Entity.ETRangConfig)(mConfigList)
        '绑定table
        xDataGridView.RowCount = mCurrentViewList.Count + 1


        checkControl()
    End Sub

    Private _DA As DATankRang

    Private Sub loadTankObject()
        '绑定属性
        For Each pro As PropertyInfo In GetType(TankData).GetProperties()
            If pro.CanRead AndAlso pro.CanWrite Then
                Dim para As ParameterInfo() = pro.GetIndexParameters()
                If para IsNot Nothing Then
                    Dim xx As Integer = para.Length
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Items for the key column's combo box. The text is the display name, with the UI unit in
    ''' parentheses when the field has a unit class. The value is the property name that ends up in
    ''' fKey.
    ''' </summary>
    Private _fieldList As New List(Of Lorvinix.ShareModule.ValueObject(Of String))

    ''' <summary>
    ''' The first field after sorting by text. NewRowNeeded seeds each new row's fKey with its
    ''' value.
    ''' </summary>
    Private _defaultFieldName As Lorvinix.ShareModule.ValueObject(Of String)


    Private Sub bindField()
        ' Any object type other than tank is treated as a gauge.
        If mObjectType = DalnoLix.Entity.EMObjectType.tank Then
            bindFieldByType(GetType(TankData))
        Else
            bindFieldByType(GetType(GaugeData))
        End If
    End Sub


    ''' <summary>
    ''' A property qualifies only when it carries all five attributes. Of those, a property whose
    ''' import attribute disables both range and timeout control is skipped, since none of its cells
    ''' could be edited. For example, display name "X" with unit text "u" is listed as "X(u)", and a
    ''' unit class of None lists it as plain "X".
    ''' </summary>
    Private Sub bindFieldByType(pType As Type)
        _propertyList = pType.GetProperties
        ' A type with no public properties binds nothing. The key column then gets no data source
        ' and _defaultFieldName stays Nothing.
        If _propertyList.Length = 0 Then Exit Sub

        For Each pro As PropertyInfo In _propertyList
            If pro.IsDefined(GetType(DalnoLix.Entity.ATImportDataAttribute), True) AndAlso pro.IsDefined(GetType(DalnoLix.ShareModule.ATStatusXValueAttribute), True) AndAlso pro.IsDefined(GetType(DalnoLix.Entity.ATUnitAttribute), True) AndAlso pro.IsDefined(GetType(Lorvinix.DBProxy.DBArmor.DBFieldAttribute), True) AndAlso pro.IsDefined(GetType(ComponentModel.DisplayNameAttribute), True) Then
                Dim lImportAttr As DalnoLix.Entity.ATImportDataAttribute = System.Attribute.GetCustomAttribute(pro, GetType(DalnoLix.Entity.ATImportDataAttribute))

                If lImportAttr.mDisableRangeControl AndAlso lImportAttr.mDisableTimeoutControl Then
                    Continue For
                End If

                Dim lDescriptionAttr As ComponentModel.DisplayNameAttribute = System.Attribute.GetCustomAttribute(pro, GetType(ComponentModel.DisplayNameAttribute))

                Dim lUnitAttr As DalnoLix.Entity.ATUnitAttribute = System.Attribute.GetCustomAttribute(pro, GetType(DalnoLix.Entity.ATUnitAttribute))
                If lDescriptionAttr IsNot Nothing Then
                    If lUnitAttr.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.None Then
                        _fieldList.Add(New Lorvinix.ShareModule.ValueObject(Of String)(lDescriptionAttr.DisplayName, pro.Name))
                    Else
                        _fieldList.Add(New Lorvinix.ShareModule.ValueObject(Of String)(lDescriptionAttr.DisplayName & "(" & MyHub.mModuleMain.mUnitManager.getUIUnitText(lUnitAttr.mUnitClass, "") & ")", pro.Name))
                    End If
                    ' Only listed fields enter the dictionary, so configs whose key was filtered
                    ' out above get non-success results from both lookup functions.
                    _propertyDict.Add(pro.Name, pro)
                End If
            End If
        Next

        ' Sorting by display text orders the combo items alphabetically and decides which field
        ' becomes the default at index 0.
        _fieldList.Sort(AddressOf Lorvinix.ShareModule.ValueObject(Of String).compareByText)

        ' The combo shows mText and stores mValue, the property name, which CellValuePushed writes
        ' into fKey.
        xKeyColumn.DisplayMember = "mText"
        xKeyColumn.ValueMember = "mValue"
        xKeyColumn.DataSource = _fieldList

        If _fieldList.Count > 0 Then
            _defaultFieldName = _fieldList.Item(0)
        End If
    End Sub

    ''' <summary>
    ''' Returns a fail result for an empty key or an empty dictionary. It returns success with the
    ''' unit class when the key is known and carries ATUnitAttribute, and a do-nothing result
    ''' otherwise. Callers act only on success, so any other result leaves a cell unformatted,
    ''' unconverted or blank.
    ''' </summary>
    Private Function getFieldUnitClass(pKeyName As String) As Lorvinix.ShareModule.SuccessFailResult(Of DalnoLix.Contracts.Base.EMUnitClass)
        If String.IsNullOrEmpty(pKeyName) Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of DalnoLix.Contracts.Base.EMUnitClass).createFailResult("字段名称不能为空")
        End If

        If _propertyDict Is Nothing OrElse _propertyDict.Count <= 0 Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of DalnoLix.Contracts.Base.EMUnitClass).createFailResult("字段列表没有正常初始化")
        End If

        If _propertyDict.ContainsKey(pKeyName) Then
            Dim lProperty As PropertyInfo = _propertyDict.Item(pKeyName)
            If lProperty.IsDefined(GetType(DalnoLix.Entity.ATUnitAttribute), True) Then
                Dim lAttr As DalnoLix.Entity.ATUnitAttribute = System.Attribute.GetCustomAttribute(lProperty, GetType(DalnoLix.Entity.ATUnitAttribute))

                If lAttr IsNot Nothing Then
                    Return Lorvinix.ShareModule.SuccessFailResult(Of DalnoLix.Contracts.Base.EMUnitClass).createSuccessResult(lAttr.mUnitClass)
                End If
            End If

        End If

        Return Lorvinix.ShareModule.SuccessFailResult(Of DalnoLix.Contracts.Base.EMUnitClass).createDoNothingResult("无匹配计量类型")
    End Function

    ''' <summary>
    ''' 获取设置的相关输入属性
    ''' </summary>
    ''' <param name="pKeyName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getFieldImport(pKeyName As String) As SuccessFailResult(Of DalnoLix.Entity.ATImportDataAttribute)
        If String.IsNullOrEmpty(pKeyName) Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of DalnoLix.Entity.ATImportDataAttribute).createFailResult("字段名称不能为空")
        End If

        If _propertyDict Is Nothing OrElse _propertyDict.Count <= 0 Then
            Lorvinix.ShareModule.SuccessFailResult(Of DalnoLix.Entity.ATImportDataAttribute).createFailResult("字段列表没有正常初始化")
        End If

        If _propertyDict.ContainsKey(pKeyName) Then
            Dim lProperty As PropertyInfo = _propertyDict.Item(pKeyName)
            If lProperty.IsDefined(GetType(DalnoLix.Entity.ATImportDataAttribute), True) Then
                Return Lorvinix.ShareModule.SuccessFailResult(Of DalnoLix.Entity.ATImportDataAttribute).createSuccessResult(System.Attribute.GetCustomAttribute(lProperty, GetType(DalnoLix.Entity.ATImportDataAttribute)))
            End If
        End If

        Return Lorvinix.ShareModule.SuccessFailResult(Of DalnoLix.Entity.ATImportDataAttribute).createDoNothingResult("字段" & pKeyName & "没有指定输入性参数设定")
    End Function

    ''' <summary>
    ''' The timeout column can be edited only when the field allows timeout control, and the four
    ''' range columns only when it allows range control. When the attribute lookup is not a success,
    ''' e.Cancel is left untouched and the edit proceeds. The key column is not handled here, so it
    ''' can always be edited.
    ''' </summary>
    Private Sub xDataGridView_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles xDataGridView.CellBeginEdit
        If e.ColumnIndex = xOverTimeColumn.Index Then
            Dim lData As DalnoLix.Entity.ETRangConfig = mCurrentViewList.Item(e.RowIndex)

            Try
                Dim lParaResult As SuccessFailResult(Of DalnoLix.Entity.ATImportDataAttribute) = getFieldImport(lData.fKey)
                If lParaResult.mResult = EMSuccessFail.resultSuccess Then
                    Dim lPara As DalnoLix.Entity.ATImportDataAttribute = lParaResult.mValue
                    If lData IsNot Nothing AndAlso lPara.mDisableTimeoutControl = False Then
                        e.Cancel = False
                        showHelp("如果不需要超时设置，可以设置为0,或者删除此条记录", EMMessageStatus.Info)
                    Else
                        e.Cancel = True
                        showHelp("当前数据字段不支持超时设置", EMMessageStatus.Warn)
                        ' Copies the help text into the cell's ErrorText so the grid shows the
                        ' same warning on the refused cell.
                        xDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = xHelp.Text
                    End If
                End If
                lParaResult = Nothing
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex)
            End Try

        ElseIf e.ColumnIndex = xMinColumn.Index OrElse e.ColumnIndex = xSafeMinColumn.Index OrElse e.ColumnIndex = xSafeMaxColumn.Index OrElse e.ColumnIndex = xMaxColumn.Index Then
            Dim lData As DalnoLix.Entity.ETRangConfig = mCurrentViewList.Item(e.RowIndex)

            Try
                Dim lParaResult As SuccessFailResult(Of DalnoLix.Entity.ATImportDataAttribute) = getFieldImport(lData.fKey)
                If lParaResult.mResult = EMSuccessFail.resultSuccess Then
                    Dim lPara As DalnoLix.Entity.ATImportDataAttribute = lParaResult.mValue
                    If lData IsNot Nothing AndAlso lPara.mDisableRangeControl = False Then
                        e.Cancel = False
                    Else
                        e.Cancel = True
                        showHelp("当前数据字段不支持范围设置", EMMessageStatus.Warn)
                        xDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = xHelp.Text
                    End If
                End If
                lParaResult = Nothing
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' 提示帮助
    ''' </summary>
    ''' <param name="pMessage"></param>
    ''' <remarks></remarks>
    Private Sub showHelp(pMessage As String, Optional pHelpStatus As EMMessageStatus = EMMessageStatus.Info)
        ' Warn, Stop and Error show red text; any other status, including Info and None, shows
        ' black.
        xHelp.Text = pMessage
        Select Case pHelpStatus
            Case EMMessageStatus.Warn
                xHelp.ForeColor = Color.Red
            Case EMMessageStatus.Stop, EMMessageStatus.Error
                xHelp.ForeColor = Color.Red
            Case Else
                xHelp.ForeColor = Color.Black
        End Select
    End Sub

    Private Sub xDataGridView_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.CellEndEdit

    End Sub

    ''' <summary>
    ''' Reads straight from mCurrentViewList and converts stored limits to UI units by the field's
    ''' unit class. The timeout uses changeTimeSpanUnit with Minute and Second in the opposite order
    ''' to CellValuePushed, so a value that is pushed and then read back goes through the inverse
    ''' conversion.
    ''' </summary>
    Private Sub xDataGridView_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridView.CellValueNeeded
        If mHalt Then Exit Sub
        ' The empty entry row (index = Count) exits here and shows blank.
        If e.RowIndex < 0 OrElse e.RowIndex >= mCurrentViewList.Count Then Exit Sub

        Dim lClass As SuccessFailResult(Of DalnoLix.Contracts.Base.EMUnitClass) = getFieldUnitClass(mCurrentViewList.Item(e.RowIndex).fKey)
        ' A key missing from the field dictionary exits before the Select, so even the key column
        ' is blank for that row.
        If lClass.mResult <> EMSuccessFail.resultSuccess Then Exit Sub
        Select Case e.ColumnIndex
            Case xKeyColumn.Index
                e.Value = mCurrentViewList.Item(e.RowIndex).fKey
            Case xMinColumn.Index
                e.Value = MyHub.mModuleMain.mUnitManager.changeToUIByClass(lClass.mValue, mCurrentViewList.Item(e.RowIndex).fMin)
            Case xSafeMinColumn.Index
                e.Value = MyHub.mModuleMain.mUnitManager.changeToUIByClass(lClass.mValue, mCurrentViewList.Item(e.RowIndex).fSafeMin)
            Case xSafeMaxColumn.Index
                e.Value = MyHub.mModuleMain.mUnitManager.changeToUIByClass(lClass.mValue, mCurrentViewList.Item(e.RowIndex).fSafeMax)
            Case xMaxColumn.Index
                e.Value = MyHub.mModuleMain.mUnitManager.changeToUIByClass(lClass.mValue, mCurrentViewList.Item(e.RowIndex).fMax)
            Case xOverTimeColumn.Index
                ' Convert.ToInt32 rounds a Decimal to the nearest whole number, with halves going
                ' to the even neighbour: 2.5 shows as 2 and 3.5 as 4.
                e.Value = Convert.ToInt32(MyHub.mModuleMain.mUnitManager.changeTimeSpanUnit(mCurrentViewList.Item(e.RowIndex).fOverTime, DalnoLix.Contracts.Base.EMTimeSpan.Minute, DalnoLix.Contracts.Base.EMTimeSpan.Second))
        End Select
    End Sub

    ''' <summary>
    ''' Writes the pushed value into the entity between beginEdit and endEdit. The Finally block
    ''' stamps the last user and time and ends the edit whether or not the conversion threw.
    ''' checkControl runs afterwards so Save reflects the new pending state.
    ''' </summary>
    Private Sub xDataGridView_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridView.CellValuePushed
        '结束编辑并提交
        If mHalt Then Exit Sub
        If e.RowIndex < 0 OrElse e.RowIndex >= mCurrentViewList.Count Then Exit Sub

        Dim lData As DalnoLix.Entity.ETRangConfig = mCurrentViewList.Item(e.RowIndex)

        Try
            Dim lClass As SuccessFailResult(Of DalnoLix.Contracts.Base.EMUnitClass) = getFieldUnitClass(lData.fKey)
            If lClass.mResult = EMSuccessFail.resultSuccess Then
                Dim lUnitClass As DalnoLix.Contracts.Base.EMUnitClass = lClass.mValue
                lData.beginEdit()
                Select Case e.ColumnIndex
                    Case xKeyColumn.Index
                        lData.fKey = e.Value
                        lData.fIsImportData = True
                        ' Limits stored under a different unit class are cleared, so numbers in
                        ' one unit are not read as another.
                        If lData.fUnitClass <> lUnitClass Then
                            lData.fMin = Nothing
                            lData.fMax = Nothing
                            lData.fSafeMax = Nothing
                            lData.fSafeMin = Nothing
                        End If
                        lData.fUnitClass = lUnitClass
                    Case xMinColumn.Index
                        ' An empty cell clears the limit. Any other value is converted from the UI
                        ' unit back to the stored default unit for the field's class.
                        If e.Value Is Nothing Then
                            lData.fMin = Nothing
                        Else
                            lData.fMin = MyHub.mModuleMain.mUnitManager.changeUIToDefaultByClass(lUnitClass, e.Value)
                        End If
                    Case xSafeMinColumn.Index
                        If e.Value Is Nothing Then
                            lData.fSafeMin = Nothing
                        Else
                            lData.fSafeMin = MyHub.mModuleMain.mUnitManager.changeUIToDefaultByClass(lUnitClass, e.Value)
                        End If
                    Case xSafeMaxColumn.Index
                        If e.Value Is Nothing Then
                            lData.fSafeMax = Nothing
                        Else
                            lData.fSafeMax = MyHub.mModuleMain.mUnitManager.changeUIToDefaultByClass(lUnitClass, e.Value)
                        End If
                    Case xMaxColumn.Index
                        If e.Value Is Nothing Then
                            lData.fMax = Nothing
                        Else
                            lData.fMax = MyHub.mModuleMain.mUnitManager.changeUIToDefaultByClass(lUnitClass, e.Value)
                        End If
                    Case xOverTimeColumn.Index
                        If e.Value Is Nothing Then
                            lData.fOverTime = Nothing
                        Else
                            ' The input goes through CDec and the opposite-order time-span
                            ' conversion, then Convert.ToInt32 rounds to a whole number with
                            ' halves going to even, so a fractional result such as 2.5 is stored
                            ' as 2.
                            lData.fOverTime = Convert.ToInt32(MyHub.mModuleMain.mUnitManager.changeTimeSpanUnit(CDec(e.Value), DalnoLix.Contracts.Base.EMTimeSpan.Second, DalnoLix.Contracts.Base.EMTimeSpan.Minute))
                        End If
                End Select
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        Finally
            lData.mLastUser = MyHub.mBase.mUserName
            lData.mLastTime = Now
            lData.endEdit(True)
        End Try

        checkControl()
    End Sub

    ''' <summary>
    ''' Fires when the user starts typing in the empty entry row. It creates an entity tied to this
    ''' object with the default field, a fresh GID and no timeout, and appends it only to the view
    ''' list.
    ''' </summary>
    Private Sub xDataGridView_NewRowNeeded(sender As Object, e As DataGridViewRowEventArgs) Handles xDataGridView.NewRowNeeded
        If mCurrentViewList Is Nothing Then Exit Sub
        Dim lData As New DalnoLix.Entity.ETRangConfig
        lData.fKey = _defaultFieldName.mValue
        lData.fObjectGID = mObjectGID
        lData.fObjectType = mObjectType
        lData.fIsImportData = True
        lData.mLastUser = MyHub.mBase.mUserName
        lData.mLastTime = Now
        lData.mRemark = ""
        lData.mGID = Guid.NewGuid
        lData.fOverTime = Nothing
        ' Marks the new entity Detached. RowValidated removes rows that are still Detached and
        ' adds a row to mConfigList only once its state has moved off Detached and Unchanged.
        lData.setDetached()
        mCurrentViewList.Add(lData)
        checkControl()
    End Sub

    ''' <summary>
    ''' Runs after the user leaves a row, and only while the grid is visible. The Contains check
    ''' keeps a row from being added to mConfigList twice when it is validated again.
    ''' </summary>
    Private Sub xDataGridView_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.RowValidated
        If e.RowIndex >= 0 AndAlso e.RowIndex < mCurrentViewList.Count AndAlso xDataGridView.Visible = True Then
            Dim lData As DalnoLix.Entity.ETRangConfig = mCurrentViewList.Item(e.RowIndex)
            With lData
                If lData.mRowState = DataRowState.Detached Then
                    mCurrentViewList.Remove(lData)
                    Exit Sub
                End If

                If lData.mRowState <> DataRowState.Unchanged AndAlso .mRowState <> DataRowState.Deleted Then
                    If mConfigList.Contains(lData) = False Then
                        mConfigList.Add(lData)
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Checks only rows whose state is changed (not Detached, Unchanged or Deleted) and whose grid
    ''' row is dirty. The first failing check shows a message and cancels, which keeps the user in
    ''' the row. For example, fMin 10 with fSafeMin 5 fails the first range check.
    ''' </summary>
    Private Sub xDataGridView_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles xDataGridView.RowValidating
        If e.RowIndex >= 0 AndAlso e.RowIndex < mCurrentViewList.Count AndAlso xDataGridView.Visible = True Then
            Dim lData As DalnoLix.Entity.ETRangConfig = mCurrentViewList.Item(e.RowIndex)
            With lData
                If lData.mRowState <> DataRowState.Detached AndAlso lData.mRowState <> DataRowState.Unchanged AndAlso lData.mRowState <> DataRowState.Deleted Then
                    '如果是当前编辑的项目
                    If xDataGridView.IsCurrentRowDirty Then
                        '检查数据，包括主键不能重复、字段不能为空，时间基不能为空
                        If String.IsNullOrEmpty(lData.fKey) Then
                            MsgBox("请选择编辑的字段名称", , MyHub.mBase.appTitle)
                            e.Cancel = True
                            Exit Sub
                        End If

                        '最小值不能大于最小安全值
                        If lData.fMin > lData.fSafeMin Then
                            MsgBox("安全最小值不能小于最小值", , MyHub.mBase.appTitle)
                            e.Cancel = True
                            Exit Sub
                        End If

                        '最大值不能小于最大安全值
                        If lData.fMax < lData.fSafeMax Then
                            MsgBox("安全最大值不能大于最大值", , MyHub.mBase.appTitle)
                            e.Cancel = True
                            Exit Sub
                        End If

                        '最小安全值不能大于最大安全值
                        If lData.fSafeMin > lData.fSafeMax Then
                            MsgBox("安全最大值不能小于安全最小值", , MyHub.mBase.appTitle)
                            e.Cancel = True
                            Exit Sub
                        End If

                        '最大值不能小于最小值
                        If lData.fMin > lData.fMax Then
                            MsgBox("最大值不能小于最小值", , MyHub.mBase.appTitle)
                            e.Cancel = True
                            Exit Sub
                        End If


                        '基于主键判断是否有上下限重复设置
                        If mCurrentViewList.Exists(Function(p As DalnoLix.Entity.ETRangConfig) p.fKey = lData.fKey AndAlso p.fObjectGID = lData.fObjectGID AndAlso p.mGID <> lData.mGID) Then
                            MsgBox("当前选择的字段已存在，请选择其他字段", , MyHub.mBase.appTitle)
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                End If
            End With
        End If
    End Sub

    Private Sub FMRangeAndOverTime_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        disposeMe()
    End Sub

    ''' <summary>
    ''' Commits any pending cell edit and moves focus to Save first, so the edit is written to the
    ''' entity before submitRequird is checked. Answering No keeps the form open.
    ''' </summary>
    Private Sub FMRangeAndOverTime_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '如果存在未保存的数据，则提醒用户保存
        If xDataGridView.IsCurrentRowDirty Then
            xDataGridView.EndEdit()
            xSave.Focus()
        End If

        '如果存在未保存的数据，提示用户是否保存
        If mConfigList.submitRequird Then
            If MsgBox("数据未保存，是否退出？", MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The whole load sequence runs from the form's Load event, so mObjectGID and mObjectType must
    ''' be set before the form is shown.
    ''' </summary>
    Private Sub FMRangeAndOverTime_Load(sender As Object, e As EventArgs) Handles Me.Load
        run()
        mLoaded = True
    End Sub

    ''' <summary>
    ''' Applies the unit manager's display format for the field's unit class to the four range
    ''' columns. A key without a known unit class keeps the column's default format.
    ''' </summary>
    Private Sub xDataGridView_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles xDataGridView.CellFormatting
        If e.ColumnIndex = xMinColumn.Index OrElse e.ColumnIndex = xSafeMinColumn.Index OrElse e.ColumnIndex = xSafeMaxColumn.Index OrElse e.ColumnIndex = xMaxColumn.Index Then
            If e.RowIndex < 0 OrElse e.RowIndex >= mCurrentViewList.Count Then Exit Sub

            Dim lData As DalnoLix.Entity.ETRangConfig = mCurrentViewList.Item(e.RowIndex)
            Dim lKeyName As String = lData.fKey
            Dim lClass As SuccessFailResult(Of DalnoLix.Contracts.Base.EMUnitClass) = getFieldUnitClass(lKeyName)
            If lClass.mResult = EMSuccessFail.resultSuccess Then
                e.CellStyle.Format = MyHub.mModuleMain.mUnitManager.getUIFormat(lClass.mValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rejects non-numeric timeout or range text, but only when the field allows that kind of
    ''' control. Empty text is not numeric either, so it is refused. Valid range text clears both
    ''' the help label and the cell's error. The empty entry row exits at the top.
    ''' </summary>
    Private Sub xDataGridView_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles xDataGridView.CellValidating
        If e.RowIndex >= mCurrentViewList.Count Then Exit Sub

        If e.ColumnIndex = xOverTimeColumn.Index Then
            Dim lData As DalnoLix.Entity.ETRangConfig = mCurrentViewList.Item(e.RowIndex)

            Try
                Dim lParaResult As SuccessFailResult(Of DalnoLix.Entity.ATImportDataAttribute) = getFieldImport(lData.fKey)
                If lParaResult.mResult = EMSuccessFail.resultSuccess Then
                    Dim lPara As DalnoLix.Entity.ATImportDataAttribute = lParaResult.mValue
                    If lData IsNot Nothing AndAlso lPara.mDisableTimeoutControl = False Then
                        If Not IsNumeric(e.FormattedValue) Then
                            e.Cancel = True
                            showHelp("请输入有效的超时数值！", EMMessageStatus.Warn)
                            xDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = xHelp.Text
                        End If
                    End If
                End If
                lParaResult = Nothing
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex)
            End Try
        ElseIf e.ColumnIndex = xMinColumn.Index OrElse e.ColumnIndex = xSafeMinColumn.Index OrElse e.ColumnIndex = xSafeMaxColumn.Index OrElse e.ColumnIndex = xMaxColumn.Index Then
            Dim lData As DalnoLix.Entity.ETRangConfig = mCurrentViewList.Item(e.RowIndex)

            Try
                Dim lParaResult As SuccessFailResult(Of DalnoLix.Entity.ATImportDataAttribute) = getFieldImport(lData.fKey)
                If lParaResult.mResult = EMSuccessFail.resultSuccess Then
                    Dim lPara As DalnoLix.Entity.ATImportDataAttribute = lParaResult.mValue
                    If lData IsNot Nothing AndAlso lPara.mDisableRangeControl = False Then
                        If IsNumeric(e.FormattedValue) Then
                            showHelp("", EMMessageStatus.None)
                            xDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = Nothing
                        Else
                            e.Cancel = True
                            showHelp("请输入有效的范围数值！", EMMessageStatus.Warn)
                            xDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = xHelp.Text
                        End If
                    End If
                End If
                lParaResult = Nothing
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex)
            End Try
        End If

        ' Runs after every validation so the Save button follows the grid's dirty state.
        checkControl()
    End Sub

    Private Sub xDataGridView_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.RowEnter
        checkControl()
    End Sub

    ''' <summary>
    ''' Submits the whole mConfigList. On success it refreshes the buttons and sets _Change. On
    ''' failure it logs the error and shows the message, and _Change keeps its value.
    ''' </summary>
    Private Sub xSave_Click(sender As Object, e As EventArgs) Handles xSave.Click
        If _DA IsNot Nothing Then
            Try
                _DA.submit(mConfigList, "")
                checkControl()
                _Change = True
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex)
                MsgBox("保存数据时出现错误：" & ex.Message, , MyHub.mBase.appTitle)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The result depends only on whether some save succeeded, not on pending edits. The
    ''' FormClosing handler still asks about unsaved data after Close is called.
    ''' </summary>
    Private Sub xClose_Click(sender As Object, e As EventArgs) Handles xClose.Click
        If _Change Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Close()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, removes each selected item from both lists and resets RowCount to
    ''' Count + 1 so the grid matches the smaller list.
    ''' </summary>
    Private Sub xDelete_Click(sender As Object, e As EventArgs) Handles xDelete.Click
        '删除选择的行

        If xDataGridView.SelectedRows.Count <= 0 Then
            Exit Sub
        End If

        If MsgBox("确定要删除选择行吗？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Dim lDeleteList As New List(Of DalnoLix.Entity.ETRangConfig)

        ' Items are collected before any removal because removing by index inside this loop would
        ' shift later rows. For example, with rows 1 and 2 selected, removing item 1 first would
        ' move the old item 2 to index 1. The index check skips the empty entry row.
        For Each lRow As DataGridViewRow In xDataGridView.SelectedRows
            If lRow.Index >= 0 AndAlso lRow.Index < mCurrentViewList.Count Then
                lDeleteList.Add(mCurrentViewList.Item(lRow.Index))
            End If
        Next

        For Each lData As DalnoLix.Entity.ETRangConfig In lDeleteList
            mCurrentViewList.Remove(lData)
            mConfigList.Remove(lData)
        Next

        xDataGridView.RowCount = mCurrentViewList.Count + 1
        checkControl()
    End Sub
End Class
