' Binds tank data fields to gauge values. Each handler class is tagged with
' TankFromGaugeAttribute, which names the value type, gauge duties and protocols it serves. Each
' handler also derives from TankFromGaugeBase, which holds the owning tank and wraps the two
' abstract handlers for values and for value statuses. TankFromGaugeCompare treats two
' attribute/handler pairs as the same slot when their value types match and their protocol and
' duty flags each share any bit, so it can be used to find or de-duplicate handlers.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200

<AttributeUsage(System.AttributeTargets.Class Or AttributeTargets.Struct, AllowMultiple:=True, Inherited:=True)> Public Class TankFromGaugeAttribute
    Inherits Attribute

    Public mProtocolType As DalnoLix.Entity.EnumProtocolType

    Public mRequiredGaugeDuty As DalnoLix.Entity.EMGaugeDuty

    Public mRequiredGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType

    Public Sub New(pRequiredGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType, pRequiredGaugeDuty As DalnoLix.Entity.EMGaugeDuty, pProtocolType As DalnoLix.Entity.EnumProtocolType)
        mProtocolType = pProtocolType
        mRequiredGaugeValueType = pRequiredGaugeValueType
        mRequiredGaugeDuty = pRequiredGaugeDuty
    End Sub

    Public Sub New(pRequiredGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType, pProtocolType As DalnoLix.Entity.EnumProtocolType)
        mProtocolType = pProtocolType
        mRequiredGaugeValueType = pRequiredGaugeValueType
        ' With no duty given, the default covers Live, TLS and TRS, plus LTD only when the hub's
        ' base reports mHaveLTD; the flag is read when the attribute is constructed.
        If TankMonitor.MyHub.mBase.mHaveLTD Then
            mRequiredGaugeDuty = DalnoLix.Entity.EMGaugeDuty.mLTD Or DalnoLix.Entity.EMGaugeDuty.mLive Or DalnoLix.Entity.EMGaugeDuty.mTLS Or DalnoLix.Entity.EMGaugeDuty.mTRS
        Else
            mRequiredGaugeDuty = DalnoLix.Entity.EMGaugeDuty.mLive Or DalnoLix.Entity.EMGaugeDuty.mTLS Or DalnoLix.Entity.EMGaugeDuty.mTRS
        End If
    End Sub

    Public Sub New(pRequiredGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType, pRequiredGaugeDuty As DalnoLix.Entity.EMGaugeDuty)
        ' Omitting the protocol means mAll.
        mProtocolType = DalnoLix.Entity.EnumProtocolType.mAll
        mRequiredGaugeValueType = pRequiredGaugeValueType
        mRequiredGaugeDuty = pRequiredGaugeDuty
    End Sub

    Public Sub New(pRequiredGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType)
        mProtocolType = DalnoLix.Entity.EnumProtocolType.mAll
        mRequiredGaugeValueType = pRequiredGaugeValueType
        If TankMonitor.MyHub.mBase.mHaveLTD Then
            mRequiredGaugeDuty = DalnoLix.Entity.EMGaugeDuty.mLTD Or DalnoLix.Entity.EMGaugeDuty.mLive Or DalnoLix.Entity.EMGaugeDuty.mTLS Or DalnoLix.Entity.EMGaugeDuty.mTRS
        Else
            mRequiredGaugeDuty = DalnoLix.Entity.EMGaugeDuty.mLive Or DalnoLix.Entity.EMGaugeDuty.mTLS Or DalnoLix.Entity.EMGaugeDuty.mTRS
        End If
    End Sub
End Class

Public MustInherit Class TankFromGaugeBase
    Implements IDisposable

    ''' <summary>
    ''' The tank whose data fields the handler writes; each concrete handler sets it in its
    ''' constructor.
    ''' </summary>
    Protected _tank As TankBase
    ''' <summary>
    ''' Left at DateTime.MinValue until a subclass sets it, so the first elapsed-time check against
    ''' it gives a very large span.
    ''' </summary>
    Protected _lastReceiveTime As DateTime

    Protected MustOverride Function receiveValueHandler(sender As GaugeBase, e As GaugeValueReceivedEventArgs) As Boolean

    ''' <summary>
    ''' Entry point for gauge values. An ArgumentNullException yields False, a
    ''' NotNormalDataStatusException counts as handled and yields True, and any other exception
    ''' reaches the caller.
    ''' </summary>
    Public Function receiveValue(sender As GaugeBase, e As GaugeValueReceivedEventArgs) As Boolean
        Try
            Return receiveValueHandler(sender, e)
        Catch ex As ArgumentNullException
            Return False
        Catch ex As DalnoLix.Entity.NotNormalDataStatusException
            Return True
        End Try
    End Function

    ''' <summary>
    ''' The default manual-entry hook does nothing and reports success; subclasses override it to
    ''' react to manually entered values.
    ''' </summary>
    Public Overridable Function receiveManualValue(e As GaugeValueReceivedEventArgs) As SuccessFailResult
        Return SuccessFailResult.mSuccessResult
    End Function

    Protected MustOverride Function receiveValueStatusHandler(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs) As Boolean

    ''' <summary>
    ''' Same exception mapping as receiveValue, applied to status changes.
    ''' </summary>
    Public Function receiveValueStatus(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs) As Boolean
        Try
            Return receiveValueStatusHandler(sender, e)
        Catch ex As ArgumentNullException
            Return False
        Catch ex As DalnoLix.Entity.NotNormalDataStatusException
            Return True
        End Try
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

Public Class TankFromGaugeCompare
    Implements IEqualityComparer(Of KeyValuePair(Of TankFromGaugeAttribute, TankFromGaugeBase))

    Public Overloads Function Equals(x As KeyValuePair(Of TankFromGaugeAttribute, TankFromGaugeBase), y As KeyValuePair(Of TankFromGaugeAttribute, TankFromGaugeBase)) As Boolean Implements IEqualityComparer(Of KeyValuePair(Of TankFromGaugeAttribute, TankFromGaugeBase)).Equals
        Dim lH = x.Key
        Dim lT = y.Key
        ' Example: duties Live Or TLS against TLS alone share the TLS bit, so with equal value
        ' types and overlapping protocols the two pairs compare equal.
        If (lH.mProtocolType And lT.mProtocolType) > 0 AndAlso (lH.mRequiredGaugeDuty And lT.mRequiredGaugeDuty) > 0 AndAlso lH.mRequiredGaugeValueType = lT.mRequiredGaugeValueType Then
            Return True
        End If
        Return False
    End Function

    Public Overloads Function GetHashCode(obj As KeyValuePair(Of TankFromGaugeAttribute, TankFromGaugeBase)) As Integer Implements IEqualityComparer(Of KeyValuePair(Of TankFromGaugeAttribute, TankFromGaugeBase)).GetHashCode
        Dim lH = obj.Key
        Return lH.mProtocolType.GetHashCode + lH.mRequiredGaugeDuty.GetHashCode + lH.mRequiredGaugeValueType.GetHashCode
    End Function
End Class
