''' <summary>
''' Signature for status changes of a gauge value, raised by a GaugeBase.
''' </summary>
Public Delegate Sub GaugeValueStatusChangedEventHandler(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs)
