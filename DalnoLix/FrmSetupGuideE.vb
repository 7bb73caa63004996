''' <summary>
''' 向导: the first position and operator. Skipped when the database already has an operator;
''' otherwise the position gets every right of the right definition and the operator belongs to it.
''' </summary>
Public Class FrmSetupGuideE
    Public myGuide As GuideConfig

    ''' <summary>
    ''' Reads the operators of the database set in step C; a database error is thrown to the guide.
    ''' </summary>
    Public Function hasUser() As Boolean
        Using lDA As New MaxUserDA
            Return lDA.mFunctions.getAllList("").Count > 0
        End Using
    End Function

    Private Sub checkControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles xDeptName.TextChanged, xUserName.TextChanged, xPassword.TextChanged, xPassword2.TextChanged
        btnNext.Enabled = xDeptName.Text.Trim.Length > 0 AndAlso xUserName.Text.Trim.Length > 0 AndAlso xPassword.Text.Length > 0
    End Sub

    Private Sub FrmSetupGuideE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        xDeptName.Text = "系统管理员"
        checkControl(Me, e)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If xPassword.Text <> xPassword2.Text Then
            MsgBox("两次输入的密码不一致.", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return
        End If
        If UserRight.mDefaultRightDefine Is Nothing Then UserRight.initDefaultRightDefine()
        Dim lRight As Xml.XmlDocument = CType(UserRight.mDefaultRightDefine.Clone, Xml.XmlDocument)
        For Each lNode As Xml.XmlElement In lRight.SelectNodes("//*[@value]")
            lNode.SetAttribute("value", "1")
        Next
        Using lDeptDA As New DepartmentDA
            Dim lDept As Department = lDeptDA.getEmptyData
            lDept.fDeptName = xDeptName.Text.Trim
            lDept.fRight = lRight.OuterXml
            lDeptDA.insertAndCallLink(lDept)
        End Using
        Using lUserDA As New MaxUserDA
            Dim lUser As MaxUser = lUserDA.getEmptyData
            lUser.fGID = Guid.NewGuid
            lUser.OperatorID = xUserName.Text.Trim
            lUser.fUserGroup = xDeptName.Text.Trim
            lUser.State = StatusEnum.g_eNatural
            lUser.mNewPWD = xPassword.Text
            lUser.createHashPassword()
            lUserDA.insert(lUser)
        End Using
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.DialogResult = DialogResult.Retry
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
