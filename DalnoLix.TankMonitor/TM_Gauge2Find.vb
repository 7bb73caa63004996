' Stores a GUID once so findByGID can serve as a predicate matching gauge configs whose fGID
' equals it.
Option Explicit On

Imports DalnoLix.Entity
Public Class TM_Gauge2Find
    Private _gid As Guid
    Public Sub New(pGID As Guid)
        _gid = pGID
    End Sub
    Public Function findByGID(pGaugeConfig As TM_Gauge_Config) As Boolean
        ' A Nothing config throws NullReferenceException.
        Return pGaugeConfig.fGID = _gid
    End Function
End Class
