' Computes a tank's volume correction factor (VCF) from its reference density and temperature,
' then turns gross observed volume (GOV) into gross standard volume (GSV). init checks that a tank
' and its data exist and runs calcVCF; on success it stores _VCF and copies the current
' temperature into the observed temperature. run scales GOV by the stored VCF, or passes GOV
' through when no usable factor exists. It then carries GOV's status onto GSV and calls calc.
' calcVCF clears the stored VCF first, so any failed calculation makes run fall back to the
' unscaled GOV.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports System.Math

Public Class LPGCalculator : Inherits ProductCalculator

    Public Overrides Function init() As HandleResult
        ' Without a tank or its data there is nothing to compute, so the cancel result is returned
        ' instead of OK.
        If _tank Is Nothing OrElse _tank.mData Is Nothing Then
            Return HandleResult.mCancelResult
        End If
        Dim vTankData As TankData = _tank.mData
        If calcVCF(vTankData.fRefDensity) Then
            vTankData.fVCF = _VCF
            vTankData.fObsTemperature = vTankData.fTemperature
        End If
        Return HandleResult.mOKResult
    End Function

    Public Overrides Function run() As HandleResult
        If _tank Is Nothing OrElse _tank.mData Is Nothing Then
            Return HandleResult.mCancelResult
        End If
        Dim vTankData As TankData = _tank.mData
        ' A missing VCF counts as zero here, so GSV simply equals GOV, whatever reason calcVCF
        ' failed.
        If vTankData.fVCF.GetValueOrDefault(0.0D) = 0.0# Then
            vTankData.fGSVStatusX.setValueOnly(vTankData.fGSV, vTankData.fGOV)
        Else
            ' GSV is GOV times VCF, rounded by the default rule for the volume unit class.
            vTankData.fGSVStatusX.setValueOnly(vTankData.fGSV, MyHub.mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass.Volume, vTankData.fGOV * vTankData.fVCF))
        End If
        vTankData.fGSVStatusX.inheritStatus(True, vTankData.fGOVStatusX)
        ' calc is called only after GSV and its status have been updated.
        calc()
        Return HandleResult.mOKResult
    End Function
    ''' <summary>
    ''' 同LPG一样，通过VCF表计算VCF
    ''' </summary>
    Public Function calcVCF(ByVal pRefDensity As Double?) As Boolean
        Dim vTankData As TankData
        vTankData = _tank.mData
        ' Cleared before any check, so each failure path below leaves no stale factor from an
        ' earlier run.
        vTankData.fVCF = Nothing
        If pRefDensity Is Nothing Then
            _tank.mData.fVCFStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, My.Resources.rUnableCalcBStandardDensityLosted)
            Return False
        ElseIf vTankData.fTemperature Is Nothing Then
            _tank.mData.fVCFStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, My.Resources.rUnableCalcBTemperatureLosted)
            Return False
        Else
            Dim vTem() As Double
            Dim vBotemp() As Double
            Dim vVCF As Double = 0.0#
            Dim vRefDensity As Double
            Dim E As Double = 2.718281828
            Dim vAlpha15 As Double = 0.0#
            Dim vResidual As Double = 0.0#
            Dim vDeltTem As Double = 0.0#
            ' vTem holds density breakpoints in kg/L, from 0.57 to 0.60 in steps of 0.005, and
            ' vBotemp holds one coefficient per breakpoint, paired by index. Both arrays must stay
            ' the same length, and vTem must stay ascending.
            vTem = {0.57, 0.575, 0.58, 0.585, 0.59, 0.595, 0.6}
            vBotemp = {0.001979929, 0.001953361, 0.001900307, 0.00187382, 0.001820924, 0.001794515, 0.001741774}

            '密度单位转化为 ＫG/L
            vRefDensity = pRefDensity / 1000.0#
            ' This range check keeps the loop from reading vTem(vIndex + 1) past the end. For any
            ' in-range density, a match is found by index 5; a density of exactly 0.6 matches the
            ' interval 0.595 to 0.6.
            If vRefDensity >= vTem(0) AndAlso vRefDensity <= vTem(6) Then
                For vIndex As Integer = 0 To vTem.Length - 1
                    If vRefDensity >= vTem(vIndex) AndAlso vRefDensity <= vTem(vIndex + 1) Then
                        ' The coefficient is interpolated linearly within the matched interval.
                        ' For example, density 0.5825 falls at index 2, halfway along, giving
                        ' 0.001900307 - 0.0000132435 = 0.0018870635.
                        vAlpha15 = vBotemp(vIndex) + (vBotemp(vIndex + 1) - vBotemp(vIndex)) * (vRefDensity - vTem(vIndex)) / (vTem(vIndex + 1) - vTem(vIndex))
                        Exit For
                    End If
                Next
                vDeltTem = vTankData.fTemperature.Value - 15
                ' This computes VCF = e^(-α·Δt·(1 + 0.8·α·Δt)). With α = 0.0018870635 and 25 °C,
                ' Δt = 10 and the residual is about -0.0191555, so VCF is about 0.9810.
                ' Temperatures above 15 give a factor below 1.
                vResidual = -vAlpha15 * vDeltTem * (1 + 0.8 * vAlpha15 * vDeltTem)
                vVCF = E ^ vResidual
                vTankData.fVCF = vVCF
                vTankData.fVCFStatusX.removeNoneffectiveStatus(False)
                Return True
            Else
                _tank.mData.fVCFStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, My.Resources.rUnableCalcBStandardDensityOutRange)
                Return False
            End If
        End If
    End Function
    Sub New(ByVal pTank As TankBase, ByVal pCreateForCalculator As Boolean)
        MyBase.New(pTank, pCreateForCalculator)
    End Sub
End Class
