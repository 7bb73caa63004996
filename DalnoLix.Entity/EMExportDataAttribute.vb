Imports Lorvinix.ShareModule
''' <summary>
''' The shifts give bits: 1&lt;&lt;1 = 2, 1&lt;&lt;2 = 4, 1&lt;&lt;3 = 8 and 1&lt;&lt;4 = 16.
''' </summary>
Public Enum EMExportDataAttribute
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMExportDataAttribute_String")>
    emString = 1
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMExportDataAttribute_Number")>
    emNumber = 1 << 1
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMExportDataAttribute_DateTime")>
    emDateTime = 1 << 2
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMExportDataAttribute_NumberCode")>
    emNumberCode = 1 << 3
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMExportDataAttribute_Boolean")>
    emBoolean = 1 << 4
    ' Another name of the same value, as the callers spell it.
    emBool = emBoolean
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [NUMBER] = emNumber
End Enum
