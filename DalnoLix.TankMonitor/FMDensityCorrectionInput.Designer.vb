<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMDensityCorrectionInput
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
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
    Me.Panel4 = New System.Windows.Forms.Panel()
    Me.xCancel = New DevComponents.DotNetBar.ButtonX()
    Me.xOK = New DevComponents.DotNetBar.ButtonX()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.xObsTemperature = New DalnoLix.UCTextBox()
    Me.xManualObsDensity = New DalnoLix.UCTextBox()
    Me.xManualRefDensity = New DalnoLix.UCTextBox()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.xCalcFromRefDensity = New DevComponents.DotNetBar.ButtonX()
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
    Me.TableLayoutPanel1.Size = New System.Drawing.Size(547, 200)
    Me.TableLayoutPanel1.TabIndex = 8
    '
    'Panel4
    '
    Me.Panel4.BackColor = System.Drawing.Color.Transparent
    Me.Panel4.Controls.Add(Me.xCancel)
    Me.Panel4.Controls.Add(Me.xOK)
    Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel4.Location = New System.Drawing.Point(350, 155)
    Me.Panel4.Name = "Panel4"
    Me.Panel4.Size = New System.Drawing.Size(194, 42)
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
    Me.Panel1.Controls.Add(Me.xObsTemperature)
    Me.Panel1.Controls.Add(Me.xManualObsDensity)
    Me.Panel1.Controls.Add(Me.xManualRefDensity)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel1.Location = New System.Drawing.Point(3, 3)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(341, 146)
    Me.Panel1.TabIndex = 0
    '
    'xObsTemperature
    '
    Me.xObsTemperature.BackColor = System.Drawing.Color.Transparent
    Me.xObsTemperature.Dock = System.Windows.Forms.DockStyle.Top
    Me.xObsTemperature.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.xObsTemperature.Location = New System.Drawing.Point(0, 70)
    Me.xObsTemperature.Margin = New System.Windows.Forms.Padding(0)
    Me.xObsTemperature.mBackColor = System.Drawing.Color.Empty
    Me.xObsTemperature.mCaption = "视温度"
    Me.xObsTemperature.mCaptionWidth = 90
    Me.xObsTemperature.mDecimalPlace = CType(0, Integer?)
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
    Me.xObsTemperature.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.temperature
    Me.xObsTemperature.mValue = Nothing
    Me.xObsTemperature.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.xObsTemperature.Name = "xObsTemperature"
    Me.xObsTemperature.Size = New System.Drawing.Size(341, 35)
    Me.xObsTemperature.TabIndex = 11
    '
    'xManualObsDensity
    '
    Me.xManualObsDensity.BackColor = System.Drawing.Color.Transparent
    Me.xManualObsDensity.Dock = System.Windows.Forms.DockStyle.Top
    Me.xManualObsDensity.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.xManualObsDensity.Location = New System.Drawing.Point(0, 35)
    Me.xManualObsDensity.Margin = New System.Windows.Forms.Padding(0)
    Me.xManualObsDensity.mBackColor = System.Drawing.Color.Empty
    Me.xManualObsDensity.mCaption = "真实视密度"
    Me.xManualObsDensity.mCaptionWidth = 90
    Me.xManualObsDensity.mDecimalPlace = CType(1, Integer?)
    Me.xManualObsDensity.mDisableRoundOff = False
    Me.xManualObsDensity.mForeColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.xManualObsDensity.mHalt = False
    Me.xManualObsDensity.mHelpText = "真实视密度"
    Me.xManualObsDensity.mHideAlert = False
    Me.xManualObsDensity.mLoaded = True
    Me.xManualObsDensity.mNoneUnitText = ""
    Me.xManualObsDensity.mReadonly = False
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
    Me.xManualObsDensity.Size = New System.Drawing.Size(341, 35)
    Me.xManualObsDensity.TabIndex = 10
    '
    'xManualRefDensity
    '
    Me.xManualRefDensity.BackColor = System.Drawing.Color.Transparent
    Me.xManualRefDensity.Dock = System.Windows.Forms.DockStyle.Top
    Me.xManualRefDensity.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.xManualRefDensity.Location = New System.Drawing.Point(0, 0)
    Me.xManualRefDensity.Margin = New System.Windows.Forms.Padding(0)
    Me.xManualRefDensity.mBackColor = System.Drawing.SystemColors.Info
    Me.xManualRefDensity.mCaption = "测量视密度"
    Me.xManualRefDensity.mCaptionWidth = 90
    Me.xManualRefDensity.mDecimalPlace = CType(4, Integer?)
    Me.xManualRefDensity.mDisableRoundOff = False
    Me.xManualRefDensity.mForeColor = System.Drawing.SystemColors.InfoText
    Me.xManualRefDensity.mHalt = False
    Me.xManualRefDensity.mHelpText = "测量视密度"
    Me.xManualRefDensity.mHideAlert = False
    Me.xManualRefDensity.mLoaded = True
    Me.xManualRefDensity.mNoneUnitText = ""
    Me.xManualRefDensity.mReadonly = True
    Me.xManualRefDensity.mShowCaption = True
    Me.xManualRefDensity.mShowControlWidth = 100
    Me.xManualRefDensity.mShowUnite = True
    Me.xManualRefDensity.mShowUnitWithValue = False
    Me.xManualRefDensity.mSpaceBeforeValue = 10
    Me.xManualRefDensity.mTextFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.xManualRefDensity.mUDNullValueInfo = "-------"
    Me.xManualRefDensity.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.密度
    Me.xManualRefDensity.mValue = Nothing
    Me.xManualRefDensity.mValueTextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.xManualRefDensity.Name = "xManualRefDensity"
    Me.xManualRefDensity.Size = New System.Drawing.Size(341, 35)
    Me.xManualRefDensity.TabIndex = 8
    '
    'Panel2
    '
    Me.Panel2.BackColor = System.Drawing.Color.Transparent
    Me.Panel2.Controls.Add(Me.xCalcFromRefDensity)
    Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel2.Location = New System.Drawing.Point(350, 3)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(194, 146)
    Me.Panel2.TabIndex = 1
    '
    'xCalcFromRefDensity
    '
    Me.xCalcFromRefDensity.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.xCalcFromRefDensity.Location = New System.Drawing.Point(3, 32)
    Me.xCalcFromRefDensity.Name = "xCalcFromRefDensity"
    Me.xCalcFromRefDensity.Size = New System.Drawing.Size(127, 24)
    Me.xCalcFromRefDensity.TabIndex = 0
    Me.xCalcFromRefDensity.Text = "<<使用标密计算"
    Me.xCalcFromRefDensity.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
    '
    'PanelEx1
    '
    Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
    Me.PanelEx1.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
    Me.PanelEx1.Controls.Add(Me.TableLayoutPanel1)
    Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
    Me.PanelEx1.Name = "PanelEx1"
    Me.PanelEx1.Size = New System.Drawing.Size(547, 200)
    '
    '
    '
    Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
    Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
    Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
    Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
    Me.PanelEx1.Style.GradientAngle = 90
    Me.PanelEx1.TabIndex = 9
    '
    'FMDensityCorrectionInput
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(547, 200)
    Me.Controls.Add(Me.PanelEx1)
    Me.DoubleBuffered = True
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FMDensityCorrectionInput"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "视密度修正系数录入"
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
  Friend WithEvents xManualRefDensity As DalnoLix.UCTextBox
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents xCalcFromRefDensity As DevComponents.DotNetBar.ButtonX
  Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
  Friend WithEvents xObsTemperature As DalnoLix.UCTextBox
End Class
