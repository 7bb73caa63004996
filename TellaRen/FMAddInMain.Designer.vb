<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMAddInMain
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
        Me.xMergeContainer1 = New DevComponents.DotNetBar.RibbonBarMergeContainer()
        Me.xRBZalbeVik = New DevComponents.DotNetBar.RibbonBar()
        Me.XTANKCALC = New DevComponents.DotNetBar.ButtonItem()
        Me.XREPORTSA = New DevComponents.DotNetBar.ButtonItem()
        Me.XREPORTSB = New DevComponents.DotNetBar.ButtonItem()
        Me.XREPORTSC = New DevComponents.DotNetBar.ButtonItem()
        Me.XREPORTSD = New DevComponents.DotNetBar.ButtonItem()
        Me.XREPORTSE = New DevComponents.DotNetBar.ButtonItem()
        Me.xAddInConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.xAddInHelp = New DevComponents.DotNetBar.LabelItem()
        Me.xMergeContainer1.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xMergeContainer1
        '
        Me.xMergeContainer1.AutoSize = True
        Me.xMergeContainer1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xMergeContainer1.Controls.Add(Me.xRBZalbeVik)
        Me.xMergeContainer1.Location = New System.Drawing.Point(12, 66)
        Me.xMergeContainer1.MergeIntoRibbonTabItemName = "xRibbonTabItemAddInTellaRen2019"
        Me.xMergeContainer1.MergeRibbonGroupName = "xRibbonGroupAddIns"
        Me.xMergeContainer1.MergeRibbonTabItemIndex = 7
        Me.xMergeContainer1.Name = "xMergeContainer1"
        Me.xMergeContainer1.RibbonTabText = "示范储备报表插件"
        Me.xMergeContainer1.Size = New System.Drawing.Size(991, 63)
        Me.xMergeContainer1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainer1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainer1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainer1.TabIndex = 0
        Me.xMergeContainer1.Visible = False
        '
        'xRBZalbeVik
        '
        Me.xRBZalbeVik.AutoOverflowEnabled = True
        Me.xRBZalbeVik.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRBZalbeVik.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRBZalbeVik.ContainerControlProcessDialogKey = True
        Me.xRBZalbeVik.Dock = System.Windows.Forms.DockStyle.Left
        Me.xRBZalbeVik.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.XTANKCALC, Me.XREPORTSA, Me.XREPORTSB, Me.XREPORTSC, Me.XREPORTSD, Me.XREPORTSE, Me.xAddInConfig})
        Me.xRBZalbeVik.Location = New System.Drawing.Point(0, 0)
        Me.xRBZalbeVik.Name = "xRBZalbeVik"
        Me.xRBZalbeVik.Size = New System.Drawing.Size(946, 63)
        Me.xRBZalbeVik.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xRBZalbeVik.TabIndex = 1
        Me.xRBZalbeVik.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRBZalbeVik.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRBZalbeVik.TitleVisible = False
        '
        'XTANKCALC
        '
        Me.XTANKCALC.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.XTANKCALC.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.XTANKCALC.Name = "XTANKCALC"
        Me.XTANKCALC.SubItemsExpandWidth = 14
        Me.XTANKCALC.Symbol = ChrW(&HF044)
        Me.XTANKCALC.SymbolSize = 20.0!
        Me.XTANKCALC.Tag = "DalnoLix.AddIns.ZalbeVikGuoChuAddIn2019.TankCalc"
        Me.XTANKCALC.Text = "算量和作业记录"
        '
        'XREPORTSA
        '
        Me.XREPORTSA.BeginGroup = True
        Me.XREPORTSA.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.XREPORTSA.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.XREPORTSA.Name = "XREPORTSA"
        Me.XREPORTSA.SubItemsExpandWidth = 14
        Me.XREPORTSA.Symbol = ChrW(&HF016)
        Me.XREPORTSA.SymbolSize = 20.0!
        Me.XREPORTSA.Tag = "DalnoLix.AddIns.ZalbeVikGuoChuAddIn2019.ReportsA"
        Me.XREPORTSA.Text = "油品库存报表"
        '
        'XREPORTSB
        '
        Me.XREPORTSB.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.XREPORTSB.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.XREPORTSB.Name = "XREPORTSB"
        Me.XREPORTSB.SubItemsExpandWidth = 14
        Me.XREPORTSB.Symbol = ChrW(&HF016)
        Me.XREPORTSB.SymbolSize = 20.0!
        Me.XREPORTSB.Tag = "DalnoLix.AddIns.ZalbeVikGuoChuAddIn2019.ReportsB"
        Me.XREPORTSB.Text = "油品收付报表"
        '
        'XREPORTSC
        '
        Me.XREPORTSC.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.XREPORTSC.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.XREPORTSC.Name = "XREPORTSC"
        Me.XREPORTSC.SubItemsExpandWidth = 14
        Me.XREPORTSC.Symbol = ChrW(&HF016)
        Me.XREPORTSC.SymbolSize = 20.0!
        Me.XREPORTSC.Tag = "DalnoLix.AddIns.ZalbeVikGuoChuAddIn2019.ReportsC"
        Me.XREPORTSC.Text = "油品参数记录22:00-06:00"
        '
        'XREPORTSD
        '
        Me.XREPORTSD.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.XREPORTSD.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.XREPORTSD.Name = "XREPORTSD"
        Me.XREPORTSD.SubItemsExpandWidth = 14
        Me.XREPORTSD.Symbol = ChrW(&HF016)
        Me.XREPORTSD.SymbolSize = 20.0!
        Me.XREPORTSD.Tag = "DalnoLix.AddIns.ZalbeVikGuoChuAddIn2019.ReportsD"
        Me.XREPORTSD.Text = "油品参数记录06:00-14:00"
        '
        'XREPORTSE
        '
        Me.XREPORTSE.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.XREPORTSE.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.XREPORTSE.Name = "XREPORTSE"
        Me.XREPORTSE.SubItemsExpandWidth = 14
        Me.XREPORTSE.Symbol = ChrW(&HF016)
        Me.XREPORTSE.SymbolSize = 20.0!
        Me.XREPORTSE.Tag = "DalnoLix.AddIns.ZalbeVikGuoChuAddIn2019.ReportsE"
        Me.XREPORTSE.Text = "油品参数记录14:00-22:00"
        '
        'xAddInConfig
        '
        Me.xAddInConfig.BeginGroup = True
        Me.xAddInConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xAddInConfig.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xAddInConfig.Name = "xAddInConfig"
        Me.xAddInConfig.SubItemsExpandWidth = 14
        Me.xAddInConfig.Symbol = ChrW(&HF013)
        Me.xAddInConfig.SymbolSize = 20.0!
        Me.xAddInConfig.Tag = "DalnoLix.AddIns.ZalbeVikGuoChuAddIn2019.Config"
        Me.xAddInConfig.Text = "参数配置"
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.xAddInHelp})
        Me.Bar1.Location = New System.Drawing.Point(51, 231)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(624, 21)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Bar1.TabIndex = 0
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'LabelItem1
        '
        Me.LabelItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelItem1.ForeColor = System.Drawing.Color.White
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "示范储备插件:"
        '
        'xAddInHelp
        '
        Me.xAddInHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.xAddInHelp.ForeColor = System.Drawing.Color.White
        Me.xAddInHelp.Name = "xAddInHelp"
        Me.xAddInHelp.Text = "---"
        '
        'FMAddInMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1065, 287)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.xMergeContainer1)
        Me.Name = "FMAddInMain"
        Me.Text = "FMAddInMain"
        Me.xMergeContainer1.ResumeLayout(False)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents xMergeContainer1 As DevComponents.DotNetBar.RibbonBarMergeContainer
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xAddInHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xRBZalbeVik As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents XTANKCALC As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents XREPORTSA As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents XREPORTSB As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents XREPORTSC As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xAddInConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents XREPORTSD As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents XREPORTSE As DevComponents.DotNetBar.ButtonItem
End Class
