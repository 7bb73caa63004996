' Lists transport modes as separate bits 1, 2 and 4, each with a resource description key.
Imports Lorvinix.ShareModule
'运输方式
Public Enum ConveyanceType
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMConveyanceType_car")>
    car = 1
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMConveyanceType_ship")>
    ship = 2
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMConveyanceType_train")>
    train = 4
End Enum
