''' <summary>
''' Handler signature taking a sender and a CommIOEventArgs instance.
''' </summary>
Public Delegate Sub CommIOEventHandler(sender As Object, e As CommIOEventArgs)
