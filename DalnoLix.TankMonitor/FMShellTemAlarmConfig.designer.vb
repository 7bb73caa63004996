<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMShellTemAlarmConfig
    Inherits DalnoLix.MaxFormBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMShellTemAlarmConfig))
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.xColorHDIFF = New DevComponents.DotNetBar.ColorPickerButton()
        Me.xColorDIFF = New DevComponents.DotNetBar.ColorPickerButton()
        Me.xColorLL = New DevComponents.DotNetBar.ColorPickerButton()
        Me.xColorL = New DevComponents.DotNetBar.ColorPickerButton()
        Me.xColorH = New DevComponents.DotNetBar.ColorPickerButton()
        Me.xColorHH = New DevComponents.DotNetBar.ColorPickerButton()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.xEnableHH = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.xHH = New DevComponents.DotNetBar.TextBoxItem()
        Me.xSetColorHH = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.xEnableH = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.xH = New DevComponents.DotNetBar.TextBoxItem()
        Me.xSetColorH = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.xEnableL = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.xL = New DevComponents.DotNetBar.TextBoxItem()
        Me.xSetColorL = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlContainerItem4 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer()
        Me.xEnableLL = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem4 = New DevComponents.DotNetBar.LabelItem()
        Me.xLL = New DevComponents.DotNetBar.TextBoxItem()
        Me.xSetColorLL = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlContainerItem5 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer5 = New DevComponents.DotNetBar.ItemContainer()
        Me.xEnableDIFF = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem5 = New DevComponents.DotNetBar.LabelItem()
        Me.xDIFF = New DevComponents.DotNetBar.TextBoxItem()
        Me.xSetColorDIFF = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlContainerItem6 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer6 = New DevComponents.DotNetBar.ItemContainer()
        Me.xEnableHDIFF = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem6 = New DevComponents.DotNetBar.LabelItem()
        Me.xHDIFF = New DevComponents.DotNetBar.TextBoxItem()
        Me.xSetColorHDIFF = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlContainerItem7 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.xOK = New DevComponents.DotNetBar.ButtonItem()
        Me.xCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemPanel1.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ItemPanel1
        '
        Me.ItemPanel1.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Controls.Add(Me.xColorHH)
        Me.ItemPanel1.Controls.Add(Me.xColorH)
        Me.ItemPanel1.Controls.Add(Me.xColorL)
        Me.ItemPanel1.Controls.Add(Me.xColorLL)
        Me.ItemPanel1.Controls.Add(Me.xColorDIFF)
        Me.ItemPanel1.Controls.Add(Me.xColorHDIFF)
        Me.ItemPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.ItemContainer2, Me.ItemContainer3, Me.ItemContainer4, Me.ItemContainer5, Me.ItemContainer6})
        Me.ItemPanel1.ItemSpacing = 2
        Me.ItemPanel1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(379, 159)
        Me.ItemPanel1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ItemPanel1.TabIndex = 0
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'xColorHDIFF
        '
        Me.xColorHDIFF.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xColorHDIFF.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xColorHDIFF.Image = CType(resources.GetObject("xColorHDIFF.Image"), System.Drawing.Image)
        Me.xColorHDIFF.Location = New System.Drawing.Point(278, 138)
        Me.xColorHDIFF.Name = "xColorHDIFF"
        Me.xColorHDIFF.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.xColorHDIFF.Size = New System.Drawing.Size(37, 23)
        Me.xColorHDIFF.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xColorHDIFF.TabIndex = 2
        '
        'xColorDIFF
        '
        Me.xColorDIFF.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xColorDIFF.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xColorDIFF.Image = CType(resources.GetObject("xColorDIFF.Image"), System.Drawing.Image)
        Me.xColorDIFF.Location = New System.Drawing.Point(278, 111)
        Me.xColorDIFF.Name = "xColorDIFF"
        Me.xColorDIFF.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.xColorDIFF.Size = New System.Drawing.Size(37, 23)
        Me.xColorDIFF.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xColorDIFF.TabIndex = 2
        '
        'xColorLL
        '
        Me.xColorLL.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xColorLL.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xColorLL.Image = CType(resources.GetObject("xColorLL.Image"), System.Drawing.Image)
        Me.xColorLL.Location = New System.Drawing.Point(278, 84)
        Me.xColorLL.Name = "xColorLL"
        Me.xColorLL.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.xColorLL.Size = New System.Drawing.Size(37, 23)
        Me.xColorLL.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xColorLL.TabIndex = 2
        '
        'xColorL
        '
        Me.xColorL.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xColorL.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xColorL.Image = CType(resources.GetObject("xColorL.Image"), System.Drawing.Image)
        Me.xColorL.Location = New System.Drawing.Point(278, 57)
        Me.xColorL.Name = "xColorL"
        Me.xColorL.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.xColorL.Size = New System.Drawing.Size(37, 23)
        Me.xColorL.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xColorL.TabIndex = 2
        '
        'xColorH
        '
        Me.xColorH.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xColorH.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xColorH.Image = CType(resources.GetObject("xColorH.Image"), System.Drawing.Image)
        Me.xColorH.Location = New System.Drawing.Point(278, 30)
        Me.xColorH.Name = "xColorH"
        Me.xColorH.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.xColorH.Size = New System.Drawing.Size(37, 23)
        Me.xColorH.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xColorH.TabIndex = 2
        '
        'xColorHH
        '
        Me.xColorHH.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xColorHH.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange
        Me.xColorHH.Image = CType(resources.GetObject("xColorHH.Image"), System.Drawing.Image)
        Me.xColorHH.Location = New System.Drawing.Point(278, 3)
        Me.xColorHH.Name = "xColorHH"
        Me.xColorHH.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.xColorHH.Size = New System.Drawing.Size(37, 23)
        Me.xColorHH.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xColorHH.TabIndex = 0
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xEnableHH, Me.LabelItem1, Me.xHH, Me.xSetColorHH, Me.ControlContainerItem1})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xEnableHH
        '
        Me.xEnableHH.Name = "xEnableHH"
        Me.xEnableHH.Text = "启用"
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "高高报警值"
        Me.LabelItem1.Width = 80
        '
        'xHH
        '
        Me.xHH.Name = "xHH"
        Me.xHH.Text = "TextBoxItem1"
        Me.xHH.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'xSetColorHH
        '
        Me.xSetColorHH.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSetColorHH.Name = "xSetColorHH"
        Me.xSetColorHH.Text = "报警颜色选择"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.xColorHH
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xEnableH, Me.LabelItem2, Me.xH, Me.xSetColorH, Me.ControlContainerItem3})
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xEnableH
        '
        Me.xEnableH.Name = "xEnableH"
        Me.xEnableH.Text = "启用"
        '
        'LabelItem2
        '
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "高报警值"
        Me.LabelItem2.Width = 80
        '
        'xH
        '
        Me.xH.Name = "xH"
        Me.xH.Text = "TextBoxItem1"
        Me.xH.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'xSetColorH
        '
        Me.xSetColorH.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSetColorH.Name = "xSetColorH"
        Me.xSetColorH.Text = "报警颜色选择"
        '
        'ControlContainerItem3
        '
        Me.ControlContainerItem3.AllowItemResize = False
        Me.ControlContainerItem3.Control = Me.xColorH
        Me.ControlContainerItem3.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem3.Name = "ControlContainerItem3"
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xEnableL, Me.LabelItem3, Me.xL, Me.xSetColorL, Me.ControlContainerItem4})
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xEnableL
        '
        Me.xEnableL.Name = "xEnableL"
        Me.xEnableL.Text = "启用"
        '
        'LabelItem3
        '
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Text = "低报警值"
        Me.LabelItem3.Width = 80
        '
        'xL
        '
        Me.xL.Name = "xL"
        Me.xL.Text = "TextBoxItem1"
        Me.xL.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'xSetColorL
        '
        Me.xSetColorL.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSetColorL.Name = "xSetColorL"
        Me.xSetColorL.Text = "报警颜色选择"
        '
        'ControlContainerItem4
        '
        Me.ControlContainerItem4.AllowItemResize = False
        Me.ControlContainerItem4.Control = Me.xColorL
        Me.ControlContainerItem4.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem4.Name = "ControlContainerItem4"
        '
        'ItemContainer4
        '
        Me.ItemContainer4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xEnableLL, Me.LabelItem4, Me.xLL, Me.xSetColorLL, Me.ControlContainerItem5})
        Me.ItemContainer4.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xEnableLL
        '
        Me.xEnableLL.Name = "xEnableLL"
        Me.xEnableLL.Text = "启用"
        '
        'LabelItem4
        '
        Me.LabelItem4.Name = "LabelItem4"
        Me.LabelItem4.Text = "低低报警值"
        Me.LabelItem4.Width = 80
        '
        'xLL
        '
        Me.xLL.Name = "xLL"
        Me.xLL.Text = "TextBoxItem1"
        Me.xLL.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'xSetColorLL
        '
        Me.xSetColorLL.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSetColorLL.Name = "xSetColorLL"
        Me.xSetColorLL.Text = "报警颜色选择"
        '
        'ControlContainerItem5
        '
        Me.ControlContainerItem5.AllowItemResize = False
        Me.ControlContainerItem5.Control = Me.xColorLL
        Me.ControlContainerItem5.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem5.Name = "ControlContainerItem5"
        '
        'ItemContainer5
        '
        Me.ItemContainer5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer5.Name = "ItemContainer5"
        Me.ItemContainer5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xEnableDIFF, Me.LabelItem5, Me.xDIFF, Me.xSetColorDIFF, Me.ControlContainerItem6})
        Me.ItemContainer5.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xEnableDIFF
        '
        Me.xEnableDIFF.Name = "xEnableDIFF"
        Me.xEnableDIFF.Text = "启用"
        '
        'LabelItem5
        '
        Me.LabelItem5.Name = "LabelItem5"
        Me.LabelItem5.Text = "偏差报警值"
        Me.LabelItem5.Width = 80
        '
        'xDIFF
        '
        Me.xDIFF.Name = "xDIFF"
        Me.xDIFF.Text = "TextBoxItem1"
        Me.xDIFF.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'xSetColorDIFF
        '
        Me.xSetColorDIFF.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSetColorDIFF.Name = "xSetColorDIFF"
        Me.xSetColorDIFF.Text = "报警颜色选择"
        '
        'ControlContainerItem6
        '
        Me.ControlContainerItem6.AllowItemResize = False
        Me.ControlContainerItem6.Control = Me.xColorDIFF
        Me.ControlContainerItem6.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem6.Name = "ControlContainerItem6"
        '
        'ItemContainer6
        '
        Me.ItemContainer6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer6.Name = "ItemContainer6"
        Me.ItemContainer6.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xEnableHDIFF, Me.LabelItem6, Me.xHDIFF, Me.xSetColorHDIFF, Me.ControlContainerItem7})
        Me.ItemContainer6.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xEnableHDIFF
        '
        Me.xEnableHDIFF.Name = "xEnableHDIFF"
        Me.xEnableHDIFF.Text = "启用"
        '
        'LabelItem6
        '
        Me.LabelItem6.Name = "LabelItem6"
        Me.LabelItem6.Text = "高偏差报警值"
        Me.LabelItem6.Width = 80
        '
        'xHDIFF
        '
        Me.xHDIFF.Name = "xHDIFF"
        Me.xHDIFF.Text = "TextBoxItem1"
        Me.xHDIFF.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'xSetColorHDIFF
        '
        Me.xSetColorHDIFF.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSetColorHDIFF.Name = "xSetColorHDIFF"
        Me.xSetColorHDIFF.Text = "报警颜色选择"
        '
        'ControlContainerItem7
        '
        Me.ControlContainerItem7.AllowItemResize = False
        Me.ControlContainerItem7.Control = Me.xColorHDIFF
        Me.ControlContainerItem7.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem7.Name = "ControlContainerItem7"
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp, Me.xOK, Me.xCancel})
        Me.Bar1.Location = New System.Drawing.Point(0, 174)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(379, 29)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.Bar1.TabIndex = 1
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xHelp
        '
        Me.xHelp.Name = "xHelp"
        Me.xHelp.Text = "   "
        '
        'xOK
        '
        Me.xOK.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xOK.ForeColor = System.Drawing.Color.White
        Me.xOK.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xOK.Name = "xOK"
        Me.xOK.Symbol = ChrW(&HF00C)
        Me.xOK.Text = "确定"
        '
        'xCancel
        '
        Me.xCancel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xCancel.ForeColor = System.Drawing.Color.White
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Symbol = ChrW(&HF00D)
        Me.xCancel.Text = "取消"
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = False
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        '
        'FMShellTemAlarmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(379, 203)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Controls.Add(Me.Bar1)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMShellTemAlarmConfig"
        Me.ShowIcon = False
        Me.Text = "表皮温度报警项配置"
        Me.ItemPanel1.ResumeLayout(False)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xEnableHH As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xHH As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents xSetColorHH As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xEnableH As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xH As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xEnableL As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xL As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xEnableLL As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents LabelItem4 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xLL As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents ItemContainer5 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xEnableDIFF As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents LabelItem5 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xDIFF As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents ItemContainer6 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xEnableHDIFF As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents LabelItem6 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xHDIFF As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents xSetColorH As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xSetColorL As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xSetColorLL As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xSetColorDIFF As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xSetColorHDIFF As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xColorHDIFF As DevComponents.DotNetBar.ColorPickerButton
    Friend WithEvents xColorDIFF As DevComponents.DotNetBar.ColorPickerButton
    Friend WithEvents xColorLL As DevComponents.DotNetBar.ColorPickerButton
    Friend WithEvents xColorL As DevComponents.DotNetBar.ColorPickerButton
    Friend WithEvents xColorH As DevComponents.DotNetBar.ColorPickerButton
    Friend WithEvents xColorHH As DevComponents.DotNetBar.ColorPickerButton
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem3 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem4 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem5 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem6 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem7 As DevComponents.DotNetBar.ControlContainerItem
End Class
