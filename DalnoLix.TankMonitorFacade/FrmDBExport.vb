''' <summary>
''' A dialog that edits the database-export settings held on MyHub.mMain.mProperty. Load copies the
''' stored values into the controls. OK copies them back, calls save and closes with an OK result,
''' while Cancel closes without writing anything. checkControl runs on every edit and after both
''' helper dialogs, and it decides whether OK and the connection-builder button are enabled.
''' </summary>
Public Class FrmDBExport
  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonOK.Click
    MyHub.mMain.mProperty.mDBExportEnable = xCheckBoxDBExport.Checked
    MyHub.mMain.mProperty.mDBExportDBType = xComboBoxDBType.SelectedValue
    MyHub.mMain.mProperty.mDBExportConnnectionString = xTxtDBExportConnectionString.Text.Trim
    MyHub.mMain.mProperty.mDBExportTableName = xTextBox1TableName.Text.Trim
    MyHub.mMain.mProperty.mDBExportInterval = xNumericUpDownDBExportInteval.Value

    MyHub.mMain.mProperty.save()
    Me.DialogResult = Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub FrmDBExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    xCheckBoxDBExport.Checked = MyHub.mMain.mProperty.mDBExportEnable
    Dim mDBExportDBType As String = MyHub.mMain.mProperty.mDBExportDBType
    Dim provider As New TankFacadeEnumProvider
    provider.bindSupportDBType(xComboBoxDBType)
    ' FindString matches the stored name as a case-insensitive prefix of an item's text; with no
    ' match it returns -1, which clears the selection.
    xComboBoxDBType.SelectedIndex = xComboBoxDBType.FindString(mDBExportDBType)

    xTxtDBExportConnectionString.Text = MyHub.mMain.mProperty.mDBExportConnnectionString
    xTextBox1TableName.Text = MyHub.mMain.mProperty.mDBExportTableName
    xNumericUpDownDBExportInteval.Value = MyHub.mMain.mProperty.mDBExportInterval
    ' Passing Me makes checkControl set the builder button but return before re-enabling OK, so OK
    ' starts disabled even if events raised during loading had enabled it.
    checkControl(Me, e)
  End Sub

  Private Sub xButtonConnectionCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonConnectionCreate.Click
    Dim mDlg As New DlgConnectionConfig
    mDlg.repaireConnection(xTxtDBExportConnectionString.Text)
    If mDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
      xTxtDBExportConnectionString.Text = mDlg.myConnectionBuilder.ConnectionString
      checkControl(sender, e)
    End If
    mDlg.Dispose()
  End Sub

  Private Sub xComboBoxDBType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xComboBoxDBType.SelectedIndexChanged
    checkControl(sender, e)
  End Sub


  Private Sub checkControl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTxtDBExportConnectionString.TextChanged, xTextBox1TableName.TextChanged, xCheckBoxDBExport.CheckedChanged, xNumericUpDownDBExportInteval.ValueChanged
    ' The connection builder is offered only for sqlServer (under any of its names); every other type is typed
    ' by hand.
    xButtonConnectionCreate.Enabled = False
    xButtonOK.Enabled = False
    If xComboBoxDBType.SelectedItem IsNot Nothing Then
      ' Assumes each bound value is a SupportDb member name; Enum.Parse throws on any other
      ' string.
      Dim dbType As Lorvinix.DBProxy.SupportDb = [Enum].Parse(GetType(Lorvinix.DBProxy.SupportDb), xComboBoxDBType.SelectedValue)
      If dbType = Lorvinix.DBProxy.SupportDb.sqlServer Then
        xButtonConnectionCreate.Enabled = True
      End If
    End If
    If sender.Equals(Me) Then Return
    ' With export unchecked, OK is enabled with no further checks. When it is checked, a type, a
    ' connection string and a table name are all required. For example, a table name of "  " trims
    ' to length 0 and keeps OK disabled.
    If xCheckBoxDBExport.Checked Then
      If xComboBoxDBType.SelectedItem Is Nothing Then Return
      If xTxtDBExportConnectionString.Text.Trim.Length = 0 Then Return
      If xTextBox1TableName.Text.Trim.Length = 0 Then Return
    End If
    xButtonOK.Enabled = True
  End Sub

  Private Sub xButtonDBConfig_Click(ByVal sender As Object, ByVal e As EventArgs) Handles xButtonDBConfig.Click
    Dim mDlg As New FrmDBExportConfig
    mDlg.ShowDialog()
    mDlg.Dispose()
    ' Re-evaluates the buttons whatever the config dialog returned.
    checkControl(sender, e)
  End Sub
End Class
