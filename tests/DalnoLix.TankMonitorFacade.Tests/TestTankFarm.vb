Imports System.Reflection
Imports DalnoLix.TankMonitor

''' <summary>
''' The tank monitor's tank farm holding one tank whose data the test sets, in place of the tanks
''' its init builds from the database and its gauges feed: the tank goes into the farm's list of
''' running tanks, which its lookups (getTank, getTankObjectDict) read. The farm is never started,
''' so its disposal has nothing to stop.
''' </summary>
Public Class TestTankFarm
    Inherits TankFarm

    Public Shared Function create(pGID As Guid, pLevel As Decimal) As TestTankFarm
        Dim lFarm As New TestTankFarm
        Dim lTank As New TankBase(New DalnoLix.Entity.Config_Tank With {.fGID = pGID, .fTankName = "T1"}, New TankData With {.fLevel = pLevel, .fTankName = "T1"})
        GetType(TankFarm).GetField("_ActiveTankObjectDict", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(lFarm, New Dictionary(Of Guid, TankBase) From {{pGID, lTank}})
        Return lFarm
    End Function

    Public Overrides Sub Dispose()
    End Sub
End Class
