' Creates and registers LNG tank communication protocols for the base TankProtocolManager by
' handing construction to LNGTankProtocolFactory.
Imports DalnoLix.Base
Imports DalnoLix.Entity
Imports DalnoLix.ShareModule
Imports DalnoLix.TankMonitor
Imports Lorvinix.ShareModule
Imports Lorvinix.Contracts.Share

Public Class LNGTankProtocolManager : Inherits TankProtocolManager

    Protected Overrides Function createProtocol(ByVal pComm As Entity.Config_Communication) As SuccessFailResult
        ' A missing or paused communication config returns the do-nothing result rather than a
        ' failure, and no protocol is created.
        If pComm Is Nothing Then
            Return SuccessFailResult.mDoNothingResult
        End If
        If pComm.fPause Then
            Return SuccessFailResult.mDoNothingResult
        End If
        Try
            Dim lFR As SuccessFailResult(Of TankProtocolBase) = LNGTankProtocolFactory.createProtocol(pComm, Me)
            If lFR.mResult = EMSuccessFail.success Then
                ' The new protocol is initialised with the same config. The follow-up action given
                ' to FuncThenAct stores it in mProtocolList under the config's mGID.
                Return SuccessFailResult.FuncThenAct(lFR.mValue.init(pComm),
                    Sub()
                        Me.mProtocolList.Add(pComm.mGID, lFR.mValue)
                    End Sub)
            Else
                Return lFR.toSuccessFailResult()
            End If
        Catch ex As Exception
            '出现未预料的错误
            Dim myResult As SuccessFailResult = SuccessFailResult.createFailResult("创建通讯协议时出现错误" & ex.Message, ex)
            ' Any exception from the factory or from init is logged and returned as a fail result
            ' that carries the exception text.
            MyHub.mBase.mDebugLog.writerError(Me, ex,
                                                  "LNGTankProtocolManager.createProtocol")
            Return myResult.getSelf()
        End Try
    End Function

End Class
