''' <summary>
''' Extends TankCalculator for tanks with a floating tray or roof. init copies five config values
''' into scaled fields and then runs the base init, and those fields drive two corrections. After
''' the base table lookup fills fTOV, calcTOVByTable flags levels inside the not-measured band and,
''' unless fFloatTrayCalcByWeight is set, subtracts the tray's displaced volume. When that flag is
''' set, correctMass instead subtracts the tray weight from fWeightInAir and fTotalWeight, so the
''' two corrections never both apply. Both split the level into three bands: zero at or below
''' m_fSupportHt, a linear share between m_fSupportHt and m_fTakeofHt, and the full amount above
''' m_fTakeofHt.
''' </summary>
Public Class FloatTrayTankCalculator
    Inherits TankCalculator

#Region "构造函数"
    Public Sub New(ByVal pTank As TankBase, ByVal pCreateForCalculator As Boolean)
        MyBase.New(pTank, pCreateForCalculator)
    End Sub

    Public Overrides Function init() As Lorvinix.ShareModule.HandleResult
        Try
            ' The weight is divided by 1000 and the four heights multiplied by 1000, so a config
            ' height of 2.5 becomes 2500 before it is compared directly with fLevel.
            With Me.mTank.mConfig
                m_fRoofWeight = .fFuDingWeight / 1000.0
                m_fSupportHt = .fFuDingZhiChengHeight * 1000.0
                m_fTakeofHt = .fFuDingBeginHeight * 1000.0
                m_fNoGoZone1H = .fNotMeasure1H * 1000.0
                m_fNoGoZone1L = .fNotMeasure1L * 1000.0
            End With
        Catch ex As Exception
            ' Any exception while reading the config zeroes all five fields, so both tray
            ' corrections compute zero. The base init below still runs.
            m_fRoofWeight = 0
            m_fSupportHt = 0
            m_fTakeofHt = 0
            m_fNoGoZone1H = 0
            m_fNoGoZone1L = 0
            MyHub.mBase.mDebugLog.writerTrace("mRWLockBaseTank锁超时，无法读取浮顶罐参数。", "System")
        End Try

        Return MyBase.init()
    End Function
#End Region

#Region "参数"
    Private m_fRoofWeight As Decimal
    Private m_fSupportHt As Decimal
    Private m_fTakeofHt As Decimal
    Private m_fNoGoZone1H As Decimal
    Private m_fNoGoZone1L As Decimal
#End Region

#Region "体积计算"
    Protected Overrides Sub calcTOV()
        '6.15采用查表法计算容积。方便简洁，统一，可获取非低液位计量区域的容积。
        Me.calcTOVByTable()
    End Sub

    Protected Overrides Sub calcTOVByTable()
        MyBase.calcTOVByTable()

        ' Without a level, fTOV keeps the base table result, with no band check and no tray
        ' subtraction.
        If Me.mTank.mData.fLevel Is Nothing Then Return

        '不计量段状态 by 7.18----- 上阀漂死，液位报警，会触发高液位报警后转化为100%液位，并且报设定最大液位异常
        Dim xLevel As Double = mTank.mData.fLevel.Value
        ' Both bounds are exclusive: with bounds 1000 and 1500, a level of 1200 marks fTOV out of
        ' range but 1000 or 1500 does not. Only the status changes, not the value.
        If xLevel < m_fNoGoZone1H AndAlso xLevel > m_fNoGoZone1L Then
            Me.mTank.mData.fTOVStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.outRange, My.Resources.sNotMeasureZone)
        End If

        '不按容积计算浮舱容积
        If Not Me.mTank.mConfig.fFloatTrayCalcByWeight Then
            Me.calcFloatTrayVolume(Me.mTank.mData.fLevel.Value)
            ' An early exit in calcFloatTrayVolume leaves fFloatTrayVolume as Nothing, so
            ' GetValueOrDefault(0) subtracts nothing.
            Me.mTank.mData.fTOV = Me.mTank.mData.fTOV - mTank.mData.fFloatTrayVolume.GetValueOrDefault(0)
        End If
    End Sub

    Private Sub calcFloatTrayVolume(ByVal pLevel As Decimal)
        With Me.mTank.mData
            ' Cleared first so every early exit below leaves no stale volume from an earlier
            ' cycle.
            .fFloatTrayVolume = Nothing

            Dim rDensity As Decimal
            If .fRefDensity Is Nothing _
                Then .fFloatTrayVolumeStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无标准密度,无法计算") : Exit Sub _
                Else rDensity = .fRefDensity.Value

            Dim fFKverifyData As Decimal
            If .fVCF Is Nothing Then .fFloatTrayVolumeStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无VCF值,无法计算") : Exit Sub _
                Else fFKverifyData = .fVCF.Value

            ' A density equal to AIRDENSITY would make the divisor zero, and a VCF of zero or
            ' below would zero it or flip its sign, so both stop the calculation.
            If Not (.fRefDensity IsNot Nothing AndAlso .fRefDensity.Value <> AIRDENSITY AndAlso fFKverifyData > 0) Then
                .fFloatTrayVolumeStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.outRange, "密度或VCF数据,异常,无法计算")
                Exit Sub
            End If

            '根据相关资料中 起浮 状态的定义，不同的起浮状态代表着不同的计算公式和不同的技术要求，
            '采用液位值与对应阶段起浮高度进行比较的方法对起浮状态进行判断，判断后，根据相关资料上的
            '公式，计算结果，将和否起浮的情况报写入“浮船状态”，并分别记录为以下变量。
            If pLevel > Me.m_fTakeofHt Then
                ' Example: m_fRoofWeight 50, density minus AIRDENSITY 0.8 and VCF 1 give 50 * 1000
                ' / 0.8 = 62500.
                .fFloatTrayVolumeStatusX.setValueOnly(.fFloatTrayVolume, m_fRoofWeight * 1000 / ((rDensity - AIRDENSITY) * fFKverifyData))
                .fFloatTrayVolumeStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "大于起浮高度")
            ElseIf pLevel < Me.m_fTakeofHt AndAlso pLevel > Me.m_fSupportHt Then
                ' With support 1000, takeoff 2000 and level 1500 the factor is 0.5, so 62500
                ' becomes 31250. Both comparisons are strict, so this band is empty when the two
                ' heights are equal and the divisor is never zero.
                .fFloatTrayVolumeStatusX.setValueOnly(.fFloatTrayVolume, (m_fRoofWeight * 1000 / ((rDensity - AIRDENSITY) * fFKverifyData)) * ((pLevel - Me.m_fSupportHt) / (m_fTakeofHt - m_fSupportHt)))
                .fFloatTrayVolumeStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.outRange, "不计量段,半浮起")
            Else
                ' Reached at or below the support height, and also when the level equals
                ' m_fTakeofHt exactly.
                .fFloatTrayVolumeStatusX.setValueOnly(.fFloatTrayVolume, 0D)
                .fFloatTrayVolumeStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "支撑高度以下，不计算浮顶")
            End If
        End With
    End Sub
