''' <summary>
''' Gauge communication event signature; the sender is typed as GaugeBase, not Object.
''' </summary>
Public Delegate Sub GaugeCommEventHandler(sender As GaugeBase, e As GaugeCommEventArgs)
