''' <summary>
''' One indexed temperature point of a gauge, with optional height and value.
''' </summary>
Public Interface IMultiTemperatureItemHostView
    Property fGaugeGID As Guid
    Property fIndex As Integer
    Property mInstallHeight As Decimal?
    Property mValue As Decimal?
End Interface
