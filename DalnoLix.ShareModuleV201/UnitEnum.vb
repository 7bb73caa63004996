' Flow unit enums, each with one member valued 1.
Imports Lorvinix.ShareModuleV200

Public Enum EMVolumeFlowUnit
    fVolumeM3_h = 1
End Enum

Public Enum EMWeightFlowUnit
    fWeightT_h = 1
End Enum

Public Enum EMLevelFlowUnit
    fLevelMM_h = 1
End Enum
