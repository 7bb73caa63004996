' This partial form loads the history rows and gauge list for a selected tank, computes a P7 value
' for each row, and then computes a predicted density from a new LP value. The history rows load
' on a thread-pool delegate, and the results are marshalled back to the UI through the form's
' Invoke methods. Three wait handles set the order of work. `loadStaticHistoryDataComplete` waits
' on `_readParameterWait` before it runs `calcP7`. `calcObsDensityNewStep2` waits on both
' `_readParameterWait` and `_showChartWait` before it computes. `calcObsDensityNewComplete` sets
' `mCalcCompleteWait`, which `waitCalcComplete` polls.
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity
Imports DalnoLix.HostView
Imports DalnoLix.Base
Imports Newtonsoft.Json
Imports Lorvinix.Remoting
Imports System.Threading
Imports Lorvinix.DBProxy
Imports Lorvinix.ShareModuleV200

Partial Public Class FMLPAmendment
    Inherits DevComponents.DotNetBar.Office2007Form
    Implements IFormRun, ITankContainer

    '当前显示的历史数据只读取静态的

    '通过目标罐和Gauge参数初始化无用,调用loadGaugeByTank


    ''' <summary>
    ''' 根据_Tank加载仪表列表,如果tank为空,则清空仪表列表
    ''' </summary>
    ''' <remarks></remarks>
    Private Function loadGaugeByTank() As HandleResult
        ' This check returns before the Try block, so the ribbon bar is not invalidated here.
        ' Every later return, including the no-gauge one, goes through the Finally.
        If _Tank Is Nothing Then
            Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "无效的罐对像")
        End If
        Try
            ' The list is cleared first, so a tank with no Hims gauges ends with an empty list
            ' instead of the previous tank's gauges.
            xGaugeList.Items.Clear()
            Dim pGauges = _Tank.getEnrafHaveHimsGaugeList()
            If pGauges Is Nothing OrElse pGauges.Count = 0 Then
                Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "当前罐没有配置Hims密度仪表,无法执行Hims密度分析优化")
            End If
            ' Each item is a gauge's `mConfig`. The binding members must name properties of that
            ' config object for the combo to show names and return GIDs.
            xGaugeList.ComboBoxEx.ValueMember = "mGID"
            xGaugeList.DisplayMember = "fGaugeName"
            For Each tGauge In pGauges
                xGaugeList.Items.Add(tGauge.mConfig)
            Next
            ' With one gauge, it is selected. With several, `_Gauge`'s config is selected if
            ' `_Gauge` is set, otherwise the first gauge.
            If xGaugeList.Items.Count = 1 Then
                xGaugeList.SelectedIndex = 0
            ElseIf xGaugeList.Items.Count > 0 Then
                If _Gauge IsNot Nothing Then
                    xGaugeList.SelectedItem = _Gauge.mConfig
                Else
                    xGaugeList.SelectedIndex = 0
                End If
            End If
            Return HandleResult.mOKResult

        Finally
            xRibbonBarTop.Invalidate()
        End Try

    End Function

    ''' <summary>
    ''' This binds the tank tree and passes `_Tank`'s GID as the selection key when a tank is set.
    ''' </summary>
    Private Sub loadTankList()
        If _Tank Is Nothing Then
            mModuleMain.mTankFarm.mTankGroup.bindComboxTree(Me.xTankTree, False, False, "")
        Else
            mModuleMain.mTankFarm.mTankGroup.bindComboxTree(Me.xTankTree, False, False, _Tank.mGID.ToString())
        End If
    End Sub

    ''' <summary>
    ''' 开始读取静态历史数据
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub beginLoadStaticHistoryData()
        ' `loadStaticHistoryData2` runs on a thread-pool thread. The delegate is passed as the
        ' async state so `loadStaticHistoryDataComplete` can call `EndInvoke` on it.
        Dim tFunc As New Func(Of HandleResult)(AddressOf loadStaticHistoryData2)
        tFunc.BeginInvoke(AddressOf loadStaticHistoryDataComplete, tFunc)
    End Sub

    ''' <summary>
    ''' 加载静态的历史数据
    ''' </summary>
    ''' <remarks></remarks>
    Private Function loadStaticHistoryData2() As HandleResult
        If _Tank Is Nothing Then
            Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "无效的罐对像")
        End If
        ' Equal start and end times are rejected as well, because the check is `>=`.
        If _beginTime >= _endTime Then
            Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "开始时间不能晚于结束时间")
        End If

        Try
            Using tAccess As New TankHistoryDataDBAccess(_Tank.mGID)
                With tAccess.mDBAgent
                    ' The query returns at most 10000 rows. Both time bounds are inclusive.
                    .mTopAmount = 10000
                    .addOrder("fSaveTime", False)
                    .addConditionB2("fSaveTime", CompareType.BigAndEqual, _beginTime, "开始时间")
                    .addConditionB2("fSaveTime", CompareType.SmallAndEqual, _endTime, "结束时间")
                    ' Only rows in the `still` run state are queried, unless dynamic data is
                    ' included.
                    If Not _IncludeDynamic Then
                        .addCondition2("fRunState", CompareType.Equal, DalnoLix.ShareModule.EnumTankWorkState.still, "静态")
                    End If
                    If mModuleMain.mProperty.mLPAnalyzer_LevelMinLimit Then
                        ' The minimum level is entered in UI units. It is converted to the default
                        ' unit so it can be compared with the stored `fLevel`.
                        Dim tLevelValue As Double = mModuleMain.mUnitManager.changeUIToDefaultByClass(DalnoLix.Contracts.Base.EMUnitClass.Level, mModuleMain.mProperty.mLPAnalyzer_LevelMinValue)
                        .addCondition2("fLevel", CompareType.BigAndEqual, tLevelValue, "最低液位")
                    End If
                End With
                Dim tLocalHistoryList = New List(Of TankHistoryData)
                tLocalHistoryList = tAccess.mFunctions.getListByOuterCondition("ForLP")
                ' Dynamic data is used as returned. A Nothing result becomes an empty list. Five
                ' or fewer rows skip the neighbour filter, which reads `I+1` and `I-1` and so
                ' needs at least two rows.
                If _IncludeDynamic Then
                    _historyList = tLocalHistoryList
                ElseIf tLocalHistoryList Is Nothing Then
                    _historyList = New List(Of TankHistoryData)
                ElseIf tLocalHistoryList.Count <= 5 Then
                    _historyList = tLocalHistoryList
                Else
                    ' The neighbour filter keeps a row only when an adjacent row passes two tests:
                    ' its level differs by about 3 or less, and it meets a save-time test against
                    ' 1.2 times `mSaveAllDataHistoryTimeSpan`. For example, with a 2 s span the
                    ' threshold is 2.4 s. A first row whose next row is 1 level unit away and
                    ' saved 2 s later is kept. If the next row is saved 5 s later, the first row
                    ' is dropped.
                    If _superStaticData Then
                        _historyList = New List(Of TankHistoryData)
                        For I = 0 To tLocalHistoryList.Count - 1
                            If I = 0 Then
                                Dim tData = tLocalHistoryList.Item(I)
                                Dim tNextData = tLocalHistoryList.Item(I + 1)
                                If Math.Abs(tData.fLevel.GetValueOrDefault(0) - tNextData.fLevel.GetValueOrDefault(0)) < 3 AndAlso
                                 tNextData.fSaveTime.Subtract(tData.fSaveTime).TotalSeconds < 1.2 * mModuleMain.mProperty.mSaveAllDataHistoryTimeSpan.TotalSeconds Then '2秒*1.2=2.4秒,满足时间间隔判断
                                    '显示
                                Else
                                    Continue For
                                End If
                            ElseIf I = tLocalHistoryList.Count - 1 Then
                                Dim tData = tLocalHistoryList.Item(I)
                                Dim tPreData = tLocalHistoryList.Item(I - 1)
                                If Math.Abs(tData.fLevel.GetValueOrDefault(0) - tPreData.fLevel.GetValueOrDefault(0)) <= 3 AndAlso
                                    tData.fSaveTime.Subtract(tPreData.fSaveTime).TotalSeconds >= 1.2 * mModuleMain.mProperty.mSaveAllDataHistoryTimeSpan.TotalSeconds Then  '2秒*1.2=2.4秒,满足时间间隔判断
                                    '显示
                                Else
                                    Continue For
                                End If
                            Else

                                Dim tPreData = tLocalHistoryList.Item(I - 1)
                                Dim tData = tLocalHistoryList.Item(I)
                                Dim tNextData = tLocalHistoryList.Item(I + 1)
                                ' A middle row passes if either test succeeds. The first test is
                                ' previous-row level within 3 and a gap of at least the threshold.
                                ' The second is next-row level under 3 apart and a gap below the
                                ' threshold. Rows failing both are skipped by `Continue For`.
                                If Math.Abs(tData.fLevel.GetValueOrDefault(0) - tPreData.fLevel.GetValueOrDefault(0)) <= 3 AndAlso
                                tData.fSaveTime.Subtract(tPreData.fSaveTime).TotalSeconds >= 1.2 * mModuleMain.mProperty.mSaveAllDataHistoryTimeSpan.TotalSeconds Then
                                    'ok
                                ElseIf Math.Abs(tData.fLevel.GetValueOrDefault(0) - tNextData.fLevel.GetValueOrDefault(0)) < 3 AndAlso
                                    tNextData.fSaveTime.Subtract(tData.fSaveTime).TotalSeconds < 1.2 * mModuleMain.mProperty.mSaveAllDataHistoryTimeSpan.TotalSeconds Then '2秒*1.2=2.4秒,满足时间间隔判断
                                    'ok
                                Else
                                    Continue For
                                End If
                            End If
                            _historyList.Add(tLocalHistoryList.Item(I))
                        Next
                    Else
                        _historyList = tLocalHistoryList
                    End If
                End If
                ' In every branch the list is re-sorted by level, so the grid and the later
                ' calculations see level order, not save-time order.
                _historyList.Sort(AddressOf tankDataSort)
                updateDataGrid()
            End Using
            Return HandleResult.mOKResult
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "loadStaticHistoryData2")
            Return HandleResult.createNotOKResult(EMHandleResult.handleFail, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' This sorts ascending by level, with rows that have no level placed first. For example,
    ''' levels {5, Nothing, 2} sort to {Nothing, 2, 5}.
    ''' </summary>
    Private Function tankDataSort(ByVal x As TankHistoryData, ByVal y As TankHistoryData) As Integer
        If Not x.fLevel.HasValue AndAlso Not y.fLevel.HasValue Then : Return 0
        ElseIf Not x.fLevel.HasValue Then : Return -1
        ElseIf Not y.fLevel.HasValue Then : Return 1
        Else
            Return x.fLevel.Value.CompareTo(y.fLevel.Value)
        End If
    End Function

    Private Sub updateDataGrid()
        If mHalt Then : Exit Sub : End If
        ' The load runs off the UI thread, so the binding is posted back with `BeginInvoke`. The
        ' method calls itself on the UI thread and takes the Else branch.
        If xDataGridView1.InvokeRequired Then
            Dim tEventHandler As New Action(AddressOf updateDataGrid)
            xDataGridView1.BeginInvoke(tEventHandler)
        Else
            TankHistoryDataBindingSource.DataSource = _historyList
        End If

    End Sub

    Private Sub loadStaticHistoryDataComplete(ByVal pAR As System.IAsyncResult)
        If mHalt Then : Exit Sub : End If
        Try
            If pAR Is Nothing Then : Exit Sub : End If
            ' `EndInvoke` returns `loadStaticHistoryData2`'s result, and rethrows any exception it
            ' raised into the Catch below.
            If TypeOf pAR.AsyncState Is Func(Of HandleResult) Then
                Dim tResult = CType(pAR.AsyncState, Func(Of HandleResult)).EndInvoke(pAR)
                If tResult.mResult = EMHandleResult.handleOK Then
                    '装载数据成功
                    If _readParameterWait.WaitOne(60000) Then
                        Dim tCalcP7Result = Me.calcP7()
                        If tCalcP7Result.mResult = EMHandleResult.handleOK Then
                            'showChart
                            showChartAndValue()
                        Else
                            showMessage(tCalcP7Result.mInfo, EMMessageStatus.CommonStatus, EMGlobalMessageShowLocation.Left)
                            ' `_showChartWait` is set on each failure path, so
                            ' `calcObsDensityNewStep2` stops waiting and reads the failure instead
                            ' of waiting out its own 60 s timeout.
                            _showChartWait.Set()
                        End If
                    Else
                        If mHalt Then : Exit Sub : End If
                        If _showChartWait IsNot Nothing Then
                            'timeout
                            showMessage("读取仪表参数超时", EMMessageStatus.CommonStatus, EMGlobalMessageShowLocation.Left)
                            _showChartWait.Set()
                        End If
                    End If
                Else
                    '装载数据失败
                    showMessage(tResult.mInfo, EMMessageStatus.CommonStatus, EMGlobalMessageShowLocation.Left)
                    _showChartWait.Set()
                End If
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "loadStaticHistoryDataComplete")
        End Try
    End Sub

    ''' <summary>
    ''' TankHistoryData计算P7值
    ''' </summary>
    ''' <remarks></remarks>
    Private Function calcP7() As HandleResult
        ' This is checked first, so a closed form does nothing further.
        If mHalt Then : Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "窗体已退出") : End If
        If _historyList Is Nothing OrElse _historyList.Count = 0 Then
            Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "当前没有读取的历史数据")
        End If
        '计算P1,P3时间不超过60分钟的情况
        Dim tLM, tRG, tLG, tLP As Double
        ' All four parameters must have values before any row is touched. LM is read but does not
        ' enter the formula below.
        If xLM.mValue.HasValue = False Then
            Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "没有LM参数，无法计算P7")
        End If
        tLM = xLM.mValue.Value
        If xRG.mValue.HasValue = False Then
            Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "没有RG参数，无法计算P7")
        End If
        tRG = xRG.mValue.Value
        If xLG.mValue.HasValue = False Then
            Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "没有LG参数，无法计算P7")
        End If
        tLG = xLG.mValue.Value

        If xLPNow.mValue.HasValue = False Then
            Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "没有LP参数，无法计算P7")
        End If
        tLP = xLPNow.mValue.Value
        ' Each row has its own Try, so one bad row is logged and skipped while the rest are still
        ' computed.
        For Each tHisData In _historyList
            Try

                ' When the property is on, rows that already hold a P7 keep it and are not
                ' recalculated.
                If mModuleMain.mProperty.mSoftNotCalcP7 Then
                    If tHisData.fP7.HasValue Then
                        Continue For
                    End If
                End If

                Dim tLP2 As Double
                tLP2 = tLP

                '使用最新的缓存
                If tHisData.mInnerExtend IsNot Nothing AndAlso tHisData.mInnerExtend.mEnrafGPUExtendCommand IsNot Nothing Then  '缓存值
                    ' A missing LP time becomes `DateTime.MinValue`, which gives a span far over 7
                    ' days. In that case the form's current LP is kept. A cached LP is used only
                    ' when it was read within 7 days of the row's save time, in either direction.
                    Dim tTimeSpan = tHisData.fSaveTime.Subtract(tHisData.mInnerExtend.mEnrafGPUExtendCommand.mLPTime.GetValueOrDefault(DateTime.MinValue))
                    If Math.Abs(tTimeSpan.TotalDays) < 7 Then
                        tLP2 = tHisData.mInnerExtend.mEnrafGPUExtendCommand.mLP.Value
                    End If
                End If

                ' Rows without P1 get a status text and keep their old `fP7`.
                If tHisData.fP1.HasValue = False Then
                    tHisData.fP7Status = "无有效P1值"
                    Continue For
                End If

                Dim tP1, tP3, tP7, tP9, tLevelM As Double
                If tHisData.fVapourPres.HasValue = False Then
                    tP3 = 0
                Else
                    ' P3 counts only when both times exist and are within 60 minutes of each
                    ' other. For example, P3 at 10:40 and P1 at 10:00 gives 40 min, so P3 is used.
                    ' A 70-minute gap gives 0 and sets the status text.
                    If tHisData.fP3Time.HasValue Then
                        If tHisData.fP1Time.HasValue Then
                            If Math.Abs(tHisData.fP3Time.Value.Subtract(tHisData.fP1Time.Value).TotalMinutes) <= 60 Then
                                tP3 = tHisData.fVapourPres.Value
                            Else
                                tP3 = 0
                                tHisData.fP7Status = "气相压力值超时效，忽略气相压力值"
                            End If
                        Else
                            tP3 = 0
                        End If
                    Else
                        tP3 = 0
                    End If
                End If
                If tHisData.fLevel.HasValue = False Then
                    tHisData.fP7Status = "无有效液位值"
                    Continue For
                End If
                ' Level is converted to metres, and P1 and P3 to Pa, before they are combined. The
                ' parameters are used as entered.
                tLevelM = mModuleMain.mUnitManager.changeLengthDefaultTo(tHisData.fLevel.GetValueOrDefault(0), EMLengthUnit.lMeter)
                tP1 = mModuleMain.mUnitManager.changeDefaultPressureTo(tHisData.fP1.GetValueOrDefault(0), EMPressureUnit.PA)
                tP3 = mModuleMain.mUnitManager.changeDefaultPressureTo(tP3, EMPressureUnit.PA)

                ' For example, P1 = 101000 and P3 = 1000 with level 5 m, LP 2, RG 800 and LG 9.8.
                ' That gives 100000 + 3 × 800 × 9.8 = 123520, stored rounded to 3 decimals.
                tP7 = tP1 - tP3 + (tLevelM - tLP2) * tRG * tLG   '单位应该相同
                tHisData.fP7 = Math.Round(tP7, 3)
            Catch ex As Exception
                mBase.mDebugLog.writeOftenError("计算P7时出现错误：" & ex.Message, "CalcP7")
            End Try
        Next
        Return HandleResult.mOKResult
    End Function

    Private Sub beginCalcObsDensityNew()
        Dim tEventHandler As New Func(Of SuccessFailResult(Of Decimal))(AddressOf calcObsDensityNewStep2)
        ' This follows the same thread-pool pattern as the history load, with the delegate passed
        ' as the async state for `EndInvoke`.
        tEventHandler.BeginInvoke(AddressOf calcObsDensityNewComplete, tEventHandler)
    End Sub

    ''' <summary>
    ''' 计算新的视密度
    ''' </summary>
    ''' <remarks></remarks>
    Private Function calcObsDensityNewStep2() As SuccessFailResult(Of Decimal)
        Try
            ' The two waits enforce the order: parameters read first, then the P7 chart step
            ' signalled through `_showChartWait`.
            If _readParameterWait.WaitOne(60000) = False Then
                Return SuccessFailResult(Of Decimal).createFailResult("等待读取仪表参数超时,无法计算预测视密度")
            End If
            If _showChartWait.WaitOne(60000) = False Then
                Return SuccessFailResult(Of Decimal).createFailResult("等待读取LP数据分析超时,无法计算预测视密度")
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "calcObsDensityNew2-1")
            Return SuccessFailResult(Of Decimal).createFailResult(ex.Message)
        Finally
            ' This always runs, whether the waits succeed or fail. It re-arms `_readParameterWait`
            ' for the next cycle and clears `_loadBusy`.
            If _readParameterWait IsNot Nothing Then
                _readParameterWait.Reset()
            End If
            _loadBusy = False
        End Try
        If mHalt Then : Return SuccessFailResult(Of Decimal).createDoNothingResult("窗体已退出") : End If
        ' A failed chart step stops the calculation with that step's message. `resetControl` later
        ' clears this field.
        If showChartAndValueResult IsNot Nothing AndAlso showChartAndValueResult.mResult <> EMSuccessFail.resultSuccess Then
            Return SuccessFailResult(Of Decimal).createFailResult(showChartAndValueResult.mInfo)
        End If
        If _Tank Is Nothing Then
            Return SuccessFailResult(Of Decimal).createFailResult("当前目标罐对像为空,无法计算视密度")
        End If
        If _Tank.mData.fLevel.HasValue = False Then
            Return SuccessFailResult(Of Decimal).createFailResult("当前罐液位值为空,无法计算视密度")
        End If
        If xLPNew.mValue.HasValue = False Then
            Return SuccessFailResult(Of Decimal).createFailResult("没有预测LP值,无法计算视密度")
        End If
        If xLG.mValue.HasValue = False Then
            Return SuccessFailResult(Of Decimal).createFailResult("没有LG值,无法计算视密度")
        End If
        If xP7.mValue.HasValue = False Then
            Return SuccessFailResult(Of Decimal).createFailResult("P7值为空,无法计算视密度")
        End If
        Try
            ' The predicted LP from `xLPNew` replaces the current LP when P7 is recomputed for the
            ' tank's live data.
            Dim tLP As Decimal = xLPNew.mValue.Value
            Dim tNewP7 As Decimal
            Dim tInner = calcNewP7ByLP(tLP)
            If tInner.mResult <> EMSuccessFail.resultSuccess Then
                Return tInner.getSelf
            End If
            tNewP7 = tInner.mValue
            ' The result is 9.80665 × (level/1000 + (newP7 − `_LPNew`)/(1000 × LG)), rounded for
            ' the density unit class. Level here is `fLevel` in the default unit, not converted.
            ' For example, with level 5000, a difference of 100 and LG 9.8: 9.80665 × (5 +
            ' 100/9800) ≈ 49.133.
            Dim tTank = _Tank
            'X=9.80665*(Level/1000+(P7-P7预测)/(1000*Deltal))/LG

            Return SuccessFailResult(Of Decimal).createSuccessResult(
                mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass.Density, CDec(9.80665@ * (_Tank.mData.fLevel / 1000@ + (tNewP7 - _LPNew) / (1000@ * xLG.mValue))))
                )
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "calcObsDensityNew2-2")
            Return SuccessFailResult(Of Decimal).createFailResult("无法计算视密度:" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 计算新的P7value
    ''' </summary>
    ''' <param name="pLP"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function calcNewP7ByLP(ByVal pLP As Decimal) As SuccessFailResult(Of Decimal)
        ' This returns a do-nothing result, which the completion handler neither displays nor
        ' counts as success.
        If mHalt Then : Return SuccessFailResult(Of Decimal).createDoNothingResult("窗体已退出") : End If
        If _historyList Is Nothing OrElse _historyList.Count = 0 Then
            Return SuccessFailResult(Of Decimal).createFailResult("当前没有读取的历史数据")
        End If
        '计算P1,P3时间不超过60分钟的情况
        Dim tLM, tRG, tLG, tLP As Decimal
        If xLM.mValue.HasValue = False Then
            Return SuccessFailResult(Of Decimal).createFailResult("没有LM参数，无法计算P7")
        End If
        tLM = xLM.mValue.Value
        If xRG.mValue.HasValue = False Then
            Return SuccessFailResult(Of Decimal).createFailResult("没有RG参数，无法计算P7")
        End If
        tRG = xRG.mValue.Value
        If xLG.mValue.HasValue = False Then
            Return SuccessFailResult(Of Decimal).createFailResult("没有LG参数，无法计算P7")
        End If
        tLG = xLG.mValue.Value
        ' Unlike `calcP7`, this uses the tank's live `mData` instead of history rows. It follows
        ' the same 60-minute P3 rule but writes no status text.
        Dim tTank As TankBase = _Tank
        If tTank.mData.fP1.HasValue = False Then
            Return SuccessFailResult(Of Decimal).createFailResult("当前罐没有P1值，无法计算P7")
        End If
        Dim tP1, tP3 As Decimal
        tP1 = tTank.mData.fP1.GetValueOrDefault(0)
        If tTank.mData.fVapourPres.HasValue = False Then
            tP3 = 0
        Else
            If tTank.mData.fP3Time.HasValue Then
                If tTank.mData.fP1Time.HasValue Then
                    If Math.Abs(tTank.mData.fP3Time.Value.Subtract(tTank.mData.fP1Time.Value).TotalMinutes) <= 60 Then
                        tP3 = tTank.mData.fVapourPres.Value
                    Else
                        tP3 = 0
                    End If
                Else
                    tP3 = 0
                End If
            Else
                tP3 = 0
            End If
        End If

        Try
            Dim tLevelM As Decimal
            ' The values are converted to metres and Pa, so the result is on the same scale as the
            ' per-row P7s from `calcP7`.
            tLevelM = mModuleMain.mUnitManager.changeLengthDefaultTo(mTank.mData.fLevel.GetValueOrDefault(0), EMLengthUnit.lMeter)
            tP1 = mModuleMain.mUnitManager.changeDefaultPressureTo(tP1, EMPressureUnit.PA)
            tP3 = mModuleMain.mUnitManager.changeDefaultPressureTo(tP3, EMPressureUnit.PA)

            Dim tP7 As Decimal
            ' Pa throughout, as in calcP7.
            tP7 = tP1 - tP3 + (tLevelM - pLP) * tRG * tLG   '单位应该相同
            Return SuccessFailResult(Of Decimal).createSuccessResult(Math.Round(tP7, 3))
        Catch ex As Exception
            mBase.mDebugLog.writeOftenError("计算P7时出现错误：" & ex.Message, "CalcP7")
            Return SuccessFailResult(Of Decimal).createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 计算新的视密度完成
    ''' </summary>
    ''' <param name="pAR"></param>
    ''' <remarks></remarks>
    Private Sub calcObsDensityNewComplete(ByVal pAR As IAsyncResult)
        ' When the form has been halted, this returns before `EndInvoke` and before
        ' `resetControl`.
        If mHalt Then : Exit Sub : End If
        Try
            Dim tCalcResult As SuccessFailResult(Of Decimal) = CType(pAR.AsyncState, Func(Of SuccessFailResult(Of Decimal))).EndInvoke(pAR)
            ' Success shows the density and releases `waitCalcComplete`. Failure only shows the
            ' message. A do-nothing result shows nothing. `resetControl` runs in every case.
            If tCalcResult.mResult = EMSuccessFail.resultSuccess Then
                '显示数据
                Me.showObsDensity(tCalcResult.mValue)
                mCalcCompleteWait.Set()
                ' This records which gauge's parameters produced the shown density.
                _CurrentParameterGaugeGID = _Gauge.mGID
            ElseIf tCalcResult.mResult = EMSuccessFail.resultFail Then
                showMessage(tCalcResult.mInfo, EMMessageStatus.CommonStatus, EMGlobalMessageShowLocation.Left)
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "calcObsDensityNewComplete")
        Finally
            resetControl()
        End Try
    End Sub

    ''' <summary>
    ''' This polls for only 100 ms and returns False if no calculation has completed yet. A caller
    ''' must call it repeatedly to wait longer.
    ''' </summary>
    Public Function waitCalcComplete() As Boolean
        If mCalcCompleteWait.WaitOne(100) Then : Return True
        Else : Return False
        End If
    End Function

    Private Sub showProgress()
        If Me.InvokeRequired Then
            Dim tEvent2 As New Action(AddressOf showProgress)
            ' Unlike `updateDataGrid`, this uses `Invoke`, so the calling worker thread blocks
            ' until the progress control is shown.
            Me.Invoke(tEvent2)
        Else
            xProgress.Start()
            xProgress.Visible = True
        End If
    End Sub

    Private Sub resetControl()
        ' Clearing this field stops an earlier failed chart result from blocking the next density
        ' calculation.
        showChartAndValueResult = Nothing
        clearMessageIfNoStatus()
        hideProgress()
        checkControl()
    End Sub

    Private Sub hideProgress()
        If Me.InvokeRequired Then
            Dim tEvent2 As New Action(AddressOf hideProgress)
            Me.Invoke(tEvent2)
        Else
            xProgress.Stop()
            xProgress.Visible = False
        End If
    End Sub
End Class
