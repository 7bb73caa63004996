<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSetupGuideB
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSetupGuideB))
      Me.PictureBox1 = New System.Windows.Forms.PictureBox()
      Me.btnCancel = New System.Windows.Forms.Button()
      Me.btnOK = New System.Windows.Forms.Button()
      Me.GroupBox1 = New System.Windows.Forms.GroupBox()
      Me.xCheckedListBoxModule = New System.Windows.Forms.CheckedListBox()
      Me.GroupBox2 = New System.Windows.Forms.GroupBox()
      Me.btnBack = New System.Windows.Forms.Button()
      CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.GroupBox2.SuspendLayout()
      Me.SuspendLayout()
      '
      'PictureBox1
      '
      Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
      Me.PictureBox1.Location = New System.Drawing.Point(-3, -9)
      Me.PictureBox1.Name = "PictureBox1"
      Me.PictureBox1.Size = New System.Drawing.Size(498, 46)
      Me.PictureBox1.TabIndex = 6
      Me.PictureBox1.TabStop = False
      '
      'btnCancel
      '
      Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.btnCancel.Location = New System.Drawing.Point(397, 335)
      Me.btnCancel.Name = "btnCancel"
      Me.btnCancel.Size = New System.Drawing.Size(75, 23)
      Me.btnCancel.TabIndex = 9
      Me.btnCancel.Text = "取消"
      Me.btnCancel.UseVisualStyleBackColor = True
      '
      'btnOK
      '
      Me.btnOK.Location = New System.Drawing.Point(315, 335)
      Me.btnOK.Name = "btnOK"
      Me.btnOK.Size = New System.Drawing.Size(75, 23)
      Me.btnOK.TabIndex = 8
      Me.btnOK.Text = "下一步"
      Me.btnOK.UseVisualStyleBackColor = True
      '
      'GroupBox1
      '
      Me.GroupBox1.Location = New System.Drawing.Point(-3, 315)
      Me.GroupBox1.Name = "GroupBox1"
      Me.GroupBox1.Size = New System.Drawing.Size(500, 10)
      Me.GroupBox1.TabIndex = 14
      Me.GroupBox1.TabStop = False
      '
      'xCheckedListBoxModule
      '
      Me.xCheckedListBoxModule.FormattingEnabled = True
      Me.xCheckedListBoxModule.Location = New System.Drawing.Point(22, 23)
      Me.xCheckedListBoxModule.Name = "xCheckedListBoxModule"
      Me.xCheckedListBoxModule.Size = New System.Drawing.Size(404, 212)
      Me.xCheckedListBoxModule.TabIndex = 19
      '
      'GroupBox2
      '
      Me.GroupBox2.Controls.Add(Me.xCheckedListBoxModule)
      Me.GroupBox2.Location = New System.Drawing.Point(30, 56)
      Me.GroupBox2.Name = "GroupBox2"
      Me.GroupBox2.Size = New System.Drawing.Size(452, 253)
      Me.GroupBox2.TabIndex = 20
      Me.GroupBox2.TabStop = False
      Me.GroupBox2.Text = "选择本机运行模块"
      '
      'btnBack
      '
      Me.btnBack.Location = New System.Drawing.Point(233, 335)
      Me.btnBack.Name = "btnBack"
      Me.btnBack.Size = New System.Drawing.Size(75, 23)
      Me.btnBack.TabIndex = 21
      Me.btnBack.Text = "上一步"
      Me.btnBack.UseVisualStyleBackColor = True
      '
      'FrmSetupGuideB
      '
      Me.AcceptButton = Me.btnOK
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.Color.White
      Me.CancelButton = Me.btnCancel
      Me.ClientSize = New System.Drawing.Size(494, 370)
      Me.Controls.Add(Me.btnBack)
      Me.Controls.Add(Me.GroupBox2)
      Me.Controls.Add(Me.GroupBox1)
      Me.Controls.Add(Me.btnCancel)
      Me.Controls.Add(Me.btnOK)
      Me.Controls.Add(Me.PictureBox1)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "FrmSetupGuideB"
      Me.ShowIcon = False
      Me.ShowInTaskbar = False
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "系统初始化设置向导"
      Me.TopMost = True
      Me.TransparencyKey = System.Drawing.Color.DarkRed
      CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
      Me.GroupBox2.ResumeLayout(False)
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
   Friend WithEvents btnCancel As System.Windows.Forms.Button
   Friend WithEvents btnOK As System.Windows.Forms.Button
   Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
   Friend WithEvents xCheckedListBoxModule As System.Windows.Forms.CheckedListBox
   Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
   Friend WithEvents btnBack As System.Windows.Forms.Button
End Class
