Imports System.Data.SqlClient
Imports DalnoLix.TankMonitor

''' <summary>
''' The tank farm the plug-in reads: tanks set up in the database as the tank configuration saves
''' them (in use), and the daily balance as the tank monitor makes it when the operator goes off shift.
''' </summary>
Public Module TankSetup
    Public ReadOnly cTankNames As String() = {"T01", "T02", "T03"}

    Public Sub addTanks(pFixture As DatabaseFixture)
        For lIndex As Integer = 0 To cTankNames.Length - 1
            pFixture.scalar("INSERT INTO Base_Tank (fGID, fTankName, fTankShowName, fTankIndex, fStatus, fProductName, fHeight, fVolume, fMaxSafeVolume, fMinSafeVolume, fCreateTime) " &
                            "VALUES (@g, @n, @n, @i, @s, @p, 20000, 5000, 4800, 100, @t)",
                            New SqlParameter("@g", Guid.NewGuid), New SqlParameter("@n", cTankNames(lIndex)), New SqlParameter("@i", lIndex + 1),
                            New SqlParameter("@s", CInt(DalnoLix.Contracts.Base.StatusEnum.PC_Actived)), New SqlParameter("@p", "diesel"), New SqlParameter("@t", Date.Now))
        Next
    End Sub

    ''' <summary>
    ''' The balance set to follow the shift, and the operator going off shift.
    ''' </summary>
    Public Sub raiseDailyBalance()
        DalnoLix.TankMonitor.MyHub.mModuleMain.mProperty.mDailyBalanceType = EMDailyBalanceType.dbWorkOff
        With DalnoLix.MyHub.mBase
            .mUserManager.mWorkShift.workOff(.mUserName, .mUserManager.userGID)
        End With
    End Sub
End Module
