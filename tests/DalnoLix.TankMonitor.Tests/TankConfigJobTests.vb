Imports System.Data.SqlClient
Imports System.Reflection
Imports DalnoLix.TankMonitor

''' <summary>
''' The tank monitor's configuration jobs as an operator works them (T3 tanks and strapping tables,
''' T4 tank groups, T5 tank and global parameters, T11 tank calculator, T16 LP amendment), and the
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

    ''' <summary>The password dialog answered with the operator's password.</summary>
    Private Shared Function answerPassword() As FormDriver(Of DlgPassword2)
        Return New FormDriver(Of DlgPassword2)(
            Sub(pForm, pCount)
                ctl(Of TextBox)(pForm, "txtPassword").Text = _Password
                ctl(Of Button)(pForm, "OK_Button").PerformClick()
            End Sub)
    End Function

    ''' <summary>Visual Basic's input box (a plain form with a text box on Mono) answered with the text given; pAnswered counts the answers.</summary>
    Private Shared Function answerInput(pText As String, pAnswered As List(Of String)) As FormDriver(Of Form)
        Return New FormDriver(Of Form)(
            Sub(pForm, pCount)
                If pForm.GetType IsNot GetType(Form) OrElse Not allControls(pForm).OfType(Of TextBox).Any Then Return
                Dim lBox As TextBox = allControls(pForm).OfType(Of TextBox).First
                lBox.Text = pText
                pAnswered.Add(pText)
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

    Private Shared Function scalar(pSql As String, ParamArray pValues As Object()) As Object
        Using lConnection As SqlConnection = DalnoLix.MyHub.mBase.getNewConnection()
            Using lCommand As New SqlCommand(pSql, lConnection)
                For i As Integer = 0 To pValues.Length - 1
                    lCommand.Parameters.AddWithValue("@p" & i, pValues(i))
                Next
                Return lCommand.ExecuteScalar()
            End Using
        End Using
    End Function

    Private Shared Sub waitFor(pCondition As Func(Of Boolean), Optional pSeconds As Integer = 15)
        Dim lEnd As Date = Date.Now.AddSeconds(pSeconds)
        Do Until pCondition() OrElse Date.Now > lEnd
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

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
    <Fact>
    Public Sub T3_TankIsAddedAsBallTankAndItsStrappingTableImportedFromExcel()
        login()
        Dim lName As String = "T3-" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lFile As String = writeTableFile(New Decimal(,) {{0, 0}, {1000, 50}, {2000, 100}})
        Dim lMessages As New List(Of String)
        ' The host's tank menu asks for the system configuration password first.
        Using lPassword = answerPassword()
            Assert.True(DalnoLix.MyHub.mBase.systemConfigCheckPassword())
        End Using
        Using lBoxes = answerMessages(lMessages), lForm As New FmTankConfig,
            lModify As FormDriver(Of FrmTankModify) = drive(Of FrmTankModify)(
                Sub(pForm)
                    ctl(Of TextBox)(pForm, "xTxtTankName").Text = lName
                    ' The types in the list: floating roof, dome roof, ball, horizontal.
                    ctl(Of ComboBox)(pForm, "xCMBTankType").SelectedIndex = 2
                    Assert.Equal(DalnoLix.Entity.EnumTankType.ballTank, CType(ctl(Of ComboBox)(pForm, "xCMBTankType").SelectedValue, DalnoLix.Entity.EnumTankType))
                    ctl(Of NumericUpDown)(pForm, "xNumHeight").Value = 10000
                    ctl(Of NumericUpDown)(pForm, "xNumVolume").Value = 500
                    ctl(Of NumericUpDown)(pForm, "xNumMaxSafeHeight").Value = 9000
                    click(ctl(Of Button)(pForm, "btnTankTypeConfig"))
                    click(ctl(Of Button)(pForm, "btnOk"))
                End Sub),
            lBall As FormDriver(Of DlgBallTankConfig) = drive(Of DlgBallTankConfig)(
                Sub(pForm)
                    ctl(Of RadioButton)(pForm, "xComputerWithTableFalse").Checked = True
                    ctl(Of NumericUpDown)(pForm, "xBallTankRadii").Value = 5
                    click(ctl(Of Button)(pForm, "OK_Button"))
                End Sub),
            lTable As FormDriver(Of FrmTankVolumeTable) = drive(Of FrmTankVolumeTable)(
                Sub(pForm)
                    ' The dialog loads its tables in Load (pumping messages on the way); the user acts once it is shown.
                    Dim lAct As Action = Sub()
                                             click(field(Of DevComponents.DotNetBar.ButtonItem)(pForm, "btnExcel"))
                                             click(field(Of DevComponents.DotNetBar.ButtonItem)(pForm, "btnOK"))
                                             waitFor(Function() CInt(scalar("SELECT COUNT(*) FROM Base_Tank_H h JOIN Base_Tank t ON t.fGID = h.fTankGID WHERE t.fTankName = @p0", lName)) = 3)
                                             click(field(Of DevComponents.DotNetBar.ButtonItem)(pForm, "btnCancel"))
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
            lForm.Show()
            Application.DoEvents()
            click(field(Of DevComponents.DotNetBar.ButtonItem)(lForm, "xButtonAdd"))
            Assert.Equal(1, lModify.mCount)
            Assert.Equal(1, lBall.mCount)
            Dim lGrid = ctl(Of DataGridView)(lForm, "xGridvList")
            Assert.True(_Errors.Count = 0 AndAlso lMessages.Count = 0, String.Join(" | ", lMessages.Concat(_Errors.Select(Function(p) p.ToString))))
            Dim lRow = lGrid.Rows.Cast(Of DataGridViewRow).First(Function(p) TypeOf p.DataBoundItem Is DalnoLix.Entity.Config_Tank AndAlso CType(p.DataBoundItem, DalnoLix.Entity.Config_Tank).fTankName = lName)
            lGrid.CurrentCell = lRow.Cells.Cast(Of DataGridViewCell).First(Function(p) p.Visible)
            Application.DoEvents()
            click(field(Of DevComponents.DotNetBar.ButtonItem)(lForm, "xBtnVolumeTable"))
            Assert.Equal(1, lTable.mCount)
            Assert.Equal(1, lExcel.mCount)
            lForm.Close()
        End Using
        Assert.Empty(_Errors)
        ' The tank changed: closing the form announces the module restart.
        Assert.Equal({"罐信息改变，重启监控模块."}, lMessages)
        Assert.Equal(CInt(DalnoLix.Entity.EnumTankType.ballTank), CInt(scalar("SELECT fTankType FROM Base_Tank WHERE fTankName = @p0", lName)))
        Assert.Equal(10000D, CDec(scalar("SELECT fHeight FROM Base_Tank WHERE fTankName = @p0", lName)))
        Assert.Equal(5D, CDec(scalar("SELECT fBallTankRadii FROM Base_Tank WHERE fTankName = @p0", lName)))
        Assert.False(CBool(scalar("SELECT fComputerWithTable FROM Base_Tank WHERE fTankName = @p0", lName)))
        Assert.Equal(100D, CDec(scalar("SELECT h.fVolume FROM Base_Tank_H h JOIN Base_Tank t ON t.fGID = h.fTankGID WHERE t.fTankName = @p0 AND h.fHeight = 2000", lName)))
    End Sub

    <Fact>
    Public Sub T4_TankGroupIsAddedInTheGroupForm()
        login()
        Dim lName As String = "G-" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Using lPassword = answerPassword()
            Assert.True(DalnoLix.MyHub.mBase.systemConfigCheckPassword())
        End Using
        Dim lAnswered As New List(Of String)
        Using lInput = answerInput(lName, lAnswered), lForm As New FrmTankGroup With {.mForSelect = False}
            lForm.Show()
            Application.DoEvents()
            click(ctl(Of Button)(lForm, "btnAdd"))
            Assert.Equal({lName}, lAnswered)
            Assert.Equal(1, CInt(scalar("SELECT COUNT(*) FROM Base_Tank_Group WHERE fGroupName = @p0", lName)))
            Assert.Contains(lName, ctl(Of CheckedListBox)(lForm, "xCheckedListBox1").Items.Cast(Of Object).Select(Function(p) p.ToString))
            lForm.Close()
        End Using
        Assert.Equal(1, CInt(scalar("SELECT COUNT(*) FROM Base_Tank_Group WHERE fGroupName = @p0", lName)))
    End Sub

    <Fact>
    Public Sub T5_GlobalParametersAreSaved()
        login()
        Dim lBefore As Double = DalnoLix.MyHub.mBase.mGlobalProperty.mAmbientTem
        Try
            Using lForm As New FMGlobalParameter
                lForm.Show()
                Application.DoEvents()
                ctl(Of CheckBox)(lForm, "xDisableGlobalAmbientTem").Checked = False
                ctl(Of NumericUpDown)(lForm, "xAmbientTem").Value = 27.5D
                ctl(Of NumericUpDown)(lForm, "xLocalLG").Value = 9.79D
                click(ctl(Of Button)(lForm, "xOK"))
                Assert.Equal(DialogResult.OK, lForm.DialogResult)
            End Using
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
    ''' The simple LP amendment: LP = level - P7 / density / LG, level in mm, density in g/cm3. Level
    ''' 1000 mm, P7 7780, 800 kg/m3, LG 9.75: 1000 - 7780 / 0.8 / 9.75 = 2.564103.
    ''' </summary>
    <Fact>
    Public Sub SimpleLPIsLevelLessTheHydrostaticHeight()
        Dim lUnits = DalnoLix.TankMonitor.MyHub.mModuleMain.mUnitManager
        Using lForm As New FMLPSimpleAmendment
            field(Of UCTextBox)(lForm, "xLevel").mValue = lUnits.changeLengthUnit(1000D, DalnoLix.Contracts.Base.EMLengthUnit.Mm, lUnits.mDefaultLengthUnit)
            field(Of UCTextBox)(lForm, "xP7").mValue = 7780
            field(Of UCTextBox)(lForm, "xManualObsDensity").mValue = lUnits.changeDensityUnit(800D, DalnoLix.Contracts.Base.EMDensityUnit.Kgm3, lUnits.mDefaultDensityUnit)
            field(Of UCTextBox)(lForm, "xLG").mValue = 9.75
            Dim lResult As Lorvinix.ShareModule.SuccessFailResult(Of Double) = GetType(FMLPSimpleAmendment).GetMethod("calcLPNewBySimple", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lForm, Nothing)
            Assert.True(lResult.isTrue, lResult.mInfo)
            Assert.Equal(2.564103, lResult.mValue)
        End Using
    End Sub
#End Region
End Class
