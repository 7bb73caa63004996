' Provides two product calculators that derive observed density, standard density, VCF and GSV for
' chemical products. ChemicalForVCFProductCalculator treats the tank's VCF as a fixed ratio
' between observed and standard density, and its constructor seeds a locked observed density and
' temperature. ChemicalDCFProductCalculator instead converts between the densities through DCF
' routines that take temperature, then derives VCF as observed over standard density. In both
' classes init settles the densities first, and run then multiplies GOV by the VCF held in the
' tank data to get GSV before calling calcB.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

''' <summary>
''' mVCF is fixed at construction, so every density conversion in this class uses that one ratio and
''' ignores temperature.
''' </summary>
Public Class ChemicalForVCFProductCalculator
    Inherits ProductCalculator

    '固定的VCF很大，近似标密。没有实用性。使用最外层定义的标密
    Private _refDensity As Double

    ''' <summary>
    ''' When auto conversion applies and this is not a calculator-only instance, the measured
    ''' density becomes the observed density and the standard density is derived from it through the
    ''' tank's VCF (0 when unset). Otherwise the observed density is derived from the stored
    ''' standard density. In either branch a failed conversion leaves the data untouched.
    ''' </summary>
    Public Overrides Function init() As Lorvinix.ShareModule.HandleResult
        '由VCF结合视密度计算标准密度。视密度以视温度参考
        If _tank.mConfig.fAutoConversion AndAlso Not Me.mCreateForCalculator Then
            Dim m_nMeas As TankDataStatus = _tank.mData.fMeasureDensityStatusX
            Dim tRefD As HandleInfoResult(Of Decimal) = getRefDensityByVCF(m_nMeas.mValue, If(_tank.mData.fVCF, 0D))

            If tRefD.mResult = EMHandleResult.handleOK Then

                Dim m_fRef As Decimal = tRefD.mValue

                ' The observed density is set from the measured density status and paired with the
                ' tank temperature status.
                _tank.setObsDensity(m_nMeas, _tank.mData.fTemperatureStatusX)

                _tank.mData.fRefDensityStatusX.inheritStatus(m_nMeas)

                _tank.mData.fRefDensity = m_fRef
            End If

            tRefD = Nothing
        Else
            ' The clone carries the standard-density status and receives the observed value
            ' computed next; it is then passed as the observed density with the combined status of
            ' standard density and VCF.
            Dim tRefDensityD As TankDataStatus = _tank.mData.fRefDensityStatusX.Clone
            Dim tOBS As SuccessFailResult(Of Decimal) = getObsDensityByVCF(If(_tank.mData.fRefDensity, 0D), If(_tank.mData.fVCF, 0D))


            If tOBS.mResult = EMSuccessFail.resultSuccess Then
                tRefDensityD.mValue = tOBS.mValue

                tRefDensityD.inheritStatus(_tank.mData.fRefDensityStatusX, _tank.mData.fVCFStatusX)

                _tank.setObsDensity(tRefDensityD, _tank.mData.fTemperatureStatusX)

            End If

            tOBS = Nothing
        End If

        Return MyBase.init()
    End Function

    ''' <summary>
    ''' GSV falls back to GOV when VCF is missing or zero. Otherwise GOV × VCF is rounded to the
    ''' default volume unit, e.g. GOV 100 and VCF 0.98 give 98 before rounding. GSV then inherits
    ''' GOV's status, and calcB runs afterwards.
    ''' </summary>
    Public Overrides Function run() As Lorvinix.ShareModule.HandleResult
        If _tank Is Nothing OrElse _tank.mData Is Nothing Then
            Return HandleResult.mCancelResult
        Else

            With _tank.mData
                If .fVCF Is Nothing OrElse CDbl(.fVCF) = 0 Then
                    .fGSVStatusX.setValueOnly(.fGSV, .fGOV)
                Else
                    .fGSVStatusX.setValueOnly(.fGSV, MyHub.mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass.Volume, .fGOV * .fVCF))
                End If
                .fGSVStatusX.inheritStatus(True, .fGOVStatusX)

                calcB()

                Return Lorvinix.ShareModule.HandleResult.mOKResult
            End With

        End If
    End Function

    '由于FVCF与标密一一对应的锁定属性，当视密度(又由视温度锁定了属性)变更时需要重新计算
    '返回的标密也是属性锁定的
    Public Overrides Sub calcRefDensity()
        ' Both observed density and observed temperature must be present, even though only the
        ' observed density and mVCF enter the conversion. A missing one marks the standard density
        ' as an exception and leaves its value unchanged.
        With _tank.mData

            If .fObsDensity Is Nothing Then
                .fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "视密度为空")
                Exit Sub
            End If
            If .fObsTemperature Is Nothing Then
                .fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "视温度为空")
                Exit Sub
            End If

            Dim tRefDensity As HandleInfoResult(Of Decimal) = getRefDensityByVCF(.fObsDensity, mVCF)

            If tRefDensity.mResult = EMHandleResult.handleOK Then

                .fRefDensityStatusX.setActiveAndValue(.fRefDensity, tRefDensity.mValue)

            Else
                .fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, tRefDensity.mInfo)
            End If

        End With
    End Sub

    '重载基类方法 如果标密的锁定属性不是从视密度继承过来的，需要重写此函数
    Public Overrides Function getObsDensity(pRefDenstiy As System.Nullable(Of Decimal), pObsTem As System.Nullable(Of Decimal)) As SuccessFailResult(Of Decimal)
        ' pObsTem is not used; the standard density is converted with the fixed mVCF alone.
        Dim tResult As SuccessFailResult(Of Decimal) = getObsDensityByVCF(pRefDenstiy, mVCF)

        Return tResult
    End Function

    '重载基类方法 如果标密的锁定属性不是从视密度继承过来的，需要重写此函数
    Public Overrides Function getRefDensityByObs(pObsDensity As System.Nullable(Of Decimal), pObsTem As System.Nullable(Of Decimal)) As Lorvinix.ShareModule.HandleInfoResult(Of ProductCalcRefDensityResult)
        Dim tResult As HandleInfoResult(Of Decimal) = getRefDensityByVCF(pObsDensity, mVCF)
        ' The result carries mVCF on both success and failure, so callers always see the VCF in
        ' use.
        Dim tSimpleResult As New HandleInfoResult(Of ProductCalcRefDensityResult)
        tSimpleResult.mValue = New ProductCalcRefDensityResult

        If tResult.mResult = EMHandleResult.handleOK Then
            tSimpleResult.mResult = EMHandleResult.handleOK

            tSimpleResult.mValue.mVCF = mVCF
            tSimpleResult.mValue.mRefDensity = tResult.mValue
            Return tSimpleResult
        Else
            ' On failure the observed density is returned as the standard density with a
            ' handleFail, so callers still receive a value.
            tSimpleResult.mResult = EMHandleResult.handleFail
            tSimpleResult.mInfo = tResult.mInfo & ":返回视密度值"

            tSimpleResult.mValue.mVCF = mVCF
            tSimpleResult.mValue.mRefDensity = pObsDensity
            Return tSimpleResult
        End If
    End Function


    ''' <summary>
    ''' mVCF must be set before getObsDensity is called, because that call converts through mVCF. A
    ''' missing VCF becomes 1, a missing standard density becomes 1 and a missing temperature
    ''' becomes 20.
    ''' </summary>
    Public Sub New(pTank As TankBase, pCreateForCalculator As Boolean)
        MyBase.New(pTank, pCreateForCalculator)

        mVCF = If(pTank.mData.fVCF, 1D)

        '视密度和视温度为了锁属性，使用固定值
        _refDensity = CDbl(If(pTank.mData.fRefDensity, 1D))
        Dim tVCFDensityD As SuccessFailResult(Of Decimal) = getObsDensity(CDec(_refDensity), If(pTank.mData.fTemperature, 20D))
        If tVCFDensityD.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then

            ' On success the observed density is set and marked as VCF-derived. The observed
            ' temperature below is set whatever the outcome.
            pTank.mData.fObsDensityStatusX.setActiveAndValue(pTank.mData.fObsDensity, tVCFDensityD.mValue)
            pTank.mData.fObsDensityStatusX.setCommonStatusAndMessage("VCF计算视密度")
        Else
            pTank.mData.fObsDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, tVCFDensityD.mInfo)
        End If


        pTank.mData.fObsTemperatureStatusX.setActiveAndValue(pTank.mData.fObsTemperature, If(pTank.mData.fTemperature, 20D))

        tVCFDensityD = Nothing
    End Sub
