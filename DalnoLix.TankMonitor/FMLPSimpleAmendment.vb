' Computes a new LP value for a tank's Enraf gauge from a manually entered observed density, and
' in one mode writes that value back to the gauge. Loading picks a tank and a Hims gauge, and
' readGaugeParameter sends a batch of gauge commands. A pool-thread delegate then waits on an
' AutoResetEvent until gaugeValueReceived has counted enough replies or 60 seconds pass, and the
' completion callback records which gauge the parameters came from. Entering an observed density
' converts it to a reference density and calls calcLPNewBySimple, which applies LP = level − P7 /
' density / LG. Updating follows the same shape: updateLPToGauge sends write commands,
' gaugeStatusChanged walks a three-step status sequence before signalling, and the completion
' callback saves a before/after record, while the busy flags, the stored gauge GID and mHalt are
' shared across the UI thread, pool threads and gauge event handlers.
Imports System.Threading
Imports Lorvinix.ShareModuleV200
Imports DBArmor = Lorvinix.DBProxy.DBArmor
Imports EntityBase = Lorvinix.DBProxy.DBArmor.EntityBase
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.DBProxy

''' <summary>
''' Implements the IFormRun2 lifecycle (init, run, bindEvent, breakEvent, disposeMe) and exposes
''' mTank through ITankContainer. Load calls run, and run reaches bindControl, which reads
''' _Tank.mData, so mTank and mLPAmendmentMode have to be set before the form is shown.
''' </summary>
Public Class FMLPSimpleAmendment
    Implements DalnoLix.Entity.IFormRun2, ITankContainer
#Region "用来设置的变量"
    '要分析的目标罐

#End Region
#Region "只读属性"
    '外部调用此窗口时,设置此属性用来标明窗体模式
    '此属性用了区别窗口的两种模式
    '1.单个液位修正 2.单个液位分析，修改参数不保存数据库，OK时，将计算出的LP传给外部调用者
    Public Property mLPAmendmentMode As DalnoLix.Entity.EMLPAmendmentMode = Entity.EMLPAmendmentMode.eSingleLevelAmendmentByRealObsDensity
    ''' <summary>
    ''' Filled only by xOK_Click, with the level as the first value and the computed LP as the
    ''' second, just before DialogResult becomes OK, so the caller can read it once the dialog
    ''' returns OK.
    ''' </summary>
    Public Property mActiveLPData As TwoParameter(Of Integer, Double)
    '运行模式为eLPCalcForDataSource时,为计算出的LP值
    Public ReadOnly Property mLPNew As Double
        Get
            Return _LPNew
        End Get
    End Property
    Public ReadOnly Property mObsDiff As Double
        Get
            Return _ObsDiff
        End Get
    End Property
#End Region
#Region "只读属性"
    ''' <summary>
    ''' The setter only replaces the field; the gauge list, the display bindings and the selected
    ''' gauge are refreshed by xTankTree_SelectedIndexChanged after it assigns a new tank.
    ''' </summary>
    Public Property mTank As TankBase Implements ITankContainer.mTank
        Get
            Return _Tank
        End Get
        Set(value As TankBase)
            _Tank = value
        End Set
    End Property
    ''' <summary>
    ''' Before the field is replaced, both gauge handlers are detached from the old gauge so its
    ''' replies and status changes no longer reach this form. No handler is attached to the new
    ''' gauge here; readGaugeParameter and updateLPToGauge attach what they need when they start.
    ''' </summary>
    Public Property mGauge As GaugeBase
        Get
            Return _Gauge
        End Get
        Set(value As GaugeBase)
            If _Gauge IsNot Nothing Then
                breakGaugeEvent()
            End If
            _Gauge = value
        End Set
    End Property
    '是否要更新LP值
    Public ReadOnly Property mNeedUpdateLP As Boolean
        Get
            ' Compares the absolute difference against the configured maximum, so with a maximum
            ' of 0.002 a difference of -0.003 gives True, while a difference exactly equal to the
            ' maximum gives False.
            If Math.Abs(_ObsDiff) > MyHub.mModuleMain.mProperty.mObsDensityDiffMax Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
#End Region
#Region "窗体事件"
    ''' <summary>
    ''' Setting mHalt makes the background callbacks and gauge handlers that check it stop touching
    ''' the closed form.
    ''' </summary>
    Private Sub FMLPAmendment_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        '执行窗体自己释放资源的函数
        Call disposeMe()
        mHalt = True
    End Sub
    ''' <summary>
    ''' mLoaded is set only after run returns, so selection changes fired while run fills the tank
    ''' tree and the gauge list are ignored by the tank-tree handler and skip checkControl in the
    ''' gauge-list handler.
    ''' </summary>
    Private Sub FMLPAmendment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '运行窗体
        run()
        mLoaded = True
        Call checkControl()
    End Sub
#End Region
#Region "加载Tank和Gauge"
    '加载当前罐下面所有Hims仪表列表
    Private Function loadGaugeByTank() As SuccessFailResult
        ' This early return sits outside the Try, so the ribbon bar is not invalidated on this
        ' path.
        If _Tank Is Nothing Then
            loadGaugeByTank = SuccessFailResult.createNotOKResult(EMSuccessFail.resultFail, "无效的罐对像")
            Exit Function
        End If
        Try
            ' The list is cleared before the empty check, so a tank without suitable gauges leaves
            ' an empty list rather than the previous tank's gauges.
            Call xGaugeList.Items.Clear()
            Dim mGaugeList As List(Of GaugeBase) = _Tank.getEnrafHaveHimsGaugeList
            If mGaugeList Is Nothing OrElse mGaugeList.Count = 0 Then
                loadGaugeByTank = SuccessFailResult.createNotOKResult(EMSuccessFail.resultFail, "当前罐下没有配置仪表")
                Exit Function
            End If
            xGaugeList.ComboBoxEx.ValueMember = "mGID"
            xGaugeList.DisplayMember = "fGaugeName"
            For Each mGauge As GaugeBase In mGaugeList
                ' Items are the gauges' config objects, which is why the selection below compares
                ' against _Gauge.mConfig and why the change handler casts SelectedItem to
                ' TM_Gauge_Config.
                xGaugeList.Items.Add(mGauge.mConfig)
            Next
            ' With one item it is selected outright. With several, the current gauge is reselected
            ' if there is one, otherwise the first item. Changing the selection can run
            ' xGaugeList_SelectedIndexChanged, which assigns mGauge.
            If xGaugeList.Items.Count = 1 Then
                xGaugeList.SelectedIndex = 0
            ElseIf xGaugeList.Items.Count > 0 Then
                If Not _Gauge Is Nothing Then
                    xGaugeList.SelectedItem = _Gauge.mConfig
                Else
                    xGaugeList.SelectedIndex = 0
                End If
            End If
            loadGaugeByTank = SuccessFailResult.mSuccessResult
        Finally
            ' Runs on both the success and the failure paths inside the Try, so the ribbon bar is
            ' redrawn after the list changes.
            xRibbonBarTop.Invalidate()
        End Try
    End Function
    Private Sub loadTankList()
        If _Tank Is Nothing Then
            ' The last argument is the GID text of the node to preselect; an empty string is
            ' passed when no tank is set.
            MyHub.mModuleMain.mTankFarm.mTankGroup.bindComboxTree(xTankTree, False, False, "")
        Else
            MyHub.mModuleMain.mTankFarm.mTankGroup.bindComboxTree(xTankTree, False, False, _Tank.mGID.ToString)
        End If
    End Sub
