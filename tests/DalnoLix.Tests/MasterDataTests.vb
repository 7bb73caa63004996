Imports System.IO

''' <summary>
''' M13 master data (providers, cars, trains) through the framework's TableAdapters, and M16 the
''' export of a grid to an Excel file through DlgDataGridExport.
''' </summary>
<Collection("Base")>
Public Class MasterDataTests

    Public Sub New(pBase As BaseFixture)
    End Sub

    <Fact>
    Public Sub ProvidersCarsAndTrainsAreSavedAndReadByState()
        ' Providers as the provider form saves them; the selection lists read the ones in use.
        Using lConnection As SqlClient.SqlConnection = MyHub.mBase.getNewConnection()
            For Each lProvider In {New Object() {"P13", "供应商M13", 1}, New Object() {"P13X", "停用供应商", 0}}
                Using lCommand As New SqlClient.SqlCommand("INSERT INTO ArcProviders (ProviderID, ProviderName, Password, State) VALUES (@id, @name, '', @state)", lConnection)
                    lCommand.Parameters.AddWithValue("@id", lProvider(0))
                    lCommand.Parameters.AddWithValue("@name", lProvider(1))
                    lCommand.Parameters.AddWithValue("@state", lProvider(2))
                    lCommand.ExecuteNonQuery()
                End Using
            Next
        End Using
        Dim lCombo As New ComboBox
        Dim lLoader As New ClsLoadSelect(Of ComboBox)
        lLoader.LoadProvider(1, lCombo)
        Dim lProviders As DSArcProviders.ArcProvidersDataTable = CType(lCombo.DataSource, DSArcProviders.ArcProvidersDataTable)
        Assert.Contains(lProviders.Rows.Cast(Of DSArcProviders.ArcProvidersRow), Function(r) r.ProviderID = "P13")
        Assert.DoesNotContain(lProviders.Rows.Cast(Of DSArcProviders.ArcProvidersRow), Function(r) r.ProviderID = "P13X")

        Dim lCars As New CarTableAdapters.ArcCarsTableAdapter
        Dim lCarSet As New Car
        Dim lCar As Car.ArcCarsRow = lCarSet.ArcCars.NewArcCarsRow
        lCar.CarID = "沪A13131"
        lCar.trademark = "解放"
        lCar.MaxNum = 30
        lCar.State = 1
        lCar.Remark = ""
        lCar.Operatorid = "tester"
        lCar.Operatetime = Date.Now
        lCarSet.ArcCars.AddArcCarsRow(lCar)
        Assert.Equal(1, lCars.Update(lCarSet.ArcCars))
        lCar.MaxNum = 32
        Assert.Equal(1, lCars.Update(lCarSet.ArcCars))
        Dim lRead As New Car
        lCars.FillByState(lRead.ArcCars, 1)
        Assert.Equal(32.0!, lRead.ArcCars.FindByCarID("沪A13131").MaxNum)

        Dim lTrains As New ArcTrainTableAdapters.ArcTrainTableAdapter
        lTrains.Connection = MyHub.mBase.connection
        lTrains.Insert("T13", "厂家", Date.Today, 20, 60, Date.Today, "路局", "李四", "", 1, "tester", Date.Now)
        Dim lTrain As ArcTrain.ArcTrainRow = lTrains.GetData().FindBytrainCode("T13")
        Assert.Equal(60D, lTrain.weightCarry)
        Assert.Single(lTrains.GetTrainInfoByState(1).Rows.Cast(Of ArcTrain.ArcTrainRow).Where(Function(r) r.trainCode = "T13"))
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
