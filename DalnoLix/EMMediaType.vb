' Connection media (serial, Ethernet, OPC, USB), each a distinct single bit carrying an
' SRDescription resource key on EnumDefind.
Imports Lorvinix.ShareCodeLib
Public Enum EMMediaType
    <SRDescription(GetType(EnumDefind), "rsEMMediaType_serialPort")> _
    serialPort = &H1

    <SRDescription(GetType(EnumDefind), "rsEMMediaType_ethernetPort")> _
    ethernetPort = &H2

    <SRDescription(GetType(EnumDefind), "rsEMMediaType_opc")> _
    opc = &H4

    <SRDescription(GetType(EnumDefind), "rsEMMediaType_usbPort")> _
    usbPort = &H8

End Enum
