''' <summary>
''' Event arguments carrying a list of LData_Tank objects in mDataTank.
''' </summary>
Public Class TankFarmDataChangedEventArgs
    Inherits EventArgs

    Public mDataTank As List(Of LData_Tank)

End Class
