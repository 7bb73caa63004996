''' <summary>
''' 罐区仪表串口适配器（RS232/RS485 至 CIU）
''' </summary>
Public Class TankCommunicationAdapter
    Inherits ComAdapterBase

    ''' <summary>
    ''' Passes the CIU settings and receive callback, such as ProtocolEnraf.getInputMessage,
    ''' unchanged to ComAdapterBase.
    ''' </summary>
    Public Sub New(ByVal pComConfig As Config_CIU, ByVal pReceiveDataCaller As DGReceiveData)
        MyBase.New(pComConfig, pReceiveDataCaller)
    End Sub
End Class
