Imports Lorvinix.ShareModule
''' <summary>
''' There is no zero member, so a default value of 0 matches neither layer.
''' </summary>
Public Enum EMTankShellLayer
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMTankShellLayer_inside")>
    inside = 1
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMTankShellLayer_outside")>
    outside = 2
End Enum
