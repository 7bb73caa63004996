' Keeps string, integer and boolean settings in one string dictionary, stored as the JSON value of
' an AppDataStorageClassBase row. Every value is held as text: the setters convert with CStr and
' the getters convert back with CInt or CBool. A getter returns the caller's default when the
' dictionary is missing, empty or lacks the key. save writes the object under its own key, and the
' shared getters load it with the type fixed to this class.
Imports Newtonsoft.Json
Imports System.Data
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy

<JsonObject(MemberSerialization.OptIn)>
Public Class AppDataStorageDictionaryConfig : Inherits AppDataStorageClassBase

    Private _mConfig As Dictionary(Of String, String)

    Public Sub New()

    End Sub

    Public Sub New(ownerGID As Guid, className As String)
        MyBase.New(ownerGID, className)
    End Sub

    Public Function getValueOrDefault(pKey As String, pDefaut As String) As String
        If Me.mConfig Is Nothing OrElse Me.mConfig.Count <= 0 Then
            Return pDefaut
        ElseIf Me.mConfig.ContainsKey(pKey) = False Then
            Return pDefaut
        Else
            Return Me.mConfig(pKey)
        End If
    End Function
    ''' <summary>
    ''' CInt parses the stored text, so "12" gives 12. Non-numeric text throws InvalidCastException
    ''' instead of returning the default.
    ''' </summary>
    Public Function getValueOrDefault(pKey As String, pDefaut As Integer) As Integer
        If Me.mConfig Is Nothing OrElse Me.mConfig.Count <= 0 Then
            Return pDefaut
        ElseIf Me.mConfig.ContainsKey(pKey) = False Then
            Return pDefaut
        Else
            Return CInt(Me.mConfig(pKey))
        End If
    End Function
    Public Function getValueOrDefault(pKey As String, pDefaut As Boolean) As Boolean
        If Me.mConfig Is Nothing OrElse Me.mConfig.Count <= 0 Then
            Return pDefaut
        ElseIf Me.mConfig.ContainsKey(pKey) = False Then
            Return pDefaut
        Else
            ' CBool reads back the "True" or "False" text that the Boolean setter writes with
            ' CStr, so a stored True returns True.
            Return CBool(Me.mConfig(pKey))
        End If
    End Function

    ''' <summary>
    ''' Creates the dictionary on first use. An existing key is overwritten, so setting the same key
    ''' twice never throws a duplicate-key error. Keys compare case-sensitively, so "Mode" and
    ''' "mode" are separate entries, and a Nothing key throws ArgumentNullException from
    ''' ContainsKey.
    ''' </summary>
    Public Sub setValueOrNew(pKey As String, pValue As String)
        If Me.mConfig Is Nothing Then Me.mConfig = New Dictionary(Of String, String)

        If Me.mConfig.ContainsKey(pKey) = False Then
            Me.mConfig.Add(pKey, pValue)
        Else
            Me.mConfig(pKey) = pValue
        End If

    End Sub
    Public Sub setValueOrNew(pKey As String, pValue As Boolean)
        If Me.mConfig Is Nothing Then Me.mConfig = New Dictionary(Of String, String)

        If Me.mConfig.ContainsKey(pKey) = False Then
            Me.mConfig.Add(pKey, CStr(pValue))
        Else
            Me.mConfig(pKey) = CStr(pValue)
        End If

    End Sub
    Public Sub setValueOrNew(pKey As String, pValue As Integer)
        If Me.mConfig Is Nothing Then Me.mConfig = New Dictionary(Of String, String)

        If Me.mConfig.ContainsKey(pKey) = False Then
            Me.mConfig.Add(pKey, CStr(pValue))
        Else
            Me.mConfig(pKey) = CStr(pValue)
        End If

    End Sub

    ''' <summary>
    ''' This is the only member of this class marked JsonProperty, so under the opt-in setting the
    ''' dictionary is what goes into the stored JSON.
    ''' </summary>
    <JsonProperty>
    Public Property mConfig() As Dictionary(Of String, String)
        Get
            Return _mConfig
        End Get
        Set(value As Dictionary(Of String, String))
            _mConfig = value
        End Set
    End Property

    Public Overridable Function save(pDBConnection As IDbConnection) As SuccessFailResult
        ' Passes this class as T, which matches the runtime type or is a base of it for any
        ' subclass instance.
        Return MyBase.saveToDB(Of AppDataStorageDictionaryConfig)(pDBConnection)
    End Function

    ''' <summary>
    ''' Shadows the generic base getter so callers get this type without naming a type argument. A
    ''' missing row yields a new empty config stamped with the requested key.
    ''' </summary>
    Public Overloads Shared Function getOneOrNew(pOwnerGID As Guid, pClassName As String, pDBConnection As IDbConnection) As AppDataStorageDictionaryConfig
        Return AppDataProxy.getOneOrNew(Of AppDataStorageDictionaryConfig)(pOwnerGID, pClassName, pDBConnection)
    End Function

    Public Overloads Shared Function getOneOrNothing(pOwnerGID As Guid, pClassName As String, pDBConnection As IDbConnection) As AppDataStorageDictionaryConfig
        Return AppDataProxy.getOneOrNothing(Of AppDataStorageDictionaryConfig)(pOwnerGID, pClassName, pDBConnection)
    End Function

End Class
