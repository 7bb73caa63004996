' Converts an oil tank's density between observed and reference values and derives the volume
' correction factor (VCF) and corrected volume, writing each result and its status back into the
' tank's data record. Construction runs init, which checks the reference density and tank
' temperature, then fills the VCF and, in most cases, the observed density. calcRefDensity works
' the other way, starting from the observed density and observed temperature. Every path shares
' one numeric chain: getDensity15 iterates to a 15-degree density, getRangeA and getPHA pick an
' expansion coefficient from it, and getVCF20 turns that coefficient into a VCF rounded to four
' places. run then multiplies the gross observed volume by the stored VCF.
Imports Lorvinix
Imports Lorvinix.ShareModuleV200

''' <summary>
''' 原油计算器
''' </summary>
Public Class OilCalculator
    Inherits ProductCalculator

    Private _TemperatureAmendValue As Double

    ''' <summary>
    ''' Sets the product class before init runs, because init reaches getRangeA through the VCF
    ''' calculations, and the band choice depends on myeOilClass.
    ''' </summary>
    Sub New(ByVal pTank As TankBase, ByVal pProudctClass As DalnoLix.ShareModule.EnumProductClass, ByVal pCreateForCalculator As Boolean)
        MyBase.New(pTank, pCreateForCalculator)
        Me.myeOilClass = pProudctClass
        Me.init()
    End Sub

    ''' <summary>
    ''' 通过标准密度计算视密度
    ''' </summary>
    Public Overrides Function getObsDensity(ByVal pRefDensity As System.Nullable(Of System.Decimal), ByVal pObsTem As System.Nullable(Of System.Decimal)) As Lorvinix.ShareModule.SuccessFailResult(Of Decimal)
        ' The VCF comes from the reference density and this temperature; on failure its message is
        ' passed back unchanged and no density is computed.
        Dim thereVCFR = getVCFByRefDensity8ObsTem(pRefDensity, pObsTem)
        If thereVCFR.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
            Dim theVCF As Double = thereVCFR.mValue
            Dim therelt = getObsDensityByVCF(pRefDensity, theVCF)
            ' getRefDensityByObs adds the temperature amend value when going from observed to
            ' reference density, so this inverse direction subtracts it.
            Dim theTemAmendValue As Double = -1 * Me.getTemperatureAmendValue(pObsTem)
            therelt.mValue = therelt.mValue + theTemAmendValue
            Return therelt.getSelf
        Else
            Return thereVCFR.getSelf
        End If
    End Function

    ''' <summary>
    ''' 初始化.
    ''' </summary>
    Public Overrides Function init() As Lorvinix.ShareModule.HandleResult
        ' No tank data gives a cancel; a missing input below gives a failure with a status message
        ' on the VCF field.
        If Me._tank Is Nothing OrElse _tank.mData Is Nothing Then
            Return HandleResult.mCancelResult
        End If
        Dim theTankConfig As Entity.Config_Tank = _tank.mConfig
        If Not _tank.mData.fRefDensity.HasValue Then
            _tank.mData.fVCFStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "标准密度为空")
            Return HandleResult.mFailResult
        End If
        If Not _tank.mData.fTemperature.HasValue Then
            _tank.mData.fVCFStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "视温度为空")
            Return HandleResult.mFailResult
        End If
        If _tank.mData.fTemperature.HasValue AndAlso _tank.mData.fRefDensity.HasValue Then
            ' Calculator instances and tanks without automatic conversion get both the VCF and the
            ' observed density; with automatic conversion only the VCF is recalculated.
            If Me.mCreateForCalculator Then
                Me.calcVCF()
                Me.calcObsDensity()
            Else
                If theTankConfig.fAutoConversion Then
                    Me.calcVCF()
                Else
                    Me.calcVCF()
                    Me.calcObsDensity()
                End If
            End If

        End If
        theTankConfig = Nothing
        Return HandleResult.mOKResult
    End Function
    ''' <summary>
    ''' 计算标准密度.
    ''' </summary> 
    Public Overrides Sub calcRefDensity()
        Dim theData = Me._tank.mData
        Try
            ' Both inputs must be present; if either is missing, the reference density and VCF
            ' statuses both get the same exception message and nothing is computed.
            If Not theData.fObsDensity.HasValue Then
                Me._tank.mData.fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "视密度为空")
                Me._tank.mData.fVCFStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "视密度为空")
                Exit Sub
            End If
            If Not theData.fObsTemperature.HasValue Then
                Me._tank.mData.fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "视温度为空")

                Me._tank.mData.fVCFStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "视温度为空")


                Exit Sub
            End If
            Dim therelt = Me.getRefDensityByObs(theData.fObsDensity, theData.fObsTemperature)
            If therelt.mResult = Lorvinix.ShareModule.EMHandleResult.handleOK Then

                ' On success the reference density is stored as a normal value, and the VCF
                ' computed alongside it is stored and marked active.
                Me._tank.mData.fRefDensityStatusX.setNormalValue(Me._tank.mData.fRefDensity, therelt.mValue.mRefDensity)

                Me._tank.mData.fVCFStatusX.setActiveAndValue(Me._tank.mData.fVCF, therelt.mValue.mVCF)

            Else
                Me._tank.mData.fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, therelt.mInfo)
                Me._tank.mData.fVCFStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, therelt.mInfo)
            End If
            therelt = Nothing
        Catch ex As Exception
            ' Any exception is logged and swallowed, so callers see nothing beyond the log and
            ' whatever statuses were already set.
            MyHub.mBase.mDebugLog.writerError("OilCalculator.calcRefDensity", ex)
            Exit Sub
        End Try
        theData = Nothing
    End Sub
    ''' <summary>
    '''  运行.
    ''' </summary> 
    Public Overrides Function run() As Lorvinix.ShareModule.HandleResult
        If Me._tank Is Nothing OrElse _tank.mData Is Nothing Then
            Return HandleResult.mCancelResult
        End If
        With Me._tank.mData
            ' A missing or zero VCF makes GSV equal GOV; otherwise GSV is GOV times VCF, rounded
            ' by the default volume unit, e.g. GOV 1000 and VCF 0.9899 give 989.9 before rounding.
            If Not .fVCF.HasValue OrElse .fVCF = 0 Then
                Me._tank.mData.fGSVStatusX.setValueOnly(Me._tank.mData.fGSV, _tank.mData.fGOV)
            Else
                Me._tank.mData.fGSVStatusX.setValueOnly(Me._tank.mData.fGSV, MyHub.mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass.Volume, _tank.mData.fGOV * _tank.mData.fVCF))
            End If
            ' The GSV status is inherited from the GOV status only after the value is set, and the
            ' base calc runs last.
            .fGSVStatusX.inheritStatus(True, {.fGOVStatusX})
            Me.calc()
        End With
        Return HandleResult.mOKResult
    End Function

    ''' <summary>
    ''' Validates the observed density, converts it to a 15-degree density, and from that derives
    ''' the VCF and reference density; both go back in one result so calcRefDensity can store them
    ''' together.
    ''' </summary>
    Public Overrides Function getRefDensityByObs(ByVal pObsDensity As System.Nullable(Of System.Decimal), ByVal pObsTem As System.Nullable(Of System.Decimal)) As Lorvinix.ShareModule.HandleInfoResult(Of ProductCalcRefDensityResult)
        Dim therelt As New Lorvinix.ShareModule.HandleInfoResult(Of ProductCalcRefDensityResult)

        If Not pObsDensity.HasValue Then
            therelt.mInfo = "无视密度值"
            therelt.mResult = Lorvinix.ShareModule.EMHandleResult.handleFail
            Me._tank.mData.fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, therelt.mInfo)
            Return therelt
        End If
        ' Densities outside 200..2000 are rejected before any iteration, and the reference-density
        ' status gets the same message that is returned.
        If pObsDensity > 2000 Then
            therelt.mInfo = "视密度大于合理数值,无法计算标准密度"
            therelt.mResult = Lorvinix.ShareModule.EMHandleResult.handleFail
            Me._tank.mData.fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, therelt.mInfo)
            Return therelt
        End If
        If pObsDensity < 200 Then
            therelt.mInfo = "视密度小于合理数值,无法计算标准密度"
            therelt.mResult = Lorvinix.ShareModule.EMHandleResult.handleFail
            Me._tank.mData.fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "视密度小于合理数值,无法计算标准密度")
            Return therelt
        End If
        therelt.mValue = New ProductCalcRefDensityResult
        With therelt.mValue
            Dim theRefDensity = Me.getDensity15(pObsDensity, pObsTem)
            ' The coefficient comes from the 15-degree density, but the temperature difference is
            ' taken from 20, so the VCF is relative to 20 degrees.
            Dim therelt1 = getVCF20(pObsTem - 20, getPHA(getRangeA(theRefDensity), theRefDensity))
            .mVCF = Math.Round(therelt1, 4)
            ' Example: observed density 850.0 with VCF 0.9899 gives 858.673; the amend value is
            ' then added and the sum is rounded to one place.
            Dim theRefV20 = Math.Round(CDbl(pObsDensity / .mVCF), 3)
            .mTemperatureAmendValue = Me.getTemperatureAmendValue(pObsTem)

            .mRefDensity = Math.Round(CDbl(theRefV20 + .mTemperatureAmendValue), 1)
            ' Infinite or out-of-range results are clamped to the nearer bound of 200..2000
            ' instead of failing.
            If .mRefDensity = Double.PositiveInfinity OrElse .mRefDensity > 2000 Then
                .mRefDensity = 2000
            ElseIf .mRefDensity = Double.NegativeInfinity OrElse .mRefDensity < 200 Then
                .mRefDensity = 200
            End If
        End With
        therelt.mResult = Lorvinix.ShareModule.EMHandleResult.handleOK
        Return therelt
    End Function
    Public Sub calcVCF()
        ' Reads .Value directly, so it relies on callers such as init having checked that the
        ' temperature and reference density are present.
        Dim theTem As Double = Me._tank.mData.fTemperature.Value
        Dim theDensity As Double = Me._tank.mData.fRefDensity.Value
        Dim theRelt = getVCFByRefDensity8ObsTem(theDensity, theTem)
        If theRelt.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
            Me._tank.mData.fVCFStatusX.setNormalValue(Me._tank.mData.fVCF, theRelt.mValue)
        Else
            Me._tank.mData.fVCFStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, theRelt.mInfo)
        End If
        theRelt = Nothing
    End Sub
    ''' <summary>
    ''' 根据标准密度和视温度获取VCF.
    ''' </summary>
    Public Overridable Function getVCFByRefDensity8ObsTem(ByVal pRefDensity As System.Nullable(Of System.Decimal), ByVal pObsTem As System.Nullable(Of System.Decimal)) As Lorvinix.ShareModule.SuccessFailResult(Of Decimal)
        ' Temperature must lie within -50..100 and reference density within 600..1200, bounds
        ' included, and each violation fails with its own message.
        If pObsTem < -50 Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createFailResult("视温低于-50度，无法计算VCF")
        ElseIf pObsTem > 100 Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createFailResult("视温高于100度，无法计算VCF")
        End If
        If pRefDensity < 600 Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createFailResult("标密低于600，无法计算VCF")
        ElseIf pRefDensity > 1200 Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createFailResult("标密高于1200，无法计算VCF")
        End If
        ' The reference density is treated as a 20-degree value and converted to 15 degrees only
        ' to choose the coefficient; the VCF itself is relative to 20 degrees.
        Dim theDensity As Decimal = Me.getDensity15(pRefDensity, 20)
        Dim theTDiff As Decimal = pObsTem - 20
        Dim theRelt = getVCF20(theTDiff, getPHA(Me.getRangeA(theDensity), theDensity))

        ' Four decimals, the same precision getRefDensityByObs uses, so both directions produce
        ' comparable VCFs.
        Dim theVCF = Math.Round(theRelt, 4)
        Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createSuccessResult(theVCF)
    End Function

    Public Sub calcObsDensity()
        If Not Me._tank.mData.fRefDensity.HasValue OrElse Not Me._tank.mData.fTemperature.HasValue Then Return

        Dim theRefDensity As Double = Me._tank.mData.fRefDensity
        Dim theRelt = getObsDensity(theRefDensity, Me._tank.mData.fTemperature)
        If theRelt.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
            Me._tank.mData.fObsDensityStatusX.setNormalValue(Me._tank.mData.fObsDensity, theRelt.mValue)
        Else
            Me._tank.mData.fObsDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, theRelt.mInfo)
        End If
        ' The observed temperature is copied from the tank temperature even when the density
        ' calculation failed, keeping it tied to the temperature just used.
        Me._tank.mData.fObsTemperatureStatusX.setActiveAndValue(Me._tank.mData.fObsTemperature, Me._tank.mData.fTemperature)
        theRelt = Nothing
    End Sub

    ''' <summary>
    ''' Evaluates exp(-αΔ - 8α²Δ - 0.8α²Δ²). Example: α 0.001 and Δ 10 give x1 0.01, x3 0.00008 and
    ''' x5 0.00008, so exp(-0.01016) ≈ 0.9899 after the caller rounds it; a zero coefficient gives
    ''' exactly 1.
    ''' </summary>
    Protected Function getVCF20(ByVal delta20 As Decimal, ByVal alpha15 As Decimal) As Decimal
        Dim x1 As Decimal = alpha15 * delta20
        Dim x2 As Decimal = alpha15 * x1
        Dim x3 As Decimal = 8 * x2
        Dim x4 As Decimal = 0.8 * x1
        Dim x5 As Decimal = x1 * x4
        Return Math.Exp(-x1 - x3 - x5)
    End Function
    ''' <summary>
    ''' 获取15度密度
    ''' </summary>
    Protected Function getDensity15(ByVal pRealDensity As Double, ByVal pRealTemperature As Double) As Double
        ' Densities outside 600..1200 come back unconverted rather than as an error, so callers
        ' then pick the band from the raw input.
        If pRealDensity < 600 Or pRealDensity > 1200 Then
            Return pRealDensity
        End If
        Dim theTDiff As Double = pRealTemperature - 15
        Dim i0 As Int16
        Dim theVCF As Double
        Dim theRet As Double
        Dim i As Int16 = 0
        Dim theRangeALast As Integer
        Dim theLastDensity As Double
        theLastDensity = pRealDensity
        theRangeALast = Me.getRangeA(pRealDensity)
        Dim theLoopCount As Int16
        theLoopCount = 0
        ' Repeats while the band of the converged density differs from the band just used, up to
        ' 10 passes; the first pass always runs because theLoopCount starts at 0.
        Do
            Dim theRangeANew = Me.getRangeA(theLastDensity)
            If Math.Abs(theRangeALast - theRangeANew) > 0 Or theLoopCount = 0 Then
                theLoopCount = 1
                theRangeALast = theRangeANew
            Else
                Exit Do
            End If
            ' Each pass restarts the fixed-point search from the input density, using the band
            ' chosen at the top of the pass.
            theLastDensity = pRealDensity
            ' Fixed-point iteration of up to 50 steps: divide the input by the 15-degree VCF for
            ' the current estimate, and stop once the quotient is within 0.01 of that estimate.
            For i0 = 1 To 50
                Dim PHA As Double = getPHA(theRangeALast, theLastDensity)
                theVCF = getVCF15(theTDiff, PHA)
                theRet = Math.Round(pRealDensity / theVCF, 3)
                ' On convergence the previous estimate is kept, not the new quotient, so the
                ' returned density may differ from it by up to 0.01.
                If (Math.Abs(theRet * 1000 - theLastDensity * 1000) <= 10) Then
                    Exit For
                Else
                    theLastDensity = Math.Round(theRet, 3)
                End If
            Next
            i = i + 1
            If i >= 10 Then Exit Do
        Loop
        Return theLastDensity
    End Function
    ''' <summary>
    ''' Same form as getVCF20 without the 8α²Δ term, exp(-αΔ - 0.8α²Δ²), with Δ taken from 15
    ''' degrees.
    ''' </summary>
    Protected Function getVCF15(ByVal delta15 As Decimal, ByVal alpha As Decimal) As Double
        Dim X1 As Decimal = alpha * delta15
        Dim X2 As Decimal = X1 * 0.8
        Dim X3 As Decimal = X1 * X2
        Return Math.Exp(-X1 - X3)
    End Function
    ''' <summary>
    ''' 获取PHA系数
    ''' </summary>
    Protected Function getPHA(ByVal range As Int16, ByVal D15 As Decimal) As Double
        Dim A As Decimal
        Dim B As Decimal
        ' A band not listed here leaves A and B at zero, so the coefficient is 0 and both VCF
        ' formulas return 1.
        Select Case range
            Case 1
                A = 346.4228D
                B = 0.4388D
            Case 2
                A = -999
                B = 0
            Case 3
                A = 594.5418D
                B = 0
            Case 4
                A = 186.9696D
                B = 0.4862D
            Case 5
                A = 613.9723D
                B = 0
            Case 6
                A = 0
                B = 0.6278D
        End Select
        ' Band 2 is marked by its negative A and uses a separate formula, a constant plus a term
        ' over D15 squared, instead of A/D² + B/D.
        If A < -1 Then
            getPHA = -0.00336312 + 2680.3206 / Math.Pow(D15, 2)
        Else
            getPHA = A / Math.Pow(D15, 2) + B / D15
        End If
    End Function

    Protected Function getRangeA(ByVal theDensity As Double) As Integer
        ' Cnt2 and Cnt5 each map to one fixed band whatever the density; Cnt3 splits at 770.5,
        ' 787.5 and 839.5 (e.g. 800 falls in band 3); any other class returns 0.
        Select Case Me.myeOilClass
            Case DalnoLix.ShareModule.EnumProductClass.Cnt2
                Return 5
            Case DalnoLix.ShareModule.EnumProductClass.Cnt5
                Return 6
            Case DalnoLix.ShareModule.EnumProductClass.Cnt3
                Dim iRangeA As Integer
                If theDensity < 770.5 Then
                    iRangeA = 1
                ElseIf theDensity >= 770.5 And theDensity <= 787.5 Then
                    iRangeA = 2
                ElseIf theDensity > 787.5 And theDensity <= 839.5 Then
                    iRangeA = 3
                Else
                    iRangeA = 4
                End If
                Return iRangeA
        End Select
        Return 0
    End Function
    Public ReadOnly Property mTemperatureAmendValue() As Double
        Get
            Return _TemperatureAmendValue
        End Get
    End Property
    Private Function getTemperatureAmendValue(ByVal temperature As Double) As Double
        ' Both branches reduce to -√30 × vt, e.g. vt 5 gives about -27.386 and vt -5 about 27.386,
        ' before scaling by Me.Tr and rounding to three places.
        Dim vt As Double = temperature - mRefTem
        Dim t As Double
        If vt > 0 Then
            t = Math.Sqrt(Math.Pow(vt, 2) * 30) * (-1)
        Else
            t = Math.Sqrt(Math.Pow(vt, 2) * 30)
        End If
        Return Math.Round(t * Me.Tr, 3)
    End Function
End Class
