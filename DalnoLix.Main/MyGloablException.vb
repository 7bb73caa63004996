' Application-wide handlers for unhandled exceptions, one for UI-thread exceptions and one for the
' app domain. Both log when the debug log is available, ignore CancelException, and go through
' restartWhenException. That method sets the restart and quick-end flags and then asks the
' application to exit. The UI handler asks the user first; the domain handler restarts without
' asking.
Imports Lorvinix.ShareModule
Imports DalnoLix.ShareModule
Imports DalnoLix.Entity
Imports System.Data.SqlClient

Public Module MyGloablException
    ''' <summary>
    ''' 将用于所有窗体的异常， 窗体未Try的异常
    ''' </summary>
    Public Sub MyApplicationUI_UnhandledException(sender As Object, e As System.Threading.ThreadExceptionEventArgs)
        ' Logging is skipped when the hub or its log is not yet created, for example when startup
        ' fails early.
        If (Not (MyHub.mBase Is Nothing)) AndAlso (Not (MyHub.mBase.mDebugLog Is Nothing)) Then
            MyHub.mBase.mDebugLog.writerError(sender, e.Exception, My.Resources.rGlobalException)
        End If
        If TypeOf e.Exception Is CancelException Then
            Return
        End If

        If MsgBox(My.Resources.rAppHaveProblem & vbCrLf _
                      & e.Exception.Message & vbCrLf _
                      & My.Resources.rConfirmRestartProgram, MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.Yes Then
            restartWhenException("")
        End If
    End Sub
    ''' <summary>
    ''' 将用于所有线程的异常， 线程未Try的异常
    ''' </summary>
    Public Sub MyDomainUnhandledExceptionHandler(sender As Object, e As System.UnhandledExceptionEventArgs)
        Dim lException = TryCast(e.ExceptionObject, Exception)
        ' ExceptionObject may not be an Exception, in which case nothing is logged and the restart
        ' still happens.
        If (Not (lException Is Nothing)) AndAlso (Not (MyHub.mBase Is Nothing)) AndAlso (Not (MyHub.mBase.mDebugLog Is Nothing)) Then
            MyHub.mBase.mDebugLog.writerError(sender, lException, My.Resources.rThreadGlobalException)
        End If
        If (Not (lException Is Nothing)) AndAlso TypeOf lException Is CancelException Then
            Return
        End If
        restartWhenException("")
    End Sub
    ''' <summary>
    ''' The flags are set before exiting so shutdown code can read them. Exit is called directly
    ''' when this thread runs a message loop; otherwise it is invoked on the first open form's
    ''' thread.
    ''' </summary>
    Private Sub restartWhenException(sArguments As String)
        If Not (MyHub.mBase Is Nothing) Then
            MyHub.mBase.mRestartFlag = True
            MyHub.mBase.mQuickEnd = True
        End If
        If System.Windows.Forms.Application.MessageLoop Then
            System.Windows.Forms.Application.Exit()
        ElseIf System.Windows.Forms.Application.OpenForms.Count > 0 Then
            System.Windows.Forms.Application.OpenForms(0).Invoke(New Action(AddressOf System.Windows.Forms.Application.Exit))
        Else
            System.Windows.Forms.Application.Exit()
        End If
    End Sub
End Module
