''' <summary>
''' Shows the registration state held by MyHub.mBase.mSNControler and lets the user enter a new
''' serial. On load, loadValue fills the user, authorization, end-date and serial fields, and the
''' MAC address box is filled. The modify button calls inputSN, refreshes the fields on success, and
''' can restart by setting mRestartFlag before closing the main form.
''' </summary>
Public Class FrmSNView

    Private Sub FrmSN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.loadValue()
        xTextBoxMac.Text = MyHub.mBase.mSNControler.getMacAddress
    End Sub
    Private Sub loadValue()
        With MyHub.mBase.mSNControler
            ' With no mSNData, every field stays blank and the modify button keeps its designer
            ' state.
            If .mSNData IsNot Nothing Then
                txtUserID.Text = .mSNData.userID
                txtUserNumber.Text = .mSNData.userNumber
                txtAuth.Text = .getAuthorizationFunctionName
                ' An unauthorized copy shows an end date, except in debug/demo mode, and may
                ' modify the serial. An authorized copy shows no end date and disables modify.
                If .mSoftAuthorization = False Then
                    If .mSNData.mDebugAndDemo Then
                        txtAuth.Text &= "(调试演示版)"
                        txtEndTime.Text = "--------"
                    Else
                        txtAuth.Text &= "(试用版)"
                        txtEndTime.Text = .mSNData.mEndTime.ToLongDateString
                    End If
                    xButtonModify.Enabled = True
                Else
                    txtEndTime.Text = "--------"
                    txtAuth.Text &= "(正式版)"
                    xButtonModify.Enabled = False
                End If
                txtSN.Text = .mSNData.sn
            End If
        End With
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub xButtonModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonModify.Click
        If MyHub.mBase.mSNControler.mSoftAuthorization Then
            If MsgBox("您的软件已是正式版，确定需要更改授权码吗？" & vbCrLf & "有可能导致软件狗失效。", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then Exit Sub
        End If
        If MyHub.mBase.mSNControler.inputSN(True) Then
            loadValue()
            ' The new serial only takes effect after a restart.
            If MsgBox("您更改了序列号，若要新的序列号生效，需要重新启动本程序，是否马上重启?", MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.Yes Then
                Me.Close()
                ' The flag is set before the main form closes, so it is already in place once
                ' shutdown begins.
                MyHub.mBase.mRestartFlag = True
                MyHub.globalMainForm.Close()
            End If
        End If
    End Sub
End Class
