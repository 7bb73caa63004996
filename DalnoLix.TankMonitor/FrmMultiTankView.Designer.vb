<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMultiTankView
  Inherits DevComponents.DotNetBar.OfficeForm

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
  Me.components = New System.ComponentModel.Container()
  Me.xMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
  Me.xMenuGaugeAccess = New System.Windows.Forms.ToolStripMenuItem()
  Me.xMenuConnection = New System.Windows.Forms.ToolStripMenuItem()
  Me.xMenuTankStatus = New System.Windows.Forms.ToolStripMenuItem()
  Me.xMenuTankStatusNormal = New System.Windows.Forms.ToolStripMenuItem()
  Me.xMenuTankStatusInput = New System.Windows.Forms.ToolStripMenuItem()
  Me.xMenuTankStatusOutput = New System.Windows.Forms.ToolStripMenuItem()
  Me.xMenuTankStatusAuto = New System.Windows.Forms.ToolStripMenuItem()
  Me.xMenuSelectProduct = New System.Windows.Forms.ToolStripMenuItem()
  Me.正在展开ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
  Me.xCmdGaugeAccess = New DevComponents.DotNetBar.Command(Me.components)
  Me.xTankContainer = New System.Windows.Forms.FlowLayoutPanel()
  Me.Bar1 = New DevComponents.DotNetBar.Bar()
  Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
  Me.xVolume = New DevComponents.DotNetBar.LabelItem()
  Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
  Me.xMass = New DevComponents.DotNetBar.LabelItem()
  Me.LabelItem5 = New DevComponents.DotNetBar.LabelItem()
  Me.xInFlow = New DevComponents.DotNetBar.LabelItem()
  Me.LabelItem7 = New DevComponents.DotNetBar.LabelItem()
  Me.xOutFlow = New DevComponents.DotNetBar.LabelItem()
  Me.xClose = New DevComponents.DotNetBar.ButtonItem()
  Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
  Me.xMenuStrip1.SuspendLayout()
  CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
  Me.PanelEx1.SuspendLayout()
  Me.SuspendLayout()
  '
  'xMenuStrip1
  '
  Me.xMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xMenuGaugeAccess, Me.xMenuConnection, Me.xMenuTankStatus, Me.xMenuSelectProduct})
  Me.xMenuStrip1.Name = "xMenuStrip1"
  Me.xMenuStrip1.Size = New System.Drawing.Size(170, 92)
  '
  'xMenuGaugeAccess
  '
  Me.xMenuGaugeAccess.Name = "xMenuGaugeAccess"
  Me.xMenuGaugeAccess.Size = New System.Drawing.Size(169, 22)
  Me.xMenuGaugeAccess.Tag = "DalnoLix.TankMonitor.Access.GaugeAccess"
  Me.xMenuGaugeAccess.Text = "仪表操作"
  '
  'xMenuConnection
  '
  Me.xMenuConnection.Name = "xMenuConnection"
  Me.xMenuConnection.Size = New System.Drawing.Size(169, 22)
  Me.xMenuConnection.Text = "临时中断"
  '
  'xMenuTankStatus
  '
  Me.xMenuTankStatus.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xMenuTankStatusNormal, Me.xMenuTankStatusInput, Me.xMenuTankStatusOutput, Me.xMenuTankStatusAuto})
  Me.xMenuTankStatus.Name = "xMenuTankStatus"
  Me.xMenuTankStatus.Size = New System.Drawing.Size(169, 22)
  Me.xMenuTankStatus.Tag = "DalnoLix.TankMonitor.Base.RealConfig.Normal"
  Me.xMenuTankStatus.Text = "修改作业状态"
  '
  'xMenuTankStatusNormal
  '
  Me.xMenuTankStatusNormal.Checked = True
  Me.xMenuTankStatusNormal.CheckState = System.Windows.Forms.CheckState.Checked
  Me.xMenuTankStatusNormal.Name = "xMenuTankStatusNormal"
  Me.xMenuTankStatusNormal.Size = New System.Drawing.Size(100, 22)
  Me.xMenuTankStatusNormal.Text = "静止"
  '
  'xMenuTankStatusInput
  '
  Me.xMenuTankStatusInput.Name = "xMenuTankStatusInput"
  Me.xMenuTankStatusInput.Size = New System.Drawing.Size(100, 22)
  Me.xMenuTankStatusInput.Text = "进罐"
  '
  'xMenuTankStatusOutput
  '
  Me.xMenuTankStatusOutput.Name = "xMenuTankStatusOutput"
  Me.xMenuTankStatusOutput.Size = New System.Drawing.Size(100, 22)
  Me.xMenuTankStatusOutput.Text = "出罐"
  '
  'xMenuTankStatusAuto
  '
  Me.xMenuTankStatusAuto.Name = "xMenuTankStatusAuto"
  Me.xMenuTankStatusAuto.Size = New System.Drawing.Size(100, 22)
  Me.xMenuTankStatusAuto.Text = "自动"
  '
  'xMenuSelectProduct
  '
  Me.xMenuSelectProduct.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.正在展开ToolStripMenuItem})
  Me.xMenuSelectProduct.Name = "xMenuSelectProduct"
  Me.xMenuSelectProduct.Size = New System.Drawing.Size(169, 22)
  Me.xMenuSelectProduct.Tag = "DalnoLix.TankMonitor.Base.RealConfig.ProductAndDensity"
  Me.xMenuSelectProduct.Text = "修改罐内产品aaa"
  '
  '正在展开ToolStripMenuItem
  '
  Me.正在展开ToolStripMenuItem.Name = "正在展开ToolStripMenuItem"
  Me.正在展开ToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
  Me.正在展开ToolStripMenuItem.Text = "正在展开..."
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
  Me.xTankContainer.Size = New System.Drawing.Size(987, 338)
  Me.xTankContainer.TabIndex = 2
  '
  'Bar1
  '
  Me.Bar1.AntiAlias = True
  Me.Bar1.Dock = System.Windows.Forms.DockStyle.Top
  Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
  Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.xVolume, Me.LabelItem3, Me.xMass, Me.LabelItem5, Me.xInFlow, Me.LabelItem7, Me.xOutFlow, Me.xClose})
  Me.Bar1.Location = New System.Drawing.Point(0, 0)
  Me.Bar1.Name = "Bar1"
  Me.Bar1.Size = New System.Drawing.Size(987, 31)
  Me.Bar1.Stretch = True
  Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
  Me.Bar1.TabIndex = 3
  Me.Bar1.TabStop = False
  Me.Bar1.Text = "Bar1"
  '
  'LabelItem1
  '
  Me.LabelItem1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
  Me.LabelItem1.Name = "LabelItem1"
  Me.LabelItem1.Text = "体积合计(m3)"
  '
  'xVolume
  '
  Me.xVolume.BackColor = System.Drawing.SystemColors.Control
  Me.xVolume.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
  Me.xVolume.ForeColor = System.Drawing.SystemColors.ControlText
  Me.xVolume.Name = "xVolume"
  Me.xVolume.SingleLineColor = System.Drawing.Color.Gray
  Me.xVolume.Text = "0.0"
  Me.xVolume.Width = 100
  '
  'LabelItem3
  '
  Me.LabelItem3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
  Me.LabelItem3.Name = "LabelItem3"
  Me.LabelItem3.Text = "质量合计(t)"
  '
  'xMass
  '
  Me.xMass.BackColor = System.Drawing.SystemColors.Control
  Me.xMass.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
  Me.xMass.ForeColor = System.Drawing.SystemColors.ControlText
  Me.xMass.Name = "xMass"
  Me.xMass.SingleLineColor = System.Drawing.Color.Gray
  Me.xMass.Text = "0.0"
  Me.xMass.Width = 100
  '
  'LabelItem5
  '
  Me.LabelItem5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
  Me.LabelItem5.Name = "LabelItem5"
  Me.LabelItem5.Text = "进油流速(m3/h)"
  '
  'xInFlow
  '
  Me.xInFlow.BackColor = System.Drawing.SystemColors.Control
  Me.xInFlow.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
  Me.xInFlow.ForeColor = System.Drawing.SystemColors.ControlText
  Me.xInFlow.Name = "xInFlow"
  Me.xInFlow.SingleLineColor = System.Drawing.Color.Gray
  Me.xInFlow.Text = "0.0"
  Me.xInFlow.Width = 100
  '
  'LabelItem7
  '
  Me.LabelItem7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
  Me.LabelItem7.Name = "LabelItem7"
  Me.LabelItem7.Text = "出油流速(m3/h)"
  '
  'xOutFlow
  '
  Me.xOutFlow.BackColor = System.Drawing.SystemColors.Control
  Me.xOutFlow.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
  Me.xOutFlow.ForeColor = System.Drawing.SystemColors.ControlText
  Me.xOutFlow.Name = "xOutFlow"
  Me.xOutFlow.SingleLineColor = System.Drawing.Color.Gray
  Me.xOutFlow.Text = "0.0"
  Me.xOutFlow.Width = 100
  '
  'xClose
  '
  Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
  Me.xClose.Name = "xClose"
  Me.xClose.Symbol = ChrW(&HF05C)
  Me.xClose.Text = "关闭"
  '
  'PanelEx1
  '
  Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
  Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
  Me.PanelEx1.Controls.Add(Me.xTankContainer)
  Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
  Me.PanelEx1.Location = New System.Drawing.Point(0, 31)
  Me.PanelEx1.Name = "PanelEx1"
  Me.PanelEx1.Size = New System.Drawing.Size(987, 338)
  Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
  Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
  Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
  Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
  Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
  Me.PanelEx1.Style.GradientAngle = 90
  Me.PanelEx1.TabIndex = 4
  Me.PanelEx1.Text = "PanelEx1"
  '
  'FrmMultiTankView
  '
  Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
  Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
  Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
  Me.ClientSize = New System.Drawing.Size(987, 369)
  Me.Controls.Add(Me.PanelEx1)
  Me.Controls.Add(Me.Bar1)
  Me.DoubleBuffered = True
  Me.EnableGlass = False
  Me.MaximizeBox = False
  Me.MinimizeBox = False
  Me.Name = "FrmMultiTankView"
  Me.ShowIcon = False
  Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
  Me.Text = "多罐图"
  Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
  Me.xMenuStrip1.ResumeLayout(False)
  CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
  Me.PanelEx1.ResumeLayout(False)
  Me.ResumeLayout(False)

End Sub
Friend WithEvents xMenuStrip1 As System.Windows.Forms.ContextMenuStrip
Friend WithEvents xMenuGaugeAccess As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents xMenuConnection As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents xMenuTankStatus As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents xMenuTankStatusNormal As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents xMenuTankStatusInput As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents xMenuTankStatusOutput As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents xMenuTankStatusAuto As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents xMenuSelectProduct As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents 正在展开ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents xCmdGaugeAccess As DevComponents.DotNetBar.Command
Friend WithEvents xTankContainer As System.Windows.Forms.FlowLayoutPanel
Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
Friend WithEvents xVolume As DevComponents.DotNetBar.LabelItem
Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
Friend WithEvents xMass As DevComponents.DotNetBar.LabelItem
Friend WithEvents LabelItem5 As DevComponents.DotNetBar.LabelItem
Friend WithEvents xInFlow As DevComponents.DotNetBar.LabelItem
Friend WithEvents LabelItem7 As DevComponents.DotNetBar.LabelItem
Friend WithEvents xOutFlow As DevComponents.DotNetBar.LabelItem
Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem

End Class
