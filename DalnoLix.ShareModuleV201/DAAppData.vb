' Reads and writes objects kept as JSON in the App_Data table, one row per owner GUID and class
' name. AppDataProxy's helpers fill the two key fields of a DAAppData condition and fetch the
' ETAppData row. Reading the row's mObject deserializes the JSON, and the helper then copies the
' row's key back onto the object. Saving goes the other way: the object is wrapped in an ETAppData
' under a key and passed to autoUpdateOrInsert. Each DAAppData lives only inside its Using block.
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

Public Class AppDataProxy

    ''' <summary>
    ''' 尝试获取应用数据，不存在则返回空
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="pOwnerGID"></param>
    ''' <param name="pClassName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getOneOrNothing(Of T As {New, AppDataStorageClassBase})(pOwnerGID As Guid, pClassName As String, pDBConnection As IDbConnection) As T

        Dim mDal As New DAAppData(Of T)(pDBConnection)

        Using mDal

            mDal.mCondition.fOwnerGID = pOwnerGID
            mDal.mCondition.fClassName = pClassName

            Dim mEntity As ETAppData(Of T) = mDal.mFunctions.getOneByKey("")

            If mEntity Is Nothing Then Return Nothing
            ' Reading mObject here deserializes fValue. The key is copied from the row because the
            ' stored JSON does not carry it.
            mEntity.mObject.mOwnerGID = mEntity.fOwnerGID
            mEntity.mObject.mClassName = mEntity.fClassName

            Return mEntity.mObject

        End Using

    End Function


    ''' <summary>
    ''' 尝试获取应用数据，不存在则返回空
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="pOwnerGID"></param>
    ''' <param name="pClassName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getOneOrNothing(Of T As {New, AppDataStorageClassBase})(pOwnerGID As Guid, pClassName As String, pConnectionString As String) As T

        Using mDal As New DAAppData(Of T)(pConnectionString)

            mDal.mCondition.fOwnerGID = pOwnerGID
            mDal.mCondition.fClassName = pClassName

            Dim mEntity As ETAppData(Of T) = mDal.mFunctions.getOneByKey("")

            If mEntity Is Nothing Then Return Nothing
            mEntity.mObject.mOwnerGID = mEntity.fOwnerGID
            mEntity.mObject.mClassName = mEntity.fClassName

            Return mEntity.mObject

        End Using


    End Function

    ''' <summary>
    ''' 尝试获取应用数据，不存在则创建新的
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="pOwnerGID"></param>
    ''' <param name="pClassName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getOneOrNew(Of T As {New, AppDataStorageClassBase})(pOwnerGID As Guid, pClassName As String, pConnectionString As String) As T

        Using mDal As New DAAppData(Of T)(pConnectionString)

            mDal.mCondition.fOwnerGID = pOwnerGID
            mDal.mCondition.fClassName = pClassName

            Dim mEntity As ETAppData(Of T) = mDal.mFunctions.getOneByKey("")

            If mEntity Is Nothing Then
                Dim mNew As New T
                mNew.mOwnerGID = pOwnerGID
                mNew.mClassName = pClassName
                Return mNew
            End If

            mEntity.mObject.mOwnerGID = mEntity.fOwnerGID
            mEntity.mObject.mClassName = mEntity.fClassName

            Return mEntity.mObject

        End Using

    End Function


    ''' <summary>
    ''' 尝试获取应用数据，如不存在则创建新的
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="pOwnerGID"></param>
    ''' <param name="pClassName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getOneOrNew(Of T As {New, AppDataStorageClassBase})(pOwnerGID As Guid, pClassName As String, pConnection As IDbConnection) As T

        Dim mDal As New DAAppData(Of T)(pConnection)

        Using mDal

            mDal.mCondition.fOwnerGID = pOwnerGID
            mDal.mCondition.fClassName = pClassName

            Dim mEntity As ETAppData(Of T) = mDal.mFunctions.getOneByKey("")

            If mEntity Is Nothing Then
                Dim mNew As New T
                mNew.mOwnerGID = pOwnerGID
                mNew.mClassName = pClassName
                Return mNew
            End If

            mEntity.mObject.mOwnerGID = mEntity.fOwnerGID
            mEntity.mObject.mClassName = mEntity.fClassName

            Return mEntity.mObject

        End Using

    End Function

    ''' <summary>
    ''' 获取或创建一个新的
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="pOwnerGID"></param>
    ''' <param name="pClassName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getOneOrNewJSON(Of T As {New, AppDataStorageClassBase})(pOwnerGID As Guid, pClassName As String, pConnectionString As String) As String

        Using mDal As New DAAppData(Of T)(pConnectionString)

            mDal.mCondition.fOwnerGID = pOwnerGID
            mDal.mCondition.fClassName = pClassName

            Dim mEntity As ETAppData(Of T) = mDal.mFunctions.getOneByKey("")

            If mEntity Is Nothing Then
                Dim mNew As New T
                mNew.mOwnerGID = pOwnerGID
                mNew.mClassName = pClassName
                Return Newtonsoft.Json.JsonConvert.SerializeObject(mNew)
            End If

            mEntity.mObject.mOwnerGID = mEntity.fOwnerGID
            mEntity.mObject.mClassName = mEntity.fClassName

            Return Newtonsoft.Json.JsonConvert.SerializeObject(mEntity.mObject)

        End Using

    End Function


    ''' <summary>
    ''' 检查是否存在
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="pOwnerGID"></param>
    ''' <param name="pClassName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function exist(Of T As {New, AppDataStorageClassBase})(pOwnerGID As Guid, pClassName As String, pConnectionString As String) As Boolean
        Using mDal As New DAAppData(Of T)(pConnectionString)
            mDal.mCondition.fOwnerGID = pOwnerGID
            mDal.mCondition.fClassName = pClassName
            Return mDal.mFunctions.existByKey()
        End Using

    End Function

    ''' <summary>
    ''' Builds a T stamped with the key without touching the database; nothing is stored until it is
    ''' saved.
    ''' </summary>
    Public Shared Function createOne(Of T As {New, AppDataStorageClassBase})(pOwnerGID As Guid, pClassName As String) As T
        Dim mNew As New T
        mNew.mOwnerGID = pOwnerGID
        mNew.mClassName = pClassName
        Return mNew
    End Function

    ''' <summary>
    ''' 将Object对象保存至数据库
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="pOwnerGID"></param>
    ''' <param name="pClassName"></param>
    ''' <param name="pDataObject"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function saveObject(Of T As {New, AppDataStorageClassBase})(pOwnerGID As Guid, pClassName As String, pDataObject As T, pConnectionString As String) As SuccessFailResult

        If String.IsNullOrEmpty(pConnectionString) Then
            Return SuccessFailResult.createFailResult("无效的数据库连接信息")
        End If

        Dim mData As New ETAppData(Of T)
        mData.fOwnerGID = pOwnerGID
        mData.fClassName = pClassName
        mData.mObject = pDataObject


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
    ''' 将JSON格式的字符串数据保存至数据库
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="pOwnerGID"></param>
    ''' <param name="pClassName"></param>
    ''' <param name="pJSONObject"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function saveJSONObject(Of T As {New, AppDataStorageClassBase})(pOwnerGID As Guid, pClassName As String, pJSONObject As String, pConnectionString As String) As SuccessFailResult

        ' Deserialization runs before the Try in saveObject, so malformed JSON throws out of this
        ' method rather than returning a fail result. The key still comes from the parameters, not
        ' from the JSON.
        Dim mData As T = Newtonsoft.Json.JsonConvert.DeserializeObject(Of T)(pJSONObject)
        Return saveObject(Of T)(pOwnerGID, pClassName, mData, pConnectionString)

    End Function

End Class

''' <summary>
''' Data-access class for ETAppData rows. Both connection constructors fix the database type to SQL
''' Server, and reads select a row through the key fields set on mCondition.
''' </summary>
Public Class DAAppData(Of T As {New}) : Inherits DbArmorBase(Of ETAppData(Of T))

    ''' <summary>
    ''' Factory the base class can call when it needs a blank row entity.
    ''' </summary>
    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As ETAppData(Of T)
        Return New ETAppData(Of T)
    End Function

    Private _ownerGID As Guid
    Private _className As String

    Public Sub New(pConnectionString As String)
        MyBase.New(Lorvinix.DBProxy.SupportDb.SQLServer, pConnectionString)
    End Sub

    Public Sub New(pConnection As IDbConnection)
        MyBase.New(Lorvinix.DBProxy.SupportDb.SQLServer, pConnection)
    End Sub

    ''' <summary>
    ''' Stores the owner and class name that load copies into the condition before its lookup.
    ''' </summary>
    Public Sub New(ownerGID As Guid, className As String)
        _ownerGID = ownerGID
        _className = className
    End Sub

    Public Sub save(appData As ETAppData(Of T))
        appData.autoChangeRowState()
        submit(appData, "")
    End Sub

    Public Function load() As ETAppData(Of T)


        mCondition.fOwnerGID = _ownerGID
        mCondition.fClassName = _className

        Return mFunctions.getOneByKey("")

    End Function


End Class

''' <summary>
''' Row entity for the App_Data table. fOwnerGID and fClassName together form the key, and fValue
''' holds the JSON of mObject. The object and its text are kept in step lazily: reading mObject
''' deserializes the text once, reading fValue reserializes a materialized object, and assigning new
''' text drops the object.
''' </summary>
<DBTable("App_Data", "")>
Public Class ETAppData(Of T As {New}) : Inherits EntityBase

    Private _object As T
    Private _InnerExtendString As String

    Public Sub New()

    End Sub

    Public Property mObject As T
        Get
            ' Example: after a load sets fValue to stored JSON, the first mObject read
            ' deserializes it and later reads return the same instance, so edits to it last until
            ' fValue gets new text. With no text, a blank T is created instead.
            If _object Is Nothing Then
                If String.IsNullOrEmpty(_InnerExtendString) Then
                    _object = New T
                Else
                    _object = Me.deserializeJSON(Of T)(_InnerExtendString)
                End If
            End If

            Return _object
        End Get
        Set(value As T)
            _object = value
        End Set
    End Property

    ''' <summary>
    ''' Held in the inherited mGID rather than a field of its own.
    ''' </summary>
    <DBField()>
    <DBKey()>
    Public Property fOwnerGID As Guid
        Get
            Return mGID
        End Get
        Set(value As Guid)
            mGID = value
        End Set
    End Property


    Private _fClassName As String
    <DBField(50)>
    <DBKey()>
    Public Property fClassName As String
        Get
            Return _fClassName
        End Get
        Set(value As String)
            _fClassName = value
        End Set
    End Property


    ''' <summary>
    ''' The length 2147483647 equals Integer.MaxValue.
    ''' </summary>
    <DBField(2147483647)>
    Public Property fValue As String
        Get
            ' A materialized object is reserialized on every read, so changes made through mObject
            ' reach the column when the row is saved. Otherwise the stored text is returned
            ' untouched.
            If _object Is Nothing Then
                Return _InnerExtendString
            Else
                _InnerExtendString = serializeJSON(_object)
                Return _InnerExtendString
            End If

        End Get
        Set(value As String)
            ' Assigning the same text again keeps the materialized object and any unsaved edits.
            ' New text drops the object, so the next mObject read deserializes the new value.
            If _InnerExtendString = value Then Return

            _InnerExtendString = value
            If Not _object Is Nothing Then
                _object = Nothing
            End If
        End Set
    End Property

End Class
