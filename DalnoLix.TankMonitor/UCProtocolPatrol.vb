Imports Lorvinix.ShareModuleV200

''' <summary>
''' Polling settings of one channel (interval, retries, receive delay), kept in the channel's
''' extend. The layout is DalnoLix's polling panel.
''' </summary>
Public Class UCProtocolPatrol
    Inherits DalnoLix.UCProtocolPatrol

    Public Property mSerialPort As Entity.CommExtendBase

    Public Property mHalt As Boolean

    Public Function run() As SuccessFailResult
        If Me.DesignMode Then Return SuccessFailResult.mDoNothingResult
        Try
            mLoaded = False
            If mSerialPort IsNot Nothing Then
                With mSerialPort
                    NumericUpDownHelper.setValue(numInterval, .fPatrolInterval)
                    NumericUpDownHelper.setValue(numWaitCount, .maxTryCount)
                    NumericUpDownHelper.setValue(xReceiveDelay, .fReceiveDelay)
                End With
            End If
            mLoaded = True
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The controls' own ranges bound every value, so the panel is always ready.
    ''' </summary>
    Public Overloads Function checkReady(sender As Object, pSubmit As Boolean) As YesNoResult
        Return YesNoResult.mYesResult
    End Function

    Public Overloads Function saveData(pSaveToStorage As Boolean) As SuccessFailResult
        If mSerialPort Is Nothing Then Return SuccessFailResult.createFailResult("未设置通讯参数")
        With mSerialPort
            .fPatrolInterval = CInt(numInterval.Value)
            .maxTryCount = CInt(numWaitCount.Value)
            .fReceiveDelay = CUShort(xReceiveDelay.Value)
        End With
        Return SuccessFailResult.mSuccessResult
    End Function
End Class