#End Region
#Region "控制全局进度条"
    ''' <summary>
    ''' Exits when the form is hidden, halted or disposed. From a non-UI thread it re-enters itself
    ''' through a synchronous Invoke, so the progress control is only touched on the UI thread.
    ''' </summary>
    Private Sub showProgress()
        If Not Me.Visible OrElse mHalt OrElse Me.IsDisposed Then Exit Sub
        If Me.InvokeRequired Then
            Call Me.Invoke(New Action(AddressOf showProgress))
            Exit Sub
        End If
        xProgress.Visible = True
        xProgress.Start()
    End Sub
    ''' <summary>
    ''' Called at the end of each asynchronous read or update and on a failed read request, so the
    ''' progress indicator stops and the buttons are recomputed from the busy flags.
    ''' </summary>
    Private Sub resetControl()
        Call hideProgress()
        Call checkControl()
    End Sub
    Private Sub hideProgress()
        If Not Me.Visible OrElse mHalt OrElse Me.IsDisposed Then Exit Sub
        If Me.InvokeRequired Then
            Call Me.Invoke(New Action(AddressOf hideProgress))
            Exit Sub
        End If
        xProgress.Stop()
        xProgress.Visible = False
    End Sub
#End Region
#Region "IFormRun"
    Public Property mLoaded As Boolean Implements DalnoLix.Entity.IFormRun2.mLoaded
    Public Sub bindTank()
        ' Requires mTank to be set. The search goes through child nodes because of the True
        ' argument; selecting the node of the current tank makes the tank-tree handler return
        ' early, since the GID matches.
        Dim mNodeArr() As DevComponents.AdvTree.Node = xTankTree.Nodes.Find(Me.mTank.mGID.ToString, True)
        If (Not mNodeArr Is Nothing) AndAlso mNodeArr.Length > 0 Then
            xTankTree.Tag = False
            xTankTree.SelectedNode = mNodeArr(0)
        End If
    End Sub
#End Region
#Region "移动重新读取数据"
    ''' <summary>
    ''' Wired to xRefreshParameter. The button is disabled at once so a second click cannot start an
    ''' overlapping read; checkControl decides when it becomes enabled again.
    ''' </summary>
    Private Sub xLoadAndAnalyze_Click(sender As Object, e As EventArgs) Handles xRefreshParameter.Click
        If _Tank Is Nothing Then
            showMessage("无效的罐对像", EMMessageStatus.eError, EMGlobalMessageShowLocation.eStatusBar)
            Exit Sub
        End If
        xRefreshParameter.Enabled = False
        Call beginLoadParameters()
    End Sub
    Private Function beginLoadParameters() As SuccessFailResult
        ' After the form has been halted no new read is started.
        If mHalt Then beginLoadParameters = SuccessFailResult.mFailResult : Exit Function
        Try
            If _Tank Is Nothing Then
                beginLoadParameters = SuccessFailResult.createFailResult("没有目标罐")
                Exit Function
            End If
            ' Without a gauge, gaugeCount tells apart a tank whose gauges lack Hims from a tank
            ' with no gauges at all, so each case gets its own message.
            If _Gauge Is Nothing Then
                If _Tank.gaugeCount > 0 Then
                    showMessage("当前罐仪表未配置为Hims功能,无法执行Hims密度分析优化", EMMessageStatus.eError, EMGlobalMessageShowLocation.eStatusBar)
                    beginLoadParameters = SuccessFailResult.createFailResult("当前罐仪表未配置为Hims功能,无法执行Hims密度分析优化")
                    Exit Function
                Else
                    showMessage("当前罐未配置仪表,无法执行Hims密度分析优化", EMMessageStatus.eError, EMGlobalMessageShowLocation.eStatusBar)
                    beginLoadParameters = SuccessFailResult.createFailResult("当前罐未配置仪表,无法执行Hims密度分析优化")
                    Exit Function
                End If
            End If
            ' Clearing the displayed values keeps a later LP calculation from using values left
            ' over from a previous gauge; calcLPNewBySimple rejects the empty values until new
            ' replies fill them in.
            xLG.mValue = Nothing
            xRG.mValue = Nothing
            xP7.mValue = Nothing
            xLPNow.mValue = Nothing
            xRefreshParameter.Enabled = False
            xManualObsDensity.mReadonly = True
            xUpdateLP.Enabled = False
            showProgress()
            ' On success the method returns at once while the wait runs on a pool thread; only the
            ' request failure resets the controls here.
            Dim mRe As SuccessFailResult = readGaugeParameter()
            If mRe.mResult = EMSuccessFail.resultSuccess Then
                Call beginReadGaugeParameterWait()
            Else
                showMessage(mRe.mInfo, EMMessageStatus.eError, EMGlobalMessageShowLocation.eStatusBar)
                Call resetControl()
                beginLoadParameters = mRe.getSelf
                Exit Function
            End If
            mRe = Nothing
            beginLoadParameters = SuccessFailResult.mSuccessResult
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
            beginLoadParameters = SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function
