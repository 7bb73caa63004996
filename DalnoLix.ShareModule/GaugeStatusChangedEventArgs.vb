' Event data pairing an EMDataStatus value with a DataStatusManage entity; the constructor stores
' both unchanged in public fields.
Imports DalnoLix.Contracts.Base

Public Class GaugeStatusChangedEventArgs : Inherits EventArgs
    Public mGaugeStatus As EMDataStatus
    Public mStatus As DataStatusManage

    Public Sub New(ByVal pGaugeStatus As EMDataStatus, ByVal pStatusEntity As DataStatusManage)
        Me.mGaugeStatus = pGaugeStatus
        Me.mStatus = pStatusEntity
    End Sub
End Class
