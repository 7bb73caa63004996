''' <summary>
''' Weight-flow unit codes; only one member, valued 1, is defined.
''' </summary>
Public Enum EMWeightFlow
    '吨/小时
    fWeightT_h = &H1

End Enum
