' Writes raw byte arrays to a stream through a BinaryWriter, one call at a time under a private
' lock. Dispose closes the writer, which also closes the stream passed to New; disposedValue makes
' any later Dispose call do nothing more.
Imports System.IO
Imports System.Text

Public Class ModbusBinaryWriter
    Implements IDisposable


    Private _wirter As BinaryWriter
    Private _Lock As Object = New Object

#Region " Dispose实现 "
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If _wirter IsNot Nothing Then
                _wirter.Close()
            End If
            _wirter = Nothing
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入以上 Dispose(ByVal disposing As Boolean) 中。
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    Public Sub New(ByVal pStream As Stream)
        _wirter = New BinaryWriter(pStream, Encoding.Default)
    End Sub

    ''' <summary>
    ''' Writes the bytes exactly as given, with no length prefix and no change of byte order.
    ''' </summary>
    Public Sub Write(ByVal pBytes() As Byte)
        SyncLock _Lock
            _wirter.Write(pBytes)
        End SyncLock
    End Sub

End Class
