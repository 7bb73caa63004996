'通讯协议类型
Public Enum EMExportProtocolType
    modbus = 1
    opc = 2
    db = 4
    emDSP = 8
End Enum
