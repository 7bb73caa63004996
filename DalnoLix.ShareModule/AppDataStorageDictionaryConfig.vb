' Holds a string-to-string settings dictionary for one owner GUID and class name, and stores it as
' JSON. Opt-in serialization means mConfig is the only member of this class that gets written. The
' typed getters and setters convert between the stored strings and Integer, Single or Boolean with
' CInt, CSng, CBool and CStr. All of them work under mLockConfig, with read locks for lookups and
' write locks for changes. Instances come from getOneOrNew or getOneOrNothing and are persisted
' with save or clearAndSave, which pass Me to AppDataProxy under mOwnerGID and mClassName. The
' object must not be used after Dispose, because mLockConfig is then Nothing.
Imports Lorvinix.ShareModule
''' <summary>
''' 一个字符串字典的数据配置， key value 是 string, string
''' </summary>
''' <remarks></remarks>
<Newtonsoft.Json.JsonObjectAttribute(Newtonsoft.Json.MemberSerialization.OptIn)>
Public Class AppDataStorageDictionaryConfig
    Inherits AppDataStorageClassBase
    Implements IDisposable, IAppDataStorageDictionaryConfig
#Region "Properties"
    ''' <summary>
    ''' Stays Nothing until a setter or the mConfig setter assigns a dictionary, which is why every
    ''' getter treats Nothing the same as empty.
    ''' </summary>
    Private _Config As Dictionary(Of String, String)
    ''' <summary>
    ''' Taken by the typed getters and setters, clearAndSave and Dispose; the mConfig property
    ''' accessors do not take it.
    ''' </summary>
    Public mLockConfig As New System.Threading.ReaderWriterLockSlim()
#End Region

#Region "私有方法"
    ''' <summary>
    ''' Because serialization is OptIn, the only member of this class that appears is mConfig, for
    ''' example {"mConfig":{"k":"v"}}.
    ''' </summary>
    Public Overrides Function toJsonString() As String
        Return Newtonsoft.Json.JsonConvert.SerializeObject(Me)
    End Function
#End Region
#Region "构造函数"
    Public Sub New()
    End Sub

    Public Sub New(ownerGID As Guid, className As String)
        MyBase.New(ownerGID, className)
    End Sub
