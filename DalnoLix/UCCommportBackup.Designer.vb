<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCCommportBackup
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.xLabelComMain = New System.Windows.Forms.Label()
        Me.xComboBoxMainCom = New System.Windows.Forms.ComboBox()
        Me.xCheckBoxAssistant = New System.Windows.Forms.CheckBox()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.xLabelComMain)
        Me.GroupBox3.Controls.Add(Me.xComboBoxMainCom)
        Me.GroupBox3.Controls.Add(Me.xCheckBoxAssistant)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(429, 49)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "串口冗余关系设置"
        '
        'xLabelComMain
        '
        Me.xLabelComMain.AutoSize = True
        Me.xLabelComMain.Enabled = False
        Me.xLabelComMain.Location = New System.Drawing.Point(211, 24)
        Me.xLabelComMain.Name = "xLabelComMain"
        Me.xLabelComMain.Size = New System.Drawing.Size(41, 12)
        Me.xLabelComMain.TabIndex = 2
        Me.xLabelComMain.Text = "主串口"
        '
        'xComboBoxMainCom
        '
        Me.xComboBoxMainCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xComboBoxMainCom.Enabled = False
        Me.xComboBoxMainCom.FormattingEnabled = True
        Me.xComboBoxMainCom.Location = New System.Drawing.Point(264, 20)
        Me.xComboBoxMainCom.Name = "xComboBoxMainCom"
        Me.xComboBoxMainCom.Size = New System.Drawing.Size(108, 20)
        Me.xComboBoxMainCom.TabIndex = 1
        '
        'xCheckBoxAssistant
        '
        Me.xCheckBoxAssistant.AutoSize = True
        Me.xCheckBoxAssistant.Location = New System.Drawing.Point(44, 24)
        Me.xCheckBoxAssistant.Name = "xCheckBoxAssistant"
        Me.xCheckBoxAssistant.Size = New System.Drawing.Size(96, 16)
        Me.xCheckBoxAssistant.TabIndex = 0
        Me.xCheckBoxAssistant.Text = "作为辅助串口"
        Me.xCheckBoxAssistant.UseVisualStyleBackColor = True
        '
        'UCCommportBackup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Name = "UCCommportBackup"
        Me.Size = New System.Drawing.Size(438, 58)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents xLabelComMain As System.Windows.Forms.Label
    Public WithEvents xComboBoxMainCom As System.Windows.Forms.ComboBox
    Public WithEvents xCheckBoxAssistant As System.Windows.Forms.CheckBox

End Class
