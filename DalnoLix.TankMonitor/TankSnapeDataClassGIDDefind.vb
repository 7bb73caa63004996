''' <summary>
''' getClassList builds a new one-entry list on each call, pairing the label 日结 with the shared
''' dailyReport GUID, so the list reflects any reassignment of that field.
''' </summary>
Public Class TankSnapeDataClassGIDDefind
    Public Shared dailyReport As Guid = New Guid("{06D829CD-675E-4E77-AA2F-A6C006EA0550}")

    Public Shared Function getClassList() As List(Of Lorvinix.ShareModule.ValueObject(Of Guid))
        Return New List(Of Lorvinix.ShareModule.ValueObject(Of Guid))() From _
         { _
          New Lorvinix.ShareModule.ValueObject(Of Guid)("日结", dailyReport) _
         }
    End Function
End Class
