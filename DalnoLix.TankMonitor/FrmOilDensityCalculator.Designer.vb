<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOilDensityCalculator
    Inherits MaxFormBase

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
        Me.xGroupBoxHand = New System.Windows.Forms.GroupBox()
        Me.xRef2Obs = New System.Windows.Forms.Button()
        Me.xVCF = New System.Windows.Forms.TextBox()
        Me.xRefDensity = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xObsDensity = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.xButtonP20 = New System.Windows.Forms.Button()
        Me.xObsTemperature = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.xGroupBoxHand.SuspendLayout()
        CType(Me.xObsDensity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xObsTemperature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(232, 144)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(165, 37)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Enabled = False
        Me.OK_Button.Location = New System.Drawing.Point(6, 4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(69, 29)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(90, 4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 29)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        'xGroupBoxHand
        '
        Me.xGroupBoxHand.Controls.Add(Me.xRef2Obs)
        Me.xGroupBoxHand.Controls.Add(Me.xVCF)
        Me.xGroupBoxHand.Controls.Add(Me.xRefDensity)
        Me.xGroupBoxHand.Controls.Add(Me.Label2)
        Me.xGroupBoxHand.Controls.Add(Me.Label1)
        Me.xGroupBoxHand.Controls.Add(Me.xObsDensity)
        Me.xGroupBoxHand.Controls.Add(Me.Label18)
        Me.xGroupBoxHand.Controls.Add(Me.Label14)
        Me.xGroupBoxHand.Controls.Add(Me.Label15)
        Me.xGroupBoxHand.Controls.Add(Me.xButtonP20)
        Me.xGroupBoxHand.Controls.Add(Me.xObsTemperature)
        Me.xGroupBoxHand.Controls.Add(Me.Label17)
        Me.xGroupBoxHand.Location = New System.Drawing.Point(5, 4)
        Me.xGroupBoxHand.Name = "xGroupBoxHand"
        Me.xGroupBoxHand.Size = New System.Drawing.Size(397, 132)
        Me.xGroupBoxHand.TabIndex = 25
        Me.xGroupBoxHand.TabStop = False
        '
        'xRef2Obs
        '
        Me.xRef2Obs.Location = New System.Drawing.Point(289, 46)
        Me.xRef2Obs.Name = "xRef2Obs"
        Me.xRef2Obs.Size = New System.Drawing.Size(95, 29)
        Me.xRef2Obs.TabIndex = 30
        Me.xRef2Obs.Text = "计算VCF"
        Me.xRef2Obs.UseVisualStyleBackColor = True
        Me.xRef2Obs.Visible = False
        '
        'xVCF
        '
        Me.xVCF.Location = New System.Drawing.Point(272, 91)
        Me.xVCF.Name = "xVCF"
        Me.xVCF.ReadOnly = True
        Me.xVCF.Size = New System.Drawing.Size(90, 21)
        Me.xVCF.TabIndex = 29
        '
        'xRefDensity
        '
        Me.xRefDensity.Location = New System.Drawing.Point(72, 91)
        Me.xRefDensity.Name = "xRefDensity"
        Me.xRefDensity.ReadOnly = True
        Me.xRefDensity.Size = New System.Drawing.Size(93, 21)
        Me.xRefDensity.TabIndex = 28
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(225, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "V C F"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "标准密度"
        '
        'xObsDensity
        '
        Me.xObsDensity.DecimalPlaces = 1
        Me.xObsDensity.Location = New System.Drawing.Point(72, 13)
        Me.xObsDensity.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.xObsDensity.Name = "xObsDensity"
        Me.xObsDensity.Size = New System.Drawing.Size(93, 21)
        Me.xObsDensity.TabIndex = 17
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(177, 95)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 12)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "㎏/m3"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(13, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "视密度"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(225, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 12)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "视温度"
        '
        'xButtonP20
        '
        Me.xButtonP20.Location = New System.Drawing.Point(121, 46)
        Me.xButtonP20.Name = "xButtonP20"
        Me.xButtonP20.Size = New System.Drawing.Size(107, 29)
        Me.xButtonP20.TabIndex = 21
        Me.xButtonP20.Text = "计算标准密度"
        Me.xButtonP20.UseVisualStyleBackColor = True
        '
        'xObsTemperature
        '
        Me.xObsTemperature.DecimalPlaces = 2
        Me.xObsTemperature.Location = New System.Drawing.Point(272, 13)
        Me.xObsTemperature.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.xObsTemperature.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.xObsTemperature.Name = "xObsTemperature"
        Me.xObsTemperature.Size = New System.Drawing.Size(90, 21)
        Me.xObsTemperature.TabIndex = 19
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(177, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 12)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "㎏/m3"
        '
        'FrmOilDensityCalculator
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(409, 182)
        Me.Controls.Add(Me.xGroupBoxHand)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOilDensityCalculator"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "油品标准密度计算"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.xGroupBoxHand.ResumeLayout(False)
        Me.xGroupBoxHand.PerformLayout()
        CType(Me.xObsDensity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xObsTemperature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents xGroupBoxHand As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xObsDensity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents xButtonP20 As System.Windows.Forms.Button
    Friend WithEvents xObsTemperature As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents xRefDensity As System.Windows.Forms.TextBox
    Friend WithEvents xVCF As System.Windows.Forms.TextBox
    Friend WithEvents xRef2Obs As System.Windows.Forms.Button
End Class
