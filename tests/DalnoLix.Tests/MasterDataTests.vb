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
End Class
