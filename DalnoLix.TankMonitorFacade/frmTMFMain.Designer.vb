<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTMFMain
    Inherits System.Windows.Forms.Form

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
        Me.xMenuStripMain = New System.Windows.Forms.MenuStrip()
        Me.xMenuTankMonitorFacade = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMModbusExportConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMDBExportConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMOPCConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.xToolStripMenuItemRestart = New System.Windows.Forms.ToolStripMenuItem()
        Me.xToolStripMain = New System.Windows.Forms.ToolStrip()
        Me.xStatusStripMain = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.xModbusExport = New System.Windows.Forms.ToolStripStatusLabel()
        Me.xMenuStripMain.SuspendLayout()
        Me.xStatusStripMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'xMenuStripMain
        '
        Me.xMenuStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xMenuTankMonitorFacade})
        Me.xMenuStripMain.Location = New System.Drawing.Point(0, 0)
        Me.xMenuStripMain.Name = "xMenuStripMain"
        Me.xMenuStripMain.Size = New System.Drawing.Size(498, 24)
        Me.xMenuStripMain.TabIndex = 0
        Me.xMenuStripMain.Text = "MenuStrip1"
        '
        'xMenuTankMonitorFacade
        '
        Me.xMenuTankMonitorFacade.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xTMModbusExportConfig, Me.xTMDBExportConfig, Me.xTMOPCConfig, Me.ToolStripMenuItem2, Me.xToolStripMenuItemRestart})
        Me.xMenuTankMonitorFacade.Name = "xMenuTankMonitorFacade"
        Me.xMenuTankMonitorFacade.Size = New System.Drawing.Size(103, 20)
        Me.xMenuTankMonitorFacade.Text = "罐监控输出模块"
        '
        'xTMModbusExportConfig
        '
        Me.xTMModbusExportConfig.Name = "xTMModbusExportConfig"
        Me.xTMModbusExportConfig.Size = New System.Drawing.Size(170, 22)
        Me.xTMModbusExportConfig.Tag = "DalnoLix.TankMonitorFacade.Config.Modbus"
        Me.xTMModbusExportConfig.Text = "Modbus输出配置"
        '
        'xTMDBExportConfig
        '
        Me.xTMDBExportConfig.Name = "xTMDBExportConfig"
        Me.xTMDBExportConfig.Size = New System.Drawing.Size(170, 22)
        Me.xTMDBExportConfig.Tag = "DalnoLix.TankMonitorFacade.Config.DB"
        Me.xTMDBExportConfig.Text = "数据库输出配置"
        Me.xTMDBExportConfig.Visible = False
        '
        'xTMOPCConfig
        '
        Me.xTMOPCConfig.Name = "xTMOPCConfig"
        Me.xTMOPCConfig.Size = New System.Drawing.Size(170, 22)
        Me.xTMOPCConfig.Tag = "DalnoLix.TankMonitorFacade.Config.OPC"
        Me.xTMOPCConfig.Text = "OPC输出配置"
        Me.xTMOPCConfig.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(167, 6)
        '
        'xToolStripMenuItemRestart
        '
        Me.xToolStripMenuItemRestart.Name = "xToolStripMenuItemRestart"
        Me.xToolStripMenuItemRestart.Size = New System.Drawing.Size(170, 22)
        Me.xToolStripMenuItemRestart.Tag = "DalnoLix.TankMonitorFacade.Main.Restart"
        Me.xToolStripMenuItemRestart.Text = "重新启动输出模块"
        Me.xToolStripMenuItemRestart.Visible = False
        '
        'xToolStripMain
        '
        Me.xToolStripMain.Location = New System.Drawing.Point(0, 24)
        Me.xToolStripMain.Name = "xToolStripMain"
        Me.xToolStripMain.Size = New System.Drawing.Size(498, 25)
        Me.xToolStripMain.TabIndex = 1
        Me.xToolStripMain.Text = "ToolStrip1"
        '
        'xStatusStripMain
        '
        Me.xStatusStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.xModbusExport})
        Me.xStatusStripMain.Location = New System.Drawing.Point(0, 242)
        Me.xStatusStripMain.Name = "xStatusStripMain"
        Me.xStatusStripMain.Size = New System.Drawing.Size(498, 22)
        Me.xStatusStripMain.TabIndex = 2
        Me.xStatusStripMain.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Green
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(58, 17)
        Me.ToolStripStatusLabel1.Text = "输出模块:"
        '
        'xModbusExport
        '
        Me.xModbusExport.BackColor = System.Drawing.Color.Green
        Me.xModbusExport.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.xModbusExport.Name = "xModbusExport"
        Me.xModbusExport.Size = New System.Drawing.Size(43, 17)
        Me.xModbusExport.Text = "未运行"
        '
        'FrmTMFMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(498, 264)
        Me.Controls.Add(Me.xStatusStripMain)
        Me.Controls.Add(Me.xToolStripMain)
        Me.Controls.Add(Me.xMenuStripMain)
        Me.MainMenuStrip = Me.xMenuStripMain
        Me.Name = "FrmTMFMain"
        Me.Text = "FrmMain"
        Me.xMenuStripMain.ResumeLayout(False)
        Me.xMenuStripMain.PerformLayout()
        Me.xStatusStripMain.ResumeLayout(False)
        Me.xStatusStripMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xMenuStripMain As System.Windows.Forms.MenuStrip
    Friend WithEvents xToolStripMain As System.Windows.Forms.ToolStrip
    Friend WithEvents xStatusStripMain As System.Windows.Forms.StatusStrip
    Friend WithEvents xMenuTankMonitorFacade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xToolStripMenuItemRestart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMModbusExportConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMOPCConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMDBExportConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents xModbusExport As System.Windows.Forms.ToolStripStatusLabel
End Class
