' Two classes are defined here. UCOptionAddIns is an options panel that finds add-ins exposing
' IAddInMainHostView through AddInStore, lists them in the dsAssembly table, and saves each row's
' Used flag to the local register. CommunicationInfoItem is a toolbar button whose icon shows
' incoming, outgoing or failed traffic and falls back to the idle icon after about half a second.
' Its show methods share _lock and _resetTime, and each queued reset uses them to check whether a
' newer state has replaced its own.
Imports System.AddIn.Hosting
Imports System.AddIn
Imports System.Collections.ObjectModel
Imports System.Windows.Forms
Imports System.ComponentModel
Imports DalnoLix.HostSide

Public Class UCOptionAddIns
    Implements DalnoLix.Entity.IFormPart
    Public Event changed As EventHandler Implements DalnoLix.Entity.IFormPart.changed

    ''' <summary>
    ''' Holds the tokens from the latest FindAddIns call, replaced each time the list loads.
    ''' </summary>
    Private _AddInMainTokens As Collection(Of AddInToken)


    ''' <summary>
    ''' Apart from the design-mode exit this does nothing, so callers that run it before raising
    ''' changed get no extra checks.
    ''' </summary>
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean) Implements DalnoLix.Entity.IFormPart.checkControl
        If Me.DesignMode Then
            Return
        End If

    End Sub

    ''' <summary>
    ''' The Try body cannot throw, so this always returns True and pThrowException has no effect.
    ''' </summary>
    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements DalnoLix.Entity.IFormPart.checkReady
        Try

            Return True
        Catch ex As Exception
            If pThrowException Then Throw ex
            Return False
        End Try
    End Function

    ''' <summary>
    ''' mLoaded is set only after the list loads without an exception, and saveData checks it, so a
    ''' save that runs before a load writes nothing to the register.
    ''' </summary>
    Public Sub loadData() Implements DalnoLix.Entity.IFormPart.loadData
        loadAddInsList()
        mLoaded = True
    End Sub

    Private Sub loadAddInsList()
        _AddInMainTokens = AddInStore.FindAddIns(GetType(IAddInMainHostView), mBase.mGlobalProperty.addInPipeRoot, New String() {mBase.mGlobalProperty.addInDirectory})
        ' When no add-ins are found, this returns before Clear, so rows from an earlier load stay
        ' in the table.
        If _AddInMainTokens Is Nothing OrElse _AddInMainTokens.Count <= 0 Then Return

        dsAssembly.AssemblyInfo.Clear()

        Dim AddInInfoRow As ExtendAssembly.AssemblyInfoRow
        For Each mAddInToken As AddInToken In _AddInMainTokens
            AddInInfoRow = dsAssembly.AssemblyInfo.NewAssemblyInfoRow()
            AddInInfoRow.AssemblyProduct = mAddInToken.Name
            AddInInfoRow.AssemblyTitle = mAddInToken.Publisher
            AddInInfoRow.AssemblyVersion = mAddInToken.Version
            AddInInfoRow.AssemblyDescription = mAddInToken.Description
            AddInInfoRow.AssemblyFile = mAddInToken.AddInFullName
            ' The flag is read under the product name and defaults to the "False" string, so an
            ' add-in with no stored value starts unchecked. Boolean.Parse throws if the stored
            ' text is not True or False.
            AddInInfoRow.Used = Boolean.Parse(mBase.mLocalRegister.getValue(mBase.mLocalRegister.mAddInsRegKey, AddInInfoRow.AssemblyProduct, Boolean.FalseString))

            ' Rows are keyed by version and product. If two tokens share both, only the first
            ' becomes a row. AcceptChanges marks the new row as unchanged.
            If dsAssembly.AssemblyInfo.FindByAssemblyVersionAssemblyProduct(AddInInfoRow.AssemblyVersion, AddInInfoRow.AssemblyProduct) Is Nothing Then
                dsAssembly.AssemblyInfo.AddAssemblyInfoRow(AddInInfoRow)
                dsAssembly.AssemblyInfo.AcceptChanges()
            End If
        Next
    End Sub

    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements DalnoLix.Entity.IFormPart.saveData
        If Not mLoaded Then Return

        ' Values are stored under the product name alone. Two rows with the same product and
        ' different versions write to one key, so the later row in the table wins.
        For Each AddInInfoRow As ExtendAssembly.AssemblyInfoRow In dsAssembly.AssemblyInfo
            mBase.mLocalRegister.setValue(mBase.mLocalRegister.mAddInsRegKey, AddInInfoRow.AssemblyProduct, AddInInfoRow.Used)
        Next
    End Sub

    Private Sub UCOptionAddIns_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If Not Me.DesignMode Then loadData()
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.DesignMode Then Return

        ' Edits made before mLoaded is set, such as while the grid fills, do not raise changed.
        If Not mLoaded Then Return

        checkControl(sender, True)

        RaiseEvent changed(sender, EventArgs.Empty)
    End Sub

    Public Property mLoaded As Boolean Implements DalnoLix.Entity.IFormPart.mLoaded

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Only clicks in the select column count as a change. The event fires on the click itself,
        ' whether or not the cell value has changed yet.
        If e.ColumnIndex = ColumnSelect.Index Then
            checkControl(sender, True)

            RaiseEvent changed(sender, EventArgs.Empty)
        End If
    End Sub
End Class


