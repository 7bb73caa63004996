' Reads strings and bitmaps from the resource set whose base name is the given type's full name,
' in that type's assembly. A Nothing culture lets ResourceManager use the current UI culture, and
' each call builds a new ResourceManager.
Imports System.Globalization
Imports System.Resources

Public Class SupportResource
    Public Shared Function getStringFromResByType(ByVal pType As Type, ByVal pNameRes As String, Optional ByVal pResourceCulture As CultureInfo = Nothing) As String
        Dim lResourceManager As New ResourceManager(pType.FullName, pType.Assembly)
        getStringFromResByType = lResourceManager.GetString(pNameRes, pResourceCulture)
    End Function
    Public Shared Function getImageFromResByType(ByVal pType As Type, ByVal pNameRes As String, Optional ByVal pResourceCulture As CultureInfo = Nothing) As Bitmap
        Dim lResourceManager As New ResourceManager(pType.FullName, pType.Assembly)
        getImageFromResByType = CType(lResourceManager.GetObject(pNameRes, pResourceCulture), Bitmap)
    End Function
End Class
