' Parses Enraf B-record answers into gauge level and temperature readings. The attributes on each
' class register it for one or two record codes. Its parse method reads fixed character positions
' from mResultValue: an alarm status at 0, a level status at 1 and a six-character level at 2. The
' combined records add a temperature status at 8 and a six-character temperature at 9. Level text
' goes through a private parseLevelValue, which turns the FFFFFF marker, the configured zero text
' and numbers of 199998 or more into a success or failure result before anything is pushed to the
' gauge. Each parser stores the gauge in mGauge first because handleTemperature works through that
' field, and on its normal path ends by raising the gauge's receive-end event.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201.GaugeProtocolDriveV2
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity

<EnrafProtocolParseAttribute("B"c, "B"c)>
<EnrafProtocolParseAttribute("B"c, "E"c)>
Public Class EnrafBB
    Inherits EnrafProtocolParseBase

    ''' <summary>
    ''' Returns without touching the gauge, and without raising receive-end, when the system is
    ''' halted, the gauge or packet is missing, or the result holds fewer than three characters.
    ''' </summary>
    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        If MyHub.mBase.mHalt Then Exit Sub
        If pGauge Is Nothing Then MyHub.mBase.mDebugLog.writerDebug("EnrafBB仪表对像为nothing", NameOf(EnrafBB)) : Exit Sub
        mGauge = pGauge
        If pPacket Is Nothing OrElse String.IsNullOrEmpty(pPacket.mResultValue) Then MyHub.mBase.mDebugLog.writerDebug("EnrafBB值为空", NameOf(EnrafBB)) : Exit Sub
        If pPacket.mResultValue.Length >= 3 Then Else Exit Sub
        Dim lStatus As Char = pPacket.mResultValue(0)
        Dim lLevelStatus As Char = pPacket.mResultValue(1)

        Try
            lStatus = pPacket.mResultValue(0)
            lLevelStatus = pPacket.mResultValue(1)
            ' Substring(2, 6) needs at least eight characters, so a result of three to seven
            ' characters throws here; the Catch then logs it and posts the level-format message,
            ' and receive-end is not raised.
            Dim lLevelStr As String = pPacket.mResultValue.Substring(2, 6)
            Dim lResult = parseLevelValue(lLevelStr)
            ' A successful parse updates fTempLevel and then pushes the value with its level
            ' status. A failed one marks the level as disconnected with the failure text, and the
            ' containStatus check makes the status-changed event fire only when the disconnect is
            ' first added, not for every following bad reading.
            If lResult.mResult = EMSuccessFail.resultSuccess Then
                pGauge.mData.fTempLevel = lResult.mValue
            End If
            If lResult.mResult = EMSuccessFail.resultSuccess Then
                pGauge.pushLevel(lResult.mValue, lLevelStatus)
            ElseIf lResult.mResult = EMSuccessFail.resultFail Then
                If pGauge.mData.fLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect) = False Then
                    pGauge.mData.fLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect, lResult.mInfo)
                    pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.LevelValue, pGauge.mData.fLevelStatusX)
                End If
            End If

            ' The level and alarm status characters are applied whether or not the level value
            ' parsed, so a reply of FFFFFF still updates both status flags.
            pGauge.handleLevelStatus(lLevelStatus)
            pGauge.handleGaugeAlarmStatus(lStatus)
            pGauge.raiseEventReceiveEnd()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "Enraf.AnswerB", "Enraf.AnswerB")
            MyHub.mBase.mMessageCenter.addNotSaveMessage(pGauge.mAddress & "仪表的液位数据格式出错", DalnoLix.Contracts.Base.EMMessageStatus.msError, DalnoLix.Contracts.Base.EMGlobalMessageShowLocation.mslSystemPrompt, DalnoLix.Contracts.Base.EMImportanceDegree.idEmphasis)
        End Try
    End Sub

    ''' <summary>
    ''' FFFFFF fails as no value. Text exactly equal to mGaugeZeroValue succeeds as 0 without
    ''' numeric parsing. Any other text is parsed and fails at 199998 or more, so 199997 passes and
    ''' 199998 is rejected.
    ''' </summary>
    Private Function parseLevelValue(ByVal pLevelStr As String) As SuccessFailResult(Of Decimal)
        If pLevelStr = "FFFFFF" Then
            Return SuccessFailResult(Of Decimal).createFailResult("无值FFFFFF")
        End If
        Dim lLevelValue As Decimal
        If String.Compare(MyHub.mModuleMain.mProperty.mGaugeZeroValue, pLevelStr) = 0 Then
            lLevelValue = 0
            Return SuccessFailResult(Of Decimal).createSuccessResult(lLevelValue)
        End If

        lLevelValue = ProtocolParseBase.parseDecNumerString(pLevelStr)
        If lLevelValue >= 199998 Then  '199998是问题液位，所有大于这个值为异常
            Return SuccessFailResult(Of Decimal).createFailResult("异常值" & lLevelValue)
        Else
            Return SuccessFailResult(Of Decimal).createSuccessResult(lLevelValue)
        End If
    End Function

End Class

<EnrafProtocolParseAttribute("B"c, "C"c)>
Public Class EnrafBC
    Inherits EnrafProtocolParseBase

    ''' <summary>
    ''' Any failure reading or parsing the packet is reported through the Catch as a
    ''' temperature-format message; receive-end is raised after the Try whether or not that happens.
    ''' </summary>
    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        If MyHub.mBase.mHalt Then Exit Sub
        If pGauge Is Nothing Then MyHub.mBase.mDebugLog.writerTrace("EnrafBC仪表对像为nothing", NameOf(EnrafBC)) : Exit Sub
        mGauge = pGauge

        Try
            Dim lTemperatureStatus As Char = pPacket.mResultValue(1)
            Dim lTemperatureStr As String = pPacket.mResultValue.Substring(2, 6)
            Dim lTemperatureValue As Double = ProtocolParseBase.parseNumerString(lTemperatureStr)
            handleTemperature(lTemperatureValue, lTemperatureStatus)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "EnrafBD.parse", "EnrafBD")
            MyHub.mBase.mMessageCenter.addNotSaveMessage(pGauge.mAddress & "仪表的温度数据格式出错", DalnoLix.Contracts.Base.EMMessageStatus.msError, DalnoLix.Contracts.Base.EMGlobalMessageShowLocation.mslSystemPrompt, DalnoLix.Contracts.Base.EMImportanceDegree.idEmphasis)
        End Try

        pGauge.raiseEventReceiveEnd()
    End Sub

    ''' <summary>
    ''' Applies the status character before pushing the value, so the new status is in place when
    ''' pushTemperature runs; it works on mGauge, which parse sets before calling it.
    ''' </summary>
    Public Function handleTemperature(ByVal pValue As Double, ByVal pDataStatus As Char) As Lorvinix.ShareModule.SuccessFailResult
        mGauge.handleTemperatureStatus(pDataStatus)
        Return mGauge.pushTemperature(pValue)
    End Function

End Class

<EnrafProtocolParseAttribute("B"c, "D"c)>
<EnrafProtocolParseAttribute("B"c, "F"c)>
Public Class EnrafBD
    Inherits EnrafProtocolParseBase

    ''' <summary>
    ''' Handles records carrying level and temperature together, so a full record needs fifteen
    ''' characters: level fields at 0 to 7, temperature status at 8 and temperature text at 9 to 14.
    ''' </summary>
    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        If MyHub.mBase.mHalt Then Exit Sub
        If pGauge Is Nothing Then MyHub.mBase.mDebugLog.writerTrace("EnrafBD仪表对像为nothing", NameOf(EnrafBD)) : Exit Sub
        mGauge = pGauge
        If pPacket Is Nothing OrElse String.IsNullOrEmpty(pPacket.mResultValue) Then MyHub.mBase.mDebugLog.writerTrace("EnrafBD值为空", NameOf(EnrafBD)) : Exit Sub
        If pPacket.mResultValue.Length >= 3 Then Else Exit Sub

        Try
            Dim lStatus As Char = pPacket.mResultValue(0)
            Dim lLevelStatus As Char = pPacket.mResultValue(1)
            Dim lLevelStr As String = pPacket.mResultValue.Substring(2, 6)
            Dim lResult = parseLevelValue(lLevelStr)
            If lResult.mResult = EMSuccessFail.resultSuccess Then
                pGauge.mData.fTempLevel = lResult.mValue
            End If
            If lResult.mResult = EMSuccessFail.resultSuccess Then
                pGauge.pushLevel(lResult.mValue, lLevelStatus)
            ElseIf lResult.mResult = EMSuccessFail.resultFail Then
                If pGauge.mData.fLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect) = False Then
                    pGauge.mData.fLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect, lResult.mInfo)
                    pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.LevelValue, pGauge.mData.fLevelStatusX)
                End If
            End If

            pGauge.handleLevelStatus(lLevelStatus)
            pGauge.handleGaugeAlarmStatus(lStatus)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "Enraf.AnswerB", "Enraf.AnswerB")
            MyHub.mBase.mMessageCenter.addNotSaveMessage(pGauge.mAddress & "仪表的液位数据格式出错", DalnoLix.Contracts.Base.EMMessageStatus.msError, DalnoLix.Contracts.Base.EMGlobalMessageShowLocation.mslSystemPrompt, DalnoLix.Contracts.Base.EMImportanceDegree.idEmphasis)
            ' Leaving here on a level error skips the temperature block and receive-end, so a
            ' malformed level discards the whole record.
            Exit Sub
        End Try

        ' The temperature block has its own Try, so after a bad temperature the level already
        ' applied stands and receive-end is still raised.
        Try
            Dim lTemperatureStatus As Char = pPacket.mResultValue(8)
            Dim lTemperatureStr As String = pPacket.mResultValue.Substring(9, 6)
            Dim lTemperatureValue As Double = ProtocolParseBase.parseNumerString(lTemperatureStr)
            handleTemperature(lTemperatureValue, lTemperatureStatus)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "EnrafBD.parse", "EnrafBD")
            MyHub.mBase.mMessageCenter.addNotSaveMessage(pGauge.mAddress & "仪表的温度数据格式出错", DalnoLix.Contracts.Base.EMMessageStatus.msError, DalnoLix.Contracts.Base.EMGlobalMessageShowLocation.mslSystemPrompt, DalnoLix.Contracts.Base.EMImportanceDegree.idEmphasis)
        End Try

        pGauge.raiseEventReceiveEnd()
    End Sub

    ''' <summary>
    ''' Same classification as in EnrafBB, but parsed through parseNumerString and returned as
    ''' Double; the FFFFFF, zero-text and 199998 cases behave the same.
    ''' </summary>
    Private Function parseLevelValue(ByVal pLevelStr As String) As SuccessFailResult(Of Double)
        If pLevelStr = "FFFFFF" Then
            Return SuccessFailResult(Of Double).createFailResult("无值FFFFFF")
        End If
        Dim lLevelValue As Double
        If String.Compare(MyHub.mModuleMain.mProperty.mGaugeZeroValue, pLevelStr) = 0 Then
            lLevelValue = 0
            Return SuccessFailResult(Of Double).createSuccessResult(lLevelValue)
        End If

        lLevelValue = ProtocolParseBase.parseNumerString(pLevelStr)
        If lLevelValue >= 199998 Then  '199998是问题液位，所有大于这个值为异常
            Return SuccessFailResult(Of Double).createFailResult("异常值" & lLevelValue)
        Else
            Return SuccessFailResult(Of Double).createSuccessResult(lLevelValue)
        End If
    End Function

    ''' <summary>
    ''' Same as EnrafBC.handleTemperature: status first, then value, on the mGauge set by parse.
    ''' </summary>
    Public Function handleTemperature(ByVal pValue As Double, ByVal pDataStatus As Char) As Lorvinix.ShareModule.SuccessFailResult
        mGauge.handleTemperatureStatus(pDataStatus)
        Return mGauge.pushTemperature(pValue)
    End Function

End Class
