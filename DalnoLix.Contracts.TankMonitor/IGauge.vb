''' <summary>
''' A gauge of the tank farm (ITankFarm.getGaugeByGID, ITank.getMainOrFirstGauge); callers cast it to
''' their own gauge class, so the contract carries no members.
''' </summary>
Public Interface IGauge
End Interface
