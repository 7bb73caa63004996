''' <summary>
''' Volume-flow unit codes; only one member, valued 1, is defined.
''' </summary>
Public Enum EMVolumeFlow
    '立方米/小时
    fVolumeM3_h = &H1

   
End Enum
