' Turns named readings that arrive for a tank gauge into updates of that gauge's data, with one
' handler class for each group of value names. Each class overrides parse. It first runs
' checkParameter. Then, for most values, it refuses the update when the value's status holds
' manualValue or action, stores the decimal reading with a fresh timestamp, and raises a
' value-received event on the gauge. The pressure handlers add a range check that zeroes and
' faults bad readings, and they can feed a shared air-pressure setting or a derived density.
' Outcomes come back as success, do-nothing or fail SuccessFailResult values.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy.DBArmor


''' <summary>
''' The attribute lists the sixteen value names this class handles, from mTem0Value to mTemFValue.
''' The hex-style suffix maps to an array slot, so mTemAValue goes to index 10 and mTemFValue to
''' index 15.
''' </summary>
<ATGaugeDataReceiveExtend("mTem0Value"), ATGaugeDataReceiveExtend("mTem1Value"), ATGaugeDataReceiveExtend("mTem2Value"), ATGaugeDataReceiveExtend("mTem3Value"), _
 ATGaugeDataReceiveExtend("mTem4Value"), ATGaugeDataReceiveExtend("mTem5Value"), ATGaugeDataReceiveExtend("mTem6Value"), ATGaugeDataReceiveExtend("mTem7Value"), _
 ATGaugeDataReceiveExtend("mTem8Value"), ATGaugeDataReceiveExtend("mTem9Value"), ATGaugeDataReceiveExtend("mTemAValue"), ATGaugeDataReceiveExtend("mTemBValue"), _
 ATGaugeDataReceiveExtend("mTemCValue"), ATGaugeDataReceiveExtend("mTemDValue"), ATGaugeDataReceiveExtend("mTemEValue"), ATGaugeDataReceiveExtend("mTemFValue")> _
Public Class GaugeMultiTemperature
    Inherits GaugeDataReceiveBase
    ''' <summary>
    ''' Unlike the other handlers, this one performs no manual or frozen status check. A matched
    ''' name writes the reading straight into the matching mMultiTemperature slot and raises the
    ''' matching event.
    ''' </summary>
    Public Overrides Function parse(pGauge As GaugeBase, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        Dim tSTR As SuccessFailResult = checkParameter(pGauge, pReceiveValue)
        ' A failed parameter check is returned as is, before the gauge is touched.
        If tSTR.mResult <> EMSuccessFail.resultSuccess Then Return tSTR.getSelf
        ' Clearing the result here lets the Nothing test after the Select tell a matched name,
        ' which leaves it Nothing, from an unmatched one.
        tSTR = Nothing
        Dim tValue As Decimal = pReceiveValue.getDecimalValue
        ' The incoming name is lowercased and compared with lowercase literals, so "MTEMAVALUE"
        ' and "mTemAValue" both land in the index-10 branch.
        Select Case pReceiveValue.getName.ToLower
            Case "mtem0value"
                pGauge.mData.mMultiTemperature(0).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperature0, tValue)
            Case "mtem1value"
                pGauge.mData.mMultiTemperature(1).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperature1, tValue)
            Case "mtem2value"
                pGauge.mData.mMultiTemperature(2).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperature2, tValue)
            Case "mtem3value"
                pGauge.mData.mMultiTemperature(3).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperature3, tValue)
            Case "mtem4value"
                pGauge.mData.mMultiTemperature(4).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperature4, tValue)
            Case "mtem5value"
                pGauge.mData.mMultiTemperature(5).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperature5, tValue)
            Case "mtem6value"
                pGauge.mData.mMultiTemperature(6).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperature6, tValue)
            Case "mtem7value"
                pGauge.mData.mMultiTemperature(7).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperature7, tValue)
            Case "mtem8value"
                pGauge.mData.mMultiTemperature(8).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperature8, tValue)
            Case "mtem9value"
                pGauge.mData.mMultiTemperature(9).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperature9, tValue)
            Case "mtemavalue"
                pGauge.mData.mMultiTemperature(10).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperatureA, tValue)
            Case "mtembvalue"
                pGauge.mData.mMultiTemperature(11).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperatureB, tValue)
            Case "mtemcvalue"
                pGauge.mData.mMultiTemperature(12).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperatureC, tValue)
            Case "mtemdvalue"
                pGauge.mData.mMultiTemperature(13).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperatureD, tValue)
            Case "mtemevalue"
                pGauge.mData.mMultiTemperature(14).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperatureE, tValue)
            Case "mtemfvalue"
                pGauge.mData.mMultiTemperature(15).mValue = tValue
                pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.mMultiTemperatureF, tValue)
            ' An unrecognised name changes nothing and yields the do-nothing result instead of
            ' success.
            Case Else
                tSTR = SuccessFailResult.mDoNothingResult
        End Select
        ' Only a branch that stored a value leaves the result Nothing, so only that case becomes
        ' success.
        If tSTR Is Nothing Then tSTR = SuccessFailResult.mSuccessResult
        Return tSTR
    End Function
