''' <summary>
''' Gauge value received signature, using the event args from DalnoLix.ShareModule.
''' </summary>
Public Delegate Sub GaugeValueReceivedEventHandler(sender As GaugeBase, e As DalnoLix.ShareModule.GaugeValueReceivedEventArgs)
