' Event-argument types that carry gauge data to event handlers: received readings, status changes
' reported as a single status or through a status manager, and communication state with an
' optional message. The generic value class stores the value type, the reading and optional extra
' data. The non-generic subclass fixes the reading to a nullable Decimal, so a missing reading can
' be raised as Nothing. All fields are public and mutable, so a handler sees whatever the raiser
' or an earlier handler last wrote.
Imports DalnoLix.Contracts.Base

Public Class GaugeEvent
End Class

Public Class GaugeValueReceivedEventArgs
    Inherits GaugeValueReceivedEventArgs(Of System.Nullable(Of Decimal))

    Public Sub New(ByVal pGaugeValueType As DalnoLix.Contracts.TankMonitor.EnumGaugeValueType, ByVal pGaugeValue As System.Nullable(Of Decimal))
        MyBase.New(pGaugeValueType, pGaugeValue)
    End Sub

    Public Sub New(ByVal pGaugeValueType As DalnoLix.Contracts.TankMonitor.EnumGaugeValueType, ByVal pGaugeValue As System.Nullable(Of Decimal), ByVal pAdditionalData As Object)
        MyBase.New(pGaugeValueType, pGaugeValue, pAdditionalData)
    End Sub
End Class


''' <summary>
''' Base for reading events of any payload type; the two constructors differ only in whether
''' mAdditionalData is set, and the shorter one leaves it Nothing.
''' </summary>
Public Class GaugeValueReceivedEventArgs(Of T)
    Inherits EventArgs

    Public mGaugeValueType As DalnoLix.Contracts.TankMonitor.EnumGaugeValueType
    Public mValue As T
    Public mAdditionalData As Object
    ''' <summary>
    ''' Neither constructor assigns these, so they stay at DateTime's default value unless the code
    ''' raising the event sets them after construction.
    ''' </summary>
    Public mBeginTime, mEndTime As DateTime

    Public Sub New(ByVal pGaugeValueType As DalnoLix.Contracts.TankMonitor.EnumGaugeValueType, ByVal pGaugeValue As T)
        mGaugeValueType = pGaugeValueType
        mValue = pGaugeValue
    End Sub

    Public Sub New(ByVal pGaugeValueType As DalnoLix.Contracts.TankMonitor.EnumGaugeValueType, ByVal pGaugeValue As T, ByVal pAdditionalData As Object)
        mGaugeValueType = pGaugeValueType
        mValue = pGaugeValue
        mAdditionalData = pAdditionalData
    End Sub
End Class

Public Class GaugeSimpleValueStatusChangedEventArgs
    Inherits EventArgs
    Public mGaugeValueType As DalnoLix.Contracts.TankMonitor.EnumGaugeValueType
    Public mValueStatus As EMDataStatus

    Public Sub New(ByVal pGaugeValueType As DalnoLix.Contracts.TankMonitor.EnumGaugeValueType, ByVal pValueStatus As DalnoLix.Contracts.Base.EMDataStatus)
        mGaugeValueType = pGaugeValueType
        mValueStatus = pValueStatus
    End Sub
End Class

''' <summary>
''' Unlike the simple variant, which carries one EMDataStatus value, this passes the
''' IDataStatusManage object itself, so handlers read status through that shared reference.
''' </summary>
Public Class GaugeManagerValueStatusChangedEventArgs
    Inherits EventArgs
    Public mGaugeValueType As DalnoLix.Contracts.TankMonitor.EnumGaugeValueType
    Public mValueStatusManager As DalnoLix.Contracts.Base.IDataStatusManage

    Public Sub New(ByVal pGaugeValueType As DalnoLix.Contracts.TankMonitor.EnumGaugeValueType, ByVal pValueStatusManager As DalnoLix.Contracts.Base.IDataStatusManage)
        mGaugeValueType = pGaugeValueType
        mValueStatusManager = pValueStatusManager
    End Sub
End Class

Public Class GaugeCommEventArgs
    Inherits EventArgs
    Public mGaugeComm As EMGaugeCommunication
    Public mMessage As String
    Public Sub New(ByVal pGaugeStatus As EMGaugeCommunication, ByVal pMessage As String)
        ' Chains to the one-argument constructor so mGaugeComm is set in one place; that overload
        ' leaves mMessage Nothing.
        Me.New(pGaugeStatus)
        mMessage = pMessage
    End Sub
    Public Sub New(ByVal pGaugeStatus As EMGaugeCommunication)
        mGaugeComm = pGaugeStatus
    End Sub
End Class
