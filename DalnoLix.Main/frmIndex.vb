' Index form that, when the global properties enable it, shows a configured image file as its
' background, and holds a subscription to the global event object whose status-change handler does
' nothing.
Option Strict Off
Option Explicit On
Imports DalnoLix.Entity
Friend Class FrmIndex
	
	Dim WithEvents _GlobalEvent As GlobalEvent
	
    Private Sub FrmIndex_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        showContext()
        _GlobalEvent = MyHub.mBase.mGlobalEvent
    End Sub


    Private Sub CheckMsg()
    End Sub

    Public Sub showContext()
        If MyHub.mBase.mGlobalProperty.mShowIndex = True Then

            If IO.File.Exists(MyHub.mBase.mGlobalProperty.mIndexImage) = True Then
                Dim oldImage As Image = Me.BackgroundImage
                ' The file image is copied into a new Bitmap and disposed, so the file is not held
                ' open; the previous background is disposed only after being replaced, and a
                ' missing file leaves it as it is.
                Using fileImage As Image = Bitmap.FromFile(MyHub.mBase.mGlobalProperty.mIndexImage)
                    Me.BackgroundImage = New Bitmap(fileImage)
                End Using
                If oldImage IsNot Nothing Then oldImage.Dispose()
            End If
        End If
    End Sub

    Private Sub _GlobalEvent_GlobalStatusChange(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs) Handles _GlobalEvent.GlobalStatusChange
    End Sub
End Class