#Region "读取参数过程"
    ''' <summary>
    ''' Auto-reset, so each Set releases one WaitOne and then resets. Because the requests go out
    ''' before the wait starts, replies that complete early leave the event signalled, and the later
    ''' WaitOne still returns at once.
    ''' </summary>
    Private _readParameterWait As New System.Threading.AutoResetEvent(False)
    Private _readParameterBusy As Boolean  '是否正在读取参数中
    '只读取 BB P7 LG QQ 等参数
    Private Function readGaugeParameter() As SuccessFailResult
        If _Gauge Is Nothing Then
            readGaugeParameter = SuccessFailResult.createFailResult("当前罐未配置Enraf仪表，无法读取相关参数") : Exit Function
        End If
        If _Gauge.mData.fMeasureDensityStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then
            readGaugeParameter = SuccessFailResult.createFailResult("当前Hims密度为手工值，无法读取相关参数") : Exit Function
        End If
        If _Gauge.mData.fP1StatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then
            readGaugeParameter = SuccessFailResult.createFailResult("当前罐底压力为手工值，无法读取相关参数") : Exit Function
        End If
        '绑定仪表事件
        Me.breakGaugeValueEvent()
        _readParameterProgress = 0
        _readLGComplete = False
        _readP7Complete = False
        _readBBComplete = False
        Me.bindGaugeValueEvent()
        ' The adapter is built on the tank's protocol context, and all eight commands go to the
        ' current gauge in one list.
        Dim mAdapter As New EnrafProtocolRequesAdapter(_Tank.mContextProtocol)
        Dim mRequestCmdList As New List(Of String)(New String() {"LG", "BB", "P7", "LP", "P1", "QQ", "BC", "RG"})
        mAdapter.requestList(Me._Gauge, mRequestCmdList)
        Call showMessage("开始读取仪表参数", EMMessageStatus.eWaitting, EMGlobalMessageShowLocation.eStatusBar)
        readGaugeParameter = SuccessFailResult.mSuccessResult
    End Function
    ''' <summary>
    ''' The busy flag is set before the delegate starts, so checkControl keeps refresh and update
    ''' disabled. BeginInvoke runs readGaugeParameterWait on a pool thread and passes the delegate
    ''' as AsyncState, which the callback needs for EndInvoke.
    ''' </summary>
    Private Sub beginReadGaugeParameterWait()
        _readParameterBusy = True
        Dim mFunc As New Func(Of SuccessFailResult)(AddressOf readGaugeParameterWait)
        mFunc.BeginInvoke(AddressOf readGaugeParameterComplete, mFunc)
    End Sub
    ''' <summary>
    ''' Runs off the UI thread. After the signal it checks that the form is still open, then
    ''' confirms that level, LG and P7 exist in the tank's own data objects; the form's display
    ''' controls are not consulted here.
    ''' </summary>
    Private Function readGaugeParameterWait() As SuccessFailResult
        Try
            '只等待60秒
            If Not _readParameterWait.WaitOne(60000) Then
                readGaugeParameterWait = SuccessFailResult.createNotOKResult(EMSuccessFail.resultFail, "等待读取仪表参数超时")
                Exit Function
            Else
                Call showMessage("参数等待结束", EMMessageStatus.eSuccess, EMGlobalMessageShowLocation.eStatusBar)
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "calcObsDensityNew2-1")
            readGaugeParameterWait = SuccessFailResult.createNotOKResult(EMSuccessFail.resultFail, ex.Message)
            Exit Function
        End Try
        ' The wait can take up to a minute, so the form may have been closed in the meantime.
        If Not Me.Visible OrElse mHalt OrElse Me.IsDisposed Then
            readGaugeParameterWait = SuccessFailResult.createNotOKResult(EMSuccessFail.resultFail, "窗体已退出")
            Exit Function
        End If
        '读取完检查一下所需要的参数是不是都有值
        If Not _Tank.mData.fLevel.HasValue Then
            readGaugeParameterWait = SuccessFailResult.createNotOKResult(EMSuccessFail.resultFail, "当前罐液位值为空") : Exit Function
        End If
        If Not _Tank.mData.mInnerExtend.mEnrafGPUExtendCommand.mLG.HasValue Then
            readGaugeParameterWait = SuccessFailResult.createNotOKResult(EMSuccessFail.resultFail, "没有LG值") : Exit Function
        End If
        If Not _Tank.mData.fP7.HasValue Then
            readGaugeParameterWait = SuccessFailResult.createNotOKResult(EMSuccessFail.resultFail, "P7值为空") : Exit Function
        End If
        readGaugeParameterWait = SuccessFailResult.mSuccessResult
    End Function
    ''' <summary>
    ''' Runs on the pool thread; showMessage, clearMessageIfNoStatus and resetControl marshal
    ''' themselves. When the form has gone it returns before EndInvoke.
    ''' </summary>
    Private Sub readGaugeParameterComplete(pAR As IAsyncResult)
        If Not Me.Visible OrElse mHalt OrElse Me.IsDisposed Then Exit Sub
        Try
            Dim mLinkRe As SuccessFailResult = CType(pAR.AsyncState, Func(Of SuccessFailResult)).EndInvoke(pAR)
            If mLinkRe.mResult = EMSuccessFail.resultFail Then
                showMessage(mLinkRe.mStatus, EMMessageStatus.eError, EMGlobalMessageShowLocation.eStatusBar)
            Else
                ' Stamping the gauge GID lets manualDensityValueChanged and xUpdateLP_Click refuse
                ' to work if the user switches gauge after the read, until the parameters are
                ' refreshed.
                _CurrentParameterGaugeGID = _Gauge.mGID
                showMessage("参数读取完毕，可以输入密度计算LP值...", EMMessageStatus.eSuccess, EMGlobalMessageShowLocation.eStatusBar)
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "calcObsDensityNewComplete")
        Finally
            ' The busy flag is cleared before resetControl so checkControl sees the idle state and
            ' re-enables the buttons.
            _readParameterBusy = False
            Call clearMessageIfNoStatus()
            Call resetControl()
        End Try
    End Sub
#Region "仪表值读取"
    ''' <summary>
    ''' 读取参数过程，未读完之前不能改参密度, 分析仪表页面在读参数过程中禁止执行仪表全部模式 
    ''' 用来标明已读取到LG参数
    ''' </summary>
    Private _readParameterProgress As Integer
    ''' <summary>
    ''' These three flags mark the replies that must be present before the wait is released,
    ''' whatever the total count.
    ''' </summary>
    Private _readLGComplete As Boolean
    Private _readP7Complete As Boolean
    Private _readBBComplete As Boolean
    ''' <summary>
    ''' Each reply of a recognised type adds one to the count. Pressure and air-density replies are
    ''' ignored. Density and VaporDensity both write xRG, so whichever arrives last is shown. A
    ''' repeated reply of the same type counts again.
    ''' </summary>
    Private Sub gaugeValueReceived(sender As GaugeBase, e As DalnoLix.ShareModule.GaugeValueReceivedEventArgs)
        If mHalt Then Exit Sub
        Select Case e.mGaugeValueType
            Case DalnoLix.ShareModule.EnumGaugeValueType.BottomPressure,
                DalnoLix.ShareModule.EnumGaugeValueType.VaporPressure,
                DalnoLix.ShareModule.EnumGaugeValueType.AirDensity
                Exit Sub
            Case DalnoLix.ShareModule.EnumGaugeValueType.LiquidPercent 'LP是当前LP值,不是LP
                xLPNow.mValue = e.mValue
                _readParameterProgress += 1
            Case DalnoLix.ShareModule.EnumGaugeValueType.ProbeEOP
                _readParameterProgress += 1
                _readBBComplete = True
            Case DalnoLix.ShareModule.EnumGaugeValueType.LPCoeffTable
                _readParameterProgress += 1
            Case DalnoLix.ShareModule.EnumGaugeValueType.G
                xLG.mValue = e.mValue
                _readParameterProgress += 1
                _readLGComplete = True
            Case DalnoLix.ShareModule.EnumGaugeValueType.VaporDensity
                xRG.mValue = e.mValue
                _readParameterProgress += 1
            Case DalnoLix.ShareModule.EnumGaugeValueType.WeightOfUllage
                xP7.mValue = e.mValue
                _readParameterProgress += 1
                _readP7Complete = True
            Case DalnoLix.ShareModule.EnumGaugeValueType.Density
                xRG.mValue = e.mValue
                _readParameterProgress += 1
            Case DalnoLix.ShareModule.EnumGaugeValueType.BuoyancyCorrection
                _readParameterProgress += 1
            Case Else
                Exit Sub
        End Select
        ' Signals only when more than six replies have been counted and the LG, P7 and ProbeEOP
        ' flags are all set. Example: LP, ProbeEOP, LPCoeffTable, G, VaporDensity, WeightOfUllage,
        ' Density gives 7 with all flags set, so it signals. Six replies that include all three
        ' flags still wait for a seventh.
        If _readParameterProgress > 6 AndAlso _readLGComplete AndAlso _readP7Complete AndAlso _readBBComplete Then
            _readParameterWait.Set()
            ' The handler detaches itself and resets the counters, so later replies cannot signal
            ' the event a second time.
            breakGaugeValueEvent()
            _readParameterProgress = 0
            _readLGComplete = False
            _readP7Complete = False
            _readBBComplete = False
        End If
    End Sub
