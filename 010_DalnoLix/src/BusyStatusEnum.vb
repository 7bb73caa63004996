''' <summary>
''' system busy status
''' </summary>
''' <remarks></remarks>
Public Enum BusyStatusEnum
    systemExitBegin = &H3

    systemExitOK = &H4

    systemBusyBegin = &H5
    systemBusyEnd = &H6
    systemBusyProgress = &H7

    systemExitProgress = &H8

    systemEnterProgress = &HA
End Enum
