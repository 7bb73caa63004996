' Restores the connected database from a backup file chosen by the user. After confirmation, the
' click handler opens a new connection, remembers its database name, switches to master and kills
' the sessions still using that database so the restore can take it over. It sets
' mBase.mConnectionDisabled around the RESTORE WITH REPLACE command and clears it again in a
' Finally block. On success it closes this form and then the main form, because the program must
' restart.
Imports System.Data.SqlClient
Public Class FrmDBRestore
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        If MsgBox("您现在选择的是还原操作,请确认是否要还原,如还原,则在此备份时间之后的数据都将丢失.", MsgBoxStyle.YesNo, mBase.appTitle) _
            = MsgBoxResult.No Then Exit Sub
        progBack.Visible = True
        progBack.Value = progBack.Minimum
        progBack.Increment(1)
        Dim mC As New SqlCommand
        Try
            mC.Connection = mBase.getNewConnection
        Catch exp As Exception
            MsgBox("无法获取连接:" & exp.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End Try
        ' Read before ChangeDatabase, since Connection.Database reports master afterwards.
        Dim dbName As String = mC.Connection.Database
        Try
            mC.Connection.ChangeDatabase("master")
            '2.结束所有对数据库的访问
            progBack.Increment(10)
            ' The restoring connection now sits in master, so its own session is not among those
            ' killed.
            Call killDBProcess(mC.Connection, dbName)
        Catch exp As Exception
            mC.Connection.Close()
            progBack.Visible = False
            MsgBox("恢复数据库出现错误" & vbCrLf & exp.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End Try
        progBack.Increment(10)
        progBack.Increment(10)
        mBase.mConnectionDisabled = True
        Try
            mC.CommandType = CommandType.Text
            mC.CommandText = "RESTORE DATABASE @dbName"
            mC.CommandText &= " FROM DISK= @backFile"
            ' REPLACE overwrites the existing database of that name instead of refusing.
            mC.CommandText &= " WITH REPLACE; "
            mC.Parameters.AddWithValue("@dbName", dbName)
            mC.Parameters.AddWithValue("@backFile", txtFile.Text)
            progBack.Increment(10)
            mC.ExecuteNonQuery()
            progBack.Increment(30)
        Catch exp As Exception
            MsgBox("恢复数据库出现错误" & vbCrLf & exp.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
            ' The Finally block still runs after this Exit Sub, closing the connection and
            ' clearing mConnectionDisabled.
            Exit Sub
        Finally
            mC.Connection.Close()
            progBack.Value = progBack.Maximum
            Application.DoEvents()
            progBack.Visible = False
            mBase.mConnectionDisabled = False

        End Try
        Me.Close()
        MsgBox("数据库还原成功，系统必须重启，确定后将退出程序。", MsgBoxStyle.OkOnly, mBase.appTitle)
        MyHub.globalMainForm.Close()
    End Sub


    ''' <summary>
    ''' Collects the spid of each session whose database is dbName, then runs KILL on each one. The
    ''' ids are gathered first and the reader closed, because the same connection cannot run another
    ''' command while a reader is open; KILL takes the id formatted into the text, not as a
    ''' parameter.
    ''' </summary>
    Private Sub killDBProcess(ByVal conn As SqlClient.SqlConnection, ByVal dbName As String)

        Dim cnSQL As New SqlCommand
        cnSQL.CommandText = "SELECT spid FROM sysprocesses ,sysdatabases WHERE sysprocesses.dbid=sysdatabases.dbid AND sysdatabases.Name=@dbName"
        cnSQL.Parameters.AddWithValue("@dbName", dbName)
        cnSQL.Connection = conn
        Dim dr As SqlDataReader = cnSQL.ExecuteReader
        Dim spidList As New ArrayList
        Do While dr.Read
            spidList.Add(dr.GetInt16(0))
        Loop
        dr.Close()
        For i As Integer = 0 To spidList.Count - 1
            cnSQL.CommandText = String.Format("KILL {0}", spidList(i))
            cnSQL.ExecuteNonQuery()
        Next
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If fileBack.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtFile.Text = fileBack.FileName
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
