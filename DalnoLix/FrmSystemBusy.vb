' A busy dialog that shows a colored status message and a running progress indicator while work or
' a system exit is under way, then closes itself when the shared global event object reports that
' the work ended. On load it closes at once if the last recorded busy status is already an end
' state. Otherwise it subscribes by assigning the WithEvents field. Events raised on other threads
' are re-posted to the UI thread before the text is touched. After closing, it runs the optional
' callback stored by showInitMessage.
Imports DevComponents.DotNetBar

Public Class FrmSystemBusy
    Inherits Office2007Form


    ''' <summary>
    ''' Assigning this field in Load attaches the Handles methods, and clearing it in FormClosed
    ''' detaches them, so later events no longer reach the closed form.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent
    Private _callBack As EventHandler
    ''' <summary>
    ''' 如果指定回调函数，则窗体关闭后，调用回调函数
    ''' </summary>
    ''' <param name="pCaller"></param>
    ''' <param name="pMessage"></param>
    ''' <remarks></remarks>
    Public Sub showInitMessage(ByVal pCaller As EventHandler, ByVal pMessage As String)
        ' The callback runs in FormClosed with the form as sender and EventArgs.Empty; passing
        ' Nothing means nothing runs on close.
        _callBack = pCaller
        Call showInfo(pMessage, EnumMessageStatus.common)
    End Sub
    Private Sub _GlobalEvent_eGlobalEvent(ByVal e As BusyEventArgs) Handles _GlobalEvent.eBusyStatus
        ' Any other busy status is ignored.
        If (e.mBusyStatus = BusyStatusEnum.systemExitOK OrElse
            e.mBusyStatus = BusyStatusEnum.systemBusyEnd OrElse
            e.mBusyStatus = BusyStatusEnum.systemBusyProgress OrElse
            e.mBusyStatus = BusyStatusEnum.systemExitProgress) Then
            If Me.InvokeRequired Then
                ' BeginInvoke queues this same handler on the UI thread and returns at once. On
                ' re-entry InvokeRequired is False, so the Else branch runs.
                BeginInvoke(New _GlobalEvent_eGlobalEventCaller(AddressOf _GlobalEvent_eGlobalEvent), e)
            Else
                If e.mBusyStatus = BusyStatusEnum.systemExitOK Then
                    If String.IsNullOrEmpty(e.mInfo) Then
                        Call showInfo("系统退出完成...", e.mInfoStatus)
                    Else
                        Call showInfo(e.mInfo, e.mInfoStatus)
                    End If
                    ' The final text is shown before closing, and closing triggers the stored
                    ' callback.
                    Me.Close()
                ElseIf e.mBusyStatus = BusyStatusEnum.systemBusyEnd Then
                    '事件结束
                    If String.IsNullOrEmpty(e.mInfo) Then
                        Call showInfo("执行完成...", e.mInfoStatus)
                    Else
                        Call showInfo(e.mInfo, e.mInfoStatus)
                    End If
                    Me.Close()
                ElseIf e.mBusyStatus = BusyStatusEnum.systemBusyProgress Then
                    Call showInfo(e.mInfo, e.mInfoStatus)
                ElseIf e.mBusyStatus = BusyStatusEnum.systemExitProgress Then
                    Call showInfo(e.mInfo, e.mInfoStatus)
                End If
            End If
        End If
    End Sub
    Private Sub showInfo(ByVal pInfo As String, ByVal pStatus As EnumMessageStatus)
        Dim aformat = "<b><font color=""{0}"">{1}</font></b>"
        ' Alarm, fail and hasError share red. For example, success yields bold markup in color
        ' #0000FF. A status not listed leaves the text unchanged.
        Select Case pStatus
            Case enumMessageStatus.alarm
                xInfo.Text = String.Format(aformat, "#FF0000", pInfo)
            Case enumMessageStatus.common
                xInfo.Text = String.Format(aformat, "#505B8C", pInfo)
            Case enumMessageStatus.fail
                xInfo.Text = String.Format(aformat, "#FF0000", pInfo)
            Case enumMessageStatus.hasError
                xInfo.Text = String.Format(aformat, "#FF0000", pInfo)
            Case enumMessageStatus.success
                xInfo.Text = String.Format(aformat, "#0000FF", pInfo)
        End Select
    End Sub
    Private Sub _GlobalEvent_globalMessageShow(ByVal sender As Object, ByVal e As GlobalMessageEventArgs) Handles _GlobalEvent.globalMessageShow
        ' Only the systemBusyProgress message type updates the text.
        If e.mMessageType = EnumGlobalMessageShowType.systemBusyProgress Then
            If Me.InvokeRequired Then
                BeginInvoke(New _GlobalEvent_globalMessageShowCaller(AddressOf _GlobalEvent_globalMessageShow), sender, e)
            Else
                Call showInfo(e.mInfo, e.mMessageStatus)
            End If
        End If
    End Sub

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Private Sub FrmSystemEnd_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        _GlobalEvent = Nothing
        If Me._callBack IsNot Nothing Then
            Me._callBack.Invoke(sender, EventArgs.Empty)
        End If
    End Sub

    Private Sub FrmSystemBusy_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Stops the indicator before the form goes away.
        xProgress.IsRunning = False
    End Sub

    Private Sub FrmSystemEnd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If the busy period already ended before loading, no end event would arrive to close the
        ' form. Return then skips subscribing and starting the indicator.
        If MyHub.mBase.mGlobalEvent.mLastBusyStatus = BusyStatusEnum.systemBusyEnd OrElse
            MyHub.mBase.mGlobalEvent.mLastBusyStatus = BusyStatusEnum.systemExitOK Then
            '系统已经忙状态过了，或者系统退出状态过了
            Me.Close()
            Return
        End If
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        xProgress.IsRunning = True
    End Sub

    ''' <summary>
    ''' These delegates match the handler signatures so the handlers can pass themselves to
    ''' BeginInvoke.
    ''' </summary>
    Private Delegate Sub _GlobalEvent_eGlobalEventCaller(ByVal e As BusyEventArgs)

    Private Delegate Sub _GlobalEvent_globalMessageShowCaller(ByVal sender As Object, ByVal e As GlobalMessageEventArgs)
End Class
