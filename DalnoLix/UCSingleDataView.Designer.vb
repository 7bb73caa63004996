<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCSingleDataView
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.xItemPanel = New DevComponents.DotNetBar.ItemPanel()
        Me.xShow = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.xCaption = New DevComponents.DotNetBar.ButtonItem()
        Me.xBtnValue = New DevComponents.DotNetBar.ButtonItem()
        Me.xStatus = New DevComponents.DotNetBar.ButtonItem()
        Me.xTime = New DevComponents.DotNetBar.ButtonItem()
        Me.xChart = New DevComponents.DotNetBar.ButtonItem()
        Me.xLabUnit = New DevComponents.DotNetBar.LabelItem()
        Me.xShowContainer = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xMicroChart = New DevComponents.DotNetBar.MicroChartItem()
        Me.xBtnTimeout = New DevComponents.DotNetBar.ButtonItem()
        Me.xBtnAlert = New DevComponents.DotNetBar.ButtonItem()
        Me.xHand = New DevComponents.DotNetBar.ButtonItem()
        Me.xSuperTooltip = New DevComponents.DotNetBar.SuperTooltip()
        Me.Highlighter1 = New DevComponents.DotNetBar.Validator.Highlighter()
        Me.xItemPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'xItemPanel
        '
        Me.xItemPanel.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xItemPanel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemPanel.ContainerControlProcessDialogKey = True
        Me.xItemPanel.Controls.Add(Me.xShow)
        Me.xItemPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xItemPanel.FitButtonsToContainerWidth = True
        Me.xItemPanel.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xItemPanel.ForeColor = System.Drawing.Color.Black
        Me.xItemPanel.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xCaption, Me.xLabUnit, Me.xShowContainer, Me.xMicroChart, Me.xBtnTimeout, Me.xBtnAlert, Me.xHand})
        Me.xItemPanel.Location = New System.Drawing.Point(0, 0)
        Me.xItemPanel.Name = "xItemPanel"
        Me.xItemPanel.Size = New System.Drawing.Size(542, 34)
        Me.xItemPanel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xItemPanel.TabIndex = 0
        Me.xItemPanel.Text = "ItemPanel1"
        '
        'xShow
        '
        Me.xShow.Border.BorderLeftColor = System.Drawing.Color.Red
        Me.xShow.Border.Class = "TextBoxBorder"
        Me.xShow.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xShow.Font = New System.Drawing.Font("Arial Unicode MS", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xShow.Location = New System.Drawing.Point(136, 2)
        Me.xShow.Name = "xShow"
        Me.xShow.Size = New System.Drawing.Size(100, 31)
        Me.xShow.TabIndex = 1
        Me.xShow.Text = "10000"
        '
        'xCaption
        '
        Me.xCaption.AutoCollapseOnClick = False
        Me.xCaption.FixedSize = New System.Drawing.Size(80, 30)
        Me.xCaption.FontBold = True
        Me.xCaption.ForeColor = System.Drawing.Color.Black
        Me.xCaption.Name = "xCaption"
        Me.xCaption.PopupFont = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xCaption.PopupWidth = 250
        Me.xCaption.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xBtnValue, Me.xStatus, Me.xTime, Me.xChart})
        Me.xCaption.Text = "Caption"
        '
        'xBtnValue
        '
        Me.xBtnValue.Name = "xBtnValue"
        Me.xBtnValue.OptionGroup = "me"
        Me.xBtnValue.Text = "数值"
        '
        'xStatus
        '
        Me.xStatus.Name = "xStatus"
        Me.xStatus.OptionGroup = "me"
        Me.xStatus.Text = "状态"
        '
        'xTime
        '
        Me.xTime.Name = "xTime"
        Me.xTime.OptionGroup = "me"
        Me.xTime.Text = "更新时间"
        '
        'xChart
        '
        Me.xChart.Name = "xChart"
        Me.xChart.OptionGroup = "me"
        Me.xChart.Text = "变化趋势"
        '
        'xLabUnit
        '
        Me.xLabUnit.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLabUnit.Name = "xLabUnit"
        Me.xLabUnit.TextAlignment = System.Drawing.StringAlignment.Far
        Me.xLabUnit.Width = 50
        '
        'xShowContainer
        '
        Me.xShowContainer.AllowItemResize = False
        Me.xShowContainer.Control = Me.xShow
        Me.xShowContainer.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.xShowContainer.Name = "xShowContainer"
        '
        'xMicroChart
        '
        Me.xMicroChart.ChartHeight = 20
        Me.xMicroChart.ChartWidth = 150
        Me.xMicroChart.LineChartStyle.ControlLine1Color = System.Drawing.Color.Yellow
        Me.xMicroChart.LineChartStyle.DrawAverageLine = True
        Me.xMicroChart.LineChartStyle.DrawZeroLine = False
        Me.xMicroChart.LineChartStyle.LastPointColor = System.Drawing.Color.PaleVioletRed
        Me.xMicroChart.Name = "xMicroChart"
        Me.xMicroChart.Stretch = True
        Me.xMicroChart.Visible = False
        '
        'xBtnTimeout
        '
        Me.xBtnTimeout.Image = Global.DalnoLix.My.Resources.Resources.rTimeout_24
        Me.xBtnTimeout.Name = "xBtnTimeout"
        Me.xBtnTimeout.Tooltip = "数据更新超时，请查看更新时间"
        Me.xBtnTimeout.Visible = False
        '
        'xBtnAlert
        '
        Me.xBtnAlert.Image = Global.DalnoLix.My.Resources.Resources.rDataAlert_24
        Me.xBtnAlert.Name = "xBtnAlert"
        Me.xBtnAlert.Text = "ButtonItem1"
        Me.xBtnAlert.Visible = False
        '
        'xHand
        '
        Me.xHand.Image = Global.DalnoLix.My.Resources.Resources.rhand_24
        Me.xHand.Name = "xHand"
        Me.xHand.Visible = False
        '
        'xSuperTooltip
        '
        Me.xSuperTooltip.CheckTooltipPosition = False
        Me.xSuperTooltip.ShowTooltipImmediately = True
        '
        'Highlighter1
        '
        Me.Highlighter1.ContainerControl = Me.xItemPanel
        Me.Highlighter1.CustomHighlightColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))}
        '
        'UCSingleDataView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xItemPanel)
        Me.Name = "UCSingleDataView"
        Me.Size = New System.Drawing.Size(542, 34)
        Me.xItemPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xItemPanel As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents xCaption As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xStatus As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xMicroChart As DevComponents.DotNetBar.MicroChartItem
    Friend WithEvents xTime As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xChart As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xBtnValue As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xBtnTimeout As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xLabUnit As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xBtnAlert As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xSuperTooltip As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents xHand As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Highlighter1 As DevComponents.DotNetBar.Validator.Highlighter
    Friend WithEvents xShow As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents xShowContainer As DevComponents.DotNetBar.ControlContainerItem

End Class
