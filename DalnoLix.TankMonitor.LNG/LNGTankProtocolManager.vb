''' <summary>
''' Protocol manager
''' Для разных мест где есть повторяющий фрейм
''' Тут например LNG ( с удаленной панелью и без)
''' </summary>
Public Class LNGTankProtocolManager
    Inherits TankMonitor.TankProtocolManager

    Public Sub New()
        MyBase.New
    End Sub

    Protected Overrides Function createProtocol(pComm As Entity.Config_Communication) As Lorvinix.ShareModule.SuccessFailResult
        ' A missing or paused communication creates no protocol and counts as doing nothing,
        ' not as a failure.
        If pComm Is Nothing Then
            Return Lorvinix.ShareModule.SuccessFailResult.mDoNothingResult
        End If
        If pComm.fPause Then
            Return Lorvinix.ShareModule.SuccessFailResult.mDoNothingResult  'tank fpause is tempory variable for stop manual or add device
        End If
        Try
            Dim pProtocolResult = LNGTankProtocolFactory.createProtocol(pComm, Me)
            If pProtocolResult.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
                ' The protocol is added to mProtocolList under pComm.mGID only after its init
                ' succeeds. A Nothing init result counts as success.
                Return Lorvinix.ShareModule.SuccessFailResult.FuncThenAct(pProtocolResult.mValue.init(pComm),
                        Sub() mProtocolList.Add(pComm.mGID, pProtocolResult.mValue),
                        Lorvinix.Contracts.Share.EMNothingAs.emTrue)
            Else
                Return pProtocolResult.toSuccessFailResult
            End If
        Catch ex As Exception
            ' An exception from the factory, from init or from the list Add is logged and
            ' returned as a fail result, never rethrown.
            Dim mResult = Lorvinix.ShareModule.SuccessFailResult.createFailResult($"{My.Resources.rErrCreateCommProtocol}:" & ex.Message, ex)
            mBase.mDebugLog.writerError(Me, ex, NameOf(LNGTankProtocolManager) & "." & NameOf(createProtocol))
            Return mResult.getSelf
        End Try


    End Function
End Class
