''' <summary>
''' An options panel that shows general settings held in MyHub.mBase and its mGlobalProperty, plus
''' whether the executable is registered to start with Windows under the HKLM Run key. The Load
''' handler calls loadData, which fills the controls and only then sets mLoaded, so valueChanged
''' raises no changed event while the controls are being filled. saveData copies the controls back,
''' writes or removes the Run entry through AddStart, and persists the global properties only when
''' asked to.
''' </summary>
Public Class FrmOptionNormal
    Implements Entity.IFormPart
    ''' <summary>
    ''' Registry path that loadData and AddStart use with autoRunName as the value name.
    ''' </summary>
    Public Const autoRunKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
    Public Const autoRunName As String = "Entis MAX"
    Public Event changed As System.EventHandler
    Private _Loaded As Boolean = False
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean) Implements Entity.IFormPart.checkControl
        If Me.DesignMode Then
            Return
        End If
    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements Entity.IFormPart.checkReady
        Try
            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            Else
                Return False
            End If
        End Try
    End Function

    Public Sub loadData() Implements Entity.IFormPart.loadData
        If Me.DesignMode Then
            Return
        End If
        If Not MyHub.mBase.mLocalIsServer Then
            xGroupName.Enabled = False
        End If
        txtCompany.Text = MyHub.mBase.mGlobalProperty.mWarehouseName
        xWarehouseCode.Text = MyHub.mBase.mGlobalProperty.mWarehouseCode
        xIAmServer.Checked = MyHub.mBase.mLocalIsServer
        ' The client box is set as the opposite of the server box when loading.
        xIsClient.Checked = Not xIAmServer.Checked

        '开机启动项
        Dim regkey As Microsoft.Win32.RegistryKey
        ' Opened read-only under HKLM, so reading this setting needs only read rights to that key.
        regkey = My.Computer.Registry.LocalMachine.OpenSubKey(autoRunKey, False)
        Dim strEXE As String = regkey.GetValue(autoRunName)
        regkey.Close()
        ' Start-up shows as on whenever the Run value exists and is non-empty; the stored path is
        ' not compared with the current executable.
        chkStart.Checked = Not String.IsNullOrEmpty(strEXE)

        xShowUserTitle.Checked = MyHub.mBase.mGlobalProperty.mShowUserTitle
        mLoaded = True
        checkControl(Me, False)
    End Sub

    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements Entity.IFormPart.saveData
        ' Saving is skipped until loadData has run, so blank controls cannot overwrite stored
        ' settings.
        If Not mLoaded Then Return
        AddStart(chkStart.Checked)
        MyHub.mBase.mGlobalProperty.mWarehouseName = txtCompany.Text
        MyHub.mBase.mGlobalProperty.mWarehouseCode = xWarehouseCode.Text.Trim
        MyHub.mBase.mLocalIsServer = xIAmServer.Checked
        MyHub.mBase.mGlobalProperty.mShowUserTitle = xShowUserTitle.Checked
        ' When pSaveToStorage is False, only the in-memory values change.
        If pSaveToStorage Then MyHub.mBase.mGlobalProperty.save(Nothing)

        checkControl(Me, False)
    End Sub
    Public Sub AddStart(ByVal bAdd As Boolean)
        Dim regkey As Microsoft.Win32.RegistryKey
        ' Opened writable under HKLM, so saving needs write rights to that key.
        regkey = My.Computer.Registry.LocalMachine.OpenSubKey(autoRunKey, True)

        If bAdd Then '开机运行
            ' Replaces any existing value with this executable's path.
            regkey.SetValue(autoRunName, Application.ExecutablePath)
        Else ' 开机不运行
            ' DeleteValue is only called when the value is present.
            If Not (regkey.GetValue(autoRunName) Is Nothing) Then regkey.DeleteValue(autoRunName)
        End If
        regkey.Close()
    End Sub
    Private Sub FrmOptionNormal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Me.DesignMode Then
            loadData()
        End If
    End Sub

    Private Sub valueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompany.TextChanged, xIsClient.CheckedChanged, xIAmServer.CheckedChanged, chkStart.CheckedChanged, xShowUserTitle.CheckedChanged, xWarehouseCode.TextChanged
        If Me.DesignMode Then Return
        ' Ignores the events raised while loadData fills the controls.
        If Not mLoaded Then Return
        checkControl(sender, True)
        RaiseEvent changed(sender, e)
    End Sub

    Public Property mLoaded As Boolean Implements Entity.IFormPart.mLoaded
        Get
            Return _Loaded
        End Get
        Set(value As Boolean)
            _Loaded = value
        End Set
    End Property
End Class
