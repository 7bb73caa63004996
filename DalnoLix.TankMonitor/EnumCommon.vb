Imports Lorvinix.Utilities

Public Module EnumCommon
' A copy of the fuller EnumGaugeClass in DalnoLix.Entity or DalnoLix.ShareModule (built); this one stays out of the build.
#If CopyOutOfBuild Then
  Public Enum EnumGaugeClass
    enrafLeidaGauge = 1
    enrafServoGauge
    modbusGauge
  End Enum
#End If

' A copy of EnumTankMonitor.EnumTemMeasureType in DalnoLix.Entity (built), whose members are bits; this one stays out of the build.
#If CopyOutOfBuild Then
  Public Enum EnumTemMeasureType
    none = 1
    singleTem = 2
    multiTem
  End Enum
#End If

' A copy of the fuller EnumTankTask in DalnoLix.Entity or DalnoLix.ShareModule (built); this one stays out of the build.
#If CopyOutOfBuild Then
  Public Enum EnumTankTask
    input = 1
    output
    switchin
    switchout
    switch
  End Enum
#End If
' A copy of EnumTankMonitor.EnumPressMeasureType in DalnoLix.Entity (built), whose members are bits (the gauge
' settings combine them with Or); this one stays out of the build.
#If CopyOutOfBuild Then
  Public Enum EnumPressMeasureType
    P1 = 1
    P2 = 2
    P3 = 3
  End Enum
#End If

  ''' <summary>
  ''' Each value is a separate bit, so values can be combined with Or without overlap.
  ''' </summary>
  Public Enum EnumDensityMeasureType
    SERVO = 2
    HIMS = 4
    HTG = 8
  End Enum

  Public Enum EnumTankRunState
    still = 1
    auto
    input
    output
  End Enum

  Public Enum EnumFormIndex
    singleView = 1
    multiTank
    OneTankHistory
    MultiTankPropertyHistory
    TableView
    HistoryView
    ''' <summary>
    ''' Value 7 is unassigned; the members after this take 9 and 10.
    ''' </summary>
    productView = 8
    groupProductView
    flowMonitorView
  End Enum

  Public Enum EnumTMMessage
    statusControl = 2
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [cGaugeMeasureResult] = 3
    [Information] = statusControl
    [eConnectRequest] = 4
  End Enum

  Public Enum EnumTMEvents
    CommStatus = 1
    selectTank = 2
    selectTankGroup = 9
    tankFileter = 3
    tankMonitorConfigBegin = 5
    tankMonitorConfigEnd = 6
    ciuConnected = 7
    ciuDisconnected = 8
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [TankChanged] = selectTank
  End Enum

  Public Enum EnumTankTimerType
    realReport = 1
    ''' <summary>
    ''' Value 2 is unassigned; the members below count up from 4 to 10.
    ''' </summary>
    waterMeasure = 3
    densityMeasure
    pressMeasure
    temMeasure
    taskBegin
    taskEnd
    avgTemMeasure
    manualCommand

    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [ReportTimer] = realReport
    [CheckRealTimeReport] = realReport
    [HandCommand] = manualCommand
    [Truing] = taskBegin
    [cTemDensityTimer] = densityMeasure
    [cTemPressureTimer] = pressMeasure
    [cTemTemperatureTimer] = temMeasure
    [cTemAvgTempTimer] = avgTemMeasure
    [cTemWaterTimer] = waterMeasure
    [cTemManualTimer] = manualCommand
    [密度检测] = densityMeasure
    [压力检测] = pressMeasure
    [温度检测] = temMeasure
    [平均温度检测] = avgTemMeasure
    [即时报表] = manualCommand
    [输出即时报表] = realReport
    [水尺检测] = waterMeasure
    [作业开始] = taskBegin
    [作业结束] = taskEnd
    [RealReportExport] = realReport
  End Enum

' A copy of the fuller EnumProtocolType in DalnoLix.Entity or DalnoLix.ShareModule (built); this one stays out of the build.
#If CopyOutOfBuild Then
  ''' <summary>
  ''' Also distinct bits: 1, 2, 4, 8.
  ''' </summary>
  Public Enum EnumProtocolType
    enraf_GPU = 1
    modbus_RTU = 2
    gpu_UDP = 4
    modbus_TCP = 8
  End Enum
#End If
End Module
