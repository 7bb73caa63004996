' Static helpers that read and write per-owner application data objects through DAAppData(Of T),
' looking rows up by an owner GUID plus a class name. Every read sets both values on the
' data-access object's mCondition and then requests one row by key. The read variants differ in
' what a missing row gives (Nothing, a fresh T, or JSON text) and in whether failures throw or
' come back as a SuccessFailResult. Every write fills an ETAppData(Of T) with the key and either
' raw JSON or the object itself, then hands it to autoUpdateOrInsert. Overloads accept a
' connection string or an existing IDbConnection, and the ForBase variants also copy the row's key
' onto the object's mOwnerGID and mClassName.
Imports Lorvinix.ShareModule
Imports Lorvinix.DBProxy
Imports Lorvinix.Contracts.Share
''' <summary>
''' Holds no state: every member is Shared, and each data-access call builds its own DAAppData and
''' disposes it on exit.
''' </summary>
Public Class AppDataProxy

    ''' <summary>
    ''' 获取一个存储对象，若存储对象不存在返回Nothing
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">存储对象类名</param>
    ''' <param name="pDBConnection">数据库连接</param>
    ''' <returns></returns>
    Public Shared Function getOneOrNothing(Of T As {IAppConfigData, New})(ByVal pOwnerGID As Guid, pClassName As String, pDBConnection As IDbConnection) As T
        Try
            ' Using disposes the data-access object on every exit path, including the early Return
            ' for a missing row.
            Using vDA As New DAAppData(Of T)(pDBConnection)
                ' Both condition fields must be set before the keyed lookup because together they
                ' select the row; every lookup in this class passes the same empty string
                ' argument.
                vDA.mCondition.fOwnerGID = pOwnerGID
                vDA.mCondition.fClassName = pClassName
                ' getOneByKeyWR is used here rather than getOneByKey. A failed lookup throws in
                ' throwIfFalse and reaches the caller; a missing row (DoNothing) gives Nothing.
                Dim vETData As ETAppData(Of T) = vDA.mFunctions.getOneByKeyWR("").throwIfFalse.mValue
                ' A missing row gives T's default value rather than a new instance, so callers of
                ' this overload must check for Nothing.
                If vETData Is Nothing Then Return Nothing
                ' The stored object is returned as ETAppData holds it; no key fields are written
                ' onto it here, unlike in the ForBase readers.
                Return vETData.mObject
            End Using
        Catch ex As Exception
            ' Throw with no argument rethrows the same exception with its stack trace intact, so
            ' the caller sees where the lookup failed.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Result-wrapped form of the connection overload: a missing row is reported as success
    ''' carrying Nothing, and any exception becomes a failed result instead of propagating.
    ''' </summary>
    Public Shared Function getOneOrNothingWR(Of T As {IAppConfigData, New})(ByVal pOwnerGID As Guid, pClassName As String, pDBConnection As IDbConnection) As SuccessFailResult(Of T)
        Try
            Using vDA As New DAAppData(Of T)(pDBConnection)
                vDA.mCondition.fOwnerGID = pOwnerGID
                vDA.mCondition.fClassName = pClassName
                ' Any exception raised here, including one from throwIfFalseOrNothing, is caught
                ' below and returned as a failed result; the data access is disposed before the
                ' Catch runs.
                Dim vETData As ETAppData(Of T) = vDA.mFunctions.getOneByKeyWR("").throwIfFalseOrNothing.mValue
                If vETData Is Nothing Then Return SuccessFailResult(Of T).createSuccess(Nothing)
                Return SuccessFailResult(Of T).createSuccess(vETData.mObject)
            End Using
        Catch ex As Exception
            ' Only the exception is passed here, without the identifier string and method name
            ' that the WR wrappers further down supply.
            Return SuccessFailResult(Of T).createExceptionFail(ex)
        End Try
    End Function

    ''' <summary>
    ''' 获取一个存储对象，若存储对象不存在返回Nothing
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">存储对象类名</param>
    ''' <param name="pConnectionString">连接字符串</param>
    ''' <returns></returns>
    Public Shared Function getOneOrNothing(Of T As {IAppConfigData, New})(ByVal pOwnerGID As Guid, pClassName As String, pConnectionString As String) As T
        ' This overload builds its DAAppData from a connection string and calls getOneByKey
        ' directly, so lookup errors propagate as exceptions with no result check.
        Using vDA As New DAAppData(Of T)(pConnectionString)
            vDA.mCondition.fOwnerGID = pOwnerGID
            vDA.mCondition.fClassName = pClassName
            Dim vETData As ETAppData(Of T) = vDA.mFunctions.getOneByKey("")
            If vETData Is Nothing Then Return Nothing
            Return vETData.mObject
        End Using
    End Function

