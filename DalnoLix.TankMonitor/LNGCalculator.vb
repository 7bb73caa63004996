' Fills the derived fields of an LNG tank's measurement record and computes its masses. init
' copies the measured liquid temperature into the observed temperature and the measured density
' into both the observed and reference densities. run sets the standard volume equal to the
' observed volume and then calls the base class's calc. The mass overrides each clear their field
' first, validate the inputs, and then write a rounded mass together with a status that explains
' any skip.
Imports DalnoLix.Entity

''' <summary>
''' LNG计算器
''' </summary>
''' <remarks></remarks>
Public Class LNGCalculator
    Inherits ProductCalculator

    Public Sub New(ByVal pTank As TankBase, ByVal pCreateForCalculator As Boolean)
        MyBase.New(pTank, pCreateForCalculator)
    End Sub

    ''' <summary>
    ''' 初始化
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function init() As Lorvinix.ShareModule.HandleResult
        ' When there is no tank or no data record, init returns a cancel result without changing
        ' anything; run uses the same guard.
        If Me._tank Is Nothing OrElse Me._tank.mData Is Nothing Then Return Lorvinix.ShareModule.HandleResult.mCancelResult

        With Me._tank.mData
            .fObsTemperature = .fTemperature '视温度=液温
            ' The status is inherited from the liquid temperature, so the observed temperature
            ' carries the same status as its source.
            .fObsTemperatureStatusX.inheritStatus(True, .fTemperatureStatusX)

            .fObsDensity = .fMeasureDensity '视密度=测量密度
            .fObsDensityStatusX.inheritStatus(True, .fMeasureDensityStatusX)

            .fRefDensity = .fMeasureDensity '液体标准密度=测量密度
            ' Unlike the two copies above, the reference density does not inherit the measured
            ' density's status; it is marked action with an empty message.
            .fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.action, "")
        End With

        Return Lorvinix.ShareModule.HandleResult.mOKResult
    End Function

    Public Overrides Function run() As Lorvinix.ShareModule.HandleResult
        If Me._tank Is Nothing OrElse Me._tank.mData Is Nothing Then Return Lorvinix.ShareModule.HandleResult.mCancelResult

        With Me._tank.mData
            ' No volume correction is applied here: GSV is exactly GOV and takes GOV's status,
            ' before calc runs.
            .fGSVStatusX.setValueOnly(.fGSV, .fGOV) '初始计算总体积=总观察体积
            .fGSVStatusX.inheritStatus(True, .fGOVStatusX)

            Me.calc()
        End With

        Return Lorvinix.ShareModule.HandleResult.mOKResult
    End Function

    Protected Overrides Sub calcTotalMass()
        With Me._tank.mData
            ' Cleared first so that any early exit below leaves no stale mass from a previous run.
            .fTotalWeight = Nothing

            If Not Me._tank.mData.fTGSV.HasValue Then
                ' Missing inputs mark the status action; a NaN, infinite or non-positive density
                ' marks it fixed.
                .fTotalWeightStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.action, "没有总体积,无法计算")
                Exit Sub
            End If
            If Not Me._tank.mData.fObsDensity.HasValue Then
                .fTotalWeightStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.action, "没有视密度,无法计算")
                Exit Sub
            End If

            If Double.IsNaN(Me._tank.mData.fObsDensity.Value) Then
                .fTotalWeightStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed, "视密度值无效,无法计算")
                Exit Sub
            End If
            If Double.IsInfinity(Me._tank.mData.fObsDensity.Value) Then
                .fTotalWeightStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed, "视密度值无效,无法计算")
                Exit Sub
            End If
            If Me._tank.mData.fObsDensity <= 0.0 Then
                .fTotalWeightStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed, "视密度值小于等于0.0,无法计算")
                Exit Sub
            End If

            ' Uses the total standard volume, not GSV. Example: fTGSV 2000 and fObsDensity 450
            ' give 2000*450/1000 = 900.000.
            .fTotalWeight = Math.Round(Me._tank.mData.fTGSV.Value * Me._tank.mData.fObsDensity.Value / 1000.0, 3)
            ' The result's status merges the statuses of both inputs.
            .fTotalWeightStatusX.inheritStatus(True, Me._tank.mData.fTGSVStatusX, Me._tank.mData.fObsDensityStatusX)
        End With
    End Sub

    Protected Overrides Sub calcAirMass()
        With Me._tank.mData
            ' Follows the same pattern as calcTotalMass: clear the field, validate, then compute.
            Me._tank.mData.fWeightInAir = Nothing
            If Not Me._tank.mData.fTGSV.HasValue Then
                Me._tank.mData.fWeightInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.action, "没有总体积,无法计算")
                Exit Sub
            End If
            If Not Me._tank.mData.fObsDensity.HasValue Then
                .fWeightInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.action, "没有视密度,无法计算")
                Exit Sub
            End If

            If Double.IsNaN(Me._tank.mData.fObsDensity.Value) Then
                .fWeightInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed, "视密度值无效,无法计算")
                Exit Sub
            End If
            If Double.IsInfinity(Me._tank.mData.fObsDensity.Value) Then
                .fWeightInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed, "视密度值无效,无法计算")
                Exit Sub
            End If
            ' The test is on density minus 1.1, so any density of 1.1 or below stops here, not
            ' only non-positive ones.
            If (Me._tank.mData.fObsDensity - 1.1D) <= 0.0 Then
                .fWeightInAirStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed, "视密度值小于等于0.0,无法计算")
                Exit Sub
            End If

            ' Example: fTGSV 2000 and fObsDensity 450 give 2000*(450-1.1)/1000 = 897.800.
            Me._tank.mData.fWeightInAir = Math.Round(Me._tank.mData.fTGSV.Value * (Me._tank.mData.fObsDensity.Value - 1.1D) / 1000.0, 3)
            Me._tank.mData.fWeightInAirStatusX.inheritStatus(True, Me._tank.mData.fTGSVStatusX, Me._tank.mData.fObsDensityStatusX)
        End With
    End Sub

    Protected Overrides Sub calcMassCorrection()
        With Me._tank.mData
            ' Only the density is validated here; the empty volume read below is not checked.
            .fWeightCorrection = Nothing

            If Not Me._tank.mData.fObsDensity.HasValue Then
                .fMassCorrectionStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.action, "没有死量,无法计算")
                Exit Sub
            End If

            If Double.IsNaN(Me._tank.mData.fObsDensity.Value) Then
                .fMassCorrectionStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed, "视密度值无效,无法计算")
                Exit Sub
            End If
            If Double.IsInfinity(Me._tank.mData.fObsDensity.Value) Then
                .fMassCorrectionStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed, "视密度值无效,无法计算")
                Exit Sub
            End If
            If (Me._tank.mData.fObsDensity - 1.1D) <= 0.0 Then
                .fMassCorrectionStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed, "视密度小于等于0.0,无法计算")
                Exit Sub
            End If

            ' Takes the empty volume from the tank's calculator. Example: m_fEmptyVolume 50 and
            ' density 450 give 50*448.9/1000 = 22.445.
            .fWeightCorrection = Math.Round(Me._tank.mCalculator.m_fEmptyVolume * (Me._tank.mData.fObsDensity.Value - 1.1D) / 1000.0, 3)
            ' The status is not inherited from the inputs; only removeNoneffectiveStatus(False) is
            ' applied.
            .fMassCorrectionStatusX.removeNoneffectiveStatus(False)
        End With
    End Sub
End Class
