' Extension methods pair each manual-value open or close on the status manager with the follow-up
' that keeps listeners current. Overloads taking a receiver notify it only when the manager
' returns resultSuccess and the receiver is not Nothing. The receiver-less setManualValue just
' returns the manager's result. Closing comes in three forms: one closes a single gauge value
' type, one closes, checks and then raises the manager's own events, and one takes no arguments.
Imports System.Reflection
Imports System.Runtime.CompilerServices

''' <summary>
''' The manual-value calls of the tank monitor (UCManualData, UCOilCalculatorConfig) on the share
''' module's status manager: they open or close the manual value through its own
''' openManualValue / closeManualValue members and hand the value to the tank or gauge
''' (IGaugeDataReceiver.receiveManualValue), which re-derives what follows from it.
''' </summary>
Public Module DataStatusManageManual

    ''' <summary>
    ''' The open comes first, and the receiver hears pNewValue and pOvertimeMinute only after it
    ''' succeeds, so a failed open leaves the receiver untouched; pManualInfo goes only to the
    ''' manager.
    ''' </summary>
    <Extension>
    Public Function setManualValue(pManager As DalnoLix.ShareModule.DataStatusManage, pReceiver As IGaugeDataReceiver,
                                   pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType,
                                   pPropertyInfo As PropertyInfo, pObject As Object, pNewValue As Decimal,
                                   pOvertimeMinute As Integer, Optional pManualInfo As String = "") As SuccessFailResult
        Dim lResult = pManager.openManualValue(pPropertyInfo, pObject, pNewValue, pOvertimeMinute, pManualInfo)
        If lResult.mResult = EMSuccessFail.resultSuccess AndAlso pReceiver IsNot Nothing Then
            pReceiver.receiveManualValue(New GaugeValueReceivedEventArgs(pGaugeValueType, pNewValue, pOvertimeMinute))
        End If
        Return lResult
    End Function

    <Extension>
    Public Function setManualValue(pManager As DalnoLix.ShareModule.DataStatusManage,
                                   pPropertyInfo As PropertyInfo, pObject As Object, pNewValue As Decimal,
                                   pOvertimeMinute As Integer, Optional pManualInfo As String = "") As SuccessFailResult
        Return pManager.openManualValue(pPropertyInfo, pObject, pNewValue, pOvertimeMinute, pManualInfo)
    End Function

    <Extension>
    Public Function removeManualValue(pManager As DalnoLix.ShareModule.DataStatusManage, pReceiver As IGaugeDataReceiver,
                                      pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType,
                                      pPropertyInfo As PropertyInfo, pObject As Object) As SuccessFailResult
        Dim lResult = pManager.closeManualValueCore(Nothing, pGaugeValueType, pPropertyInfo, pObject)
        If lResult.mResult = EMSuccessFail.resultSuccess AndAlso pReceiver IsNot Nothing Then
            ' After the close, the property's current value is read through reflection and sent as
            ' a nullable Decimal; CType throws if that value cannot convert to Decimal?.
            pReceiver.receiveManualValue(New GaugeValueReceivedEventArgs(pGaugeValueType, CType(pPropertyInfo.GetValue(pObject, Nothing), Decimal?)))
        End If
        Return lResult
    End Function

    <Extension>
    Public Function removeManualValue(pManager As DalnoLix.ShareModule.DataStatusManage,
                                      pPropertyInfo As PropertyInfo, pObject As Object) As SuccessFailResult
        Dim lResult = pManager.closeManualValueAndCheck(pPropertyInfo, pObject)
        If lResult.mResult = EMSuccessFail.resultSuccess Then
            ' With no receiver to tell, the manager raises its value-changed event and then its
            ' status-changed event, only on success.
            pManager.raiseEventsValueChanged()
            pManager.raiseEventStatusChanged()
        End If
        Return lResult
    End Function

    <Extension>
    Public Function removeManualValue(pManager As DalnoLix.ShareModule.DataStatusManage) As SuccessFailResult
        Return pManager.closeManualValueOnly()
    End Function
End Module
