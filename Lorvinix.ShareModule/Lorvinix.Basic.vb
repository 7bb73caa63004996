' Two EventArgs classes that carry a SuccessFailResult to event handlers: one for results with a
' typed value and one for plain results.
Namespace Lorvinix.ShareModule
''' <summary>
''' 事件 参数 类
''' </summary>
''' <typeparam name="TValue"></typeparam>
Public Class SuccessFailResultEventArgs(Of TValue)
    Inherits EventArgs

    Public mSuccessFailResult As SuccessFailResult(Of TValue)
    ''' <summary>
    ''' The sender argument is accepted but not stored; only the result is kept.
    ''' </summary>
    Public Sub New(sender As Object, pSuccessFailResult As SuccessFailResult(Of TValue))
        mSuccessFailResult = pSuccessFailResult
    End Sub
End Class

''' <summary>
''' 事件 参数 类
''' </summary>
Public Class SuccessFailResultEventArgs
    Inherits EventArgs

    Public mSuccessFailResult As SuccessFailResult
    Public Sub New(pSuccessFailResult As SuccessFailResult)
        mSuccessFailResult = pSuccessFailResult

    End Sub
End Class

End Namespace
