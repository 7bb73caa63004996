<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCEnrafManualCommand
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.xButtonManualCommand = New System.Windows.Forms.Button
        Me.xTimer = New System.Windows.Forms.Timer(Me.components)
        Me.x3A = New System.Windows.Forms.TextBox
        Me.xListMessage = New System.Windows.Forms.ListView
        Me.xColumnSend = New System.Windows.Forms.ColumnHeader
        Me.xColumnReceive = New System.Windows.Forms.ColumnHeader
        Me.xHandCommandInput1 = New DALNOLIX.GaugeDebug.UCHandCommandInput
        Me.SuspendLayout()
        '
        'xButtonManualCommand
        '
        Me.xButtonManualCommand.Enabled = False
        Me.xButtonManualCommand.Location = New System.Drawing.Point(8, 176)
        Me.xButtonManualCommand.Name = "xButtonManualCommand"
        Me.xButtonManualCommand.Size = New System.Drawing.Size(97, 32)
        Me.xButtonManualCommand.TabIndex = 13
        Me.xButtonManualCommand.Text = "执行"
        Me.xButtonManualCommand.UseVisualStyleBackColor = True
        '
        'xTimer
        '
        Me.xTimer.Interval = 300
        '
        'x3A
        '
        Me.x3A.BackColor = System.Drawing.Color.Black
        Me.x3A.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.x3A.ForeColor = System.Drawing.Color.Lime
        Me.x3A.Location = New System.Drawing.Point(111, 179)
        Me.x3A.Name = "x3A"
        Me.x3A.ReadOnly = True
        Me.x3A.Size = New System.Drawing.Size(341, 26)
        Me.x3A.TabIndex = 16
        '
        'xListMessage
        '
        Me.xListMessage.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.xColumnSend, Me.xColumnReceive})
        Me.xListMessage.Location = New System.Drawing.Point(8, 41)
        Me.xListMessage.Name = "xListMessage"
        Me.xListMessage.Size = New System.Drawing.Size(454, 130)
        Me.xListMessage.TabIndex = 18
        Me.xListMessage.UseCompatibleStateImageBehavior = False
        Me.xListMessage.View = System.Windows.Forms.View.Details
        '
        'xColumnSend
        '
        Me.xColumnSend.Text = "发送"
        Me.xColumnSend.Width = 180
        '
        'xColumnReceive
        '
        Me.xColumnReceive.Text = "接收"
        Me.xColumnReceive.Width = 280
        '
        'xHandCommandInput1
        '
        Me.xHandCommandInput1.Location = New System.Drawing.Point(4, 4)
        Me.xHandCommandInput1.mInputCommand = ""
        Me.xHandCommandInput1.mLoaded = False
        Me.xHandCommandInput1.Name = "xHandCommandInput1"
        Me.xHandCommandInput1.Size = New System.Drawing.Size(447, 26)
        Me.xHandCommandInput1.TabIndex = 17
        '
        'UCEnrafManualCommand
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xListMessage)
        Me.Controls.Add(Me.xHandCommandInput1)
        Me.Controls.Add(Me.x3A)
        Me.Controls.Add(Me.xButtonManualCommand)
        Me.Name = "UCEnrafManualCommand"
        Me.Size = New System.Drawing.Size(465, 212)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xButtonManualCommand As System.Windows.Forms.Button
    Friend WithEvents xTimer As System.Windows.Forms.Timer
    Friend WithEvents x3A As System.Windows.Forms.TextBox
    Friend WithEvents xHandCommandInput1 As DALNOLIX.GaugeDebug.UCHandCommandInput
    Friend WithEvents xListMessage As System.Windows.Forms.ListView
    Friend WithEvents xColumnSend As System.Windows.Forms.ColumnHeader
    Friend WithEvents xColumnReceive As System.Windows.Forms.ColumnHeader

End Class
