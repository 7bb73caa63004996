' Turns an entity's database-mapped properties into a log detail. parseEntity walks the properties
' by reflection and names each one through getFieldName. It then files the values into one of two
' dictionaries: addModify stores changed pairs of new and old text, and addNotModify stores single
' values. Both dictionaries share one reader-writer lock that is created on first use. serialize
' turns the filled object into JSON text, deserialize rebuilds it and gives back an empty instance
' for empty text, and Dispose clears the dictionaries, releases the lock and sets all three to
' Nothing.
Imports System.ComponentModel
Imports Lorvinix.ShareModel
Imports Lorvinix.DBProxy.DBArmor
Imports Newtonsoft.Json

''' <summary>
''' 系统日志明细
''' </summary>
''' <remarks></remarks>
<Serializable()>
<JsonObject(MemberSerialization.OptOut)>
Public Class ETSysLogDetail
    Implements IDisposable

    ''' <summary>
    ''' Leaves both dictionaries empty; the lock is not created until something first asks for
    ''' mRWLock.
    ''' </summary>
    Sub New()

    End Sub

    ''' <summary>
    ''' Created on first use by mRWLock rather than in the constructor, and released by Dispose.
    ''' </summary>
    Private _RWLock As System.Threading.ReaderWriterLockSlim
    Public ReadOnly Property mRWLock As System.Threading.ReaderWriterLockSlim
        Get
            If _RWLock Is Nothing Then
                Dim mNewLock As New System.Threading.ReaderWriterLockSlim()
                ' When two threads race here, CompareExchange keeps only the first lock stored;
                ' the losing thread disposes its own new lock, so both callers get back the same
                ' instance.
                If System.Threading.Interlocked.CompareExchange(_RWLock, mNewLock, Nothing) IsNot Nothing Then
                    mNewLock.Dispose()
                End If
            End If
            Return _RWLock
        End Get
    End Property

    ''' <summary>
    ''' 不修改列表[有些字段类型比较多，并允许为null，所以用字符串表示]
    ''' </summary>
    ''' <remarks>Key为字段名，Value为字段的值</remarks>
    <JsonProperty()> Public Property mValueList As New Dictionary(Of String, ETSysLogDetailNotModifyValue)

    ''' <summary>
    ''' 修改列表
    ''' </summary>
    ''' <remarks>Key为字段名，ETSysLogDetailModifyValue对象封装旧值和新值</remarks>
    <JsonProperty()> Public Property mModifyList As New Dictionary(Of String, ETSysLogDetailModifyValue)

    ''' <summary>
    ''' 解析实体
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="pEntity">实体</param>
    ''' <param name="pLogType">日志类型</param>
    ''' <remarks></remarks>
    Public Sub parseEntity(Of T As EntityBase)(ByVal pEntity As T,
                                               ByVal pLogType As EMLogType)
        ' Nothing is recorded for a missing entity or for the unknown, confirm, view and backup
        ' log types; any other log type falls through to the property walk.
        If pEntity Is Nothing Then

        ElseIf pLogType = EMLogType.unknown Then

        ElseIf pLogType = EMLogType.confirm Then

        ElseIf pLogType = EMLogType.view Then

        ElseIf pLogType = EMLogType.backup Then

        Else
            ' Properties are read from the static type T, so properties declared only on a
            ' subclass of T are not seen here.
            Dim mProperties() As Reflection.PropertyInfo
            Dim mAttributeType As Type = GetType(T)
            mProperties = mAttributeType.GetProperties()
            If mProperties IsNot Nothing Then
                If mProperties.Count <= 0 Then

                Else
                    Dim mPropertyInfo As System.Reflection.PropertyInfo
                    Dim mResult As HandleResult(Of String)
                    Dim mOtherResult As HandleResult(Of String)
                    Dim mOldValue As Object
                    Dim mNewValue As Object
                    Dim mKeyCount As Integer = 0

                    '处理主键和关联键先保存主键和关联键
                    '二级按做主键，要保存

                    '获取数据
                    For Each mPropertyInfo In mProperties
                        ' This first pass handles key fields only, so they are stored before the
                        ' capped second pass can stop early.
                        If mPropertyInfo.IsDefined(GetType(DBFieldAttribute), True) AndAlso mPropertyInfo.IsDefined(GetType(DBKeyAttribute), True) Then
                            Dim mDBFieldAttr As DBFieldAttribute = Attribute.GetCustomAttribute(mPropertyInfo, GetType(DBFieldAttribute))
                            If mDBFieldAttr Is Nothing Then

                            Else
                                mResult = getFieldName(mPropertyInfo, mDBFieldAttr)
                                If mResult.mResult = EMHandleResult.handleOK Then
                                    mNewValue = mPropertyInfo.GetValue(pEntity, Nothing)
                                    ' Old values are compared only in modify mode and only when
                                    ' the entity carries _OriginalData; otherwise the current
                                    ' value goes to mValueList.
                                    If pEntity._OriginalData IsNot Nothing AndAlso pLogType = EMLogType.modify Then
                                        mOldValue = mPropertyInfo.GetValue(pEntity._OriginalData, Nothing)
                                        ' Keys pass pIsDataKey True, so they enter mModifyList
                                        ' even when old and new text match, and they never count
                                        ' against the budget. A Nothing value becomes the text
                                        ' "null".
                                        addModify(mResult.mValue, If(mNewValue Is Nothing, "null", mNewValue.ToString), If(mOldValue Is Nothing, "null", mOldValue.ToString), True)
                                    Else
                                        addNotModify(mResult.mValue, If(mNewValue Is Nothing, "null", mNewValue.ToString))
                                    End If
                                End If

                            End If
                        End If

                    Next


                    '修改记录上限，不允许超过120个(全数据-键) 
                    mKeyCount = 120

                    '其他数据
                    For Each mPropertyInfo In mProperties
                        ' This second pass takes every mapped non-key field, except those whose
                        ' DBFieldAttribute sets mNotRecordLog.
                        If mPropertyInfo.IsDefined(GetType(DBFieldAttribute), True) AndAlso Not mPropertyInfo.IsDefined(GetType(DBKeyAttribute), True) Then
                            Dim mDBFieldAttr As DBFieldAttribute = Attribute.GetCustomAttribute(mPropertyInfo, GetType(DBFieldAttribute))
                            If mDBFieldAttr Is Nothing Then

                            Else
                                If mDBFieldAttr.mNotRecordLog Then
                                    Continue For
                                End If

                                mOtherResult = getFieldName(mPropertyInfo, mDBFieldAttr)
                                If mOtherResult.mResult = EMHandleResult.handleOK Then
                                    Dim mOldValueStr As String
                                    Dim mNewValueStr As String


                                    mNewValue = mPropertyInfo.GetValue(pEntity, Nothing)
                                    If mNewValue Is Nothing Then
                                        mNewValueStr = "null"
                                    Else
                                        mNewValueStr = mNewValue.ToString
                                    End If

                                    '处理数据，判断是否有原始数据
                                    If pEntity._OriginalData IsNot Nothing AndAlso pLogType = EMLogType.modify Then
                                        mOldValue = mPropertyInfo.GetValue(pEntity._OriginalData, Nothing)
                                        If mOldValue Is Nothing Then
                                            mOldValueStr = "null"
                                        Else
                                            mOldValueStr = mOldValue.ToString
                                        End If

                                        ' The budget starts at 120. A recorded change costs 2,
                                        ' while an unchanged field in modify mode costs nothing
                                        ' because addModify returns False and stores nothing. For
                                        ' example, 60 changed fields bring the budget from 120 to
                                        ' 0.
                                        If addModify(mOtherResult.mValue, mNewValueStr, mOldValueStr) Then
                                            mKeyCount = mKeyCount - 2
                                        End If
                                    Else
                                        ' Outside modify mode, or when there is no original data,
                                        ' each field costs 1, so at most 120 non-key fields are
                                        ' stored.
                                        addNotModify(mOtherResult.mValue, mNewValueStr)
                                        mKeyCount = mKeyCount - 1
                                    End If

                                    '修改记录上限，不允许超过120个(全数据-键) 
                                    If mKeyCount <= 0 Then
                                        ' The loop stops as soon as the budget reaches zero or
                                        ' below, and later properties in reflection order are left
                                        ' out of the log.
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Next

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' 获取字段名称
    ''' </summary>
    ''' <param name="pInfo"></param>
    ''' <param name="pAttr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getFieldName(ByVal pInfo As Reflection.PropertyInfo,
               ByVal pAttr As DBFieldAttribute) As HandleResult(Of String)
        ' The returned name becomes the dictionary key, so two properties that resolve to the same
        ' name overwrite each other.
        Dim mFieldName As String = String.Empty
        ' A property marked Browsable(False) gets handleCancel back, and both loops then skip
        ' it.
        If pInfo.IsDefined(GetType(BrowsableAttribute), True) Then
            Dim mBrowsable As BrowsableAttribute = Attribute.GetCustomAttribute(pInfo, GetType(BrowsableAttribute))
            If mBrowsable.Browsable Then

            Else
                Return New HandleResult(Of String)(EMHandleResult.handleCancel)
            End If
        End If
        ' Names are chosen in this order: a non-empty DisplayName wins, then mDBFiledName, then
        ' the property's own name. A Browsable(True) attribute has no effect on the name.
        If pInfo.IsDefined(GetType(DisplayNameAttribute), True) Then
            Dim mDisplayNameAttr As DisplayNameAttribute = Attribute.GetCustomAttribute(pInfo, GetType(DisplayNameAttribute))
            mFieldName = mDisplayNameAttr.DisplayName
        End If
        If String.IsNullOrEmpty(mFieldName) Then
            If String.IsNullOrEmpty(pAttr.mDBFiledName) Then
                Return New HandleResult(Of String)(EMHandleResult.handleOK, pInfo.Name)
            Else
                Return New HandleResult(Of String)(EMHandleResult.handleOK, pAttr.mDBFiledName)
            End If

        Else
            Return New HandleResult(Of String)(EMHandleResult.handleOK, mFieldName)
        End If
    End Function


    ''' <summary>
    ''' 添加修改列表项
    ''' </summary>
    ''' <param name="pKey"></param>
    ''' <param name="pNewValue"></param>
    ''' <param name="pOldValue"></param>
    ''' <remarks></remarks>
    Public Function addModify(ByVal pKey As String,
                              ByVal pNewValue As String,
                              ByVal pOldValue As String,
                              Optional ByVal pIsDataKey As Boolean = False) As Boolean

        ' Returns False without storing anything when the two texts match, unless the entry is a
        ' key; parseEntity uses this result to decide whether to charge the budget.
        If Not pIsDataKey AndAlso pNewValue = pOldValue Then
            Return False
        End If

        Try
            ' Every write to either dictionary in this class goes through this same write lock.
            mRWLock.EnterWriteLock()
            ' An existing key is replaced, so the last value written for a name wins.
            If mModifyList.ContainsKey(pKey) Then
                mModifyList(pKey) = New ETSysLogDetailModifyValue(pNewValue, pOldValue)
            Else
                mModifyList.Add(pKey, New ETSysLogDetailModifyValue(pNewValue, pOldValue))
            End If
        Finally
            mRWLock.ExitWriteLock()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' 添加不修改列表项
    ''' </summary>
    ''' <param name="pKey"></param>
    ''' <param name="pNewValue"></param>
    ''' <remarks></remarks>
    Public Sub addNotModify(ByVal pKey As String,
                            ByVal pNewValue As String)
        Try
            mRWLock.EnterWriteLock()
            ' Follows the same replace-or-add rule as addModify, but keeps only a single value.
            If mValueList.ContainsKey(pKey) Then
                mValueList(pKey) = New ETSysLogDetailNotModifyValue(pNewValue)
            Else
                mValueList.Add(pKey, New ETSysLogDetailNotModifyValue(pNewValue))
            End If
        Finally
            mRWLock.ExitWriteLock()
        End Try

    End Sub


    ''' <summary>
    ''' 序列化
    ''' </summary>
    ''' <param name="pStatusEntity"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function serialize(pStatusEntity As ETSysLogDetail) As String
        ' A Nothing entity serializes to an empty string.
        If pStatusEntity Is Nothing Then
            Return String.Empty
        Else
            Dim mResult As String = JsonConvert.SerializeObject(pStatusEntity)
            ' JSON of 3000 characters or more is discarded and returned as an empty string, which
            ' deserialize later turns back into an empty detail.
            If mResult.Length >= 3000 Then
                Return String.Empty
            Else
                Return mResult
            End If
        End If
    End Function

    ''' <summary>
    ''' 反序列化
    ''' </summary>
    ''' <param name="pContent"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function deserialize(ByVal pContent As String) As ETSysLogDetail
        ' Empty or Nothing text gives a fresh instance whose two dictionaries are empty rather
        ' than Nothing.
        If String.IsNullOrEmpty(pContent) Then
            Return New ETSysLogDetail
        Else
            ' Only InvalidOperationException is turned into an empty instance; any other exception
            ' from the JSON reader reaches the caller.
            Try
                Return JsonConvert.DeserializeObject(Of ETSysLogDetail)(pContent)
            Catch ex As InvalidOperationException
                Return New ETSysLogDetail
            End Try

        End If
    End Function


    ''' <summary>
    ''' Gives the same JSON as serialize, so an over-long detail prints as an empty string.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return ETSysLogDetail.serialize(Me)
    End Function

    ' 检测冗余的调用
    Private disposedValue As Boolean

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The dictionaries are cleared only on a call from Dispose(), but the lock is released and
        ' all three fields are set to Nothing either way; disposedValue makes any repeat call do
        ' nothing.
        If Not Me.disposedValue Then
            If disposing Then
                If mValueList IsNot Nothing Then
                    mValueList.Clear()
                End If
                If mModifyList IsNot Nothing Then
                    mModifyList.Clear()
                End If
            End If

            If _RWLock IsNot Nothing Then
                _RWLock.Dispose()
            End If

            _RWLock = Nothing
            mValueList = Nothing
            mModifyList = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入上面的 Dispose(ByVal disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class

''' <summary>
''' 系统日志明细-修改值
''' </summary>
''' <remarks></remarks>
<Serializable()>
<JsonObject(MemberSerialization.OptOut)>
Public Class ETSysLogDetailModifyValue
    ''' <summary>
    ''' mName has no JsonProperty attribute, but opt-out member serialization still writes every
    ''' public property, so it appears in the JSON as well.
    ''' </summary>
    Private _mName As String

    ''' <summary>
    ''' 提示
    ''' </summary>
    ''' <remarks></remarks>
    Public Property mName() As String
        Get
            Return _mName
        End Get
        Set(ByVal value As String)
            _mName = value
        End Set
    End Property

    Private _O As String
    ''' <summary>
    ''' O holds the old value text and N the new one, as filled in by the two-argument constructor.
    ''' </summary>
    <JsonProperty(), DisplayName("旧值")> Public Property O() As String
        Get
            Return _O
        End Get
        Set(value As String)
            _O = value
        End Set
    End Property

    Private _N As String
    <JsonProperty(), DisplayName("新值")> Public Property N() As String
        Get
            Return _N
        End Get
        Set(value As String)
            _N = value
        End Set
    End Property

    ''' <summary>
    ''' Parameterless constructor used when JSON deserialization creates the object before setting
    ''' its properties.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sets only the new value and leaves O as Nothing.
    ''' </summary>
    Public Sub New(ByVal pValue As String)
        N = pValue
    End Sub

    ''' <summary>
    ''' The new value comes first and the old value second, the same order addModify passes them in.
    ''' </summary>
    Public Sub New(ByVal pNewValue As String, ByVal pOldValue As String)
        N = pNewValue
        O = pOldValue
    End Sub

End Class

''' <summary>
''' 系统日志明细-不修改值
''' </summary>
''' <remarks></remarks>
<Serializable()>
<JsonObject(MemberSerialization.OptOut)>
Public Class ETSysLogDetailNotModifyValue
    Private _mName As String

    ''' <summary>
    ''' 提示
    ''' </summary>
    ''' <remarks></remarks>
    Public Property mName() As String
        Get
            Return _mName
        End Get
        Set(ByVal value As String)
            _mName = value
        End Set
    End Property

    Private _V As String
    ''' <summary>
    ''' V holds the single value text, which is "null" when parseEntity read Nothing.
    ''' </summary>
    <JsonProperty(), DisplayName("值")> Public Property V() As String
        Get
            Return _V
        End Get
        Set(value As String)
            _V = value
        End Set
    End Property

    Public Sub New(ByVal pValue As String)
        V = pValue
    End Sub

    ''' <summary>
    ''' Parameterless constructor that lets JSON deserialization create the object before filling V.
    ''' </summary>
    Public Sub New()

    End Sub
End Class
