' Turns enum members into display text and into text/value lists for data binding, and formats
' numbers as enum descriptions. Description lookups read the SRDescriptionAttribute on each enum
' field and fall back to the member name. The list builders reuse these lookups, and bindEMList
' feeds such a list into a ComboBox. As an IFormatProvider the class returns itself as
' ICustomFormatter, so String.Format calls Format, which resolves the format string to an enum
' type by name. The class keeps no state of its own.
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Reflection
Imports DevComponents.DotNetBar
Imports Lorvinix
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base

''' <summary>
''' 进行枚举的格式化输出
''' </summary>
''' <remarks></remarks>
Public Class ShareEnumProvider
    Implements ICustomFormatter, IFormatProvider

#Region "进行 EM 的绑定操作"

    ''' <summary>
    ''' Fixed list of all eight Modbus data types with short English labels, in the same order that
    ''' getModbusDataTypeBindList uses.
    ''' </summary>
    Public Shared Function getAllModbusDataTypeBindList() As List(Of ValueObject)
        Dim mDataSource As List(Of ValueObject) = New List(Of ValueObject)
        mDataSource.Add(New ValueObject("Int16", EMModbusDataType.Int16_有符号))
        mDataSource.Add(New ValueObject("Int32", EMModbusDataType.Int32_有符号))
        mDataSource.Add(New ValueObject("UInt16", EMModbusDataType.UInt16_无符号))
        mDataSource.Add(New ValueObject("UInt32", EMModbusDataType.UInt32_无符号))
        mDataSource.Add(New ValueObject("Single", EMModbusDataType.Float_浮点单精度))
        mDataSource.Add(New ValueObject("Single Swapped", EMModbusDataType.Float_浮点单精度首尾调换))
        mDataSource.Add(New ValueObject("Double", EMModbusDataType.Double_双精度))
        mDataSource.Add(New ValueObject("Double Swapped", EMModbusDataType.Double_双精度首尾调换))
        Return mDataSource
    End Function

    ''' <summary>
    ''' 通过可以的内容进行筛选
    ''' </summary>
    ''' <param name="pSupportModbusDataType"></param>
    ''' <returns></returns>
    Public Shared Function getModbusDataTypeBindList(pSupportModbusDataType As EMModbusDataType) As List(Of ValueObject)
        Dim mDataSource As List(Of ValueObject) = New List(Of ValueObject)
        ' The argument is treated as a bit set: each type is added when its bits overlap the
        ' argument, keeping the fixed order; for example Int16 Or Double yields two entries. A
        ' member whose value is zero can never pass this test.
        If (pSupportModbusDataType And EMModbusDataType.Int16_有符号) > 0 Then
            mDataSource.Add(New ValueObject("Int16", EMModbusDataType.Int16_有符号))
        End If
        If (pSupportModbusDataType And EMModbusDataType.Int32_有符号) > 0 Then
            mDataSource.Add(New ValueObject("Int32", EMModbusDataType.Int32_有符号))
        End If
        If (pSupportModbusDataType And EMModbusDataType.UInt16_无符号) > 0 Then
            mDataSource.Add(New ValueObject("UInt16", EMModbusDataType.UInt16_无符号))
        End If
        If (pSupportModbusDataType And EMModbusDataType.UInt32_无符号) > 0 Then
            mDataSource.Add(New ValueObject("UInt32", EMModbusDataType.UInt32_无符号))
        End If
        If (pSupportModbusDataType And EMModbusDataType.Float_浮点单精度) > 0 Then
            mDataSource.Add(New ValueObject("Single", EMModbusDataType.Float_浮点单精度))
        End If

        If (pSupportModbusDataType And EMModbusDataType.Float_浮点单精度首尾调换) > 0 Then
            mDataSource.Add(New ValueObject("Single Swapped", EMModbusDataType.Float_浮点单精度首尾调换))
        End If

        If (pSupportModbusDataType And EMModbusDataType.Double_双精度) > 0 Then
            mDataSource.Add(New ValueObject("Double", EMModbusDataType.Double_双精度))
        End If

        If (pSupportModbusDataType And EMModbusDataType.Double_双精度首尾调换) > 0 Then
            mDataSource.Add(New ValueObject("Double Swapped", EMModbusDataType.Double_双精度首尾调换))
        End If
        Return mDataSource
    End Function



#End Region

#Region "获取 enum 的 Description info 信息"

    ''' <summary>
    ''' 通过 EM 列表获取枚举的内容，并且逐个进行展示
    ''' </summary>
    ''' <param name="pEnumValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getValueDescription(ByVal pEnumValue As System.Enum) As String
        ' Nothing returns an empty string rather than throwing.
        If pEnumValue Is Nothing Then Return String.Empty
        Dim type As Type = pEnumValue.GetType()
        ' GetEnumName returns Nothing for a value that matches no single member, such as an
        ' out-of-range number, and that case yields an empty string at the end. A defined member
        ' without the attribute yields its name instead.
        Dim field As FieldInfo = If(type.GetEnumName(pEnumValue) Is Nothing, Nothing, type.GetField(type.GetEnumName(pEnumValue)))
        If Not field Is Nothing Then
            Try
                ' Inherit is passed as True, and any exception while reading the attribute falls
                ' back to the member name.
                Dim attr As SRDescriptionAttribute = System.Attribute.GetCustomAttribute(field, GetType(Global.Lorvinix.ShareModule.SRDescriptionAttribute), True)
                If Not attr Is Nothing Then
                    Return attr.Description
                Else
                    Return pEnumValue.ToString
                End If
            Catch ex As Exception
                Return pEnumValue.ToString
            End Try
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' 获取对应的数值
    ''' </summary>
    ''' <param name="pEnumValue"></param>
    ''' <returns></returns>
    Public Shared Function getValueDescription(Of T)(ByVal pEnumValue As T) As String
        ' Unlike the list builders, a non-enum T returns an empty string instead of throwing.
        Dim type As Type = GetType(T)
        If Not type.IsEnum Then
            Return String.Empty
        End If
        ' IsEnumDefined is checked first so that GetEnumName always has a member name to return.
        If pEnumValue Is Nothing OrElse Not type.IsEnumDefined(pEnumValue) Then
            Return String.Empty
        End If
        Dim field As FieldInfo = type.GetField(type.GetEnumName(pEnumValue))
        If Not field Is Nothing Then
            Try
                Dim attr As SRDescriptionAttribute = System.Attribute.GetCustomAttribute(field, GetType(Global.Lorvinix.ShareModule.SRDescriptionAttribute), True)
                If Not attr Is Nothing Then
                    Return attr.Description
                Else
                    Return pEnumValue.ToString
                End If
            Catch ex As Exception
                Return pEnumValue.ToString
            End Try
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' 通过 EM 获取 valueObject
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getValueDescriptionList(ByVal pEnumType As Type) As List(Of ValueObject)
        If Not pEnumType.IsEnum Then
            ' Non-enum types are rejected with a TypeLoadException whose resource message names
            ' this method and the type.
            Dim mError As New TypeLoadException(String.Format(My.Resources.rsOnlySupportEnumFmt, "getValueDescriptionList", pEnumType.FullName))
            Throw mError
        End If
        Dim mResults As New List(Of ValueObject)
        ' GetFields also returns the enum's instance value__ field; it carries no
        ' SRDescriptionAttribute, so the filter below drops it along with undescribed members.
        Dim Fields As FieldInfo() = pEnumType.GetFields()

        For Each fld As FieldInfo In Fields
            ' Only fields carrying the attribute make it into the list; the argument passed to
            ' GetValue is ignored for these static fields.
            Dim attr As SRDescriptionAttribute = System.Attribute.GetCustomAttribute(fld, GetType(Global.Lorvinix.ShareModule.SRDescriptionAttribute), True)
            If Not attr Is Nothing Then
                '该枚举在特性里是有描述的，在这种情况下才可以绑定
                mResults.Add(New ValueObject(attr.Description, fld.GetValue(pEnumType)))
            End If
        Next
        Return mResults
    End Function

    ''' <summary>
    ''' Typed counterpart of the overload above, with the same filtering. Calling
    ''' getValueDescriptionList(Of T)() with no arguments resolves here rather than to the
    ''' ParamArray overload, because Visual Basic prefers a candidate that needs no ParamArray
    ''' expansion.
    ''' </summary>
    Public Shared Function getValueDescriptionList(Of T)() As List(Of ValueObject(Of T))
        Dim pEnumType As Type = GetType(T)
        If Not pEnumType.IsEnum Then
            Dim mError As New TypeLoadException(String.Format(My.Resources.rsOnlySupportEnumFmt, "getValueDescriptionList(of T)(1)", pEnumType.FullName))
            Throw mError
        End If
        Dim mResults As New List(Of ValueObject(Of T))
        Dim Fields As FieldInfo() = pEnumType.GetFields()

        For Each fld As FieldInfo In Fields
            Dim attr As SRDescriptionAttribute = System.Attribute.GetCustomAttribute(fld, GetType(Global.Lorvinix.ShareModule.SRDescriptionAttribute), True)
            If Not attr Is Nothing Then
                '该枚举在特性里是有描述的，在这种情况下才可以绑定
                mResults.Add(New ValueObject(Of T)(attr.Description, fld.GetValue(pEnumType)))
            End If
        Next
        Return mResults
    End Function


    ''' <summary>
    ''' 获取 EM 列表，并且用于进行描述的生成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getValueDescriptionList(Of T)(ParamArray pEMList As T()) As List(Of ValueObject(Of T))
        Dim pEnumType As Type = GetType(T)
        If Not pEnumType.IsEnum Then
            Dim mError As New TypeLoadException(String.Format(My.Resources.rsOnlySupportEnumFmt, "getValueDescriptionList(Of T)(2)", pEnumType.FullName))
            Throw mError
        End If
        Dim mResults As New List(Of ValueObject(Of T))
        ' Items keep the caller's order and duplicates; an undefined value gets empty text from
        ' getValueDescription(Of T), and a null or empty array gives an empty list.
        If pEMList IsNot Nothing AndAlso pEMList.Length > 0 Then
            For Each mEm In pEMList
                mResults.Add(New ValueObject(Of T)(getValueDescription(Of T)(mEm), mEm))
            Next
        End If
        Return mResults
    End Function

