' Lets the user edit the Modbus export settings held in the shared mMain.mProperty object. On
' load, each button is enabled or disabled by a purview check, and the controls are filled from
' the stored properties. OK writes the enable flag, address and data mode back, then saves. Close
' reloads the properties, so values written into the shared object without saving are thrown away.
Imports DevComponents.DotNetBar

Public Class FrmModbusExportConfig

    Private Sub xCommConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCommConfig.Click
        ' The same login check guards the module-configuration button.
        If My.User.IsAuthenticated = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Exit Sub
        End If
        With New DalnoLix.TankMonitor.FMCommunicationConfig
            .ShowDialog()
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Maps the radio buttons to a stored data mode: xIntMode1 gives 2 and xIntMode2 gives 3. If
    ''' neither is checked, the previous mode stays as it was.
    ''' </summary>
    Private Sub getValue()
        If xIntMode1.Checked Then
            mMain.mProperty.mModusExportDataMode = 2
        ElseIf xIntMode2.Checked Then
            mMain.mProperty.mModusExportDataMode = 3
        End If
    End Sub

    Private Sub xButtonModuleConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonModuleConfig.Click
        If My.User.IsAuthenticated = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Exit Sub
        End If

        With New FrmModbusValueIndex
            ' Puts the chosen mode into the shared property before the dialog opens, but does not
            ' save it. Only OK persists it.
            getValue()
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub xOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xOK.Click

        mMain.mProperty.mModbusExportEnable = xCheckBoxModbusExport.Checked
        mMain.mProperty.mModbusAddress = Decimal.ToInt32(xNumericUpDownAddress.Value)
        getValue()
        mMain.mProperty.save()
        Me.Close()
    End Sub

    Private Sub FrmModbusExportConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each button's Tag holds the purview key that is passed to the rights check.
        xOK.Enabled = mBase.user.myUserRight.checkPurview(CStr(xOK.Tag))
        xCommConfig.Enabled = mBase.user.myUserRight.checkPurview(CStr(xCommConfig.Tag))
        xButtonModuleConfig.Enabled = mBase.user.myUserRight.checkPurview(CStr(xButtonModuleConfig.Tag))

        xCheckBoxModbusExport.Checked = mMain.mProperty.mModbusExportEnable
        xNumericUpDownAddress.Value = mMain.mProperty.mModbusAddress

        ' Any stored mode other than 2 or 3 leaves both radio buttons in their designer state.
        If mMain.mProperty.mModusExportDataMode = 2 Then
            xIntMode1.Checked = True
        ElseIf mMain.mProperty.mModusExportDataMode = 3 Then
            xIntMode2.Checked = True
        End If

    End Sub

    Private Sub xClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xClose.Click
        ' Reloading throws away in-memory changes, such as the mode written by getValue when the
        ' module-configuration dialog was opened.
        mMain.mProperty.load()
        Me.Close()
    End Sub

 
End Class
