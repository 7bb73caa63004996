' Saves and reads timestamped snapshots of an object of type T in the App_History_Data table
' through the DbArmorBase layer on MySql, keyed by owner GUID, class name and save time.
' AppHistoryDataProxy's shared helpers open a DAAppHistoryData in a Using block, from either an
' open connection or a connection string, and either save one snapshot or load those between two
' times and return their mObject values. DAAppHistoryData keeps the owner and class filter in two
' fields that load copies into the base condition objects, so one filter can serve several
' time-range loads on the same instance. The clearHistory overloads either delete rows older than
' a cutoff or truncate the whole table.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModule
Imports Lorvinix.Contracts.Share
Imports System.Data.Common
Imports DalnoLix.Contracts.Main

Public Class AppHistoryDataProxy

    ''' <summary>
    ''' The result is unwrapped from ETAppHistoryData to the stored T objects, so save times are not
    ''' returned. Exceptions from load are not caught here, unlike in saveObjectHistory.
    ''' </summary>
    Public Shared Function getList(Of T As New) _
      (pOwnerGID As Guid, pClassName As String, pBeginTime As DateTime, pEndTime As DateTime, pDBConnection As IDbConnection) As List(Of T)
        Using vDA_AppData As New DAAppHistoryData(Of T)(pDBConnection)
            Dim vList = vDA_AppData.load(pOwnerGID, pClassName, pBeginTime, pEndTime)
            Return vList.Select(Function(p) p.mObject).ToList
        End Using
    End Function

    Public Shared Function getList(Of T As New) _
      (pOwnerGID As Guid, pClassName As String, pBeginTime As DateTime, pEndTime As DateTime, pConnectionString As String) As List(Of T)
        Using vDA_AppData As New DAAppHistoryData(Of T)(pConnectionString)
            Dim vList = vDA_AppData.load(pOwnerGID, pClassName, pBeginTime, pEndTime)
            Return vList.Select(Function(p) p.mObject).ToList
        End Using
    End Function

    Public Shared Function saveObjectHistory(Of T As New) _
      (pOwnerGID As Guid, pClassName As String, pDataObject As T, pDBConnection As IDbConnection) As SuccessFailResult
        ' Only a missing connection is checked; this case returns a fail result with a fixed
        ' message instead of throwing.
        If (pDBConnection Is Nothing) Then
            Return SuccessFailResult.createFailResult("无效的数据库连接对像")
        End If

        ' Only owner, class and object are filled in here; save stamps the save time.
        Dim vAppHistoryData = New ETAppHistoryData(Of T)()
        vAppHistoryData.fOwnerGID = pOwnerGID
        vAppHistoryData.fClassName = pClassName
        vAppHistoryData.mObject = pDataObject
        ' Construction, save and disposal all run inside the Try, so any exception from them
        ' becomes a fail result rather than propagating.
        Try
            Using vDA As New DAAppHistoryData(Of T)(pDBConnection)
                Return vDA.save(vAppHistoryData)
            End Using
        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex)
        End Try
    End Function

    Public Shared Function saveObjectHistory(Of T As New) _
      (pOwnerGID As Guid, pClassName As String, pDataObject As T, pConnectionString As String) As SuccessFailResult
        ' Only Nothing or empty is rejected up front; a malformed string fails inside the Try
        ' below.
        If String.IsNullOrEmpty(pConnectionString) Then
            Return SuccessFailResult.createFailResult("无效的数据库连接信息")
        End If

        Dim vAppHistoryData = New ETAppHistoryData(Of T)()
        vAppHistoryData.fOwnerGID = pOwnerGID
        vAppHistoryData.fClassName = pClassName
        vAppHistoryData.mObject = pDataObject
        Try
            Using vDA As New DAAppHistoryData(Of T)(pConnectionString)
                Return vDA.save(vAppHistoryData)
            End Using
        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex)
        End Try
    End Function

End Class

