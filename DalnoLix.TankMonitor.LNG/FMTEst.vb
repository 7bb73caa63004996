''' <summary>
''' The test window that the multi-tank view's close handler (FMLNGMultiTankView.xClose_Click,
''' bound to no control) opens: an empty dialog.
''' </summary>
Public Class FMTEst
    Inherits Form
End Class
