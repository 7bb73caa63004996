''' <summary>
''' Derives from TcpExtendBase without adding or overriding any members.
''' </summary>
Public Class ModbusTcpExtendBase : Inherits TcpExtendBase

End Class
