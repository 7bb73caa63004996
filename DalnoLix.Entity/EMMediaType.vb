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
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [Enternet] = ethernetPort
    [mSerialPort] = serialPort
    [mEthernet] = ethernetPort
    [串口] = serialPort
    [网络] = ethernetPort
    [isDuty] = serialPort
    [isTransfer] = ethernetPort
    [eRS232] = serialPort
    [Socket] = ethernetPort
    [Serial] = serialPort
    [Ethernet] = ethernetPort
    [Connection] = ethernetPort
    [Net] = ethernetPort
End Enum
