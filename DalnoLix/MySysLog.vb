''' <summary>
''' Writes application log records through a new DASysLogs object per call, each with a type,
''' module, title, acting user and a detail built from an entity, one or two strings, or a
''' dictionary of old and new values. The addUserLog and addSystemLog overloads supply the current
''' user name or "System" and hand on to addLog, and the dictionary helpers build the input for the
''' dictionary overload. Every write path shares one call counter that, about once per hundred
''' calls, passes the global auto-clear setting to the data object. Nothing is written while the
''' global property is missing or the base is halted, and write failures go to the debug log instead
''' of the caller.
''' </summary>
Public Class MySysLog

    ''' <summary>
    ''' Starts above 100 so the first logged call on this instance trips the clear flag; after that
    ''' the counter is reset to 0 and the 101st following call trips it again.
    ''' </summary>
    Private _AddLogCount As Integer = 101



    '''<summary>
    '''添加一条用户日消息
    '''</summary>
    <Obsolete("此方法已过时，请使用addLog方法")> _
    Public Sub writeLog(ByVal pMessage As String, ByVal eModule As ExtendModuleEnum)
        If (pMessage.Length = 0) Then Exit Sub
        ' This call counts once here and once more in addLog: from 100 the cap brings 101 back to
        ' 100, addLog makes it 101 and trips; from 50 the call ends at 52.
        _AddLogCount = _AddLogCount + 1
        If (_AddLogCount > 100) Then
            ' The trip is left to addLog, which applies the clear flag.
            _AddLogCount = 100
        End If
        ' Logged as type unknown under the current user name, through addUserLog and the
        ' title-only addLog.
        Me.addUserLog(EMLogType.unknown, eModule, pMessage)
    End Sub

    '''<summary>
    '''添加一条消息
    '''</summary>
    Public Sub addLog(Of T As Lorvinix.DBProxy.DBArmor.EntityBase)(ByVal pType As EMLogType, _
                                                               ByVal pModule As ExtendModuleEnum, _
                                                               ByVal pLogTitle As String, _
                                                               ByVal pAccessUser As String, _
                                                               ByVal pEntity As T)
        ' An empty title ends the call before the counter is touched.
        If (pLogTitle.Length = 0) Then Exit Sub
        ' Without the global property nothing is logged and the counter does not move; the halt
        ' check only runs when the property exists.
        If Not (MyHub.mBase.mGlobalProperty Is Nothing) Then
            If (MyHub.mBase.mHalt) Then Exit Sub
            Dim mClearRowCount As Boolean = False
            _AddLogCount = _AddLogCount + 1
            ' The flag is taken from the global setting only on a trip, so with auto-clear off
            ' nothing is cleared even then.
            If (_AddLogCount > 100) Then
                _AddLogCount = 0
                mClearRowCount = MyHub.mBase.mGlobalProperty.mAutoClearAppLog
            End If
            Try
                ' Each call builds and disposes its own data object, filling the default record it
                ' creates before passing that record back to its addLog.
                Using mDA As New DASysLogs
                    mDA.createDefaultData()
                    With mDA.mDefaultData
                        .fLogType = pType
                        .fLogModule = pModule
                        .fLogTitle = pLogTitle
                        .fLogUser = pAccessUser
                        ' parseEntity builds the detail from the entity together with the log
                        ' type.
                        .fLogDetailX.parseEntity(Of T)(pEntity, pType)
                    End With
                    ' mLogSaveMonth goes with every record, while the clear flag is True only on a
                    ' counter trip.
                    mDA.addLog(mDA.mDefaultData, mClearRowCount, MyHub.mBase.mGlobalProperty.mLogSaveMonth)
                End Using
            Catch ex As Exception
                ' A failure while building or saving the record is written to the debug log and
                ' not raised, so the caller carries on.
                MyHub.mBase.mDebugLog.writerError(Me, ex, "添加系统日志出现错误", Nothing)
            End Try
        End If
    End Sub


    '''<summary>
    '''添加一条消息, 带上新值与旧值
    '''</summary>
    Public Sub addLog(ByVal pType As EMLogType, _
                      ByVal pModule As ExtendModuleEnum, _
                      ByVal pLogTitle As String, _
                      ByVal pAccessUser As String, _
                      ByVal pNewValue As String, _
                      ByVal pOldValue As String)
        If (pLogTitle.Length = 0) Then Exit Sub
        If Not (MyHub.mBase.mGlobalProperty Is Nothing) Then
            If (MyHub.mBase.mHalt) Then Exit Sub
            Dim mClearRowCount As Boolean = False
            _AddLogCount = _AddLogCount + 1
            If (_AddLogCount > 100) Then
                _AddLogCount = 0
                mClearRowCount = MyHub.mBase.mGlobalProperty.mAutoClearAppLog
            End If
            Try
                Using mDA As New DASysLogs
                    mDA.createDefaultData()
                    With mDA.mDefaultData
                        .fLogType = pType
                        .fLogModule = pModule
                        .fLogTitle = pLogTitle
                        .fLogUser = pAccessUser
                        ' One modify entry named "A", with the new value before the old one, the
                        ' same order the dictionary overload uses.
                        .fLogDetailX.addModify("A", pNewValue, pOldValue, False)
                    End With
                    mDA.addLog(mDA.mDefaultData, mClearRowCount, MyHub.mBase.mGlobalProperty.mLogSaveMonth)
                End Using
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex, "添加系统日志出现错误", Nothing)
            End Try
        End If
    End Sub

    '''<summary>
    '''添加一条消息, 带上一个字符串
    '''</summary>
    Public Sub addLog(ByVal pType As EMLogType, _
                      ByVal pModule As ExtendModuleEnum, _
                      ByVal pLogTitle As String, _
                      ByVal pAccessUser As String, ByVal pValue As String)
        If (pLogTitle.Length = 0) Then Exit Sub
        If Not (MyHub.mBase.mGlobalProperty Is Nothing) Then
            If (MyHub.mBase.mHalt) Then Exit Sub
            Dim mClearRowCount As Boolean = False
            _AddLogCount = _AddLogCount + 1
            If (_AddLogCount > 100) Then
                _AddLogCount = 0
                mClearRowCount = MyHub.mBase.mGlobalProperty.mAutoClearAppLog
            End If
            Try
                Using mDA As New DASysLogs
                    mDA.createDefaultData()
                    With mDA.mDefaultData
                        .fLogType = pType
                        .fLogModule = pModule
                        .fLogTitle = pLogTitle
                        .fLogUser = pAccessUser
                        ' One entry named "A" that carries the value without an old value.
                        .fLogDetailX.addNotModify("A", pValue)
                    End With
                    mDA.addLog(mDA.mDefaultData, mClearRowCount, MyHub.mBase.mGlobalProperty.mLogSaveMonth)
                End Using
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex, "添加系统日志出现错误", Nothing)
            End Try
        End If
    End Sub

    '''<summary>
    '''添加一条消息
    '''</summary>
    Public Sub addLog(ByVal pType As EMLogType, _
                      ByVal pModule As ExtendModuleEnum, _
                      ByVal pLogTitle As String, _
                      ByVal pAccessUser As String)
        ' ETSysLogs only fills the type parameter; parseEntity receives a Nothing entity.
        addLog(Of ETSysLogs)(pType, pModule, pLogTitle, pAccessUser, Nothing)
    End Sub

    '''<summary>
    '''添加一条用户日志, ":"后面为对象名称.用户调用
    '''</summary>
    Public Sub addUserLog(ByVal pType As EMLogType, _
                          ByVal pModule As ExtendModuleEnum, _
                          ByVal pLogTitle As String)
        addLog(pType, pModule, pLogTitle, MyHub.mBase.mUserName)
    End Sub

    '''<summary>
    '''添加一条者用户日志，用户调用
    '''</summary>
    Public Sub addUserLog(Of T As Lorvinix.DBProxy.DBArmor.EntityBase)(ByVal pType As EMLogType, _
                                                                   ByVal pModule As ExtendModuleEnum, _
                                                                   ByVal pLogTitle As String, _
                                                                   ByVal pEntity As T)
        addLog(Of T)(pType, pModule, pLogTitle, MyHub.mBase.mUserName, pEntity)
    End Sub

    '''<summary>
    '''添加一条用户日志, 带上多个设置的旧值与新值 (a dictionary made by beginAndCreateFirstDictionary
    '''and addToDictionary: name -> TwoValue(Of String) of old and new value). Unchanged values are
    '''left out of the detail.
    '''</summary>
    Public Sub addUserLog(ByVal pType As EMLogType, _
                          ByVal pModule As ExtendModuleEnum, _
                          ByVal pLogTitle As String, _
                          ByVal pValues As IDictionary)
        If (pLogTitle.Length = 0) Then Exit Sub
        If Not (MyHub.mBase.mGlobalProperty Is Nothing) Then
            If (MyHub.mBase.mHalt) Then Exit Sub
            Dim mClearRowCount As Boolean = False
            _AddLogCount = _AddLogCount + 1
            If (_AddLogCount > 100) Then
                _AddLogCount = 0
                mClearRowCount = MyHub.mBase.mGlobalProperty.mAutoClearAppLog
            End If
            Try
                Using mDA As New DASysLogs
                    mDA.createDefaultData()
                    With mDA.mDefaultData
                        .fLogType = pType
                        .fLogModule = pModule
                        .fLogTitle = pLogTitle
                        .fLogUser = MyHub.mBase.mUserName
                        ' A Nothing dictionary still logs a record, with no detail entries.
                        If pValues IsNot Nothing Then
                            For Each lEntry As DictionaryEntry In pValues
                                ' Values that are not TwoValue(Of String) are logged as plain
                                ' text; pairs log mSecondValue in the new-value place and
                                ' mFirstValue as the old one, so after updateDictionaryNewValue(d,
                                ' "Port", 8080) the entry logs "8080" as its new value.
                                Dim lPair As TwoValue(Of String) = TryCast(lEntry.Value, TwoValue(Of String))
                                If lPair Is Nothing Then
                                    .fLogDetailX.addNotModify(Convert.ToString(lEntry.Key), Convert.ToString(lEntry.Value))
                                Else
                                    .fLogDetailX.addModify(Convert.ToString(lEntry.Key), lPair.mSecondValue, lPair.mFirstValue, False)
                                End If
                            Next
                        End If
                    End With
                    mDA.addLog(mDA.mDefaultData, mClearRowCount, MyHub.mBase.mGlobalProperty.mLogSaveMonth)
                End Using
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex, "添加系统日志出现错误", Nothing)
            End Try
        End If
    End Sub

    '''<summary>
    '''Starts the dictionary of old and new values for addUserLog with its first setting.
    '''</summary>
    Public Function beginAndCreateFirstDictionary(ByVal pKey As String, ByVal pOldValue As Object, ByVal pNewValue As Object) As SuccessFailResult(Of IDictionary)
        ' Created as Dictionary(Of String, TwoValue(Of String)) but handed out as IDictionary,
        ' whose non-generic Add throws ArgumentException for a non-String key or a value of
        ' another type.
        Dim lValues As IDictionary = New Dictionary(Of String, TwoValue(Of String))
        Dim lResult As SuccessFailResult = addToDictionary(lValues, pKey, pOldValue, pNewValue)
        ' On failure the dictionary is dropped and only the failure info is returned.
        If lResult.isFalse Then Return SuccessFailResult(Of IDictionary).createFail(lResult.mInfo)
        Return SuccessFailResult(Of IDictionary).createSuccess(lValues)
    End Function

    '''<summary>
    '''Adds a setting's old and new value; a name already in the dictionary fails.
    '''</summary>
    Public Function addToDictionary(ByVal pValues As IDictionary, ByVal pKey As String, ByVal pOldValue As Object, ByVal pNewValue As Object) As SuccessFailResult
        Try
            ' Both values are stored as text; a duplicate or Nothing key makes Add throw, and that
            ' is returned as a failure naming the key instead of being raised.
            pValues.Add(pKey, New TwoValue(Of String)(Convert.ToString(pOldValue), Convert.ToString(pNewValue)))
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createFailResult(pKey, ex)
        End Try
    End Function

    '''<summary>
    '''As addToDictionary, starting the dictionary when there is none yet.
    '''</summary>
    Public Function addToDictionaryIfNullAutoBegin(ByRef pValues As IDictionary, ByVal pKey As String, ByVal pOldValue As Object, ByVal pNewValue As Object) As SuccessFailResult
        ' ByRef lets the new dictionary reach the caller's variable, so a caller can start from
        ' Nothing and keep adding to the same dictionary.
        If pValues Is Nothing Then pValues = New Dictionary(Of String, TwoValue(Of String))
        Return addToDictionary(pValues, pKey, pOldValue, pNewValue)
    End Function

    '''<summary>
    '''Sets the new value of a setting already in the dictionary; a name not in it fails.
    '''</summary>
    Public Function updateDictionaryNewValue(ByVal pValues As IDictionary, ByVal pKey As String, ByVal pNewValue As Object) As SuccessFailResult
        ' No entry is created here, so a key's first values must come from addToDictionary; the
        ' stored old value is kept.
        If pValues Is Nothing OrElse Not pValues.Contains(pKey) Then Return SuccessFailResult.createFailResult(pKey)
        ' The cast throws if the entry is not a TwoValue(Of String), which the helpers above
        ' always store.
        CType(pValues(pKey), TwoValue(Of String)).mSecondValue = Convert.ToString(pNewValue)
        Return SuccessFailResult.mSuccess
    End Function

    '''<summary>
    '''添加一条系统日志，系统调用
    '''</summary>
    Public Sub addSystemLog(ByVal pType As EMLogType, _
                            ByVal pModule As ExtendModuleEnum, _
                            ByVal pLogTitle As String)
        ' Differs from addUserLog only in the user: the record is attributed to "System".
        addLog(pType, pModule, pLogTitle, "System")
    End Sub

    '''<summary>
    '''添加一条者系统日志，系统调用
    '''</summary>
    Public Sub addSystemLog(Of T As Lorvinix.DBProxy.DBArmor.EntityBase)(ByVal pType As EMLogType, _
                                                                     ByVal pModule As ExtendModuleEnum, _
                                                                     ByVal pLogTitle As String, _
                                                                     ByVal pEntity As T)
        addLog(Of T)(pType, pModule, pLogTitle, "System", pEntity)
    End Sub

End Class