End Class
''' <summary>
''' Two value names, fMeasureDensity and fHimsDensity, share this handler and both write the same
''' fMeasureDensity field.
''' </summary>
<ATGaugeDataReceiveExtend("fMeasureDensity"), ATGaugeDataReceiveExtend("fHimsDensity")> _
Public Class GaugeMeasureDensity
    Inherits GaugeDataReceiveBase
    Public Overrides Function parse(pGauge As GaugeBase, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        Dim tSTR As SuccessFailResult = checkParameter(pGauge, pReceiveValue)
        If tSTR.mResult <> EMSuccessFail.resultSuccess Then Return tSTR.getSelf
        tSTR = Nothing

        ' A value in manual status, or in action status (the reason text calls it frozen), keeps
        ' its current contents. Manual is tested first, so when both flags are present the
        ' returned reason is the manual one.
        If pGauge.mData.fMeasureDensityStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then Return SuccessFailResult.createDoNothingResult("状态为手工")
        If pGauge.mData.fMeasureDensityStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.action) Then Return SuccessFailResult.createDoNothingResult("状态为冻结")

        Dim tValue As Decimal = pReceiveValue.getDecimalValue
        ' The status object receives both the target field and the new reading. The reading time
        ' is then set to now, so the stored value and its timestamp move together.
        pGauge.mData.fMeasureDensityStatusX.setActiveAndValue(pGauge.mData.fMeasureDensity, tValue)
        pGauge.mData.fMeasureDensityStatusX.setValueTimeNow()

        pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.fMeasureDensity, tValue)

        Return SuccessFailResult.mSuccessResult
    End Function
End Class

''' <summary>
''' Follows the same guard, store, timestamp and event sequence as the density handler, but for the
''' single fTemperature value.
''' </summary>
<ATGaugeDataReceiveExtend("fTemperature")> _
Public Class GaugeTemperature
    Inherits GaugeDataReceiveBase
    Public Overrides Function parse(pGauge As GaugeBase, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        Dim tSTR As SuccessFailResult = checkParameter(pGauge, pReceiveValue)
        If tSTR.mResult <> EMSuccessFail.resultSuccess Then Return tSTR.getSelf
        tSTR = Nothing

        If pGauge.mData.fTemperatureStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then Return SuccessFailResult.createDoNothingResult("状态为手工")
        If pGauge.mData.fTemperatureStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.action) Then Return SuccessFailResult.createDoNothingResult("状态为冻结")

        Dim tValue As Decimal = pReceiveValue.getDecimalValue
        pGauge.mData.fTemperatureStatusX.setActiveAndValue(pGauge.mData.fTemperature, tValue)
        pGauge.mData.fTemperatureStatusX.setValueTimeNow()

        pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.fTemperature, tValue)

        Return SuccessFailResult.mSuccessResult
    End Function
End Class

''' <summary>
''' Same sequence as the temperature handler, except that the configured level correction is applied
''' before the value is stored.
''' </summary>
<ATGaugeDataReceiveExtend("fWaterLevel")> _
Public Class GaugeWaterLevel
    Inherits GaugeDataReceiveBase
    Public Overrides Function parse(pGauge As GaugeBase, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        Dim tSTR As SuccessFailResult = checkParameter(pGauge, pReceiveValue)
        If tSTR.mResult <> EMSuccessFail.resultSuccess Then Return tSTR.getSelf
        tSTR = Nothing

        If pGauge.mData.fWaterLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then Return SuccessFailResult.createDoNothingResult("状态为手工")
        If pGauge.mData.fWaterLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.action) Then Return SuccessFailResult.createDoNothingResult("状态为冻结")

        Dim tValue As Decimal = pReceiveValue.getDecimalValue '可直接获取
        ' The correction is an additive offset. A raw 1500 with a levelCorrection of -12 is stored
        ' and reported as 1488. A zero correction leaves the reading unchanged.
        If pGauge.mConfig.mInnerExtend.levelCorrection <> 0 Then tValue += pGauge.mConfig.mInnerExtend.levelCorrection

        pGauge.mData.fWaterLevelStatusX.setActiveAndValue(pGauge.mData.fWaterLevel, tValue)
        pGauge.mData.fWaterLevelStatusX.setValueTimeNow()

        pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.fWaterLevel, tValue)

        Return SuccessFailResult.mSuccessResult
    End Function
End Class

