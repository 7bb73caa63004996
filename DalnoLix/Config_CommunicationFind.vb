''' <summary>
''' Holds a Guid. findByGID returns, as an Object, whether a communication row's mGID equals it.
''' </summary>
Public Class Config_CommunicationFind
    Private _gid As Guid

    Public Sub New(ByVal pGID As Guid)
        _gid = pGID
    End Sub

    Public Function findByGID(ByVal pComm As Config_Communication) As Object
        If pComm.mGID = _gid Then
            Return True
        End If
        Return False
    End Function
End Class
