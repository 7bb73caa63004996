' UCMessage takes the message center from mBase on Load, lists the messages it already holds, and
' then receives eNewMessage through the WithEvents field. A message raised on another thread is
' posted to the UI thread with BeginInvoke. addLine inserts each line at the top, colours it by
' status, trims the list to mMaxLines and widens the message column.
Imports DalnoLix.Contracts.Base

''' <summary>
''' The message panel in the main window's left dock: the messages of the message center
''' (mBase.mMessageCenter), newest first, as they come in. mHalt stops the updates.
''' </summary>
Public Class UCMessage
    Inherits UserControl

    Private WithEvents _MessageCenter As MessageCenter
    Private ReadOnly xList As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .HeaderStyle = ColumnHeaderStyle.Nonclickable}

    Public Property mHalt As Boolean
    Public Property mLoaded As Boolean

    ''' <summary>
    ''' At most this many lines are kept; the oldest go first.
    ''' </summary>
    Public Property mMaxLines As Integer = 200

    Public Sub New()
        xList.Columns.Add("时间", 70)
        xList.Columns.Add("消息", 400)
        Me.Controls.Add(xList)
    End Sub

    Private Sub UCMessage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In design mode or without mBase nothing is subscribed, and mLoaded stays False.
        If DesignMode OrElse mBase Is Nothing Then Return
        _MessageCenter = mBase.mMessageCenter
        If _MessageCenter IsNot Nothing Then
            ' Each item is inserted at the top, so the last one in mMessageList ends up first.
            For Each lItem In _MessageCenter.mMessageList
                addLine(lItem)
            Next
        End If
        mLoaded = True
    End Sub

    Private Sub _MessageCenter_eNewMessage(sender As Object, e As MessageCenter.OneTEventArgsOfMessage) Handles _MessageCenter.eNewMessage
        ' Messages arriving now are dropped, not queued, and never appear later.
        If mHalt OrElse IsDisposed OrElse Not IsHandleCreated Then Return
        If InvokeRequired Then
            BeginInvoke(New Action(Of MessageCenter.MessageItem)(AddressOf addLine), e.mMessage)
        Else
            addLine(e.mMessage)
        End If
    End Sub

    Private Sub addLine(pItem As MessageCenter.MessageItem)
        ' A posted BeginInvoke call may run after the control has been disposed.
        If pItem Is Nothing OrElse IsDisposed Then Return
        Dim lLine As New ListViewItem(New String() {pItem.mTime.ToString("HH:mm:ss"), pItem.mMessage})
        Select Case pItem.mStatus
            Case EMMessageStatus.hasError, EMMessageStatus.fail
                lLine.ForeColor = Color.Red
            Case EMMessageStatus.warning
                lLine.ForeColor = Color.DarkOrange
            Case EMMessageStatus.success
                lLine.ForeColor = Color.Green
        End Select
        xList.Items.Insert(0, lLine)
        ' With mMaxLines 200 and 201 rows, the bottom (oldest) row is removed. A value of zero
        ' empties the list.
        While xList.Items.Count > mMaxLines
            xList.Items.RemoveAt(xList.Items.Count - 1)
        End While
        ' A client width of 500 gives 500 - 70 - 4 = 426. Below 274 the floor of 200 applies.
        xList.Columns(1).Width = Math.Max(200, xList.ClientSize.Width - xList.Columns(0).Width - 4)
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Clearing the WithEvents field unhooks eNewMessage, so the center stops calling into this
        ' control.
        _MessageCenter = Nothing
        MyBase.Dispose(disposing)
    End Sub

End Class
