' Drives a tank monitor channel over a serial link whose settings live in the channel's extend
' rather than in a port row. It builds on ComAdapterBase, and the base opens through xComCtrl. The
' adapter picks _serialPort from the channel's extend when the base leaves it empty, and maps a
' backup channel to that channel's port row or extend. It judges backup state by which of these
' _serialPort holds. init must run first: it hooks the global restart event, which then suspends
' or resumes the link until Dispose unhooks it.
Imports Lorvinix

Public Class TankCommunicationAdapter : Inherits ComAdapterBase
    Private WithEvents _GlobalEvent As GlobalEvent

    Private WithEvents _MyEvent As MyEvent

    Public Sub New(pComConfig As DalnoLix.Entity.Config_Communication, ByVal pReceiveDataCaller As DGReceiveData, ByVal pIsSlave As Boolean)
        MyBase.New(pComConfig, pReceiveDataCaller, pIsSlave)
    End Sub

    Public Sub New(pComConfig As DalnoLix.Entity.Config_Communication, ByVal pReceiveDataCaller As DGReceiveData)
        ' The slave flag is read from the channel configuration itself instead of being passed in.
        MyBase.New(pComConfig, pReceiveDataCaller, pComConfig.mSlaveMode)
    End Sub

    ''' <summary>
    ''' A channel of the tank monitor keeps its serial settings (port, baud rate, parity, CIU
    ''' address) in its extend (EnrafGPUSerialPortExtend, ModbusRTUClientExtend), not in a port row.
    ''' </summary>
    Protected Overrides Sub setComConfig(pComm As Object)
        MyBase.setComConfig(pComm)
        ' pComm is late-bound, so mExtend is resolved at run time.
        If Me._serialPort Is Nothing Then Me._serialPort = pComm.mExtend
    End Sub

    ''' <summary>
    ''' Without a port row, the backup is in use once other settings than the channel's extend are.
    ''' </summary>
    ''' <summary>
    ''' The backup of a tank monitor channel is another channel (bindBackupComm): its port row or its extend.
    ''' </summary>
    Public Shadows Function useBackupComm() As Lorvinix.ShareModule.HandleResult(Of String)
        ' Shadows rather than Overrides, so this mapping runs only when the call is made through a
        ' TankCommunicationAdapter reference.
        Dim vResult = MyBase.useBackupComm()
        ' If() returns mContextPort unless it is Nothing, in which case the backup channel's
        ' extend is used.
        If TypeOf Me._serialPort Is DalnoLix.Entity.Config_Communication Then Me._serialPort = If(Me._serialPort.mContextPort, Me._serialPort.mExtend)
        Return vResult
    End Function

    Public Overrides ReadOnly Property mIsBackup As Boolean
        Get
            If Me.mCommConfig.mContextPort IsNot Nothing Then Return MyBase.mIsBackup
            ' This is a reference comparison: any object other than the channel's own extend
            ' counts as the backup.
            Return Me._serialPort IsNot Me.mCommConfig.mExtend
        End Get
    End Property

    Public Overrides Function init() As Lorvinix.ShareModule.SuccessFailResult
        ' Assigning to WithEvents fields subscribes the handlers here, before the base
        ' initialisation runs.
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        _MyEvent = MyHub.mModuleMain.mEvent

        Return MyBase.init()
    End Function

    Protected Overrides Function openCom() As Lorvinix.ShareModule.SuccessFailResult
        MyHub.mBase.mDebugLog.writerDebug("openComA", "Comm")
        Try
            xComCtrl.Open()
            xComCtrl.DiscardInBuffer()
            xComCtrl.DiscardOutBuffer()

            MyHub.mBase.mMessageCenter.addMessage(Me.portName + "串口打开", DalnoLix.Contracts.Base.EMMessageStatus.Information, DalnoLix.Contracts.Base.EMGlobalMessageShowLocation.None)

            ' A successful open clears the restart counter.
            _RestartCount = 0
            Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult

        Catch ex As Exception
            Dim vMessage As String = String.Format("串口:{0}无法打开，原因:{1}", Me.portName, ex.Message)
            MyHub.mBase.mMessageCenter.addMessage(vMessage, DalnoLix.Contracts.Base.EMMessageStatus.Exception, DalnoLix.Contracts.Base.EMGlobalMessageShowLocation.Popup)

            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankCommunicationADapter.openCom", "TankCommunicationADapter.openCom")

            Return Lorvinix.ShareModule.SuccessFailResult.createFailResult(vMessage)
        End Try
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Clearing the WithEvents fields detaches the restart handler before the base releases the
        ' port.
        _GlobalEvent = Nothing
        _MyEvent = Nothing

        MyBase.Dispose(disposing)
    End Sub

    Private Sub _GlobalEvent_eGlobalEvent(sender As Object, e As GlobalEventArgs) Handles _GlobalEvent.eRestart
        ' Restart events other than these two are ignored.
        If e.mEvent = EMRestart.Communication_Suspend Then
            Me.suspend()
        ElseIf e.mEvent = EMRestart.Communication_Comeback Then
            Me.comeback()
        End If
    End Sub

End Class
