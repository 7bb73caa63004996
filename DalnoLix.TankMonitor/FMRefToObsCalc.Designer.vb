<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMRefToObsCalc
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
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.xCancel = New DevComponents.DotNetBar.ButtonX()
        Me.xOK = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.xManualObsDensity = New DalnoLix.UCTextBox()
        Me.xObsTemperature = New DalnoLix.UCTextBox()
        Me.xManualRefDensity = New DalnoLix.UCTextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.xCalcObs = New DevComponents.DotNetBar.ButtonX()
        Me.xReadObsTem = New DevComponents.DotNetBar.ButtonX()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.46555!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.53445!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 76.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(531, 192)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.xCancel)
        Me.Panel4.Controls.Add(Me.xOK)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(340, 148)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(188, 41)
        Me.Panel4.TabIndex = 3
        '
        'xCancel
        '
        Me.xCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xCancel.Location = New System.Drawing.Point(88, 2)
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Size = New System.Drawing.Size(76, 26)
        Me.xCancel.TabIndex = 2
        Me.xCancel.Text = "取消"
        '
        'xOK
        '
        Me.xOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xOK.Enabled = False
        Me.xOK.Location = New System.Drawing.Point(6, 2)
        Me.xOK.Name = "xOK"
        Me.xOK.Size = New System.Drawing.Size(76, 26)
        Me.xOK.TabIndex = 1
        Me.xOK.Text = "确定"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.xManualObsDensity)
        Me.Panel1.Controls.Add(Me.xObsTemperature)
        Me.Panel1.Controls.Add(Me.xManualRefDensity)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(331, 139)
        Me.Panel1.TabIndex = 0
        '
        'xManualObsDensity
        '
        Me.xManualObsDensity.BackColor = System.Drawing.Color.Transparent
        Me.xManualObsDensity.Dock = System.Windows.Forms.DockStyle.Top
        Me.xManualObsDensity.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xManualObsDensity.Location = New System.Drawing.Point(0, 70)
        Me.xManualObsDensity.Margin = New System.Windows.Forms.Padding(0)
        Me.xManualObsDensity.mBackColor = System.Drawing.SystemColors.Info
        Me.xManualObsDensity.mCaption = "视密度"
        Me.xManualObsDensity.mCaptionWidth = 90
        Me.xManualObsDensity.mDecimalPlace = 1
        Me.xManualObsDensity.mDisableRoundOff = False
        Me.xManualObsDensity.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xManualObsDensity.mHalt = False
        Me.xManualObsDensity.mHelpText = Nothing
        Me.xManualObsDensity.mHideAlert = False
        Me.xManualObsDensity.mLoaded = True
        Me.xManualObsDensity.mNoneUnitText = ""
        Me.xManualObsDensity.mReadonly = True
        Me.xManualObsDensity.mShowCaption = True
        Me.xManualObsDensity.mShowControlWidth = 100
        Me.xManualObsDensity.mShowUnite = True
        Me.xManualObsDensity.mShowUnitWithValue = False
        Me.xManualObsDensity.mSpaceBeforeValue = 10
        Me.xManualObsDensity.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xManualObsDensity.mUDNullValueInfo = "-------"
        Me.xManualObsDensity.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.密度
        Me.xManualObsDensity.mValue = Nothing
        Me.xManualObsDensity.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xManualObsDensity.Name = "xManualObsDensity"
        Me.xManualObsDensity.Size = New System.Drawing.Size(331, 35)
        Me.xManualObsDensity.TabIndex = 10
        '
        'xObsTemperature
        '
        Me.xObsTemperature.BackColor = System.Drawing.Color.Transparent
        Me.xObsTemperature.Dock = System.Windows.Forms.DockStyle.Top
        Me.xObsTemperature.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xObsTemperature.Location = New System.Drawing.Point(0, 35)
        Me.xObsTemperature.Margin = New System.Windows.Forms.Padding(0)
        Me.xObsTemperature.mBackColor = System.Drawing.Color.Empty
        Me.xObsTemperature.mCaption = "视温度"
        Me.xObsTemperature.mCaptionWidth = 90
        Me.xObsTemperature.mDecimalPlace = 2
        Me.xObsTemperature.mDisableRoundOff = False
        Me.xObsTemperature.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xObsTemperature.mHalt = False
        Me.xObsTemperature.mHelpText = Nothing
        Me.xObsTemperature.mHideAlert = False
        Me.xObsTemperature.mLoaded = True
        Me.xObsTemperature.mNoneUnitText = ""
        Me.xObsTemperature.mReadonly = False
        Me.xObsTemperature.mShowCaption = True
        Me.xObsTemperature.mShowControlWidth = 100
        Me.xObsTemperature.mShowUnite = True
        Me.xObsTemperature.mShowUnitWithValue = False
        Me.xObsTemperature.mSpaceBeforeValue = 10
        Me.xObsTemperature.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xObsTemperature.mUDNullValueInfo = "-------"
        Me.xObsTemperature.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.温度
        Me.xObsTemperature.mValue = Nothing
        Me.xObsTemperature.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xObsTemperature.Name = "xObsTemperature"
        Me.xObsTemperature.Size = New System.Drawing.Size(331, 35)
        Me.xObsTemperature.TabIndex = 9
        '
        'xManualRefDensity
        '
        Me.xManualRefDensity.BackColor = System.Drawing.Color.Transparent
        Me.xManualRefDensity.Dock = System.Windows.Forms.DockStyle.Top
        Me.xManualRefDensity.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xManualRefDensity.Location = New System.Drawing.Point(0, 0)
        Me.xManualRefDensity.Margin = New System.Windows.Forms.Padding(0)
        Me.xManualRefDensity.mBackColor = System.Drawing.SystemColors.HighlightText
        Me.xManualRefDensity.mCaption = "标准密度"
        Me.xManualRefDensity.mCaptionWidth = 90
        Me.xManualRefDensity.mDecimalPlace = 4
        Me.xManualRefDensity.mDisableRoundOff = False
        Me.xManualRefDensity.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xManualRefDensity.mHalt = False
        Me.xManualRefDensity.mHelpText = "标准密度"
        Me.xManualRefDensity.mHideAlert = False
        Me.xManualRefDensity.mLoaded = True
        Me.xManualRefDensity.mNoneUnitText = ""
        Me.xManualRefDensity.mReadonly = False
        Me.xManualRefDensity.mShowCaption = True
        Me.xManualRefDensity.mShowControlWidth = 100
        Me.xManualRefDensity.mShowUnite = True
        Me.xManualRefDensity.mShowUnitWithValue = False
        Me.xManualRefDensity.mSpaceBeforeValue = 10
        Me.xManualRefDensity.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xManualRefDensity.mUDNullValueInfo = "输入标准密度"
        Me.xManualRefDensity.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.密度
        Me.xManualRefDensity.mValue = Nothing
        Me.xManualRefDensity.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.xManualRefDensity.Name = "xManualRefDensity"
        Me.xManualRefDensity.Size = New System.Drawing.Size(331, 35)
        Me.xManualRefDensity.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.xCalcObs)
        Me.Panel2.Controls.Add(Me.xReadObsTem)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(340, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(188, 139)
        Me.Panel2.TabIndex = 1
        '
        'xCalcObs
        '
        Me.xCalcObs.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xCalcObs.Location = New System.Drawing.Point(3, 68)
        Me.xCalcObs.Name = "xCalcObs"
        Me.xCalcObs.Size = New System.Drawing.Size(127, 24)
        Me.xCalcObs.TabIndex = 1
        Me.xCalcObs.Text = "<<计算视密度"
        Me.xCalcObs.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'xReadObsTem
        '
        Me.xReadObsTem.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xReadObsTem.Location = New System.Drawing.Point(3, 32)
        Me.xReadObsTem.Name = "xReadObsTem"
        Me.xReadObsTem.Size = New System.Drawing.Size(127, 24)
        Me.xReadObsTem.TabIndex = 0
        Me.xReadObsTem.Text = "<<使用当前视温度"
        Me.xReadObsTem.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelEx1.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(531, 192)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 9
        '
        'FMRefToObsCalc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(531, 192)
        Me.Controls.Add(Me.PanelEx1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMRefToObsCalc"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "标准密度换算视密度"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents xManualObsDensity As DalnoLix.UCTextBox
    Friend WithEvents xObsTemperature As DalnoLix.UCTextBox
    Friend WithEvents xManualRefDensity As DalnoLix.UCTextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents xReadObsTem As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xCalcObs As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
End Class
