' Turns EMDataStatus flag values into comma-separated default text and moves DataStatusManage
' objects to and from JSON with Newtonsoft.Json. getDataStatusDefaultMessage walks the enum's
' members by reflection and maps each matching one through getSingleStatusDefaultMessage.
' serialize returns an empty string for Nothing, and deserialize reads an empty string back as a
' new default object rather than Nothing. On malformed JSON the plain deserialize returns a fresh
' object, but the generic one returns Nothing.
Imports Newtonsoft.Json

Public Class DataStatusAssist
    ''' <summary>
    ''' 获取状态默认的名称
    ''' </summary>
    ''' <param name="pStatus"></param>
    ''' <returns>默认的名称:多名称使用半角逗号隔开,以方便成格式化</returns>
    ''' <remarks>包括：报警和动作</remarks>
    Public Shared Function getDataStatusDefaultMessage(pStatus As EMDataStatus) As String
        Dim itemStatus As EMDataStatus
        Dim lResultList As New List(Of String)
        ' An enum type also exposes a public instance field holding its underlying value, so
        ' GetFields returns more than the members.
        Dim enums As System.Reflection.FieldInfo() = GetType(EMDataStatus).GetFields()
        For Each enumitem As System.Reflection.FieldInfo In enums
            ' Keeps only the enum members and skips that underlying-value field.
            If enumitem.FieldType Is GetType(EMDataStatus) Then
                ' The members are static fields, so the object passed to GetValue is ignored.
                itemStatus = CType(enumitem.GetValue(GetType(EMDataStatus)), EMDataStatus)
                ' Bitwise overlap test. For pStatus = ha Or fault, both ha and fault match, plus
                ' any other member whose bits overlap theirs. A member valued 0 never matches, and
                ' a pStatus of 0 gives an empty result.
                If (itemStatus And pStatus) > 0 Then
                    ' A member with no Case below still adds an empty string to the list.
                    lResultList.Add(getSingleStatusDefaultMessage(itemStatus))
                End If
            End If
        Next

        ' Joined with half-width commas and no spaces; when nothing matches, the result is an
        ' empty string.
        Return String.Join(",", lResultList.ToArray)
    End Function
    ''' <summary>
    ''' 对应的枚举项目的描述文本
    ''' </summary>
    ''' <param name="pSingleStatus">单一值类型的枚举</param>
    ''' <returns>提供默认的描述信息</returns>
    ''' <remarks>仅提供单个枚举项的描述，不建议这样调用，建议使用 <see>DataStatusAssist.getDataStatusDefaultMessage(pStatus As EMDataStatus)</see></remarks>
    Public Shared Function getSingleStatusDefaultMessage(pSingleStatus As EMDataStatus) As String
        ' Select Case tests exact equality, so a combined flag value matches none of these cases
        ' unless it equals a single member.
        Select Case pSingleStatus
            Case EMDataStatus.changeOver
                Return "变化超范围"

            Case EMDataStatus.disable
                Return "禁用"

            Case EMDataStatus.exceptionValue
                Return "异常值"

            Case EMDataStatus.fixed
                Return "锁定值"

            Case EMDataStatus.ha
                Return "高报警"

            Case EMDataStatus.hh
                Return "高高报"

            Case EMDataStatus.la
                Return "低报警"

            Case EMDataStatus.ll
                Return "低低报"

            Case EMDataStatus.manualValue
                Return "手工值"

            Case EMDataStatus.noneValue
                Return "无值"

            Case EMDataStatus.normal
                Return "正常"

            Case EMDataStatus.other
                Return "其他"

            Case EMDataStatus.overtime
                Return "超时"

                '动作
            Case EMDataStatus.fault
                Return "故障"

            Case EMDataStatus.disConnect
                Return "连接中断"

            Case EMDataStatus.multiSource
                Return "多源值"

                '下面两个只是单独标示

            Case EMDataStatus.alarm
                Return "报警"

            Case EMDataStatus.action
                Return "动作"

            ' Reached by any value that is not exactly one listed member, including an OR of two
            ' members.
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' 序列化状态对象
    ''' </summary>
    ''' <param name="pStatusEntity"></param>
    ''' <returns>序列化的内容</returns>
    ''' <remarks></remarks>
    Public Shared Function serialize(pStatusEntity As DataStatusManage) As String
        ' Without this check, JsonConvert would write the text null for Nothing.
        If pStatusEntity Is Nothing Then
            Return String.Empty
        End If
        Dim result As String = JsonConvert.SerializeObject(pStatusEntity)

        Return result
    End Function
    ''' <summary>
    ''' 序列化状态对象
    ''' </summary>
    ''' <param name="pStatusEntity"></param>
    ''' <returns>序列化的内容</returns>
    ''' <remarks>泛型要求必须是<c>DataStatusManage</c>的子类</remarks>
    Public Shared Function serialize(Of T As {DataStatusManage})(pStatusEntity As T) As String
        If pStatusEntity Is Nothing Then
            Return String.Empty
        End If
        ' Newtonsoft writes the object's runtime members in both overloads, so the generic form
        ' produces the same JSON as the non-generic one.
        Dim result As String = JsonConvert.SerializeObject(pStatusEntity)

        Return result
    End Function
    ''' <summary>
    ''' 反序列化状态对象
    ''' </summary>
    ''' <param name="pContent"></param>
    ''' <returns>序列化的状态对象</returns>
    ''' <remarks></remarks>
    Public Shared Function deserialize(pContent As String) As DataStatusManage
        ' An empty string or Nothing gives a default object, which also matches what serialize
        ' returns for Nothing.
        If String.IsNullOrEmpty(pContent) Then
            Return New DataStatusManage()
        End If
        '反序列化
        Try
            ' Malformed text (InvalidOperationException or a JsonException) is handled; other
            ' exceptions reach the caller. The JSON literal null yields Nothing.
            Return JsonConvert.DeserializeObject(Of DataStatusManage)(pContent)
        Catch ex As InvalidOperationException
            Return New DataStatusManage()
        Catch ex As JsonException
            Return New DataStatusManage()
        End Try
    End Function
    ''' <summary>
    ''' 反序列化状态对象
    ''' </summary>
    ''' <param name="pContent"></param>
    ''' <returns>序列化的状态对象</returns>
    ''' <remarks>泛型要求必须是<c>DataStatusManage</c>的子类</remarks>
    Public Shared Function deserialize(Of T As {DataStatusManage})(pContent As String) As T
        If String.IsNullOrEmpty(pContent) Then
            ' The constraint does not require New, so a T without a public parameterless
            ' constructor throws here at run time.
            Return Activator.CreateInstance(Of T)()
        End If
        '反序列化
        Try
            Return JsonConvert.DeserializeObject(Of T)(pContent)
        Catch ex As InvalidOperationException
            ' Unlike the non-generic overload, malformed text yields Nothing here, so callers must
            ' check for Nothing.
            Return Nothing
        Catch ex As JsonException
            Return Nothing
        End Try
    End Function
End Class
