' Models the outcome of an OK, Cancel or Later action in two classes: a non-generic one whose
' value slot is Integer, and a generic one that carries a TValue. Each class keeps one shared
' instance per outcome and hands it out through the mOKResult, mCancelResult and mLaterResult
' getters. A getter rebuilds its instance when the instance's mInfo is non-empty. The create
' factories build a fresh instance whenever info, a value or an exception must be attached, and
' the to methods copy the outcome into YesNoResult, SuccessFailResult or the non-generic class.
Imports Newtonsoft.Json

''' <summary>
''' OK or Cancel的结果类，没有在画面继续的操作结果时使用，也不产生值传回。
''' </summary>
<Serializable()> <JsonObject(MemberSerialization.OptIn)>
Public Class OKCancelResult
    Inherits InfoResultBase(Of EMOKCancel, EMNextStep, Integer)

    ''' <summary>
    ''' OK/Cancel/Later result with no value. Info and exception come from InfoResultBase.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal pResult As EMOKCancel)
        MyBase.New(pResult)
    End Sub

    Public Sub New(ByVal pResult As EMOKCancel, ByVal pInfo As String)
        MyBase.New(pResult, pInfo)
    End Sub

    ''' <summary>
    ''' Overloads hides the base getSelf with the same signature, so callers get an OKCancelResult
    ''' back without a cast.
    ''' </summary>
    Public Overloads Function getSelf() As OKCancelResult
        Return Me
    End Function

    ''' <summary>
    ''' The same shared instance goes to every caller until someone writes info into it. Code
    ''' that needs its own info should use createOKResult instead of setting mInfo here.
    ''' </summary>
    Public Shared ReadOnly Property mOKResult As OKCancelResult
        Get
            '一般情况下达到效能最大化
            If Not String.IsNullOrEmpty(OKCancelResult._OKResult.mInfo) Then
                ' The old instance is replaced, not cleared, so a caller still holding it keeps
                ' its info. For example, a caller sets mInfo to "x" on mOKResult; the next get
                ' sees "x", builds a fresh OK instance and returns it, while the first caller's
                ' object still reads "x".
                OKCancelResult._OKResult = New OKCancelResult(EMOKCancel.resultOK)
            End If
            ' Only mInfo is checked, so a change to mException on the shared instance is passed on
            ' to later callers.
            Return OKCancelResult._OKResult
        End Get
    End Property

    Public Shared ReadOnly Property mCancelResult As OKCancelResult
        Get
            '一般情况下达到效能最大化
            If Not String.IsNullOrEmpty(OKCancelResult._CancelResult.mInfo) Then
                ' This uses the same replace-on-info rule as mOKResult, with a fresh Cancel
                ' instance that has empty info.
                OKCancelResult._CancelResult = New OKCancelResult(EMOKCancel.resultCancel)
            End If
            Return OKCancelResult._CancelResult
        End Get
    End Property

    Public Shared ReadOnly Property mLaterResult As OKCancelResult
        Get
            '一般情况下达到效能最大化
            If Not String.IsNullOrEmpty(OKCancelResult._LaterResult.mInfo) Then
                ' This uses the same replace-on-info rule as mOKResult, with a fresh Later
                ' instance that has empty info.
                OKCancelResult._LaterResult = New OKCancelResult(EMOKCancel.resultLater)
            End If
            Return OKCancelResult._LaterResult
        End Get
    End Property

    'OK的相应方法保留
    Private Shared _OKResult As OKCancelResult = New OKCancelResult(EMOKCancel.resultOK)
    '取消的相应方法保留
    Private Shared _CancelResult As OKCancelResult = New OKCancelResult(EMOKCancel.resultCancel)
    'Later的相应方法保留
    Private Shared _LaterResult As OKCancelResult = New OKCancelResult(EMOKCancel.resultLater)

    Public Shared Function createOKResult(ByVal pInfo As String) As OKCancelResult
        ' A new instance is built on every call, so the supplied info never touches the shared OK
        ' instance.
        Return New OKCancelResult(EMOKCancel.resultOK, pInfo)
    End Function

    Public Shared Function createCancelResult(ByVal pInfo As String) As OKCancelResult
        ' This overload gives a new Cancel instance carrying pInfo, and the shared one is left
        ' alone.
        Return New OKCancelResult(EMOKCancel.resultCancel, pInfo)
    End Function

    ''' <summary>
    ''' A Nothing exception gives the shared cancel instance. Otherwise the message becomes
    ''' mInfo and the exception is kept in mException.
    ''' </summary>
    Public Shared Function createCancelResult(ByVal pException As Exception) As OKCancelResult
        If pException IsNot Nothing Then
            ' The With initializer sets mException after the constructor has set mInfo. An
            ' exception whose Message is "timeout" yields a Cancel result with mInfo "timeout" and
            ' that exception attached.
            Return New OKCancelResult(EMOKCancel.resultCancel, pException.Message) With {.mException = pException}
        Else
            ' Going through the mCancelResult getter rather than the field means the
            ' replace-on-info check still runs.
            Return OKCancelResult.mCancelResult
        End If
    End Function

    Public Shared Function createLaterResult(ByVal pInfo As String) As OKCancelResult
        ' Later has no shared-instance shortcut when info is given; a new object is built on every
        ' call.
        Return New OKCancelResult(EMOKCancel.resultLater, pInfo)
    End Function

    ''' <summary>
    ''' Later has no Yes/No match and becomes resultUnknown. Only mInfo is copied.
    ''' </summary>
    Public Function toYesNoResult() As YesNoResult
        ' A new YesNoResult is built on each call, so the conversion never changes this instance
        ' or the shared ones.
        Dim lResult As YesNoResult = New YesNoResult
        Select Case Me.mResult
            Case EMOKCancel.resultOK
                lResult.mResult = EMYesNo.resultYes
            Case EMOKCancel.resultCancel
                lResult.mResult = EMYesNo.resultNo
            Case Else
                lResult.mResult = EMYesNo.resultUnknown
        End Select
        lResult.mInfo = Me.mInfo
        Return lResult.getSelf
    End Function

    ''' <summary>
    ''' Later becomes resultDoNothing. Only mInfo is copied.
    ''' </summary>
    Public Function toSuccessFailResult() As SuccessFailResult
        ' The source is left unchanged; only the new SuccessFailResult gets the mapped outcome and
        ' the copied info.
        Dim lResult As New SuccessFailResult
        Select Case Me.mResult
            Case EMOKCancel.resultOK
                lResult.mResult = EMSuccessFail.resultSuccess
            Case EMOKCancel.resultCancel
                lResult.mResult = EMSuccessFail.resultFail
            Case Else
                lResult.mResult = EMSuccessFail.resultDoNothing
        End Select
        lResult.mInfo = Me.mInfo

        Return lResult.getSelf
    End Function


End Class

''' <summary>
''' OK or Cancel的结果类，没有在画面继续的操作结果时使用，可以产生值传回。
''' </summary>
''' <typeparam name="TValue">返回值类型</typeparam>
<Serializable(), JsonObject(MemberSerialization.OptIn)>
Public Class OKCancelResult(Of TValue)
    Inherits InfoResultBase(Of EMOKCancel, EMNextStep, TValue)

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal pResult As EMOKCancel)
        MyBase.New(pResult)
    End Sub

    ''' <summary>
    ''' This overload stores a TValue through the base constructor, where the non-generic class has
    ''' only an info overload.
    ''' </summary>
    Public Sub New(ByVal pResult As EMOKCancel, ByVal pValue As TValue)
        MyBase.New(pResult, pValue)
    End Sub

    Public Sub New(ByVal pResult As EMOKCancel, ByVal pInfo As String)
        MyBase.New(pResult, pInfo)
    End Sub

    ''' <summary>
    ''' Each closed TValue type has its own shared OK/Cancel/Later instances, with the same
    ''' replace-when-info-set rule.
    ''' </summary>
    Public Shared ReadOnly Property mOKResult As OKCancelResult(Of TValue)
        Get
            '一般情况下达到效能最大化
            If Not String.IsNullOrEmpty(OKCancelResult(Of TValue)._OKResult.mInfo) Then
                ' Only mInfo triggers the rebuild here, so an mValue written into this shared
                ' instance is seen by later callers.
                OKCancelResult(Of TValue)._OKResult = New OKCancelResult(Of TValue)(EMOKCancel.resultOK)
            End If
            Return OKCancelResult(Of TValue)._OKResult
        End Get
    End Property

    Public Shared ReadOnly Property mCancelResult As OKCancelResult(Of TValue)
        Get
            '一般情况下达到效能最大化
            If Not String.IsNullOrEmpty(OKCancelResult(Of TValue)._CancelResult.mInfo) Then
                ' This uses the same rule for Cancel: the shared instance is rebuilt only when its
                ' mInfo is non-empty.
                OKCancelResult(Of TValue)._CancelResult = New OKCancelResult(Of TValue)(EMOKCancel.resultCancel)
            End If
            Return OKCancelResult(Of TValue)._CancelResult
        End Get
    End Property

    Public Shared ReadOnly Property mLaterResult As OKCancelResult(Of TValue)
        Get
            '一般情况下达到效能最大化
            If Not String.IsNullOrEmpty(OKCancelResult(Of TValue)._LaterResult.mInfo) Then
                ' This uses the same rule for Later: the shared instance is rebuilt only when its
                ' mInfo is non-empty.
                OKCancelResult(Of TValue)._LaterResult = New OKCancelResult(Of TValue)(EMOKCancel.resultLater)
            End If
            Return OKCancelResult(Of TValue)._LaterResult
        End Get
    End Property

    'OK的相应方法保留
    Private Shared _OKResult As OKCancelResult(Of TValue) = New OKCancelResult(Of TValue)(EMOKCancel.resultOK)
    '取消的相应方法保留
    Private Shared _CancelResult As OKCancelResult(Of TValue) = New OKCancelResult(Of TValue)(EMOKCancel.resultCancel)
    'Later的相应方法保留
    Private Shared _LaterResult As OKCancelResult(Of TValue) = New OKCancelResult(Of TValue)(EMOKCancel.resultLater)

    Public Shared Function createCancelResult(ByVal pInfo As String) As OKCancelResult(Of TValue)
        ' A fresh Cancel instance carries the info, so the shared mCancelResult stays empty.
        Return New OKCancelResult(Of TValue)(EMOKCancel.resultCancel, pInfo)
    End Function

    Public Shared Function createCancelResult(ByVal pException As Exception) As OKCancelResult(Of TValue)
        If pException IsNot Nothing Then
            ' Like the non-generic version, this keeps the exception in mException and puts its
            ' Message in mInfo; mValue stays at what the base constructor leaves.
            Return New OKCancelResult(Of TValue)(EMOKCancel.resultCancel, pException.Message) With {.mException = pException}
        Else
            ' A Nothing exception gets the shared Cancel instance of this closed TValue type,
            ' after the getter's replace-on-info check.
            Return OKCancelResult(Of TValue).mCancelResult
        End If
    End Function

    ''' <summary>
    ''' An OK result with a value is always a new instance; the generic class has no OK factory that
    ''' takes info alone.
    ''' </summary>
    Public Shared Function createOKResult(ByVal pValue As TValue) As OKCancelResult(Of TValue)
        Return New OKCancelResult(Of TValue)(EMOKCancel.resultOK, pValue)
    End Function

    Public Shared Function createLaterResult(ByVal pInfo As String) As OKCancelResult
        Return New OKCancelResult(EMOKCancel.resultLater, pInfo)
    End Function

    ''' <summary>
    ''' mValue and mException are not carried over.
    ''' </summary>
    Public Function toOKCancelResult() As OKCancelResult
        ' This goes through the (EMOKCancel, String) constructor of the non-generic class, so only
        ' the outcome and info reach the new object.
        Return New OKCancelResult(Me.mResult, Me.mInfo)
    End Function

End Class