#End Region


    ''' <summary>
    ''' 这个函数只被简单的调用一次, 这个时候把类转换为一个 类 字典
    ''' </summary>
    ''' <param name="pCombox"></param>
    ''' <param name="pAddDefault"></param>
    ''' <remarks></remarks>
    Public Shared Function bindEMList(Of T)(pCombox As ComboBox, Optional pAddDefault As String = "") As SuccessFailResult(Of List(Of ValueObject(Of T)))
        ' A missing ComboBox returns a failure result carrying a resource message instead of
        ' throwing.
        If pCombox Is Nothing Then
            Return SuccessFailResult(Of List(Of ValueObject(Of T))).createFailResult(My.Resources.ShareEnumDefind.rCannotEmptyBindControl)
        End If
        ' Left at the default of T, the enum value zero, which becomes the value of the optional
        ' extra entry.
        Dim mDefaultValue As T
        Dim mEMList As List(Of ValueObject(Of T)) = getValueDescriptionList(Of T)()

        If Not String.IsNullOrEmpty(pAddDefault) Then
            ' The extra entry is appended last; for example three described members plus the text
            ' All give four items.
            mEMList.Add(New ValueObject(Of T)(pAddDefault, mDefaultValue))
        End If
        ' Display and value members are set before DataSource, and their names must match members
        ' of ValueObject.
        pCombox.DisplayMember = "mText"
        pCombox.ValueMember = "mValue"
        pCombox.DataSource = mEMList
        If mEMList IsNot Nothing AndAlso mEMList.Count > 0 Then
            ' Selection lands on the first item normally, or on the appended default entry at
            ' index Count - 1 (3 in the example above); an empty list gets no selection.
            If String.IsNullOrEmpty(pAddDefault) Then
                pCombox.SelectedIndex = 0
            Else
                pCombox.SelectedIndex = mEMList.Count - 1
            End If
        End If
        Return SuccessFailResult(Of List(Of ValueObject(Of T))).createSuccessResult(mEMList)
    End Function

    Public Function Format(format1 As String, arg As Object, formatProvider As IFormatProvider) As String Implements ICustomFormatter.Format
        ' With no format string the argument formats normally, and Nothing gives an empty string.
        If String.IsNullOrEmpty(format1) Then
            If TypeOf arg Is IFormattable Then
                Return DirectCast(arg, IFormattable).ToString(format1, formatProvider)
            ElseIf arg Is Nothing Then
                Return String.Empty
            Else
                Return arg.ToString()
            End If
        Else
            '就是这里进行 枚举的 String
            If arg Is Nothing Then
                Return String.Empty
            ElseIf IsNumeric(arg) Then
                ' The format names the enum type, searched case-insensitively. First "DalnoLix."
                ' plus the format is tried in this assembly, then the calling assembly's name plus
                ' the format. For example, format "X" first tries "DalnoLix.X".
                Dim mType As Type = Assembly.GetExecutingAssembly().GetType("DalnoLix." & format1, False, True)
                If (mType Is Nothing) Then
                    Dim mApp As Assembly = getFormatCallerAssembly()
                    mType = mApp.GetType(mApp.GetName.Name & "." & format1, False, True)
                End If
                ' An unknown type name makes the format string an ordinary format string, e.g. N2
                ' for a number.
                If mType Is Nothing Then
                    If TypeOf arg Is IFormattable Then
                        Return DirectCast(arg, IFormattable).ToString(format1, formatProvider)
                    Else
                        Return arg.ToString()
                    End If
                Else
                    ' Enum.Parse receives the argument as text, so 3 or "3" maps to the member
                    ' with value 3; a number matching no member still parses, and
                    ' getValueDescription then returns an empty string.
                    Return ShareEnumProvider.getValueDescription(CType([Enum].Parse(mType, arg), System.Enum))
                End If
            Else
                ' Non-numeric arguments ignore the format and use their ToString.
                Return arg.ToString()
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the assembly of the first stack frame outside this assembly and the core library.
    ''' </summary>
    Private Shared Function getFormatCallerAssembly() As Assembly
        Dim mSelf As Assembly = Assembly.GetExecutingAssembly()
        Dim mCore As Assembly = GetType(String).Assembly
        ' Frames run from this method outward, so the first frame outside this assembly and the
        ' core library is the nearest external caller.
        Dim mFrames() As StackFrame = New StackTrace().GetFrames()
        If mFrames IsNot Nothing Then
            For Each mFrame As StackFrame In mFrames
                Dim mMethod As MethodBase = mFrame.GetMethod()
                If mMethod IsNot Nothing Then
                    Dim mAsm As Assembly = mMethod.Module.Assembly
                    If mAsm IsNot mSelf AndAlso mAsm IsNot mCore Then
                        Return mAsm
                    End If
                End If
            Next
        End If
        ' When no such frame exists the entry assembly is used, or this assembly when there is no
        ' entry assembly.
        Return If(Assembly.GetEntryAssembly(), mSelf)
    End Function

    Public Function GetFormat(formatType As Type) As Object Implements IFormatProvider.GetFormat
        ' Returning Me only for ICustomFormatter is what makes String.Format route each
        ' placeholder through Format.
        Return If(formatType Is GetType(ICustomFormatter), Me, Nothing)
    End Function

    Public Shared Function getState() As List(Of ValueObject(Of StatusEnum))
        ' Four status entries in fixed order, with text from EnumHelper.getLanguageDescription.
        Return New List(Of ValueObject(Of StatusEnum))() From {
            New ValueObject(Of StatusEnum)(Global.Lorvinix.ShareModule.EnumHelper.getLanguageDescription(StatusEnum.自然, ""), StatusEnum.自然),
            New ValueObject(Of StatusEnum)(Global.Lorvinix.ShareModule.EnumHelper.getLanguageDescription(StatusEnum.无效, ""), StatusEnum.无效),
            New ValueObject(Of StatusEnum)(Global.Lorvinix.ShareModule.EnumHelper.getLanguageDescription(StatusEnum.恒定, ""), StatusEnum.恒定),
            New ValueObject(Of StatusEnum)(Global.Lorvinix.ShareModule.EnumHelper.getLanguageDescription(StatusEnum.滚动, ""), StatusEnum.滚动)
            }
    End Function

    ''' <summary>
    ''' 基础的状态列表，
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getBaseState() As List(Of ValueObject(Of StatusEnum))
        ' Only the first two values of getState, labelled from resource strings instead.
        Return New List(Of ValueObject(Of StatusEnum))() From {
            New ValueObject(Of StatusEnum)(My.Resources.ShareEnumDefind.rsStatusEnum_Natural2, StatusEnum.自然),
            New ValueObject(Of StatusEnum)(My.Resources.ShareEnumDefind.rsStatusEnum_Invalid2, StatusEnum.无效)
            }
    End Function

End Class
