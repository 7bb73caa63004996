<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTankTree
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridColumn1 As DevComponents.DotNetBar.SuperGrid.GridColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn()
        Dim GridColumn2 As DevComponents.DotNetBar.SuperGrid.GridColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xShowType = New DevComponents.DotNetBar.SwitchButtonItem()
        Me.xGridTreeTank = New DevComponents.DotNetBar.SuperGrid.SuperGridControl()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xShowType})
        Me.Bar1.Location = New System.Drawing.Point(0, 0)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.RoundCorners = False
        Me.Bar1.Size = New System.Drawing.Size(209, 25)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar1.TabIndex = 0
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xShowType
        '
        Me.xShowType.ButtonWidth = 98
        Me.xShowType.Name = "xShowType"
        Me.xShowType.OffText = "罐组树形"
        Me.xShowType.OnText = "列表形"
        Me.xShowType.Text = "显示方式"
        '
        'xGridTreeTank
        '
        Me.xGridTreeTank.BackColor = System.Drawing.Color.Gainsboro
        Me.xGridTreeTank.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xGridTreeTank.FilterExprColors.SysFunction = System.Drawing.Color.DarkRed
        Me.xGridTreeTank.ForeColor = System.Drawing.SystemColors.ControlText
        Me.xGridTreeTank.Location = New System.Drawing.Point(0, 25)
        Me.xGridTreeTank.Name = "xGridTreeTank"
        '
        '
        '
        Me.xGridTreeTank.PrimaryGrid.AllowEdit = False
        Me.xGridTreeTank.PrimaryGrid.AutoGenerateColumns = False
        Me.xGridTreeTank.PrimaryGrid.CheckBoxes = True
        Me.xGridTreeTank.PrimaryGrid.ColumnHeader.Visible = False
        GridColumn1.AutoSizeMode = DevComponents.DotNetBar.SuperGrid.ColumnAutoSizeMode.AllCells
        GridColumn1.CellHighlightMode = DevComponents.DotNetBar.SuperGrid.Style.CellHighlightMode.Full
        GridColumn1.Name = ""
        GridColumn1.ReadOnly = True
        GridColumn2.AllowEdit = False
        GridColumn2.Name = "xColumnGuid"
        GridColumn2.ReadOnly = True
        Me.xGridTreeTank.PrimaryGrid.Columns.Add(GridColumn1)
        Me.xGridTreeTank.PrimaryGrid.Columns.Add(GridColumn2)
        Me.xGridTreeTank.PrimaryGrid.FrozenColumnCount = 1
        Me.xGridTreeTank.PrimaryGrid.GridLines = DevComponents.DotNetBar.SuperGrid.GridLines.None
        Me.xGridTreeTank.PrimaryGrid.ShowCheckBox = False
        Me.xGridTreeTank.PrimaryGrid.ShowColumnHeader = False
        Me.xGridTreeTank.PrimaryGrid.ShowRowHeaders = False
        Me.xGridTreeTank.PrimaryGrid.ShowTreeButtons = True
        Me.xGridTreeTank.PrimaryGrid.ShowTreeLines = True
        Me.xGridTreeTank.Size = New System.Drawing.Size(209, 682)
        Me.xGridTreeTank.TabIndex = 2
        Me.xGridTreeTank.Text = "SuperGridControl1"
        '
        'UCTankTree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.xGridTreeTank)
        Me.Controls.Add(Me.Bar1)
        Me.Name = "UCTankTree"
        Me.Size = New System.Drawing.Size(209, 707)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xShowType As DevComponents.DotNetBar.SwitchButtonItem
    Friend WithEvents xGridTreeTank As DevComponents.DotNetBar.SuperGrid.SuperGridControl

End Class
