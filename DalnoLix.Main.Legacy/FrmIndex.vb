''' <summary>
''' Shows the configured index image as the background when the global settings enable it and the
''' file exists, then subscribes to global status events, whose handler does nothing. The loaded
''' image is copied into a new Bitmap and disposed at once, which releases the file. The old
''' background is disposed only after it has been replaced, and the current one when the form is
''' disposed.
''' </summary>
Friend Class FrmIndex
    Private WithEvents _GlobalEvent As GlobalEvent
    Private Sub FrmIndex_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        showContext()
        _GlobalEvent = MyHub.mBase.mGlobalEvent
    End Sub

    Private Sub CheckMsg()
    End Sub
    Public Sub showContext()
        If MyHub.mBase.mGlobalProperty.mShowIndex Then
            If System.IO.File.Exists(MyHub.mBase.mGlobalProperty.mIndexImage) Then
                Dim oldImage As Image = Me.BackgroundImage
                Using fileImage As Image = Image.FromFile(MyHub.mBase.mGlobalProperty.mIndexImage)
                    Me.BackgroundImage = New Bitmap(fileImage)
                End Using
                If oldImage IsNot Nothing Then oldImage.Dispose()
            End If
        End If
    End Sub

    Private Sub FrmIndex_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        If Me.BackgroundImage IsNot Nothing Then Me.BackgroundImage.Dispose()
    End Sub

    Private Sub _GlobalEvent_GlobalStatusChange(sender As Object, e As GlobalStatusChangedEventArgs) Handles _GlobalEvent.globalStatusChange
        '首页免更新通知 
    End Sub
End Class
