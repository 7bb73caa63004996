' Turns enum values into the display text from their SRDescriptionAttribute and builds
' description/value lists from enum types for ComboBox binding. The class also serves as an
' IFormatProvider and ICustomFormatter pair: GetFormat hands back this instance, and String.Format
' then routes each placeholder through Format. When a placeholder's format string names an enum
' type, Format resolves that type and returns the description of the numeric argument. The type is
' looked up first in this assembly under DalnoLix and then in the calling assembly. Values without
' the attribute fall back to their plain enum name.
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Linq.Expressions
Imports System.Reflection
Imports System.Windows.Forms
Imports Lorvinix.ShareModuleV200

Public Class ShareEnumProvider
    Implements ICustomFormatter, IFormatProvider


    ''' <summary>
    ''' 通过传入枚举值对象，获取对应的描述字符串
    ''' </summary>
    ''' <param name="pEnumValue">枚举值对象</param>
    ''' <returns>对应的描述信息</returns>
    ''' <remarks></remarks>
    Public Shared Function getValueDescription(pEnumValue As [Enum]) As String
        ' GetField returns Nothing when ToString gives no single member name, such as a combined
        ' flag value or a number with no matching member, so those values yield an empty string.
        Dim tEnumInfo = pEnumValue.GetType().GetField(pEnumValue.ToString())
        If tEnumInfo Is Nothing Then
            Return ""
        End If
        Try
            Dim tDesAttr As SRDescriptionAttribute
            ' The inherit argument of True is ignored for fields; only an attribute placed
            ' directly on the enum member is found.
            tDesAttr = DirectCast(System.Attribute.GetCustomAttribute(tEnumInfo, GetType(SRDescriptionAttribute), True), SRDescriptionAttribute)
            If tDesAttr Is Nothing Then
                Return pEnumValue.ToString()
            Else
                Return tDesAttr.Description
            End If
        Catch ex As Exception
            Return pEnumValue.ToString()
        End Try
    End Function

    ''' <summary>
    ''' 通过传入枚举类型，获取可选择的可选值列表
    ''' </summary>
    ''' <param name="pEnumType">枚举类型</param>
    ''' <returns>可选的可选值列表</returns>
    ''' <remarks></remarks>
    Public Shared Function getValueDescriptionList(pEnumType As Type) As List(Of ValueObject)
        If Not pEnumType.IsEnum Then
            Throw New TypeLoadException("getValueDescriptionList只支持枚举类型，当前传递的类型" & pEnumType.FullName & "不是枚举类型")
        End If
        Dim tList As New List(Of ValueObject)
        ' GetFields also returns the enum's hidden instance field value__, which carries no
        ' description attribute and so is skipped; only described members enter the list, in
        ' declaration order.
        Dim tFieldList() As FieldInfo = pEnumType.GetFields()
        For Each tFieldObj As FieldInfo In tFieldList
            Dim tDesAttr As SRDescriptionAttribute
            tDesAttr = DirectCast(System.Attribute.GetCustomAttribute(tFieldObj, GetType(SRDescriptionAttribute), True), SRDescriptionAttribute)
            If tDesAttr IsNot Nothing Then
                ' GetValue ignores its target for static enum members, so passing the type here
                ' still returns the member value.
                tList.Add(New ValueObject(tDesAttr.Description, tFieldObj.GetValue(pEnumType)))
            End If
        Next
        Return tList
    End Function
    ''' <summary>
    ''' 通过传入枚举类型，获取可选择的可选值列表
    ''' </summary>
    ''' <typeparam name="T">枚举类型</typeparam>
    ''' <returns>可选的可选值列表</returns>
    ''' <remarks></remarks>
    Public Shared Function getValueDescriptionList(Of T)() As List(Of ValueObject(Of T))
        Dim tEnumType = GetType(T)
        If Not tEnumType.IsEnum Then
            Throw New TypeLoadException("getValueDescriptionList只支持枚举类型，当前传递的类型" & tEnumType.FullName & "不是枚举类型")
        End If
        Dim tList As New List(Of ValueObject(Of T))
        Dim tFieldList() As FieldInfo = tEnumType.GetFields()
        For Each tFieldObj As FieldInfo In tFieldList
            Dim tDesAttr As SRDescriptionAttribute
            tDesAttr = DirectCast(System.Attribute.GetCustomAttribute(tFieldObj, GetType(SRDescriptionAttribute), True), SRDescriptionAttribute)
            If tDesAttr IsNot Nothing Then
                tList.Add(New ValueObject(Of T)(tDesAttr.Description, tFieldObj.GetValue(tEnumType)))
            End If
        Next
        Return tList
    End Function

    ''' <summary>
    ''' 通过传入泛型类型,获取可选择的可选值列表，并用可选值列表绑定combox控件，并可选择控件是否显示默认值
    ''' </summary>
    ''' <typeparam name="T">泛型类型</typeparam>
    ''' <param name="pCombox">控件</param>
    ''' <param name="pAddDefault">默认值</param>
    ''' <returns>返回可选择的可选值列表结果对象</returns>
    ''' <remarks></remarks>
    Public Shared Function bindEMList(Of T)(pCombox As ComboBox, Optional pAddDefault As String = "") As SuccessFailResult(Of List(Of ValueObject(Of T)))
        If pCombox Is Nothing Then
            Return SuccessFailResult(Of List(Of ValueObject(Of T))).createFailResult("绑定的选择控件不能为空")
        End If
        ' The list can be empty when no member has a description; it is still bound, and no index
        ' is selected.
        Dim tList As List(Of ValueObject(Of T)) = getValueDescriptionList(Of T)()
        If Not String.IsNullOrEmpty(pAddDefault) Then
            ' The default entry goes last, after the described members.
            tList.Add(New ValueObject(Of T)(pAddDefault, Nothing))
        End If
        pCombox.DisplayMember = "mText"
        pCombox.ValueMember = "mValue"
        ' DisplayMember and ValueMember are set before DataSource so the binding picks them up
        ' immediately.
        pCombox.DataSource = tList
        If tList IsNot Nothing AndAlso tList.Count > 0 Then
            ' Without a default, the first member is selected; with one, the appended default is
            ' selected, e.g. three described members plus a default give index 3.
            If String.IsNullOrEmpty(pAddDefault) Then
                pCombox.SelectedIndex = 0
            Else
                pCombox.SelectedIndex = tList.Count - 1
            End If
        End If
        Return SuccessFailResult(Of List(Of ValueObject(Of T))).createSuccessResult(tList)
    End Function

    ''' <summary>
    ''' 实现枚举值的自定义转换方法，将枚举值直接转换成描述值
    ''' </summary>
    ''' <param name="format1">自定义描述信息</param>
    ''' <param name="arg">传入参数</param>
    ''' <param name="formatProvider">格式化对象</param>
    ''' <returns>返回自定义格式化字符串信息</returns>
    ''' <remarks></remarks>
    Public Function Format(ByVal format1 As String, ByVal arg As Object, ByVal formatProvider As IFormatProvider) As String Implements ICustomFormatter.Format
        ' An empty format defers to the argument's own formatting, so plain placeholders behave as
        ' they would without this provider.
        If String.IsNullOrEmpty(format1) Then
            If TypeOf arg Is IFormattable Then
                Return CType(arg, IFormattable).ToString(format1, formatProvider)
            ElseIf (arg Is Nothing) Then
                Return String.Empty
            Else
                Return arg.ToString()
            End If
        Else
            If arg Is Nothing Then
                Return String.Empty
            End If
            ' IsNumeric also accepts numeric strings, which suits the Enum.Parse call below
            ' because it parses the text form of the number.
            If IsNumeric(arg) Then
                Dim ty As Type
                ' The format names a type relative to the DalnoLix namespace, looked up ignoring
                ' case and without throwing when absent.
                ty = Assembly.GetExecutingAssembly().GetType("DalnoLix." & format1, False, True)
                ' Types outside this assembly are expected under the caller's root namespace,
                ' which is assumed to match its assembly name.
                If ty Is Nothing Then
                    Dim tAssembly As Assembly = getFormatCallerAssembly()
                    '先获取当前项目所引用的程序集
                    ty = tAssembly.GetType(tAssembly.GetName.Name & "." & format1, False, True)
                End If

                If ty Is Nothing Then
                    ' A format string that names no type is treated as an ordinary numeric format,
                    ' such as a standard or custom number pattern.
                    If TypeOf arg Is IFormattable Then
                        Return CType(arg, IFormattable).ToString(format1, formatProvider)
                    Else
                        Return arg.ToString()
                    End If
                Else
                    ' For example, an argument of 2 with a format naming an enum type parses to
                    ' the member whose value is 2 and returns that member's description.
                    Return getValueDescription(DirectCast([Enum].Parse(ty, CStr(arg)), [Enum]))
                End If
            Else
                Return arg.ToString()
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the assembly of the first stack frame outside this assembly and the core library.
    ''' </summary>
    Private Shared Function getFormatCallerAssembly() As Assembly
        ' Frames from this assembly and from the core library, which holds the String.Format
        ' machinery, are skipped, so the first other frame is normally the code that started the
        ' formatting.
        Dim tSelf As Assembly = Assembly.GetExecutingAssembly()
        Dim tCore As Assembly = GetType(String).Assembly
        Dim tFrames() As StackFrame = New StackTrace().GetFrames()
        If tFrames IsNot Nothing Then
            For Each tFrame As StackFrame In tFrames
                Dim tMethod As MethodBase = tFrame.GetMethod()
                If tMethod IsNot Nothing Then
                    Dim tAsm As Assembly = tMethod.Module.Assembly
                    If tAsm IsNot tSelf AndAlso tAsm IsNot tCore Then
                        Return tAsm
                    End If
                End If
            Next
        End If
        ' Falls back to the entry assembly, and then to this assembly, when every frame is skipped
        ' or the stack has no frames.
        Return If(Assembly.GetEntryAssembly(), tSelf)
    End Function

    ''' <summary>
    ''' 实现ICustomFormatter的获取自定义格式化对象的方法
    ''' </summary>
    ''' <param name="formatType">自定义格式化类型</param>
    ''' <returns>格式化对象</returns>
    ''' <remarks></remarks>
    Public Function GetFormat(ByVal formatType As Type) As Object Implements IFormatProvider.GetFormat
        ' Answers only requests for ICustomFormatter, which is how String.Format discovers Format;
        ' every other format type gets Nothing, so the framework uses its defaults.
        If Object.ReferenceEquals(formatType, GetType(ICustomFormatter)) Then
            Return Me
        Else
            Return Nothing
        End If
    End Function

    Public Shared Function getState() As List(Of ValueObject(Of StatusEnum))
        ' Builds a fixed list of four statuses in this order, with texts taken from their
        ' description attributes.
        Dim tList As New List(Of ValueObject(Of StatusEnum))
        tList.Add(New ValueObject(Of StatusEnum)(getValueDescription(StatusEnum.g_eNatural), StatusEnum.g_eNatural))
        tList.Add(New ValueObject(Of StatusEnum)(getValueDescription(StatusEnum.g_eInvalid), StatusEnum.g_eInvalid))
        tList.Add(New ValueObject(Of StatusEnum)(getValueDescription(StatusEnum.g_eComplete), StatusEnum.g_eComplete))
        tList.Add(New ValueObject(Of StatusEnum)(getValueDescription(StatusEnum.g_eCancellation), StatusEnum.g_eCancellation))
        Return tList
    End Function
    Public Shared Function getBaseState() As List(Of ValueObject(Of StatusEnum))
        ' Lists only the two basic statuses and uses literal captions instead of the attribute
        ' descriptions.
        Return New List(Of ValueObject(Of StatusEnum)) From {
            New ValueObject(Of StatusEnum)("正常使用", StatusEnum.g_eNatural),
            New ValueObject(Of StatusEnum)("停止使用", StatusEnum.g_eInvalid)
            }
    End Function
End Class
