Imports Lorvinix.Utilities

Public Module EnumCommon
  Public Enum EnumGaugeClass
    enrafLeidaGauge = 1
    enrafServoGauge
    modbusGauge
  End Enum

  Public Enum EnumTemMeasureType
    none = 1
    singleTem = 2
    multiTem
  End Enum

  Public Enum EnumTankTask
    input = 1
    output
    switchin
    switchout
    switch
  End Enum
  Public Enum EnumPressMeasureType
    P1 = 1
    P2 = 2
    P3 = 3
  End Enum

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

  End Enum

  ''' <summary>
  ''' Also distinct bits: 1, 2, 4, 8.
  ''' </summary>
  Public Enum EnumProtocolType
    enraf_GPU = 1
    modbus_RTU = 2
    gpu_UDP = 4
    modbus_TCP = 8
  End Enum
End Module
