Imports DalnoLix.Contracts.TankMonitor

''' <summary>
''' What TM_Gauge_Config implements beyond the getX members of DalnoLix.HostSide.Legacy's IGaugeConfigHostView (compiled
''' here; IGaugeConfig names the same interface): the assistant flag and the linked communication.
''' </summary>
Partial Public Interface IGaugeConfigHostView
    ReadOnly Property fIsAssistant As Boolean
    ReadOnly Property mCommunicationConfig As Config_Communication
    Function linkCommunication(pList As List(Of Config_Communication)) As Boolean
End Interface

''' <summary>
''' A gauge data entity in its V1 form; toBase hands back the GaugeData itself.
''' </summary>
Public Interface IGaugeDataV1
    Inherits IGaugeData
    Function toBase() As GaugeData
End Interface
