' An LNG tank: a TankBase that finds its gauges by their configured duty and supplies LNG defaults
' for which gauge feeds each measured value. Each gauge getter takes the read lock on the gauge
' list and returns the first gauge with the matching duty. It returns Nothing when the lock does
' not exist or no gauge has that duty. init fills any unset level, temperature and measured
' density sources before the base initialisation runs. When the density measurement method
' changes, the observed values are refreshed through setObsDensity.
Imports DalnoLix
Imports DalnoLix.Entity
Imports DalnoLix.Entity.EnumTankMonitor
Imports DalnoLix.TankMonitor
Imports Lorvinix.ShareModuleV103.UIShareModule

Public Class TankLNG
    Inherits DalnoLix.TankMonitor.TankBase

    Public Sub New(ByVal pConfig As DalnoLix.Entity.Config_Tank, ByVal pData As TankData)
        MyBase.New(pConfig, pData)
    End Sub

#Region " 设备获取 "
    Public Function getMainGauge() As GaugeEnraf
        ' The lock is needed to read mGaugeList; when it has not been created, Nothing is returned
        ' without touching the list.
        If mRWLockGaugeList Is Nothing Then
            Return Nothing
        End If

        mRWLockGaugeList.EnterReadLock()
        Try
            ' Only the first match is taken, so if two gauges share the main duty, the one met
            ' first in the dictionary's enumeration wins.
            Dim pGauge As GaugeBase = mGaugeList.Values.FirstOrDefault(Function(p) p.mConfig.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.main)
            If pGauge Is Nothing Then
                Return Nothing
            Else
                ' The GaugeBase is converted to GaugeEnraf on return, so a gauge of another type
                ' holding the main duty raises a cast error here.
                Return pGauge
            End If
        Finally
            ' Runs on every exit, including the returns above and any exception, so the read lock
            ' is always released.
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Same locked lookup as getMainGauge, for the gauge with the second duty.
    ''' </summary>
    Public Function getSecondGauge() As GaugeEnraf
        If mRWLockGaugeList Is Nothing Then
            Return Nothing
        End If

        mRWLockGaugeList.EnterReadLock()
        Try
            Dim pGauge As GaugeBase = mGaugeList.Values.FirstOrDefault(Function(p) p.mConfig.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.second)
            If pGauge Is Nothing Then
                Return Nothing
            Else
                Return pGauge
            End If
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Same lookup for the ltd duty, returned as GaugeModbusRTULTD; the conversion fails if that
    ''' gauge is of another type.
    ''' </summary>
    Public Function getLTDGauge() As GaugeModbusRTULTD
        If mRWLockGaugeList Is Nothing Then
            Return Nothing
        End If

        mRWLockGaugeList.EnterReadLock()
        Try
            Dim pGauge As GaugeBase = mGaugeList.Values.FirstOrDefault(Function(p) p.mConfig.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.ltd)
            If pGauge Is Nothing Then
                Return Nothing
            Else
                Return pGauge
            End If
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Same locked lookup, for the gauge with the alarm duty.
    ''' </summary>
    Public Function getAlarmGauge() As GaugeEnraf
        If mRWLockGaugeList Is Nothing Then
            Return Nothing
        End If

        mRWLockGaugeList.EnterReadLock()
        Try
            Dim pGauge As GaugeBase = mGaugeList.Values.FirstOrDefault(Function(p) p.mConfig.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.alarm)
            If pGauge Is Nothing Then
                Return Nothing
            Else
                Return pGauge
            End If
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Same locked lookup, for the gauge with the third duty.
    ''' </summary>
    Public Function getThirdGauge() As GaugeEnraf
        If mRWLockGaugeList Is Nothing Then
            Return Nothing
        End If

        mRWLockGaugeList.EnterReadLock()
        Try
            Dim pGauge As GaugeBase = mGaugeList.Values.FirstOrDefault(Function(p) p.mConfig.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.third)
            If pGauge Is Nothing Then
                Return Nothing
            Else
                Return pGauge
            End If
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function

#End Region

#Region " 初始化 "
    Public Overrides Function init() As HandleResult
        With mData
            ' Only unset (None) sources are filled, so a duty already chosen in the data is kept.
            If .fLevelStatusX.A = DalnoLix.Entity.EMGaugeDuty.None Then
                .fLevelStatusX.A = DalnoLix.Entity.EMGaugeDuty.main
            End If

            ' With LTD present, temperature and measured density both default to the ltd gauge;
            ' without it, temperature comes from the main gauge and density from the third.
            If MyHub.mBase.mHaveLTD = True Then
                If .fTemperatureStatusX.A = DalnoLix.Entity.EMGaugeDuty.None Then
                    .fTemperatureStatusX.A = DalnoLix.Entity.EMGaugeDuty.ltd
                End If
                If .fMeasureDensityStatusX.A = DalnoLix.Entity.EMGaugeDuty.None Then
                    .fMeasureDensityStatusX.A = DalnoLix.Entity.EMGaugeDuty.ltd
                End If
            Else
                If .fTemperatureStatusX.A = DalnoLix.Entity.EMGaugeDuty.None Then
                    .fTemperatureStatusX.A = DalnoLix.Entity.EMGaugeDuty.main
                End If

                If .fMeasureDensityStatusX.A = DalnoLix.Entity.EMGaugeDuty.None Then
                    .fMeasureDensityStatusX.A = DalnoLix.Entity.EMGaugeDuty.third
                End If
            End If

        End With
        ' The defaults are written before MyBase.init runs, so the base initialisation sees them.
        Return MyBase.init()
    End Function
#End Region

    ''' <summary>
    ''' 添加设备,并连接设备使之能测量,如果设备已连接，则仅能加入到监控罐内
    ''' </summary>
    ''' <param name="pGauge"></param>
    ''' <remarks></remarks>
    Public Overrides Sub addGauge(ByVal pGauge As GaugeBase)
        ' No LNG-specific handling; adding and connecting the gauge is left entirely to the base
        ' class.
        MyBase.addGauge(pGauge)

    End Sub

    ''' <summary>
    ''' 当测量密度计算方式发生改变时执行
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub measureDensityChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' Passing Nothing skips the density step in setObsDensity, so only the observed
        ' temperature is refreshed.
        setObsDensity(Nothing, EMDensityMeasureType.NONE, "")

    End Sub

    ''' <summary>
    ''' 设定罐的输入密度
    ''' </summary>
    ''' <param name="pDensityX"></param>
    ''' <param name="pDensityType"></param>
    ''' <param name="pDensityInfo"></param>
    ''' <remarks></remarks>
    Public Overrides Sub setObsDensity(ByVal pDensityX As TankDataStatus, ByVal pDensityType As EMDensityMeasureType, ByVal pDensityInfo As String)
        ' The observed density status is updated only when a density source is given.
        If pDensityX IsNot Nothing Then
            _Data.fObsDensityStatusX.inherit(_Data.fObsDensity, pDensityX)
        End If
        ' The observed temperature is refreshed from the current temperature status whenever a
        ' temperature value exists, whatever the density argument.
        If mData.fTemperature IsNot Nothing Then
            _Data.fObsTemperatureStatusX.inherit(_Data.fObsTemperature, _Data.fTemperatureStatusX)
        End If
    End Sub
End Class
