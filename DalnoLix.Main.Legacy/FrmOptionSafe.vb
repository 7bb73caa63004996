''' <summary>
''' Options panel that copies five security and log settings between its controls and
''' MyHub.mBase.mGlobalProperty. The Load handler calls loadData, which fills the controls and only
''' then sets mLoaded. Until mLoaded is set, the change handlers stay silent and saveData does
''' nothing. saveData writes the control values back and writes them to storage only when asked.
''' checkControl runs again after loading, after saving and after each edit, to refresh which
''' controls are enabled.
''' </summary>
Public Class FrmOptionSafe
    Implements Entity.IFormPart
    Public Event changed As EventHandler
    Private _Loaded As Boolean = False
    Public Property mLoaded As Boolean Implements Entity.IFormPart.mLoaded
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property
    Public Sub New()

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements Entity.IFormPart.saveData
        ' Without this guard, the controls' default values would overwrite the stored settings if
        ' the panel was never loaded.
        If mLoaded = False Then Exit Sub
        MyHub.mBase.mGlobalProperty.mAutoClearAppLog = chkClearLog.Checked
        MyHub.mBase.mGlobalProperty.mLogSaveMonth = CInt(xLogSaveMonth.Value)
        MyHub.mBase.mGlobalProperty.mNeedCheckRight = chkRight.Checked
        MyHub.mBase.mGlobalProperty.mAutoLogout = xAutoLogout.Checked
        MyHub.mBase.mGlobalProperty.mAutoLogoutTimeout = CInt(xAutoLogoutTime.Value)
        ' With False, only the in-memory property object changes; save(Nothing) is what writes it
        ' to storage.
        If pSaveToStorage = True Then MyHub.mBase.mGlobalProperty.save(Nothing)
        Me.checkControl(Me, False)
    End Sub
    Private Sub valueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkClearLog.CheckedChanged, chkRight.CheckedChanged, xAutoLogout.CheckedChanged, xLogSaveMonth.ValueChanged, xAutoLogoutTime.ValueChanged
        If Me.DesignMode = True Then Exit Sub
        ' The assignments in loadData fire these handlers while mLoaded is still False, so no
        ' changed event is raised while loading.
        If mLoaded = False Then Exit Sub
        Me.checkControl(sender, True)
        RaiseEvent changed(sender, e)
    End Sub

    Public Sub loadData() Implements Entity.IFormPart.loadData
        chkClearLog.Checked = MyHub.mBase.mGlobalProperty.mAutoClearAppLog
        xLogSaveMonth.Value = CType(MyHub.mBase.mGlobalProperty.mLogSaveMonth, Decimal)
        chkRight.Checked = MyHub.mBase.mGlobalProperty.mNeedCheckRight
        xAutoLogout.Checked = MyHub.mBase.mGlobalProperty.mAutoLogout
        xAutoLogoutTime.Value = MyHub.mBase.mGlobalProperty.mAutoLogoutTimeout
        ' This is set only after every control is filled, so those assignments are not treated as
        ' user edits.
        mLoaded = True
        Me.checkControl(Me, False)
    End Sub

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean) Implements Entity.IFormPart.checkControl
        If Me.DesignMode = True Then Exit Sub
        ' The checkbox is enabled only when the current user holds the purview named in its Tag.
        chkRight.Enabled = MyHub.mBase.mUserManager.mRightManager.checkPurview(CStr(chkRight.Tag))
        ' The months-to-keep field matters only while automatic log clearing is checked.
        If chkClearLog.Checked Then
            Label11.Enabled = True
            xLogSaveMonth.Enabled = True
        Else
            Label11.Enabled = False
            xLogSaveMonth.Enabled = False
        End If
    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements Entity.IFormPart.checkReady
        Try
            Return True
        Catch ex As Exception
            If pThrowException = True Then
                Throw ex
            Else
                Return False
            End If
        End Try
    End Function

    Private Sub FrmOptionSafe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode = True Then Exit Sub
        Me.loadData()
    End Sub

    ''' <summary>
    ''' Text typed into a NumericUpDown does not reach Value until it is validated, so key presses
    ''' are reported as changes here as well.
    ''' </summary>
    Private Sub udLogNum_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xLogSaveMonth.KeyUp, xAutoLogoutTime.KeyUp
        If Me.DesignMode = True Then Exit Sub
        If mLoaded = False Then Exit Sub
        Me.checkControl(sender, True)
        RaiseEvent changed(sender, EventArgs.Empty)
    End Sub

End Class