''' <summary>
''' Pressure handlers wrap their whole body in Try. Any exception from the status calls, the event
''' raising or the storing is logged and returned as a fail result rather than thrown.
''' </summary>
<ATGaugeDataReceiveExtend("fP3")> _
Public Class GaugeP3
    Inherits GaugeDataReceiveBase
    Public Overrides Function parse(pGauge As GaugeBase, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        Dim tSTR As SuccessFailResult = checkParameter(pGauge, pReceiveValue)
        If tSTR.mResult <> EMSuccessFail.resultSuccess Then Return tSTR.getSelf
        tSTR = Nothing

        Try
            If pGauge.mData.fP3StatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then Return SuccessFailResult.createDoNothingResult("状态为手工")
            If pGauge.mData.fP3StatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.action) Then Return SuccessFailResult.createDoNothingResult("状态为冻结")

            Dim tValue As Decimal = pReceiveValue.getDecimalValue
            ' Readings at or above 99999, or at or below zero, are treated as invalid. For
            ' example, 99999 or -3 is stored as 0 and the status gets the fault flag, while 0.5 or
            ' 99998 passes through unchanged.
            If tValue >= 99999 OrElse tValue <= 0 Then
                tValue = 0
                pGauge.mData.fP3StatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, "")
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.P3, pGauge.mData.fP3StatusX)
            Else
                ' In the valid branch, removeNoneffectiveStatus(False) runs instead of the fault
                ' flag. A status-changed event is raised in both branches, before the value itself
                ' is stored.
                pGauge.mData.fP3StatusX.removeNoneffectiveStatus(False)
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.P3, pGauge.mData.fP3StatusX)
            End If

            ' Pressures use setValueOnly rather than the setActiveAndValue call used by level,
            ' temperature and density, so the status handling above stays as the two branches left
            ' it.
            pGauge.mData.fP3StatusX.setValueOnly(pGauge.mData.fP3, tValue)
            pGauge.mData.fP3StatusX.setValueTimeNow()

            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.P3, tValue)

            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            ' The message passed to the log and the fail result carries the exception text. The
            ' last argument to writeOftenError names the method for the log.
            Dim tSFR2 As SuccessFailResult = SuccessFailResult.createFailResult("ModbusP3parse failed:" & ex.Message)
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, tSFR2.mInfo, "ModbusP3.parse")
            Return tSFR2.getSelf
        End Try

    End Function
End Class

''' <summary>
''' Same range check and storing as the fP3 handler, with an extra step that can copy the reading
''' into the global air pressure.
''' </summary>
<ATGaugeDataReceiveExtend("fP2")> _
Public Class GaugeP2
    Inherits GaugeDataReceiveBase
    Public Overrides Function parse(pGauge As GaugeBase, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        Dim tSTR As SuccessFailResult = checkParameter(pGauge, pReceiveValue)
        If tSTR.mResult <> EMSuccessFail.resultSuccess Then Return tSTR.getSelf
        tSTR = Nothing

        Try
            If pGauge.mData.fP2StatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then Return SuccessFailResult.createDoNothingResult("状态为手工")
            If pGauge.mData.fP2StatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.action) Then Return SuccessFailResult.createDoNothingResult("状态为冻结")

            Dim tValue As Decimal = pReceiveValue.getDecimalValue
            If tValue >= 99999 OrElse tValue <= 0 Then
                tValue = 0
                pGauge.mData.fP2StatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, "")
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fP2, pGauge.mData.fP2StatusX)
            Else
                pGauge.mData.fP2StatusX.removeNoneffectiveStatus(False)
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fP2, pGauge.mData.fP2StatusX)
            End If

            pGauge.mData.fP2StatusX.setValueOnly(pGauge.mData.fP2, tValue)
            pGauge.mData.fP2StatusX.setValueTimeNow()
            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.fP2, tValue)

            ' The global airPressure is overwritten only when this gauge is configured with
            ' p2AsAirPressure and the global autoAirPressure switch is on. A zeroed out-of-range
            ' reading reaches this step too.
            If pGauge.mConfig.p2AsAirPressure Then
                If MyHub.mBase.mGlobalProperty.autoAirPressure Then
                    ' Saving only on change avoids a write for every repeated reading. A stored
                    ' 101.2 and an incoming 101.3 trigger a save of "airPressure", while a second
                    ' 101.3 does not.
                    If MyHub.mBase.mGlobalProperty.airPressure <> tValue Then
                        MyHub.mBase.mGlobalProperty.airPressure = tValue
                        MyHub.mBase.mGlobalProperty.save("airPressure")
                    End If
                End If
            End If

            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            Dim tSFR2 As SuccessFailResult = SuccessFailResult.createFailResult("ModbusP2.parse failed:" & ex.Message)
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, tSFR2.mInfo, "ModbusP2.parse")
            Return tSFR2.getSelf
        End Try


    End Function
