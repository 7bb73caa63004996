' Lists tank work states as the single-bit values 1, 2, 4 and 8, each tagged with an SRDescription
' key, so several states can be combined with Or and tested with And.
Imports Lorvinix.ShareModuleV200

''' <summary>
''' 罐工作状态
''' </summary>
''' <remarks></remarks>
Public Enum EnumTankWorkState
    '此四种类型，是为了满足需求：维修时，罐纳入监控，但是只监控液位，其他不做操作，所以此种状态下，应该保证原错误状态不变,@2019.10.28
    <SRDescription(GetType(ShareEnumDefind), "rsEnumTankRunState_still")> still = 1

    <SRDescription(GetType(ShareEnumDefind), "rsEnumTankRunState_auto")> auto = 2
    <SRDescription(GetType(ShareEnumDefind), "rsEnumTankRunState_input")> input = 4
    <SRDescription(GetType(ShareEnumDefind), "rsEnumTankRunState_output")> output = 8
End Enum
