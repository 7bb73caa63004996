<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgViewFieldConfigForHistory
    Inherits System.Windows.Forms.Form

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
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.xDefault = New System.Windows.Forms.Button()
        Me.xField = New System.Windows.Forms.CheckedListBox()
        Me.xExtendFieldEnable1 = New System.Windows.Forms.CheckBox()
        Me.xExtendField1 = New System.Windows.Forms.ComboBox()
        Me.xExtendField2 = New System.Windows.Forms.ComboBox()
        Me.xExtendFieldEnable2 = New System.Windows.Forms.CheckBox()
        Me.xExtendField3 = New System.Windows.Forms.ComboBox()
        Me.xExtendFieldEnable3 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(195, 478)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(166, 41)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(8, 6)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 28)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(91, 6)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 28)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        'xDefault
        '
        Me.xDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xDefault.Location = New System.Drawing.Point(12, 484)
        Me.xDefault.Name = "xDefault"
        Me.xDefault.Size = New System.Drawing.Size(67, 28)
        Me.xDefault.TabIndex = 2
        Me.xDefault.Text = "重置"
        '
        'xField
        '
        Me.xField.FormattingEnabled = True
        Me.xField.Location = New System.Drawing.Point(19, 33)
        Me.xField.Name = "xField"
        Me.xField.Size = New System.Drawing.Size(316, 228)
        Me.xField.TabIndex = 2
        '
        'xExtendFieldEnable1
        '
        Me.xExtendFieldEnable1.AutoSize = True
        Me.xExtendFieldEnable1.Location = New System.Drawing.Point(26, 34)
        Me.xExtendFieldEnable1.Name = "xExtendFieldEnable1"
        Me.xExtendFieldEnable1.Size = New System.Drawing.Size(78, 16)
        Me.xExtendFieldEnable1.TabIndex = 4
        Me.xExtendFieldEnable1.Text = "扩展字段1"
        Me.xExtendFieldEnable1.UseVisualStyleBackColor = True
        '
        'xExtendField1
        '
        Me.xExtendField1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xExtendField1.Enabled = False
        Me.xExtendField1.FormattingEnabled = True
        Me.xExtendField1.Location = New System.Drawing.Point(149, 32)
        Me.xExtendField1.Name = "xExtendField1"
        Me.xExtendField1.Size = New System.Drawing.Size(186, 20)
        Me.xExtendField1.TabIndex = 5
        '
        'xExtendField2
        '
        Me.xExtendField2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xExtendField2.Enabled = False
        Me.xExtendField2.FormattingEnabled = True
        Me.xExtendField2.Location = New System.Drawing.Point(149, 71)
        Me.xExtendField2.Name = "xExtendField2"
        Me.xExtendField2.Size = New System.Drawing.Size(186, 20)
        Me.xExtendField2.TabIndex = 7
        '
        'xExtendFieldEnable2
        '
        Me.xExtendFieldEnable2.AutoSize = True
        Me.xExtendFieldEnable2.Location = New System.Drawing.Point(26, 73)
        Me.xExtendFieldEnable2.Name = "xExtendFieldEnable2"
        Me.xExtendFieldEnable2.Size = New System.Drawing.Size(78, 16)
        Me.xExtendFieldEnable2.TabIndex = 6
        Me.xExtendFieldEnable2.Text = "扩展字段2"
        Me.xExtendFieldEnable2.UseVisualStyleBackColor = True
        '
        'xExtendField3
        '
        Me.xExtendField3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xExtendField3.Enabled = False
        Me.xExtendField3.FormattingEnabled = True
        Me.xExtendField3.Location = New System.Drawing.Point(149, 110)
        Me.xExtendField3.Name = "xExtendField3"
        Me.xExtendField3.Size = New System.Drawing.Size(186, 20)
        Me.xExtendField3.TabIndex = 9
        '
        'xExtendFieldEnable3
        '
        Me.xExtendFieldEnable3.AutoSize = True
        Me.xExtendFieldEnable3.Location = New System.Drawing.Point(26, 112)
        Me.xExtendFieldEnable3.Name = "xExtendFieldEnable3"
        Me.xExtendFieldEnable3.Size = New System.Drawing.Size(78, 16)
        Me.xExtendFieldEnable3.TabIndex = 8
        Me.xExtendFieldEnable3.Text = "扩展字段3"
        Me.xExtendFieldEnable3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.xExtendField1)
        Me.GroupBox1.Controls.Add(Me.xExtendField3)
        Me.GroupBox1.Controls.Add(Me.xExtendFieldEnable1)
        Me.GroupBox1.Controls.Add(Me.xExtendFieldEnable3)
        Me.GroupBox1.Controls.Add(Me.xExtendFieldEnable2)
        Me.GroupBox1.Controls.Add(Me.xExtendField2)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 306)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(352, 157)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "启用扩展的字段"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.xField)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(352, 279)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "选择要查看的字段"
        '
        'DlgViewFieldConfigForHistory
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(373, 524)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.xDefault)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgViewFieldConfigForHistory"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "查看字段设置"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents xField As System.Windows.Forms.CheckedListBox
    Friend WithEvents xDefault As System.Windows.Forms.Button
    Friend WithEvents xExtendFieldEnable1 As System.Windows.Forms.CheckBox
    Friend WithEvents xExtendField1 As System.Windows.Forms.ComboBox
    Friend WithEvents xExtendField2 As System.Windows.Forms.ComboBox
    Friend WithEvents xExtendFieldEnable2 As System.Windows.Forms.CheckBox
    Friend WithEvents xExtendField3 As System.Windows.Forms.ComboBox
    Friend WithEvents xExtendFieldEnable3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox

End Class
