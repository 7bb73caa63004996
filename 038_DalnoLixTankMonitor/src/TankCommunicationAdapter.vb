Imports Lorvinix

Public Class TankCommunicationAdapter : Inherits ComAdapterBase
    ''' <summary>
    ''' Assigning these WithEvents fields attaches the handlers, and setting them to Nothing in
    ''' Dispose detaches them.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent

    Private WithEvents _MyEvent As MyEvent

    Public Sub New(pComConfig As DalnoLix.Entity.Config_Communication, ByVal pReceiveDataCaller As DGReceiveData, ByVal pIsSlave As Boolean)
        MyBase.New(pComConfig, pReceiveDataCaller, pIsSlave)
    End Sub

    Public Sub New(pComConfig As DalnoLix.Entity.Config_Communication, ByVal pReceiveDataCaller As DGReceiveData)
        ' Slave mode is taken from the configuration.
        MyBase.New(pComConfig, pReceiveDataCaller, pComConfig.mSlaveMode)
    End Sub

    Public Overrides Function init() As ShareModuleV200.SuccessFailResult
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        _MyEvent = MyHub.mModuleMain.mEvent

        ' Handlers are attached before the base init runs.
        Return MyBase.init()
    End Function

    Protected Overrides Function openCom() As ShareModuleV200.SuccessFailResult
        MyHub.mBase.mDebugLog.writerDebug("openComA", "Comm")
        Try
            xComCtrl.Open()
            ' Clears bytes left in the port buffers so that reading starts from fresh data.
            xComCtrl.DiscardInBuffer()
            xComCtrl.DiscardOutBuffer()

            MyHub.mBase.mMessageCenter.addMessage(Me.portName + "串口打开", DalnoLix.ShareModuleV201.EMMessageStatus.Information, DalnoLix.ShareModuleV201.EMGlobalMessageShowLocation.None)

            ' Reset only after a successful open; a failed open keeps the count.
            _RestartCount = 0
            Return ShareModuleV200.SuccessFailResult.mSuccessResult

        Catch ex As Exception
            Dim vMessage As String = String.Format("串口:{0}无法打开，原因:{1}", Me.portName, ex.Message)
            ' A failure is shown as a popup, while a successful open is logged without being
            ' shown.
            MyHub.mBase.mMessageCenter.addMessage(vMessage, DalnoLix.ShareModuleV201.EMMessageStatus.Exception, DalnoLix.ShareModuleV201.EMGlobalMessageShowLocation.Popup)

            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankCommunicationADapter.openCom", "TankCommunicationADapter.openCom")

            Return ShareModuleV200.SuccessFailResult.createFailResult(vMessage)
        End Try
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        _GlobalEvent = Nothing
        _MyEvent = Nothing

        MyBase.Dispose(disposing)
    End Sub

    Private Sub _GlobalEvent_eGlobalEvent(sender As Object, e As GlobalEventArgs) Handles _GlobalEvent.eRestart
        ' Other restart kinds are ignored here.
        If e.mEvent = EMRestart.Communication_Suspend Then
            Me.suspend()
        ElseIf e.mEvent = EMRestart.Communication_Comeback Then
            Me.comeback()
        End If
    End Sub

End Class
