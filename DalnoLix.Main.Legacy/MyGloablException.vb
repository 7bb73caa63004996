' Handles exceptions that reach the top of the application. Both handlers log through
' mBase.mDebugLog when it exists and ignore CancelException. A UI-thread exception asks the user
' whether to restart. An unhandled domain exception goes straight to restartWhenException, which
' sets the restart and quick-end flags on mBase and then exits the Windows Forms application.
Imports DalnoLix.Entity

Public Module MyGloablException

    ''' <summary>
    ''' UI-thread exception handler. The error is logged before the CancelException check, so
    ''' cancellations are still recorded but produce no prompt.
    ''' </summary>
    Public Sub MyApplicationUI_UnhandledException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        If (mBase IsNot Nothing AndAlso mBase.mDebugLog IsNot Nothing) Then
            mBase.mDebugLog.writerError(sender, e.Exception, "全局错误")
        End If
        If (TypeOf e.Exception Is CancelException) Then Exit Sub
        If (MsgBox("应用程序遇到问题" & vbCrLf & e.Exception.Message & vbCrLf & "建议重启程序?" _
                   , MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.Yes) Then
            Call restartWhenException("")
        End If
    End Sub

    ''' <summary>
    ''' Last-chance handler for exceptions on any thread. When ExceptionObject is not an Exception,
    ''' only the trace line is written and the restart still follows.
    ''' </summary>
    Public Sub MyDomainUnhandledExceptionHandler(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)
        If (mBase IsNot Nothing AndAlso mBase.mDebugLog IsNot Nothing) Then
            mBase.mDebugLog.writerTrace("线程全局错误", "调试全局异常")
        End If
        Dim lException As Exception = TryCast(e.ExceptionObject, Exception)
        If (lException IsNot Nothing AndAlso mBase IsNot Nothing AndAlso mBase.mDebugLog IsNot Nothing) Then
            mBase.mDebugLog.writerError(sender, lException, "线程全局错误")
        End If
        If (lException IsNot Nothing AndAlso TypeOf lException Is CancelException) Then Exit Sub
        restartWhenException("")
    End Sub

    Private Sub restartWhenException(ByVal sArguments As String)
        ' The flags are set only when mBase exists, but the exit happens either way.
        If mBase IsNot Nothing Then
            mBase.mRestartFlag = True
            mBase.mQuickEnd = True
        End If
        System.Windows.Forms.Application.Exit()
    End Sub

End Module

''' <summary>
''' Exception type that carries a message and, optionally, an inner exception.
''' </summary>
Public Class MAXStartException : Inherits Exception
    Public Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub

    Public Sub New(ByVal pMessage As String, ByVal pInnerException As Exception)
        MyBase.New(pMessage, pInnerException)
    End Sub

End Class
