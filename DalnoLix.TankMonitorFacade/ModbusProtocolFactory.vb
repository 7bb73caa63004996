' Picks the Modbus handler for a communication config: serial media gets an RTU handler and
' ethernet media gets a TCP handler.
Imports DalnoLix.Entity

Public Class ModbusProtocolFactory
    Public Function make(ByVal pParent As ModbusExport, ByVal pConfig As Entity.Config_Communication) As ModbusProtocolBase
        If pConfig.fMediaType = EMMediaType.serialPort Then
            '串口通讯
            Return New ModbusProtocolRTU(pParent, pConfig)
        ElseIf pConfig.fMediaType = EMMediaType.ethernetPort Then
            '以太网通讯
            Return New ModbusProtocolTcp(pParent, pConfig)
        End If

        ' Any other media type yields Nothing.
        Return Nothing
    End Function
End Class
