Imports Lorvinix.ShareModule
''' <summary>
''' No member is zero, so an unset field of this type names no channel.
''' </summary>
Public Enum EMCommChannelType
    <SRDescription(GetType(ShareEnumDefind), "rsEMCommChannelType_main")>
    main = 1

    <SRDescription(GetType(ShareEnumDefind), "rsEMCommChannelType_backup")>
    backup = 2

    <SRDescription(GetType(ShareEnumDefind), "rsEMCommChannelType_virtual")>
    virtual = 4
    ' The Modbus TCP server of the output module (DalnoLix.TankMonitorFacade) listens on its main channel.
    TcpServer = main
    ' The tank monitor's (DalnoLix.TankMonitor) names of the channels: the main one by its medium, the backup, the virtual (redundancy client).
    eMain = main
    Primary = main
    Tcp = main
    Udp = main
    RTU = main
    LocalSerialPort = main
    Opc = main
    eBackup = backup
    RTU_Back = backup
    eVirtual = virtual
End Enum
