' Shows communication activity as a toolbar button icon. Callers report incoming, outgoing,
' failed, connected or disconnected events, and each accepted call swaps the image and stamps a
' shared reset time under one lock. A Windows Forms timer started in the constructor checks that
' reset time and restores the resting icon once activity stops. Connect and disconnect also
' rebuild the caption from the text saved at construction. The disconnect flag decides which
' resting icon the timer puts back.
Imports System.Threading
Imports DevComponents.DotNetBar
Imports DalnoLix.ShareModule

''' <summary>
''' 通信状态图标
''' </summary>
Public Class CommunicationInfoItem
    Inherits DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' Set by showConnect and showDisconnect and read on every timer tick to choose between the
    ''' idle and the disconnected resting icon.
    ''' </summary>
    Public mDisconnect As Boolean = False
    ''' <summary>
    ''' Channel suffixes are appended to this saved caption rather than to the current Text, so
    ''' repeated connect calls never stack suffixes.
    ''' </summary>
    Protected _textMain As String

    Public Sub New(ByVal pName As String, ByVal pText As String)
        MyBase.New(pName, pText)
        InitializeComponent()
        _textMain = pText

        ' All throttle stamps start at construction time, so an in, out or fail call within 500 ms
        ' of creation is ignored.
        _InTime = DateTime.Now
        _OutTime = DateTime.Now
        _FailTime = DateTime.Now
        _disConnectTime = DateTime.Now

        MyBase.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText

        '初始化 正常图标
        MyBase.Image = My.Resources.rComm_16
        mDisconnect = False
    End Sub

    Private Sub initTimer()
        xTimer.Interval = 500
        xTimer.Start()
    End Sub

    ''' <summary>
    ''' 通信数据 In
    ''' </summary>
    Public Sub showIn()
        Try
            SyncLock _lock
                Dim xNow As DateTime = DateTime.Now
                ' Throttles redraws per event kind: a call at 0 ms is shown, one at 300 ms is
                ' dropped, and one at 600 ms is shown again.
                If xNow.Subtract(_InTime).TotalMilliseconds < 500 Then
                    Return
                End If
                MyBase.Image = My.Resources.rComm_In_16
                _InTime = xNow
                ' Pushing the reset time forward keeps the timer from restoring the resting icon
                ' while traffic continues.
                _resetTime = xNow

            End SyncLock
        Catch ex As Exception
            '出现错误。调试
            If MyHub.mBase IsNot Nothing AndAlso MyHub.mBase.mDebugLog IsNot Nothing Then
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "", "CommunicationInfoItem.showIn")
            End If
        End Try
    End Sub
    Protected Sub showInLater()
        ' Blocks the calling thread for 50 ms before reporting incoming data, so it should not run
        ' on the UI thread.
        System.Threading.Thread.Sleep(50)
        showIn()
    End Sub
    ''' <summary>
    ''' 通信数据 Out
    ''' </summary>
    Public Sub showOut()
        Try
            SyncLock _lock
                Dim xNow As DateTime = DateTime.Now
                If xNow.Subtract(_OutTime).TotalMilliseconds < 500 Then
                    Return
                End If
                MyBase.Image = My.Resources.rComm_Out_16
                _OutTime = xNow
                _resetTime = xNow
            End SyncLock
        Catch ex As Exception
            '出现错误。调试
            If MyHub.mBase IsNot Nothing AndAlso MyHub.mBase.mDebugLog IsNot Nothing Then
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "", "CommunicationInfoItem.showOut")
            End If
        End Try
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    '通信发生错误
    Public Sub showFail()
        SyncLock _lock
            Dim xNow As Date = DateTime.Now
            If xNow.Subtract(_FailTime).TotalMilliseconds < 500 Then
                Return
            End If
            MyBase.Image = My.Resources.rComm_Fail_16
            _FailTime = xNow
            _resetTime = xNow
        End SyncLock
    End Sub

    Public Sub showConnect(ByVal pCommChannel As EMCommChannelType)
        SyncLock _lock
            ' Connect is not throttled, so every call updates the icon, flag and caption
            ' immediately.
            MyBase.Image = My.Resources.rComm_Connect_16
            _resetTime = DateTime.Now
            mDisconnect = False
            If pCommChannel = EMCommChannelType.backup Then
                ' With a saved caption of "COM1" and a backup channel, the caption becomes "COM1"
                ' followed by the standby resource string in parentheses.
                MyBase.Text = _textMain & $"({My.Resources.Resources.rStandby})"
            ElseIf pCommChannel = EMCommChannelType.Virtual Then
                MyBase.Text = _textMain & $"({My.Resources.Resources.rVirtual})"
            Else
                MyBase.Text = _textMain
            End If

        End SyncLock
    End Sub

    Public Sub showDisconnect(ByVal pCommChannel As EMCommChannelType)
        SyncLock _lock
            MyBase.Image = My.Resources.rComm_Disconnect_16
            _resetTime = DateTime.Now
            mDisconnect = True
            If pCommChannel = EMCommChannelType.backup Then
                MyBase.Text = _textMain & $"({My.Resources.Resources.rStandby})"
            ElseIf pCommChannel = EMCommChannelType.Virtual Then
                MyBase.Text = _textMain & $"({My.Resources.Resources.rVirtual})"
            Else
                MyBase.Text = _textMain
            End If
        End SyncLock
    End Sub

    Private Sub xTimer_Tick(sender As Object, e As EventArgs) Handles xTimer.Tick
        ' The timer ticks every 500 ms, so any icon set by the show methods reverts to idle (or to
        ' the disconnect icon while disconnected) 1000 to 1500 ms after the last call.
        If DateTime.Now.Subtract(_resetTime).TotalMilliseconds > 1000 Then
            If mDisconnect Then
                MyBase.Image = My.Resources.rComm_Disconnect_16
            Else
                MyBase.Image = My.Resources.rComm_16
            End If
        End If

    End Sub

    ''' <summary>
    ''' Created in InitializeComponent inside the components container and started there with a 500
    ''' ms interval.
    ''' </summary>
    Friend WithEvents xTimer As System.Windows.Forms.Timer
    Private components As System.ComponentModel.IContainer
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.xTimer = New System.Windows.Forms.Timer(Me.components)
        Me.initTimer()
    End Sub

    Private _InTime As DateTime
    Private _OutTime As DateTime
    Private _FailTime As DateTime
    Private _disConnectTime As DateTime
    ''' <summary>
    ''' Shared by all show methods so that image, flag, caption and reset time change together.
    ''' </summary>
    Private _lock As New Object()
    Private _resetTime As Date

    ''' <summary>
    ''' Stops the timer and clears the field after disposal, so no later tick touches the image.
    ''' </summary>
    Private Sub CommunicationInfoItem_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If xTimer IsNot Nothing Then
            xTimer.Stop()
            xTimer = Nothing
        End If
    End Sub
End Class
