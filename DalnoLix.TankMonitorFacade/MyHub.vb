' Holds the facade's shared state: the main object, the host MDI window, a cache of open
' configuration dialogs and a run token. showForm opens one dialog per form kind and reuses it
' while it is alive. The FormClosed handler and closeForm drop entries from that cache, and
' disposeHub releases everything. canRun gates background work on the global hub and on mMain's
' halt and pause flags. When a token is passed, canRun also checks that it still equals the
' current run GID.
Imports Lorvinix.Contracts.DBProxy.V1
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts.Base
Imports DalnoLix.TankMonitor
Imports Lorvinix.ShareModule
Imports DalnoLix.Entity
Imports DalnoLix.ShareModule
Imports Lorvinix.Helper

Public Module MyHub
    Public Enum EMMyForm
        emModbusServer = 1

        ''' <summary>
        ''' 數據庫導出同步配置
        ''' </summary>
        ''' <remarks></remarks>
        emDatabaseServer = 2

        ''' <summary>
        ''' OPCMaxServer配置
        ''' </summary>
        ''' <remarks></remarks>
        emOPCServer = 3

    End Enum



    Private _tankMonitorFacadeMain As TankMonitorFacadeMain

    Public ReadOnly Property mBase As GlobalBase
        Get
            ' Forwards to the global hub, so this module and the rest of the program share one
            ' GlobalBase.
            Return DalnoLix.MyHub.mBase
        End Get
    End Property

    Public Property mMain As TankMonitorFacadeMain
        Set(ByVal value As TankMonitorFacadeMain)
            _tankMonitorFacadeMain = value
        End Set
        Get
            Return _tankMonitorFacadeMain
        End Get
    End Property
    Public mMyForm As FMTMFMain
    Private _MDIInterface As Contracts.Main.IMDIForm
    Public Property globalMainForm() As Contracts.Main.IMDIForm
        Get
            Return _MDIInterface
        End Get
        Set(ByVal value As Contracts.Main.IMDIForm)
            _MDIInterface = value
        End Set
    End Property
    ''' <summary>
    ''' Keyed by form kind; an entry exists only from creation until close, so a second request for
    ''' the same kind activates the open window instead of opening another.
    ''' </summary>
    Private _formDict As New Dictionary(Of EMMyForm, System.Windows.Forms.Form)
    Public Sub showForm(ByVal pFrmEM As EMMyForm)
        Dim frm As Form = Nothing
        If (_formDict.ContainsKey(pFrmEM)) Then
            If (Not _formDict(pFrmEM).IsDisposed) Then
                _formDict(pFrmEM).Activate()
                Exit Sub
            Else
                ' A disposed form cannot be shown again, so its stale entry is removed and a new
                ' form is built below.
                _formDict.Remove(pFrmEM)
            End If
        End If

        Select Case pFrmEM
            Case EMMyForm.emModbusServer
                frm = New FrmModbusValueIndex
                _formDict.Add(EMMyForm.emModbusServer, frm)
            Case EMMyForm.emDatabaseServer
                frm = New FrmDBExportConfig
                _formDict.Add(EMMyForm.emDatabaseServer, frm)
            ' Case Else also catches emOPCServer and any undefined value, and all of them are
            ' cached under the emOPCServer key.
            Case Else
                frm = New FrmOPCServerConfig
                _formDict.Add(EMMyForm.emOPCServer, frm)
        End Select
        AddHandler frm.FormClosed, AddressOf Frm_FormClosed
        ' ShowDialog blocks until the dialog closes, and by then Frm_FormClosed has removed the
        ' cache entry, so the form is disposed right after.
        frm.ShowDialog(CType(globalMainForm, IWin32Window))
        frm.Dispose()
    End Sub
    Public Sub closeForm(ByVal pFrmEM As EMMyForm)
        If (Not _formDict Is Nothing AndAlso _formDict.Count <> 0) Then
            If (_formDict.ContainsKey(pFrmEM)) Then
                Dim frm = _formDict(pFrmEM)
                ' The entry is removed before Close, so the FormClosed handler raised by Close
                ' finds nothing left to remove.
                _formDict.Remove(pFrmEM)
                If (Not frm.IsDisposed) Then
                    frm.Close()
                    frm.Dispose()
                End If
            End If
        End If
    End Sub

    Private Sub Frm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        If (_formDict.ContainsValue(sender)) Then
            For Each key In _formDict.Keys
                ' Exit For right after Remove is needed, because continuing to enumerate Keys
                ' after changing the dictionary would throw.
                If (_formDict(key).Equals(sender)) Then
                    _formDict.Remove(key)
                    Exit For
                End If
            Next
        End If
    End Sub

    Public Sub disposeHub()
        'Facade
        _tankMonitorFacadeMain = Nothing
        mMyForm = Nothing
        _MDIInterface = Nothing


        If (Not _formDict Is Nothing) Then
            _formDict.Clear()
        End If
        ' closeForm checks the dictionary for Nothing, so it can still be called after this.
        _formDict = Nothing
    End Sub

    ''' <summary>
    ''' Run token handed out by getRunGID; resetRunGID replaces it, so work started under the old
    ''' value fails the check in canRun(pRunState).
    ''' </summary>
    Dim sRunGID As Guid = Guid.NewGuid

    Public Function getRunGID() As Guid
        Return sRunGID
    End Function
    Public Sub resetRunGID()
        sRunGID = Guid.NewGuid
    End Sub
    Public Function canRun() As OKCancelResult
        Try
            DalnoLix.MyHub.canRun.throwIfCancelOrUnknown()
            ' A missing main object counts as halted, and pause cancels just as halt does. Any
            ' exception, including the one thrown when the global hub refuses, becomes an
            ' exception-cancel result instead of escaping.
            If mMain Is Nothing OrElse mMain.mHalt Then Return OKCancelResult.mCancel
            If mMain.isPause Then Return OKCancelResult.mCancel
            Return OKCancelResult.mOK
        Catch ex As Exception
            Return OKCancelResult.createExceptionCancel(ex.Message, ex)
        End Try
    End Function

    Public Function canRun(ByVal pRunState As Object) As OKCancelResult
        Try
            Dim sRunGID2 As Guid = Guid.Empty
            ' Nothing, or a value that does not parse as a GUID, skips the token check and leaves
            ' sRunGID2 Empty. Example: a worker started with token A calls this after resetRunGID
            ' set B; A parses, differs from B, and mCancel is returned before the global checks
            ' run.
            If pRunState Is Nothing Then
            ElseIf Guid.TryParse(pRunState.ToString, sRunGID2) Then
                If (sRunGID2 <> sRunGID) Then Return OKCancelResult.mCancel
            End If
            canRun().throwIfCancelOrUnknown()
            ' The token is compared again after the global checks, so a token that differs at this
            ' point still yields mCancel.
            If sRunGID2 <> Guid.Empty AndAlso sRunGID2 <> sRunGID Then Return OKCancelResult.mCancel
            Return OKCancelResult.mOK
        Catch ex As Exception
            Return OKCancelResult.createExceptionCancel(ex.Message, ex)
        End Try
    End Function
End Module
