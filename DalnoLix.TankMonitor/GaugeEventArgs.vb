Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

' A copy of the fuller GaugeValueStatusChangedEventArgs in DalnoLix.Entity or DalnoLix.ShareModule (built); this one stays out of the build.
#If CopyOutOfBuild Then
''' <summary>
''' Only one of mValueStatusManager or mValueStatus is set, depending on the constructor. The
''' other keeps its default.
''' </summary>
Public Class GaugeValueStatusChangedEventArgs
    Inherits EventArgs

    Public mGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType

    Public mValueStatusManager As DalnoLix.ShareModule.DataStatusManage

    Public mValueStatus As DalnoLix.Contracts.Base.EMDataStatus

    Public Sub New(pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType, pValueStatusManager As DalnoLix.ShareModule.DataStatusManage)
        mGaugeValueType = pGaugeValueType
        mValueStatusManager = pValueStatusManager
    End Sub

    Public Sub New(pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType, pValueStatus As DalnoLix.Contracts.Base.EMDataStatus)
        mGaugeValueType = pGaugeValueType
        mValueStatus = pValueStatus
    End Sub
End Class
#End If

''' <summary>
''' Fills the inherited message fields mInfo, minfoStatus and muserData.
''' </summary>
Public Class GaugeMissionEventArgs
    Inherits MMSMessageArgs

    Public mGaugeMission As DalnoLix.ShareModule.EnumGaugeMission

    Public Sub New(pGaugeStatus As DalnoLix.ShareModule.EnumGaugeMission, pMessage As String, pMessageStatus As EMMessageStatus)
        mGaugeMission = pGaugeStatus
        mInfo = pMessage
        minfoStatus = pMessageStatus
    End Sub

    Public Sub New(pGaugeStatus As DalnoLix.ShareModule.EnumGaugeMission, pmessage As String, pmessageStatus As EMMessageStatus, puserData As Object)
        Me.New(pGaugeStatus, pmessage, pmessageStatus)
        muserData = puserData
    End Sub
End Class

' A copy of the fuller GaugeStatusChangedEventArgs in DalnoLix.Entity or DalnoLix.ShareModule (built); this one stays out of the build.
#If CopyOutOfBuild Then
Public Class GaugeStatusChangedEventArgs
    Inherits EventArgs

    Public mGaugeStatus As DalnoLix.Contracts.Base.EMDataStatus

    Public mStatus As DalnoLix.ShareModule.DataStatusManage

    Public Sub New(pGaugeStatus As DalnoLix.Contracts.Base.EMDataStatus, pStatusEntity As DalnoLix.ShareModule.DataStatusManage)
        mGaugeStatus = pGaugeStatus
        mStatus = pStatusEntity
    End Sub
End Class
#End If

' A copy of the fuller GaugeCommEventArgs in DalnoLix.Entity or DalnoLix.ShareModule (built); this one stays out of the build.
#If CopyOutOfBuild Then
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
#End If

' A copy of the fuller GaugeDataEventArgs in DalnoLix.Entity or DalnoLix.ShareModule (built); this one stays out of the build.
#If CopyOutOfBuild Then
Public Class GaugeDataEventArgs
    Inherits EventArgs

    Public mGaugeData As DalnoLix.Entity.GaugeData

    Public Sub New(pHistoryData As DalnoLix.Entity.GaugeData)
        mGaugeData = pHistoryData
    End Sub
End Class
#End If
