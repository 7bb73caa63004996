Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

''' <summary>
''' Only one of mValueStatusManager or mValueStatus is set, depending on the constructor. The
''' other keeps its default.
''' </summary>
Public Class GaugeValueStatusChangedEventArgs
    Inherits EventArgs

    Public mGaugeValueType As EnumGaugeValueType

    Public mValueStatusManager As DataStatusManage

    Public mValueStatus As EMDataStatus

    Public Sub New(pGaugeValueType As EnumGaugeValueType, pValueStatusManager As DataStatusManage)
        mGaugeValueType = pGaugeValueType
        mValueStatusManager = pValueStatusManager
    End Sub

    Public Sub New(pGaugeValueType As EnumGaugeValueType, pValueStatus As EMDataStatus)
        mGaugeValueType = pGaugeValueType
        mValueStatus = pValueStatus
    End Sub
End Class

''' <summary>
''' Fills the inherited message fields mInfo, minfoStatus and muserData.
''' </summary>
Public Class GaugeMissionEventArgs
    Inherits MMSMessageArgs

    Public mGaugeMission As EnumGaugeMission

    Public Sub New(pGaugeStatus As EnumGaugeMission, pMessage As String, pMessageStatus As EMMessageStatus)
        mGaugeMission = pGaugeStatus
        mInfo = pMessage
        minfoStatus = pMessageStatus
    End Sub

    Public Sub New(pGaugeStatus As EnumGaugeMission, pmessage As String, pmessageStatus As EMMessageStatus, puserData As Object)
        Me.New(pGaugeStatus, pmessage, pmessageStatus)
        muserData = puserData
    End Sub
End Class

Public Class GaugeStatusChangedEventArgs
    Inherits EventArgs

    Public mGaugeStatus As DalnoLix.Entity.EMDataStatus

    Public mStatus As DalnoLix.Entity.DataStatusManage

    Public Sub New(pGaugeStatus As DalnoLix.Entity.EMDataStatus, pStatusEntity As DalnoLix.Entity.DataStatusManage)
        mGaugeStatus = pGaugeStatus
        mStatus = pStatusEntity
    End Sub
End Class

''' <summary>
''' The single-argument constructor leaves mMessage as Nothing.
''' </summary>
Public Class GaugeCommEventArgs
    Inherits EventArgs

    Public mGaugeComm As EMGaugeCommunication

    Public mMessage As String

    Public Sub New(pGaugeStatus As EMGaugeCommunication, pMessage As String)
        Me.New(pGaugeStatus)
        mMessage = pMessage
    End Sub

    Public Sub New(pGaugeStatus As EMGaugeCommunication)
        mGaugeComm = pGaugeStatus
    End Sub
End Class

Public Class GaugeDataEventArgs
    Inherits EventArgs

    Public mGaugeData As DalnoLix.Entity.GaugeData

    Public Sub New(pHistoryData As DalnoLix.Entity.GaugeData)
        mGaugeData = pHistoryData
    End Sub
End Class
