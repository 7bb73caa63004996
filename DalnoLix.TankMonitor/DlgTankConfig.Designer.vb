<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgTankConfig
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.xButtonOK = New System.Windows.Forms.Button()
        Me.xButtonApply = New System.Windows.Forms.Button()
        Me.xButtonCancel = New System.Windows.Forms.Button()
        Me.xTabControl = New System.Windows.Forms.TabControl()
        Me.xTabNormal = New System.Windows.Forms.TabPage()
        Me.xNormal = New DalnoLix.TankMonitor.UCTankConfigNormal()
        Me.xTabHandEnter = New System.Windows.Forms.TabPage()
        Me.xHandInput = New DalnoLix.TankMonitor.UCTankConfigHand()
        Me.xTabPageDensity = New System.Windows.Forms.TabPage()
        Me.xProduct = New DalnoLix.TankMonitor.UCTankCalculatorConfig()
        Me.xTabTemperature = New System.Windows.Forms.TabPage()
        Me.xOptions = New DalnoLix.TankMonitor.UCTankCalcOptions()
        Me.xTabFilter = New System.Windows.Forms.TabPage()
        Me.xPressOption = New DalnoLix.TankMonitor.UCFilterOption()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.xTankList = New System.Windows.Forms.ComboBox()
        Me.xTMGlobal = New System.Windows.Forms.GroupBox()
        Me.xAmbientTem = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.xTabControl.SuspendLayout()
        Me.xTabNormal.SuspendLayout()
        Me.xTabHandEnter.SuspendLayout()
        Me.xTabPageDensity.SuspendLayout()
        Me.xTabTemperature.SuspendLayout()
        Me.xTabFilter.SuspendLayout()
        Me.xTMGlobal.SuspendLayout()
        CType(Me.xAmbientTem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.xButtonOK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xButtonApply, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xButtonCancel, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(217, 375)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(240, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'xButtonOK
        '
        Me.xButtonOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.xButtonOK.Location = New System.Drawing.Point(86, 3)
        Me.xButtonOK.Name = "xButtonOK"
        Me.xButtonOK.Size = New System.Drawing.Size(67, 21)
        Me.xButtonOK.TabIndex = 2
        Me.xButtonOK.Tag = "DalnoLix.TankMonitor.Base.RealConfig.Update"
        Me.xButtonOK.Text = "确定"
        '
        'xButtonApply
        '
        Me.xButtonApply.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.xButtonApply.Location = New System.Drawing.Point(6, 3)
        Me.xButtonApply.Name = "xButtonApply"
        Me.xButtonApply.Size = New System.Drawing.Size(67, 21)
        Me.xButtonApply.TabIndex = 0
        Me.xButtonApply.Tag = "DalnoLix.TankMonitor.Base.RealConfig.Update"
        Me.xButtonApply.Text = "应用"
        '
        'xButtonCancel
        '
        Me.xButtonCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.xButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.xButtonCancel.Location = New System.Drawing.Point(166, 3)
        Me.xButtonCancel.Name = "xButtonCancel"
        Me.xButtonCancel.Size = New System.Drawing.Size(67, 21)
        Me.xButtonCancel.TabIndex = 1
        Me.xButtonCancel.Text = "取消"
        '
        'xTabControl
        '
        Me.xTabControl.Controls.Add(Me.xTabNormal)
        Me.xTabControl.Controls.Add(Me.xTabHandEnter)
        Me.xTabControl.Controls.Add(Me.xTabPageDensity)
        Me.xTabControl.Controls.Add(Me.xTabTemperature)
        Me.xTabControl.Controls.Add(Me.xTabFilter)
        Me.xTabControl.Location = New System.Drawing.Point(6, 46)
        Me.xTabControl.Name = "xTabControl"
        Me.xTabControl.SelectedIndex = 0
        Me.xTabControl.Size = New System.Drawing.Size(439, 258)
        Me.xTabControl.TabIndex = 1
        '
        'xTabNormal
        '
        Me.xTabNormal.Controls.Add(Me.xNormal)
        Me.xTabNormal.Location = New System.Drawing.Point(4, 22)
        Me.xTabNormal.Name = "xTabNormal"
        Me.xTabNormal.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabNormal.Size = New System.Drawing.Size(431, 232)
        Me.xTabNormal.TabIndex = 0
        Me.xTabNormal.Tag = "DalnoLix.TankMonitor.Base.RealConfig.Normal"
        Me.xTabNormal.Text = "常规"
        Me.xTabNormal.UseVisualStyleBackColor = True
        '
        'xNormal
        '
        Me.xNormal.Location = New System.Drawing.Point(4, 6)
        Me.xNormal.mLoaded = False
        Me.xNormal.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xNormal.Name = "xNormal"
        Me.xNormal.Size = New System.Drawing.Size(414, 215)
        Me.xNormal.TabIndex = 0
        '
        'xTabHandEnter
        '
        Me.xTabHandEnter.Controls.Add(Me.xHandInput)
        Me.xTabHandEnter.Location = New System.Drawing.Point(4, 22)
        Me.xTabHandEnter.Name = "xTabHandEnter"
        Me.xTabHandEnter.Size = New System.Drawing.Size(431, 232)
        Me.xTabHandEnter.TabIndex = 2
        Me.xTabHandEnter.Tag = "DalnoLix.TankMonitor.Base.RealConfig.HandInput"
        Me.xTabHandEnter.Text = "手工数据输入"
        Me.xTabHandEnter.UseVisualStyleBackColor = True
        '
        'xHandInput
        '
        Me.xHandInput.Location = New System.Drawing.Point(9, 11)
        Me.xHandInput.mLoaded = False
        Me.xHandInput.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xHandInput.Name = "xHandInput"
        Me.xHandInput.Size = New System.Drawing.Size(375, 208)
        Me.xHandInput.TabIndex = 0
        '
        'xTabPageDensity
        '
        Me.xTabPageDensity.Controls.Add(Me.xProduct)
        Me.xTabPageDensity.Location = New System.Drawing.Point(4, 22)
        Me.xTabPageDensity.Name = "xTabPageDensity"
        Me.xTabPageDensity.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabPageDensity.Size = New System.Drawing.Size(431, 232)
        Me.xTabPageDensity.TabIndex = 1
        Me.xTabPageDensity.Tag = "DalnoLix.TankMonitor.Base.RealConfig.ProductAndDensity"
        Me.xTabPageDensity.Text = "产品和密度"
        Me.xTabPageDensity.UseVisualStyleBackColor = True
        '
        'xProduct
        '
        Me.xProduct.Location = New System.Drawing.Point(6, 6)
        Me.xProduct.mLoaded = False
        Me.xProduct.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xProduct.Name = "xProduct"
        Me.xProduct.Size = New System.Drawing.Size(419, 212)
        Me.xProduct.TabIndex = 0
        '
        'xTabTemperature
        '
        Me.xTabTemperature.Controls.Add(Me.xOptions)
        Me.xTabTemperature.Location = New System.Drawing.Point(4, 22)
        Me.xTabTemperature.Name = "xTabTemperature"
        Me.xTabTemperature.Size = New System.Drawing.Size(431, 232)
        Me.xTabTemperature.TabIndex = 4
        Me.xTabTemperature.Tag = "DalnoLix.TankMonitor.Base.RealConfig.CalcOptions"
        Me.xTabTemperature.Text = "计量系数"
        Me.xTabTemperature.UseVisualStyleBackColor = True
        '
        'xOptions
        '
        Me.xOptions.Location = New System.Drawing.Point(7, 4)
        Me.xOptions.mLoaded = False
        Me.xOptions.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xOptions.Name = "xOptions"
        Me.xOptions.Size = New System.Drawing.Size(421, 228)
        Me.xOptions.TabIndex = 0
        '
        'xTabFilter
        '
        Me.xTabFilter.Controls.Add(Me.xPressOption)
        Me.xTabFilter.Location = New System.Drawing.Point(4, 22)
        Me.xTabFilter.Name = "xTabFilter"
        Me.xTabFilter.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabFilter.Size = New System.Drawing.Size(431, 232)
        Me.xTabFilter.TabIndex = 5
        Me.xTabFilter.Tag = "DalnoLix.TankMonitor.Base.RealConfig.PressOptions"
        Me.xTabFilter.Text = "过滤和调整系数"
        Me.xTabFilter.UseVisualStyleBackColor = True
        '
        'xPressOption
        '
        Me.xPressOption.Location = New System.Drawing.Point(7, 7)
        Me.xPressOption.mLoaded = False
        Me.xPressOption.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xPressOption.Name = "xPressOption"
        Me.xPressOption.Size = New System.Drawing.Size(418, 219)
        Me.xPressOption.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "选择罐名称"
        '
        'xTankList
        '
        Me.xTankList.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.xTankList.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.xTankList.FormattingEnabled = True
        Me.xTankList.Location = New System.Drawing.Point(100, 20)
        Me.xTankList.Name = "xTankList"
        Me.xTankList.Size = New System.Drawing.Size(121, 20)
        Me.xTankList.TabIndex = 5
        '
        'xTMGlobal
        '
        Me.xTMGlobal.Controls.Add(Me.xAmbientTem)
        Me.xTMGlobal.Controls.Add(Me.Label1)
        Me.xTMGlobal.Location = New System.Drawing.Point(7, 7)
        Me.xTMGlobal.Name = "xTMGlobal"
        Me.xTMGlobal.Size = New System.Drawing.Size(452, 44)
        Me.xTMGlobal.TabIndex = 6
        Me.xTMGlobal.TabStop = False
        Me.xTMGlobal.Tag = "DalnoLix.TankMonitor.Base.RealConfig.GlobalUpdate"
        Me.xTMGlobal.Text = "全局参数"
        '
        'xAmbientTem
        '
        Me.xAmbientTem.DecimalPlaces = 2
        Me.xAmbientTem.Location = New System.Drawing.Point(100, 18)
        Me.xAmbientTem.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.xAmbientTem.Minimum = New Decimal(New Integer() {999, 0, 0, -2147483648})
        Me.xAmbientTem.Name = "xAmbientTem"
        Me.xAmbientTem.Size = New System.Drawing.Size(63, 21)
        Me.xAmbientTem.TabIndex = 1
        Me.xAmbientTem.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "环境温度"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.xTankList)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.xTabControl)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(452, 313)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "指定罐参数"
        '
        'DlgTankConfig
        '
        Me.AcceptButton = Me.xButtonApply
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.xButtonCancel
        Me.ClientSize = New System.Drawing.Size(464, 405)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.xTMGlobal)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgTankConfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "实时参数配置"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.xTabControl.ResumeLayout(False)
        Me.xTabNormal.ResumeLayout(False)
        Me.xTabHandEnter.ResumeLayout(False)
        Me.xTabPageDensity.ResumeLayout(False)
        Me.xTabTemperature.ResumeLayout(False)
        Me.xTabFilter.ResumeLayout(False)
        Me.xTMGlobal.ResumeLayout(False)
        Me.xTMGlobal.PerformLayout()
        CType(Me.xAmbientTem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents xButtonApply As System.Windows.Forms.Button
    Friend WithEvents xButtonCancel As System.Windows.Forms.Button
    Friend WithEvents xTabControl As System.Windows.Forms.TabControl
    Friend WithEvents xTabNormal As System.Windows.Forms.TabPage
    Friend WithEvents xTabHandEnter As System.Windows.Forms.TabPage
    Friend WithEvents xTabPageDensity As System.Windows.Forms.TabPage
    Friend WithEvents xTabTemperature As System.Windows.Forms.TabPage
    Friend WithEvents xButtonOK As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents xTankList As System.Windows.Forms.ComboBox
    Friend WithEvents xHandInput As DalnoLix.TankMonitor.UCTankConfigHand
    Friend WithEvents xNormal As DalnoLix.TankMonitor.UCTankConfigNormal
    Friend WithEvents xProduct As DalnoLix.TankMonitor.UCTankCalculatorConfig
    Friend WithEvents xOptions As DalnoLix.TankMonitor.UCTankCalcOptions
    Friend WithEvents xTMGlobal As System.Windows.Forms.GroupBox
    Friend WithEvents xAmbientTem As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents xTabFilter As System.Windows.Forms.TabPage
    Friend WithEvents xPressOption As DalnoLix.TankMonitor.UCFilterOption
End Class
