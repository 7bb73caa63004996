' Lets the user pick which of a tank's gauges supplies each measured value (level, temperature,
' measured density and three pressures), as a virtual-mode grid with one row per value and one
' checkbox column per gauge duty. run looks up the tank by mTankGID, indexes its gauges by duty in
' _GaugeDict, builds mConfigList with the stored or default source for each row, then rebuilds the
' gauge columns and sets the row count so the grid pulls cell values through CellValueNeeded. A
' checked cell writes the row's duty back into mConfigList through CellValuePushed and raises
' changed. saveData copies mConfigList into the tank's StatusX fields, so run must come before it.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy.DBArmor

Public Class UCSelectSourceGauge
    Implements DalnoLix.ITankFormPart



#Region "ITankFormPart"

    ''' <summary>
    ''' Set True by the Load handler once run has finished.
    ''' </summary>
    Public Property mLoaded As Boolean Implements DalnoLix.ITankFormPart.mLoaded
    ''' <summary>
    ''' Returns True whatever the argument, so the calls from the edit and row-enter handlers never
    ''' block anything.
    ''' </summary>
    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements DalnoLix.ITankFormPart.checkReady
        Return True
    End Function

    Public Sub loadData() Implements DalnoLix.ITankFormPart.loadData
        run()
    End Sub

    ''' <summary>
    ''' Picks the duty a row starts with: the stored duty if the tank has a gauge for it, otherwise
    ''' the first listed fallback the tank has. With gauges fTG2 and fGaugeCombination only, a
    ''' stored fTG3_BH and fallbacks fTG1, fTG2, fGaugeCombination, fTG1 is skipped and fTG2 is
    ''' returned.
    ''' </summary>
    Private Function getDefaultGauge(ByVal pCurrentGauge As DalnoLix.Entity.EMGaugeDuty, ByVal ParamArray pDefaultGauges() As DalnoLix.Entity.EMGaugeDuty) As DalnoLix.Entity.EMGaugeDuty
        Dim mResult As DalnoLix.Entity.EMGaugeDuty
        If _GaugeDict.ContainsKey(pCurrentGauge) Then
            mResult = pCurrentGauge
        Else

            For Each mOption As DalnoLix.Entity.EMGaugeDuty In pDefaultGauges
                If _GaugeDict.ContainsKey(mOption) Then
                    mResult = mOption
                    Exit For
                End If
            Next
        End If
        ' If neither the stored duty nor any fallback is in _GaugeDict, mResult keeps the enum's
        ' default value.
        Return mResult
    End Function

    ''' <summary>
    ''' Writes each row's chosen duty into the matching StatusX.A field of the tank data, matching
    ''' on the key string given to each row in run.
    ''' </summary>
    Public Sub saveData(pSaveToStorage As Boolean) Implements DalnoLix.ITankFormPart.saveData
        ' A checkbox still being edited has not reached CellValuePushed yet, so it is committed
        ' first and focus moves off the grid.
        If xDataGridView.IsCurrentRowDirty Then
            xDataGridView.EndEdit()
            Me.Focus()
        End If
        With _Tank
            With .mData
                ' The writes sit between beginEdit and endEdit, and the Finally block closes the
                ' edit even when an assignment throws.
                .beginEdit(True)
                Try
                    ' Row keys with no Case here are ignored.
                    For Each mItem As KeyValueObject(Of DalnoLix.Entity.EMGaugeDuty) In mConfigList
                        Select Case mItem.mKey
                            Case "fLevel"
                                .fLevelStatusX.A = mItem.mValue
                            Case "fTemperature"
                                .fTemperatureStatusX.A = mItem.mValue
                            Case "fMeasureDensity"
                                .fMeasureDensityStatusX.A = mItem.mValue
                            Case "fP1"
                                .fP1StatusX.A = mItem.mValue
                            Case "fP2"
                                .fP2StatusX.A = mItem.mValue
                            ' The row keyed fP3 is stored in the vapour pressure field, not in a
                            ' P3 field.
                            Case "fP3"
                                .fVapourPresStatusX.A = mItem.mValue
                        End Select
                    Next
                Finally
                    .endEdit(True)
                End Try
            End With
        End With
    End Sub


    Public Event changed As EventHandler Implements DalnoLix.ITankFormPart.changed

    Private _TankGID As Guid
    ''' <summary>
    ''' The setter only stores the id; nothing reloads until run is called through loadData or the
    ''' Load event.
    ''' </summary>
    Public Property mTankGID As Guid Implements DalnoLix.ITankFormPart.mTankGID
        Get
            Return _TankGID
        End Get
        Set(ByVal value As Guid)
            If Not _TankGID = value Then
                _TankGID = value
            End If
        End Set
    End Property

    Public Sub bindEvent()
    End Sub

    Public Sub breakEvent()
    End Sub

    ''' <summary>
    ''' Empties and releases the lists and drops the tank reference; it runs from the Disposed
    ''' handler.
    ''' </summary>
    Public Sub disposeMe()
        If mConfigList IsNot Nothing Then
            mConfigList.Clear()
            mConfigList = Nothing
        End If
        If _GaugeDict IsNot Nothing Then
            _GaugeDict.Clear()
            _GaugeDict = Nothing
        End If
        _Tank = Nothing
    End Sub

#End Region

#Region "IRunControl"
    ''' <summary>
    ''' When True, CellValueNeeded and CellValuePushed return at once, so the grid neither reads nor
    ''' writes mConfigList.
    ''' </summary>
    Public Property mHalt As Boolean
#End Region


    ''' <summary>
    ''' The tank last found by run; it stays Nothing when the id is empty or unknown.
    ''' </summary>
    Dim _Tank As TankBase
    ''' <summary>
    ''' One gauge per duty; if a tank has two gauges with the same duty, the first one in its gauge
    ''' list is kept.
    ''' </summary>
    Dim _GaugeDict As New Dictionary(Of DalnoLix.Entity.EMGaugeDuty, GaugeBase)
    ''' <summary>
    ''' One entry per grid row, in the order run adds them; the row index is the list index in every
    ''' grid handler.
    ''' </summary>
    Dim mConfigList As New List(Of KeyValueObject(Of DalnoLix.Entity.EMGaugeDuty))


    ''' <summary>
    ''' Row last entered; -1 means none, and showConfig resets it to that.
    ''' </summary>
    Dim _CurrentRowIndex As Int32 = -1

    ''' <summary>
    ''' Removes gauge columns that may be left from an earlier run, then adds one checkbox column
    ''' per duty in _GaugeDict, named by the duty so the value handlers can parse the name back into
    ''' the enum.
    ''' </summary>
    Private Sub initDataGridView()
        If xDataGridView.Columns.Contains(DalnoLix.Entity.EMGaugeDuty.fTG1.ToString) Then
            xDataGridView.Columns.Remove(DalnoLix.Entity.EMGaugeDuty.fTG1.ToString)
        End If
        If xDataGridView.Columns.Contains(DalnoLix.Entity.EMGaugeDuty.fTG2.ToString) Then
            xDataGridView.Columns.Remove(DalnoLix.Entity.EMGaugeDuty.fTG2.ToString)
        End If

        ' The set of duty columns removed depends on the same LTD flag that chooses the fallback
        ' lists in run.
        If MyHub.mBase.mHaveLTD Then
            '处理LTD独有的
            If xDataGridView.Columns.Contains(DalnoLix.Entity.EMGaugeDuty.fTG3_BH.ToString) Then
                xDataGridView.Columns.Remove(DalnoLix.Entity.EMGaugeDuty.fTG3_BH.ToString)
            End If
            If xDataGridView.Columns.Contains(DalnoLix.Entity.EMGaugeDuty.fTG4_LZ.ToString) Then
                xDataGridView.Columns.Remove(DalnoLix.Entity.EMGaugeDuty.fTG4_LZ.ToString)
            End If

        Else

            '处理非LTD独有的
            If xDataGridView.Columns.Contains(DalnoLix.Entity.EMGaugeDuty.fGaugeCombination.ToString) Then
                xDataGridView.Columns.Remove(DalnoLix.Entity.EMGaugeDuty.fGaugeCombination.ToString)
            End If
        End If

        '计量仪表列表
        If _GaugeDict.Count > 0 Then
            ' Columns follow the order in which run added the duties to the dictionary.
            For Each mItem In _GaugeDict
                With Me.xDataGridView
                    .Columns.Add(New DataGridViewCheckBoxColumn With {.Name = mItem.Key.ToString, .HeaderText = DalnoLix.Entity.EnumProvider.getGaugeDutyName(mItem.Key)})
                End With

            Next
        End If


    End Sub

    ''' <summary>
    ''' Resets the virtual grid to match mConfigList; the row count drives how many CellValueNeeded
    ''' calls the grid makes.
    ''' </summary>
    Private Sub showConfig()
        _CurrentRowIndex = -1
        With xDataGridView
            ' The grid is hidden while rows are reset, and CellValueNeeded returns early while it
            ' is hidden, so no cell is read from a half-built list.
            .Visible = False
            .AllowUserToAddRows = False
            .RowCount = 0
            .Refresh()
        End With
        ' A null list, as after disposeMe, shows an empty grid instead of throwing here.
        If mConfigList IsNot Nothing Then
            xDataGridView.RowCount = mConfigList.Count
        Else
            xDataGridView.RowCount = 0
        End If

        xDataGridView.Refresh()
        xDataGridView.Visible = True
    End Sub

    ''' <summary>
    ''' Does nothing when the id is empty; when the tank is not found the rows are cleared and an
    ''' empty grid is shown, but the gauge columns are not rebuilt.
    ''' </summary>
    Public Sub run()
        If Me._TankGID = Guid.Empty Then

        Else
            _Tank = MyHub.mModuleMain.mTankFarm.getTank(Me._TankGID)
            If _Tank IsNot Nothing Then
                Dim mGauges As List(Of GaugeBase) = _Tank.getGaugeList
                '装入字典
                If _GaugeDict.Count > 0 Then _GaugeDict.Clear()
                If mGauges.Count > 0 Then
                    For Each mGauge In mGauges
                        ' Duplicate duties are skipped, so Add never throws.
                        If Not _GaugeDict.ContainsKey(mGauge.mConfig.fGaugeDuty) Then
                            _GaugeDict.Add(mGauge.mConfig.fGaugeDuty, mGauge)
                        End If
                    Next
                End If
            End If

            ' The list is rebuilt from the tank data on every run, so unsaved picks from a
            ' previous run are dropped.
            mConfigList.Clear()
            If _Tank Is Nothing Then
                showConfig()
                Exit Sub
            End If
            With _Tank.mData

                ' Each row names a fallback order for getDefaultGauge: level and pressures try
                ' fTG1 first, while temperature and density try fTG3_BH (LTD) or fGaugeCombination
                ' (other) first.
                If MyHub.mBase.mHaveLTD Then
                    mConfigList.Add(New KeyValueObject(Of DalnoLix.Entity.EMGaugeDuty)("液位", "fLevel", getDefaultGauge(.fLevelStatusX.A, DalnoLix.Entity.EMGaugeDuty.fTG1, DalnoLix.Entity.EMGaugeDuty.fTG2, DalnoLix.Entity.EMGaugeDuty.fTG3_BH, DalnoLix.Entity.EMGaugeDuty.fTG4_LZ)))
                    mConfigList.Add(New KeyValueObject(Of DalnoLix.Entity.EMGaugeDuty)("产品温度", "fTemperature", getDefaultGauge(.fTemperatureStatusX.A, DalnoLix.Entity.EMGaugeDuty.fTG3_BH, DalnoLix.Entity.EMGaugeDuty.fTG1, DalnoLix.Entity.EMGaugeDuty.fTG2)))
                    mConfigList.Add(New KeyValueObject(Of DalnoLix.Entity.EMGaugeDuty)("产品测量密度", "fMeasureDensity", getDefaultGauge(.fMeasureDensityStatusX.A, DalnoLix.Entity.EMGaugeDuty.fTG3_BH, DalnoLix.Entity.EMGaugeDuty.fTG1, DalnoLix.Entity.EMGaugeDuty.fTG2)))
                    mConfigList.Add(New KeyValueObject(Of DalnoLix.Entity.EMGaugeDuty)("罐底压力", "fP1", getDefaultGauge(.fP1StatusX.A, DalnoLix.Entity.EMGaugeDuty.fTG1, DalnoLix.Entity.EMGaugeDuty.fTG2, DalnoLix.Entity.EMGaugeDuty.fTG3_BH)))
                    mConfigList.Add(New KeyValueObject(Of DalnoLix.Entity.EMGaugeDuty)("罐压力2", "fP2", getDefaultGauge(.fP2StatusX.A, DalnoLix.Entity.EMGaugeDuty.fTG1, DalnoLix.Entity.EMGaugeDuty.fTG2, DalnoLix.Entity.EMGaugeDuty.fTG3_BH)))
                    mConfigList.Add(New KeyValueObject(Of DalnoLix.Entity.EMGaugeDuty)("气相压力", "fP3", getDefaultGauge(.fVapourPresStatusX.A, DalnoLix.Entity.EMGaugeDuty.fTG1, DalnoLix.Entity.EMGaugeDuty.fTG2, DalnoLix.Entity.EMGaugeDuty.fTG3_BH)))

                Else
                    mConfigList.Add(New KeyValueObject(Of DalnoLix.Entity.EMGaugeDuty)("液位", "fLevel", getDefaultGauge(.fLevelStatusX.A, DalnoLix.Entity.EMGaugeDuty.fTG1, DalnoLix.Entity.EMGaugeDuty.fTG2, DalnoLix.Entity.EMGaugeDuty.fGaugeCombination)))
                    mConfigList.Add(New KeyValueObject(Of DalnoLix.Entity.EMGaugeDuty)("产品温度", "fTemperature", getDefaultGauge(.fTemperatureStatusX.A, DalnoLix.Entity.EMGaugeDuty.fGaugeCombination, DalnoLix.Entity.EMGaugeDuty.fTG1, DalnoLix.Entity.EMGaugeDuty.fTG2)))
                    mConfigList.Add(New KeyValueObject(Of DalnoLix.Entity.EMGaugeDuty)("产品测量密度", "fMeasureDensity", getDefaultGauge(.fMeasureDensityStatusX.A, DalnoLix.Entity.EMGaugeDuty.fGaugeCombination, DalnoLix.Entity.EMGaugeDuty.fTG1, DalnoLix.Entity.EMGaugeDuty.fTG2)))
                    mConfigList.Add(New KeyValueObject(Of DalnoLix.Entity.EMGaugeDuty)("罐底压力", "fP1", getDefaultGauge(.fP1StatusX.A, DalnoLix.Entity.EMGaugeDuty.fTG1, DalnoLix.Entity.EMGaugeDuty.fTG2, DalnoLix.Entity.EMGaugeDuty.fGaugeCombination)))
                    mConfigList.Add(New KeyValueObject(Of DalnoLix.Entity.EMGaugeDuty)("罐压力2", "fP2", getDefaultGauge(.fP2StatusX.A, DalnoLix.Entity.EMGaugeDuty.fTG1, DalnoLix.Entity.EMGaugeDuty.fTG2, DalnoLix.Entity.EMGaugeDuty.fGaugeCombination)))
                    mConfigList.Add(New KeyValueObject(Of DalnoLix.Entity.EMGaugeDuty)("气相压力", "fP3", getDefaultGauge(.fVapourPresStatusX.A, DalnoLix.Entity.EMGaugeDuty.fTG1, DalnoLix.Entity.EMGaugeDuty.fTG2, DalnoLix.Entity.EMGaugeDuty.fGaugeCombination)))
                End If
            End With

            ' Columns are built before rows are shown, because CellValueNeeded parses column names
            ' into duties.
            initDataGridView()
            showConfig()

            ' Visibility follows the user's right for the permission key held in the control's
            ' Tag.
            If MyHub.mBase.mUserManager.mRightManager.checkPurview(Convert.ToString(Tag)) Then
                Me.Visible = True
            Else
                Me.Visible = False
            End If
        End If
    End Sub

#Region "控件事件"


    Private Sub UCSelectSourceGauge_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Me.disposeMe()
    End Sub


    ''' <summary>
    ''' Loads the data once the control is shown and then marks it as loaded.
    ''' </summary>
    Private Sub UCSelectSourceGauge_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.run()
        Me.mLoaded = True
    End Sub


    ''' <summary>
    ''' When a gauge cell starts editing, other cells in the same row that are checked turn silver,
    ''' so the user sees which choice will be replaced.
    ''' </summary>
    Private Sub xDataGridView_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles xDataGridView.CellBeginEdit
        If e.ColumnIndex <> xColumnField.Index AndAlso TypeOf Me.xDataGridView.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
            '显灰同行其他选项
            For mColumnIndex As Int32 = 0 To Me.xDataGridView.Columns.Count - 1
                '不能是第一列、编辑列
                If mColumnIndex = xColumnField.Index OrElse mColumnIndex = e.ColumnIndex Then Continue For
                If TypeOf Me.xDataGridView.Columns(mColumnIndex) Is DataGridViewCheckBoxColumn Then
                    '如果为真，则显色
                    If CType(Me.xDataGridView.Rows(e.RowIndex).Cells(mColumnIndex).Value, Boolean) Then
                        ' Only checked cells change colour; unchecked ones keep their background.
                        Me.xDataGridView.Rows(e.RowIndex).Cells(mColumnIndex).Style.BackColor = Color.Silver
                    End If
                Else
                    Continue For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Undoes the silver shading by setting every checkbox cell in the edited row back to white,
    ''' for rows that exist in mConfigList.
    ''' </summary>
    Private Sub xDataGridView_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.CellEndEdit
        If e.RowIndex >= 0 AndAlso e.RowIndex < Me.mConfigList.Count Then
            '非列1 取消灰色
            If e.ColumnIndex <> xColumnField.Index AndAlso TypeOf Me.xDataGridView.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                For mColumnIndex As Int32 = 0 To Me.xDataGridView.Columns.Count - 1
                    '注意：不能是第一列
                    If mColumnIndex = xColumnField.Index Then Continue For
                    If TypeOf Me.xDataGridView.Columns(mColumnIndex) Is DataGridViewCheckBoxColumn Then
                        '消除背景
                        Me.xDataGridView.Rows(e.RowIndex).Cells(mColumnIndex).Style.BackColor = Color.White
                    Else
                        Continue For
                    End If
                Next
            End If

            Me.checkReady()
        End If


    End Sub

    ''' <summary>
    ''' Supplies cell values on demand: the field column shows the row's text, and a gauge column
    ''' shows checked only when its duty equals the row's chosen duty, so each row shows at most one
    ''' tick.
    ''' </summary>
    Private Sub xDataGridView_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridView.CellValueNeeded
        '注意：是否已完成加载、合法行检查
        If Me.mHalt OrElse Not xDataGridView.Visible Then Exit Sub
        ' Guards against rows the grid asks for that are outside the list, such as while RowCount
        ' is being changed.
        If e.RowIndex < 0 OrElse e.RowIndex >= mConfigList.Count Then Exit Sub
        With mConfigList
            Dim mValue As DalnoLix.Entity.EMGaugeDuty
            If e.ColumnIndex = xColumnField.Index Then
                e.Value = .Item(e.RowIndex).mText
            Else
                mValue = .Item(e.RowIndex).mValue
                'see if the current value equals current gauge
                Dim mGauge As DalnoLix.Entity.EMGaugeDuty = CInt(System.Enum.Parse(GetType(DalnoLix.Entity.EMGaugeDuty), Me.xDataGridView.Columns(e.ColumnIndex).Name))
                e.Value = (mValue = mGauge)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Stores a newly ticked gauge as the row's source; unticking is ignored, so a row can't be
    ''' left with no source.
    ''' </summary>
    Private Sub xDataGridView_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridView.CellValuePushed
        '注意：是否已完成加载、合法行检查
        If Me.mHalt OrElse e.RowIndex < 0 OrElse e.RowIndex >= mConfigList.Count Then
            Exit Sub
        End If
        With mConfigList(e.RowIndex)
            Try
                ' Only True values in a gauge column are handled; the field column and False
                ' values change nothing.
                If e.ColumnIndex <> xColumnField.Index AndAlso CBool(e.Value) Then
                    Dim mGauge As DalnoLix.Entity.EMGaugeDuty = CInt(System.Enum.Parse(GetType(DalnoLix.Entity.EMGaugeDuty), Me.xDataGridView.Columns(e.ColumnIndex).Name, True))

                    .mValue = mGauge
                    ' Redrawing the row makes the grid ask for every cell again, which clears the
                    ' old tick.
                    Me.xDataGridView.InvalidateRow(e.RowIndex)
                    '至此保存 。更新、检查
                    RaiseEvent changed(Me, EventArgs.Empty)

                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Logs grid data errors and shows the message to the user.
    ''' </summary>
    Private Sub xDataGridView_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles xDataGridView.DataError
        MyHub.mBase.mDebugLog.writerError(sender, e.Exception)
        MsgBox(e.Exception.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
    End Sub

    ''' <summary>
    ''' Records the entered row; nothing else in this control reads _CurrentRowIndex apart from
    ''' showConfig's reset.
    ''' </summary>
    Private Sub xDataGridView_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.RowEnter
        _CurrentRowIndex = e.RowIndex
        Me.checkReady()
    End Sub


#End Region

End Class
