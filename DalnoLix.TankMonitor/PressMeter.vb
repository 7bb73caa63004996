''' <summary>
''' Holds one pressure reading (mPressValue) and a status text (mStatus) for a meter identified by
''' the index passed to the constructor; the index is kept in a private field with no property
''' exposing it, and the status starts as an empty string rather than Nothing.
''' </summary>
Public Class PressMeter

    Dim _PressValue As Double

    Private _PressIndex As Integer
    ''' <summary>
    ''' 仪表数据CheckNumber
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>

    Public Property mPressValue() As Double
        Get
            Return _PressValue
        End Get
        Set(ByVal value As Double)
            _PressValue = value
        End Set
    End Property

    Private _status As String = String.Empty
    ''' <summary>
    ''' 状态
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property mStatus() As String
        Get
            Return _status
        End Get
        Set(ByVal value As String)
            _status = value
        End Set
    End Property


    Public Sub New(ByVal pIndex As Integer)
        _PressIndex = pIndex
    End Sub

End Class
