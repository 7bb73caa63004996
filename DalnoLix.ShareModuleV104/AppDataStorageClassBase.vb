' Base class for objects saved to the application data table under an owner GUID and a class name.
' A subclass calls saveToDB with its own type, and the instance itself becomes the stored object.
' saveToDB wraps the instance in an ETAppData(Of T) entity and passes it to DAAppData(Of
' T).autoUpdateOrInsert. The outcome, or any exception from that call, comes back as a
' SuccessFailResult.
Imports Lorvinix.ShareModuleV103
Imports Lorvinix.DBProxy
Imports Newtonsoft.Json
Imports System.Data

''' <summary>
''' 应用数据存储基类
''' </summary>
''' <remarks></remarks>
<JsonObjectAttribute(MemberSerialization.OptIn)> _
Public Class AppDataStorageClassBase
    Inherits Lorvinix.DBProxy.ExtendBase
    Public Property mOwnerGID As Guid
    Public Property mClassName As String
    ''' <summary>
    ''' new operator need Parameter less construction
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
    End Sub
    Public Sub New(ByVal pOwnerGID As Guid, ByVal pClassName As String)
        mOwnerGID = pOwnerGID
        mClassName = pClassName
    End Sub
    Public Function saveToDB(Of T As {New, AppDataStorageClassBase})(ByVal pDBConnection As IDbConnection) As Lorvinix.ShareModuleV103.SuccessFailResult
        If pDBConnection Is Nothing Then
            Return SuccessFailResult.createFailResult("无效的数据库连接信息")
        End If
        Dim entity As New ETAppData(Of T)
        entity.fOwnerGID = mOwnerGID
        entity.fClassName = mClassName
        ' This cast runs before the Try block. If T is not the instance's type or one of its
        ' bases, the InvalidCastException reaches the caller instead of becoming a fail result.
        entity.mObject = DirectCast(Me, T)
        Try
            Using ta As New DAAppData(Of T)(pDBConnection)
                Dim reslt = ta.autoUpdateOrInsert(entity)
                Return New SuccessFailResult(reslt.mResult, reslt.mInfo)
            End Using
        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function
End Class
