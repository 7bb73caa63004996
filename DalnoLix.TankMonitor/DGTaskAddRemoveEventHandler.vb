''' <summary>
''' Parameterless callback for DGTask add or remove notifications; handlers receive no data.
''' </summary>
Public Delegate Sub DGTaskAddRemoveEventHandler()
