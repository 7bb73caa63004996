' Carries a success, fail or do-nothing outcome with text, an optional exception and, in the
' generic class, a typed value, built on InfoResultBase. Each class keeps shared blank instances
' per outcome, rebuilt when a caller has left text in them, and create functions for results that
' need text, a value or an exception. The conversion methods map the outcome onto YesNoResult,
' OKCancelResult, HandleResult or ProcessResult. In the three mapping conversions, success and
' fail become the first two states of the target, and any other value, such as resultDoNothing,
' becomes the third. Text is stored through mInfo in the inherited mStatus member.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Newtonsoft.Json

<Serializable()> <JsonObject(MemberSerialization.OptIn)> _
Public Class SuccessFailResult(Of TValue)
    Inherits InfoResultBase(Of EMSuccessFail, TValue)

    ''' <summary>
    ''' These are created with empty text, so the refresh check in the matching property finds them
    ''' blank.
    ''' </summary>
    Private Shared _SuccessResult As New SuccessFailResult(Of TValue)(EMSuccessFail.resultSuccess, String.Empty)
    Private Shared _FailResult As New SuccessFailResult(Of TValue)(EMSuccessFail.resultFail, String.Empty)
    Private Shared _DoNothingResult As New SuccessFailResult(Of TValue)(EMSuccessFail.resultDoNothing, String.Empty)

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal pResult As EMSuccessFail)
        MyBase.New(pResult)
    End Sub
    Public Sub New(ByVal pResult As EMSuccessFail, ByVal pInfo As String)
        MyBase.New(pResult, pInfo)
    End Sub
    Public Sub New(ByVal pResult As EMSuccessFail, ByVal pValue As TValue)
        MyBase.New(pResult, pValue)
    End Sub
    ''' <summary>
    ''' The base receives only the outcome and text, so the value is assigned afterwards.
    ''' </summary>
    Public Sub New(ByVal pResult As EMSuccessFail, ByVal pInfo As String, ByVal pValue As TValue)
        MyBase.New(pResult, pInfo)
        Me.mValue = pValue
    End Sub
    Public Function getSelf() As SuccessFailResult(Of TValue)
        Return Me
    End Function

    ''' <summary>
    ''' Overloads hides the base member of the same name; reads and writes go to the inherited
    ''' mStatus.
    ''' </summary>
    Public Overloads Property mInfo As String
        Get
            Return Me.mStatus
        End Get
        Set(ByVal value As String)
            Me.mStatus = value
        End Set
    End Property

    Public Overloads Shared ReadOnly Property mSuccessResult As SuccessFailResult(Of TValue)
        Get
            ' If a caller wrote text into the shared success instance, a new blank one replaces it
            ' before it is handed out; changes to the outcome or value are not detected.
            If String.IsNullOrEmpty(_SuccessResult.mInfo) = False Then
                _SuccessResult = New SuccessFailResult(Of TValue)(EMSuccessFail.resultSuccess, String.Empty)
            End If
            Return _SuccessResult
        End Get
    End Property
    Public Overloads Shared ReadOnly Property mFailResult As SuccessFailResult(Of TValue)
        Get
            If String.IsNullOrEmpty(_FailResult.mInfo) = False Then
                _FailResult = New SuccessFailResult(Of TValue)(EMSuccessFail.resultFail, String.Empty)
            End If
            Return _FailResult
        End Get
    End Property
    Public Shared ReadOnly Property mDoNothingResult As SuccessFailResult(Of TValue)
        Get
            If String.IsNullOrEmpty(_DoNothingResult.mInfo) = False Then
                _DoNothingResult = New SuccessFailResult(Of TValue)(EMSuccessFail.resultDoNothing, String.Empty)
            End If
            Return _DoNothingResult
        End Get
    End Property

    Public Overloads Shared Function createDoNothingResult(ByVal pInfo As String) As SuccessFailResult(Of TValue)
        Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultDoNothing, pInfo)
    End Function
    Public Overloads Shared Function createFailResult(ByVal pInfo As String) As SuccessFailResult(Of TValue)
        Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultFail, pInfo)
    End Function
    ''' <summary>
    ''' A Nothing exception returns the shared fail instance rather than a new object, so writing
    ''' text to it makes the next mFailResult read rebuild the cache.
    ''' </summary>
    Public Overloads Shared Function createFailResult(ByVal pException As Exception) As SuccessFailResult(Of TValue)
        If pException IsNot Nothing Then
            Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultFail, pException.Message) With {.mException = pException}
        Else
            Return mFailResult
        End If
    End Function
    Public Shared Function createSuccessResult(ByVal pValue As TValue) As SuccessFailResult(Of TValue)
        Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultSuccess, pValue)
    End Function

    Public Function toSuccessFailResult() As SuccessFailResult
        Return New SuccessFailResult(Me.mResult, Me.mInfo)
    End Function
    Public Function toSuccessFailResult(Of TValue2)(ByVal pValue As TValue2) As SuccessFailResult(Of TValue2)
        Return New SuccessFailResult(Of TValue2)(Me.mResult, Me.mInfo, pValue)
    End Function
    ''' <summary>
    ''' Success becomes Yes, fail becomes No, and resultDoNothing or any other value becomes
    ''' Unknown; the value and exception are not copied.
    ''' </summary>
    Public Function toYesNoResult() As YesNoResult
        Dim lRes = New YesNoResult

        Select Case Me.mResult
            Case EMSuccessFail.resultSuccess
                lRes.mResult = EMYesNo.resultYes
            Case EMSuccessFail.resultFail
                lRes.mResult = EMYesNo.resultNo
            Case Else
                lRes.mResult = EMYesNo.resultUnknown
        End Select
        lRes.mInfo = Me.mInfo
        Return lRes.getSelf
    End Function
    ''' <summary>
    ''' Uses the same mapping as toYesNoResult but keeps the typed value.
    ''' </summary>
    Public Function toYesNoResultWithValue() As YesNoResult(Of TValue)
        Dim lRes = New YesNoResult(Of TValue)

        Select Case Me.mResult
            Case EMSuccessFail.resultSuccess
                lRes.mResult = EMYesNo.resultYes
            Case EMSuccessFail.resultFail
                lRes.mResult = EMYesNo.resultNo
            Case Else
                lRes.mResult = EMYesNo.resultUnknown
        End Select
        lRes.mInfo = Me.mInfo
        lRes.mValue = Me.mValue
        Return lRes.getSelf
    End Function
    ''' <summary>
    ''' Any outcome other than success or fail, such as resultDoNothing, maps to Later; only the
    ''' text is copied.
    ''' </summary>
    Public Function toOKCancelResult() As OKCancelResult
        Dim lRes = New OKCancelResult
        Select Case Me.mResult
            Case EMSuccessFail.resultSuccess
                lRes.mResult = EMOKCancel.resultOK
            Case EMSuccessFail.resultFail
                lRes.mResult = EMOKCancel.resultCancel
            Case Else
                lRes.mResult = EMOKCancel.resultLater
        End Select
        lRes.mInfo = Me.mInfo
        Return lRes.getSelf
    End Function
    ''' <summary>
    ''' Uses the same mapping as toOKCancelResult, with the value copied as well.
    ''' </summary>
    Public Function toOKCancelResultWithValue() As OKCancelResult(Of TValue)
        Dim lRes = New OKCancelResult(Of TValue)
        Select Case Me.mResult
            Case EMSuccessFail.resultSuccess
                lRes.mResult = EMOKCancel.resultOK
            Case EMSuccessFail.resultFail
                lRes.mResult = EMOKCancel.resultCancel
            Case Else
                lRes.mResult = EMOKCancel.resultLater
        End Select
        lRes.mInfo = Me.mInfo
        lRes.mValue = Me.mValue
        Return DirectCast(lRes.getSelf, OKCancelResult(Of TValue))
    End Function
    ''' <summary>
    ''' The success/fail outcome becomes the status of an ended process; no value is carried.
    ''' </summary>
    Public Function toProcessEndResult() As ProcessResult
        Return ProcessResult.createEndResult(Me.mResult, Me.mInfo)
    End Function
    Public Function toProcessContinueResult() As ProcessResult
        Return ProcessResult.createContinueResult(Me.mResult, Me.mInfo)
    End Function
    ''' <summary>
    ''' Keeps status, value and text in a process result marked as ended;
    ''' toProcessContinueValueResult does the same with resultContinue.
    ''' </summary>
    Public Function toProcessEndValueResult() As ProcessResult(Of TValue)
        Return New ProcessResult(Of TValue)(EMProcessResult.resultEnd, Me.mResult, Me.mValue, Me.mInfo)
    End Function
    Public Function toProcessContinueValueResult() As ProcessResult(Of TValue)
        Return New ProcessResult(Of TValue)(EMProcessResult.resultContinue, Me.mResult, Me.mValue, Me.mInfo)
    End Function
