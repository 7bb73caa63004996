' Defines LTD operating modes as single bits and probe run states as sequential codes, each with a
' localized EnumDefind description.
Imports Lorvinix.ShareModule
''' <summary>
''' Mode values are powers of two from 1 to 16, and none is zero.
''' </summary>
Public Enum EMLTDMode
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMLTDMode_Manual")>
    Manual = 1
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMLTDMode_Calibrate")>
    Calibrate = 2
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMLTDMode_Auto")>
    Auto = 4
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMLTDMode_Profile")>
    Profile = 8
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMLTDMode_TopScan")>
    TopScan = 16
End Enum
''' <summary>
''' Run values are consecutive, 1 to 7, rather than bits, so they are compared for equality: UpSlow
''' Or UpMedium gives 3, which is simply UpMedium.
''' </summary>
Public Enum EMLTDProbeRun
    ''' <summary>
    ''' The description keys use the rsEMEMLTDProbeRun prefix exactly as written.
    ''' </summary>
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMEMLTDProbeRun_emStop")>
    emStop = 1
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMEMLTDProbeRun_UpSlow")>
    UpSlow = 2
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMEMLTDProbeRun_UpMedium")>
    UpMedium = 3
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMEMLTDProbeRun_UpFast")>
    UpFast = 4
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMEMLTDProbeRun_DownSlow")>
    DownSlow = 5
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMEMLTDProbeRun_DownMedium")>
    DownMedium = 6
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMEMLTDProbeRun_DownFast")>
    DownFast = 7
End Enum
