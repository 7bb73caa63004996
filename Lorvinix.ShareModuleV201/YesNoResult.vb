' Represents a Yes, No or Unknown outcome with info, an optional value, an exception and a
' next-step status, in a generic form and an Integer-payload form. Each form caches three shared
' instances with empty info and replaces one when a caller has written info into it. Factories
' build fresh objects when info or a value is needed. Conversions map Yes to success or handleOK,
' No to fail or handleFail, and anything else to resultDoNothing or handleCancel; most of them
' carry info but no status or exception.
Imports Newtonsoft.Json

<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class YesNoResult(Of TValue)
    Inherits InfoResultBase(Of EMYesNo, EMNextStep, TValue)

#Region "Public Shared Variables/Constants"

    ''' <summary>
    ''' One set per closed generic type, built with the one-argument constructor and handed out by
    ''' the mYesResult, mNoResult and mUnknownResult properties.
    ''' </summary>
    Private Shared _YesResult As YesNoResult(Of TValue) = New YesNoResult(Of TValue)(EMYesNo.resultYes)
    Private Shared _NoResult As YesNoResult(Of TValue) = New YesNoResult(Of TValue)(EMYesNo.resultNo)
    Private Shared _UnknownResult As YesNoResult(Of TValue) = New YesNoResult(Of TValue)(EMYesNo.resultUnknown)

#End Region

#Region "Constructors"

    Public Sub New()

        MyBase.New()

    End Sub

    Public Sub New(ByVal pResult As EMYesNo)

        MyBase.New(pResult)

    End Sub

    Public Sub New(ByVal pResult As EMYesNo, ByVal pValue As TValue)

        MyBase.New(pResult, pValue)

    End Sub

    Public Sub New(ByVal pResult As EMYesNo, ByVal pInfo As String)

        MyBase.New(pResult, pInfo)

    End Sub

#End Region

#Region "Public Methods"

    Public Function getSelf() As YesNoResult(Of TValue)

        Return Me

    End Function

#End Region

#Region "Properties"

    ''' <summary>
    ''' A non-empty mInfo means a caller wrote into the shared instance, so a fresh Yes object
    ''' replaces it. Other changed fields are not checked.
    ''' </summary>
    Public Shared ReadOnly Property mYesResult() As YesNoResult(Of TValue)
        Get
            If Not String.IsNullOrEmpty(_YesResult.mInfo) Then _YesResult = New YesNoResult(Of TValue)(EMYesNo.resultYes)
            Return _YesResult

        End Get
    End Property

    ''' <summary>
    ''' Same refresh rule as mYesResult, for the No instance.
    ''' </summary>
    Public Shared ReadOnly Property mNoResult() As YesNoResult(Of TValue)
        Get
            If Not String.IsNullOrEmpty(_NoResult.mInfo) Then _NoResult = New YesNoResult(Of TValue)(EMYesNo.resultNo)
            Return _NoResult

        End Get
    End Property

    ''' <summary>
    ''' Same refresh rule, for the Unknown instance.
    ''' </summary>
    Public Shared ReadOnly Property mUnknownResult() As YesNoResult(Of TValue)
        Get

            If Not String.IsNullOrEmpty(_UnknownResult.mInfo) Then _UnknownResult = New YesNoResult(Of TValue)(EMYesNo.resultUnknown)
            Return _UnknownResult

        End Get
    End Property

#End Region

