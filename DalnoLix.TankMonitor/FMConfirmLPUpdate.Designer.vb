<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMConfirmLPUpdate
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
        Me.components = New System.ComponentModel.Container()
        Me.xTankName = New DalnoLix.UCTextBox()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xProgressTimer = New DevComponents.DotNetBar.ProgressBarItem()
        Me.xOK = New DevComponents.DotNetBar.ButtonItem()
        Me.xCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.xAutoUpdate = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.xObsDensityCalc = New DalnoLix.UCTextBox()
        Me.xRefDensityCalc = New DalnoLix.UCTextBox()
        Me.xHimsDensityNow = New DalnoLix.UCTextBox()
        Me.xCalcObsDensityDiff = New DalnoLix.UCTextBox()
        Me.xTimerAuto = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xTankName
        '
        Me.xTankName.BackColor = System.Drawing.Color.Transparent
        Me.xTankName.Dock = System.Windows.Forms.DockStyle.Top
        Me.xTankName.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTankName.Location = New System.Drawing.Point(0, 0)
        Me.xTankName.Margin = New System.Windows.Forms.Padding(0)
        Me.xTankName.mBackColor = System.Drawing.SystemColors.Info
        Me.xTankName.mCaption = "罐名"
        Me.xTankName.mCaptionWidth = 150
        Me.xTankName.mDecimalPlace = New Integer?(0)
        Me.xTankName.mDisableRoundOff = False
        Me.xTankName.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xTankName.mHalt = False
        Me.xTankName.mHelpText = Nothing
        Me.xTankName.mHideAlert = False
        Me.xTankName.mLoaded = True
        Me.xTankName.mNoneUnitText = ""
        Me.xTankName.mReadonly = True
        Me.xTankName.mShowCaption = True
        Me.xTankName.mShowControlWidth = 120
        Me.xTankName.mShowUnite = False
        Me.xTankName.mShowUnitWithValue = False
        Me.xTankName.mSpaceBeforeValue = 10
        Me.xTankName.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTankName.mUDNullValueInfo = "-------"
        Me.xTankName.mUnitClass = CType(64, DalnoLix.Contracts.Base.EMUnitClass)
        Me.xTankName.mValue = Nothing
        Me.xTankName.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xTankName.Name = "xTankName"
        Me.xTankName.Size = New System.Drawing.Size(320, 35)
        Me.xTankName.TabIndex = 5
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xProgressTimer, Me.xOK, Me.xCancel})
        Me.Bar1.Location = New System.Drawing.Point(0, 285)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(320, 32)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.Bar1.TabIndex = 9
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xProgressTimer
        '
        Me.xProgressTimer.BackStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xProgressTimer.ChunkGradientAngle = 0.0!
        Me.xProgressTimer.Maximum = 6
        Me.xProgressTimer.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.xProgressTimer.Name = "xProgressTimer"
        Me.xProgressTimer.RecentlyUsed = False
        Me.xProgressTimer.Visible = False
        '
        'xOK
        '
        Me.xOK.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xOK.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xOK.Name = "xOK"
        Me.xOK.Symbol = ChrW(&HF00C)
        Me.xOK.Text = "确认更新"
        '
        'xCancel
        '
        Me.xCancel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xCancel.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Symbol = ChrW(&HF00D)
        Me.xCancel.Text = "取消"
        '
        'xAutoUpdate
        '
        '
        '
        '
        Me.xAutoUpdate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xAutoUpdate.Location = New System.Drawing.Point(12, 242)
        Me.xAutoUpdate.Name = "xAutoUpdate"
        Me.xAutoUpdate.Size = New System.Drawing.Size(286, 18)
        Me.xAutoUpdate.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xAutoUpdate.TabIndex = 11
        Me.xAutoUpdate.Text = "此罐自动确认更新(每次在5秒内可取消)"
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.Color.ForestGreen
        Me.LabelX1.Location = New System.Drawing.Point(12, 178)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(295, 41)
        Me.LabelX1.TabIndex = 10
        Me.LabelX1.Text = "系统分析出通过修改密度参数，可以调整Hims密度值,是否确认更新"
        Me.LabelX1.WordWrap = True
        '
        'xObsDensityCalc
        '
        Me.xObsDensityCalc.BackColor = System.Drawing.Color.Transparent
        Me.xObsDensityCalc.Dock = System.Windows.Forms.DockStyle.Top
        Me.xObsDensityCalc.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xObsDensityCalc.Location = New System.Drawing.Point(0, 35)
        Me.xObsDensityCalc.Margin = New System.Windows.Forms.Padding(0)
        Me.xObsDensityCalc.mBackColor = System.Drawing.SystemColors.Info
        Me.xObsDensityCalc.mCaption = "更新后HIMS密度"
        Me.xObsDensityCalc.mCaptionWidth = 150
        Me.xObsDensityCalc.mDecimalPlace = New Integer?(1)
        Me.xObsDensityCalc.mDisableRoundOff = False
        Me.xObsDensityCalc.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xObsDensityCalc.mHalt = False
        Me.xObsDensityCalc.mHelpText = Nothing
        Me.xObsDensityCalc.mHideAlert = False
        Me.xObsDensityCalc.mLoaded = True
        Me.xObsDensityCalc.mNoneUnitText = ""
        Me.xObsDensityCalc.mReadonly = True
        Me.xObsDensityCalc.mShowCaption = True
        Me.xObsDensityCalc.mShowControlWidth = 120
        Me.xObsDensityCalc.mShowUnite = False
        Me.xObsDensityCalc.mShowUnitWithValue = False
        Me.xObsDensityCalc.mSpaceBeforeValue = 10
        Me.xObsDensityCalc.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xObsDensityCalc.mUDNullValueInfo = "-------"
        Me.xObsDensityCalc.mUnitClass = CType(8, DalnoLix.Contracts.Base.EMUnitClass)
        Me.xObsDensityCalc.mValue = Nothing
        Me.xObsDensityCalc.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xObsDensityCalc.Name = "xObsDensityCalc"
        Me.xObsDensityCalc.Size = New System.Drawing.Size(320, 35)
        Me.xObsDensityCalc.TabIndex = 12
        '
        'xRefDensityCalc
        '
        Me.xRefDensityCalc.BackColor = System.Drawing.Color.Transparent
        Me.xRefDensityCalc.Dock = System.Windows.Forms.DockStyle.Top
        Me.xRefDensityCalc.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xRefDensityCalc.Location = New System.Drawing.Point(0, 70)
        Me.xRefDensityCalc.Margin = New System.Windows.Forms.Padding(0)
        Me.xRefDensityCalc.mBackColor = System.Drawing.SystemColors.Info
        Me.xRefDensityCalc.mCaption = "更新后标准密度"
        Me.xRefDensityCalc.mCaptionWidth = 150
        Me.xRefDensityCalc.mDecimalPlace = New Integer?(1)
        Me.xRefDensityCalc.mDisableRoundOff = False
        Me.xRefDensityCalc.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xRefDensityCalc.mHalt = False
        Me.xRefDensityCalc.mHelpText = "预测标准密度"
        Me.xRefDensityCalc.mHideAlert = False
        Me.xRefDensityCalc.mLoaded = True
        Me.xRefDensityCalc.mNoneUnitText = ""
        Me.xRefDensityCalc.mReadonly = True
        Me.xRefDensityCalc.mShowCaption = True
        Me.xRefDensityCalc.mShowControlWidth = 120
        Me.xRefDensityCalc.mShowUnite = False
        Me.xRefDensityCalc.mShowUnitWithValue = False
        Me.xRefDensityCalc.mSpaceBeforeValue = 10
        Me.xRefDensityCalc.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xRefDensityCalc.mUDNullValueInfo = "-------"
        Me.xRefDensityCalc.mUnitClass = CType(8, DalnoLix.Contracts.Base.EMUnitClass)
        Me.xRefDensityCalc.mValue = Nothing
        Me.xRefDensityCalc.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xRefDensityCalc.Name = "xRefDensityCalc"
        Me.xRefDensityCalc.Size = New System.Drawing.Size(320, 35)
        Me.xRefDensityCalc.TabIndex = 13
        '
        'xHimsDensityNow
        '
        Me.xHimsDensityNow.BackColor = System.Drawing.Color.Transparent
        Me.xHimsDensityNow.Dock = System.Windows.Forms.DockStyle.Top
        Me.xHimsDensityNow.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xHimsDensityNow.Location = New System.Drawing.Point(0, 105)
        Me.xHimsDensityNow.Margin = New System.Windows.Forms.Padding(0)
        Me.xHimsDensityNow.mBackColor = System.Drawing.SystemColors.Info
        Me.xHimsDensityNow.mCaption = "当前HIMS密度值"
        Me.xHimsDensityNow.mCaptionWidth = 150
        Me.xHimsDensityNow.mDecimalPlace = New Integer?(1)
        Me.xHimsDensityNow.mDisableRoundOff = False
        Me.xHimsDensityNow.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xHimsDensityNow.mHalt = False
        Me.xHimsDensityNow.mHelpText = Nothing
        Me.xHimsDensityNow.mHideAlert = True
        Me.xHimsDensityNow.mLoaded = True
        Me.xHimsDensityNow.mNoneUnitText = ""
        Me.xHimsDensityNow.mReadonly = True
        Me.xHimsDensityNow.mShowCaption = True
        Me.xHimsDensityNow.mShowControlWidth = 120
        Me.xHimsDensityNow.mShowUnite = False
        Me.xHimsDensityNow.mShowUnitWithValue = False
        Me.xHimsDensityNow.mSpaceBeforeValue = 10
        Me.xHimsDensityNow.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xHimsDensityNow.mUDNullValueInfo = "-------"
        Me.xHimsDensityNow.mUnitClass = CType(8, DalnoLix.Contracts.Base.EMUnitClass)
        Me.xHimsDensityNow.mValue = Nothing
        Me.xHimsDensityNow.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xHimsDensityNow.Name = "xHimsDensityNow"
        Me.xHimsDensityNow.Size = New System.Drawing.Size(320, 35)
        Me.xHimsDensityNow.TabIndex = 14
        '
        'xCalcObsDensityDiff
        '
        Me.xCalcObsDensityDiff.BackColor = System.Drawing.Color.Transparent
        Me.xCalcObsDensityDiff.Dock = System.Windows.Forms.DockStyle.Top
        Me.xCalcObsDensityDiff.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xCalcObsDensityDiff.Location = New System.Drawing.Point(0, 140)
        Me.xCalcObsDensityDiff.Margin = New System.Windows.Forms.Padding(0)
        Me.xCalcObsDensityDiff.mBackColor = System.Drawing.SystemColors.Info
        Me.xCalcObsDensityDiff.mCaption = "更新前后视密度差值"
        Me.xCalcObsDensityDiff.mCaptionWidth = 150
        Me.xCalcObsDensityDiff.mDecimalPlace = New Integer?(1)
        Me.xCalcObsDensityDiff.mDisableRoundOff = False
        Me.xCalcObsDensityDiff.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xCalcObsDensityDiff.mHalt = False
        Me.xCalcObsDensityDiff.mHelpText = Nothing
        Me.xCalcObsDensityDiff.mHideAlert = False
        Me.xCalcObsDensityDiff.mLoaded = True
        Me.xCalcObsDensityDiff.mNoneUnitText = ""
        Me.xCalcObsDensityDiff.mReadonly = True
        Me.xCalcObsDensityDiff.mShowCaption = True
        Me.xCalcObsDensityDiff.mShowControlWidth = 120
        Me.xCalcObsDensityDiff.mShowUnite = False
        Me.xCalcObsDensityDiff.mShowUnitWithValue = False
        Me.xCalcObsDensityDiff.mSpaceBeforeValue = 10
        Me.xCalcObsDensityDiff.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xCalcObsDensityDiff.mUDNullValueInfo = "-------"
        Me.xCalcObsDensityDiff.mUnitClass = CType(8, DalnoLix.Contracts.Base.EMUnitClass)
        Me.xCalcObsDensityDiff.mValue = Nothing
        Me.xCalcObsDensityDiff.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xCalcObsDensityDiff.Name = "xCalcObsDensityDiff"
        Me.xCalcObsDensityDiff.Size = New System.Drawing.Size(320, 35)
        Me.xCalcObsDensityDiff.TabIndex = 15
        '
        'xTimerAuto
        '
        Me.xTimerAuto.Interval = 1000
        '
        'FMConfirmLPUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 317)
        Me.Controls.Add(Me.xCalcObsDensityDiff)
        Me.Controls.Add(Me.xHimsDensityNow)
        Me.Controls.Add(Me.xRefDensityCalc)
        Me.Controls.Add(Me.xObsDensityCalc)
        Me.Controls.Add(Me.xAutoUpdate)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.xTankName)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMConfirmLPUpdate"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "密度系数自动更新确认"
        Me.TopMost = True
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xTankName As DalnoLix.UCTextBox
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xProgressTimer As DevComponents.DotNetBar.ProgressBarItem
    Friend WithEvents xAutoUpdate As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xObsDensityCalc As DalnoLix.UCTextBox
    Friend WithEvents xRefDensityCalc As DalnoLix.UCTextBox
    Friend WithEvents xHimsDensityNow As DalnoLix.UCTextBox
    Friend WithEvents xCalcObsDensityDiff As DalnoLix.UCTextBox
    Friend WithEvents xTimerAuto As System.Windows.Forms.Timer
End Class
