' Computes the total observed volume of a spherical tank, either from the capacity table handled
' by TankCalculator or from a sphere-cap formula. init copies the table flag, radius and zero
' location from the tank configuration before the base initialisation runs. calcTOV then chooses
' the formula only when the table is switched off and a positive radius is known.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity

Public Class BallTankCalculator
    Inherits TankCalculator

    ''' <summary>
    ''' 标准容积表（默认为true）
    ''' </summary>
    Public m_nSpTable As Boolean = True

    ''' <summary>
    ''' 半径     米
    ''' </summary>
    Public m_fRadius As Decimal = 0

    ''' <summary>
    ''' 零点位置
    ''' </summary>
    Public m_fGaugeZeroLocation As Decimal


    Public Overrides Function init() As HandleResult
        Try
            With mTank.mConfig
                m_nSpTable = .fComputerWithTable
                m_fRadius = .fBallTankRadii
                '取零点位置
                m_fGaugeZeroLocation = .fZeroLocation
            End With
        Catch ex As Exception
            m_nSpTable = True
            m_fRadius = 0
            m_fGaugeZeroLocation = 0
            MyHub.mBase.mDebugLog.writerTrace("mRWLockBaseTank锁超时，无法读取球罐参数。", "System")
        End Try

        Return MyBase.init()
    End Function

    Protected Overrides Sub calcTOV()
        ' The table path is taken when the table is on or the radius is zero or less, so after a
        ' failed init (table on, radius 0) the table is used.
        If (Not m_nSpTable) AndAlso (m_fRadius > 0) Then '标准容积表异常，无法从标准容积表中取容积,用公示计算
            calcTOVByBall()
        Else
            calcTOVByTable()
        End If
    End Sub

    Protected Sub calcTOVByBall()

        With mTank.mData
            .fTOV = Nothing

            If .fLevel Is Nothing Then
                .fTOVStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "没有液位数据,无法计算")
                Exit Sub
            End If

            Dim m_fLevel As Decimal = .fLevel, m_fEmpty As Decimal = 0.1D
            ' Dividing by 1000 puts the level into the radius's metres, e.g. 1500 becomes 1.5,
            ' before the zero offset is added.
            m_fLevel /= 1000
            m_fLevel += m_fGaugeZeroLocation '取很小的值
            If m_fRadius > 0 Then
                ' Sphere-cap volume h²(3R−h)π/3 plus m_fEmptyVolume, e.g. R = 2 and h = 1 give
                ' 5π/3 ≈ 5.2360 before the empty volume is added.
                m_fEmpty = (m_fLevel * m_fLevel * (3 * m_fRadius - m_fLevel) * PI / 3) + m_fEmptyVolume
            End If

            .fTOV = Math.Round(m_fEmpty, 4)

            .fTOVStatusX.inheritStatus(.fLevelStatusX)
        End With

    End Sub

    Public Sub New(pTank As TankBase, pCreateForCalculator As Boolean)
        MyBase.New(pTank, pCreateForCalculator)
    End Sub

End Class
