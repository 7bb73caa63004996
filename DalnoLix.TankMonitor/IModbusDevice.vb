' Extends ICommDevice for Modbus devices with three handlers that each take a response packet, one
' each for read, write and exception replies, and each returns success or failure.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200

''' <summary>
''' 遵守modbus，表示要实现接收返回数据的接口
''' </summary>
''' <remarks></remarks>
Public Interface IModbusDevice
    Inherits ICommDevice

    function handlerReadCommandReturn(pPacketResponse as PacketModbusResponseBase) as SuccessFailResult
    function handlerWriteCommandReturn(pPacketResponse as PacketModbusResponseBase) as SuccessFailResult
    function handlerExceptionReturn(pPacketResponse as PacketModbusResponseBase) as SuccessFailResult

End Interface
