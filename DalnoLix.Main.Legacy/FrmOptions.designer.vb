<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOptions
    Inherits DevComponents.DotNetBar.OfficeForm
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage

    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    Public WithEvents cmdApply As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents btnListen1 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents btnSelect1 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents txtSound1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SSTab1 = New System.Windows.Forms.TabControl
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.xOptionNormal = New DalnoLix.Main.FrmOptionNormal
        Me.xTabSafe = New System.Windows.Forms.TabPage
        Me.xOptionSafe = New DalnoLix.Main.FrmOptionSafe
        Me.xTabView = New System.Windows.Forms.TabPage
        Me.xOptionView = New DalnoLix.Main.FrmOptionView
        Me.xTabPlugins = New System.Windows.Forms.TabPage
        Me.xOptionExtend = New DalnoLix.Main.UCOptionAddIns
        Me.xTabAdvanc = New System.Windows.Forms.TabPage
        Me.Label10 = New System.Windows.Forms.Label
        Me.xSystemConfig = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.xHighPerformance = New System.Windows.Forms.CheckBox
        Me.cmbPriority = New System.Windows.Forms.ComboBox
        Me.labSSSS = New System.Windows.Forms.Label
        Me.cmdApply = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.btnListen1 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.btnSelect1 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.txtSound1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.xTabSafe.SuspendLayout()
        Me.xTabView.SuspendLayout()
        Me.xTabPlugins.SuspendLayout()
        Me.xTabAdvanc.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.btnListen1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnSelect1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSound1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.xTabSafe)
        Me.SSTab1.Controls.Add(Me.xTabView)
        Me.SSTab1.Controls.Add(Me.xTabPlugins)
        Me.SSTab1.Controls.Add(Me.xTabAdvanc)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(10, 8)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(501, 330)
        Me.SSTab1.TabIndex = 3
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.BackColor = System.Drawing.Color.Transparent
        Me._SSTab1_TabPage0.Controls.Add(Me.xOptionNormal)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(493, 304)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = " 常规设置"
        Me._SSTab1_TabPage0.UseVisualStyleBackColor = True
        '
        'xOptionNormal
        '
        Me.xOptionNormal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xOptionNormal.Location = New System.Drawing.Point(0, 0)
        Me.xOptionNormal.mLoaded = False
        Me.xOptionNormal.Name = "xOptionNormal"
        Me.xOptionNormal.Size = New System.Drawing.Size(493, 304)
        Me.xOptionNormal.TabIndex = 0
        '
        'xTabSafe
        '
        Me.xTabSafe.Controls.Add(Me.xOptionSafe)
        Me.xTabSafe.Location = New System.Drawing.Point(4, 22)
        Me.xTabSafe.Name = "xTabSafe"
        Me.xTabSafe.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabSafe.Size = New System.Drawing.Size(493, 304)
        Me.xTabSafe.TabIndex = 3
        Me.xTabSafe.Text = "安全设置"
        Me.xTabSafe.UseVisualStyleBackColor = True
        '
        'xOptionSafe
        '
        Me.xOptionSafe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xOptionSafe.Location = New System.Drawing.Point(3, 3)
        Me.xOptionSafe.mLoaded = False
        Me.xOptionSafe.Name = "xOptionSafe"
        Me.xOptionSafe.Size = New System.Drawing.Size(487, 298)
        Me.xOptionSafe.TabIndex = 0
        '
        'xTabView
        '
        Me.xTabView.Controls.Add(Me.xOptionView)
        Me.xTabView.Location = New System.Drawing.Point(4, 22)
        Me.xTabView.Name = "xTabView"
        Me.xTabView.Size = New System.Drawing.Size(493, 304)
        Me.xTabView.TabIndex = 2
        Me.xTabView.Text = "显示设置"
        Me.xTabView.UseVisualStyleBackColor = True
        '
        'xOptionView
        '
        Me.xOptionView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xOptionView.Location = New System.Drawing.Point(0, 0)
        Me.xOptionView.mLoaded = False
        Me.xOptionView.Name = "xOptionView"
        Me.xOptionView.Size = New System.Drawing.Size(493, 304)
        Me.xOptionView.TabIndex = 0
        '
        'xTabPlugins
        '
        Me.xTabPlugins.Controls.Add(Me.xOptionExtend)
        Me.xTabPlugins.Location = New System.Drawing.Point(4, 22)
        Me.xTabPlugins.Name = "xTabPlugins"
        Me.xTabPlugins.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabPlugins.Size = New System.Drawing.Size(493, 304)
        Me.xTabPlugins.TabIndex = 1
        Me.xTabPlugins.Text = "扩展模块"
        Me.xTabPlugins.UseVisualStyleBackColor = True
        '
        'xOptionExtend
        '
        Me.xOptionExtend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xOptionExtend.Location = New System.Drawing.Point(3, 3)
        Me.xOptionExtend.mLoaded = False
        Me.xOptionExtend.Name = "xOptionExtend"
        Me.xOptionExtend.Size = New System.Drawing.Size(487, 298)
        Me.xOptionExtend.TabIndex = 0
        '
        'xTabAdvanc
        '
        Me.xTabAdvanc.Controls.Add(Me.Label10)
        Me.xTabAdvanc.Controls.Add(Me.xSystemConfig)
        Me.xTabAdvanc.Controls.Add(Me.GroupBox3)
        Me.xTabAdvanc.Location = New System.Drawing.Point(4, 22)
        Me.xTabAdvanc.Name = "xTabAdvanc"
        Me.xTabAdvanc.Size = New System.Drawing.Size(493, 304)
        Me.xTabAdvanc.TabIndex = 4
        Me.xTabAdvanc.Text = "高级设置"
        Me.xTabAdvanc.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(161, 149)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(305, 12)
        Me.Label10.TabIndex = 70
        Me.Label10.Text = "启用以后，关键更改将要求输入密码，现场通讯正式启动"
        '
        'xSystemConfig
        '
        Me.xSystemConfig.AutoSize = True
        Me.xSystemConfig.Location = New System.Drawing.Point(47, 148)
        Me.xSystemConfig.Name = "xSystemConfig"
        Me.xSystemConfig.Size = New System.Drawing.Size(108, 16)
        Me.xSystemConfig.TabIndex = 69
        Me.xSystemConfig.Text = "系统已配置完毕"
        Me.xSystemConfig.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.xHighPerformance)
        Me.GroupBox3.Controls.Add(Me.cmbPriority)
        Me.GroupBox3.Controls.Add(Me.labSSSS)
        Me.GroupBox3.Location = New System.Drawing.Point(14, 13)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(467, 111)
        Me.GroupBox3.TabIndex = 64
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "性能调整"
        '
        'xHighPerformance
        '
        Me.xHighPerformance.AutoSize = True
        Me.xHighPerformance.Location = New System.Drawing.Point(33, 70)
        Me.xHighPerformance.Name = "xHighPerformance"
        Me.xHighPerformance.Size = New System.Drawing.Size(246, 16)
        Me.xHighPerformance.TabIndex = 83
        Me.xHighPerformance.Text = "当前电脑性能较好,启用需要高性能的特性"
        Me.xHighPerformance.UseVisualStyleBackColor = True
        '
        'cmbPriority
        '
        Me.cmbPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriority.FormattingEnabled = True
        Me.cmbPriority.Location = New System.Drawing.Point(156, 25)
        Me.cmbPriority.Name = "cmbPriority"
        Me.cmbPriority.Size = New System.Drawing.Size(129, 20)
        Me.cmbPriority.TabIndex = 82
        '
        'labSSSS
        '
        Me.labSSSS.AutoSize = True
        Me.labSSSS.Location = New System.Drawing.Point(31, 28)
        Me.labSSSS.Name = "labSSSS"
        Me.labSSSS.Size = New System.Drawing.Size(101, 12)
        Me.labSSSS.TabIndex = 81
        Me.labSSSS.Text = "系统运行优先级："
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(411, 344)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(100, 27)
        Me.cmdApply.TabIndex = 2
        Me.cmdApply.Tag = "DalnoLix.Main.Config.SystemConfig.Update"
        Me.cmdApply.Text = "应用(&A)"
        Me.cmdApply.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(311, 344)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(100, 27)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "取消(&N)"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(211, 344)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(100, 27)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Tag = "DalnoLix.Main.Config.SystemConfig.Update"
        Me.cmdOK.Text = "确定(&Y)"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'FrmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(525, 378)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(171, 100)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOptions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系统选项设置"
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.xTabSafe.ResumeLayout(False)
        Me.xTabView.ResumeLayout(False)
        Me.xTabPlugins.ResumeLayout(False)
        Me.xTabAdvanc.ResumeLayout(False)
        Me.xTabAdvanc.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.btnListen1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnSelect1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSound1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xTabPlugins As System.Windows.Forms.TabPage
    Friend WithEvents xTabView As System.Windows.Forms.TabPage
    Friend WithEvents xTabSafe As System.Windows.Forms.TabPage
    Friend WithEvents xTabAdvanc As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbPriority As System.Windows.Forms.ComboBox
    Friend WithEvents labSSSS As System.Windows.Forms.Label
    Friend WithEvents xOptionSafe As DalnoLix.Main.FrmOptionSafe
    Friend WithEvents xOptionView As DalnoLix.Main.FrmOptionView
    Friend WithEvents xOptionNormal As DalnoLix.Main.FrmOptionNormal
    Friend WithEvents xOptionExtend As DalnoLix.Main.UCOptionAddIns
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents xSystemConfig As System.Windows.Forms.CheckBox
    Friend WithEvents xHighPerformance As System.Windows.Forms.CheckBox
#End Region
End Class
