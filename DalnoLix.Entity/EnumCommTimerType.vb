' Names two common timer types, numbered from 101, each described through EnumDefind resources.
Imports Lorvinix.ShareModule
Public Enum EnumCommTimerType
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEnumCommTimerType_backupDatabase")>
    backupDatabase = 101
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEnumCommTimerType_updateTankStillMonitorBase")>
    updateTankStillMonitorBase = 102
End Enum
