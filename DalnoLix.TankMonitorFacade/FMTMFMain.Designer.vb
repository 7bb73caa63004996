<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMTMFMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMTMFMain))
        Me.xMergeContainer1 = New DevComponents.DotNetBar.RibbonBarMergeContainer()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xTMModbusExportConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.xTMDBExportConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.xTMOPCConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.xToolStripMenuItemRestart = New DevComponents.DotNetBar.ButtonItem()
        Me.xBarStatus = New DevComponents.DotNetBar.Bar()
        Me.xLableModbus = New DevComponents.DotNetBar.LabelItem()
        Me.xModbusExport = New DevComponents.DotNetBar.LabelItem()
        Me.xLabOpc = New DevComponents.DotNetBar.LabelItem()
        Me.xOpcExport = New DevComponents.DotNetBar.LabelItem()
        Me.xLabDB = New DevComponents.DotNetBar.LabelItem()
        Me.xDBExport = New DevComponents.DotNetBar.LabelItem()
        Me.xMergeContainer1.SuspendLayout()
        CType(Me.xBarStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xMergeContainer1
        '
        resources.ApplyResources(Me.xMergeContainer1, "xMergeContainer1")
        Me.xMergeContainer1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.xMergeContainer1.Controls.Add(Me.RibbonBar1)
        Me.xMergeContainer1.MergeIntoRibbonTabItemName = "xRibbonTabItemExport"
        Me.xMergeContainer1.MergeRibbonGroupName = "xRibbonGroupExport"
        Me.xMergeContainer1.MergeRibbonTabItemIndex = 0
        Me.xMergeContainer1.Name = "xMergeContainer1"
        Me.xMergeContainer1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainer1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainer1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'RibbonBar1
        '
        resources.ApplyResources(Me.RibbonBar1, "RibbonBar1")
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.DragDropSupport = True
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xTMModbusExportConfig, Me.xTMDBExportConfig, Me.xTMOPCConfig, Me.xToolStripMenuItemRestart})
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xTMModbusExportConfig
        '
        resources.ApplyResources(Me.xTMModbusExportConfig, "xTMModbusExportConfig")
        Me.xTMModbusExportConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMModbusExportConfig.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMModbusExportConfig.Name = "xTMModbusExportConfig"
        Me.xTMModbusExportConfig.SubItemsExpandWidth = 14
        Me.xTMModbusExportConfig.Symbol = ChrW(&HF08B)
        Me.xTMModbusExportConfig.SymbolSize = 20.0!
        '
        'xTMDBExportConfig
        '
        resources.ApplyResources(Me.xTMDBExportConfig, "xTMDBExportConfig")
        Me.xTMDBExportConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMDBExportConfig.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMDBExportConfig.Name = "xTMDBExportConfig"
        Me.xTMDBExportConfig.SubItemsExpandWidth = 14
        Me.xTMDBExportConfig.Symbol = ChrW(&HF08B)
        Me.xTMDBExportConfig.SymbolSize = 20.0!
        '
        'xTMOPCConfig
        '
        resources.ApplyResources(Me.xTMOPCConfig, "xTMOPCConfig")
        Me.xTMOPCConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMOPCConfig.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMOPCConfig.Name = "xTMOPCConfig"
        Me.xTMOPCConfig.SubItemsExpandWidth = 14
        Me.xTMOPCConfig.Symbol = ChrW(&HF08B)
        Me.xTMOPCConfig.SymbolSize = 20.0!
        '
        'xToolStripMenuItemRestart
        '
        resources.ApplyResources(Me.xToolStripMenuItemRestart, "xToolStripMenuItemRestart")
        Me.xToolStripMenuItemRestart.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xToolStripMenuItemRestart.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xToolStripMenuItemRestart.Name = "xToolStripMenuItemRestart"
        Me.xToolStripMenuItemRestart.SubItemsExpandWidth = 14
        Me.xToolStripMenuItemRestart.Symbol = ChrW(&HF01E)
        Me.xToolStripMenuItemRestart.SymbolSize = 20.0!
        Me.xToolStripMenuItemRestart.Visible = False
        '
        'xBarStatus
        '
        resources.ApplyResources(Me.xBarStatus, "xBarStatus")
        Me.xBarStatus.AntiAlias = True
        Me.xBarStatus.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.xBarStatus.IsMaximized = False
        Me.xBarStatus.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xLableModbus, Me.xModbusExport, Me.xLabOpc, Me.xOpcExport, Me.xLabDB, Me.xDBExport})
        Me.xBarStatus.Name = "xBarStatus"
        Me.xBarStatus.Stretch = True
        Me.xBarStatus.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.xBarStatus.TabStop = False
        '
        'xLableModbus
        '
        Me.xLableModbus.BackColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.xLableModbus, "xLableModbus")
        Me.xLableModbus.ForeColor = System.Drawing.Color.White
        Me.xLableModbus.Name = "xLableModbus"
        '
        'xModbusExport
        '
        Me.xModbusExport.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.xModbusExport, "xModbusExport")
        Me.xModbusExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.xModbusExport.Name = "xModbusExport"
        '
        'xLabOpc
        '
        Me.xLabOpc.BackColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.xLabOpc, "xLabOpc")
        Me.xLabOpc.ForeColor = System.Drawing.Color.White
        Me.xLabOpc.Name = "xLabOpc"
        '
        'xOpcExport
        '
        Me.xOpcExport.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.xOpcExport, "xOpcExport")
        Me.xOpcExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.xOpcExport.Name = "xOpcExport"
        '
        'xLabDB
        '
        Me.xLabDB.BackColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.xLabDB, "xLabDB")
        Me.xLabDB.ForeColor = System.Drawing.Color.White
        Me.xLabDB.Name = "xLabDB"
        '
        'xDBExport
        '
        Me.xDBExport.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.xDBExport, "xDBExport")
        Me.xDBExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.xDBExport.Name = "xDBExport"
        '
        'FMTMFMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xBarStatus)
        Me.Controls.Add(Me.xMergeContainer1)
        Me.DoubleBuffered = True
        Me.Name = "FMTMFMain"
        Me.xMergeContainer1.ResumeLayout(False)
        CType(Me.xBarStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xMergeContainer1 As DevComponents.DotNetBar.RibbonBarMergeContainer
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xTMModbusExportConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTMDBExportConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTMOPCConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xBarStatus As DevComponents.DotNetBar.Bar
    Friend WithEvents xToolStripMenuItemRestart As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xLableModbus As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xModbusExport As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xLabOpc As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xOpcExport As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xLabDB As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xDBExport As DevComponents.DotNetBar.LabelItem

End Class
