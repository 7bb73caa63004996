<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOPCExportConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOPCExportConfig))
        Me.xPanel3 = New System.Windows.Forms.Panel()
        Me.xCheckBoxOPC = New System.Windows.Forms.CheckBox()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xButtonOPCConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.OK_Button = New DevComponents.DotNetBar.ButtonItem()
        Me.Cancel_Button = New DevComponents.DotNetBar.ButtonItem()
        Me.xPanel3.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xPanel3
        '
        Me.xPanel3.Controls.Add(Me.xCheckBoxOPC)
        Me.xPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.xPanel3.Location = New System.Drawing.Point(0, 0)
        Me.xPanel3.Name = "xPanel3"
        Me.xPanel3.Size = New System.Drawing.Size(435, 72)
        Me.xPanel3.TabIndex = 3
        '
        'xCheckBoxOPC
        '
        Me.xCheckBoxOPC.AutoSize = True
        Me.xCheckBoxOPC.Location = New System.Drawing.Point(24, 22)
        Me.xCheckBoxOPC.Name = "xCheckBoxOPC"
        Me.xCheckBoxOPC.Size = New System.Drawing.Size(90, 16)
        Me.xCheckBoxOPC.TabIndex = 0
        Me.xCheckBoxOPC.Text = "启用OPC输出"
        Me.xCheckBoxOPC.UseVisualStyleBackColor = True
        '
        'Bar1
        '
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xButtonOPCConfig, Me.OK_Button, Me.Cancel_Button})
        Me.Bar1.Location = New System.Drawing.Point(0, 72)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(435, 73)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar1.TabIndex = 4
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xButtonOPCConfig
        '
        Me.xButtonOPCConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xButtonOPCConfig.Image = My.Resources.Resources.ConfigB_32_32
        Me.xButtonOPCConfig.ImageListSizeSelection = CType(-1, DevComponents.DotNetBar.eButtonImageListSelection)
        Me.xButtonOPCConfig.ImagePaddingHorizontal = 8
        Me.xButtonOPCConfig.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xButtonOPCConfig.Name = "xButtonOPCConfig"
        Me.xButtonOPCConfig.Tag = "DalnoLix.TankMonitorFacade.Config.OPC.Config"
        Me.xButtonOPCConfig.Text = "OPC配置"
        '
        'OK_Button
        '
        Me.OK_Button.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.OK_Button.Image = My.Resources.Resources.rSave_32
        Me.OK_Button.ImageListSizeSelection = CType(-1, DevComponents.DotNetBar.eButtonImageListSelection)
        Me.OK_Button.ImagePaddingHorizontal = 8
        Me.OK_Button.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Tag = "DalnoLix.TankMonitorFacade.Config.OPC.Save"
        Me.OK_Button.Text = "保存"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.Cancel_Button.Image = My.Resources.Resources.rExit32_32
        Me.Cancel_Button.ImageListSizeSelection = CType(-1, DevComponents.DotNetBar.eButtonImageListSelection)
        Me.Cancel_Button.ImagePaddingHorizontal = 8
        Me.Cancel_Button.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Text = "退出"
        '
        'FrmOPCExportConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 145)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.xPanel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOPCExportConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "OPC配置"
        Me.xPanel3.ResumeLayout(False)
        Me.xPanel3.PerformLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xPanel3 As System.Windows.Forms.Panel
    Friend WithEvents xCheckBoxOPC As System.Windows.Forms.CheckBox
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xButtonOPCConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents OK_Button As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Cancel_Button As DevComponents.DotNetBar.ButtonItem
End Class
