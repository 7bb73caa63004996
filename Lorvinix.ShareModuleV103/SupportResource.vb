' Reads strings and bitmaps from the resource set named by a type's full name in that type's
' assembly. A new ResourceManager is built on each call. A Nothing culture means the current UI
' culture.
Imports System.Globalization
Imports System.Resources
Public Class SupportResource
    Public Shared Function getStringFromResByType(pType As Type, pNameRes As String, Optional pResourceCulture As CultureInfo = Nothing) As String
        Return New ResourceManager(pType.FullName, pType.Assembly).GetString(pNameRes, pResourceCulture)
    End Function
    Public Shared Function getImageFromResByType(pType As Type, pNameRes As String, Optional pResourceCulture As CultureInfo = Nothing) As Bitmap
        ' A resource that is not a Bitmap raises InvalidCastException.
        Return CType(New ResourceManager(pType.FullName, pType.Assembly).GetObject(pNameRes, pResourceCulture), Bitmap)
    End Function
End Class
