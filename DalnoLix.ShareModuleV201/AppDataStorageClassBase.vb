' Base for objects stored as one JSON value per owner GUID and class name. An instance carries its
' own key in mOwnerGID and mClassName. saveToDB wraps the instance in an ETAppData row under that
' key and hands it to DAAppData. The shared getters delegate to AppDataProxy, which loads the row
' and copies the key back onto the object. Under MemberSerialization.OptIn only members marked
' JsonProperty go into the JSON.
Imports System.Xml.Serialization
Imports Newtonsoft.Json
Imports System.Data
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

<JsonObject(MemberSerialization.OptIn)>
Public Class AppDataStorageClassBase : Inherits ExtendBase

    ''' <summary>
    ''' Neither key property is marked JsonProperty, so under the opt-in setting the key stays out
    ''' of the JSON and lives in the row's key columns.
    ''' </summary>
    Public Property mOwnerGID As Guid
    Public Property mClassName As String

    Public Sub New()

    End Sub

    Public Sub New(pOwnerGID As Guid, pClassName As String)
        mOwnerGID = pOwnerGID
        mClassName = pClassName
    End Sub

    ''' <summary>
    ''' T must be this object's runtime type or a base of it, because Me is assigned to mObject,
    ''' which is typed T. An empty or Nothing connection string returns a fail result at once.
    ''' Exceptions from the data layer come back as fail results carrying their message.
    ''' </summary>
    Public Function saveToDB(Of T As {AppDataStorageClassBase, New})(pConnectionString As String) As SuccessFailResult

        If String.IsNullOrEmpty(pConnectionString) Then
            Return SuccessFailResult.createFailResult("无效的数据库连接信息")
        End If

        Dim mData As New ETAppData(Of T)
        mData.fOwnerGID = mOwnerGID
        mData.fClassName = mClassName
        mData.mObject = Me

        Try
            Using mDal As New DAAppData(Of T)(pConnectionString)
                Dim mResult = mDal.autoUpdateOrInsert(mData)
                Return New SuccessFailResult(mResult.mResult, mResult.mInfo)
            End Using

        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try

    End Function

    Public Shared Function getOneOrNew(Of T As {AppDataStorageClassBase, New})(pOwnerGID As Guid, pClassName As String, pConnectionString As String) As T
        Return AppDataProxy.getOneOrNew(Of T)(pOwnerGID, pClassName, pConnectionString)
    End Function

    ''' <summary>
    ''' A Nothing connection returns a fail result at once; otherwise this behaves like the
    ''' connection-string overload.
    ''' </summary>
    Public Function saveToDB(Of T As {AppDataStorageClassBase, New})(pDBConnection As IDbConnection) As SuccessFailResult

        If pDBConnection Is Nothing Then
            Return SuccessFailResult.createFailResult("无效的数据库连接信息")
        End If

        Dim mData As New ETAppData(Of T)
        mData.fOwnerGID = mOwnerGID
        mData.fClassName = mClassName
        mData.mObject = Me

        Try
            Using mDal As New DAAppData(Of T)(pDBConnection)
                Dim mResult = mDal.autoUpdateOrInsert(mData)
                Return New SuccessFailResult(mResult.mResult, mResult.mInfo)
            End Using

        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try

    End Function

    Public Shared Function getOneOrNew(Of T As {AppDataStorageClassBase, New})(pOwnerGID As Guid, pClassName As String, pDBConnection As IDbConnection) As T
        Return AppDataProxy.getOneOrNew(Of T)(pOwnerGID, pClassName, pDBConnection)
    End Function

    Public Shared Function getOneOrNothing(Of T As {AppDataStorageClassBase, New})(pOwnerGID As Guid, pClassName As String, pDBConnection As IDbConnection) As T

        Return AppDataProxy.getOneOrNothing(Of T)(pOwnerGID, pClassName, pDBConnection)

    End Function


End Class
