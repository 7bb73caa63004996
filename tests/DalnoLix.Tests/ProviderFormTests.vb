''' <summary>
''' Providers, through the provider form and its modify dialog, on the test database.
''' </summary>
<Collection("Base")>
Public Class ProviderFormTests

    Private ReadOnly _Base As BaseFixture

    Public Sub New(pBase As BaseFixture)
        _Base = pBase
    End Sub

    ''' <summary>
    ''' A provider whose email alone is changed: OK saves it.
    ''' </summary>
    <Fact>
    Public Sub EmailAloneIsSaved()
        ' The provider is inserted into the test database before the form exists, so the grid
        ' filled on Show has a P15 row; First throws if no row matches.
        _Base.execute("INSERT INTO ArcProviders (ProviderID, ProviderName, Providershortname, Password, Address, Telno, Postcode, Contactperson, Email, OtherContactMode, Bankname, Bankaccount, Businessregid, Taxregid, Taxid, State, Remark, fBeginTime, fEndTime) " &
                      "VALUES (@p0, N'供应商M15', N'', N'', N'', N'', N'', N'', N'', N'', N'', N'', N'', N'', N'', 1, N'', @p1, @p2)", "P15", Date.Today, Date.Today.AddYears(1))
        Using lForm As New FrmProvider
            lForm.Show()
            Application.DoEvents()
            Dim lGrid As DataGridView = ctl(Of DataGridView)(lForm, "DSSomsBaseB_ArcProvidersDataTableDataGridView")
            Dim lRow As DataGridViewRow = lGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ProviderIDDataGridViewTextBoxColumn1").Value) = "P15")
            ' Making the first visible cell current selects P15's row for the save item; a hidden
            ' cell cannot be made current.
            lGrid.CurrentCell = lRow.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
            drive(Of FrmProviderModify)(Sub() click(ctl(Of ToolStrip)(lForm, "xArcProvidersBN").Items("DSSomsBaseB_ArcProvidersDataTableBindingNavigatorSaveItem")),
                Sub(pDialog)
                    ' Only the email is typed, so the other fields keep their loaded values
                    ' through OK.
                    typeInto(ctl(Of TextBox)(pDialog, "EmailTextBox"), "m15@example.com")
                    click(ctl(Of Button)(pDialog, "BtnOK"))
                End Sub)
            lForm.Close()
        End Using
        ' The check reads the database, not the grid, so it passes only if OK wrote the change
        ' back.
        Assert.Equal("m15@example.com", CStr(_Base.scalar("SELECT Email FROM ArcProviders WHERE ProviderID = @p0", "P15")))
    End Sub
End Class
