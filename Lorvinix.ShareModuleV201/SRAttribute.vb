' Description and display-name attributes whose text is looked up once, at construction, through
' SupportResource, in the resource set named after pType's full name.
Imports System.ComponentModel

<AttributeUsage(AttributeTargets.Field)>
Public Class SRDescriptionAttribute
    Inherits DescriptionAttribute

    Public Sub New(ByVal pType As Type, ByVal pNameRes As String)
        MyBase.New(SupportResource.getStringFromResByType(pType, pNameRes))
    End Sub
End Class

Public Class SRDisplayNameAttribute
    Inherits DisplayNameAttribute

    Private _NameRes As String

    Public Sub New(ByVal pType As Type, ByVal pNameRes As String)
        MyBase.New(SupportResource.getStringFromResByType(pType, pNameRes))
    End Sub

End Class
