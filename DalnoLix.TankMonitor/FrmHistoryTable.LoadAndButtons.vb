' Shows one tank's stored history records, filtered by a time window and an optional user
' condition, in a paged grid whose visible columns the user can choose. On load, the form records
' which columns the designer left visible, fills the condition combos and the tank tree, and sets
' a default seven-day range. It then applies the saved column list. The Load button validates the
' input and calls loadData, which builds a fresh pLoad with its conditions and binds the first
' page. The paging buttons reuse that pLoad and call checkPageButton to refresh the bar. pLoad is
' shared state that is disposed when the form closes, and mTankGID comes from the tank tree.
Imports DevComponents.DotNetBar.SuperGrid
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Partial Public Class FrmHistoryTable
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub xFieldSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xFieldSet.Click
        ' The dialog receives the grid and the designer's default visible column indexes. On OK,
        ' the chosen fields are saved as a comma string and applied at once, and in every case the
        ' dialog is closed and disposed in Finally.
        Dim vForm As New DlgViewFieldConfigForHistory
        vForm.setDataGridView(xDataGridView1, _defaultVisibleColumn)
        Try
            Dim vResult As DialogResult = vForm.ShowDialog()
            If vResult = Windows.Forms.DialogResult.OK Then
                mModuleMain.mProperty.mHistoryViewField = vForm.mShowFieldString
                mModuleMain.mProperty.save(Nothing)
                showFieldList(vForm.mShowField.ToArray)
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTableView.xFieldConfig_Click", ex)
        Finally
            vForm.Close()
            vForm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing when no field list has been saved, so showFieldList keeps the designer's
    ''' visibility. Otherwise it splits on commas and drops empty pieces, so "3,,7" gives {"3","7"}.
    ''' </summary>
    Private Function getShowFieldList() As String()
        Dim vBase As DBReg = mBase.mDBReg
        Dim vPropertyValue As String = ""

        vPropertyValue = mModuleMain.mProperty.mHistoryViewField
        If String.IsNullOrEmpty(vPropertyValue) Then
            Return Nothing
        Else
            Return vPropertyValue.Split(",".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
        End If
    End Function

    ''' <summary>
    ''' With no list, visibility is left unchanged and only headers of visible columns get unit
    ''' text. With a list, every column is hidden first and only the listed indexes are shown again.
    ''' In both modes, a column whose non-empty DataPropertyName equals its HeaderText is skipped,
    ''' so in list mode it stays hidden.
    ''' </summary>
    Private Sub showFieldList(ByVal pFieldList As String())
        If pFieldList Is Nothing OrElse pFieldList.Length = 0 Then
            For Each vColumn As DataGridViewColumn In xDataGridView1.Columns
                If vColumn.Visible Then
                    If vColumn.DataPropertyName = vColumn.HeaderText _
                            AndAlso Not String.IsNullOrEmpty(vColumn.DataPropertyName) Then
                    Else
                        ' Only columns with a format string carry a unit: the unit manager becomes
                        ' their format provider and supplies the suffix.
                        If Not String.IsNullOrEmpty(vColumn.DefaultCellStyle.Format) Then
                            vColumn.DefaultCellStyle.FormatProvider = mModuleMain.mUnitManager
                            Dim vFormatAppend As String = mModuleMain.mUnitManager.getUIUnitText(vColumn.DefaultCellStyle.Format, "")
                            ' The EndsWith test keeps the suffix from being appended twice when
                            ' this runs again after the field dialog returns OK.
                            If Not vColumn.HeaderText.EndsWith(vFormatAppend) Then vColumn.HeaderText &= vFormatAppend
                        End If
                    End If
                End If
            Next
        Else
            For Each vColumn As DataGridViewColumn In xDataGridView1.Columns
                vColumn.Visible = False
            Next
            For vIndex As Integer = 0 To pFieldList.Length - 1
                ' Entries that are not numeric are ignored, and numeric ones are used as
                ' positional column indexes.
                If IsNumeric(pFieldList(vIndex)) Then
                    Dim vColumn As DataGridViewColumn = xDataGridView1.Columns(CInt(pFieldList(vIndex)))
                    If vColumn.DataPropertyName = vColumn.HeaderText _
                            AndAlso Not String.IsNullOrEmpty(vColumn.DataPropertyName) Then
                    Else
                        If Not String.IsNullOrEmpty(vColumn.DefaultCellStyle.Format) Then
                            vColumn.DefaultCellStyle.FormatProvider = mModuleMain.mUnitManager
                            Dim vFormatAppend As String = mModuleMain.mUnitManager.getUIUnitText(vColumn.DefaultCellStyle.Format, "")
                            If Not vColumn.HeaderText.EndsWith(vFormatAppend) Then vColumn.HeaderText &= vFormatAppend
                        End If
                        vColumn.Visible = True
                    End If
                End If
            Next
        End If
        '监测数据的几个自定义列
        xColumnUD1.Visible = mModuleMain.mProperty.mEnrafGPUExtendCommandUD1Enable
        ' These three columns are set after either branch, so their visibility always follows the
        ' property flags, not the saved field list.
        xColumnUD2.Visible = mModuleMain.mProperty.mEnrafGPUExtendCommandUD2Enable
        xColumnUD3.Visible = mModuleMain.mProperty.mEnrafGPUExtendCommandUD3Enable
        ' Each header is the display name of the member of EnrafGPUExtendCommand that is
        ' configured for that slot.
        xColumnUD1.HeaderText = ClassHelper.getDisplayName(GetType(EnrafGPUExtendCommand), mModuleMain.mProperty.mEnrafGPUExtendCommandUD1)
        xColumnUD2.HeaderText = ClassHelper.getDisplayName(GetType(EnrafGPUExtendCommand), mModuleMain.mProperty.mEnrafGPUExtendCommandUD2)
        xColumnUD3.HeaderText = ClassHelper.getDisplayName(GetType(EnrafGPUExtendCommand), mModuleMain.mProperty.mEnrafGPUExtendCommandUD3)

    End Sub


#Region "数据表格"
    ''' <summary>
    ''' Returns silently when no tank is selected. Each call replaces pLoad with a new access
    ''' object, which resets paging to the new query.
    ''' </summary>
    Private Sub loadData()
        If mTankGID.Equals(Guid.Empty) Then
            Return
        End If
        pLoad = New TankHistoryDataDBAccess(mTankGID)
        '获取开始时间和结束时间中的每一个值
        Dim vDateTimeBegin As DateTime = New DateTime(xBeginDate.Value.Year, xBeginDate.Value.Month, xBeginDate.Value.Day, xBeginTime.Value.Hour, xBeginTime.Value.Minute, xBeginTime.Value.Second)
        ' The date comes from the date picker and the time from the time picker, with milliseconds
        ' dropped: a date picker on the 3rd and a time picker at 08:30:00 give the 3rd at
        ' 08:30:00.
        Dim vDateTimeEnd As DateTime = New DateTime(xEndDate.Value.Year, xEndDate.Value.Month, xEndDate.Value.Day, xEndTime.Value.Hour, xEndTime.Value.Minute, xEndTime.Value.Second)
        '检查结束时间是否大于开始时间
        If vDateTimeBegin >= vDateTimeEnd Then
            MsgBox("开始时间不能晚于结束时间", MsgBoxStyle.OkOnly, mBase.appTitle)
            Return
        End If
        '设置每页显示的条数
        pLoad.mDBAgent.pageSize = mBase.mGlobalProperty.getPageSize
        Dim vDataList As List(Of TankHistoryData)
        With pLoad.mDBAgent
            ' Conditions and order are cleared before new ones are added, so the query carries
            ' only this call's filters. Both time bounds are inclusive.
            .clearCondition()
            .clearOrder()
            .addOrder("fSaveTime", False, 0)
            .addConditionB2("fSaveTime", CompareType.BigAndEqual, vDateTimeBegin, LogicType.And, "开始时间")
            .addConditionB2("fSaveTime", CompareType.SmallAndEqual, vDateTimeEnd, LogicType.And, "结束时间")
            '自定义的条件
            If xUserDefindCondition.Checked AndAlso xTankDataField.SelectedItem IsNot Nothing AndAlso xCompareType.SelectedItem IsNot Nothing Then
                ' The custom condition is added only when the box is checked and both combos have
                ' a selection.
                Dim vField As String = CType(xTankDataField.SelectedItem, Lorvinix.ShareModule.ValueObject(Of String)).mValue
                Dim vCompareValue As CompareType = CType(xCompareType.SelectedItem, Lorvinix.ShareModule.ValueObject(Of CompareType)).mValue
                .addCondition2(vField, vCompareValue, xUserDefindValue.Value, "自定义条件")
            End If
        End With
        ' Runs the query with the conditions already set on the agent and an empty outer
        ' condition, and binds the resulting page to the grid.
        vDataList = pLoad.mFunctions.getPageListByOuterCondition("")
        TankHistoryDataBindingSource.DataSource = vDataList
        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Progress, "数据已读取,开始显示数据...")
        checkPageButton()
    End Sub

    Private Sub checkPageButton()
        ' The bar is hidden, with no further button updates, when there is no loader or at most
        ' one page.
        If Me.pLoad IsNot Nothing AndAlso Me.pLoad.mFunctions.pageCount > 1 Then
            xBarStatus.Visible = True
        Else
            xBarStatus.Visible = False
            Return
        End If
        ' First/Prev are disabled at the first page (pageBof) and Next/Last at the last page
        ' (pageEof).
        xFirst.Enabled = Me.pLoad IsNot Nothing AndAlso Me.pLoad.mDBAgent.pageCount > 1 AndAlso Not Me.pLoad.mDBAgent.pageBof
        xLast.Enabled = Me.pLoad IsNot Nothing AndAlso Me.pLoad.mDBAgent.pageCount > 1 AndAlso Not Me.pLoad.mDBAgent.pageEof
        xPrev.Enabled = Me.pLoad IsNot Nothing AndAlso Me.pLoad.mDBAgent.pageCount > 1 AndAlso Not Me.pLoad.mDBAgent.pageBof
        xNext.Enabled = Me.pLoad IsNot Nothing AndAlso Me.pLoad.mDBAgent.pageCount > 1 AndAlso Not Me.pLoad.mDBAgent.pageEof
        If Me.pLoad IsNot Nothing Then
            xPageCount.Text = CStr(Me.pLoad.mDBAgent.pageCount)
            ' pageNow is zero-based, so the first page shows as "1".
            xPageIndex.Text = CStr(Me.pLoad.mDBAgent.pageNow + 1)
        End If
    End Sub

    Private Sub FrmHistoryView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the loader and clears the reference so no later handler uses a disposed object.
        If Me.pLoad IsNot Nothing Then
            Me.pLoad.Dispose()
            Me.pLoad = Nothing
        End If
    End Sub

    Private Sub FrmHistoryView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captured before showFieldList changes visibility, so the config dialog can offer the
        ' designer's defaults.
        _defaultVisibleColumn = New List(Of Int32)
        For Each vColumn As System.Windows.Forms.DataGridViewColumn In xDataGridView1.Columns
            If vColumn.Visible Then
                _defaultVisibleColumn.Add(vColumn.Index)
            End If
        Next
        bindTankDataField()
        Me.xBeginDate.Value = Date.Now.AddDays(-7)
        ' Both begin pickers take now minus seven days, so the default window is exactly the last
        ' seven days up to now.
        Me.xBeginTime.Value = Date.Now.AddDays(-7)
        Me.xEndDate.Value = Date.Now
        Me.xEndTime.Value = Date.Now
        loadTankList()
        Dim vShowFieldList As String() = getShowFieldList()
        showFieldList(vShowFieldList)
        ' pLoad is still Nothing at this point, so the paging bar starts hidden.
        checkPageButton()
        mBase.mAppLog.addUserLog(EMLogType.View, ExtendModuleEnum.TankMonitor, "查看了单罐历史数据")
    End Sub

    Private Sub loadTankList()
        ' Fills the tank tree, then preselects the tank that is current in the main tank view, if
        ' there is one.
        mModuleMain.mTankFarm.mTankGroup.bindComboxTree(xTanks, False, False, "")
        If mModuleMain.mTankView.mCurrentTank IsNot Nothing Then
            Dim vNode() As DevComponents.AdvTree.Node
            ' Nodes are looked up by the tank GID string, searching all levels of the tree.
            vNode = xTanks.Nodes.Find(mModuleMain.mTankView.mCurrentTank.mGID.ToString, True)
            If vNode IsNot Nothing AndAlso vNode.Length > 0 Then
                xTanks.SelectedNode = vNode(0)
            End If
        End If
    End Sub
    Private Sub bindTankDataField()
        ' When field loading does not return handleOK, the field combo stays unbound, and loadData
        ' then skips the custom condition because nothing is selected.
        Dim vTankDataField As HandleResult(Of List(Of Lorvinix.ShareModule.ValueObject(Of String))) = TankData.getExportNumberField()
        If vTankDataField.mResult = EMHandleResult.handleOK Then
            xTankDataField.DisplayMember = "mText"
            xTankDataField.ComboBoxEx.DataSource = vTankDataField.mValue
        End If
        Dim vCompareValue As List(Of Lorvinix.ShareModule.ValueObject(Of CompareType)) = DBAgentAssistant.loadCompare
        xCompareType.ComboBoxEx.DisplayMember = "mText"
        xCompareType.ComboBoxEx.ValueMember = "mValue"
        xCompareType.ComboBoxEx.DataSource = vCompareValue
    End Sub


