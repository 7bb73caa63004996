Imports System.Windows.Forms
Imports DalnoLix.ShareModule
Imports Xunit

' The value of a list box as ComboBoxHelper reads it.
Public Class ComboBoxHelperTests

    <Fact>
    Public Sub APlainItemAddedDirectlyIsTheValueOfItsSelection()
        Using lBox As New ComboBox
            lBox.Items.AddRange(New Object() {"COM1", "COM2"})
            ComboBoxHelper.setValue(lBox, "COM2")
            Assert.Equal("COM2", ComboBoxHelper.getValue(lBox))
            Assert.Equal("COM2", ComboBoxHelper.getValue(Of String)(lBox))
        End Using
    End Sub
End Class
