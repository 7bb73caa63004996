'通讯协议类型
Public Enum EMExportProtocolType
    modbus = 1
    opc = 2
    db = 4
    emDSP = 8
    ' The database export writes the fields that the tank data exports (ExportDataAttribute's
    ' default, OPC and Modbus; no field carries db), so its field list takes those.
    DBExport = modbus Or opc
End Enum
