Imports System.Reflection
Imports ContractStatus = DalnoLix.Contracts.Base.EMDataStatus

''' <summary>
''' Reads a data status through one face for the views that show it (UCTextBox,
''' UCSingleDataView): either this assembly's DataStatusManage or one known only through the
''' contracts' IDataStatusManage, as the entity layer's tank and gauge data carry. The limit
''' flags (ha, hh, la, ll), manualValue, overtime and the normal flag have the same bits in both
''' enums; the others are matched by meaning.
''' </summary>
Friend Class DataStatusReader
    Private ReadOnly _own As DataStatusManage
    Private ReadOnly _contract As DalnoLix.Contracts.Base.IDataStatusManage

    Public Sub New(pStatus As DataStatusManage)
        _own = pStatus
    End Sub

    Public Sub New(pStatus As DalnoLix.Contracts.Base.IDataStatusManage)
        _contract = pStatus
    End Sub

    Public ReadOnly Property isEmpty As Boolean
        Get
            Return _own Is Nothing AndAlso _contract Is Nothing
        End Get
    End Property

    Public Function contains(pStatus As EMDataStatus) As Boolean
        If _own IsNot Nothing Then Return _own.containStatus(pStatus)
        If _contract IsNot Nothing Then Return _contract.containStatus(toContract(pStatus))
        Return False
    End Function

    Public Function notContains(pStatus As EMDataStatus) As Boolean
        Return Not contains(pStatus)
    End Function

    Public Function singleText(pStatus As EMDataStatus) As String
        If _own IsNot Nothing Then Return _own.getSingleStatusString(pStatus)
        If _contract IsNot Nothing Then Return _contract.getSingleStatusString(toContract(pStatus), "")
        Return ""
    End Function

    Public Function isNormal() As Boolean
        If _own IsNot Nothing Then Return _own.isNormalStatus()
        If _contract IsNot Nothing Then Return _contract.isNormalStatus()
        Return False
    End Function

    Public Function statusText() As String
        If _own IsNot Nothing Then Return _own.getStatusString()
        If _contract IsNot Nothing Then Return _contract.getStatusString()
        Return ""
    End Function

    Public ReadOnly Property valueTime As Date?
        Get
            If _own IsNot Nothing Then Return _own.mValueTime
            If _contract IsNot Nothing Then Return _contract.mValueTime
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property overtimeSecond As Integer
        Get
            If _own IsNot Nothing Then Return _own.mOvertimeSecond
            If _contract IsNot Nothing Then Return _contract.mOvertimeSecond
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' The value as a Double, for the contract side (its value is a Decimal).
    ''' </summary>
    Public ReadOnly Property contractValue As Double?
        Get
            If _contract Is Nothing OrElse Not _contract.mDecValue.HasValue Then Return Nothing
            Return CDbl(_contract.mDecValue.Value)
        End Get
    End Property

    Public Shared Function toContract(pStatus As EMDataStatus) As ContractStatus
        Select Case pStatus
            Case EMDataStatus.normal : Return ContractStatus.commonStatus
            Case EMDataStatus.changeOver : Return ContractStatus.changeOver
            Case EMDataStatus.alarm : Return ContractStatus.otherAlarm
            Case EMDataStatus.action : Return ContractStatus.action
            Case Else : Return CType(pStatus, ContractStatus)
        End Select
    End Function

    ''' <summary>
    ''' The contract interface declares no value event; the status classes that implement it
    ''' raise eValueChanged with their own argument type, so the handler is attached by name.
    ''' Returns the action that detaches it, or Nothing when there is no such event.
    ''' </summary>
    Public Shared Function attachValueChanged(pStatus As Object, pHandler As EventHandler) As Action
        If pStatus Is Nothing Then Return Nothing
        Dim lEvent As EventInfo = pStatus.GetType().GetEvent("eValueChanged")
        If lEvent Is Nothing Then Return Nothing
        Dim lDelegate As [Delegate] = [Delegate].CreateDelegate(lEvent.EventHandlerType, pHandler.Target, pHandler.Method)
        lEvent.AddEventHandler(pStatus, lDelegate)
        Return Sub() lEvent.RemoveEventHandler(pStatus, lDelegate)
    End Function
End Class
