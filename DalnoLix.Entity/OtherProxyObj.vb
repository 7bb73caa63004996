Imports DalnoLix.ShareModule

' A copy of DalnoLix.ShareModule.GaugeStatusChangedEventArgs, which is built; this one stays out of the build.
#If CopyOutOfBuild Then
''' <summary>
''' Unlike the value-status arguments, this constructor sets both status fields.
''' </summary>
Public Class GaugeStatusChangedEventArgs
	Inherits EventArgs

	Public mGaugeStatus As DalnoLix.ShareModule.EMDataStatus
	Public mStatus As DataStatusManage

	Public Sub New(pGaugeStatus As DalnoLix.ShareModule.EMDataStatus, pStatusEntity As DataStatusManage)
		mGaugeStatus = pGaugeStatus
		mStatus = pStatusEntity
	End Sub
End Class
#End If

Public Class GaugeDataEventArgs
    Inherits System.EventArgs
    Public Sub New(ByVal pHistoryData As GaugeData)
        mGaugeData = pHistoryData
    End Sub
    Public mGaugeData As GaugeData
End Class

' A copy of DalnoLix.ShareModule.EMGaugeCommunication, which is built; this one stays out of the build.
#If CopyOutOfBuild Then
''' <summary>
''' Members run 0 to 4; beginCommunication is also the default.
''' </summary>
Public Enum EMGaugeCommunication
	beginCommunication = 0
	beginRequest
	responseEndRequest
	responseDelay
	noResponse
End Enum
#End If
