<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMLNGMultiTankView
    Inherits DalnoLix.MaxFormBase

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            _GlobalEvent = Nothing
            _Tank = Nothing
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
        Me.xCmdGaugeAccess = New DevComponents.DotNetBar.Command(Me.components)
        Me.xTankContainer = New System.Windows.Forms.FlowLayoutPanel
        Me.RibbonClientPanel1 = New DevComponents.DotNetBar.Ribbon.RibbonClientPanel
        Me.RibbonClientPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'xCmdGaugeAccess
        '
        Me.xCmdGaugeAccess.Name = "xCmdGaugeAccess"
        '
        'xTankContainer
        '
        Me.xTankContainer.AutoScroll = True
        Me.xTankContainer.BackColor = System.Drawing.SystemColors.Control
        Me.xTankContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xTankContainer.Location = New System.Drawing.Point(0, 0)
        Me.xTankContainer.Name = "xTankContainer"
        Me.xTankContainer.Size = New System.Drawing.Size(987, 369)
        Me.xTankContainer.TabIndex = 2
        '
        'RibbonClientPanel1
        '
        Me.RibbonClientPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.RibbonClientPanel1.Controls.Add(Me.xTankContainer)
        Me.RibbonClientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonClientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonClientPanel1.Name = "RibbonClientPanel1"
        Me.RibbonClientPanel1.Size = New System.Drawing.Size(987, 369)
        '
        '
        '
        Me.RibbonClientPanel1.Style.Class = "RibbonClientPanel"
        Me.RibbonClientPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonClientPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonClientPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonClientPanel1.TabIndex = 5
        Me.RibbonClientPanel1.Text = "RibbonClientPanel1"
        '
        'FMLNGMultiTankView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(987, 369)
        Me.Controls.Add(Me.RibbonClientPanel1)
        Me.DoubleBuffered = True
        Me.Name = "FMLNGMultiTankView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "多罐图"
        Me.RibbonClientPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xCmdGaugeAccess As DevComponents.DotNetBar.Command
    Friend WithEvents xTankContainer As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents RibbonClientPanel1 As DevComponents.DotNetBar.Ribbon.RibbonClientPanel

End Class
