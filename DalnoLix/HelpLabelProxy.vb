' Shows temporary help text on a ToolStripItem and restores the original text after a set time.
' Box must run before ShowHelp. The timer is created in the constructor and counts down the
' remaining time on each tick.
Imports System.Windows.Forms

Public Class HelpLabelProxy
    Implements IDisposable

    Private WithEvents myLabel As ToolStripItem
    Private WithEvents myxTimer As Timer
    Private mysOldHelp As String
    Private mynTimer As Integer


    Public Function Box(ByVal xLab As ToolStripItem) As Boolean
        If xLab Is Nothing Then Exit Function
        myLabel = xLab
        mysOldHelp = myLabel.Text
    End Function

    ''' <summary>
    ''' A positive duration starts the countdown. Zero or a negative value stops the timer, so the
    ''' text stays.
    ''' </summary>
    Public Function ShowHelp(ByVal s1 As String, ByVal nMillisecond As Integer) As Boolean
        myLabel.Text = s1
        If nMillisecond > 0 Then
            myxTimer.Enabled = True
        Else
            myxTimer.Enabled = False
        End If
        mynTimer = nMillisecond
    End Function


    Public Sub New()
        ' The Interval is left at the Windows Forms default of 100 ms.
        myxTimer = New Timer
        myxTimer.Enabled = False
    End Sub

    Private Sub myxTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles myxTimer.Tick

        With myxTimer
            ' Subtracts one interval per tick. For example, 3000 ms at a 100 ms interval restores
            ' the text after 30 ticks.
            mynTimer = mynTimer - .Interval
            If mynTimer <= 0 Then
                myLabel.Text = mysOldHelp
                .Enabled = False
            End If
        End With

    End Sub


#Region "IDisposable Support"

    Private disposedValue As Boolean = False        ' 检测冗余的调用
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' The label is disposed only on an explicit Dispose, while the timer is disposed
                ' in either case.
                If Not myLabel Is Nothing Then myLabel.Dispose()
            End If
            If Not myxTimer Is Nothing Then myxTimer.Dispose()

            myxTimer = Nothing
            myLabel = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 不要更改此代码。
        ' 将清理代码放入上面的 Dispose(ByVal disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region
#End Region

End Class