End Class

''' <summary>
''' Non-generic form without a value; it inherits the one-parameter InfoResultBase and repeats the
''' cached instances, factories and conversions.
''' </summary>
<Serializable()> <JsonObject(MemberSerialization.OptIn)> _
Public Class SuccessFailResult
    Inherits InfoResultBase(Of EMSuccessFail)

    Private Shared _SuccessResult As New SuccessFailResult(EMSuccessFail.resultSuccess, String.Empty)
    Private Shared _FailResult As New SuccessFailResult(EMSuccessFail.resultFail, String.Empty)
    Private Shared _DoNothingResult As New SuccessFailResult(EMSuccessFail.resultDoNothing, String.Empty)

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal pResult As EMSuccessFail)
        MyBase.New(pResult)
    End Sub
    Public Sub New(ByVal pResult As EMSuccessFail, ByVal pInfo As String)
        MyBase.New(pResult, pInfo)
    End Sub
    ''' <summary>
    ''' As in the generic class, the text lives in the inherited mStatus member.
    ''' </summary>
    Public Property mInfo As String
        Get
            Return Me.mStatus
        End Get
        Set(ByVal value As String)
            Me.mStatus = value
        End Set
    End Property
    Public Function getSelf() As SuccessFailResult
        Return Me
    End Function

    Public Shared ReadOnly Property mSuccessResult As SuccessFailResult
        Get
            If String.IsNullOrEmpty(_SuccessResult.mInfo) = False Then
                _SuccessResult = New SuccessFailResult(EMSuccessFail.resultSuccess, String.Empty)
            End If
            Return _SuccessResult
        End Get
    End Property

    Public Shared ReadOnly Property mFailResult As SuccessFailResult
        Get
            If String.IsNullOrEmpty(_FailResult.mInfo) = False Then
                _FailResult = New SuccessFailResult(EMSuccessFail.resultFail, String.Empty)
            End If
            Return _FailResult
        End Get
    End Property

    Public Shared ReadOnly Property mDoNothingResult As SuccessFailResult
        Get
            If String.IsNullOrEmpty(_DoNothingResult.mInfo) = False Then
                _DoNothingResult = New SuccessFailResult(EMSuccessFail.resultDoNothing, String.Empty)
            End If
            Return _DoNothingResult
        End Get
    End Property

    Public Shared Function createDoNothingResult(ByVal pInfo As String) As SuccessFailResult
        Return New SuccessFailResult(EMSuccessFail.resultDoNothing, pInfo)
    End Function
    Public Shared Function createFailResult(ByVal pInfo As String) As SuccessFailResult
        Return New SuccessFailResult(EMSuccessFail.resultFail, pInfo)
    End Function
    ''' <summary>
    ''' Same exception handling as the generic class: Nothing falls back to the shared fail
    ''' instance.
    ''' </summary>
    Public Shared Function createFailResult(ByVal pException As Exception) As SuccessFailResult
        If pException IsNot Nothing Then
            Return New SuccessFailResult(EMSuccessFail.resultFail, pException.Message) With {.mException = pException}
        Else
            Return mFailResult
        End If
    End Function

    Public Shared Function createSuccessResult(ByVal pInfo As String) As SuccessFailResult
        Return New SuccessFailResult(EMSuccessFail.resultSuccess, pInfo)
    End Function

    ''' <summary>
    ''' Accepts any outcome as given, including success, and pairs it with the text.
    ''' </summary>
    Public Shared Function createNotOKResult(ByVal pResult As EMSuccessFail, ByVal pInfo As String) As SuccessFailResult
        Return New SuccessFailResult(pResult, pInfo)
    End Function

    Public Function toProcessEndResult() As ProcessResult
        Return ProcessResult.createEndResult(Me.mResult, Me.mInfo)
    End Function
    Public Function toYesNoResult() As YesNoResult
        Dim lRes = New YesNoResult

        Select Case Me.mResult
            Case EMSuccessFail.resultSuccess
                lRes.mResult = EMYesNo.resultYes
            Case EMSuccessFail.resultFail
                lRes.mResult = EMYesNo.resultNo
            Case Else
                lRes.mResult = EMYesNo.resultUnknown
        End Select
        lRes.mInfo = Me.mInfo
        Return lRes.getSelf
    End Function
    Public Function toOKCancelResult() As OKCancelResult
        Dim lRes = New OKCancelResult
        Select Case Me.mResult
            Case EMSuccessFail.resultSuccess
                lRes.mResult = EMOKCancel.resultOK
            Case EMSuccessFail.resultFail
                lRes.mResult = EMOKCancel.resultCancel
            Case Else
                lRes.mResult = EMOKCancel.resultLater
        End Select
        lRes.mInfo = Me.mInfo
        Return lRes.getSelf
    End Function
    ''' <summary>
    ''' Of the conversions here, only this one copies mException; do-nothing and other outcomes map
    ''' to handleCancel.
    ''' </summary>
    Public Function toHandleResult() As HandleResult
        Dim lRes = New HandleResult
        Select Case Me.mResult
            Case EMSuccessFail.resultSuccess
                lRes.mResult = EMHandleResult.handleOK
            Case EMSuccessFail.resultFail
                lRes.mResult = EMHandleResult.handleFail
            Case Else
                lRes.mResult = EMHandleResult.handleCancel
        End Select
        lRes.mException = Me.mException
        lRes.mInfo = Me.mInfo
        Return lRes.getSelf
    End Function
    Public Function toProcessContinueResult() As ProcessResult
        Return ProcessResult.createContinueResult(Me.mResult, Me.mInfo)
    End Function
    ''' <summary>
    ''' Attaches a value of any type to a copy of the outcome and text, giving the generic form.
    ''' </summary>
    Public Function toSuccessFailResult(Of TValue)(ByVal pValue As TValue) As SuccessFailResult(Of TValue)
        Return New SuccessFailResult(Of TValue)(Me.mResult, Me.mInfo, pValue)
    End Function

End Class
