''' <summary>
''' Picks a calculator for a tank by its type: ball and float-tray tanks get their own calculator
''' classes, every other type gets the base TankCalculator, and the creation flag is passed on
''' unchanged.
''' </summary>
Public Class TankCalculatorFactory

    Public Shared Function creatCalculator(ByVal pTank As TankBase, Optional ByVal pCreateForCalculator As Boolean = False) As TankCalculator
        Select Case pTank.mTankType
            Case DalnoLix.Entity.EnumTankType.Ball_Tank
                Return New BallTankCalculator(pTank, pCreateForCalculator)
            Case DalnoLix.Entity.EnumTankType.Float_Tray_Tank
                Return New FloatTrayTankCalculator(pTank, pCreateForCalculator)
            ' Radar, small and unlisted types all fall to the base calculator, so a new type
            ' needing its own calculator needs a Case here.
            Case DalnoLix.Entity.EnumTankType.Radar_Tank
                Return New TankCalculator(pTank, pCreateForCalculator)
            Case DalnoLix.Entity.EnumTankType.Small_Tank
                Return New TankCalculator(pTank, pCreateForCalculator)
            Case Else
                Return New TankCalculator(pTank, pCreateForCalculator)
        End Select
    End Function
End Class
