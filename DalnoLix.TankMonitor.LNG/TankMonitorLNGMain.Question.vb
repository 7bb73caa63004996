Partial Public Class TankMonitorLNGMain

    ''' <summary>
    ''' A start step that may fail without stopping the module (redundancy, MEF): on failure the
    ''' user is asked whether to go on without it. Yes gives success, so the start carries on; No
    ''' gives the failure back, so the caller's throwIfFalse stops the start.
    ''' </summary>
    Protected Function questionWhenFalse(pResult As SuccessFailResult) As SuccessFailResult
        If pResult Is Nothing OrElse pResult.mResult = EMSuccessFail.resultSuccess Then Return SuccessFailResult.mSuccessResult
        If MsgBox($"{getExtendName()}:{pResult.mInfo},{My.Resources.rsConfirmContinue}", MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.Yes Then
            Return SuccessFailResult.mSuccessResult
        End If
        Return pResult
    End Function

End Class
