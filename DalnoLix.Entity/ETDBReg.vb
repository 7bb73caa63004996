' Entity mapped to the AppReg table, with one row per value keyed by owner GID, class and name.
' fGID reads and writes mGID, which this class does not declare itself.
Imports Lorvinix.DBProxy.DBArmor

<DBTable("AppReg")>
Public Class ETDBReg
    Inherits EntityBase

    <DBField>
    Public Property fGID As Guid
        Get
            Return mGID
        End Get
        Set(value As Guid)
            mGID = value
        End Set
    End Property

    <DBField(), DBKey>
    Public Property fOwnerGID As Guid

    <DBField(50), DBKey>
    Public Property fRegClass As String
    <DBField(50), DBKey>
    Public Property fRegName As String

    <DBField(200)>
    Public Property fRegValue As String

    <DBField(50)>
    Public Property fUpdator As String

    <DBField(mAutoDefaultValue:=True)>
    Public Property fUpdateTime As DateTime

End Class
