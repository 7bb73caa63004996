' Serves three gauge value types, P1, P2 and VP, from one class by switching on the event's value
' type. Each branch follows the same sequence: checkBeforeReceive must succeed and the configured
' offset is added. Values at or above 99999 are then marked outRange with status text and not
' stored. Otherwise receiveData stores the value, non-effective status is cleared and the branch's
' receive time is stamped.
Imports DalnoLix.Entity

''' <summary>
''' Tank P1 P2 P3
''' </summary>
''' <remarks></remarks>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.P1)> _
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.P2)> _
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.VP)> _
Public Class Tank_PX : Inherits TankFromGaugeBase
    Protected Overrides Function receiveValueHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueReceivedEventArgs) As Boolean
        ' The result stays False for any value type outside the Select, or when a check fails,
        ' because the function then ends without a Return.
        Dim v As Double = e.mValue
        Dim newV As Double
        Select Case e.mGaugeValueType
            Case DalnoLix.ShareModule.EnumGaugeValueType.P1
                If _tank.mData.fP1StatusX.checkBeforeReceive(sender, v).mResult = EMSuccessFail.resultSuccess Then
                    ' Example: a reading of 101.3 with mP1Offset -1.3 stores 100, and with an
                    ' offset of 0 the reading is kept unchanged.
                    If _tank.mConfig.mP1Offset <> 0 Then
                        newV = v + _tank.mConfig.mP1Offset
                    Else
                        newV = v
                    End If
                    ' The 99999 test is made after the offset, so an offset can push a reading
                    ' into or out of the invalid band. Returning True reports the reading as
                    ' handled although fP1 is not written.
                    If newV >= 99999 Then
                        _tank.mData.fP1StatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.outRange, "无效值")
                        Return True
                    End If

                    If _tank.mData.fP1StatusX.receiveData(sender, _tank.mData.fP1, newV) = True Then
                        ' Non-effective status is cleared only after a successful store, and
                        ' fP1Time records the local time of that store.
                        _tank.mData.fP1StatusX.removeNoneffectiveStatus()
                        _tank.mData.fP1Time = Date.Now()
                        Return True
                    End If
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.P2
                ' P2 mirrors the P1 branch, using mP2Offset, fP2 and fP2Time.
                If _tank.mData.fP2StatusX.checkBeforeReceive(sender, v).mResult = EMSuccessFail.resultSuccess Then
                    Dim pressValue As Double
                    If _tank.mConfig.mP2Offset <> 0 Then
                        pressValue = v + _tank.mConfig.mP2Offset
                    Else
                        pressValue = v
                    End If
                    If pressValue >= 99999 Then
                        _tank.mData.fP2StatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.outRange, "无效值")
                        Return True
                    End If

                    If _tank.mData.fP2StatusX.receiveData(sender, _tank.mData.fP2, pressValue) = True Then
                        _tank.mData.fP2StatusX.removeNoneffectiveStatus()
                        _tank.mData.fP2Time = Date.Now()
                        Return True
                    End If
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.VP
                ' VP uses the P3 offset and the P3 time field while storing into fVapourPres.
                If _tank.mData.fVapourPresStatusX.checkBeforeReceive(sender, v).mResult = EMSuccessFail.resultSuccess Then
                    Dim pressValue As Double
                    If _tank.mConfig.mP3Offset <> 0 Then
                        pressValue = v + _tank.mConfig.mP3Offset
                    Else
                        pressValue = v
                    End If
                    If pressValue >= 99999 Then
                        _tank.mData.fVapourPresStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.outRange, "无效值")
                        Return True
                    End If

                    If _tank.mData.fVapourPresStatusX.receiveData(sender, _tank.mData.fVapourPres, pressValue) = True Then
                        _tank.mData.fVapourPresStatusX.removeNoneffectiveStatus()
                        _tank.mData.fP3Time = Date.Now()
                        Return True
                    End If
                End If

        End Select


    End Function

    Public Sub New(ByVal pTank As TankBase)
        MyBase.New()
        _tank = pTank
    End Sub

    Protected Overrides Function receiveValueStatusHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueStatusChangedEventArgs) As Boolean
        ' Gauge status is inherited for the matching value only when its holder does not contain
        ' noneValue. Otherwise, or for any other value type, the function returns False.
        Select Case e.mGaugeValueType
            Case DalnoLix.ShareModule.EnumGaugeValueType.P1
                If _tank.mData.fP1StatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue) = False Then
                    _tank.mData.fP1StatusX.inheritStatus(e.mValueStatusManager)
                    Return True
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.P2
                If _tank.mData.fP2StatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue) = False Then
                    _tank.mData.fP2StatusX.inheritStatus(e.mValueStatusManager)
                    Return True
                End If
            Case DalnoLix.ShareModule.EnumGaugeValueType.VP
                If _tank.mData.fVapourPresStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue) = False Then
                    _tank.mData.fVapourPresStatusX.inheritStatus(e.mValueStatusManager)
                    Return True
                End If
        End Select
    End Function
End Class
