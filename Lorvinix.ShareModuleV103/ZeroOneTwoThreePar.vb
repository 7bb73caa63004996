Imports Newtonsoft.Json
''' <summary>
''' 消息处理是否结束
''' </summary>
<Serializable>
<JsonObject(MemberSerialization.OptIn)>
Public Enum EMProcessResult
    ''' <summary>
    ''' These numbers equal handleEnd and handleContinue, so a cast to EMHandleResult keeps the
    ''' meaning.
    ''' </summary>
    resultEnd = 1           '中止
    resultContinue = 2      '继续
End Enum
''' <summary>
''' 消息处理是否成功
''' </summary>
<Serializable>
<JsonObject(MemberSerialization.OptIn)>
Public Enum EMSuccessFail
    ''' <summary>
    ''' Success, fail and do-nothing share the numbers of handleOK, handleFail and handleCancel, so
    ''' the values must stay aligned.
    ''' </summary>
    resultSuccess = 8          '成功
    resultFail = 4             '失败
    resultDoNoting = 16       '仅继续调度
End Enum
''' <summary>
''' 消息处理的ok/cancel/schedule
''' </summary>
<Serializable>
<JsonObject(MemberSerialization.OptIn)>
Public Enum EMOKCancel              'success：ok/schedule：cancel 
    ''' <summary>
    ''' OK, cancel and later match handleOK, handleCancel and handleContinue numerically. Changing a
    ''' value breaks casts between these enums.
    ''' </summary>
    resultOK = 8          '成功
    resultCancel = 16     '失败
    resultLater = 2       '仅继续调度
End Enum

''' <summary>
''' 综合了OK/Fail/Cancel/End/Continue等多种含义的返回值
''' </summary>
Public Enum EMHandleResult  'ok+end:end
    ''' <summary>
    ''' Each value is a distinct power of two, so the other result enums can map onto it by number.
    ''' </summary>
    handleEnd = 1           'ok+continue
    handleContinue = 2      'fail
    handleFail = 4          'ok
    handleOK = 8            'cancel
    handleCancel = 16       'cancel2=schedule2  ok2=cancel2
End Enum

''' <summary>
''' 只有一个参数的泛型类
''' </summary>
<Serializable>
<JsonObject(MemberSerialization.OptIn)>
Public Class OneParameter(Of T)
    ''' <summary>
    ''' With opt-in serialization, only members marked JsonProperty are written.
    ''' </summary>
    <JsonProperty> Public mValue As T

    ''' <summary>
    ''' Json.NET can use this parameterless constructor when deserializing.
    ''' </summary>
    Sub New()

    End Sub
    Sub New(pValue As T)
        mValue = pValue
    End Sub
End Class
''' <summary>
''' 只包含一个事件参数的泛型类
''' </summary>
Public Class TEventArg(Of T)
    Inherits EventArgs
    Public mArg As T
    Public Sub New(pArg As T)
        mArg = pArg
    End Sub
End Class
''' <summary>
''' 具有两个参数的泛型类
''' </summary>
<Serializable>
<JsonObject(MemberSerialization.OptIn)>
Public Class TwoParameter(Of T1, T2)
    <JsonProperty> Public mValue1 As T1
    <JsonProperty> Public mValue2 As T2
    ''' <summary>
    ''' Both fields keep their defaults until set.
    ''' </summary>
    Sub New()

    End Sub
    Sub New(pValue1 As T1, pValue2 As T2)
        mValue1 = pValue1
        mValue2 = pValue2
    End Sub
End Class
