Imports System.Windows.Forms
Imports DalnoLix.Entity
Imports DevComponents.DotNetBar
Imports Xunit

' A tank's data in the property grid, as the gauge access records show the snapshot of a record.
Public Class TankDataPropertyGridTests

    <Fact>
    Public Sub ATankInNoGroupIsShownWithItsName()
        Using lGrid As New AdvPropertyGrid()
            lGrid.SelectedObject = New TankDataValue With {.fTankName = "T01", .fProductName = "Diesel"}
            Dim lTexts As New List(Of String)
            For Each lCell As Control In lGrid.Controls(0).Controls
                lTexts.Add(lCell.Text)
            Next
            Assert.Contains("T01", lTexts)
            Assert.Contains("Diesel", lTexts)
        End Using
    End Sub
End Class
