''' <summary>
''' Base for request and response packets: keeps the communication address, retry counter, response
''' text, the paired request and a client-side user string, with a dispose pattern that subclasses
''' extend through the overridable Dispose(Boolean). getEnrafCRCCode XORs the low seven bits of
''' every byte after the first into one check byte; for bytes {&amp;H02, &amp;H41, &amp;H42} it
''' gives &amp;H41 Xor &amp;H42 = &amp;H03.
''' </summary>
Public MustInherit Class PacketProtocolBase
    Implements IDisposable
    Public mUserData As String '給client用.....
    Protected Sub New()
    End Sub
    Public Shared Function getEnrafCRCCode(pCommandBytes As Byte()) As Byte
        Dim tmpValue As Byte = 0
        For vInx As Integer = 1 To pCommandBytes.Length - 1
            tmpValue = tmpValue Xor Convert.ToByte(pCommandBytes(vInx) And &H7F)
        Next
        Return tmpValue
    End Function

    Public mCommAddress As Integer = 0
    Public mTryCounter As Integer = 0
    Property mResponseString As String
    Protected _Request As PacketRequestBase
    Property mRequest As PacketRequestBase
        Get
            Return _Request
        End Get
        Set(value As PacketRequestBase)
            _Request = value
        End Set
    End Property
    ' 偵測多餘的呼叫
    Private disposedValue As Boolean = False
    ' Dispose 有其他多載可以釋出非受控資源。
    ' 請僅在此方法中釋出非受控資源。
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            ' 請在此釋出非受控資源！
        End If
        disposedValue = True
    End Sub

    ' 變更此程式碼以正確執行 Dispose 的多載。
    ' 請勿變更此程式碼。請將清除程式碼放入上方
    ' 的 Dispose(disposing As Boolean) 中。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 請勿變更此程式碼。請將清除程式碼放入上方
        ' 的 Dispose(disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
