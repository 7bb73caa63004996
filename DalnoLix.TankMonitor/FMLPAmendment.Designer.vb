Imports DevComponents.DotNetBar.Controls

Partial Class FMLPAmendment
    Inherits DevComponents.DotNetBar.Office2007Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim RectangleAnnotation1 As System.Windows.Forms.DataVisualization.Charting.RectangleAnnotation = New System.Windows.Forms.DataVisualization.Charting.RectangleAnnotation()
        Dim RectangleAnnotation2 As System.Windows.Forms.DataVisualization.Charting.RectangleAnnotation = New System.Windows.Forms.DataVisualization.Charting.RectangleAnnotation()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.xP3 = New DalnoLix.UCTextBox()
        Me.xP1 = New DalnoLix.UCTextBox()
        Me.xObsTemperature = New DalnoLix.UCTextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.xLevel = New DalnoLix.UCTextBox()
        Me.xHimsDensityNow = New DalnoLix.UCTextBox()
        Me.xP7 = New DalnoLix.UCTextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.xRG = New DalnoLix.UCTextBox()
        Me.xRF = New DalnoLix.UCTextBox()
        Me.xLG = New DalnoLix.UCTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.xLM = New DalnoLix.UCTextBox()
        Me.xLN = New DalnoLix.UCTextBox()
        Me.xLPNow = New DalnoLix.UCTextBox()
        Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.xManualDensityDiff = New DalnoLix.UCTextBox()
        Me.xDataCount = New DalnoLix.UCTextBox()
        Me.xRefDensityCalc = New DalnoLix.UCTextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.xCalcObsDensityDiff = New DalnoLix.UCTextBox()
        Me.xObsDensityCalc = New DalnoLix.UCTextBox()
        Me.xLPNew = New DalnoLix.UCTextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.xIntercept = New DalnoLix.UCTextBox()
        Me.xSlope = New DalnoLix.UCTextBox()
        Me.xCorrelation = New DalnoLix.UCTextBox()
        Me.xChartP7 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.xDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.xColumnSaveTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fP7 = New DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn()
        Me.xColumnStdHimsDensityError = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnRelativeError = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnUD1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnUD2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnUD3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.xRibbonBarTop = New DevComponents.DotNetBar.RibbonBar()
        Me.xTankTree = New DevComponents.DotNetBar.Controls.ComboTree()
        Me.xBeginDate = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.xBeginTime = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.xEndDate = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.xEndTime = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.xItemContainerTank = New DevComponents.DotNetBar.ItemContainer()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xItemContainerGauge = New DevComponents.DotNetBar.ItemContainer()
        Me.xGaugeList = New DevComponents.DotNetBar.ComboBoxItem()
        Me.xItemContainerBegin = New DevComponents.DotNetBar.ItemContainer()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xItemContainerEnd = New DevComponents.DotNetBar.ItemContainer()
        Me.ControlContainerItem4 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem5 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xItemContainerLevel = New DevComponents.DotNetBar.ItemContainer()
        Me.xLevelMinLimit = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.xLevelMinValue = New DevComponents.DotNetBar.TextBoxItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.xSuperStaticData = New DevComponents.DotNetBar.CheckBoxItem()
        Me.xIncludeDynamic = New DevComponents.DotNetBar.CheckBoxItem()
        Me.xLoadAndAnalyze = New DevComponents.DotNetBar.ButtonItem()
        Me.xUpdateLP = New DevComponents.DotNetBar.ButtonItem()
        Me.xLPAnalyzerConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.xEnableAutoAnalyzer = New DevComponents.DotNetBar.CheckBoxItem()
        Me.xEnableAutoUpdateLP = New DevComponents.DotNetBar.CheckBoxItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xProgress = New DevComponents.DotNetBar.CircularProgressItem()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.ETHimsAnalyzeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FLevelDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTemperatureDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FP1DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FHIMSDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FRefDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TankHistoryDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupPanel1.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.xChartP7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel2.SuspendLayout()
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xRibbonBarTop.SuspendLayout()
        CType(Me.xBeginDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBeginTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xEndDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xEndTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ETHimsAnalyzeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TankHistoryDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupPanel1
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.Panel10)
        Me.GroupPanel1.Controls.Add(Me.Panel5)
        Me.GroupPanel1.Controls.Add(Me.Panel2)
        Me.GroupPanel1.Controls.Add(Me.Panel1)
        Me.GroupPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupPanel1.Location = New System.Drawing.Point(0, 49)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupPanel1.Size = New System.Drawing.Size(1584, 130)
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
        Me.GroupPanel1.Style.PaddingTop = 3
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.TabIndex = 0
        Me.GroupPanel1.Text = "计算参数"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Transparent
        Me.Panel10.Controls.Add(Me.xP3)
        Me.Panel10.Controls.Add(Me.xP1)
        Me.Panel10.Controls.Add(Me.xObsTemperature)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel10.Location = New System.Drawing.Point(992, 2)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(330, 101)
        Me.Panel10.TabIndex = 6
        '
        'xP3
        '
        Me.xP3.BackColor = System.Drawing.Color.Transparent
        Me.xP3.Dock = System.Windows.Forms.DockStyle.Top
        Me.xP3.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xP3.Location = New System.Drawing.Point(0, 70)
        Me.xP3.Margin = New System.Windows.Forms.Padding(0)
        Me.xP3.mBackColor = System.Drawing.SystemColors.Info
        Me.xP3.mCaption = "气相压力"
        Me.xP3.mCaptionWidth = 150
        Me.xP3.mDecimalPlace = 1
        Me.xP3.mDisableRoundOff = False
        Me.xP3.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xP3.mHalt = False
        Me.xP3.mHelpText = Nothing
        Me.xP3.mHideAlert = True
        Me.xP3.mLoaded = True
        Me.xP3.mNoneUnitText = ""
        Me.xP3.mReadonly = True
        Me.xP3.mShowCaption = True
        Me.xP3.mShowControlWidth = 120
        Me.xP3.mShowUnite = False
        Me.xP3.mShowUnitWithValue = False
        Me.xP3.mSpaceBeforeValue = 10
        Me.xP3.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xP3.mUDNullValueInfo = "-------"
        Me.xP3.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.leakagePress
        Me.xP3.mValue = Nothing
        Me.xP3.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xP3.Name = "xP3"
        Me.xP3.Size = New System.Drawing.Size(330, 35)
        Me.xP3.TabIndex = 9
        '
        'xP1
        '
        Me.xP1.BackColor = System.Drawing.Color.Transparent
        Me.xP1.Dock = System.Windows.Forms.DockStyle.Top
        Me.xP1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xP1.Location = New System.Drawing.Point(0, 35)
        Me.xP1.Margin = New System.Windows.Forms.Padding(0)
        Me.xP1.mBackColor = System.Drawing.SystemColors.Info
        Me.xP1.mCaption = "罐底压力"
        Me.xP1.mCaptionWidth = 150
        Me.xP1.mDecimalPlace = 1
        Me.xP1.mDisableRoundOff = False
        Me.xP1.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xP1.mHalt = False
        Me.xP1.mHelpText = Nothing
        Me.xP1.mHideAlert = True
        Me.xP1.mLoaded = True
        Me.xP1.mNoneUnitText = ""
        Me.xP1.mReadonly = True
        Me.xP1.mShowCaption = True
        Me.xP1.mShowControlWidth = 120
        Me.xP1.mShowUnite = False
        Me.xP1.mShowUnitWithValue = False
        Me.xP1.mSpaceBeforeValue = 10
        Me.xP1.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xP1.mUDNullValueInfo = "-------"
        Me.xP1.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.leakagePress
        Me.xP1.mValue = Nothing
        Me.xP1.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xP1.Name = "xP1"
        Me.xP1.Size = New System.Drawing.Size(330, 35)
        Me.xP1.TabIndex = 8
        '
        'xObsTemperature
        '
        Me.xObsTemperature.BackColor = System.Drawing.Color.Transparent
        Me.xObsTemperature.Dock = System.Windows.Forms.DockStyle.Top
        Me.xObsTemperature.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xObsTemperature.Location = New System.Drawing.Point(0, 0)
        Me.xObsTemperature.Margin = New System.Windows.Forms.Padding(0)
        Me.xObsTemperature.mBackColor = System.Drawing.SystemColors.Info
        Me.xObsTemperature.mCaption = "当前温度"
        Me.xObsTemperature.mCaptionWidth = 150
        Me.xObsTemperature.mDecimalPlace = 1
        Me.xObsTemperature.mDisableRoundOff = False
        Me.xObsTemperature.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xObsTemperature.mHalt = False
        Me.xObsTemperature.mHelpText = Nothing
        Me.xObsTemperature.mHideAlert = True
        Me.xObsTemperature.mLoaded = True
        Me.xObsTemperature.mNoneUnitText = ""
        Me.xObsTemperature.mReadonly = True
        Me.xObsTemperature.mShowCaption = True
        Me.xObsTemperature.mShowControlWidth = 120
        Me.xObsTemperature.mShowUnite = False
        Me.xObsTemperature.mShowUnitWithValue = False
        Me.xObsTemperature.mSpaceBeforeValue = 10
        Me.xObsTemperature.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xObsTemperature.mUDNullValueInfo = "-------"
        Me.xObsTemperature.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.DegC
        Me.xObsTemperature.mValue = Nothing
        Me.xObsTemperature.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xObsTemperature.Name = "xObsTemperature"
        Me.xObsTemperature.Size = New System.Drawing.Size(330, 35)
        Me.xObsTemperature.TabIndex = 7
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.xLevel)
        Me.Panel5.Controls.Add(Me.xHimsDensityNow)
        Me.Panel5.Controls.Add(Me.xP7)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(662, 2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(330, 101)
        Me.Panel5.TabIndex = 5
        '
        'xLevel
        '
        Me.xLevel.BackColor = System.Drawing.Color.Transparent
        Me.xLevel.Dock = System.Windows.Forms.DockStyle.Top
        Me.xLevel.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLevel.Location = New System.Drawing.Point(0, 70)
        Me.xLevel.Margin = New System.Windows.Forms.Padding(0)
        Me.xLevel.mBackColor = System.Drawing.SystemColors.Info
        Me.xLevel.mCaption = "当前液位"
        Me.xLevel.mCaptionWidth = 150
        Me.xLevel.mDecimalPlace = 1
        Me.xLevel.mDisableRoundOff = False
        Me.xLevel.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xLevel.mHalt = False
        Me.xLevel.mHelpText = Nothing
        Me.xLevel.mHideAlert = True
        Me.xLevel.mLoaded = True
        Me.xLevel.mNoneUnitText = ""
        Me.xLevel.mReadonly = True
        Me.xLevel.mShowCaption = True
        Me.xLevel.mShowControlWidth = 120
        Me.xLevel.mShowUnite = False
        Me.xLevel.mShowUnitWithValue = False
        Me.xLevel.mSpaceBeforeValue = 10
        Me.xLevel.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLevel.mUDNullValueInfo = "-------"
        Me.xLevel.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.Meter
        Me.xLevel.mValue = Nothing
        Me.xLevel.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xLevel.Name = "xLevel"
        Me.xLevel.Size = New System.Drawing.Size(330, 35)
        Me.xLevel.TabIndex = 7
        '
        'xHimsDensityNow
        '
        Me.xHimsDensityNow.BackColor = System.Drawing.Color.Transparent
        Me.xHimsDensityNow.Dock = System.Windows.Forms.DockStyle.Top
        Me.xHimsDensityNow.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xHimsDensityNow.Location = New System.Drawing.Point(0, 35)
        Me.xHimsDensityNow.Margin = New System.Windows.Forms.Padding(0)
        Me.xHimsDensityNow.mBackColor = System.Drawing.SystemColors.Info
        Me.xHimsDensityNow.mCaption = "HIMS密度当前值"
        Me.xHimsDensityNow.mCaptionWidth = 150
        Me.xHimsDensityNow.mDecimalPlace = 1
        Me.xHimsDensityNow.mDisableRoundOff = False
        Me.xHimsDensityNow.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xHimsDensityNow.mHalt = False
        Me.xHimsDensityNow.mHelpText = Nothing
        Me.xHimsDensityNow.mHideAlert = True
        Me.xHimsDensityNow.mLoaded = True
        Me.xHimsDensityNow.mNoneUnitText = ""
        Me.xHimsDensityNow.mReadonly = True
        Me.xHimsDensityNow.mShowCaption = True
        Me.xHimsDensityNow.mShowControlWidth = 120
        Me.xHimsDensityNow.mShowUnite = False
        Me.xHimsDensityNow.mShowUnitWithValue = False
        Me.xHimsDensityNow.mSpaceBeforeValue = 10
        Me.xHimsDensityNow.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xHimsDensityNow.mUDNullValueInfo = "-------"
        Me.xHimsDensityNow.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.Density
        Me.xHimsDensityNow.mValue = Nothing
        Me.xHimsDensityNow.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xHimsDensityNow.Name = "xHimsDensityNow"
        Me.xHimsDensityNow.Size = New System.Drawing.Size(330, 35)
        Me.xHimsDensityNow.TabIndex = 6
        '
        'xP7
        '
        Me.xP7.BackColor = System.Drawing.Color.Transparent
        Me.xP7.Dock = System.Windows.Forms.DockStyle.Top
        Me.xP7.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xP7.Location = New System.Drawing.Point(0, 0)
        Me.xP7.Margin = New System.Windows.Forms.Padding(0)
        Me.xP7.mBackColor = System.Drawing.SystemColors.Info
        Me.xP7.mCaption = "P7当前值"
        Me.xP7.mCaptionWidth = 150
        Me.xP7.mDecimalPlace = 3
        Me.xP7.mDisableRoundOff = True
        Me.xP7.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xP7.mHalt = False
        Me.xP7.mHelpText = Nothing
        Me.xP7.mHideAlert = True
        Me.xP7.mLoaded = True
        Me.xP7.mNoneUnitText = ""
        Me.xP7.mReadonly = True
        Me.xP7.mShowCaption = True
        Me.xP7.mShowControlWidth = 120
        Me.xP7.mShowUnite = False
        Me.xP7.mShowUnitWithValue = False
        Me.xP7.mSpaceBeforeValue = 10
        Me.xP7.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xP7.mUDNullValueInfo = "-------"
        Me.xP7.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.dV
        Me.xP7.mValue = Nothing
        Me.xP7.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xP7.Name = "xP7"
        Me.xP7.Size = New System.Drawing.Size(330, 35)
        Me.xP7.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.xRG)
        Me.Panel2.Controls.Add(Me.xRF)
        Me.Panel2.Controls.Add(Me.xLG)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(332, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(330, 101)
        Me.Panel2.TabIndex = 4
        '
        'xRG
        '
        Me.xRG.BackColor = System.Drawing.Color.Transparent
        Me.xRG.Dock = System.Windows.Forms.DockStyle.Top
        Me.xRG.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xRG.Location = New System.Drawing.Point(0, 70)
        Me.xRG.Margin = New System.Windows.Forms.Padding(0)
        Me.xRG.mBackColor = System.Drawing.SystemColors.Info
        Me.xRG.mCaption = "RG(气相密度)"
        Me.xRG.mCaptionWidth = 160
        Me.xRG.mDecimalPlace = 3
        Me.xRG.mDisableRoundOff = False
        Me.xRG.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xRG.mHalt = False
        Me.xRG.mHelpText = Nothing
        Me.xRG.mHideAlert = True
        Me.xRG.mLoaded = True
        Me.xRG.mNoneUnitText = ""
        Me.xRG.mReadonly = True
        Me.xRG.mShowCaption = True
        Me.xRG.mShowControlWidth = 120
        Me.xRG.mShowUnite = False
        Me.xRG.mShowUnitWithValue = False
        Me.xRG.mSpaceBeforeValue = 10
        Me.xRG.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xRG.mUDNullValueInfo = "-------"
        Me.xRG.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.dV
        Me.xRG.mValue = Nothing
        Me.xRG.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xRG.Name = "xRG"
        Me.xRG.Size = New System.Drawing.Size(330, 35)
        Me.xRG.TabIndex = 3
        '
        'xRF
        '
        Me.xRF.BackColor = System.Drawing.Color.Transparent
        Me.xRF.Dock = System.Windows.Forms.DockStyle.Top
        Me.xRF.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xRF.Location = New System.Drawing.Point(0, 35)
        Me.xRF.Margin = New System.Windows.Forms.Padding(0)
        Me.xRF.mBackColor = System.Drawing.SystemColors.Info
        Me.xRF.mCaption = "RF(本地大气密度)"
        Me.xRF.mCaptionWidth = 160
        Me.xRF.mDecimalPlace = 3
        Me.xRF.mDisableRoundOff = False
        Me.xRF.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xRF.mHalt = False
        Me.xRF.mHelpText = Nothing
        Me.xRF.mHideAlert = True
        Me.xRF.mLoaded = True
        Me.xRF.mNoneUnitText = ""
        Me.xRF.mReadonly = True
        Me.xRF.mShowCaption = True
        Me.xRF.mShowControlWidth = 120
        Me.xRF.mShowUnite = False
        Me.xRF.mShowUnitWithValue = False
        Me.xRF.mSpaceBeforeValue = 10
        Me.xRF.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xRF.mUDNullValueInfo = "-------"
        Me.xRF.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.dV
        Me.xRF.mValue = Nothing
        Me.xRF.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xRF.Name = "xRF"
        Me.xRF.Size = New System.Drawing.Size(330, 35)
        Me.xRF.TabIndex = 4
        '
        'xLG
        '
        Me.xLG.BackColor = System.Drawing.Color.Transparent
        Me.xLG.Dock = System.Windows.Forms.DockStyle.Top
        Me.xLG.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLG.Location = New System.Drawing.Point(0, 0)
        Me.xLG.Margin = New System.Windows.Forms.Padding(0)
        Me.xLG.mBackColor = System.Drawing.SystemColors.Info
        Me.xLG.mCaption = "LG(本地重力加速度)"
        Me.xLG.mCaptionWidth = 160
        Me.xLG.mDecimalPlace = 5
        Me.xLG.mDisableRoundOff = False
        Me.xLG.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xLG.mHalt = False
        Me.xLG.mHelpText = Nothing
        Me.xLG.mHideAlert = True
        Me.xLG.mLoaded = True
        Me.xLG.mNoneUnitText = ""
        Me.xLG.mReadonly = True
        Me.xLG.mShowCaption = True
        Me.xLG.mShowControlWidth = 120
        Me.xLG.mShowUnite = False
        Me.xLG.mShowUnitWithValue = False
        Me.xLG.mSpaceBeforeValue = 10
        Me.xLG.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLG.mUDNullValueInfo = "-------"
        Me.xLG.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.dV
        Me.xLG.mValue = Nothing
        Me.xLG.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xLG.Name = "xLG"
        Me.xLG.Size = New System.Drawing.Size(330, 35)
        Me.xLG.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.xLM)
        Me.Panel1.Controls.Add(Me.xLN)
        Me.Panel1.Controls.Add(Me.xLPNow)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(330, 101)
        Me.Panel1.TabIndex = 3
        '
        'xLM
        '
        Me.xLM.BackColor = System.Drawing.Color.Transparent
        Me.xLM.Dock = System.Windows.Forms.DockStyle.Top
        Me.xLM.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLM.Location = New System.Drawing.Point(0, 70)
        Me.xLM.Margin = New System.Windows.Forms.Padding(0)
        Me.xLM.mBackColor = System.Drawing.SystemColors.Info
        Me.xLM.mCaption = "LM(P3安装高度)"
        Me.xLM.mCaptionWidth = 150
        Me.xLM.mDecimalPlace = 4
        Me.xLM.mDisableRoundOff = True
        Me.xLM.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xLM.mHalt = False
        Me.xLM.mHelpText = Nothing
        Me.xLM.mHideAlert = True
        Me.xLM.mLoaded = True
        Me.xLM.mNoneUnitText = ""
        Me.xLM.mReadonly = True
        Me.xLM.mShowCaption = True
        Me.xLM.mShowControlWidth = 120
        Me.xLM.mShowUnite = False
        Me.xLM.mShowUnitWithValue = False
        Me.xLM.mSpaceBeforeValue = 10
        Me.xLM.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLM.mUDNullValueInfo = "-------"
        Me.xLM.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.dV
        Me.xLM.mValue = Nothing
        Me.xLM.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xLM.Name = "xLM"
        Me.xLM.Size = New System.Drawing.Size(330, 35)
        Me.xLM.TabIndex = 0
        '
        'xLN
        '
        Me.xLN.BackColor = System.Drawing.Color.Transparent
        Me.xLN.Dock = System.Windows.Forms.DockStyle.Top
        Me.xLN.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLN.Location = New System.Drawing.Point(0, 35)
        Me.xLN.Margin = New System.Windows.Forms.Padding(0)
        Me.xLN.mBackColor = System.Drawing.SystemColors.Info
        Me.xLN.mCaption = "LN(最小测量高度)"
        Me.xLN.mCaptionWidth = 150
        Me.xLN.mDecimalPlace = 4
        Me.xLN.mDisableRoundOff = True
        Me.xLN.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xLN.mHalt = False
        Me.xLN.mHelpText = Nothing
        Me.xLN.mHideAlert = True
        Me.xLN.mLoaded = True
        Me.xLN.mNoneUnitText = ""
        Me.xLN.mReadonly = True
        Me.xLN.mShowCaption = True
        Me.xLN.mShowControlWidth = 120
        Me.xLN.mShowUnite = False
        Me.xLN.mShowUnitWithValue = False
        Me.xLN.mSpaceBeforeValue = 10
        Me.xLN.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLN.mUDNullValueInfo = "-------"
        Me.xLN.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.dV
        Me.xLN.mValue = Nothing
        Me.xLN.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xLN.Name = "xLN"
        Me.xLN.Size = New System.Drawing.Size(330, 35)
        Me.xLN.TabIndex = 1
        '
        'xLPNow
        '
        Me.xLPNow.BackColor = System.Drawing.Color.Transparent
        Me.xLPNow.Dock = System.Windows.Forms.DockStyle.Top
        Me.xLPNow.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLPNow.Location = New System.Drawing.Point(0, 0)
        Me.xLPNow.Margin = New System.Windows.Forms.Padding(0)
        Me.xLPNow.mBackColor = System.Drawing.SystemColors.Info
        Me.xLPNow.mCaption = "LP(P1安装高度)"
        Me.xLPNow.mCaptionWidth = 150
        Me.xLPNow.mDecimalPlace = 4
        Me.xLPNow.mDisableRoundOff = True
        Me.xLPNow.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xLPNow.mHalt = False
        Me.xLPNow.mHelpText = Nothing
        Me.xLPNow.mHideAlert = True
        Me.xLPNow.mLoaded = True
        Me.xLPNow.mNoneUnitText = ""
        Me.xLPNow.mReadonly = True
        Me.xLPNow.mShowCaption = True
        Me.xLPNow.mShowControlWidth = 120
        Me.xLPNow.mShowUnite = False
        Me.xLPNow.mShowUnitWithValue = False
        Me.xLPNow.mSpaceBeforeValue = 10
        Me.xLPNow.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLPNow.mUDNullValueInfo = "-------"
        Me.xLPNow.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.dV
        Me.xLPNow.mValue = Nothing
        Me.xLPNow.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xLPNow.Name = "xLPNow"
        Me.xLPNow.Size = New System.Drawing.Size(330, 35)
        Me.xLPNow.TabIndex = 2
        '
        'SuperTabControl1
        '
        '
        '
        '
        '
        '
        '
        Me.SuperTabControl1.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.SuperTabControl1.ControlBox.MenuBox.Name = ""
        Me.SuperTabControl1.ControlBox.Name = ""
        Me.SuperTabControl1.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabControl1.ControlBox.MenuBox, Me.SuperTabControl1.ControlBox.CloseBox})
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel1)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel2)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel3)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel4)
        Me.SuperTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControl1.Location = New System.Drawing.Point(0, 179)
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.ReorderTabsEnabled = True
        Me.SuperTabControl1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SuperTabControl1.SelectedTabIndex = 0
        Me.SuperTabControl1.Size = New System.Drawing.Size(1584, 546)
        Me.SuperTabControl1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SuperTabControl1.TabIndex = 1
        Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2})
        Me.SuperTabControl1.Text = "SuperTabControl1"
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupPanel2)
        Me.SuperTabControlPanel1.Controls.Add(Me.xChartP7)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(0, 26)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(1584, 520)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        '
        'GroupPanel2
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel2.Controls.Add(Me.Panel6)
        Me.GroupPanel2.Controls.Add(Me.Panel4)
        Me.GroupPanel2.Controls.Add(Me.Panel3)
        Me.GroupPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupPanel2.Location = New System.Drawing.Point(0, 319)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupPanel2.Size = New System.Drawing.Size(1584, 201)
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
        Me.GroupPanel2.Style.PaddingTop = 3
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.TabIndex = 5
        Me.GroupPanel2.Text = "分析值"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.xManualDensityDiff)
        Me.Panel6.Controls.Add(Me.xDataCount)
        Me.Panel6.Controls.Add(Me.xRefDensityCalc)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(662, 2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(330, 172)
        Me.Panel6.TabIndex = 2
        '
        'xManualDensityDiff
        '
        Me.xManualDensityDiff.BackColor = System.Drawing.Color.Transparent
        Me.xManualDensityDiff.Dock = System.Windows.Forms.DockStyle.Top
        Me.xManualDensityDiff.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xManualDensityDiff.Location = New System.Drawing.Point(0, 70)
        Me.xManualDensityDiff.Margin = New System.Windows.Forms.Padding(0)
        Me.xManualDensityDiff.mBackColor = System.Drawing.SystemColors.Info
        Me.xManualDensityDiff.mCaption = "视密度差值"
        Me.xManualDensityDiff.mCaptionWidth = 150
        Me.xManualDensityDiff.mDecimalPlace = 1
        Me.xManualDensityDiff.mDisableRoundOff = False
        Me.xManualDensityDiff.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xManualDensityDiff.mHalt = False
        Me.xManualDensityDiff.mHelpText = Nothing
        Me.xManualDensityDiff.mHideAlert = False
        Me.xManualDensityDiff.mLoaded = True
        Me.xManualDensityDiff.mNoneUnitText = ""
        Me.xManualDensityDiff.mReadonly = True
        Me.xManualDensityDiff.mShowCaption = True
        Me.xManualDensityDiff.mShowControlWidth = 120
        Me.xManualDensityDiff.mShowUnite = False
        Me.xManualDensityDiff.mShowUnitWithValue = False
        Me.xManualDensityDiff.mSpaceBeforeValue = 10
        Me.xManualDensityDiff.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xManualDensityDiff.mUDNullValueInfo = "-------"
        Me.xManualDensityDiff.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.Density
        Me.xManualDensityDiff.mValue = Nothing
        Me.xManualDensityDiff.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xManualDensityDiff.Name = "xManualDensityDiff"
        Me.xManualDensityDiff.Size = New System.Drawing.Size(330, 35)
        Me.xManualDensityDiff.TabIndex = 6
        Me.xManualDensityDiff.Visible = False
        '
        'xDataCount
        '
        Me.xDataCount.BackColor = System.Drawing.Color.Transparent
        Me.xDataCount.Dock = System.Windows.Forms.DockStyle.Top
        Me.xDataCount.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xDataCount.Location = New System.Drawing.Point(0, 35)
        Me.xDataCount.Margin = New System.Windows.Forms.Padding(0)
        Me.xDataCount.mBackColor = System.Drawing.SystemColors.Info
        Me.xDataCount.mCaption = "有效采样点数"
        Me.xDataCount.mCaptionWidth = 150
        Me.xDataCount.mDecimalPlace = 1
        Me.xDataCount.mDisableRoundOff = False
        Me.xDataCount.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xDataCount.mHalt = False
        Me.xDataCount.mHelpText = Nothing
        Me.xDataCount.mHideAlert = False
        Me.xDataCount.mLoaded = True
        Me.xDataCount.mNoneUnitText = ""
        Me.xDataCount.mReadonly = True
        Me.xDataCount.mShowCaption = True
        Me.xDataCount.mShowControlWidth = 120
        Me.xDataCount.mShowUnite = False
        Me.xDataCount.mShowUnitWithValue = False
        Me.xDataCount.mSpaceBeforeValue = 10
        Me.xDataCount.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xDataCount.mUDNullValueInfo = "-------"
        Me.xDataCount.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.dV
        Me.xDataCount.mValue = Nothing
        Me.xDataCount.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xDataCount.Name = "xDataCount"
        Me.xDataCount.Size = New System.Drawing.Size(330, 35)
        Me.xDataCount.TabIndex = 5
        '
        'xRefDensityCalc
        '
        Me.xRefDensityCalc.BackColor = System.Drawing.Color.Transparent
        Me.xRefDensityCalc.Dock = System.Windows.Forms.DockStyle.Top
        Me.xRefDensityCalc.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xRefDensityCalc.Location = New System.Drawing.Point(0, 0)
        Me.xRefDensityCalc.Margin = New System.Windows.Forms.Padding(0)
        Me.xRefDensityCalc.mBackColor = System.Drawing.SystemColors.Info
        Me.xRefDensityCalc.mCaption = "预测标准密度"
        Me.xRefDensityCalc.mCaptionWidth = 150
        Me.xRefDensityCalc.mDecimalPlace = 1
        Me.xRefDensityCalc.mDisableRoundOff = False
        Me.xRefDensityCalc.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xRefDensityCalc.mHalt = False
        Me.xRefDensityCalc.mHelpText = "预测标准密度"
        Me.xRefDensityCalc.mHideAlert = False
        Me.xRefDensityCalc.mLoaded = True
        Me.xRefDensityCalc.mNoneUnitText = ""
        Me.xRefDensityCalc.mReadonly = True
        Me.xRefDensityCalc.mShowCaption = True
        Me.xRefDensityCalc.mShowControlWidth = 120
        Me.xRefDensityCalc.mShowUnite = False
        Me.xRefDensityCalc.mShowUnitWithValue = False
        Me.xRefDensityCalc.mSpaceBeforeValue = 10
        Me.xRefDensityCalc.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xRefDensityCalc.mUDNullValueInfo = "-------"
        Me.xRefDensityCalc.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.Density
        Me.xRefDensityCalc.mValue = Nothing
        Me.xRefDensityCalc.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xRefDensityCalc.Name = "xRefDensityCalc"
        Me.xRefDensityCalc.Size = New System.Drawing.Size(330, 35)
        Me.xRefDensityCalc.TabIndex = 3
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.xCalcObsDensityDiff)
        Me.Panel4.Controls.Add(Me.xObsDensityCalc)
        Me.Panel4.Controls.Add(Me.xLPNew)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(332, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(330, 172)
        Me.Panel4.TabIndex = 1
        '
        'xCalcObsDensityDiff
        '
        Me.xCalcObsDensityDiff.BackColor = System.Drawing.Color.Transparent
        Me.xCalcObsDensityDiff.Dock = System.Windows.Forms.DockStyle.Top
        Me.xCalcObsDensityDiff.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xCalcObsDensityDiff.Location = New System.Drawing.Point(0, 70)
        Me.xCalcObsDensityDiff.Margin = New System.Windows.Forms.Padding(0)
        Me.xCalcObsDensityDiff.mBackColor = System.Drawing.SystemColors.Info
        Me.xCalcObsDensityDiff.mCaption = "预测前后视密度差值"
        Me.xCalcObsDensityDiff.mCaptionWidth = 150
        Me.xCalcObsDensityDiff.mDecimalPlace = 1
        Me.xCalcObsDensityDiff.mDisableRoundOff = False
        Me.xCalcObsDensityDiff.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xCalcObsDensityDiff.mHalt = False
        Me.xCalcObsDensityDiff.mHelpText = Nothing
        Me.xCalcObsDensityDiff.mHideAlert = False
        Me.xCalcObsDensityDiff.mLoaded = True
        Me.xCalcObsDensityDiff.mNoneUnitText = ""
        Me.xCalcObsDensityDiff.mReadonly = True
        Me.xCalcObsDensityDiff.mShowCaption = True
        Me.xCalcObsDensityDiff.mShowControlWidth = 120
        Me.xCalcObsDensityDiff.mShowUnite = False
        Me.xCalcObsDensityDiff.mShowUnitWithValue = False
        Me.xCalcObsDensityDiff.mSpaceBeforeValue = 10
        Me.xCalcObsDensityDiff.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xCalcObsDensityDiff.mUDNullValueInfo = "-------"
        Me.xCalcObsDensityDiff.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.Density
        Me.xCalcObsDensityDiff.mValue = Nothing
        Me.xCalcObsDensityDiff.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xCalcObsDensityDiff.Name = "xCalcObsDensityDiff"
        Me.xCalcObsDensityDiff.Size = New System.Drawing.Size(330, 35)
        Me.xCalcObsDensityDiff.TabIndex = 5
        '
        'xObsDensityCalc
        '
        Me.xObsDensityCalc.BackColor = System.Drawing.Color.Transparent
        Me.xObsDensityCalc.Dock = System.Windows.Forms.DockStyle.Top
        Me.xObsDensityCalc.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xObsDensityCalc.Location = New System.Drawing.Point(0, 35)
        Me.xObsDensityCalc.Margin = New System.Windows.Forms.Padding(0)
        Me.xObsDensityCalc.mBackColor = System.Drawing.SystemColors.Info
        Me.xObsDensityCalc.mCaption = "预测HIMS密度"
        Me.xObsDensityCalc.mCaptionWidth = 150
        Me.xObsDensityCalc.mDecimalPlace = 1
        Me.xObsDensityCalc.mDisableRoundOff = False
        Me.xObsDensityCalc.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xObsDensityCalc.mHalt = False
        Me.xObsDensityCalc.mHelpText = Nothing
        Me.xObsDensityCalc.mHideAlert = False
        Me.xObsDensityCalc.mLoaded = True
        Me.xObsDensityCalc.mNoneUnitText = ""
        Me.xObsDensityCalc.mReadonly = True
        Me.xObsDensityCalc.mShowCaption = True
        Me.xObsDensityCalc.mShowControlWidth = 120
        Me.xObsDensityCalc.mShowUnite = False
        Me.xObsDensityCalc.mShowUnitWithValue = False
        Me.xObsDensityCalc.mSpaceBeforeValue = 10
        Me.xObsDensityCalc.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xObsDensityCalc.mUDNullValueInfo = "-------"
        Me.xObsDensityCalc.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.Density
        Me.xObsDensityCalc.mValue = Nothing
        Me.xObsDensityCalc.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xObsDensityCalc.Name = "xObsDensityCalc"
        Me.xObsDensityCalc.Size = New System.Drawing.Size(330, 35)
        Me.xObsDensityCalc.TabIndex = 4
        '
        'xLPNew
        '
        Me.xLPNew.BackColor = System.Drawing.Color.Transparent
        Me.xLPNew.Dock = System.Windows.Forms.DockStyle.Top
        Me.xLPNew.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLPNew.Location = New System.Drawing.Point(0, 0)
        Me.xLPNew.Margin = New System.Windows.Forms.Padding(0)
        Me.xLPNew.mBackColor = System.Drawing.SystemColors.Info
        Me.xLPNew.mCaption = "预测LP值"
        Me.xLPNew.mCaptionWidth = 150
        Me.xLPNew.mDecimalPlace = 4
        Me.xLPNew.mDisableRoundOff = False
        Me.xLPNew.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xLPNew.mHalt = False
        Me.xLPNew.mHelpText = Nothing
        Me.xLPNew.mHideAlert = False
        Me.xLPNew.mLoaded = True
        Me.xLPNew.mNoneUnitText = ""
        Me.xLPNew.mReadonly = True
        Me.xLPNew.mShowCaption = True
        Me.xLPNew.mShowControlWidth = 120
        Me.xLPNew.mShowUnite = False
        Me.xLPNew.mShowUnitWithValue = False
        Me.xLPNew.mSpaceBeforeValue = 10
        Me.xLPNew.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLPNew.mUDNullValueInfo = "-------"
        Me.xLPNew.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.dV
        Me.xLPNew.mValue = Nothing
        Me.xLPNew.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xLPNew.Name = "xLPNew"
        Me.xLPNew.Size = New System.Drawing.Size(330, 35)
        Me.xLPNew.TabIndex = 3
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.xIntercept)
        Me.Panel3.Controls.Add(Me.xSlope)
        Me.Panel3.Controls.Add(Me.xCorrelation)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(2, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(330, 172)
        Me.Panel3.TabIndex = 0
        '
        'xIntercept
        '
        Me.xIntercept.BackColor = System.Drawing.Color.Transparent
        Me.xIntercept.Dock = System.Windows.Forms.DockStyle.Top
        Me.xIntercept.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xIntercept.Location = New System.Drawing.Point(0, 70)
        Me.xIntercept.Margin = New System.Windows.Forms.Padding(0)
        Me.xIntercept.mBackColor = System.Drawing.SystemColors.Info
        Me.xIntercept.mCaption = "截距"
        Me.xIntercept.mCaptionWidth = 150
        Me.xIntercept.mDecimalPlace = 4
        Me.xIntercept.mDisableRoundOff = False
        Me.xIntercept.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xIntercept.mHalt = False
        Me.xIntercept.mHelpText = Nothing
        Me.xIntercept.mHideAlert = False
        Me.xIntercept.mLoaded = True
        Me.xIntercept.mNoneUnitText = ""
        Me.xIntercept.mReadonly = True
        Me.xIntercept.mShowCaption = True
        Me.xIntercept.mShowControlWidth = 120
        Me.xIntercept.mShowUnite = False
        Me.xIntercept.mShowUnitWithValue = False
        Me.xIntercept.mSpaceBeforeValue = 10
        Me.xIntercept.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xIntercept.mUDNullValueInfo = "-------"
        Me.xIntercept.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.dV
        Me.xIntercept.mValue = Nothing
        Me.xIntercept.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xIntercept.Name = "xIntercept"
        Me.xIntercept.Size = New System.Drawing.Size(330, 35)
        Me.xIntercept.TabIndex = 5
        '
        'xSlope
        '
        Me.xSlope.BackColor = System.Drawing.Color.Transparent
        Me.xSlope.Dock = System.Windows.Forms.DockStyle.Top
        Me.xSlope.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xSlope.Location = New System.Drawing.Point(0, 35)
        Me.xSlope.Margin = New System.Windows.Forms.Padding(0)
        Me.xSlope.mBackColor = System.Drawing.SystemColors.Info
        Me.xSlope.mCaption = "斜率"
        Me.xSlope.mCaptionWidth = 150
        Me.xSlope.mDecimalPlace = 4
        Me.xSlope.mDisableRoundOff = False
        Me.xSlope.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xSlope.mHalt = False
        Me.xSlope.mHelpText = Nothing
        Me.xSlope.mHideAlert = False
        Me.xSlope.mLoaded = True
        Me.xSlope.mNoneUnitText = ""
        Me.xSlope.mReadonly = True
        Me.xSlope.mShowCaption = True
        Me.xSlope.mShowControlWidth = 120
        Me.xSlope.mShowUnite = False
        Me.xSlope.mShowUnitWithValue = False
        Me.xSlope.mSpaceBeforeValue = 10
        Me.xSlope.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xSlope.mUDNullValueInfo = "-------"
        Me.xSlope.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.dV
        Me.xSlope.mValue = Nothing
        Me.xSlope.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xSlope.Name = "xSlope"
        Me.xSlope.Size = New System.Drawing.Size(330, 35)
        Me.xSlope.TabIndex = 4
        '
        'xCorrelation
        '
        Me.xCorrelation.BackColor = System.Drawing.Color.Transparent
        Me.xCorrelation.Dock = System.Windows.Forms.DockStyle.Top
        Me.xCorrelation.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xCorrelation.Location = New System.Drawing.Point(0, 0)
        Me.xCorrelation.Margin = New System.Windows.Forms.Padding(0)
        Me.xCorrelation.mBackColor = System.Drawing.SystemColors.Info
        Me.xCorrelation.mCaption = "相关系数"
        Me.xCorrelation.mCaptionWidth = 150
        Me.xCorrelation.mDecimalPlace = 6
        Me.xCorrelation.mDisableRoundOff = True
        Me.xCorrelation.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xCorrelation.mHalt = False
        Me.xCorrelation.mHelpText = Nothing
        Me.xCorrelation.mHideAlert = False
        Me.xCorrelation.mLoaded = True
        Me.xCorrelation.mNoneUnitText = ""
        Me.xCorrelation.mReadonly = True
        Me.xCorrelation.mShowCaption = True
        Me.xCorrelation.mShowControlWidth = 120
        Me.xCorrelation.mShowUnite = False
        Me.xCorrelation.mShowUnitWithValue = False
        Me.xCorrelation.mSpaceBeforeValue = 10
        Me.xCorrelation.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xCorrelation.mUDNullValueInfo = "-------"
        Me.xCorrelation.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.dV
        Me.xCorrelation.mValue = Nothing
        Me.xCorrelation.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xCorrelation.Name = "xCorrelation"
        Me.xCorrelation.Size = New System.Drawing.Size(330, 35)
        Me.xCorrelation.TabIndex = 3
        '
        'xChartP7
        '
        RectangleAnnotation1.AllowMoving = True
        RectangleAnnotation1.Name = "RectangleAnnotation1"
        RectangleAnnotation1.Text = "P7 vs 液位（液位计算）"
        RectangleAnnotation1.X = 10.0R
        RectangleAnnotation1.Y = 5.0R
        RectangleAnnotation2.Alignment = System.Drawing.ContentAlignment.MiddleLeft
        RectangleAnnotation2.AllowAnchorMoving = True
        RectangleAnnotation2.AllowMoving = True
        RectangleAnnotation2.AllowResizing = True
        RectangleAnnotation2.AllowSelecting = True
        RectangleAnnotation2.AnchorAlignment = System.Drawing.ContentAlignment.BottomRight
        RectangleAnnotation2.AxisXName = "ChartArea1\rX"
        RectangleAnnotation2.IsMultiline = True
        RectangleAnnotation2.Name = "xAnnotationFormula"
        RectangleAnnotation2.Text = "公式"
        RectangleAnnotation2.YAxisName = "ChartArea1\rY"
        Me.xChartP7.Annotations.Add(RectangleAnnotation1)
        Me.xChartP7.Annotations.Add(RectangleAnnotation2)
        Me.xChartP7.BackColor = System.Drawing.Color.Silver
        Me.xChartP7.BorderlineColor = System.Drawing.Color.Black
        Me.xChartP7.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea2.Area3DStyle.Inclination = 10
        ChartArea2.Area3DStyle.PointDepth = 20
        ChartArea2.Area3DStyle.PointGapDepth = 20
        ChartArea2.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea2.AxisX.LabelStyle.Interval = 0R
        ChartArea2.AxisX.Title = "液位"
        ChartArea2.AxisY.Title = "P7"
        ChartArea2.BackColor = System.Drawing.Color.Silver
        ChartArea2.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        ChartArea2.CursorX.IsUserEnabled = True
        ChartArea2.Name = "ChartArea1"
        ChartArea2.Position.Auto = False
        ChartArea2.Position.Height = 94.0!
        ChartArea2.Position.Width = 97.0!
        ChartArea2.Position.Y = 3.0!
        ChartArea2.ShadowOffset = 2
        Me.xChartP7.ChartAreas.Add(ChartArea2)
        Me.xChartP7.Dock = System.Windows.Forms.DockStyle.Top
        Legend2.Alignment = System.Drawing.StringAlignment.Center
        Legend2.Enabled = False
        Legend2.Name = "Legend1"
        Legend2.ShadowOffset = 2
        Me.xChartP7.Legends.Add(Legend2)
        Me.xChartP7.Location = New System.Drawing.Point(0, 0)
        Me.xChartP7.Name = "xChartP7"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.[Range]
        Series2.Legend = "Legend1"
        Series2.Name = "xSeriesRange"
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Series2.YValuesPerPoint = 2
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series3.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Series3.Legend = "Legend1"
        Series3.Name = "xSeriesP7"
        Series3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Series3.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Legend = "Legend1"
        Series4.Name = "xSeriesForecasting"
        Series4.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Series4.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Me.xChartP7.Series.Add(Series2)
        Me.xChartP7.Series.Add(Series3)
        Me.xChartP7.Series.Add(Series4)
        Me.xChartP7.Size = New System.Drawing.Size(1584, 319)
        Me.xChartP7.TabIndex = 4
        Me.xChartP7.Text = "xChartP7"
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "LP分析"
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.xDataGridView1)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(1584, 546)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.SuperTabItem2
        '
        'xDataGridView1
        '
        Me.xDataGridView1.AllowUserToAddRows = False
        Me.xDataGridView1.AllowUserToDeleteRows = False
        Me.xDataGridView1.AutoGenerateColumns = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xDataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.xDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnSaveTime, Me.FLevelDataGridViewTextBoxColumn, Me.FTemperatureDataGridViewTextBoxColumn, Me.FP1DataGridViewTextBoxColumn, Me.DataGridViewTextBoxColumn4, Me.fP7, Me.FHIMSDensityDataGridViewTextBoxColumn, Me.FRefDensityDataGridViewTextBoxColumn, Me.xColumnStdHimsDensityError, Me.xColumnRelativeError, Me.xColumnUD1, Me.xColumnUD2, Me.xColumnUD3})
        Me.xDataGridView1.DataSource = Me.TankHistoryDataBindingSource
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xDataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.xDataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.xDataGridView1.Name = "xDataGridView1"
        Me.xDataGridView1.ReadOnly = True
        Me.xDataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.xDataGridView1.RowTemplate.Height = 23
        Me.xDataGridView1.Size = New System.Drawing.Size(1584, 546)
        Me.xDataGridView1.TabIndex = 5
        '
        'xColumnSaveTime
        '
        Me.xColumnSaveTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnSaveTime.DataPropertyName = "fSaveTime"
        Me.xColumnSaveTime.HeaderText = "保存时间"
        Me.xColumnSaveTime.Name = "xColumnSaveTime"
        Me.xColumnSaveTime.ReadOnly = True
        '
        'fP7
        '
        Me.fP7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.fP7.DataPropertyName = "fP7"
        Me.fP7.HeaderText = "P7"
        Me.fP7.Name = "fP7"
        Me.fP7.ReadOnly = True
        '
        'xColumnStdHimsDensityError
        '
        Me.xColumnStdHimsDensityError.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnStdHimsDensityError.HeaderText = "Std Hims Density Error"
        Me.xColumnStdHimsDensityError.Name = "xColumnStdHimsDensityError"
        Me.xColumnStdHimsDensityError.ReadOnly = True
        '
        'xColumnRelativeError
        '
        Me.xColumnRelativeError.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnRelativeError.HeaderText = "Relative Error(%)"
        Me.xColumnRelativeError.Name = "xColumnRelativeError"
        Me.xColumnRelativeError.ReadOnly = True
        '
        'xColumnUD1
        '
        Me.xColumnUD1.HeaderText = "Column1"
        Me.xColumnUD1.Name = "xColumnUD1"
        Me.xColumnUD1.ReadOnly = True
        Me.xColumnUD1.Visible = False
        '
        'xColumnUD2
        '
        Me.xColumnUD2.HeaderText = "Column2"
        Me.xColumnUD2.Name = "xColumnUD2"
        Me.xColumnUD2.ReadOnly = True
        Me.xColumnUD2.Visible = False
        '
        'xColumnUD3
        '
        Me.xColumnUD3.HeaderText = "Column3"
        Me.xColumnUD3.Name = "xColumnUD3"
        Me.xColumnUD3.ReadOnly = True
        Me.xColumnUD3.Visible = False
        '
        'SuperTabItem2
        '
        Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel2
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "LP分析源数据"
        '
        'SuperTabControlPanel3
        '
        Me.SuperTabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel3.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
        Me.SuperTabControlPanel3.Size = New System.Drawing.Size(1584, 546)
        Me.SuperTabControlPanel3.TabIndex = 0
        '
        'SuperTabControlPanel4
        '
        Me.SuperTabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel4.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel4.Name = "SuperTabControlPanel4"
        Me.SuperTabControlPanel4.Size = New System.Drawing.Size(1584, 546)
        Me.SuperTabControlPanel4.TabIndex = 0
        '
        'xRibbonBarTop
        '
        Me.xRibbonBarTop.AutoOverflowEnabled = True
        Me.xRibbonBarTop.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarTop.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarTop.ContainerControlProcessDialogKey = True
        Me.xRibbonBarTop.Controls.Add(Me.xTankTree)
        Me.xRibbonBarTop.Controls.Add(Me.xBeginDate)
        Me.xRibbonBarTop.Controls.Add(Me.xBeginTime)
        Me.xRibbonBarTop.Controls.Add(Me.xEndDate)
        Me.xRibbonBarTop.Controls.Add(Me.xEndTime)
        Me.xRibbonBarTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.xRibbonBarTop.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xRibbonBarTop.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xItemContainerTank, Me.xItemContainerGauge, Me.xItemContainerBegin, Me.xItemContainerEnd, Me.xItemContainerLevel, Me.ItemContainer2, Me.xLoadAndAnalyze, Me.xUpdateLP, Me.xLPAnalyzerConfig, Me.xClose})
        Me.xRibbonBarTop.Location = New System.Drawing.Point(0, 0)
        Me.xRibbonBarTop.Name = "xRibbonBarTop"
        Me.xRibbonBarTop.Size = New System.Drawing.Size(1584, 49)
        Me.xRibbonBarTop.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xRibbonBarTop.TabIndex = 2
        Me.xRibbonBarTop.Text = "RibbonBar2"
        '
        '
        '
        Me.xRibbonBarTop.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xRibbonBarTop.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarTop.TitleVisible = False
        '
        'xTankTree
        '
        Me.xTankTree.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.xTankTree.BackgroundStyle.Class = "TextBoxBorder"
        Me.xTankTree.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTankTree.ButtonDropDown.Visible = True
        Me.xTankTree.Location = New System.Drawing.Point(6, 18)
        Me.xTankTree.Name = "xTankTree"
        Me.xTankTree.Size = New System.Drawing.Size(120, 22)
        Me.xTankTree.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xTankTree.TabIndex = 3
        '
        'xBeginDate
        '
        '
        '
        '
        Me.xBeginDate.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xBeginDate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginDate.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.xBeginDate.ButtonDropDown.Text = "选择日期"
        Me.xBeginDate.ButtonDropDown.Visible = True
        Me.xBeginDate.Format = DevComponents.Editors.eDateTimePickerFormat.Short
        Me.xBeginDate.IsPopupCalendarOpen = False
        Me.xBeginDate.Location = New System.Drawing.Point(236, 18)
        '
        '
        '
        Me.xBeginDate.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xBeginDate.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginDate.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xBeginDate.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.xBeginDate.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.xBeginDate.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xBeginDate.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.xBeginDate.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xBeginDate.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.xBeginDate.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xBeginDate.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginDate.MonthCalendar.DisplayMonth = New Date(2013, 7, 1, 0, 0, 0, 0)
        Me.xBeginDate.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xBeginDate.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xBeginDate.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xBeginDate.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xBeginDate.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xBeginDate.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginDate.MonthCalendar.TodayButtonVisible = True
        Me.xBeginDate.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xBeginDate.Name = "xBeginDate"
        Me.xBeginDate.Size = New System.Drawing.Size(170, 21)
        Me.xBeginDate.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xBeginDate.TabIndex = 6
        '
        'xBeginTime
        '
        '
        '
        '
        Me.xBeginTime.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xBeginTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginTime.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.xBeginTime.ButtonDropDown.Text = "选择时间"
        Me.xBeginTime.ButtonDropDown.Visible = True
        Me.xBeginTime.Format = DevComponents.Editors.eDateTimePickerFormat.Time
        Me.xBeginTime.IsPopupCalendarOpen = False
        Me.xBeginTime.Location = New System.Drawing.Point(411, 18)
        '
        '
        '
        Me.xBeginTime.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xBeginTime.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginTime.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xBeginTime.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.xBeginTime.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.xBeginTime.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xBeginTime.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.xBeginTime.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xBeginTime.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.xBeginTime.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xBeginTime.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginTime.MonthCalendar.DisplayMonth = New Date(2013, 7, 1, 0, 0, 0, 0)
        Me.xBeginTime.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xBeginTime.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xBeginTime.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xBeginTime.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xBeginTime.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xBeginTime.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBeginTime.MonthCalendar.TodayButtonVisible = True
        Me.xBeginTime.MonthCalendar.Visible = False
        Me.xBeginTime.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xBeginTime.Name = "xBeginTime"
        Me.xBeginTime.Size = New System.Drawing.Size(110, 21)
        Me.xBeginTime.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xBeginTime.TabIndex = 7
        '
        'xEndDate
        '
        '
        '
        '
        Me.xEndDate.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xEndDate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndDate.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.xEndDate.ButtonDropDown.Text = "选择日期"
        Me.xEndDate.ButtonDropDown.Visible = True
        Me.xEndDate.Format = DevComponents.Editors.eDateTimePickerFormat.Short
        Me.xEndDate.IsPopupCalendarOpen = False
        Me.xEndDate.Location = New System.Drawing.Point(526, 18)
        '
        '
        '
        Me.xEndDate.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xEndDate.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndDate.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xEndDate.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.xEndDate.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.xEndDate.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xEndDate.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.xEndDate.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xEndDate.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.xEndDate.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xEndDate.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndDate.MonthCalendar.DisplayMonth = New Date(2013, 7, 1, 0, 0, 0, 0)
        Me.xEndDate.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xEndDate.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xEndDate.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xEndDate.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xEndDate.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xEndDate.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndDate.MonthCalendar.TodayButtonVisible = True
        Me.xEndDate.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xEndDate.Name = "xEndDate"
        Me.xEndDate.Size = New System.Drawing.Size(170, 21)
        Me.xEndDate.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xEndDate.TabIndex = 8
        '
        'xEndTime
        '
        '
        '
        '
        Me.xEndTime.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xEndTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndTime.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.xEndTime.ButtonDropDown.Text = "选择时间"
        Me.xEndTime.ButtonDropDown.Visible = True
        Me.xEndTime.Format = DevComponents.Editors.eDateTimePickerFormat.Time
        Me.xEndTime.IsPopupCalendarOpen = False
        Me.xEndTime.Location = New System.Drawing.Point(701, 18)
        '
        '
        '
        Me.xEndTime.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xEndTime.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndTime.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xEndTime.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.xEndTime.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.xEndTime.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xEndTime.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.xEndTime.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xEndTime.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.xEndTime.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xEndTime.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndTime.MonthCalendar.DisplayMonth = New Date(2013, 7, 1, 0, 0, 0, 0)
        Me.xEndTime.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xEndTime.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xEndTime.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xEndTime.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xEndTime.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xEndTime.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEndTime.MonthCalendar.TodayButtonVisible = True
        Me.xEndTime.MonthCalendar.Visible = False
        Me.xEndTime.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xEndTime.Name = "xEndTime"
        Me.xEndTime.Size = New System.Drawing.Size(110, 21)
        Me.xEndTime.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xEndTime.TabIndex = 9
        '
        'xItemContainerTank
        '
        Me.xItemContainerTank.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemContainerTank.Name = "xItemContainerTank"
        Me.xItemContainerTank.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem2})
        Me.xItemContainerTank.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemContainerTank.TitleText = "罐"
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = True
        Me.ControlContainerItem2.Control = Me.xTankTree
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        Me.ControlContainerItem2.Text = "ControlContainerItem2"
        '
        'xItemContainerGauge
        '
        Me.xItemContainerGauge.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemContainerGauge.Name = "xItemContainerGauge"
        Me.xItemContainerGauge.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xGaugeList})
        Me.xItemContainerGauge.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemContainerGauge.TitleText = "仪表"
        '
        'xGaugeList
        '
        Me.xGaugeList.ComboWidth = 100
        Me.xGaugeList.DropDownHeight = 106
        Me.xGaugeList.ItemHeight = 16
        Me.xGaugeList.Name = "xGaugeList"
        Me.xGaugeList.Text = "ComboBoxItem1"
        '
        'xItemContainerBegin
        '
        Me.xItemContainerBegin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemContainerBegin.Name = "xItemContainerBegin"
        Me.xItemContainerBegin.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1, Me.ControlContainerItem3})
        Me.xItemContainerBegin.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemContainerBegin.TitleText = "开始时间"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = True
        Me.ControlContainerItem1.Control = Me.xBeginDate
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        Me.ControlContainerItem1.Text = "ControlContainerItem1"
        '
        'ControlContainerItem3
        '
        Me.ControlContainerItem3.AllowItemResize = True
        Me.ControlContainerItem3.Control = Me.xBeginTime
        Me.ControlContainerItem3.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem3.Name = "ControlContainerItem3"
        Me.ControlContainerItem3.Text = "ControlContainerItem3"
        '
        'xItemContainerEnd
        '
        Me.xItemContainerEnd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemContainerEnd.Name = "xItemContainerEnd"
        Me.xItemContainerEnd.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem4, Me.ControlContainerItem5})
        Me.xItemContainerEnd.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemContainerEnd.TitleText = "结束时间"
        '
        'ControlContainerItem4
        '
        Me.ControlContainerItem4.AllowItemResize = True
        Me.ControlContainerItem4.Control = Me.xEndDate
        Me.ControlContainerItem4.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem4.Name = "ControlContainerItem4"
        Me.ControlContainerItem4.Text = "ControlContainerItem4"
        '
        'ControlContainerItem5
        '
        Me.ControlContainerItem5.AllowItemResize = True
        Me.ControlContainerItem5.Control = Me.xEndTime
        Me.ControlContainerItem5.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem5.Name = "ControlContainerItem5"
        Me.ControlContainerItem5.Text = "ControlContainerItem5"
        '
        'xItemContainerLevel
        '
        Me.xItemContainerLevel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemContainerLevel.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.xItemContainerLevel.Name = "xItemContainerLevel"
        Me.xItemContainerLevel.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xLevelMinLimit, Me.ItemContainer1})
        Me.xItemContainerLevel.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xLevelMinLimit
        '
        Me.xLevelMinLimit.Name = "xLevelMinLimit"
        Me.xLevelMinLimit.Text = "过滤低于此液位数据"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.xLevelMinValue})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "最低液位"
        '
        'xLevelMinValue
        '
        Me.xLevelMinValue.ButtonCustom.Text = "m"
        Me.xLevelMinValue.ButtonCustom.Visible = True
        Me.xLevelMinValue.Name = "xLevelMinValue"
        Me.xLevelMinValue.Text = "1"
        Me.xLevelMinValue.TextBoxWidth = 80
        Me.xLevelMinValue.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xSuperStaticData, Me.xIncludeDynamic})
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xSuperStaticData
        '
        Me.xSuperStaticData.Name = "xSuperStaticData"
        Me.xSuperStaticData.Text = "静态数据深度过滤"
        '
        'xIncludeDynamic
        '
        Me.xIncludeDynamic.Name = "xIncludeDynamic"
        Me.xIncludeDynamic.Text = "包含动态作业数据"
        Me.xIncludeDynamic.Visible = False
        '
        'xLoadAndAnalyze
        '
        Me.xLoadAndAnalyze.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xLoadAndAnalyze.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xLoadAndAnalyze.Enabled = False
        Me.xLoadAndAnalyze.Name = "xLoadAndAnalyze"
        Me.xLoadAndAnalyze.SubItemsExpandWidth = 14
        Me.xLoadAndAnalyze.Symbol = Global.Microsoft.VisualBasic.ChrW(61587)
        Me.xLoadAndAnalyze.Tag = "DalnoLix.TankMonitor.Access.LPAnalyzer.LoadAndAnalyze"
        Me.xLoadAndAnalyze.Text = "读取数据分析"
        '
        'xUpdateLP
        '
        Me.xUpdateLP.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xUpdateLP.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xUpdateLP.Name = "xUpdateLP"
        Me.xUpdateLP.SubItemsExpandWidth = 14
        Me.xUpdateLP.Symbol = Global.Microsoft.VisualBasic.ChrW(61465)
        Me.xUpdateLP.Tag = "DalnoLix.TankMonitor.Access.LPAnalyzer.UpdateLP"
        Me.xUpdateLP.Text = "更新密度参数"
        '
        'xLPAnalyzerConfig
        '
        Me.xLPAnalyzerConfig.AutoCollapseOnClick = False
        Me.xLPAnalyzerConfig.AutoExpandOnClick = True
        Me.xLPAnalyzerConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xLPAnalyzerConfig.Name = "ButtonItem1"
        Me.xLPAnalyzerConfig.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xEnableAutoAnalyzer, Me.xEnableAutoUpdateLP})
        Me.xLPAnalyzerConfig.SubItemsExpandWidth = 14
        Me.xLPAnalyzerConfig.Symbol = Global.Microsoft.VisualBasic.ChrW(61459)
        Me.xLPAnalyzerConfig.Text = "自动修正选项"
        '
        'xEnableAutoAnalyzer
        '
        Me.xEnableAutoAnalyzer.AutoCollapseOnClick = False
        Me.xEnableAutoAnalyzer.Name = "xEnableAutoAnalyzer"
        Me.xEnableAutoAnalyzer.Text = "当前罐启用自动优化分析"
        Me.xEnableAutoAnalyzer.Tooltip = "启用Hims密度参数自动优化分析"
        '
        'xEnableAutoUpdateLP
        '
        Me.xEnableAutoUpdateLP.AutoCollapseOnClick = False
        Me.xEnableAutoUpdateLP.Name = "xEnableAutoUpdateLP"
        Me.xEnableAutoUpdateLP.Text = "当前罐密度参数自动更新"
        Me.xEnableAutoUpdateLP.Tooltip = "Hims密度参数自动更新(分析需要修正参数时，自动执行，无需人工操作)"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Symbol = Global.Microsoft.VisualBasic.ChrW(61527)
        Me.xClose.Text = "关闭"
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xProgress, Me.xHelp})
        Me.Bar1.Location = New System.Drawing.Point(0, 725)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(1584, 28)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar1.TabIndex = 3
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xProgress
        '
        Me.xProgress.Name = "xProgress"
        Me.xProgress.ProgressColor = System.Drawing.Color.GhostWhite
        Me.xProgress.Visible = False
        '
        'xHelp
        '
        Me.xHelp.Name = "xHelp"
        Me.xHelp.Text = "           "
        '
        'ETHimsAnalyzeBindingSource
        '
        Me.ETHimsAnalyzeBindingSource.DataSource = GetType(DalnoLix.Entity.ETHimsAnalyze)
        '
        'FLevelDataGridViewTextBoxColumn
        '
        Me.FLevelDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FLevelDataGridViewTextBoxColumn.DataPropertyName = "fLevel"
        DataGridViewCellStyle3.Format = "4"
        Me.FLevelDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.FLevelDataGridViewTextBoxColumn.HeaderText = "液位"
        Me.FLevelDataGridViewTextBoxColumn.Name = "FLevelDataGridViewTextBoxColumn"
        Me.FLevelDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FTemperatureDataGridViewTextBoxColumn
        '
        Me.FTemperatureDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FTemperatureDataGridViewTextBoxColumn.DataPropertyName = "fTemperature"
        DataGridViewCellStyle4.Format = "16"
        Me.FTemperatureDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.FTemperatureDataGridViewTextBoxColumn.HeaderText = "产品温度"
        Me.FTemperatureDataGridViewTextBoxColumn.Name = "FTemperatureDataGridViewTextBoxColumn"
        Me.FTemperatureDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FP1DataGridViewTextBoxColumn
        '
        Me.FP1DataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FP1DataGridViewTextBoxColumn.DataPropertyName = "fP1"
        DataGridViewCellStyle5.Format = "32"
        Me.FP1DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.FP1DataGridViewTextBoxColumn.HeaderText = "罐底压力"
        Me.FP1DataGridViewTextBoxColumn.Name = "FP1DataGridViewTextBoxColumn"
        Me.FP1DataGridViewTextBoxColumn.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "fVapourPres"
        DataGridViewCellStyle6.Format = "32"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn4.HeaderText = "气相压力"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'FHIMSDensityDataGridViewTextBoxColumn
        '
        Me.FHIMSDensityDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FHIMSDensityDataGridViewTextBoxColumn.DataPropertyName = "fHIMSDensity"
        DataGridViewCellStyle7.Format = "8"
        Me.FHIMSDensityDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.FHIMSDensityDataGridViewTextBoxColumn.HeaderText = "HIMS视密度"
        Me.FHIMSDensityDataGridViewTextBoxColumn.Name = "FHIMSDensityDataGridViewTextBoxColumn"
        Me.FHIMSDensityDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FRefDensityDataGridViewTextBoxColumn
        '
        Me.FRefDensityDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FRefDensityDataGridViewTextBoxColumn.DataPropertyName = "fRefDensity"
        DataGridViewCellStyle8.Format = "8"
        Me.FRefDensityDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.FRefDensityDataGridViewTextBoxColumn.HeaderText = "标准密度"
        Me.FRefDensityDataGridViewTextBoxColumn.Name = "FRefDensityDataGridViewTextBoxColumn"
        Me.FRefDensityDataGridViewTextBoxColumn.ReadOnly = True
        '
        'TankHistoryDataBindingSource
        '
        Me.TankHistoryDataBindingSource.DataSource = GetType(DalnoLix.TankMonitor.TankHistoryData)
        '
        'FMLPAmendment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1584, 753)
        Me.Controls.Add(Me.SuperTabControl1)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.xRibbonBarTop)
        Me.Controls.Add(Me.Bar1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMLPAmendment"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hims密度参数分析优化"
        Me.GroupPanel1.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.xChartP7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel2.ResumeLayout(False)
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xRibbonBarTop.ResumeLayout(False)
        CType(Me.xBeginDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBeginTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xEndDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xEndTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ETHimsAnalyzeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TankHistoryDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
