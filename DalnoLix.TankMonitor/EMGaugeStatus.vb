Imports Lorvinix.Utilities
Public Enum EMGaugeStatus
  'servo Gauge
  normal = 1
  alarmH = 2
  alarmHH = 3
  alarmL = 4
  alarmLL = 5
  alarmFault = 6

  disconnect = 7

  ''' <summary>
  ''' Implicitly 8; values 2 to 6 are the alarm states.
  ''' </summary>
  other '探测管 ATG 流量计
End Enum
