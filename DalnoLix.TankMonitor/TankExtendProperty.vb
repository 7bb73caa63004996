' Stores extended tank properties through AppDataStorageClassBase: the Guid constructor keys the
' record by tank under the "TankBase" tag, and save writes it to the database over the shared
' connection string.
Imports DalnoLix.ShareModuleV201

''' <summary>
''' 简单化罐信息
''' </summary>
''' <remarks></remarks>
<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.OptIn)>
Public Class TankExtendProperty
    Inherits AppDataStorageClassBase

    ''' <summary>
    ''' 建立空数据
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal pTankGID As Guid)
        MyBase.New(pTankGID, "TankBase")
    End Sub

    Public Sub New()
    End Sub

    Public Sub save()
        MyBase.saveToDB(Of TankExtendProperty)(MyHub.mBase.connection.ConnectionString)
    End Sub

End Class
