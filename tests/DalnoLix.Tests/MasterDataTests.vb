Imports System.IO

''' <summary>
''' The export of a grid to an Excel file through DlgDataGridExport (master data: the main
''' window's tests).
''' </summary>
<Collection("Base")>
Public Class MasterDataTests

    Public Sub New(pBase As BaseFixture)
    End Sub

    <Fact>
    Public Sub GridIsExportedToAnExcelFile()
        Dim lFile As String = Path.Combine(Path.GetTempPath(), "dalnolix-export-" & Guid.NewGuid.ToString("N") & ".xls")
        Dim lGrid As New DataGridView
        lGrid.Columns.Add("a", "罐号")
        lGrid.Columns.Add("b", "液位")
        lGrid.Rows.Add("T01", "1234")
        lGrid.Rows.Add("T02", "2345")
        Try
            Using lDialog As New DlgDataGridExport
                lDialog.mDataGridView = lGrid
                Using lDriver As New FormDriver(Of DlgDataGridExport)(
                    Sub(pForm, pCount)
                        ctl(Of Control)(pForm, "txtPath").Text = lFile
                        ctl(Of Button)(pForm, "OK_Button").PerformClick()
                    End Sub)
                    Assert.Equal(DialogResult.OK, lDialog.ShowDialog())
                End Using
            End Using
            Assert.True(File.Exists(lFile))
            Assert.True(New FileInfo(lFile).Length > 0)
        Finally
            If File.Exists(lFile) Then File.Delete(lFile)
        End Try
    End Sub

    ''' <summary>
    ''' A new customer's number, typed in the customer dialog as the customer form opens it, stays
    ''' as typed when the user moves on to the name, and is what OK stores.
    ''' </summary>
    <Fact>
    Public Sub CustomerNumberIsStoredAsTyped()
        Dim lCustomers As New Soms_CustomerDataSet1
        Using lForm As New FrmCustomerModify
            lForm.rowData = lCustomers.ArcCustomers.NewArcCustomersRow
            Using lDriver As New FormDriver(Of FrmCustomerModify)(
                Sub(pForm, pCount)
                    typeInto(ctl(Of TextBox)(pForm, "txtID"), "1001")
                    typeInto(ctl(Of TextBox)(pForm, "txtName"), "M13客户")
                    Application.DoEvents()
                    click(ctl(Of Button)(pForm, "BtnOK"))
                End Sub)
                Assert.Equal(DialogResult.OK, lForm.ShowDialog())
            End Using
            Assert.Equal("1001", lForm.rowData.CustomerID)
        End Using
    End Sub
End Class
