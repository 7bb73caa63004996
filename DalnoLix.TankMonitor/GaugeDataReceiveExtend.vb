' Turns named values received from an LTD gauge into gauge events. Each class is tagged with the
' value names it handles and follows one path. It validates the arguments and gives a do-nothing
' result for any gauge that is not a GaugeModbusRTULTD. It then passes the value with the gauge's
' data to parseValueForType. Only if that succeeds does it register the matching EMLTDRaiseEvent
' and update related status or timestamps. Exceptions inside the Try are written through mDebugLog
' and returned as a fail result instead of being thrown.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200

''' <summary>
''' Turns alarm and profile flags into events. Names are matched case-insensitively, and each
''' low/high pair shares one event. The four level flags also set or clear the 'other' level status.
''' </summary>
<ATGaugeDataReceiveExtendAttribute("LTDLowDensity")> _
<ATGaugeDataReceiveExtendAttribute("LTDHighDensity")> _
<ATGaugeDataReceiveExtendAttribute("mLowTemperature")> _
<ATGaugeDataReceiveExtendAttribute("mHighTemperature")> _
<ATGaugeDataReceiveExtendAttribute("LTDLLLevel")> _
<ATGaugeDataReceiveExtendAttribute("LTDHHLevel")> _
<ATGaugeDataReceiveExtendAttribute("mLLevel")> _
<ATGaugeDataReceiveExtendAttribute("mHLevel")> _
<ATGaugeDataReceiveExtendAttribute("LTDProfileTemperatureDeviation")> _
<ATGaugeDataReceiveExtendAttribute("LTDProfileDensityDeviation")> _
<ATGaugeDataReceiveExtendAttribute("LTDProfileTemL")> _
<ATGaugeDataReceiveExtendAttribute("LTDProfileTemH")> _
<ATGaugeDataReceiveExtendAttribute("LTDProfileDensityL")> _
<ATGaugeDataReceiveExtendAttribute("LTDProfileDensityH")> _
Public Class GaugeLTDAlarm
    Inherits GaugeDataReceiveBase

    Public Overrides Function parse(pGauge As GaugeBase, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        ' A failing parameter check is returned as it is, before the gauge type is examined.
        Dim lResult = checkParameter(pGauge, pReceiveValue)
        If lResult.mResult <> EMSuccessFail.resultSuccess Then
            Return lResult.getSelf
        End If
        lResult = Nothing

        ' A non-LTD gauge gets a do-nothing result, not a failure.
        If TypeOf pGauge Is GaugeModbusRTULTD = False Then
            Return SuccessFailResult.createDoNothingResult("不是LTD仪表对像")
        End If

        Try
            Dim lGauge As GaugeModbusRTULTD = pGauge
            ' Events are registered only after parseValueForType succeeds, so a rejected value
            ' raises nothing.
            lResult = parseValueForType(lGauge.mData, pReceiveValue)

            If lResult.mResult = EMSuccessFail.resultSuccess Then
                ' CBool runs for every name. A value that cannot convert to Boolean throws and
                ' ends in the Catch as a failure, even for names that never use the state.
                Dim lState As Boolean = CBool(pReceiveValue.getValue)
                If String.Compare(pReceiveValue.getName, "LTDLowDensity", True) = 0 Then
                    ' Low and high density both map to DensityAlarm, so the event alone does not
                    ' tell them apart.
                    lGauge.regEvent(EMLTDRaiseEvent.DensityAlarm)
                ElseIf String.Compare(pReceiveValue.getName, "LTDHighDensity", True) = 0 Then
                    lGauge.regEvent(EMLTDRaiseEvent.DensityAlarm)
                ElseIf String.Compare(pReceiveValue.getName, "mLowTemperature", True) = 0 Then
                    lGauge.regEvent(EMLTDRaiseEvent.TemAlarm)
                ElseIf String.Compare(pReceiveValue.getName, "mHighTemperature", True) = 0 Then
                    lGauge.regEvent(EMLTDRaiseEvent.TemAlarm)
                    '==============================Level LL HH
                ElseIf String.Compare(pReceiveValue.getName, "LTDLLLevel", True) = 0 Then
                    lGauge.regEvent(EMLTDRaiseEvent.LevelAlarm)
                    ' True adds the 'other' status and False removes it. All four level names
                    ' share that one flag, so a False from any of them clears it.
                    If lState = True Then
                        lGauge.mData.fLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.other)
                    Else
                        lGauge.mData.fLevelStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.other, False)
                    End If
                ElseIf String.Compare(pReceiveValue.getName, "LTDHHLevel", True) = 0 Then
                    lGauge.regEvent(EMLTDRaiseEvent.LevelAlarm)
                    If lState = True Then
                        lGauge.mData.fLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.other)
                    Else
                        lGauge.mData.fLevelStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.other, False)
                    End If
                ElseIf String.Compare(pReceiveValue.getName, "mLLevel", True) = 0 Then
                    lGauge.regEvent(EMLTDRaiseEvent.LevelAlarm)
                    If lState = True Then
                        lGauge.mData.fLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.other)
                    Else
                        lGauge.mData.fLevelStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.other, False)
                    End If
                ElseIf String.Compare(pReceiveValue.getName, "mHLevel", True) = 0 Then
                    lGauge.regEvent(EMLTDRaiseEvent.LevelAlarm)
                    If lState = True Then
                        lGauge.mData.fLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.other)
                    Else
                        lGauge.mData.fLevelStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.other, False)
                    End If
                    '========================= Profile Info
                ElseIf String.Compare(pReceiveValue.getName, "LTDProfileTemperatureDeviation", True) = 0 Then

                    ' Deviation flags have their own events, separate from the profile limit
                    ' alarms that follow.
                    lGauge.regEvent(EMLTDRaiseEvent.ProfileTemperatureDeviation)
                ElseIf String.Compare(pReceiveValue.getName, "LTDProfileDensityDeviation", True) = 0 Then

                    lGauge.regEvent(EMLTDRaiseEvent.ProfileDensityDeviation)
                ElseIf String.Compare(pReceiveValue.getName, "LTDProfileTemL", True) = 0 Then

                    ' Profile temperature and density limits each map both low and high to one
                    ' event.
                    lGauge.regEvent(EMLTDRaiseEvent.ProfileTemAlarm)
                ElseIf String.Compare(pReceiveValue.getName, "LTDProfileTemH", True) = 0 Then

                    lGauge.regEvent(EMLTDRaiseEvent.ProfileTemAlarm)
                ElseIf String.Compare(pReceiveValue.getName, "LTDProfileDensityL", True) = 0 Then

                    lGauge.regEvent(EMLTDRaiseEvent.ProfileDensityAlarm)
                ElseIf String.Compare(pReceiveValue.getName, "LTDProfileDensityH", True) = 0 Then

                    lGauge.regEvent(EMLTDRaiseEvent.ProfileDensityAlarm)
                End If
            End If

            ' A name that matches none of the branches registers no event but still returns the
            ' parse result.
            Return lResult.getSelf
        Catch ex As Exception
            ' The exception is written through writeOftenError under GaugeLTDCommon and returned
            ' as a fail result.
            Dim lError = SuccessFailResult.createFailResult(ex)
            MyHub.mBase.mDebugLog.writeOftenError(lError.mInfo, "GaugeLTDCommon")
            Return lError.getSelf
        End Try

    End Function
