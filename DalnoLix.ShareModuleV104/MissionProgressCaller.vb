''' <summary>
''' Callback that reports mission progress text together with a background flag.
''' </summary>
Public Delegate Sub MissionProgressCaller(ByVal pMessage As String, ByVal pBackground As Boolean)