End Class



''' <summary>
''' Same range check and storing as the other pressure handlers. The fP1 reading can also be turned
''' into a measured density for the gauge.
''' </summary>
<ATGaugeDataReceiveExtend("fP1")> _
Public Class GaugeP1
    Inherits GaugeDataReceiveBase
    Public Overrides Function parse(pGauge As GaugeBase, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        Dim tSTR As SuccessFailResult = checkParameter(pGauge, pReceiveValue)
        If tSTR.mResult <> EMSuccessFail.resultSuccess Then Return tSTR.getSelf
        tSTR = Nothing

        Try
            If pGauge.mData.fP1StatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then Return SuccessFailResult.createDoNothingResult("状态为手工")
            If pGauge.mData.fP1StatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.action) Then Return SuccessFailResult.createDoNothingResult("状态为冻结")

            Dim tValue As Decimal = pReceiveValue.getDecimalValue
            If tValue >= 99999 OrElse tValue <= 0 Then
                tValue = 0
                pGauge.mData.fP1StatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, "")
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fP1, pGauge.mData.fP1StatusX)
            Else
                pGauge.mData.fP1StatusX.removeNoneffectiveStatus(False)
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fP1, pGauge.mData.fP1StatusX)
            End If

            pGauge.mData.fP1StatusX.setValueOnly(pGauge.mData.fP1, tValue)
            pGauge.mData.fP1StatusX.setValueTimeNow()

            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.fP1, tValue)

            ' The density is derived only when mAutoPressureToDensity is on and the current fLevel
            ' is at or above mNotCalcBelow. A level of 300 with a threshold of 500 skips the step
            ' and leaves the density alone.
            If pGauge.mConfig.mAutoPressureToDensity Then
                If pGauge.mData.fLevel >= pGauge.mConfig.mNotCalcBelow Then
                    ' pressureToDensity on the gauge performs the conversion. The Decimal
                    ' pressure, possibly the zero from the fault branch, goes in and a Double
                    ' comes back.
                    Dim tNewDensity As Double = pGauge.pressureToDensity(tValue)
                    tNewDensity += pGauge.mConfig.mDensityRevise
                    ' The revise offset is added before clamping, and the result is held between
                    ' 100 and 2000. A converted 2100 with a revise of -5 gives 2095, which becomes
                    ' 2000; 80 plus 0 becomes 100; 850 plus 3 stays 853.
                    tNewDensity = Math.Min(2000.0, Math.Max(100.0, tNewDensity))
                    pGauge.setMeasureDensity(tNewDensity, "")
                End If
            End If

            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            Dim tSFR2 As SuccessFailResult = SuccessFailResult.createFailResult("ModbusP1.parse failed:" & ex.Message)
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, tSFR2.mInfo, "ModbusP1.parse")
            Return tSFR2.getSelf
        End Try

    End Function
End Class


''' <summary>
''' Handles fLevel with the same manual and frozen guards, level correction and timestamping as the
''' water level handler, and without a Try block.
''' </summary>
<ATGaugeDataReceiveExtend("fLevel")> _
Public Class ModbusLevel
    Inherits GaugeDataReceiveBase
    Public Overrides Function parse(pGauge As GaugeBase, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        Dim tSTR As SuccessFailResult = checkParameter(pGauge, pReceiveValue)
        If tSTR.mResult <> EMSuccessFail.resultSuccess Then Return tSTR.getSelf
        tSTR = Nothing

        '如果状态是手工，则不接收数据
        If pGauge.mData.fLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then Return SuccessFailResult.createDoNothingResult("状态为手工")
        If pGauge.mData.fLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.action) Then Return SuccessFailResult.createDoNothingResult("状态为冻结")

        Dim tValue As Decimal = pReceiveValue.getDecimalValue

        ' As for water level, the correction is added to the raw reading, so 2000 with a
        ' correction of 15 is stored as 2015.
        If pGauge.mConfig.mInnerExtend.levelCorrection <> 0 Then tValue += pGauge.mConfig.mInnerExtend.levelCorrection

        '更新状态信息，判断通讯接收包
        pGauge.mData.fLevelStatusX.setActiveAndValue(pGauge.mData.fLevel, tValue)
        ' The timestamp is taken after the value is stored, so the recorded time refers to this
        ' corrected reading.
        pGauge.mData.fLevelStatusX.setValueTimeNow()

        pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.fLevel, tValue)

        Return SuccessFailResult.mSuccessResult
    End Function
End Class
