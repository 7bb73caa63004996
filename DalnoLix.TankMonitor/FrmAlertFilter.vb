' Lets a user pick, for the whole farm, a tank group or a single tank, which alert items are
' filtered for it, and saves that choice to the Config_AlertFilter table. createTree builds the
' selection tree on load, and each tree selection fills the checked list from the alert filter
' held in MyHub.mModuleMain.mAlert. Ticking items sets the _changed flag, which drives the Save
' button and the unsaved-change prompts. Saving replaces every stored row for the selected node,
' then reloads the in-memory filter so the list and the stored rows match.
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy


Public Class FrmAlertFilter
    Private _dbAgent As SqlAgent

    Private _changed As Boolean = False

    Private Sub createTree()
        ' Node keys carry identities: the top node uses TankAlert.mAllGIDString, group nodes use
        ' the group GID, and tank nodes use the tank Guid.
        Dim mTopNode As TreeNode = xTreeViewBound.Nodes.Add(TankAlert.mAllGIDString, "全部")
        xTreeViewBound.TopNode = mTopNode
        For Each mGroup As Entity.TankGroupEntity In MyHub.mModuleMain.mTankFarm.mTankGroup.getGroupList
            Dim mGroupNode As TreeNode = xTreeViewBound.TopNode.Nodes.Add(mGroup.fGID.ToString, mGroup.fGroupName)
            Dim mTanks As Dictionary(Of Guid, String) = MyHub.mModuleMain.mTankFarm.mTankGroup.getTankDictByGroupGID(mGroup.fGID)
            For Each mTank As KeyValuePair(Of Guid, String) In mTanks
                mGroupNode.Nodes.Add(mTank.Key.ToString, mTank.Value)
            Next
        Next
        ' Tanks that belong to no group hang directly under the top node, beside the group nodes.
        Dim mTank2 As Dictionary(Of Guid, String) = MyHub.mModuleMain.mTankFarm.mTankGroup.getTankDictNoGroup
        For Each mItem As KeyValuePair(Of Guid, String) In mTank2
            mTopNode.Nodes.Add(mItem.Key.ToString, mItem.Value)
        Next
        xTreeViewBound.TopNode.Expand()
    End Sub


    Private Sub showAlertItems(ByVal pNode As TreeNode)
        xAlertItems.Items.Clear()
        Dim mAlerts As List(Of Lorvinix.ShareModule.ValueObject)
        ' The top node lists every alert item, while any other node lists only the items from
        ' getAlertItems.
        If pNode.Name = TankAlert.mAllGIDString Then
            mAlerts = TankAlert.getAllAlertItems()
        Else
            mAlerts = TankAlert.getAlertItems()
        End If
        For Each vo As Lorvinix.ShareModule.ValueObject In mAlerts
            ' The node name is parsed with New Guid, so every node key, including the top key,
            ' must be a valid Guid string or this line throws.
            Dim mChecked As Boolean = MyHub.mModuleMain.mAlert.checkAlertFilter(New Guid(pNode.Name), CType(vo.theValue, Guid))
            xAlertItems.Items.Add(vo, mChecked)
        Next


    End Sub

    Private Sub FrmAlertFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        createTree()
    End Sub

    Private Sub xTreeViewBound_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles xTreeViewBound.AfterSelect
        showAlertItems(e.Node)
        checkControl()
        ' The flag is cleared after the list is filled, so the state just loaded counts as
        ' unchanged.
        _changed = False
    End Sub

    Private Sub xSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xSave.Click
        ' A fresh SqlAgent is made for each save, and it is disposed at the end whether or not the
        ' execute step fails.
        _dbAgent = New SqlAgent
        saveData(xTreeViewBound.SelectedNode)
        If _dbAgent.sqlList.Count > 0 Then
            Try
                _dbAgent.createConnectionManager(MyHub.mBase.connection)
                _dbAgent.executeSqlString(False, False)
                ' The in-memory filter is reloaded only after the write succeeds, so later checks
                ' see the saved rows.
                MyHub.mModuleMain.mAlert.loadAlertFilter()
                _changed = False
                checkControl()
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex, "FrmAlertFilter.xSave_Click")
                MsgBox("保存时出现错误" & vbCrLf & ex.Message, , MyHub.mBase.appTitle)
            End Try
        End If
        _dbAgent.Dispose()
    End Sub

    
    Private Sub saveData(ByVal pNode As TreeNode)
        Dim mSaveAlert As New List(Of Guid)
        For Each item As Lorvinix.ShareModule.ValueObject In xAlertItems.CheckedItems
            mSaveAlert.Add(CType(item.theValue, Guid))
        Next
        ' This is a replace-all step: every row for this node is deleted, then one row is inserted
        ' per checked item. For example, three ticked items give one delete and three inserts, and
        ' no ticked items give only the delete.
        _dbAgent.addConditionB("fObject", pNode.Name, CompareType.Equal, LogicType.And, "")
        _dbAgent.addSqlString(_dbAgent.createDelete("Config_AlertFilter"))
        If mSaveAlert.Count > 0 Then
            For Each m As Guid In mSaveAlert
                ' The agent's elements are cleared before each insert so that every row is built
                ' from its own parameters.
                _dbAgent.clearElement()
                _dbAgent.addParameterObject("fObject", pNode.Name, True, "")
                _dbAgent.addParameterObject("fAlertItem", m, True, "")
                _dbAgent.addParameterObject("fCreateTime", Now, True, "")
                _dbAgent.addParameterObject("fCreator", MyHub.mBase.mUserManager.userGID, True, "")
                _dbAgent.addSqlString(_dbAgent.createInsert("Config_AlertFilter"))
            Next
        End If
    End Sub

    Private Sub xAlertItems_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles xAlertItems.ItemCheck
        _changed = True
        checkControl()
    End Sub

    Private Sub xTreeViewBound_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles xTreeViewBound.BeforeSelect
        If _changed Then
            ' Answering No cancels the new selection, which keeps the current node and its unsaved
            ' ticks.
            If MsgBox("当前设置更改未保存，是否不保存。", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                e.Cancel = True
            End If
            
        End If
    End Sub

    Private Sub checkControl()
        xSave.Enabled = False
        If _changed Then
            xSave.Enabled = True
        End If
        ' After the flag sets the Save button, MyHub.mBase.setControlEnable is applied to the
        ' button as well.
        MyHub.mBase.setControlEnable(xSave, False)
    End Sub

    Private Sub xClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xClose.Click
        If _changed Then
            If MsgBox("当前设置更改未保存，是否不保存退出。", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub
End Class
