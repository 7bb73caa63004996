'通讯协议类型
Public Enum EMExportProtocolType
    modbus = 1
    opc = 2
    db = 4
    emDSP = 8
    ' The names the output module's config forms (046) use for the same protocols.
    ModbusMASTER = modbus
    rOPC = opc
    DBExport = db
End Enum
