' Helpers around DataStatusManage and EMDataStatus. getStatusX follows an ATStatusXValueAttribute
' on a writable property to a public field of the same object and returns that field's value.
' getDataStatusDefaultMessage splits a flag value into the single EMDataStatus members it touches
' and joins their language descriptions with commas. The serialize and deserialize pairs convert a
' DataStatusManage, or a subclass, to JSON and back. Null input becomes an empty string, and empty
' content becomes a fresh instance.
Imports System.Reflection
Imports Newtonsoft.Json
Imports DalnoLix.Contracts.Base
''' <summary>
''' DataStatusX帮助类
''' </summary>
''' <remarks></remarks>
Public Class DataStatusAssist

#Region "获取NumbericItem"
    ''' <summary>
    ''' 获取对象的StatusX数据
    ''' </summary>
    ''' <param name="pObject"></param>
    ''' <param name="pFieldName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getStatusX(pObject As Object, pFieldName As String) As DataStatusManage
        If pObject Is Nothing OrElse String.IsNullOrEmpty(pFieldName) Then Return Nothing

        Dim mType As Type = pObject.GetType()
        Dim mProperty As PropertyInfo = mType.GetProperty(pFieldName)
        If mProperty Is Nothing Then Return Nothing
        ' IsDefined searches inherited attributes too; a property without a setter returns Nothing
        ' even when it carries the attribute.
        If mProperty.CanWrite = False OrElse mProperty.IsDefined(GetType(ATStatusXValueAttribute), True) = False Then
            Return Nothing
        End If
        Dim mAttribute As ATStatusXValueAttribute = Attribute.GetCustomAttribute(mProperty, GetType(ATStatusXValueAttribute))
        ' GetField with no binding flags finds only public fields, and the Object value is
        ' returned through an implicit conversion to DataStatusManage.
        Dim mFiled As FieldInfo = mType.GetField(mAttribute.mStatusXName)
        If mFiled Is Nothing Then Return Nothing
        Return mFiled.GetValue(pObject)
    End Function
#End Region
#Region "获取默认状态消息"
    ''' <summary>
    ''' 获取默认的状态消息，以","为分隔符
    ''' </summary>
    ''' <param name="pStatus"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getDataStatusDefaultMessage(pStatus As EMDataStatus) As String
        Dim mList = New List(Of String)
        For Each mField As FieldInfo In GetType(EMDataStatus).GetFields()
            ' GetFields also returns the enum's public instance field holding the underlying
            ' value, and that field is skipped here because its type is not EMDataStatus.
            If mField.FieldType IsNot GetType(EMDataStatus) Then Continue For
            ' Enum members are static fields, so the argument passed to GetValue is ignored.
            Dim mStat As EMDataStatus = mField.GetValue(GetType(EMDataStatus))
            ' A member is listed when it shares any bit with pStatus, so a zero-valued member
            ' never appears. For example, pStatus = 5 lists the members valued 1 and 4, in
            ' declaration order.
            If (mStat And pStatus) > 0 Then
                mList.Add(getSingleStatusDefaultMessage(mStat))
            End If
        Next
        Return String.Join(",", mList.ToArray)
    End Function
    Public Shared Function getSingleStatusDefaultMessage(pSingleStatus As EMDataStatus) As String
        Return Lorvinix.ShareModule.EnumHelper.getLanguageDescription(pSingleStatus)
    End Function

#End Region
#Region "序列化和反序列化"
    Public Shared Function serialize(pStatusEntity As DataStatusManage) As String
        If pStatusEntity Is Nothing Then Return String.Empty
        Return JsonConvert.SerializeObject(pStatusEntity)
    End Function

    Public Shared Function serialize(Of T As DataStatusManage)(pStatusEntity As T) As String
        If pStatusEntity Is Nothing Then Return String.Empty
        Return JsonConvert.SerializeObject(pStatusEntity)
    End Function

    Public Overloads Shared Function deserialize(pContent As String) As DataStatusManage
        ' Empty content yields a DataStatusManage built with an empty string, while malformed JSON
        ' below yields one built with the parameterless constructor; exceptions of any other type
        ' propagate.
        If String.IsNullOrEmpty(pContent) Then Return New DataStatusManage(String.Empty)
        Try
            Return JsonConvert.DeserializeObject(Of DataStatusManage)(pContent)
        Catch mEx As InvalidOperationException
            Return New DataStatusManage()
        Catch mEx As JsonException
            Return New DataStatusManage()
        End Try
    End Function
    Public Overloads Shared Function deserialize(Of T As {DataStatusManage, New})(pContent As String) As T
        ' Unlike the non-generic overload, malformed JSON returns Nothing here instead of an
        ' instance, so callers must check the result.
        If String.IsNullOrEmpty(pContent) Then Return New T()
        Try
            Return JsonConvert.DeserializeObject(Of T)(pContent)
        Catch mEx As InvalidOperationException
            Return Nothing
        Catch mEx As JsonException
            Return Nothing
        End Try
    End Function

#End Region
End Class