#End Region


#Region "操作按钮"

    Private Sub xLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xLoad.Click
        ' This check uses the time pickers' own values, and loadData repeats the check on the
        ' combined date and time.
        If xBeginTime.Value.CompareTo(xEndTime.Value) >= 0 Then
            MsgBox("开始时间不能大于等于结束时间。", MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End If
        If mTankGID.Equals(Guid.Empty) Then
            MsgBox("请选择要查看的罐。", MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End If
        '通知开始取数据
        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Start, "正在读取数据...")
        xLoad.Enabled = False
        Try
            ' DoEvents lets the busy notice paint before the blocking query runs.
            Application.DoEvents()
            loadData()
        Catch ex As Exception
            MsgBox("出现错误" & ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        Finally
            ' Runs whether or not loadData threw, so the busy state always ends and the button is
            ' re-enabled.
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.End, "显示完毕")
            xLoad.Enabled = True
            Me.Activate()
        End Try
    End Sub

    Private Sub xExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xExport.Click
        ' The export dialog works from the grid itself, so it exports what the grid currently
        ' holds.
        Dim vForm As New DlgDataGridExport
        vForm.mDataGridView = xDataGridView1
        vForm.ShowDialog()
        vForm.Dispose()
    End Sub

    Private Sub xClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xClose.Click
        Me.Close()
    End Sub

    Private Sub xFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xFirst.Click
        If pLoad Is Nothing Then Return
        ' Only First moves the agent with flipFirstPage before fetching. The other buttons rely on
        ' mFunctions to move the page.
        Me.pLoad.mDBAgent.flipFirstPage()
        TankHistoryDataBindingSource.DataSource = pLoad.mFunctions.getFirstPage("")
        xDataGridView1.Refresh()
        checkPageButton()
    End Sub

    Private Sub xPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xPrev.Click
        If pLoad Is Nothing Then Return
        TankHistoryDataBindingSource.DataSource = pLoad.mFunctions.getPreviousPage("")
        xDataGridView1.Refresh()
        checkPageButton()
    End Sub

    Private Sub xNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xNext.Click
        If pLoad Is Nothing Then Return
        TankHistoryDataBindingSource.DataSource = pLoad.mFunctions.getNextPage("")
        xDataGridView1.Refresh()
        checkPageButton()
    End Sub

    Private Sub xLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xLast.Click
        If pLoad Is Nothing Then Return
        TankHistoryDataBindingSource.DataSource = pLoad.mFunctions.getLastPage("")
        xDataGridView1.Refresh()
        checkPageButton()
    End Sub

    Private Sub xBegin2_ButtonCustomClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub xTanks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTanks.SelectedIndexChanged
        If xTanks.SelectedIndex >= 0 Then
            ' The selected node's DataKey holds the tank GUID, and mTankGID changes only when
            ' something is selected.
            Me.mTankGID = CType(xTanks.SelectedNode.DataKey, Guid)
        End If
    End Sub
#End Region

End Class
