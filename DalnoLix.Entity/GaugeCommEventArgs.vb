''' <summary>
''' Event data carrying a gauge communication state; only the two-argument constructor sets the
''' message, else it stays Nothing.
''' </summary>
Public Class GaugeCommEventArgs
    Inherits EventArgs
    Public Sub New(ByVal pGaugeStatus As EMGaugeCommunication, pMessage As String)
        Me.New(pGaugeStatus)
        mMessage = pMessage
    End Sub
    Public Sub New(ByVal pGaugeStatus As EMGaugeCommunication)
        Me.mGaugeComm = pGaugeStatus
    End Sub
    Public mGaugeComm As EMGaugeCommunication
    Public mMessage As String
End Class
