'储存状态
Public Enum EMGaugeSaveType
    ''' <summary>
    ''' changedSave is 1 and exitSave is 2, so zero matches neither member.
    ''' </summary>
    changedSave = 1
    exitSave = 2
End Enum
