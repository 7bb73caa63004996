''' <summary>
''' 数字采集数据推送方向
''' </summary>
''' <remarks></remarks>
Public Enum EMExportProtocolType
    modbus = &H1
    opc = &H2
    db = &H4
    ' Other names of the three directions, as ExportDataAttribute spells them.
    emYS = modbus : emSDY = opc : emDNY = db
End Enum
