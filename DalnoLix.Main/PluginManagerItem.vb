Imports DalnoLix.Contracts.Base

''' <summary>
''' One entry of the plug-in manager's list (mBase.mPluginManager.mPluginList), as the add-ins
''' option page shows and switches it: mEnable is stored per mName in the local register.
''' </summary>
Public Class PluginManagerItem
    Implements IPluginManagerItem

    Public Property mName As String Implements IPluginManagerItem.mName
    Public Property mPublisher As String Implements IPluginManagerItem.mPublisher
    Public Property mVersion As String Implements IPluginManagerItem.mVersion
    Public Property mDescription As String Implements IPluginManagerItem.mDescription
    Public Property mFilePath As String Implements IPluginManagerItem.mFilePath
    Public Property mEnable As Boolean Implements IPluginManagerItem.mEnable

End Class
