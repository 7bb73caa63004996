' Kinds of gauge, numbered 1 to 6 in sequence rather than as bit flags. Each value therefore names
' exactly one kind and values are not meant to be combined. Every member has an SRDescription key
' on EnumDefind.
Option Strict On
Option Explicit On
Imports Lorvinix.ShareCodeLib
Public Enum EnumGaugeClass
    
    <SRDescription(GetType(EnumDefind), "rsEnumGaugeClass_enrafLeidaGauge")> _
    enrafLeidaGauge = 1
    <SRDescription(GetType(EnumDefind), "rsEnumGaugeClass_enrafServoGauge")> _
    enrafServoGauge = 2

    <SRDescription(GetType(EnumDefind), "rsEnumGaugeClass_modbusGauge")> _
    modbusGauge = 3

    <SRDescription(GetType(EnumDefind), "rsEnumGaugeClass_LTDGauge")> _
    LTDGauge = 4

    <SRDescription(GetType(EnumDefind), "rsEnumGaugeClass_plusModbusGauge")> _
    plusModbusGauge = 5

    <SRDescription(GetType(EnumDefind), "rsEnumGaugeClass_opcGauge")> _
    opcGauge = 6

End Enum
