' Carries a three-way OK, Cancel or Later outcome with an optional typed value, text and
' exception, built on InfoResultBase. Shared prebuilt OK, Cancel and Later instances are handed
' out through read-only properties. The create functions build fresh instances when text, a value
' or an exception must be attached. Text is kept in the inherited mStatus member through mInfo,
' and toOKCancelResult drops the value to produce the non-generic form.
Imports System.Windows.Forms
Imports Newtonsoft.Json

<Serializable()> <JsonObject(MemberSerialization.OptIn)> _
Public Class OKCancelResult(Of TValue)
    Inherits InfoResultBase(Of EMOKCancel, TValue)

    ''' <summary>
    ''' There is one cached instance per outcome and per TValue, shared by every caller that reads
    ''' the matching property below.
    ''' </summary>
    Private Shared _OKResult As New OKCancelResult(Of TValue)(EMOKCancel.resultOK)
    Private Shared _CancelResult As New OKCancelResult(Of TValue)(EMOKCancel.resultCancel)
    Private Shared _LaterResult As New OKCancelResult(Of TValue)(EMOKCancel.resultLater)

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal pResult As EMOKCancel)
        MyBase.New(pResult)
    End Sub
    Public Sub New(ByVal pResult As EMOKCancel, ByVal pValue As TValue)
        MyBase.New(pResult, pValue)
    End Sub
    Public Sub New(ByVal pResult As EMOKCancel, ByVal pInfo As String)
        MyBase.New(pResult, pInfo)
    End Sub

    ''' <summary>
    ''' mInfo has no storage of its own: reading and writing it goes through the inherited mStatus
    ''' member, so both names see the same text.
    ''' </summary>
    Public Property mInfo As String
        Get
            Return Me.mStatus
        End Get
        Set(ByVal value As String)
            Me.mStatus = value
        End Set
    End Property

    Public Shared ReadOnly Property mOKResult As OKCancelResult(Of TValue)
        Get
            ' A caller may have written text into the shared instance; if so, the cache is
            ' replaced with a blank one so the text does not reach later callers. Only the text is
            ' checked, so other changes to the shared object remain.
            If String.IsNullOrEmpty(_OKResult.mInfo) = False Then
                _OKResult = New OKCancelResult(Of TValue)(EMOKCancel.resultOK)
            End If
            Return _OKResult
        End Get
    End Property

    Public Shared ReadOnly Property mCancelResult As OKCancelResult(Of TValue)
        Get
            If String.IsNullOrEmpty(_CancelResult.mInfo) = False Then
                _CancelResult = New OKCancelResult(Of TValue)(EMOKCancel.resultCancel)
            End If
            Return _CancelResult
        End Get
    End Property

    Public Shared ReadOnly Property mLaterResult As OKCancelResult(Of TValue)
        Get
            If String.IsNullOrEmpty(_LaterResult.mInfo) = False Then
                _LaterResult = New OKCancelResult(Of TValue)(EMOKCancel.resultLater)
            End If
            Return _LaterResult
        End Get
    End Property

    Public Shared Function createCancelResult(ByVal pInfo As String) As OKCancelResult(Of TValue)
        Return New OKCancelResult(Of TValue)(EMOKCancel.resultCancel, pInfo)
    End Function
    ''' <summary>
    ''' The exception's Message becomes the text and the exception itself is kept in mException; a
    ''' Nothing exception returns the shared Cancel instance, an object other callers also receive.
    ''' </summary>
    Public Shared Function createCancelResult(ByVal pException As Exception) As OKCancelResult(Of TValue)
        If pException IsNot Nothing Then
            Return New OKCancelResult(Of TValue)(EMOKCancel.resultCancel, pException.Message) With {.mException = pException}
        Else
            Return mCancelResult
        End If
    End Function
    Public Shared Function createOKResult(ByVal pValue As TValue) As OKCancelResult(Of TValue)
        Return New OKCancelResult(Of TValue)(EMOKCancel.resultOK, pValue)
    End Function
    ''' <summary>
    ''' Unlike the other factories, this returns the non-generic OKCancelResult, so no TValue is
    ''' carried.
    ''' </summary>
    Public Shared Function createLaterResult(ByVal pInfo As String) As OKCancelResult
        Return New OKCancelResult(EMOKCancel.resultLater, pInfo)
    End Function

    ''' <summary>
    ''' Copies only the outcome and text; the typed value and any exception are not carried over.
    ''' </summary>
    Public Function toOKCancelResult() As OKCancelResult
        Return New OKCancelResult(Me.mResult, Me.mInfo)
    End Function
End Class
