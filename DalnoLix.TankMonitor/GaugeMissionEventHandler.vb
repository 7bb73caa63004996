''' <summary>
''' Signature for gauge mission events, with the sender typed as GaugeBase.
''' </summary>
Public Delegate Sub GaugeMissionEventHandler(sender As GaugeBase, e As GaugeMissionEventArgs)
