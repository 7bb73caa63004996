<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFlowMonitor
    Inherits DalnoLix.MaxFormBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFlowMonitor))
        Me.xTimer1 = New System.Windows.Forms.Timer(Me.components)
        Me.xRibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xAddAuto = New DevComponents.DotNetBar.ButtonItem()
        Me.xAutoEnd = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.xCloseStopTask = New DevComponents.DotNetBar.ButtonItem()
        Me.xSplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.xPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xAddIn = New DevComponents.DotNetBar.ButtonItem()
        Me.xRemoveIn = New DevComponents.DotNetBar.ButtonItem()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.xInFlow = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem4 = New DevComponents.DotNetBar.LabelItem()
        Me.xInTov = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem5 = New DevComponents.DotNetBar.LabelItem()
        Me.xInMass = New DevComponents.DotNetBar.LabelItem()
        Me.xPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Bar2 = New DevComponents.DotNetBar.Bar()
        Me.xAddOut = New DevComponents.DotNetBar.ButtonItem()
        Me.xRemoveOut = New DevComponents.DotNetBar.ButtonItem()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem6 = New DevComponents.DotNetBar.LabelItem()
        Me.xOutFlow = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem8 = New DevComponents.DotNetBar.LabelItem()
        Me.xOutTov = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem10 = New DevComponents.DotNetBar.LabelItem()
        Me.xOutMass = New DevComponents.DotNetBar.LabelItem()
        Me.xSplitContainer1.Panel1.SuspendLayout()
        Me.xSplitContainer1.Panel2.SuspendLayout()
        Me.xSplitContainer1.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xTimer1
        '
        Me.xTimer1.Interval = 5000
        '
        'xRibbonBar1
        '
        Me.xRibbonBar1.AutoOverflowEnabled = True
        '
        '
        '
        Me.xRibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xRibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBar1.ContainerControlProcessDialogKey = True
        Me.xRibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.xRibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xAddAuto, Me.xAutoEnd, Me.xClose, Me.xCloseStopTask})
        Me.xRibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.xRibbonBar1.Name = "xRibbonBar1"
        Me.xRibbonBar1.Size = New System.Drawing.Size(1103, 33)
        Me.xRibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.xRibbonBar1.TabIndex = 3
        Me.xRibbonBar1.Text = "RibbonBar1"
        '
        '
        '
        Me.xRibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xRibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBar1.TitleVisible = False
        '
        'xAddAuto
        '
        Me.xAddAuto.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xAddAuto.Name = "xAddAuto"
        Me.xAddAuto.SubItemsExpandWidth = 14
        Me.xAddAuto.Symbol = ChrW(&HF055)
        Me.xAddAuto.Text = "添加正在作业罐"
        '
        'xAutoEnd
        '
        Me.xAutoEnd.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xAutoEnd.Name = "xAutoEnd"
        Me.xAutoEnd.SubItemsExpandWidth = 14
        Me.xAutoEnd.Symbol = ChrW(&HF056)
        Me.xAutoEnd.Text = "清除作业停止罐"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Symbol = ChrW(&HF011)
        Me.xClose.Text = "关闭"
        '
        'xCloseStopTask
        '
        Me.xCloseStopTask.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xCloseStopTask.Name = "xCloseStopTask"
        Me.xCloseStopTask.SubItemsExpandWidth = 14
        Me.xCloseStopTask.Symbol = ChrW(&HF011)
        Me.xCloseStopTask.Text = "关闭并停止罐作业"
        Me.xCloseStopTask.Visible = False
        '
        'xSplitContainer1
        '
        Me.xSplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.xSplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xSplitContainer1.Location = New System.Drawing.Point(0, 33)
        Me.xSplitContainer1.Name = "xSplitContainer1"
        '
        'xSplitContainer1.Panel1
        '
        Me.xSplitContainer1.Panel1.Controls.Add(Me.xPanel1)
        Me.xSplitContainer1.Panel1.Controls.Add(Me.Bar1)
        '
        'xSplitContainer1.Panel2
        '
        Me.xSplitContainer1.Panel2.Controls.Add(Me.xPanel2)
        Me.xSplitContainer1.Panel2.Controls.Add(Me.Bar2)
        Me.xSplitContainer1.Size = New System.Drawing.Size(1103, 652)
        Me.xSplitContainer1.SplitterDistance = 495
        Me.xSplitContainer1.TabIndex = 4
        '
        'xPanel1
        '
        Me.xPanel1.AutoScroll = True
        Me.xPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xPanel1.Location = New System.Drawing.Point(0, 31)
        Me.xPanel1.Name = "xPanel1"
        Me.xPanel1.Size = New System.Drawing.Size(493, 619)
        Me.xPanel1.TabIndex = 3
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xAddIn, Me.xRemoveIn, Me.LabelItem1, Me.LabelItem2, Me.xInFlow, Me.LabelItem4, Me.xInTov, Me.LabelItem5, Me.xInMass})
        Me.Bar1.Location = New System.Drawing.Point(0, 0)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(493, 31)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.Bar1.TabIndex = 2
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xAddIn
        '
        Me.xAddIn.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xAddIn.Name = "xAddIn"
        Me.xAddIn.Symbol = ChrW(&HF055)
        Me.xAddIn.Text = "添加进货罐"
        '
        'xRemoveIn
        '
        Me.xRemoveIn.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xRemoveIn.Name = "xRemoveIn"
        Me.xRemoveIn.Symbol = ChrW(&HF056)
        Me.xRemoveIn.Text = "移除进货罐"
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "合计:"
        '
        'LabelItem2
        '
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "流速"
        '
        'xInFlow
        '
        Me.xInFlow.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xInFlow.Name = "xInFlow"
        Me.xInFlow.Text = "0"
        '
        'LabelItem4
        '
        Me.LabelItem4.Name = "LabelItem4"
        Me.LabelItem4.Text = "体积"
        '
        'xInTov
        '
        Me.xInTov.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xInTov.Name = "xInTov"
        Me.xInTov.Text = "0"
        '
        'LabelItem5
        '
        Me.LabelItem5.Name = "LabelItem5"
        Me.LabelItem5.Text = "质量"
        '
        'xInMass
        '
        Me.xInMass.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xInMass.Name = "xInMass"
        Me.xInMass.Text = "0"
        '
        'xPanel2
        '
        Me.xPanel2.AutoScroll = True
        Me.xPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xPanel2.Location = New System.Drawing.Point(0, 31)
        Me.xPanel2.Name = "xPanel2"
        Me.xPanel2.Size = New System.Drawing.Size(602, 619)
        Me.xPanel2.TabIndex = 4
        '
        'Bar2
        '
        Me.Bar2.AntiAlias = True
        Me.Bar2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar2.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xAddOut, Me.xRemoveOut, Me.LabelItem3, Me.LabelItem6, Me.xOutFlow, Me.LabelItem8, Me.xOutTov, Me.LabelItem10, Me.xOutMass})
        Me.Bar2.Location = New System.Drawing.Point(0, 0)
        Me.Bar2.Name = "Bar2"
        Me.Bar2.Size = New System.Drawing.Size(602, 31)
        Me.Bar2.Stretch = True
        Me.Bar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.Bar2.TabIndex = 3
        Me.Bar2.TabStop = False
        Me.Bar2.Text = "Bar2"
        '
        'xAddOut
        '
        Me.xAddOut.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xAddOut.Name = "xAddOut"
        Me.xAddOut.Symbol = ChrW(&HF055)
        Me.xAddOut.Text = "添加出货罐"
        '
        'xRemoveOut
        '
        Me.xRemoveOut.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xRemoveOut.Name = "xRemoveOut"
        Me.xRemoveOut.Symbol = ChrW(&HF056)
        Me.xRemoveOut.Text = "移除出货罐"
        '
        'LabelItem3
        '
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Text = "合计:"
        '
        'LabelItem6
        '
        Me.LabelItem6.Name = "LabelItem6"
        Me.LabelItem6.Text = "流速"
        '
        'xOutFlow
        '
        Me.xOutFlow.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xOutFlow.Name = "xOutFlow"
        Me.xOutFlow.Text = "0"
        '
        'LabelItem8
        '
        Me.LabelItem8.Name = "LabelItem8"
        Me.LabelItem8.Text = "体积"
        '
        'xOutTov
        '
        Me.xOutTov.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xOutTov.Name = "xOutTov"
        Me.xOutTov.Text = "0"
        '
        'LabelItem10
        '
        Me.LabelItem10.Name = "LabelItem10"
        Me.LabelItem10.Text = "质量"
        '
        'xOutMass
        '
        Me.xOutMass.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xOutMass.Name = "xOutMass"
        Me.xOutMass.Text = "0"
        '
        'FrmFlowMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1103, 685)
        Me.Controls.Add(Me.xSplitContainer1)
        Me.Controls.Add(Me.xRibbonBar1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmFlowMonitor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "流量监视图"
        Me.xSplitContainer1.Panel1.ResumeLayout(False)
        Me.xSplitContainer1.Panel2.ResumeLayout(False)
        Me.xSplitContainer1.ResumeLayout(False)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xTimer1 As System.Windows.Forms.Timer
    Friend WithEvents xRibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xAddAuto As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xAutoEnd As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xCloseStopTask As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xSplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents xPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xAddIn As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xRemoveIn As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xInFlow As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem4 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xInTov As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem5 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xInMass As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Bar2 As DevComponents.DotNetBar.Bar
    Friend WithEvents xAddOut As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xRemoveOut As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem6 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xOutFlow As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem8 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xOutTov As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem10 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xOutMass As DevComponents.DotNetBar.LabelItem
End Class
