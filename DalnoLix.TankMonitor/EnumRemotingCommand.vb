''' <summary>
''' Remoting commands that choose between the actual and the virtual communication channel.
''' </summary>
Public Enum EnumRemotingCommand As Integer
    useActualComm = 10
    useVirtualComm = 11
End Enum
