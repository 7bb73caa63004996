<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMLPSimpleAmendment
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
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.xLPNow = New DalnoLix.UCTextBox()
        Me.xP7 = New DalnoLix.UCTextBox()
        Me.xP1 = New DalnoLix.UCTextBox()
        Me.xObsTemperature = New DalnoLix.UCTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.xHimsDensityNow = New DalnoLix.UCTextBox()
        Me.xRG = New DalnoLix.UCTextBox()
        Me.xLG = New DalnoLix.UCTextBox()
        Me.xLevel = New DalnoLix.UCTextBox()
        Me.xRibbonBarTop = New DevComponents.DotNetBar.RibbonBar()
        Me.xTankTree = New DevComponents.DotNetBar.Controls.ComboTree()
        Me.xItemContainerTank = New DevComponents.DotNetBar.ItemContainer()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xItemContainerGauge = New DevComponents.DotNetBar.ItemContainer()
        Me.xGaugeList = New DevComponents.DotNetBar.ComboBoxItem()
        Me.xRefreshParameter = New DevComponents.DotNetBar.ButtonItem()
        Me.xUpdateLP = New DevComponents.DotNetBar.ButtonItem()
        Me.xOK = New DevComponents.DotNetBar.ButtonItem()
        Me.xAddToActiveModule = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xProgress = New DevComponents.DotNetBar.CircularProgressItem()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xCalcFromRefDensity = New DevComponents.DotNetBar.ButtonX()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.xManualRefDensity = New DalnoLix.UCTextBox()
        Me.xLPNew = New DalnoLix.UCTextBox()
        Me.xManualObsDensity = New DalnoLix.UCTextBox()
        Me.GroupPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.xRibbonBarTop.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.Gainsboro
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.Panel2)
        Me.GroupPanel1.Controls.Add(Me.Panel1)
        Me.GroupPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupPanel1.Location = New System.Drawing.Point(0, 49)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupPanel1.Size = New System.Drawing.Size(1002, 165)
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
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.xLPNow)
        Me.Panel2.Controls.Add(Me.xP7)
        Me.Panel2.Controls.Add(Me.xP1)
        Me.Panel2.Controls.Add(Me.xObsTemperature)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(370, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(368, 134)
        Me.Panel2.TabIndex = 4
        '
        'xLPNow
        '
        Me.xLPNow.BackColor = System.Drawing.Color.Transparent
        Me.xLPNow.Dock = System.Windows.Forms.DockStyle.Top
        Me.xLPNow.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLPNow.Location = New System.Drawing.Point(0, 105)
        Me.xLPNow.Margin = New System.Windows.Forms.Padding(0)
        Me.xLPNow.mBackColor = System.Drawing.SystemColors.Info
        Me.xLPNow.mCaption = "当前LP值"
        Me.xLPNow.mCaptionWidth = 150
        Me.xLPNow.mDecimalPlace = 3
        Me.xLPNow.mDisableRoundOff = True
        Me.xLPNow.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xLPNow.mHalt = False
        Me.xLPNow.mHelpText = Nothing
        Me.xLPNow.mHideAlert = True
        Me.xLPNow.mLoaded = True
        Me.xLPNow.mNoneUnitText = ""
        Me.xLPNow.mReadonly = True
        Me.xLPNow.mShowCaption = True
        Me.xLPNow.mShowControlWidth = 100
        Me.xLPNow.mShowUnite = False
        Me.xLPNow.mShowUnitWithValue = False
        Me.xLPNow.mSpaceBeforeValue = 10
        Me.xLPNow.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLPNow.mUDNullValueInfo = "-------"
        Me.xLPNow.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.LP
        Me.xLPNow.mValue = Nothing
        Me.xLPNow.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xLPNow.Name = "xLPNow"
        Me.xLPNow.Size = New System.Drawing.Size(368, 35)
        Me.xLPNow.TabIndex = 11
        '
        'xP7
        '
        Me.xP7.BackColor = System.Drawing.Color.Transparent
        Me.xP7.Dock = System.Windows.Forms.DockStyle.Top
        Me.xP7.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xP7.Location = New System.Drawing.Point(0, 70)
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
        Me.xP7.mShowControlWidth = 100
        Me.xP7.mShowUnite = False
        Me.xP7.mShowUnitWithValue = False
        Me.xP7.mSpaceBeforeValue = 10
        Me.xP7.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xP7.mUDNullValueInfo = "-------"
        Me.xP7.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.LP
        Me.xP7.mValue = Nothing
        Me.xP7.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xP7.Name = "xP7"
        Me.xP7.Size = New System.Drawing.Size(368, 35)
        Me.xP7.TabIndex = 10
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
        Me.xP1.mShowControlWidth = 100
        Me.xP1.mShowUnite = True
        Me.xP1.mShowUnitWithValue = False
        Me.xP1.mSpaceBeforeValue = 10
        Me.xP1.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xP1.mUDNullValueInfo = "-------"
        Me.xP1.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.Pressure
        Me.xP1.mValue = Nothing
        Me.xP1.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xP1.Name = "xP1"
        Me.xP1.Size = New System.Drawing.Size(368, 35)
        Me.xP1.TabIndex = 9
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
        Me.xObsTemperature.mShowControlWidth = 100
        Me.xObsTemperature.mShowUnite = True
        Me.xObsTemperature.mShowUnitWithValue = False
        Me.xObsTemperature.mSpaceBeforeValue = 10
        Me.xObsTemperature.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xObsTemperature.mUDNullValueInfo = "-------"
        Me.xObsTemperature.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.Temperature
        Me.xObsTemperature.mValue = Nothing
        Me.xObsTemperature.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xObsTemperature.Name = "xObsTemperature"
        Me.xObsTemperature.Size = New System.Drawing.Size(368, 35)
        Me.xObsTemperature.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.xHimsDensityNow)
        Me.Panel1.Controls.Add(Me.xRG)
        Me.Panel1.Controls.Add(Me.xLG)
        Me.Panel1.Controls.Add(Me.xLevel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(368, 134)
        Me.Panel1.TabIndex = 3
        '
        'xHimsDensityNow
        '
        Me.xHimsDensityNow.BackColor = System.Drawing.Color.Transparent
        Me.xHimsDensityNow.Dock = System.Windows.Forms.DockStyle.Top
        Me.xHimsDensityNow.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xHimsDensityNow.Location = New System.Drawing.Point(0, 105)
        Me.xHimsDensityNow.Margin = New System.Windows.Forms.Padding(0)
        Me.xHimsDensityNow.mBackColor = System.Drawing.SystemColors.Info
        Me.xHimsDensityNow.mCaption = "HIMS密度当前值"
        Me.xHimsDensityNow.mCaptionWidth = 160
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
        Me.xHimsDensityNow.mShowControlWidth = 100
        Me.xHimsDensityNow.mShowUnite = True
        Me.xHimsDensityNow.mShowUnitWithValue = False
        Me.xHimsDensityNow.mSpaceBeforeValue = 10
        Me.xHimsDensityNow.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xHimsDensityNow.mUDNullValueInfo = "-------"
        Me.xHimsDensityNow.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.Density
        Me.xHimsDensityNow.mValue = Nothing
        Me.xHimsDensityNow.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xHimsDensityNow.Name = "xHimsDensityNow"
        Me.xHimsDensityNow.Size = New System.Drawing.Size(368, 35)
        Me.xHimsDensityNow.TabIndex = 11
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
        Me.xRG.mDecimalPlace = 1
        Me.xRG.mDisableRoundOff = False
        Me.xRG.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xRG.mHalt = False
        Me.xRG.mHelpText = Nothing
        Me.xRG.mHideAlert = True
        Me.xRG.mLoaded = True
        Me.xRG.mNoneUnitText = ""
        Me.xRG.mReadonly = True
        Me.xRG.mShowCaption = True
        Me.xRG.mShowControlWidth = 100
        Me.xRG.mShowUnite = True
        Me.xRG.mShowUnitWithValue = False
        Me.xRG.mSpaceBeforeValue = 10
        Me.xRG.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xRG.mUDNullValueInfo = "-------"
        Me.xRG.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.LP
        Me.xRG.mValue = Nothing
        Me.xRG.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xRG.Name = "xRG"
        Me.xRG.Size = New System.Drawing.Size(368, 35)
        Me.xRG.TabIndex = 10
        '
        'xLG
        '
        Me.xLG.BackColor = System.Drawing.Color.Transparent
        Me.xLG.Dock = System.Windows.Forms.DockStyle.Top
        Me.xLG.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLG.Location = New System.Drawing.Point(0, 35)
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
        Me.xLG.mShowControlWidth = 100
        Me.xLG.mShowUnite = False
        Me.xLG.mShowUnitWithValue = False
        Me.xLG.mSpaceBeforeValue = 10
        Me.xLG.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLG.mUDNullValueInfo = "-------"
        Me.xLG.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.LP
        Me.xLG.mValue = Nothing
        Me.xLG.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xLG.Name = "xLG"
        Me.xLG.Size = New System.Drawing.Size(368, 35)
        Me.xLG.TabIndex = 9
        '
        'xLevel
        '
        Me.xLevel.BackColor = System.Drawing.Color.Transparent
        Me.xLevel.Dock = System.Windows.Forms.DockStyle.Top
        Me.xLevel.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLevel.Location = New System.Drawing.Point(0, 0)
        Me.xLevel.Margin = New System.Windows.Forms.Padding(0)
        Me.xLevel.mBackColor = System.Drawing.SystemColors.Info
        Me.xLevel.mCaption = "当前液位"
        Me.xLevel.mCaptionWidth = 160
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
        Me.xLevel.mShowControlWidth = 100
        Me.xLevel.mShowUnite = True
        Me.xLevel.mShowUnitWithValue = False
        Me.xLevel.mSpaceBeforeValue = 10
        Me.xLevel.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLevel.mUDNullValueInfo = "-------"
        Me.xLevel.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.Lengt
        Me.xLevel.mValue = Nothing
        Me.xLevel.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xLevel.Name = "xLevel"
        Me.xLevel.Size = New System.Drawing.Size(368, 35)
        Me.xLevel.TabIndex = 8
        '
        'xRibbonBarTop
        '
        Me.xRibbonBarTop.AutoOverflowEnabled = True
        Me.xRibbonBarTop.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarTop.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarTop.ContainerControlProcessDialogKey = True
        Me.xRibbonBarTop.Controls.Add(Me.xTankTree)
        Me.xRibbonBarTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.xRibbonBarTop.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xRibbonBarTop.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xItemContainerTank, Me.xItemContainerGauge, Me.xRefreshParameter, Me.xUpdateLP, Me.xOK, Me.xAddToActiveModule, Me.xClose})
        Me.xRibbonBarTop.Location = New System.Drawing.Point(0, 0)
        Me.xRibbonBarTop.Name = "xRibbonBarTop"
        Me.xRibbonBarTop.Size = New System.Drawing.Size(1002, 49)
        Me.xRibbonBarTop.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xRibbonBarTop.TabIndex = 2
        Me.xRibbonBarTop.Text = "RibbonBar2"
        Me.xRibbonBarTop.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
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
        Me.xTankTree.Location = New System.Drawing.Point(6, 20)
        Me.xTankTree.Name = "xTankTree"
        Me.xTankTree.Size = New System.Drawing.Size(120, 22)
        Me.xTankTree.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xTankTree.TabIndex = 3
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
        'xRefreshParameter
        '
        Me.xRefreshParameter.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xRefreshParameter.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.xRefreshParameter.Enabled = False
        Me.xRefreshParameter.Name = "xRefreshParameter"
        Me.xRefreshParameter.SubItemsExpandWidth = 14
        Me.xRefreshParameter.Symbol = ChrW(&HF093)
        Me.xRefreshParameter.Tag = "DalnoLix.TankMonitor.Access.LPAnalyzer.LoadAndAnalyze"
        Me.xRefreshParameter.Text = "手动刷新参数"
        '
        'xUpdateLP
        '
        Me.xUpdateLP.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xUpdateLP.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.xUpdateLP.Name = "xUpdateLP"
        Me.xUpdateLP.SubItemsExpandWidth = 14
        Me.xUpdateLP.Symbol = ChrW(&HF019)
        Me.xUpdateLP.Tag = "DalnoLix.TankMonitor.Access.LPAnalyzer.UpdateLP"
        Me.xUpdateLP.Text = "更新密度参数"
        '
        'xOK
        '
        Me.xOK.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xOK.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.xOK.Name = "xOK"
        Me.xOK.SubItemsExpandWidth = 14
        Me.xOK.Symbol = ChrW(&HF057)
        Me.xOK.Text = "确 定"
        '
        'xAddToActiveModule
        '
        Me.xAddToActiveModule.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xAddToActiveModule.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.xAddToActiveModule.Name = "xAddToActiveModule"
        Me.xAddToActiveModule.SubItemsExpandWidth = 14
        Me.xAddToActiveModule.Symbol = ChrW(&HF046)
        Me.xAddToActiveModule.Text = "添加到模型库"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Symbol = ChrW(&HF057)
        Me.xClose.Text = "关 闭"
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xProgress, Me.xHelp})
        Me.Bar1.Location = New System.Drawing.Point(0, 469)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(1002, 28)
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
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.Gainsboro
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel2.Controls.Add(Me.xCalcFromRefDensity)
        Me.GroupPanel2.Controls.Add(Me.Panel7)
        Me.GroupPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupPanel2.Location = New System.Drawing.Point(0, 214)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupPanel2.Size = New System.Drawing.Size(1002, 255)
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
        Me.GroupPanel2.TabIndex = 4
        Me.GroupPanel2.Text = "计算参数"
        '
        'xCalcFromRefDensity
        '
        Me.xCalcFromRefDensity.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xCalcFromRefDensity.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.xCalcFromRefDensity.Location = New System.Drawing.Point(376, 1)
        Me.xCalcFromRefDensity.Name = "xCalcFromRefDensity"
        Me.xCalcFromRefDensity.Size = New System.Drawing.Size(163, 32)
        Me.xCalcFromRefDensity.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xCalcFromRefDensity.TabIndex = 4
        Me.xCalcFromRefDensity.Text = "<<使用标准密度计算"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Controls.Add(Me.xManualRefDensity)
        Me.Panel7.Controls.Add(Me.xLPNew)
        Me.Panel7.Controls.Add(Me.xManualObsDensity)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(2, 2)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(368, 224)
        Me.Panel7.TabIndex = 3
        '
        'xManualRefDensity
        '
        Me.xManualRefDensity.BackColor = System.Drawing.Color.Transparent
        Me.xManualRefDensity.Dock = System.Windows.Forms.DockStyle.Top
        Me.xManualRefDensity.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xManualRefDensity.Location = New System.Drawing.Point(0, 70)
        Me.xManualRefDensity.Margin = New System.Windows.Forms.Padding(0)
        Me.xManualRefDensity.mBackColor = System.Drawing.SystemColors.Info
        Me.xManualRefDensity.mCaption = "换算标准密度"
        Me.xManualRefDensity.mCaptionWidth = 160
        Me.xManualRefDensity.mDecimalPlace = 1
        Me.xManualRefDensity.mDisableRoundOff = False
        Me.xManualRefDensity.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xManualRefDensity.mHalt = False
        Me.xManualRefDensity.mHelpText = Nothing
        Me.xManualRefDensity.mHideAlert = True
        Me.xManualRefDensity.mLoaded = True
        Me.xManualRefDensity.mNoneUnitText = ""
        Me.xManualRefDensity.mReadonly = True
        Me.xManualRefDensity.mShowCaption = True
        Me.xManualRefDensity.mShowControlWidth = 100
        Me.xManualRefDensity.mShowUnite = True
        Me.xManualRefDensity.mShowUnitWithValue = False
        Me.xManualRefDensity.mSpaceBeforeValue = 10
        Me.xManualRefDensity.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xManualRefDensity.mUDNullValueInfo = "-------"
        Me.xManualRefDensity.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.Density
        Me.xManualRefDensity.mValue = Nothing
        Me.xManualRefDensity.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xManualRefDensity.Name = "xManualRefDensity"
        Me.xManualRefDensity.Size = New System.Drawing.Size(368, 35)
        Me.xManualRefDensity.TabIndex = 10
        '
        'xLPNew
        '
        Me.xLPNew.BackColor = System.Drawing.Color.Transparent
        Me.xLPNew.Dock = System.Windows.Forms.DockStyle.Top
        Me.xLPNew.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLPNew.Location = New System.Drawing.Point(0, 35)
        Me.xLPNew.Margin = New System.Windows.Forms.Padding(0)
        Me.xLPNew.mBackColor = System.Drawing.SystemColors.Info
        Me.xLPNew.mCaption = "计算LP值"
        Me.xLPNew.mCaptionWidth = 160
        Me.xLPNew.mDecimalPlace = 6
        Me.xLPNew.mDisableRoundOff = True
        Me.xLPNew.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xLPNew.mHalt = False
        Me.xLPNew.mHelpText = Nothing
        Me.xLPNew.mHideAlert = True
        Me.xLPNew.mLoaded = True
        Me.xLPNew.mNoneUnitText = ""
        Me.xLPNew.mReadonly = True
        Me.xLPNew.mShowCaption = True
        Me.xLPNew.mShowControlWidth = 100
        Me.xLPNew.mShowUnite = False
        Me.xLPNew.mShowUnitWithValue = False
        Me.xLPNew.mSpaceBeforeValue = 10
        Me.xLPNew.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLPNew.mUDNullValueInfo = "-------"
        Me.xLPNew.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.LP
        Me.xLPNew.mValue = Nothing
        Me.xLPNew.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xLPNew.Name = "xLPNew"
        Me.xLPNew.Size = New System.Drawing.Size(368, 35)
        Me.xLPNew.TabIndex = 10
        '
        'xManualObsDensity
        '
        Me.xManualObsDensity.BackColor = System.Drawing.Color.Transparent
        Me.xManualObsDensity.Dock = System.Windows.Forms.DockStyle.Top
        Me.xManualObsDensity.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xManualObsDensity.Location = New System.Drawing.Point(0, 0)
        Me.xManualObsDensity.Margin = New System.Windows.Forms.Padding(0)
        Me.xManualObsDensity.mBackColor = System.Drawing.Color.White
        Me.xManualObsDensity.mCaption = "输入当前视密度"
        Me.xManualObsDensity.mCaptionWidth = 160
        Me.xManualObsDensity.mDecimalPlace = 1
        Me.xManualObsDensity.mDisableRoundOff = False
        Me.xManualObsDensity.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xManualObsDensity.mHalt = False
        Me.xManualObsDensity.mHelpText = Nothing
        Me.xManualObsDensity.mHideAlert = True
        Me.xManualObsDensity.mLoaded = True
        Me.xManualObsDensity.mNoneUnitText = ""
        Me.xManualObsDensity.mReadonly = False
        Me.xManualObsDensity.mShowCaption = True
        Me.xManualObsDensity.mShowControlWidth = 100
        Me.xManualObsDensity.mShowUnite = True
        Me.xManualObsDensity.mShowUnitWithValue = False
        Me.xManualObsDensity.mSpaceBeforeValue = 10
        Me.xManualObsDensity.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xManualObsDensity.mUDNullValueInfo = "输入后按回车键"
        Me.xManualObsDensity.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.Density
        Me.xManualObsDensity.mValue = Nothing
        Me.xManualObsDensity.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xManualObsDensity.Name = "xManualObsDensity"
        Me.xManualObsDensity.Size = New System.Drawing.Size(368, 35)
        Me.xManualObsDensity.TabIndex = 7
        '
        'FMLPSimpleAmendment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1002, 497)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.xRibbonBarTop)
        Me.Controls.Add(Me.Bar1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMLPSimpleAmendment"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Hims密度分析优化"
        Me.GroupPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.xRibbonBarTop.ResumeLayout(False)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents xRibbonBarTop As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTankTree As DevComponents.DotNetBar.Controls.ComboTree
    Friend WithEvents xItemContainerTank As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xItemContainerGauge As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xGaugeList As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xUpdateLP As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xRefreshParameter As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xProgress As DevComponents.DotNetBar.CircularProgressItem
    Friend WithEvents xP7 As UCTextBox
    Friend WithEvents xP1 As UCTextBox
    Friend WithEvents xObsTemperature As UCTextBox
    Friend WithEvents xRG As UCTextBox
    Friend WithEvents xLG As UCTextBox
    Friend WithEvents xLevel As UCTextBox
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xManualRefDensity As UCTextBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents xLPNew As UCTextBox
    Friend WithEvents xManualObsDensity As UCTextBox
    Friend WithEvents xHimsDensityNow As UCTextBox
    Friend WithEvents xLPNow As UCTextBox
    Friend WithEvents xCalcFromRefDensity As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xAddToActiveModule As DevComponents.DotNetBar.ButtonItem
End Class
