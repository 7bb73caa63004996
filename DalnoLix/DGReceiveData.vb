''' <summary>
''' Callback whose only argument is one byte array, pData.
''' </summary>
Public Delegate Sub DGReceiveData(ByVal pData As Byte())
