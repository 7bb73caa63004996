''' <summary>
''' Message history: the messages the message center (mBase.mMessageCenter) has kept, newest first,
''' with a text filter.
''' </summary>
Public Class FMMessageHistory
    Inherits DevComponents.DotNetBar.OfficeForm

    Private ReadOnly xFilter As New TextBox With {.Name = "xFilter", .Dock = DockStyle.Top}
    Private ReadOnly xGrid As New DataGridView With {.Name = "xGrid", .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Private WithEvents xClose As New Button With {.Name = "xClose", .Text = "关闭", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}

    ''' <summary>
    ''' Controls added later dock first, so adding xGrid before the filter and button lets the Fill
    ''' grid take only the space left between them.
    ''' </summary>
    Public Sub New()
        Me.Text = "消息查询"
        Me.Size = New Size(760, 480)
        Me.StartPosition = FormStartPosition.CenterParent
        xGrid.Columns.Add("mTime", "时间")
        xGrid.Columns.Add("mStatus", "状态")
        xGrid.Columns.Add("mMessage", "消息")
        ' With Fill sizing, the weights split the width 20:15:65, so a 760-pixel-wide grid gives
        ' roughly 152, 114 and 494 pixels.
        xGrid.Columns(0).FillWeight = 20
        xGrid.Columns(1).FillWeight = 15
        xGrid.Columns(2).FillWeight = 65
        Me.Controls.Add(xGrid)
        Me.Controls.Add(xFilter)
        Me.Controls.Add(xClose)
        Me.CancelButton = xClose
        ' Each keystroke in the filter rebuilds the whole grid.
        AddHandler xFilter.TextChanged, Sub() loadData()
    End Sub

    Private Sub FMMessageHistory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadData()
    End Sub

    ''' <summary>
    ''' Lists the kept messages whose text holds the filter (ignoring case), newest first.
    ''' </summary>
    Public Sub loadData()
        ' Rows are cleared before the null check, so with no message center the grid stays empty.
        xGrid.Rows.Clear()
        If mBase Is Nothing OrElse mBase.mMessageCenter Is Nothing Then Return
        Dim lFilter As String = xFilter.Text.Trim
        Dim lList = mBase.mMessageCenter.mMessageList
        ' Walking from the last index down lists the most recently added entries first.
        For lIndex As Integer = lList.Count - 1 To 0 Step -1
            Dim lItem = lList(lIndex)
            ' A blank or all-space filter shows every entry, but any filter hides entries with no
            ' text.
            If lFilter.Length > 0 AndAlso (lItem.mMessage Is Nothing OrElse lItem.mMessage.IndexOf(lFilter, StringComparison.CurrentCultureIgnoreCase) < 0) Then Continue For
            ' Values go in the same order the columns were added in New.
            xGrid.Rows.Add(lItem.mTime.ToString("yyyy-MM-dd HH:mm:ss"), statusText(lItem.mStatus), lItem.mMessage)
        Next
    End Sub

    ' The status enum has several names for each value, so its text is chosen here.
    Private Shared Function statusText(pStatus As Contracts.Base.EMMessageStatus) As String
        Select Case pStatus
            Case Contracts.Base.EMMessageStatus.warning : Return "警告"
            Case Contracts.Base.EMMessageStatus.hasError : Return "错误"
            Case Contracts.Base.EMMessageStatus.success : Return "成功"
            Case Contracts.Base.EMMessageStatus.fail : Return "失败"
            Case Contracts.Base.EMMessageStatus.none : Return String.Empty
            ' Any status not matched above is shown as the general text.
            Case Else : Return "一般"
        End Select
    End Function

End Class
