''' <summary>
''' The head values of a gauge's data and their status texts (DalnoLix.Entity's GaugeData implements them).
''' </summary>
Public Interface IGaugeBase
    Property fGaugeGID As Guid
    Property fGaugeStatus As String
    Property fLevelTime As Date?
    Property fLevel As Decimal?
    Property fLevelStatus As String
    Property fDobberLevel As Decimal?
    Property fDobberStatus As String
    Property fWaterLevel As Decimal?
    Property fWaterLevelStatus As String
    Property fTemperatureStatus As String
    Property fVapourTempStatus As String
    Property fP1Status As String
    Property fP2Status As String
    Property fP3Status As String
    Property fCEStatus As String
    Property fMYStatus As String
    Property fP7Status As String
End Interface

''' <summary>
''' The tank and the communication a gauge starts its connection with.
''' </summary>
Public Interface IHaveConnectionStartup
    Property fTankGID As Guid
    Property fCommGID As Guid
End Interface

''' <summary>
''' A gauge's data: head values, connection, tank and the measured density status.
''' </summary>
Public Interface IGaugeData
    Inherits IGaugeBase, IHaveConnectionStartup, Global.DalnoLix.Contracts.ITank
    Property fMeasureDensityStatus As String
End Interface

''' <summary>
''' Host view of a gauge's data (IHostTankFarmHostView.getGaugeDataList).
''' </summary>
Public Interface IGaugeDataHostView
    Inherits IGaugeData
End Interface
