''' <summary>
''' Hosts the main menu, where every configuration or restart item first requires
''' systemConfigCheckPassword to succeed. Export-config items open their forms through
''' MyHub.showForm, selected by an EMMyForm value. setModbusExportInfo lets any thread update the
''' Modbus status text.
''' </summary>
Public Class FrmTMFMain

    Private Sub xToolStripMenuItemViewCommInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ldlg = New FrmCommViewBase

        ldlg.Show()
    End Sub

    Private Sub xToolStripMenuItemRestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xToolStripMenuItemRestart.Click
        If MyHub.mBase.systemConfigCheckPassword() = False Then Exit Sub

        Try

            ' Restart runs only after a Yes to the confirmation prompt, and a cancelled password
            ' check exits before this point.
            If MsgBox("确定要重启通讯吗？", MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.Yes Then
                MyHub.mMain.restart()
            End If
        Catch ex As Exception
            ' A restart failure is written to the debug log and also shown to the user as a
            ' fail-status message box through the global event.
            MyHub.mBase.mDebugLog.writerError("xToolStripMenuItemRestart_Click", ex)
            MyHub.mBase.mGlobalEvent.raiseGlobalMessageEvent(EnumGlobalMessageShowType.messageBox, "重启遇到错误：" & ex.Message, EnumMessageStatus.fail)
        Finally

        End Try
    End Sub

    Private Sub xTMModbusExportConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMModbusExportConfig.Click
        If MyHub.mBase.systemConfigCheckPassword() = False Then Exit Sub
        MyHub.showForm(MyHub.EMMyForm.emModbusServer)
    End Sub


    Private Sub xTMOPCConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMOPCConfig.Click
        If MyHub.mBase.systemConfigCheckPassword() = False Then Exit Sub
        MyHub.showForm(MyHub.EMMyForm.emOPCServer)
    End Sub

    Public Delegate Sub setModbusExportInfoCaller(ByVal pInfo As String)
    Public Sub setModbusExportInfo(ByVal pInfo As String)
        ' On a non-UI thread, the call is queued to the status strip's thread through BeginInvoke,
        ' which re-enters this method where InvokeRequired is False. Because BeginInvoke does not
        ' wait, the caller returns before the text changes.
        If (xStatusStripMain.InvokeRequired) Then
            Dim d As New setModbusExportInfoCaller(AddressOf setModbusExportInfo)
            Me.xStatusStripMain.BeginInvoke(d, New Object() {pInfo})
        Else
            Try
                xModbusExport.Text = pInfo
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub xTMDBExportConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMDBExportConfig.Click
        If MyHub.mBase.systemConfigCheckPassword() = False Then Exit Sub
        MyHub.showForm(MyHub.EMMyForm.emDatabaseServer)
    End Sub

End Class
