' Event-argument holders that carry one or two typed values in public fields plus a mProcessed
' flag. Nothing in these classes sets mProcessed, so it stays False until whoever holds the
' instance assigns it.
Namespace Lorvinix.ShareModule
    ''' <summary>
    ''' 事件
    ''' </summary>
    Public Class TEventArg(Of T)
        Inherits EventArgs

        Public mArg As T
        Public mProcessed As Boolean

        ''' <summary>
        ''' Builds a new instance on every read instead of sharing one, so fields set on one empty
        ''' argument never show up in another; mArg is the default of T.
        ''' </summary>
        Public Shared ReadOnly Property empty As TEventArg(Of T)
            Get
                Return New TEventArg(Of T)
            End Get
        End Property

        Public Sub New()
        End Sub
        Public Sub New(p As T)
            mArg = p
        End Sub

    End Class

    ''' <summary>
    ''' 事件
    ''' </summary>
    Public Class TEventArg(Of T1, T2)
        Inherits EventArgs

        Public mArg1 As T1
        Public mArg2 As T2
        Public mProcessed As Boolean

        Public Shared ReadOnly Property empty As TEventArg(Of T1, T2)
            Get
                Return New TEventArg(Of T1, T2)
            End Get
        End Property

        Public Sub New()
        End Sub
        Public Sub New(p1 As T1, p2 As T2)
            mArg1 = p1
            mArg2 = p2
        End Sub

    End Class

    ''' <summary>
    ''' 一个参数事件
    ''' </summary>
    Public Class OneTEventArgs(Of T)
        Inherits EventArgs

        ''' <summary>
        ''' Same shape as TEventArg(Of T), but the value field is named m and there is no
        ''' parameterless constructor.
        ''' </summary>
        Public m As T
        Public mProcessed As Boolean

        Public Sub New(p As T)
            m = p
        End Sub

    End Class
End Namespace
