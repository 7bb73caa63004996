<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMTankParameter
    Inherits MaxFormBase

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
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xApplay = New DevComponents.DotNetBar.ButtonItem()
        Me.xOK = New DevComponents.DotNetBar.ButtonItem()
        Me.xCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.xTest = New DevComponents.DotNetBar.ButtonItem()
        Me.xSuperTabControl = New DevComponents.DotNetBar.SuperTabControl()
        Me.xSuperTabControlPanel = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.xTankTree = New DalnoLix.TankMonitor.UCTankTree()
        CType(Me.xSuperTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xSuperTabControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        '
        '
        '
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.RibbonBar1.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xApplay, Me.xOK, Me.xCancel, Me.xTest})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 548)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(884, 28)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.RibbonBar1.TabIndex = 0
        Me.RibbonBar1.Text = "RibbonBar1"
        '
        '
        '
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xApplay
        '
        Me.xApplay.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xApplay.Enabled = False
        Me.xApplay.Name = "xApplay"
        Me.xApplay.SubItemsExpandWidth = 14
        Me.xApplay.Symbol = ChrW(&HF040)
        Me.xApplay.Text = "应用"
        '
        'xOK
        '
        Me.xOK.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xOK.Enabled = False
        Me.xOK.Name = "xOK"
        Me.xOK.SubItemsExpandWidth = 14
        Me.xOK.Symbol = ChrW(&HF00C)
        Me.xOK.Text = "确定"
        '
        'xCancel
        '
        Me.xCancel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xCancel.Name = "xCancel"
        Me.xCancel.SubItemsExpandWidth = 14
        Me.xCancel.Symbol = ChrW(&HF00D)
        Me.xCancel.Text = "取消"
        '
        'xTest
        '
        Me.xTest.Name = "xTest"
        Me.xTest.SubItemsExpandWidth = 14
        Me.xTest.Text = "Test"
        Me.xTest.Visible = False
        '
        'xSuperTabControl
        '
        Me.xSuperTabControl.AutoCloseTabs = False
        Me.xSuperTabControl.CloseButtonOnTabsAlwaysDisplayed = False
        '
        '
        '
        Me.xSuperTabControl.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.xSuperTabControl.ControlBox.MenuBox.Name = ""
        Me.xSuperTabControl.ControlBox.Name = ""
        Me.xSuperTabControl.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xSuperTabControl.ControlBox.MenuBox, Me.xSuperTabControl.ControlBox.CloseBox})
        Me.xSuperTabControl.ControlBox.Visible = False
        Me.xSuperTabControl.Controls.Add(Me.xSuperTabControlPanel)
        Me.xSuperTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xSuperTabControl.Location = New System.Drawing.Point(177, 0)
        Me.xSuperTabControl.Name = "xSuperTabControl"
        Me.xSuperTabControl.ReorderTabsEnabled = True
        Me.xSuperTabControl.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.xSuperTabControl.SelectedTabIndex = 0
        Me.xSuperTabControl.Size = New System.Drawing.Size(707, 548)
        Me.xSuperTabControl.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xSuperTabControl.TabIndex = 2
        Me.xSuperTabControl.Text = "SuperTabControl1"
        '
        'xSuperTabControlPanel
        '
        Me.xSuperTabControlPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xSuperTabControlPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xSuperTabControlPanel.Location = New System.Drawing.Point(0, 0)
        Me.xSuperTabControlPanel.Name = "xSuperTabControlPanel"
        Me.xSuperTabControlPanel.Size = New System.Drawing.Size(707, 548)
        Me.xSuperTabControlPanel.TabIndex = 1
        '
        'xTankTree
        '
        Me.xTankTree.Dock = System.Windows.Forms.DockStyle.Left
        Me.xTankTree.Location = New System.Drawing.Point(0, 0)
        Me.xTankTree.mHalt = False
        Me.xTankTree.mLoaded = False
        Me.xTankTree.Name = "xTankTree"
        Me.xTankTree.Size = New System.Drawing.Size(177, 548)
        Me.xTankTree.TabIndex = 3
        '
        'FMTankParameter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 576)
        Me.Controls.Add(Me.xSuperTabControl)
        Me.Controls.Add(Me.xTankTree)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMTankParameter"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "罐实时参数设置"
        CType(Me.xSuperTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xSuperTabControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xSuperTabControl As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents xSuperTabControlPanel As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents xApplay As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTest As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTankTree As DalnoLix.TankMonitor.UCTankTree
End Class
