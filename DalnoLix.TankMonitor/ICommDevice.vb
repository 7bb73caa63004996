' Contract that each communicating device implements: it reports its name, address, data type and
' communication config, and it supplies either the next request packet or an empty one.
Imports DalnoLix.Entity
''' <summary>
''' 每个需要通讯的设备都要实现的接口
''' </summary>
''' <remarks></remarks>
Public Interface ICommDevice
    Function getDeviceName() As String
    Function getDeviceAddress() As UShort
    Function getDeviceDataType() As Type
    ''' <summary>
    ''' 下一个指令集合
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function createNextCommand() As PacketRequestBase
    Function getEmptyCommand() As PacketRequestBase
    Function getCommConfig() As DalnoLix.Entity.Config_Communication
End Interface
