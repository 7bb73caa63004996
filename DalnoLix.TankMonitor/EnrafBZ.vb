' Parses Enraf B/Z extended-item answers, one class per two-letter item code given as the third
' attribute argument. Each parse skips the first two characters of mResultValue and turns the rest
' into a number or a fault text. It stores the result in the matching gauge data or status field,
' raises the gauge's value and status events, and finishes with the receive-end event. The
' pressure items P1, P2 and P3 share one pattern: a skip while the status holds
' EMDataStatus.other, a '!' fault branch, a five-character prefix followed by the number from
' index 7, and sentinel handling. P1 can also derive a measured density and P2 can update the
' global air pressure. LG and LM use a parse overload that reports success, and mark the value as
' manual or common from the final character.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity

<EnrafProtocolParseAttribute("B"c, "Z"c, "CE")>
Public Class EnrafBZCE
    Inherits EnrafProtocolParseBase

    ''' <summary>
    ''' Cases match with exact Double equality, so 0.1 is found only when the parse yields exactly
    ''' that Double. A value with no case, such as 2, sets the unknown-status message but is still
    ''' stored in fCE.
    ''' </summary>
    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        Dim lValue As Double = ProtocolParseBase.parseNumerString(pPacket.mResultValue.Substring(2))
        Select Case lValue
            Case 0
                pGauge.mData.fCEStatusX.setCommonStatusAndMessage("仅P1使用")
            Case 0.1
                pGauge.mData.fCEStatusX.setCommonStatusAndMessage("P1和P2使用")
            Case 1
                pGauge.mData.fCEStatusX.setCommonStatusAndMessage("仅P2使用")
            Case -1
                pGauge.mData.fCEStatusX.setCommonStatusAndMessage("P2未激活或不在HIMS模式")
            Case -2
                pGauge.mData.fCEStatusX.setCommonStatusAndMessage("[LM]>[LS]>[IL]>[LN]>[LP]值无效")
            Case -3
                pGauge.mData.fCEStatusX.setCommonStatusAndMessage("液位大于[LM]值")
            Case -4
                pGauge.mData.fCEStatusX.setCommonStatusAndMessage("液位小于[LN]值")
            Case -20
                pGauge.mData.fCEStatusX.setCommonStatusAndMessage("无有效液位,使用手工命令")
            Case -21
                pGauge.mData.fCEStatusX.setCommonStatusAndMessage("无有效手工液位和手工密度,使用最后有效密度")
            Case -22
                pGauge.mData.fCEStatusX.setCommonStatusAndMessage("P1或者P2测量点小于[LS]值，使用最后有效密度")
            Case Else
                pGauge.mData.fCEStatusX.setCommonStatusAndMessage("未知状态")
        End Select

        ' The message is set before removeNoneffectiveStatus is called, and both events use the
        ' ProhibitionError value type: status first, then value.
        pGauge.mData.fCE = lValue
        pGauge.mData.fCEStatusX.removeNoneffectiveStatus()
        pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.ProhibitionError, pGauge.mData.fCEStatusX)
        pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.ProhibitionError, lValue)

        pGauge.raiseEventReceiveEnd()
    End Sub
End Class

<EnrafProtocolParseAttribute("B"c, "Z"c, "MY")>
Public Class EnrafBZMY
    Inherits EnrafProtocolParseBase

    ''' <summary>
    ''' Stores the number in fMY and reports it under the SafeHeigt value type, with no range or
    ''' fault check.
    ''' </summary>
    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        Dim lValue As Double = ProtocolParseBase.parseNumerString(pPacket.mResultValue.Substring(2))
        pGauge.mData.fMY = lValue
        pGauge.mData.fMYStatusX.removeNoneffectiveStatus()
        pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.SafeHeigt, pGauge.mData.fMYStatusX)
        pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.SafeHeigt, lValue)
        pGauge.raiseEventReceiveEnd()
    End Sub
End Class

<EnrafProtocolParseAttribute("B"c, "Z"c, "P2")>
Public Class EnrafBZP2
    Inherits EnrafProtocolParseBase

    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        ' Returning here also skips raiseEventReceiveEnd, so a skipped P2 reply produces no
        ' receive-end event.
        If pGauge.mData.fP2StatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.other) Then Exit Sub '浸没不处理
        Dim lValue As String = pPacket.mResultValue.Substring(2)
        ' A leading '!' is a fault: the raw text becomes the fault status message and no number is
        ' parsed. Text of six characters or fewer after the first two produces only receive-end.
        If lValue.StartsWith("!") Then
            pGauge.mData.fP2StatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, lValue)
            pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.p2, pGauge.mData.fP2StatusX)
        ElseIf lValue.Length > 6 Then
            ' lValue keeps only its first five characters, positions 2 to 6 of the result, for the
            ' @@AAB test, while the number is parsed from position 7 onward.
            lValue = lValue.Substring(0, 5)
            Dim lnumberValue As Double = ProtocolParseBase.parseNumerString(pPacket.mResultValue.Substring(7))

            Try
                ' setActiveAndValue receives the parsed value before the sentinel test, so even
                ' 99999 reaches it; zeroing afterwards only changes what the air-pressure check
                ' below compares and writes.
                pGauge.mData.fP2StatusX.setActiveAndValue(pGauge.mData.fP2, lnumberValue)
                ' Values of 99999 or more, and prefixes starting with @@AAB, add noneValue and
                ' raise only the status event; only the last branch raises the value event with
                ' the number.
                If lnumberValue >= 99999 Then
                    '变量空，不计算
                    lnumberValue = 0 '直接用0计算，不影响仪表
                    pGauge.mData.fP2StatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue)
                    pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.p2, pGauge.mData.fP2StatusX)
                ElseIf lValue.StartsWith("@@AAB") Then
                    pGauge.mData.fP2StatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue)
                    pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.p2, pGauge.mData.fP2StatusX)
                Else
                    pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.p2, pGauge.mData.fP2StatusX)
                    pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.p2, lnumberValue)
                End If

                ' The global air pressure is overwritten and saved under the airPressure key only
                ' when this gauge is set to supply it, automatic air pressure is on and the stored
                ' value differs, so a repeated reading causes no save. After a sentinel the value
                ' compared is 0.
                If pGauge.mConfig.p2AsAirPressure AndAlso MyHub.mBase.mGlobalProperty.autoAirPressure AndAlso Convert.ToDouble(MyHub.mBase.mGlobalProperty.airPressure) <> lnumberValue Then
                    MyHub.mBase.mGlobalProperty.airPressure = lnumberValue
                    MyHub.mBase.mGlobalProperty.save("airPressure")
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, $"pValue={lnumberValue},pPressure=P2", "GaugeEnraf.EnrafBZP2")
            End Try
        End If
        ' Raised after both branches and after a caught error, but not after the early return
        ' above or an exception thrown by the parse before the Try.
        pGauge.raiseEventReceiveEnd()
    End Sub
End Class

<EnrafProtocolParseAttribute("B"c, "Z"c, "P3")>
Public Class EnrafBZP3
    Inherits EnrafProtocolParseBase

    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        ' Same flow as P2, applied to the P3 fields and value type, without the air-pressure step;
        ' the early return here likewise skips receive-end.
        If pGauge.mData.fP3StatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.other) Then Exit Sub '浸没不处理
        Dim lValue As String = pPacket.mResultValue.Substring(2)
        If lValue.StartsWith("!") Then
            pGauge.mData.fP3StatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, lValue)
            pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.p3, pGauge.mData.fP3StatusX)
        ElseIf lValue.Length > 6 Then
            lValue = lValue.Substring(0, 5)
            Dim lNumberValue As Double = ProtocolParseBase.parseNumerString(pPacket.mResultValue.Substring(7))
            Try
                pGauge.mData.fP3StatusX.setActiveAndValue(pGauge.mData.fP3, lNumberValue)

                If lNumberValue >= 99999 Then
                    '变量空，不计算
                    lNumberValue = 0 '直接用0计算，不影响仪表
                    pGauge.mData.fP3StatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue)
                    pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.p3, pGauge.mData.fP3StatusX)
                ElseIf lValue.StartsWith("@@AAB") Then
                    pGauge.mData.fP3StatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue)
                    pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.p3, pGauge.mData.fP3StatusX)
                Else
                    pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.p3, pGauge.mData.fP3StatusX)
                    pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.p3, lNumberValue)
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, $"pValue={lNumberValue},pPressure=P3", "GaugeEnraf.EnrafBZP3")
            End Try
        End If
        pGauge.raiseEventReceiveEnd()
    End Sub
End Class

<EnrafProtocolParseAttribute("B"c, "Z"c, "P7")>
Public Class EnrafBZP7
    Inherits EnrafProtocolParseBase

    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        ' Unlike P1 to P3, there is no
        ' gdsSubSea check. There is no Try here either, so a parse exception leaves before
        ' raiseEventReceiveEnd.
        Dim lValue As String = pPacket.mResultValue.Substring(2)
        If lValue.StartsWith("!") Then
            pGauge.mData.fP7StatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, lValue)
            pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.NetLiquidHeigt, pGauge.mData.fP7StatusX)
        ElseIf lValue.Length > 6 Then
            lValue = lValue.Substring(0, 5)
            Dim lNumberValue As Double = ProtocolParseBase.parseNumerString(pPacket.mResultValue.Substring(7))
            ' Without the 99999 or @@AAB tests, any parsed number is stored in fP7, and the value
            ' event is raised before the status event, the reverse of the P1 to P3 order.
            pGauge.mData.fP7 = lNumberValue
            pGauge.mData.fP7StatusX.removeNoneffectiveStatus()
            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.NetLiquidHeigt, lNumberValue)
            pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.NetLiquidHeigt, pGauge.mData.fP7StatusX)
        End If

        pGauge.raiseEventReceiveEnd()
    End Sub
End Class

'通道一压力，用于传感器
<EnrafProtocolParseAttribute("B"c, "Z"c, "P1")>
Public Class EnrafBZP1
    Inherits EnrafProtocolParseBase

    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        ' Uses the P2 layout and sentinel rules for the P1 fields; its extra step derives a
        ' measured density from the pressure.
        If pGauge.mData.fP1StatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.other) Then Exit Sub '浸没不处理
        Dim lValue As String = pPacket.mResultValue.Substring(2)
        If lValue.StartsWith("!") Then
            pGauge.mData.fP1StatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, lValue)
            pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.p1, pGauge.mData.fP1StatusX)
        ElseIf lValue.Length > 6 Then
            lValue = lValue.Substring(0, 5)
            Dim lNumberValue As Double = ProtocolParseBase.parseNumerString(pPacket.mResultValue.Substring(7))
            Try
                pGauge.mData.fP1StatusX.setActiveAndValue(pGauge.mData.fP1, lNumberValue)

                If lNumberValue >= 99999 Then
                    '变量空，不计算
                    lNumberValue = 0 '直接用0计算，不影响仪表
                    pGauge.mData.fP1StatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue)
                    pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.p1, pGauge.mData.fP1StatusX)
                ElseIf lValue.StartsWith("@@AAB") Then
                    pGauge.mData.fP1StatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue)
                    pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.p1, pGauge.mData.fP1StatusX)
                Else
                    pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.p1, pGauge.mData.fP1StatusX)
                    pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.p1, lNumberValue)

                    '收到压力时根据压力计算密度
                    If pGauge.mConfig.mAutoPressureToDensity Then
                        '如果有液位，低于某个值时不使用压力计算密度
                        If pGauge.mData.fLevel >= pGauge.mConfig.mNotCalcBelow Then
                            ' Reached only for a normal reading, when mAutoPressureToDensity is on
                            ' and the current fLevel is at least mNotCalcBelow; otherwise this
                            ' method leaves the measured density unchanged.
                            Dim lMeasureDensity As Double = pGauge.pressureToDensity(lNumberValue)

                            '微波仪表，没有校准，使用密度计或者也密度修正
                            lMeasureDensity = lMeasureDensity + pGauge.mConfig.mDensityRevise
                            ' Clamps the revised density to the range 100 to 2000: a converted
                            ' 1950 plus a revise of 80 is stored as 2000, and 60 plus 10 as 100.
                            lMeasureDensity = Math.Min(2000, Math.Max(100, lMeasureDensity))
                            pGauge.setMeasureDensity(lMeasureDensity, "-")
                        End If
                    End If
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, $"pValue={lNumberValue},pPressure=P1", "GaugeEnraf.EnrafBZP1")
            End Try
        End If
        pGauge.raiseEventReceiveEnd()
    End Sub
End Class

<EnrafProtocolParseAttribute("B"c, "Z"c, "Q1")>
Public Class EnrafBZQ1
    Inherits EnrafProtocolParseBase

    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        ' Parses everything after the first two characters and forwards it only as a value event;
        ' nothing is stored on the gauge data.
        Dim lValue As Double = ProtocolParseBase.parseNumerString(pPacket.mResultValue.Substring(2))
        pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.佳力图DDS速度模拟量, lValue)
        pGauge.raiseEventReceiveEnd()
    End Sub
End Class

<EnrafProtocolParseAttribute("B"c, "Z"c, "LG")>
Public Class EnrafLG
    Inherits EnrafProtocolParseBase

    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        ' The last character is a flag: '&' reports the value as manual, and anything else as
        ' common status. The overload's mResult tells whether a number was found.
        Dim lFlag As Char = pPacket.mResultValue(pPacket.mResultValue.Count() - 1)
        Dim lResult As HandleInfoResult(Of Double) = ProtocolParseBase.parseNumerString(pPacket.mResultValue, 2, -1)
        ' On failure the stored mLG keeps its previous value and only a noneValue status is
        ' raised.
        If lResult.mResult = EMHandleResult.handleOK Then
            pGauge.mData.mInnerExtend.mEnrafGPUExtendCommand.mLG = lResult.mValue
            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.LG, pGauge.mData.mInnerExtend.mEnrafGPUExtendCommand.mLG)
            If lFlag = "&"c Then
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.LG, DalnoLix.Contracts.Base.EMDataStatus.manualValue)
            Else
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.LG, DalnoLix.Contracts.Base.EMDataStatus.commonStatus)
            End If
        Else
            pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.LG, DalnoLix.Contracts.Base.EMDataStatus.noneValue)
        End If
        lResult = Nothing
        pGauge.raiseEventReceiveEnd()
    End Sub
End Class

<EnrafProtocolParseAttribute("B"c, "Z"c, "LM")>
Public Class EnrafLM
    Inherits EnrafProtocolParseBase

    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        ' Same handling as LG, applied to mLM and the LM value type.
        Dim lFlag As Char = pPacket.mResultValue(pPacket.mResultValue.Count() - 1)
        Dim lResult As HandleInfoResult(Of Double) = ProtocolParseBase.parseNumerString(pPacket.mResultValue, 2, -1)
        If lResult.mResult = EMHandleResult.handleOK Then
            pGauge.mData.mInnerExtend.mEnrafGPUExtendCommand.mLM = lResult.mValue
            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.LM, pGauge.mData.mInnerExtend.mEnrafGPUExtendCommand.mLM)
            If lFlag = "&"c Then
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.LM, DalnoLix.Contracts.Base.EMDataStatus.manualValue)
            Else
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.LM, DalnoLix.Contracts.Base.EMDataStatus.commonStatus)
            End If
        Else
            pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.LM, DalnoLix.Contracts.Base.EMDataStatus.noneValue)
        End If
        lResult = Nothing
        pGauge.raiseEventReceiveEnd()
    End Sub
End Class
