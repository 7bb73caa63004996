' Maps one App_Data row, keyed by owner GUID and class name, that stores an object of type T as a
' JSON string in fValue. The string and the object are cached side by side. Reading fValue
' reserializes the current object, writing a different fValue drops the object, and mObject
' rebuilds the object lazily from the string or creates a new T.
Imports Lorvinix.DBProxy.DBArmor

<DBTable("App_Data")>
Public Class ETAppData(Of T As New)
    Inherits EntityBase

    Private _object As T
    Private _InnerExtendString As String
    Private _fClassName As String

    <DBField>
    <DBKey()>
    <DBCondition("loadHistory")>
    Public Property fOwnerGID As Guid
        Get
            ' The key shares storage with the base class's mGID.
            Return mGID
        End Get
        Set(value As Guid)
            mGID = value
        End Set
    End Property

    <DBKey>
    <DBField(50)>
    <DBCondition("loadHistory")>
    Public Property fClassName As String
        Get
            Return _fClassName
        End Get
        Set(value As String)
            _fClassName = value
        End Set
    End Property

    <DBField(Int32.MaxValue)>
    Public Property fValue As String
        Get
            If _object Is Nothing Then
                Return _InnerExtendString
            Else
                ' The object is reserialized on every read, so changes made through mObject after
                ' loading are reflected in what gets saved.
                _InnerExtendString = serializeJSON(_object)
                Return _InnerExtendString
            End If
        End Get
        Set(value As String)
            ' An unchanged string keeps the cached object and any unsaved edits to it.
            If value = _InnerExtendString Then
                Return
            End If
            _InnerExtendString = value
            If _object IsNot Nothing Then
                _object = Nothing
            End If
        End Set
    End Property

    Public Property mObject As T
        Get
            If _object Is Nothing Then
                If String.IsNullOrEmpty(_InnerExtendString) Then
                    _object = New T
                Else
                    _object = deserializeJSON(Of T)(_InnerExtendString)
                End If
            End If
            Return _object
        End Get
        Set(value As T)
            _object = value
        End Set
    End Property
End Class
