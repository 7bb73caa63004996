Imports System.ComponentModel

Public Module MyHub

    ''' <summary>
    ''' Created on first use of the module; mBase and mMain return this same instance. init makes a
    ''' new one after disposeHub, and a program may set its own.
    ''' </summary>
    Private _MyBase As New GlobalBase()

    Public Property mBase() As GlobalBase
        Get
            Return _MyBase
        End Get
        Set(value As GlobalBase)
            _MyBase = value
        End Set
    End Property

    Public ReadOnly Property mMain() As ICommander
        Get
            Return _MyBase
        End Get
    End Property

    Private _globalMainForm As Form


    ''' <summary>
    ''' Nothing until the application assigns it.
    ''' </summary>
    Public Property globalMainForm() As Form
        Get
            Return _globalMainForm
        End Get
        Set(ByVal value As Form)
            _globalMainForm = value
        End Set
    End Property

    ''' <summary>
    ''' Makes the hub ready before anything reads mBase: a new base when there is none.
    ''' </summary>
    Public Function init() As SuccessFailResult
        Try
            If _MyBase Is Nothing Then _MyBase = New GlobalBase()
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function

    ''' <summary>
    ''' OK while the base exists and is not halted or closing; the value is unused (0).
    ''' </summary>
    Public Function canRun() As OKCancelResult(Of Integer)
        If _MyBase Is Nothing OrElse _MyBase.mHalt OrElse _MyBase.mCloseing Then Return OKCancelResult(Of Integer).mCancel
        Return OKCancelResult(Of Integer).mOK
    End Function

    ''' <summary>
    ''' Halts and disposes the base and forgets the main form.
    ''' </summary>
    Public Sub disposeHub()
        If _MyBase IsNot Nothing Then
            _MyBase.mHalt = True
            _MyBase.Dispose()
        End If
        _MyBase = Nothing
        _globalMainForm = Nothing
    End Sub

    Public Sub disposeMe()
        disposeHub()
    End Sub

End Module
