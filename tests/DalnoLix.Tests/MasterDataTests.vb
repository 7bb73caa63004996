Imports System.IO

''' <summary>
''' M13 master data (a provider and a car) entered in their forms, and M16 the
''' export of a grid to an Excel file through DlgDataGridExport.
''' </summary>
<Collection("Base")>
Public Class MasterDataTests

    Public Sub New(pBase As BaseFixture)
    End Sub

    <Fact>
    Public Sub ProviderAndCarAreEnteredInTheirForms()
        ' A provider is added; the selection lists of the other forms offer it.
        Using lForm As New FrmProvider
            lForm.Show()
            Application.DoEvents()
            Using lDriver As New FormDriver(Of FrmProviderModify)(
                Sub(pForm, pCount)
                    ctl(Of TextBox)(pForm, "ProviderIDTextBox").Text = "P13"
                    ctl(Of TextBox)(pForm, "ProviderNameTextBox").Text = "供应商M13"
                    click(ctl(Of Button)(pForm, "BtnOK"))
                End Sub)
                click(ctl(Of ToolStrip)(lForm, "xArcProvidersBN").Items("BindingNavigatorAddNewItem"))
                Assert.Equal(1, lDriver.mCount)
            End Using
            lForm.Close()
        End Using
        Dim lCombo As New ComboBox
        Call New ClsLoadSelect(Of ComboBox)().LoadProvider(1, lCombo)
        Assert.Equal("供应商M13", CType(lCombo.DataSource, DSArcProviders.ArcProvidersDataTable).FindByProviderID("P13").ProviderName)

        ' A car is added with the fields it needs (the others left empty).
        Using lForm As New FrmCarBase
            lForm.Show()
            Application.DoEvents()
            Using lDriver As New FormDriver(Of FrmCarBaseModify)(
                Sub(pForm, pCount)
                    ' Typed into the entry lists.
                    ctl(Of ComboBox)(ctl(Of Control)(pForm, "lccCarID"), "cmbList").Text = "沪A13131"
                    ctl(Of ComboBox)(ctl(Of Control)(pForm, "lccCarNo"), "cmbList").Text = "解放"
                    ctl(Of ComboBox)(ctl(Of Control)(pForm, "lccMan"), "cmbList").Text = "张三"
                    ctl(Of NumericUpDown)(pForm, "numMax").Value = 30
                    click(ctl(Of Button)(pForm, "btnOK"))
                End Sub)
                click(ctl(Of ToolStrip)(lForm, "ArcCarsBindingNavigator").Items("BindingNavigatorAddNewItem"))
                Assert.Equal(1, lDriver.mCount)
            End Using
            lForm.Close()
        End Using
        Dim lCars As New Car
        Call New CarTableAdapters.ArcCarsTableAdapter().FillByState(lCars.ArcCars, 1)
        Dim lCar As Car.ArcCarsRow = lCars.ArcCars.FindByCarID("沪A13131")
        Assert.Equal(30.0!, lCar.MaxNum)
        Assert.Equal("张三", lCar.ContactPerson)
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
