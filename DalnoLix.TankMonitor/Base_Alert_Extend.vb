' Adds an alert code string to ExtendBase, serialized to JSON and shown under a display caption.
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports Lorvinix.DBProxy
Imports Newtonsoft.Json
''' <summary>
''' Opt-in mode serializes only members marked JsonProperty, such as mAlertCode.
''' </summary>
<JsonObject(MemberSerialization.OptIn)>
Public Class Base_Alert_Extend
    Inherits ExtendBase
    Private _mAlertCode As String
    <DisplayName("报警代码")>
    <JsonProperty>
    Public Property mAlertCode() As String
        Get
            Return _mAlertCode
        End Get

        Set(value As String)
            _mAlertCode = value
        End Set
    End Property
End Class