#End Region

#End Region
#End Region
#Region "手工密度计算差值"
    ''' <summary>
    ''' mSecondValue is taken as the observed density; an empty, zero or negative value is ignored.
    ''' The handler needs a product calculator and parameters read from the currently selected gauge
    ''' before it computes anything.
    ''' </summary>
    Private Sub manualDensityValueChanged(sender As Object, e As ValueEventArgs(Of TwoValue(Of Double?)))
        If e.mValue.mSecondValue.GetValueOrDefault(0) <= 0 Then
            Exit Sub
        End If
        If _Tank.mCalculator Is Nothing OrElse _Tank.mCalculator.mProductCalculator Is Nothing Then
            Call showMessage("当前罐未关联产品或指定产品计算器,无法计算标准密度", EMMessageStatus.eWarn, EMGlobalMessageShowLocation.eProgress)
            Exit Sub
        End If
        If _Gauge.mGID <> _CurrentParameterGaugeGID Then
            Call showMessage("当前读取参数与选择罐和仪表不一致，请重新刷新参数后再计算标准密度", EMMessageStatus.eWarn, EMGlobalMessageShowLocation.eProgress)
            Exit Sub
        End If
        Try
            Dim mRefDensity As Double
            ' The observed density is passed as a Decimal with the tank's current temperature, and
            ' the product calculator returns the reference density shown in xManualRefDensity.
            Dim mHandleRe As HandleInfoResult(Of ProductCalcRefDensityResult) = _Tank.mCalculator.mProductCalculator.getRefDensityByObs(CDec(e.mValue.mSecondValue.Value), _Tank.mData.fTemperature)
            If mHandleRe.mResult <> EMHandleResult.handleOK Then
                Call showMessage(mHandleRe.mInfo, EMMessageStatus.eError, EMGlobalMessageShowLocation.eProgress)
                Exit Sub
            Else
                mRefDensity = mHandleRe.mValue.mRefDensity.Value
                xManualRefDensity.mValue = mRefDensity
                ' calcLPNewBySimple reads the density from the input control, not from the event
                ' argument, so the result follows whatever the control now holds.
                Dim mLPNewCalcResult As SuccessFailResult(Of Double) = calcLPNewBySimple()
                If mLPNewCalcResult.mResult = EMSuccessFail.resultSuccess Then
                    xLPNew.mValue = mLPNewCalcResult.mValue
                Else
                    Call showMessage(mLPNewCalcResult.mStatus, EMMessageStatus.eError, EMGlobalMessageShowLocation.eProgress)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "计算视密度和差值")
            Call showMessage(ex.Message, EMMessageStatus.eError, EMGlobalMessageShowLocation.eStatusBar)
            Exit Sub
        Finally
            ' Runs on every path, so the update and add buttons are re-enabled once xLPNew holds a
            ' value in range.
            Call Me.clearMessageIfNoStatus()
            Call Me.checkControl()
        End Try
    End Sub
    ''' <summary>
    ''' Level is converted from the display unit to millimetres and density to g/cm3, while P7 and
    ''' LG are used as displayed. Example: level 5000, P7 41600, density 0.85, LG 9.8 gives
    ''' 41600/0.85/9.8 ≈ 4993.9976, so LP ≈ 6.0024, inside the 0 to 10 bounds passed to
    ''' isRationalNumeric. With density 0.80 it gives about −306.12 and is rejected.
    ''' </summary>
    Private Function calcLPNewBySimple() As SuccessFailResult(Of Double)
        '计算换算视密度在当前液位下的LP值
        'LP_new=Left-P7/RD/lg
        Dim mLevel As Double = xLevel.mValue.GetValueOrDefault
        If mLevel <= 0 Then
            calcLPNewBySimple = SuccessFailResult(Of Double).createFailResult("当前液位无法计算LP值") : Exit Function
        End If
        mLevel = MyHub.mModuleMain.mUnitManager.changeLengthDefaultTo(mLevel, EMLengthUnit.lMM)
        Dim mP7 As Double = xP7.mValue.GetValueOrDefault
        If mP7 <= 0 Then
            calcLPNewBySimple = SuccessFailResult(Of Double).createFailResult("当前P7值无法计算LP值") : Exit Function
        End If
        Dim mObsDensity As Double = xManualObsDensity.mValue.GetValueOrDefault
        If mObsDensity <= 0 Then
            calcLPNewBySimple = SuccessFailResult(Of Double).createFailResult("当前视密度值无法计算LP值") : Exit Function
        End If
        mObsDensity = MyHub.mModuleMain.mUnitManager.changeDensityDefaultTo(mObsDensity, EMDensityUnit.eGPerCM3)
        Dim mLG As Double = xLG.mValue.GetValueOrDefault
        If mLG <= 0 Then
            calcLPNewBySimple = SuccessFailResult(Of Double).createFailResult("当前LG(重力加速度)值无法计算LP值") : Exit Function
        End If
        ' The result is rounded to six decimals before the range check.
        Dim mLPNew As Double = Math.Round(mLevel - mP7 / mObsDensity / mLG, 6)
        If NumericHelper.isRationalNumeric(mLPNew, 0, 10) Then
            calcLPNewBySimple = SuccessFailResult(Of Double).createSuccessResult(mLPNew)
            Exit Function
        Else
            calcLPNewBySimple = SuccessFailResult(Of Double).createFailResult("当前参数值无法计算出合理的LP值")
            Exit Function
        End If
    End Function
#End Region
#Region "更新液位"
    Private _LPNew As Double  '不更新仪表时，其用来模拟仪表LP值
    ''' <summary>
    ''' Validity is checked again here rather than relying on the button state, and the parameters
    ''' must come from the gauge that is selected now.
    ''' </summary>
    Private Sub xUpdateLP_Click(sender As Object, e As EventArgs) Handles xUpdateLP.Click
        If Not xLPNew.mValue.HasValue OrElse Not NumericHelper.isRationalNumeric(xLPNew.mValue.Value, 0, 10) Then
            Call checkControl() : Exit Sub
        End If
        If _Gauge.mGID <> _CurrentParameterGaugeGID Then
            Call showMessage("当前读取参数与选择罐和仪表不一致，请重新刷新参数和重新计算LP值后再更新仪表", EMMessageStatus.eWarn, EMGlobalMessageShowLocation.eMsgBox)
            Exit Sub
        End If
        Dim mMsgInfo As String = "确实要更新仪表:" & Me._Gauge.mGaugeName & "的LP值为" & xLPNew.mValue & "吗？"
        ' The user is still allowed to update a gauge that is not the tank's main gauge; the
        ' message only adds a warning line.
        If Me._Gauge.Equals(Me._Tank.mMainGauge) = False Then
            mMsgInfo = mMsgInfo & vbCrLf & "请注意此仪表不是此罐的主仪表！"
        End If
        If MsgBox(mMsgInfo, MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
            Exit Sub
        End If
        '更新时禁止重正读取，防止LP值被修改
        Me.xRefreshParameter.Enabled = False
        Me.xManualObsDensity.mReadonly = True
        Me.xUpdateLP.Enabled = False
        showProgress()
        showMessage("执行仪表参数更新...", EMMessageStatus.eWaitting, EMGlobalMessageShowLocation.eStatusBar)
        Dim mLinkRe As SuccessFailResult = Me.updateLPToGauge()
        If mLinkRe.mResult = EMSuccessFail.resultSuccess Then
            Call beginupdateLPWait()
        Else
            showMessage(mLinkRe.mStatus, EMMessageStatus.eError, EMGlobalMessageShowLocation.eStatusBar)
            Exit Sub
        End If
        mLinkRe = Nothing
    End Sub
    ''' <summary>
    ''' The status handler is attached before the commands go out, so no status change is missed.
    ''' The before-values are captured while the gauge still holds its old LP.
    ''' </summary>
    Private Function updateLPToGauge() As SuccessFailResult
        If _Gauge Is Nothing Then
            updateLPToGauge = SuccessFailResult.createFailResult("没有要更新的目标仪表") : Exit Function
        End If
        '绑定仪表事件
        Me.bindGaugeStatusEvent()
        gatherUpdateLPBeforeValue()
        Dim mAdapter As New EnrafProtocolRequesAdapter(_Tank.mContextProtocol)
        ' The three commands go out as one list; gaugeStatusChanged expects the freeze,
        ' LiquidPercent and unfreeze statuses to arrive in that order.
        Dim mRequestCmdList As New List(Of String)(New String() {"W2=ENRAF2", getLPUpdateStr(), "EX"})
        mAdapter.requestList(Me._Gauge, mRequestCmdList)
        updateLPToGauge = SuccessFailResult.mSuccessResult
    End Function
#Region "仪表更新值等待，结果处理"
    ''' <summary>
    ''' Auto-reset event set by gaugeStatusChanged once the full status sequence has been seen.
    ''' </summary>
    Private _updateLPWait As New System.Threading.AutoResetEvent(False)
    Private _updateLPBusy As Boolean  '是否正在更新LP值
    '开始仪表更新，禁止重正读取，防止LP值被修改
    Private Sub beginupdateLPWait()
        _updateLPBusy = True
        Dim mFunc As New Func(Of SuccessFailResult)(AddressOf updateLPWait)
        mFunc.BeginInvoke(AddressOf updateLPComplete, mFunc)
    End Sub
    ''' <summary>
    ''' Waits up to 60000 ms. A signal that arrives after the form has halted is still reported as a
    ''' failure.
    ''' </summary>
    Private Function updateLPWait() As SuccessFailResult
        Try
            '只等待60秒
            If Not _updateLPWait.WaitOne(60000) Then
                updateLPWait = SuccessFailResult.createNotOKResult(EMSuccessFail.resultFail, "更新仪表参数超时")
                Exit Function
            End If
            If mHalt Then
                updateLPWait = SuccessFailResult.createNotOKResult(EMSuccessFail.resultFail, "窗体已退出")
                Exit Function
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "updateLPWait-1")
            updateLPWait = SuccessFailResult.createNotOKResult(EMSuccessFail.resultFail, ex.Message)
            Exit Function
        End Try
        updateLPWait = SuccessFailResult.mSuccessResult
    End Function
    ''' <summary>
    ''' On success it reports, saves the tracking record and writes a user log entry under eHimsAmd.
    ''' A failed save only adds an error to the message center and does not turn the update into a
    ''' failure.
    ''' </summary>
    Private Sub updateLPComplete(pAR As IAsyncResult)
        If mHalt Then Exit Sub
        Try
            Dim mLinkRe As SuccessFailResult = CType(pAR.AsyncState, Func(Of SuccessFailResult)).EndInvoke(pAR)
            If mLinkRe.mResult = EMSuccessFail.resultFail Then
                showMessage(mLinkRe.mStatus, EMMessageStatus.eError, EMGlobalMessageShowLocation.eStatusBar)
            Else
                Dim mInfo As String
                mInfo = "罐:" & _Tank.mTankName & "仪表：" & _Gauge.mGaugeName & "LP值更新成功"
                '记录到LP跟踪表中
                showMessage(mInfo, EMMessageStatus.eSuccess, EMGlobalMessageShowLocation.eStatusBar)
                ' gatherUpdateLPAfterValueAndSave marshals itself to the UI thread because it
                ' reads control values.
                Dim mSaveRe As HandleResult = Me.gatherUpdateLPAfterValueAndSave
                If mSaveRe.mResult <> EMHandleResult.handleOK Then
                    MyHub.mBase.mMessageCenter.addMessage("保存LP值跟踪记录失败", EMMessageStatus.eError)
                End If
                MyHub.mBase.mMessageCenter.addMessage(mInfo, EMMessageStatus.eSuccess)
                MyHub.mBase.mAppLog.addUserLog(EMLogType.eSystemOperating, DalnoLix.Contracts.Base.ExtendModuleEnum.eHimsAmd, mInfo)
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "updateLPComplete")
        Finally
            ' Cleared before resetControl so the update and refresh buttons can be enabled again.
            _updateLPBusy = False
            Call clearMessageIfNoStatus()
            Call resetControl()
        End Try
    End Sub
#End Region
#Region "更新前收集更新前后记录值"
    ''' <summary>
    ''' A fresh record is created for each update, so values from an earlier update are not carried
    ''' over. fLPAfter starts equal to the analysed LP. Example for the difference: manual 0.8520
    ''' and before 0.8500 give 0.0020; a missing value counts as 0, so with no before-density the
    ''' difference equals the manual density.
    ''' </summary>
    Private Sub gatherUpdateLPBeforeValue()
        '收集数据,此时还没有保存过程
        _HimsAnalyzeRecord = New Entity.ETHimsAnalyze
        With _HimsAnalyzeRecord
            .fTankGID = _Tank.mGID
            .fSaveTime = Date.Now
            ' xLPNow holds the LP the gauge reported during the last parameter read, and xRG holds
            ' the last Density or VaporDensity reply.
            .fLPBefore = xLPNow.mValue
            .fLPAnalyze = xLPNew.mValue
            .fLPAfter = .fLPAnalyze
            .fObsDensityBefore = xRG.mValue
            .fManualRefDensity = xManualRefDensity.mValue
            .fManualObsDensity = xManualObsDensity.mValue
            .fManualObsDensityDiff = .fManualObsDensity.GetValueOrDefault(0) - .fObsDensityBefore.GetValueOrDefault(0)
            .fObsTemperature = xObsTemperature.mValue
            .fUpdateLPMode = Entity.EMUpdateLPMode.eByGPU
        End With
    End Sub
    Private _HimsAnalyzeRecord As Entity.ETHimsAnalyze
#End Region
#Region "更新后收集并保存更新后记录值"
    ''' <summary>
    ''' Called from a pool thread, it re-runs itself through a synchronous Invoke and returns that
    ''' result. It fails without a record captured by gatherUpdateLPBeforeValue.
    ''' </summary>
    Private Function gatherUpdateLPAfterValueAndSave() As HandleResult
        If Me.InvokeRequired Then
            Dim mFunc As New Func(Of HandleResult)(AddressOf gatherUpdateLPAfterValueAndSave)
            gatherUpdateLPAfterValueAndSave = CType(Me.Invoke(mFunc), HandleResult)
            Exit Function
        End If
        If _HimsAnalyzeRecord Is Nothing Then
            gatherUpdateLPAfterValueAndSave = HandleResult.mFailResult
            Exit Function
        End If
        With _HimsAnalyzeRecord
            .fLPAfter = .fLPAnalyze
            .fObsDensityAfter = xManualObsDensity.mValue
            Try
                ' The data-access object is disposed by Using whether the insert succeeds, fails
                ' or throws; exceptions are logged and returned as a fail result.
                Using mDA As New DAHimsAnalyze
                    Dim mRe As SuccessFailResult(Of Integer) = mDA.insertAndSubmit(_HimsAnalyzeRecord, False)
                    If mRe.mResult = EMSuccessFail.resultSuccess Then
                        gatherUpdateLPAfterValueAndSave = HandleResult.mOKResult
                    Else
                        gatherUpdateLPAfterValueAndSave = HandleResult.createNotOKResult(EMHandleResult.handleFail, mRe.mInfo)
                    End If
                End Using
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex)
                gatherUpdateLPAfterValueAndSave = HandleResult.createNotOKResult(EMHandleResult.handleFail, ex.Message)
            End Try
        End With
    End Function
#End Region
    ''' <summary>
    ''' Relies on xLPNew having a value, which xUpdateLP_Click checks first. The format pads to
    ''' three integer digits and four decimals, so 6.0024 becomes "LP=+006.0024".
    ''' </summary>
    Private Function getLPUpdateStr() As String
        getLPUpdateStr = "LP=" & "+" & xLPNew.mValue.Value.ToString("000.0000")
    End Function
#Region "仪表值状态改变"
    ''' <summary>
    ''' Moves 0 → 1 on a successful freeze status, 1 → 2 on a successful LiquidPercent status, and
    ''' back to 0 when the unfreeze status completes the sequence.
    ''' </summary>
    Private _updateProgress As Integer  '用来标明更新状态的过程
    ''' <summary>
    ''' Each step demands the previous progress value, so out-of-order statuses are ignored; for
    ''' example, a LiquidPercent status while progress is 0 does not advance it. A status other than
    ''' 524288 neither advances nor resets the sequence.
    ''' </summary>
    Private Sub gaugeStatusChanged(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs)
        If mHalt Then Exit Sub
        Select Case e.mGaugeValueType
            Case DalnoLix.ShareModule.EnumGaugeValueType.仪表_冻结仪表值状态
                ' State = 524288  wSuccess 
                If e.mValueStatus = 524288 AndAlso _updateProgress = 0 Then _updateProgress += 1
            Case DalnoLix.ShareModule.EnumGaugeValueType.LiquidPercent
                ' State = 524288  wSuccess 
                If e.mValueStatus = 524288 AndAlso _updateProgress = 1 Then _updateProgress += 1
            Case DalnoLix.ShareModule.EnumGaugeValueType.仪表_解冻仪表值状态
                ' State = 524288  wSuccess 
                If e.mValueStatus = 524288 AndAlso _updateProgress = 2 Then
                    _updateProgress = 0  '重新置0
                    ' The handler is detached before the event is set, so statuses arriving after
                    ' completion cannot restart the sequence.
                    breakGaugeStatusEvent()
                    _updateLPWait.Set()
                End If
            Case Else
        End Select
    End Sub
