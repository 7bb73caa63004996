''' <summary>
''' Signature for tank farm heartbeat events, carrying TankFarmHeartBeatEventArgs.
''' </summary>
Public Delegate Sub TankFarmHeartBeatEventHandler(sender As Object, e As TankFarmHeartBeatEventArgs)
