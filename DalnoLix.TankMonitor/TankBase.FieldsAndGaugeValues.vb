' Takes readings and status changes from a tank's gauges and writes them into the tank's data. It
' also smooths HIMS density readings and gives thread-guarded lookups over the tank's gauges.
' valueReceived copies each supported reading from a GaugePLusData sender into mData when it
' differs, and calls receiveValueCallCenter once if anything changed. Flow readings go to
' flowChanged, multi-point density and temperature readings only raise a change event, and unknown
' types go to receiveValueExtend. Status events from the main gauge drive setDisconnection and a
' thread-pool change notification. The gauge dictionary is read under mRWLockGaugeList, and the
' constructor supplies the config, data, GID and global event source that the other members read.
Imports System.Threading
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Base
Imports HostShare = DalnoLix.HostSide
Imports ShareV201 = DalnoLix.ShareModuleV201
Imports Entity = DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity

Partial Public Class TankBase
    Implements IGaugeDataReceiver, HostShare.ITankInfoHostView

    Private _saveDensityLastTime As DateTime = DateTime.MinValue
    Private _CanelEmtpyLockConfirmMinute As Integer = 10

    ''' <summary>是否在进行罐库校准，如果是则进行测试数据，否则正式数据</summary>
    ''' <remarks>罐库校准只有在人工实施罐库校准时，才进行测试，即网关处于数据采集状态的时候可以进行，
    ''' 计算网关处于数据理论值状态的时候，不严许进行校准操作。因为理论值会做为静态值传给采集值。导致
    ''' 校准方案出现差异。数据测试也做夹层板考虑进去了</remarks>
    Public mCreateForCalculator As Boolean = False

    Private _LastTime As New System.DateTime

#Region "record"
#Region "RunState"
    Private _productConfigColor As Color = sDefaultProductBarColor


    Private _LockStillData As New Object


    ''' <summary>
    ''' Fixed alert-class identifiers held per tank instance; being ReadOnly, they cannot be
    ''' reassigned after construction.
    ''' </summary>
    Private ReadOnly _stillChangedAlertClassGID As New Guid("{B2C8536A-E934-48F7-938F-1BA04918230E}")
    Private ReadOnly _noFlowTimeoutAlertClassGID As New Guid("{58D61BF4-BDB8-4FF4-B02C-D47D559D4A07}") 'entitys.AlertClass.sNoFlowTimeOutAlertClassGID

#End Region

#Region "HIMS Density"
    ''' <summary>当前液位下的密度滤波参照液位</summary>
    Private _levelForHIMSDensity As Double = Double.NaN
    ''' <summary>密度队列</summary>
    Private _himsDensityQueue As New Queue(Of Double)
    ''' <summary>密度滤波点大值差值</summary>
    Private _himsDensityLimits As Double = 5

    ''' <summary>多少个低位以上作为P1检验点</summary>
    Private _levelForP1 As Double = Double.NaN

#End Region

#End Region

