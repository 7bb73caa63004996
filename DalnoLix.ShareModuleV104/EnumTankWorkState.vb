' Tank working states as single-bit values, each tied to a described resource through
' SRDescription.
Imports Lorvinix.ShareModuleV103

''' <summary>
''' 罐工作状态的定义
''' </summary>
''' <remarks></remarks>
Public Enum EnumTankWorkState
    ''' <summary>
    ''' These resource keys use the prefix rsEnumTankRunState.
    ''' </summary>
    <SRDescription(GetType(EnumDefind), "rsEnumTankRunState_still")> _
    still = &H1
    <SRDescription(GetType(EnumDefind), "rsEnumTankRunState_auto")> _
    auto = &H2
    <SRDescription(GetType(EnumDefind), "rsEnumTankRunState_input")> _
    input = &H4
    <SRDescription(GetType(EnumDefind), "rsEnumTankRunState_output")> _
    output = &H8
End Enum
