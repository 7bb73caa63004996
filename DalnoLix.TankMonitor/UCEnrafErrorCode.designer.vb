<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCEnrafErrorCode
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.xClear = New System.Windows.Forms.Button()
        Me.xGet = New System.Windows.Forms.Button()
        Me.xSave = New System.Windows.Forms.Button()
        Me.xSaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.xError = New System.Windows.Forms.TextBox()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'xClear
        '
        Me.xClear.Location = New System.Drawing.Point(18, 82)
        Me.xClear.Name = "xClear"
        Me.xClear.Size = New System.Drawing.Size(135, 23)
        Me.xClear.TabIndex = 5
        Me.xClear.Text = "清除"
        Me.xClear.UseVisualStyleBackColor = True
        '
        'xGet
        '
        Me.xGet.Location = New System.Drawing.Point(18, 18)
        Me.xGet.Name = "xGet"
        Me.xGet.Size = New System.Drawing.Size(135, 23)
        Me.xGet.TabIndex = 4
        Me.xGet.Text = "读取错误码"
        Me.xGet.UseVisualStyleBackColor = True
        '
        'xSave
        '
        Me.xSave.Location = New System.Drawing.Point(18, 50)
        Me.xSave.Name = "xSave"
        Me.xSave.Size = New System.Drawing.Size(135, 23)
        Me.xSave.TabIndex = 6
        Me.xSave.Text = "保存错误码"
        Me.xSave.UseVisualStyleBackColor = True
        '
        'xSaveFileDialog
        '
        Me.xSaveFileDialog.DefaultExt = "txt"
        Me.xSaveFileDialog.FileName = "Error Code Report.txt"
        Me.xSaveFileDialog.Filter = "TXT文件(*.TXT)|*.TXT|所有格式|*.*"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.PanelEx1.Controls.Add(Me.xGet)
        Me.PanelEx1.Controls.Add(Me.xSave)
        Me.PanelEx1.Controls.Add(Me.xClear)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelEx1.Location = New System.Drawing.Point(415, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(175, 326)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 7
        '
        'xError
        '
        Me.xError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xError.Location = New System.Drawing.Point(0, 0)
        Me.xError.Multiline = True
        Me.xError.Name = "xError"
        Me.xError.ReadOnly = True
        Me.xError.Size = New System.Drawing.Size(415, 326)
        Me.xError.TabIndex = 8
        '
        'UCEnrafErrorCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xError)
        Me.Controls.Add(Me.PanelEx1)
        Me.Name = "UCEnrafErrorCode"
        Me.Size = New System.Drawing.Size(590, 326)
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xClear As System.Windows.Forms.Button
    Friend WithEvents xGet As System.Windows.Forms.Button
    Friend WithEvents xSave As System.Windows.Forms.Button
    Friend WithEvents xSaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xError As System.Windows.Forms.TextBox

End Class
