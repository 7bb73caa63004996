' Checks that ComboBoxHelper reads back a value set on a box filled with plain strings. Also
' checks the order, texts and values of ShareEnumProvider.getState.
Imports System.Windows.Forms
Imports DalnoLix.Contracts.Base
Imports DalnoLix.ShareModule
Imports Xunit

' The value of a list box as ComboBoxHelper reads it, and the status list a box is given.
Public Class ComboBoxHelperTests

    <Fact>
    Public Sub APlainItemAddedDirectlyIsTheValueOfItsSelection()
        Using lBox As New ComboBox
            lBox.Items.AddRange(New Object() {"COM1", "COM2"})
            ComboBoxHelper.setValue(lBox, "COM2")
            Assert.Equal("COM2", ComboBoxHelper.getValue(lBox))
            ' The generic getValue gives the same string as the untyped one for a plain item.
            Assert.Equal("COM2", ComboBoxHelper.getValue(Of String)(lBox))
        End Using
    End Sub

    <Fact>
    Public Sub TheStatusListOffersNormalInvalidCompleteAndCancelledUnderTheirTexts()
        Dim lList = ShareEnumProvider.getState()
        Assert.Equal({"正常", "无效", "完成", "作废"}, lList.Select(Function(p) p.mText))
        ' Both sides become Integer, so the comparison does not depend on the declared type of
        ' mValue.
        Assert.Equal({StatusEnum.g_eNatural, StatusEnum.g_eInvalid, StatusEnum.g_eComplete, StatusEnum.g_eCancellation}.Select(Function(p) CInt(p)), lList.Select(Function(p) CInt(p.mValue)))
    End Sub
End Class
