<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmSplash
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents xInfo As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSplash))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.xInfo = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'xInfo
		'
		resources.ApplyResources(Me.xInfo, "xInfo")
		Me.xInfo.BackColor = System.Drawing.Color.Transparent
		Me.xInfo.ForeColor = System.Drawing.Color.White
		Me.xInfo.Name = "xInfo"
		Me.ToolTip1.SetToolTip(Me.xInfo, resources.GetString("xInfo.ToolTip"))
		'
		'FrmSplash
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.BackgroundImage = My.Resources.rSplashMAX
		Me.ControlBox = False
		Me.Controls.Add(Me.xInfo)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.DoubleBuffered = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmSplash"
		Me.ShowInTaskbar = False
		Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
