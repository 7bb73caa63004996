Imports DalnoLix.Contracts.TankMonitor

''' <summary>
''' The V1 tank's config (ITankV1.mConfig); Config_Tank implements it through its ITankConfig members.
''' </summary>
Public Interface ITankConfigV1
    Inherits ITankConfig
End Interface

''' <summary>
''' The V1 tank's real-time data (ITankV1.mData).
''' </summary>
Public Interface ITankDataV1
    Inherits ITankData
End Interface

''' <summary>
''' Additional tank data (ITankV1.mAdditionalData): the servo density and multi-temperature items,
''' as ETTankAdditionalData hands them out.
''' </summary>
Public Interface IETTankAdditionalData
    ReadOnly Property mDensityList As List(Of IServoDensityItemHostView)
    ReadOnly Property mTemperatureList As List(Of IMultiTemperatureItemHostView)
End Interface
