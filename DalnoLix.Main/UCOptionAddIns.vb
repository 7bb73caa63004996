' Shows the plugin manager's plugins in a grid with a toggleable enable column and writes the
' choices back. On Load, outside the designer, loadData binds the list, records each plugin's name
' and enable flag into _LogDict through the operation log, and sets mLoaded. Edits to the enable
' column raise changed. saveData does nothing until the control is loaded; after that it updates
' each flag in the log dictionary, stores it in the local register under the add-ins key, and
' writes one user log entry.
Imports DalnoLix.Entity
Imports DalnoLix.Contracts.Base

Public Class UCOptionAddIns
    Implements IFormPart

    Public Event changed As EventHandler Implements IFormPart.changed


    Public Sub checkControl(sender As Object, pIsChange As Boolean)
        If DesignMode Then Return


    End Sub

    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean Implements IFormPart.checkReady
        Try
            Return True
        Catch ex As Exception
            If pThrowException Then Throw ex
            Return False
        End Try
    End Function


    Public Sub loadData() Implements IFormPart.loadData
        loadPlugins()
        mLoaded = True
    End Sub

    Private Sub loadPlugins()
        ' Any missing piece (no base, no manager, manager not initialised, empty list) leaves the
        ' grid unbound and _LogDict unfilled, though loadData still marks the control loaded.
        If mBase Is Nothing OrElse mBase.mPluginManager Is Nothing Then
            Return
        End If

        If mBase.mPluginManager.mInitResult.isFalseOrNothing Then
            Return
        End If

        If mBase.mPluginManager.mPluginList.Count <= 0 Then
            Return
        End If

        xBindingSource.DataSource = mBase.mPluginManager.mPluginList
        Dim xItem As PluginManagerItem
        For Each xItem In mBase.mPluginManager.mPluginList
            ' The current enable flag is passed in both value positions, giving one entry per
            ' plugin name that saveData later updates.
            mBase.mOperationLog.addToDictionaryIfNullAutoBegin(_LogDict, xItem.mName, xItem.mEnable, xItem.mEnable)
        Next
    End Sub

    Public Sub saveData(pSaveToStorage As Boolean) Implements IFormPart.saveData
        ' Without loadData there are no recorded entries to update, so saving is skipped.
        If Not mLoaded Then Return

        Try
            Dim xItem As PluginManagerItem
            For Each xItem In mBase.mPluginManager.mPluginList
                ' A failed update throws, skipping the register write for this and every later
                ' plugin as well as the user log; the catch logs it and shows a message box.
                mBase.mOperationLog.updateDictionaryNewValue(_LogDict, xItem.mName, xItem.mEnable).throwIfFalse()

                mBase.mLocalRegister.setValue( _
                    mBase.mLocalRegister.mAddInsRegKey, xItem.mName, xItem.mEnable)
            Next

            mBase.mOperationLog.addUserLog( _
                EMLogType.modify, _
                ExtendModuleEnum.manager, _
                My.Resources.rsChangedSystemOptionPlugin, _
                _LogDict)
        Catch ex As Exception
            mBase.createExceptionResultAndLogAndMsgbox("{FE8FD30A-E89D-4305-8A1F-4DC7043D4187}", ex, "UCOptionAddIns.saveData")
        End Try

    End Sub

    Private Sub UCOptionAddIns_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If DesignMode Then Return

        loadData()
    End Sub

    Private _LogDict As IDictionary = Nothing


    Private _Loaded As Boolean = False

    Public Property mLoaded As Boolean Implements IFormPart.mLoaded
        Get
            Return _Loaded
        End Get
        Set(value As Boolean)
            _Loaded = value
        End Set
    End Property



    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If DesignMode Then Return
        If Not mLoaded Then Return
        ' Header-row events carry row index -1 and are ignored.
        If e.RowIndex < 0 Then Return

        If e.ColumnIndex = xColumnEnable.Index Then
            checkControl(sender, True)
            RaiseEvent changed(sender, EventArgs.Empty)
        End If
    End Sub

    Private Sub DataGridView1_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        If DataGridView1.CurrentCell.ColumnIndex = xColumnEnable.Index Then
            If (DataGridView1.IsCurrentCellDirty) Then
                ' A checkbox cell stays dirty until focus leaves it. Committing on each dirty
                ' change makes CellValueChanged fire as soon as the box is clicked, so changed is
                ' raised at once.
                DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End If
    End Sub
End Class
