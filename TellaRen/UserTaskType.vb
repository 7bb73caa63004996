' Describes one user task (its type, custom name, order and status), stored through Json.NET OptIn
' properties. Tasks sort ascending by mOrderIndex.
Imports Newtonsoft.Json
Imports DalnoLix.ShareModuleV201

<JsonObject(MemberSerialization.OptIn)>
Public Class UserTaskType
    Implements IComparable(Of UserTaskType)

    ''' <summary>
    ''' 任务类型
    ''' </summary>
    <JsonProperty>
    Public Property mTaskType As EMTankTask

    ''' <summary>
    '''  自定义任务名称
    ''' </summary>
    <JsonProperty>
    Public Property mUserTaskName As String

    <JsonProperty>
    Public Property mOrderIndex As Integer

    <JsonProperty>
    Public Property mStatus As StatusEnum

    Public Function CompareTo(other As UserTaskType) As Integer Implements IComparable(Of UserTaskType).CompareTo
        ' A null other sorts first, since any instance counts as greater.
        If other Is Nothing Then
            Return 1
        End If
        Return mOrderIndex.CompareTo(other.mOrderIndex)
    End Function
End Class
