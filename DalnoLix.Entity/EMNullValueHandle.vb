' Chooses what an export writes in place of a missing value, each choice with an EnumDefind
' description, and gives the Modbus output's names as aliases of the same values.
Imports Lorvinix.ShareModule
Public Enum EMNullValueHandle
    <SRDescriptionAttribute(GetType(EnumDefind), "EMNullValueHandle_disableExport")>
    disableExport = 1
    <SRDescriptionAttribute(GetType(EnumDefind), "EMNullValueHandle_zeroExport")>
    zeroExport = 2
    <SRDescriptionAttribute(GetType(EnumDefind), "EMNullValueHandle_minValueExport")>
    minValueExport = 4
    <SRDescriptionAttribute(GetType(EnumDefind), "EMNullValueHandle_maxValueExport")>
    maxValueExport = 8
    <SRDescriptionAttribute(GetType(EnumDefind), "EMNullValueHandle_userDefindExport")>
    userDefindExport = 16
    ' The Modbus output's (DalnoLix.TankMonitorFacade) names; a new register item answers 0 for a missing value.
    Zero = zeroExport
    Min = minValueExport
    Max = maxValueExport
    UserDefind = userDefindExport
    ''' <summary>
    ''' Default is bracketed because it is a Visual Basic keyword. It shares the value 2 with
    ''' zeroExport and Zero.
    ''' </summary>
    [Default] = zeroExport
End Enum
