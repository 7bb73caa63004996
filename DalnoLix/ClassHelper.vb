''' <summary>
''' Looks up property metadata and values by name through reflection, so a field name can become a
''' caption or a value. getDisplayName returns the name itself whenever the type, the public
''' property or its DisplayName attribute is absent. getObjectValue returns Nothing for a null
''' object or an unknown property name.
''' </summary>
Public Class ClassHelper

    Public Shared Function getDisplayName(ByVal pType As Type, ByVal pFieldName As String) As String

        If pType Is Nothing Then
            Return pFieldName
        End If

        Dim myProperty As System.Reflection.PropertyInfo = pType.GetProperty(pFieldName)

        If myProperty Is Nothing Then
            Return pFieldName
        End If
        ' IsDefined also searches inherited attributes, so a DisplayName declared on an overridden
        ' base property still counts.
        If Not myProperty.IsDefined(GetType(System.ComponentModel.DisplayNameAttribute), True) Then
            Return pFieldName
        End If

        Dim displayNameAttr As System.ComponentModel.DisplayNameAttribute = _
                CType(System.Attribute.GetCustomAttribute(myProperty, _
                GetType(System.ComponentModel.DisplayNameAttribute)),  _
                System.ComponentModel.DisplayNameAttribute)
        If displayNameAttr Is Nothing Then
            Return pFieldName
        End If

        Return displayNameAttr.DisplayName
    End Function

    Public Shared Function getObjectValue(ByVal pObject As Object, ByVal pFieldName As String) As Object
        If pObject Is Nothing Then
            Return Nothing
        End If

        Dim myProperty As System.Reflection.PropertyInfo = pObject.GetType().GetProperty(pFieldName)
        If myProperty Is Nothing Then
            Return Nothing
        End If
        ' Passing Nothing as the index reads a non-indexed property, and value types come back
        ' boxed.
        Return myProperty.GetValue(pObject, Nothing)
    End Function
End Class
