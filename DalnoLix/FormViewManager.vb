Public Class FormViewManager
    Public mModule As ExtendModuleEnum = ExtendModuleEnum.common

    ''' <summary>
    ''' Matches setMainFormRect's signature so the call can be marshalled onto the main form's
    ''' thread.
    ''' </summary>
    Delegate Sub setMainFormRectCaller(ByVal pRect As Rectangle)
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Docks the form maximized inside the main MDI window, without window buttons, icon or taskbar
    ''' entry.
    ''' </summary>
    Public Sub showFormToMdiChildren(ByVal pFormView As Form)
        pFormView.MdiParent = globalMainForm
        pFormView.WindowState = FormWindowState.Maximized
        pFormView.MaximizeBox = False
        pFormView.MinimizeBox = False
        pFormView.ControlBox = False
        pFormView.ShowIcon = False
        pFormView.ShowInTaskbar = False
    End Sub

    Private Sub refreshMdiForm()

    End Sub


    ''' <summary>
    ''' Detaches the form from the MDI parent so it opens as a resizable top-level window with its
    ''' buttons.
    ''' </summary>
    Private Sub showMultiViewForm(ByVal pFormView As Form)
        pFormView.FormBorderStyle = FormBorderStyle.Sizable
        pFormView.MdiParent = Nothing
        pFormView.MaximizeBox = True
        pFormView.MinimizeBox = True
        pFormView.ControlBox = True
        pFormView.ShowIcon = False
    End Sub


    Public Sub setMainFormRect(ByVal pRect As Rectangle)
        ' Called off the UI thread, the method re-queues itself asynchronously on the main form's
        ' thread.
        If globalMainForm.InvokeRequired Then
            Dim act As New setMainFormRectCaller(AddressOf setMainFormRect)
            globalMainForm.BeginInvoke(act, pRect)
        End If
    End Sub

    Public Sub showView(ByVal pFormView As Form)
        ' In multi-view mode only the first form is docked; later ones open as separate windows.
        If mBase.mGlobalProperty.mMultiView Then '如果支持多开界面
            If globalMainForm.MdiChildren.Length = 0 Then
                showFormToMdiChildren(pFormView)
            Else
                showMultiViewForm(pFormView)
            End If
        Else
            showFormToMdiChildren(pFormView)
        End If
        pFormView.Show()
    End Sub

    Public Sub activeView(ByVal pFormView As Form)
        pFormView.Activate()
    End Sub
End Class
