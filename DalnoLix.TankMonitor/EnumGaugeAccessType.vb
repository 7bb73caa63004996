''' <summary>
''' Kinds of gauge access, numbered 1 to 7, from density to average temperature.
''' </summary>
Public Enum EnumGaugeAccessType As Integer
    servoDensityMeasure = 1
    manualCommand = 2
    waterMeasure = 3
    multiTemMeasure = 4
    multiPressMeasure = 5
    errorCodeMeasure = 6
    avgTemMeasure = 7
End Enum
