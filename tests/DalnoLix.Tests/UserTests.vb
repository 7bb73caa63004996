''' <summary>
''' M6 login and password, M7 operators, M8 positions and rights: on positions and operators the
''' test enters through the framework's data access, as the operator and position forms save them.
''' </summary>
<Collection("Base")>
Public Class UserTests

    Public Sub New(pBase As BaseFixture)
    End Sub

    Private Shared Function addDepartment(pName As String, pRightKeys As String()) As Department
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

    Private Shared Function addOperator(pName As String, pPassword As String, pDept As String) As MaxUser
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
    Public Sub LoginChecksPasswordAndChangePasswordTakesTheNewOne()
        addDepartment("班组M6", {})
        addOperator("m6user", "secret1", "班组M6")
        Dim lUser As UserRule = MyHub.mBase.mUserManager
        Assert.Equal("用户不存在或密码错误", lUser.login("m6user", "wrong"))
        Assert.Equal("用户不存在或密码错误", lUser.login("nobody", "secret1"))
        Assert.Equal(String.Empty, lUser.login("m6user", "secret1"))
        Assert.True(lUser.IsLogin)
        Assert.Equal("m6user", MyHub.mBase.mUserName)
        Assert.Throws(Of UserException)(Sub() lUser.ModifyPwd("secret2", "wrong"))
        lUser.ModifyPwd("secret2", "secret1")
        lUser.Logout(False)
        Assert.False(lUser.IsLogin)
        Assert.Equal("用户不存在或密码错误", lUser.login("m6user", "secret1"))
        Assert.Equal(String.Empty, lUser.login("m6user", "secret2"))
        lUser.Logout(False)
    End Sub

    <Fact>
    Public Sub OperatorIsAddedModifiedDisabledAndDeleted()
        addDepartment("班组M7", {})
        Dim lUser As MaxUser = addOperator("m7user", "pw", "班组M7")
        Using lDA As New MaxUserDA
            Dim lRead As MaxUser = lDA.getUserByName("m7user")
            Assert.Equal(lUser.fGID, lRead.fGID)
            Assert.Equal(lUser.mUserExtend.fSalt, lRead.mUserExtend.fSalt)
            lRead.fPhone = "13800000000"
            lRead.State = StatusEnum.g_eInvalid
            lDA.modify(lRead)
        End Using
        Assert.Equal("用户帐户已禁用", MyHub.mBase.mUserManager.login("m7user", "pw"))
        Using lDA As New MaxUserDA
            Dim lRead As MaxUser = lDA.getUserByName("m7user")
            Assert.Equal("13800000000", lRead.fPhone)
            lDA.delete(lRead)
            Assert.Null(lDA.getUserByName("m7user"))
        End Using
        Assert.Equal(0, CInt(_BaseScalar("SELECT COUNT(*) FROM Base_Operators_Extend WHERE fGID = @g", lUser.fGID)))
    End Sub

    <Fact>
    Public Sub PositionRightsDecideWhatItsOperatorMay()
        addDepartment("班组M8", {"DalnoLix.Main.System.DBBackup", "DalnoLix.Main.System.DBBackup.Backup"})
        addOperator("m8user", "pw", "班组M8")
        MyHub.mBase.mGlobalProperty.mNeedCheckRight = True
        Try
            Assert.Equal(String.Empty, MyHub.mBase.mUserManager.login("m8user", "pw"))
            Assert.True(MyHub.mBase.checkPurview("DalnoLix.Main.System.DBBackup.Backup"))
            Assert.False(MyHub.mBase.checkPurview("DalnoLix.Main.System.SystemLog"))
            Dim lButton As New Button With {.Tag = "DalnoLix.Main.System.SystemLog", .Enabled = True}
            MyHub.mBase.mUserManager.disableIfNoRight(lButton)
            Assert.False(lButton.Enabled)
            ' A position still holding an operator cannot be deleted.
            Using lDA As New DepartmentDA
                lDA.mCondition.fDeptName = "班组M8"
                Dim lDept As Department = lDA.mFunctions.getOneByUnique("")
                Dim lResult = lDA.deleteAndCallLink(lDept)
                Assert.True(lResult.isFalse)
                Assert.Equal("当前岗位正在使用!", lResult.mInfo)
            End Using
        Finally
            MyHub.mBase.mUserManager.Logout(False)
            MyHub.mBase.mGlobalProperty.mNeedCheckRight = False
        End Try
    End Sub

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
