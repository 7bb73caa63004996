''' <summary>
''' ComboBoxAdapter finds a list item by its value through ValueObject's equality.
''' </summary>
<Collection("Base")>
Public Class ComboBoxAdapterValueSearchTests

    <Fact>
    Public Sub ItemIsFoundByItsOwnValue()
        Using lCombo As New ComboBox
            lCombo.Items.Add(New DalnoLix.ValueObject("1.5", 1.5))
            lCombo.Items.Add(New DalnoLix.ValueObject("1", 1))
            Assert.Equal(1, New ComboBoxAdapter(lCombo).SearchByItemData2(1))
            ' A category item (no value) ahead of them does not stop the search.
            lCombo.Items.Insert(0, New DalnoLix.ValueObject("分类", Nothing))
            Assert.Equal(2, New ComboBoxAdapter(lCombo).SearchByItemData2(1))
        End Using
    End Sub
End Class
