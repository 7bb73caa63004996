''' <summary>
''' M15 and the menu entries of the main window (M2-M13): each entry opens its form, the message
''' history lists the kept messages, and exit is refused while the database is busy.
''' </summary>
<Collection("Main")>
Public Class MainWindowTests
    Private ReadOnly _Main As MainFixture

    Public Sub New(pMain As MainFixture)
        _Main = pMain
    End Sub

    ''' <summary>
    ''' An operator logged in through the framework's user manager (the entries need a login).
    ''' </summary>
    Private Shared Sub login()
        If DalnoLix.MyHub.mBase.mUserManager.isLogin Then Return
        Using lDA As New MaxUserDA
            If lDA.getUserByName("m15user") Is Nothing Then
                Dim lUser As MaxUser = lDA.getEmptyData
                lUser.fGID = Guid.NewGuid
                lUser.OperatorID = "m15user"
                lUser.fUserGroup = "M15"
                lUser.State = StatusEnum.g_eNatural
                lUser.mNewPWD = "pw15"
                lUser.createHashPassword()
                lDA.insert(lUser)
            End If
        End Using
        Assert.Equal(String.Empty, DalnoLix.MyHub.mBase.mUserManager.login("m15user", "pw15"))
    End Sub

    <Fact>
    Public Sub MenuEntriesOpenTheirForms()
        _Main.mMainForm.Show()
        login()
        ' Clearing history is offered on the database server only (the normal options page sets it).
        DalnoLix.MyHub.mBase.isDBServer = True
        Dim lMain = _Main.mMainForm
        Dim lEntries As New List(Of Tuple(Of DevComponents.DotNetBar.BaseItem, Type)) From {
            Tuple.Create(CType(lMain.mnu2About, DevComponents.DotNetBar.BaseItem), GetType(DlgAbout)),
            Tuple.Create(CType(lMain.xToolStripMenuItemReg, DevComponents.DotNetBar.BaseItem), GetType(FrmSNView)),
            Tuple.Create(CType(lMain.menuConnectionSetup, DevComponents.DotNetBar.BaseItem), GetType(DlgConnectionConfig)),
            Tuple.Create(CType(lMain.mnu2Log, DevComponents.DotNetBar.BaseItem), GetType(frmLog)),
            Tuple.Create(CType(lMain.menuDBBack, DevComponents.DotNetBar.BaseItem), GetType(FrmDBBack)),
            Tuple.Create(CType(lMain.xSysClearHistory, DevComponents.DotNetBar.BaseItem), GetType(FrmDatabaseSpace)),
            Tuple.Create(CType(lMain.xMenuCommView, DevComponents.DotNetBar.BaseItem), GetType(FrmCommViewBase)),
            Tuple.Create(CType(lMain.mnu2Dept, DevComponents.DotNetBar.BaseItem), GetType(FrmDepart)),
            Tuple.Create(CType(lMain.mnu2Operator, DevComponents.DotNetBar.BaseItem), GetType(FrmOperators)),
            Tuple.Create(CType(lMain.mnu2Provider, DevComponents.DotNetBar.BaseItem), GetType(FrmProvider)),
            Tuple.Create(CType(lMain.mnu2Client, DevComponents.DotNetBar.BaseItem), GetType(FrmCustomer)),
            Tuple.Create(CType(lMain.mnu2Car, DevComponents.DotNetBar.BaseItem), GetType(FrmCarBase)),
            Tuple.Create(CType(lMain.MenuItemTrain, DevComponents.DotNetBar.BaseItem), GetType(FrmTrainBase)),
            Tuple.Create(CType(lMain.mnu2Ship, DevComponents.DotNetBar.BaseItem), GetType(FrmShipBase)),
            Tuple.Create(CType(lMain.mnu2GoodsInfo, DevComponents.DotNetBar.BaseItem), GetType(FrmGoodsBase)),
            Tuple.Create(CType(lMain.xQueryMessage, DevComponents.DotNetBar.BaseItem), GetType(FMMessageHistory)),
            Tuple.Create(CType(lMain.xWorkShift, DevComponents.DotNetBar.BaseItem), GetType(FMWorkShift))}
        Dim lOpened As New List(Of Type)
        Using lDriver As New FormDriver(Of Form)(
            Sub(pForm, pCount)
                If pForm Is lMain Then Return
                lOpened.Add(pForm.GetType)
                pForm.Close()
            End Sub)
            For Each lEntry In lEntries
                lEntry.Item1.RaiseClick()
                ' A window that is not a dialog (the communication monitor) is found on the next ticks.
                Dim lEnd As Date = Date.Now.AddSeconds(3)
                Do While Not lOpened.Contains(lEntry.Item2) AndAlso Date.Now < lEnd
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                Loop
                Assert.Contains(lEntry.Item2, lOpened)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub MessageHistoryListsTheKeptMessagesNewestFirst()
        DalnoLix.MyHub.mBase.mMessageCenter.addMessage("first tank message", Contracts.Base.EMMessageStatus.common)
        DalnoLix.MyHub.mBase.mMessageCenter.addMessage("second pump message", Contracts.Base.EMMessageStatus.warning)
        Using lForm As New FMMessageHistory
            lForm.Show()
            Assert.True(lForm.mRowCount >= 2)
            Assert.Equal("second pump message", lForm.mCell(0, 2))
            Assert.Equal("Warning", lForm.mCell(0, 1))
            lForm.mFilter = "tank message"
            Assert.Equal(1, lForm.mRowCount)
            Assert.Equal("first tank message", lForm.mCell(0, 2))
        End Using
    End Sub

    <Fact>
    Public Sub ExitIsRefusedWhileTheDatabaseIsBusy()
        Dim lBusy = DalnoLix.MyHub.mBase.mConnectionBusy
        Try
            DalnoLix.MyHub.mBase.mConnectionBusy = DalnoLix.Entity.EMConnectionBusy.backup
            Assert.False(GlobalManager.systemCanClose().isOK)
            DalnoLix.MyHub.mBase.mConnectionBusy = DalnoLix.Entity.EMConnectionBusy.Loading
            Assert.True(GlobalManager.systemCanClose().isOK)
        Finally
            DalnoLix.MyHub.mBase.mConnectionBusy = lBusy
        End Try
    End Sub
End Class