Public Class CommunicationInfoItem
    Inherits DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' True after showDisconnect and False after showConnect. Traffic icons leave it unchanged.
    ''' </summary>
    Public mDisconnect As Boolean = False

    Public Sub New(ByVal pName As String, ByVal pText As String)
        MyBase.New(pName, pText)

        ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Image = My.Resources.rComm_16
        mDisconnect = False
    End Sub

    ''' <summary>
    ''' All four stamps start at construction time, so a showIn, showOut or showFail in the first
    ''' second after construction returns without changing the icon.
    ''' </summary>
    Private _InTime As Date = Date.Now
    Private _OutTime As Date = Date.Now
    Private _FailTime As Date = Date.Now
    Private _disConnectTime As Date = Date.Now
    Private _lock As New Object
    Public Sub showIn()
        Try
            SyncLock _lock
                Dim subNow As Date = Date.Now
                ' Limits the In icon to at most once per second and drops calls in between.
                If subNow.Subtract(_InTime).TotalMilliseconds < 1000 Then Return

                ' If Out was shown less than 50 ms ago, the call is retried 50 ms later on the
                ' thread pool so the Out icon stays visible. For example, Out at t=0 and In at
                ' t=20 retries at about t=70, when 70 ms have passed, so In is shown.
                If subNow.Subtract(_OutTime).TotalMilliseconds < 50 Then

                    System.Threading.ThreadPool.QueueUserWorkItem(Sub() showInLater())
                    Return
                End If

                Me.Image = My.Resources.rComm_In_16
                _InTime = subNow
                ' The same timestamp goes to the queued reset. That reset clears the icon only if
                ' _resetTime still holds this value.
                _resetTime = subNow
                System.Threading.ThreadPool.QueueUserWorkItem(AddressOf Me.reset, subNow)
            End SyncLock
        Catch ex As Exception
            If mBase IsNot Nothing AndAlso mBase.mDebugLog IsNot Nothing Then
                mBase.mDebugLog.writeOftenError(Me, ex, "", "CommunicationInfoItem.showIn")
            End If
        End Try

    End Sub

    Protected Sub showInLater()
        System.Threading.Thread.Sleep(50)
        showIn()
    End Sub

    Public Sub showOut()
        Try
            SyncLock _lock
                Dim subNow As Date = Date.Now
                If subNow.Subtract(_OutTime).TotalMilliseconds < 1000 Then Return

                ' Mirrors showIn: an Out within 50 ms of an In waits and retries.
                If subNow.Subtract(_InTime).TotalMilliseconds < 50 Then

                    System.Threading.ThreadPool.QueueUserWorkItem(Sub() showOutLater())
                    Return
                End If


                Me.Image = My.Resources.rComm_Out_16
                _OutTime = subNow
                _resetTime = subNow
                System.Threading.ThreadPool.QueueUserWorkItem(AddressOf Me.reset, subNow)
            End SyncLock
        Catch ex As Exception
            If mBase IsNot Nothing AndAlso mBase.mDebugLog IsNot Nothing Then
                mBase.mDebugLog.writeOftenError(Me, ex, "", "CommunicationInfoItem.showOut")
            End If
        End Try

    End Sub

    Protected Sub showOutLater()
        System.Threading.Thread.Sleep(50)
        showOut()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If

        MyBase.Dispose(disposing)
    End Sub

    Public Sub showFail()
        SyncLock _lock
            Dim subNow As Date = Date.Now
            ' Unlike showIn and showOut, this has no 50 ms deferral and no Try block, so an
            ' exception here reaches the caller.
            If subNow.Subtract(_FailTime).TotalMilliseconds < 1000 Then Return

            Me.Image = My.Resources.rComm_Fail_16
            _FailTime = subNow
            _resetTime = subNow
            System.Threading.ThreadPool.QueueUserWorkItem(AddressOf Me.reset, subNow)
        End SyncLock
    End Sub

    Public Sub showConnect()
        SyncLock _lock
            Me.Image = My.Resources.rComm_Connect_16

            ' Date.MinValue never matches a queued reset's timestamp, so the connect icon stays
            ' until the next traffic call.
            _resetTime = Date.MinValue
            mDisconnect = False
        End SyncLock
    End Sub

    Public Sub showDisconnect()
        SyncLock _lock
            Me.Image = My.Resources.rComm_Disconnect_16
            _resetTime = Date.MinValue
            mDisconnect = True
        End SyncLock
    End Sub

    Private _resetTime As Date
    Protected Sub reset(ByVal pResetBegin As Date)
        ' The sleep runs outside the lock so show calls are not blocked while the reset waits.
        System.Threading.Thread.Sleep(500)
        If Visible = False OrElse IsDisposed Then Return

        Try
            SyncLock _lock
                ' Resets to the idle icon only if no newer state was set since this reset was
                ' queued. A later showIn, showOut, showFail, showConnect or showDisconnect changes
                ' _resetTime away from pResetBegin, so its icon is kept.
                If _resetTime = pResetBegin Then
                    resetCore()
                End If
            End SyncLock
        Catch ex As Exception
            If mBase IsNot Nothing AndAlso mBase.mDebugLog IsNot Nothing Then
                mBase.mDebugLog.writeOftenError(Me, ex, "", "CommunicationInfoItem.reset")
            End If
        End Try

    End Sub

    Private Sub resetCore()
        Me.Image = My.Resources.rComm_16
    End Sub
End Class
