Imports System.ComponentModel

Public Module MyHub

    ''' <summary>
    ''' Created on first use of the module; mBase and mMain return this same instance.
    ''' </summary>
    Private _MyBase As New GlobalBase()

    Public ReadOnly Property mBase() As GlobalBase
        Get
            Return _MyBase
        End Get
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


End Module
