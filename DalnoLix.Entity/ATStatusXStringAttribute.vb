' Attribute that ties a property or field to a status-X name, which is the only constructor
' argument and is stored unchanged.
Imports Lorvinix.Device.Gauge.Contract
Imports Lorvinix.Device.Gauge.Contract.V1
Imports Lorvinix.ShareModule

<AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
Public Class ATStatusXStringAttribute
    Inherits Attribute


    Public Property mStatusXName As String

    Public Sub New(pStatusXName As String)
        mStatusXName = pStatusXName
    End Sub

End Class
