Partial Class FMCalc
    Inherits DevComponents.DotNetBar.Office2007Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.xTank = New System.Windows.Forms.ComboBox()
        Me.xUserTasks = New System.Windows.Forms.ComboBox()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.xTaskObject = New System.Windows.Forms.ComboBox()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xTankOilStatus = New ListControlCache()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xProductName = New DevComponents.DotNetBar.LabelX()
        Me.xUserName = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.xBaoShui = New ListControlCache()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.xStoreType = New ListControlCache()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.xLevel1 = New DevComponents.Editors.DoubleInput()
        Me.xTemperature1 = New DevComponents.Editors.DoubleInput()
        Me.xAirTemperature1 = New DevComponents.Editors.DoubleInput()
        Me.xMoistrue1 = New DevComponents.Editors.DoubleInput()
        Me.xWaterLevel1 = New DevComponents.Editors.DoubleInput()
        Me.xRefDensity1 = New DevComponents.Editors.DoubleInput()
        Me.xRefDensity2 = New DevComponents.Editors.DoubleInput()
        Me.xWaterLevel2 = New DevComponents.Editors.DoubleInput()
        Me.xMoistrue2 = New DevComponents.Editors.DoubleInput()
        Me.xAirTemperature2 = New DevComponents.Editors.DoubleInput()
        Me.xTemperature2 = New DevComponents.Editors.DoubleInput()
        Me.xLevel2 = New DevComponents.Editors.DoubleInput()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xPanelAfter = New DevComponents.DotNetBar.PanelEx()
        Me.xCancellation = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX39 = New DevComponents.DotNetBar.LabelX()
        Me.xSaveTime2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.xRecord2 = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX41 = New DevComponents.DotNetBar.LabelX()
        Me.xInputLastRecord2 = New DevComponents.DotNetBar.ButtonX()
        Me.xInputReal2 = New DevComponents.DotNetBar.ButtonX()
        Me.xGetReal2 = New DevComponents.DotNetBar.ButtonX()
        Me.xPanelBefore = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX59 = New DevComponents.DotNetBar.LabelX()
        Me.xRecord1 = New DevComponents.DotNetBar.ButtonX()
        Me.xSaveTime1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX40 = New DevComponents.DotNetBar.LabelX()
        Me.xInputLastRecord1 = New DevComponents.DotNetBar.ButtonX()
        Me.xInputReal1 = New DevComponents.DotNetBar.ButtonX()
        Me.xGetReal1 = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xBookCode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX45 = New DevComponents.DotNetBar.LabelX()
        Me.xWaste = New DevComponents.DotNetBar.LabelX()
        Me.LabelX44 = New DevComponents.DotNetBar.LabelX()
        Me.xBookAmount = New DevComponents.Editors.DoubleInput()
        Me.LabelX42 = New DevComponents.DotNetBar.LabelX()
        Me.xTGSVChanged = New DevComponents.DotNetBar.LabelX()
        Me.xClose = New DevComponents.DotNetBar.ButtonX()
        Me.xTovChanged = New DevComponents.DotNetBar.LabelX()
        Me.xObsDensityChanged = New DevComponents.DotNetBar.LabelX()
        Me.xMositrueChanged = New DevComponents.DotNetBar.LabelX()
        Me.xWeightInAirChanged = New DevComponents.DotNetBar.LabelX()
        Me.LabelX64 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX65 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX67 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX68 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX70 = New DevComponents.DotNetBar.LabelX()
        Me.xWeightInVacuo2 = New DevComponents.DotNetBar.LabelX()
        Me.xWeightInAir2 = New DevComponents.DotNetBar.LabelX()
        Me.xTGSV2 = New DevComponents.DotNetBar.LabelX()
        Me.xGTOV2 = New DevComponents.DotNetBar.LabelX()
        Me.xWaterVolume2 = New DevComponents.DotNetBar.LabelX()
        Me.xVCF2 = New DevComponents.DotNetBar.LabelX()
        Me.xObsDensity2 = New DevComponents.DotNetBar.LabelX()
        Me.xHYCorrectionVol2 = New DevComponents.DotNetBar.LabelX()
        Me.xTov2 = New DevComponents.DotNetBar.LabelX()
        Me.xWeightInVacuo1 = New DevComponents.DotNetBar.LabelX()
        Me.xWeightInAir1 = New DevComponents.DotNetBar.LabelX()
        Me.xTGSV1 = New DevComponents.DotNetBar.LabelX()
        Me.xGTOV1 = New DevComponents.DotNetBar.LabelX()
        Me.xWaterVolume1 = New DevComponents.DotNetBar.LabelX()
        Me.xVCF1 = New DevComponents.DotNetBar.LabelX()
        Me.xObsDensity1 = New DevComponents.DotNetBar.LabelX()
        Me.xHYCorrectionVol1 = New DevComponents.DotNetBar.LabelX()
        Me.xTov1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX31 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX32 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX34 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX35 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX36 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX37 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX38 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.GroupPanel1.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        CType(Me.xLevel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xTemperature1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xAirTemperature1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xMoistrue1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xWaterLevel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xRefDensity1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xRefDensity2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xWaterLevel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xMoistrue2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xAirTemperature2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xTemperature2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xLevel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel3.SuspendLayout()
        Me.xPanelAfter.SuspendLayout()
        CType(Me.xSaveTime2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xPanelBefore.SuspendLayout()
        CType(Me.xSaveTime1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel4.SuspendLayout()
        CType(Me.xBookAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(13, 6)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(135, 28)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "作业罐:"
        '
        'xTank
        '
        Me.xTank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xTank.FormattingEnabled = True
        Me.xTank.Location = New System.Drawing.Point(192, 6)
        Me.xTank.Margin = New System.Windows.Forms.Padding(4)
        Me.xTank.Name = "xTank"
        Me.xTank.Size = New System.Drawing.Size(215, 28)
        Me.xTank.TabIndex = 2
        '
        'xUserTasks
        '
        Me.xUserTasks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xUserTasks.FormattingEnabled = True
        Me.xUserTasks.Location = New System.Drawing.Point(563, 6)
        Me.xUserTasks.Margin = New System.Windows.Forms.Padding(4)
        Me.xUserTasks.Name = "xUserTasks"
        Me.xUserTasks.Size = New System.Drawing.Size(215, 28)
        Me.xUserTasks.TabIndex = 17
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX2.Location = New System.Drawing.Point(420, 6)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(135, 28)
        Me.LabelX2.TabIndex = 3
        Me.LabelX2.Text = "作业内容:"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX3.Location = New System.Drawing.Point(13, 51)
        Me.LabelX3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(140, 28)
        Me.LabelX3.TabIndex = 21
        Me.LabelX3.Text = "油罐油品状态:"
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX4.Location = New System.Drawing.Point(420, 51)
        Me.LabelX4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(135, 28)
        Me.LabelX4.TabIndex = 22
        Me.LabelX4.Text = "作业单位:"
        '
        'xTaskObject
        '
        Me.xTaskObject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xTaskObject.FormattingEnabled = True
        Me.xTaskObject.Location = New System.Drawing.Point(563, 51)
        Me.xTaskObject.Margin = New System.Windows.Forms.Padding(4)
        Me.xTaskObject.Name = "xTaskObject"
        Me.xTaskObject.Size = New System.Drawing.Size(215, 28)
        Me.xTaskObject.TabIndex = 23
        '
        'GroupPanel1
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.xTank)
        Me.GroupPanel1.Controls.Add(Me.xTaskObject)
        Me.GroupPanel1.Controls.Add(Me.LabelX1)
        Me.GroupPanel1.Controls.Add(Me.LabelX4)
        Me.GroupPanel1.Controls.Add(Me.LabelX2)
        Me.GroupPanel1.Controls.Add(Me.LabelX3)
        Me.GroupPanel1.Controls.Add(Me.xUserTasks)
        Me.GroupPanel1.Controls.Add(Me.xTankOilStatus)
        Me.GroupPanel1.DrawTitleBox = False
        Me.GroupPanel1.Location = New System.Drawing.Point(3, 4)
        Me.GroupPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(876, 100)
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
        Me.GroupPanel1.TabIndex = 24
        '
        'xTankOilStatus
        '
        Me.xTankOilStatus.comboxBackColor = System.Drawing.SystemColors.Window
        Me.xTankOilStatus.comboxForeColor = System.Drawing.SystemColors.WindowText
        Me.xTankOilStatus.Font = New System.Drawing.Font("微软雅黑", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTankOilStatus.Location = New System.Drawing.Point(192, 51)
        Me.xTankOilStatus.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.xTankOilStatus.mCacheClass = "ListControlCache"
        Me.xTankOilStatus.mCacheName = "IXSARIATankOilStatus"
        Me.xTankOilStatus.mCacheTitle = "油罐油品状态"
        Me.xTankOilStatus.mClassControl = Nothing
        Me.xTankOilStatus.mDropDownStype = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xTankOilStatus.mHideEditButton = True
        Me.xTankOilStatus.mShowCaption = False
        Me.xTankOilStatus.Name = "xTankOilStatus"
        Me.xTankOilStatus.Size = New System.Drawing.Size(215, 35)
        Me.xTankOilStatus.TabIndex = 19
        '
        'GroupPanel2
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.xProductName)
        Me.GroupPanel2.Controls.Add(Me.xUserName)
        Me.GroupPanel2.Controls.Add(Me.LabelX8)
        Me.GroupPanel2.Controls.Add(Me.LabelX7)
        Me.GroupPanel2.Controls.Add(Me.xBaoShui)
        Me.GroupPanel2.Controls.Add(Me.LabelX6)
        Me.GroupPanel2.Controls.Add(Me.xStoreType)
        Me.GroupPanel2.Controls.Add(Me.LabelX5)
        Me.GroupPanel2.Location = New System.Drawing.Point(885, 8)
        Me.GroupPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Size = New System.Drawing.Size(284, 454)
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
        Me.GroupPanel2.TabIndex = 25
        '
        'xProductName
        '
        Me.xProductName.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xProductName.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xProductName.BackgroundStyle.BorderBottomWidth = 1
        Me.xProductName.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xProductName.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xProductName.BackgroundStyle.BorderLeftWidth = 1
        Me.xProductName.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xProductName.BackgroundStyle.BorderRightWidth = 1
        Me.xProductName.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xProductName.BackgroundStyle.BorderTopWidth = 1
        Me.xProductName.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xProductName.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xProductName.Location = New System.Drawing.Point(10, 208)
        Me.xProductName.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xProductName.Name = "xProductName"
        Me.xProductName.Size = New System.Drawing.Size(264, 40)
        Me.xProductName.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xProductName.TabIndex = 61
        '
        'xUserName
        '
        Me.xUserName.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xUserName.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xUserName.BackgroundStyle.BorderBottomWidth = 1
        Me.xUserName.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xUserName.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xUserName.BackgroundStyle.BorderLeftWidth = 1
        Me.xUserName.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xUserName.BackgroundStyle.BorderRightWidth = 1
        Me.xUserName.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xUserName.BackgroundStyle.BorderTopWidth = 1
        Me.xUserName.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xUserName.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xUserName.Location = New System.Drawing.Point(12, 298)
        Me.xUserName.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xUserName.Name = "xUserName"
        Me.xUserName.Size = New System.Drawing.Size(264, 40)
        Me.xUserName.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xUserName.TabIndex = 60
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX8.Location = New System.Drawing.Point(12, 256)
        Me.LabelX8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(135, 44)
        Me.LabelX8.TabIndex = 25
        Me.LabelX8.Text = "计量员"
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX7.Location = New System.Drawing.Point(12, 167)
        Me.LabelX7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(135, 44)
        Me.LabelX7.TabIndex = 8
        Me.LabelX7.Text = "油品选择"
        '
        'xBaoShui
        '
        Me.xBaoShui.comboxBackColor = System.Drawing.SystemColors.Window
        Me.xBaoShui.comboxForeColor = System.Drawing.SystemColors.WindowText
        Me.xBaoShui.Font = New System.Drawing.Font("微软雅黑", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xBaoShui.Location = New System.Drawing.Point(12, 127)
        Me.xBaoShui.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.xBaoShui.mCacheClass = "ListControlCache"
        Me.xBaoShui.mCacheName = "IXSARIABaoShui"
        Me.xBaoShui.mCacheTitle = "是否保税"
        Me.xBaoShui.mClassControl = Nothing
        Me.xBaoShui.mDropDownStype = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xBaoShui.mHideEditButton = True
        Me.xBaoShui.mShowCaption = False
        Me.xBaoShui.Name = "xBaoShui"
        Me.xBaoShui.Size = New System.Drawing.Size(264, 35)
        Me.xBaoShui.TabIndex = 7
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX6.Location = New System.Drawing.Point(12, 83)
        Me.LabelX6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(135, 44)
        Me.LabelX6.TabIndex = 6
        Me.LabelX6.Text = "是否保税选择"
        '
        'xStoreType
        '
        Me.xStoreType.comboxBackColor = System.Drawing.SystemColors.Window
        Me.xStoreType.comboxForeColor = System.Drawing.SystemColors.WindowText
        Me.xStoreType.Font = New System.Drawing.Font("微软雅黑", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xStoreType.Location = New System.Drawing.Point(12, 45)
        Me.xStoreType.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.xStoreType.mCacheClass = "ListControlCache"
        Me.xStoreType.mCacheName = "IXSARIAStoreType"
        Me.xStoreType.mCacheTitle = "储油类型"
        Me.xStoreType.mClassControl = Nothing
        Me.xStoreType.mDropDownStype = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xStoreType.mHideEditButton = True
        Me.xStoreType.mShowCaption = False
        Me.xStoreType.Name = "xStoreType"
        Me.xStoreType.Size = New System.Drawing.Size(264, 34)
        Me.xStoreType.TabIndex = 5
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX5.Location = New System.Drawing.Point(12, 6)
        Me.LabelX5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(135, 44)
        Me.LabelX5.TabIndex = 4
        Me.LabelX5.Text = "储油类型选择"
        '
        'LabelX9
        '
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX9.Location = New System.Drawing.Point(10, 50)
        Me.LabelX9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(116, 28)
        Me.LabelX9.TabIndex = 26
        Me.LabelX9.Text = "前尺液位:"
        '
        'LabelX10
        '
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX10.Location = New System.Drawing.Point(10, 81)
        Me.LabelX10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(116, 28)
        Me.LabelX10.TabIndex = 27
        Me.LabelX10.Text = "前尺油温:"
        '
        'LabelX11
        '
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX11.Location = New System.Drawing.Point(10, 113)
        Me.LabelX11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(116, 28)
        Me.LabelX11.TabIndex = 28
        Me.LabelX11.Text = "前尺气温:"
        '
        'LabelX12
        '
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX12.Location = New System.Drawing.Point(10, 143)
        Me.LabelX12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(116, 28)
        Me.LabelX12.TabIndex = 29
        Me.LabelX12.Text = "前尺水份:"
        '
        'LabelX13
        '
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX13.Location = New System.Drawing.Point(10, 171)
        Me.LabelX13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(116, 28)
        Me.LabelX13.TabIndex = 30
        Me.LabelX13.Text = "前尺水尺:"
        '
        'LabelX14
        '
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX14.Location = New System.Drawing.Point(10, 201)
        Me.LabelX14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(116, 28)
        Me.LabelX14.TabIndex = 31
        Me.LabelX14.Text = "前尺标密:"
        '
        'xLevel1
        '
        '
        '
        '
        Me.xLevel1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xLevel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLevel1.ButtonCustom.Text = "M"
        Me.xLevel1.ButtonCustom.Visible = True
        Me.xLevel1.DisplayFormat = "F3"
        Me.xLevel1.Increment = 1.0R
        Me.xLevel1.Location = New System.Drawing.Point(141, 59)
        Me.xLevel1.Name = "xLevel1"
        Me.xLevel1.ShowUpDown = True
        Me.xLevel1.Size = New System.Drawing.Size(162, 27)
        Me.xLevel1.TabIndex = 32
        '
        'xTemperature1
        '
        '
        '
        '
        Me.xTemperature1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xTemperature1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTemperature1.ButtonCustom.Text = "℃"
        Me.xTemperature1.ButtonCustom.Visible = True
        Me.xTemperature1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xTemperature1.DisplayFormat = "F2"
        Me.xTemperature1.Increment = 1.0R
        Me.xTemperature1.Location = New System.Drawing.Point(141, 88)
        Me.xTemperature1.Name = "xTemperature1"
        Me.xTemperature1.ShowUpDown = True
        Me.xTemperature1.Size = New System.Drawing.Size(162, 27)
        Me.xTemperature1.TabIndex = 33
        '
        'xAirTemperature1
        '
        '
        '
        '
        Me.xAirTemperature1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xAirTemperature1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xAirTemperature1.ButtonCustom.Text = "℃"
        Me.xAirTemperature1.ButtonCustom.Visible = True
        Me.xAirTemperature1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xAirTemperature1.DisplayFormat = "F2"
        Me.xAirTemperature1.Increment = 1.0R
        Me.xAirTemperature1.Location = New System.Drawing.Point(141, 117)
        Me.xAirTemperature1.Name = "xAirTemperature1"
        Me.xAirTemperature1.ShowUpDown = True
        Me.xAirTemperature1.Size = New System.Drawing.Size(162, 27)
        Me.xAirTemperature1.TabIndex = 34
        '
        'xMoistrue1
        '
        '
        '
        '
        Me.xMoistrue1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xMoistrue1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMoistrue1.ButtonCustom.Text = "%"
        Me.xMoistrue1.ButtonCustom.Visible = True
        Me.xMoistrue1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xMoistrue1.DisplayFormat = "F2"
        Me.xMoistrue1.Increment = 1.0R
        Me.xMoistrue1.Location = New System.Drawing.Point(141, 146)
        Me.xMoistrue1.Name = "xMoistrue1"
        Me.xMoistrue1.ShowUpDown = True
        Me.xMoistrue1.Size = New System.Drawing.Size(162, 27)
        Me.xMoistrue1.TabIndex = 35
        '
        'xWaterLevel1
        '
        '
        '
        '
        Me.xWaterLevel1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xWaterLevel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xWaterLevel1.ButtonCustom.Text = "M"
        Me.xWaterLevel1.ButtonCustom.Visible = True
        Me.xWaterLevel1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xWaterLevel1.DisplayFormat = "F3"
        Me.xWaterLevel1.Increment = 1.0R
        Me.xWaterLevel1.Location = New System.Drawing.Point(141, 175)
        Me.xWaterLevel1.Name = "xWaterLevel1"
        Me.xWaterLevel1.ShowUpDown = True
        Me.xWaterLevel1.Size = New System.Drawing.Size(162, 27)
        Me.xWaterLevel1.TabIndex = 36
        '
        'xRefDensity1
        '
        '
        '
        '
        Me.xRefDensity1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xRefDensity1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRefDensity1.ButtonCustom.Text = "㎏/㎥"
        Me.xRefDensity1.ButtonCustom.Visible = True
        Me.xRefDensity1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xRefDensity1.DisplayFormat = "F1"
        Me.xRefDensity1.Increment = 1.0R
        Me.xRefDensity1.Location = New System.Drawing.Point(141, 205)
        Me.xRefDensity1.Name = "xRefDensity1"
        Me.xRefDensity1.ShowUpDown = True
        Me.xRefDensity1.Size = New System.Drawing.Size(187, 27)
        Me.xRefDensity1.TabIndex = 37
        '
        'xRefDensity2
        '
        '
        '
        '
        Me.xRefDensity2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xRefDensity2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRefDensity2.ButtonCustom.Text = "㎏/㎥"
        Me.xRefDensity2.ButtonCustom.Visible = True
        Me.xRefDensity2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xRefDensity2.DisplayFormat = "F1"
        Me.xRefDensity2.Increment = 1.0R
        Me.xRefDensity2.Location = New System.Drawing.Point(138, 204)
        Me.xRefDensity2.Name = "xRefDensity2"
        Me.xRefDensity2.ShowUpDown = True
        Me.xRefDensity2.Size = New System.Drawing.Size(187, 27)
        Me.xRefDensity2.TabIndex = 49
        '
        'xWaterLevel2
        '
        '
        '
        '
        Me.xWaterLevel2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xWaterLevel2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xWaterLevel2.ButtonCustom.Text = "M"
        Me.xWaterLevel2.ButtonCustom.Visible = True
        Me.xWaterLevel2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xWaterLevel2.DisplayFormat = "F3"
        Me.xWaterLevel2.Increment = 1.0R
        Me.xWaterLevel2.Location = New System.Drawing.Point(138, 174)
        Me.xWaterLevel2.Name = "xWaterLevel2"
        Me.xWaterLevel2.ShowUpDown = True
        Me.xWaterLevel2.Size = New System.Drawing.Size(162, 27)
        Me.xWaterLevel2.TabIndex = 48
        '
        'xMoistrue2
        '
        '
        '
        '
        Me.xMoistrue2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xMoistrue2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMoistrue2.ButtonCustom.Text = "%"
        Me.xMoistrue2.ButtonCustom.Visible = True
        Me.xMoistrue2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xMoistrue2.DisplayFormat = "F2"
        Me.xMoistrue2.Increment = 1.0R
        Me.xMoistrue2.Location = New System.Drawing.Point(138, 145)
        Me.xMoistrue2.Name = "xMoistrue2"
        Me.xMoistrue2.ShowUpDown = True
        Me.xMoistrue2.Size = New System.Drawing.Size(162, 27)
        Me.xMoistrue2.TabIndex = 47
        '
        'xAirTemperature2
        '
        '
        '
        '
        Me.xAirTemperature2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xAirTemperature2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xAirTemperature2.ButtonCustom.Text = "℃"
        Me.xAirTemperature2.ButtonCustom.Visible = True
        Me.xAirTemperature2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xAirTemperature2.DisplayFormat = "F2"
        Me.xAirTemperature2.Increment = 1.0R
        Me.xAirTemperature2.Location = New System.Drawing.Point(138, 116)
        Me.xAirTemperature2.Name = "xAirTemperature2"
        Me.xAirTemperature2.ShowUpDown = True
        Me.xAirTemperature2.Size = New System.Drawing.Size(162, 27)
        Me.xAirTemperature2.TabIndex = 46
        '
        'xTemperature2
        '
        '
        '
        '
        Me.xTemperature2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xTemperature2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTemperature2.ButtonCustom.Text = "℃"
        Me.xTemperature2.ButtonCustom.Visible = True
        Me.xTemperature2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xTemperature2.DisplayFormat = "F2"
        Me.xTemperature2.Increment = 1.0R
        Me.xTemperature2.Location = New System.Drawing.Point(138, 87)
        Me.xTemperature2.Name = "xTemperature2"
        Me.xTemperature2.ShowUpDown = True
        Me.xTemperature2.Size = New System.Drawing.Size(162, 27)
        Me.xTemperature2.TabIndex = 45
        '
        'xLevel2
        '
        '
        '
        '
        Me.xLevel2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xLevel2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLevel2.ButtonCustom.Text = "M"
        Me.xLevel2.ButtonCustom.Visible = True
        Me.xLevel2.DisplayFormat = "F3"
        Me.xLevel2.Increment = 1.0R
        Me.xLevel2.Location = New System.Drawing.Point(138, 58)
        Me.xLevel2.Name = "xLevel2"
        Me.xLevel2.ShowUpDown = True
        Me.xLevel2.Size = New System.Drawing.Size(162, 27)
        Me.xLevel2.TabIndex = 44
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX15.Location = New System.Drawing.Point(11, 200)
        Me.LabelX15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(116, 28)
        Me.LabelX15.TabIndex = 43
        Me.LabelX15.Text = "后尺标密:"
        '
        'LabelX16
        '
        Me.LabelX16.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX16.Location = New System.Drawing.Point(11, 170)
        Me.LabelX16.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(116, 28)
        Me.LabelX16.TabIndex = 42
        Me.LabelX16.Text = "后尺水尺:"
        '
        'LabelX17
        '
        Me.LabelX17.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX17.Location = New System.Drawing.Point(11, 141)
        Me.LabelX17.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(116, 28)
        Me.LabelX17.TabIndex = 41
        Me.LabelX17.Text = "后尺水份:"
        '
        'LabelX18
        '
        Me.LabelX18.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX18.Location = New System.Drawing.Point(11, 112)
        Me.LabelX18.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(116, 28)
        Me.LabelX18.TabIndex = 40
        Me.LabelX18.Text = "后尺气温:"
        '
        'LabelX19
        '
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX19.Location = New System.Drawing.Point(11, 80)
        Me.LabelX19.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(116, 28)
        Me.LabelX19.TabIndex = 39
        Me.LabelX19.Text = "后尺油温:"
        '
        'LabelX20
        '
        Me.LabelX20.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX20.Location = New System.Drawing.Point(11, 49)
        Me.LabelX20.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(116, 28)
        Me.LabelX20.TabIndex = 38
        Me.LabelX20.Text = "后尺液位:"
        '
        'GroupPanel3
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel3.Controls.Add(Me.xPanelAfter)
        Me.GroupPanel3.Controls.Add(Me.xPanelBefore)
        Me.GroupPanel3.Location = New System.Drawing.Point(3, 112)
        Me.GroupPanel3.Name = "GroupPanel3"
        Me.GroupPanel3.Size = New System.Drawing.Size(876, 349)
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
        Me.GroupPanel3.TabIndex = 50
        '
        'xPanelAfter
        '
        Me.xPanelAfter.CanvasColor = System.Drawing.SystemColors.Control
        Me.xPanelAfter.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xPanelAfter.Controls.Add(Me.xCancellation)
        Me.xPanelAfter.Controls.Add(Me.LabelX39)
        Me.xPanelAfter.Controls.Add(Me.xSaveTime2)
        Me.xPanelAfter.Controls.Add(Me.LabelX20)
        Me.xPanelAfter.Controls.Add(Me.xRecord2)
        Me.xPanelAfter.Controls.Add(Me.LabelX19)
        Me.xPanelAfter.Controls.Add(Me.LabelX41)
        Me.xPanelAfter.Controls.Add(Me.LabelX18)
        Me.xPanelAfter.Controls.Add(Me.xInputLastRecord2)
        Me.xPanelAfter.Controls.Add(Me.LabelX17)
        Me.xPanelAfter.Controls.Add(Me.xInputReal2)
        Me.xPanelAfter.Controls.Add(Me.LabelX16)
        Me.xPanelAfter.Controls.Add(Me.LabelX15)
        Me.xPanelAfter.Controls.Add(Me.xGetReal2)
        Me.xPanelAfter.Controls.Add(Me.xLevel2)
        Me.xPanelAfter.Controls.Add(Me.xRefDensity2)
        Me.xPanelAfter.Controls.Add(Me.xTemperature2)
        Me.xPanelAfter.Controls.Add(Me.xWaterLevel2)
        Me.xPanelAfter.Controls.Add(Me.xAirTemperature2)
        Me.xPanelAfter.Controls.Add(Me.xMoistrue2)
        Me.xPanelAfter.Location = New System.Drawing.Point(437, 5)
        Me.xPanelAfter.Name = "xPanelAfter"
        Me.xPanelAfter.Size = New System.Drawing.Size(431, 332)
        Me.xPanelAfter.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xPanelAfter.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xPanelAfter.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xPanelAfter.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xPanelAfter.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xPanelAfter.Style.GradientAngle = 90
        Me.xPanelAfter.TabIndex = 56
        '
        'xCancellation
        '
        Me.xCancellation.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xCancellation.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.xCancellation.Location = New System.Drawing.Point(285, 277)
        Me.xCancellation.Name = "xCancellation"
        Me.xCancellation.Size = New System.Drawing.Size(125, 41)
        Me.xCancellation.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xCancellation.TabIndex = 64
        Me.xCancellation.Text = "作废当前作业"
        '
        'LabelX39
        '
        Me.LabelX39.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX39.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX39.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX39.Location = New System.Drawing.Point(11, 11)
        Me.LabelX39.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX39.Name = "LabelX39"
        Me.LabelX39.Size = New System.Drawing.Size(116, 28)
        Me.LabelX39.TabIndex = 57
        Me.LabelX39.Text = "后尺导入："
        '
        'xSaveTime2
        '
        '
        '
        '
        Me.xSaveTime2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xSaveTime2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xSaveTime2.ButtonCustom.Text = "Now"
        Me.xSaveTime2.ButtonCustom.Visible = True
        Me.xSaveTime2.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.xSaveTime2.ButtonDropDown.Visible = True
        Me.xSaveTime2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.xSaveTime2.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xSaveTime2.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.xSaveTime2.IsPopupCalendarOpen = False
        Me.xSaveTime2.Location = New System.Drawing.Point(138, 234)
        '
        '
        '
        '
        '
        '
        Me.xSaveTime2.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xSaveTime2.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xSaveTime2.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xSaveTime2.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.xSaveTime2.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.xSaveTime2.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xSaveTime2.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.xSaveTime2.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xSaveTime2.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemSeparator
        Me.xSaveTime2.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xSaveTime2.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xSaveTime2.MonthCalendar.DisplayMonth = New Date(2019, 11, 1, 0, 0, 0, 0)
        Me.xSaveTime2.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xSaveTime2.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xSaveTime2.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xSaveTime2.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xSaveTime2.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xSaveTime2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xSaveTime2.MonthCalendar.TodayButtonVisible = True
        Me.xSaveTime2.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xSaveTime2.Name = "xSaveTime2"
        Me.xSaveTime2.ShowUpDown = True
        Me.xSaveTime2.Size = New System.Drawing.Size(282, 23)
        Me.xSaveTime2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xSaveTime2.TabIndex = 63
        '
        'xRecord2
        '
        Me.xRecord2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xRecord2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.xRecord2.Location = New System.Drawing.Point(151, 277)
        Me.xRecord2.Name = "xRecord2"
        Me.xRecord2.Size = New System.Drawing.Size(125, 41)
        Me.xRecord2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xRecord2.TabIndex = 52
        Me.xRecord2.Text = "完成作业记录"
        '
        'LabelX41
        '
        Me.LabelX41.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX41.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX41.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX41.Location = New System.Drawing.Point(11, 233)
        Me.LabelX41.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX41.Name = "LabelX41"
        Me.LabelX41.Size = New System.Drawing.Size(116, 28)
        Me.LabelX41.TabIndex = 61
        Me.LabelX41.Text = "后尺时间:"
        '
        'xInputLastRecord2
        '
        Me.xInputLastRecord2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xInputLastRecord2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.xInputLastRecord2.Location = New System.Drawing.Point(259, 5)
        Me.xInputLastRecord2.Name = "xInputLastRecord2"
        Me.xInputLastRecord2.Size = New System.Drawing.Size(98, 41)
        Me.xInputLastRecord2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xInputLastRecord2.TabIndex = 59
        Me.xInputLastRecord2.Text = "上次记录"
        '
        'xInputReal2
        '
        Me.xInputReal2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xInputReal2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.xInputReal2.Location = New System.Drawing.Point(143, 5)
        Me.xInputReal2.Name = "xInputReal2"
        Me.xInputReal2.Size = New System.Drawing.Size(100, 41)
        Me.xInputReal2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xInputReal2.TabIndex = 58
        Me.xInputReal2.Text = "实时数据"
        '
        'xGetReal2
        '
        Me.xGetReal2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xGetReal2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.xGetReal2.Location = New System.Drawing.Point(17, 277)
        Me.xGetReal2.Name = "xGetReal2"
        Me.xGetReal2.Size = New System.Drawing.Size(125, 41)
        Me.xGetReal2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xGetReal2.TabIndex = 54
        Me.xGetReal2.Text = "计算"
        '
        'xPanelBefore
        '
        Me.xPanelBefore.CanvasColor = System.Drawing.SystemColors.Control
        Me.xPanelBefore.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xPanelBefore.Controls.Add(Me.LabelX59)
        Me.xPanelBefore.Controls.Add(Me.xRefDensity1)
        Me.xPanelBefore.Controls.Add(Me.xRecord1)
        Me.xPanelBefore.Controls.Add(Me.xWaterLevel1)
        Me.xPanelBefore.Controls.Add(Me.xSaveTime1)
        Me.xPanelBefore.Controls.Add(Me.xMoistrue1)
        Me.xPanelBefore.Controls.Add(Me.LabelX40)
        Me.xPanelBefore.Controls.Add(Me.xAirTemperature1)
        Me.xPanelBefore.Controls.Add(Me.xTemperature1)
        Me.xPanelBefore.Controls.Add(Me.LabelX14)
        Me.xPanelBefore.Controls.Add(Me.LabelX13)
        Me.xPanelBefore.Controls.Add(Me.LabelX12)
        Me.xPanelBefore.Controls.Add(Me.xInputLastRecord1)
        Me.xPanelBefore.Controls.Add(Me.LabelX11)
        Me.xPanelBefore.Controls.Add(Me.xInputReal1)
        Me.xPanelBefore.Controls.Add(Me.LabelX10)
        Me.xPanelBefore.Controls.Add(Me.LabelX9)
        Me.xPanelBefore.Controls.Add(Me.xGetReal1)
        Me.xPanelBefore.Controls.Add(Me.xLevel1)
        Me.xPanelBefore.Location = New System.Drawing.Point(6, 5)
        Me.xPanelBefore.Name = "xPanelBefore"
        Me.xPanelBefore.Size = New System.Drawing.Size(431, 332)
        Me.xPanelBefore.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xPanelBefore.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xPanelBefore.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xPanelBefore.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xPanelBefore.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xPanelBefore.Style.GradientAngle = 90
        Me.xPanelBefore.TabIndex = 56
        '
        'LabelX59
        '
        Me.LabelX59.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX59.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX59.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX59.Location = New System.Drawing.Point(10, 12)
        Me.LabelX59.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX59.Name = "LabelX59"
        Me.LabelX59.Size = New System.Drawing.Size(116, 28)
        Me.LabelX59.TabIndex = 50
        Me.LabelX59.Text = "前尺导入："
        '
        'xRecord1
        '
        Me.xRecord1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xRecord1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.xRecord1.Location = New System.Drawing.Point(258, 277)
        Me.xRecord1.Name = "xRecord1"
        Me.xRecord1.Size = New System.Drawing.Size(125, 41)
        Me.xRecord1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xRecord1.TabIndex = 53
        Me.xRecord1.Text = "开始作业记录"
        '
        'xSaveTime1
        '
        '
        '
        '
        Me.xSaveTime1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xSaveTime1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xSaveTime1.ButtonCustom.Text = "Now"
        Me.xSaveTime1.ButtonCustom.Visible = True
        Me.xSaveTime1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.xSaveTime1.ButtonDropDown.Visible = True
        Me.xSaveTime1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.xSaveTime1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xSaveTime1.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.xSaveTime1.IsPopupCalendarOpen = False
        Me.xSaveTime1.Location = New System.Drawing.Point(141, 235)
        '
        '
        '
        '
        '
        '
        Me.xSaveTime1.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xSaveTime1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xSaveTime1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xSaveTime1.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.xSaveTime1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.xSaveTime1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xSaveTime1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.xSaveTime1.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xSaveTime1.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemSeparator
        Me.xSaveTime1.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xSaveTime1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xSaveTime1.MonthCalendar.DisplayMonth = New Date(2019, 11, 1, 0, 0, 0, 0)
        Me.xSaveTime1.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xSaveTime1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xSaveTime1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xSaveTime1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xSaveTime1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xSaveTime1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xSaveTime1.MonthCalendar.TodayButtonVisible = True
        Me.xSaveTime1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xSaveTime1.Name = "xSaveTime1"
        Me.xSaveTime1.ShowUpDown = True
        Me.xSaveTime1.Size = New System.Drawing.Size(279, 23)
        Me.xSaveTime1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xSaveTime1.TabIndex = 62
        '
        'LabelX40
        '
        Me.LabelX40.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX40.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX40.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX40.Location = New System.Drawing.Point(10, 234)
        Me.LabelX40.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX40.Name = "LabelX40"
        Me.LabelX40.Size = New System.Drawing.Size(116, 28)
        Me.LabelX40.TabIndex = 60
        Me.LabelX40.Text = "前尺时间:"
        '
        'xInputLastRecord1
        '
        Me.xInputLastRecord1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xInputLastRecord1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.xInputLastRecord1.Location = New System.Drawing.Point(258, 6)
        Me.xInputLastRecord1.Name = "xInputLastRecord1"
        Me.xInputLastRecord1.Size = New System.Drawing.Size(98, 41)
        Me.xInputLastRecord1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xInputLastRecord1.TabIndex = 56
        Me.xInputLastRecord1.Text = "上次记录"
        '
        'xInputReal1
        '
        Me.xInputReal1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xInputReal1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.xInputReal1.Location = New System.Drawing.Point(146, 6)
        Me.xInputReal1.Name = "xInputReal1"
        Me.xInputReal1.Size = New System.Drawing.Size(96, 41)
        Me.xInputReal1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xInputReal1.TabIndex = 55
        Me.xInputReal1.Text = "实时数据"
        '
        'xGetReal1
        '
        Me.xGetReal1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xGetReal1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.xGetReal1.Location = New System.Drawing.Point(146, 277)
        Me.xGetReal1.Name = "xGetReal1"
        Me.xGetReal1.Size = New System.Drawing.Size(96, 41)
        Me.xGetReal1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xGetReal1.TabIndex = 53
        Me.xGetReal1.Text = "计算"
        '
        'GroupPanel4
        '
        Me.GroupPanel4.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel4.Controls.Add(Me.xBookCode)
        Me.GroupPanel4.Controls.Add(Me.LabelX45)
        Me.GroupPanel4.Controls.Add(Me.xWaste)
        Me.GroupPanel4.Controls.Add(Me.LabelX44)
        Me.GroupPanel4.Controls.Add(Me.xBookAmount)
        Me.GroupPanel4.Controls.Add(Me.LabelX42)
        Me.GroupPanel4.Controls.Add(Me.xTGSVChanged)
        Me.GroupPanel4.Controls.Add(Me.xClose)
        Me.GroupPanel4.Controls.Add(Me.xTovChanged)
        Me.GroupPanel4.Controls.Add(Me.xObsDensityChanged)
        Me.GroupPanel4.Controls.Add(Me.xMositrueChanged)
        Me.GroupPanel4.Controls.Add(Me.xWeightInAirChanged)
        Me.GroupPanel4.Controls.Add(Me.LabelX64)
        Me.GroupPanel4.Controls.Add(Me.LabelX65)
        Me.GroupPanel4.Controls.Add(Me.LabelX67)
        Me.GroupPanel4.Controls.Add(Me.LabelX68)
        Me.GroupPanel4.Controls.Add(Me.LabelX70)
        Me.GroupPanel4.Controls.Add(Me.xWeightInVacuo2)
        Me.GroupPanel4.Controls.Add(Me.xWeightInAir2)
        Me.GroupPanel4.Controls.Add(Me.xTGSV2)
        Me.GroupPanel4.Controls.Add(Me.xGTOV2)
        Me.GroupPanel4.Controls.Add(Me.xWaterVolume2)
        Me.GroupPanel4.Controls.Add(Me.xVCF2)
        Me.GroupPanel4.Controls.Add(Me.xObsDensity2)
        Me.GroupPanel4.Controls.Add(Me.xHYCorrectionVol2)
        Me.GroupPanel4.Controls.Add(Me.xTov2)
        Me.GroupPanel4.Controls.Add(Me.xWeightInVacuo1)
        Me.GroupPanel4.Controls.Add(Me.xWeightInAir1)
        Me.GroupPanel4.Controls.Add(Me.xTGSV1)
        Me.GroupPanel4.Controls.Add(Me.xGTOV1)
        Me.GroupPanel4.Controls.Add(Me.xWaterVolume1)
        Me.GroupPanel4.Controls.Add(Me.xVCF1)
        Me.GroupPanel4.Controls.Add(Me.xObsDensity1)
        Me.GroupPanel4.Controls.Add(Me.xHYCorrectionVol1)
        Me.GroupPanel4.Controls.Add(Me.xTov1)
        Me.GroupPanel4.Controls.Add(Me.LabelX30)
        Me.GroupPanel4.Controls.Add(Me.LabelX31)
        Me.GroupPanel4.Controls.Add(Me.LabelX32)
        Me.GroupPanel4.Controls.Add(Me.LabelX33)
        Me.GroupPanel4.Controls.Add(Me.LabelX34)
        Me.GroupPanel4.Controls.Add(Me.LabelX35)
        Me.GroupPanel4.Controls.Add(Me.LabelX36)
        Me.GroupPanel4.Controls.Add(Me.LabelX37)
        Me.GroupPanel4.Controls.Add(Me.LabelX38)
        Me.GroupPanel4.Controls.Add(Me.LabelX29)
        Me.GroupPanel4.Controls.Add(Me.LabelX28)
        Me.GroupPanel4.Controls.Add(Me.LabelX27)
        Me.GroupPanel4.Controls.Add(Me.LabelX21)
        Me.GroupPanel4.Controls.Add(Me.LabelX22)
        Me.GroupPanel4.Controls.Add(Me.LabelX23)
        Me.GroupPanel4.Controls.Add(Me.LabelX24)
        Me.GroupPanel4.Controls.Add(Me.LabelX25)
        Me.GroupPanel4.Controls.Add(Me.LabelX26)
        Me.GroupPanel4.Location = New System.Drawing.Point(3, 469)
        Me.GroupPanel4.Name = "GroupPanel4"
        Me.GroupPanel4.Size = New System.Drawing.Size(1166, 344)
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
        Me.GroupPanel4.TabIndex = 51
        '
        'xBookCode
        '
        Me.xBookCode.Border.Class = "TextBoxBorder"
        Me.xBookCode.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBookCode.Location = New System.Drawing.Point(777, 218)
        Me.xBookCode.Name = "xBookCode"
        Me.xBookCode.Size = New System.Drawing.Size(135, 27)
        Me.xBookCode.TabIndex = 87
        '
        'LabelX45
        '
        Me.LabelX45.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX45.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX45.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX45.Location = New System.Drawing.Point(645, 216)
        Me.LabelX45.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX45.Name = "LabelX45"
        Me.LabelX45.Size = New System.Drawing.Size(117, 35)
        Me.LabelX45.TabIndex = 86
        Me.LabelX45.Text = "核对帐单号:"
        '
        'xWaste
        '
        Me.xWaste.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xWaste.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWaste.BackgroundStyle.BorderBottomWidth = 1
        Me.xWaste.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xWaste.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWaste.BackgroundStyle.BorderLeftWidth = 1
        Me.xWaste.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWaste.BackgroundStyle.BorderRightWidth = 1
        Me.xWaste.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWaste.BackgroundStyle.BorderTopWidth = 1
        Me.xWaste.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xWaste.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xWaste.Location = New System.Drawing.Point(777, 249)
        Me.xWaste.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xWaste.Name = "xWaste"
        Me.xWaste.Size = New System.Drawing.Size(135, 33)
        Me.xWaste.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xWaste.TabIndex = 85
        '
        'LabelX44
        '
        Me.LabelX44.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX44.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX44.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX44.Location = New System.Drawing.Point(645, 252)
        Me.LabelX44.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX44.Name = "LabelX44"
        Me.LabelX44.Size = New System.Drawing.Size(117, 35)
        Me.LabelX44.TabIndex = 84
        Me.LabelX44.Text = "盈亏量:"
        '
        'xBookAmount
        '
        '
        '
        '
        Me.xBookAmount.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xBookAmount.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBookAmount.ButtonCustom.Text = "T"
        Me.xBookAmount.ButtonCustom.Visible = True
        Me.xBookAmount.DisplayFormat = "F3"
        Me.xBookAmount.Increment = 1.0R
        Me.xBookAmount.Location = New System.Drawing.Point(777, 188)
        Me.xBookAmount.Name = "xBookAmount"
        Me.xBookAmount.ShowUpDown = True
        Me.xBookAmount.Size = New System.Drawing.Size(162, 27)
        Me.xBookAmount.TabIndex = 83
        '
        'LabelX42
        '
        Me.LabelX42.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX42.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX42.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX42.Location = New System.Drawing.Point(645, 185)
        Me.LabelX42.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX42.Name = "LabelX42"
        Me.LabelX42.Size = New System.Drawing.Size(135, 35)
        Me.LabelX42.TabIndex = 82
        Me.LabelX42.Text = "核对帐面量:"
        '
        'xTGSVChanged
        '
        Me.xTGSVChanged.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xTGSVChanged.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTGSVChanged.BackgroundStyle.BorderBottomWidth = 1
        Me.xTGSVChanged.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xTGSVChanged.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTGSVChanged.BackgroundStyle.BorderLeftWidth = 1
        Me.xTGSVChanged.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTGSVChanged.BackgroundStyle.BorderRightWidth = 1
        Me.xTGSVChanged.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTGSVChanged.BackgroundStyle.BorderTopWidth = 1
        Me.xTGSVChanged.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTGSVChanged.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTGSVChanged.Location = New System.Drawing.Point(777, 115)
        Me.xTGSVChanged.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xTGSVChanged.Name = "xTGSVChanged"
        Me.xTGSVChanged.Size = New System.Drawing.Size(135, 33)
        Me.xTGSVChanged.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xTGSVChanged.TabIndex = 81
        '
        'xClose
        '
        Me.xClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xClose.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.xClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.xClose.Location = New System.Drawing.Point(999, 287)
        Me.xClose.Name = "xClose"
        Me.xClose.Size = New System.Drawing.Size(157, 41)
        Me.xClose.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xClose.TabIndex = 54
        Me.xClose.Text = "关闭"
        '
        'xTovChanged
        '
        Me.xTovChanged.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xTovChanged.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTovChanged.BackgroundStyle.BorderBottomWidth = 1
        Me.xTovChanged.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xTovChanged.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTovChanged.BackgroundStyle.BorderLeftWidth = 1
        Me.xTovChanged.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTovChanged.BackgroundStyle.BorderRightWidth = 1
        Me.xTovChanged.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTovChanged.BackgroundStyle.BorderTopWidth = 1
        Me.xTovChanged.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTovChanged.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTovChanged.Location = New System.Drawing.Point(777, 79)
        Me.xTovChanged.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xTovChanged.Name = "xTovChanged"
        Me.xTovChanged.Size = New System.Drawing.Size(135, 33)
        Me.xTovChanged.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xTovChanged.TabIndex = 80
        '
        'xObsDensityChanged
        '
        Me.xObsDensityChanged.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xObsDensityChanged.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xObsDensityChanged.BackgroundStyle.BorderBottomWidth = 1
        Me.xObsDensityChanged.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xObsDensityChanged.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xObsDensityChanged.BackgroundStyle.BorderLeftWidth = 1
        Me.xObsDensityChanged.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xObsDensityChanged.BackgroundStyle.BorderRightWidth = 1
        Me.xObsDensityChanged.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xObsDensityChanged.BackgroundStyle.BorderTopWidth = 1
        Me.xObsDensityChanged.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xObsDensityChanged.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xObsDensityChanged.Location = New System.Drawing.Point(777, 9)
        Me.xObsDensityChanged.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xObsDensityChanged.Name = "xObsDensityChanged"
        Me.xObsDensityChanged.Size = New System.Drawing.Size(135, 33)
        Me.xObsDensityChanged.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xObsDensityChanged.TabIndex = 75
        '
        'xMositrueChanged
        '
        Me.xMositrueChanged.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xMositrueChanged.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xMositrueChanged.BackgroundStyle.BorderBottomWidth = 1
        Me.xMositrueChanged.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xMositrueChanged.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xMositrueChanged.BackgroundStyle.BorderLeftWidth = 1
        Me.xMositrueChanged.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xMositrueChanged.BackgroundStyle.BorderRightWidth = 1
        Me.xMositrueChanged.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xMositrueChanged.BackgroundStyle.BorderTopWidth = 1
        Me.xMositrueChanged.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMositrueChanged.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xMositrueChanged.Location = New System.Drawing.Point(777, 44)
        Me.xMositrueChanged.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xMositrueChanged.Name = "xMositrueChanged"
        Me.xMositrueChanged.Size = New System.Drawing.Size(135, 33)
        Me.xMositrueChanged.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xMositrueChanged.TabIndex = 76
        '
        'xWeightInAirChanged
        '
        Me.xWeightInAirChanged.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xWeightInAirChanged.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInAirChanged.BackgroundStyle.BorderBottomWidth = 1
        Me.xWeightInAirChanged.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xWeightInAirChanged.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInAirChanged.BackgroundStyle.BorderLeftWidth = 1
        Me.xWeightInAirChanged.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInAirChanged.BackgroundStyle.BorderRightWidth = 1
        Me.xWeightInAirChanged.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInAirChanged.BackgroundStyle.BorderTopWidth = 1
        Me.xWeightInAirChanged.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xWeightInAirChanged.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xWeightInAirChanged.Location = New System.Drawing.Point(777, 151)
        Me.xWeightInAirChanged.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xWeightInAirChanged.Name = "xWeightInAirChanged"
        Me.xWeightInAirChanged.Size = New System.Drawing.Size(135, 33)
        Me.xWeightInAirChanged.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xWeightInAirChanged.TabIndex = 78
        '
        'LabelX64
        '
        Me.LabelX64.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX64.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX64.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX64.Location = New System.Drawing.Point(645, 117)
        Me.LabelX64.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX64.Name = "LabelX64"
        Me.LabelX64.Size = New System.Drawing.Size(135, 35)
        Me.LabelX64.TabIndex = 74
        Me.LabelX64.Text = "收付标准体积:"
        '
        'LabelX65
        '
        Me.LabelX65.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX65.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX65.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX65.Location = New System.Drawing.Point(645, 79)
        Me.LabelX65.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX65.Name = "LabelX65"
        Me.LabelX65.Size = New System.Drawing.Size(135, 35)
        Me.LabelX65.TabIndex = 73
        Me.LabelX65.Text = "收付总体积:"
        '
        'LabelX67
        '
        Me.LabelX67.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX67.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX67.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX67.Location = New System.Drawing.Point(645, 8)
        Me.LabelX67.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX67.Name = "LabelX67"
        Me.LabelX67.Size = New System.Drawing.Size(135, 35)
        Me.LabelX67.TabIndex = 68
        Me.LabelX67.Text = "收付密度:"
        '
        'LabelX68
        '
        Me.LabelX68.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX68.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX68.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX68.Location = New System.Drawing.Point(645, 43)
        Me.LabelX68.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX68.Name = "LabelX68"
        Me.LabelX68.Size = New System.Drawing.Size(135, 35)
        Me.LabelX68.TabIndex = 69
        Me.LabelX68.Text = "收付水份:"
        '
        'LabelX70
        '
        Me.LabelX70.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX70.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX70.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX70.Location = New System.Drawing.Point(645, 154)
        Me.LabelX70.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX70.Name = "LabelX70"
        Me.LabelX70.Size = New System.Drawing.Size(135, 35)
        Me.LabelX70.TabIndex = 71
        Me.LabelX70.Text = "收付油重量:"
        '
        'xWeightInVacuo2
        '
        Me.xWeightInVacuo2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xWeightInVacuo2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInVacuo2.BackgroundStyle.BorderBottomWidth = 1
        Me.xWeightInVacuo2.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xWeightInVacuo2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInVacuo2.BackgroundStyle.BorderLeftWidth = 1
        Me.xWeightInVacuo2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInVacuo2.BackgroundStyle.BorderRightWidth = 1
        Me.xWeightInVacuo2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInVacuo2.BackgroundStyle.BorderTopWidth = 1
        Me.xWeightInVacuo2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xWeightInVacuo2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xWeightInVacuo2.Location = New System.Drawing.Point(460, 296)
        Me.xWeightInVacuo2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xWeightInVacuo2.Name = "xWeightInVacuo2"
        Me.xWeightInVacuo2.Size = New System.Drawing.Size(135, 33)
        Me.xWeightInVacuo2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xWeightInVacuo2.TabIndex = 67
        '
        'xWeightInAir2
        '
        Me.xWeightInAir2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xWeightInAir2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInAir2.BackgroundStyle.BorderBottomWidth = 1
        Me.xWeightInAir2.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xWeightInAir2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInAir2.BackgroundStyle.BorderLeftWidth = 1
        Me.xWeightInAir2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInAir2.BackgroundStyle.BorderRightWidth = 1
        Me.xWeightInAir2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInAir2.BackgroundStyle.BorderTopWidth = 1
        Me.xWeightInAir2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xWeightInAir2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xWeightInAir2.Location = New System.Drawing.Point(460, 260)
        Me.xWeightInAir2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xWeightInAir2.Name = "xWeightInAir2"
        Me.xWeightInAir2.Size = New System.Drawing.Size(135, 33)
        Me.xWeightInAir2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xWeightInAir2.TabIndex = 66
        '
        'xTGSV2
        '
        Me.xTGSV2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xTGSV2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTGSV2.BackgroundStyle.BorderBottomWidth = 1
        Me.xTGSV2.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xTGSV2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTGSV2.BackgroundStyle.BorderLeftWidth = 1
        Me.xTGSV2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTGSV2.BackgroundStyle.BorderRightWidth = 1
        Me.xTGSV2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTGSV2.BackgroundStyle.BorderTopWidth = 1
        Me.xTGSV2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTGSV2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTGSV2.Location = New System.Drawing.Point(460, 224)
        Me.xTGSV2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xTGSV2.Name = "xTGSV2"
        Me.xTGSV2.Size = New System.Drawing.Size(135, 33)
        Me.xTGSV2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xTGSV2.TabIndex = 65
        '
        'xGTOV2
        '
        Me.xGTOV2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xGTOV2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGTOV2.BackgroundStyle.BorderBottomWidth = 1
        Me.xGTOV2.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xGTOV2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGTOV2.BackgroundStyle.BorderLeftWidth = 1
        Me.xGTOV2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGTOV2.BackgroundStyle.BorderRightWidth = 1
        Me.xGTOV2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGTOV2.BackgroundStyle.BorderTopWidth = 1
        Me.xGTOV2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGTOV2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xGTOV2.Location = New System.Drawing.Point(460, 9)
        Me.xGTOV2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xGTOV2.Name = "xGTOV2"
        Me.xGTOV2.Size = New System.Drawing.Size(135, 33)
        Me.xGTOV2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xGTOV2.TabIndex = 59
        '
        'xWaterVolume2
        '
        Me.xWaterVolume2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xWaterVolume2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWaterVolume2.BackgroundStyle.BorderBottomWidth = 1
        Me.xWaterVolume2.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xWaterVolume2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWaterVolume2.BackgroundStyle.BorderLeftWidth = 1
        Me.xWaterVolume2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWaterVolume2.BackgroundStyle.BorderRightWidth = 1
        Me.xWaterVolume2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWaterVolume2.BackgroundStyle.BorderTopWidth = 1
        Me.xWaterVolume2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xWaterVolume2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xWaterVolume2.Location = New System.Drawing.Point(460, 44)
        Me.xWaterVolume2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xWaterVolume2.Name = "xWaterVolume2"
        Me.xWaterVolume2.Size = New System.Drawing.Size(135, 33)
        Me.xWaterVolume2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xWaterVolume2.TabIndex = 60
        '
        'xVCF2
        '
        Me.xVCF2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xVCF2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xVCF2.BackgroundStyle.BorderBottomWidth = 1
        Me.xVCF2.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xVCF2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xVCF2.BackgroundStyle.BorderLeftWidth = 1
        Me.xVCF2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xVCF2.BackgroundStyle.BorderRightWidth = 1
        Me.xVCF2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xVCF2.BackgroundStyle.BorderTopWidth = 1
        Me.xVCF2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xVCF2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xVCF2.Location = New System.Drawing.Point(460, 80)
        Me.xVCF2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xVCF2.Name = "xVCF2"
        Me.xVCF2.Size = New System.Drawing.Size(135, 33)
        Me.xVCF2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xVCF2.TabIndex = 61
        '
        'xObsDensity2
        '
        Me.xObsDensity2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xObsDensity2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xObsDensity2.BackgroundStyle.BorderBottomWidth = 1
        Me.xObsDensity2.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xObsDensity2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xObsDensity2.BackgroundStyle.BorderLeftWidth = 1
        Me.xObsDensity2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xObsDensity2.BackgroundStyle.BorderRightWidth = 1
        Me.xObsDensity2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xObsDensity2.BackgroundStyle.BorderTopWidth = 1
        Me.xObsDensity2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xObsDensity2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xObsDensity2.Location = New System.Drawing.Point(460, 116)
        Me.xObsDensity2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xObsDensity2.Name = "xObsDensity2"
        Me.xObsDensity2.Size = New System.Drawing.Size(135, 33)
        Me.xObsDensity2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xObsDensity2.TabIndex = 62
        '
        'xHYCorrectionVol2
        '
        Me.xHYCorrectionVol2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xHYCorrectionVol2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xHYCorrectionVol2.BackgroundStyle.BorderBottomWidth = 1
        Me.xHYCorrectionVol2.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xHYCorrectionVol2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xHYCorrectionVol2.BackgroundStyle.BorderLeftWidth = 1
        Me.xHYCorrectionVol2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xHYCorrectionVol2.BackgroundStyle.BorderRightWidth = 1
        Me.xHYCorrectionVol2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xHYCorrectionVol2.BackgroundStyle.BorderTopWidth = 1
        Me.xHYCorrectionVol2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xHYCorrectionVol2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xHYCorrectionVol2.Location = New System.Drawing.Point(460, 152)
        Me.xHYCorrectionVol2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xHYCorrectionVol2.Name = "xHYCorrectionVol2"
        Me.xHYCorrectionVol2.Size = New System.Drawing.Size(135, 33)
        Me.xHYCorrectionVol2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xHYCorrectionVol2.TabIndex = 63
        '
        'xTov2
        '
        Me.xTov2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xTov2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTov2.BackgroundStyle.BorderBottomWidth = 1
        Me.xTov2.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xTov2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTov2.BackgroundStyle.BorderLeftWidth = 1
        Me.xTov2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTov2.BackgroundStyle.BorderRightWidth = 1
        Me.xTov2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTov2.BackgroundStyle.BorderTopWidth = 1
        Me.xTov2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTov2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTov2.Location = New System.Drawing.Point(460, 188)
        Me.xTov2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xTov2.Name = "xTov2"
        Me.xTov2.Size = New System.Drawing.Size(135, 33)
        Me.xTov2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xTov2.TabIndex = 64
        '
        'xWeightInVacuo1
        '
        Me.xWeightInVacuo1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xWeightInVacuo1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInVacuo1.BackgroundStyle.BorderBottomWidth = 1
        Me.xWeightInVacuo1.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xWeightInVacuo1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInVacuo1.BackgroundStyle.BorderLeftWidth = 1
        Me.xWeightInVacuo1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInVacuo1.BackgroundStyle.BorderRightWidth = 1
        Me.xWeightInVacuo1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInVacuo1.BackgroundStyle.BorderTopWidth = 1
        Me.xWeightInVacuo1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xWeightInVacuo1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xWeightInVacuo1.Location = New System.Drawing.Point(161, 295)
        Me.xWeightInVacuo1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xWeightInVacuo1.Name = "xWeightInVacuo1"
        Me.xWeightInVacuo1.Size = New System.Drawing.Size(135, 33)
        Me.xWeightInVacuo1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xWeightInVacuo1.TabIndex = 58
        '
        'xWeightInAir1
        '
        Me.xWeightInAir1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xWeightInAir1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInAir1.BackgroundStyle.BorderBottomWidth = 1
        Me.xWeightInAir1.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xWeightInAir1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInAir1.BackgroundStyle.BorderLeftWidth = 1
        Me.xWeightInAir1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInAir1.BackgroundStyle.BorderRightWidth = 1
        Me.xWeightInAir1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWeightInAir1.BackgroundStyle.BorderTopWidth = 1
        Me.xWeightInAir1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xWeightInAir1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xWeightInAir1.Location = New System.Drawing.Point(161, 259)
        Me.xWeightInAir1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xWeightInAir1.Name = "xWeightInAir1"
        Me.xWeightInAir1.Size = New System.Drawing.Size(135, 33)
        Me.xWeightInAir1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xWeightInAir1.TabIndex = 57
        '
        'xTGSV1
        '
        Me.xTGSV1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xTGSV1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTGSV1.BackgroundStyle.BorderBottomWidth = 1
        Me.xTGSV1.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xTGSV1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTGSV1.BackgroundStyle.BorderLeftWidth = 1
        Me.xTGSV1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTGSV1.BackgroundStyle.BorderRightWidth = 1
        Me.xTGSV1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTGSV1.BackgroundStyle.BorderTopWidth = 1
        Me.xTGSV1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTGSV1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTGSV1.Location = New System.Drawing.Point(161, 223)
        Me.xTGSV1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xTGSV1.Name = "xTGSV1"
        Me.xTGSV1.Size = New System.Drawing.Size(135, 33)
        Me.xTGSV1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xTGSV1.TabIndex = 56
        '
        'xGTOV1
        '
        Me.xGTOV1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xGTOV1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGTOV1.BackgroundStyle.BorderBottomWidth = 1
        Me.xGTOV1.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xGTOV1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGTOV1.BackgroundStyle.BorderLeftWidth = 1
        Me.xGTOV1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGTOV1.BackgroundStyle.BorderRightWidth = 1
        Me.xGTOV1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGTOV1.BackgroundStyle.BorderTopWidth = 1
        Me.xGTOV1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGTOV1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xGTOV1.Location = New System.Drawing.Point(161, 9)
        Me.xGTOV1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xGTOV1.Name = "xGTOV1"
        Me.xGTOV1.Size = New System.Drawing.Size(135, 33)
        Me.xGTOV1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xGTOV1.TabIndex = 50
        '
        'xWaterVolume1
        '
        Me.xWaterVolume1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xWaterVolume1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWaterVolume1.BackgroundStyle.BorderBottomWidth = 1
        Me.xWaterVolume1.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xWaterVolume1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWaterVolume1.BackgroundStyle.BorderLeftWidth = 1
        Me.xWaterVolume1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWaterVolume1.BackgroundStyle.BorderRightWidth = 1
        Me.xWaterVolume1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xWaterVolume1.BackgroundStyle.BorderTopWidth = 1
        Me.xWaterVolume1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xWaterVolume1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xWaterVolume1.Location = New System.Drawing.Point(161, 44)
        Me.xWaterVolume1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xWaterVolume1.Name = "xWaterVolume1"
        Me.xWaterVolume1.Size = New System.Drawing.Size(135, 33)
        Me.xWaterVolume1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xWaterVolume1.TabIndex = 51
        '
        'xVCF1
        '
        Me.xVCF1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xVCF1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xVCF1.BackgroundStyle.BorderBottomWidth = 1
        Me.xVCF1.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xVCF1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xVCF1.BackgroundStyle.BorderLeftWidth = 1
        Me.xVCF1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xVCF1.BackgroundStyle.BorderRightWidth = 1
        Me.xVCF1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xVCF1.BackgroundStyle.BorderTopWidth = 1
        Me.xVCF1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xVCF1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xVCF1.Location = New System.Drawing.Point(161, 79)
        Me.xVCF1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xVCF1.Name = "xVCF1"
        Me.xVCF1.Size = New System.Drawing.Size(135, 33)
        Me.xVCF1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xVCF1.TabIndex = 52
        '
        'xObsDensity1
        '
        Me.xObsDensity1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xObsDensity1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xObsDensity1.BackgroundStyle.BorderBottomWidth = 1
        Me.xObsDensity1.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xObsDensity1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xObsDensity1.BackgroundStyle.BorderLeftWidth = 1
        Me.xObsDensity1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xObsDensity1.BackgroundStyle.BorderRightWidth = 1
        Me.xObsDensity1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xObsDensity1.BackgroundStyle.BorderTopWidth = 1
        Me.xObsDensity1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xObsDensity1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xObsDensity1.Location = New System.Drawing.Point(161, 115)
        Me.xObsDensity1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xObsDensity1.Name = "xObsDensity1"
        Me.xObsDensity1.Size = New System.Drawing.Size(135, 33)
        Me.xObsDensity1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xObsDensity1.TabIndex = 53
        '
        'xHYCorrectionVol1
        '
        Me.xHYCorrectionVol1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xHYCorrectionVol1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xHYCorrectionVol1.BackgroundStyle.BorderBottomWidth = 1
        Me.xHYCorrectionVol1.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xHYCorrectionVol1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xHYCorrectionVol1.BackgroundStyle.BorderLeftWidth = 1
        Me.xHYCorrectionVol1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xHYCorrectionVol1.BackgroundStyle.BorderRightWidth = 1
        Me.xHYCorrectionVol1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xHYCorrectionVol1.BackgroundStyle.BorderTopWidth = 1
        Me.xHYCorrectionVol1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xHYCorrectionVol1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xHYCorrectionVol1.Location = New System.Drawing.Point(161, 151)
        Me.xHYCorrectionVol1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xHYCorrectionVol1.Name = "xHYCorrectionVol1"
        Me.xHYCorrectionVol1.Size = New System.Drawing.Size(135, 33)
        Me.xHYCorrectionVol1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xHYCorrectionVol1.TabIndex = 54
        '
        'xTov1
        '
        Me.xTov1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xTov1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTov1.BackgroundStyle.BorderBottomWidth = 1
        Me.xTov1.BackgroundStyle.BorderColor = System.Drawing.Color.Silver
        Me.xTov1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTov1.BackgroundStyle.BorderLeftWidth = 1
        Me.xTov1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTov1.BackgroundStyle.BorderRightWidth = 1
        Me.xTov1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTov1.BackgroundStyle.BorderTopWidth = 1
        Me.xTov1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTov1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTov1.Location = New System.Drawing.Point(161, 187)
        Me.xTov1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xTov1.Name = "xTov1"
        Me.xTov1.Size = New System.Drawing.Size(135, 33)
        Me.xTov1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xTov1.TabIndex = 55
        '
        'LabelX30
        '
        Me.LabelX30.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX30.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX30.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX30.Location = New System.Drawing.Point(328, 298)
        Me.LabelX30.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX30.Name = "LabelX30"
        Me.LabelX30.Size = New System.Drawing.Size(135, 35)
        Me.LabelX30.TabIndex = 49
        Me.LabelX30.Text = "后尺真空中油重:"
        '
        'LabelX31
        '
        Me.LabelX31.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX31.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX31.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX31.Location = New System.Drawing.Point(328, 260)
        Me.LabelX31.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX31.Name = "LabelX31"
        Me.LabelX31.Size = New System.Drawing.Size(135, 35)
        Me.LabelX31.TabIndex = 48
        Me.LabelX31.Text = "后尺空气中油重:"
        '
        'LabelX32
        '
        Me.LabelX32.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX32.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX32.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX32.Location = New System.Drawing.Point(328, 224)
        Me.LabelX32.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX32.Name = "LabelX32"
        Me.LabelX32.Size = New System.Drawing.Size(135, 35)
        Me.LabelX32.TabIndex = 47
        Me.LabelX32.Text = "后尺油标准体积:"
        '
        'LabelX33
        '
        Me.LabelX33.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX33.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX33.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX33.Location = New System.Drawing.Point(328, 8)
        Me.LabelX33.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX33.Name = "LabelX33"
        Me.LabelX33.Size = New System.Drawing.Size(135, 35)
        Me.LabelX33.TabIndex = 41
        Me.LabelX33.Text = "后尺查表体积:"
        '
        'LabelX34
        '
        Me.LabelX34.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX34.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX34.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX34.Location = New System.Drawing.Point(328, 43)
        Me.LabelX34.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX34.Name = "LabelX34"
        Me.LabelX34.Size = New System.Drawing.Size(135, 35)
        Me.LabelX34.TabIndex = 42
        Me.LabelX34.Text = "后尺水体积:"
        '
        'LabelX35
        '
        Me.LabelX35.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX35.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX35.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX35.Location = New System.Drawing.Point(328, 80)
        Me.LabelX35.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX35.Name = "LabelX35"
        Me.LabelX35.Size = New System.Drawing.Size(135, 35)
        Me.LabelX35.TabIndex = 43
        Me.LabelX35.Text = "后尺VCF:"
        '
        'LabelX36
        '
        Me.LabelX36.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX36.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX36.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX36.Location = New System.Drawing.Point(328, 117)
        Me.LabelX36.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX36.Name = "LabelX36"
        Me.LabelX36.Size = New System.Drawing.Size(135, 35)
        Me.LabelX36.TabIndex = 44
        Me.LabelX36.Text = "后尺视密度:"
        '
        'LabelX37
        '
        Me.LabelX37.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX37.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX37.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX37.Location = New System.Drawing.Point(328, 154)
        Me.LabelX37.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX37.Name = "LabelX37"
        Me.LabelX37.Size = New System.Drawing.Size(135, 35)
        Me.LabelX37.TabIndex = 45
        Me.LabelX37.Text = "后尺静压修正:"
        '
        'LabelX38
        '
        Me.LabelX38.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX38.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX38.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX38.Location = New System.Drawing.Point(328, 191)
        Me.LabelX38.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX38.Name = "LabelX38"
        Me.LabelX38.Size = New System.Drawing.Size(135, 35)
        Me.LabelX38.TabIndex = 46
        Me.LabelX38.Text = "后尺总体积:"
        '
        'LabelX29
        '
        Me.LabelX29.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX29.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX29.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX29.Location = New System.Drawing.Point(18, 298)
        Me.LabelX29.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(135, 35)
        Me.LabelX29.TabIndex = 40
        Me.LabelX29.Text = "前尺真空中油重:"
        '
        'LabelX28
        '
        Me.LabelX28.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX28.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX28.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX28.Location = New System.Drawing.Point(18, 260)
        Me.LabelX28.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(135, 35)
        Me.LabelX28.TabIndex = 39
        Me.LabelX28.Text = "前尺空气中油重:"
        '
        'LabelX27
        '
        Me.LabelX27.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX27.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX27.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX27.Location = New System.Drawing.Point(18, 224)
        Me.LabelX27.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Size = New System.Drawing.Size(135, 35)
        Me.LabelX27.TabIndex = 38
        Me.LabelX27.Text = "前尺油标准体积:"
        '
        'LabelX21
        '
        Me.LabelX21.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX21.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX21.Location = New System.Drawing.Point(18, 8)
        Me.LabelX21.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(135, 35)
        Me.LabelX21.TabIndex = 32
        Me.LabelX21.Text = "前尺查表体积:"
        '
        'LabelX22
        '
        Me.LabelX22.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX22.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX22.Location = New System.Drawing.Point(18, 43)
        Me.LabelX22.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(135, 35)
        Me.LabelX22.TabIndex = 33
        Me.LabelX22.Text = "前尺水体积:"
        '
        'LabelX23
        '
        Me.LabelX23.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX23.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX23.Location = New System.Drawing.Point(18, 80)
        Me.LabelX23.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(135, 35)
        Me.LabelX23.TabIndex = 34
        Me.LabelX23.Text = "前尺VCF:"
        '
        'LabelX24
        '
        Me.LabelX24.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX24.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX24.Location = New System.Drawing.Point(18, 117)
        Me.LabelX24.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(135, 35)
        Me.LabelX24.TabIndex = 35
        Me.LabelX24.Text = "前尺视密度:"
        '
        'LabelX25
        '
        Me.LabelX25.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX25.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX25.Location = New System.Drawing.Point(18, 154)
        Me.LabelX25.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(135, 35)
        Me.LabelX25.TabIndex = 36
        Me.LabelX25.Text = "前尺静压修正:"
        '
        'LabelX26
        '
        Me.LabelX26.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX26.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX26.Location = New System.Drawing.Point(18, 191)
        Me.LabelX26.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(135, 35)
        Me.LabelX26.TabIndex = 37
        Me.LabelX26.Text = "前尺总体积:"
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 11.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp})
        Me.Bar1.Location = New System.Drawing.Point(0, 725)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(1172, 25)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar1.TabIndex = 55
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xHelp
        '
        Me.xHelp.Name = "xHelp"
        '
        'FMCalc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.CancelButton = Me.xClose
        Me.ClientSize = New System.Drawing.Size(1172, 750)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.GroupPanel4)
        Me.Controls.Add(Me.GroupPanel3)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Font = New System.Drawing.Font("微软雅黑", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMCalc"
        Me.ShowIcon = False
        Me.Text = "算量和作业记录"
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        CType(Me.xLevel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xTemperature1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xAirTemperature1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xMoistrue1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xWaterLevel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xRefDensity1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xRefDensity2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xWaterLevel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xMoistrue2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xAirTemperature2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xTemperature2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xLevel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel3.ResumeLayout(False)
        Me.xPanelAfter.ResumeLayout(False)
        CType(Me.xSaveTime2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xPanelBefore.ResumeLayout(False)
        CType(Me.xSaveTime1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel4.ResumeLayout(False)
        CType(Me.xBookAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
