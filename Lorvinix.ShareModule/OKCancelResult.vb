' Builds and converts OK, Cancel and unknown outcome objects on top of InfoResultBase. There is a
' generic form that carries a typed value and a non-generic form fixed to Int32. Each form keeps
' three shared default instances, handed out by its mOK, mCancel and mLater properties. A shared
' instance is replaced whenever its mInfo has been filled in, so text one caller wrote does not
' reach the next caller. The create functions build fresh instances holding info text, an
' exception or a value, and the conversion methods map the outcome onto YesNoResult,
' SuccessFailResult or the non-generic form.
Imports Newtonsoft.Json
Imports Lorvinix.Contracts.Share
Imports System.Exception


Namespace Lorvinix.ShareModule
''' <summary>
''' Non-generic form for results that need no typed value; its shared properties and factories
''' return OKCancelResult rather than OKCancelResult(Of Int32), so callers need no cast.
''' </summary>
<Serializable()> _
<JsonObject(MemberSerialization.OptIn)> _
Public Class OKCancelResult
    Inherits OKCancelResult(Of Int32)

    ''' <summary>
    ''' These shadow the shared instances of OKCancelResult(Of Int32) so the standard properties
    ''' here return the non-generic type. Cancel is represented by EMOKCancel.resultCancel.
    ''' </summary>
    Shared _OKResult As New OKCancelResult(EMOKCancel.resultOK)
    Shared _CancelResult As New OKCancelResult(EMOKCancel.resultCancel)
    Shared _LaterResult As New OKCancelResult(EMOKCancel.resultUnknown)

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal pResult As EMOKCancel)
        MyBase.new(pResult)
    End Sub

    Public Sub New(ByVal pResult As EMOKCancel, ByVal pInfo As String)
        MyBase.New(pResult, pInfo)
    End Sub

    ''' <summary>
    ''' Shadows the inherited getSelf so the same instance comes back typed as the non-generic
    ''' class.
    ''' </summary>
    Public Shadows Function getSelf() As OKCancelResult
        Return Me
    End Function


    ''' <summary>
    ''' Alias that goes through mOK, so it gets the same reset check and returns the same shared
    ''' instance.
    ''' </summary>
    Public Shared ReadOnly Property mOKResult() As OKCancelResult
        Get
            Return mOK
        End Get
    End Property

    ''' <summary>
    ''' Only mInfo is checked: if someone set info text on the shared instance, it is swapped for a
    ''' new blank OK result that later calls receive, while references handed out earlier still
    ''' point to the old object.
    ''' </summary>
    Public Shared ReadOnly Property mOK() As OKCancelResult
        Get
            If Not String.IsNullOrEmpty(_OKResult.mInfo) Then
                _OKResult = New OKCancelResult(EMOKCancel.resultOK)
            End If
            Return _OKResult
        End Get
    End Property

    Public Shared ReadOnly Property mCancelResult() As OKCancelResult
        Get
            Return mCancel
        End Get
    End Property


    ''' <summary>
    ''' Same reset rule as mOK, applied to the shared cancel instance that mCancelResult and the
    ''' Nothing branch of createCancel also return.
    ''' </summary>
    Public Shared ReadOnly Property mCancel() As OKCancelResult
        Get
            If Not String.IsNullOrEmpty(_CancelResult.mInfo) Then
                _CancelResult = New OKCancelResult(EMOKCancel.resultCancel)
            End If
            Return _CancelResult
        End Get
    End Property

    ''' <summary>
    ''' mLaterResult and mLater read and reset the same _LaterResult field, so both return one
    ''' shared unknown-state instance.
    ''' </summary>
    Public Shared ReadOnly Property mLaterResult() As OKCancelResult
        Get
            If Not String.IsNullOrEmpty(_LaterResult.mInfo) Then
                _LaterResult = New OKCancelResult(EMOKCancel.resultUnknown)
            End If
            Return _LaterResult
        End Get
    End Property

    Public Shared ReadOnly Property mLater() As OKCancelResult
        Get
            If Not String.IsNullOrEmpty(_LaterResult.mInfo) Then
                _LaterResult = New OKCancelResult(EMOKCancel.resultUnknown)
            End If
            Return _LaterResult
        End Get
    End Property

    Public Shared Function createOK(ByVal pInfo As String) As OKCancelResult
        Return New OKCancelResult(EMOKCancel.resultOK, pInfo)
    End Function

    Public Shared Function createCancel(ByVal pInfo As String) As OKCancelResult
        Return New OKCancelResult(EMOKCancel.resultCancel, pInfo)
    End Function

    ''' <summary>
    ''' A non-null exception yields a new cancel result whose info is the exception message and
    ''' which keeps the exception itself; Nothing falls back to the shared cancel instance, so
    ''' writing info onto that result makes the next mCancel call replace it.
    ''' </summary>
    Public Shared Function createCancel(ByVal pException As Exception) As OKCancelResult
        If pException IsNot Nothing Then
            Return New OKCancelResult(EMOKCancel.resultCancel, pException.Message) With {.mException = pException}
        Else
            Return mCancelResult
        End If
    End Function

    ''' <summary>
    ''' Info and message are joined with a colon, e.g. pInfo "Save" and message "Disk full" give
    ''' "Save:Disk full". With no exception the result is a new cancel carrying only pInfo, not the
    ''' shared instance.
    ''' </summary>
    Public Shared Function createExceptionCancel(ByVal pInfo As String, ByVal pException As Exception) As OKCancelResult
        If pException IsNot Nothing Then
            Return New OKCancelResult(EMOKCancel.resultCancel, pInfo & ":" & pException.Message) With {.mException = pException}
        Else
            Return createCancel(pInfo)
        End If
    End Function

    Public Shared Function createLater(ByVal pInfo As String) As OKCancelResult
        Return New OKCancelResult(EMOKCancel.resultUnknown, pInfo)
    End Function

    Public Function toYesNoResult() As YesNoResult
        Dim result As New YesNoResult
        Select Case mResult
            Case EMOKCancel.resultOK
                result.mResult = EMYesNo.resultYes
            Case EMOKCancel.resultCancel
                result.mResult = EMYesNo.resultNo
            ' resultUnknown and any other value map to resultUnknown. mStatus is not copied in this conversion,
            ' unlike toSuccessFailResult.
            Case Else
                result.mResult = EMYesNo.resultUnknown
        End Select
        ' Info text is copied whichever branch was taken, so the converted result keeps the
        ' original message.
        result.mInfo = mInfo
        Return result.getSelf
    End Function

    Public Function toSuccessFailResult() As SuccessFailResult
        Dim result As New SuccessFailResult
        Select Case mResult
            Case EMOKCancel.resultOK
                result.mResult = EMSuccessFail.resultSuccess
            Case EMOKCancel.resultCancel
                result.mResult = EMSuccessFail.resultFail
            ' resultUnknown has no success or fail meaning, so it maps to resultDoNothing.
            Case Else
                result.mResult = EMSuccessFail.resultDoNothing
        End Select
        result.mInfo = mInfo
        ' Status is carried over here, but mException is not, so the converted result loses any
        ' exception attached by createCancel or createExceptionCancel.
        result.mStatus = mStatus
        Return result.getSelf
    End Function


End Class

''' <summary>
''' Generic form whose TValue is held by InfoResultBase; the shared fields below exist once per
''' constructed type, so OKCancelResult(Of String).mOK and OKCancelResult(Of Int32).mOK are
''' different objects.
''' </summary>
<Serializable()> _
<JsonObject(MemberSerialization.OptIn)> _
Public Class OKCancelResult(Of TValue)
    Inherits InfoResultBase(Of EMOKCancel, EMNextStep, TValue)


    Shared _OKResult As New OKCancelResult(Of TValue)(EMOKCancel.resultOK)
    Shared _CancelResult As New OKCancelResult(Of TValue)(EMOKCancel.resultCancel)
    Shared _LaterResult As New OKCancelResult(Of TValue)(EMOKCancel.resultUnknown)

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal pResult As EMOKCancel)
        MyBase.new(pResult)
    End Sub

    Public Sub New(ByVal pResult As EMOKCancel, ByVal pValue As TValue)
        MyBase.new(pResult, pValue)
    End Sub
    Public Sub New(ByVal pResult As EMOKCancel, ByVal pInfo As String)
        MyBase.New(pResult, pInfo)
    End Sub


    ''' <summary>
    ''' Same info-based reset rule as the non-generic mOK, applied separately for each TValue.
    ''' </summary>
    Public Shared ReadOnly Property mOK() As OKCancelResult(Of TValue)
        Get
            If Not String.IsNullOrEmpty(_OKResult.mInfo) Then
                _OKResult = New OKCancelResult(Of TValue)(EMOKCancel.resultOK)
            End If
            Return _OKResult
        End Get
    End Property

    Public Shared ReadOnly Property mCancel() As OKCancelResult(Of TValue)
        Get
            If Not String.IsNullOrEmpty(_CancelResult.mInfo) Then
                _CancelResult = New OKCancelResult(Of TValue)(EMOKCancel.resultCancel)
            End If
            Return _CancelResult
        End Get
    End Property

    Public Shared ReadOnly Property mLater() As OKCancelResult(Of TValue)
        Get
            If Not String.IsNullOrEmpty(_LaterResult.mInfo) Then
                _LaterResult = New OKCancelResult(Of TValue)(EMOKCancel.resultUnknown)
            End If
            Return _LaterResult
        End Get
    End Property


    Public Shared Function createCancel(ByVal pInfo As String) As OKCancelResult(Of TValue)
        Return New OKCancelResult(Of TValue)(EMOKCancel.resultCancel, pInfo)
    End Function

    ''' <summary>
    ''' Matches the non-generic overload, except that a Nothing exception returns this generic
    ''' type's shared cancel instance.
    ''' </summary>
    Public Shared Function createCancel(ByVal pException As Exception) As OKCancelResult(Of TValue)
        If pException IsNot Nothing Then
            Return New OKCancelResult(Of TValue)(EMOKCancel.resultCancel, pException.Message) With {.mException = pException}
        Else
            Return mCancel
        End If
    End Function

    Public Shared Function createExceptionCancel(ByVal pInfo As String, ByVal pException As Exception) As OKCancelResult(Of TValue)
        If pException IsNot Nothing Then
            Return New OKCancelResult(Of TValue)(EMOKCancel.resultCancel, pInfo & ":" & pException.Message) With {.mException = pException}
        Else
            Return createCancel(pInfo)
        End If
    End Function


    ''' <summary>
    ''' Only factory here that passes a value; the info-based factories and shared instances are
    ''' built without one.
    ''' </summary>
    Public Shared Function createOK(ByVal pValue As TValue) As OKCancelResult(Of TValue)
        Return New OKCancelResult(Of TValue)(EMOKCancel.resultOK, pValue)
    End Function

    Public Shared Function createLater(ByVal pInfo As String) As OKCancelResult
        Return New OKCancelResult(EMOKCancel.resultUnknown, pInfo)
    End Function


    ''' <summary>
    ''' Only mResult and mInfo are carried over, so the value, status and any exception are dropped
    ''' and must be read before converting if needed.
    ''' </summary>
    Public Function toOKCancelResult() As OKCancelResult
        Return New OKCancelResult(mResult, mInfo)
    End Function


End Class

End Namespace