#Region "基础属性 mBaseTank"
    ''' <summary>水--水柱颜色</summary>
    Public mWaterBarColor As Color = Color.Blue
    ''' <summary>水--水柱文字颜色</summary>
    Public mWaterTextColor As Color = Color.BlueViolet

    ''' <summary>产品--颜色</summary>
    Public mProductBarColor As Color = Color.FromArgb(255, 0, 255, 0) 'Color.FromArgb(0, Color.LightGreen.R, Color.LightGreen.G, Color.LightGreen.B)


    ''' <summary>产品--颜色</summary>
    Public mProductTextColor As Color = Color.Wheat
    ''' <summary>颜色，用于报警，不妨碍正常显示</summary>
    ''' <remarks></remarks>
    Private _StatusColor As Color = Color.FromArgb(255, 0, 0, 0)

    ''' <summary>
    ''' Returns the raw value untouched unless both the level and the stored HIMS density are known
    ''' and the level has stayed within 1 of the reference level. Otherwise it rejects jumps larger
    ''' than _himsDensityLimits and, when mHIMSFilterScale exceeds 1, returns the moving average of
    ''' the last mHIMSFilterScale accepted values. Example with scale 3 and a queue of 800, 801:
    ''' adding 802 gives 801; adding 803 drops 800 and gives (801+802+803)/3 = 802.
    ''' </summary>
    Public Function himsFilter(ByVal pHIMSValue As Double) As SuccessFailResult(Of Double)
        If Not mData.fLevel.HasValue OrElse Not mData.fHIMSDensity.HasValue Then
            Return SuccessFailResult(Of Double).createSuccessResult(pHIMSValue)
        ElseIf Double.IsNaN(_levelForHIMSDensity) OrElse Math.Abs(_levelForHIMSDensity - Convert.ToDouble(mData.fLevel.Value)) > 1 Then
            _levelForHIMSDensity = Convert.ToDouble(mData.fLevel.Value)
            ' The old samples belong to the previous level and are discarded; the first value at a
            ' new level passes through unfiltered.
            _himsDensityQueue.Clear()
            Return SuccessFailResult(Of Double).createSuccessResult(pHIMSValue)
        Else
            ' The jump check is against the density already stored in mData, not against the queue
            ' average. With a limit of 5, a stored 850 rejects 856 but accepts 854.
            If Math.Abs(Convert.ToDouble(mData.fHIMSDensity.Value) - pHIMSValue) > _himsDensityLimits Then
                Return SuccessFailResult(Of Double).createFailResult("密度值变化过大")
            End If
            ' A scale of 0 or 1 disables averaging, and nothing is queued in that case.
            If mConfig.mHIMSFilterScale <= 1 Then
                Return SuccessFailResult(Of Double).createSuccessResult(pHIMSValue)
            Else
                _himsDensityQueue.Enqueue(pHIMSValue)
                ' Only one item is removed per call. If mHIMSFilterScale is lowered, the queue
                ' shrinks to the new size one sample per reading.
                If _himsDensityQueue.Count > mConfig.mHIMSFilterScale Then
                    _himsDensityQueue.Dequeue()
                End If
                ' The list holds at least the value just enqueued, so the division below never
                ' divides by zero.
                Dim iList As List(Of Double) = _himsDensityQueue.ToList()
                Dim iSum As Double
                For Each item As Double In iList
                    iSum += item
                Next
                Return SuccessFailResult(Of Double).createSuccessResult(iSum / iList.Count)
            End If
        End If
    End Function

    ''' <summary>
    ''' Most value types are taken only when the sender's data is a GaugePLusData. For other gauge
    ''' data classes those cases do nothing and do not fall through to receiveValueExtend. iChanged
    ''' collects whether any field really changed, so receiveValueCallCenter runs at most once per
    ''' event and not at all for repeated identical readings.
    ''' </summary>
    Protected Sub valueReceived(ByVal sender As GaugeBase, ByVal e As GaugeValueReceivedEventArgs)
        Dim iChanged As Boolean = False
        Select Case e.mGaugeValueType
            Case DalnoLix.ShareModule.EnumGaugeValueType.VapourTemp
                ' Vapour temperature is the one value read from the event itself rather than from
                ' the sender's data, and it is stored as Decimal after passing through Double.
                If mData.fVapourTemp <> Convert.ToDouble(e.mValue) Then
                    mData.fVapourTemp = CDec(Convert.ToDouble(e.mValue))
                    iChanged = True
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.Flow
                If TypeOf sender.mData Is GaugePLusData Then
                    Dim iPlusData As GaugePLusData = CType(sender.mData, GaugePLusData)
                    ' Flow does not set iChanged; it is handed to flowChanged with the gauge's
                    ' flow as a Double instead.
                    Dim iArgs As New FlowEventArgs(Convert.ToDouble(iPlusData.Flow))
                    flowChanged(sender, iArgs)
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.RefDensity
                If TypeOf sender.mData Is GaugePLusData Then
                    Dim iPlusData As GaugePLusData = CType(sender.mData, GaugePLusData)
                    If mData.fRefDensity <> iPlusData.RefDensity Then
                        mData.fRefDensity = iPlusData.RefDensity
                        iChanged = True
                    End If
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.VCF
                If TypeOf sender.mData Is GaugePLusData Then
                    Dim iPlusData As GaugePLusData = CType(sender.mData, GaugePLusData)
                    If mData.fVCF <> iPlusData.VCF Then
                        mData.fVCF = iPlusData.VCF
                        iChanged = True
                    End If
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.GTOV
                If TypeOf sender.mData Is GaugePLusData Then
                    Dim iPlusData As GaugePLusData = CType(sender.mData, GaugePLusData)
                    If mData.fGTOV <> iPlusData.GTOV Then
                        mData.fGTOV = iPlusData.GTOV
                        iChanged = True
                    End If
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.HYCorrectionVol
                If TypeOf sender.mData Is GaugePLusData Then
                    Dim iPlusData As GaugePLusData = CType(sender.mData, GaugePLusData)
                    If mData.fHYCorrectionVol <> iPlusData.HYCorrectionVol Then
                        mData.fHYCorrectionVol = iPlusData.HYCorrectionVol
                        iChanged = True
                    End If
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.TOV
                If TypeOf sender.mData Is GaugePLusData Then
                    Dim iPlusData As GaugePLusData = CType(sender.mData, GaugePLusData)
                    If mData.fTOV <> iPlusData.TOV Then
                        mData.fTOV = iPlusData.TOV
                        iChanged = True
                    End If
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.WaterVolume
                If TypeOf sender.mData Is GaugePLusData Then
                    Dim iPlusData As GaugePLusData = CType(sender.mData, GaugePLusData)
                    If mData.fWaterVolume <> iPlusData.WaterVolume Then
                        mData.fWaterVolume = iPlusData.WaterVolume
                        iChanged = True
                    End If
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.GOV
                If TypeOf sender.mData Is GaugePLusData Then
                    Dim iPlusData As GaugePLusData = CType(sender.mData, GaugePLusData)
                    If mData.fGOV <> iPlusData.GOV Then
                        mData.fGOV = iPlusData.GOV
                        iChanged = True
                    End If
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.GSV
                If TypeOf sender.mData Is GaugePLusData Then
                    Dim iPlusData As GaugePLusData = CType(sender.mData, GaugePLusData)
                    If mData.fGSV <> iPlusData.GSV Then
                        ' GSV is written through fGSVStatusX.setValueOnly rather than assigned
                        ' directly, unlike the sibling volume fields.
                        mData.fGSVStatusX.setValueOnly(mData.fGSV, iPlusData.GSV)
                        iChanged = True
                    End If
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.TGSV
                If TypeOf sender.mData Is GaugePLusData Then
                    Dim iPlusData As GaugePLusData = CType(sender.mData, GaugePLusData)
                    If mData.fTGSV <> iPlusData.TGSV Then
                        mData.fTGSV = iPlusData.TGSV
                        iChanged = True
                    End If
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.AvaiableRoom
                If TypeOf sender.mData Is GaugePLusData Then
                    Dim iPlusData As GaugePLusData = CType(sender.mData, GaugePLusData)
                    If mData.fAvaiableRoom <> iPlusData.AvaiableRoom Then
                        mData.fAvaiableRoom = iPlusData.AvaiableRoom
                        iChanged = True
                    End If
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.AvaiableProduct
                If TypeOf sender.mData Is GaugePLusData Then
                    Dim iPlusData As GaugePLusData = CType(sender.mData, GaugePLusData)
                    ' The source member here is fAvaiableProduct, while the other cases read the
                    ' unprefixed GaugePLusData members.
                    If mData.fAvaiableProduct <> iPlusData.fAvaiableProduct Then
                        mData.fAvaiableProduct = iPlusData.fAvaiableProduct
                        iChanged = True
                    End If
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.MassInAir
                If TypeOf sender.mData Is GaugePLusData Then
                    Dim iPlusData As GaugePLusData = CType(sender.mData, GaugePLusData)
                    ' Mass in air is stored in fWeightInAir, and total mass below in fTotalWeight.
                    If mData.fWeightInAir <> iPlusData.MassInAir Then
                        mData.fWeightInAir = iPlusData.MassInAir
                        iChanged = True
                    End If
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.TotalMass
                If TypeOf sender.mData Is GaugePLusData Then
                    Dim iPlusData As GaugePLusData = CType(sender.mData, GaugePLusData)
                    If mData.fTotalWeight <> iPlusData.TotalMass Then
                        mData.fTotalWeight = iPlusData.TotalMass
                        iChanged = True
                    End If
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel1, DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel2, DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel3, DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel4,
                 DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel5, DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel6, DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel7, DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel8,
                 DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel9, DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel10, DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel11, DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel12,
                 DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel13, DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel14, DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel15, DalnoLix.ShareModule.EnumGaugeValueType.DensityLevel16
                ' Multi-point density and temperature values are not compared or copied here. Each
                ' one raises the group change event and leaves iChanged false, so
                ' receiveValueCallCenter is not called for them.
                raiseReceiveDataEvent(DalnoLix.Entity.EnumTankChanged.multiDensity)
            Case DalnoLix.ShareModule.EnumGaugeValueType.Density1, DalnoLix.ShareModule.EnumGaugeValueType.Density2, DalnoLix.ShareModule.EnumGaugeValueType.Density3, DalnoLix.ShareModule.EnumGaugeValueType.Density4,
                 DalnoLix.ShareModule.EnumGaugeValueType.Density5, DalnoLix.ShareModule.EnumGaugeValueType.Density6, DalnoLix.ShareModule.EnumGaugeValueType.Density7, DalnoLix.ShareModule.EnumGaugeValueType.Density8,
                 DalnoLix.ShareModule.EnumGaugeValueType.Density9, DalnoLix.ShareModule.EnumGaugeValueType.Density10, DalnoLix.ShareModule.EnumGaugeValueType.Density11, DalnoLix.ShareModule.EnumGaugeValueType.Density12,
                 DalnoLix.ShareModule.EnumGaugeValueType.Density13, DalnoLix.ShareModule.EnumGaugeValueType.Density14, DalnoLix.ShareModule.EnumGaugeValueType.Density15, DalnoLix.ShareModule.EnumGaugeValueType.Density16
                raiseReceiveDataEvent(DalnoLix.Entity.EnumTankChanged.multiDensity)
            Case DalnoLix.ShareModule.EnumGaugeValueType.Temperature1, DalnoLix.ShareModule.EnumGaugeValueType.Temperature2, DalnoLix.ShareModule.EnumGaugeValueType.Temperature3, DalnoLix.ShareModule.EnumGaugeValueType.Temperature4,
                 DalnoLix.ShareModule.EnumGaugeValueType.Temperature5, DalnoLix.ShareModule.EnumGaugeValueType.Temperature6, DalnoLix.ShareModule.EnumGaugeValueType.Temperature7, DalnoLix.ShareModule.EnumGaugeValueType.Temperature8,
                 DalnoLix.ShareModule.EnumGaugeValueType.Temperature9, DalnoLix.ShareModule.EnumGaugeValueType.Temperature10
                raiseReceiveDataEvent(DalnoLix.Entity.EnumTankChanged.multiTemperature)
            Case DalnoLix.ShareModule.EnumGaugeValueType.TemperatureLevel1, DalnoLix.ShareModule.EnumGaugeValueType.TemperatureLevel2, DalnoLix.ShareModule.EnumGaugeValueType.TemperatureLevel3, DalnoLix.ShareModule.EnumGaugeValueType.TemperatureLevel4,
                 DalnoLix.ShareModule.EnumGaugeValueType.TemperatureLevel5, DalnoLix.ShareModule.EnumGaugeValueType.TemperatureLevel6, DalnoLix.ShareModule.EnumGaugeValueType.TemperatureLevel7, DalnoLix.ShareModule.EnumGaugeValueType.TemperatureLevel8,
                 DalnoLix.ShareModule.EnumGaugeValueType.TemperatureLevel9, DalnoLix.ShareModule.EnumGaugeValueType.TemperatureLevel10
                raiseReceiveDataEvent(DalnoLix.Entity.EnumTankChanged.multiTemperature)
            Case Else
                ' Every value type not listed above is handed to receiveValueExtend, where derived
                ' tank types can process it.
                receiveValueExtend(sender, e)
        End Select
        If iChanged Then
            receiveValueCallCenter(e)
        End If
    End Sub

    ''' <summary>
    ''' Status from any gauge other than the main gauge is ignored, and so is everything when no
    ''' main gauge is set. The old status is captured before copyStatus overwrites it, so
    ''' disconnection handling and the notification happen only when the status actually changes.
    ''' </summary>
    Protected Sub Gauge_StatusChanged(ByVal sender As GaugeBase, ByVal e As GaugeStatusChangedEventArgs)
        If mMainGauge IsNot Nothing AndAlso mMainGauge.Equals(sender) Then
            Dim iOldStatus As DalnoLix.Contracts.Base.EMDataStatus = mData.fGaugeStatusX.B
            mData.fGaugeStatusX.copyStatus(e.mStatus)
            If iOldStatus <> mData.fGaugeStatusX.B Then
                If mData.fGaugeStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect) Then
                    setDisconnection(True)
                Else
                    setDisconnection(False)
                End If
                ' The gaugeStatus notification is queued on the thread pool, so this handler
                ' returns without waiting for raiseTankReceiveDataEventCallBack to run.
                ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf raiseTankReceiveDataEventCallBack), DalnoLix.Entity.EnumTankChanged.gaugeStatus)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Per-value status changes have no handling here and go entirely to receiveValueStatusExtend.
    ''' </summary>
    Protected Sub Gauge_ValueStatusChanged(ByVal sender As GaugeBase, ByVal e As GaugeValueStatusChangedEventArgs)
        receiveValueStatusExtend(sender, e)
    End Sub

    ''' <summary>状态对应颜色</summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property mStatusColor() As Color
        Get
            Return _StatusColor
        End Get
    End Property

    ''' <summary>
    ''' Declared WithEvents, so any handlers declared with Handles on _GlobalEvent attach when the
    ''' constructor assigns it.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent


    ''' <summary>
    ''' Prefers the main gauge's protocol. Without a main gauge it returns the protocol of whichever
    ''' gauge the dictionary enumerates first, and Nothing when there are no gauges.
    ''' </summary>
    Public ReadOnly Property mContextProtocol() As TankProtocolBase
        Get
            If Me.mMainGauge IsNot Nothing Then
                Return Me.mMainGauge.mContextProtocol
            ElseIf mGaugeList.Count > 0 Then

                For Each item In mGaugeList.Values
                    Return item.mContextProtocol
                Next
                Return Nothing

            Else
                Return Nothing

            End If
        End Get

    End Property

    ''' <summary>
    ''' A halted tank always reports no connection. Otherwise one connected gauge is enough to
    ''' report true, and a tank with no gauges reports false.
    ''' </summary>
    Public ReadOnly Property mCommConnection() As Boolean
        Get
            '//2012.04.13  修改判定条件
            If Me.mHalt Then
                Return False
            End If
            For Each item As GaugeBase In mGaugeList.Values
                If item.mData.fDisconnection = False Then
                    Return True
                End If
            Next
            Return False
        End Get
    End Property


    Public Property mConfig() As Entity.Config_Tank


    Public ReadOnly Property mGID() As Guid
        Get
            Return _GID
        End Get
    End Property

    ''' <summary>
    ''' Unknown tank types fall back to the FuDing picture, so the result is never Nothing for any
    ''' enum value.
    ''' </summary>
    Public Shared Function getTankTypeSmallImage(ByVal pTankType As DalnoLix.Entity.EnumTankType) As Bitmap
        Select Case pTankType
            Case DalnoLix.Entity.EnumTankType.TankBall
                Return My.Resources.rSmallTankBall_258_178

            Case DalnoLix.Entity.EnumTankType.TankFuDing
                Return My.Resources.rSmallTankFuDing_258_178

            Case DalnoLix.Entity.EnumTankType.TankGongDing
                Return My.Resources.rSmallTankGongDing_258_178

            Case DalnoLix.Entity.EnumTankType.TankWo
                Return My.Resources.rSmallTankWo_258_178
            Case Else
                Return My.Resources.rSmallTankFuDing_258_178
        End Select
    End Function

    ''' <summary>
    ''' Same mapping as the small image with the larger resources, and the same FuDing fallback.
    ''' </summary>
    Public Shared Function getTankTypeBigImage(ByVal pTankType As DalnoLix.Entity.EnumTankType) As Image
        Select Case pTankType
            Case DalnoLix.Entity.EnumTankType.TankBall
                Return My.Resources.rTankBall_465_320

            Case DalnoLix.Entity.EnumTankType.TankFuDing
                Return My.Resources.rTankFuDing_465_320

            Case DalnoLix.Entity.EnumTankType.TankGongDing
                Return My.Resources.rTankGongDing_465_320

            Case DalnoLix.Entity.EnumTankType.TankWo
                Return My.Resources.rTankWo_465_320
            Case Else
                Return My.Resources.rTankFuDing_465_320
        End Select
    End Function


    ''' <summary>
    ''' Looked up on each read from mTankType, so a changed tank type shows at once.
    ''' </summary>
    Public ReadOnly Property mTankTypeSmallImage As Image
        Get
            Return getTankTypeSmallImage(mTankType)
        End Get

    End Property
    Public ReadOnly Property mTankTypeBigImage As Image
        Get
            Return getTankTypeBigImage(mTankType)
        End Get
    End Property

    ''' <summary>
    ''' mConfig is set first because _GID is read from it. Assigning _GlobalEvent wires its
    ''' WithEvents handlers. readDataFromConfig is not called here, so the config-derived fields
    ''' keep their defaults until it runs.
    ''' </summary>
    Public Sub New(ByVal pConfig As Entity.Config_Tank, ByVal pData As TankData)
        mConfig = pConfig
        _Data = pData
        _GID = mConfig.mGID
        _GlobalEvent = MyHub.mBase.mGlobalEvent
    End Sub

    ''' <summary>网关掉线或通讯中断时，不会清空仪表原有数据，而是记录一个状态，直到再次连接上，再恢复状态</summary>
    Public Sub setDisconnection(ByVal pDisconnection As Boolean)
        ' Repeating the current state returns early, so the gauge change event and
        ' eDisConnectionChanged fire only on a real transition.
        If mData.fDisconnection = pDisconnection Then Return
        mData.fDisconnection = pDisconnection
        ' Subscribers to the tank data event see the new flag before eDisConnectionChanged is
        ' raised.
        Me.raiseReceiveDataEvent(DalnoLix.Entity.EnumTankChanged.gauge)

        If eDisConnectionChangedEvent IsNot Nothing Then
            RaiseEvent eDisConnectionChanged(Me, EventArgs.Empty)
        End If
    End Sub


    ''' <summary>从mConfig中读取参数</summary>
    ''' <remarks></remarks>
    Private Sub readDataFromConfig()
        ' Any exception is logged and swallowed. Fields assigned before the failing line keep
        ' their new values, later ones keep their old ones, and refreshProduct is skipped.
        Try
            Dim iConfig = mConfig
            _FlowFitfulCoefficient = Convert.ToDouble(iConfig.fMinVolumeFlow)
            _TankName = iConfig.fTankName
            mData.fTankName = iConfig.fTankName
            _TankShowName = iConfig.fTankShowName
            mTankHeight = iConfig.fHeight
            mTankMinSafeHeight = iConfig.fMinSafeHeight
            mTankMaxSafeHeight = iConfig.fMaxSafeHeight
            ' An existing config on the data object is kept; only a data object without one gets
            ' this tank's config.
            If mData._Config Is Nothing Then
                mData._Config = mConfig
            End If

            mTankVolume = iConfig.fVolume
            mData.fGroup = iConfig.fGroup

            mData.fTC = iConfig.fHeatExpansionCoefficient
            mData.mTankIndex = iConfig.fTankIndex

            _ImpurityRate = iConfig.fImpurityRate
            ' Moisture in the data mirrors the configured impurity rate.
            mData.fMoistrue = _ImpurityRate

            mCalcTankShell = iConfig.fCalTankShell
            mCalcVapour = iConfig.fCalcVapour

            mHaveWater = iConfig.fHaveWater
            iConfig = Nothing

            ' Product settings are refreshed last, after all config-derived fields are in place.
            refreshProduct(False)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerDebugError("TankBase.readBaseData", ex, "mMutexBaseTank")
        End Try
    End Sub

    ''' <summary>
    ''' Reads fMinVolumeFlow from mConfig on every call rather than the _FlowFitfulCoefficient copy
    ''' made in readDataFromConfig, so it follows config replacement immediately.
    ''' </summary>
    Public ReadOnly Property mFlowFitfulCoefficient As Double
        Get
            Return mConfig.fMinVolumeFlow
        End Get
    End Property


    ''' <summary>
    ''' Passes the configured run state straight through for the host-side view interface.
    ''' </summary>
    Public ReadOnly Property mRunStateSet As DalnoLix.ShareModule.EnumTankWorkState Implements DalnoLix.HostSide.ITankInfoHostView.mRunStateSet
        Get
            Return mConfig.fRunStateSet
        End Get
    End Property
    Private _RunStateStableBegin As Date = Date.Now
    Protected mGaugeList As New Dictionary(Of Guid, GaugeBase)


    ''' <summary>主仪表</summary>
    ''' <value></value>
    ''' <remarks>主仪表用于指示是否通讯中断，和气象参数的优先获取</remarks>
    Public ReadOnly Property mMainGauge As GaugeBase
        Get
            Return _MainGauge
        End Get
    End Property

    ''' <summary>
    ''' Recursion is allowed, so a thread already holding this lock can take it again, for example
    ''' by calling one of the lookup methods below.
    ''' </summary>
    Protected mRWLockGaugeList As New ReaderWriterLockSlim(LockRecursionPolicy.SupportsRecursion)


    ''' <summary>
    ''' Builds a new dictionary under the read lock. Callers can enumerate or change the returned
    ''' dictionary without holding the lock, while the gauge objects in it are the same instances
    ''' the tank uses.
    ''' </summary>
    Public Function getGaugeDict() As Dictionary(Of Guid, GaugeBase)
        If mRWLockGaugeList Is Nothing Then Return Nothing

        mRWLockGaugeList.EnterReadLock()
        Try
            Return mGaugeList.ToDictionary(Function(p1) p1.Key, Function(p2) p2.Value)
            '浅拷贝复制
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' SingleOrDefault returns Nothing when no gauge has the duty and throws when two or more do;
    ''' the Finally releases the read lock in both cases.
    ''' </summary>
    Public Overridable Function getGaugeByDuty(ByVal pGaugeDuty As DalnoLix.Entity.EMGaugeDuty) As GaugeBase
        If mRWLockGaugeList Is Nothing Then Return Nothing
        mRWLockGaugeList.EnterReadLock()
        Try
            Return mGaugeList.Values.SingleOrDefault(Function(p) p.mConfig.fGaugeDuty = pGaugeDuty)
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Matches on the gauge's mGID by scanning the values rather than using the dictionary key. A
    ''' duplicate GID throws, and no match returns Nothing.
    ''' </summary>
    Public Overridable Function getGaugeByGID(ByVal pGaugeGID As Guid) As GaugeBase
        If mRWLockGaugeList Is Nothing Then Return Nothing
        mRWLockGaugeList.EnterReadLock()
        Try
            Return mGaugeList.Values.SingleOrDefault(Function(p) p.mGID = pGaugeGID)
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Any stops at the first match and never throws on duplicates, so it can report true where
    ''' getGaugeByGID would throw.
    ''' </summary>
    Public Function existGauge(ByVal pGaugeGID As Guid) As Boolean
        If mRWLockGaugeList Is Nothing Then Return False
        mRWLockGaugeList.EnterReadLock()
        Try
            Return mGaugeList.Values.Any(Function(p) p.mGID = pGaugeGID)
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function


    ''' <summary>
    ''' Created with the default policy, so unlike mRWLockGaugeList it does not allow recursive
    ''' entry.
    ''' </summary>
    Public mRWLockCalculator As New ReaderWriterLockSlim

    ''' <summary>是否收到新的数据，如果没有收到新数据就不进行计算</summary>
    ''' <value></value>
    ''' <remarks>20120522增加</remarks>
    Private _ReceiveNewData As Integer = 0

    Private _TankName As String = String.Empty
    Private _TankShowName As String = String.Empty

#Region "产品配置"

#End Region


#End Region


#Region "工况统计"


    Private _tr As Double = 0.00036
    ''' <summary>
    ''' Flag for the Dispose pattern, so cleanup runs at most once.
    ''' </summary>
    Private disposedValue As Boolean = False
    Private _LastSaveTime As Date = Date.Now
#End Region

#Region "外界事物的影响"

    ''' <summary>罐停运状态，为真时将罐隐藏</summary>
    ''' <remarks>20120224增加</remarks>
    Private _Halt As Boolean = False

#End Region
#Region "颜色相关"

#End Region

End Class
