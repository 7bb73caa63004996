''' <summary>
''' M7 operators and M8 positions and rights, through the operator, position and rights forms; the
''' operators who log in to use them are entered through the framework's data access.
''' </summary>
<Collection("Base")>
Public Class UserTests

    Public Sub New(pBase As BaseFixture)
    End Sub

    Public Shared Function addDepartment(pName As String, pRightKeys As String()) As Department
        If UserRight.mDefaultRightDefine Is Nothing Then UserRight.initDefaultRightDefine()
        Dim lRight As Xml.XmlDocument = CType(UserRight.mDefaultRightDefine.Clone, Xml.XmlDocument)
        For Each lNode As Xml.XmlElement In lRight.SelectNodes("//*[@value]")
            lNode.SetAttribute("value", If(Array.IndexOf(pRightKeys, lNode.GetAttribute("SSN")) >= 0, "1", "0"))
        Next
        Using lDA As New DepartmentDA
            Dim lDept As Department = lDA.getEmptyData
            lDept.fDeptName = pName
            lDept.fRight = lRight.OuterXml
            lDA.insertAndCallLink(lDept)
            Return lDept
        End Using
    End Function

    Public Shared Function addOperator(pName As String, pPassword As String, pDept As String) As MaxUser
        Using lDA As New MaxUserDA
            Dim lUser As MaxUser = lDA.getEmptyData
            lUser.fGID = Guid.NewGuid
            lUser.OperatorID = pName
            lUser.fUserGroup = pDept
            lUser.State = StatusEnum.g_eNatural
            lUser.mNewPWD = pPassword
            lUser.createHashPassword()
            lDA.insert(lUser)
            Return lUser
        End Using
    End Function

    <Fact>
    Public Sub OperatorIsAddedModifiedAndDeletedInTheOperatorForm()
        addDepartment("班组M7", {})
        addOperator("m7admin", "pw", "班组M7")
        Assert.Equal(String.Empty, MyHub.mBase.mUserManager.login("m7admin", "pw"))
        Dim lMessages As New List(Of String)
        Dim lLicence As SNData = MyHub.mBase.mSNControler.mSNData
        Dim lLicensed As Integer = lLicence.userNumber
        Try
            Using lForm As New FrmOperators, lBoxes = answerMessages(lMessages)
                lForm.Show()
                Application.DoEvents()
                Dim lBar As DevComponents.DotNetBar.RibbonBar = ctl(Of DevComponents.DotNetBar.RibbonBar)(lForm, "xRibbonBar1")
                Dim lGrid As DataGridView = ctl(Of DataGridView)(lForm, "xDataGridView")
                ' The licence's number of operators is reached: no new one. One more: the user adds one.
                Using lDriver As New FormDriver(Of FrmOperatorsModify)(
                    Sub(pForm, pCount)
                        ctl(Of TextBox)(pForm, "OperatorIDTextBox").Text = "m7user"
                        ctl(Of TextBox)(pForm, "OperatorPWDTextBox").Text = "pw7"
                        Dim lGroup As ComboBox = ctl(Of ComboBox)(pForm, "xUserGroup")
                        lGroup.SelectedIndex = lGroup.FindStringExact("班组M7")
                        ctl(Of Button)(pForm, "btnOK").PerformClick()
                    End Sub)
                    lLicence.userNumber = lGrid.Rows.Count
                    click(lBar.Items("xAdd"))
                    Assert.Equal(0, lDriver.mCount)
                    lLicence.userNumber = lGrid.Rows.Count + 1
                    click(lBar.Items("xAdd"))
                    Assert.Equal(1, lDriver.mCount)
                End Using
                Assert.Equal(String.Empty, MyHub.mBase.mUserManager.login("m7user", "pw7"))
                Assert.Equal(String.Empty, MyHub.mBase.mUserManager.login("m7admin", "pw"))
                ' The operator is chosen in the list, given a phone number and stopped.
                Dim lRow As DataGridViewRow = lGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, MaxUser).OperatorID = "m7user")
                lGrid.CurrentCell = lRow.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                Using lDriver As New FormDriver(Of FrmOperatorsModify)(
                    Sub(pForm, pCount)
                        ctl(Of TextBox)(pForm, "xPhone").Text = "13800000000"
                        Dim lState As ComboBox = ctl(Of ComboBox)(pForm, "cmbstate")
                        lState.SelectedIndex = lState.FindStringExact(EnumProvider.getBaseDataStateText(StatusEnum.g_eInvalid))
                        ctl(Of Button)(pForm, "btnOK").PerformClick()
                    End Sub)
                    click(lBar.Items("xModify"))
                End Using
                Assert.Equal("用户帐户已禁用", MyHub.mBase.mUserManager.login("m7user", "pw7"))
                Assert.Equal("13800000000", New MaxUserDA().getUserByName("m7user").fPhone)
                Dim lGID As Guid = CType(lRow.DataBoundItem, MaxUser).fGID
                ' A stopped operator may be deleted, once the user confirms it.
                click(lBar.Items("xDelete"))
                Assert.Null(New MaxUserDA().getUserByName("m7user"))
                Assert.Equal(0, CInt(_BaseScalar("SELECT COUNT(*) FROM Base_Operators_Extend WHERE fGID = @g", lGID)))
                lForm.Close()
            End Using
        Finally
            lLicence.userNumber = lLicensed
            MyHub.mBase.mUserManager.Logout(False)
        End Try
        Assert.Equal(2, lMessages.Count)
        Assert.StartsWith("您的软件授权用户数为", lMessages(0))
        Assert.StartsWith("确定要删除操作员：m7user", lMessages(1))
    End Sub

    <Fact>
    Public Sub PositionAndItsRightsSetInTheFormsDecideWhatItsOperatorMay()
        addDepartment("管理岗M8", {})
        addOperator("m8admin", "pw", "管理岗M8")
        Assert.Equal(String.Empty, MyHub.mBase.mUserManager.login("m8admin", "pw"))
        Try
            Using lForm As New FrmDepart
                lForm.Show()
                Application.DoEvents()
                Dim lBar As ToolStrip = ctl(Of ToolStrip)(lForm, "ToolStrip1")
                Dim lGrid As DataGridView = ctl(Of DataGridView)(lForm, "xDataGridView1")
                Using lDriver As New FormDriver(Of FrmDepartModify)(
                    Sub(pForm, pCount)
                        ctl(Of TextBox)(pForm, "xDeptName").Text = "班组M8"
                        ctl(Of Button)(pForm, "btnOK").PerformClick()
                    End Sub)
                    click(lBar.Items("xAdd"))
                End Using
                Dim lRow As DataGridViewRow = lGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, Department).fDeptName = "班组M8")
                lGrid.CurrentCell = lRow.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                ' Rights: backup and its backup command only.
                Using lDriver As New FormDriver(Of FrmRightSet)(
                    Sub(pForm, pCount)
                        For Each lNode As TreeNode In allNodes(ctl(Of TreeView)(pForm, "tvRight").Nodes)
                            lNode.Checked = CStr(lNode.Tag).StartsWith("DalnoLix.Main.System.DBBackup")
                        Next
                        ctl(Of Button)(pForm, "btnOK").PerformClick()
                    End Sub)
                    click(lBar.Items("xRight"))
                    Assert.Equal(1, lDriver.mCount)
                End Using
                lForm.Close()
            End Using
        Finally
            MyHub.mBase.mUserManager.Logout(False)
        End Try
        addOperator("m8user", "pw", "班组M8")
        MyHub.mBase.mGlobalProperty.mNeedCheckRight = True
        Try
            Assert.Equal(String.Empty, MyHub.mBase.mUserManager.login("m8user", "pw"))
            Assert.True(MyHub.mBase.checkPurview("DalnoLix.Main.System.DBBackup.Backup"))
            Assert.False(MyHub.mBase.checkPurview("DalnoLix.Main.System.SystemLog"))
            Dim lButton As New Button With {.Tag = "DalnoLix.Main.System.SystemLog", .Enabled = True}
            MyHub.mBase.mUserManager.disableIfNoRight(lButton)
            Assert.False(lButton.Enabled)
        Finally
            MyHub.mBase.mUserManager.Logout(False)
            MyHub.mBase.mGlobalProperty.mNeedCheckRight = False
        End Try
    End Sub

    Private Shared Iterator Function allNodes(pNodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        For Each lNode As TreeNode In pNodes
            Yield lNode
            For Each lChild As TreeNode In allNodes(lNode.Nodes)
                Yield lChild
            Next
        Next
    End Function

    Private Shared Function _BaseScalar(pSql As String, pGID As Guid) As Object
        Using lConnection As New SqlClient.SqlConnection(MyHub.mBase.connectionString)
            lConnection.Open()
            Using lCommand As New SqlClient.SqlCommand(pSql, lConnection)
                lCommand.Parameters.AddWithValue("@g", pGID)
                Return lCommand.ExecuteScalar()
            End Using
        End Using
    End Function
End Class
