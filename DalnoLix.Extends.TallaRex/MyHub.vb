' Exposes the host's shared GlobalBase and holds the plugin's PluginMain instance, which disposeMe
' clears.
Imports DalnoLix.Base

Public Module MyHub
    Public ReadOnly Property mBase As GlobalBase
        Get
            Return DalnoLix.MyHub.mBase
        End Get
    End Property

    Public Property mMain() As PluginMain

    Public Sub disposeMe()
        mMain = Nothing
    End Sub
End Module