#Region "Shared Methods"

    Public Shared Function createNoResult(ByVal pInfo As String) As YesNoResult(Of TValue)

        Return New YesNoResult(Of TValue)(EMYesNo.resultNo, pInfo)

    End Function

    Public Shared Function createNoResult(ByVal pValue As TValue) As YesNoResult(Of TValue)

        Return New YesNoResult(Of TValue)(EMYesNo.resultNo, pValue)

    End Function

    ''' <summary>
    ''' The constructors here take either info or a value, not both, so the value is assigned after
    ''' construction.
    ''' </summary>
    Public Shared Function createNoResult(ByVal pInfo As String, ByVal pValue As TValue) As YesNoResult(Of TValue)

        Dim ResultTmp As New YesNoResult(Of TValue)(EMYesNo.resultNo, pInfo)
        ResultTmp.mValue = pValue
        Return ResultTmp.getSelf

    End Function

    Public Shared Function createYesResult(ByVal pValue As TValue) As YesNoResult(Of TValue)

        Return New YesNoResult(Of TValue)(EMYesNo.resultYes, pValue)

    End Function

    ''' <summary>
    ''' Builds with info first and assigns the value afterwards, as createNoResult does.
    ''' </summary>
    Public Shared Function createYesResult(ByVal pInfo As String, ByVal pValue As TValue) As YesNoResult(Of TValue)
        Dim ResultTmp As New YesNoResult(Of TValue)(EMYesNo.resultYes, pInfo)
        ResultTmp.mValue = pValue
        Return ResultTmp.getSelf

    End Function

    ''' <summary>
    ''' Returns the non-generic YesNoResult, not YesNoResult(Of TValue), so the result carries no
    ''' value of type TValue.
    ''' </summary>
    Public Shared Function createUnknownResult(ByVal pInfo As String) As YesNoResult

        Return New YesNoResult(EMYesNo.resultUnknown, pInfo)

    End Function

#End Region

    ''' <summary>
    ''' Keeps outcome and info only; status, value and exception are not copied.
    ''' </summary>
    Public Function toYesNoResult() As YesNoResult

        Return New YesNoResult(mResult, mInfo)

    End Function

    ''' <summary>
    ''' Yes becomes success, No becomes fail, and any other outcome becomes resultDoNothing. Info
    ''' and value are copied, but status and exception are not, whereas SuccessFailResult's
    ''' conversion to YesNoResult copies both.
    ''' </summary>
    Public Function toSuccessFailResult() As SuccessFailResult(Of TValue)

        Dim ResultTmp As New SuccessFailResult(Of TValue)

        Select Case mResult

            Case EMYesNo.resultYes

                ResultTmp.mResult = EMSuccessFail.resultSuccess

            Case EMYesNo.resultNo

                ResultTmp.mResult = EMSuccessFail.resultFail

            Case Else

                ResultTmp.mResult = EMSuccessFail.resultDoNothing

        End Select

        ResultTmp.mInfo = mInfo
        ResultTmp.mValue = mValue

        Return ResultTmp

    End Function

End Class

''' <summary>
''' Derives from InfoResultBase with an Integer payload, not from YesNoResult(Of Integer), so its
''' getSelf and shared members need no Shadows.
''' </summary>
<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class YesNoResult
    Inherits InfoResultBase(Of EMYesNo, EMNextStep, Integer)

#Region "Public Shared Variables/Constants"

    Private Shared _YesResult As YesNoResult = New YesNoResult(EMYesNo.resultYes)
    Private Shared _NoResult As YesNoResult = New YesNoResult(EMYesNo.resultNo)
    Private Shared _UnknownResult As YesNoResult = New YesNoResult(EMYesNo.resultUnknown)

#End Region

#Region "Constructors"

    Public Sub New()

        MyBase.New()

    End Sub

    Public Sub New(ByVal pResult As EMYesNo)

        MyBase.New(pResult)

    End Sub

    Public Sub New(ByVal pResult As EMYesNo, ByVal pInfo As String)

        MyBase.New(pResult, pInfo)

    End Sub

#End Region

#Region "Public Methods"

    Public Function getSelf() As YesNoResult

        Return Me

    End Function

#End Region

#Region "Properties"

    Public Shared ReadOnly Property mYesResult() As YesNoResult
        Get

            If Not String.IsNullOrEmpty(_YesResult.mInfo) Then _YesResult = New YesNoResult(EMYesNo.resultYes)
            Return _YesResult

        End Get
    End Property

    Public Shared ReadOnly Property mNoResult() As YesNoResult
        Get
            If Not String.IsNullOrEmpty(_NoResult.mInfo) Then _NoResult = New YesNoResult(EMYesNo.resultNo)
            Return _NoResult

        End Get
    End Property

    Public Shared ReadOnly Property mUnknownResult() As YesNoResult
        Get
            If Not String.IsNullOrEmpty(_UnknownResult.mInfo) Then _UnknownResult = New YesNoResult(EMYesNo.resultUnknown)
            Return _UnknownResult

        End Get
    End Property

#End Region

#Region "Shared Methods"

    Public Shared Function createYesResult(ByVal pInfo As String) As YesNoResult

        Return New YesNoResult(EMYesNo.resultYes, pInfo)

    End Function

    Public Shared Function createNoResult(ByVal pInfo As String) As YesNoResult

        Return New YesNoResult(EMYesNo.resultNo, pInfo)

    End Function

    ''' <summary>
    ''' The exception's message becomes the info and the exception is kept. A Nothing exception
    ''' returns the shared mNoResult.
    ''' </summary>
    Public Shared Function createNoResult(ByVal pException As Exception) As YesNoResult

        If pException IsNot Nothing Then

            Return New YesNoResult(EMYesNo.resultNo, pException.Message) With {.mException = pException}

        Else

            Return mNoResult

        End If

    End Function

    Public Shared Function createUnknownResult(ByVal pInfo As String) As YesNoResult

        Return New YesNoResult(EMYesNo.resultUnknown, pInfo)

    End Function

#End Region

    ''' <summary>
    ''' Same three-way mapping as the generic version, but only info is copied.
    ''' </summary>
    Public Function toSuccessFailResult() As SuccessFailResult

        Dim ResultTmp As New SuccessFailResult

        Select Case mResult

            Case EMYesNo.resultYes

                ResultTmp.mResult = EMSuccessFail.resultSuccess

            Case EMYesNo.resultNo

                ResultTmp.mResult = EMSuccessFail.resultFail

            Case Else

                ResultTmp.mResult = EMSuccessFail.resultDoNothing

        End Select

        ResultTmp.mInfo = mInfo

        Return ResultTmp

    End Function

    ''' <summary>
    ''' Yes becomes handleOK, No becomes handleFail, and anything else becomes handleCancel. Only
    ''' info is copied.
    ''' </summary>
    Public Function toHandleResult() As HandleResult

        Dim ResultTmp As New HandleResult

        Select Case mResult

            Case EMYesNo.resultYes

                ResultTmp.mResult = EMHandleResult.handleOK

            Case EMYesNo.resultNo

                ResultTmp.mResult = EMHandleResult.handleFail

            Case Else

                ResultTmp.mResult = EMHandleResult.handleCancel

        End Select

        ResultTmp.mInfo = mInfo

        Return ResultTmp

    End Function

    ''' <summary>
    ''' TValue here is the method's own type parameter, since this class has none. The new result's
    ''' value is left at its default because nothing is copied into it besides outcome and info.
    ''' </summary>
    Public Function toHandleResult(Of TValue)() As HandleResult(Of TValue)

        Dim ResultTmp As New HandleResult(Of TValue)

        Select Case mResult

            Case EMYesNo.resultYes

                ResultTmp.mResult = EMHandleResult.handleOK

            Case EMYesNo.resultNo

                ResultTmp.mResult = EMHandleResult.handleFail

            Case Else

                ResultTmp.mResult = EMHandleResult.handleCancel

        End Select

        ResultTmp.mInfo = mInfo

        Return ResultTmp

    End Function

End Class
