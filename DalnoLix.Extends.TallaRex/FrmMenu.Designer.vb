<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMenu
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.xMergeContainer1 = New DevComponents.DotNetBar.RibbonBarMergeContainer
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.xSwitch = New DevComponents.DotNetBar.SwitchButtonItem
        Me.xMyExportConfig = New DevComponents.DotNetBar.ButtonItem
        Me.xTest = New DevComponents.DotNetBar.ButtonItem
        Me.xaaTest = New DevComponents.DotNetBar.ButtonItem
        Me.xBarStatus = New DevComponents.DotNetBar.Bar
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem
        Me.xRunStatus = New DevComponents.DotNetBar.LabelItem
        Me.xMergeContainer1.SuspendLayout()
        CType(Me.xBarStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xMergeContainer1
        '
        Me.xMergeContainer1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xMergeContainer1.Controls.Add(Me.RibbonBar1)
        Me.xMergeContainer1.Location = New System.Drawing.Point(12, 12)
        Me.xMergeContainer1.Name = "xMergeContainer1"
        Me.xMergeContainer1.RibbonTabText = "客户液位平台输出"
        Me.xMergeContainer1.Size = New System.Drawing.Size(637, 46)
        Me.xMergeContainer1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainer1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainer1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainer1.TabIndex = 1
        Me.xMergeContainer1.Visible = False
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.xMyExportConfig, Me.xTest, Me.xaaTest})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(363, 46)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar1.TabIndex = 0
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.xSwitch})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "插件开关"
        '
        'xSwitch
        '
        Me.xSwitch.ButtonWidth = 80
        Me.xSwitch.Name = "xSwitch"
        Me.xSwitch.OffText = "关闭"
        Me.xSwitch.OnText = "开启"
        Me.xSwitch.Tag = "DalnoLix.Main.System.PluginConfig"
        '
        'xMyExportConfig
        '
        Me.xMyExportConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMyExportConfig.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xMyExportConfig.Name = "xMyExportConfig"
        Me.xMyExportConfig.SubItemsExpandWidth = 14
        Me.xMyExportConfig.Symbol = ChrW(&HF08B)
        Me.xMyExportConfig.Tag = "DalnoLix.Main.System.PluginConfig"
        Me.xMyExportConfig.Text = "输出配置"
        '
        'xTest
        '
        Me.xTest.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTest.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTest.Name = "xTest"
        Me.xTest.SubItemsExpandWidth = 14
        Me.xTest.Symbol = ChrW(&HF01E)
        Me.xTest.Text = "重新启动输出模块"
        '
        'xaaTest
        '
        Me.xaaTest.Name = "xaaTest"
        Me.xaaTest.SubItemsExpandWidth = 14
        Me.xaaTest.Text = "输出日结"
        Me.xaaTest.Visible = False
        '
        'xBarStatus
        '
        Me.xBarStatus.AntiAlias = True
        Me.xBarStatus.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.xBarStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.xBarStatus.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.xBarStatus.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem2, Me.xRunStatus})
        Me.xBarStatus.Location = New System.Drawing.Point(0, 412)
        Me.xBarStatus.Name = "xBarStatus"
        Me.xBarStatus.Size = New System.Drawing.Size(733, 20)
        Me.xBarStatus.Stretch = True
        Me.xBarStatus.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xBarStatus.TabIndex = 2
        Me.xBarStatus.TabStop = False
        Me.xBarStatus.Text = "Bar1"
        '
        'LabelItem2
        '
        Me.LabelItem2.BackColor = System.Drawing.Color.DarkGreen
        Me.LabelItem2.ForeColor = System.Drawing.Color.White
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "客户液位平台输出:"
        '
        'xRunStatus
        '
        Me.xRunStatus.BackColor = System.Drawing.Color.DarkGreen
        Me.xRunStatus.ForeColor = System.Drawing.Color.White
        Me.xRunStatus.Name = "xRunStatus"
        Me.xRunStatus.Text = "未运行"
        '
        'FrmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(733, 432)
        Me.Controls.Add(Me.xBarStatus)
        Me.Controls.Add(Me.xMergeContainer1)
        Me.DoubleBuffered = True
        Me.Name = "FrmMenu"
        Me.Text = "Form1"
        Me.xMergeContainer1.ResumeLayout(False)
        CType(Me.xBarStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xMergeContainer1 As DevComponents.DotNetBar.RibbonBarMergeContainer
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xMyExportConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTest As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xSwitch As DevComponents.DotNetBar.SwitchButtonItem
    Friend WithEvents xBarStatus As DevComponents.DotNetBar.Bar
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xRunStatus As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xaaTest As DevComponents.DotNetBar.ButtonItem
End Class
