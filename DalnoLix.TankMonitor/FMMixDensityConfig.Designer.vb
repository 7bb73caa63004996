Imports DalnoLix.Base
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMMixDensityConfig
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
        Me.xSamplingPoint = New DevComponents.DotNetBar.Controls.Slider()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xBottomMargin = New DevComponents.Editors.IntegerInput()
        Me.xTopMargin = New DevComponents.Editors.IntegerInput()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.xActiveFactor = New DevComponents.Editors.DoubleInput()
        Me.xSettledFactor = New DevComponents.Editors.DoubleInput()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.xFactorType1 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem6 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.LabelItem7 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem4 = New DevComponents.DotNetBar.LabelItem()
        Me.xFactorType2 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem5 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.SliderItem1 = New DevComponents.DotNetBar.SliderItem()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xOK = New DevComponents.DotNetBar.ButtonItem()
        Me.xCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xDisableFactorWhenLowLevel = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xFactorLevel = New DevComponents.Editors.IntegerInput()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.xGetNearbyWhenNoValue = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupPanel1.SuspendLayout()
        CType(Me.xBottomMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xTopMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel2.SuspendLayout()
        Me.ItemPanel1.SuspendLayout()
        CType(Me.xActiveFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xSettledFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel3.SuspendLayout()
        CType(Me.xFactorLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xSamplingPoint
        '
        '
        '
        '
        Me.xSamplingPoint.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xSamplingPoint.Location = New System.Drawing.Point(3, 5)
        Me.xSamplingPoint.Maximum = 10000
        Me.xSamplingPoint.Name = "xSamplingPoint"
        Me.xSamplingPoint.Size = New System.Drawing.Size(58, 335)
        Me.xSamplingPoint.SliderOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.xSamplingPoint.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xSamplingPoint.TabIndex = 3
        Me.xSamplingPoint.Text = "1000"
        Me.xSamplingPoint.Value = 1000
        '
        'LabelX2
        '
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(14, 3)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(103, 25)
        Me.LabelX2.TabIndex = 4
        Me.LabelX2.Text = "上延距离(MM)"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GroupPanel1.Controls.Add(Me.xGetNearbyWhenNoValue)
        Me.GroupPanel1.Controls.Add(Me.xBottomMargin)
        Me.GroupPanel1.Controls.Add(Me.xTopMargin)
        Me.GroupPanel1.Controls.Add(Me.LabelX3)
        Me.GroupPanel1.Controls.Add(Me.LabelX2)
        Me.GroupPanel1.DrawTitleBox = False
        Me.GroupPanel1.Location = New System.Drawing.Point(92, 12)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(260, 123)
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
        Me.GroupPanel1.TabIndex = 5
        Me.GroupPanel1.Text = "采样范围"
        '
        'xBottomMargin
        '
        '
        '
        '
        Me.xBottomMargin.AllowEmptyState = False
        Me.xBottomMargin.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xBottomMargin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBottomMargin.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xBottomMargin.Location = New System.Drawing.Point(129, 39)
        Me.xBottomMargin.MaxValue = 2000
        Me.xBottomMargin.MinValue = 100
        Me.xBottomMargin.Name = "xBottomMargin"
        Me.xBottomMargin.ShowUpDown = True
        Me.xBottomMargin.Size = New System.Drawing.Size(97, 21)
        Me.xBottomMargin.TabIndex = 7
        Me.xBottomMargin.Value = 500
        '
        'xTopMargin
        '
        '
        '
        '
        Me.xTopMargin.AllowEmptyState = False
        Me.xTopMargin.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xTopMargin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTopMargin.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xTopMargin.Location = New System.Drawing.Point(129, 5)
        Me.xTopMargin.MaxValue = 3000
        Me.xTopMargin.MinValue = 100
        Me.xTopMargin.Name = "xTopMargin"
        Me.xTopMargin.ShowUpDown = True
        Me.xTopMargin.Size = New System.Drawing.Size(97, 21)
        Me.xTopMargin.TabIndex = 6
        Me.xTopMargin.Value = 1000
        '
        'LabelX3
        '
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Location = New System.Drawing.Point(14, 39)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(103, 26)
        Me.LabelX3.TabIndex = 5
        Me.LabelX3.Text = "下延距离(MM)"
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GroupPanel2.Controls.Add(Me.ItemPanel1)
        Me.GroupPanel2.DrawTitleBox = False
        Me.GroupPanel2.Location = New System.Drawing.Point(92, 150)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Size = New System.Drawing.Size(260, 163)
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
        Me.GroupPanel2.TabIndex = 6
        Me.GroupPanel2.Text = "修正参数"
        '
        'ItemPanel1
        '
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Controls.Add(Me.xActiveFactor)
        Me.ItemPanel1.Controls.Add(Me.xSettledFactor)
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem3, Me.xFactorType1, Me.ItemContainer3, Me.LabelItem4, Me.xFactorType2, Me.ItemContainer2})
        Me.ItemPanel1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel1.Location = New System.Drawing.Point(14, 3)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(234, 131)
        Me.ItemPanel1.TabIndex = 6
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'xActiveFactor
        '
        '
        '
        '
        Me.xActiveFactor.AllowEmptyState = False
        Me.xActiveFactor.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xActiveFactor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xActiveFactor.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xActiveFactor.DisplayFormat = "N0"
        Me.xActiveFactor.Increment = 1.0R
        Me.xActiveFactor.Location = New System.Drawing.Point(55, 39)
        Me.xActiveFactor.MaxValue = 200.0R
        Me.xActiveFactor.MinValue = 0R
        Me.xActiveFactor.Name = "xActiveFactor"
        Me.xActiveFactor.ShowUpDown = True
        Me.xActiveFactor.Size = New System.Drawing.Size(79, 21)
        Me.xActiveFactor.TabIndex = 9
        Me.xActiveFactor.Value = 100.0R
        '
        'xSettledFactor
        '
        '
        '
        '
        Me.xSettledFactor.AllowEmptyState = False
        Me.xSettledFactor.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xSettledFactor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xSettledFactor.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xSettledFactor.DisplayFormat = "N1"
        Me.xSettledFactor.Increment = 1.0R
        Me.xSettledFactor.Location = New System.Drawing.Point(67, 99)
        Me.xSettledFactor.MaxValue = 100.0R
        Me.xSettledFactor.MinValue = -100.0R
        Me.xSettledFactor.Name = "xSettledFactor"
        Me.xSettledFactor.ShowUpDown = True
        Me.xSettledFactor.Size = New System.Drawing.Size(80, 21)
        Me.xSettledFactor.TabIndex = 7
        '
        'LabelItem3
        '
        Me.LabelItem3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Text = "修正方式一"
        '
        'xFactorType1
        '
        Me.xFactorType1.Name = "xFactorType1"
        Me.xFactorType1.Text = "伺服平均密度和HIMS平均密度差值"
        '
        'ItemContainer3
        '
        '
        '
        '
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem6, Me.ControlContainerItem2, Me.LabelItem7})
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem6
        '
        Me.LabelItem6.Name = "LabelItem6"
        Me.LabelItem6.Text = "修正比率"
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = True
        Me.ControlContainerItem2.Control = Me.xActiveFactor
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        Me.ControlContainerItem2.Text = "ControlContainerItem2"
        '
        'LabelItem7
        '
        Me.LabelItem7.Name = "LabelItem7"
        Me.LabelItem7.Text = "%"
        '
        'LabelItem4
        '
        Me.LabelItem4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelItem4.Name = "LabelItem4"
        Me.LabelItem4.Text = "修正方式二"
        '
        'xFactorType2
        '
        Me.xFactorType2.Name = "xFactorType2"
        Me.xFactorType2.Text = "固定修正系数"
        '
        'ItemContainer2
        '
        '
        '
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem5, Me.ControlContainerItem1})
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem5
        '
        Me.LabelItem5.Name = "LabelItem5"
        Me.LabelItem5.Text = "修正系数值"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = True
        Me.ControlContainerItem1.Control = Me.xSettledFactor
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        Me.ControlContainerItem1.Text = "ControlContainerItem1"
        '
        'SliderItem1
        '
        Me.SliderItem1.Name = "SliderItem1"
        Me.SliderItem1.Text = "SliderItem1"
        Me.SliderItem1.Value = 0
        '
        'LabelItem2
        '
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "修正系数"
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "*"
        '
        'ItemContainer1
        '
        '
        '
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.LabelItem2, Me.SliderItem1})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xOK, Me.xCancel})
        Me.Bar1.Location = New System.Drawing.Point(0, 381)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(369, 28)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.Bar1.TabIndex = 7
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xOK
        '
        Me.xOK.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xOK.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xOK.Name = "xOK"
        Me.xOK.Symbol = ChrW(&HF00C)
        Me.xOK.Text = "确定"
        '
        'xCancel
        '
        Me.xCancel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xCancel.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Symbol = ChrW(&HF00D)
        Me.xCancel.Text = "取消"
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel3.Controls.Add(Me.xSamplingPoint)
        Me.GroupPanel3.DrawTitleBox = False
        Me.GroupPanel3.Location = New System.Drawing.Point(12, 12)
        Me.GroupPanel3.Name = "GroupPanel3"
        Me.GroupPanel3.Size = New System.Drawing.Size(70, 362)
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
        Me.GroupPanel3.TabIndex = 8
        Me.GroupPanel3.Text = "采样点"
        '
        'xDisableFactorWhenLowLevel
        '
        '
        '
        '
        Me.xDisableFactorWhenLowLevel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xDisableFactorWhenLowLevel.Checked = True
        Me.xDisableFactorWhenLowLevel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xDisableFactorWhenLowLevel.CheckValue = "Y"
        Me.xDisableFactorWhenLowLevel.Location = New System.Drawing.Point(109, 320)
        Me.xDisableFactorWhenLowLevel.Name = "xDisableFactorWhenLowLevel"
        Me.xDisableFactorWhenLowLevel.Size = New System.Drawing.Size(187, 23)
        Me.xDisableFactorWhenLowLevel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xDisableFactorWhenLowLevel.TabIndex = 9
        Me.xDisableFactorWhenLowLevel.Text = "液位低于指定值时，不修正"
        '
        'xFactorLevel
        '
        '
        '
        '
        Me.xFactorLevel.AllowEmptyState = False
        Me.xFactorLevel.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xFactorLevel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xFactorLevel.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xFactorLevel.Location = New System.Drawing.Point(245, 350)
        Me.xFactorLevel.MaxValue = 3000
        Me.xFactorLevel.MinValue = 100
        Me.xFactorLevel.Name = "xFactorLevel"
        Me.xFactorLevel.ShowUpDown = True
        Me.xFactorLevel.Size = New System.Drawing.Size(76, 21)
        Me.xFactorLevel.TabIndex = 11
        Me.xFactorLevel.Value = 1000
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(109, 349)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(130, 25)
        Me.LabelX1.TabIndex = 10
        Me.LabelX1.Text = "此液位下不修正(MM)"
        '
        'xGetNearbyWhenNoValue
        '
        '
        '
        '
        Me.xGetNearbyWhenNoValue.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGetNearbyWhenNoValue.Checked = True
        Me.xGetNearbyWhenNoValue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xGetNearbyWhenNoValue.CheckValue = "Y"
        Me.xGetNearbyWhenNoValue.Location = New System.Drawing.Point(14, 73)
        Me.xGetNearbyWhenNoValue.Name = "xGetNearbyWhenNoValue"
        Me.xGetNearbyWhenNoValue.Size = New System.Drawing.Size(234, 23)
        Me.xGetNearbyWhenNoValue.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xGetNearbyWhenNoValue.TabIndex = 10
        Me.xGetNearbyWhenNoValue.Text = "采样范围内无密度值时，取最近点"
        '
        'FMMixDensityConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(369, 409)
        Me.Controls.Add(Me.xFactorLevel)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.xDisableFactorWhenLowLevel)
        Me.Controls.Add(Me.GroupPanel3)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMMixDensityConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "混合密度修正"
        Me.GroupPanel1.ResumeLayout(False)
        CType(Me.xBottomMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xTopMargin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel2.ResumeLayout(False)
        Me.ItemPanel1.ResumeLayout(False)
        CType(Me.xActiveFactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xSettledFactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel3.ResumeLayout(False)
        CType(Me.xFactorLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xSamplingPoint As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xBottomMargin As DevComponents.Editors.IntegerInput
    Friend WithEvents xTopMargin As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents xSettledFactor As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xFactorType1 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents LabelItem4 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xFactorType2 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem5 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents SliderItem1 As DevComponents.DotNetBar.SliderItem
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xActiveFactor As DevComponents.Editors.DoubleInput
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem6 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents LabelItem7 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xGetNearbyWhenNoValue As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xDisableFactorWhenLowLevel As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xFactorLevel As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
End Class
