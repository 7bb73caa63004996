Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' 岗位(用户组). Users name their position by fDeptName (MaxUser.fUserGroup), and fRight holds the
''' position's rights as the XML of the right definition (see FrmRightSet).
''' </summary>
<DBTable("Base_Department")>
Public Class Department
    Inherits EntityBase

    <DBKey(), DBField()>
    Public Property fGID As Guid

    <DBField(50), DBUnique(), DBCondition("fDeptName")>
    Public Property fDeptName As String

    <DBField(50, mAllowNull:=True)>
    Public Property fContactName As String

    <DBField(50, mAllowNull:=True)>
    Public Property fPhone As String

    <DBField(), DBCondition("fState")>
    Public Property fState As StatusEnum

    <DBField(250, mAllowNull:=True)>
    Public Property fRemark As String

    <DBField(mAllowNull:=True)>
    Public Property fRight As String

    Public ReadOnly Property fStateText As String
        Get
            Return EnumProvider.getBaseDataStateText(fState)
        End Get
    End Property

    ''' <summary>
    ''' List controls bound to departments without a DisplayMember show and search the name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return fDeptName
    End Function
End Class

Public Class DepartmentDA
    Inherits DbArmorBase(Of Department)

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As Department
        Dim lData As New Department
        lData.fGID = Guid.NewGuid
        lData.fState = StatusEnum.g_eNatural
        Return lData
    End Function

    Public Sub New()
        MyBase.New(Lorvinix.DBProxy.SupportDb.SqlServer, MyHub.mBase.connectionString)
    End Sub
End Class
