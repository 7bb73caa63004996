Imports Lorvinix.ShareModule
''' <summary>
''' 4 is skipped, and usbPort is 8. Values are bits.
''' </summary>
Public Enum EMMediaType
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMMediaType_serialPort")>
    serialPort = 1
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMMediaType_ethernetPort")>
    ethernetPort = 2
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMMediaType_usbPort")>
    usbPort = 8
End Enum
