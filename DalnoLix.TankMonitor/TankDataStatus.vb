' Tracks the state of received tank data on top of DataStatusManage and adds a gauge-duty tag, A,
' that decides which gauges may feed it. An incoming value goes through checkBeforeReceive before
' receiveData passes it to setActiveAndValue; the check requires a gauge, then the base checks,
' then a duty match. JSON uses opt-in serialization, so only members marked JsonProperty, such as
' A, are written, and serialize reads under the base read lock. Clone and copyTo copy the same set
' of base fields; copyTo also raises the target's change events.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity

''' <summary>
''' 用于判断接收到的数据状态
''' </summary>
''' <remarks></remarks>
<Serializable()>
<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.OptIn)>
Public Class TankDataStatus
    Inherits DalnoLix.ShareModule.DataStatusManage
    Implements IEqualityComparer(Of TankDataStatus)
    Implements ICloneable

    Private _A As DalnoLix.Entity.EMGaugeDuty
    Public Sub New()

    End Sub

    Public Sub New(ByVal pStatus As DalnoLix.Contracts.Base.EMDataStatus, ByVal pMessage As String)
        Me.New()
        initStatus(pStatus, pMessage)
    End Sub

    Public Sub New(ByVal pStatus As DalnoLix.Contracts.Base.EMDataStatus, ByVal pMessage As String, ByVal pOvertimeMinute As Integer)
        Me.New(pStatus, pMessage)
        ' Stores the timeout as minutes times 60, so a value of 10 minutes sets G to 600.
        MyBase.G = pOvertimeMinute * 60
    End Sub


    ''' <summary>
    ''' With a caption, as the tank data creates its status managers.
    ''' </summary>
    Public Sub New(ByVal pStatus As DalnoLix.Contracts.Base.EMDataStatus, ByVal pMessage As String, ByVal pOvertimeMinute As Integer, ByVal pCaption As String)
        MyBase.New(pStatus, pMessage, pOvertimeMinute, pCaption)
    End Sub

    Public Sub New(ByVal pOvertimeMinute As Integer)
        Me.New()
        MyBase.G = pOvertimeMinute * 60
    End Sub

    Public Sub New(ByVal pStatus As DalnoLix.Contracts.Base.EMDataStatus, ByVal pMessage As String, ByVal pValue As Nullable(Of Decimal), ByVal pOvertimeMinute As Integer)
        Me.New(pStatus, pMessage, pOvertimeMinute)
        ' Runs after the chained constructor has set the status, message and timeout, so the first
        ' value is pushed into a fully set-up object.
        pushValue(pValue)
    End Sub

    <Newtonsoft.Json.JsonProperty>
    Public Property A As DalnoLix.Entity.EMGaugeDuty
        Get
            Return _A
        End Get
        Set(value As DalnoLix.Entity.EMGaugeDuty)
            _A = value
        End Set
    End Property

    ''' <summary>
    ''' 只用于记录，判断值是否改变
    ''' </summary>
    ''' <remarks></remarks>
    Public Property mValueChanged As Boolean


    Public Overrides Function serialize() As String
        Dim lReturn As String
        ' Serialized under the read lock so the fields are read as one set against other code holding the
        ' same lock.
        mRWLock.enterReadLock()
        Try
            lReturn = Newtonsoft.Json.JsonConvert.SerializeObject(Me)
        Finally
            mRWLock.exitReadLock()
        End Try
        Return lReturn
    End Function

    ''' <summary>
    ''' Empty input, or malformed text (InvalidOperationException or a JsonException), gives a new
    ''' default status; other exceptions reach the caller.
    ''' </summary>
    Public Shared Function deserialize(ByVal pContent As String) As TankDataStatus
        If String.IsNullOrEmpty(pContent) = True Then
            Return New TankDataStatus()
        End If

        Try
            Return Newtonsoft.Json.JsonConvert.DeserializeObject(Of TankDataStatus)(pContent)
        Catch ex As InvalidOperationException
            Return New TankDataStatus()
        Catch ex As Newtonsoft.Json.JsonException
            Return New TankDataStatus()
        End Try
    End Function

    Public Overloads Function receiveData(ByVal pGauge As GaugeBase, ByRef pOldValue As Nullable(Of Double), ByVal pNewValue As Object, Optional ByVal pNotChecked As Boolean = False) As Boolean
        ' When pNotChecked is True, checkBeforeReceive is skipped. Otherwise the value is stored
        ' only if every check passes, and a False result tells the caller that nothing was
        ' changed.
        If pNotChecked = True OrElse checkBeforeReceive(pGauge, pNewValue).mResult = EMSuccessFail.resultSuccess Then
            MyBase.setActiveAndValue(pOldValue, pNewValue)
            Return True
        End If
        Return False
    End Function

    Public Overloads Function receiveData(ByVal pGauge As GaugeBase, ByRef pOldValue As Nullable(Of Decimal), ByVal pNewValue As Object, Optional ByVal pNotChecked As Boolean = False) As Boolean
        ' Same flow as the Double overload, for a Decimal old value.
        If pNotChecked = True OrElse checkBeforeReceive(pGauge, pNewValue).mResult = EMSuccessFail.resultSuccess Then
            MyBase.setActiveAndValue(pOldValue, pNewValue)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' 接收数据前检查数据
    ''' </summary>
    ''' <param name="pGauge"></param>
    ''' <param name="pValueObject"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function checkBeforeReceive(ByVal pGauge As GaugeBase, ByVal pValueObject As Object) As SuccessFailResult
        If pGauge Is Nothing Then
            Return SuccessFailResult.createFailResult("无仪表对像")
        End If

        ' The base value checks run only after the gauge is known to be present, and a failure
        ' from them is returned unchanged.
        Dim lBase As SuccessFailResult = MyBase.checkBeforeReceive(pValueObject)
        If lBase.mResult <> EMSuccessFail.resultSuccess Then
            Return lBase
        End If

        Dim lDuty As DalnoLix.Entity.EMGaugeDuty = pGauge.mConfig.fGaugeDuty
        ' A status tagged None accepts gauges whose duty is Current, and also None through the
        ' equality test; any other tag needs an exact match. For example, A = None with a Current
        ' gauge passes, while A = Current with a gauge of any other duty fails.
        If (Me.A = DalnoLix.Entity.EMGaugeDuty.None AndAlso lDuty = DalnoLix.Entity.EMGaugeDuty.Current) OrElse Me.A = lDuty Then
            Return SuccessFailResult.mSuccessResult
        Else
            Return SuccessFailResult.createFailResult("仪表对像的职责不匹配")
        End If
    End Function

    Public Overrides Function ToString() As String
        Return Me.serialize()
    End Function

    ''' <summary>
    ''' Equality and the hash both use only B, which keeps them consistent for hashed collections.
    ''' Neither argument may be Nothing, because B is read from each.
    ''' </summary>
    Public Overloads Function Equals(ByVal x As TankDataStatus, ByVal y As TankDataStatus) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of TankDataStatus).Equals
        Return x.B.Equals(y.B)
    End Function

    Public Overloads Function GetHashCode(ByVal obj As TankDataStatus) As Integer Implements System.Collections.Generic.IEqualityComparer(Of TankDataStatus).GetHashCode
        Return obj.B.GetHashCode()
    End Function

    ''' <summary>
    ''' Clone Me
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function Clone() As Object Implements ICloneable.Clone
        ' The copy is detached: C becomes a new dictionary with the same entries, so adding or
        ' removing keys on the copy leaves the source alone. No events are raised.
        Dim lReturn As New TankDataStatus() With {.B = MyBase.B}
        With lReturn
            .C = MyBase.C.ToDictionary(Function(p) p.Key, Function(p) p.Value)
            .D = MyBase.D
            .E = MyBase.E
            .F = MyBase.F
            .G = MyBase.G
            .H = MyBase.H
            .V = MyBase.V
            .A = Me.A
        End With

        Return lReturn
    End Function

    Public Sub copyTo(ByVal pNew As TankDataStatus)
        ' A Nothing target is ignored silently.
        If pNew Is Nothing Then
            Exit Sub
        End If
        With pNew
            .B = MyBase.B
            .C = MyBase.C.ToDictionary(Function(p) p.Key, Function(p) p.Value)
            .D = MyBase.D
            .E = MyBase.E
            .F = MyBase.F
            .G = MyBase.G
            .H = MyBase.H
            .V = MyBase.V
            .A = Me.A
            ' Events fire only after every field has been copied, so handlers on the target see
            ' the complete new state; the value change is raised first, then the status change.
            .raiseEventsValueChanged()
            .raiseEventStatusChanged()
        End With
    End Sub
End Class
