''' <summary>
''' Positions and operators entered for the tests as the framework's data access stores them (the
''' position and operator forms are the jobs of M7 and M8).
''' </summary>
Public Module UserSetup
    Public Function addDepartment(pName As String, pRightKeys As String()) As Department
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

    Public Function addOperator(pName As String, pPassword As String, pDept As String) As MaxUser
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
End Module
