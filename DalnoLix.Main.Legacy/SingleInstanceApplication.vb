' Runs the application as a single instance with FMMain as its main form. A second launch is
' folded into the running one, which brings its main window forward, and the application ends once
' that form closes.
Imports Microsoft.VisualBasic.ApplicationServices

Public NotInheritable Class SingleInstanceApplication : Inherits WindowsFormsApplicationBase

    Protected Overrides Sub OnCreateMainForm()
        Me.MainForm = My.Forms.FMMain
    End Sub

    '窗体已经加载，有一个新连接
    Protected Overrides Sub OnStartupNextInstance(ByVal eventArgs As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs)
        ' The base call raises the next-instance event before the main window is activated.
        MyBase.OnStartupNextInstance(eventArgs)
        MainForm.Activate()
    End Sub

    Public Sub New()
        MyBase.New()
        Me.IsSingleInstance = True
        Me.ShutdownStyle = Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
    End Sub

End Class
