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
    EnrafGPU = enraf_GPU_SerialPort     ' the serial GPU protocol, as the tank monitor offers it beside "GPU Ethernet" (EnrafTCP)
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [None] = noneOrAllConfig
    [EnrafDistrict] = enraf_GPU_SerialPort
    [EnrafTank] = enraf_GPU_SerialPort
    [U_Control] = 64
    [ModbusTcp] = modbus_TCP
    [Enraf_GPU] = enraf_GPU_SerialPort
    [ModbusRTU] = modbus_RTU_SerialPort
    [UnKnow] = noneOrAllConfig
    [mOPC] = opc
    [mEnragGPU_SerialPort] = enraf_GPU_SerialPort
    [mModbusRTUClient] = modbus_RTU_SerialPort
    [mModbusTCPClient] = modbus_TCP
    [ModbusServer] = modbus_TCP
    [ModbusClient] = modbus_RTU_SerialPort
    [EnRafBPM] = enraf_GPU_SerialPort
    [EnRafTSP] = enraf_GPU_SerialPort
    [EnrafTCP] = gpu_TCP
    [Enraf] = enraf_GPU_SerialPort
    [mAll] = &H7FFFFFFF     ' every protocol bit (the tank monitor tests it with And)
    [eModbusTCPClient] = modbus_TCP
    [eENRAF] = enraf_GPU_SerialPort
    [eModbusRTU] = modbus_RTU_SerialPort
    [eOPCClient] = opc
    [RTU_MODBUS] = modbus_RTU_SerialPort
    [TCP_Modbus] = modbus_TCP
    [RTU_ENRAF] = enraf_GPU_SerialPort
    [Smartwave_Client] = 128
    [CSL_CIU12Sub] = 256
    [CIUBUS] = enraf_GPU_SerialPort
    [USC5_USC6] = 512
    [OldParker] = 1024
    [TCP] = modbus_TCP
    [modbus_RTU] = modbus_RTU_SerialPort
End Enum
