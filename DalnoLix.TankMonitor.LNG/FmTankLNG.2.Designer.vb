Partial Class FmTankLNG
    Inherits DalnoLix.TankMonitor.FmTankConfig

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    Private Sub InitializeComponent()
		Me.SuspendLayout()
		'
		'FmTankLNG
		'
		Me.xCreateGauge.Visible = True
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.ClientSize = New System.Drawing.Size(1008, 632)
		Me.Name = "FmTankLNG"
		Me.ResumeLayout(False)

    End Sub
End Class
