' A user control that loads general options from the shared hub and the Windows Run registry key,
' tracks edits, and writes them back. The Load event calls loadData, which fills the controls and
' then sets mLoaded. Edits that arrive before that are ignored; later ones go through onChanged,
' which marks _changed and raises changed. saveData only acts when the control is both loaded and
' changed. It logs each old/new pair in one dictionary, applies the values, and flags a restart if
' the host role changed.
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base

Public Class UCOptionNormal

  Public Const autoRunKey = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
  Public Const autoRunName = "Entis MAX"


  ''' <summary>
  ''' Set by any edit after loading and cleared after a successful save; saveData returns early
  ''' while it is false.
  ''' </summary>
  Private _changed As YesNoResult = YesNoResult.createNo
  Public Event changed As EventHandler
  Public Sub onChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    _changed.setTrue()
    checkControl(sender, True)
    RaiseEvent changed(sender, e)
  End Sub

  ''' <summary>
  ''' Auto-start state as last read from or written to the registry, so saveData touches the
  ''' registry only when the box was toggled.
  ''' </summary>
  Dim _autoStartOld As Boolean
  Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
    If Me.DesignMode Then Return
  End Sub
  Public Function checkReady() As YesNoResult
    Return YesNoResult.mYes
  End Function
  Private _Loaded As Boolean = False
  Public Sub loadData()
    If Me.DesignMode Then Return

    Try
      If Not MyHub.mBase.isMonitHost Then
        xGroupName.Enabled = False
      End If
      txtCompany.Text = MyHub.mBase.mGlobalProperty.mWarehouseName
      xWarehouseCode.Text = MyHub.mBase.mGlobalProperty.mWarehouseCode

      xIAmServer.Checked = MyHub.mBase.isMonitHost
      ' Client is kept as the inverse of the host box.
      xIsClient.Checked = Not xIAmServer.Checked

      Dim sPath As String
      Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(autoRunKey, False)
        sPath = CStr(key.GetValue(UCOptionNormal.autoRunName))
      End Using
      ' Any non-empty value under the name counts as enabled, whatever path it holds.
      chkStart.Checked = (Not String.IsNullOrEmpty(sPath))
      _autoStartOld = chkStart.Checked
      xShowUserTitle.Checked = MyHub.mBase.mGlobalProperty.mShowUserTitle

      ' Set only after the controls are filled, so change events raised by the assignments above
      ' are dropped by valueChanged.
      mLoaded = True
      Me.checkControl(Me, False)
    Catch ex As Exception
      ' On failure mLoaded stays false, so saveData will do nothing.
      MyHub.mBase.mDebugLog.writerError(Me, ex)
    End Try
  End Sub
  Public Function saveData() As SuccessFailResult
    Dim ret As SuccessFailResult = SuccessFailResult.createDoNothing()
    If Not mLoaded Then Return ret
    If _changed.isFalse() Then Return ret

    Try
      ' throwIfFalse turns a failed log result into an exception, which the Catch below reports.
      Dim dic As IDictionary = MyHub.mBase.mOperationLog.beginAndCreateFirstDictionary("AutoStart", _autoStartOld, chkStart.Checked).throwIfFalse().mValue
      If _autoStartOld <> chkStart.Checked Then
        AddStart(chkStart.Checked)
        _autoStartOld = chkStart.Checked
      End If
      MyHub.mBase.mOperationLog.addToDictionary(dic, "WarehouseName", MyHub.mBase.mGlobalProperty.mWarehouseName, txtCompany.Text).throwIfFalse()
      MyHub.mBase.mGlobalProperty.mWarehouseName = txtCompany.Text

      MyHub.mBase.mOperationLog.addToDictionary(dic, "WarehouseCode", MyHub.mBase.mGlobalProperty.mWarehouseCode, xWarehouseCode.Text.Trim).throwIfFalse()
      MyHub.mBase.mGlobalProperty.mWarehouseCode = xWarehouseCode.Text.Trim
      ' Holds the host role from before the overwrite; for example, False before and True checked
      ' now sets mRestartFlag below.
      Dim bRestartDataCollect As Boolean = MyHub.mBase.isMonitHost
      MyHub.mBase.mOperationLog.addToDictionary(dic, "IsMonitHost", bRestartDataCollect, xIAmServer.Checked).throwIfFalse()

      MyHub.mBase.isMonitHost = xIAmServer.Checked
      MyHub.mBase.mOperationLog.addToDictionary(dic, "ShowUserTitle", MyHub.mBase.mGlobalProperty.mShowUserTitle, xShowUserTitle.Checked).throwIfFalse()

      MyHub.mBase.mGlobalProperty.mShowUserTitle = xShowUserTitle.Checked
      If bRestartDataCollect <> MyHub.mBase.isMonitHost Then
        MyHub.mBase.mRestartFlag = True
      End If
      MyHub.mBase.mAppLog.addUserLog(EMLogType.Modify, ExtendModuleEnum.manager, My.Resources.rsChangedSystemOptionNormal, dic)
      Me.checkControl(Me, False)
      _changed.setFalse()
      Return ret.setTrue()
    Catch ex As Exception
      Return MyHub.mBase.createExceptionResultAndLog("{4BC852DF-44C3-402D-A3A3-31CC5B93BD61}", ex, "save failed")
    End Try
  End Function

  Public Sub AddStart(ByVal bAdd As Boolean)
    Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(autoRunKey, True)

    If bAdd Then
      ' Registry writes under LocalMachine need write access to that hive.
      key.SetValue(autoRunName, Application.ExecutablePath)
    Else
      ' Checked first because DeleteValue throws when the value does not exist.
      If key.GetValue(autoRunName) IsNot Nothing Then
        key.DeleteValue(autoRunName)
      End If

    End If
    End Using
  End Sub

  Private Sub UCOptionNormal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    If Me.DesignMode Then Return
    loadData()
  End Sub




  ''' <summary>
  ''' Shared handler for all six editable controls.
  ''' </summary>
  Private Sub valueChanged(sender As Object, e As EventArgs) Handles chkStart.CheckedChanged, xWarehouseCode.TextChanged, txtCompany.TextChanged, xIsClient.CheckedChanged, xIAmServer.CheckedChanged, xShowUserTitle.CheckedChanged
    If Me.DesignMode Then Return
    If Not mLoaded Then Return
    Me.onChanged(sender, e)
  End Sub

  Public Property mLoaded As Boolean
    Get
      Return _Loaded
    End Get
    Set(value As Boolean)
      _Loaded = value
    End Set
  End Property
End Class
