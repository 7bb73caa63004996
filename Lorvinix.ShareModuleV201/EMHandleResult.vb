''' <summary>
''' Outcome codes for a handled step, each a distinct power of two.
''' </summary>
Public Enum EMHandleResult
    handleEnd = 1
    handleContinue = 2
    handleFail = 4
    handleOK = 8
    handleCancel = 16
End Enum
