' Time-span units from millisecond to day, coded as distinct single bits from 1 to 16. Each has an
' SRDescription key looked up against UnitConfigEntity rather than EnumDefind.
Imports Lorvinix.ShareCodeLib
Public Enum EMTimeSpan
    <SRDescription(GetType(UnitConfigEntity), "rsEMTimeSpan_tsMilliSecond")> _
    tsMilliSecond = 1
    <SRDescription(GetType(UnitConfigEntity), "rsEMTimeSpan_tsSecond")> _
    tsSecond = 2
    <SRDescription(GetType(UnitConfigEntity), "rsEMTimeSpan_tsMinute")> _
    tsMinute = 4
    <SRDescription(GetType(UnitConfigEntity), "rsEMTimeSpan_tsHour")> _
    tsHour = 8
    <SRDescription(GetType(UnitConfigEntity), "rsEMTimeSpan_tsDay")> _
    tsDay = 16
End Enum
