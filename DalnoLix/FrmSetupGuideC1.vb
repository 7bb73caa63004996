' Wizard step where the user says whether this machine hosts the database and, if so, confirms the
' database is installed before moving on. The form returns its outcome through DialogResult: OK
' for Next, Retry for Back, Cancel for Cancel. The server choice is read from and written back to
' MyHub.mBase, and the Next button is enabled only for a valid combination of choices. When the
' setup process exits, the form marks the install as done, which also enables Next.
Imports DevComponents.DotNetBar

Public Class FrmSetupGuideC1
    ''' <summary>
    ''' Handed to the connection dialog; its connectionBuilder supplies the connection string saved
    ''' on OK.
    ''' </summary>
    Public myGuide As GuideConfig
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below receive the process's Exited and data
    ''' events.
    ''' </summary>
    Private WithEvents m_setupProcess As System.Diagnostics.Process
    Private Delegate Sub m_setupProcess_ExitedCaller(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.DialogResult = DialogResult.Retry
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' The server choice reaches shared settings only through Next; Back and Cancel leave it
        ' unchanged.
        MyHub.mBase.isDBServer = Me.xIsDBServer.Checked
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub chkHaveInstall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles xHaveInstall.CheckedChanged
        ' Next is allowed when the machine is a server with the install confirmed, or when it is
        ' not a server; a server with the box unchecked keeps Next disabled.
        If xHaveInstall.Checked AndAlso xIsDBServer.Checked Then
            btnNext.Enabled = True
        ElseIf Me.xNotDBServer.Checked Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub lbtnSetup_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        fileSetup.InitialDirectory = My.Application.Info.DirectoryPath

        If fileSetup.ShowDialog() = DialogResult.OK Then
            Dim f As String = fileSetup.FileName
            Dim d As String = My.Computer.FileSystem.GetParentPath(f)

            If m_setupProcess IsNot Nothing Then
            End If
        End If

    End Sub

    Private Sub m_setupProcess_ErrorDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs) Handles m_setupProcess.ErrorDataReceived
    End Sub

    Private Sub m_setupProcess_Exited(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_setupProcess.Exited
        ' Exited can fire off the UI thread, so the handler re-invokes itself on the form's thread
        ' with the same arguments, where the Else branch runs.
        If InvokeRequired And System.Threading.Thread.CurrentThread.IsAlive Then
            Dim x As New m_setupProcess_ExitedCaller(AddressOf m_setupProcess_Exited)
            Me.Invoke(x, New Object() {sender, e})
        Else
            btnNext.Enabled = True
            ' Setting Checked raises CheckedChanged on xHaveInstall, which re-evaluates whether
            ' Next is enabled.
            xHaveInstall.Checked = True
            MsgBox("数据库安装已结束.", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End If
    End Sub

    Private Sub m_setupProcess_OutputDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs) Handles m_setupProcess.OutputDataReceived
    End Sub

    Private Sub FrmSetupGuideC1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If m_setupProcess IsNot Nothing Then
            m_setupProcess.Close()
        End If
    End Sub

    Private Sub xModifyConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xModifyConnection.Click
        Dim dlg As New DlgConnectionConfig()
        dlg.myGuide = myGuide
        dlg.ShowDialog()
        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The string is copied only on OK; cancelling the dialog keeps the previous connection
            ' string.
            MyHub.mBase.connectionString = myGuide.connectionBuilder.ConnectionString
        End If
        dlg.Close()
        dlg.Dispose()
    End Sub

    Private Sub xIsDBServer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xIsDBServer.CheckedChanged
        ' Keeps the two boxes opposite; the mirrored handler sets this box to its current value,
        ' so no further change event fires and the recursion ends.
        xNotDBServer.Checked = Not (xIsDBServer.Checked)
        If xIsDBServer.Checked Then
            xHaveInstall.Enabled = True
            ' Choosing server clears any earlier confirmation, so the user must confirm the
            ' install again before Next works.
            xHaveInstall.Checked = False
            btnNext.Enabled = False
        Else
            xHaveInstall.Enabled = False
            xHaveInstall.Checked = False
            btnNext.Enabled = True
        End If

    End Sub

    Private Sub FrmSetupGuideC1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        xIsDBServer.Checked = MyHub.mBase.isDBServer
    End Sub

    Private Sub SuperTooltip1_MarkupLinkClick(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.MarkupLinkClickEventArgs) Handles SuperTooltip1.MarkupLinkClick
        ' Opens the link target from the tooltip markup through the shell.
        System.Diagnostics.Process.Start(e.HRef)
    End Sub

    Private Sub xWhy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xWhy.Click
        SuperTooltip1.ShowTooltip(sender)
    End Sub

    Private Sub xNotDBServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xNotDBServer.CheckedChanged
        xIsDBServer.Checked = Not (xNotDBServer.Checked)
    End Sub

End Class