End Class

''' <summary>
''' Converts between densities through the base class DCF routines with temperature, and derives VCF
''' as observed over standard density.
''' </summary>
Public Class ChemicalDCFProductCalculator
    Inherits ProductCalculator
    ''' <summary>
    ''' With no tank or data this returns the cancel result and touches nothing. An exception while
    ''' deriving the observed density returns the fail result before the VCF step is reached.
    ''' </summary>
    Public Overrides Function init() As Lorvinix.ShareModule.HandleResult
        If _tank Is Nothing OrElse _tank.mData Is Nothing Then
            Return Lorvinix.ShareModule.HandleResult.mCancelResult
        Else

            '通过实测计算视密度
            If _tank.mConfig.fAutoConversion And Not Me.mCreateForCalculator Then
                Dim m_nMeas As TankDataStatus = _tank.mData.fMeasureDensityStatusX
                Dim tRefD As SuccessFailResult(Of Decimal) = getRefDensityByDCF(m_nMeas.mValue, _tank.mData.fTemperature)

                If tRefD.mResult = EMSuccessFail.resultSuccess Then

                    Dim m_fRef As Decimal = tRefD.mValue

                    _tank.setObsDensity(m_nMeas, _tank.mData.fTemperatureStatusX)

                    _tank.mData.fRefDensityStatusX.inheritStatus(m_nMeas)

                    _tank.mData.fRefDensity = m_fRef
                Else
                    _tank.mData.fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, tRefD.mInfo)
                End If

                tRefD = Nothing

            Else '由视密度、视温度计算标密

                Try
                    ' Standard density and temperature are both required. The standard density is
                    ' checked first, which decides the message when both are missing.
                    If _tank.mData.fRefDensity IsNot Nothing AndAlso _tank.mData.fTemperature IsNot Nothing Then

                        Dim tObjD As SuccessFailResult(Of Decimal) = getObsDensityByDCF(_tank.mData.fRefDensity, _tank.mData.fTemperature)


                        If tObjD.mResult = EMSuccessFail.resultSuccess Then
                            Dim m_fVObs As Decimal = tObjD.mValue


                            ' New statuses are built with common status, so the derived observed
                            ' density and its temperature do not take on the statuses of their
                            ' sources.
                            Dim tVD As New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "DCF计算视密度", m_fVObs, 0)

                            Dim tVT As New TankDataStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, "", _tank.mData.fTemperature, 0)

                            _tank.setObsDensity(tVD, tVT)

                        Else
                            _tank.mData.fObsDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, tObjD.mInfo)
                        End If

                        tObjD = Nothing

                    ElseIf _tank.mData.fRefDensity Is Nothing Then

                        _tank.mData.fObsDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无标准密度值无法计算视密度")

                    ElseIf _tank.mData.fTemperature Is Nothing Then

                        _tank.mData.fObsDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无视温度值无法计算视密度")

                    End If
                Catch ex As Exception
                    _tank.mData.fObsDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, ex.Message)

                    MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "ChemicalDCFProductCalculator.init.obsDensity", "ChemicalDCFProductCalculator.init.obsDensity")

                    Return Lorvinix.ShareModule.HandleResult.mFailResult
                End Try
            End If

            ' VCF is recomputed whenever a standard density exists, even if the observed-density
            ' step failed. A failed getVCF stores 1 with an exception status.
            If _tank.mData.fRefDensity IsNot Nothing Then  '由标密、视密度、VCF

                Dim tVCFD As SuccessFailResult(Of Decimal) = getVCF(_tank.mData.fRefDensity, _tank.mData.fObsDensity)
                If tVCFD.mResult = EMSuccessFail.resultSuccess Then
                    _VCF = tVCFD.mValue
                    _tank.mData.fVCFStatusX.removeNoneffectiveStatus(False)
                    _tank.mData.fVCFStatusX.setValueOnly(_tank.mData.fVCF, _VCF)
                Else
                    _VCF = 1

                    _tank.mData.fVCFStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, tVCFD.mInfo)

                    _tank.mData.fVCFStatusX.setValueOnly(_tank.mData.fVCF, _VCF)
                End If

                tVCFD = Nothing
            End If

            Return Lorvinix.ShareModule.HandleResult.mOKResult
        End If


    End Function
    ''' <summary>
    ''' Uses the same GSV rule as the VCF calculator: GOV is copied when VCF is missing or zero,
    ''' otherwise GOV × VCF is rounded to the volume unit. GOV's status and calcB follow.
    ''' </summary>
    Public Overrides Function run() As Lorvinix.ShareModule.HandleResult
        If _tank Is Nothing OrElse _tank.mData Is Nothing Then
            Return HandleResult.mCancelResult
        Else

            With _tank.mData
                If .fVCF Is Nothing OrElse CDbl(.fVCF) = 0 Then
                    .fGSVStatusX.setValueOnly(.fGSV, .fGOV)
                Else
                    .fGSVStatusX.setValueOnly(.fGSV, MyHub.mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass.Volume, .fGOV * .fVCF))
                End If
                .fGSVStatusX.inheritStatus(True, .fGOVStatusX)

                calcB()

                Return Lorvinix.ShareModule.HandleResult.mOKResult
            End With

        End If
    End Function

    Public Overrides Sub calcRefDensity()
        ' The standard density is converted from the observed density at the observed temperature
        ' through DCF. Missing inputs or a failed conversion mark it as an exception instead.
        With _tank.mData

            If .fObsDensity Is Nothing Then
                .fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "视密度为空")
                Exit Sub
            End If
            If .fObsTemperature Is Nothing Then
                .fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "视温度为空")
                Exit Sub
            End If

            Dim tRefD As SuccessFailResult(Of Decimal) = getRefDensityByDCF(.fObsDensity, .fObsTemperature)


            If tRefD.mResult = EMSuccessFail.resultSuccess Then
                Dim m_fRef As Double = tRefD.mValue

                _tank.mData.fRefDensityStatusX.setActiveAndValue(_tank.mData.fRefDensity, m_fRef)
            Else

                _tank.mData.fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, tRefD.mInfo)


            End If

            tRefD = Nothing

        End With
    End Sub


    ''' <summary>
    ''' VCF is the plain ratio of observed to standard density, e.g. 790 ÷ 800 = 0.9875. The
    ''' standard density must be present and above zero, and mDCF must be above zero even though it
    ''' does not enter the ratio. Each failure is traced and returned as a fail result.
    ''' </summary>
    Protected Function getVCF(pRefDensity As System.Nullable(Of Decimal), pObjDensity As System.Nullable(Of Decimal)) As SuccessFailResult(Of Decimal)

        Dim m_fDCF As Decimal = mDCF

        Dim m_fRef As System.Nullable(Of Double) = pRefDensity

        If m_fRef Is Nothing OrElse m_fRef <= 0 Then
            Dim tRF As SuccessFailResult(Of Decimal) = SuccessFailResult(Of Decimal).createFailResult("没有提供标准密度")

            MyHub.mBase.mDebugLog.writerTrace(tRF.mInfo, "ChemicalProductCalculator")

            Return tRF.getSelf
        End If

        If CDbl(m_fDCF) <= 0 Then
            Dim tRF As SuccessFailResult(Of Decimal) = SuccessFailResult(Of Decimal).createFailResult("没有提供DCF")

            MyHub.mBase.mDebugLog.writerTrace(tRF.mInfo, "ChemicalProductCalculator")

            Return tRF.getSelf
        End If


        '计算VCF，生成的Property是锁定的
        Try
            ' A missing observed density makes .Value throw, and the Catch turns that into a fail
            ' result; the standard density was already checked above.
            Dim fVCF As Decimal = pObjDensity.Value / pRefDensity.Value

            If Not NumericHelper.isNumeric(fVCF, False) Then
                Return SuccessFailResult(Of Decimal).createFailResult("异常的标密或视密")
            End If

            Return SuccessFailResult(Of Decimal).createSuccessResult(fVCF)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "ChemicalDCFProductCalculator.init.VCF", "ChemicalDCFProductCalculator.init.VCF")

            Return SuccessFailResult(Of Decimal).createFailResult("计算VCF出错：" & ex.Message)

        End Try

    End Function

    Public Sub New(pTank As TankBase, pCreateForCalculator As Boolean)
        MyBase.New(pTank, pCreateForCalculator)
        ' mDCF is only assigned when the tank data has a DCF, scaled by 1000, e.g. 0.0008 becomes
        ' 0.8. Without it getVCF fails while mDCF stays at zero or below.
        If (pTank.mData.fDCF.HasValue) Then
            mDCF = pTank.mData.fDCF.Value * 1000
        End If
    End Sub
End Class
