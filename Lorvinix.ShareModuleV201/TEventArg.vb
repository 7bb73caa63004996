''' <summary>
''' EventArgs subclasses that carry one or two typed values in public fields, set by the constructor
''' and writable later.
''' </summary>
Public Class TEventArg(Of T)
    Inherits EventArgs

    Public mArg As T

    Public Sub New(ByVal pArg As T)

        mArg = pArg

    End Sub

End Class

Public Class TEventArg(Of T1, T2)
    Inherits EventArgs

    Public mArg1 As T1
    Public mArg2 As T2

    Public Sub New(ByVal pArg1 As T1, ByVal pArg2 As T2)

        mArg1 = pArg1
        mArg2 = pArg2

    End Sub

End Class
