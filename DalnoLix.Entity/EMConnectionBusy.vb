Imports Lorvinix.ShareModule
''' <summary>
''' none is 0, meaning no bit is set. Test the other values with And; backup Or restore is &amp;H11
''' = 17.
''' </summary>
Public Enum EMConnectionBusy
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMConnectionBusy_none")> none = &H0
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMConnectionBusy_backup")> backup = &H1
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMConnectionBusy_clearHistory")> clearHistory = &H2
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMConnectionBusy_shrinkDatabase")> shrinkDatabase = &H4
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMConnectionBusy_disable")> disable = &H8
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMConnectionBusy_restore")> restore = &H10
    ''' <summary>The program is still starting; closing is allowed.</summary>
    Loading = &H20
    ''' <summary>The connection settings were changed; the program must restart to use them.</summary>
    DBNeedRestart = &H40
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [Idle] = none
    [Free] = none
End Enum
