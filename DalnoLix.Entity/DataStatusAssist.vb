' Helpers for DataStatusManage status sets and EMDataStatus flags: getStatusX reads a status set
' off a business object through reflection, getDataStatusDefaultMessage splits a flag combination
' into per-flag text via getSingleStatusDefaultMessage, and the serialize/deserialize pairs
' convert status sets to and from JSON with Json.NET. The class holds no state, so the methods can
' be called in any order.
Imports System.Reflection
Imports Newtonsoft.Json
Imports DalnoLix.ShareModule

Public Class DataStatusAssist

    ''' <summary>
    ''' 获取状态集合
    ''' 从业务类中获取状态集合，业务类必须持有DataStatusManage状态值（属性包括ATStatusXValueAttribute属性标识）
    ''' </summary>
    Public Shared Function getStatusX(ByVal pObject As Object, ByVal pFieldName As String) As DataStatusManage
        ' A missing object or empty property name yields Nothing, as do the later lookup failures,
        ' so callers must check the result.
        If pObject Is Nothing OrElse String.IsNullOrEmpty(pFieldName) Then
            Return Nothing
        End If

        Dim objType As Type = pObject.GetType()
        Dim p_Property As PropertyInfo = objType.GetProperty(pFieldName)
        If p_Property Is Nothing Then
            Return Nothing
        End If
        ' The property acts only as a marker: it must be writable and carry
        ' ATStatusXValueAttribute (inherited declarations count), and the attribute's mStatusXName
        ' names the public field that holds the status set.
        If False = p_Property.CanWrite OrElse p_Property.IsDefined(GetType(ATStatusXValueAttribute), True) = False Then
            Return Nothing
        End If
        Dim attr As ATStatusXValueAttribute = CType(Attribute.GetCustomAttribute(p_Property, GetType(ATStatusXValueAttribute)), ATStatusXValueAttribute)
        '从业务对象中获取持有的状态集合值
        Dim p_Field As FieldInfo = objType.GetField(attr.mStatusXName)
        If p_Field Is Nothing Then
            Return Nothing
        End If

        ' The field value is cast directly, so a field of another type throws InvalidCastException
        ' instead of returning Nothing.
        Return CType(p_Field.GetValue(pObject), DataStatusManage)
    End Function


    ''' <summary>
    ''' 将状态值装换为文本资源值，多个状态使用中英文逗号联结
    ''' </summary>
    Public Shared Function getDataStatusDefaultMessage(ByVal pStatus As EMDataStatus) As String
        Dim p_list As New List(Of String)
        For Each fld As System.Reflection.FieldInfo In GetType(EMDataStatus).GetFields()
            ' GetFields on an enum also returns the instance field that stores the underlying
            ' value; its type is not EMDataStatus, so this check keeps only the named members.
            If fld.FieldType IsNot GetType(EMDataStatus) Then
                Continue For
            End If

            ' The members are static, so the object passed to GetValue is ignored.
            Dim t_singleStatus As EMDataStatus = CType(fld.GetValue(GetType(EMDataStatus)), EMDataStatus)
            ' A member is listed when it shares any bit with pStatus, so a combined value gives
            ' one text per matching member, and a member whose value is zero is never listed.
            If (t_singleStatus And pStatus) > 0 Then
                p_list.Add(getSingleStatusDefaultMessage(t_singleStatus))
            End If
        Next
        ' With no matching member, the result is an empty string.
        Return String.Join(",", p_list.ToArray())
    End Function

    ''' <summary>
    ''' 将单个状态值转换为文本资源值
    ''' </summary>
    Public Shared Function getSingleStatusDefaultMessage(ByVal pSingleStatus As EMDataStatus) As String
        Select Case pSingleStatus
            Case EMDataStatus.UNFLOW
                Return "超范围"
            Case EMDataStatus.DISABLED
                Return "禁用"
            Case EMDataStatus.ABNORMALVALUE
                Return "异常值"
            Case EMDataStatus.MAINTAINED
                Return "锁定值"
            Case EMDataStatus.HH
                Return "高报警"
            Case EMDataStatus.HHH
                Return "高高报"
            Case EMDataStatus.LL
                Return "低报警"
            Case EMDataStatus.LLL
                Return "低低报"
            Case EMDataStatus.MANUAL
                Return "手工值"
            Case EMDataStatus.NULLVALUE
                Return "无值"
            Case EMDataStatus.NORMAL
                Return "正常"
            Case EMDataStatus.OTHER
                Return "其他"
            Case EMDataStatus.TIMEOUT
                Return "超时"
            Case EMDataStatus.MALFUNCTION
                Return "故障"
            Case EMDataStatus.DISCONNECT
                Return "连接中断"
            Case EMDataStatus.MULTISOURCEVALUE
                Return "多源值"
            Case EMDataStatus.ALARM
                Return "报警"
            Case EMDataStatus.ACTION, EMDataStatus.CUSTOM
                Return "动作"
            ' Values without a mapped text, including combined flags, return an empty string.
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' 将状态集合转换为Json字符串
    ''' </summary>
    Public Shared Function serialize(ByVal pStatusEntity As DataStatusManage) As String
        ' Nothing becomes an empty string, which deserialize turns back into a new status set.
        If pStatusEntity Is Nothing Then
            Return String.Empty
        End If
        Return JsonConvert.SerializeObject(pStatusEntity)
    End Function

    Public Shared Function serialize(Of T As {DataStatusManage})(ByVal pStatusEntity As T) As String
        If pStatusEntity Is Nothing Then
            Return String.Empty
        End If
        Return JsonConvert.SerializeObject(pStatusEntity)
    End Function

    ''' <summary>
    ''' 将Json字符串转换为状态集合
    ''' </summary>
    Public Shared Function deserialize(ByVal pContent As String) As DataStatusManage
        ' Empty input uses the constructor taking a string, while malformed JSON falls back to the
        ' parameterless one, so parse errors do not reach the caller.
        If String.IsNullOrEmpty(pContent) Then
            Return New DataStatusManage(String.Empty)
        End If

        Try
            Return JsonConvert.DeserializeObject(Of DataStatusManage)(pContent)
        Catch ex As JsonException
            Return New DataStatusManage()
        Catch ex As System.InvalidOperationException
            Return New DataStatusManage()
        End Try
    End Function

    ''' <summary>
    ''' Unlike the non-generic overload, a parse failure here returns Nothing, while empty input
    ''' still returns a new T.
    ''' </summary>
    Public Shared Function deserialize(Of T As {New, DataStatusManage})(ByVal pContent As String) As T
        If String.IsNullOrEmpty(pContent) Then
            Return New T()
        End If

        Try
            Return JsonConvert.DeserializeObject(Of T)(pContent)
        Catch ex As JsonException
            Return Nothing
        Catch ex As System.InvalidOperationException
            Return Nothing
        End Try
    End Function

End Class
