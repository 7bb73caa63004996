' Modbus gauge for TCP links: every command it builds starts from a blank PacketModbusTcpRequest
' bound to this gauge.
Imports DalnoLix.Entity

Public Class GaugeModbusTcp
    Inherits GaugeModbusBase

    Public Overrides Function createNextCommand() As PacketRequestBase
        ' A command that is not a TCP request comes back as Nothing.
        Return TryCast(getNextCommand(getEmptyCommand), PacketModbusTcpRequest)
    End Function

    Public Sub New(ByVal pConfig As TM_Gauge_Config, ByVal pData As GaugeData)

        MyBase.New(pConfig, pData)
    End Sub

    Public Overrides Function getEmptyCommand() As PacketRequestBase
        Return New PacketModbusTcpRequest(Me)
    End Function
End Class
