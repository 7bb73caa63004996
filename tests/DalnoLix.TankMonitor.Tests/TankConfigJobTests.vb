Imports System.Data.SqlClient
Imports System.Reflection
Imports DalnoLix.TankMonitor

''' <summary>
''' The tank monitor's configuration jobs as an operator works them (tanks and strapping tables,
''' tank groups, tank and global parameters, tank calculator, LP amendment), and the
''' computation rules they rest on.
''' </summary>
<Collection("TankMonitor")>
Public Class TankConfigJobTests
    Private ReadOnly _Fixture As TankMonitorFixture
    Private Const _User As String = "cfguser"
    Private Const _Password As String = "pwcfg"

    Public Sub New(pFixture As TankMonitorFixture)
        _Fixture = pFixture
    End Sub

    ''' <summary>This test's operator logged in (another test may have left its own operator logged in).</summary>
    Private Sub login()
        _Fixture.loginAs(_User, _Password, "CFG")
    End Sub

    ''' <summary>Visual Basic's input boxes (a plain form with a text box on Mono) answered with the texts given in turn; pAnswered keeps the answers.</summary>
    Private Shared Function answerInput(pTexts As Queue(Of String), pAnswered As List(Of String)) As FormDriver(Of Form)
        Return New FormDriver(Of Form)(
            Sub(pForm, pCount)
                If pForm.GetType IsNot GetType(Form) OrElse Not allControls(pForm).OfType(Of TextBox).Any Then Return
                Dim lBox As TextBox = allControls(pForm).OfType(Of TextBox).First
                lBox.Text = pTexts.Dequeue
                pAnswered.Add(lBox.Text)
                pForm.AcceptButton.PerformClick()
            End Sub)
    End Function

    Private Shared Function allControls(pParent As Control) As IEnumerable(Of Control)
        Return pParent.Controls.Cast(Of Control).SelectMany(Function(p) {p}.Concat(allControls(p)))
    End Function

    Private ReadOnly _Errors As New List(Of Exception)

    ''' <summary>A dialog driver whose failure closes the dialog (so the test goes on) and is kept.</summary>
    Private Function drive(Of T As Form)(pAction As Action(Of T)) As FormDriver(Of T)
        Return New FormDriver(Of T)(
            Sub(pForm, pCount)
                Try
                    pAction(pForm)
                Catch ex As Exception
                    _Errors.Add(ex)
                    pForm.Close()
                End Try
            End Sub)
    End Function

    ''' <summary>A strapping table in an Excel file: heights in column A, volumes in column B from row 2.</summary>
    Private Shared Function writeTableFile(pRows As Decimal(,)) As String
        Dim lPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "strap-" & Guid.NewGuid.ToString("N") & ".xlsx")
        Dim lExcel As New Microsoft.Office.Interop.Excel.Application
        Dim lBook = lExcel.Workbooks.Add()
        Dim lSheet As Microsoft.Office.Interop.Excel.Worksheet = lBook.Worksheets.Item(1)
        lSheet.Range("A1").Value = "H"
        lSheet.Range("B1").Value = "V"
        For i As Integer = 0 To pRows.GetLength(0) - 1
            lSheet.Range("A" & (i + 2)).Value = CDbl(pRows(i, 0))
            lSheet.Range("B" & (i + 2)).Value = CDbl(pRows(i, 1))
        Next
        lSheet.SaveAs(lPath)
        lExcel.Quit()
        Return lPath
    End Function

#Region "Jobs"
    ''' <summary>
    ''' From the host's System > Tanks item (after the configuration password): a ball tank is
    ''' added (10000 mm, 500 m3, radius 5 m by formula); modified, where the dialog shows its type
    ''' and status, into a floating-roof tank of 12000 mm (roof 30000 kg, support 1.8 m, floating
    ''' from 2.0 m, not measured 1.8-2.0 m, by mass); given a strapping table from Excel; then
    ''' deleted with its live row and its table. Closing the configuration restarts the module, whose
    ''' old tank view, open while the tanks were configured, goes: one tank view is left, the new one.
    ''' </summary>
    <Fact>
    Public Sub TankIsAddedModifiedGivenItsStrappingTableAndDeleted()
        login()
        click(item(Of DevComponents.DotNetBar.ButtonItem)(DalnoLix.TankMonitor.MyHub.mModuleMainForm, "xTMMenuMultiView"))
        Dim lOldView As Form = _Fixture.mTankMonitor.mTankView.mMultiTankView
        Dim lName As String = "T3-" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lFile As String = writeTableFile(New Decimal(,) {{0, 0}, {1000, 50}, {2000, 100}})
        Dim lMessages As New List(Of String)
        Dim lStored = Function(pColumns As String) As String
                          Using lConnection As SqlConnection = DalnoLix.MyHub.mBase.getNewConnection(),
                              lCommand As New SqlCommand("SELECT " & pColumns & " FROM Base_Tank WHERE fTankName = @p0", lConnection)
                              lCommand.Parameters.AddWithValue("@p0", lName)
                              Using lReader = lCommand.ExecuteReader
                                  If Not lReader.Read Then Return "none"
                                  Return String.Join(" ", Enumerable.Range(0, lReader.FieldCount).Select(Function(i) Convert.ToString(If(TypeOf lReader(i) Is Decimal, CDbl(lReader(i)), lReader(i)), Globalization.CultureInfo.InvariantCulture)))
                              End Using
                          End Using
                      End Function
        Dim lGID As Guid
        Dim lCount = Function(pTable As String) CInt(_Fixture.scalar("SELECT COUNT(*) FROM " & pTable & " WHERE fTankGID = @p0", lGID))
        Dim lShown As New List(Of String)
        Dim lModified As Integer
        Using lPassword = TankMonitorFixture.answerPassword(_Password), lBoxes = answerMessages(lMessages),
            lConfig As FormDriver(Of FmTankConfig) = drive(Of FmTankConfig)(
                Sub(pForm)
                    click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "xButtonAdd"))
                    Assert.Equal("4 10000 500 9000 5 False", lStored("fTankType, fHeight, fVolume, fMaxSafeHeight, fBallTankRadii, fComputerWithTable"))
                    lGID = CType(_Fixture.scalar("SELECT fGID FROM Base_Tank WHERE fTankName = @p0", lName), Guid)
                    Assert.Equal(1, lCount("TM_Tank_Data"))
                    Dim lGrid = ctl(Of DataGridView)(pForm, "xGridvList")
                    lGrid.CurrentCell = lGrid.Rows.Cast(Of DataGridViewRow).First(Function(p) CType(p.DataBoundItem, DalnoLix.Entity.Config_Tank).fGID = lGID).Cells.Cast(Of DataGridViewCell).First(Function(p) p.Visible)
                    Application.DoEvents()
                    click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "xBtnUpdate"))
                    Assert.Equal("2 12000 30000 1.8 2 2 1.8 True", lStored("fTankType, fHeight, fFuDingWeight, fFuDingZhiChengHeight, fFuDingBeginHeight, fNotMeasure1H, fNotMeasure1L, fFloatTrayCalcByWeight"))
                    click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "xBtnVolumeTable"))
                    Assert.Equal(3, lCount("Base_Tank_H"))
                    Assert.Equal(100D, CDec(_Fixture.scalar("SELECT fVolume FROM Base_Tank_H WHERE fTankGID = @p0 AND fHeight = 2000", lGID)))
                    click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "xButtonDelete"))
                    Assert.Equal("none", lStored("fGID"))
                    Assert.Equal({0, 0}, {lCount("TM_Tank_Data"), lCount("Base_Tank_H")})
                    Assert.DoesNotContain(ctl(Of DataGridView)(pForm, "xGridvList").Rows.Cast(Of DataGridViewRow), Function(p) CType(p.DataBoundItem, DalnoLix.Entity.Config_Tank).fGID = lGID)
                    pForm.Close()
                End Sub),
            lModify As FormDriver(Of FrmTankModify) = drive(Of FrmTankModify)(
                Sub(pForm)
                    ' The types in the list: floating roof, dome roof, ball, horizontal.
                    Dim lType = ctl(Of ComboBox)(pForm, "xCMBTankType")
                    lModified += 1
                    If lModified = 1 Then
                        ctl(Of TextBox)(pForm, "xTxtTankName").Text = lName
                        lType.SelectedIndex = 2
                        ctl(Of NumericUpDown)(pForm, "xNumHeight").Value = 10000
                        ctl(Of NumericUpDown)(pForm, "xNumVolume").Value = 500
                        ctl(Of NumericUpDown)(pForm, "xNumMaxSafeHeight").Value = 9000
                    Else
                        lShown.AddRange({lType.Text, ctl(Of ComboBox)(pForm, "xCmbStatus").Text, ctl(Of TextBox)(pForm, "xTxtTankName").Text})
                        lType.SelectedIndex = 0
                        ctl(Of NumericUpDown)(pForm, "xNumHeight").Value = 12000
                    End If
                    click(ctl(Of Button)(pForm, "btnTankTypeConfig"))
                    click(ctl(Of Button)(pForm, "btnOk"))
                End Sub),
            lBall As FormDriver(Of DlgBallTankConfig) = drive(Of DlgBallTankConfig)(
                Sub(pForm)
                    ctl(Of RadioButton)(pForm, "xComputerWithTableFalse").Checked = True
                    ctl(Of NumericUpDown)(pForm, "xBallTankRadii").Value = 5
                    click(ctl(Of Button)(pForm, "OK_Button"))
                End Sub),
            lRoof As FormDriver(Of DlgTankFuDingConfig) = drive(Of DlgTankFuDingConfig)(
                Sub(pForm)
                    ctl(Of NumericUpDown)(pForm, "xFuDingWeight").Value = 30000
                    ctl(Of NumericUpDown)(pForm, "xFuDingZhiChengHeight").Value = 1.8D
                    ctl(Of NumericUpDown)(pForm, "xFuDingFloatHeight").Value = 2D
                    click(ctl(Of Button)(pForm, "xCopy"))
                    ctl(Of CheckBox)(pForm, "xByMass").Checked = True
                    click(ctl(Of Button)(pForm, "OK_Button"))
                End Sub),
            lTable As FormDriver(Of FrmTankVolumeTable) = drive(Of FrmTankVolumeTable)(
                Sub(pForm)
                    ' The dialog loads its tables in Load (pumping messages on the way); the user acts once it is shown.
                    Dim lAct As Action = Sub()
                                             click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "btnExcel"))
                                             click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "btnOK"))
                                             waitFor(Function() lCount("Base_Tank_H") = 3, 15)
                                             click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "btnCancel"))
                                         End Sub
                    If pForm.mLoaded Then lAct() Else AddHandler pForm.Shown, Sub(s, e) lAct()
                End Sub),
            lExcel As FormDriver(Of FrmVolumeInputExcel) = drive(Of FrmVolumeInputExcel)(
                Sub(pForm)
                    ctl(Of TextBox)(pForm, "txtExcelPath").Text = lFile
                    ctl(Of CheckBox)(pForm, "xInputPress").Checked = False
                    ctl(Of NumericUpDown)(pForm, "xVolumeRowBegin").Value = 2
                    ctl(Of NumericUpDown)(pForm, "xVolumeRowEnd").Value = 4
                    ctl(Of ComboBox)(pForm, "xColHeight").SelectedItem = "A"
                    ctl(Of ComboBox)(pForm, "xColValue").SelectedItem = "B"
                    click(ctl(Of Button)(pForm, "btnOK"))
                End Sub)
            click(item(Of DevComponents.DotNetBar.ButtonItem)(_Fixture.mMainForm, "mnu2Tank"))
            Assert.True(_Errors.Count = 0, String.Join(" | ", lMessages.Concat(_Errors.Select(Function(p) p.ToString))))
            Assert.Equal({1, 1, 2, 1, 1, 1, 1}, {lPassword.mCount, lConfig.mCount, lModify.mCount, lBall.mCount, lRoof.mCount, lTable.mCount, lExcel.mCount})
        End Using
        Assert.Equal({"球罐", "正常使用", lName}, lShown)
        ' The delete asks first; the tanks changed, so closing the configuration announces the module restart.
        Assert.Equal({"确定要删除油罐名为：" & lName & "的记录吗？" & vbCrLf & "所有关联数据都将删除。", "罐信息改变，重启监控模块."}, lMessages)
        Assert.True(lOldView.IsDisposed, "the old tank view is still open")
        Assert.Same(_Fixture.mTankMonitor.mTankView.mMultiTankView, _Fixture.mMainForm.MdiChildren.OfType(Of FrmMultiTankView).Single)
    End Sub

    ''' <summary>
    ''' From the host's System > Tank groups item (after the configuration password): in the group
    ''' form a group is added, renamed and deleted; the list and Base_Tank_Group follow each step.
    ''' </summary>
    <Fact>
    Public Sub TankGroupIsAddedRenamedAndDeleted()
        login()
        Dim lName As String = "G-" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lNewName As String = lName & "-2"
        Dim lAnswered As New List(Of String)
        Dim lMessages As New List(Of String)
        Dim lGroups = Function(pName As String) CInt(_Fixture.scalar("SELECT COUNT(*) FROM Base_Tank_Group WHERE fGroupName = @p0", pName))
        Using lPassword = TankMonitorFixture.answerPassword(_Password), lInput = answerInput(New Queue(Of String)({lName, lNewName}), lAnswered), lBoxes = answerMessages(lMessages),
            lGroupForm As FormDriver(Of FrmTankGroup) = drive(Of FrmTankGroup)(
                Sub(pForm)
                    Dim lList = ctl(Of CheckedListBox)(pForm, "xCheckedListBox1")
                    Dim lShown = Function() lList.Items.Cast(Of Object).Select(Function(p) p.ToString).ToList
                    click(ctl(Of Button)(pForm, "btnAdd"))
                    Assert.Equal(1, lGroups(lName))
                    lList.SelectedIndex = lShown().IndexOf(lName)
                    click(ctl(Of Button)(pForm, "btnUpdate"))
                    Assert.Equal({0, 1}, {lGroups(lName), lGroups(lNewName)})
                    lList.SelectedIndex = lShown().IndexOf(lNewName)
                    click(ctl(Of Button)(pForm, "btnDelete"))
                    Assert.Equal(0, lGroups(lNewName))
                    Assert.DoesNotContain(lNewName, lShown())
                    click(ctl(Of Button)(pForm, "btnCancle"))
                End Sub)
            click(item(Of DevComponents.DotNetBar.ButtonItem)(_Fixture.mMainForm, "xMenuTankGroup"))
            Assert.True(_Errors.Count = 0, String.Join(" | ", lMessages.Concat(_Errors.Select(Function(p) p.ToString))))
            Assert.Equal({1, 1}, {lPassword.mCount, lGroupForm.mCount})
        End Using
        Assert.Equal({lName, lNewName}, lAnswered)
        Assert.Equal({"确定要删除选择项吗？"}, lMessages)
    End Sub

    ''' <summary>
    ''' From the host's System > Tanks item (after the configuration password): with a tank group
    ''' picked, the operator copies its tank and enters the name of the tank outside the group; the
    ''' name is refused as taken and asked again (cancelled): no second tank of that name is stored.
    ''' </summary>
    <Fact>
    Public Sub CopiedTankTakesNoNameOfATankInAnotherGroup()
        login()
        Dim lGroup As String = "G68-" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lGroupGID As Guid = Guid.NewGuid, lTankGID As Guid = Guid.NewGuid
        _Fixture.execute("INSERT INTO Base_Tank_Group (fGID, fGroupIndex, fGroupName) VALUES (@p0, 99, @p1)", lGroupGID, lGroup)
        _Fixture.addTank(lTankGID, "T" & lGroup, 20000D, 18000D)
        _Fixture.execute("INSERT INTO Relation_Tank_Group (fTankGID, fGroupGID) VALUES (@p0, @p1)", lTankGID, lGroupGID)
        Dim lAnswered As New List(Of String)
        Dim lMessages As New List(Of String)
        Try
            Using lPassword = TankMonitorFixture.answerPassword(_Password), lInput = answerInput(New Queue(Of String)({TankMonitorFixture.mTankName, ""}), lAnswered), lBoxes = answerMessages(lMessages),
                lConfig As FormDriver(Of FmTankConfig) = drive(Of FmTankConfig)(
                    Sub(pForm)
                        Dim lGroups = item(Of DevComponents.DotNetBar.ComboBoxItem)(pForm, "xcmbGroup")
                        lGroups.SelectedIndex = lGroups.Items.Cast(Of Object).Select(Function(p) p.ToString).ToList.IndexOf(lGroup)
                        Dim lGrid = ctl(Of DataGridView)(pForm, "xGridvList")
                        ' The tank's row clicked.
                        lGrid.CurrentCell = lGrid.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(p) p.Visible)
                        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lGrid, {New DataGridViewCellEventArgs(lGrid.CurrentCell.ColumnIndex, 0)})
                        Application.DoEvents()
                        click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "xAddCopy"))
                        waitFor(Function() Not item(Of ComponentModel.BackgroundWorker)(pForm, "xBackgroundWorkerCopyTank").IsBusy, 20)
                        pForm.Close()
                    End Sub)
                click(item(Of DevComponents.DotNetBar.ButtonItem)(_Fixture.mMainForm, "mnu2Tank"))
                Assert.True(_Errors.Count = 0, String.Join(" | ", lMessages.Concat(_Errors.Select(Function(p) p.ToString))))
                Assert.Equal({1, 1}, {lPassword.mCount, lConfig.mCount})
            End Using
            Assert.Equal(1, CInt(_Fixture.scalar("SELECT COUNT(*) FROM Base_Tank WHERE fTankName = @p0", TankMonitorFixture.mTankName)))
            Assert.Equal({TankMonitorFixture.mTankName, ""}, lAnswered)
        Finally
            _Fixture.execute("DELETE FROM Relation_Tank_Group WHERE fGroupGID = @p0", lGroupGID)
            _Fixture.execute("DELETE FROM Base_Tank_Group WHERE fGID = @p0", lGroupGID)
            _Fixture.execute("DELETE FROM Base_Tank WHERE fGID = @p0 OR (fTankName = @p1 AND fGID <> @p2)", lTankGID, TankMonitorFixture.mTankName, _Fixture.mTankGID)
        End Try
    End Sub

    ''' <summary>
    ''' Tank parameters: the operator picks the tank in the ribbon's tank list and opens Tank
    ''' parameters; the flow page shows the tank's real-time flow share (70 %) on its slider; on the
    ''' calculation page the impurity rate 0.35 is entered and confirmed: Base_Tank stores it.
    ''' </summary>
    <Fact>
    Public Sub TankParametersOfThePickedTankAreSaved()
        login()
        _Fixture.pickTank(TankMonitorFixture.mTankName)
        Dim lMessages As New List(Of String)
        Dim lShare As Integer
        Using lBoxes = answerMessages(lMessages), lParameters As FormDriver(Of FMTankParameter) = drive(Of FMTankParameter)(
            Sub(pForm)
                Dim lPages = item(Of DevComponents.DotNetBar.SuperTabControl)(pForm, "xSuperTabControl")
                click(lPages.Tabs("UCTankFlowOption"))
                lShare = ctl(Of DevComponents.DotNetBar.Controls.Slider)(pForm, "xRateSet").Value
                click(lPages.Tabs("UCTankCalcOptionsV2"))
                ctl(Of NumericUpDown)(pForm, "xImpurityRate").Value = 0.35D
                click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "xOK"))
            End Sub)
            click(item(Of DevComponents.DotNetBar.ButtonItem)(DalnoLix.TankMonitor.MyHub.mModuleMainForm, "xTMMenuTankParameter"))
            Assert.True(_Errors.Count = 0 AndAlso lMessages.Count = 0, String.Join(" | ", lMessages.Concat(_Errors.Select(Function(p) p.ToString))))
            Assert.Equal(1, lParameters.mCount)
        End Using
        Assert.Equal(70, lShare)
        Assert.Equal(0.35D, CDec(_Fixture.scalar("SELECT fImpurityRate FROM Base_Tank WHERE fGID = @p0", _Fixture.mTankGID)))
    End Sub

    ''' <summary>
    ''' Tank parameters, calculation page: the operator turns 'deduct impurity only when computing
    ''' weight' on and off again and confirms: the tank keeps it off.
    ''' </summary>
    <Fact>
    Public Sub ImpurityByWeightCanBeSwitchedOffAgain()
        login()
        _Fixture.pickTank(TankMonitorFixture.mTankName)
        Dim lMessages As New List(Of String)
        Using lBoxes = answerMessages(lMessages), lParameters As FormDriver(Of FMTankParameter) = drive(Of FMTankParameter)(
            Sub(pForm)
                click(item(Of DevComponents.DotNetBar.SuperTabControl)(pForm, "xSuperTabControl").Tabs("UCTankCalcOptionsV2"))
                Dim lByWeight As Object = ctl(Of Control)(pForm, "xCalcImpurityByWeight")
                Dim lClick As MethodInfo = GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic)
                lClick.Invoke(lByWeight, {EventArgs.Empty})
                Assert.True(lByWeight.Checked, "the first click leaves the option off")
                lClick.Invoke(lByWeight, {EventArgs.Empty})
                click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "xOK"))
            End Sub)
            click(item(Of DevComponents.DotNetBar.ButtonItem)(DalnoLix.TankMonitor.MyHub.mModuleMainForm, "xTMMenuTankParameter"))
            Assert.True(_Errors.Count = 0 AndAlso lMessages.Count = 0, String.Join(" | ", lMessages.Concat(_Errors.Select(Function(p) p.ToString))))
            Assert.Equal(1, lParameters.mCount)
        End Using
        Assert.False(_Fixture.mTankMonitor.mTankFarm.getTank(_Fixture.mTankGID).mConfig.mInnerExtend.mCalcImpurityByWeight)
    End Sub

    ''' <summary>
    ''' Global parameters from the ribbon: ambient temperature 27.5 and local gravity 9.79 are stored.
    ''' </summary>
    <Fact>
    Public Sub GlobalParametersAreSaved()
        login()
        Dim lBefore As Double = DalnoLix.MyHub.mBase.mGlobalProperty.mAmbientTem
        Try
            Using lGlobal As FormDriver(Of FMGlobalParameter) = drive(Of FMGlobalParameter)(
                Sub(pForm)
                    ctl(Of CheckBox)(pForm, "xDisableGlobalAmbientTem").Checked = False
                    ctl(Of NumericUpDown)(pForm, "xAmbientTem").Value = 27.5D
                    ctl(Of NumericUpDown)(pForm, "xLocalLG").Value = 9.79D
                    click(ctl(Of Button)(pForm, "xOK"))
                    Assert.Equal(DialogResult.OK, pForm.DialogResult)
                End Sub)
                click(item(Of DevComponents.DotNetBar.ButtonItem)(DalnoLix.TankMonitor.MyHub.mModuleMainForm, "xButtonGlobalConfig"))
                Assert.Equal(1, lGlobal.mCount)
            End Using
            Assert.Empty(_Errors)
            Dim lStored As New GlobalProperty
            lStored.init()
            Assert.Equal(27.5, lStored.mAmbientTem)
            Assert.Equal(9.79, lStored.mLocalLG)
        Finally
            DalnoLix.MyHub.mBase.mGlobalProperty.mAmbientTem = lBefore
            DalnoLix.MyHub.mBase.mGlobalProperty.mLocalLG = 9.80665
            DalnoLix.MyHub.mBase.mGlobalProperty.save()
        End Try
    End Sub

