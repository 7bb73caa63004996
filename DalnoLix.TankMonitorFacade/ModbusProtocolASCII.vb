''' <summary>
''' Subclass of ModbusProtocolBase that overrides receive, reader setup, init and run, and passes
''' its ModbusExport parent straight to the base constructor.
''' </summary>
Public Class ModbusProtocolASCII
    Inherits ModbusProtocolBase
    Public Overrides Sub getInputMessage(ByVal pMessage() As Byte)
        ''接收数据
    End Sub

    Protected Overrides Sub initReader(ByVal pFrame() As Byte)

    End Sub

    Public Sub New(ByVal pParent As ModbusExport)
        MyBase.New(pParent)
    End Sub

    Public Overrides Function init() As Boolean

    End Function

    Public Overrides Function run() As Boolean

    End Function
End Class
