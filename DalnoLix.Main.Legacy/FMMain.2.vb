' Menu and command handlers for the main window. Each one opens a modal dialog, starts an external
' program or changes application-wide state held on MyHub.mBase. Several handlers check the user
' manager's login flag first and return early, some with a message and some silently. Modal
' dialogs are created in Using blocks, so each is disposed when its handler returns. The
' connection-setup handler sets restart and auto-close flags before closing this form.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV104
Imports DevComponents.DotNetBar

Partial Public Class FMMain
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IMDIForm

    Private Sub xSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xSystem.Click

    End Sub

    ''' <summary>
    ''' Builds the help path from the application's install directory and checks that the file
    ''' exists first, so a missing file shows a message instead of raising an exception; start
    ''' failures are caught and their message is shown.
    ''' </summary>
    Private Sub xCmdHelp_Executed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCmdHelp.Executed
        Dim psi As New System.Diagnostics.ProcessStartInfo
        psi.FileName = My.Application.Info.DirectoryPath & "\Help\Help.chm"
        If (My.Computer.FileSystem.FileExists(psi.FileName)) Then
            ' Disposing the Process object only releases this program's handle; the help viewer it
            ' started keeps running after the block ends.
            Using proc As New System.Diagnostics.Process
            Try
                proc.StartInfo = psi
                proc.Start()
            Catch ex As System.Exception
                MsgBox("打开帮助时出现如下错误:" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            End Try
            End Using
        Else
            MsgBox("帮助文件不存在,请向开发商索取.", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End If
    End Sub

    Private Sub mnu2About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2About.Click
        Using frm As New DlgAbout
        frm.ShowDialog(Me)
        frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Returns without any message when nobody is logged in. ModifyPwd is called only when the
    ''' dialog ends with OK, and it takes the new password first and the old one second. Errors from
    ''' the dialog or from ModifyPwd are written to the debug log and then shown to the user.
    ''' </summary>
    Private Sub xCmdModifyPassword_Executed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCmdModifyPassword.Executed
        If MyHub.mBase.mUserManager.isLogin = False Then
            Return
        End If
        Using DlgP As New DlgPassword
        Try
            With DlgP
                .ShowDialog(Me)
                If .DialogResult = Windows.Forms.DialogResult.OK Then
                    MyHub.mBase.mUserManager.ModifyPwd(.NewPassword, .OldPassword)
                End If
                .Close()
            End With
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End Try
        End Using
    End Sub

    ''' <summary>
    ''' Requires a logged-in user; the refusal message uses the assembly title, not appTitle.
    ''' </summary>
    Private Sub mnu2Log_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2Log.Click
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("你没有执行权限.", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If

        Using FrmLogView As New frmLog
            FrmLogView.ShowDialog(Me)
            FrmLogView.Close()
        End Using
    End Sub

    Private Sub menuFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFirst.Click
        MyHub.mBase.showSystemConfigGuide(False)
    End Sub

    Private Sub menuConnectionSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuConnectionSetup.Click
        Try
            ' mConnectionBusy is set to cfgMode as soon as setup succeeds, whether or not the user
            ' then agrees to exit, so the program can keep running in that mode.
            If MyHub.mBase.connectionSetup() Then
                MyHub.mBase.mConnectionBusy = EMConnectionBusy.cfgMode

                If MsgBox("重新设置数据库连接后，需要退出并重新进入本程序，现在就退出吗？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes Then
                    ' Both flags are set before Me.Close so they are already in place while the
                    ' form closes.
                    GlobalManager.mSystemAutoClose = True
                    MyHub.mBase.mRestartFlag = True
                    Me.Close()
                End If

            End If
        Catch ex As Exception
            ' Errors go to the trace log under the "System" category instead of the error log.
            MyHub.mBase.mDebugLog.writerTrace(ex.Message, "System")
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End Try
    End Sub

    Private Sub menuDBBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDBBack.Click
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Using frmDBbk As New FrmDBBack
            frmDBbk.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Gated on isDBServer rather than on login, so it runs only on the database server side.
    ''' </summary>
    Private Sub xSysClearHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xSysClearHistory.Click
        If MyHub.mBase.isDBServer = False Then
            MsgBox("只有数据库服务器端，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Using frm As New FrmDatabaseSpace
            frm.setTitle("定期清理并收缩数据库可使系统长期稳定高效")
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub xMenuCommView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuCommView.Click
        showCommView()
    End Sub

    ''' <summary>
    ''' Each call creates a new modeless window with no owner and does not keep a reference to it,
    ''' so repeated clicks open separate windows.
    ''' </summary>
    Private Sub showCommView()
        Dim childform As FrmCommViewBase = New FrmCommViewBase()
        childform.Show()
    End Sub

    Private Sub xToolStripMenuItemReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xToolStripMenuItemReg.Click
        Using frm As New FrmSNView
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub xCalcTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCalcTool.Click
        ' Shell starts the calculator with normal size and focus and returns without waiting for
        ' it to exit.
        Shell("Calc.exe", AppWinStyle.NormalFocus)
    End Sub

    Private Sub xTimerShowTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTimerShowTime.Tick
        ' The format gives a four-digit year, two-digit month and day, and a 24-hour clock, with
        ' Chinese date unit characters.
        xShowNowTime.Text = Now.ToString("yyyy年MM月dd日 HH:mm:ss")
        ' Refresh repaints the label immediately instead of waiting for the next normal paint.
        xShowNowTime.Refresh()

    End Sub


    Private Sub xQueryMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xQueryMessage.Click
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Using FrmMessageQuery As New FMMessageHistory
            FrmMessageQuery.ShowDialog(Me)
            FrmMessageQuery.Close()
        End Using
    End Sub


    ''' <summary>
    ''' Unlike the other dialogs here, it has no login check and is shown without an owner form.
    ''' </summary>
    Private Sub xWorkShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xWorkShift.Click
        Using frm As New FMWorkShift
            frm.ShowDialog()
            frm.Close()
        End Using

    End Sub
End Class
