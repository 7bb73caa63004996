' Lets the user maintain tank groups and, when the form is opened for selection, pick some of
' them. LoadData reads the groups through TankGroupDBAccess into _GroupList and shows them in
' xCheckedListBox1 as ValueObject items, with the name as text and the Guid as value. Each add,
' rename, delete or move writes to storage and then calls LoadData to rebuild the list. LoadData
' copies the current checks into mSelectedGroupDict first and re-applies them after reloading, so
' checks survive each refresh. checkControl sets button state after changes, and FormClosed raises
' a shared change event if anything was written.
Imports System.Linq
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200

''' <summary>
'''  组的管理.
''' </summary>
Public Class FrmTankGroup
    ''' <summary>
    ''' 组Guid-组名内存字典。
    ''' </summary>
    ''' <remarks>外部使用该窗体时，窗体会将外部选中的组的Dictionary放置到该变量。窗体退出时，会将稳定选中项同步到该字典。</remarks>
    Public mSelectedGroupDict As New Dictionary(Of Guid, String)
    ''' <summary>
    ''' 用来选择来的.
    ''' </summary>
    Public mForSelect As Boolean = True

    ''' <summary>
    ''' Set only after a write that did not throw; FormClosed uses it to decide whether to announce
    ''' a data change.
    ''' </summary>
    Private _changed As Boolean = False
    ''' <summary>
    ''' Groups as last read by LoadData; add, rename and move look rows up here, so it is replaced
    ''' on every reload.
    ''' </summary>
    Private _GroupList As List(Of DalnoLix.Entity.TankGroupEntity)
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If xCheckedListBox1.CheckedItems.Count = 0 Then
            MsgBox("请至少选中一个组别。", MsgBoxStyle.OkOnly, mBase.appTitle)
            Return
        End If

        ' Items are loaded at this point, so saveChecked rebuilds mSelectedGroupDict from exactly
        ' the checked groups before the caller reads it.
        saveChecked()

        ' Setting DialogResult closes a form shown with ShowDialog and reports OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim lGroupName As String

        ' InputBox returns an empty string when cancelled, so a cancel or an all-blank entry adds
        ' nothing.
        lGroupName = InputBox("请输入新的组别名称。", mBase.appTitle)
        lGroupName = lGroupName.Trim
        If lGroupName.Length > 0 Then
            addGroup(lGroupName)
        End If

        ' The sender here is the button, not the form, so checkControl also evaluates the
        ' selection-dependent buttons.
        checkControl(sender, e)
    End Sub

    Private Sub addGroup(ByVal pGroupName As String)
        Try
            Using lDB As New TankGroupDBAccess
                ' createDefaultData prepares mDefaultData, which is filled in below and written by
                ' submit.
                lDB.createDefaultData()
                With lDB.mDefaultData
                    .fGID = Guid.NewGuid
                    .fGroupName = pGroupName
                    ' Appends after the existing groups. With the highest stored position at 4, the
                    ' new one gets 5.
                    .fGroupIndex = If(_GroupList Is Nothing OrElse _GroupList.Count = 0, 0, _GroupList.Max(Function(p As DalnoLix.Entity.TankGroupEntity) p.fGroupIndex) + 1)
                    .fCreator = mBase.mUserName
                    .fCreateTime = Now
                    .fUpdator = mBase.mUserName
                    .fUpdateTime = Now

                    lDB.submit("")

                    ' Reached only when submit did not throw.
                    _changed = True
                    mBase.mAppLog.addUserLog(DalnoLix.Contracts.Base.EMLogType.Add, DalnoLix.Contracts.Base.ExtendModuleEnum.Config, "添加新罐组" & pGroupName)
                End With
            End Using
        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTankGroup.Add", ex)
            MsgBox("添加不成功。" & ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        End Try

        ' Runs even after a failed add, so the list is reloaded from storage either way.
        LoadData()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim lGID As Guid
        Dim lGroupName As String

        If xCheckedListBox1.SelectedIndex < 0 Then
            MsgBox("请选择要删除的项.", MsgBoxStyle.OkOnly, mBase.appTitle)
            Return
        End If

        If MsgBox("确定要删除选择项吗？", MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.No Then
            Return
        End If

        If xCheckedListBox1.SelectedItem Is Nothing Then
            MsgBox("您要删除的项已不存在，请刷新以后重试。", MsgBoxStyle.OkOnly, mBase.appTitle)
            Return
        End If

        ' Items are ValueObject pairs built in LoadData: text is the group name and theValue is
        ' the Guid.
        Dim lCurValue As Lorvinix.ShareModule.ValueObject = CType(xCheckedListBox1.SelectedItem, Lorvinix.ShareModule.ValueObject)
        lGID = CType(lCurValue.theValue, Guid)
        lGroupName = lCurValue.text

        Try
            Using lDB As New TankGroupDBAccess
                lDB.deleteGroup(lGID)
                _changed = True
                mBase.mAppLog.addUserLog(DalnoLix.Contracts.Base.EMLogType.Delete, DalnoLix.Contracts.Base.ExtendModuleEnum.Config, "删除新罐组" & lGroupName)
            End Using

            ' Inside the Try, so the reload happens only when the delete succeeded.
            LoadData()
        Catch ex As Exception
            mBase.mDebugLog.writerError("TankGroup.Delete", ex)
            MsgBox("删除项时出错：" & ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        End Try

        checkControl(sender, e)
    End Sub

    Private Sub btnReName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim lGID As Guid
        Dim lGroupName As String
        Dim lEntity As DalnoLix.Entity.TankGroupEntity

        If xCheckedListBox1.SelectedIndex < 0 Then
            MsgBox("请选择要修改的项.", MsgBoxStyle.OkOnly, mBase.appTitle)
            Return
        End If
        Dim lCurValue As Lorvinix.ShareModule.ValueObject = CType(xCheckedListBox1.SelectedItem, Lorvinix.ShareModule.ValueObject)
        lGID = CType(lCurValue.theValue, Guid)
        lGroupName = lCurValue.text

        ' The Guid from the list item locates the cached entity, which updateGroup then edits in
        ' place.
        lEntity = _GroupList.Find(Function(p As DalnoLix.Entity.TankGroupEntity) p.fGID = lGID)
        If lEntity Is Nothing Then
            MsgBox("您要修改的项已不存在，请刷新以后重试。", MsgBoxStyle.OkOnly, mBase.appTitle)
            Return
        End If
        ' The current name is the default answer; cancelling returns an empty string, which the
        ' empty-value check below rejects.
        lGroupName = InputBox("请输入新值", mBase.appTitle, lGroupName)
        lGroupName = lGroupName.Trim
        If lGroupName.Length = 0 Then
            MsgBox("不能输入空值", MsgBoxStyle.OkOnly, mBase.appTitle)
            Return
        End If

        updateGroup(lGroupName, lEntity)
    End Sub

    Private Sub updateGroup(ByVal pGroupName As String, ByVal pRow As DalnoLix.Entity.TankGroupEntity)

        Try
            Using lDB As New TankGroupDBAccess
                ' The cached entity is edited before submitting; LoadData below replaces
                ' _GroupList, so a failed update does not leave the edited name in the list.
                pRow.fGroupName = pGroupName
                pRow.fUpdator = mBase.mUserName
                pRow.fUpdateTime = Now

                lDB.updateAndSubmit(pRow)
                _changed = True
                mBase.mAppLog.addUserLog(Of DalnoLix.Entity.TankGroupEntity)(DalnoLix.Contracts.Base.EMLogType.Modify, DalnoLix.Contracts.Base.ExtendModuleEnum.Config, "修改新罐组名为" & pGroupName, pRow)
            End Using
        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTankGroup.Add", ex)
            MsgBox("修改不成功。" & ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        End Try

        LoadData()
    End Sub

    Private Sub saveTable()
        Try
            Using lDB As New TankGroupDBAccess
                ' Writes the whole cached list in one submit; the move handlers mark their two
                ' edited rows with autoSetChanged before calling this.
                lDB.submit(_GroupList, "")
                _changed = True
            End Using
            mBase.mAppLog.addUserLog(DalnoLix.Contracts.Base.EMLogType.Modify, DalnoLix.Contracts.Base.ExtendModuleEnum.Config, "修改罐组顺序")

        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTankGroup.saveTable", ex)
            MsgBox("保存不成功。" + ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        End Try
    End Sub

    Private Sub saveChecked()
        ' On the first LoadData the list is still empty, so a dictionary supplied by the caller is
        ' kept and used to pre-check groups; once items exist the dictionary is rebuilt from the
        ' checks alone.
        If (Me.xCheckedListBox1.Items.Count > 0 OrElse Me.mSelectedGroupDict Is Nothing) Then
            Me.mSelectedGroupDict = New Dictionary(Of Guid, String)
        End If
        For Each lItem As Lorvinix.ShareModule.ValueObject In xCheckedListBox1.CheckedItems
            Me.mSelectedGroupDict.Add(CType(lItem.theValue, Guid), lItem.text)
        Next
    End Sub

    Private Sub LoadData()
        ' Captures the checks before Items.Clear below wipes them.
        saveChecked()

        Using lDB As New TankGroupDBAccess
            _GroupList = lDB.mFunctions.getAllList("")
            xCheckedListBox1.Items.Clear()
            If Not _GroupList Is Nothing AndAlso _GroupList.Count > 0 Then
                For Each lRow As DalnoLix.Entity.TankGroupEntity In _GroupList
                    xCheckedListBox1.Items.Add(New Lorvinix.ShareModule.ValueObject(lRow.fGroupName, lRow.fGID))
                Next
            End If
        End Using

        If Me.mSelectedGroupDict.Count > 0 Then
            For Each lValue As String In Me.mSelectedGroupDict.Values
                ' Matching is by displayed name, not Guid; FindStringExact returns the first
                ' match, so with two groups of the same name only the first is re-checked.
                Dim lidx As Integer = xCheckedListBox1.FindStringExact(lValue)
                If lidx >= 0 Then
                    Me.xCheckedListBox1.SetItemChecked(lidx, True)
                End If
            Next
        End If
    End Sub


    Private Sub FrmTankGroup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' One Modified event is raised per form session, whatever mix of adds, renames, deletes
        ' and moves happened.
        If _changed Then
            TankGroupDBAccess.raiseManualDataChangedEvent(Me, DataRowState.Modified)
        End If
    End Sub

    Private Sub FrmGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadData()

        checkControl(sender, e)
    End Sub

    Private Sub btnCancle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnAllChoise_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAllChoise.Click
        For lIdx As Integer = 0 To Me.xCheckedListBox1.Items.Count - 1
            Me.xCheckedListBox1.SetItemChecked(lIdx, True)
        Next
    End Sub

    Private Sub btnAllNoChoise_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAllNoChoise.Click
        For lIdx As Integer = 0 To Me.xCheckedListBox1.Items.Count - 1
            Me.xCheckedListBox1.SetItemChecked(lIdx, False)
        Next
    End Sub

    Private Sub btnRevChoise_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRevChoise.Click
        For lIdx As Integer = 0 To Me.xCheckedListBox1.Items.Count - 1
            ' Inverts each item's check independently of the others.
            Me.xCheckedListBox1.SetItemChecked(lIdx, Not Me.xCheckedListBox1.GetItemChecked(lIdx))
        Next
    End Sub

    Private Sub xUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xUp.Click
        Dim lValue As Lorvinix.ShareModule.ValueObject
        Dim lPreValue As Lorvinix.ShareModule.ValueObject
        Dim lRow As DalnoLix.Entity.TankGroupEntity
        Dim lPreRow As DalnoLix.Entity.TankGroupEntity
        Dim lIdx As Integer

        If Me.xCheckedListBox1.SelectedIndex < 0 Then
            Exit Sub
        End If
        lIdx = Me.xCheckedListBox1.SelectedIndex
        ' Reads the item above the selection; checkControl enables xUp only when SelectedIndex is
        ' above 0.
        lPreValue = CType(Me.xCheckedListBox1.Items(Me.xCheckedListBox1.SelectedIndex - 1), Lorvinix.ShareModule.ValueObject)
        lValue = CType(Me.xCheckedListBox1.SelectedItem, Lorvinix.ShareModule.ValueObject)

        lRow = Me._GroupList.Find(Function(p As DalnoLix.Entity.TankGroupEntity) p.fGID = CType(lPreValue.theValue, Guid))

        ' Both groups get list positions as their new fGroupIndex. With index 3 selected, the
        ' group at 2 gets 3 and the selected group gets 2, replacing whatever values they had
        ' stored.
        lRow.fGroupIndex = Me.xCheckedListBox1.SelectedIndex
        lRow.autoSetChanged()
        lPreRow = Me._GroupList.Find(Function(p As DalnoLix.Entity.TankGroupEntity) p.fGID = CType(lValue.theValue, Guid))
        lPreRow.fGroupIndex = Me.xCheckedListBox1.SelectedIndex - 1
        lPreRow.autoSetChanged()
        saveTable()
        LoadData()
        ' saveTable and LoadData reset the selection, so lIdx keeps the old position and the
        ' selection is put one above it.
        Me.xCheckedListBox1.SelectedIndex = lIdx - 1

        Me.checkControl(sender, e)
    End Sub


    ''' <summary>
    ''' Handles selection changes and is also called directly. Everything starts disabled or hidden,
    ''' then mForSelect decides the dialog buttons, then the selection enables edit, delete and the
    ''' move buttons.
    ''' </summary>
    Private Sub checkControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles xCheckedListBox1.SelectedIndexChanged
        xUp.Enabled = False
        xDown.Enabled = False
        btnAllChoise.Visible = False
        btnAllNoChoise.Visible = False
        btnRevChoise.Visible = False
        btnUpdate.Enabled = False
        btnDelete.Enabled = False

        If mForSelect Then
            btnOk.Visible = True
            btnAllChoise.Visible = True
            btnAllNoChoise.Visible = True
            btnRevChoise.Visible = True
            btnCancle.Text = "取消"
        Else
            btnOk.Visible = False
            btnCancle.Text = "关闭"
        End If

        ' Load passes the form itself as sender, so when the form opens no row-dependent button is
        ' enabled.
        If Not Me.Equals(sender) Then

            If xCheckedListBox1.SelectedIndex >= 0 Then
                btnUpdate.Enabled = True
                btnDelete.Enabled = True
            End If

            If xCheckedListBox1.SelectedIndex > 0 Then
                Me.xUp.Enabled = True
            End If
            ' With 5 items, xDown is enabled for indexes 0 to 3 but not for 4.
            If xCheckedListBox1.SelectedIndex < xCheckedListBox1.Items.Count - 1 Then
                Me.xDown.Enabled = True
            End If
        End If

        ' Rights are checked with each button's Tag as the key; btnAdd is never set back to
        ' enabled here, so once the check fails it stays disabled while the form is open.
        btnAdd.Enabled = btnAdd.Enabled AndAlso mBase.mUserManager.mRightManager.checkPurview(btnAdd.Tag)
        btnUpdate.Enabled = btnUpdate.Enabled AndAlso mBase.mUserManager.mRightManager.checkPurview(btnUpdate.Tag)
        btnDelete.Enabled = btnDelete.Enabled AndAlso mBase.mUserManager.mRightManager.checkPurview(btnDelete.Tag)
    End Sub

    Private Sub xDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xDown.Click
        Dim lValue As Lorvinix.ShareModule.ValueObject
        Dim lNextValue As Lorvinix.ShareModule.ValueObject
        Dim lRow As DalnoLix.Entity.TankGroupEntity
        Dim lNextRow As DalnoLix.Entity.TankGroupEntity
        Dim lIdx As Integer

        ' Exits when nothing is selected or the last item is selected, where there is no neighbour
        ' below.
        If Me.xCheckedListBox1.SelectedIndex < 0 OrElse Me.xCheckedListBox1.SelectedIndex >= Me.xCheckedListBox1.Items.Count - 1 Then
            Exit Sub
        End If

        lIdx = Me.xCheckedListBox1.SelectedIndex
        lNextValue = CType(Me.xCheckedListBox1.Items(Me.xCheckedListBox1.SelectedIndex + 1), Lorvinix.ShareModule.ValueObject)
        lValue = CType(Me.xCheckedListBox1.SelectedItem, Lorvinix.ShareModule.ValueObject)

        lRow = Me._GroupList.Find(Function(p As DalnoLix.Entity.TankGroupEntity) p.fGID = CType(lNextValue.theValue, Guid))

        ' Same swap as xUp in the other direction: with index 1 selected, the group at 2 gets 1
        ' and the selected group gets 2.
        lRow.fGroupIndex = Me.xCheckedListBox1.SelectedIndex
        lRow.autoSetChanged()
        lNextRow = Me._GroupList.Find(Function(p As DalnoLix.Entity.TankGroupEntity) p.fGID = CType(lValue.theValue, Guid))
        lNextRow.fGroupIndex = Me.xCheckedListBox1.SelectedIndex + 1
        lNextRow.autoSetChanged()
        saveTable()
        LoadData()
        ' The selection is put one below the old position held in lIdx, since saveTable and
        ' LoadData reset it.
        Me.xCheckedListBox1.SelectedIndex = lIdx + 1

        Me.checkControl(sender, e)
    End Sub
End Class
