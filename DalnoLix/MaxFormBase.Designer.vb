Partial Class MaxFormBase
    Inherits DevComponents.DotNetBar.Office2007Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'MaxFormBase
        '
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Name = "MaxFormBase"
        Me.ResumeLayout(False)

    End Sub

End Class
