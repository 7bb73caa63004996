<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMTopInputbox
    Inherits DevComponents.DotNetBar.OfficeForm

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
        Me.xLable = New DevComponents.DotNetBar.LabelX()
        Me.xInput = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.xOK = New DevComponents.DotNetBar.ButtonX()
        Me.xCancel = New DevComponents.DotNetBar.ButtonX()
        Me.SuspendLayout()
        '
        'xLable
        '
        '
        '
        '
        Me.xLable.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLable.Location = New System.Drawing.Point(12, 12)
        Me.xLable.Name = "xLable"
        Me.xLable.Size = New System.Drawing.Size(94, 26)
        Me.xLable.TabIndex = 0
        Me.xLable.Text = "输入信息"
        '
        'xInput
        '
        '
        '
        '
        Me.xInput.Border.Class = "TextBoxBorder"
        Me.xInput.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xInput.Location = New System.Drawing.Point(112, 12)
        Me.xInput.Name = "xInput"
        Me.xInput.Size = New System.Drawing.Size(324, 21)
        Me.xInput.TabIndex = 1
        '
        'xOK
        '
        Me.xOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xOK.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.xOK.Location = New System.Drawing.Point(192, 46)
        Me.xOK.Name = "xOK"
        Me.xOK.Size = New System.Drawing.Size(112, 40)
        Me.xOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xOK.TabIndex = 2
        Me.xOK.Text = "确定"
        '
        'xCancel
        '
        Me.xCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.xCancel.Location = New System.Drawing.Point(322, 46)
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Size = New System.Drawing.Size(112, 40)
        Me.xCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xCancel.TabIndex = 3
        Me.xCancel.Text = "取消"
        '
        'FMTopInputbox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 90)
        Me.Controls.Add(Me.xCancel)
        Me.Controls.Add(Me.xOK)
        Me.Controls.Add(Me.xInput)
        Me.Controls.Add(Me.xLable)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMTopInputbox"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "输入信息"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xLable As DevComponents.DotNetBar.LabelX
    Friend WithEvents xInput As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonX
End Class
