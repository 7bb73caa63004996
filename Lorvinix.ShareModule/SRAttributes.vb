' Resolves display texts from .resx resources when an attribute is constructed. Each attribute
' builds a ResourceManager from a type's full name and assembly and passes the text it looks up to
' its base DescriptionAttribute, DisplayNameAttribute or CategoryAttribute. The plain attributes
' treat their argument as one resource name and fall back to that name. The Replace attributes
' treat it as text with {name} tokens, and replaceByRS swaps each token for its resource string.
Imports System.ComponentModel
Imports System.Reflection
Imports System.Resources

Namespace Lorvinix.ShareModule
<AttributeUsage(AttributeTargets.[All])>
Public Class SRDescriptionAttribute
    Inherits System.ComponentModel.DescriptionAttribute
    Public Sub New(pType As Type, pNameRes As String)
        ' With two arguments, this selects the culture overload with a Nothing culture, which
        ' ResourceManager resolves as the current UI culture.
        MyBase.New(SupportResource.getStringFromResByType(pType, pNameRes))
    End Sub
End Class
Public Class SRDisplayNameAttribute
    Inherits System.ComponentModel.DisplayNameAttribute

    Private _NameRes As String

    Public Sub New(pType As Type, pNameRes As String)
        ' The third argument is a String, so this calls the default-value overload with the
        ' current UI culture and falls back to pNameRes.
        MyBase.New(SupportResource.getStringFromResByType(pType, pNameRes, pNameRes))
    End Sub
End Class
Public Class SRReplaceDisplayNameAttribute
    Inherits System.ComponentModel.DisplayNameAttribute

    Private _NameRes As String

    Public Sub New(pType As Type, pText As String)
        MyBase.New(SupportResource.replaceByRS(pType, pText))
    End Sub
End Class
<AttributeUsage(AttributeTargets.[All])>
Public Class SRCategoryAttribute
    Inherits System.ComponentModel.CategoryAttribute

    Public Sub New(pType As Type, pNameRes As String)
        MyBase.New(SupportResource.getStringFromResByType(pType, pNameRes))

    End Sub

End Class
Public Class SRReplaceCategoryAttribute
    Inherits System.ComponentModel.CategoryAttribute

    Public Sub New(pType As Type, pText As String)
        MyBase.New(SupportResource.replaceByRS(pType, pText))

    End Sub

End Class
''' <remarks>
''' Description that used {r} to reference resource string.
''' </remarks>
Public Class SupportResource

    Public Shared Function getStringFromResByType(pType As Type, pNameRes As String, Optional pResourceCulture As Globalization.CultureInfo = Nothing) As String
        Try
            ' A new ResourceManager is built on every call; a missing resource set throws, and the
            ' Catch turns that into the name.
            Dim lResult = New System.Resources.ResourceManager(pType.FullName, pType.Assembly).GetString(pNameRes, pResourceCulture)
            If lResult Is Nothing Then
                Return pNameRes
            Else
                Return lResult
            End If
        Catch ex As Exception
            Return pNameRes
        End Try
    End Function
    Public Shared Function getStringFromResByTypeWithBeginR(pType As Type, pNameRes As String, Optional pResourceCulture As Globalization.CultureInfo = Nothing) As String
        Try
            ' Only names starting with r or R are looked up, and an r-name with no entry returns
            ' Nothing, not the name.
            If pNameRes.StartsWith("r", StringComparison.CurrentCultureIgnoreCase) Then
                Return New System.Resources.ResourceManager(pType.FullName, pType.Assembly).GetString(pNameRes, pResourceCulture)
            Else
                Return pNameRes
            End If
        Catch ex As Exception
            Return pNameRes
        End Try
    End Function
    Public Shared Function getStringFromResByType(pType As Type, pNameRes As String, pDefaultValue As String) As String
        Try
            Dim lResult = New System.Resources.ResourceManager(pType.FullName, pType.Assembly).GetString(pNameRes, System.Threading.Thread.CurrentThread.CurrentUICulture)
            If lResult Is Nothing Then
                Return pDefaultValue
            Else
                Return lResult
            End If
        Catch ex As Exception
            Return pDefaultValue
        End Try
    End Function
    Public Shared Function getStringFromResByTypeWithBeginR(pType As Type, pNameRes As String, pDefaultValue As String) As String
        Try
            ' pDefaultValue is returned only when the lookup throws; names that don't start with r
            ' come back unchanged.
            If pNameRes.StartsWith("r", StringComparison.CurrentCultureIgnoreCase) Then
                Return New System.Resources.ResourceManager(pType.FullName, pType.Assembly).GetString(pNameRes, System.Threading.Thread.CurrentThread.CurrentUICulture)
            Else
                Return pNameRes
            End If
        Catch ex As Exception
            Return pDefaultValue
        End Try
    End Function

    Public Shared Function getImageFromResByType(pType As Type, pNameRes As String, Optional pResourceCulture As Globalization.CultureInfo = Nothing) As System.Drawing.Bitmap
        ' There is no Catch here, so a lookup failure or an object that isn't a Bitmap raises to
        ' the caller.
        Return New System.Resources.ResourceManager(pType.FullName, pType.Assembly).GetObject(pNameRes, pResourceCulture)
    End Function

    Public Shared Function replaceByRS(pType As Type, pSource As String, Optional pResourceCulture As Globalization.CultureInfo = Nothing) As String
        Try
            ' Matches tokens such as {rTitle}: braces around one or more word characters.
            Dim lMatches = System.Text.RegularExpressions.Regex.Matches(pSource, "\{\w+?\}", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            If lMatches.Count > 0 Then
                Dim lResourceManager = New ResourceManager(pType.FullName, pType.Assembly)
                lResourceManager.IgnoreCase = True
                For Each lMatch As System.Text.RegularExpressions.Match In lMatches
                    If lMatch.Success Then
                        ' Strips the braces; the resource manager ignores case, so {RTITLE} finds
                        ' rTitle.
                        Dim lKeyWord = lMatch.Value.Substring(1, lMatch.Value.Length - 2)
                        Dim lText = lResourceManager.GetString(lKeyWord, pResourceCulture)
                        ' Replaces every copy of the token at once. A key with no entry gives
                        ' Nothing, and String.Replace with Nothing removes the token.
                        pSource = pSource.Replace(lMatch.Value, lText)
                    End If
                Next
            End If
            Return pSource
        Catch ex As Exception
            ' pSource has been reassigned in the loop, so tokens replaced before the failure stay
            ' replaced.
            Return pSource
        End Try
    End Function


End Class
End Namespace
