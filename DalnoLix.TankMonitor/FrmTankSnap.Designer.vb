<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTankSnap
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.xTankName = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.xProductName = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.xTov = New DalnoLix.UCTextBox
        Me.xLevel = New DalnoLix.UCTextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.xVCF = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.xRefDensity = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.xMassInAir = New System.Windows.Forms.TextBox
        Me.xClose = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.xProductTem = New System.Windows.Forms.TextBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.xTGSV = New System.Windows.Forms.TextBox
        Me.xGOV = New DalnoLix.UCTextBox
        Me.xWaterVolume = New DalnoLix.UCTextBox
        Me.xWaterLevel = New DalnoLix.UCTextBox
        Me.xHY = New DalnoLix.UCTextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.xTankName)
        Me.GroupBox1.Location = New System.Drawing.Point(371, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 51)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "罐名"
        '
        'xTankName
        '
        Me.xTankName.Location = New System.Drawing.Point(53, 21)
        Me.xTankName.Name = "xTankName"
        Me.xTankName.ReadOnly = True
        Me.xTankName.Size = New System.Drawing.Size(100, 21)
        Me.xTankName.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.xProductName)
        Me.GroupBox2.Location = New System.Drawing.Point(371, 77)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 51)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "品名"
        '
        'xProductName
        '
        Me.xProductName.Location = New System.Drawing.Point(53, 21)
        Me.xProductName.Name = "xProductName"
        Me.xProductName.ReadOnly = True
        Me.xProductName.Size = New System.Drawing.Size(100, 21)
        Me.xProductName.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.xWaterLevel)
        Me.GroupBox3.Controls.Add(Me.xLevel)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(334, 91)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "液位和水位"
        '
        'xTov
        '
        Me.xTov.BackColor = System.Drawing.Color.Transparent
        Me.xTov.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTov.Location = New System.Drawing.Point(20, 29)
        Me.xTov.Margin = New System.Windows.Forms.Padding(0)
        Me.xTov.mBackColor = System.Drawing.SystemColors.Window
        Me.xTov.mCaption = "总体积(TOV)"
        Me.xTov.mCaptionWidth = 130
        Me.xTov.mDecimalPlace = Nothing
        Me.xTov.mDisableRoundOff = False
        Me.xTov.mForeAlarmColor = System.Drawing.Color.Yellow
        Me.xTov.mForeColor = System.Drawing.Color.Black
        Me.xTov.mForeFailColor = System.Drawing.Color.Red
        Me.xTov.mHalt = False
        Me.xTov.mHelpText = Nothing
        Me.xTov.mHideAlert = False
        Me.xTov.mLoaded = True
        Me.xTov.mNoneUnitText = ""
        Me.xTov.mReadonly = True
        Me.xTov.mShowCaption = True
        Me.xTov.mShowControlWidth = 110
        Me.xTov.mShowUnite = True
        Me.xTov.mShowUnitWithValue = False
        Me.xTov.mSpaceBeforeValue = 0
        Me.xTov.mTextFont = Nothing
        Me.xTov.mUDNullValueInfo = ""
        Me.xTov.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.uc_Volume
        Me.xTov.mValue = Nothing
        Me.xTov.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xTov.Name = "xTov"
        Me.xTov.Size = New System.Drawing.Size(299, 32)
        Me.xTov.TabIndex = 17
        '
        'xLevel
        '
        Me.xLevel.BackColor = System.Drawing.Color.Transparent
        Me.xLevel.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLevel.Location = New System.Drawing.Point(20, 19)
        Me.xLevel.Margin = New System.Windows.Forms.Padding(0)
        Me.xLevel.mBackColor = System.Drawing.SystemColors.Window
        Me.xLevel.mCaption = "液位"
        Me.xLevel.mCaptionWidth = 110
        Me.xLevel.mDecimalPlace = Nothing
        Me.xLevel.mDisableRoundOff = False
        Me.xLevel.mForeAlarmColor = System.Drawing.Color.Yellow
        Me.xLevel.mForeColor = System.Drawing.Color.Black
        Me.xLevel.mForeFailColor = System.Drawing.Color.Red
        Me.xLevel.mHalt = False
        Me.xLevel.mHelpText = Nothing
        Me.xLevel.mHideAlert = False
        Me.xLevel.mLoaded = True
        Me.xLevel.mNoneUnitText = ""
        Me.xLevel.mReadonly = True
        Me.xLevel.mShowCaption = True
        Me.xLevel.mShowControlWidth = 100
        Me.xLevel.mShowUnite = True
        Me.xLevel.mShowUnitWithValue = False
        Me.xLevel.mSpaceBeforeValue = 0
        Me.xLevel.mTextFont = Nothing
        Me.xLevel.mUDNullValueInfo = ""
        Me.xLevel.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.uc_Level_meter
        Me.xLevel.mValue = Nothing
        Me.xLevel.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xLevel.Name = "xLevel"
        Me.xLevel.Size = New System.Drawing.Size(296, 32)
        Me.xLevel.TabIndex = 16
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.xWaterVolume)
        Me.GroupBox4.Controls.Add(Me.xGOV)
        Me.GroupBox4.Controls.Add(Me.xTov)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 110)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(334, 138)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "体积"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.xVCF)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.xRefDensity)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 262)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(334, 51)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "标准密度和 VCF"
        '
        'xVCF
        '
        Me.xVCF.Location = New System.Drawing.Point(199, 21)
        Me.xVCF.Name = "xVCF"
        Me.xVCF.ReadOnly = True
        Me.xVCF.Size = New System.Drawing.Size(100, 21)
        Me.xVCF.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(133, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "kg/m3"
        '
        'xRefDensity
        '
        Me.xRefDensity.Location = New System.Drawing.Point(26, 21)
        Me.xRefDensity.Name = "xRefDensity"
        Me.xRefDensity.ReadOnly = True
        Me.xRefDensity.Size = New System.Drawing.Size(100, 21)
        Me.xRefDensity.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.xHY)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 324)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(334, 66)
        Me.GroupBox6.TabIndex = 11
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "体积修正"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label12)
        Me.GroupBox7.Controls.Add(Me.xMassInAir)
        Me.GroupBox7.Location = New System.Drawing.Point(371, 272)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(200, 51)
        Me.GroupBox7.TabIndex = 12
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "质量"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(166, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 12)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "吨"
        '
        'xMassInAir
        '
        Me.xMassInAir.Location = New System.Drawing.Point(53, 20)
        Me.xMassInAir.Name = "xMassInAir"
        Me.xMassInAir.ReadOnly = True
        Me.xMassInAir.Size = New System.Drawing.Size(100, 21)
        Me.xMassInAir.TabIndex = 0
        '
        'xClose
        '
        Me.xClose.Location = New System.Drawing.Point(462, 352)
        Me.xClose.Name = "xClose"
        Me.xClose.Size = New System.Drawing.Size(85, 32)
        Me.xClose.TabIndex = 13
        Me.xClose.Text = "关闭"
        Me.xClose.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label13)
        Me.GroupBox8.Controls.Add(Me.xProductTem)
        Me.GroupBox8.Location = New System.Drawing.Point(371, 142)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(200, 51)
        Me.GroupBox8.TabIndex = 14
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "产品温度"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(159, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 12)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "℃"
        '
        'xProductTem
        '
        Me.xProductTem.Location = New System.Drawing.Point(53, 21)
        Me.xProductTem.Name = "xProductTem"
        Me.xProductTem.ReadOnly = True
        Me.xProductTem.Size = New System.Drawing.Size(100, 21)
        Me.xProductTem.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.xTGSV)
        Me.GroupBox9.Location = New System.Drawing.Point(371, 207)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(200, 51)
        Me.GroupBox9.TabIndex = 15
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "产品总净体积"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(166, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 12)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "m3"
        '
        'xTGSV
        '
        Me.xTGSV.Location = New System.Drawing.Point(53, 20)
        Me.xTGSV.Name = "xTGSV"
        Me.xTGSV.ReadOnly = True
        Me.xTGSV.Size = New System.Drawing.Size(100, 21)
        Me.xTGSV.TabIndex = 0
        '
        'xGOV
        '
        Me.xGOV.BackColor = System.Drawing.Color.Transparent
        Me.xGOV.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xGOV.Location = New System.Drawing.Point(20, 66)
        Me.xGOV.Margin = New System.Windows.Forms.Padding(0)
        Me.xGOV.mBackColor = System.Drawing.SystemColors.Window
        Me.xGOV.mCaption = "产品体积(GOV)"
        Me.xGOV.mCaptionWidth = 130
        Me.xGOV.mDecimalPlace = Nothing
        Me.xGOV.mDisableRoundOff = False
        Me.xGOV.mForeAlarmColor = System.Drawing.Color.Yellow
        Me.xGOV.mForeColor = System.Drawing.Color.Black
        Me.xGOV.mForeFailColor = System.Drawing.Color.Red
        Me.xGOV.mHalt = False
        Me.xGOV.mHelpText = Nothing
        Me.xGOV.mHideAlert = False
        Me.xGOV.mLoaded = True
        Me.xGOV.mNoneUnitText = ""
        Me.xGOV.mReadonly = True
        Me.xGOV.mShowCaption = True
        Me.xGOV.mShowControlWidth = 110
        Me.xGOV.mShowUnite = True
        Me.xGOV.mShowUnitWithValue = False
        Me.xGOV.mSpaceBeforeValue = 0
        Me.xGOV.mTextFont = Nothing
        Me.xGOV.mUDNullValueInfo = ""
        Me.xGOV.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.uc_Volume
        Me.xGOV.mValue = Nothing
        Me.xGOV.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xGOV.Name = "xGOV"
        Me.xGOV.Size = New System.Drawing.Size(299, 32)
        Me.xGOV.TabIndex = 18
        '
        'xWaterVolume
        '
        Me.xWaterVolume.BackColor = System.Drawing.Color.Transparent
        Me.xWaterVolume.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xWaterVolume.Location = New System.Drawing.Point(20, 98)
        Me.xWaterVolume.Margin = New System.Windows.Forms.Padding(0)
        Me.xWaterVolume.mBackColor = System.Drawing.SystemColors.Window
        Me.xWaterVolume.mCaption = "水体积"
        Me.xWaterVolume.mCaptionWidth = 130
        Me.xWaterVolume.mDecimalPlace = Nothing
        Me.xWaterVolume.mDisableRoundOff = False
        Me.xWaterVolume.mForeAlarmColor = System.Drawing.Color.Yellow
        Me.xWaterVolume.mForeColor = System.Drawing.Color.Black
        Me.xWaterVolume.mForeFailColor = System.Drawing.Color.Red
        Me.xWaterVolume.mHalt = False
        Me.xWaterVolume.mHelpText = Nothing
        Me.xWaterVolume.mHideAlert = False
        Me.xWaterVolume.mLoaded = True
        Me.xWaterVolume.mNoneUnitText = ""
        Me.xWaterVolume.mReadonly = True
        Me.xWaterVolume.mShowCaption = True
        Me.xWaterVolume.mShowControlWidth = 110
        Me.xWaterVolume.mShowUnite = True
        Me.xWaterVolume.mShowUnitWithValue = False
        Me.xWaterVolume.mSpaceBeforeValue = 0
        Me.xWaterVolume.mTextFont = Nothing
        Me.xWaterVolume.mUDNullValueInfo = ""
        Me.xWaterVolume.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.uc_Volume
        Me.xWaterVolume.mValue = Nothing
        Me.xWaterVolume.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xWaterVolume.Name = "xWaterVolume"
        Me.xWaterVolume.Size = New System.Drawing.Size(299, 32)
        Me.xWaterVolume.TabIndex = 19
        '
        'xWaterLevel
        '
        Me.xWaterLevel.BackColor = System.Drawing.Color.Transparent
        Me.xWaterLevel.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xWaterLevel.Location = New System.Drawing.Point(20, 53)
        Me.xWaterLevel.Margin = New System.Windows.Forms.Padding(0)
        Me.xWaterLevel.mBackColor = System.Drawing.SystemColors.Window
        Me.xWaterLevel.mCaption = "水位"
        Me.xWaterLevel.mCaptionWidth = 110
        Me.xWaterLevel.mDecimalPlace = Nothing
        Me.xWaterLevel.mDisableRoundOff = False
        Me.xWaterLevel.mForeAlarmColor = System.Drawing.Color.Yellow
        Me.xWaterLevel.mForeColor = System.Drawing.Color.Black
        Me.xWaterLevel.mForeFailColor = System.Drawing.Color.Red
        Me.xWaterLevel.mHalt = False
        Me.xWaterLevel.mHelpText = Nothing
        Me.xWaterLevel.mHideAlert = False
        Me.xWaterLevel.mLoaded = True
        Me.xWaterLevel.mNoneUnitText = ""
        Me.xWaterLevel.mReadonly = True
        Me.xWaterLevel.mShowCaption = True
        Me.xWaterLevel.mShowControlWidth = 100
        Me.xWaterLevel.mShowUnite = True
        Me.xWaterLevel.mShowUnitWithValue = False
        Me.xWaterLevel.mSpaceBeforeValue = 0
        Me.xWaterLevel.mTextFont = Nothing
        Me.xWaterLevel.mUDNullValueInfo = ""
        Me.xWaterLevel.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.uc_Level_meter
        Me.xWaterLevel.mValue = Nothing
        Me.xWaterLevel.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xWaterLevel.Name = "xWaterLevel"
        Me.xWaterLevel.Size = New System.Drawing.Size(296, 32)
        Me.xWaterLevel.TabIndex = 17
        '
        'xHY
        '
        Me.xHY.BackColor = System.Drawing.Color.Transparent
        Me.xHY.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xHY.Location = New System.Drawing.Point(20, 28)
        Me.xHY.Margin = New System.Windows.Forms.Padding(0)
        Me.xHY.mBackColor = System.Drawing.SystemColors.Window
        Me.xHY.mCaption = "静压修正体积"
        Me.xHY.mCaptionWidth = 130
        Me.xHY.mDecimalPlace = Nothing
        Me.xHY.mDisableRoundOff = False
        Me.xHY.mForeAlarmColor = System.Drawing.Color.Yellow
        Me.xHY.mForeColor = System.Drawing.Color.Black
        Me.xHY.mForeFailColor = System.Drawing.Color.Red
        Me.xHY.mHalt = False
        Me.xHY.mHelpText = Nothing
        Me.xHY.mHideAlert = False
        Me.xHY.mLoaded = True
        Me.xHY.mNoneUnitText = ""
        Me.xHY.mReadonly = True
        Me.xHY.mShowCaption = True
        Me.xHY.mShowControlWidth = 110
        Me.xHY.mShowUnite = True
        Me.xHY.mShowUnitWithValue = False
        Me.xHY.mSpaceBeforeValue = 0
        Me.xHY.mTextFont = Nothing
        Me.xHY.mUDNullValueInfo = ""
        Me.xHY.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.uc_Volume
        Me.xHY.mValue = Nothing
        Me.xHY.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xHY.Name = "xHY"
        Me.xHY.Size = New System.Drawing.Size(299, 32)
        Me.xHY.TabIndex = 20
        '
        'FrmTankSnap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(613, 407)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.xClose)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTankSnap"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "罐的静态数据"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents xTankName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents xProductName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents xVCF As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents xRefDensity As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents xMassInAir As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents xClose As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents xProductTem As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents xTGSV As System.Windows.Forms.TextBox
    Friend WithEvents xLevel As DalnoLix.UCTextBox
    Friend WithEvents xTov As DalnoLix.UCTextBox
    Friend WithEvents xGOV As DalnoLix.UCTextBox
    Friend WithEvents xWaterLevel As DalnoLix.UCTextBox
    Friend WithEvents xWaterVolume As DalnoLix.UCTextBox
    Friend WithEvents xHY As DalnoLix.UCTextBox
End Class
