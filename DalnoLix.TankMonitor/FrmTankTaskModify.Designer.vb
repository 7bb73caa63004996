<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTankTaskModify
    Inherits DalnoLix.MaxFormBase

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.xGroupBox1 = New System.Windows.Forms.GroupBox
        Me.xRemind1 = New System.Windows.Forms.Button
        Me.xButtonView1 = New System.Windows.Forms.Button
        Me.xTankSelect1 = New DalnoLix.TankMonitor.TankSelect
        Me.xGroupBox2 = New System.Windows.Forms.GroupBox
        Me.xRemind2 = New System.Windows.Forms.Button
        Me.xButtonView2 = New System.Windows.Forms.Button
        Me.xTankSelect2 = New DalnoLix.TankMonitor.TankSelect
        Me.xCmbTaskType = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.xBtnOK = New System.Windows.Forms.Button
        Me.xBtnCancel = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.xTxtRemark = New System.Windows.Forms.TextBox
        Me.xGroupBox1.SuspendLayout()
        Me.xGroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'xGroupBox1
        '
        Me.xGroupBox1.Controls.Add(Me.xRemind1)
        Me.xGroupBox1.Controls.Add(Me.xButtonView1)
        Me.xGroupBox1.Controls.Add(Me.xTankSelect1)
        Me.xGroupBox1.Location = New System.Drawing.Point(12, 47)
        Me.xGroupBox1.Name = "xGroupBox1"
        Me.xGroupBox1.Size = New System.Drawing.Size(503, 105)
        Me.xGroupBox1.TabIndex = 0
        Me.xGroupBox1.TabStop = False
        Me.xGroupBox1.Text = "请选择作业罐"
        '
        'xRemind1
        '
        Me.xRemind1.Location = New System.Drawing.Point(116, 58)
        Me.xRemind1.Name = "xRemind1"
        Me.xRemind1.Size = New System.Drawing.Size(137, 35)
        Me.xRemind1.TabIndex = 2
        Me.xRemind1.Text = "设置提醒"
        Me.xRemind1.UseVisualStyleBackColor = True
        '
        'xButtonView1
        '
        Me.xButtonView1.Location = New System.Drawing.Point(276, 57)
        Me.xButtonView1.Name = "xButtonView1"
        Me.xButtonView1.Size = New System.Drawing.Size(137, 35)
        Me.xButtonView1.TabIndex = 1
        Me.xButtonView1.Text = "查看快照"
        Me.xButtonView1.UseVisualStyleBackColor = True
        '
        'xTankSelect1
        '
        Me.xTankSelect1.Location = New System.Drawing.Point(19, 20)
        Me.xTankSelect1.mHideTank = False
        Me.xTankSelect1.mLoaded = False
        Me.xTankSelect1.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xTankSelect1.mTankGroupGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xTankSelect1.mTankName = ""
        Me.xTankSelect1.Name = "xTankSelect1"
        Me.xTankSelect1.Size = New System.Drawing.Size(469, 27)
        Me.xTankSelect1.TabIndex = 0
        '
        'xGroupBox2
        '
        Me.xGroupBox2.Controls.Add(Me.xRemind2)
        Me.xGroupBox2.Controls.Add(Me.xButtonView2)
        Me.xGroupBox2.Controls.Add(Me.xTankSelect2)
        Me.xGroupBox2.Location = New System.Drawing.Point(12, 165)
        Me.xGroupBox2.Name = "xGroupBox2"
        Me.xGroupBox2.Size = New System.Drawing.Size(503, 99)
        Me.xGroupBox2.TabIndex = 1
        Me.xGroupBox2.TabStop = False
        Me.xGroupBox2.Text = "请选择关联罐"
        '
        'xRemind2
        '
        Me.xRemind2.Enabled = False
        Me.xRemind2.Location = New System.Drawing.Point(116, 53)
        Me.xRemind2.Name = "xRemind2"
        Me.xRemind2.Size = New System.Drawing.Size(137, 35)
        Me.xRemind2.TabIndex = 5
        Me.xRemind2.Text = "设置提醒"
        Me.xRemind2.UseVisualStyleBackColor = True
        '
        'xButtonView2
        '
        Me.xButtonView2.Enabled = False
        Me.xButtonView2.Location = New System.Drawing.Point(276, 53)
        Me.xButtonView2.Name = "xButtonView2"
        Me.xButtonView2.Size = New System.Drawing.Size(137, 35)
        Me.xButtonView2.TabIndex = 4
        Me.xButtonView2.Text = "查看快照"
        Me.xButtonView2.UseVisualStyleBackColor = True
        '
        'xTankSelect2
        '
        Me.xTankSelect2.Enabled = False
        Me.xTankSelect2.Location = New System.Drawing.Point(19, 20)
        Me.xTankSelect2.mHideTank = False
        Me.xTankSelect2.mLoaded = False
        Me.xTankSelect2.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xTankSelect2.mTankGroupGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xTankSelect2.mTankName = ""
        Me.xTankSelect2.Name = "xTankSelect2"
        Me.xTankSelect2.Size = New System.Drawing.Size(469, 27)
        Me.xTankSelect2.TabIndex = 2
        '
        'xCmbTaskType
        '
        Me.xCmbTaskType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCmbTaskType.FormattingEnabled = True
        Me.xCmbTaskType.Location = New System.Drawing.Point(91, 12)
        Me.xCmbTaskType.Name = "xCmbTaskType"
        Me.xCmbTaskType.Size = New System.Drawing.Size(168, 20)
        Me.xCmbTaskType.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "作业类型"
        '
        'xBtnOK
        '
        Me.xBtnOK.Location = New System.Drawing.Point(189, 352)
        Me.xBtnOK.Name = "xBtnOK"
        Me.xBtnOK.Size = New System.Drawing.Size(75, 32)
        Me.xBtnOK.TabIndex = 4
        Me.xBtnOK.Text = "确定"
        Me.xBtnOK.UseVisualStyleBackColor = True
        '
        'xBtnCancel
        '
        Me.xBtnCancel.Location = New System.Drawing.Point(293, 352)
        Me.xBtnCancel.Name = "xBtnCancel"
        Me.xBtnCancel.Size = New System.Drawing.Size(75, 32)
        Me.xBtnCancel.TabIndex = 5
        Me.xBtnCancel.Text = "取消"
        Me.xBtnCancel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 276)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "备注"
        '
        'xTxtRemark
        '
        Me.xTxtRemark.Location = New System.Drawing.Point(12, 293)
        Me.xTxtRemark.MaxLength = 250
        Me.xTxtRemark.Multiline = True
        Me.xTxtRemark.Name = "xTxtRemark"
        Me.xTxtRemark.Size = New System.Drawing.Size(502, 50)
        Me.xTxtRemark.TabIndex = 7
        '
        'FrmTankTaskModify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 400)
        Me.Controls.Add(Me.xTxtRemark)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xBtnCancel)
        Me.Controls.Add(Me.xCmbTaskType)
        Me.Controls.Add(Me.xBtnOK)
        Me.Controls.Add(Me.xGroupBox2)
        Me.Controls.Add(Me.xGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTankTaskModify"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "作业编辑"
        Me.TopMost = True
        Me.xGroupBox1.ResumeLayout(False)
        Me.xGroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents xTankSelect1 As TankSelect
    Friend WithEvents xGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents xCmbTaskType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xTankSelect2 As TankSelect
    Friend WithEvents xBtnOK As System.Windows.Forms.Button
    Friend WithEvents xBtnCancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xTxtRemark As System.Windows.Forms.TextBox
    Friend WithEvents xButtonView1 As System.Windows.Forms.Button
    Friend WithEvents xButtonView2 As System.Windows.Forms.Button
    Friend WithEvents xRemind1 As System.Windows.Forms.Button
    Friend WithEvents xRemind2 As System.Windows.Forms.Button
End Class
