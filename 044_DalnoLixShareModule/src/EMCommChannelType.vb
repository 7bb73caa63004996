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
End Enum
