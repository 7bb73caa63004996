' Key-value configuration that is saved through the base class's saveToDB. Values are read with a
' fallback and written with insert-or-overwrite into mConfig, which is the member marked for JSON
' serialization.
Imports Lorvinix.ShareModuleV103
Imports Newtonsoft.Json
Imports System.Data

''' <summary>
''' 可扩展配置信息储存类，
''' 提供简单的键值信息
''' </summary>
''' <remarks></remarks>
<JsonObjectAttribute(MemberSerialization.OptIn)> _
Public Class AppDataStorageDictionaryConfig
    Inherits AppDataStorageClassBase
    Public Sub New()

    End Sub
    Public Sub New(ByVal ownerGID As System.Guid, ByVal className As System.String)
        MyBase.New(ownerGID, className)
    End Sub
    Public Function getValueOrDefault(ByVal pKey As String, ByVal pDefaut As String) As String
        ' A null or empty dictionary returns the default without a lookup.
        If mConfig Is Nothing OrElse mConfig.Count <= 0 Then Return pDefaut
        If Not mConfig.ContainsKey(pKey) Then Return pDefaut
        Return mConfig(pKey)
    End Function
    Public Sub setValueOrNew(ByVal pKey As String, ByVal pValue As String)
        ' The dictionary is created on the first write, so it stays Nothing until a value is set.
        If mConfig Is Nothing Then mConfig = New Dictionary(Of String, String)
        If Not mConfig.ContainsKey(pKey) Then
            mConfig.Add(pKey, pValue)
        Else
            mConfig(pKey) = pValue
        End If
    End Sub
    <JsonProperty> _
    Public Property mConfig As Dictionary(Of String, String)
    Public Overridable Function save(ByVal pDBConnection As System.Data.IDbConnection) As Lorvinix.ShareModuleV103.SuccessFailResult
        ' T is fixed to this class, and DirectCast in saveToDB also accepts subclass instances.
        Return saveToDB(Of AppDataStorageDictionaryConfig)(pDBConnection)
    End Function


End Class
