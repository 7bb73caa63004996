' Base class for persisted data objects that carry their own owner GUID and class name, plus a
' generic subclass holding one payload of type T. The base serializes with opt-in JSON and saves
' itself through DAAppData under its own key. The generic subclass routes saving and loading
' through AppDataProxy's ForBase methods, which restore the key on loaded objects.
Imports System.Data.OleDb
Imports Lorvinix.DBProxy
Imports Newtonsoft.Json
Imports Lorvinix.ShareModule

''' <summary>
''' Opt-in serialization writes only members marked JsonProperty; mOwnerGID and mClassName carry no
''' such mark, so they never appear in the JSON.
''' </summary>
<JsonObject(MemberSerialization.OptIn)> _
Public MustInherit Class AppDataStorageClassBase
    Inherits Lorvinix.DBProxy.ExtendBase
    Implements IAppDataStorageClassBase

    Public Sub New(pOwnerGID As Guid, pClassName As String)
        mOwnerGID = pOwnerGID
        mClassName = pClassName
    End Sub

    Public Overridable Function toJsonString() As String Implements IAppConfigData.toJsonString
        Return JsonConvert.SerializeObject(Me)
    End Function

    ''' <summary>
    ''' Parameterless construction leaves the key empty until a caller sets it, as AppDataProxy does
    ''' after creating a new instance.
    ''' </summary>
    Public Sub New()
    End Sub


#Region "IAppDataStorageClassBase"
    ''' <summary>
    ''' 对象所有者ID
    ''' </summary>
    ''' <returns></returns>
    Public Property mOwnerGID As Guid Implements IAppDataStorageClassBase.mOwnerGID

    ''' <summary>
    ''' 对象所属类名称
    ''' </summary>
    ''' <returns></returns>
    Public Property mClassName As String Implements IAppDataStorageClassBase.mClassName

#End Region

    ''' <summary>
    ''' Saves this object under its own mOwnerGID and mClassName (insert or update).
    ''' </summary>
    Public Function saveToDB(Of T As {AppDataStorageClassBase, New})(pConnectionString As String) As SuccessFailResult
        If String.IsNullOrEmpty(pConnectionString) Then
            Return SuccessFailResult.createFailResult(My.Resources.rInvalidDBConnection)
        End If
        Dim mData As New ETAppData(Of T)
        mData.fOwnerGID = mOwnerGID
        mData.fClassName = mClassName
        ' The key comes from this object's own properties, so both must be set before saving.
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

    ''' <summary>
    ''' Delegates to the IAppConfigData form of getOneOrNew, which neither copies the row's key onto
    ''' a loaded object nor sets it on a new one.
    ''' </summary>
    Public Shared Function getOneOrNew(Of T As {AppDataStorageClassBase, New})(pOwnerGID As Guid, pClassName As String, pConnectionString As String) As T
        Return AppDataProxy.getOneOrNew(Of T)(pOwnerGID, pClassName, pConnectionString)
    End Function

End Class


<JsonObject(MemberSerialization.OptIn)> _
Public Class AppDataStorageClassCommon(Of T As New)
Inherits AppDataStorageClassBase
Implements IDisposable

Public Sub New()
    ' AppDataProxy.getOneOrNewForBase builds missing objects through this constructor, so they
    ' start with a payload; the keyed constructor below leaves mData Nothing.
    mData = New T
End Sub


Public Overrides Function toJsonString() As String
    Return JsonConvert.SerializeObject(Me)
End Function

Public Sub New(ownerGID As Guid, className As String)
    MyBase.New(ownerGID, className)
End Sub

<JsonProperty>
Public mData As T
''' <summary>
''' 获取数据对象，若没有则返回一个新的对象
''' </summary>
''' <returns></returns>
Public Function getDataOrDefault() As T
    ' The fallback object is not stored in mData, so changes to it are lost unless it is passed to
    ' setDataOrNew.
    If mData Is Nothing Then Return New T
    Return mData
End Function

''' <summary>
''' 获取数据对象，若没有则返回nothing
''' </summary>
''' <returns></returns>
Public Function getDataOrNothing() As T
    Return mData
End Function

Public Sub setDataOrNew(pData As T)
    ' Assigns the value as given, including Nothing.
    mData = pData
End Sub

#Region "数据存储"

''' <summary>
''' 将本对象保存在数据存储里
''' </summary>
''' <returns></returns>
Public Overridable Function saveWR(pDBConnection As IDbConnection) As SuccessFailResult
    Return AppDataProxy.saveObjectForBase(Of AppDataStorageClassCommon(Of T))(mOwnerGID, mClassName, Me, pDBConnection)
End Function

Public Shared Function getOneOrNew(pOwnerGID As Guid, pClassName As String, pDBConnection As IDbConnection) As AppDataStorageClassCommon(Of T)
    Return AppDataProxy.getOneOrNewForBase(Of AppDataStorageClassCommon(Of T))(pOwnerGID, pClassName, pDBConnection)
End Function

Public Shared Function getOneOrNewWR(pOwnerGID As Guid, pClassName As String, pDBConnection As IDbConnection) As SuccessFailResult(Of AppDataStorageClassCommon(Of T))
    Try
        ' throwIfFalseOrNothing turns a failed inner result into an exception, which is caught
        ' below and rewrapped with this method's own identifier string.
        Return SuccessFailResult(Of AppDataStorageClassCommon(Of T)).createSuccess(AppDataProxy.getOneOrNewForBaseWR(Of AppDataStorageClassCommon(Of T))(pOwnerGID, pClassName, pDBConnection).throwIfFalseOrNothing.mValue)
    Catch ex As Exception
        Return SuccessFailResult(Of AppDataStorageClassCommon(Of T)).createExceptionFail("{26D7374D-E4C0-4E5F-94BB-0F5F7AC7BB1C}", "", ex)
    End Try

End Function


Public Shared Function getOneOrNothing(pOwnerGID As Guid, pClassName As String, pDBConnection As IDbConnection) As AppDataStorageClassCommon(Of T)
    Return AppDataProxy.getOneOrNothingForbase(Of AppDataStorageClassCommon(Of T))(pOwnerGID, pClassName, pDBConnection)
End Function

#End Region
#Region "IDisposable Support"
Private disposedValue As Boolean ' 检测冗余的调用

Protected Overridable Sub Dispose(disposing As Boolean)
    ' Disposal only drops the payload reference; the flag makes repeated calls harmless.
    If Not Me.disposedValue Then
        mData = Nothing
    End If
    Me.disposedValue = True

End Sub
Public Sub Dispose() Implements IDisposable.Dispose
    ' 请勿更改此代码。将清理代码置于以上 Dispose(disposing As Boolean)中。
    Dispose(True)

End Sub

#End Region
End Class
