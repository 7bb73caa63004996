''' <summary>
''' Signature for IO information events, with the sender typed as IOAdapterBase and MMSMessageArgs.
''' </summary>
Public Delegate Sub TMIOInfoHandler(ByVal sender As IOAdapterBase, ByVal e As MMSMessageArgs)
