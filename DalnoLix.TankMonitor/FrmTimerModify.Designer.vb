<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTimerModify
    Inherits DalnoLix.MaxFormBase

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xCmbTimerType = New System.Windows.Forms.ComboBox()
        Me.xBtnOK = New System.Windows.Forms.Button()
        Me.xBtnCancel = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.xTxtRemark = New System.Windows.Forms.TextBox()
        Me.xStatus = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.xCaptain = New System.Windows.Forms.TextBox()
        Me.xConfigExport = New System.Windows.Forms.Button()
        Me.xGroup1 = New System.Windows.Forms.GroupBox()
        Me.xGaugeSelect = New DalnoLix.TankMonitor.GaugeSelect()
        Me.xHandCommand = New DalnoLix.TankMonitor.UCHandCommandInput()
        Me.xTimerConfig = New DalnoLix.UCTimerConfig()
        Me.xGroup1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "任务"
        '
        'xCmbTimerType
        '
        Me.xCmbTimerType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCmbTimerType.FormattingEnabled = True
        Me.xCmbTimerType.Location = New System.Drawing.Point(60, 12)
        Me.xCmbTimerType.Name = "xCmbTimerType"
        Me.xCmbTimerType.Size = New System.Drawing.Size(168, 20)
        Me.xCmbTimerType.TabIndex = 2
        '
        'xBtnOK
        '
        Me.xBtnOK.Location = New System.Drawing.Point(167, 375)
        Me.xBtnOK.Name = "xBtnOK"
        Me.xBtnOK.Size = New System.Drawing.Size(86, 37)
        Me.xBtnOK.TabIndex = 16
        Me.xBtnOK.Text = "确定"
        Me.xBtnOK.UseVisualStyleBackColor = True
        '
        'xBtnCancel
        '
        Me.xBtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.xBtnCancel.Location = New System.Drawing.Point(264, 375)
        Me.xBtnCancel.Name = "xBtnCancel"
        Me.xBtnCancel.Size = New System.Drawing.Size(85, 37)
        Me.xBtnCancel.TabIndex = 17
        Me.xBtnCancel.Text = "取消"
        Me.xBtnCancel.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 297)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "备注"
        '
        'xTxtRemark
        '
        Me.xTxtRemark.Location = New System.Drawing.Point(12, 313)
        Me.xTxtRemark.Multiline = True
        Me.xTxtRemark.Name = "xTxtRemark"
        Me.xTxtRemark.Size = New System.Drawing.Size(474, 51)
        Me.xTxtRemark.TabIndex = 19
        '
        'xStatus
        '
        Me.xStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xStatus.FormattingEnabled = True
        Me.xStatus.Location = New System.Drawing.Point(330, 12)
        Me.xStatus.Name = "xStatus"
        Me.xStatus.Size = New System.Drawing.Size(113, 20)
        Me.xStatus.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(282, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "状态"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 143)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "说明"
        '
        'xCaptain
        '
        Me.xCaptain.Location = New System.Drawing.Point(60, 139)
        Me.xCaptain.Name = "xCaptain"
        Me.xCaptain.Size = New System.Drawing.Size(402, 21)
        Me.xCaptain.TabIndex = 25
        '
        'xConfigExport
        '
        Me.xConfigExport.Location = New System.Drawing.Point(360, 375)
        Me.xConfigExport.Name = "xConfigExport"
        Me.xConfigExport.Size = New System.Drawing.Size(133, 37)
        Me.xConfigExport.TabIndex = 30
        Me.xConfigExport.Text = "配置报表输出选项"
        Me.xConfigExport.UseVisualStyleBackColor = True
        Me.xConfigExport.Visible = False
        '
        'xGroup1
        '
        Me.xGroup1.Controls.Add(Me.xGaugeSelect)
        Me.xGroup1.Controls.Add(Me.xHandCommand)
        Me.xGroup1.Location = New System.Drawing.Point(9, 40)
        Me.xGroup1.Name = "xGroup1"
        Me.xGroup1.Size = New System.Drawing.Size(485, 92)
        Me.xGroup1.TabIndex = 31
        Me.xGroup1.TabStop = False
        '
        'xGaugeSelect
        '
        Me.xGaugeSelect.Location = New System.Drawing.Point(10, 19)
        Me.xGaugeSelect.mGaugeAddress = 0
        Me.xGaugeSelect.mLoaded = False
        Me.xGaugeSelect.mTankGroupGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xGaugeSelect.mTankName = ""
        Me.xGaugeSelect.Name = "xGaugeSelect"
        Me.xGaugeSelect.Size = New System.Drawing.Size(443, 29)
        Me.xGaugeSelect.TabIndex = 29
        '
        'xHandCommand
        '
        Me.xHandCommand.Location = New System.Drawing.Point(9, 55)
        Me.xHandCommand.mInputCommand = ""
        Me.xHandCommand.mLoaded = False
        Me.xHandCommand.Name = "xHandCommand"
        Me.xHandCommand.Size = New System.Drawing.Size(468, 26)
        Me.xHandCommand.TabIndex = 32
        '
        'xTimerConfig
        '
        Me.xTimerConfig.Location = New System.Drawing.Point(12, 170)
        Me.xTimerConfig.mLoaded = True
        Me.xTimerConfig.mTimerInfo = Nothing
        Me.xTimerConfig.Name = "xTimerConfig"
        Me.xTimerConfig.Size = New System.Drawing.Size(482, 119)
        Me.xTimerConfig.TabIndex = 33
        '
        'FrmTimerModify
        '
        Me.AcceptButton = Me.xBtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.xBtnCancel
        Me.ClientSize = New System.Drawing.Size(498, 417)
        Me.Controls.Add(Me.xTimerConfig)
        Me.Controls.Add(Me.xGroup1)
        Me.Controls.Add(Me.xConfigExport)
        Me.Controls.Add(Me.xCaptain)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.xStatus)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.xTxtRemark)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.xBtnCancel)
        Me.Controls.Add(Me.xBtnOK)
        Me.Controls.Add(Me.xCmbTimerType)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTimerModify"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "罐定时任务设置"
        Me.xGroup1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xCmbTimerType As System.Windows.Forms.ComboBox
    Friend WithEvents xBtnOK As System.Windows.Forms.Button
    Friend WithEvents xBtnCancel As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents xTxtRemark As System.Windows.Forms.TextBox
    Friend WithEvents xStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents xCaptain As System.Windows.Forms.TextBox
    Friend WithEvents xGaugeSelect As GaugeSelect
    Friend WithEvents xConfigExport As System.Windows.Forms.Button
    Friend WithEvents xGroup1 As System.Windows.Forms.GroupBox
    Friend WithEvents xHandCommand As UCHandCommandInput

    Friend WithEvents xTimerConfig As UCTimerConfig
End Class