#End Region
#Region "方法"
    Public Function getValueOrDefault(pKey As String, pDefaut As String) As String Implements IAppDataStorageDictionaryConfig.getValueOrDefault
        mLockConfig.EnterReadLock()
        Try
            ' Nothing, an empty dictionary and a missing key all return pDefaut; a key that is
            ' present returns its stored string as is, even if that string is empty.
            If _Config Is Nothing OrElse _Config.Count <= 0 Then
                Return pDefaut
            End If
            If _Config.ContainsKey(pKey) = False Then
                Return pDefaut
            End If
            Return _Config(pKey)
        Finally
            mLockConfig.ExitReadLock()
        End Try
    End Function
    Public Function getValueOrDefault(pKey As String, pDefaut As Integer) As Integer Implements IAppDataStorageDictionaryConfig.getValueOrDefault
        mLockConfig.EnterReadLock()
        Try
            If _Config Is Nothing OrElse _Config.Count <= 0 Then
                Return pDefaut
            End If
            If _Config.ContainsKey(pKey) = False Then
                Return pDefaut
            End If
            ' CInt parses the stored text, so a non-numeric value such as "abc" throws
            ' InvalidCastException instead of returning the default, and "2.5" rounds to 2. The
            ' Finally still releases the read lock.
            Return CInt(_Config(pKey))
        Finally
            mLockConfig.ExitReadLock()
        End Try
    End Function
    Public Function getValueOrDefault(pKey As String, pDefaut As Single) As Single Implements IAppDataStorageDictionaryConfig.getValueOrDefault
        mLockConfig.EnterReadLock()
        Try
            If _Config Is Nothing OrElse _Config.Count <= 0 Then
                Return pDefaut
            End If
            If _Config.ContainsKey(pKey) = False Then
                Return pDefaut
            End If
            ' CSng parses with the current culture, the same culture that CStr used when
            ' setValueOrNew(Single) wrote the value, so "1.5" written under one culture may fail
            ' to parse or parse to a different number under another.
            Return CSng(_Config(pKey))
        Finally
            mLockConfig.ExitReadLock()
        End Try
    End Function
    Public Function getValueOrDefault(pKey As String, pDefaut As Boolean) As Boolean Implements IAppDataStorageDictionaryConfig.getValueOrDefault
        mLockConfig.EnterReadLock()
        Try
            If _Config Is Nothing OrElse _Config.Count <= 0 Then
                Return pDefaut
            End If
            If _Config.ContainsKey(pKey) = False Then
                Return pDefaut
            End If
            ' CBool accepts "True"/"False" in any case and numeric text, so "0" gives False and
            ' "1" gives True; any other text throws instead of returning pDefaut.
            Return CBool(_Config(pKey))
        Finally
            mLockConfig.ExitReadLock()
        End Try
    End Function


    Public Sub setValueOrNew(pKey As String, pValue As String) Implements IAppDataStorageDictionaryConfig.setValueOrNew
        mLockConfig.EnterWriteLock()
        Try
            ' The dictionary is created lazily under the write lock, and an existing key is
            ' overwritten instead of being added twice.
            If _Config Is Nothing Then
                _Config = New Dictionary(Of String, String)
            End If
            If _Config.ContainsKey(pKey) = False Then
                _Config.Add(pKey, pValue)
            Else
                _Config(pKey) = pValue
            End If
        Finally
            mLockConfig.ExitWriteLock()
        End Try
    End Sub
    Public Sub setValueOrNew(pKey As String, pValue As Boolean) Implements IAppDataStorageDictionaryConfig.setValueOrNew
        mLockConfig.EnterWriteLock()
        Try
            If _Config Is Nothing Then
                _Config = New Dictionary(Of String, String)
            End If
            If _Config.ContainsKey(pKey) = False Then
                ' CStr(Boolean) writes "True" or "False", which the Boolean getter reads back
                ' through CBool.
                _Config.Add(pKey, CStr(pValue))
            Else
                _Config(pKey) = CStr(pValue)
            End If
        Finally
            mLockConfig.ExitWriteLock()
        End Try
    End Sub
    Public Sub setValueOrNew(pKey As String, pValue As Integer) Implements IAppDataStorageDictionaryConfig.setValueOrNew
        mLockConfig.EnterWriteLock()
        Try
            If _Config Is Nothing Then
                _Config = New Dictionary(Of String, String)
            End If
            If _Config.ContainsKey(pKey) = False Then
                _Config.Add(pKey, CStr(pValue))
            Else
                _Config(pKey) = CStr(pValue)
            End If
        Finally
            mLockConfig.ExitWriteLock()
        End Try
    End Sub
    Public Sub setValueOrNew(pKey As String, pValue As Single) Implements IAppDataStorageDictionaryConfig.setValueOrNew
        mLockConfig.EnterWriteLock()
        Try
            If _Config Is Nothing Then
                _Config = New Dictionary(Of String, String)
            End If
            If _Config.ContainsKey(pKey) = False Then
                ' CStr(Single) formats with the current culture, for example "1,5" under a
                ' comma-decimal culture.
                _Config.Add(pKey, CStr(pValue))
            Else
                _Config(pKey) = CStr(pValue)
            End If
        Finally
            mLockConfig.ExitWriteLock()
        End Try
    End Sub
    ''' <summary>
    ''' Json.NET fills _Config through this setter when it deserializes. The getter returns the live
    ''' dictionary, not a copy.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty>
    Public Property mConfig As Dictionary(Of String, String) Implements IAppDataStorageDictionaryConfig.mConfig
        Get
            Return _Config
        End Get
        Set(value As Dictionary(Of String, String))
            _Config = value
        End Set
    End Property
    ''' <summary>
    ''' Empties the dictionary under the write lock, then releases the lock and persists, so the
    ''' stored record keeps the key but holds an empty mConfig. A dictionary that is Nothing stays
    ''' Nothing.
    ''' </summary>
    Public Overridable Function clearAndSave(pDBConnection As IDbConnection) As Lorvinix.Contracts.Share.ISuccessFailResult Implements IAppDataStorageDictionaryConfig.clearAndSave
        mLockConfig.EnterWriteLock()
        Try
            If _Config IsNot Nothing Then
                _Config.Clear()
            End If
        Finally
            mLockConfig.ExitWriteLock()
        End Try
        Return AppDataProxy.saveObjectForBase(Of AppDataStorageDictionaryConfig)(mOwnerGID, mClassName, Me, pDBConnection)
    End Function
    Public Overridable Function save(pDBConnection As IDbConnection) As Lorvinix.Contracts.Share.ISuccessFailResult Implements IAppDataStorageDictionaryConfig.save
        Return AppDataProxy.saveObjectForBase(Of AppDataStorageDictionaryConfig)(mOwnerGID, mClassName, Me, pDBConnection)
    End Function
    ''' <summary>
    ''' Both lookups use the same owner and class-name pair that save writes under; the
    ''' new-versus-Nothing behaviour comes from AppDataProxy.
    ''' </summary>
    Public Shared Function getOneOrNew(pOwnerGID As Guid, pClassName As String, pDBConnection As IDbConnection) As AppDataStorageDictionaryConfig
        Return AppDataProxy.getOneOrNewForBase(Of AppDataStorageDictionaryConfig)(pOwnerGID, pClassName, pDBConnection)
    End Function
    Public Shared Function getOneOrNothing(pOwnerGID As Guid, pClassName As String, pDBConnection As IDbConnection) As AppDataStorageDictionaryConfig
        Return AppDataProxy.getOneOrNothingForbase(Of AppDataStorageDictionaryConfig)(pOwnerGID, pClassName, pDBConnection)
    End Function
#End Region
#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' disposedValue makes repeat calls do nothing; the lock itself is disposed only on the
        ' disposing path, but both references are set to Nothing on either path.
        If Not Me.disposedValue Then
            If disposing Then
                mLockConfig.EnterWriteLock()
                Try
                    If _Config IsNot Nothing Then
                        _Config.Clear()
                    End If
                Finally
                    mLockConfig.ExitWriteLock()
                End Try
                ' Runs only after the Finally has released the write lock, because
                ' ReaderWriterLockSlim.Dispose throws while a lock is still held.
                mLockConfig.Dispose()
            End If
            _Config = Nothing
            mLockConfig = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
    End Sub
#End Region

End Class
