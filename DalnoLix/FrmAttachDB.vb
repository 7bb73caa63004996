''' <summary>
''' Asks for the data file (.mdf) and log file (.ldf) of a database to attach; DlgConnectionConfig
''' reads txtDBFile and txtLogFile after OK.
''' </summary>
Public Class FrmAttachDB

    Private Sub btnDBFile_Click(sender As Object, e As EventArgs) Handles btnDBFile.Click
        xOpenFile.Filter = "数据文件(*.mdf)|*.mdf|所有文件(*.*)|*.*"
        If xOpenFile.ShowDialog = DialogResult.OK Then
            txtDBFile.Text = xOpenFile.FileName
            ' The log usually lies beside the data file as NAME_log.ldf.
            If txtLogFile.Text.Length = 0 Then
                Dim lLog As String = IO.Path.Combine(IO.Path.GetDirectoryName(xOpenFile.FileName), IO.Path.GetFileNameWithoutExtension(xOpenFile.FileName) & "_log.ldf")
                If IO.File.Exists(lLog) Then txtLogFile.Text = lLog
            End If
        End If
    End Sub

    Private Sub btnLogFile_Click(sender As Object, e As EventArgs) Handles btnLogFile.Click
        xOpenFile.Filter = "日志文件(*.ldf)|*.ldf|所有文件(*.*)|*.*"
        If xOpenFile.ShowDialog = DialogResult.OK Then txtLogFile.Text = xOpenFile.FileName
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If txtDBFile.Text.Trim.Length = 0 OrElse txtLogFile.Text.Trim.Length = 0 Then
            MsgBox("请选择数据文件和日志文件.", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return
        End If
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
