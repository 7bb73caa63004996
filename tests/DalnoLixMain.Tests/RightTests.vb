''' <summary>
''' Positions and rights: a position added and given its rights in the position and rights forms
''' opened from the main window decides, with right checking on, which of the main window's items its
''' operator may use.
''' </summary>
<Collection("Main")>
Public Class RightTests
    Private ReadOnly _Main As MainFixture

    Public Sub New(pMain As MainFixture)
        _Main = pMain
    End Sub

    <Fact>
    Public Sub PositionAndItsRightsSetInTheFormsDecideWhatItsOperatorMay()
        ' The main window is shown so the rights applied at login reach its items; any login left
        ' from another test is ended first, so the new admin logs in.
        Dim lMain = _Main.mMainForm
        lMain.Show()
        Dim lUser = DalnoLix.MyHub.mBase.mUserManager
        If lUser.isLogin Then lUser.logout(False)
        ' The admin position gets no rights; right checking is still off at this point, so its
        ' operator can open the position and rights forms.
        addDepartment("管理岗M8", {})
        addOperator("m8admin", "pw", "管理岗M8")
        Assert.Equal(String.Empty, lUser.login("m8admin", "pw"))
        Application.DoEvents()
        Try
            ' The callback runs once the position form opens; the nested drivers answer the add
            ' and rights dialogs it opens in turn.
            Using lDriver As New FormDriver(Of FrmDepart)(
                Sub(pForm, pCount)
                    Dim lBar As ToolStrip = ctl(Of ToolStrip)(pForm, "ToolStrip1")
                    Dim lGrid As DataGridView = ctl(Of DataGridView)(pForm, "xDataGridView1")
                    Using lAdd As New FormDriver(Of FrmDepartModify)(
                        Sub(pDialog, pN)
                            ctl(Of TextBox)(pDialog, "xDeptName").Text = "班组M8"
                            ctl(Of Button)(pDialog, "btnOK").PerformClick()
                        End Sub)
                        click(lBar.Items("xAdd"))
                    End Using
                    ' The new row is found through its bound Department rather than a grid column,
                    ' then made current so the rights button acts on this position.
                    Dim lRow As DataGridViewRow = lGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, Department).fDeptName = "班组M8")
                    lGrid.CurrentCell = lRow.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                    ' Rights: backup and its backup command only.
                    Using lRights As New FormDriver(Of FrmRightSet)(
                        Sub(pDialog, pN)
                            ' Every node is set, not only checked, so only
                            ' DalnoLix.Main.System.DBBackup and its children, such as
                            ' DBBackup.Backup, stay checked.
                            For Each lNode As TreeNode In allNodes(ctl(Of TreeView)(pDialog, "tvRight").Nodes)
                                lNode.Checked = CStr(lNode.Tag).StartsWith("DalnoLix.Main.System.DBBackup")
                            Next
                            ctl(Of Button)(pDialog, "btnOK").PerformClick()
                        End Sub)
                        click(lBar.Items("xRight"))
                        Assert.Equal(1, lRights.mCount)
                    End Using
                    pForm.Close()
                End Sub)
                click(lMain.mnu2Dept)
                Assert.Equal(1, lDriver.mCount)
            End Using
        Finally
            ' Logging out in Finally ends the admin's session even when an assertion fails.
            lUser.logout(False)
        End Try
        addOperator("m8user", "pw", "班组M8")
        ' Right checking is switched on only for the operator's login and switched off again in
        ' Finally.
        DalnoLix.MyHub.mBase.mGlobalProperty.mNeedCheckRight = True
        Try
            Assert.Equal(String.Empty, lUser.login("m8user", "pw"))
            ' The main window's items follow the rights once the login has reached it.
            Assert.True(waitFor(Function() Not lMain.mnu2Operator.Enabled, 5))
            Assert.True(lMain.menuDBBack.Enabled)
            Assert.False(lMain.mnu2Log.Enabled)
            Assert.False(lMain.mnu2Dept.Enabled)
            Assert.True(DalnoLix.MyHub.mBase.checkPurview("DalnoLix.Main.System.DBBackup.Backup"))
            Assert.False(DalnoLix.MyHub.mBase.checkPurview("DalnoLix.Main.System.SystemLog"))
        Finally
            lUser.logout(False)
            DalnoLix.MyHub.mBase.mGlobalProperty.mNeedCheckRight = False
        End Try
    End Sub

    ''' <summary>
    ''' The nodes are yielded depth-first, each parent before its children, so every level of the
    ''' tree is visited.
    ''' </summary>
    Private Shared Iterator Function allNodes(pNodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        For Each lNode As TreeNode In pNodes
            Yield lNode
            For Each lChild As TreeNode In allNodes(lNode.Nodes)
                Yield lChild
            Next
        Next
    End Function
End Class
