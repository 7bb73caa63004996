' Abstract base that fixes the result code to EMHandleResult while leaving the status and value
' generic. Most constructors forward to the matching FunctionResultBase overload, so they set
' mTime there.
Imports Newtonsoft.Json

Namespace Lorvinix.ShareModule

''' <summary>
''' 具有 两个 属性 的  返回值  便于 返回多个值
''' </summary>
''' <typeparam name="TStatus"></typeparam>
''' <typeparam name="TValue"></typeparam>
<Serializable, JsonObject(MemberSerialization.OptIn)>
Public MustInherit Class HandleStatusResult(Of TStatus, TValue)
    Inherits FunctionResultBase(Of EMHandleResult, TStatus, TValue)

#Region "构造"

    Public Sub New()

    End Sub
    Public Sub New(pResult As EMHandleResult)
        ' This overload runs the parameterless base constructor, which sets mTime, and then
        ' assigns mResult itself.
        Me.mResult = pResult
    End Sub
    Public Sub New(pResult As EMHandleResult, pValue As TValue)
        MyBase.New(pResult, pValue)
    End Sub
    Public Sub New(pResult As EMHandleResult, pInfo As String)
        MyBase.New(pResult, pInfo)
    End Sub
    Public Sub New(pResult As EMHandleResult, pStatus As TStatus)
        MyBase.New(pResult, pStatus)
    End Sub
#End Region

End Class
End Namespace
