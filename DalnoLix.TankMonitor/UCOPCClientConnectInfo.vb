' The caller sets mOPCClientConnectInfo and mCommunication, then calls run to copy the stored
' values into text boxes and a spin box built in the constructor. saveData later runs checkReady
' and writes the trimmed values back. The changed event is held back while run fills the controls,
' so only operator edits reach listeners. mOPCClientConnectInfo has to be set before saveData,
' which writes into it without a null check.
Imports Lorvinix.ShareModuleV200

''' <summary>
''' Settings of an OPC client channel: the OPC server (ProgID or CLSID) and the host it runs on,
''' the group the items are added to and the polling interval, all kept in the channel's extend
''' (Config_OPCClientConnectInfo).
''' </summary>
Public Class UCOPCClientConnectInfo
    Inherits System.Windows.Forms.UserControl

    Public mCommunication As Entity.Config_Communication
    Public mOPCClientConnectInfo As Entity.Config_OPCClientConnectInfo

    Public Event changed As EventHandler

    Private _loaded As Boolean
    Private WithEvents xProgID As New TextBox With {.Location = New Point(110, 24), .Width = 240}
    Private WithEvents xHostName As New TextBox With {.Location = New Point(110, 54), .Width = 240}
    Private WithEvents xGroupName As New TextBox With {.Location = New Point(110, 84), .Width = 240}
    ''' <summary>
    ''' The interval spin box accepts 50 to 60000 milliseconds in steps of 50 and starts at 500,
    ''' which is what shows when no extend is set.
    ''' </summary>
    Private WithEvents xInterval As New NumericUpDown With {.Location = New Point(110, 114), .Width = 80, .Minimum = 50, .Maximum = 60000, .Increment = 50, .Value = 500}

    Public Sub New()
        ' The group box fills the control. Labels sit at x 12 and the inputs at x 110, with each
        ' row 30 pixels below the last.
        Dim lGroup As New GroupBox With {.Text = "OPC服务器", .Dock = DockStyle.Fill}
        lGroup.Controls.Add(New Label With {.Text = "服务器(ProgID)", .Location = New Point(12, 27), .AutoSize = True})
        lGroup.Controls.Add(New Label With {.Text = "主机名", .Location = New Point(12, 57), .AutoSize = True})
        lGroup.Controls.Add(New Label With {.Text = "组名", .Location = New Point(12, 87), .AutoSize = True})
        lGroup.Controls.Add(New Label With {.Text = "扫描间隔(毫秒)", .Location = New Point(12, 117), .AutoSize = True})
        lGroup.Controls.AddRange(New Control() {xProgID, xHostName, xGroupName, xInterval})
        Me.Controls.Add(lGroup)
        Me.Size = New Size(380, 156)
    End Sub

    Public Property mLoaded As Boolean
        Get
            Return _loaded
        End Get
        Set(value As Boolean)
            _loaded = value
        End Set
    End Property

    Public Function run() As SuccessFailResult
        If Me.DesignMode Then Return SuccessFailResult.mDoNothingResult
        ' This is cleared first so that the TextChanged and ValueChanged events set off by filling
        ' the controls below are not passed on as changed.
        _loaded = False
        If mOPCClientConnectInfo IsNot Nothing Then
            With mOPCClientConnectInfo
                xProgID.Text = .fProgID
                xHostName.Text = .fHostName
                ' An empty stored group name shows as GroupOne, so a new channel passes checkReady
                ' without the operator typing one.
                xGroupName.Text = If(String.IsNullOrEmpty(.fGroupName), "GroupOne", .fGroupName)
                ' The value is clamped into the spin box range, because setting Value outside
                ' Minimum to Maximum throws. For example, a stored 10 shows as 50 and a stored
                ' 100000 shows as 60000.
                xInterval.Value = Math.Min(xInterval.Maximum, Math.Max(xInterval.Minimum, .fPatrolInterval))
            End With
        End If
        _loaded = True
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Fails with a message when the server or the group is empty. An empty host name means this
    ''' computer.
    ''' </summary>
    Public Function checkReady() As HandleResult(Of String)
        If String.IsNullOrWhiteSpace(xProgID.Text) Then
            Return New HandleResult(Of String)(EMHandleResult.handleFail, "请输入OPC服务器")
        End If
        If String.IsNullOrWhiteSpace(xGroupName.Text) Then
            Return New HandleResult(Of String)(EMHandleResult.handleFail, "请输入组名")
        End If
        Return New HandleResult(Of String)(EMHandleResult.handleOK)
    End Function

    ''' <summary>
    ''' Writes the panel into the extend; the caller stores the channel.
    ''' </summary>
    Public Function saveData(pSaveToStorage As Boolean) As SuccessFailResult
        Dim lCheck As HandleResult(Of String) = checkReady()
        ' On failure, the message from checkReady (such as the missing-group text) becomes the
        ' fail reason, and nothing is written to the extend.
        If lCheck.mResult <> EMHandleResult.handleOK Then Return SuccessFailResult.createFailResult(lCheck.mValue)
        With mOPCClientConnectInfo
            .fProgID = xProgID.Text.Trim
            .fHostName = xHostName.Text.Trim
            .fGroupName = xGroupName.Text.Trim
            .fPatrolInterval = CInt(xInterval.Value)
        End With
        ' This is skipped when no channel is set; the extend is still updated above.
        If mCommunication IsNot Nothing Then mCommunication.autoChangeRowState()
        Return SuccessFailResult.mSuccessResult
    End Function

    Private Sub value_Changed(sender As Object, e As EventArgs) Handles xProgID.TextChanged, xHostName.TextChanged, xGroupName.TextChanged, xInterval.ValueChanged
        If Not _loaded Then Return
        RaiseEvent changed(sender, e)
    End Sub
End Class
