<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMTopScanParameter
    Inherits DalnoLix.MaxFormBase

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
        Me.xCancel = New DevComponents.DotNetBar.ButtonX()
        Me.xBegin = New DevComponents.DotNetBar.ButtonX()
        Me.xDwellTime = New DalnoLix.UCDoubleInput()
        Me.xInterval = New DalnoLix.UCDoubleInput()
        Me.xEndPoint = New DalnoLix.UCDoubleInput()
        Me.xBeginPoint = New DalnoLix.UCDoubleInput()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.xCancel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xBegin, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 191)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(238, 46)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'xCancel
        '
        Me.xCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.xCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.xCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xCancel.Location = New System.Drawing.Point(122, 3)
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Size = New System.Drawing.Size(113, 40)
        Me.xCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xCancel.TabIndex = 1
        Me.xCancel.Text = "取消"
        '
        'xBegin
        '
        Me.xBegin.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xBegin.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.xBegin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xBegin.Location = New System.Drawing.Point(3, 3)
        Me.xBegin.Name = "xBegin"
        Me.xBegin.Size = New System.Drawing.Size(113, 40)
        Me.xBegin.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xBegin.TabIndex = 0
        Me.xBegin.Text = "开始"
        '
        'xDwellTime
        '
        Me.xDwellTime.Dock = System.Windows.Forms.DockStyle.Top
        Me.xDwellTime.Location = New System.Drawing.Point(3, 132)
        Me.xDwellTime.mCaption = "等待时间"
        Me.xDwellTime.mDecimalPlace = 0
        Me.xDwellTime.mHelpText = "到达某一点在开始测量之前的等待时间，单位为秒"
        Me.xDwellTime.mMaxValue = 100.0R
        Me.xDwellTime.mMinValue = 0.0R
        Me.xDwellTime.mNoneUnitText = "秒"
        Me.xDwellTime.mShowControlLength = 80
        Me.xDwellTime.mSpaceBeforeValue = 4
        Me.xDwellTime.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.timeSpan
        Me.xDwellTime.mDefaultValue = 5.0R
        Me.xDwellTime.Name = "xDwellTime"
        Me.xDwellTime.Size = New System.Drawing.Size(238, 31)
        Me.xDwellTime.TabIndex = 3
        '
        'xInterval
        '
        Me.xInterval.Dock = System.Windows.Forms.DockStyle.Top
        Me.xInterval.Location = New System.Drawing.Point(3, 89)
        Me.xInterval.mCaption = "间隔"
        Me.xInterval.mDecimalPlace = 3
        Me.xInterval.mHelpText = "每个扫描点之间的距离"
        Me.xInterval.mMaxValue = 100.0R
        Me.xInterval.mMinValue = 0.001R
        Me.xInterval.mNoneUnitText = Nothing
        Me.xInterval.mShowControlLength = 120
        Me.xInterval.mSpaceBeforeValue = 33
        Me.xInterval.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.length
        Me.xInterval.mDefaultValue = 0.05R
        Me.xInterval.Name = "xInterval"
        Me.xInterval.Size = New System.Drawing.Size(238, 31)
        Me.xInterval.TabIndex = 2
        '
        'xEndPoint
        '
        Me.xEndPoint.Dock = System.Windows.Forms.DockStyle.Top
        Me.xEndPoint.Location = New System.Drawing.Point(3, 46)
        Me.xEndPoint.mCaption = "结束点"
        Me.xEndPoint.mDecimalPlace = 3
        Me.xEndPoint.mHelpText = "结束点的位置"
        Me.xEndPoint.mMaxValue = 100.0R
        Me.xEndPoint.mMinValue = 0.0R
        Me.xEndPoint.mNoneUnitText = Nothing
        Me.xEndPoint.mShowControlLength = 120
        Me.xEndPoint.mSpaceBeforeValue = 20
        Me.xEndPoint.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.length
        Me.xEndPoint.mDefaultValue = 0.0R
        Me.xEndPoint.Name = "xEndPoint"
        Me.xEndPoint.Size = New System.Drawing.Size(238, 31)
        Me.xEndPoint.TabIndex = 1
        '
        'xBeginPoint
        '
        Me.xBeginPoint.Dock = System.Windows.Forms.DockStyle.Top
        Me.xBeginPoint.Location = New System.Drawing.Point(3, 3)
        Me.xBeginPoint.mCaption = "起始点"
        Me.xBeginPoint.mDecimalPlace = 3
        Me.xBeginPoint.mHelpText = "起始点的位置,设为0表示从当前位置开始"
        Me.xBeginPoint.mMaxValue = 100.0R
        Me.xBeginPoint.mMinValue = 0.0R
        Me.xBeginPoint.mNoneUnitText = Nothing
        Me.xBeginPoint.mShowControlLength = 120
        Me.xBeginPoint.mSpaceBeforeValue = 20
        Me.xBeginPoint.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.length
        Me.xBeginPoint.mDefaultValue = 0.001R
        Me.xBeginPoint.Name = "xBeginPoint"
        Me.xBeginPoint.Size = New System.Drawing.Size(238, 31)
        Me.xBeginPoint.TabIndex = 2
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.xBeginPoint, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.xDwellTime, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.xInterval, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.xEndPoint, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 5)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(244, 240)
        Me.TableLayoutPanel2.TabIndex = 4
        '
        'FMTopScanParameter
        '
        Me.AcceptButton = Me.xBegin
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.xCancel
        Me.ClientSize = New System.Drawing.Size(275, 271)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMTopScanParameter"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "自定义扫描设置"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xEndPoint As DalnoLix.UCDoubleInput
    Friend WithEvents xDwellTime As DalnoLix.UCDoubleInput
    Friend WithEvents xInterval As DalnoLix.UCDoubleInput
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xBegin As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xBeginPoint As DalnoLix.UCDoubleInput
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
End Class
