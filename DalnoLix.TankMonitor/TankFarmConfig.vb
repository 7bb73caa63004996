' Reads tank configuration rows from the database, either only those in the enable state or all of
' them in the order the data-access layer loads them, and disposes the data-access object after
' each read.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

''' <summary>
''' 商品，油罐，油罐组，配置
''' </summary> 
Public Class TankFarmConfig
    ''' <summary> 
    ''' 读取所有正常的配置
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getEnableTankList() As List(Of DalnoLix.Entity.Config_Tank)
        Using lDB As New Config_TankDBAccess()
            Return lDB.loadByState(DalnoLix.Contracts.Base.StatusEnum.enable)
        End Using
    End Function

    Public Shared Function getAllTankList() As List(Of DalnoLix.Entity.Config_Tank)
        Using lDB As New Config_TankDBAccess()
            Return lDB.loadByOrder()
        End Using
    End Function

End Class
