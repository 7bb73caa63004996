''' <summary>
''' Event data naming which gauge value type changed status and carrying either a status manager or
''' a plain data status, depending on the constructor; the other field keeps its default, Nothing
''' for the manager or zero for the status.
''' </summary>
Public Class GaugeValueStatusChangedEventArgs
        Inherits EventArgs
        Public mGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType
        Public mValueStatusManager As DataStatusManage
        Public mValueStatus As DalnoLix.Contracts.Base.EMDataStatus

        Public Sub New(ByVal pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType, ByVal pValueStatusManager As DataStatusManage)
            mGaugeValueType = pGaugeValueType
            mValueStatusManager = pValueStatusManager
        End Sub

        Public Sub New(ByVal pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType, ByVal pValueStatus As DalnoLix.Contracts.Base.EMDataStatus)
            mGaugeValueType = pGaugeValueType
            mValueStatus = pValueStatus
        End Sub

End Class
