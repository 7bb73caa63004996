Imports Lorvinix.ShareModule

''' <summary>
''' 协议类型。
''' </summary> 
Public Enum EnumProtocolType
    ''' <summary>
    ''' 表示未选择、为空
    ''' </summary>
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEnumProtocolType_noneConfig")>
    noneOrAllConfig = 0

    ''' <summary>
    ''' 串行口
    ''' </summary>
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEnumProtocolType_enraf_GPU_SerialPort")>
    enraf_GPU_SerialPort = 1

    ''' <summary>
    ''' Modbus RTU(串行口)
    ''' </summary>
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEnumProtocolType_modbus_RTU_SerialPort")>
    modbus_RTU_SerialPort = 2

    ''' <summary>
    ''' UDP
    ''' </summary>
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEnumProtocolType_gpu_UDP")>
    gpu_UDP = 4
    ''' <summary>
    ''' Modbus TCP
    ''' </summary>
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEnumProtocolType_modbus_TCP")>
    modbus_TCP = 8
    ''' <summary>
    ''' OPC
    ''' </summary>
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEnumProtocolType_opc")>
    opc = 16
    ''' <summary>
    ''' TCP 
    ''' </summary>
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEnumProtocolType_gpu_TCP")>
    gpu_TCP = 32
    ' Other names of the same values, as the callers spell them.
    ModbusTcpClient = modbus_TCP
    OPCClient = opc
    EnrafGPU = gpu_TCP
End Enum
