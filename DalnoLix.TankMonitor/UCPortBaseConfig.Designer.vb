<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCPortBaseConfig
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
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.xRemark = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.xSkipBX = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.xCalcByCIU = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.xSlaveMode = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer()
        Me.xFilterRollback = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem4 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer7 = New DevComponents.DotNetBar.ItemContainer()
        Me.xHideGauge = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem7 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer5 = New DevComponents.DotNetBar.ItemContainer()
        Me.xPause = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem5 = New DevComponents.DotNetBar.LabelItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.xRemark)
        Me.GroupBox1.Controls.Add(Me.LabelX1)
        Me.GroupBox1.Controls.Add(Me.ItemPanel1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(515, 201)
        Me.GroupBox1.TabIndex = 39
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "其他选项"
        '
        'xRemark
        '
        Me.xRemark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.xRemark.Border.Class = "TextBoxBorder"
        Me.xRemark.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRemark.Location = New System.Drawing.Point(77, 172)
        Me.xRemark.Name = "xRemark"
        Me.xRemark.Size = New System.Drawing.Size(435, 21)
        Me.xRemark.TabIndex = 44
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(12, 173)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(69, 20)
        Me.LabelX1.TabIndex = 43
        Me.LabelX1.Text = "备注:"
        '
        'ItemPanel1
        '
        Me.ItemPanel1.AutoScroll = True
        Me.ItemPanel1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.ItemContainer2, Me.ItemContainer3, Me.ItemContainer4, Me.ItemContainer7, Me.ItemContainer5})
        Me.ItemPanel1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel1.Location = New System.Drawing.Point(3, 17)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(509, 146)
        Me.ItemPanel1.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ItemPanel1.TabIndex = 42
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xSkipBX, Me.LabelItem1})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xSkipBX
        '
        Me.xSkipBX.Name = "xSkipBX"
        Me.xSkipBX.Text = "跳过CIU侦测"
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "<-可以兼容不支持CIU搜寻命令的CIU"
        Me.LabelItem1.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelItem1.Width = 300
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xCalcByCIU, Me.LabelItem2})
        Me.ItemContainer2.Text = "aaa"
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xCalcByCIU
        '
        Me.xCalcByCIU.Name = "xCalcByCIU"
        Me.xCalcByCIU.Text = "此CIU算量"
        '
        'LabelItem2
        '
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "<-体积，质量等都从CIU读取，上位机不算量"
        Me.LabelItem2.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelItem2.Width = 355
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xSlaveMode, Me.LabelItem3})
        Me.ItemContainer3.Text = "aaa"
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xSlaveMode
        '
        Me.xSlaveMode.Name = "xSlaveMode"
        Me.xSlaveMode.Text = "模拟Slave"
        '
        'LabelItem3
        '
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Text = "<-由设备往上位机写入数据"
        Me.LabelItem3.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelItem3.Width = 262
        '
        'ItemContainer4
        '
        Me.ItemContainer4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xFilterRollback, Me.LabelItem4})
        Me.ItemContainer4.Text = "aaa"
        Me.ItemContainer4.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xFilterRollback
        '
        Me.xFilterRollback.Name = "xFilterRollback"
        Me.xFilterRollback.Text = "过滤回路信号"
        '
        'LabelItem4
        '
        Me.LabelItem4.BeginGroup = True
        Me.LabelItem4.Name = "LabelItem4"
        Me.LabelItem4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ItemContainer7
        '
        Me.ItemContainer7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer7.Name = "ItemContainer7"
        Me.ItemContainer7.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHideGauge, Me.LabelItem7})
        Me.ItemContainer7.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xHideGauge
        '
        Me.xHideGauge.Name = "xHideGauge"
        Me.xHideGauge.Text = "隐藏关联仪表"
        '
        'LabelItem7
        '
        Me.LabelItem7.Name = "LabelItem7"
        Me.LabelItem7.Text = "<-作为辅助线路时使用，如仅作为调试线路时"
        Me.LabelItem7.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelItem7.Width = 343
        '
        'ItemContainer5
        '
        Me.ItemContainer5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer5.Name = "ItemContainer5"
        Me.ItemContainer5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xPause, Me.LabelItem5})
        Me.ItemContainer5.Text = "aaa"
        Me.ItemContainer5.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xPause
        '
        Me.xPause.Name = "xPause"
        Me.xPause.Text = "暂停使用"
        '
        'LabelItem5
        '
        Me.LabelItem5.Name = "LabelItem5"
        Me.LabelItem5.Text = "<-相关联仪表将不会通讯和显示"
        Me.LabelItem5.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelItem5.Width = 293
        '
        'UCPortBaseConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "UCPortBaseConfig"
        Me.Padding = New System.Windows.Forms.Padding(4)
        Me.Size = New System.Drawing.Size(523, 209)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xSkipBX As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xCalcByCIU As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xSlaveMode As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xFilterRollback As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents LabelItem4 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer5 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xPause As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents LabelItem5 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer7 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xHideGauge As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents LabelItem7 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xRemark As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX

End Class
