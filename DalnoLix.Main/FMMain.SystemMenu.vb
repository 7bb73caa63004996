' Handles the main form's system, help and report menu commands, using the shared mBase object for
' login state, configuration and logging. Most handlers first check mBase.mUserManager.isLogin and
' then open a modal dialog that a Using block disposes. The initialisation-guide and
' connection-setup commands set mSystemForceClose and mRestartFlag before closing the form, which
' asks for an application restart. A timer keeps a clock label current.
Imports DalnoLix.Dialog
Imports DalnoLix.Entity
Imports DalnoLix.Comm
Imports Lorvinix.ShareModule

Partial Public Class FMMain
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements Contracts.Main.IHostMainUI, Contracts.Main.IMDIForm, Contracts.Main.V1.IHostMainV1

    ''' <summary>
    ''' WithEvents lets methods in any part of this partial class subscribe to GlobalEvent through
    ''' Handles clauses.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent

#Region "System"
    Private Sub xSystem_Click(sender As System.Object, e As System.EventArgs) Handles xSystem.Click

    End Sub

#End Region

#Region "MyCode"

#End Region

#Region "绑定事件"
    Private Sub xCmdHelp_Executed(sender As System.Object, e As System.EventArgs) Handles xCmdHelp.Executed
        ''帮助文件
        Dim processInfo As New ProcessStartInfo
        ' The help path is built from the application folder and checked first, so a missing file
        ' shows a message instead of raising an exception.
        processInfo.FileName = My.Application.Info.DirectoryPath & "\Help\Help.chm"
        If My.Computer.FileSystem.FileExists(processInfo.FileName) Then
            ' Disposing the Process object when the Using block ends frees only its handle; the
            ' help viewer that was started keeps running.
            Using p As New System.Diagnostics.Process
            Try
                p.StartInfo = processInfo
                p.Start()
            Catch ex As Exception
                ' Start can still fail after the existence check, for example when no viewer is
                ' registered for the file type; the error resource text is put in front of the
                ' exception message.
                MsgBox(String.Format("{0}:{1}", My.Resources.Resources.rErrOccurred, ex.Message), MsgBoxStyle.OkOnly, mBase.appTitle)
            End Try
            End Using
        Else
            MsgBox(My.Resources.Resources.rNotExistHelpFile, MsgBoxStyle.OkOnly, mBase.appTitle)
        End If

    End Sub

    Private Sub mnu2About_Click(sender As System.Object, e As System.EventArgs) Handles mnu2About.Click

        Using dlg As New DlgAbout
        dlg.ShowDialog(Me)
        dlg.Close()
        End Using
    End Sub

#End Region


    Private Sub xCmdModifyPassword_Executed(sender As System.Object, e As System.EventArgs) Handles xCmdModifyPassword.Executed
        ' Unlike the other login-gated commands, this one returns silently with no message.
        If Not mBase.mUserManager.isLogin Then
            Return
        End If
        Using dlg As New DlgPassword
        Try
            With dlg
                .ShowDialog(Me)
                ' Only an OK result calls modifyPwd, with the new password first and the old one
                ' second; any exception is logged with this form as the source and then shown to
                ' the user.
                If .DialogResult = Windows.Forms.DialogResult.OK Then
                    '用户改密码
                    mBase.mUserManager.modifyPwd(dlg.NewPassword, dlg.OldPassword)
                End If
                .Close()
            End With
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        End Try
        End Using


    End Sub


    Private Sub mnu2Log_Click(sender As System.Object, e As System.EventArgs) Handles mnu2Log.Click
        If Not mBase.mUserManager.isLogin Then
            MsgBox(My.Resources.Resources.rNeedLogin, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Using frm As New frmLog
            frm.ShowDialog(Me)
            frm.Close()
        End Using
    End Sub

#Region "REGION"
    Private Sub menuFirst_Click(sender As Object, e As System.EventArgs) Handles menuFirst.Click
        Dim xRet As SuccessFailResult
        xRet = mBase.showSystemConfigGuide(False)
        ' The result is cast to the Integer-typed SuccessFailResult to read mResult, and only
        ' resultSuccess leads to the restart prompt.
        If CType(xRet, SuccessFailResult(Of Integer)).mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
            If MsgBox(My.Resources.Resources.rNeedRestartAfterInit, MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.Yes Then
                ' Both flags are set before Close so that they are already in place when the
                ' form's closing handlers run.
                mBase.mSystemForceClose = True
                mBase.mRestartFlag = True
                Me.Close()
            End If

        End If
    End Sub

    Private Sub menuConnectionSetup_Click(sender As System.Object, e As System.EventArgs) Handles menuConnectionSetup.Click
        Try
            If mBase.connectionSetup Then
                ' The connection state is marked DBNeedRestart as soon as setup succeeds, so it
                ' stays set even if the user declines the restart.
                mBase.mConnectionBusy = EMConnectionBusy.DBNeedRestart
                If MsgBox(My.Resources.Resources.rNeedRestartAfterResetDBConnection, MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.Yes Then

                    mBase.mSystemForceClose = True
                    mBase.mRestartFlag = True
                    Me.Close()
                End If
            End If

            Return

        Catch ex As Exception
            ' Failures are written as a trace entry in the "System" category, not through
            ' writerError.
            mBase.mDebugLog.writerTrace(ex.Message, "System")
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        End Try

    End Sub

    Private Sub menuDBBack_Click(sender As System.Object, e As System.EventArgs) Handles menuDBBack.Click
        If Not mBase.mUserManager.isLogin Then
            MsgBox(My.Resources.Resources.rsNeedLogin, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Using xFrm As New FrmDBBack
            xFrm.ShowDialog(Me)
        End Using

    End Sub
#End Region


    Private Sub xSysClearHistory_Click(sender As System.Object, e As System.EventArgs) Handles xSysClearHistory.Click

        ' Clearing history is refused on any machine that is not the database server.
        If Not mBase.isDBServer Then
            MsgBox(My.Resources.Resources.rOnlyDBServerCanOperation, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Using xFrm = New FrmDatabaseSpace
            ' The database-space form is reused for clearing, with its title replaced before it is
            ' shown.
            xFrm.setTitle(My.Resources.Resources.rInfoClearDB)
            xFrm.ShowDialog(Me)
        End Using

    End Sub


    Private Sub xMenuCommView_Click(sender As System.Object, e As System.EventArgs) Handles xMenuCommView.Click
        showCommView()

    End Sub

    Private Sub showCommView()
        Dim xFrm As FrmCommViewBase
        ' The form is shown modeless, with no owner, and is not disposed here, so each click opens
        ' another window.
        xFrm = New FrmCommViewBase
        xFrm.Show()

    End Sub

    Private Sub xToolStripMenuItemReg_Click(sender As System.Object, e As System.EventArgs) Handles xToolStripMenuItemReg.Click
        Using xFrm = New FrmSNView
            xFrm.ShowDialog(Me)

        End Using
    End Sub

    Private Sub xCalcTool_Click(sender As System.Object, e As System.EventArgs) Handles xCalcTool.Click
        ' Shell starts Calculator through the system search path and returns without waiting for
        ' it.
        Shell("Calc.exe", AppWinStyle.NormalFocus)

    End Sub


    Private Sub xTimerShowTime_Tick(sender As System.Object, e As System.EventArgs) Handles xTimerShowTime.Tick
        ' The current time is formatted with the culture's default pattern, and Refresh repaints
        ' the label at once.
        xShowNowTime.Text = Date.Now.ToString()
        xShowNowTime.Refresh()
    End Sub

#Region "报表"
    Private Sub xQueryMessage_Click(sender As System.Object, e As System.EventArgs) Handles xQueryMessage.Click
        If Not mBase.mUserManager.isLogin Then
            MsgBox(My.Resources.Resources.rsNeedLogin, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Using xFrm As New FMMessageHistory
            xFrm.ShowDialog(Me)
            xFrm.Close()
        End Using
    End Sub


    Private Sub xWorkShift_Click(sender As System.Object, e As System.EventArgs) Handles xWorkShift.Click
        ' Unlike the message history report, this form is opened without a login check and without
        ' an owner window.
        Using xFrm As New FMWorkShift
            xFrm.ShowDialog()
            xFrm.Close()
        End Using

    End Sub


    Private Sub xBtnLogin2_Click(sender As System.Object, e As System.EventArgs) Handles xBtnLogin2.Click
        ' The button toggles the session: logout(False) when logged in, otherwise the login flow
        ' owned by this form; Refresh then redraws the button for the new state.
        If mBase.mUserManager.isLogin Then
            mBase.mUserManager.logout(False)
        Else
            mBase.userLogin(Me)
        End If

        xBtnLogin2.Refresh()

    End Sub
#End Region

    Private Sub mnu2Exit_Click(sender As System.Object, e As System.EventArgs) Handles mnu2Exit.Click
        ' A plain close leaves the force-close and restart flags untouched.
        Me.Close()
    End Sub

    Private Sub mnuSystemMyOption_Click(sender As System.Object, e As System.EventArgs) Handles mnuSystemMyOption.Click
        If Not mBase.mUserManager.isLogin Then
            MsgBox(My.Resources.Resources.rsNeedLogin, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        mBase.openOptionView()

    End Sub
End Class
