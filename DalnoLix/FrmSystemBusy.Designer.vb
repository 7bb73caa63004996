<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSystemBusy
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form 重写 Dispose，以清理组件列表。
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
        Me.xProgress = New DevComponents.DotNetBar.Controls.CircularProgress
        Me.xInfo = New DevComponents.DotNetBar.LabelX
        Me.SuspendLayout()
        '
        'xProgress
        '
        Me.xProgress.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xProgress.Dock = System.Windows.Forms.DockStyle.Right
        Me.xProgress.Location = New System.Drawing.Point(425, 0)
        Me.xProgress.Name = "xProgress"
        Me.xProgress.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Donut
        Me.xProgress.Size = New System.Drawing.Size(65, 60)
        Me.xProgress.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.xProgress.TabIndex = 3
        '
        'xInfo
        '
        Me.xInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xInfo.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xInfo.Location = New System.Drawing.Point(0, 0)
        Me.xInfo.Name = "xInfo"
        Me.xInfo.Size = New System.Drawing.Size(425, 60)
        Me.xInfo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xInfo.TabIndex = 1
        Me.xInfo.Text = "正在执行..."
        Me.xInfo.TextAlignment = System.Drawing.StringAlignment.Center
        Me.xInfo.WordWrap = True
        '
        'FrmSystemBusy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(490, 60)
        Me.ControlBox = False
        Me.Controls.Add(Me.xInfo)
        Me.Controls.Add(Me.xProgress)
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSystemBusy"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "执行进度"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xProgress As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents xInfo As DevComponents.DotNetBar.LabelX
End Class
