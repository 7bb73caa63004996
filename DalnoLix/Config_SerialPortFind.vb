''' <summary>
''' Holds a Guid. findByGID reports whether a serial port row's mGID matches it.
''' </summary>
Public Class Config_SerialPortFind
    Private mGID As Guid

    Public Sub New(ByVal pGID As Guid)
        mGID = pGID
    End Sub

    Public Function findByGID(ByVal pPort As Config_SerialPort) As Boolean
        Return pPort.mGID = mGID
    End Function
End Class
