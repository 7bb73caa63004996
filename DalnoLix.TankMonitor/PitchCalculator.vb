' Computes pitch-tank values that depend on a volume correction factor (VCF). The constructor
' loads a temperature-to-VCF table from a CSV file. init picks either a density-banded temperature
' formula or that table to get the VCF, derives the observed density from the reference density
' and the VCF, sets the observed temperature, and then hands over to the base init. run multiplies
' GOV by the stored VCF to get GSV and then calls calc.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports LumenWorks.Framework.IO.Csv

''' <summary>
''' 沥青计算器
''' </summary>
''' <remarks></remarks>
Partial Public Class PitchCalculator
    Inherits ProductCalculator

    Public Overrides Function init() As Lorvinix.ShareModule.HandleResult
        If Me._tank Is Nothing OrElse Me._tank.mData Is Nothing Then
            Return Lorvinix.ShareModule.HandleResult.mCancelResult
        End If

        Try
            ' The configuration picks the source of the VCF: 1 the GB formula, 2 the ASTM D4311
            ' table.
            If Me._tank.mConfig.mInnerExtend.mPitchVCFTableClass = 1 Then '需要计算VCF
                ' Any configuration value other than 1 falls through to the table lookup in the
                ' Else branch.
                Dim discardTemp_sfr As Lorvinix.ShareModule.SuccessFailResult(Of Decimal) = Me.getGBVCF()
                If discardTemp_sfr.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
                    Me.mVCF = discardTemp_sfr.mValue

                    ' On success, both mVCF and the record's fVCF are set. On failure, mVCF keeps
                    ' its earlier value and the VCF status becomes fixed with the reason.
                    Me._tank.mData.fVCFStatusX.setNormalValue(Me._tank.mData.fVCF, Me.mVCF.Value)
                Else
                    Me._tank.mData.fVCFStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed, discardTemp_sfr.mInfo)
                End If
                discardTemp_sfr = Nothing
            Else
                Dim discardTemp_sfr As Lorvinix.ShareModule.SuccessFailResult(Of Decimal) = Me.getASTMD4311VCF()
                If discardTemp_sfr.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
                    Me.mVCF = discardTemp_sfr.mValue

                    Me._tank.mData.fVCFStatusX.setNormalValue(Me._tank.mData.fVCF, Me.mVCF.Value)
                Else
                    Me._tank.mData.fVCFStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed, discardTemp_sfr.mInfo)
                End If
                discardTemp_sfr = Nothing
            End If
        Catch ex As CalculatorException
            ' Only CalculatorException is caught. It returns fail before the observed density, the
            ' observed temperature and the base init are touched.
            Me._tank.mData.fVCFStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed, ex.Message)
            Return Lorvinix.ShareModule.HandleResult.mFailResult
        End Try

        Dim discardTemp_VCFObsDen As Lorvinix.ShareModule.SuccessFailResult(Of Decimal) = _
        Me.getObsDensityByVCF(Me._tank.mData.fRefDensity, Me.mVCF)
        If discardTemp_VCFObsDen.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
            Dim tObsDensity As Decimal = discardTemp_VCFObsDen.mValue
            Me._tank.mData.fObsDensityStatusX.setActiveAndValue(Me._tank.mData.fObsDensity, tObsDensity)
            Me._tank.mData.fObsDensityStatusX.setCommonStatusAndMessage("VCF计算视密度")
        Else
            Me._tank.mData.fObsDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.action, discardTemp_VCFObsDen.mInfo)
        End If
        discardTemp_VCFObsDen = Nothing

        ' When the product temperature has no value, the observed temperature defaults to 20.
        Me._tank.mData.fObsTemperatureStatusX.setActiveAndValue(Me._tank.mData.fObsTemperature, Me._tank.mData.fTemperature.GetValueOrDefault(20))

        ' The base class's init runs last, after the VCF-derived fields are in place.
        Return MyBase.init()
    End Function

    Public Overrides Function run() As Lorvinix.ShareModule.HandleResult
        If Me._tank Is Nothing OrElse Me._tank.mData Is Nothing Then Return Lorvinix.ShareModule.HandleResult.mCancelResult

        With Me._tank.mData
            ' A zero VCF means no correction. Otherwise GSV = GOV*VCF, rounded by the default
            ' volume rounding; for example GOV 1000 and VCF 0.9992 give 999.2 before rounding.
            If .fVCF = 0.0 Then
                .fGSVStatusX.setValueOnly(.fGSV, .fGOV) '初始计算总体积=总观察体积
                .fGSVStatusX.inheritStatus(True, .fGOVStatusX)
            Else
                .fGSVStatusX.setValueOnly(.fGSV, MyHub.mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass.Volume, .fGOV * .fVCF))
                .fGSVStatusX.inheritStatus(True, .fGOVStatusX, .fVCFStatusX)
            End If

            Me.calc()
        End With

        Return Lorvinix.ShareModule.HandleResult.mOKResult
    End Function

    ''' <summary>
    ''' 获取VCF值,按公式计算
    ''' </summary>
    ''' <remarks></remarks>
    Private Function getGBVCF() As Lorvinix.ShareModule.SuccessFailResult(Of Decimal)
        If Me._tank.mData.fTemperature.HasValue = False Then
            ' A missing temperature returns a do-nothing result rather than a fail result; init
            ' still treats it as unsuccessful.
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createDoNothingResult("产品温度无值")
        End If

        Dim tTMT As Decimal = Me._tank.mData.fTemperature
        ' The reference density band selects the coefficient set. Each set is a quadratic in
        ' temperature divided by a constant.
        If Me._tank.mData.fRefDensity >= 969.0 Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createSuccessResult(Convert.ToDecimal((1.0094684142 - 0.000633413410744 * tTMT + 0.000000145710416212 * tTMT * tTMT) / 0.9969))
        ElseIf Me._tank.mData.fRefDensity >= 850.0 Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createSuccessResult(Convert.ToDecimal((1.0108020095 - 0.00072343515319 * tTMT + 0.00000021996598345999997 * tTMT * tTMT) / 0.9964))
        Else
            ' Below the lower band, the reference density's status is also flagged fixed, besides
            ' the VCF failing.
            Dim tSFR As Lorvinix.ShareModule.SuccessFailResult(Of Decimal) = Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createFailResult("标准密度值小于合法范围值，无法计算VCF")
            Me._tank.mData.fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed, tSFR.mInfo)
            Return tSFR.getSelf
        End If
    End Function

    Private Function getASTMD4311VCF() As Lorvinix.ShareModule.SuccessFailResult(Of Decimal)
        Dim tTMTLen As Int32 = Me._ASTMD4311_TEM.Length
        Dim tVCFLen As Int32 = Me._ASTMD4311_VCF.Length
        ' Empty arrays mean the table did not load, so the lookup fails.
        If tTMTLen = 0 OrElse tVCFLen = 0 Then Return _
        Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createFailResult("_ASTM D4311表没有正常初始化，无法计算VCF")

        If Me._tank.mData.fTemperature.HasValue = False Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createFailResult("无产品温度值")
        End If
        Dim tTMT As Decimal = Me._tank.mData.fTemperature
        ' The range check uses the first and last entries, so the table must be sorted by
        ' ascending temperature.
        If Convert.ToSingle(tTMT) < _ASTMD4311_TEM(0) OrElse Convert.ToSingle(tTMT) > _ASTMD4311_TEM(tTMTLen - 1) Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal) _
                .createFailResult("当前温度值超过正常范围值，无法计算VCF").getSelf
        End If


        ' Exact matches at either end are returned directly, before the search starts.
        If _ASTMD4311_TEM(0) = tTMT Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createSuccessResult(CDec(_ASTMD4311_VCF(0)))
        ElseIf _ASTMD4311_TEM(tTMTLen - 1) = tTMT Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createSuccessResult(CDec(_ASTMD4311_VCF(tVCFLen - 1)))
        End If


        Dim tLeft As Int32 = 0
        Dim tRight As Int32 = tTMTLen - 1
        While tLeft <= tRight
            ' Each binary-search probe examines the pair at tIndex and tIndex+1 and succeeds on an
            ' exact hit or when the temperature lies between them.
            Dim tIndex As Int32 = (tLeft + tRight) \ 2
            Dim tTEM As Single = _ASTMD4311_TEM(tIndex)
            Dim tTEMAdd1 As Single = _ASTMD4311_TEM(tIndex + 1)

            If tTEM = tTMT Then
                Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createSuccessResult(CDec(_ASTMD4311_VCF(tIndex)))
            ElseIf tTEMAdd1 = tTMT Then
                Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal) _
                .createSuccessResult(CDec(_ASTMD4311_VCF(tIndex + 1)))
            ElseIf tTEM < tTMT AndAlso tTMT < tTEMAdd1 Then
                Dim dblVCF1 As Double = _ASTMD4311_VCF(tIndex)
                Dim dblVCF1Add1 As Double = _ASTMD4311_VCF(tIndex + 1)

                ' Linear interpolation. Example: for temperatures 20 and 25 with VCFs 1.0000 and
                ' 0.9980 and tTMT 22, the result is (25-22)/(25-20)*(1.0000-0.9980)+0.9980 =
                ' 0.9992, rounded to 4 places.
                Dim dblVCF As Double = (tTEMAdd1 - tTMT) / (tTEMAdd1 - tTEM) * (dblVCF1 - dblVCF1Add1) + dblVCF1Add1
                dblVCF = Math.Round(dblVCF, 4)
                Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createSuccessResult(dblVCF)
            End If

            ' When the temperature is below the probe, the search moves left; otherwise it moves
            ' right.
            If tTMT < tTEM Then
                tRight = tIndex - 1
            Else
                tLeft = tIndex + 1
            End If
        End While

        Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal) _
        .createFailResult("当前温度值没有匹配的VCF值")
    End Function

    Private _ASTMD4311_TEM As Single()
    Private _ASTMD4311_VCF As Single()
    Private Sub loadVCFASTMD4311Table()
        Dim tListTem As New List(Of Single)
        Dim tListVCF As New List(Of Single)

        Dim tFIN As String = "ConfigFiles\Pitch_VCF_ASTMD4311.csv"
        ' The file is read as headerless, so every row is data: column 0 is the temperature and
        ' column 1 the VCF, each parsed with CSng. The relative path resolves against the current
        ' working directory.
        Using csv As New CsvReader(New IO.StreamReader(tFIN), False)
            Dim tFieldCount As Int32 = csv.FieldCount

            While csv.ReadNextRecord()
                tListTem.Add(CSng(csv(0)))
                tListVCF.Add(CSng(csv(1)))
            End While

            Me._ASTMD4311_TEM = tListTem.ToArray
            Me._ASTMD4311_VCF = tListVCF.ToArray
        End Using
    End Sub

    Public Sub New(ByVal pTank As TankBase, ByVal pCreateForCalculator As Boolean)
        MyBase.New(pTank, pCreateForCalculator)

        ' The table is loaded for each new instance. A missing or unreadable file makes the
        ' constructor throw.
        Me.loadVCFASTMD4311Table()
    End Sub
End Class
