' Shows each window message's number in a message box and returns False, so the message is still
' dispatched.
Namespace My
Public Class MyMessageFilter
    Implements System.Windows.Forms.IMessageFilter

    Public Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage
        MsgBox(m.Msg, MsgBoxStyle.OkOnly, Nothing)
        Return False
    End Function
End Class
End Namespace