#End Region
#End Region
#Region "IFormRun2"
    Public Sub bindEvent() Implements DalnoLix.Entity.IFormRun2.bindEvent
        ' Only the density input handler is attached here; gauge handlers are attached by each
        ' read or update when it starts.
        AddHandler xManualObsDensity.eValueChanged, AddressOf manualDensityValueChanged
    End Sub
    ''' <summary>
    ''' Binds the display controls to the tank's status objects. It is called again after a tank
    ''' switch so the displays follow the new tank.
    ''' </summary>
    Private Sub bindControl()
        xLevel.bindStatusX(_Tank.mData.fLevelStatusX, True)
        xObsTemperature.bindStatusX(_Tank.mData.fTemperatureStatusX, True)
        xP1.bindStatusX(_Tank.mData.fP1StatusX, True)
        xHimsDensityNow.bindStatusX(_Tank.mData.fHIMSDensityX, True)
    End Sub
    Public Sub breakEvent() Implements DalnoLix.Entity.IFormRun2.breakEvent
        ' Gauge handlers are detached while _Gauge still points at the gauge they were attached
        ' to.
        Call breakGaugeEvent()
        RemoveHandler xManualObsDensity.eValueChanged, AddressOf manualDensityValueChanged
    End Sub
    ''' <summary>
    ''' Both attach methods do nothing when no gauge is set.
    ''' </summary>
    Public Sub bindGaugeEvent()
        Me.bindGaugeValueEvent()
        Me.bindGaugeStatusEvent()
    End Sub
    Public Sub bindGaugeValueEvent()
        If _Gauge IsNot Nothing Then
            AddHandler _Gauge.eValueReceived, AddressOf Me.gaugeValueReceived
        End If
    End Sub
    Public Sub bindGaugeStatusEvent()
        If _Gauge IsNot Nothing Then
            AddHandler _Gauge.eValueStatusChanged, AddressOf Me.gaugeStatusChanged
        End If
    End Sub
    Public Sub breakGaugeEvent()
        If _Gauge IsNot Nothing Then
            RemoveHandler _Gauge.eValueReceived, AddressOf Me.gaugeValueReceived
            RemoveHandler _Gauge.eValueStatusChanged, AddressOf Me.gaugeStatusChanged
        End If
    End Sub
    Public Sub breakGaugeValueEvent()
        If _Gauge IsNot Nothing Then
            RemoveHandler _Gauge.eValueReceived, AddressOf Me.gaugeValueReceived
        End If
    End Sub
    Public Sub breakGaugeStatusEvent()
        If _Gauge IsNot Nothing Then
            RemoveHandler _Gauge.eValueStatusChanged, AddressOf Me.gaugeStatusChanged
        End If
    End Sub
    ''' <summary>用来在窗体退出时自动退出打开的对像资源</summary>
    Public Sub disposeMe() Implements DalnoLix.Entity.IFormRun2.disposeMe
        Call hideProgress()
        xProgress.Dispose()
        Call Me.breakEvent()
        _Tank = Nothing
        _Gauge = Nothing
        ' The wait handles are closed and cleared, and mHalt is set last so pending callbacks see
        ' the halted form and exit.
        If _readParameterWait IsNot Nothing Then
            _readParameterWait.Close()
            _readParameterWait = Nothing
        End If
        If _updateLPWait IsNot Nothing Then
            _updateLPWait.Close()
            _updateLPWait = Nothing
        End If
        mHalt = True
    End Sub
    Public Property mHalt As Boolean Implements DalnoLix.Entity.IFormRun2.mHalt
    ''' <summary>
    ''' Sets the visible controls for the two modes: direct gauge update with the tank tree enabled,
    ''' or OK-only with the tank fixed. Any other mode leaves the controls as designed.
    ''' </summary>
    Public Function init() As SuccessFailResult Implements DalnoLix.Entity.IFormRun2.init
        '界面控件根据模式进行控制
        If Me.mLPAmendmentMode = Entity.EMLPAmendmentMode.eSingleLevelAmendmentByRealObsDensity Then
            xOK.Visible = False
            Me.xUpdateLP.Visible = True
            Me.xAddToActiveModule.Visible = True
            Me.xTankTree.Enabled = True
        ElseIf Me.mLPAmendmentMode = Entity.EMLPAmendmentMode.eLPCalcForDataSource Then
            xOK.Visible = True
            Me.xUpdateLP.Visible = False
            Me.xAddToActiveModule.Visible = False
            Me.xTankTree.Enabled = False
        End If
        _init = True
        init = SuccessFailResult.mSuccessResult
    End Function
    ''' <summary>
    ''' The order is required: loadSelect can set the gauge through the gauge-list selection, and
    ''' beginLoadParameters fails without a gauge. bindControl needs a tank.
    ''' </summary>
    Public Function run() As SuccessFailResult Implements DalnoLix.Entity.IFormRun2.run
        loadTankList()
        '加载一些预选
        Call loadSelect()
        Call bindEvent()
        Call bindControl()
        run = beginLoadParameters()
    End Function
    ''' <summary>
    ''' The detailed message is shown here and a generic fail result is returned.
    ''' </summary>
    Private Function loadSelect() As SuccessFailResult
        Dim mRe As SuccessFailResult = loadGaugeByTank()
        If mRe.mResult = EMSuccessFail.resultSuccess Then
            loadSelect = SuccessFailResult.mSuccessResult
        Else
            showMessage(mRe.mStatus, EMMessageStatus.eError, EMGlobalMessageShowLocation.eStatusBar)
            loadSelect = SuccessFailResult.mFailResult
        End If
    End Function
#End Region
#Region "窗体状态控制函数"
    ''' <summary>
    ''' The eMsgBox location shows a modal box and returns without touching xHelp or _LastMsgStatus.
    ''' Every other location, eProgress included, writes to xHelp through a synchronous Invoke.
    ''' </summary>
    Private Sub showMessage(pMsg As String, pMsgStatus As DalnoLix.Contracts.Base.EMMessageStatus, pLocation As DalnoLix.Contracts.Base.EMGlobalMessageShowLocation)
        If Not Me.Visible OrElse mHalt OrElse Me.IsDisposed Then Exit Sub
        If pLocation = DalnoLix.Contracts.Base.EMGlobalMessageShowLocation.eMsgBox Then MsgBox(pMsg, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle) : Exit Sub
        If Me.InvokeRequired Then
            Dim mAction As New Action(Of String, DalnoLix.Contracts.Base.EMMessageStatus, DalnoLix.Contracts.Base.EMGlobalMessageShowLocation)(AddressOf showMessage)
            Me.Invoke(mAction, pMsg, pMsgStatus, pLocation)
            Exit Sub
        End If
        xHelp.Text = pMsg
        Select Case pMsgStatus
            Case DalnoLix.Contracts.Base.EMMessageStatus.eSuccess
                xHelp.ForeColor = Color.FromArgb(146, 208, 80)
            Case DalnoLix.Contracts.Base.EMMessageStatus.eError,
            DalnoLix.Contracts.Base.EMMessageStatus.eWarn
                xHelp.ForeColor = Color.Yellow
            Case Else
                xHelp.ForeColor = Nothing
        End Select
        ' Remembered so clearMessageIfNoStatus can tell whether the latest text should stay.
        _LastMsgStatus = pMsgStatus
    End Sub
    Private _LastMsgStatus As DalnoLix.Contracts.Base.EMMessageStatus = DalnoLix.Contracts.Base.EMMessageStatus.eNone
    ''' <summary>除非之后没有操作信息了,或没有状态不需要控制,否则不要调用</summary>
    Private Sub clearMessageIfNoStatus()
        If Not Me.Visible OrElse mHalt OrElse Me.IsDisposed Then Exit Sub
        If Me.InvokeRequired Then
            Dim mAction As New Action(AddressOf clearMessageIfNoStatus)
            Me.Invoke(mAction)
            Exit Sub
        End If
        If _LastMsgStatus = DalnoLix.Contracts.Base.EMMessageStatus.eNone OrElse _LastMsgStatus = DalnoLix.Contracts.Base.EMMessageStatus.eWaitting Then
            xHelp.Text = ""
            xHelp.ForeColor = Nothing
        End If
        _LastMsgStatus = DalnoLix.Contracts.Base.EMMessageStatus.eNone
    End Sub
    Private Sub xTankTree_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xTankTree.SelectedIndexChanged
        ' Ignored in data-source mode, where init disables the tree, and before loading ends.
        If Not xTankTree.Enabled OrElse Not xTankTree.Visible OrElse Not mLoaded Then Exit Sub
        Try
            If Not xTankTree.SelectedNode Is Nothing Then
                Dim mTankGID As Guid = xTankTree.SelectedNode.DataKey
                If mTankGID = mTank.mGID Then Exit Sub
                Dim mSelectTank As TankBase = MyHub.mModuleMain.mTankFarm.getTank(mTankGID)
                If Not mSelectTank Is Nothing Then
                    ' After a switch the stored parameter GID still belongs to the previous gauge,
                    ' so calculations and updates are refused until the parameters are refreshed.
                    Me.mTank = mSelectTank
                    Me.mGauge = _Tank.getFirstHaveHimsEnrafGauge
                    Dim mRe As SuccessFailResult = Me.loadGaugeByTank
                    If mRe.mResult <> EMSuccessFail.resultSuccess Then
                        showMessage(mRe.mStatus, EMMessageStatus.eError, EMGlobalMessageShowLocation.eStatusBar)
                    End If
                    mRe = Nothing
                    Call bindControl()
                End If
                ' Raised even when getTank returns nothing, in which case it reports the tank that
                ' is still current.
                MyHub.mModuleMain.mEvent.raiseEventSelectTank(Me, mTank.mGID, _Tank.mTankName)
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "xTankTree_SelectedIndexChanged")
        Finally
            Call checkControl()
        End Try
    End Sub
    Private Sub xGaugeList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xGaugeList.SelectedIndexChanged
        Try
            If xGaugeList.SelectedIndex < 0 Then Exit Sub
            Dim mGaugeConfig As Entity.TM_Gauge_Config = xGaugeList.SelectedItem
            If Not _Gauge Is Nothing AndAlso mGaugeConfig.mGID = _Gauge.mGID Then Exit Sub
            ' The bitwise And is nonzero when the Hims flag is set; otherwise the previous gauge
            ' stays selected and a message is shown.
            If mGaugeConfig.fDensityMeasureType And Entity.EMDensityMeasureType.Hims Then
            Else
                MsgBox("仪表：" & mGaugeConfig.fGaugeName & "未配置Hims仪表", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Exit Sub
            End If
            Me.mGauge = _Tank.getGaugeByGID(mGaugeConfig.mGID)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "xGaugeList_SelectedIndexChanged")
        Finally
            If mLoaded Then Call checkControl()
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the other helpers it marshals with BeginInvoke, so a pool-thread caller does not wait
    ''' for the UI update.
    ''' </summary>
    Private Sub checkControl()
        If Not Me.Visible OrElse mHalt OrElse Me.IsDisposed Then Exit Sub
        If Me.InvokeRequired Then
            Dim mAction As New Action(AddressOf checkControl)
            Me.BeginInvoke(mAction)
            Exit Sub
        End If
        '刷新参数按钮
        xRefreshParameter.Enabled =
            _Tank IsNot Nothing AndAlso
            _Gauge IsNot Nothing AndAlso
            Not _readParameterBusy AndAlso
            Not _updateLPBusy
        '更新LP按钮和打开添加到模型库按钮
        If Me.mLPAmendmentMode = Entity.EMLPAmendmentMode.eSingleLevelAmendmentByRealObsDensity Then
            ' Update needs a gauge, an LP within the 0 to 10 bounds and no read or update in
            ' progress; the add button needs the same except a gauge.
            xUpdateLP.Enabled = (Not _Gauge Is Nothing) AndAlso
                xLPNew.mValue.HasValue AndAlso NumericHelper.isRationalNumeric(xLPNew.mValue, 0, 10) AndAlso
                Not _readParameterBusy AndAlso
                Not _updateLPBusy
            xAddToActiveModule.Enabled = xLPNew.mValue.HasValue AndAlso NumericHelper.isRationalNumeric(xLPNew.mValue, 0, 10) AndAlso
                Not _readParameterBusy AndAlso
                Not _updateLPBusy
        ElseIf Me.mLPAmendmentMode = Entity.EMLPAmendmentMode.eLPCalcForDataSource Then
            '单液位分析模式，OK按钮
            If xLevel.mValue.HasValue AndAlso
                xLPNew.mValue.HasValue AndAlso NumericHelper.isRationalNumeric(xLPNew.mValue, 0, 10) AndAlso
                Not _readParameterBusy Then
                xOK.Enabled = True
            Else
                xOK.Enabled = False
            End If
        End If
        '视密度一定要可改而且只能是手工模式
        xManualObsDensity.mReadonly = Not xRefreshParameter.Enabled
        If xManualObsDensity.mReadonly Then
            xManualObsDensity.mBackColor = Color.FromKnownColor(KnownColor.Info)
        Else
            xManualObsDensity.mBackColor = Color.White
        End If
        '权限控制
        With MyHub.mBase.mUserManager
            ' Applied last so user rights can disable the update button even when every other
            ' condition enables it.
            If Me.mLPAmendmentMode = Entity.EMLPAmendmentMode.eSingleLevelAmendmentByRealObsDensity Then .disableIfNoRight(xUpdateLP, xUpdateLP.Enabled)
        End With
    End Sub
    Private Sub xClose_Click(sender As Object, e As EventArgs) Handles xClose.Click
        ' Closes the dialog with Cancel, leaving mActiveLPData unset.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub xCalcFromRefDensity_Click(sender As Object, e As EventArgs) Handles xCalcFromRefDensity.Click
        ' Converts a reference density for this tank; the returned observed density replaces the
        ' manual input, and nothing changes when the dialog is cancelled or returns no value.
        Using mF As New FMRefToObsCalc
            mF.mTankGID = _Tank.mGID
            If mF.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim mObsDensity As Double? = mF.mObsDensity
                If mObsDensity.HasValue Then
                    xManualObsDensity.mValue = mObsDensity.Value
                End If
            End If
        End Using
    End Sub
    Private Sub xOK_Click(sender As Object, e As EventArgs) Handles xOK.Click
        ' Both the level and the LP must be present; otherwise a message box is shown and the
        ' dialog stays open.
        If xLevel.mValue.HasValue AndAlso xLPNew.mValue.HasValue Then
            mActiveLPData = New TwoParameter(Of Integer, Double)(xLevel.mValue.Value, xLPNew.mValue.Value)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.showMessage("需要完整的液位和LP数值", EMMessageStatus.eError, EMGlobalMessageShowLocation.eMsgBox)
        End If
    End Sub
    Private Sub xAddToActiveModule_Click(sender As Object, e As EventArgs) Handles xAddToActiveModule.Click
        '添加到动态罐模型库
        Dim mRe As SuccessFailResult = Me.addToActiveLPModule
        If mRe.mResult = EMSuccessFail.resultSuccess Then
            showMessage("添加到LP动态模型库成功", EMMessageStatus.eSuccess, EMGlobalMessageShowLocation.eProgress)
        Else
            showMessage("添加失败：" & mRe.mInfo, EMMessageStatus.eError, EMGlobalMessageShowLocation.eMsgBox)
        End If
        mRe = Nothing
    End Sub
    ''' <summary>
    ''' Appends the level/LP pair to the tank's active LP module list and persists the
    ''' configuration, returning saveConfig's result. A missing list is reported as a failure rather
    ''' than created.
    ''' </summary>
    Private Function addToActiveLPModule() As SuccessFailResult
        If Not xLevel.mValue.HasValue Then
            addToActiveLPModule = SuccessFailResult.createFailResult("液位值为空") : Exit Function
        End If
        If Not xLPNew.mValue.HasValue Then
            addToActiveLPModule = SuccessFailResult.createFailResult("LP值为空") : Exit Function
        End If
        If _Tank Is Nothing Then
            addToActiveLPModule = SuccessFailResult.createFailResult("罐对像为空") : Exit Function
        End If
        If _Tank.mConfig.mInnerExtend.mActiveLPModuleList Is Nothing Then
            addToActiveLPModule = SuccessFailResult.createFailResult("当前罐的动态模型库为空") : Exit Function
        End If
        Dim mData As New Entity.JOActiveLPModule
        mData.mLevel = xLevel.mValue.Value
        mData.mLP = xLPNew.mValue.Value
        _Tank.mConfig.mInnerExtend.addToActiveLPModuleList(mData)
        ' Marks the configuration row as changed so saveConfig writes the new list entry.
        _Tank.mConfig.autoChangeRowState()
        addToActiveLPModule = _Tank.saveConfig()
    End Function
#End Region
#Region "私有字段和变量"
    Private _Tank As TankBase
    Private _Gauge As GaugeBase
    Private _ObsDiff As Double
    ''' <summary>
    ''' Set only by a successful parameter read and compared with the selected gauge before any LP
    ''' calculation or gauge update.
    ''' </summary>
    Private _CurrentParameterGaugeGID As Guid '标识当前分析时读取参数的GID
    Private _init As Boolean
#End Region
End Class