Public Class DAAppHistoryData(Of T As New)
    Inherits DbArmorBase(Of ETAppHistoryData(Of T))
    Implements IHistoryClear

    ''' <summary>
    ''' Filter used by load(pBeginTime, pEndTime); set either by the (ownerGID, className)
    ''' constructor or by the four-argument load.
    ''' </summary>
    Private _ownerGID As Guid
    Private _className As String

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As ETAppHistoryData(Of T)
        Return New ETAppHistoryData(Of T)()
    End Function

    Public Sub New(pConnectionString As String)
        MyBase.New(SupportDb.MySql, pConnectionString)
    End Sub

    Public Sub New()
    End Sub

    Public Sub New(pConnection As IDbConnection)
        MyBase.New(SupportDb.MySql, pConnection)
    End Sub

    ''' <summary>
    ''' Sets only the filter and passes no database type or connection to the base constructor.
    ''' </summary>
    Public Sub New(ownerGID As Guid, className As String)
        _ownerGID = ownerGID
        _className = className
    End Sub

    Public Function save(pAppData As ETAppHistoryData(Of T), Optional pSaveTime As DateTime? = Nothing) As SuccessFailResult
        pAppData.autoChangeRowState()
        ' When no time is given, the local DateTime.Now is used. fSaveTime is marked as a key, so
        ' this value takes part in identifying the row.
        If pSaveTime Is Nothing Then
            pSaveTime = DateTime.Now
        End If
        pAppData.fSaveTime = CDate(pSaveTime)
        Return submit(pAppData, "").toSuccessFailResult()
    End Function

    Public Function load(ownerGID As Guid, className As String,
                         pBeginTime As DateTime, pEndTime As DateTime) As List(Of ETAppHistoryData(Of T))
        ' Stored in fields rather than passed on, so later two-argument loads reuse the same owner
        ' and class.
        _ownerGID = ownerGID
        _className = className
        Return load(pBeginTime, pEndTime)
    End Function

    Public Function load(pBeginTime As DateTime, pEndTime As DateTime) As List(Of ETAppHistoryData(Of T))
        ' mCondition carries the filter and lower bound, and mConditionFellow the upper bound, for
        ' the "loadHistory" condition, which marks fSaveTime as Between. With begin 08:00 and end
        ' 09:00, rows of this owner and class saved between those times are returned.
        Me.mCondition.fOwnerGID = _ownerGID
        Me.mCondition.fClassName = _className
        Me.mCondition.fSaveTime = pBeginTime
        Me.mConditionFellow.fSaveTime = pEndTime
        Return Me.mFunctions.getListByCondition("loadHistory")
    End Function

    Public Sub clearHistory(pTime As DateTime) Implements IHistoryClear.clearHistory
        ' Clears condition values left by an earlier load before the cutoff is set. The timeout of
        ' 600 is ten times the 60 used for truncation, allowing for a long delete.
        Me.clearCondition()
        Me.mDBAgent.mCommandTimeout = 600
        Me.mCondition.fSaveTime = pTime
        ' "fHistoryClear" marks fSaveTime with CompareType.Small, so rows saved before pTime are
        ' the ones deleted.
        Me.mFunctions.deleteByCondition("fHistoryClear")
    End Sub

    Public Sub clearHistory() Implements IHistoryClear.clearHistory
        Me.mDBAgent.mCommandTimeout = 60
        ' Removes every row in the table, whatever its owner or class.
        Me.mDBAgent.TruncateTable(Me.mTableName)
    End Sub

    Public ReadOnly Property needConnection As Boolean Implements IHistoryClear.needConnection
        Get
            Return True
        End Get
    End Property

    Public Sub clearHistory(pTime As DateTime, pConnection As DbConnection) Implements IHistoryClear.clearHistory
        ' The clear runs only when the connection manager built on pConnection reports success;
        ' otherwise the method returns without clearing and without reporting.
        Dim vConnMngr = createConnectionManager(SupportDb.MySql, pConnection)
        If vConnMngr.mResult = EMSuccessFail.resultSuccess Then
            clearHistory(pTime)
        End If
    End Sub

    Public Sub clearHistory(pConnection As DbConnection) Implements IHistoryClear.clearHistory
        Dim vConnMngr = createConnectionManager(SupportDb.MySql, pConnection)
        If vConnMngr.mResult = EMSuccessFail.resultSuccess Then
            Me.clearHistory()
        End If
    End Sub
End Class

<DBTable("App_History_Data", "")>
Public Class ETAppHistoryData(Of T As New)
    Inherits ETAppData(Of T)

    Private _fSaveTime As DateTime

    ''' <summary>
    ''' Besides being a stored key field, fSaveTime serves two named conditions: a Between range for
    ''' loadHistory and a below-cutoff test for fHistoryClear.
    ''' </summary>
    <DBField()>
    <DBKey()>
    <DBCondition("loadHistory", mCompareType:=CompareType.Between)>
    <DBCondition("fHistoryClear", CompareType.Small)>
    Public Property fSaveTime As DateTime
        Get
            Return _fSaveTime
        End Get
        Set(ByVal value As DateTime)
            _fSaveTime = value
        End Set
    End Property

End Class
