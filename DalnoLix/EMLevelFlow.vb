''' <summary>
''' Level-flow unit codes; only one member, valued 1, is defined.
''' </summary>
Public Enum EMLevelFlow
    '毫米/小时
    fLevelMM_h = &H1
    
End Enum
