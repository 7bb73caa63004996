<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMEEMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMEEMain))
        Me.MetroTileFrame1 = New DevComponents.DotNetBar.Metro.MetroTileFrame()
        Me.xStatusBar = New DevComponents.DotNetBar.Metro.MetroStatusBar()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.xUser = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.xEnd = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.xSwitchModbus = New DevComponents.DotNetBar.SwitchButtonItem()
        Me.xConfigModbus = New DevComponents.DotNetBar.ButtonItem()
        Me.xMTItemModbusExport = New DevComponents.DotNetBar.Metro.MetroTileItem()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.xSwitchDatabase = New DevComponents.DotNetBar.SwitchButtonItem()
        Me.xConfigDatabase = New DevComponents.DotNetBar.ButtonItem()
        Me.xMTItemDBExport = New DevComponents.DotNetBar.Metro.MetroTileItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.xSwitchOPC = New DevComponents.DotNetBar.SwitchButtonItem()
        Me.xConfigOPC = New DevComponents.DotNetBar.ButtonItem()
        Me.xMTItemOPCExport = New DevComponents.DotNetBar.Metro.MetroTileItem()
        Me.xNotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.xContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.xMenuForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.xContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MetroTileFrame1
        '
        resources.ApplyResources(Me.MetroTileFrame1, "MetroTileFrame1")
        Me.MetroTileFrame1.TileColor = DevComponents.DotNetBar.Metro.eMetroTileColor.Default
        Me.MetroTileFrame1.TileStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xStatusBar
        '
        resources.ApplyResources(Me.xStatusBar, "xStatusBar")
        Me.xStatusBar.BackColor = System.Drawing.Color.SkyBlue
        '
        '
        '
        Me.xStatusBar.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.xStatusBar.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.xStatusBar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xStatusBar.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.xStatusBar.BackgroundStyle.TextColor = System.Drawing.Color.White
        Me.xStatusBar.ContainerControlProcessDialogKey = True
        Me.xStatusBar.DragDropSupport = True
        Me.xStatusBar.ForeColor = System.Drawing.Color.White
        Me.xStatusBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp, Me.xUser, Me.xClose, Me.xEnd})
        Me.xStatusBar.Name = "xStatusBar"
        '
        'xHelp
        '
        resources.ApplyResources(Me.xHelp, "xHelp")
        Me.xHelp.ForeColor = System.Drawing.Color.White
        Me.xHelp.Name = "xHelp"
        Me.xHelp.Stretch = True
        '
        'xUser
        '
        resources.ApplyResources(Me.xUser, "xUser")
        Me.xUser.ForeColor = System.Drawing.Color.White
        Me.xUser.Name = "xUser"
        '
        'xClose
        '
        resources.ApplyResources(Me.xClose, "xClose")
        Me.xClose.ForeColor = System.Drawing.Color.White
        Me.xClose.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xClose.Name = "xClose"
        '
        'xEnd
        '
        resources.ApplyResources(Me.xEnd, "xEnd")
        Me.xEnd.ForeColor = System.Drawing.Color.White
        Me.xEnd.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xEnd.Name = "xEnd"
        '
        'ItemPanel1
        '
        resources.ApplyResources(Me.ItemPanel1, "ItemPanel1")
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer3, Me.xMTItemModbusExport, Me.ItemContainer1, Me.xMTItemDBExport, Me.ItemContainer2, Me.xMTItemOPCExport})
        Me.ItemPanel1.ItemSpacing = 5
        Me.ItemPanel1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.ReserveLeftSpace = False
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.ItemContainer3, "ItemContainer3")
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem3, Me.xSwitchModbus, Me.xConfigModbus})
        Me.ItemContainer3.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem3
        '
        resources.ApplyResources(Me.LabelItem3, "LabelItem3")
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Width = 200
        '
        'xSwitchModbus
        '
        Me.xSwitchModbus.ButtonWidth = 100
        resources.ApplyResources(Me.xSwitchModbus, "xSwitchModbus")
        Me.xSwitchModbus.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xSwitchModbus.Name = "xSwitchModbus"
        Me.xSwitchModbus.TextVisible = False
        '
        'xConfigModbus
        '
        resources.ApplyResources(Me.xConfigModbus, "xConfigModbus")
        Me.xConfigModbus.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xConfigModbus.Name = "xConfigModbus"
        '
        'xMTItemModbusExport
        '
        Me.xMTItemModbusExport.AutoRotateFramesInterval = 5000
        resources.ApplyResources(Me.xMTItemModbusExport, "xMTItemModbusExport")
        Me.xMTItemModbusExport.Name = "xMTItemModbusExport"
        Me.xMTItemModbusExport.NotificationMarkColor = System.Drawing.Color.Green
        Me.xMTItemModbusExport.NotificationMarkPosition = DevComponents.DotNetBar.eNotificationMarkPosition.TopLeft
        Me.xMTItemModbusExport.NotificationMarkSize = 16
        Me.xMTItemModbusExport.Symbol = ChrW(&HF090)
        Me.xMTItemModbusExport.SymbolColor = System.Drawing.Color.White
        Me.xMTItemModbusExport.TileColor = DevComponents.DotNetBar.Metro.eMetroTileColor.Default
        Me.xMTItemModbusExport.TileStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMTItemModbusExport.TitleTextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.ItemContainer1, "ItemContainer1")
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem2, Me.xSwitchDatabase, Me.xConfigDatabase})
        Me.ItemContainer1.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem2
        '
        resources.ApplyResources(Me.LabelItem2, "LabelItem2")
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Width = 200
        '
        'xSwitchDatabase
        '
        Me.xSwitchDatabase.ButtonWidth = 100
        resources.ApplyResources(Me.xSwitchDatabase, "xSwitchDatabase")
        Me.xSwitchDatabase.Name = "xSwitchDatabase"
        Me.xSwitchDatabase.SwitchWidth = 30
        Me.xSwitchDatabase.TextVisible = False
        '
        'xConfigDatabase
        '
        resources.ApplyResources(Me.xConfigDatabase, "xConfigDatabase")
        Me.xConfigDatabase.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xConfigDatabase.Name = "xConfigDatabase"
        '
        'xMTItemDBExport
        '
        Me.xMTItemDBExport.AutoRotateFramesInterval = 5000
        resources.ApplyResources(Me.xMTItemDBExport, "xMTItemDBExport")
        Me.xMTItemDBExport.Name = "xMTItemDBExport"
        Me.xMTItemDBExport.NotificationMarkColor = System.Drawing.Color.White
        Me.xMTItemDBExport.NotificationMarkOffset = New System.Drawing.Point(0, 0)
        Me.xMTItemDBExport.NotificationMarkPosition = DevComponents.DotNetBar.eNotificationMarkPosition.BottomLeft
        Me.xMTItemDBExport.NotificationMarkSize = 32
        Me.xMTItemDBExport.Symbol = ChrW(&HF090)
        Me.xMTItemDBExport.SymbolColor = System.Drawing.Color.White
        Me.xMTItemDBExport.TileColor = DevComponents.DotNetBar.Metro.eMetroTileColor.Default
        Me.xMTItemDBExport.TileStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMTItemDBExport.TitleTextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.ItemContainer2, "ItemContainer2")
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.xSwitchOPC, Me.xConfigOPC})
        Me.ItemContainer2.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem1
        '
        resources.ApplyResources(Me.LabelItem1, "LabelItem1")
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Width = 200
        '
        'xSwitchOPC
        '
        Me.xSwitchOPC.ButtonWidth = 100
        resources.ApplyResources(Me.xSwitchOPC, "xSwitchOPC")
        Me.xSwitchOPC.Name = "xSwitchOPC"
        Me.xSwitchOPC.TextVisible = False
        '
        'xConfigOPC
        '
        resources.ApplyResources(Me.xConfigOPC, "xConfigOPC")
        Me.xConfigOPC.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xConfigOPC.Name = "xConfigOPC"
        '
        'xMTItemOPCExport
        '
        Me.xMTItemOPCExport.AutoRotateFramesInterval = 5000
        resources.ApplyResources(Me.xMTItemOPCExport, "xMTItemOPCExport")
        Me.xMTItemOPCExport.Name = "xMTItemOPCExport"
        Me.xMTItemOPCExport.NotificationMarkColor = System.Drawing.Color.Green
        Me.xMTItemOPCExport.NotificationMarkPosition = DevComponents.DotNetBar.eNotificationMarkPosition.TopLeft
        Me.xMTItemOPCExport.NotificationMarkSize = 16
        Me.xMTItemOPCExport.Symbol = ChrW(&HF090)
        Me.xMTItemOPCExport.SymbolColor = System.Drawing.Color.White
        Me.xMTItemOPCExport.TileColor = DevComponents.DotNetBar.Metro.eMetroTileColor.Default
        Me.xMTItemOPCExport.TileStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMTItemOPCExport.TitleTextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        '
        'xNotifyIcon
        '
        resources.ApplyResources(Me.xNotifyIcon, "xNotifyIcon")
        Me.xNotifyIcon.ContextMenuStrip = Me.xContextMenuStrip
        '
        'xContextMenuStrip
        '
        resources.ApplyResources(Me.xContextMenuStrip, "xContextMenuStrip")
        Me.xContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xMenuForm, Me.xMenuEnd})
        Me.xContextMenuStrip.Name = "xContextMenuStrip"
        '
        'xMenuForm
        '
        resources.ApplyResources(Me.xMenuForm, "xMenuForm")
        Me.xMenuForm.Name = "xMenuForm"
        '
        'xMenuEnd
        '
        resources.ApplyResources(Me.xMenuEnd, "xMenuEnd")
        Me.xMenuEnd.Name = "xMenuEnd"
        Me.xMenuEnd.Tag = "DalnoLix.Main.System.Exit"
        '
        'FMEEMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ItemPanel1)
        Me.Controls.Add(Me.xStatusBar)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMEEMain"
        Me.ShowIcon = False
        Me.xContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents xNotifyIcon As NotifyIcon
    Friend WithEvents xContextMenuStrip As ContextMenuStrip
    Friend WithEvents xMenuForm As ToolStripMenuItem
    Friend WithEvents xMenuEnd As ToolStripMenuItem
    Friend WithEvents xSwitchModbus As DevComponents.DotNetBar.SwitchButtonItem
    Friend WithEvents xSwitchDatabase As DevComponents.DotNetBar.SwitchButtonItem
    Friend WithEvents xSwitchOPC As DevComponents.DotNetBar.SwitchButtonItem
    Private WithEvents MetroTileFrame1 As DevComponents.DotNetBar.Metro.MetroTileFrame
    Private WithEvents xStatusBar As DevComponents.DotNetBar.Metro.MetroStatusBar
    Private WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Private WithEvents xMTItemModbusExport As DevComponents.DotNetBar.Metro.MetroTileItem
    Private WithEvents xMTItemDBExport As DevComponents.DotNetBar.Metro.MetroTileItem
    Private WithEvents xMTItemOPCExport As DevComponents.DotNetBar.Metro.MetroTileItem
    Private WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Private WithEvents xEnd As DevComponents.DotNetBar.ButtonItem
    Private WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Private WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Private WithEvents xConfigDatabase As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Private WithEvents xConfigOPC As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Private WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Private WithEvents xConfigModbus As DevComponents.DotNetBar.ButtonItem
    Private WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Private WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Private WithEvents xUser As DevComponents.DotNetBar.ButtonItem
End Class
