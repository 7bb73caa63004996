''' <summary>
''' Plain record with public fields: an index, equipment address and arm index, maximum, surplus,
''' planned and real amounts, and maker and updater with their times.
''' </summary>
Public Class DataCarCabin
    Public id As Integer
    Public sn As String
    Public Index As Integer
    Public equipmentAddress As Integer
    Public armIndex As Integer
    Public maxAmount As Decimal
    Public surplusAmount As Decimal
    Public planAmount As Decimal
    Public realAmount As Decimal
    Public maker As String
    Public makeTime As DateTime
    Public updater As String
    Public updateTime As DateTime
End Class