#End Region

#Region "净质量"
    Protected Overrides Sub correctMass()
        If Me.mTank Is Nothing OrElse mTank.mData Is Nothing Then Exit Sub
        If mTank.mData.fTotalWeight Is Nothing _
                OrElse mTank.mData.fWeightInAir Is Nothing Then Exit Sub

        ' A level that is missing makes calcFloatTrayMass fail, and both masses stay as the base
        ' class produced them.
        If Not calcFloatTrayMass(mTank.mData.fTotalWeight.Value).isTrue Then Exit Sub
        ' The result is clamped at zero, so a mass of 30 minus a tray weight of 50 gives 0, not
        ' -20.
        mTank.mData.fWeightInAir = Math.Max(0, mTank.mData.fWeightInAir.Value - mTank.mData.fFloatTrayWeight.GetValueOrDefault(0))
        mTank.mData.fTotalWeight = Math.Max(0, mTank.mData.fTotalWeight.Value - mTank.mData.fFloatTrayWeight.GetValueOrDefault(0))
    End Sub

    Private Function calcFloatTrayMass(ByVal pMass As Decimal) As Lorvinix.ShareModule.SuccessFailResult
        If mTank.mData.fLevel Is Nothing Then
            mTank.mData.fFloatTrayMassStatusX.setValueOnly(mTank.mData.fFloatTrayWeight, 0D)
            mTank.mData.fFloatTrayMassStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无液位数据")
            Return Lorvinix.ShareModule.SuccessFailResult.mFailResult
        End If

        Dim pLevel As Decimal = mTank.mData.fLevel
        If mTank.mConfig.fFloatTrayCalcByWeight = True Then
            If pLevel > m_fTakeofHt Then
                mTank.mData.fFloatTrayMassStatusX.setValueOnly(mTank.mData.fFloatTrayWeight, m_fRoofWeight)
                mTank.mData.fFloatTrayMassStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "起浮高度")
            ElseIf pLevel < m_fTakeofHt AndAlso pLevel > m_fSupportHt Then
                ' These are the same bands as the volume path, applied to m_fRoofWeight directly:
                ' support 1000, takeoff 2000 and level 1250 give a quarter of the roof weight.
                mTank.mData.fFloatTrayMassStatusX.setValueOnly(mTank.mData.fFloatTrayWeight, m_fRoofWeight * (((pLevel - m_fSupportHt) / (m_fTakeofHt - m_fSupportHt))))
                mTank.mData.fFloatTrayMassStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "半起浮高度")
            Else
                mTank.mData.fFloatTrayMassStatusX.setValueOnly(mTank.mData.fFloatTrayWeight, 0D)
                mTank.mData.fFloatTrayMassStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "不计量高度")
            End If
            Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
        Else
            ' In volume mode the tray is already taken out of fTOV, so its weight is reported as
            ' 0.
            mTank.mData.fFloatTrayMassStatusX.setValueOnly(mTank.mData.fFloatTrayWeight, 0)
            mTank.mData.fFloatTrayMassStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "不按质量计算")
            Return Lorvinix.ShareModule.SuccessFailResult.mDoNothingResult
        End If
    End Function
#End Region

End Class
