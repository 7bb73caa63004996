Imports DevComponents.DotNetBar

''' <summary>
''' The gauge dialogs of the gauge form change only what the operator changes: a modified gauge keeps
''' its class, rows deleted together in the Modbus gauge dialog are the rows selected.
''' </summary>
Partial Public Class DeviceJobTests

    ''' <summary>
    ''' An Enraf servo gauge of the second duty, added in the gauge form and then modified there (its
    ''' remark), keeps its class.
    ''' </summary>
    <Fact>
    Public Sub ModifiedGaugeOfTheSecondDutyKeepsItsClass()
        _Fixture.loginAs(mUser, mPassword, "Admin")
        Dim lKey As String = Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lTank As Guid = addStrappedTank("T2D" & lKey)
        Dim lComm = addEnrafChannel("ENRAF-T2D-" & lKey, "/tmp/ttyT2DNone", True)
        Dim lName As String = "LT-D-" & lKey
        fromRibbon(Of DalnoLix.TankMonitor.FMMeterConfig2)("xMenuItemTMMeterConfig",
            Sub(pForm)
                drive(Of DalnoLix.TankMonitor.DlgMeterConfigModify)(Sub() click(item(Of BaseItem)(pForm, "xButtonAdd")),
                    Sub(pDlg)
                        ctl(Of ComboBox)(pDlg, "xComboBoxTank").SelectedValue = lTank
                        Dim lComms = ctl(Of ComboBox)(pDlg, "xCOMM")
                        lComms.SelectedItem = lComms.Items.Cast(Of DalnoLix.Entity.Config_Communication).Single(Function(p) p.fName = lComm.fName)
                        pick(ctl(Of ComboBox)(pDlg, "xGaugeDuty"), DalnoLix.Entity.EMGaugeDuty.second)
                        pick(ctl(Of ComboBox)(pDlg, "xGaugeClass"), DalnoLix.ShareModule.EnumGaugeClass.Enraf伺服液位计)
                        ctl(Of TextBox)(pDlg, "xGaugeName").Text = lName
                        click(ctl(Of Button)(pDlg, "xOK_Button"))
                    End Sub)
                selectGauge(pForm, lName)
                drive(Of DalnoLix.TankMonitor.DlgMeterConfigModify)(Sub() click(item(Of BaseItem)(pForm, "xButtonModify")),
                    Sub(pDlg)
                        ctl(Of TextBox)(pDlg, "xTextBoxRemark").Text = "R " & lKey
                        click(ctl(Of Button)(pDlg, "xOK_Button"))
                    End Sub)
                pForm.Close()
            End Sub)
        Assert.Equal(CInt(DalnoLix.ShareModule.EnumGaugeClass.Enraf伺服液位计), CInt(_Fixture.scalar("SELECT fGaugeType FROM TM_Gauge_Config WHERE fGaugeName=@p0 AND fRemark=@p1", lName, "R " & lKey)))
    End Sub

    ''' <summary>
    ''' Of three Modbus rows of a gauge, the first two selected together (the second, then the first)
    ''' and deleted in the Modbus gauge dialog ("More" in the gauge form) are gone once saved; the
    ''' third stays.
    ''' </summary>
    <Fact>
    Public Sub ModbusRowsDeletedTogetherAreTheSelectedOnes()
        _Fixture.loginAs(mUser, mPassword, "Admin")
        Dim lKey As String = Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lComm = addModbusChannel("TCP-T2R-" & lKey, False, "127.0.0.1", 5020, 1, True)
        Dim lGauge = addGauge(addStrappedTank("T2R" & lKey), lComm, 1, DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计)
        fromRibbon(Of DalnoLix.TankMonitor.FMMeterConfig2)("xMenuItemTMMeterConfig",
            Sub(pForm)
                selectGauge(pForm, lGauge.fGaugeName)
                drive(Of DalnoLix.TankMonitor.DlgModbusGauge)(Sub() click(item(Of BaseItem)(pForm, "xButtonMore")),
                    Sub(pDlg)
                        Dim lGrid = item(Of DataGridView)(pDlg, "xDataGridView")
                        enterRows(lGrid, From lField In {"fLevel", "fTemperature", "fWaterLevel"}
                                         Select New Dictionary(Of String, Object) From {{"xColumnModbusField", lField}, {"xColumnFunction", 3}, {"xColumnValueAddress", 1}, {"xColumnDataType", 1}, {"xColumnPrecision", 1}})
                        click(item(Of BaseItem)(pDlg, "xSave"))
                        lGrid.CurrentCell = lGrid.Rows(1).Cells(0)
                        lGrid.Rows(1).Selected = True
                        lGrid.Rows(0).Selected = True
                        click(item(Of BaseItem)(pDlg, "xDeleItem"))
                        click(item(Of BaseItem)(pDlg, "xSave"))
                        click(item(Of BaseItem)(pDlg, "xClose"))
                    End Sub)
                pForm.Close()
            End Sub)
        Assert.Equal("fWaterLevel", CStr(_Fixture.scalar("SELECT fDataField FROM TM_ModbusRequest_Config WHERE fObjectGID=@p0", lGauge.fGID)))
        Assert.Equal(1, CInt(_Fixture.scalar("SELECT COUNT(*) FROM TM_ModbusRequest_Config WHERE fObjectGID=@p0", lGauge.fGID)))
    End Sub
End Class
