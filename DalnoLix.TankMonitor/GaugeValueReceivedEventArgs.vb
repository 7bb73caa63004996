''' <summary>
''' 收到仪表数据事件
''' </summary>
Public Class GaugeValueReceivedEventArgs
    Inherits System.EventArgs

    ''' <summary>
    ''' Identifies which kind of gauge reading mValue holds.
    ''' </summary>
    Public mGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType

    ''' <summary>
    ''' Untyped reading, stored exactly as passed to the constructor, with no checking.
    ''' </summary>
    Public mValue As Object

    Public Sub New(ByVal pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType, ByVal pGaugeValue As Object)
        mGaugeValueType = pGaugeValueType
        mValue = pGaugeValue
    End Sub
End Class