End Class
''' <summary>
''' Any of the five mode names raises the same LTDModeChanged event. The event does not carry which
''' mode name arrived.
''' </summary>
<ATGaugeDataReceiveExtendAttribute("LTDModeManual")> _
<ATGaugeDataReceiveExtendAttribute("LTDModeCalibrate")> _
<ATGaugeDataReceiveExtendAttribute("LTDModeAuto")> _
<ATGaugeDataReceiveExtendAttribute("LTDModeProfile")> _
<ATGaugeDataReceiveExtendAttribute("LTDModeTopScan")> _
Public Class GaugeLTDModeChanged
    Inherits GaugeDataReceiveBase
    Public Overrides Function parse(pGauge As GaugeBase, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        Dim lResult = checkParameter(pGauge, pReceiveValue)
        If lResult.mResult <> EMSuccessFail.resultSuccess Then
            Return lResult.getSelf
        End If
        lResult = Nothing

        If TypeOf pGauge Is GaugeModbusRTULTD = False Then
            Return SuccessFailResult.createDoNothingResult("不是LTD仪表对像")
        End If

        Try
            Dim lGauge As GaugeModbusRTULTD = pGauge
            lResult = parseValueForType(lGauge.mData, pReceiveValue)
            If lResult.mResult = EMSuccessFail.resultSuccess Then
                lGauge.regEvent(EMLTDRaiseEvent.LTDModeChanged)
                ' mLTDModeTime is updated on every successful parse, whatever the value.
                lGauge.mData.mLTDModeTime = DateTime.Now
            End If

            Return lResult.getSelf
        Catch ex As Exception
            Dim lError = SuccessFailResult.createFailResult(ex)
            MyHub.mBase.mDebugLog.writeOftenError(lError.mInfo, "GaugeLTDCommon")
            Return lError.getSelf
        End Try

    End Function
End Class
''' <summary>
''' Each of the seven probe motion names raises ProbeRunChanged and updates fGaugeStatusTime on a
''' successful parse.
''' </summary>
<ATGaugeDataReceiveExtendAttribute("LTDStop")> _
<ATGaugeDataReceiveExtendAttribute("LTDUpSlow")> _
<ATGaugeDataReceiveExtendAttribute("LTDUpMedium")> _
<ATGaugeDataReceiveExtendAttribute("LTDUpFast")> _
<ATGaugeDataReceiveExtendAttribute("LTDDownSlow")> _
<ATGaugeDataReceiveExtendAttribute("LTDDownMedium")> _
<ATGaugeDataReceiveExtendAttribute("LTDDownFast")> _
Public Class GaugeLTDProbeRunChanged
    Inherits GaugeDataReceiveBase
    Public Overrides Function parse(pGauge As GaugeBase, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        Dim lResult = checkParameter(pGauge, pReceiveValue)
        If lResult.mResult <> EMSuccessFail.resultSuccess Then
            Return lResult.getSelf
        End If
        lResult = Nothing

        If TypeOf pGauge Is GaugeModbusRTULTD = False Then
            Return SuccessFailResult.createDoNothingResult("不是LTD仪表对像")
        End If
        Try
            Dim lGauge As GaugeModbusRTULTD = pGauge
            lResult = parseValueForType(lGauge.mData, pReceiveValue)
            If lResult.mResult = EMSuccessFail.resultSuccess Then
                lGauge.regEvent(EMLTDRaiseEvent.ProbeRunChanged)
                lGauge.mData.fGaugeStatusTime = DateTime.Now
            End If
            Return lResult.getSelf
        Catch ex As Exception
            Dim lError = SuccessFailResult.createFailResult(ex)
            ' Errors here are logged under this class's own name, while the other handlers use
            ' GaugeLTDCommon.
            MyHub.mBase.mDebugLog.writeOftenError(lError.mInfo, "GaugeLTDProbeRunChanged")
            Return lError.getSelf
        End Try

    End Function

End Class
''' <summary>
''' Raises ProfileMeasureComplete only when mProfileComplete changes from False to True.
''' </summary>
<ATGaugeDataReceiveExtendAttribute("mProfileComplete")> _
Public Class GaugeLTDProfileMeasureComplete
    Inherits GaugeDataReceiveBase
    Public Overrides Function parse(pGauge As GaugeBase, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        Dim lResult = checkParameter(pGauge, pReceiveValue)
        If lResult.mResult <> EMSuccessFail.resultSuccess Then
            Return lResult.getSelf
        End If
        lResult = Nothing

        If TypeOf pGauge Is GaugeModbusRTULTD = False Then
            Return SuccessFailResult.createDoNothingResult("不是LTD仪表对像")
        End If

        Try
            Dim lGauge As GaugeModbusRTULTD = pGauge
            ' Read before parseValueForType, so the comparison uses the value held before this
            ' message.
            Dim lOldComp = lGauge.mData.mProfileComplete
            lResult = parseValueForType(lGauge.mData, pReceiveValue)

            If lResult.mResult = EMSuccessFail.resultSuccess Then
                Dim lComp As Boolean = CBool(pReceiveValue.getValue())
                ' For example, old False with new True raises the event; old True, or new False,
                ' raises nothing.
                If lOldComp = False Then
                    If lComp = True Then
                        lGauge.regEvent(EMLTDRaiseEvent.ProfileMeasureComplete)
                    End If
                End If
                ' The status time is updated on every successful parse, whether or not the event
                ' fired.
                lGauge.mData.fGaugeStatusTime = DateTime.Now
            End If

            Return lResult.getSelf
        Catch ex As Exception
            Dim lError = SuccessFailResult.createFailResult(ex)
            MyHub.mBase.mDebugLog.writeOftenError(lError.mInfo, "GaugeLTDCommon")
            Return lError.getSelf
        End Try
    End Function
End Class
