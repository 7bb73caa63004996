' Holds the list of user-defined tank tasks, loads it from the database by owner GUID and class
' name, and saves it back. With OptIn serialization, mUserTaskList is the only member this class
' stores. After loading, the list is kept sorted by mOrderIndex through UserTaskType.CompareTo,
' and the name lookup and the normal-status filter read from that list.
Imports Lorvinix.ShareModuleV200
Imports Newtonsoft.Json
Imports DalnoLix.ShareModuleV201


<JsonObject(MemberSerialization.OptIn)>
Public Class UserTaskConfig
    Inherits AppDataStorageClassBase

    ''' <summary>
    ''' 构造函数
    ''' </summary>
    Public Sub New()
        ' Does no database read; the list simply starts empty.
        mUserTaskList = New List(Of UserTaskType)()
    End Sub

    Public Sub New(pAutoCreate As Boolean)
        ' Loads the stored config under AddInConfig.myKeyGID and the fixed class name; the
        ' argument's value is not used.
        Me.New(AddInConfig.myKeyGID, "UserTaskConfig")
    End Sub

    ''' <summary>
    ''' 构造函数
    ''' </summary>
    Public Sub New(ownerGID As Guid, className As String)
        MyBase.New(ownerGID, className)

        loadData()
    End Sub

    Private Sub loadData()
        '从DB中读取
        Dim mData As UserTaskConfig
        mData = getOneOrNew(Of UserTaskConfig)(mOwnerGID, mClassName, mMain.mHost.getConnectionProvider.connectionString())
        '只拷贝单个属性
        mUserTaskList = mData.mUserTaskList

        mUserTaskList.Sort()
    End Sub

    Public Function getTaskConfigByUserTaskName(pUserTask As String) As UserTaskType
        If mUserTaskList Is Nothing OrElse mUserTaskList.Count <= 0 Then
            Return Nothing
        End If

        ' The match ignores case under the current culture, so "drain" matches "Drain". Returns
        ' Nothing when no name matches, and the first task in sorted order when names repeat.
        Return mUserTaskList.Find(Function(p) p.mUserTaskName.Equals(pUserTask, StringComparison.CurrentCultureIgnoreCase))
    End Function


#Region "属性"

    ''' <summary>
    ''' 自定义类型
    ''' </summary>
    <JsonProperty()>
    Public Property mUserTaskList() As List(Of UserTaskType)

#End Region


    ''' <summary>
    ''' 仅获取可用的
    ''' </summary>
    Public Function getNormalUserTaskList() As List(Of UserTaskType)
        If mUserTaskList Is Nothing Then
            Return New List(Of UserTaskType)
        End If

        ' Returns a new sorted copy. For example, normal tasks with order 3 and 1 plus
        ' another-status task with order 2 give [1, 3]. List.Sort is unstable, so tasks with equal
        ' indexes may come back in any order.
        Dim mCount = mUserTaskList.Where(Function(p) p.mStatus = StatusEnum.enmNormal).ToList()
        mCount.Sort()
        Return mCount
    End Function

    ''' <summary>
    ''' 保存数据
    ''' </summary>
    Public Overridable Function save(pDBConnection As String) As SuccessFailResult
        Return MyBase.saveToDB(Of UserTaskConfig)(pDBConnection)
    End Function

    ''' <summary>
    ''' 保存数据
    ''' </summary>
    Public Overridable Function save() As SuccessFailResult
        ' Saves through the host's current connection string.
        Return save(mMain.mHost.getConnectionProvider.connectionString())
    End Function

End Class
