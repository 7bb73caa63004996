<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMCommScan
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMCommScan))
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx
        Me.GroupPanel5 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.ItemPanel7 = New DevComponents.DotNetBar.ItemPanel
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemPanel6 = New DevComponents.DotNetBar.ItemPanel
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem
        Me.ProgressBarItem2 = New DevComponents.DotNetBar.ProgressBarItem
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.ItemPanel5 = New DevComponents.DotNetBar.ItemPanel
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemPanel4 = New DevComponents.DotNetBar.ItemPanel
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.ProgressBarItem1 = New DevComponents.DotNetBar.ProgressBarItem
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.xItemPanelCIUAddress = New DevComponents.DotNetBar.ItemPanel
        Me.CheckBoxItem13 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem14 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem15 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem16 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem17 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem18 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem19 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem20 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem21 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem22 = New DevComponents.DotNetBar.CheckBoxItem
        Me.xSearchAllAddress = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.xItemPanelCOM = New DevComponents.DotNetBar.ItemPanel
        Me.CheckBoxItem7 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem8 = New DevComponents.DotNetBar.CheckBoxItem
        Me.xSearchAllCOM = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.xItemPanelBaudRate = New DevComponents.DotNetBar.ItemPanel
        Me.CheckBoxItem1 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem2 = New DevComponents.DotNetBar.CheckBoxItem
        Me.xSearchAllBaudrate = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.PanelEx2.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.PanelEx3.SuspendLayout()
        Me.GroupPanel5.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.ButtonX2)
        Me.PanelEx2.Controls.Add(Me.ButtonX1)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelEx2.Location = New System.Drawing.Point(0, 268)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(659, 47)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 1
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(336, 6)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(112, 38)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX2.TabIndex = 1
        Me.ButtonX2.Text = "取消"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(211, 6)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(112, 38)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.TabIndex = 0
        Me.ButtonX1.Text = "确定"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.PanelEx3)
        Me.PanelEx1.Controls.Add(Me.GroupPanel3)
        Me.PanelEx1.Controls.Add(Me.GroupPanel2)
        Me.PanelEx1.Controls.Add(Me.GroupPanel1)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(659, 268)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 2
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx3.Controls.Add(Me.GroupPanel5)
        Me.PanelEx3.Controls.Add(Me.ItemPanel6)
        Me.PanelEx3.Controls.Add(Me.GroupPanel4)
        Me.PanelEx3.Controls.Add(Me.ItemPanel4)
        Me.PanelEx3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx3.Location = New System.Drawing.Point(326, 0)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(333, 268)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 5
        '
        'GroupPanel5
        '
        Me.GroupPanel5.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel5.Controls.Add(Me.ItemPanel7)
        Me.GroupPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupPanel5.DrawTitleBox = False
        Me.GroupPanel5.Location = New System.Drawing.Point(0, 141)
        Me.GroupPanel5.Name = "GroupPanel5"
        Me.GroupPanel5.Size = New System.Drawing.Size(333, 127)
        '
        '
        '
        Me.GroupPanel5.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel5.Style.BackColorGradientAngle = 90
        Me.GroupPanel5.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel5.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderBottomWidth = 1
        Me.GroupPanel5.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel5.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderLeftWidth = 1
        Me.GroupPanel5.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderRightWidth = 1
        Me.GroupPanel5.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderTopWidth = 1
        Me.GroupPanel5.Style.CornerDiameter = 4
        Me.GroupPanel5.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel5.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel5.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel5.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel5.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel5.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel5.TabIndex = 3
        Me.GroupPanel5.Text = "扫描到的液位计"
        '
        'ItemPanel7
        '
        Me.ItemPanel7.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel7.ContainerControlProcessDialogKey = True
        Me.ItemPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel7.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem4})
        Me.ItemPanel7.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel7.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel7.Name = "ItemPanel7"
        Me.ItemPanel7.Size = New System.Drawing.Size(327, 103)
        Me.ItemPanel7.TabIndex = 0
        Me.ItemPanel7.Text = "ItemPanel7"
        '
        'ButtonItem4
        '
        Me.ButtonItem4.Name = "ButtonItem4"
        Me.ButtonItem4.Text = "ButtonItem2"
        '
        'ItemPanel6
        '
        Me.ItemPanel6.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel6.ContainerControlProcessDialogKey = True
        Me.ItemPanel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel6.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem3, Me.ProgressBarItem2, Me.LabelItem2})
        Me.ItemPanel6.Location = New System.Drawing.Point(0, 110)
        Me.ItemPanel6.Name = "ItemPanel6"
        Me.ItemPanel6.Size = New System.Drawing.Size(333, 31)
        Me.ItemPanel6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel6.TabIndex = 2
        Me.ItemPanel6.Text = "ItemPanel6"
        '
        'ButtonItem3
        '
        Me.ButtonItem3.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem3.Image = My.Resources.Resources.rSearch
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.Text = "扫描液位计"
        '
        'ProgressBarItem2
        '
        '
        '
        '
        Me.ProgressBarItem2.BackStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBarItem2.ChunkGradientAngle = 0.0!
        Me.ProgressBarItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ProgressBarItem2.Name = "ProgressBarItem2"
        Me.ProgressBarItem2.RecentlyUsed = False
        '
        'LabelItem2
        '
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "开始扫描液位计..."
        '
        'GroupPanel4
        '
        Me.GroupPanel4.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel4.Controls.Add(Me.ItemPanel5)
        Me.GroupPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupPanel4.DrawTitleBox = False
        Me.GroupPanel4.Location = New System.Drawing.Point(0, 31)
        Me.GroupPanel4.Name = "GroupPanel4"
        Me.GroupPanel4.Size = New System.Drawing.Size(333, 79)
        '
        '
        '
        Me.GroupPanel4.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel4.Style.BackColorGradientAngle = 90
        Me.GroupPanel4.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel4.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderBottomWidth = 1
        Me.GroupPanel4.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel4.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderLeftWidth = 1
        Me.GroupPanel4.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderRightWidth = 1
        Me.GroupPanel4.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderTopWidth = 1
        Me.GroupPanel4.Style.CornerDiameter = 4
        Me.GroupPanel4.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel4.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel4.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel4.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel4.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel4.TabIndex = 1
        Me.GroupPanel4.Text = "扫描到的CIU"
        '
        'ItemPanel5
        '
        Me.ItemPanel5.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel5.ContainerControlProcessDialogKey = True
        Me.ItemPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem2})
        Me.ItemPanel5.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel5.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel5.Name = "ItemPanel5"
        Me.ItemPanel5.Size = New System.Drawing.Size(327, 55)
        Me.ItemPanel5.TabIndex = 0
        Me.ItemPanel5.Text = "ItemPanel5"
        '
        'ButtonItem2
        '
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.Text = "ButtonItem2"
        '
        'ItemPanel4
        '
        Me.ItemPanel4.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel4.ContainerControlProcessDialogKey = True
        Me.ItemPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem1, Me.ProgressBarItem1, Me.LabelItem1})
        Me.ItemPanel4.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel4.Name = "ItemPanel4"
        Me.ItemPanel4.Size = New System.Drawing.Size(333, 31)
        Me.ItemPanel4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel4.TabIndex = 0
        Me.ItemPanel4.Text = "ItemPanel4"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem1.Image = My.Resources.Resources.rSearch
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Text = "扫描CIU"
        '
        'ProgressBarItem1
        '
        '
        '
        '
        Me.ProgressBarItem1.BackStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBarItem1.ChunkGradientAngle = 0.0!
        Me.ProgressBarItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ProgressBarItem1.Name = "ProgressBarItem1"
        Me.ProgressBarItem1.RecentlyUsed = False
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "开始扫描CIU..."
        '
        'GroupPanel3
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel3.Controls.Add(Me.xItemPanelCIUAddress)
        Me.GroupPanel3.Controls.Add(Me.xSearchAllAddress)
        Me.GroupPanel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupPanel3.DrawTitleBox = False
        Me.GroupPanel3.Location = New System.Drawing.Point(224, 0)
        Me.GroupPanel3.Name = "GroupPanel3"
        Me.GroupPanel3.Size = New System.Drawing.Size(102, 268)
        '
        '
        '
        Me.GroupPanel3.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 4
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel3.TabIndex = 4
        Me.GroupPanel3.Text = "CIU地址"
        '
        'xItemPanelCIUAddress
        '
        Me.xItemPanelCIUAddress.BackgroundStyle.Class = "ItemPanel"
        Me.xItemPanelCIUAddress.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemPanelCIUAddress.ContainerControlProcessDialogKey = True
        Me.xItemPanelCIUAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xItemPanelCIUAddress.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBoxItem13, Me.CheckBoxItem14, Me.CheckBoxItem15, Me.CheckBoxItem16, Me.CheckBoxItem17, Me.CheckBoxItem18, Me.CheckBoxItem19, Me.CheckBoxItem20, Me.CheckBoxItem21, Me.CheckBoxItem22})
        Me.xItemPanelCIUAddress.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.xItemPanelCIUAddress.Location = New System.Drawing.Point(0, 24)
        Me.xItemPanelCIUAddress.Name = "xItemPanelCIUAddress"
        Me.xItemPanelCIUAddress.Size = New System.Drawing.Size(96, 220)
        Me.xItemPanelCIUAddress.TabIndex = 2
        Me.xItemPanelCIUAddress.Text = "ItemPanel3"
        '
        'CheckBoxItem13
        '
        Me.CheckBoxItem13.Name = "CheckBoxItem13"
        Me.CheckBoxItem13.Text = "0"
        '
        'CheckBoxItem14
        '
        Me.CheckBoxItem14.Name = "CheckBoxItem14"
        Me.CheckBoxItem14.Text = "1"
        '
        'CheckBoxItem15
        '
        Me.CheckBoxItem15.Name = "CheckBoxItem15"
        Me.CheckBoxItem15.Text = "2"
        '
        'CheckBoxItem16
        '
        Me.CheckBoxItem16.Name = "CheckBoxItem16"
        Me.CheckBoxItem16.Text = "3"
        '
        'CheckBoxItem17
        '
        Me.CheckBoxItem17.Name = "CheckBoxItem17"
        Me.CheckBoxItem17.Text = "4"
        '
        'CheckBoxItem18
        '
        Me.CheckBoxItem18.Name = "CheckBoxItem18"
        Me.CheckBoxItem18.Text = "5"
        '
        'CheckBoxItem19
        '
        Me.CheckBoxItem19.Name = "CheckBoxItem19"
        Me.CheckBoxItem19.Text = "6"
        '
        'CheckBoxItem20
        '
        Me.CheckBoxItem20.Name = "CheckBoxItem20"
        Me.CheckBoxItem20.Text = "7"
        '
        'CheckBoxItem21
        '
        Me.CheckBoxItem21.Name = "CheckBoxItem21"
        Me.CheckBoxItem21.Text = "8"
        '
        'CheckBoxItem22
        '
        Me.CheckBoxItem22.Name = "CheckBoxItem22"
        Me.CheckBoxItem22.Text = "9"
        '
        'xSearchAllAddress
        '
        '
        '
        '
        Me.xSearchAllAddress.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xSearchAllAddress.Dock = System.Windows.Forms.DockStyle.Top
        Me.xSearchAllAddress.Location = New System.Drawing.Point(0, 0)
        Me.xSearchAllAddress.Name = "xSearchAllAddress"
        Me.xSearchAllAddress.Size = New System.Drawing.Size(96, 24)
        Me.xSearchAllAddress.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xSearchAllAddress.TabIndex = 1
        Me.xSearchAllAddress.Text = "扫描全部"
        '
        'GroupPanel2
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel2.Controls.Add(Me.xItemPanelCOM)
        Me.GroupPanel2.Controls.Add(Me.xSearchAllCOM)
        Me.GroupPanel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupPanel2.DrawTitleBox = False
        Me.GroupPanel2.Location = New System.Drawing.Point(117, 0)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Size = New System.Drawing.Size(107, 268)
        '
        '
        '
        Me.GroupPanel2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.TabIndex = 3
        Me.GroupPanel2.Text = "串口"
        '
        'xItemPanelCOM
        '
        Me.xItemPanelCOM.BackgroundStyle.Class = "ItemPanel"
        Me.xItemPanelCOM.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemPanelCOM.ContainerControlProcessDialogKey = True
        Me.xItemPanelCOM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xItemPanelCOM.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBoxItem7, Me.CheckBoxItem8})
        Me.xItemPanelCOM.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.xItemPanelCOM.Location = New System.Drawing.Point(0, 24)
        Me.xItemPanelCOM.Name = "xItemPanelCOM"
        Me.xItemPanelCOM.Size = New System.Drawing.Size(101, 220)
        Me.xItemPanelCOM.TabIndex = 2
        Me.xItemPanelCOM.Text = "ItemPanel2"
        '
        'CheckBoxItem7
        '
        Me.CheckBoxItem7.Name = "CheckBoxItem7"
        Me.CheckBoxItem7.Text = "COM1"
        '
        'CheckBoxItem8
        '
        Me.CheckBoxItem8.Name = "CheckBoxItem8"
        Me.CheckBoxItem8.Text = "COM2"
        '
        'xSearchAllCOM
        '
        '
        '
        '
        Me.xSearchAllCOM.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xSearchAllCOM.Dock = System.Windows.Forms.DockStyle.Top
        Me.xSearchAllCOM.Location = New System.Drawing.Point(0, 0)
        Me.xSearchAllCOM.Name = "xSearchAllCOM"
        Me.xSearchAllCOM.Size = New System.Drawing.Size(101, 24)
        Me.xSearchAllCOM.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xSearchAllCOM.TabIndex = 1
        Me.xSearchAllCOM.Text = "扫描全部"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.xItemPanelBaudRate)
        Me.GroupPanel1.Controls.Add(Me.xSearchAllBaudrate)
        Me.GroupPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupPanel1.DrawTitleBox = False
        Me.GroupPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(117, 268)
        '
        '
        '
        Me.GroupPanel1.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 4
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.TabIndex = 2
        Me.GroupPanel1.Text = "波特率"
        '
        'xItemPanelBaudRate
        '
        Me.xItemPanelBaudRate.BackgroundStyle.Class = "ItemPanel"
        Me.xItemPanelBaudRate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemPanelBaudRate.ContainerControlProcessDialogKey = True
        Me.xItemPanelBaudRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xItemPanelBaudRate.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBoxItem1, Me.CheckBoxItem2})
        Me.xItemPanelBaudRate.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.xItemPanelBaudRate.Location = New System.Drawing.Point(0, 24)
        Me.xItemPanelBaudRate.Name = "xItemPanelBaudRate"
        Me.xItemPanelBaudRate.Size = New System.Drawing.Size(111, 220)
        Me.xItemPanelBaudRate.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xItemPanelBaudRate.TabIndex = 2
        '
        'CheckBoxItem1
        '
        Me.CheckBoxItem1.Name = "CheckBoxItem1"
        Me.CheckBoxItem1.Text = "150"
        '
        'CheckBoxItem2
        '
        Me.CheckBoxItem2.Name = "CheckBoxItem2"
        Me.CheckBoxItem2.Text = "300"
        '
        'xSearchAllBaudrate
        '
        '
        '
        '
        Me.xSearchAllBaudrate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xSearchAllBaudrate.Dock = System.Windows.Forms.DockStyle.Top
        Me.xSearchAllBaudrate.Location = New System.Drawing.Point(0, 0)
        Me.xSearchAllBaudrate.Name = "xSearchAllBaudrate"
        Me.xSearchAllBaudrate.Size = New System.Drawing.Size(111, 24)
        Me.xSearchAllBaudrate.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xSearchAllBaudrate.TabIndex = 1
        Me.xSearchAllBaudrate.Text = "扫描全部"
        '
        'FMCommScan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(659, 315)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.PanelEx2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMCommScan"
        Me.Text = "自动扫描"
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx3.ResumeLayout(False)
        Me.GroupPanel5.ResumeLayout(False)
        Me.GroupPanel4.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
	Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
	Friend WithEvents xItemPanelCIUAddress As DevComponents.DotNetBar.ItemPanel
	Friend WithEvents CheckBoxItem13 As DevComponents.DotNetBar.CheckBoxItem
	Friend WithEvents CheckBoxItem14 As DevComponents.DotNetBar.CheckBoxItem
	Friend WithEvents CheckBoxItem15 As DevComponents.DotNetBar.CheckBoxItem
	Friend WithEvents CheckBoxItem16 As DevComponents.DotNetBar.CheckBoxItem
	Friend WithEvents CheckBoxItem17 As DevComponents.DotNetBar.CheckBoxItem
	Friend WithEvents CheckBoxItem18 As DevComponents.DotNetBar.CheckBoxItem
	Friend WithEvents xSearchAllAddress As DevComponents.DotNetBar.Controls.CheckBoxX
	Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
	Friend WithEvents xItemPanelCOM As DevComponents.DotNetBar.ItemPanel
	Friend WithEvents CheckBoxItem7 As DevComponents.DotNetBar.CheckBoxItem
	Friend WithEvents CheckBoxItem8 As DevComponents.DotNetBar.CheckBoxItem
	Friend WithEvents xSearchAllCOM As DevComponents.DotNetBar.Controls.CheckBoxX
	Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xItemPanelBaudRate As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents CheckBoxItem1 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBoxItem2 As DevComponents.DotNetBar.CheckBoxItem
	Friend WithEvents xSearchAllBaudrate As DevComponents.DotNetBar.Controls.CheckBoxX
	Friend WithEvents CheckBoxItem19 As DevComponents.DotNetBar.CheckBoxItem
	Friend WithEvents CheckBoxItem20 As DevComponents.DotNetBar.CheckBoxItem
	Friend WithEvents CheckBoxItem21 As DevComponents.DotNetBar.CheckBoxItem
	Friend WithEvents CheckBoxItem22 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents PanelEx3 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents GroupPanel5 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ItemPanel7 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ButtonItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemPanel6 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ButtonItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ProgressBarItem2 As DevComponents.DotNetBar.ProgressBarItem
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ItemPanel5 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemPanel4 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ProgressBarItem1 As DevComponents.DotNetBar.ProgressBarItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
End Class
