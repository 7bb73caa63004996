' These attributes take their text from a type's embedded resources, looked up when the attribute
' is constructed, instead of from literal strings. Both delegate to SupportResource. It builds a
' ResourceManager named after the type's full name in that type's assembly and looks up the given
' key.
Imports System.ComponentModel
Imports System.Drawing

''' <summary>
''' 将属性的描述的名称在资源中，如本dll的resources中定义的value
''' </summary>
''' <remarks></remarks>
<AttributeUsage(AttributeTargets.Field)>
Public Class SRDescriptionAttribute
    Inherits DescriptionAttribute

    ''' <summary>
    ''' The lookup runs each time the attribute is instantiated, for example when reflection reads
    ''' it. A missing key passes Nothing to the base description.
    ''' </summary>
    Public Sub New(pType As Type, pNameRes As String)
        MyBase.New(SupportResource.getStringFromResByType(pType, pNameRes))
    End Sub
End Class

Public Class SRDisplayNameAttribute
    Inherits DisplayNameAttribute

    Private _NameRes As String


    Public Sub New(pType As Type, pNameRes As String)
        MyBase.New(SupportResource.getStringFromResByType(pType, pNameRes))

    End Sub
End Class


Public Class SupportResource

    ''' <summary>
    ''' 通过获取一个类型获得资源. 因为并不一定对象已经创建，并且每个类型都维护自己的资源，所以一般使用type来获取
    ''' </summary>
    ''' <param name="pType"></param>
    ''' <param name="pNameRes"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getStringFromResByType(pType As Type, pNameRes As String, Optional pResourceCulture As System.Globalization.CultureInfo = Nothing) As String
        ' A new ResourceManager is created on every call. When pResourceCulture is Nothing,
        ' GetString uses the current UI culture.
        Dim m As New Resources.ResourceManager(pType.FullName, pType.Assembly)
        Return m.GetString(pNameRes, pResourceCulture)
    End Function


    ''' <summary>
    ''' 通过获取一个类型获得资源,这个和SRDispalyName更配合一些
    ''' </summary>
    ''' <param name="pType"></param>
    ''' <param name="pNameRes"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getImageFromResByType(pType As Type, pNameRes As String, Optional pResourceCulture As System.Globalization.CultureInfo = Nothing) As Bitmap
        Dim m As New Resources.ResourceManager(pType.FullName, pType.Assembly)
        ' Returns Nothing when the key is missing, and throws when the stored object is not a
        ' Bitmap.
        Return CType(m.GetObject(pNameRes, pResourceCulture), Bitmap)
    End Function


End Class
