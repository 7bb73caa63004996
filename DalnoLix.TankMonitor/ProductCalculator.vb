' Computes a tank's product quantities from the tank's shared data record. It converts densities
' between observed and reference values with a VCF factor or a linear DCF temperature correction.
' run passes GOV to GSV and calls calc, which writes each result and its status back into the
' tank's mData in a fixed order: impurity volume, NSV, vapour, TGSV, mass in vacuum, mass in air,
' impurity weight, molar vapour weight, then mass correction. calcB is an alternative chain that
' uses the observed density, GOV and the tank's impurity rate. Overridable hooks let subclasses
' supply product-specific steps, and Dispose drops the tank so that later run calls return cancel.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

''' <summary>
'''  密度和温度计算器
''' </summary>
''' <remarks></remarks>
Public Class ProductCalculator
    Implements IDisposable

    ''' <summary>
    ''' Bounds for density inputs, which fail outside them, and for DCF results, which are clamped
    ''' to them instead of failing.
    ''' </summary>
    Public Const cMaxDensity As Decimal = 2000
    Public Const cMinDensity As Decimal = 200
    ''' <summary>
    ''' Holds the same 101.325 that calcVapour writes as a literal, both for the pressure ratio and
    ''' for the vacuum vapour mass.
    ''' </summary>
    Public Const fRefPressure As Decimal = 101.325D

    Public mCreateForCalculator As Boolean '是否用于计算模块
    Protected _tank As TankBase
    Protected _RefTem As Decimal = 20
    Public Property mRefTem() As Decimal
        Get
            Return _RefTem
        End Get
        Set(pvalue As Decimal)
            _RefTem = pvalue
        End Set
    End Property

    ''' <summary>
    ''' Used by getRefDensityByDCF and by the two-argument getObsDensityByDCF; left at its default
    ''' of 0, both return the input density unchanged apart from rounding.
    ''' </summary>
    Protected _DCF As Decimal
    Public Overridable Property mDCF() As Decimal
        Get
            Return _DCF
        End Get
        Set(pvalue As Decimal)
            _DCF = pvalue
        End Set
    End Property

    Protected _VCF As Decimal?
    Public Overridable Property mVCF() As Decimal?
        Get
            Return _VCF
        End Get
        Set(pvalue As Decimal?)
            _VCF = pvalue
        End Set
    End Property


    ''' <summary>
    ''' The getter rounds to 6 places, so a stored 0.00361234567 reads back as 0.003612.
    ''' </summary>
    Protected _Tr As Double = 0.0036
    Public Property Tr() As Double
        Get
            Return Math.Round(_Tr, 6)
        End Get
        Set(pvalue As Double)
            _Tr = pvalue
        End Set
    End Property


    ''' <summary>
    ''' The value is kept as a Double behind a Decimal property, so every get and set converts it;
    ''' calcVapour divides by it and treats 0 as no conversion.
    ''' </summary>
    Private _LiqVolRatio As Double
    Public Property mLiqVolRatio() As Decimal
        Get
            Return _LiqVolRatio
        End Get
        Set(pvalue As Decimal)
            _LiqVolRatio = pvalue
        End Set
    End Property

    Protected myeOilClass As DalnoLix.ShareModule.EnumProductClass = DalnoLix.ShareModule.EnumProductClass.甲
    Public Property mProductClass() As DalnoLix.ShareModule.EnumProductClass
        Get
            Return myeOilClass
        End Get
        Set(pvalue As DalnoLix.ShareModule.EnumProductClass)
            myeOilClass = pvalue
        End Set
    End Property

    Public mProductConfig As DalnoLix.Entity.ProductEntity

    Public Sub New(ByVal pTank As TankBase, ByVal pCreateForCalculator As Boolean)
        _tank = pTank
        mCreateForCalculator = pCreateForCalculator
        ' Each setting is copied once from the tank here; later changes on the tank are not seen
        ' until a new calculator is built.
        Tr = pTank.mTR
        ' A tank record with no reference temperature gets 20.
        mRefTem = pTank.mData.fTref.GetValueOrDefault(20)
        mLiqVolRatio = pTank.mLiqVolRatio
        mProductConfig = pTank.mProduct
        If mProductConfig IsNot Nothing Then
            mProductClass = mProductConfig.mProductClass
        Else
            ' With no product, mProductConfig stays Nothing, so calcVapour stops with a status
            ' message and addVapourWeight does nothing.
            mProductClass = DalnoLix.ShareModule.EnumProductClass.未知
        End If
    End Sub


    ''' <summary>
    ''' 取产品密度,仓位中记录10301或者手工记录的都不进行计算
    ''' </summary>
    ''' <param name="pRefDenstiy"></param>
    ''' <param name="pObsTem"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function getObsDensity(ByVal pRefDenstiy As Decimal?, ByVal pObsTem As Decimal?) As SuccessFailResult(Of Decimal)

        ' Both arguments are ignored: the base class only returns the observed density already
        ' stored in the tank data, and fails when there is none.
        If _tank.mData.fObsDensity.HasValue Then
            Return SuccessFailResult(Of Decimal).createSuccessResult(_tank.mData.fObsDensity.Value)
        Else
            Return SuccessFailResult(Of Decimal).createFailResult("无视密度值")
        End If

    End Function


    Public Overridable Function getRefDensityByObs(ByVal pObsDensity As Decimal?, ByVal pObsTem As Decimal?) As HandleInfoResult(Of ProductCalcRefDensityResult)
        Dim result As New HandleInfoResult(Of ProductCalcRefDensityResult)
        result.mValue = New ProductCalcRefDensityResult()
        With result.mValue
            ' The base returns the observed density unchanged as the reference density with VCF 1;
            ' overriding classes do the real conversion.
            .mRefDensity = pObsDensity
            .mVCF = 1
        End With

        Return result
    End Function

    ''' <summary>
    ''' 根据VCF从视密度获取标准密度
    ''' </summary>
    ''' <param name="pRefDenstiy"></param>
    ''' <param name="pVCF"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getObsDensityByVCF(ByVal pRefDenstiy As Decimal?, ByVal pVCF As Decimal?) As SuccessFailResult(Of Decimal)
        If Not pRefDenstiy.HasValue Then Return SuccessFailResult(Of Decimal).createFailResult("提供的标准密度值无效")
        ' The VCF must be positive; the checks reject a missing or non-positive factor before the
        ' range checks.
        If pVCF Is Nothing OrElse Not pVCF.HasValue OrElse pVCF.Value <= 0.0 Then Return SuccessFailResult(Of Decimal).createFailResult("提供的VCF无效")
        If pRefDenstiy < cMinDensity Then Return SuccessFailResult(Of Decimal).createFailResult("标准密度值小于合理范围")
        If pRefDenstiy > cMaxDensity Then Return SuccessFailResult(Of Decimal).createFailResult("标准密度值大于合理范围")

        ' Reference times VCF, rounded to 1 place, e.g. 850 × 0.99 = 841.5.
        Return SuccessFailResult(Of Decimal).createSuccessResult(Math.Round(pRefDenstiy.Value * pVCF.Value, 1))

    End Function

    Public Function getRefDensityByVCF(ByVal pObsDensity As Decimal?, ByVal pVCF As Decimal?) As HandleInfoResult(Of Decimal)
        If Not pObsDensity.HasValue Then Return New HandleInfoResult(Of Decimal)(EMHandleResult.handleFail, "提供的视密度值无效")
        If pVCF Is Nothing OrElse Not pVCF.HasValue OrElse pVCF.Value <= 0.0 Then Return New HandleInfoResult(Of Decimal)(EMHandleResult.handleFail, "提供的VCF无效")
        If pObsDensity < cMinDensity Then Return New HandleInfoResult(Of Decimal)(EMHandleResult.handleFail, "视密度值小于合理范围")
        If pObsDensity > cMaxDensity Then Return New HandleInfoResult(Of Decimal)(EMHandleResult.handleFail, "视密度值大于合理范围")

        ' Inverse of getObsDensityByVCF: 841.5 / 0.99 = 850.0. The positive-VCF check above keeps
        ' this from dividing by zero.
        Return New HandleInfoResult(Of Decimal)(EMHandleResult.handleOK, Math.Round((pObsDensity.Value / pVCF.Value), 1))

    End Function

    Public Function getObsDensityByDCF(ByVal pRefDensity As Decimal?, ByVal pObsTem As Decimal?) As SuccessFailResult(Of Decimal)
        ' Uses the instance DCF; the protected overload below also accepts a DCF explicitly and
        ' rejects a missing one.
        Return getObsDensityByDCF(pRefDensity, mDCF, pObsTem)
    End Function
    ''' <summary>
    ''' 根据视温度,视密度,DCF,标准温度获取标准密度
    ''' </summary>
    ''' <param name="pObsDensity"></param>
    ''' <param name="pObsTem"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getRefDensityByDCF(ByVal pObsDensity As Decimal?, ByVal pObsTem As Decimal?) As SuccessFailResult(Of Decimal)

        If Not pObsDensity.HasValue Then
            Return SuccessFailResult(Of Decimal).createFailResult("提供的视密度值无效")
        End If
        If Not pObsTem.HasValue Then
            Return SuccessFailResult(Of Decimal).createFailResult("提供的视温度无效")
        End If

        If pObsDensity < cMinDensity Then Return SuccessFailResult(Of Decimal).createFailResult("视密度值小于合理范围")
        If pObsDensity > cMaxDensity Then Return SuccessFailResult(Of Decimal).createFailResult("视密度值大于合理范围")

        ' Inverse of getObsDensityByDCF: an observed 843 at 30 degrees with DCF 0.7 and a
        ' reference temperature of 20 gives 843 + 0.7 × 10 = 850.0.
        Dim obs As Decimal = Math.Round(pObsDensity.Value + mDCF * (pObsTem.Value - Me._RefTem), 1)
        ' Unlike the input checks above, a result outside 200 to 2000 is clamped to the bound
        ' rather than reported as a failure.
        If obs < cMinDensity Then obs = cMinDensity
        If obs > cMaxDensity Then obs = cMaxDensity

        Return SuccessFailResult(Of Decimal).createSuccessResult(obs)

    End Function


    Protected Function getObsDensityByDCF(ByVal pRefDensity As Decimal?, ByVal pDCF As Decimal?, ByVal pObsTem As Decimal?) As SuccessFailResult(Of Decimal)

        If Not pRefDensity.HasValue Then
            Return SuccessFailResult(Of Decimal).createFailResult("提供的标准密度值无效")
        End If

        If Not pObsTem.HasValue Then
            Return SuccessFailResult(Of Decimal).createFailResult("提供的视温度无效")
        End If

        If Not pDCF.HasValue Then
            Return SuccessFailResult(Of Decimal).createFailResult("提供的DCF值无效")
        End If

        If pRefDensity < cMinDensity Then Return SuccessFailResult(Of Decimal).createFailResult("标准密度值小于合理范围")
        If pRefDensity > cMaxDensity Then Return SuccessFailResult(Of Decimal).createFailResult("标准密度值大于合理范围")

        ' Moves the reference density to the observed temperature: 850 − 0.7 × (30 − 20) = 843.0,
        ' rounded to 1 place and then clamped like the inverse.
        Dim obs As Decimal = Math.Round(pRefDensity.Value - pDCF.Value * (pObsTem.Value - Me.mRefTem), 1)
        If obs < cMinDensity Then obs = cMinDensity
        If obs > cMaxDensity Then obs = cMaxDensity

        Return SuccessFailResult(Of Decimal).createSuccessResult(obs)

    End Function

    ''' <summary>
    ''' 加载资源,初始化
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Function init() As HandleResult
        ' The base has nothing to load and always reports OK.
        Return HandleResult.mOKResult
    End Function

    Public Overridable Sub calcRefDensity()
    End Sub

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' A second call changes nothing. After the first call _tank is Nothing, so run returns its
        ' cancel result.
        If Not Me.disposedValue Then
            Me.mHalt = True
            Me._tank = Nothing
        End If
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#Region "计算"

    ''' <summary>
    ''' 根据实测液位计算,定点不含水计算
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Function calc() As SuccessFailResult

        ' Every step below reads and writes this same tank data object, so each step relies on
        ' fields set by the steps before it.
        Dim data As TankData = _tank.mData
        Try
            '计算油量

            '计算杂质
            If _tank.mConfig.mInnerExtend.mCalcImpurityByWeight Then
                'B罐的情况，添加总质量计算后，使用B罐的计算方法
                data.mInnerExtend.mImpurityVolume = Nothing
            Else
                '计算杂质（计算杂质扣除体积）
                data.mInnerExtend.mImpurityVolume = (data.fGSV.GetValueOrDefault(0)) * (data.fMoistrue / 100)
            End If

            '取得杂质扣除后的油量：
            data.fNSV = data.fGSV.GetValueOrDefault(0) - data.mInnerExtend.mImpurityVolume.GetValueOrDefault(0)

            '设置NSV的状态和GSV一样，避免后续检查是再修改了
            data.fNSVStatusX.inheritStatus(True, data.fGSVStatusX)

            '计算气相体积
            calcVapour(data.fGOV.GetValueOrDefault(0))

            ' In the molar vapour method the vapour-to-liquid volume stays Nothing, so TGSV equals
            ' NSV and the vapour enters only through addVapourWeight, which keeps it from being
            ' counted twice.
            data.fTGSV = data.fNSV.GetValueOrDefault(0) + data.fVapourToLiquidVolume.GetValueOrDefault(0)

            data.fTGSVStatusX.inheritStatus(True, data.fNSVStatusX)

            '计算总质量
            calcTotalMass()

            '计算空气质量
            calcAirMass()

            '计算含杂质质量
            Dim rSuccResult As SuccessFailResult = calcImpurityWeight()
            ' A failed step returns at once, so the later weight steps and mass correction are
            ' skipped and keep their earlier values.
            If rSuccResult.mResult = EMSuccessFail.resultFail Then '是否在质量改正与含杂分离EMHandleResult
                Return rSuccResult.getSelf
            End If
            rSuccResult = Nothing

            '另一种计算气相质量的方式
            rSuccResult = addVapourWeight()
            If rSuccResult.mResult = EMSuccessFail.resultFail Then '是否在质量改正与含杂分离EMHandleResult
                Return rSuccResult.getSelf
            End If
            rSuccResult = Nothing


            '计算质量修正
            calcMassCorrection()

            ' Any exception in the chain is logged and turned into a failure result instead of
            ' propagating.
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerDebugError(Me, ex, "计算过程跳出")
            Return SuccessFailResult.createFailResult(ex)
        End Try

    End Function
    ''' <summary>
    ''' 计算B罐
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable Function calcB() As SuccessFailResult
        ' The B method deducts a fixed impurity percentage from GSV, e.g. GSV 1000 with rate 2
        ' gives NSV 980, and records that rate as a manually entered moisture.
        Dim data As TankData = _tank.mData

        '扣除水分
        data.fNSV = data.fGSV * ((100 - _tank.mImpurityRate) / 100)
        data.fMoistrue = _tank.mImpurityRate
        data.fMoistrueStatusX.setStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue, "")
        '设置NSV状态
        data.fNSVStatusX.inheritStatus(True, data.fGSVStatusX)

        ' Called after NSV so that TGSV can add the vapour-to-liquid volume; the masses below then
        ' use GOV and the observed density instead of TGSV.
        calcVapour(data.fGOV.GetValueOrDefault(0))

        data.fTGSV = data.fNSV + data.fVapourToLiquidVolume.GetValueOrDefault(0)

        data.fTGSVStatusX.inheritStatus(True, data.fNSVStatusX)

        '计算总质量
        calcTotalMassB()

        '计算空气中
        calcAirMassB()

        Dim rSuccResult As SuccessFailResult = calcImpurityWeight()
        If rSuccResult.mResult = EMSuccessFail.resultFail Then '是否在质量改正与含杂分离EMHandleResult
            Return rSuccResult.getSelf
        End If
        rSuccResult = Nothing
        '另一种计算气相质量的方式
        rSuccResult = addVapourWeight()
        If rSuccResult.mResult = EMSuccessFail.resultFail Then '是否在质量改正与含杂分离EMHandleResult
            Return rSuccResult.getSelf
        End If
        rSuccResult = Nothing
        '计算质量修正
        calcMassCorrectionB()

        data = Nothing
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' 用摩尔质量法时,把气相质量加到总质量和空气中质量
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function addVapourWeight() As SuccessFailResult
        ' Without a product or with the molar method switched off, the vapour masses are left out
        ' here; the volume method has already included them through TGSV.
        If mProductConfig Is Nothing Then
            Return SuccessFailResult.mDoNothingResult
        ElseIf mProductConfig.fUseMolCalcVapour Then
            Dim data As TankData = _tank.mData
            ' Missing values count as 0, so if the total weight could not be computed, the result
            ' becomes the vapour mass alone.
            data.fTotalWeight = data.fTotalWeight.GetValueOrDefault(0) + data.fVapourMass.GetValueOrDefault(0)
            data.fWeightInAir = data.fWeightInAir.GetValueOrDefault(0) + data.fVapourMassInAir.GetValueOrDefault(0)
            data.fTotalWeightStatusX.inheritStatus(data.fVapourMassStatusX)
            data.fWeightInAirStatusX.inheritStatus(data.fVapourMassInAirStatusX)
            data = Nothing
            Return SuccessFailResult.mSuccessResult
        Else
            Return SuccessFailResult.mDoNothingResult
        End If
    End Function

    Protected Overridable Sub calcTotalMass() ''计算总质量
        Dim data As TankData = _tank.mData


        ' The weight is cleared first, so an early return below leaves no earlier value, only the
        ' status message.
        data.fTotalWeight = Nothing

        If data.fTGSV Is Nothing Then
            data.fTotalWeightStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有总体积,无法计算")
            Return
        End If
        If data.fRefDensity Is Nothing Then
            data.fTotalWeightStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有标准密度,无法计算")
            Return
        End If
        If Not NumericHelper.isNumeric(_tank.mData.fRefDensity, False) Then
            data.fTotalWeightStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "标准密度值无效,无法计算")
            Return
        End If
        If _tank.mData.fRefDensity <= 0.0 Then
            data.fTotalWeightStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "标准密度值小于等于0.0,无法计算")
            Return
        End If

        ' TGSV times reference density over 1000, rounded to 3 places, e.g. 995 × 850 / 1000 =
        ' 845.750.
        data.fTotalWeight = Math.Round(_tank.mData.fTGSV.Value * _tank.mData.fRefDensity.Value / 1000, 3)

        ' The weight's status is taken from the TGSV and reference density statuses, so a doubtful
        ' input shows in the result.
        data.fTotalWeightStatusX.inheritStatus(True, _tank.mData.fTGSVStatusX, _tank.mData.fRefDensityStatusX)
        data = Nothing
    End Sub
    Protected Overridable Sub calcAirMass()
        ' 标准密度为0或者没标准密度
        _tank.mData.fWeightInAir = Nothing

        If _tank.mData.fTGSV Is Nothing Then
            _tank.mData.fWeightInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有总体积")
            Return
        End If
        If _tank.mData.fRefDensity Is Nothing Then
            _tank.mData.fWeightInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有标准密度")
            Return
        End If
        If Not NumericHelper.isNumeric(_tank.mData.fRefDensity, False) Then
            _tank.mData.fWeightInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "标准密度值无效")
            Return
        End If

        ' The reference density must exceed 1.1, which is subtracted below as the air density (the
        ' message says air density).
        If _tank.mData.fRefDensity - 1.1D <= 0.0 Then
            _tank.mData.fWeightInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "标准密度小于等于空气密度")
            Return
        End If

        ' Same as the vacuum mass but with 1.1 taken off the density, e.g. 995 × (850 − 1.1) /
        ' 1000 = 844.6555 before rounding; the rounding comes from the unit manager's default for
        ' this unit class.
        _tank.mData.fWeightInAir = MyHub.mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass.体积6, CDec(_tank.mData.fTGSV) * (CDec(_tank.mData.fRefDensity) - 1.1D) / 1000)
        _tank.mData.fWeightInAirStatusX.inheritStatus(True, _tank.mData.fTGSVStatusX, _tank.mData.fRefDensityStatusX)
    End Sub

    Protected Overridable Sub calcMassCorrection()
    End Sub

    ''''############################## B方法################################################
    Protected Overridable Sub calcTotalMassB()
        Dim data As TankData = _tank.mData

        ' The B mass uses GOV and the observed density instead of TGSV and the reference density,
        ' so neither NSV nor the vapour conversion enters it.
        data.fTotalWeight = Nothing

        If data.fGOV Is Nothing Then
            data.fTotalWeightStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有总体积")
            Return
        End If
        If data.fObsDensity Is Nothing Then
            data.fTotalWeightStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有视密度")
            Return
        End If
        If Not NumericHelper.isNumeric(_tank.mData.fObsDensity, False) Then
            data.fTotalWeightStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "视密度值异常")
            Return
        End If
        If _tank.mData.fObsDensity <= 0.0 Then
            data.fTotalWeightStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "视密度值小于等于0.0")
            Return
        End If

        ' For example, GOV 1000 × observed 843 / 1000 = 843 before the unit manager rounds it.
        data.fTotalWeight = MyHub.mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass.体积6, CDec(_tank.mData.fGOV) * CDec(_tank.mData.fObsDensity) / 1000)

        data.fTotalWeightStatusX.inheritStatus(True, _tank.mData.fGOVStatusX, _tank.mData.fObsDensityStatusX)
        data = Nothing
    End Sub
    ''' <summary>
    ''' 计算杂质,结果同时修改了TotalWeight, WeightInAir字段
    ''' </summary>
    ''' <remarks></remarks>
    Private Function calcImpurityWeight() As SuccessFailResult
        ' When impurity is taken by weight, calc leaves the impurity volume empty, so NSV equals
        ' GSV and the deduction happens here instead.
        If _tank.mConfig.mInnerExtend.mCalcImpurityByWeight Then
            'B罐的情况，添加总质量计算后，使用B罐的计算方法
            _tank.mData.mInnerExtend.mImpurityWeight = (_tank.mData.fTotalWeight.GetValueOrDefault(0)) * (_tank.mData.fMoistrue / 100)
            '从总质量中扣除水分
            _tank.mData.fTotalWeight = _tank.mData.fTotalWeight - _tank.mData.mInnerExtend.mImpurityWeight

            ' The field is overwritten with the in-air share, so after this method mImpurityWeight
            ' holds the deduction from the in-air weight.
            _tank.mData.mInnerExtend.mImpurityWeight = (_tank.mData.fWeightInAir.GetValueOrDefault(0)) * (_tank.mData.fMoistrue / 100)
            '从空气中质量扣除水分
            _tank.mData.fWeightInAir = _tank.mData.fWeightInAir - _tank.mData.mInnerExtend.mImpurityWeight

            Return SuccessFailResult.mSuccessResult
        Else
            ' Cleared so that an impurity weight from an earlier run does not remain when the
            ' volume method is in use.
            _tank.mData.mInnerExtend.mImpurityWeight = Nothing
            Return SuccessFailResult.mDoNothingResult
        End If

    End Function

    Protected Overridable Sub calcAirMassB()
        _tank.mData.fWeightInAir = Nothing
        If _tank.mData.fTGSV Is Nothing Then
            _tank.mData.fWeightInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有总体积")
            Return
        End If
        If _tank.mData.fObsDensity Is Nothing Then
            _tank.mData.fWeightInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有视密度")
            Return
        End If
        If Not NumericHelper.isNumeric(_tank.mData.fObsDensity, False) Then
            _tank.mData.fWeightInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "视密度值无效")
            Return
        End If

        ' As in calcAirMass, 1.1 is subtracted as air density, so the observed density must exceed
        ' it.
        If _tank.mData.fObsDensity - 1.1D <= 0.0 Then
            _tank.mData.fWeightInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "视密度小于等于空气密度")
            Return
        End If

        ' Computed from GOV, although the check above tests TGSV; the result is rounded to 3
        ' places here instead of through the unit manager.
        _tank.mData.fWeightInAir = Math.Round((CDec(_tank.mData.fGOV) * (CDec(_tank.mData.fObsDensity) - 1.1D)) / 1000, 3)
        _tank.mData.fWeightInAirStatusX.inheritStatus(True, _tank.mData.fGOVStatusX, _tank.mData.fObsDensityStatusX)
    End Sub

    Protected Overridable Sub calcMassCorrectionB()
    End Sub

#End Region

    ''' <summary>
    ''' 计算气相体积
    ''' </summary>
    ''' <param name="pGOV">液相体积</param>
    ''' <remarks></remarks>
    Protected Sub calcVapour(ByVal pGOV As Decimal)
        ' All three vapour outputs are reset first, so each early return below leaves them empty,
        ' with a status explaining why.
        Dim data As TankData = _tank.mData

        '初始化
        data.fVapourToLiquidVolume = Nothing
        data.fVapourMassInAir = Nothing
        data.fVapourMass = Nothing

        ' The switch is read from the tank's calculator object, not from this instance.
        If _tank.mCalculator.mCalcVapour Then
            '计算气相体积
            Dim vapourVolume As Decimal = _tank.mTankVolume - pGOV

            ' Pressure, temperature and product are checked in that order; the first one missing
            ' stops the method and marks all three statuses.
            If data.fVapourPres Is Nothing Then
                data.fVapourToLiquidVolumnStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有气相压力,无法计算气相转液相体积")
                data.fVapourMassStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有气相压力,无法计算真空中气相质量")
                data.fVapourMassInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有气相压力,无法计算空气中气相质量")
                Return
            End If

            If data.fVapourTemp Is Nothing Then
                data.fVapourToLiquidVolumnStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有气相温度,无法计算气相转液相体积")
                data.fVapourMassStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有气相温度,无法计算真空中气相质量")
                data.fVapourMassInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有气相温度,无法计算空气中气相质量")
                Return
            End If

            If mProductConfig Is Nothing Then
                data.fVapourToLiquidVolumnStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "未指定产品,无法计算气相转液相体积")
                data.fVapourMassStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "未指定产品,无法计算真空中气相质量")
                data.fVapourMassInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "未指定产品,无法计算空气中气相质量")
                Return
            End If
            ' The product's setting chooses between direct molar vapour masses and converting the
            ' vapour to an equivalent liquid volume.
            If Not mProductConfig Is Nothing AndAlso (mProductConfig.fUseMolCalcVapour) Then
                '油气重量改成用摩尔质量法计算
                If data.fVapourPres > 0 AndAlso vapourVolume > 0 AndAlso mProductConfig.fMol > 0 Then
                    ' Ideal gas law m = P·V·M / (R·T), with R = 8.314 and the temperature
                    ' converted to kelvin. The in-air mass uses the pressure as stored, e.g. 10 ×
                    ' 100 × 50 / (8.314 × 298.15) ≈ 20.171 kg. The vacuum mass adds 101.325; both
                    ' are divided by 1000 into tonnes, as the other weights are.
                    data.fVapourMassInAir = (data.fVapourPres * vapourVolume * _
                                   mProductConfig.fMol) / (8.314D * (273.15D + data.fVapourTemp.Value)) / 1000
                    data.fVapourMass = ((data.fVapourPres + 101.325D) * vapourVolume * mProductConfig.fMol) / (8.314D * (273.15D + data.fVapourTemp)) / 1000

                End If
                ' This status is set even when the positive-value test fails; in that case both
                ' masses stay Nothing, and this branch gives them no status.
                data.fVapourToLiquidVolumnStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.other, "使用摩尔质量法，不计算液相体积")
            Else

                ' It stays 0 unless the temperature is nonzero, the pressure is not negative and
                ' there is ullage, so the later steps still run and give zero values.
                Dim vaporConvert As Decimal = 0.0D
                If data.fVapourTemp <> 0 AndAlso data.fVapourPres >= 0 AndAlso vapourVolume > 0 Then
                    ' Scales the ullage by the pressure ratio to 101.325 and by Tref / T, e.g.
                    ' 10.1325 × 300 × 20 / (20 × 101.325) = 30. A missing Tref means 20. A zero
                    ' temperature, a negative pressure or no ullage leaves 0.
                    vaporConvert = (data.fVapourPres.Value * vapourVolume * data.fTref.GetValueOrDefault(20)) / (data.fVapourTemp.Value * 101.325D)
                End If
                '计算多少体积气相成为1立方米标准油 的气相转液相系数
                If mLiqVolRatio = 0 Then
                    ' A zero ratio is treated as no vapour volume instead of dividing by zero.
                    data.fVapourToLiquidVolume = 0.0D
                Else
                    ' e.g. a conversion of 30 with a ratio of 1000 gives 0.03.
                    data.fVapourToLiquidVolume = vaporConvert / mLiqVolRatio
                End If
                data.fVapourToLiquidVolume = Math.Round(data.fVapourToLiquidVolume.Value, 3)
                ' Removes any earlier non-effective status now that a value has been computed.
                data.fVapourToLiquidVolumnStatusX.removeNoneffectiveStatus(False)
                ' Without a reference density the two masses stay Nothing and are marked invalid.
                If _tank.mData.fRefDensity Is Nothing Then
                    data.fVapourMassStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有标准密度,无法计算真空中气相质量")
                    data.fVapourMassInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有标准密度,无法计算空气中气相质量")
                    Return
                End If
                ' The vapour's liquid volume times the reference density over 1000, e.g. 0.03 ×
                ' 850 / 1000 = 0.0255, which rounds half to even to 0.026.
                data.fVapourMass = Math.Round(data.fVapourToLiquidVolume.GetValueOrDefault(0) * _tank.mData.fRefDensity.Value / 1000, 3)
                data.fVapourMassStatusX.removeNoneffectiveStatus(False)
                '计算空气中
                data.fVapourMassInAir = Math.Round(data.fVapourToLiquidVolume.GetValueOrDefault(0) * (_tank.mData.fRefDensity.Value - 1.1D) / 1000, 3)
                data.fVapourMassInAirStatusX.removeNoneffectiveStatus(False)
            End If
        Else
            ' With vapour switched off, the vapour-to-liquid volume gets the neutral status
            ' "other" while both masses are marked as exceptions; the values stay Nothing from the
            ' reset above.
            data.fVapourToLiquidVolumnStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.other, "配置为不计算气相")
            data.fVapourMassStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "配置为不计算气相")
            data.fVapourMassInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "配置为不计算气相")
        End If

        data = Nothing
    End Sub

    ''' <summary>
    ''' Set to True by Dispose.
    ''' </summary>
    Public Property mHalt As Boolean
    Public Property mInitOK As Boolean

    Public Overridable Function run() As HandleResult
        ' Returns cancel after Dispose or when the tank has no data, without touching any field.
        If Me._tank Is Nothing OrElse Me._tank.mData Is Nothing Then Return HandleResult.mCancelResult
        With Me._tank.mData
            ' GSV's status object is given the GSV and GOV values and then inherits GOV's status,
            ' so the NSV and TGSV statuses that calc derives trace back to GOV.
            .fGSVStatusX.setValueOnly(.fGSV, .fGOV)
            .fGSVStatusX.inheritStatus(True, .fGOVStatusX)
            calc()
        End With


        ' The result of calc is not passed on; run returns OK once calc has been called, and
        ' failures show only in the field statuses and the debug log.
        Return HandleResult.mOKResult
    End Function
End Class
