Imports Lorvinix.ShareModule
''' <summary>
''' userWaiting is 0, so a value that was never set reads as waiting.
''' </summary>
Public Enum EMMessageHandleResult
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMMessageHandleResult_userWaiting")>
    userWaiting = 0
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMMessageHandleResult_userDO")>
    userDO = 1
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMMessageHandleResult_userCancel")>
    userCancel = 2
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMMessageHandleResult_expire")>
    expire = 4
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [mOK] = userDO
    [eConfirm] = userDO
    [eCancel] = userCancel
    [OK] = userDO
    [Cancel] = userCancel
    [eYes] = userDO
    [eOK] = userDO
End Enum
