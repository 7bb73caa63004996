' Shows and edits general settings: warehouse name and code, whether this machine is the
' monitoring host, whether to show the user title, and whether the program starts with Windows.
' loadData fills the controls from MyHub.mBase and the machine-wide Run registry key, then sets
' mLoaded. Only after that do edits raise changed and let saveData write values back. The
' autostart registry entry is rewritten only when the checkbox differs from the state last read or
' written.
Imports DalnoLix.Entity
Imports DalnoLix.Base
Imports Microsoft.Win32

Public Class FrmOptionNormal
    Implements IFormPart

    Public Const autoRunKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
    Public Const autoRunName As String = "Entis MAX"

    Public Event changed As EventHandler Implements IFormPart.changed

    Public Sub checkControl(sender As Object, pIsChange As Boolean)
        If DesignMode Then Exit Sub

    End Sub
    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean Implements IFormPart.checkReady
        Try

            checkReady = True
        Catch ex As Exception
            If pThrowException Then Throw ex

            checkReady = False
        End Try
    End Function
    Public Property mLoaded As Boolean = False Implements IFormPart.mLoaded
    ''' <summary>
    ''' Autostart state as last read from or written to the registry, compared in saveData so the
    ''' registry is touched only on a real change.
    ''' </summary>
    Private _autoStartOld As Boolean


    Public Sub loadData() Implements IFormPart.loadData
        If DesignMode Then Exit Sub
        Try

            If Not MyHub.mBase.isMonitHost Then
                xGroupName.Enabled = False
            End If

            txtCompany.Text = MyHub.mBase.mGlobalProperty.mWarehouseName
            xWarehouseCode.Text = MyHub.mBase.mGlobalProperty.mWarehouseCode
            xIAmServer.Checked = MyHub.mBase.isMonitHost
            xIsClient.Checked = Not xIAmServer.Checked

            Dim sAutoRunValue As String
            Using rkRun As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(autoRunKey, False)
                ' A missing value comes back as Nothing, which IsNullOrEmpty below treats as
                ' autostart off.
                sAutoRunValue = CStr(rkRun.GetValue(autoRunName))
            End Using
            chkStart.Checked = Not String.IsNullOrEmpty(sAutoRunValue)
            _autoStartOld = chkStart.Checked

            xShowUserTitle.Checked = MyHub.mBase.mGlobalProperty.mShowUserTitle

            ' Set only after every control is filled, so the change events fired while filling
            ' them are ignored by valueChanged.
            mLoaded = True
            checkControl(Me, False)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        End Try
    End Sub
    Public Sub saveData(pSaveToStorage As Boolean) Implements IFormPart.saveData
        ' Blocks saving after a failed or skipped load, so empty controls never overwrite stored
        ' settings.
        If mLoaded = False Then Exit Sub

        ' This registry write happens even when pSaveToStorage is False.
        If _autoStartOld <> chkStart.Checked Then
            AddStart(chkStart.Checked)
            _autoStartOld = chkStart.Checked
        End If
        MyHub.mBase.mGlobalProperty.mWarehouseName = txtCompany.Text
        MyHub.mBase.mGlobalProperty.mWarehouseCode = xWarehouseCode.Text.Trim()
        MyHub.mBase.isMonitHost = xIAmServer.Checked
        MyHub.mBase.mGlobalProperty.mShowUserTitle = xShowUserTitle.Checked
        If pSaveToStorage Then
            MyHub.mBase.mGlobalProperty.save(Nothing)
        End If
        checkControl(Me, False)
    End Sub

    Public Sub AddStart(bAdd As Boolean)
        Using rkKey As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(autoRunKey, True)
        If bAdd = True Then
            rkKey.SetValue(autoRunName, Application.ExecutablePath)
        Else
            ' DeleteValue with this overload throws when the value is absent, hence the check.
            If Not rkKey.GetValue(autoRunName) Is Nothing Then
                rkKey.DeleteValue(autoRunName)
            End If
        End If
        End Using
    End Sub

    Private Sub FrmOptionNormal_Load(sender As Object, e As EventArgs) Handles Me.Load
        If DesignMode Then Exit Sub
        loadData()
    End Sub

    Private Sub valueChanged(sender As Object, e As EventArgs) Handles txtCompany.TextChanged,
            xIsClient.CheckedChanged, xIAmServer.CheckedChanged,
                chkStart.CheckedChanged, xShowUserTitle.CheckedChanged,
                xWarehouseCode.TextChanged
        If DesignMode Then Exit Sub
        If mLoaded = False Then Exit Sub
        checkControl(sender, True)
        RaiseEvent changed(sender, e)
    End Sub
End Class
