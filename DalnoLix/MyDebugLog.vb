' Appends one formatted line per call to a daily file. All public writers funnel into write, which
' builds "time [kind] source: text" and appends it under a lock. describe turns exceptions into
' text, getSenderName turns senders into a source name, and the often-error methods ask isOftenDue
' first, so a recurring key writes at most once per mOftenErrorInterval. The log folder and the
' throttle interval are public and may be changed between writes.
Imports System.IO
Imports System.Text

''' <summary>
''' The program's debug log: errors, traces and debug lines written to a text file a day in the
''' Log folder beside the program (Log\yyyyMMdd.log). Writes never throw; a line that cannot be
''' written is dropped.
''' </summary>
Public Class MyDebugLog
    Implements IDebugLog, IDisposable

    ''' <summary>
    ''' Relative to the program's base directory, so the location does not depend on the current
    ''' working directory.
    ''' </summary>
    Private _LogFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Log")
    Private ReadOnly _Lock As New Object
    ''' <summary>
    ''' An often error is written once, then again only after mOftenErrorInterval has passed
    ''' since its key was last written.
    ''' </summary>
    Private ReadOnly _OftenErrorTime As New Dictionary(Of String, Date)
    ''' <summary>
    ''' Read on each check, so a change also applies to keys already recorded.
    ''' </summary>
    Public mOftenErrorInterval As TimeSpan = TimeSpan.FromMinutes(10)
    ''' <summary>
    ''' Set by a module while it waits for the reply to a write request.
    ''' </summary>
    Public mRequestWrite As Boolean

    Public Property mLogFolder As String
        Get
            Return _LogFolder
        End Get
        Set(value As String)
            _LogFolder = value
        End Set
    End Property

    ''' <summary>
    ''' Recomputed on every access, so writes switch to a new file after midnight without a restart.
    ''' </summary>
    Public ReadOnly Property mLogFile As String
        Get
            Return Path.Combine(_LogFolder, Date.Now.ToString("yyyyMMdd") & ".log")
        End Get
    End Property

    ''' <summary>
    ''' A null sender gives an empty source, which write then leaves out together with its colon. A
    ''' string is used as the source itself; any other object gives its type's full name, not its
    ''' value.
    ''' </summary>
    Private Shared Function getSenderName(sender As Object) As String
        If sender Is Nothing Then Return String.Empty
        If TypeOf sender Is String Then Return CStr(sender)
        Return sender.GetType.FullName
    End Function

    Private Sub write(pKind As String, pSource As String, pText As String)
        Dim lLine As New StringBuilder
        ' The timestamp is taken here and the file name later, from a second clock read, so a line
        ' stamped 23:59:59.999 can land in the next day's file.
        lLine.Append(Date.Now.ToString("yyyy-MM-dd HH:mm:ss.fff")).Append(" [").Append(pKind).Append("] ")
        If Not String.IsNullOrEmpty(pSource) Then lLine.Append(pSource).Append(": ")
        lLine.Append(pText)
        Try
            ' The lock serializes appends from this instance, so lines from different threads do
            ' not interleave. CreateDirectory does nothing when the folder exists, so the folder
            ' may be deleted or mLogFolder changed while the program runs.
            SyncLock _Lock
                Directory.CreateDirectory(_LogFolder)
                File.AppendAllText(mLogFile, lLine.ToString & Environment.NewLine, Encoding.UTF8)
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Exception.ToString includes the type, message, inner exceptions and stack trace; the source
    ''' data follows after " | ". When both are null the text is empty.
    ''' </summary>
    Private Shared Function describe(pExp As Exception, pSourceData As Object) As String
        Dim lText As String = If(pExp Is Nothing, String.Empty, pExp.ToString)
        If pSourceData IsNot Nothing Then lText &= " | " & Convert.ToString(pSourceData)
        Return lText
    End Function

    ''' <summary>
    ''' The check and the record happen under one lock, so two threads reporting the same key at
    ''' once get only one True. The time is refreshed only when due: with 10 minutes and errors at
    ''' 0, 4, 9 and 11 minutes, lines are written at 0 and 11.
    ''' </summary>
    Private Function isOftenDue(pKey As String) As Boolean
        SyncLock _OftenErrorTime
            Dim lLast As Date
            If _OftenErrorTime.TryGetValue(pKey, lLast) AndAlso Date.Now - lLast < mOftenErrorInterval Then Return False
            _OftenErrorTime(pKey) = Date.Now
            Return True
        End SyncLock
    End Function

    Public Sub writerSimpleError(pErrorInfo As String) Implements IDebugLog.writerSimpleError
        write("Error", String.Empty, pErrorInfo)
    End Sub

    Public Sub writerError(pErrorInfo As String)
        writerSimpleError(pErrorInfo)
    End Sub

    Public Sub writerErrorUseAppErrorCode(pErrorCode As String, pExp As Exception) Implements IDebugLog.writerErrorUseAppErrorCode
        writerErrorUseAppErrorCode(pErrorCode, pExp, Nothing)
    End Sub

    Public Sub writerErrorUseAppErrorCode(pErrorCode As String, pExp As Exception, _sourceData As Object) Implements IDebugLog.writerErrorUseAppErrorCode
        write("Error", pErrorCode, describe(pExp, _sourceData))
    End Sub

    Public Sub writerErrorUseDBErrorCode(pErrorCode As String, pExp As Exception) Implements IDebugLog.writerErrorUseDBErrorCode
        writerErrorUseDBErrorCode(pErrorCode, pExp, Nothing)
    End Sub

    ''' <summary>
    ''' Same as the app-code form but tagged DBError, so database failures can be told apart in the
    ''' file.
    ''' </summary>
    Public Sub writerErrorUseDBErrorCode(pErrorCode As String, pExp As Exception, _sourceData As Object) Implements IDebugLog.writerErrorUseDBErrorCode
        write("DBError", pErrorCode, describe(pExp, _sourceData))
    End Sub

    Public Sub writerError(sender As Object, exp As Exception) Implements IDebugLog.writerError
        writerError(sender, exp, Nothing)
    End Sub

    Public Sub writerError(sender As Object, exp As Exception, _sourceData As Object) Implements IDebugLog.writerError
        write("Error", getSenderName(sender), describe(exp, _sourceData))
    End Sub

    Public Sub writerError(sender As Object, exp As Exception, _sourceData As Object, pAdditionalData As Object)
        ' The additional data is appended after the source data, each behind its own " | ".
        write("Error", getSenderName(sender), describe(exp, _sourceData) & If(pAdditionalData Is Nothing, "", " | " & Convert.ToString(pAdditionalData)))
    End Sub

    Public Sub writerError(sender As Object, pErrorInfo As String, pSourceData As Object) Implements IDebugLog.writerError
        ' Takes text instead of an exception, so no stack trace is written.
        write("Error", getSenderName(sender), pErrorInfo & If(pSourceData Is Nothing, "", " | " & Convert.ToString(pSourceData)))
    End Sub

    Public Sub writerDebugError(sender As Object, exp As Exception, _sourceData As Object) Implements IDebugLog.writerDebugError
        write("DebugError", getSenderName(sender), describe(exp, _sourceData))
    End Sub

    ''' <summary>
    ''' Writes the error and shows its message to the user, titled pShowTitle (or the program's title).
    ''' </summary>
    Public Sub writerAlsoShowError(sender As Object, exp As Exception, _sourceData As Object, Optional pShowTitle As String = "") Implements IDebugLog.writerAlsoShowError
        ' The log line is written before the modal box, so it is kept even if the box is never
        ' closed. The box shows only exp.Message, or the source data as text when exp is null.
        writerError(sender, exp, _sourceData)
        Dim lTitle As String = If(String.IsNullOrEmpty(pShowTitle), MyHub.mBase.appTitle, pShowTitle)
        MsgBox(If(exp Is Nothing, Convert.ToString(_sourceData), exp.Message), MsgBoxStyle.Exclamation, lTitle)
    End Sub

    Public Sub writerTrace(pMessage As String, pClass As String) Implements IDebugLog.writerTrace
        write("Trace", pClass, pMessage)
    End Sub

    Public Sub writerLongTrace(pMessage As String, pClass As String) Implements IDebugLog.writerLongTrace
        ' Written exactly like writerTrace, with the same Trace tag.
        write("Trace", pClass, pMessage)
    End Sub

    Public Sub writerDebug(_debugMessage As String) Implements IDebugLog.writerDebug
        write("Debug", String.Empty, _debugMessage)
    End Sub

    Public Sub writerDebug(_debugMessage As String, pClass As String) Implements IDebugLog.writerDebug
        write("Debug", pClass, _debugMessage)
    End Sub

    Public Sub writeDebug(sender As Object, pFunctionName As String, pInfo As String)
        ' A null sender gives ".FunctionName" as the source.
        write("Debug", getSenderName(sender) & "." & pFunctionName, pInfo)
    End Sub

    Public Sub writeOftenError(sender As Object, exp As Exception, _sourceData As Object, pOftenErrorKey As String) Implements IDebugLog.writeOftenError
        ' A suppressed call writes nothing, not even a count. All three often-error methods share
        ' one key dictionary.
        If isOftenDue(pOftenErrorKey) Then writerError(sender, exp, _sourceData)
    End Sub

    Public Sub writeOftenError(pErrorInfo As String, pOftenErrorKey As String) Implements IDebugLog.writeOftenError
        ' The key also serves as the line's source.
        If isOftenDue(pOftenErrorKey) Then write("Error", pOftenErrorKey, pErrorInfo)
    End Sub

    Public Sub writeOftenErrorWithErrCode(pErrorCode As String, exp As Exception, _sourceData As Object, pOftenErrorKey As String) Implements IDebugLog.writeOftenErrorWithErrCode
        If isOftenDue(pOftenErrorKey) Then writerErrorUseAppErrorCode(pErrorCode, exp, _sourceData)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only resets the throttle, so every key is due again. The folder setting stays, and
        ' writes keep working after Dispose.
        SyncLock _OftenErrorTime
            _OftenErrorTime.Clear()
        End SyncLock
    End Sub
End Class
