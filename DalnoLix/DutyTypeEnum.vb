' Day and night duty kinds, each tagged with an SRDescription resource key.
Imports Lorvinix.ShareCodeLib
Public Enum DutyTypeEnum
    <SRDescription(GetType(EnumDefind), "rsDutyTypeEnum_Day")> _
    DutyDay = &H1
    <SRDescription(GetType(EnumDefind), "rsDutyTypeEnum_Night")> _
    DutyNight = &H2
End Enum