#End Region

#Region "Rules"
    ''' <summary>A tank of the type given with its own data, not in the tank farm.</summary>
    Private Shared Function newTank(pType As DalnoLix.Entity.EnumTankType) As TankBase
        Dim lConfig As New DalnoLix.Entity.Config_Tank With {.fGID = Guid.NewGuid, .fTankName = "rule", .fTankType = pType, .fHeight = 20000, .fVolume = 1000}
        Return New TankBase(lConfig, New TankData(True))
    End Function

    Private Shared Function row(pHeight As Decimal, pVolume As Decimal) As DalnoLix.Entity.Config_Tank_H
        Return New DalnoLix.Entity.Config_Tank_H(Guid.Empty, pHeight, pVolume)
    End Function

    ''' <summary>
    ''' Strapping table: between two rows the volume is interpolated, below the first row it scales
    ''' from zero, above the last row it stays at the last volume, on a row it is that row's volume.
    ''' </summary>
    <Fact>
    Public Sub StrappingTableInterpolatesBetweenRowsAndScalesBelowTheFirst()
        Using lCalc As New TankCalculator(Nothing, True)
            lCalc.mTankVolume = New List(Of DalnoLix.Entity.Config_Tank_H) From {row(1000, 50), row(1010, 50.8D), row(2000, 130)}
            lCalc.mTankVolumeAllCount = 3
            Assert.Equal(50.32D, lCalc.getVolumeByTable(1004))
            Assert.Equal(25D, lCalc.getVolumeByTable(500))
            Assert.Equal(50.8D, lCalc.getVolumeByTable(1010))
            Assert.Equal(130D, lCalc.getVolumeByTable(2500))
        End Using
    End Sub

    ''' <summary>
    ''' Working back a level from a volume on an empty tank (level 0, TOV and GTOV 0, no strapping
    ''' rows) gives level 0 instead of dividing by the zero TOV.
    ''' </summary>
    <Fact>
    Public Sub LevelFromVolumeOnAnEmptyTankIsZero()
        Dim lTank = newTank(DalnoLix.Entity.EnumTankType.gondDingTank)
        lTank.mData.fLevel = 0
        lTank.mData.fTOV = 0
        lTank.mData.fGTOV = 0
        Using lCalc As New TankCalculator(lTank, True)
            Assert.Equal(0D, CDec(GetType(TankCalculator).GetMethod("getLevelByTOV", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lCalc, New Object() {0D})))
        End Using
    End Sub

    ''' <summary>
    ''' A ball tank computed by formula: the spherical cap πh²(3R−h)/3 plus the empty volume, with h
    ''' the level in metres plus the zero location. R 5 m, level 2000 mm: π·4·13/3 = 54.4543.
    ''' </summary>
    <Fact>
    Public Sub BallTankVolumeIsTheSphericalCap()
        Dim lTank = newTank(DalnoLix.Entity.EnumTankType.ballTank)
        lTank.mConfig.fComputerWithTable = False
        lTank.mConfig.fBallTankRadii = 5
        lTank.mData.fLevel = 2000
        Dim lCalc As New BallTankCalculator(lTank, True) With {.m_nSpTable = False, .m_fRadius = 5}
        GetType(BallTankCalculator).GetMethod("calcTOV", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lCalc, Nothing)
        Assert.Equal(54.4543D, lTank.mData.fTOV.Value)
    End Sub
    ''' <summary>
    ''' A floating roof between its support and take-off heights is taken off the table volume in
    ''' proportion to its lift: roof 50 t, reference density 1001.1, VCF 1 give 50 m3 afloat; support
    ''' 1 m, take-off 2 m, level 1500 mm lift it half, so 150 - 25 = 125.
    ''' </summary>
    <Fact>
    Public Sub FloatingRoofVolumeIsTakenOffInProportionToItsLift()
        Dim lTank = newTank(DalnoLix.Entity.EnumTankType.fuDingTank)
        With lTank.mConfig
            .fFuDingWeight = 50000
            .fFuDingZhiChengHeight = 1
            .fFuDingBeginHeight = 2
        End With
        lTank.mData.fLevel = 1500
        lTank.mData.fRefDensity = 1001.1D
        lTank.mData.fVCF = 1
        Dim lCalc As New FloatTrayTankCalculator(lTank, True)
        lCalc.init()
        lCalc.mTankVolume = New List(Of DalnoLix.Entity.Config_Tank_H) From {row(1000, 100), row(2000, 200)}
        GetType(FloatTrayTankCalculator).GetMethod("calcTOVByTable", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lCalc, Nothing)
        Assert.Equal(25D, lTank.mData.fFloatTrayVolume.Value)
        Assert.Equal(125D, lTank.mData.fTOV.Value)
    End Sub

    ''' <summary>
    ''' The VCF of a refined product (its own coefficients by density range): reference density 800 at
    ''' 20 °C is 803.704 at 15 °C, alpha 594.5418/803.704² = 0.00092041, and at 30 °C
    ''' exp(-10a - 80a² - 80a²) = 0.9907.
    ''' </summary>
    <Fact>
    Public Sub RefinedProductVCFFollowsItsDensityRange()
        Dim lTank = newTank(DalnoLix.Entity.EnumTankType.gondDingTank)
        lTank.mData.fRefDensity = 800
        lTank.mData.fTemperature = 30
        Dim lCalc As New OilCalculator(lTank, DalnoLix.ShareModule.EnumProductClass.RefinedOil, True)
        Dim lVCF = lCalc.getVCFByRefDensity8ObsTem(800, 30)
        Assert.True(lVCF.isTrue, lVCF.mInfo)
        Assert.Equal(0.9907D, lVCF.mValue)
        Assert.Equal(0.9907D, lTank.mData.fVCF.Value)
    End Sub

    ''' <summary>
    ''' Vapour by volume (not by molar mass) for a tank whose data has no reference temperature: it
    ''' takes 20. Ullage 1000 - 900 = 100 m3 at 10.1325 kPa and 20 °C is 100 × 0.1 × 20 / 20 = 10 m3 of
    ''' liquid at a ratio of 1, 8 t at reference density 800.
    ''' </summary>
    <Fact>
    Public Sub VapourWithoutAReferenceTemperatureTakes20()
        Dim lTank = newTank(DalnoLix.Entity.EnumTankType.gondDingTank)
        lTank.mTankVolume = 1000
        lTank.mData.fVapourPres = 10.1325D
        lTank.mData.fVapourTemp = 20
        lTank.mData.fRefDensity = 800
        Assert.Null(lTank.mData.fTref)
        lTank.mCalculator = New TankCalculator(lTank, True) With {.mCalcVapour = True}
        Dim lCalc As New OilCalculator(lTank, DalnoLix.ShareModule.EnumProductClass.RefinedOil, True) With {.mProductConfig = New DalnoLix.Entity.ProductEntity, .mLiqVolRatio = 1}
        lTank.mData.fGOV = 900D
        lCalc.run()
        Assert.Equal(10D, lTank.mData.fVapourToLiquidVolume.Value)
        Assert.Equal(8D, lTank.mData.fVapourMass.Value)
    End Sub

    ''' <summary>
    ''' Vapour by volume before the tank has a reference density: the 10 m3 of liquid is still
    ''' counted into TGSV (900 + 10), and the vapour masses stay empty and are marked invalid.
    ''' </summary>
    <Fact>
    Public Sub VapourWithoutAReferenceDensityLeavesItsMassesInvalid()
        Dim lTank = newTank(DalnoLix.Entity.EnumTankType.gondDingTank)
        lTank.mTankVolume = 1000
        lTank.mData.fVapourPres = 10.1325D
        lTank.mData.fVapourTemp = 20
        lTank.mCalculator = New TankCalculator(lTank, True) With {.mCalcVapour = True}
        Dim lCalc As New OilCalculator(lTank, DalnoLix.ShareModule.EnumProductClass.RefinedOil, True) With {.mProductConfig = New DalnoLix.Entity.ProductEntity, .mLiqVolRatio = 1}
        lTank.mData.fGOV = 900D
        lCalc.run()
        Assert.Equal(910D, lTank.mData.fTGSV.Value)
        Assert.Null(lTank.mData.fVapourMass)
        Assert.True(lTank.mData.fVapourMassStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue))
    End Sub

    ''' <summary>
    ''' The simple LP amendment: LP = level - P7 / density / LG, level in mm, density in g/cm3. Level
    ''' 1000 mm, P7 7780, 800 kg/m3, LG 9.75: 1000 - 7780 / 0.8 / 9.75 = 2.564103.
    ''' </summary>
    <Fact>
    Public Sub SimpleLPIsLevelLessTheHydrostaticHeight()
        Dim lUnits = DalnoLix.TankMonitor.MyHub.mModuleMain.mUnitManager
        Using lForm As New FMLPSimpleAmendment
            item(Of UCTextBox)(lForm, "xLevel").mValue = lUnits.changeLengthUnit(1000D, DalnoLix.Contracts.Base.EMLengthUnit.lMM, lUnits.mDefaultLengthUnit)
            item(Of UCTextBox)(lForm, "xP7").mValue = 7780
            item(Of UCTextBox)(lForm, "xManualObsDensity").mValue = lUnits.changeDensityUnit(800D, DalnoLix.Contracts.Base.EMDensityUnit.Kgm3, lUnits.mDefaultDensityUnit)
            item(Of UCTextBox)(lForm, "xLG").mValue = 9.75
            Dim lResult As Lorvinix.ShareModule.SuccessFailResult(Of Double) = GetType(FMLPSimpleAmendment).GetMethod("calcLPNewBySimple", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lForm, Nothing)
            Assert.True(lResult.isTrue, lResult.mInfo)
            Assert.Equal(2.564103, lResult.mValue)
        End Using
    End Sub

    ''' <summary>
    ''' Vapour by molar mass: ullage 100 m3 at 10 kPa and 25 °C, molar mass 50, is
    ''' 10 × 100 × 50 / (8.314 × 298.15) = 20.171 kg in air, 0.020171 t as the other weights.
    ''' </summary>
    <Fact>
    Public Sub VapourByMolarMassInAirIsInTonnes()
        Dim lTank = newTank(DalnoLix.Entity.EnumTankType.gondDingTank)
        lTank.mTankVolume = 1000
        lTank.mData.fVapourPres = 10
        lTank.mData.fVapourTemp = 25
        lTank.mCalculator = New TankCalculator(lTank, True) With {.mCalcVapour = True}
        Dim lCalc As New OilCalculator(lTank, DalnoLix.ShareModule.EnumProductClass.RefinedOil, True) With {.mProductConfig = New DalnoLix.Entity.ProductEntity With {.fUseMolCalcVapour = True, .fMol = 50}}
        lTank.mData.fGOV = 900D
        lCalc.run()
        Assert.Equal(0.020171D, Math.Round(lTank.mData.fVapourMassInAir.Value, 6))
    End Sub

    ''' <summary>
    ''' The history-based LP amendment's P7 predicted at an LP from the tank's P1, in Pa as calcP7's:
    ''' P1 150000 Pa, level 10 m, LP 2 m, RG 800, LG 9.8 give 150000 + 8 × 800 × 9.8 = 212720.
    ''' </summary>
    <Fact>
    Public Sub PredictedP7IsInPaAsTheHistorys()
        Dim lUnits = DalnoLix.TankMonitor.MyHub.mModuleMain.mUnitManager
        Dim lTank = newTank(DalnoLix.Entity.EnumTankType.gondDingTank)
        lTank.mData.fP1 = lUnits.changePressureUnit(150000D, DalnoLix.Contracts.Base.EMPressureUnit.PA, lUnits.mDefaultPressureUnit)
        lTank.mData.fLevel = lUnits.changeLengthUnit(10000D, DalnoLix.Contracts.Base.EMLengthUnit.lMM, lUnits.mDefaultLengthUnit)
        Using lForm As New FMLPAmendment With {.mTank = lTank}
            item(Of UCTextBox)(lForm, "xLM").mValue = 1
            item(Of UCTextBox)(lForm, "xRG").mValue = 800
            item(Of UCTextBox)(lForm, "xLG").mValue = 9.8
            GetType(FMLPAmendment).GetField("_historyList", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(lForm, New List(Of TankHistoryData) From {New TankHistoryData})
            Dim lResult = GetType(FMLPAmendment).GetMethod("calcNewP7ByLP", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lForm, {2D})
            Assert.True(lResult.isTrue, lResult.mInfo)
            Assert.Equal(212720D, CDec(lResult.mValue))
        End Using
    End Sub
#End Region
End Class
