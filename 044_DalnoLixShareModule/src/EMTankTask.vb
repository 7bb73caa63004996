Imports Lorvinix.ShareModule
''' <summary>
''' tank task type
''' </summary>
Public Enum EMTankTask
    ''' <summary>
    ''' Each task is its own bit (1 to 64), so sets combine with Or; without a Flags attribute,
    ''' ToString shows a combination as a number.
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_input")>
    input = 1

    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_output")>
    output = 2

    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_switchin")>
    switchin = 4

    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_switchout")>
    switchout = 8

    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_lostCheck")>
    lostCheck = 16

    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_otherTwoStepTask")>
    otherTwoStepTask = 32

    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_otherOneStepTask")>
    otherOneStepTask = 64
End Enum
