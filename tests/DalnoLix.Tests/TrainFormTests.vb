''' <summary>
''' Trains, through the train form and its modify dialog, on the test database.
''' </summary>
<Collection("Base")>
Public Class TrainFormTests

    Private ReadOnly _Base As BaseFixture

    Public Sub New(pBase As BaseFixture)
        _Base = pBase
    End Sub

    ''' <summary>
    ''' A stopped train opened for modification shows its state, and OK without touching the
    ''' state keeps it stopped.
    ''' </summary>
    <Fact>
    Public Sub StoppedTrainKeepsItsStateWhenModified()
        _Base.execute("INSERT INTO ArcTrain (trainCode, factory, createTime, owner, ContactPerson, strRemark, dteRepair1, State) VALUES (@p0, N'厂M14', @p1, N'车主M14', N'司机M14', N'', @p1, 0)", "T14", Date.Today)
        Dim lShown As String = Nothing
        Using lForm As New FrmTrainBase
            lForm.Show()
            Application.DoEvents()
            Dim lBar As ToolStrip = ctl(Of ToolStrip)(lForm, "TrainBindingNavigator")
            Dim lGrid As DataGridView = ctl(Of DataGridView)(lForm, "TrainDataGridView")
            ' The list shows the trains of the state chosen in the bar.
            Dim lState As ComboBox = CType(lBar.Items("cmbState"), ToolStripComboBox).ComboBox
            lState.SelectedIndex = lState.FindStringExact(EnumProvider.getBaseDataStateText(StatusEnum.g_eInvalid))
            Dim lRow As DataGridViewRow = lGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("TrainCodeDataGridViewTextBoxColumn").Value) = "T14")
            lGrid.CurrentCell = lRow.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
            drive(Of FrmTrainBaseModify)(Sub() click(lBar.Items("ArcCarsBindingNavigatorSaveItem")),
                Sub(pDialog)
                    lShown = ctl(Of ComboBox)(pDialog, "cmbState").Text
                    click(ctl(Of Button)(pDialog, "btnOK"))
                End Sub)
            lForm.Close()
        End Using
        Assert.Equal(EnumProvider.getBaseDataStateText(StatusEnum.g_eInvalid), lShown)
        Assert.Equal(0, CInt(_Base.scalar("SELECT State FROM ArcTrain WHERE trainCode = @p0", "T14")))
    End Sub
End Class
