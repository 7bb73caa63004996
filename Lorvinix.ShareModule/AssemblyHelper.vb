' Reads the title or product name declared on whichever assembly calls these methods, using
' reflection. Each function looks up its attribute with inheritance off and uses the first one
' found. Otherwise it falls back to the calling assembly's file name with the extension stripped.
Imports System.IO
Imports System.Reflection
Namespace Lorvinix.ShareModule
    Public Class AssemblyHelper
        ''' <summary>
        ''' 获取Title
        ''' </summary>
        Public Shared Function getAssemblyTitle() As String
            ' GetCallingAssembly is the assembly of the method that called getAssemblyTitle, not
            ' this helper's own assembly, so a library that calls it gets its own title.
            Dim attributes() As Object = System.Reflection.Assembly.GetCallingAssembly().GetCustomAttributes(GetType(System.Reflection.AssemblyTitleAttribute), False)
            If (attributes.Length > 0) Then
                Dim titleAttribute As System.Reflection.AssemblyTitleAttribute = CType(attributes(0), System.Reflection.AssemblyTitleAttribute)
                Return titleAttribute.Title
            End If
            ' Fallback when no title attribute is present: CodeBase is a path string, so one
            ' ending in /Tools.Core.dll yields Tools.Core. Only the attribute's presence is
            ' checked, so an empty Title is still returned as is.
            Return Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetCallingAssembly().CodeBase)
        End Function
        ''' <summary>
        ''' 获取Product
        ''' </summary>
        Public Shared Function getAssemblyProduct() As String
            Dim attributes() As Object = System.Reflection.Assembly.GetCallingAssembly().GetCustomAttributes(GetType(System.Reflection.AssemblyProductAttribute), False)
            If (attributes.Length > 0) Then
                Dim productAttribute As System.Reflection.AssemblyProductAttribute = CType(attributes(0), System.Reflection.AssemblyProductAttribute)
                Return productAttribute.Product
            End If
            ' Same fallback as the title lookup, so an assembly with neither attribute reports the
            ' same file name for both.
            Return Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetCallingAssembly().CodeBase)
        End Function

    End Class


End Namespace
