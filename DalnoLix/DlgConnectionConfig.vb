' Lets the user edit a SQL Server connection string held in a SqlConnectionStringBuilder, and can
' attach database files to a server. The caller supplies the builder through myGuide,
' myConnectionBuilder or repaireConnection before showing the dialog. Load copies the builder into
' the controls, and gatherConfig writes the controls back into the same builder, which the caller
' reads after DialogResult.OK. m_connectionOK records whether the current settings passed a test.
' checkControl clears it on edits, and the OK button offers a test only while it is false.
Imports MyHub

Public Class DlgConnectionConfig

    Private ReadOnly Property appTitle As String
        Get
            Return MyHub.mBase.appTitle
        End Get
    End Property

    ''' <summary>
    ''' Load dereferences this builder, so it must be set before the form is shown. Load reads it
    ''' and gatherConfig overwrites it.
    ''' </summary>
    Private m_connStrBuilder As System.Data.SqlClient.SqlConnectionStringBuilder
    ''' <summary>
    ''' When this is not Nothing, Load shows the user-instance checkbox and decides whether the
    ''' attach button is visible.
    ''' </summary>
    Private m_guide As GuideConfig = Nothing
    ''' <summary>
    ''' True only after testConnection opened the current settings. Any later edit resets it through
    ''' checkControl.
    ''' </summary>
    Private m_connectionOK As Boolean

