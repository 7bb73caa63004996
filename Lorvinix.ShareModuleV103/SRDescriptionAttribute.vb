' Field description attribute whose text is read from the given type's resources at construction.
Imports System.ComponentModel
Imports System.Resources
<AttributeUsage(AttributeTargets.Field)>
Public Class SRDescriptionAttribute
    Inherits DescriptionAttribute
    Sub New(pType As Type, pNameRes As String)
        MyBase.New(SupportResource.getStringFromResByType(pType, pNameRes))
    End Sub
End Class
