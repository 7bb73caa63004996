' Display-name attribute whose name comes from the given type's resources, read at construction.
Imports System.ComponentModel
Imports System.Resources
Public Class SRDisplayNameAttribute
    Inherits DisplayNameAttribute
    Private _NameRes As String
    Sub New(pType As Type, pNameRes As String)
        MyBase.New(SupportResource.getStringFromResByType(pType, pNameRes))
    End Sub
End Class
