''' <summary>
''' 检测表通讯状态
''' </summary>
Public Enum EMGaugeCommunication
    ''' <summary>
    ''' Plain sequential codes from 0 to 4, not bit flags.
    ''' </summary>
    beginCommunication = 0
    beginRequest = 1
    responseEndRequest = 2
    responseDelay = 3
    noResponse = 4
End Enum
