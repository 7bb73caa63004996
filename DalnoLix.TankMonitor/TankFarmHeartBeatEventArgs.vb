''' <summary>
''' Event data carrying a list of TankData for a tank-farm heartbeat.
''' </summary>
Public Class TankFarmHeartBeatEventArgs
    Inherits EventArgs

    Public mDataTank As List(Of TankData)

End Class
