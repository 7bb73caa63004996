Partial Class FmTankLNG
    Inherits FmTankConfig

    Private components As System.ComponentModel.IContainer
    Friend xCommandCreateGauge As DevComponents.DotNetBar.Command

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmTankLNG))
        SuspendLayout()
        '
        'xCreateGauge
        '
        resources.ApplyResources(xCreateGauge, "xCreateGauge")
        xCreateGauge.Visible = True
        '
        'FmTankLNG
        '
        resources.ApplyResources(Me, "$this")
        Name = "FmTankLNG"
        ResumeLayout(False)

    End Sub

End Class