#Region "getOneOrNew"

    ''' <summary>
    ''' Wraps the connection-string getOneOrNew: success carries the stored object or a fresh T, and
    ''' an exception becomes a failed result tagged with an identifier string and this method's
    ''' name.
    ''' </summary>
    Public Shared Function getOneOrNewWR(Of T As {IAppConfigData, New})(ByVal pOwnerGID As Guid, pClassName As String, pConnectionString As String) As ISuccessFailResult(Of T)
        Try
            Return SuccessFailResult(Of T).createSuccess(getOneOrNew(Of T)(pOwnerGID, pClassName, pConnectionString))
        Catch ex As Exception
            Return SuccessFailResult(Of T).createExceptionFail("{934E85CC-0223-48EA-9A9B-8CEA8FD19A8C}", "getOneOrNewWR", ex)
        End Try
    End Function


    ''' <summary>
    ''' 获取一个存储对象，若存储对象不存在则返回一个初始化的泛型对象
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">存储对象类名</param>
    ''' <param name="pConnectionString">连接字符串</param>
    ''' <returns></returns>
    Public Shared Function getOneOrNew(Of T As {IAppConfigData, New})(ByVal pOwnerGID As Guid, pClassName As String, pConnectionString As String) As T
        ' Same keyed lookup as getOneOrNothing, but a missing row never yields Nothing here.
        Using vDA As New DAAppData(Of T)(pConnectionString)
            vDA.mCondition.fOwnerGID = pOwnerGID
            vDA.mCondition.fClassName = pClassName
            Dim vETData As ETAppData(Of T) = vDA.mFunctions.getOneByKey("")
            ' A missing row yields a freshly constructed T, and nothing is written to the
            ' database, so the object exists in storage only after a save method runs with the
            ' same owner and class name.
            If vETData Is Nothing Then Return New T
            Return vETData.mObject
        End Using
    End Function
    ''' <summary>
    ''' 获取一个存储对象，若存储对象不存在则返回一个初始化的泛型对象
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">存储对象类名</param>
    ''' <param name="pConnection">数据库连接</param>
    ''' <returns></returns>
    Public Shared Function getOneOrNew(Of T As {IAppConfigData, New})(ByVal pOwnerGID As Guid, pClassName As String, pConnection As IDbConnection) As T
        ' Identical to the connection-string overload except that the DAAppData wraps the caller's
        ' IDbConnection.
        Using vDA As New DAAppData(Of T)(pConnection)
            vDA.mCondition.fOwnerGID = pOwnerGID
            vDA.mCondition.fClassName = pClassName
            Dim vETData As ETAppData(Of T) = vDA.mFunctions.getOneByKey("")
            If vETData Is Nothing Then Return New T
            Return vETData.mObject
        End Using
    End Function
#End Region

#Region "保存存储对象"
    ''' <summary>
    ''' 保存存储对象
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">对象类名</param>
    ''' <param name="pJSONObject">JSON对象</param>
    ''' <param name="pConnectionString">连接字符串</param>
    ''' <returns></returns>
    Public Shared Function saveJSONObject(Of T As {IAppConfigData, New})(ByVal pOwnerGID As Guid, pClassName As String,
                                                                          pJSONObject As String,
                                                                          ByVal pConnectionString As String) As SuccessFailResult
        ' An empty or Nothing connection string is reported as a failed result with the resource
        ' message before any data access is created, so this case does not throw.
        If String.IsNullOrEmpty(pConnectionString) Then
            Return SuccessFailResult.createFailResult(My.Resources.rInvalidDBConnection)
        End If
        Dim vETData As New ETAppData(Of T)
        vETData.fOwnerGID = pOwnerGID
        vETData.fClassName = pClassName
        ' The JSON text is stored in fValue as given; this method neither parses it nor checks it
        ' against T, which here only fixes the ETAppData and DAAppData types.
        vETData.fValue = pJSONObject
        Try
            ' Only exceptions raised inside this Try, from building the data access or from the
            ' save, become failed results; the ETAppData setup above runs outside it.
            Using vDA As New DAAppData(Of T)(pConnectionString)
                Dim vResult As SuccessFailResult(Of Integer)
                ' autoUpdateOrInsert receives the whole ETAppData, whose fOwnerGID and fClassName
                ' identify the row to update or create.
                vResult = vDA.autoUpdateOrInsert(vETData)
                ' The Integer payload of the save result is dropped; only mResult and mInfo are
                ' copied into the non-generic result returned to the caller.
                Return New SuccessFailResult(vResult.mResult, vResult.mInfo)
            End Using
        Catch ex As Exception
            ' Only ex.Message is kept, so the exception type and stack trace are not passed on.
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 保存存储对象
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">对象类名</param>
    ''' <param name="pJSONObject">JSON对象</param>
    ''' <param name="pConnection">数据库连接</param>
    ''' <returns></returns>
    Public Shared Function saveJSONObject(Of T As {IAppConfigData, New})(ByVal pOwnerGID As Guid, pClassName As String,
                                                          pJSONObject As String,
                                                          pConnection As IDbConnection) As SuccessFailResult
        ' Only a Nothing connection is rejected here; the connection's state is not examined
        ' before it is handed to DAAppData.
        If pConnection Is Nothing Then
            Return SuccessFailResult.createFailResult(My.Resources.rInvalidDBConnection)
        End If
        Dim vETData As New ETAppData(Of T)
        vETData.fOwnerGID = pOwnerGID
        vETData.fClassName = pClassName
        vETData.fValue = pJSONObject
        Try
            Using vDA As New DAAppData(Of T)(pConnection)
                Dim vResult As SuccessFailResult(Of Integer)
                vResult = vDA.autoUpdateOrInsert(vETData)
                Return New SuccessFailResult(vResult.mResult, vResult.mInfo)
            End Using
        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 保存存储对象
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">对象类名</param>
    ''' <param name="pDataObject">存储对象</param>
    ''' <param name="pConnectionString">连接字符串</param>
    ''' <returns></returns>
    Public Shared Function saveObject(Of T As {IAppConfigData, New})(ByVal pOwnerGID As Guid, pClassName As String,
                                                          pDataObject As T,
                                                          pConnectionString As String) As SuccessFailResult
        If String.IsNullOrEmpty(pConnectionString) Then
            Return SuccessFailResult.createFailResult(My.Resources.rInvalidDBConnection)
        End If
        Dim vETData As New ETAppData(Of T)
        vETData.fOwnerGID = pOwnerGID
        vETData.fClassName = pClassName
        ' Unlike saveJSONObject, the object itself goes into mObject and fValue is left unset.
        vETData.mObject = pDataObject
        Try
            Using vDA As New DAAppData(Of T)(pConnectionString)
                Dim vResult As SuccessFailResult(Of Integer)
                vResult = vDA.autoUpdateOrInsert(vETData)
                Return New SuccessFailResult(vResult.mResult, vResult.mInfo)
            End Using
        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 保存存储对象
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">对象类名</param>
    ''' <param name="pDataObject">存储对象</param>
    ''' <param name="pConnection">数据库连接</param>
    ''' <returns></returns>
    Public Shared Function saveObject(Of T As {IAppConfigData, New})(ByVal pOwnerGID As Guid, pClassName As String,
                                                          pDataObject As T,
                                                          pConnection As IDbConnection) As SuccessFailResult
        If pConnection Is Nothing Then
            Return SuccessFailResult.createFailResult(My.Resources.rInvalidDBConnection)
        End If
        Dim vETData As New ETAppData(Of T)
        vETData.fOwnerGID = pOwnerGID
        vETData.fClassName = pClassName
        vETData.mObject = pDataObject
        Try
            Using vDA As New DAAppData(Of T)(pConnection)
                ' toSuccessFailResult takes the place of the manual copy of mResult and mInfo used
                ' by the other save overloads.
                Return vDA.autoUpdateOrInsert(vETData).toSuccessFailResult
            End Using
        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

#End Region

#Region "继承自AppDataStorageClassBase的一些方法"
    ''' <summary>
    ''' 获取一个存储对象，若存储对象不存在返回Nothing
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">存储对象类名</param>
    ''' <param name="pDBConnection">数据库连接</param>
    ''' <returns></returns>
    Public Shared Function getOneOrNothingForbase(Of T As {IAppDataStorageClassBase, New})(ByVal pOwnerGID As Guid, pClassName As String, pDBConnection As IDbConnection) As T
        ' Keyed lookup for types built on IAppDataStorageClassBase, whose objects can carry their
        ' own key.
        Using vDA As New DAAppData(Of T)(pDBConnection)
            vDA.mCondition.fOwnerGID = pOwnerGID
            vDA.mCondition.fClassName = pClassName
            Dim vETData As ETAppData(Of T) = vDA.mFunctions.getOneByKey("")
            If vETData Is Nothing Then Return Nothing
            ' AppDataStorageClassBase serializes opt-in JSON and leaves mOwnerGID and mClassName
            ' unmarked, so Newtonsoft JSON for such objects carries neither; copying fOwnerGID and
            ' fClassName here gives the returned object its own key, which saveWR and saveToDB use
            ' when saving.
            vETData.mObject.mOwnerGID = vETData.fOwnerGID
            vETData.mObject.mClassName = vETData.fClassName
            Return vETData.mObject
        End Using
    End Function

    ''' <summary>
    ''' 获取一个存储对象，若存储对象不存在返回Nothing
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">存储对象类名</param>
    ''' <param name="pConnectionString">连接字符串</param>
    ''' <returns></returns>
    Public Shared Function getOneOrNothingForbase(Of T As {IAppDataStorageClassBase, New})(ByVal pOwnerGID As Guid, pClassName As String, pConnectionString As String) As T
        ' Same as the connection overload above, built from a connection string; a missing row
        ' gives Nothing and the key is copied onto a found object.
        Using vDA As New DAAppData(Of T)(pConnectionString)
            vDA.mCondition.fOwnerGID = pOwnerGID
            vDA.mCondition.fClassName = pClassName
            Dim vETData As ETAppData(Of T) = vDA.mFunctions.getOneByKey("")
            If vETData Is Nothing Then Return Nothing
            vETData.mObject.mOwnerGID = vETData.fOwnerGID
            vETData.mObject.mClassName = vETData.fClassName
            Return vETData.mObject
        End Using
    End Function

#Region "getOneOrNew"

    ''' <summary>
    ''' 获取一个存储对象，若存储对象不存在则返回一个初始化的泛型对象
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">存储对象类名</param>
    ''' <param name="pConnectionString">连接字符串</param>
    ''' <returns></returns>
    Public Shared Function getOneOrNewForBaseWR(Of T As {IAppDataStorageClassBase, New})(ByVal pOwnerGID As Guid, pClassName As String, pConnectionString As String) As ISuccessFailResult(Of T)
        ' Uses the same identifier string as getOneOrNewWR, so in a failed result only the
        ' method-name argument tells the two apart.
        Try
            Return SuccessFailResult(Of T).createSuccess(getOneOrNewForBase(Of T)(pOwnerGID, pClassName, pConnectionString))
        Catch ex As Exception
            Return SuccessFailResult(Of T).createExceptionFail("{934E85CC-0223-48EA-9A9B-8CEA8FD19A8C}", "getOneOrNewForBaseWR", ex)
        End Try
    End Function


    ''' <summary>
    ''' 获取一个存储对象，若存储对象不存在则返回一个初始化的泛型对象
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">存储对象类名</param>
    ''' <param name="pConnection">数据库连接</param>
    ''' <returns></returns>
    Public Shared Function getOneOrNewForBaseWR(Of T As {IAppDataStorageClassBase, New})(ByVal pOwnerGID As Guid, pClassName As String, pConnection As IDbConnection) As ISuccessFailResult(Of T)
        ' Connection overload of the wrapper above, with its own identifier string; the inner
        ' call's exceptions become a failed result.
        Try
            Return SuccessFailResult(Of T).createSuccess(getOneOrNewForBase(Of T)(pOwnerGID, pClassName, pConnection))
        Catch ex As Exception
            Return SuccessFailResult(Of T).createExceptionFail("{655B5A78-7B97-475F-B2FE-BDB0AC0F5DFE}", "getOneOrNewForBaseWR", ex)
        End Try
    End Function

    ''' <summary>
    ''' 获取一个存储对象，若存储对象不存在则返回一个初始化的泛型对象
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">存储对象类名</param>
    ''' <param name="pConnectionString">连接字符串</param>
    ''' <returns></returns>
    Public Shared Function getOneOrNewForBase(Of T As {IAppDataStorageClassBase, New})(ByVal pOwnerGID As Guid, pClassName As String, pConnectionString As String) As T
        Using vDA As New DAAppData(Of T)(pConnectionString)
            vDA.mCondition.fOwnerGID = pOwnerGID
            vDA.mCondition.fClassName = pClassName
            Dim vETData As ETAppData(Of T) = vDA.mFunctions.getOneByKey("")
            ' Missing row: the new T receives the requested owner and class name, so a later save
            ' through saveWR or saveToDB targets the same key without further setup.
            If vETData Is Nothing Then
                Dim vObject As New T
                vObject.mOwnerGID = pOwnerGID
                vObject.mClassName = pClassName
                Return vObject
            End If
            ' Found row: the key columns overwrite whatever key properties the loaded object had,
            ' so the returned object always matches the row it came from.
            vETData.mObject.mOwnerGID = vETData.fOwnerGID
            vETData.mObject.mClassName = vETData.fClassName
            Return vETData.mObject
        End Using
    End Function
    ''' <summary>
    ''' 获取一个存储对象，若存储对象不存在则返回一个初始化的泛型对象
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">存储对象类名</param>
    ''' <param name="pConnection">数据库连接</param>
    ''' <returns></returns>
    Public Shared Function getOneOrNewForBase(Of T As {IAppDataStorageClassBase, New})(ByVal pOwnerGID As Guid, pClassName As String, pConnection As IDbConnection) As T
        ' Same logic as the connection-string overload, reusing the caller's IDbConnection.
        Using vDA As New DAAppData(Of T)(pConnection)
            vDA.mCondition.fOwnerGID = pOwnerGID
            vDA.mCondition.fClassName = pClassName
            Dim vETData As ETAppData(Of T) = vDA.mFunctions.getOneByKey("")
            If vETData Is Nothing Then
                Dim vObject As New T
                vObject.mOwnerGID = pOwnerGID
                vObject.mClassName = pClassName
                Return vObject
            End If
            vETData.mObject.mOwnerGID = vETData.fOwnerGID
            vETData.mObject.mClassName = vETData.fClassName
            Return vETData.mObject
        End Using
    End Function

    ''' <summary>
    ''' 获取一个存储对象，若存储对象不存在则返回一个初始化的泛型对象的JSON表达
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">存储对象类名</param>
    ''' <param name="pConnectionString">连接字符串</param>
    ''' <returns></returns>
    Public Shared Function getOneOrNewJSON(Of T As {IAppDataStorageClassBase, New})(ByVal pOwnerGID As Guid, pClassName As String, pConnectionString As String) As String
        Using vDA As New DAAppData(Of T)(pConnectionString)
            vDA.mCondition.fOwnerGID = pOwnerGID
            vDA.mCondition.fClassName = pClassName
            Dim vETData As ETAppData(Of T) = vDA.mFunctions.getOneByKey("")
            If vETData Is Nothing Then
                Dim vObject As New T
                vObject.mOwnerGID = pOwnerGID
                vObject.mClassName = pClassName
                ' For types derived from AppDataStorageClassBase the text omits mOwnerGID and
                ' mClassName even though they were just set, because only JsonProperty members are
                ' written; for example, an AppDataStorageClassCommon(Of X) serializes to just its
                ' mData member.
                Return Newtonsoft.Json.JsonConvert.SerializeObject(vObject)
            End If
            ' The key is copied before serializing, as in getOneOrNewForBase, so the JSON matches
            ' what that method would return.
            vETData.mObject.mOwnerGID = vETData.fOwnerGID
            vETData.mObject.mClassName = vETData.fClassName
            Return Newtonsoft.Json.JsonConvert.SerializeObject(vETData.mObject)
        End Using
    End Function

#End Region

    ''' <summary>
    ''' Asks the data access whether a row exists for the key, without loading or deserializing the
    ''' object.
    ''' </summary>
    Public Shared Function exist(Of T As {IAppDataStorageClassBase, New})(ByVal pOwnerGID As Guid, pClassName As String, pConnectionString As String) As Boolean
        Using vDA As New DAAppData(Of T)(pConnectionString)
            vDA.mCondition.fOwnerGID = pOwnerGID
            vDA.mCondition.fClassName = pClassName
            Return vDA.mFunctions.existByKey()
        End Using
    End Function

    ''' <summary>
    ''' 创建一个新的空白对象
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID"></param>
    ''' <param name="pClassName"></param>
    ''' <returns></returns>
    Public Shared Function createOne(Of T As {IAppDataStorageClassBase, New})(ByVal pOwnerGID As Guid, pClassName As String) As T
        ' Builds an object in memory with its key set; no data access happens and nothing is
        ' saved.
        Dim vResult As New T
        vResult.mOwnerGID = pOwnerGID
        vResult.mClassName = pClassName
        Return vResult
    End Function

    ''' <summary>
    ''' 保存存储对象
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">对象类名</param>
    ''' <param name="pDataObject">存储对象</param>
    ''' <param name="pConnectionString">连接字符串</param>
    ''' <returns></returns>
    Public Shared Function saveObjectForBase(Of T As {IAppDataStorageClassBase, New})(ByVal pOwnerGID As Guid, pClassName As String,
                                                          pDataObject As T,
                                                          pConnectionString As String) As SuccessFailResult
        If String.IsNullOrEmpty(pConnectionString) Then
            Return SuccessFailResult.createFailResult(My.Resources.rInvalidDBConnection)
        End If
        Dim vETData As New ETAppData(Of T)
        ' The key columns come from the parameters, not from pDataObject.mOwnerGID or mClassName;
        ' if they differ, the row is stored under the parameters and the object's own properties
        ' stay unchanged.
        vETData.fOwnerGID = pOwnerGID
        vETData.fClassName = pClassName
        vETData.mObject = pDataObject
        Try
            Using vDA As New DAAppData(Of T)(pConnectionString)
                Dim vResult As SuccessFailResult(Of Integer)
                ' Same save path as saveObject: autoUpdateOrInsert decides between update and
                ' insert, and only mResult and mInfo reach the caller.
                vResult = vDA.autoUpdateOrInsert(vETData)
                Return New SuccessFailResult(vResult.mResult, vResult.mInfo)
            End Using
        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 保存存储对象
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">对象类名</param>
    ''' <param name="pDataObject">存储对象</param>
    ''' <param name="pConnection">数据库连接</param>
    ''' <returns></returns>
    Public Shared Function saveObjectForBase(Of T As {IAppDataStorageClassBase, New})(ByVal pOwnerGID As Guid, pClassName As String,
                                                          pDataObject As T,
                                                          pConnection As IDbConnection) As SuccessFailResult
        If pConnection Is Nothing Then
            Return SuccessFailResult.createFailResult(My.Resources.rInvalidDBConnection)
        End If
        Dim vETData As New ETAppData(Of T)
        vETData.fOwnerGID = pOwnerGID
        vETData.fClassName = pClassName
        vETData.mObject = pDataObject
        Try
            Using vDA As New DAAppData(Of T)(pConnection)
                Dim vResult As SuccessFailResult(Of Integer)
                vResult = vDA.autoUpdateOrInsert(vETData)
                Return New SuccessFailResult(vResult.mResult, vResult.mInfo)
            End Using
        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 保存存储对象
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">对象类名</param>
    ''' <param name="pJSONObject">JSON对象</param>
    ''' <param name="pConnectionString">连接字符串</param>
    ''' <returns></returns>
    Public Shared Function saveJSONObjectForBase(Of T As {IAppDataStorageClassBase, New})(ByVal pOwnerGID As Guid, pClassName As String,
                                                                          pJSONObject As String,
                                                                          ByVal pConnectionString As String) As SuccessFailResult
        ' This call compiles because IAppDataStorageClassBase includes IAppConfigData, which
        ' satisfies saveJSONObject's constraint; the behaviour, including the
        ' empty-connection-string check, is the same.
        Return saveJSONObject(Of T)(pOwnerGID, pClassName, pJSONObject, pConnectionString)
    End Function

    ''' <summary>
    ''' 保存存储对象
    ''' </summary>
    ''' <typeparam name="T">存储对象数据类型</typeparam>
    ''' <param name="pOwnerGID">所有者ID</param>
    ''' <param name="pClassName">对象类名</param>
    ''' <param name="pJSONObject">JSON对象</param>
    ''' <param name="pConnection">数据库连接</param>
    ''' <returns></returns>
    Public Shared Function saveJSONObjectForBase(Of T As {IAppDataStorageClassBase, New})(ByVal pOwnerGID As Guid, pClassName As String,
                                                        pJSONObject As String,
                                                        pConnection As IDbConnection) As SuccessFailResult
        ' Delegates to the IDbConnection form of saveJSONObject, so a Nothing connection gives a
        ' failed result rather than an exception.
        Return saveJSONObject(Of T)(pOwnerGID, pClassName, pJSONObject, pConnection)
    End Function

#End Region


End Class