#Region "属性"
    Public Property myGuide() As GuideConfig
        Get
            Return m_guide
        End Get
        Set(ByVal value As GuideConfig)
            ' The builder becomes whatever the guide's connectionBuilder returns, so the value
            ' must not be Nothing.
            m_guide = value : m_connStrBuilder = m_guide.connectionBuilder
        End Set
    End Property
    Public Property myConnectionBuilder() As System.Data.SqlClient.SqlConnectionStringBuilder
        Get
            Return m_connStrBuilder
        End Get
        Set(ByVal value As System.Data.SqlClient.SqlConnectionStringBuilder)
            m_connStrBuilder = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Always starts from a fresh builder. An unparsable string falls back to an empty one, so the
    ''' form opens blank instead of failing. Null or empty input also leaves it empty.
    ''' </summary>
    Public Sub repaireConnection(ByVal connectionString As String)
        OK_Button.Text = "确定"
        m_connStrBuilder = New System.Data.SqlClient.SqlConnectionStringBuilder()
        If Not String.IsNullOrEmpty(connectionString) Then
            Try
                m_connStrBuilder.ConnectionString = connectionString
            Catch ex As Exception
                m_connStrBuilder.ConnectionString = String.Empty
            End Try
        End If
    End Sub


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        gatherConfig()
        ' After a successful Test with no later edit, OK closes without asking.
        If Not m_connectionOK Then
            If MsgBox("是否测试设置的连接信息可以正常连接?", MsgBoxStyle.YesNo, appTitle) = MsgBoxResult.Yes Then
                If Not testConnection() Then
                    ' Only this answer keeps the dialog open. Declining the test or choosing to
                    ' continue closes with OK even though the settings are untested.
                    If MsgBox("数据库无法正常连接,是否继续?", MsgBoxStyle.YesNo, appTitle) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DlgConnectionConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.m_connStrBuilder
            Me.txtDataSource.Text = .DataSource
            Me.rdoWindow.Checked = .IntegratedSecurity
            Me.rdoSqlServer.Checked = Not .IntegratedSecurity
            Me.txtUser.Text = .UserID : Me.txtPwd.Text = .Password

            ' The attach file takes precedence. A string holding both a file and a catalog shows
            ' only the file tab and leaves txtDatabase empty.
            If Not String.IsNullOrEmpty(.AttachDBFilename) Then
                Me.txtDBFile.Text = .AttachDBFilename
                Me.TabControl1.SelectTab(Me.TabPage1)
            ElseIf Not String.IsNullOrEmpty(.InitialCatalog) Then
                Me.txtDatabase.Text = .InitialCatalog
                Me.TabControl1.SelectTab(Me.TabPage2)
            End If

            ' Without a guide, the checkbox and attach button keep their designer visibility,
            ' which gatherConfig checks.
            If m_guide IsNot Nothing Then
                Me.chkUserInstance.Visible = True
                If mBase.isDBServer Then
                    Me.btnAttachDB.Visible = True
                Else
                    Me.btnAttachDB.Visible = False
                End If
            End If
            Me.chkUserInstance.Checked = .UserInstance
        End With
        ' Called directly because rdoWindow_CheckedChanged ignores the radio changes made above
        ' while the form is not yet visible.
        checkControl(Me, e)
    End Sub

    ''' <summary>
    ''' 收集窗体中的信息
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub gatherConfig()
        With Me.m_connStrBuilder
            ' Clear resets every keyword, including ones the form does not show. For example,
            ' "Data Source=.;Initial Catalog=X;Connect Timeout=5" comes back without the timeout.
            .Clear()
            .DataSource = txtDataSource.Text
            ' The selected tab decides whether the file or the database name is kept. The other
            ' value is dropped.
            If TabControl1.SelectedTab.Equals(TabPage1) Then
                .AttachDBFilename = txtDBFile.Text
            Else
                .InitialCatalog = txtDatabase.Text
            End If
            .IntegratedSecurity = rdoWindow.Checked
            ' With Windows authentication, user and password are left out even if the text boxes
            ' hold values.
            If Not .IntegratedSecurity Then
                .UserID = txtUser.Text : .Password = txtPwd.Text
            End If
            ' UserInstance stays at its default False after Clear unless the box is both visible
            ' and checked.
            If Me.chkUserInstance.Visible And Me.chkUserInstance.Checked Then
                .UserInstance = True
            End If
        End With
    End Sub

    Private Sub rdoWindow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSqlServer.CheckedChanged, rdoWindow.CheckedChanged
        ' Skips the events raised while Load sets the radios.
        If Not Me.Visible Then Exit Sub

        If Me.rdoWindow.Checked Then
            m_connStrBuilder.IntegratedSecurity = True
            Me.txtUser.Enabled = False
            Me.txtPwd.Enabled = False
        Else
            m_connStrBuilder.IntegratedSecurity = False
            Me.txtUser.Enabled = True
            Me.txtPwd.Enabled = True
        End If
        checkControl(sender, e)
    End Sub

    Private Sub btnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFile.Click
        With Me.dlgOpenFile
            If .ShowDialog() = DialogResult.OK Then
                Me.txtDBFile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        gatherConfig()

        If testConnection() Then
            MsgBox("连接数据库成功", MsgBoxStyle.OkOnly, appTitle)
        Else
            MsgBox("连接数据库失败", MsgBoxStyle.Exclamation, appTitle)
        End If
    End Sub

    ''' <summary>
    ''' Opens a throwaway connection with the builder's current string. Any exception, such as an
    ''' unknown server, a failed login or a bad file, returns False.
    ''' </summary>
    Private Function testConnection() As Boolean
        Dim dbcon As New System.Data.SqlClient.SqlConnection
        dbcon.ConnectionString = m_connStrBuilder.ConnectionString
        Try
            dbcon.Open()
            If dbcon.State = ConnectionState.Open Then
                m_connectionOK = True
            End If
            Return True
        Catch ex As Exception
            m_connectionOK = False
            Return False
        Finally
            ' Runs on both paths, so a test never leaves the connection open.
            dbcon.Close()
        End Try
    End Function

    Private Sub txtDatabase_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatabase.TextChanged
        ' Attaching uses txtDatabase as the new database name, so the button needs a name.
        If Me.txtDatabase.Text.Length > 0 Then
            Me.btnAttachDB.Enabled = True
        Else
            Me.btnAttachDB.Enabled = False
        End If
        Me.checkControl(sender, e)
    End Sub

    ''' <summary>
    ''' Disabled while the attach dialog is open, so the user cannot test or close this dialog
    ''' meanwhile.
    ''' </summary>
    Private Sub setButtonEnabled(ByVal pValue As Boolean)
        Me.btnTest.Enabled = pValue
        Me.OK_Button.Enabled = pValue
        Me.Cancel_Button.Enabled = pValue
    End Sub
    Private Sub btnAttachDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttachDB.Click
        Dim dlg As New FrmAttachDB
        Dim dbFile As String = "", logFile As String = ""
        Try
            setButtonEnabled(False)
            If dlg.ShowDialog() = DialogResult.OK Then
                dbFile = dlg.txtDBFile.Text : logFile = dlg.txtLogFile.Text

                ' Existence is checked on this machine's file system.
                If Not My.Computer.FileSystem.FileExists(dbFile) OrElse Not My.Computer.FileSystem.FileExists(logFile) Then
                    MsgBox("数据库文件或日志文件不存在,无法附加数据库.", MsgBoxStyle.OkOnly, appTitle) : Exit Sub
                End If

            Else
                Exit Sub
            End If

            Dim dbName As String = Me.txtDatabase.Text
            If dbName.Length = 0 Or dbFile.Length = 0 Or logFile.Length = 0 Then
                MsgBox("设置信息不全,无法附加数据库", MsgBoxStyle.OkOnly, appTitle) : Exit Sub
            End If
            Dim sqlStrBuilder As New System.Data.SqlClient.SqlConnectionStringBuilder
            ' Uses the builder as last loaded or gathered, not the current form fields, because
            ' gatherConfig is not called here. Switching to master lets CREATE DATABASE run.
            sqlStrBuilder.ConnectionString = Me.m_connStrBuilder.ConnectionString
            sqlStrBuilder.AttachDBFilename = "" : sqlStrBuilder.InitialCatalog = "master"        '使用master数据库来附加数据库  

            Dim sqlCon As New System.Data.SqlClient.SqlConnection()
            sqlCon.ConnectionString = sqlStrBuilder.ConnectionString
            Try
                sqlCon.Open()
            Catch ex As Exception
                MsgBox("连接数据库时出现错误:" & ex.Message, MsgBoxStyle.OkOnly, appTitle)
                sqlCon.Dispose() : Exit Sub
            End Try

            '开始附加
            Dim sqlCmd As New SqlClient.SqlCommand
            sqlCmd.Connection = sqlCon : sqlCmd.CommandType = CommandType.Text
            Dim strSql As New System.Text.StringBuilder
            ' Doubling ] in the name and ' in the paths keeps them inside the identifier and the
            ' literals. For example, a]b becomes [a]]b] and O'Neil becomes 'O''Neil'.
            strSql.Append("CREATE DATABASE [").Append(dbName.Trim.Replace("]", "]]")).Append("] ON PRIMARY ").Append(ControlChars.NewLine)
            strSql.Append("(FILENAME = '").Append(dbFile.Replace("'", "''")).Append("') ").Append(ControlChars.NewLine)
            strSql.Append(" LOG ON (FILENAME = '").Append(logFile.Replace("'", "''")).Append("') ").Append(ControlChars.NewLine)
            strSql.Append(" FOR ATTACH; ").Append(ControlChars.NewLine)
            sqlCmd.CommandText = strSql.ToString
            Try
                sqlCmd.ExecuteNonQuery()
                MsgBox("数据库" & dbName & "已成功附加,您可以直接连接此数据库", MsgBoxStyle.OkOnly, Nothing)
            Catch ex As Exception
                MsgBox("附加数据库时出现错误" & ex.Message, MsgBoxStyle.OkOnly, appTitle)
            Finally
                ' The command and connection are disposed whether the attach succeeded or failed.
                sqlCmd.Dispose() : sqlCon.Dispose()
            End Try

        Finally
            ' Runs on every Exit Sub path above, restoring the buttons and disposing the attach
            ' dialog.
            setButtonEnabled(True)
            dlg.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Also reached from the radio and txtDatabase handlers. Any edit invalidates a previous
    ''' successful test, so OK offers the test again.
    ''' </summary>
    Private Sub checkControl(ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles txtDBFile.TextChanged, txtPwd.TextChanged _
                            , chkUserInstance.CheckedChanged, txtDataSource.TextChanged, txtUser.TextChanged
        If rdoWindow.Checked Then
            Me.txtUser.Enabled = False : Me.txtPwd.Enabled = False
        Else
            Me.txtUser.Enabled = True : Me.txtPwd.Enabled = True
        End If

        m_connectionOK = False

    End Sub

End Class
