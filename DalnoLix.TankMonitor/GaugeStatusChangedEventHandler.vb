''' <summary>
''' Signature for gauge status changes, with the sender typed as GaugeBase.
''' </summary>
Public Delegate Sub GaugeStatusChangedEventHandler(sender As GaugeBase, e As GaugeStatusChangedEventArgs)
