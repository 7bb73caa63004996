' These classes route gauge readings and gauge status changes into a tank's data. Each class is
' marked with the gauge value types it serves, and each constructor stores the target tank in the
' inherited _tank field. The receive handlers convert e.mValue to Decimal and write it into
' _tank.mData, either directly or through a per-value object's receiveData. The status handlers
' copy the gauge's status manager into that per-value object, or ignore the change.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity

<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.shellAvgTem)>
Public Class Tank_ShellAvgTem
    Inherits TankFromGaugeBase

    Protected Overrides Function receiveValueHandler( _
             ByVal sender As GaugeBase, ByVal e As GaugeValueReceivedEventArgs) As Boolean
        ' Converts the reading to Decimal and passes it to fTrefShellX.receiveData with the
        ' sending gauge and the fTrefShell field. The Boolean result of that call becomes this
        ' handler's result.
        Return _tank.mData.fTrefShellX.receiveData( _
         sender, _tank.mData.fTrefShell, System.Convert.ToDecimal(e.mValue), False)
    End Function

    ''' <summary>
    ''' Every handler in this class reads and writes through the tank stored here.
    ''' </summary>
    Public Sub New(ByVal pTank As TankBase)
        _tank = pTank
    End Sub

    Protected Overrides Function receiveValueStatusHandler(ByVal sender As GaugeBase, _
                 ByVal e As GaugeValueStatusChangedEventArgs) As Boolean
        ' The shell temperature status takes on the gauge's current status rather than keeping its
        ' own.
        Me._tank.mData.fTrefShellX.copyStatus(e.mValueStatusManager)
        Return True
    End Function

End Class

<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.TAmbient)>
Public Class Tank_TemAmbient
    Inherits TankFromGaugeBase

    Protected Overrides Function receiveValueHandler( _
             ByVal sender As GaugeBase, ByVal e As GaugeValueReceivedEventArgs) As Boolean

        ' While the ambient temperature status is manual, gauge readings are refused with False,
        ' and receiveData is not called.
        If _tank.mData.fTambientTempStatusX.isManualStatus Then
            Return False
        End If

        Return _tank.mData.fTambientTempStatusX.receiveData( _
         sender, _tank.mData.fTambient, System.Convert.ToDecimal(e.mValue), False)
    End Function

    Public Overrides Function receiveManualValue(e As GaugeValueReceivedEventArgs) As SuccessFailResult
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Sub New(ByVal pTank As TankBase)
        _tank = pTank
    End Sub


    Protected Overrides Function receiveValueStatusHandler(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs) As Boolean
        Me._tank.mData.fTambientTempStatusX.copyStatus(e.mValueStatusManager)
        Return True
    End Function

End Class

''' <summary>
''' One class serves three value types, and each reading is routed by e.mGaugeValueType.
''' </summary>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.mTagUserData1)>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.mTagUserData2)>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.mTagUserData3)>
Public Class Tank_UserData
    Inherits TankFromGaugeBase

    Protected Overrides Function receiveValueHandler( _
             ByVal sender As GaugeBase, ByVal e As GaugeValueReceivedEventArgs) As Boolean

        ' Without a tank or its data, there is nowhere to store the value, so the reading is
        ' rejected.
        If _tank Is Nothing OrElse _tank.mData Is Nothing Then
            Return False
        End If

        Try
            ' The value passes through Double before Decimal. For example, 12.5 becomes 12.5D. A
            ' type outside the three cases changes nothing but still returns True.
            Select Case e.mGaugeValueType
                Case DalnoLix.ShareModule.EnumGaugeValueType.mTagUserData1
                    _tank.mData.fUserData1 _
                     = CDec(System.Convert.ToDouble(e.mValue))
                Case DalnoLix.ShareModule.EnumGaugeValueType.mTagUserData2
                    _tank.mData.fUserData2 _
                     = CDec(System.Convert.ToDouble(e.mValue))
                Case DalnoLix.ShareModule.EnumGaugeValueType.mTagUserData3
                    _tank.mData.fUserData3 _
                     = CDec(System.Convert.ToDouble(e.mValue))
            End Select

            Return True
        Catch ex As Exception
            ' A non-numeric value, or a Double too large for Decimal such as 1E30, ends up here.
            ' The error is logged and False is returned.
            MyHub.mBase.mDebugLog.writeOftenError(ex.Message, "Tank_UserData_receiveValueHandler")
            Return False
        End Try

    End Function

    Public Sub New(ByVal pTank As TankBase)
        _tank = pTank
    End Sub


    ''' <summary>
    ''' Status changes for user data are ignored, and the handler still reports True.
    ''' </summary>
    Protected Overrides Function receiveValueStatusHandler(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs) As Boolean

        Return True
    End Function

End Class

<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.mTagWT2)>
Public Class Tank_W2
    Inherits TankFromGaugeBase

    Protected Overrides Function receiveValueHandler(sender As GaugeBase, e As GaugeValueReceivedEventArgs) As Boolean


    End Function

    Protected Overrides Function receiveValueStatusHandler(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs) As Boolean
        ' Bad data and communication faults need no action for this value.
        Return True
    End Function

    Public Sub New(ByVal pTank As TankBase)
        _tank = pTank
    End Sub

End Class

<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType._EX)>
Public Class Tank_EX
    Inherits TankFromGaugeBase

    Protected Overrides Function receiveValueHandler(sender As GaugeBase, e As GaugeValueReceivedEventArgs) As Boolean

    End Function

    Protected Overrides Function receiveValueStatusHandler(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs) As Boolean
        ' Bad data and communication faults need no action for this value.
        Return True
    End Function

    Public Sub New(ByVal pTank As TankBase)
        _tank = pTank
    End Sub

End Class
